' Replaces DevExpress (DevExpress.Utils) for this program: enums, appearance settings, tooltips and
' image lists as the program's forms call them, on plain Windows Forms.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Namespace DevExpress.Utils

    Public Enum DefaultBoolean
        [True]
        [False]
        [Default]
    End Enum

    Public Enum HorzAlignment
        [Default]
        Near
        Center
        Far
    End Enum

    Public Enum VertAlignment
        [Default]
        Top
        Center
        Bottom
    End Enum

    Public Enum FormatType
        None
        Numeric
        DateTime
        Custom
    End Enum

    Public Enum Locations
        [Default]
        Left
        Right
        Top
        Bottom
    End Enum

    Public Enum ToolTipIconType
        None
        Application
        Asterisk
        [Error]
        Exclamation
        Hand
        Information
        Question
        Warning
        WindowsLogo
    End Enum

    Public Enum ToolTipType
        [Default]
        Standard
        SuperTip
    End Enum

    Public Enum ToolTipLocation
        [Default]
        BottomLeft
        BottomCenter
        BottomRight
        TopLeft
        TopCenter
        TopRight
        LeftTop
        LeftCenter
        LeftBottom
        RightTop
        RightCenter
        RightBottom
    End Enum

    Public Enum WordWrap
        [Default]
        Wrap
        NoWrap
    End Enum

    Public Enum GroupElementLocation
        [Default]
        BeforeText
        AfterText
    End Enum

    ''' <summary>Which of an appearance's settings apply.</summary>
    Public Class AppearanceOptions
        Friend Owner As AppearanceObject
        Private mUseBackColor, mUseForeColor, mUseFont, mUseBorderColor, mUseTextOptions, mUseImage As Boolean

        Public Property UseBackColor As Boolean
            Get
                Return mUseBackColor
            End Get
            Set(ByVal value As Boolean)
                mUseBackColor = value : Owner.OnChanged()
            End Set
        End Property
        Public Property UseForeColor As Boolean
            Get
                Return mUseForeColor
            End Get
            Set(ByVal value As Boolean)
                mUseForeColor = value : Owner.OnChanged()
            End Set
        End Property
        Public Property UseFont As Boolean
            Get
                Return mUseFont
            End Get
            Set(ByVal value As Boolean)
                mUseFont = value : Owner.OnChanged()
            End Set
        End Property
        Public Property UseBorderColor As Boolean
            Get
                Return mUseBorderColor
            End Get
            Set(ByVal value As Boolean)
                mUseBorderColor = value : Owner.OnChanged()
            End Set
        End Property
        Public Property UseTextOptions As Boolean
            Get
                Return mUseTextOptions
            End Get
            Set(ByVal value As Boolean)
                mUseTextOptions = value : Owner.OnChanged()
            End Set
        End Property
        Public Property UseImage As Boolean
            Get
                Return mUseImage
            End Get
            Set(ByVal value As Boolean)
                mUseImage = value : Owner.OnChanged()
            End Set
        End Property
    End Class

    Public Class TextOptions
        Friend Owner As AppearanceObject
        Private mH As HorzAlignment
        Private mV As VertAlignment
        Private mWrap As WordWrap

        Public Property HAlignment As HorzAlignment
            Get
                Return mH
            End Get
            Set(ByVal value As HorzAlignment)
                mH = value : Owner.OnChanged()
            End Set
        End Property
        Public Property VAlignment As VertAlignment
            Get
                Return mV
            End Get
            Set(ByVal value As VertAlignment)
                mV = value : Owner.OnChanged()
            End Set
        End Property
        Public Property WordWrap As WordWrap
            Get
                Return mWrap
            End Get
            Set(ByVal value As WordWrap)
                mWrap = value : Owner.OnChanged()
            End Set
        End Property

        ''' <summary>The alignment as a ContentAlignment for labels and text boxes.</summary>
        Public Function ToContentAlignment() As ContentAlignment
            Dim row As Integer = If(mV = VertAlignment.Top, 0, If(mV = VertAlignment.Bottom, 2, 1))
            Dim col As Integer = If(mH = HorzAlignment.Center, 1, If(mH = HorzAlignment.Far, 2, 0))
            Return CType(1 << (row * 4 + col), ContentAlignment)
        End Function
    End Class

    ''' <summary>Colours, font and text options of a part of a control. Changed tells the owner to repaint.</summary>
    Public Class AppearanceObject
        Private mBackColor, mBackColor2, mForeColor, mBorderColor As Color
        Private mFont As Font
        Private mGradient As LinearGradientMode

        Public Event Changed As EventHandler

        Public Sub New()
            mOptions = New AppearanceOptions With {.Owner = Me}
            mTextOptions = New TextOptions With {.Owner = Me}
        End Sub

        Private ReadOnly mOptions As AppearanceOptions
        Private ReadOnly mTextOptions As TextOptions
        Public ReadOnly Property Options As AppearanceOptions
            Get
                Return mOptions
            End Get
        End Property
        Public ReadOnly Property TextOptions As TextOptions
            Get
                Return mTextOptions
            End Get
        End Property

        Friend Sub OnChanged()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Public Property BackColor As Color
            Get
                Return mBackColor
            End Get
            Set(ByVal value As Color)
                mBackColor = value : Options.UseBackColor = Not value.IsEmpty
            End Set
        End Property
        Public Property BackColor2 As Color
            Get
                Return mBackColor2
            End Get
            Set(ByVal value As Color)
                mBackColor2 = value : OnChanged()
            End Set
        End Property
        Public Property ForeColor As Color
            Get
                Return mForeColor
            End Get
            Set(ByVal value As Color)
                mForeColor = value : Options.UseForeColor = Not value.IsEmpty
            End Set
        End Property
        Public Property BorderColor As Color
            Get
                Return mBorderColor
            End Get
            Set(ByVal value As Color)
                mBorderColor = value : Options.UseBorderColor = Not value.IsEmpty
            End Set
        End Property
        Public Property Font As Font
            Get
                Return mFont
            End Get
            Set(ByVal value As Font)
                mFont = value : Options.UseFont = value IsNot Nothing
            End Set
        End Property
        Public Property GradientMode As LinearGradientMode
            Get
                Return mGradient
            End Get
            Set(ByVal value As LinearGradientMode)
                mGradient = value : OnChanged()
            End Set
        End Property

        ''' <summary>The brush that fills a background in this appearance (a gradient when BackColor2 is set).</summary>
        Public Function GetBackBrush(ByVal cache As Drawing.GraphicsCache) As Brush
            Return GetBackBrush(If(cache Is Nothing, Rectangle.Empty, cache.Bounds))
        End Function

        Public Function GetBackBrush(ByVal bounds As Rectangle) As Brush
            Dim back As Color = If(mBackColor.IsEmpty, SystemColors.Window, mBackColor)
            If Not mBackColor2.IsEmpty AndAlso bounds.Width > 0 AndAlso bounds.Height > 0 Then
                Return New LinearGradientBrush(bounds, back, mBackColor2, mGradient)
            End If
            Return New SolidBrush(back)
        End Function

        ''' <summary>Sets the used settings on a control.</summary>
        Public Sub ApplyTo(ByVal c As Control)
            If Options.UseBackColor AndAlso Not mBackColor.IsEmpty Then
                Try
                    c.BackColor = mBackColor
                Catch ex As ArgumentException
                    ' Controls without transparent backgrounds keep their own colour.
                End Try
            End If
            If Options.UseForeColor AndAlso Not mForeColor.IsEmpty Then c.ForeColor = mForeColor
            If Options.UseFont AndAlso mFont IsNot Nothing Then c.Font = mFont
        End Sub
    End Class

    Public Class SerializableAppearanceObject
        Inherits AppearanceObject
    End Class

    Public Class KeyShortcut
        Public Sub New(ByVal key As Keys)
            Me.Key = key
        End Sub
        Public ReadOnly Property Key As Keys
    End Class

    ''' <summary>The image data a form resource holds for an ImageCollection: PNG files in Base64, separated by ';'.</summary>
    <Serializable(), System.ComponentModel.TypeConverter(GetType(ImageCollectionStreamerConverter))>
    Public Class ImageCollectionStreamer
        Public Sub New(ByVal images As IEnumerable(Of Image))
            Me.Images = New List(Of Image)(images)
        End Sub
        Public ReadOnly Property Images As List(Of Image)
    End Class

    Public Class ImageCollectionStreamerConverter
        Inherits System.ComponentModel.TypeConverter

        Public Overrides Function CanConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal sourceType As Type) As Boolean
            Return sourceType Is GetType(String) OrElse MyBase.CanConvertFrom(context, sourceType)
        End Function

        Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As Globalization.CultureInfo, ByVal value As Object) As Object
            Dim text = TryCast(value, String)
            If text Is Nothing Then Return MyBase.ConvertFrom(context, culture, value)
            Dim images As New List(Of Image)
            For Each part In text.Split(New Char() {";"c}, StringSplitOptions.RemoveEmptyEntries)
                images.Add(Image.FromStream(New IO.MemoryStream(Convert.FromBase64String(part.Trim()))))
            Next
            Return New ImageCollectionStreamer(images)
        End Function
    End Class

    Public Class ImageCollectionImages
        Inherits List(Of Image)
        Private ReadOnly mKeys As New Dictionary(Of Integer, String)

        Public Sub SetKeyName(ByVal index As Integer, ByVal name As String)
            mKeys(index) = name
        End Sub

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As Image
            Get
                For Each kv In mKeys
                    If kv.Value = name AndAlso kv.Key < Count Then Return Me(kv.Key)
                Next
                Return Nothing
            End Get
        End Property
    End Class

    Public Class ImageCollection
        Inherits Component
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public ReadOnly Property Images As New ImageCollectionImages

        Public Property ImageStream As ImageCollectionStreamer
            Get
                Return New ImageCollectionStreamer(Images)
            End Get
            Set(ByVal value As ImageCollectionStreamer)
                Images.Clear()
                If value IsNot Nothing Then Images.AddRange(value.Images)
            End Set
        End Property
    End Class

    Public Class ToolTipControlInfo
        Public Sub New(ByVal obj As Object, ByVal text As String)
            Me.Object = obj
            Me.Text = text
        End Sub
        Public Property [Object] As Object
        Public Property Text As String
    End Class

    Public Class ToolTipControllerShowEventArgs
        Inherits EventArgs
        Public Property SelectedControl As Control
        Public Property ToolTip As String
        Public Property Title As String
        Public Property ToolTipType As ToolTipType
        Public Property IconType As ToolTipIconType
        Public Property SelectedObject As Object
    End Class

    Public Class ToolTipControllerGetActiveObjectInfoEventArgs
        Inherits EventArgs
        Public Sub New(ByVal control As Control, ByVal position As Point)
            SelectedControl = control
            ControlMousePosition = position
        End Sub
        Public ReadOnly Property SelectedControl As Control
        Public ReadOnly Property ControlMousePosition As Point
        Public Property Info As ToolTipControlInfo
    End Class

    Public Delegate Sub ToolTipControllerBeforeShowEventHandler(ByVal sender As Object, ByVal e As ToolTipControllerShowEventArgs)
    Public Delegate Sub ToolTipControllerGetActiveObjectInfoEventHandler(ByVal sender As Object, ByVal e As ToolTipControllerGetActiveObjectInfoEventArgs)

    ''' <summary>
    ''' Hints over controls: a hovered control asks GetActiveObjectInfo (or its SetToolTip text), BeforeShow
    ''' may change the text, and a Windows Forms ToolTip drawn in Appearance shows it.
    ''' </summary>
    Public Class ToolTipController
        Inherits Component

        Private ReadOnly mTip As New ToolTip
        Private ReadOnly mTexts As New Dictionary(Of Control, String)
        Private mShownOn As Control
        Private mShownText As String
        Private mTitle As String

        Public Event BeforeShow As ToolTipControllerBeforeShowEventHandler
        Public Event GetActiveObjectInfo As ToolTipControllerGetActiveObjectInfoEventHandler

        Public Sub New()
            mTip.OwnerDraw = True
            AddHandler mTip.Draw, AddressOf DrawTip
            AddHandler mTip.Popup, AddressOf MeasureTip
        End Sub

        Public Sub New(ByVal container As IContainer)
            Me.New()
            container.Add(Me)
        End Sub

        Public ReadOnly Property Appearance As New AppearanceObject
        ''' <summary>
        ''' InitialDelay, ReshowDelay, Rounded, RoundRadius, ShowBeak and ToolTipLocation are only
        ''' stored in this stub and never change how a hint appears, unlike DevExpress, where they
        ''' set the wait before a hint opens, its rounded frame, its beak and where it opens. Here a
        ''' hint always opens at once, 12 pixels right of and 18 below the mouse, and only
        ''' AutoPopDelay reaches the Windows Forms ToolTip.
        ''' </summary>
        Public Property InitialDelay As Integer = 500
        Public Property ReshowDelay As Integer = 100
        Public Property AutoPopDelay As Integer = 5000
        Public Property Rounded As Boolean
        Public Property RoundRadius As Integer = 7
        Public Property ShowBeak As Boolean
        Public Property ToolTipLocation As ToolTipLocation

        Public Sub SetToolTip(ByVal control As Control, ByVal text As String)
            mTexts(control) = text
            Attach(control)
        End Sub

        ''' <summary>
        ''' Makes the controller follow the mouse over a control. A control that shows its content in a
        ''' hosted control (the grid) passes that one as source; hints then name the outer control and
        ''' give the mouse position in its coordinates.
        ''' </summary>
        Friend Sub Attach(ByVal control As Control, Optional ByVal source As Control = Nothing)
            If source Is Nothing Then source = control
            Detach(source)
            mOwners(source) = control
            AddHandler source.MouseMove, AddressOf ControlMouseMove
            AddHandler source.MouseLeave, AddressOf ControlMouseLeave
        End Sub

        Friend Sub Detach(ByVal source As Control)
            RemoveHandler source.MouseMove, AddressOf ControlMouseMove
            RemoveHandler source.MouseLeave, AddressOf ControlMouseLeave
            mOwners.Remove(source)
        End Sub

        Private ReadOnly mOwners As New Dictionary(Of Control, Control)

        Private Sub ControlMouseMove(ByVal sender As Object, ByVal e As MouseEventArgs)
            Dim source As Control = CType(sender, Control)
            Dim c As Control = If(mOwners.ContainsKey(source), mOwners(source), source)
            Dim at As Point = If(c Is source, e.Location, c.PointToClient(source.PointToScreen(e.Location)))
            Dim ask As New ToolTipControllerGetActiveObjectInfoEventArgs(c, at)
            RaiseEvent GetActiveObjectInfo(Me, ask)
            Dim text As String = Nothing
            Dim obj As Object = c
            If ask.Info IsNot Nothing Then
                text = ask.Info.Text
                obj = ask.Info.Object
            ElseIf mTexts.ContainsKey(c) Then
                text = mTexts(c)
            End If
            If String.IsNullOrEmpty(text) Then
                HideHint()
                Return
            End If
            Dim args As New ToolTipControllerShowEventArgs With {.SelectedControl = c, .ToolTip = text, .SelectedObject = obj}
            RaiseEvent BeforeShow(Me, args)
            If mShownOn Is c AndAlso args.ToolTip = mShownText Then Return
            Show(args, New Point(at.X + 12, at.Y + 18))
        End Sub

        Private Sub ControlMouseLeave(ByVal sender As Object, ByVal e As EventArgs)
            HideHint()
        End Sub

        Public Function CreateShowArgs() As ToolTipControllerShowEventArgs
            Return New ToolTipControllerShowEventArgs
        End Function

        Public Sub ShowHint(ByVal args As ToolTipControllerShowEventArgs)
            If args Is Nothing OrElse args.SelectedControl Is Nothing Then Return
            If mShownOn Is args.SelectedControl AndAlso mShownText = args.ToolTip Then Return
            Dim p As Point = args.SelectedControl.PointToClient(Control.MousePosition)
            Show(args, New Point(p.X + 12, p.Y + 18))
        End Sub

        Private Sub Show(ByVal args As ToolTipControllerShowEventArgs, ByVal at As Point)
            HideHint()
            If String.IsNullOrEmpty(args.ToolTip) Then Return
            mShownOn = args.SelectedControl
            mShownText = args.ToolTip
            mTitle = args.Title
            mTip.Show(args.ToolTip, args.SelectedControl, at, AutoPopDelay)
        End Sub

        Public Sub HideHint()
            If mShownOn IsNot Nothing Then mTip.Hide(mShownOn)
            mShownOn = Nothing
            mShownText = Nothing
        End Sub

        Private Function TipFont() As Font
            Return If(Appearance.Options.UseFont AndAlso Appearance.Font IsNot Nothing, Appearance.Font, SystemFonts.DefaultFont)
        End Function

        Private Sub MeasureTip(ByVal sender As Object, ByVal e As PopupEventArgs)
            Dim s As Size = TextRenderer.MeasureText(If(mShownText, ""), TipFont())
            e.ToolTipSize = New Size(s.Width + 10, s.Height + 8)
        End Sub

        Private Sub DrawTip(ByVal sender As Object, ByVal e As DrawToolTipEventArgs)
            Dim back As Color = If(Appearance.Options.UseBackColor AndAlso Not Appearance.BackColor.IsEmpty, Appearance.BackColor, SystemColors.Info)
            Dim fore As Color = If(Appearance.Options.UseForeColor AndAlso Not Appearance.ForeColor.IsEmpty, Appearance.ForeColor, SystemColors.InfoText)
            Using b As New SolidBrush(back)
                e.Graphics.FillRectangle(b, e.Bounds)
            End Using
            e.Graphics.DrawRectangle(SystemPens.WindowFrame, New Rectangle(0, 0, e.Bounds.Width - 1, e.Bounds.Height - 1))
            ' Only the hint's text is drawn in this stub, so the Title and IconType of the show
            ' arguments never appear, unlike DevExpress, which shows the title above the text and
            ' the icon beside it.
            TextRenderer.DrawText(e.Graphics, e.ToolTipText, TipFont(), New Point(5, 4), fore)
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then mTip.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace

