' Replaces DevExpress (DevExpress.XtraEditors.Repository) for this program: the editor settings
' ("Properties") that stand-alone editors and grid columns share, as the program's forms set them.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Mask

Namespace DevExpress.XtraEditors.Repository

    ''' <summary>
    ''' Settings of one kind of editor. An editor (stand-alone, or made by CreateEditor for a grid cell)
    ''' listens to Changed and applies them; the events here are raised by every editor using the item.
    ''' </summary>
    Public Class RepositoryItem
        Inherits Component
        Implements ISupportInitialize

        Public Event Changed As EventHandler
        Public Event EditValueChanged As EventHandler
        Public Event Click As EventHandler
        Public Event Enter As EventHandler
        Public Event Leave As EventHandler

        Private mReadOnly As Boolean
        Private mLock As Integer

        Public Sub New()
            AddHandler Appearance.Changed, AddressOf SubChanged
            AddHandler AppearanceDisabled.Changed, AddressOf SubChanged
            AddHandler AppearanceReadOnly.Changed, AddressOf SubChanged
            AddHandler DisplayFormat.Changed, AddressOf SubChanged
            AddHandler EditFormat.Changed, AddressOf SubChanged
        End Sub

        ''' <summary>
        ''' Setting these auto-properties raises no Changed, unlike ReadOnly and the property-backed
        ''' settings below. An editor already using the item therefore does not pick up a later
        ''' change to them. DevExpress passes such changes on to the editors of the item.
        ''' </summary>
        Public Property Name As String = ""
        Public Property AccessibleName As String
        Public Property AccessibleDescription As String
        Public Property AutoHeight As Boolean = True
        Public Property AllowFocused As Boolean = True
        Public Property BorderStyle As BorderStyles
        Public Property NullValuePrompt As String = ""
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property AppearanceDisabled As New AppearanceObject
        Public ReadOnly Property AppearanceReadOnly As New AppearanceObject
        Public ReadOnly Property AppearanceFocused As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public ReadOnly Property DisplayFormat As New FormatInfo
        Public ReadOnly Property EditFormat As New FormatInfo

        Public Property [ReadOnly] As Boolean
            Get
                Return mReadOnly
            End Get
            Set(ByVal value As Boolean)
                mReadOnly = value : OnChanged()
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            mLock += 1
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            mLock = Math.Max(0, mLock - 1)
            OnChanged()
        End Sub

        Protected Sub OnChanged()
            If mLock = 0 Then RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Protected Sub SubChanged(ByVal sender As Object, ByVal e As EventArgs)
            OnChanged()
        End Sub

        ''' <summary>The editor these settings describe, using this item as its Properties.</summary>
        Public Function CreateEditor() As BaseEdit
            Dim edit As BaseEdit = CreateEditControl()
            edit.SetProperties(Me)
            Return edit
        End Function

        Protected Overridable Function CreateEditControl() As BaseEdit
            Return New TextEdit
        End Function

        ''' <summary>How a value shows in a cell or an editor that is not being edited.</summary>
        Public Overridable Function GetDisplayText(ByVal value As Object) As String
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return ""
            Return DisplayFormat.GetDisplayText(value)
        End Function

        Friend Sub RaiseEditValueChanged(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent EditValueChanged(sender, e)
        End Sub

        Friend Sub RaiseClick(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent Click(sender, e)
        End Sub

        Friend Sub RaiseEnter(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent Enter(sender, e)
        End Sub

        Friend Sub RaiseLeave(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent Leave(sender, e)
        End Sub
    End Class

    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem

        Private mMaxLength As Integer
        Private mPasswordChar As Char = ChrW(0)

        Public Sub New()
            AddHandler Mask.Changed, AddressOf SubChanged
        End Sub

        Public ReadOnly Property Mask As New MaskProperties
        Public Property HideSelection As Boolean = True
        Public Property CharacterCasing As CharacterCasing

        Public Property MaxLength As Integer
            Get
                Return mMaxLength
            End Get
            Set(ByVal value As Integer)
                mMaxLength = value : OnChanged()
            End Set
        End Property

        Public Property PasswordChar As Char
            Get
                Return mPasswordChar
            End Get
            Set(ByVal value As Char)
                mPasswordChar = value : OnChanged()
            End Set
        End Property

        Protected Overrides Function CreateEditControl() As BaseEdit
            Return New TextEdit
        End Function

        Public Overrides Function GetDisplayText(ByVal value As Object) As String
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return ""
            If DisplayFormat.IsEmpty AndAlso Mask.EditMask <> "" AndAlso (Mask.UseMaskAsDisplayFormat OrElse TypeOf value Is DateTime) Then
                Select Case Mask.MaskType
                    Case MaskType.Numeric, MaskType.DateTime, MaskType.DateTimeAdvancingCaret
                        Try
                            Return String.Format("{0:" & Mask.EditMask & "}", value)
                        Catch ex As FormatException
                        End Try
                End Select
            End If
            Return MyBase.GetDisplayText(value)
        End Function
    End Class

    Public Class RepositoryItemMemoEdit
        Inherits RepositoryItemTextEdit

        Private mScroll As ScrollBars = ScrollBars.Vertical
        Public Property ScrollBars As ScrollBars
            Get
                Return mScroll
            End Get
            Set(ByVal value As ScrollBars)
                mScroll = value : OnChanged()
            End Set
        End Property
        Public Property WordWrap As Boolean = True

        Protected Overrides Function CreateEditControl() As BaseEdit
            Return New MemoEdit
        End Function
    End Class

    Public Class RepositoryItemButtonEdit
        Inherits RepositoryItemTextEdit

        Public Event ButtonClick As ButtonPressedEventHandler
        Private mStyle As TextEditStyles

        Public Sub New()
            AddHandler Buttons.Changed, AddressOf SubChanged
        End Sub

        Public ReadOnly Property Buttons As New EditorButtonCollection

        Public Property TextEditStyle As TextEditStyles
            Get
                Return mStyle
            End Get
            Set(ByVal value As TextEditStyles)
                mStyle = value : OnChanged()
            End Set
        End Property

        Friend Sub RaiseButtonClick(ByVal sender As Object, ByVal e As ButtonPressedEventArgs)
            RaiseEvent ButtonClick(sender, e)
        End Sub

        Protected Overrides Function CreateEditControl() As BaseEdit
            Return New ButtonEdit
        End Function
    End Class

    Public Class RepositoryItemPopupBase
        Inherits RepositoryItemButtonEdit

        Public ReadOnly Property AppearanceDropDown As New AppearanceObject
        Public Property ShowDropDown As Integer
    End Class

    Public Class RepositoryItemComboBox
        Inherits RepositoryItemPopupBase

        Public Sub New()
            AddHandler Items.Changed, AddressOf SubChanged
        End Sub

        Protected Overridable Function CreateItems() As ComboBoxItemCollection
            Return New ComboBoxItemCollection
        End Function

        Private mItems As ComboBoxItemCollection
        Public ReadOnly Property Items As ComboBoxItemCollection
            Get
                If mItems Is Nothing Then mItems = CreateItems()
                Return mItems
            End Get
        End Property

        Public Property DropDownRows As Integer = 7
        Public Property GlyphAlignment As HorzAlignment
        Public Property Sorted As Boolean
        Public Property AutoComplete As Boolean = True

        Protected Overrides Function CreateEditControl() As BaseEdit
            Return New ComboBoxEdit
        End Function
    End Class

    Public Class RepositoryItemImageComboBox
        Inherits RepositoryItemComboBox

        Protected Overrides Function CreateItems() As ComboBoxItemCollection
            Return New ImageComboBoxItemCollection
        End Function

        Public Shadows ReadOnly Property Items As ImageComboBoxItemCollection
            Get
                Return CType(MyBase.Items, ImageComboBoxItemCollection)
            End Get
        End Property

        Public Property SmallImages As Object
        Public Property LargeImages As Object

        Protected Overrides Function CreateEditControl() As BaseEdit
            Return New ImageComboBoxEdit
        End Function

        ''' <summary>The description of the item holding the value (the value itself when none does).</summary>
        Public Overrides Function GetDisplayText(ByVal value As Object) As String
            Dim item As ImageComboBoxItem = Items.GetItem(value)
            If item IsNot Nothing Then Return item.Description
            Return MyBase.GetDisplayText(value)
        End Function

        ''' <summary>The image of the item holding the value, from SmallImages.</summary>
        Public Function GetImage(ByVal value As Object) As Image
            Dim item As ImageComboBoxItem = Items.GetItem(value)
            If item Is Nothing OrElse item.ImageIndex < 0 Then Return Nothing
            Dim list As ImageList = TryCast(SmallImages, ImageList)
            If list IsNot Nothing AndAlso item.ImageIndex < list.Images.Count Then Return list.Images(item.ImageIndex)
            Dim coll As ImageCollection = TryCast(SmallImages, ImageCollection)
            If coll IsNot Nothing AndAlso item.ImageIndex < coll.Images.Count Then Return coll.Images(item.ImageIndex)
            Return Nothing
        End Function
    End Class

    Public Class RepositoryItemBaseSpinEdit
        Inherits RepositoryItemButtonEdit
    End Class

    Public Class RepositoryItemSpinEdit
        Inherits RepositoryItemBaseSpinEdit

        Private mMin, mMax As Decimal
        Private mIncrement As Decimal = 1D
        Private mFloat As Boolean = True

        Public Property MinValue As Decimal
            Get
                Return mMin
            End Get
            Set(ByVal value As Decimal)
                mMin = value : OnChanged()
            End Set
        End Property
        Public Property MaxValue As Decimal
            Get
                Return mMax
            End Get
            Set(ByVal value As Decimal)
                mMax = value : OnChanged()
            End Set
        End Property
        Public Property Increment As Decimal
            Get
                Return mIncrement
            End Get
            Set(ByVal value As Decimal)
                mIncrement = value : OnChanged()
            End Set
        End Property
        Public Property IsFloatValue As Boolean
            Get
                Return mFloat
            End Get
            Set(ByVal value As Boolean)
                mFloat = value : OnChanged()
            End Set
        End Property

        Protected Overrides Function CreateEditControl() As BaseEdit
            Return New SpinEdit
        End Function
    End Class

    Public Class RepositoryItemTimeEdit
        Inherits RepositoryItemBaseSpinEdit

        Public Sub New()
            Mask.MaskType = MaskType.DateTime
            Mask.EditMask = "T"
        End Sub

        Public Property EditMask As String
            Get
                Return Mask.EditMask
            End Get
            Set(ByVal value As String)
                Mask.EditMask = value
            End Set
        End Property

        Protected Overrides Function CreateEditControl() As BaseEdit
            Return New TimeEdit
        End Function

        Public Overrides Function GetDisplayText(ByVal value As Object) As String
            If TypeOf value Is DateTime AndAlso DisplayFormat.IsEmpty Then Return CDate(value).ToString(If(EditMask = "", "T", EditMask))
            Return MyBase.GetDisplayText(value)
        End Function
    End Class

    Public Class RepositoryItemDateEdit
        Inherits RepositoryItemPopupBase

        Public Sub New()
            Mask.MaskType = MaskType.DateTime
            Mask.EditMask = "d"
        End Sub

        Public ReadOnly Property VistaTimeProperties As New RepositoryItemTimeEdit
        Public Property ShowToday As Boolean = True
        Public Property ShowWeekNumbers As Boolean
        Public Property ShowClear As Boolean = True
        Public Property MinValue As DateTime = DateTime.MinValue
        Public Property MaxValue As DateTime = DateTime.MinValue
        Public Property AllowNullInput As DefaultBoolean = DefaultBoolean.Default

        Public Property EditMask As String
            Get
                Return Mask.EditMask
            End Get
            Set(ByVal value As String)
                Mask.EditMask = value
            End Set
        End Property

        Protected Overrides Function CreateEditControl() As BaseEdit
            Return New DateEdit
        End Function

        Public Overrides Function GetDisplayText(ByVal value As Object) As String
            If TypeOf value Is DateTime AndAlso DisplayFormat.IsEmpty Then Return CDate(value).ToString(If(EditMask = "", "d", EditMask))
            Return MyBase.GetDisplayText(value)
        End Function
    End Class

    Public Class RepositoryItemCheckEdit
        Inherits RepositoryItem

        Private mCaption As String = ""

        Public Property Caption As String
            Get
                Return mCaption
            End Get
            Set(ByVal value As String)
                mCaption = If(value, "") : OnChanged()
            End Set
        End Property

        Public Property DisplayValueChecked As String = ""
        Public Property DisplayValueUnchecked As String = ""
        Public Property DisplayValueGrayed As String = ""
        Public Property GlyphAlignment As HorzAlignment
        Public Property CheckStyle As CheckStyles
        Public Property PictureChecked As Image
        Public Property PictureUnchecked As Image
        Public Property PictureGrayed As Image
        Public Property AllowGrayed As Boolean
        Public Property ValueChecked As Object = True
        Public Property ValueUnchecked As Object = False
        Public Property ValueGrayed As Object = Nothing

        Protected Overrides Function CreateEditControl() As BaseEdit
            Return New CheckEdit
        End Function

        ''' <summary>The check state a value stands for.</summary>
        Public Function GetCheckState(ByVal value As Object) As CheckState
            If ImageComboBoxItemCollection.ValuesEqual(value, ValueChecked) Then Return CheckState.Checked
            If ImageComboBoxItemCollection.ValuesEqual(value, ValueUnchecked) Then Return CheckState.Unchecked
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return If(ValueGrayed Is Nothing, CheckState.Indeterminate, CheckState.Unchecked)
            If TypeOf value Is Boolean Then Return If(CBool(value), CheckState.Checked, CheckState.Unchecked)
            If TypeOf value Is String Then
                Dim s As String = CStr(value).Trim().ToUpperInvariant()
                Return If(s = "TRUE" OrElse s = "1" OrElse s = "S" OrElse s = "Y", CheckState.Checked, CheckState.Unchecked)
            End If
            Try
                Return If(Convert.ToDecimal(value) <> 0, CheckState.Checked, CheckState.Unchecked)
            Catch ex As Exception
                Return CheckState.Unchecked
            End Try
        End Function

        Public Function GetValue(ByVal state As CheckState) As Object
            Select Case state
                Case CheckState.Checked : Return ValueChecked
                Case CheckState.Unchecked : Return ValueUnchecked
                Case Else : Return ValueGrayed
            End Select
        End Function

        Public Overrides Function GetDisplayText(ByVal value As Object) As String
            Select Case GetCheckState(value)
                Case CheckState.Checked : Return DisplayValueChecked
                Case CheckState.Unchecked : Return DisplayValueUnchecked
                Case Else : Return DisplayValueGrayed
            End Select
        End Function

        Public Function CreateViewInfo() As ViewInfo.CheckEditViewInfo
            Return New ViewInfo.CheckEditViewInfo(Me)
        End Function

        Public Function CreatePainter() As Drawing.CheckEditPainter
            Return New Drawing.CheckEditPainter
        End Function
    End Class

    Public Class RepositoryItemRadioGroup
        Inherits RepositoryItem

        Private mColumns As Integer

        Public Sub New()
            AddHandler Items.Changed, AddressOf SubChanged
        End Sub

        Public ReadOnly Property Items As New RadioGroupItemCollection

        Public Property Columns As Integer
            Get
                Return mColumns
            End Get
            Set(ByVal value As Integer)
                mColumns = value : OnChanged()
            End Set
        End Property

        Protected Overrides Function CreateEditControl() As BaseEdit
            Return New RadioGroup
        End Function

        Public Overrides Function GetDisplayText(ByVal value As Object) As String
            Dim i As Integer = Items.GetItemIndexByValue(value)
            Return If(i >= 0, Items(i).Description, MyBase.GetDisplayText(value))
        End Function
    End Class

    Public Class RepositoryItemHyperLinkEdit
        Inherits RepositoryItemButtonEdit

        Private mCaption As String = ""
        Public Property Caption As String
            Get
                Return mCaption
            End Get
            Set(ByVal value As String)
                mCaption = If(value, "") : OnChanged()
            End Set
        End Property

        Protected Overrides Function CreateEditControl() As BaseEdit
            Return New HyperLinkEdit
        End Function
    End Class

    Public Class RepositoryItemColorEdit
        Inherits RepositoryItemPopupBase

        Public Property ShowSystemColors As Boolean = True

        Protected Overrides Function CreateEditControl() As BaseEdit
            Return New ColorEdit
        End Function
    End Class

    Public Class RepositoryItemPictureEdit
        Inherits RepositoryItem

        Private mSizeMode As PictureSizeMode
        Public Property SizeMode As PictureSizeMode
            Get
                Return mSizeMode
            End Get
            Set(ByVal value As PictureSizeMode)
                mSizeMode = value : OnChanged()
            End Set
        End Property
        ''' <summary>
        ''' This only stores the value; PictureEdit in this stub shows no context menu at all.
        ''' DevExpress PictureEdit shows its cut, copy, paste, load and save menu when this is true.
        ''' </summary>
        Public Property ShowMenu As Boolean = True

        Protected Overrides Function CreateEditControl() As BaseEdit
            Return New PictureEdit
        End Function
    End Class

    Public Class RepositoryItemImageEdit
        Inherits RepositoryItemPopupBase

        Public Property Images As Object
    End Class

    Public Class RepositoryItemBaseProgressBar
        Inherits RepositoryItem

        ''' <summary>
        ''' Nothing shown in this stub reads StartColor, EndColor or ShowTitle, and setting them
        ''' raises no Changed. In DevExpress, ShowTitle shows the position as text on the bar, and
        ''' the colors fill it.
        ''' </summary>
        Public Property ProgressViewStyle As ProgressViewStyle
        Public Property StartColor As Color
        Public Property EndColor As Color
        Public Property ShowTitle As Boolean
    End Class

    Public Class RepositoryItemProgressBar
        Inherits RepositoryItemBaseProgressBar

        Private mMin As Integer
        Private mMax As Integer = 100

        Public Property Minimum As Integer
            Get
                Return mMin
            End Get
            Set(ByVal value As Integer)
                mMin = value : OnChanged()
            End Set
        End Property
        Public Property Maximum As Integer
            Get
                Return mMax
            End Get
            Set(ByVal value As Integer)
                mMax = value : OnChanged()
            End Set
        End Property

        Protected Overrides Function CreateEditControl() As BaseEdit
            Return New ProgressBarControl
        End Function
    End Class

    Public Class RepositoryItemTrackBar
        Inherits RepositoryItem

        Private mMin As Integer
        Private mMax As Integer = 10
        Private mLarge As Integer = 5
        Private mSmall As Integer = 1
        Private mTick As Integer = 1
        Private mOrientation As Orientation = Orientation.Horizontal
        Private mTickStyle As TickStyle = TickStyle.BottomRight

        Public Property Minimum As Integer
            Get
                Return mMin
            End Get
            Set(ByVal value As Integer)
                mMin = value : OnChanged()
            End Set
        End Property
        Public Property Maximum As Integer
            Get
                Return mMax
            End Get
            Set(ByVal value As Integer)
                mMax = value : OnChanged()
            End Set
        End Property
        Public Property LargeChange As Integer
            Get
                Return mLarge
            End Get
            Set(ByVal value As Integer)
                mLarge = value : OnChanged()
            End Set
        End Property
        Public Property SmallChange As Integer
            Get
                Return mSmall
            End Get
            Set(ByVal value As Integer)
                mSmall = value : OnChanged()
            End Set
        End Property
        Public Property TickFrequency As Integer
            Get
                Return mTick
            End Get
            Set(ByVal value As Integer)
                mTick = value : OnChanged()
            End Set
        End Property
        Public Property Orientation As Orientation
            Get
                Return mOrientation
            End Get
            Set(ByVal value As Orientation)
                mOrientation = value : OnChanged()
            End Set
        End Property
        Public Property TickStyle As TickStyle
            Get
                Return mTickStyle
            End Get
            Set(ByVal value As TickStyle)
                mTickStyle = value : OnChanged()
            End Set
        End Property

        Protected Overrides Function CreateEditControl() As BaseEdit
            Return New TrackBarControl
        End Function
    End Class

    Public Class RepositoryItemCheckedComboBoxEdit
        Inherits RepositoryItemPopupBase

        Public Sub New()
            AddHandler Items.Changed, AddressOf SubChanged
        End Sub

        Public ReadOnly Property Items As New CheckedListBoxItemCollection
        Public Property SeparatorChar As Char = ","c
        Public Property SelectAllItemVisible As Boolean = True
        Public Property SelectAllItemCaption As String = "(Select All)"

        Protected Overrides Function CreateEditControl() As BaseEdit
            Return New CheckedComboBoxEdit
        End Function
    End Class

    Public Class RepositoryItemLookUpEdit
        Inherits RepositoryItemComboBox

        Public Sub New()
            AddHandler Columns.Changed, AddressOf SubChanged
        End Sub

        Private mDataSource As Object
        Public Property DataSource As Object
            Get
                Return mDataSource
            End Get
            Set(ByVal value As Object)
                mDataSource = value : OnChanged()
            End Set
        End Property
        Public Property DisplayMember As String = ""
        Public Property ValueMember As String = ""
        Public Property AllowNullInput As DefaultBoolean = DefaultBoolean.Default
        Public ReadOnly Property Columns As New LookUpColumnInfoCollection

        ''' <summary>The rows of the data source as a list.</summary>
        Friend Function GetRows() As IList
            Dim src As Object = mDataSource
            Dim ls As IListSource = TryCast(src, IListSource)
            If ls IsNot Nothing Then Return ls.GetList()
            Return TryCast(src, IList)
        End Function

        Friend Shared Function GetField(ByVal row As Object, ByVal member As String) As Object
            If row Is Nothing Then Return Nothing
            If member = "" Then Return row
            Dim p As PropertyDescriptor = TypeDescriptor.GetProperties(row).Find(member, True)
            Return If(p Is Nothing, Nothing, p.GetValue(row))
        End Function

        ''' <summary>The DisplayMember of the row whose ValueMember equals the value.</summary>
        Public Overrides Function GetDisplayText(ByVal value As Object) As String
            Dim rows As IList = GetRows()
            If rows IsNot Nothing Then
                For Each row As Object In rows
                    If ImageComboBoxItemCollection.ValuesEqual(GetField(row, ValueMember), value) Then
                        Dim shown As Object = GetField(row, DisplayMember)
                        Return If(shown Is Nothing, "", shown.ToString())
                    End If
                Next
            End If
            Return MyBase.GetDisplayText(value)
        End Function

        Protected Overrides Function CreateEditControl() As BaseEdit
            Return New LookUpEdit
        End Function
    End Class

    Public Class RepositoryItemPopupContainerEdit
        Inherits RepositoryItemPopupBase

        Public Property PopupControl As PopupContainerControl

        Protected Overrides Function CreateEditControl() As BaseEdit
            Return New PopupContainerEdit
        End Function
    End Class

    Public Class RepositoryItemCollection
        Inherits NotifyingCollection(Of RepositoryItem)

        Public Overloads Sub AddRange(ByVal items As RepositoryItem())
            MyBase.AddRange(items)
        End Sub

        ''' <summary>Adds a new item of the kind named by an editor name ("CheckEdit", "TextEdit", ...).</summary>
        Public Overloads Function Add(ByVal editorName As String) As RepositoryItem
            Dim item As RepositoryItem
            ' Only the names listed here get their own kind of item. Any other editor name, such
            ' as "RadioGroup", "TrackBarControl" or "CheckedComboBoxEdit", quietly gets a
            ' RepositoryItemTextEdit. DevExpress creates the item registered for that editor name
            ' instead.
            Select Case editorName
                Case "CheckEdit" : item = New RepositoryItemCheckEdit
                Case "ButtonEdit" : item = New RepositoryItemButtonEdit
                Case "ImageComboBoxEdit" : item = New RepositoryItemImageComboBox
                Case "ComboBoxEdit" : item = New RepositoryItemComboBox
                Case "DateEdit" : item = New RepositoryItemDateEdit
                Case "TimeEdit" : item = New RepositoryItemTimeEdit
                Case "SpinEdit" : item = New RepositoryItemSpinEdit
                Case "MemoEdit" : item = New RepositoryItemMemoEdit
                Case "PictureEdit" : item = New RepositoryItemPictureEdit
                Case "ProgressBarControl" : item = New RepositoryItemProgressBar
                Case "LookUpEdit" : item = New RepositoryItemLookUpEdit
                Case Else : item = New RepositoryItemTextEdit
            End Select
            Add(item)
            Return item
        End Function
    End Class

End Namespace
