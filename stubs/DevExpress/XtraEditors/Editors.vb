' Replaces DevExpress (DevExpress.XtraEditors) for this program: check, radio, picture, progress,
' track-bar and list editors on the matching Windows Forms controls.
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors

    ''' <summary>A check box; EditValue is ValueChecked / ValueUnchecked / ValueGrayed.</summary>
    Public Class CheckEdit
        Inherits BaseEdit

        Public Event CheckedChanged As EventHandler
        Public Event CheckStateChanged As EventHandler
        Private ReadOnly mBox As CheckBox

        Public Sub New()
            mBox = New CheckBox With {.AutoCheck = True, .TextAlign = ContentAlignment.MiddleLeft}
            Host(mBox)
            AddHandler mBox.CheckStateChanged, AddressOf BoxStateChanged
            Height = 19
            OnPropertiesChanged()
            EditValue = False
        End Sub

        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemCheckEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemCheckEdit
            Get
                Return CType(MyBase.Properties, RepositoryItemCheckEdit)
            End Get
        End Property

        Protected Overrides Sub OnPropertiesChanged()
            MyBase.OnPropertiesChanged()
            If mBox Is Nothing Then Return
            mBox.Text = Properties.Caption
            mBox.AutoCheck = Not Properties.ReadOnly
            mBox.ThreeState = Properties.AllowGrayed
            mBox.CheckAlign = If(Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far, ContentAlignment.MiddleRight, If(Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Center, ContentAlignment.MiddleCenter, ContentAlignment.MiddleLeft))
        End Sub

        Public Overrides Property Text As String
            Get
                Return Properties.Caption
            End Get
            Set(ByVal value As String)
                Properties.Caption = value
            End Set
        End Property

        Protected Overrides Sub UpdateDisplay()
            If mBox Is Nothing Then Return
            Dim before As CheckState = mBox.CheckState
            mBox.CheckState = Properties.GetCheckState(EditValue)
            If before <> mBox.CheckState Then RaiseStateEvents(before)
        End Sub

        Private Sub BoxStateChanged(ByVal sender As Object, ByVal e As EventArgs)
            If Updating > 0 Then Return
            Dim before As CheckState = Properties.GetCheckState(EditValue)
            SetValueFromUser(Properties.GetValue(mBox.CheckState))
            RaiseStateEvents(before)
        End Sub

        Private Sub RaiseStateEvents(ByVal before As CheckState)
            If (before = CheckState.Checked) <> (mBox.CheckState = CheckState.Checked) Then RaiseEvent CheckedChanged(Me, EventArgs.Empty)
            RaiseEvent CheckStateChanged(Me, EventArgs.Empty)
        End Sub

        Public Property Checked As Boolean
            Get
                Return mBox.CheckState = CheckState.Checked
            End Get
            Set(ByVal value As Boolean)
                CheckState = If(value, CheckState.Checked, CheckState.Unchecked)
            End Set
        End Property

        Public Property CheckState As CheckState
            Get
                Return mBox.CheckState
            End Get
            Set(ByVal value As CheckState)
                EditValue = Properties.GetValue(value)
            End Set
        End Property
    End Class

    ''' <summary>Radio buttons for Properties.Items; EditValue is the chosen item's Value.</summary>
    Public Class RadioGroup
        Inherits BaseEdit

        Public Event SelectedIndexChanged As EventHandler
        Private ReadOnly mPanel As Panel
        Private ReadOnly mButtons As New List(Of RadioButton)
        Private mIndex As Integer = -1

        Public Sub New()
            mPanel = New Panel With {.BorderStyle = BorderStyle.Fixed3D}
            Host(mPanel)
            OnPropertiesChanged()
        End Sub

        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemRadioGroup
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemRadioGroup
            Get
                Return CType(MyBase.Properties, RepositoryItemRadioGroup)
            End Get
        End Property

        Protected Overrides Sub OnPropertiesChanged()
            MyBase.OnPropertiesChanged()
            If mPanel Is Nothing Then Return
            Properties.Appearance.ApplyTo(mPanel)
            If mButtons.Count <> Properties.Items.Count Then
                mPanel.Controls.Clear()
                mButtons.Clear()
                For i As Integer = 0 To Properties.Items.Count - 1
                    Dim rb As New RadioButton With {.AutoSize = False, .Tag = i}
                    AddHandler rb.CheckedChanged, AddressOf ButtonChecked
                    AddHandler rb.Click, Sub(s, e) OnClick(e)
                    mButtons.Add(rb)
                    mPanel.Controls.Add(rb)
                Next
            End If
            For i As Integer = 0 To mButtons.Count - 1
                mButtons(i).Text = Properties.Items(i).Description
                mButtons(i).Enabled = Properties.Items(i).Enabled AndAlso Not Properties.ReadOnly
            Next
            ArrangeButtons()
            Updating += 1
            Try
                UpdateDisplay()
            Finally
                Updating -= 1
            End Try
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            ArrangeButtons()
        End Sub

        Private Sub ArrangeButtons()
            If mPanel Is Nothing OrElse mButtons.Count = 0 Then Return
            Dim cols As Integer = Properties.Columns
            If cols <= 0 Then cols = If(mPanel.ClientSize.Width > mPanel.ClientSize.Height * 2, mButtons.Count, 1)
            Dim rows As Integer = CInt(Math.Ceiling(mButtons.Count / cols))
            Dim w As Integer = Math.Max(1, mPanel.ClientSize.Width \ cols)
            Dim h As Integer = Math.Max(18, mPanel.ClientSize.Height \ rows)
            For i As Integer = 0 To mButtons.Count - 1
                mButtons(i).SetBounds((i Mod cols) * w + 2, (i \ cols) * h, w - 2, Math.Min(h, 24))
            Next
        End Sub

        Protected Overrides Sub UpdateDisplay()
            Dim i As Integer = Properties.Items.GetItemIndexByValue(EditValue)
            For k As Integer = 0 To mButtons.Count - 1
                mButtons(k).Checked = (k = i)
            Next
            SetIndex(i)
        End Sub

        Private Sub SetIndex(ByVal i As Integer)
            If i = mIndex Then Return
            mIndex = i
            RaiseEvent SelectedIndexChanged(Me, EventArgs.Empty)
        End Sub

        Private Sub ButtonChecked(ByVal sender As Object, ByVal e As EventArgs)
            Dim rb As RadioButton = CType(sender, RadioButton)
            If Updating > 0 OrElse Not rb.Checked Then Return
            Dim i As Integer = CInt(rb.Tag)
            SetValueFromUser(Properties.Items(i).Value)
            SetIndex(i)
        End Sub

        Public Property SelectedIndex As Integer
            Get
                Return mIndex
            End Get
            Set(ByVal value As Integer)
                EditValue = If(value >= 0 AndAlso value < Properties.Items.Count, Properties.Items(value).Value, Nothing)
                If value >= 0 AndAlso value < Properties.Items.Count Then
                    Updating += 1
                    mButtons(value).Checked = True
                    Updating -= 1
                End If
                SetIndex(If(value < Properties.Items.Count, value, -1))
            End Set
        End Property
    End Class

    ''' <summary>Shows Image (EditValue) as Properties.SizeMode says; Paint handlers draw on top.</summary>
    Public Class PictureEdit
        Inherits BaseEdit

        Public Sub New()
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
            BackColor = SystemColors.Window
        End Sub

        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemPictureEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemPictureEdit
            Get
                Return CType(MyBase.Properties, RepositoryItemPictureEdit)
            End Get
        End Property

        Public Property Image As Image
            Get
                Return TryCast(EditValue, Image)
            End Get
            Set(ByVal value As Image)
                EditValue = value
            End Set
        End Property

        Protected Overrides Sub UpdateDisplay()
            Invalidate()
        End Sub

        Protected Overrides Sub OnPropertiesChanged()
            MyBase.OnPropertiesChanged()
            Invalidate()
        End Sub

        ''' <summary>Where the image is drawn in the control.</summary>
        Public Function ImageBounds() As Rectangle
            Dim img As Image = Image
            If img Is Nothing Then Return Rectangle.Empty
            Dim c As Rectangle = ClientRectangle
            Select Case Properties.SizeMode
                Case PictureSizeMode.Stretch
                    Return c
                Case PictureSizeMode.Zoom, PictureSizeMode.Squeeze
                    Dim k As Double = Math.Min(c.Width / img.Width, c.Height / img.Height)
                    If Properties.SizeMode = PictureSizeMode.Squeeze Then k = Math.Min(1.0, k)
                    Dim w As Integer = CInt(img.Width * k), h As Integer = CInt(img.Height * k)
                    Return New Rectangle((c.Width - w) \ 2, (c.Height - h) \ 2, w, h)
                Case PictureSizeMode.StretchHorizontal
                    Return New Rectangle(0, (c.Height - img.Height) \ 2, c.Width, img.Height)
                Case PictureSizeMode.StretchVertical
                    Return New Rectangle((c.Width - img.Width) \ 2, 0, img.Width, c.Height)
                Case Else
                    Return New Rectangle((c.Width - img.Width) \ 2, (c.Height - img.Height) \ 2, img.Width, img.Height)
            End Select
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            e.Graphics.Clear(BackColor)
            Dim img As Image = Image
            ' Within the border: under Mono a 24-bit image drawn over the whole of a double-buffered control blanks its paint.
            e.Graphics.SetClip(Rectangle.Inflate(ClientRectangle, -1, -1))
            If img IsNot Nothing Then e.Graphics.DrawImage(img, ImageBounds())
            e.Graphics.ResetClip()
            ControlPaint.DrawBorder3D(e.Graphics, ClientRectangle, Border3DStyle.SunkenOuter)
            MyBase.OnPaint(e)
        End Sub
    End Class

    Public Class ProgressBarControl
        Inherits BaseEdit

        Private ReadOnly mBar As ProgressBar

        Public Sub New()
            mBar = New ProgressBar With {.Style = ProgressBarStyle.Continuous}
            Host(mBar)
            OnPropertiesChanged()
            EditValue = 0
        End Sub

        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemProgressBar
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemProgressBar
            Get
                Return CType(MyBase.Properties, RepositoryItemProgressBar)
            End Get
        End Property

        Protected Overrides Sub OnPropertiesChanged()
            MyBase.OnPropertiesChanged()
            If mBar Is Nothing Then Return
            mBar.Minimum = Math.Min(Properties.Minimum, Properties.Maximum)
            mBar.Maximum = Math.Max(Properties.Minimum, Properties.Maximum)
            ' Only the min, max and view style reach the bar. The StartColor, EndColor and
            ' ShowTitle settings of the repository item are not applied, so no position text or
            ' custom colors appear. In DevExpress, ShowTitle writes the value on the bar and the
            ' two colors paint it.
            mBar.Style = If(Properties.ProgressViewStyle = ProgressViewStyle.Broken, ProgressBarStyle.Blocks, ProgressBarStyle.Continuous)
            UpdateDisplay()
        End Sub

        Protected Overrides Sub UpdateDisplay()
            If mBar Is Nothing Then Return
            mBar.Value = Math.Max(mBar.Minimum, Math.Min(mBar.Maximum, Position))
        End Sub

        Public Property Position As Integer
            Get
                If EditValue Is Nothing OrElse TypeOf EditValue Is DBNull Then Return 0
                Try
                    Return Convert.ToInt32(EditValue)
                Catch ex As Exception
                    Return 0
                End Try
            End Get
            Set(ByVal value As Integer)
                EditValue = value
            End Set
        End Property

        Public Sub Increment(ByVal value As Integer)
            Position += value
        End Sub
    End Class

    Public Class TrackBarControl
        Inherits BaseEdit

        Private ReadOnly mBar As TrackBar

        Public Sub New()
            mBar = New TrackBar With {.AutoSize = False}
            Host(mBar)
            AddHandler mBar.ValueChanged, Sub(s, e) If Updating = 0 Then SetValueFromUser(mBar.Value)
            OnPropertiesChanged()
            EditValue = 0
        End Sub

        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemTrackBar
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemTrackBar
            Get
                Return CType(MyBase.Properties, RepositoryItemTrackBar)
            End Get
        End Property

        Protected Overrides Sub OnPropertiesChanged()
            MyBase.OnPropertiesChanged()
            If mBar Is Nothing Then Return
            Updating += 1
            Try
                mBar.Minimum = Math.Min(Properties.Minimum, Properties.Maximum)
                mBar.Maximum = Math.Max(Properties.Minimum, Properties.Maximum)
                mBar.LargeChange = Properties.LargeChange
                mBar.SmallChange = Properties.SmallChange
                mBar.TickFrequency = Math.Max(1, Properties.TickFrequency)
                mBar.TickStyle = Properties.TickStyle
                mBar.Orientation = Properties.Orientation
                mBar.Enabled = Not Properties.ReadOnly
                Properties.Appearance.ApplyTo(mBar)
                UpdateDisplay()
            Finally
                Updating -= 1
            End Try
        End Sub

        Protected Overrides Sub UpdateDisplay()
            If mBar Is Nothing Then Return
            mBar.Value = Math.Max(mBar.Minimum, Math.Min(mBar.Maximum, Value))
        End Sub

        Public Property Value As Integer
            Get
                If EditValue Is Nothing OrElse TypeOf EditValue Is DBNull Then Return 0
                Try
                    Return Convert.ToInt32(EditValue)
                Catch ex As Exception
                    Return 0
                End Try
            End Get
            Set(ByVal value As Integer)
                EditValue = value
            End Set
        End Property

        ''' <summary>
        ''' This only stores the value, and nothing in this control reads it. In DevExpress, this
        ''' setting decides whether the control shows its tooltips.
        ''' </summary>
        Public Property ShowToolTips As Boolean
    End Class

    ''' <summary>The items of a ListBoxControl, kept by its ListBox.</summary>
    Public Class ListBoxItemCollection
        Implements IEnumerable

        Private ReadOnly mList As ListBox

        Friend Sub New(ByVal list As ListBox)
            mList = list
        End Sub

        Public Sub Add(ByVal item As Object)
            mList.Items.Add(item)
        End Sub

        Public Sub AddRange(ByVal items As Object())
            mList.Items.AddRange(items)
        End Sub

        Public Sub Remove(ByVal item As Object)
            mList.Items.Remove(item)
        End Sub

        Public Sub RemoveAt(ByVal index As Integer)
            mList.Items.RemoveAt(index)
        End Sub

        Public Sub Clear()
            mList.Items.Clear()
        End Sub

        Public Sub BeginUpdate()
            mList.BeginUpdate()
        End Sub

        Public Sub EndUpdate()
            mList.EndUpdate()
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return mList.Items.Count
            End Get
        End Property

        Default Public Property Item(ByVal index As Integer) As Object
            Get
                Return mList.Items(index)
            End Get
            Set(ByVal value As Object)
                mList.Items(index) = value
            End Set
        End Property

        Public Function IndexOf(ByVal item As Object) As Integer
            Return mList.Items.IndexOf(item)
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return mList.Items.GetEnumerator()
        End Function
    End Class

    Public Class ListBoxControl
        Inherits BaseControl

        Public Event SelectedIndexChanged As EventHandler
        Protected ReadOnly List As ListBox
        Private ReadOnly mItems As ListBoxItemCollection

        Public Sub New()
            List = CreateList()
            List.Dock = DockStyle.Fill
            List.IntegralHeight = False
            Controls.Add(List)
            ForwardEvents(List)
            mItems = New ListBoxItemCollection(List)
            AddHandler List.SelectedIndexChanged, Sub(s, e) RaiseEvent SelectedIndexChanged(Me, e)
        End Sub

        Protected Overridable Function CreateList() As ListBox
            Return New ListBox
        End Function

        ''' <summary>
        ''' A list bound before it was on a form binds again once it is there: Mono raises no
        ''' BindingContextChanged down the controls when their container joins a form.
        ''' </summary>
        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            MyBase.OnHandleCreated(e)
            EnsureBound()
        End Sub

        Private Sub EnsureBound()
            If List.DataSource Is Nothing OrElse List.Items.Count > 0 OrElse FindForm() Is Nothing Then Return
            List.BindingContext = FindForm().BindingContext
        End Sub

        Protected Overrides Sub OnAppearanceChanged()
            MyBase.OnAppearanceChanged()
            If List IsNot Nothing Then Appearance.ApplyTo(List)
        End Sub

        Public ReadOnly Property Items As ListBoxItemCollection
            Get
                Return mItems
            End Get
        End Property

        Public ReadOnly Property ItemCount As Integer
            Get
                Return List.Items.Count
            End Get
        End Property

        Public Property SelectedIndex As Integer
            Get
                Return List.SelectedIndex
            End Get
            Set(ByVal value As Integer)
                List.SelectedIndex = value
            End Set
        End Property

        Public Property SelectedItem As Object
            Get
                Return List.SelectedItem
            End Get
            Set(ByVal value As Object)
                List.SelectedItem = value
            End Set
        End Property

        Public ReadOnly Property SelectedItems As ListBox.SelectedObjectCollection
            Get
                Return List.SelectedItems
            End Get
        End Property

        Public ReadOnly Property SelectedIndices As ListBox.SelectedIndexCollection
            Get
                Return List.SelectedIndices
            End Get
        End Property

        Public Property SelectedValue As Object
            Get
                Return List.SelectedValue
            End Get
            Set(ByVal value As Object)
                List.SelectedValue = value
            End Set
        End Property

        Public Sub SetSelected(ByVal index As Integer, ByVal value As Boolean)
            ' A bound list fills its items only once it has a binding context (Mono gives none before the form shows).
            If List.DataSource IsNot Nothing AndAlso List.BindingContext Is Nothing Then List.BindingContext = New BindingContext
            List.SetSelected(index, value)
        End Sub

        Public Property SelectionMode As SelectionMode
            Get
                Return List.SelectionMode
            End Get
            Set(ByVal value As SelectionMode)
                List.SelectionMode = value
            End Set
        End Property

        Public Property DataSource As Object
            Get
                Return List.DataSource
            End Get
            Set(ByVal value As Object)
                List.DataSource = value
            End Set
        End Property

        Public Property DisplayMember As String
            Get
                Return List.DisplayMember
            End Get
            Set(ByVal value As String)
                List.DisplayMember = value
            End Set
        End Property

        Public Property ValueMember As String
            Get
                Return List.ValueMember
            End Get
            Set(ByVal value As String)
                List.ValueMember = value
            End Set
        End Property
    End Class

    ''' <summary>A checked list over CheckedListBoxItems (their CheckState and Enabled are kept in step).</summary>
    Public Class CheckedListBoxControl
        Inherits ListBoxControl

        Public Event ItemCheck As ItemCheckEventHandler
        Private ReadOnly mChecked As New CheckedListBoxItemCollection
        Private mSync As Boolean

        Public Sub New()
            AddHandler mChecked.Changed, Sub(s, e) Rebuild()
            AddHandler mChecked.ItemChanged, Sub(s, e) Rebuild()
            AddHandler CheckedList.ItemCheck, AddressOf ListItemCheck
            CheckedList.CheckOnClick = True
        End Sub

        Protected Overrides Function CreateList() As ListBox
            Return New CheckedListBox
        End Function

        Private ReadOnly Property CheckedList As CheckedListBox
            Get
                Return CType(List, CheckedListBox)
            End Get
        End Property

        Public Shadows ReadOnly Property Items As CheckedListBoxItemCollection
            Get
                Return mChecked
            End Get
        End Property

        Private Sub Rebuild()
            If mSync Then Return
            mSync = True
            Try
                Dim sel As Integer = List.SelectedIndex
                List.BeginUpdate()
                List.Items.Clear()
                For Each i As CheckedListBoxItem In mChecked
                    CheckedList.Items.Add(i, i.CheckState)
                Next
                List.EndUpdate()
                If sel < List.Items.Count Then List.SelectedIndex = sel
            Finally
                mSync = False
            End Try
        End Sub

        Private Sub ListItemCheck(ByVal sender As Object, ByVal e As ItemCheckEventArgs)
            If mSync Then Return
            If Not mChecked(e.Index).Enabled Then e.NewValue = e.CurrentValue : Return
            RaiseEvent ItemCheck(Me, e)
            mSync = True
            Try
                mChecked(e.Index).CheckState = e.NewValue
            Finally
                mSync = False
            End Try
        End Sub

        Public Function GetItemChecked(ByVal index As Integer) As Boolean
            Return mChecked(index).CheckState = CheckState.Checked
        End Function

        Public Sub SetItemChecked(ByVal index As Integer, ByVal value As Boolean)
            mChecked(index).CheckState = If(value, CheckState.Checked, CheckState.Unchecked)
        End Sub
    End Class

End Namespace