Namespace DevExpress.Utils

    ''' <summary>How a value is shown: FormatType picks numeric or date formatting with FormatString.</summary>
    Public Class FormatInfo
        Public Event Changed As EventHandler
        Private mType As FormatType
        Private mString As String = ""

        Public Property FormatType As FormatType
            Get
                Return mType
            End Get
            Set(ByVal value As FormatType)
                mType = value : RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property FormatString As String
            Get
                Return mString
            End Get
            Set(ByVal value As String)
                mString = If(value, "") : RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public ReadOnly Property IsEmpty As Boolean
            Get
                Return mType = FormatType.None OrElse mString = ""
            End Get
        End Property

        ''' <summary>The value as text in this format; values that don't fit the format keep their own text.</summary>
        Public Function GetDisplayText(ByVal value As Object) As String
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return ""
            If Not IsEmpty Then
                Dim f As String = If(mString.Contains("{"), mString, "{0:" & mString & "}")
                Try
                    Select Case mType
                        Case FormatType.DateTime
                            If TypeOf value Is DateTime OrElse TypeOf value Is TimeSpan Then Return String.Format(f, value)
                        Case FormatType.Numeric
                            If TypeOf value Is IConvertible AndAlso Not TypeOf value Is String AndAlso Not TypeOf value Is DateTime Then Return String.Format(f, value)
                            Dim d As Decimal
                            If TypeOf value Is String AndAlso Decimal.TryParse(CStr(value), d) Then Return String.Format(f, d)
                        Case Else
                            Return String.Format(f, value)
                    End Select
                Catch ex As FormatException
                End Try
            End If
            Return value.ToString()
        End Function
    End Class

End Namespace
