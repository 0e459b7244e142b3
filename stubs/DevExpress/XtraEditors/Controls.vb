' Replaces DevExpress (DevExpress.XtraEditors.Controls and .Mask) for this program: editor buttons,
' list items and their collections, event data and the mask settings, as the program's forms use them.
Imports System.Collections.ObjectModel

Namespace DevExpress.XtraEditors

    Public Enum ImageLocation
        [Default]
        TopLeft
        TopCenter
        TopRight
        MiddleLeft
        MiddleCenter
        MiddleRight
        BottomLeft
        BottomCenter
        BottomRight
    End Enum

    Public Enum NavigatorButtonsTextLocation
        None
        Center
        Begin
        [End]
    End Enum

End Namespace

Namespace DevExpress.XtraEditors.Mask

    Public Enum MaskType
        None
        DateTime
        DateTimeAdvancingCaret
        Numeric
        RegEx
        Regular
        Simple
        Custom
    End Enum

    Public Enum AutoCompleteType
        [Default]
        None
        Strong
        Optimistic
    End Enum

    ''' <summary>What input an editor accepts: EditMask read as MaskType says.</summary>
    Public Class MaskProperties
        Public Event Changed As EventHandler
        Private mEditMask As String = ""
        Private mMaskType As MaskType

        Public Property EditMask As String
            Get
                Return mEditMask
            End Get
            Set(ByVal value As String)
                mEditMask = If(value, "") : RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property MaskType As MaskType
            Get
                Return mMaskType
            End Get
            Set(ByVal value As MaskType)
                mMaskType = value : RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property AutoComplete As AutoCompleteType
        Public Property BeepOnError As Boolean
        Public Property IgnoreMaskBlank As Boolean = True
        Public Property PlaceHolder As Char = "_"c
        Public Property SaveLiteral As Boolean = True
        Public Property ShowPlaceHolders As Boolean = True
        Public Property UseMaskAsDisplayFormat As Boolean
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Controls

    Public Enum ButtonPredefines
        Glyph
        Close
        Right
        Left
        Up
        Down
        Ellipsis
        Combo
        SpinUp
        SpinDown
        SpinRight
        SpinLeft
        OK
        Plus
        Minus
        Redo
        Undo
        Delete
        DropDown
        Search
        Clear
    End Enum

    Public Enum BorderStyles
        [Default]
        NoBorder
        Simple
        Flat
        HotFlat
        UltraFlat
        Style3D
        Office2003
    End Enum

    Public Enum TextEditStyles
        Standard
        HideTextEditor
        DisableTextEditor
    End Enum

    Public Enum PictureSizeMode
        Clip
        Stretch
        Zoom
        Squeeze
        StretchHorizontal
        StretchVertical
    End Enum

    Public Enum CheckStyles
        Standard
        Radio
        UserDefined
    End Enum

    Public Enum ProgressViewStyle
        Solid
        Broken
    End Enum

    ''' <summary>A collection that tells its owner when it changes (batched by BeginUpdate/EndUpdate).</summary>
    Public Class NotifyingCollection(Of T)
        Inherits Collection(Of T)

        Public Event Changed As EventHandler
        Private mLock As Integer

        Public Sub BeginUpdate()
            mLock += 1
        End Sub

        Public Sub EndUpdate()
            mLock -= 1
            If mLock <= 0 Then mLock = 0 : OnChanged()
        End Sub

        Public Sub AddRange(ByVal items As IEnumerable(Of T))
            BeginUpdate()
            For Each i As T In items
                Add(i)
            Next
            EndUpdate()
        End Sub

        Protected Sub OnChanged()
            If mLock = 0 Then RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As T)
            MyBase.InsertItem(index, item)
            OnChanged()
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            OnChanged()
        End Sub

        Protected Overrides Sub SetItem(ByVal index As Integer, ByVal item As T)
            MyBase.SetItem(index, item)
            OnChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            OnChanged()
        End Sub
    End Class

    Public Class EditorButton
        Public Sub New()
            Me.New(ButtonPredefines.Ellipsis)
        End Sub

        Public Sub New(ByVal kind As ButtonPredefines)
            Me.Kind = kind
        End Sub

        ''' <summary>
        ''' This constructor ignores imageAlignment, so the button keeps the default ImageLocation;
        ''' DevExpress applies the alignment argument to the button's image placement.
        ''' </summary>
        Public Sub New(ByVal kind As ButtonPredefines, ByVal caption As String, ByVal width As Integer, ByVal enabled As Boolean, ByVal visible As Boolean, ByVal isLeft As Boolean, ByVal imageAlignment As DevExpress.Utils.HorzAlignment, ByVal image As Image)
            Me.Kind = kind
            Me.Caption = caption
            Me.Width = width
            Me.Enabled = enabled
            Me.Visible = visible
            Me.IsLeft = isLeft
            Me.Image = image
        End Sub

        ''' <summary>
        ''' This constructor ignores superTip and enableImageTransparency, and the stub has no
        ''' properties to hold them; DevExpress's EditorButton stores both.
        ''' </summary>
        Public Sub New(ByVal kind As ButtonPredefines, ByVal caption As String, ByVal width As Integer, ByVal enabled As Boolean, ByVal visible As Boolean, ByVal isLeft As Boolean, ByVal imageLocation As ImageLocation, ByVal image As Image, ByVal shortcut As DevExpress.Utils.KeyShortcut, ByVal appearance As DevExpress.Utils.AppearanceObject, ByVal toolTip As String, ByVal tag As Object, ByVal superTip As Object, ByVal enableImageTransparency As Boolean)
            Me.Kind = kind
            Me.Caption = caption
            Me.Width = width
            Me.Enabled = enabled
            Me.Visible = visible
            Me.IsLeft = isLeft
            Me.ImageLocation = imageLocation
            Me.Image = image
            Me.Shortcut = shortcut
            If appearance IsNot Nothing Then Me.Appearance = appearance
            Me.ToolTip = toolTip
            Me.Tag = tag
        End Sub

        Public Property Kind As ButtonPredefines
        Public Property Caption As String = ""
        Public Property Width As Integer = -1
        Public Property Enabled As Boolean = True
        Public Property Visible As Boolean = True
        Public Property IsLeft As Boolean
        Public Property ImageLocation As ImageLocation
        Public Property Image As Image
        Public Property Shortcut As DevExpress.Utils.KeyShortcut
        Public Property Appearance As DevExpress.Utils.AppearanceObject = New DevExpress.Utils.AppearanceObject
        Public Property ToolTip As String = ""
        Public Property Tag As Object

        ''' <summary>The text the button face shows for its kind: a predefined kind shows its own sign, only a Glyph button its caption.</summary>
        Public Function FaceText() As String
            If Caption <> "" AndAlso Kind = ButtonPredefines.Glyph Then Return Caption
            Select Case Kind
                Case ButtonPredefines.Combo, ButtonPredefines.DropDown, ButtonPredefines.Down, ButtonPredefines.SpinDown : Return "▾"
                Case ButtonPredefines.Up, ButtonPredefines.SpinUp : Return "▴"
                Case ButtonPredefines.Right, ButtonPredefines.SpinRight : Return "▸"
                Case ButtonPredefines.Left, ButtonPredefines.SpinLeft : Return "◂"
                Case ButtonPredefines.Close, ButtonPredefines.Delete, ButtonPredefines.Clear : Return "×"
                Case ButtonPredefines.Plus : Return "+"
                Case ButtonPredefines.Minus : Return "-"
                Case ButtonPredefines.OK : Return "OK"
                Case ButtonPredefines.Glyph : Return ""
                Case Else : Return "..."
            End Select
        End Function
    End Class

    Public Class EditorButtonCollection
        Inherits NotifyingCollection(Of EditorButton)
    End Class

    Public Class ButtonPressedEventArgs
        Inherits EventArgs
        Public Sub New(ByVal button As EditorButton)
            Me.Button = button
        End Sub
        Public ReadOnly Property Button As EditorButton
    End Class

    Public Delegate Sub ButtonPressedEventHandler(ByVal sender As Object, ByVal e As ButtonPressedEventArgs)

    Public Class OpenLinkEventArgs
        Inherits EventArgs
        Public Sub New(ByVal editValue As Object)
            Me.EditValue = editValue
        End Sub
        Public Property EditValue As Object
        Public Property Handled As Boolean
    End Class

    Public Delegate Sub OpenLinkEventHandler(ByVal sender As Object, ByVal e As OpenLinkEventArgs)

    ''' <summary>An item of a combo box: a value shown as its description.</summary>
    Public Class ComboBoxItem
        Public Sub New()
        End Sub
        Public Sub New(ByVal value As Object)
            Me.Value = value
        End Sub
        Public Property Value As Object
        Public Overrides Function ToString() As String
            Return If(Value Is Nothing, "", Value.ToString())
        End Function
    End Class

    Public Class ComboBoxItemCollection
        Inherits NotifyingCollection(Of Object)

        Public Overloads Sub AddRange(ByVal items As Object())
            MyBase.AddRange(items)
        End Sub
    End Class

    Public Class ImageComboBoxItem
        Inherits ComboBoxItem

        Public Sub New()
        End Sub
        Public Sub New(ByVal description As String)
            Me.New(description, description, -1)
        End Sub
        Public Sub New(ByVal description As String, ByVal value As Object)
            Me.New(description, value, -1)
        End Sub
        Public Sub New(ByVal description As String, ByVal value As Object, ByVal imageIndex As Integer)
            Me.Description = description
            Me.Value = value
            Me.ImageIndex = imageIndex
        End Sub
        Public Property Description As String = ""
        Public Property ImageIndex As Integer = -1
        Public Overrides Function ToString() As String
            Return If(Description, "")
        End Function
    End Class

    Public Class ImageComboBoxItemCollection
        Inherits ComboBoxItemCollection

        Default Public Shadows Property Item(ByVal index As Integer) As ImageComboBoxItem
            Get
                Return CType(MyBase.Item(index), ImageComboBoxItem)
            End Get
            Set(ByVal value As ImageComboBoxItem)
                MyBase.Item(index) = value
            End Set
        End Property

        Public Overloads Sub AddRange(ByVal items As ImageComboBoxItem())
            MyBase.AddRange(items)
        End Sub

        ''' <summary>The first item whose value equals the given one, or Nothing.</summary>
        Public Function GetItem(ByVal value As Object) As ImageComboBoxItem
            For Each o As Object In Me
                Dim i As ImageComboBoxItem = TryCast(o, ImageComboBoxItem)
                If i IsNot Nothing AndAlso ValuesEqual(i.Value, value) Then Return i
            Next
            Return Nothing
        End Function

        Friend Shared Function ValuesEqual(ByVal a As Object, ByVal b As Object) As Boolean
            If a Is Nothing OrElse TypeOf a Is DBNull Then Return b Is Nothing OrElse TypeOf b Is DBNull
            If b Is Nothing OrElse TypeOf b Is DBNull Then Return False
            If a.Equals(b) Then Return True
            If TypeOf a Is IConvertible AndAlso TypeOf b Is IConvertible AndAlso Not TypeOf a Is String AndAlso Not TypeOf b Is String Then
                Try
                    Return Convert.ToDecimal(a) = Convert.ToDecimal(b)
                Catch ex As Exception
                    Return False
                End Try
            End If
            Return False
        End Function
    End Class

    Public Class RadioGroupItem
        Public Sub New()
        End Sub
        Public Sub New(ByVal value As Object, ByVal description As String)
            Me.Value = value
            Me.Description = description
        End Sub
        Public Property Value As Object
        Public Property Description As String = ""
        Public Property Enabled As Boolean = True
    End Class

    Public Class RadioGroupItemCollection
        Inherits NotifyingCollection(Of RadioGroupItem)

        Public Overloads Sub AddRange(ByVal items As RadioGroupItem())
            MyBase.AddRange(items)
        End Sub

        Public Function GetItemIndexByValue(ByVal value As Object) As Integer
            For i As Integer = 0 To Count - 1
                If ImageComboBoxItemCollection.ValuesEqual(Me(i).Value, value) Then Return i
            Next
            Return -1
        End Function
    End Class

    Public Class CheckedListBoxItem
        Public Event Changed As EventHandler
        Private mState As CheckState
        Private mEnabled As Boolean = True

        Public Sub New()
        End Sub
        Public Sub New(ByVal value As Object)
            Me.Value = value
        End Sub
        Public Sub New(ByVal value As Object, ByVal checkState As CheckState)
            Me.Value = value
            mState = checkState
        End Sub
        Public Sub New(ByVal value As Object, ByVal isChecked As Boolean)
            Me.Value = value
            mState = If(isChecked, CheckState.Checked, CheckState.Unchecked)
        End Sub
        Public Sub New(ByVal value As Object, ByVal description As String)
            Me.Value = value
            Me.Description = description
        End Sub
        Public Sub New(ByVal value As Object, ByVal checkState As CheckState, ByVal enabled As Boolean)
            Me.New(value, checkState)
            mEnabled = enabled
        End Sub

        Public Property Value As Object
        Public Property Description As String

        Public Property CheckState As CheckState
            Get
                Return mState
            End Get
            Set(ByVal value As CheckState)
                If mState = value Then Return
                mState = value : RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return mEnabled
            End Get
            Set(ByVal value As Boolean)
                mEnabled = value : RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Overrides Function ToString() As String
            If Not String.IsNullOrEmpty(Description) Then Return Description
            Return If(Value Is Nothing, "", Value.ToString())
        End Function
    End Class

    Public Class CheckedListBoxItemCollection
        Inherits NotifyingCollection(Of CheckedListBoxItem)

        Public Event ItemChanged As EventHandler

        Public Overloads Sub AddRange(ByVal items As CheckedListBoxItem())
            MyBase.AddRange(items)
        End Sub

        Public Overloads Sub Add(ByVal value As Object)
            Dim i As CheckedListBoxItem = TryCast(value, CheckedListBoxItem)
            MyBase.Add(If(i, New CheckedListBoxItem(value)))
        End Sub

        Public Overloads Sub Add(ByVal value As Object, ByVal isChecked As Boolean)
            MyBase.Add(New CheckedListBoxItem(value, isChecked))
        End Sub

        Public Overloads Sub Add(ByVal value As Object, ByVal description As String)
            MyBase.Add(New CheckedListBoxItem(value, description))
        End Sub

        Public Overloads Sub Add(ByVal value As Object, ByVal checkState As CheckState, ByVal enabled As Boolean)
            MyBase.Add(New CheckedListBoxItem(value, checkState, enabled))
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As CheckedListBoxItem)
            AddHandler item.Changed, AddressOf OnItemChanged
            MyBase.InsertItem(index, item)
        End Sub

        Private Sub OnItemChanged(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent ItemChanged(sender, e)
        End Sub
    End Class

    Public Class LookUpColumnInfo
        Public Sub New()
        End Sub
        Public Sub New(ByVal fieldName As String)
            Me.FieldName = fieldName
        End Sub
        Public Sub New(ByVal fieldName As String, ByVal caption As String)
            Me.FieldName = fieldName
            Me.Caption = caption
        End Sub
        Public Sub New(ByVal fieldName As String, ByVal caption As String, ByVal width As Integer)
            Me.New(fieldName, caption)
            Me.Width = width
        End Sub
        ''' <summary>
        ''' Only fieldName, caption, width and visible are kept here; formatType, formatString and
        ''' alignment are ignored, whereas DevExpress's LookUpColumnInfo stores them as the column's
        ''' format type, format string and alignment.
        ''' </summary>
        Public Sub New(ByVal fieldName As String, ByVal caption As String, ByVal width As Integer, ByVal formatType As DevExpress.Utils.FormatType, ByVal formatString As String, ByVal visible As Boolean, ByVal alignment As DevExpress.Utils.HorzAlignment)
            Me.New(fieldName, caption, width)
            Me.Visible = visible
        End Sub
        Public Property FieldName As String = ""
        Public Property Caption As String = ""
        Public Property Width As Integer = 20
        Public Property Visible As Boolean = True
    End Class

    Public Class LookUpColumnInfoCollection
        Inherits NotifyingCollection(Of LookUpColumnInfo)

        Public Overloads Sub AddRange(ByVal items As LookUpColumnInfo())
            MyBase.AddRange(items)
        End Sub
    End Class

End Namespace
