' Replaces DevExpress (DevExpress.XtraEditors) for this program: the list editors (combo boxes, image
' combo boxes, checked combo boxes) on Windows Forms combo boxes and checked lists.
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors

    ''' <summary>A combo box over Properties.Items; EditValue is the chosen item (or the typed text).</summary>
    Public Class ComboBoxEdit
        Inherits PopupBaseEdit

        Public Event SelectedIndexChanged As EventHandler
        Protected ReadOnly Combo As ComboBox
        Private mLastIndex As Integer = -1

        Public Sub New()
            Combo = New ComboBox With {.Dock = DockStyle.Fill, .IntegralHeight = False}
            Box.Visible = False
            Host(Combo)
            Combo.BringToFront()
            AddHandler Combo.SelectedIndexChanged, AddressOf ComboIndexChanged
            AddHandler Combo.TextChanged, AddressOf ComboTextChanged
            OnPropertiesChanged()
        End Sub

        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemComboBox
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemComboBox
            Get
                Return CType(MyBase.Properties, RepositoryItemComboBox)
            End Get
        End Property

        Protected Overrides ReadOnly Property ShowsButtons As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overridable ReadOnly Property IsList As Boolean
            Get
                Return Properties.TextEditStyle <> TextEditStyles.Standard
            End Get
        End Property

        Protected Overrides Sub OnPropertiesChanged()
            MyBase.OnPropertiesChanged()
            If Combo Is Nothing Then Return
            Box.Visible = False
            Updating += 1
            Try
                Combo.DropDownStyle = If(IsList, ComboBoxStyle.DropDownList, ComboBoxStyle.DropDown)
                Combo.Enabled = Not Properties.ReadOnly
                Combo.MaxDropDownItems = Math.Max(1, Properties.DropDownRows)
                Combo.BeginUpdate()
                Combo.Items.Clear()
                For Each o As Object In Properties.Items
                    Combo.Items.Add(o)
                Next
                Combo.Sorted = Properties.Sorted
                Combo.EndUpdate()
                Properties.AppearanceDropDown.ApplyTo(Combo)
                Properties.Appearance.ApplyTo(Combo)
                UpdateDisplay()
            Finally
                Updating -= 1
            End Try
        End Sub

        ''' <summary>The index of the item a value stands for.</summary>
        Protected Overridable Function IndexOfValue(ByVal value As Object) As Integer
            For i As Integer = 0 To Combo.Items.Count - 1
                If ImageComboBoxItemCollection.ValuesEqual(Combo.Items(i), value) Then Return i
                If value IsNot Nothing AndAlso Combo.Items(i) IsNot Nothing AndAlso Combo.Items(i).ToString() = value.ToString() Then Return i
            Next
            Return -1
        End Function

        Protected Overridable Function ValueOfItem(ByVal item As Object) As Object
            Return item
        End Function

        Protected Overrides Sub UpdateDisplay()
            If Combo Is Nothing Then Return
            Dim i As Integer = IndexOfValue(EditValue)
            If i >= 0 OrElse IsList Then
                Combo.SelectedIndex = i
            Else
                Combo.SelectedIndex = -1
                Combo.Text = If(EditValue Is Nothing, "", EditValue.ToString())
            End If
            RaiseIndexChangedIfMoved()
        End Sub

        Private Sub RaiseIndexChangedIfMoved()
            If Combo.SelectedIndex <> mLastIndex Then
                mLastIndex = Combo.SelectedIndex
                RaiseEvent SelectedIndexChanged(Me, EventArgs.Empty)
            End If
        End Sub

        Private Sub ComboIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
            If Updating > 0 Then Return
            If Combo.SelectedIndex >= 0 Then SetValueFromUser(ValueOfItem(Combo.SelectedItem))
            RaiseIndexChangedIfMoved()
        End Sub

        Private Sub ComboTextChanged(ByVal sender As Object, ByVal e As EventArgs)
            If Updating > 0 OrElse IsList OrElse Combo.SelectedIndex >= 0 Then Return
            SetValueFromUser(Combo.Text)
        End Sub

        Protected Overrides Sub Commit()
        End Sub

        Public Property SelectedIndex As Integer
            Get
                Return Combo.SelectedIndex
            End Get
            Set(ByVal value As Integer)
                If value < 0 OrElse value >= Combo.Items.Count Then
                    EditValue = Nothing
                Else
                    EditValue = ValueOfItem(Combo.Items(value))
                End If
                Updating += 1
                Combo.SelectedIndex = If(value >= Combo.Items.Count, -1, value)
                Updating -= 1
                RaiseIndexChangedIfMoved()
            End Set
        End Property

        Public Property SelectedItem As Object
            Get
                Return Combo.SelectedItem
            End Get
            Set(ByVal value As Object)
                SelectedIndex = Combo.Items.IndexOf(value)
            End Set
        End Property

        Public ReadOnly Property SelectedText As String
            Get
                Return Combo.Text
            End Get
        End Property

        Public Overrides Property Text As String
            Get
                Return Combo.Text
            End Get
            Set(ByVal value As String)
                Dim i As Integer = -1
                For j As Integer = 0 To Combo.Items.Count - 1
                    If Combo.Items(j) IsNot Nothing AndAlso Combo.Items(j).ToString() = value Then i = j : Exit For
                Next
                If i >= 0 Then SelectedIndex = i Else If Not IsList Then EditValue = value
            End Set
        End Property

        Public Overrides Sub ShowPopup()
            Combo.DroppedDown = True
        End Sub
    End Class

    ''' <summary>A drop-down list of ImageComboBoxItems; EditValue is the chosen item's Value.</summary>
    Public Class ImageComboBoxEdit
        Inherits ComboBoxEdit

        ''' <summary>
        ''' This stub shows no item images: the combo box draws each ImageComboBoxItem as text only,
        ''' unlike the DevExpress image combo box, which draws each item's image beside its
        ''' description.
        ''' </summary>
        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemImageComboBox
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemImageComboBox
            Get
                Return CType(MyBase.Properties, RepositoryItemImageComboBox)
            End Get
        End Property

        Protected Overrides ReadOnly Property IsList As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides Function IndexOfValue(ByVal value As Object) As Integer
            For i As Integer = 0 To Combo.Items.Count - 1
                Dim item As ImageComboBoxItem = TryCast(Combo.Items(i), ImageComboBoxItem)
                If item IsNot Nothing AndAlso ImageComboBoxItemCollection.ValuesEqual(item.Value, value) Then Return i
            Next
            Return -1
        End Function

        Protected Overrides Function ValueOfItem(ByVal item As Object) As Object
            Dim i As ImageComboBoxItem = TryCast(item, ImageComboBoxItem)
            Return If(i Is Nothing, item, i.Value)
        End Function

        Public Shadows Property SelectedItem As ImageComboBoxItem
            Get
                Return TryCast(Combo.SelectedItem, ImageComboBoxItem)
            End Get
            Set(ByVal value As ImageComboBoxItem)
                SelectedIndex = Combo.Items.IndexOf(value)
            End Set
        End Property
    End Class

    ''' <summary>A drop-down over DataSource rows: shows DisplayMember, EditValue is ValueMember.</summary>
    Friend Class LookUpEdit
        Inherits ComboBoxEdit

        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemLookUpEdit
        End Function

        Protected Overrides ReadOnly Property IsList As Boolean
            Get
                Return True
            End Get
        End Property

        ''' <summary>
        ''' The drop-down here lists only the DisplayMember text of each row, unlike the DevExpress
        ''' LookUpEdit, whose popup shows the rows in columns.
        ''' </summary>
        Protected Overrides Sub OnPropertiesChanged()
            MyBase.OnPropertiesChanged()
            Dim p As RepositoryItemLookUpEdit = TryCast(CType(Me, BaseEdit).Properties, RepositoryItemLookUpEdit)
            If Combo Is Nothing OrElse p Is Nothing Then Return
            Updating += 1
            Try
                Combo.Items.Clear()
                Dim rows As IList = p.GetRows()
                If rows IsNot Nothing Then
                    For Each row As Object In rows
                        Dim shown As Object = RepositoryItemLookUpEdit.GetField(row, p.DisplayMember)
                        Combo.Items.Add(New ImageComboBoxItem(If(shown Is Nothing, "", shown.ToString()), RepositoryItemLookUpEdit.GetField(row, p.ValueMember)))
                    Next
                End If
                UpdateDisplay()
            Finally
                Updating -= 1
            End Try
        End Sub

        Protected Overrides Function IndexOfValue(ByVal value As Object) As Integer
            For i As Integer = 0 To Combo.Items.Count - 1
                If ImageComboBoxItemCollection.ValuesEqual(CType(Combo.Items(i), ImageComboBoxItem).Value, value) Then Return i
            Next
            Return -1
        End Function

        Protected Overrides Function ValueOfItem(ByVal item As Object) As Object
            Return CType(item, ImageComboBoxItem).Value
        End Function
    End Class

    ''' <summary>A list of check boxes in a drop-down; EditValue is the checked values joined by SeparatorChar.</summary>
    Public Class CheckedComboBoxEdit
        Inherits PopupBaseEdit

        Public Sub New()
            AddHandler Properties.Items.ItemChanged, Sub(s, e) If Updating = 0 Then SetValueFromUser(CheckedValues())
            OnPropertiesChanged()
        End Sub

        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemCheckedComboBoxEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemCheckedComboBoxEdit
            Get
                Return CType(MyBase.Properties, RepositoryItemCheckedComboBoxEdit)
            End Get
        End Property

        Protected Overrides Sub OnPropertiesChanged()
            MyBase.OnPropertiesChanged()
            If Box IsNot Nothing Then Box.ReadOnly = True
        End Sub

        Private Function Separator() As String
            Return Properties.SeparatorChar & " "
        End Function

        Private Function CheckedValues() As Object
            Dim parts As New List(Of String)
            For Each i As CheckedListBoxItem In Properties.Items
                If i.CheckState = CheckState.Checked Then parts.Add(If(i.Value Is Nothing, "", i.Value.ToString()))
            Next
            Return String.Join(Separator(), parts)
        End Function

        ''' <summary>Checks the items whose values the text lists.</summary>
        Public Sub SetEditValue(ByVal value As Object)
            EditValue = value
        End Sub

        Protected Overrides Sub UpdateDisplay()
            If Box Is Nothing Then Return
            Dim wanted As New HashSet(Of String)
            If EditValue IsNot Nothing AndAlso Not TypeOf EditValue Is DBNull Then
                For Each p As String In EditValue.ToString().Split(Properties.SeparatorChar)
                    If p.Trim() <> "" Then wanted.Add(p.Trim())
                Next
            End If
            For Each i As CheckedListBoxItem In Properties.Items
                i.CheckState = If(wanted.Contains(If(i.Value Is Nothing, "", i.Value.ToString().Trim())), CheckState.Checked, CheckState.Unchecked)
            Next
            Box.Text = DisplayText()
        End Sub

        Private Function DisplayText() As String
            Dim parts As New List(Of String)
            For Each i As CheckedListBoxItem In Properties.Items
                If i.CheckState = CheckState.Checked Then parts.Add(i.ToString())
            Next
            Return String.Join(Separator(), parts)
        End Function

        Protected Overrides Sub OnEditValueChanged()
            If Box IsNot Nothing Then Box.Text = DisplayText()
            MyBase.OnEditValueChanged()
        End Sub

        Protected Overrides Sub Commit()
        End Sub

        Public Overrides Sub ShowPopup()
            If Properties.ReadOnly Then Return
            Dim list As New CheckedListBox With {.CheckOnClick = True, .IntegralHeight = False, .BorderStyle = BorderStyle.None}
            If Properties.SelectAllItemVisible Then list.Items.Add(Properties.SelectAllItemCaption)
            For Each i As CheckedListBoxItem In Properties.Items
                list.Items.Add(i, i.CheckState)
            Next
            list.Size = New Size(Math.Max(Width, 120), Math.Min(300, list.ItemHeight * (list.Items.Count + 1) + 4))
            Dim offset As Integer = If(Properties.SelectAllItemVisible, 1, 0)
            ' Each check is written to Properties.Items at once, and so to EditValue through
            ' ItemChanged. This differs from DevExpress, whose checked combo popup by default has
            ' OK and Cancel buttons and applies the checks only when it closes with OK.
            AddHandler list.ItemCheck, Sub(s, e)
                                           If offset = 1 AndAlso e.Index = 0 Then
                                               list.BeginInvoke(New MethodInvoker(Sub()
                                                                                      For k As Integer = 1 To list.Items.Count - 1
                                                                                          list.SetItemCheckState(k, e.NewValue)
                                                                                      Next
                                                                                  End Sub))
                                           Else
                                               Properties.Items(e.Index - offset).CheckState = e.NewValue
                                           End If
                                       End Sub
            ShowDropDown(list)
        End Sub
    End Class

End Namespace
