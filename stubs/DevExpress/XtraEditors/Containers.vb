' Replaces DevExpress (DevExpress.XtraEditors) for this program: forms, labels, buttons, panels,
' group boxes, splitters and the message box, on plain Windows Forms.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls

Namespace DevExpress.XtraEditors

    Public Class XtraForm
        Inherits Form

        Public Sub New()
            AddHandler Appearance.Changed, Sub(s, e) Appearance.ApplyTo(Me)
        End Sub

        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public Property BackgroundImageStore As Image
            Get
                Return BackgroundImage
            End Get
            Set(ByVal value As Image)
                BackgroundImage = value
            End Set
        End Property
        Public Property BackgroundImageLayoutStore As ImageLayout
            Get
                Return BackgroundImageLayout
            End Get
            Set(ByVal value As ImageLayout)
                BackgroundImageLayout = value
            End Set
        End Property
    End Class

    Public Class XtraUserControl
        Inherits UserControl

        Public Sub New()
            AddHandler Appearance.Changed, Sub(s, e) Appearance.ApplyTo(Me)
        End Sub

        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
    End Class

    Public NotInheritable Class XtraMessageBox
        Private Sub New()
        End Sub

        Public Shared Function Show(ByVal text As String) As DialogResult
            Return MessageBox.Show(text)
        End Function
        Public Shared Function Show(ByVal text As String, ByVal caption As String) As DialogResult
            Return MessageBox.Show(text, caption)
        End Function
        Public Shared Function Show(ByVal text As String, ByVal caption As String, ByVal buttons As MessageBoxButtons) As DialogResult
            Return MessageBox.Show(text, caption, buttons)
        End Function
        Public Shared Function Show(ByVal text As String, ByVal caption As String, ByVal buttons As MessageBoxButtons, ByVal icon As MessageBoxIcon) As DialogResult
            Return MessageBox.Show(text, caption, buttons, icon)
        End Function
        Public Shared Function Show(ByVal text As String, ByVal caption As String, ByVal buttons As MessageBoxButtons, ByVal icon As MessageBoxIcon, ByVal defaultButton As MessageBoxDefaultButton) As DialogResult
            Return MessageBox.Show(text, caption, buttons, icon, defaultButton)
        End Function
        Public Shared Function Show(ByVal owner As IWin32Window, ByVal text As String) As DialogResult
            Return MessageBox.Show(owner, text)
        End Function
        Public Shared Function Show(ByVal owner As IWin32Window, ByVal text As String, ByVal caption As String) As DialogResult
            Return MessageBox.Show(owner, text, caption)
        End Function
        Public Shared Function Show(ByVal owner As IWin32Window, ByVal text As String, ByVal caption As String, ByVal buttons As MessageBoxButtons) As DialogResult
            Return MessageBox.Show(owner, text, caption, buttons)
        End Function
        Public Shared Function Show(ByVal owner As IWin32Window, ByVal text As String, ByVal caption As String, ByVal buttons As MessageBoxButtons, ByVal icon As MessageBoxIcon) As DialogResult
            Return MessageBox.Show(owner, text, caption, buttons, icon)
        End Function
    End Class

    ''' <summary>Text drawn in its Appearance (colours, font, alignment, wrapping).</summary>
    Public Class LabelControl
        Inherits BaseControl

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint, True)
            SetStyle(ControlStyles.Selectable, False)
            BackColor = Color.Transparent
            TabStop = False
            ' AutoSizeMode Default: the label takes its text's size; a layout that places it turns this off.
            AutoSize = True
        End Sub

        Public Property BorderStyle As BorderStyles

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            If AutoSize Then Size = GetPreferredSize(Size.Empty)
            Invalidate()
        End Sub

        Protected Overrides Sub OnFontChanged(ByVal e As EventArgs)
            MyBase.OnFontChanged(e)
            If AutoSize Then Size = GetPreferredSize(Size.Empty)
        End Sub

        Private Function Flags() As TextFormatFlags
            Dim f As TextFormatFlags = TextFormatFlags.NoPrefix
            Dim t As TextOptions = Appearance.TextOptions
            If t.HAlignment = HorzAlignment.Center Then f = f Or TextFormatFlags.HorizontalCenter
            If t.HAlignment = HorzAlignment.Far Then f = f Or TextFormatFlags.Right
            If t.VAlignment = VertAlignment.Center Then f = f Or TextFormatFlags.VerticalCenter
            If t.VAlignment = VertAlignment.Bottom Then f = f Or TextFormatFlags.Bottom
            If t.WordWrap = WordWrap.Wrap Then f = f Or TextFormatFlags.WordBreak Else f = f Or TextFormatFlags.SingleLine
            Return f
        End Function

        ''' <summary>
        ''' This stub ignores proposedSize and measures the text on one line even when WordWrap is
        ''' Wrap, so an auto-sized label here never grows in height to wrap.
        ''' </summary>
        Public Overrides Function GetPreferredSize(ByVal proposedSize As Size) As Size
            Dim s As Size = TextRenderer.MeasureText(If(Text = "", " ", Text), Font)
            Return New Size(s.Width + 2, s.Height + 2)
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, If(Enabled, ForeColor, SystemColors.GrayText), Flags())
            If BorderStyle = BorderStyles.Simple OrElse BorderStyle = BorderStyles.Flat Then
                ControlPaint.DrawBorder(e.Graphics, ClientRectangle, If(Appearance.BorderColor.IsEmpty, SystemColors.ControlDark, Appearance.BorderColor), ButtonBorderStyle.Solid)
            End If
        End Sub
    End Class

    Public Class SimpleButton
        Inherits Button
        Implements ISupportInitialize

        Public Sub New()
            AddHandler Appearance.Changed, Sub(s, e) Appearance.ApplyTo(Me)
            UseVisualStyleBackColor = True
        End Sub

        ''' <summary>
        ''' Setting this only stores the value in this stub, unlike DevExpress, where a style
        ''' controller gives the button its appearance.
        ''' </summary>
        Public Property StyleController As IStyleController
        Public Shadows ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public Property AutoSizeInLayoutControl As Boolean

        Public Property ImageLocation As ImageLocation
            Get
                Return mImageLocation
            End Get
            Set(ByVal value As ImageLocation)
                mImageLocation = value
                If value <> ImageLocation.Default Then
                    ImageAlign = CType([Enum].Parse(GetType(ContentAlignment), value.ToString()), ContentAlignment)
                    TextImageRelation = If(value = ImageLocation.MiddleLeft, TextImageRelation.ImageBeforeText, If(value = ImageLocation.MiddleRight, TextImageRelation.TextBeforeImage, TextImageRelation.Overlay))
                End If
            End Set
        End Property
        Private mImageLocation As ImageLocation

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A button that stays down while Checked; a click toggles it.</summary>
    Public Class CheckButton
        Inherits SimpleButton

        Public Event CheckedChanged As EventHandler
        Private mChecked As Boolean

        Public Property Checked As Boolean
            Get
                Return mChecked
            End Get
            Set(ByVal value As Boolean)
                If mChecked = value Then Return
                mChecked = value
                FlatStyle = If(value, FlatStyle.Flat, FlatStyle.Standard)
                BackColor = If(value, SystemColors.ControlDark, SystemColors.Control)
                UseVisualStyleBackColor = Not value
                RaiseEvent CheckedChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            Checked = Not Checked
            MyBase.OnClick(e)
        End Sub
    End Class

    Public Class PanelControl
        Inherits BaseControl

        Private mBorder As BorderStyles

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer, True)
            SetStyle(ControlStyles.Selectable, False)
        End Sub

        Public Property BorderStyle As BorderStyles
            Get
                Return mBorder
            End Get
            Set(ByVal value As BorderStyles)
                mBorder = value : Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If mBorder <> BorderStyles.NoBorder Then
                ControlPaint.DrawBorder(e.Graphics, ClientRectangle, If(Appearance.BorderColor.IsEmpty, SystemColors.ControlDark, Appearance.BorderColor), ButtonBorderStyle.Solid)
            End If
        End Sub
    End Class

    ''' <summary>A panel with a caption bar drawn in AppearanceCaption.</summary>
    Public Class GroupControl
        Inherits PanelControl

        Public Sub New()
            AddHandler AppearanceCaption.Changed, Sub(s, e) Invalidate()
        End Sub

        Public ReadOnly Property AppearanceCaption As New AppearanceObject
        Public Property ShowCaption As Boolean = True

        Private Function CaptionHeight() As Integer
            If Not ShowCaption Then Return 0
            Return If(AppearanceCaption.Font, Font).Height + 6
        End Function

        Public Overrides ReadOnly Property DisplayRectangle As Rectangle
            Get
                Dim r As Rectangle = ClientRectangle
                Dim h As Integer = CaptionHeight()
                Return New Rectangle(r.X + 2, r.Y + h, Math.Max(0, r.Width - 4), Math.Max(0, r.Height - h - 2))
            End Get
        End Property

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim h As Integer = CaptionHeight()
            If h > 0 Then
                Dim bar As New Rectangle(0, 0, Width, h)
                Using b As Brush = If(AppearanceCaption.Options.UseBackColor, AppearanceCaption.GetBackBrush(bar), New SolidBrush(SystemColors.ControlLight))
                    e.Graphics.FillRectangle(b, bar)
                End Using
                Dim fore As Color = If(AppearanceCaption.Options.UseForeColor, AppearanceCaption.ForeColor, SystemColors.ControlText)
                TextRenderer.DrawText(e.Graphics, Text, If(AppearanceCaption.Font, Font), New Rectangle(4, 0, Width - 8, h), fore, TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            End If
            ControlPaint.DrawBorder(e.Graphics, ClientRectangle, SystemColors.ControlDark, ButtonBorderStyle.Solid)
        End Sub
    End Class

    ''' <summary>Two panels side by side (Horizontal) or one above the other, with a movable splitter.</summary>
    Public Class SplitContainerControl
        Inherits SplitContainer
        Implements ISupportInitialize

        ''' <summary>SplitterPosition is the width (or height) of Panel1, which keeps it when the control resizes.</summary>
        Public Sub New()
            FixedPanel = FixedPanel.Panel1
        End Sub

        Private Sub BeginInitSplit() Implements ISupportInitialize.BeginInit
        End Sub

        Private Sub EndInitSplit() Implements ISupportInitialize.EndInit
        End Sub

        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel

        ''' <summary>Panel1's size; kept until the control is big enough to show it.</summary>
        Public Property SplitterPosition As Integer
            Get
                Return If(mPending >= 0, mPending, SplitterDistance)
            End Get
            Set(ByVal value As Integer)
                mPending = value
                ApplyPending()
            End Set
        End Property
        Private mPending As Integer = -1

        Private Sub ApplyPending()
            If mPending < 0 Then Return
            Dim room As Integer = If(Orientation = Orientation.Vertical, Width, Height) - Panel2MinSize - SplitterWidth
            If mPending > room Then Return
            Try
                SplitterDistance = mPending
                mPending = -1
            Catch ex As ArgumentException
            End Try
        End Sub

        Public Property Horizontal As Boolean
            Get
                Return Orientation = Orientation.Vertical
            End Get
            Set(ByVal value As Boolean)
                Orientation = If(value, Orientation.Vertical, Orientation.Horizontal)
            End Set
        End Property

        Protected Overrides Sub OnSizeChanged(ByVal e As EventArgs)
            MyBase.OnSizeChanged(e)
            ApplyPending()
        End Sub
    End Class

    Public Class SplitterControl
        Inherits Splitter

        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
    End Class

    Public Class VScrollBar
        Inherits System.Windows.Forms.VScrollBar
    End Class

    Public Class HScrollBar
        Inherits System.Windows.Forms.HScrollBar
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Container

    ''' <summary>A control whose cells are edited by RepositoryItems (the grid).</summary>
    Public Class EditorContainer
        Inherits Control
        Implements ISupportInitialize

        Public ReadOnly Property RepositoryItems As New Repository.RepositoryItemCollection

        Public Overridable Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Overridable Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraEditors.ViewInfo

    ''' <summary>What a check box drawn without an editor shows, and where.</summary>
    Public Class CheckEditViewInfo
        Public Sub New(ByVal item As Repository.RepositoryItemCheckEdit)
            Me.Item = item
        End Sub

        Public ReadOnly Property Item As Repository.RepositoryItemCheckEdit
        Public Property EditValue As Object
        Public Property Bounds As Rectangle
        Public Property CheckBounds As Rectangle
        Public Property State As CheckState

        Public Sub CalcViewInfo(ByVal g As Graphics)
            State = Item.GetCheckState(EditValue)
            Dim side As Integer = Math.Max(0, Math.Min(13, Math.Min(Bounds.Width, Bounds.Height) - 2))
            CheckBounds = New Rectangle(Bounds.X + (Bounds.Width - side) \ 2, Bounds.Y + (Bounds.Height - side) \ 2, side, side)
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Drawing

    Public Class ControlGraphicsInfoArgs
        Inherits DevExpress.Utils.Drawing.ObjectInfoArgs

        Public Sub New(ByVal viewInfo As Object, ByVal cache As DevExpress.Utils.Drawing.GraphicsCache, ByVal bounds As Rectangle)
            Me.ViewInfo = viewInfo
            Me.Cache = cache
            Me.Bounds = bounds
        End Sub

        Public ReadOnly Property ViewInfo As Object
    End Class

    ''' <summary>Draws a CheckEditViewInfo's check box.</summary>
    Public Class CheckEditPainter
        Inherits DevExpress.Utils.Drawing.ObjectPainter

        Public Sub Draw(ByVal info As ControlGraphicsInfoArgs)
            Dim vi As ViewInfo.CheckEditViewInfo = CType(info.ViewInfo, ViewInfo.CheckEditViewInfo)
            If vi.CheckBounds.Width <= 0 Then Return
            Dim state As ButtonState = If(vi.State = CheckState.Checked, ButtonState.Checked, ButtonState.Normal)
            If vi.State = CheckState.Indeterminate Then state = ButtonState.Checked Or ButtonState.Inactive
            ControlPaint.DrawCheckBox(info.Graphics, vi.CheckBounds, state Or ButtonState.Flat)
        End Sub

        Public Overrides Sub DrawObject(ByVal info As DevExpress.Utils.Drawing.ObjectInfoArgs)
            Dim c As ControlGraphicsInfoArgs = TryCast(info, ControlGraphicsInfoArgs)
            If c IsNot Nothing Then Draw(c) Else MyBase.DrawObject(info)
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraEditors.DXErrorProvider

    Public Enum ErrorType
        None
        [Default]
        Information
        Warning
        Critical
        User1
        User2
        User3
        User4
        User5
        User6
        User7
        User8
        User9
    End Enum

    ''' <summary>Shows each control's error as an icon beside it (a Windows Forms ErrorProvider).</summary>
    Public Class DXErrorProvider
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly mProvider As New ErrorProvider With {.BlinkStyle = ErrorBlinkStyle.NeverBlink}
        Private ReadOnly mErrors As New Dictionary(Of Control, String)

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Sub New(ByVal parentControl As ContainerControl)
            ContainerControl = parentControl
        End Sub

        Public Property ContainerControl As ContainerControl
            Get
                Return mProvider.ContainerControl
            End Get
            Set(ByVal value As ContainerControl)
                mProvider.ContainerControl = value
            End Set
        End Property

        Public Sub SetError(ByVal control As Control, ByVal errorText As String)
            SetError(control, errorText, ErrorType.Default)
        End Sub

        ''' <summary>
        ''' Apart from None, errorType is ignored here: each error shows the one standard
        ''' ErrorProvider icon. DevExpress, by contrast, shows a different icon for Information,
        ''' Warning and Critical.
        ''' </summary>
        Public Sub SetError(ByVal control As Control, ByVal errorText As String, ByVal errorType As ErrorType)
            If control Is Nothing Then Return
            If String.IsNullOrEmpty(errorText) OrElse errorType = ErrorType.None Then
                mErrors.Remove(control)
                mProvider.SetError(control, "")
            Else
                mErrors(control) = errorText
                mProvider.SetIconAlignment(control, ErrorIconAlignment.MiddleRight)
                mProvider.SetError(control, errorText)
            End If
        End Sub

        Public Function GetError(ByVal control As Control) As String
            Dim s As String = Nothing
            Return If(mErrors.TryGetValue(control, s), s, "")
        End Function

        Public ReadOnly Property HasErrors As Boolean
            Get
                Return mErrors.Count > 0
            End Get
        End Property

        Public Sub ClearErrors()
            For Each c As Control In mErrors.Keys
                mProvider.SetError(c, "")
            Next
            mErrors.Clear()
        End Sub

        Public Function GetControlsWithError() As IList(Of Control)
            Return New List(Of Control)(mErrors.Keys)
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then mProvider.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
