' Replaces DevExpress (DevExpress.XtraLayout) for this program: LayoutControl places each item's
' control at the item's Location and Size (inside its groups) with its caption, draws groups as group
' boxes and tabbed groups as tab controls, keeps empty space, lets splitters move the items beside
' them, and hides items whose Visibility is Never. The designed layout is stretched to the control.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraLayout.Utils

Namespace DevExpress.XtraLayout.Utils

    Public Enum LayoutVisibility
        Always
        Never
        OnlyInCustomization
        OnlyInRuntime
    End Enum

    Public Structure Padding
        Public Sub New(ByVal all As Integer)
            Me.New(all, all, all, all)
        End Sub
        Public Sub New(ByVal left As Integer, ByVal right As Integer, ByVal top As Integer, ByVal bottom As Integer)
            Me.Left = left
            Me.Right = right
            Me.Top = top
            Me.Bottom = bottom
            IsSet = True
        End Sub
        Public Left, Right, Top, Bottom As Integer
        Friend IsSet As Boolean
    End Structure

End Namespace

Namespace DevExpress.XtraLayout

    Public Enum SizeConstraintsType
        [Default]
        SupportHorzAlignment
        Custom
    End Enum

    Public Enum TextAlignModeItem
        UseParentOptions
        AutoSize
        CustomSize
        AutoSizeInGroups
    End Enum

    Public Enum TextAlignModeGroup
        UseParentOptions
        AlignLocal
        AlignWithChildren
        AutoSize
        CustomSize
    End Enum

    Public Enum MoveFocusDirection
        AcrossThenDown
        DownThenAcross
    End Enum

    Public Class OptionsItemText
        ''' <summary>
        ''' No code here reads the group's TextAlignMode or its TextToControlDistance. Left-hand
        ''' captions are always widened to the widest one sharing their left edge within one group
        ''' (ArrangeItems), and each item uses its own distance. DevExpress chooses how captions
        ''' align by this mode.
        ''' </summary>
        Public Property TextAlignMode As TextAlignModeGroup
        Public Property TextToControlDistance As Integer = 5
    End Class

    Public Class OptionsFocus
        ''' <summary>
        ''' Nothing here reads MoveFocusDirection, and no tab order is set for the controls. In
        ''' DevExpress this option sets the order in which focus moves through the layout's
        ''' controls.
        ''' </summary>
        Public Property MoveFocusDirection As MoveFocusDirection
    End Class

    Public Class LayoutOptionsView
        Public Property ItemBorderColor As Color
    End Class

    Public Class LayoutAppearanceCollection
        Public ReadOnly Property Control As New AppearanceObject
    End Class

    ''' <summary>An item of a layout: where it sits in its group (Location, Size) and its caption.</summary>
    Public Class BaseLayoutItem
        Inherits Component
        Implements ISupportInitialize

        Private mLocation As Point
        Private mSize As Size
        Private mText As String = ""
        Private mTextVisible As Boolean = True
        Private mVisibility As LayoutVisibility
        Private mHidden As Boolean

        Friend Parent As BaseLayoutItem
        Friend Owner As LayoutControl

        Public Property Name As String = ""
        Public Property TextSize As Size
        Public Property TextLocation As Locations
        Public Property TextAlignMode As TextAlignModeItem
        ''' <summary>
        ''' MinSize is never read, and MaxSize only matters through its height marking an item as
        ''' fixed-height (FixedHeight). DevExpress keeps items within these sizes when
        ''' SizeConstraintsType is Custom.
        ''' </summary>
        Public Property MinSize As Size
        Public Property MaxSize As Size
        Public Property SizeConstraintsType As SizeConstraintsType
        Public Property Padding As Padding
        ''' <summary>
        ''' Spacing is stored but never read, so it adds no room around the item. In DevExpress it
        ''' adds space outside the item's area, as Padding does inside it.
        ''' </summary>
        Public Property Spacing As Padding
        Public Property AllowHide As Boolean = True
        Public Property ShowInCustomizationForm As Boolean = True
        Public ReadOnly Property AppearanceItemCaption As New AppearanceObject

        Public Property Location As Point
            Get
                Return mLocation
            End Get
            Set(ByVal value As Point)
                mLocation = value : Changed()
            End Set
        End Property

        Public Property Size As Size
            Get
                Return mSize
            End Get
            Set(ByVal value As Size)
                mSize = value : Changed()
            End Set
        End Property

        Public ReadOnly Property Width As Integer
            Get
                Return mSize.Width
            End Get
        End Property

        Public ReadOnly Property Height As Integer
            Get
                Return mSize.Height
            End Get
        End Property

        Public Property Text As String
            Get
                Return mText
            End Get
            Set(ByVal value As String)
                mText = If(value, "") : Changed()
            End Set
        End Property

        Public Property TextVisible As Boolean
            Get
                Return mTextVisible
            End Get
            Set(ByVal value As Boolean)
                mTextVisible = value : Changed()
            End Set
        End Property

        Public Property Visibility As LayoutVisibility
            Get
                Return mVisibility
            End Get
            Set(ByVal value As LayoutVisibility)
                mVisibility = value : Changed()
            End Set
        End Property

        Public ReadOnly Property IsHidden As Boolean
            Get
                Return mHidden
            End Get
        End Property

        Public Sub HideToCustomization()
            ' Here the item only gets a flag: it stays in its group's Items and is simply not
            ' shown (Shown is false). DevExpress removes the item from the layout and puts it into
            ' HiddenItems.
            mHidden = True : Changed()
        End Sub

        Public Sub RestoreFromCustomization(ByVal target As BaseLayoutItem)
            ' The target is ignored. Clearing the flag shows the item again at its designed
            ' Location in its own group, whereas DevExpress uses the given item to choose where
            ' the restored item goes.
            mHidden = False : Changed()
        End Sub

        Public Sub RestoreFromCustomization()
            RestoreFromCustomization(Nothing)
        End Sub

        ''' <summary>Shown at run time: Visibility allows it, it is not hidden, nor is its group.</summary>
        Friend ReadOnly Property Shown As Boolean
            Get
                ' There is no customization mode in this stub, so an item whose Visibility is
                ' OnlyInCustomization is never shown. In DevExpress such items appear while the
                ' layout is being customized.
                Return Not mHidden AndAlso (mVisibility = LayoutVisibility.Always OrElse mVisibility = LayoutVisibility.OnlyInRuntime)
            End Get
        End Property

        ''' <summary>How many groups hold this item.</summary>
        Friend Function Depth() As Integer
            Dim d As Integer = 0
            Dim i As BaseLayoutItem = Parent
            While i IsNot Nothing
                d += 1
                i = i.Parent
            End While
            Return d
        End Function

        Friend Function FindOwner() As LayoutControl
            Dim i As BaseLayoutItem = Me
            While i IsNot Nothing
                If i.Owner IsNot Nothing Then Return i.Owner
                i = i.Parent
            End While
            Return Nothing
        End Function

        Protected Sub Changed()
            Dim o As LayoutControl = FindOwner()
            If o IsNot Nothing Then o.RequestLayout()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>True when the item keeps its designed height: a maximum height, or (see the item kinds) one line of content.</summary>
        Friend Overridable Function FixedHeight() As Boolean
            Return MaxSize.Height > 0
        End Function

        ''' <summary>Places what the item shows into the host control, at the scaled rectangle.</summary>
        Friend Overridable Sub Arrange(ByVal layout As LayoutControl, ByVal host As Control, ByVal designRect As Rectangle, ByVal visible As Boolean, ByVal enabled As Boolean)
        End Sub
    End Class

    Public Class LayoutControlItem
        Inherits BaseLayoutItem

        Private mControl As Control
        Friend Caption As Label
        ''' <summary>The caption width shared by the left-hand captions of the item's column (0: use TextSize).</summary>
        Friend SharedCaptionWidth As Integer

        ''' <summary>True when a left-hand caption takes its column's shared width (AutoSize and CustomSize keep their own).</summary>
        Friend ReadOnly Property AutoCaption As Boolean
            Get
                Return TextVisible AndAlso TextAlignMode <> TextAlignModeItem.CustomSize AndAlso TextAlignMode <> TextAlignModeItem.AutoSize AndAlso (TextLocation = Locations.Default OrElse TextLocation = Locations.Left)
            End Get
        End Property

        Public Sub New()
            TextToControlDistance = 5
        End Sub

        Public Property TextToControlDistance As Integer
        Public Property ControlAlignment As ContentAlignment
        Public Property FillControlToClientArea As Boolean = True

        Public Property Control As Control
            Get
                Return mControl
            End Get
            Set(ByVal value As Control)
                mControl = value : Changed()
            End Set
        End Property

        Friend Overrides Function FixedHeight() As Boolean
            Dim c As Control = mControl
            Return MyBase.FixedHeight() OrElse (TypeOf c Is DevExpress.XtraEditors.TextEdit AndAlso Not TypeOf c Is DevExpress.XtraEditors.MemoEdit) OrElse TypeOf c Is DevExpress.XtraEditors.CheckEdit OrElse TypeOf c Is DevExpress.XtraEditors.LabelControl OrElse TypeOf c Is ButtonBase OrElse TypeOf c Is Label OrElse TypeOf c Is DevExpress.XtraEditors.ProgressBarControl OrElse TypeOf c Is DevExpress.XtraEditors.TrackBarControl OrElse (TypeOf c Is TextBox AndAlso Not CType(c, TextBox).Multiline)
        End Function

        Friend Overrides Sub Arrange(ByVal layout As LayoutControl, ByVal host As Control, ByVal designRect As Rectangle, ByVal visible As Boolean, ByVal enabled As Boolean)
            Dim r As Rectangle = layout.Scale(designRect, host)
            Dim pad As Padding = If(Padding.IsSet, Padding, New Padding(2))
            r = New Rectangle(r.X + pad.Left, r.Y + pad.Top, Math.Max(0, r.Width - pad.Left - pad.Right), Math.Max(0, r.Height - pad.Top - pad.Bottom))
            Dim showText As Boolean = visible AndAlso TextVisible
            If showText Then
                If Caption Is Nothing Then Caption = New Label With {.AutoSize = False, .TextAlign = ContentAlignment.MiddleLeft, .UseMnemonic = False}
                If Caption.Parent IsNot host Then host.Controls.Add(Caption)
                Caption.Text = Text
                AppearanceItemCaption.ApplyTo(Caption)
                Dim ts As Size = TextSize
                Dim measured As Size = TextRenderer.MeasureText(If(Text = "", " ", Text), Caption.Font)
                ' A caption is at least as wide as its text: the designed widths were measured in a narrower font.
                If ts.Width < measured.Width OrElse TextAlignMode = TextAlignModeItem.AutoSize Then ts.Width = measured.Width
                If AutoCaption AndAlso SharedCaptionWidth > 0 Then ts.Width = SharedCaptionWidth
                If ts.Height <= 0 Then ts.Height = measured.Height
                Dim gap As Integer = Math.Max(0, TextToControlDistance)
                Select Case TextLocation
                    Case Locations.Top
                        ' The caption gets the height its font needs; an item too low for it and its
                        ' control drops its padding and gap, so both show.
                        ts.Height = Math.Max(ts.Height, measured.Height)
                        If r.Height - ts.Height - gap < 18 Then r = layout.Scale(designRect, host) : gap = 0
                        Caption.SetBounds(r.X, r.Y, r.Width, ts.Height)
                        r = New Rectangle(r.X, r.Y + ts.Height + gap, r.Width, Math.Max(0, r.Height - ts.Height - gap))
                    Case Locations.Bottom
                        Caption.SetBounds(r.X, r.Bottom - ts.Height, r.Width, ts.Height)
                        r = New Rectangle(r.X, r.Y, r.Width, Math.Max(0, r.Height - ts.Height - gap))
                    Case Locations.Right
                        Caption.SetBounds(r.Right - ts.Width, r.Y, ts.Width, r.Height)
                        r = New Rectangle(r.X, r.Y, Math.Max(0, r.Width - ts.Width - gap), r.Height)
                    Case Else
                        Caption.SetBounds(r.X, r.Y, ts.Width + 2, r.Height)
                        r = New Rectangle(r.X + ts.Width + gap, r.Y, Math.Max(0, r.Width - ts.Width - gap), r.Height)
                End Select
                Caption.Visible = True
                Caption.Enabled = enabled
            ElseIf Caption IsNot Nothing Then
                Caption.Visible = False
            End If
            If mControl Is Nothing Then Return
            If mControl.Parent IsNot host Then host.Controls.Add(mControl)
            mControl.Dock = DockStyle.None
            mControl.Anchor = AnchorStyles.Top Or AnchorStyles.Left
            mControl.AutoSize = False
            ' ControlAlignment is not read. A control that does not fill its area is always
            ' centred horizontally and set on the bottom edge, for example a 60-wide control in a
            ' 200-wide area starts 70 in. DevExpress places it by ControlAlignment instead.
            If Not FillControlToClientArea AndAlso mControl.PreferredSize.Width > 0 Then
                Dim ps As Size = mControl.PreferredSize
                ps = New Size(Math.Min(ps.Width, r.Width), Math.Min(ps.Height, r.Height))
                r = New Rectangle(r.X + (r.Width - ps.Width) \ 2, r.Bottom - ps.Height, ps.Width, ps.Height)
            End If
            mControl.Bounds = r
            mControl.Visible = visible
            If Not enabled Then mControl.Enabled = False Else If layout.DisabledByLayout.Remove(mControl) Then mControl.Enabled = True
            If Not enabled Then layout.DisabledByLayout.Add(mControl)
        End Sub
    End Class

    ''' <summary>Empty space; with TextVisible it shows its text, as a label item does.</summary>
    Public Class EmptySpaceItem
        Inherits BaseLayoutItem

        Friend Caption As Label

        Public Sub New()
            TextVisible = False
        End Sub

        Friend Overrides Sub Arrange(ByVal layout As LayoutControl, ByVal host As Control, ByVal designRect As Rectangle, ByVal visible As Boolean, ByVal enabled As Boolean)
            If Caption Is Nothing AndAlso Not TextVisible Then Return
            If Caption Is Nothing Then Caption = New Label With {.AutoSize = False, .TextAlign = ContentAlignment.MiddleLeft, .UseMnemonic = False}
            If Caption.Parent IsNot host Then host.Controls.Add(Caption)
            Caption.Text = Text
            AppearanceItemCaption.ApplyTo(Caption)
            Caption.Bounds = layout.Scale(designRect, host)
            Caption.Visible = visible AndAlso TextVisible
        End Sub
    End Class

    Public Class SimpleLabelItem
        Inherits EmptySpaceItem

        Public Sub New()
            TextVisible = True
        End Sub

        Friend Overrides Function FixedHeight() As Boolean
            Return True
        End Function

        Public Property ImageAlignment As ContentAlignment
    End Class

    ''' <summary>A bar between items; dragging it moves the edge the items on both sides share.</summary>
    Public Class SplitterItem
        Inherits BaseLayoutItem

        Private mBar As Control
        Private mDragStart As Point
        Private mDragging As Boolean

        Public Property AllowHotTrack As Boolean = True

        Private ReadOnly Property IsVertical As Boolean
            Get
                Return Size.Height >= Size.Width
            End Get
        End Property

        Friend Overrides Sub Arrange(ByVal layout As LayoutControl, ByVal host As Control, ByVal designRect As Rectangle, ByVal visible As Boolean, ByVal enabled As Boolean)
            If mBar Is Nothing Then
                mBar = New Panel With {.BackColor = SystemColors.ControlDark}
                AddHandler mBar.MouseDown, Sub(s, e)
                                               mDragging = True
                                               mDragStart = Control.MousePosition
                                           End Sub
                AddHandler mBar.MouseUp, AddressOf EndDrag
            End If
            mBar.Cursor = If(IsVertical, Cursors.VSplit, Cursors.HSplit)
            If mBar.Parent IsNot host Then host.Controls.Add(mBar)
            Dim r As Rectangle = layout.Scale(designRect, host)
            If IsVertical Then r = New Rectangle(r.X + r.Width \ 2 - 2, r.Y, 4, r.Height) Else r = New Rectangle(r.X, r.Y + r.Height \ 2 - 2, r.Width, 4)
            mBar.Bounds = r
            mBar.Visible = visible
        End Sub

        Private Sub EndDrag(ByVal sender As Object, ByVal e As MouseEventArgs)
            If Not mDragging Then Return
            mDragging = False
            Dim owner As LayoutControl = FindOwner()
            Dim group As LayoutGroup = TryCast(Parent, LayoutGroup)
            If owner Is Nothing OrElse group Is Nothing Then Return
            Dim moved As Point = Control.MousePosition - New Size(mDragStart)
            Dim delta As Integer = If(IsVertical, CInt(moved.X / owner.ScaleX), CInt(moved.Y / owner.ScaleY))
            If delta = 0 Then Return
            Dim before As Integer = If(IsVertical, Location.X, Location.Y)
            Dim after As Integer = If(IsVertical, Location.X + Size.Width, Location.Y + Size.Height)
            For Each it As BaseLayoutItem In group.Items
                If it Is Me Then Continue For
                If IsVertical Then
                    If it.Location.X + it.Size.Width = before AndAlso it.Size.Width + delta > 10 Then it.Size = New Size(it.Size.Width + delta, it.Size.Height)
                    If it.Location.X = after AndAlso it.Size.Width - delta > 10 Then
                        it.Location = New Point(it.Location.X + delta, it.Location.Y)
                        it.Size = New Size(it.Size.Width - delta, it.Size.Height)
                    End If
                Else
                    If it.Location.Y + it.Size.Height = before AndAlso it.Size.Height + delta > 10 Then it.Size = New Size(it.Size.Width, it.Size.Height + delta)
                    If it.Location.Y = after AndAlso it.Size.Height - delta > 10 Then
                        it.Location = New Point(it.Location.X, it.Location.Y + delta)
                        it.Size = New Size(it.Size.Width, it.Size.Height - delta)
                    End If
                End If
            Next
            Location = If(IsVertical, New Point(Location.X + delta, Location.Y), New Point(Location.X, Location.Y + delta))
        End Sub
    End Class

    Public Class LayoutItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of BaseLayoutItem)

        Private ReadOnly mOwner As BaseLayoutItem

        Friend Sub New(ByVal owner As BaseLayoutItem)
            mOwner = owner
        End Sub

        Public Sub AddRange(ByVal items As BaseLayoutItem())
            For Each i As BaseLayoutItem In items
                Add(i)
            Next
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As BaseLayoutItem)
            item.Parent = mOwner
            MyBase.InsertItem(index, item)
            Dim o As LayoutControl = mOwner.FindOwner()
            If o IsNot Nothing Then o.RequestLayout()
        End Sub
    End Class

    ''' <summary>A group of items: a group box with a caption (or no border), its items inside.</summary>
    Public Class LayoutGroup
        Inherits BaseLayoutItem

        Private mExpanded As Boolean = True
        Private mEnabled As Boolean = True
        Private mBorders As Boolean = True

        Public Sub New()
            mItems = New LayoutItemCollection(Me)
        End Sub

        Private ReadOnly mItems As LayoutItemCollection
        Public ReadOnly Property Items As LayoutItemCollection
            Get
                Return mItems
            End Get
        End Property

        Public Property GroupBordersVisible As Boolean
            Get
                Return mBorders
            End Get
            Set(ByVal value As Boolean)
                mBorders = value : Changed()
            End Set
        End Property

        ''' <summary>
        ''' Collapsing a group here only hides its items (ArrangeItems passes mExpanded into their
        ''' visibility). The group keeps its designed size and frame, and nothing moves up. A
        ''' collapsed DevExpress group shrinks to its caption.
        ''' </summary>
        Public Property Expanded As Boolean
            Get
                Return mExpanded
            End Get
            Set(ByVal value As Boolean)
                mExpanded = value : Changed()
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return mEnabled
            End Get
            Set(ByVal value As Boolean)
                mEnabled = value : Changed()
            End Set
        End Property

        Public Property EnableIndentsWithoutBorders As DefaultBoolean
        ''' <summary>
        ''' No expand button is drawn, and ExpandButtonVisible, ExpandButtonLocation and
        ''' ExpandOnDoubleClick are not read, so a user cannot collapse a group here. DevExpress
        ''' shows the button in the group's caption.
        ''' </summary>
        Public Property ExpandButtonVisible As Boolean
        Public Property ExpandButtonLocation As GroupElementLocation
        Public Property ExpandOnDoubleClick As Boolean
        Public Property AllowCustomizeChildren As Boolean = True
        ''' <summary>
        ''' CaptionImage is never drawn, since PaintFrames paints only the caption text. DevExpress
        ''' shows this image in the group caption.
        ''' </summary>
        Public Property CaptionImage As Image
        Public ReadOnly Property OptionsItemText As New OptionsItemText
        Public ReadOnly Property AppearanceGroup As New AppearanceObject

        ''' <summary>
        ''' Where the items start inside the group: the side margin left around the designed items, and
        ''' below a caption as much more as the group's height leaves room for.
        ''' </summary>
        Friend Function ClientOffset(ByVal isPage As Boolean) As Point
            Dim w As Integer = 0, h As Integer = 0
            For Each it As BaseLayoutItem In mItems
                w = Math.Max(w, it.Location.X + it.Size.Width)
                h = Math.Max(h, it.Location.Y + it.Size.Height)
            Next
            Dim left As Integer = Math.Max(0, (Size.Width - w) \ 2)
            Dim caption As Integer = If(Not isPage AndAlso mBorders AndAlso TextVisible, 20, 0)
            Dim top As Integer = Math.Min(left + caption, Math.Max(0, Size.Height - h - left))
            Return New Point(left, top)
        End Function

        Friend Sub ArrangeItems(ByVal layout As LayoutControl, ByVal host As Control, ByVal origin As Point, ByVal visible As Boolean, ByVal enabled As Boolean, Optional ByVal isPage As Boolean = False)
            Dim off As Point = ClientOffset(isPage)
            ' Left-hand captions of a column of the group (same left edge) share one width: the widest text,
            ' at least the designed one.
            Dim captionWidth As New Dictionary(Of Integer, Integer)
            For Each it As BaseLayoutItem In mItems
                Dim lci As LayoutControlItem = TryCast(it, LayoutControlItem)
                If lci Is Nothing OrElse Not lci.AutoCaption OrElse Not lci.Shown Then Continue For
                Dim f As Font = If(lci.AppearanceItemCaption.Font, host.Font)
                captionWidth(it.Location.X) = Math.Max(If(captionWidth.ContainsKey(it.Location.X), captionWidth(it.Location.X), 0), Math.Max(lci.TextSize.Width, TextRenderer.MeasureText(lci.Text, f).Width))
            Next
            For Each it As BaseLayoutItem In mItems
                Dim lci As LayoutControlItem = TryCast(it, LayoutControlItem)
                If lci IsNot Nothing Then lci.SharedCaptionWidth = If(captionWidth.ContainsKey(it.Location.X), captionWidth(it.Location.X), 0)
            Next
            For Each it As BaseLayoutItem In mItems
                Dim r As New Rectangle(origin.X + off.X + it.Location.X, origin.Y + off.Y + it.Location.Y, it.Size.Width, it.Size.Height)
                ' Items hidden in a column (same left and width) give their height to the first shown
                ' item of the column that may grow (a container, no maximum height); those below move up.
                Dim column As List(Of BaseLayoutItem) = mItems.Where(Function(o) o.Location.X = it.Location.X AndAlso o.Size.Width = it.Size.Width).OrderBy(Function(o) o.Location.Y).ToList()
                Dim freed As Integer = column.Where(Function(o) Not o.Shown).Sum(Function(o) o.Size.Height)
                Dim grower As BaseLayoutItem = column.FirstOrDefault(Function(o) o.Shown AndAlso o.MaxSize.Height = 0 AndAlso TypeOf o Is LayoutControlItem AndAlso Not TypeOf CType(o, LayoutControlItem).Control Is DevExpress.XtraEditors.BaseEdit AndAlso CType(o, LayoutControlItem).Control IsNot Nothing)
                If it.Shown AndAlso freed > 0 AndAlso grower IsNot Nothing Then
                    r.Y -= column.Where(Function(o) Not o.Shown AndAlso o.Location.Y < it.Location.Y).Sum(Function(o) o.Size.Height)
                    If grower.Location.Y < it.Location.Y Then r.Y += freed
                    If grower Is it Then r.Height += freed
                End If
                ' The first pass only notes where the shown items lie (LayoutControl.Scale).
                If layout.Measuring AndAlso Not TypeOf it Is LayoutGroup AndAlso it.Shown Then layout.Placed.Add(Tuple.Create(host, r, it))
                If layout.Measuring AndAlso Not TypeOf it Is LayoutGroup AndAlso Not TypeOf it Is TabbedGroup Then Continue For
                it.Arrange(layout, host, r, visible AndAlso mExpanded AndAlso it.Shown, enabled)
            Next
        End Sub

        Friend Overrides Sub Arrange(ByVal layout As LayoutControl, ByVal host As Control, ByVal designRect As Rectangle, ByVal visible As Boolean, ByVal enabled As Boolean)
            If visible AndAlso mBorders AndAlso Not layout.Measuring Then layout.AddFrame(host, layout.Scale(designRect, host), If(TextVisible, Text, ""), AppearanceGroup)
            ArrangeItems(layout, host, designRect.Location, visible, enabled AndAlso mEnabled)
        End Sub
    End Class

    Public Class LayoutControlGroup
        Inherits LayoutGroup
    End Class

    ''' <summary>Groups shown as the pages of a tab control.</summary>
    Public Class TabbedGroup
        Inherits BaseLayoutItem

        Private mSelected As LayoutGroup
        Friend Tabs As TabControl
        Private ReadOnly mPages As New Dictionary(Of LayoutGroup, TabPage)

        Public Sub New()
            mTabPages = New LayoutItemCollection(Me)
        End Sub

        Private ReadOnly mTabPages As LayoutItemCollection
        Public ReadOnly Property TabPages As LayoutItemCollection
            Get
                Return mTabPages
            End Get
        End Property

        Public Property SelectedTabPage As LayoutControlGroup
            Get
                Return TryCast(mSelected, LayoutControlGroup)
            End Get
            Set(ByVal value As LayoutControlGroup)
                mSelected = value
                If Tabs IsNot Nothing AndAlso value IsNot Nothing AndAlso mPages.ContainsKey(value) AndAlso Tabs.TabPages.Contains(mPages(value)) Then
                    Tabs.SelectedTab = mPages(value)
                Else
                    Changed()
                End If
            End Set
        End Property

        Public Property SelectedTabPageIndex As Integer
            Get
                Return If(mSelected Is Nothing, -1, mTabPages.IndexOf(mSelected))
            End Get
            Set(ByVal value As Integer)
                If value >= 0 AndAlso value < mTabPages.Count Then SelectedTabPage = TryCast(mTabPages(value), LayoutControlGroup)
            End Set
        End Property

        Friend Overrides Sub Arrange(ByVal layout As LayoutControl, ByVal host As Control, ByVal designRect As Rectangle, ByVal visible As Boolean, ByVal enabled As Boolean)
            If Tabs Is Nothing Then
                Tabs = New TabControl
                AddHandler Tabs.SelectedIndexChanged, Sub(s, e)
                                                          For Each kv In mPages
                                                              If kv.Value Is Tabs.SelectedTab Then mSelected = kv.Key
                                                          Next
                                                      End Sub
            End If
            If Tabs.Parent IsNot host Then host.Controls.Add(Tabs)
            Tabs.Bounds = layout.Scale(designRect, host)
            Tabs.Visible = visible
            Tabs.Enabled = enabled
            Dim wanted As New List(Of TabPage)
            For Each it As BaseLayoutItem In mTabPages
                Dim g As LayoutGroup = TryCast(it, LayoutGroup)
                If g Is Nothing Then Continue For
                If Not mPages.ContainsKey(g) Then mPages(g) = New TabPage
                Dim page As TabPage = mPages(g)
                page.Text = g.Text
                If g.Shown Then wanted.Add(page)
            Next
            Dim same As Boolean = wanted.Count = Tabs.TabPages.Count
            For i As Integer = 0 To wanted.Count - 1
                If same AndAlso Tabs.TabPages(i) IsNot wanted(i) Then same = False
            Next
            If Not same Then
                Tabs.TabPages.Clear()
                Tabs.TabPages.AddRange(wanted.ToArray())
            End If
            If mSelected IsNot Nothing AndAlso mPages.ContainsKey(mSelected) AndAlso wanted.Contains(mPages(mSelected)) Then Tabs.SelectedTab = mPages(mSelected)
            For Each it As BaseLayoutItem In mTabPages
                Dim g As LayoutGroup = TryCast(it, LayoutGroup)
                If g Is Nothing Then Continue For
                ' A page gets the height its tab control got beyond the designed one.
                layout.HostHeights(mPages(g)) = New Size(g.Size.Height, g.Size.Height + Tabs.Height - designRect.Height)
                g.ArrangeItems(layout, mPages(g), Point.Empty, visible AndAlso g.Shown, enabled AndAlso g.Enabled, True)
            Next
        End Sub
    End Class

    Public Class TabbedControlGroup
        Inherits TabbedGroup
    End Class

    ''' <summary>The control that shows a layout: Root is its outermost group.</summary>
    Public Class LayoutControl
        Inherits Control
        Implements ISupportInitialize, DevExpress.XtraEditors.IStyleController

        Private mRoot As LayoutControlGroup
        Private mInLayout As Boolean
        Private mInit As Integer
        Friend ReadOnly DisabledByLayout As New HashSet(Of Control)
        ''' <summary>The group frames to draw, per host control (this control or a tab page).</summary>
        Private ReadOnly mFrames As New List(Of Tuple(Of Control, Rectangle, String, AppearanceObject))
        Private ReadOnly mPaintedHosts As New HashSet(Of Control)

        Friend Sub AddFrame(ByVal host As Control, ByVal r As Rectangle, ByVal caption As String, ByVal appearance As AppearanceObject)
            mFrames.Add(Tuple.Create(host, r, caption, appearance))
            If host IsNot Me AndAlso mPaintedHosts.Add(host) Then AddHandler host.Paint, Sub(s, e) PaintFrames(CType(s, Control), e.Graphics)
            host.Invalidate()
        End Sub

        ''' <summary>Draws the group frames of one host: a border with the caption set into its top edge.</summary>
        Private Sub PaintFrames(ByVal host As Control, ByVal g As Graphics)
            For Each f In mFrames
                If f.Item1 IsNot host Then Continue For
                Dim r As Rectangle = f.Item2
                Dim font As Font = If(f.Item4.Font, host.Font)
                Dim th As Integer = font.Height
                If f.Item4.Options.UseBackColor AndAlso Not f.Item4.BackColor.IsEmpty Then
                    Using b As Brush = f.Item4.GetBackBrush(r)
                        g.FillRectangle(b, r)
                    End Using
                End If
                Dim top As Integer = r.Y + th \ 2
                Using pen As New Pen(If(f.Item4.BorderColor.IsEmpty, SystemColors.ControlDark, f.Item4.BorderColor))
                    g.DrawRectangle(pen, r.X, top, r.Width - 1, r.Bottom - top - 1)
                End Using
                If f.Item3 <> "" Then
                    Dim sz As Size = TextRenderer.MeasureText(f.Item3, font)
                    Using b As New SolidBrush(host.BackColor)
                        g.FillRectangle(b, r.X + 6, r.Y, sz.Width, th)
                    End Using
                    TextRenderer.DrawText(g, f.Item3, font, New Point(r.X + 6, r.Y), If(f.Item4.Options.UseForeColor, f.Item4.ForeColor, host.ForeColor))
                End If
            Next
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            PaintFrames(Me, e.Graphics)
        End Sub
        Friend ScaleX As Double = 1.0
        Friend ScaleY As Double = 1.0

        Public Sub New()
            mHiddenItems = New LayoutItemCollection(New EmptySpaceItem)
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer, True)
        End Sub

        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        ''' <summary>
        ''' Appearance.Control is kept but never applied to any control the layout holds. In
        ''' DevExpress, as the style controller, it styles the editors inside the layout.
        ''' </summary>
        Public ReadOnly Property Appearance As New LayoutAppearanceCollection
        Public ReadOnly Property OptionsFocus As New OptionsFocus
        Public ReadOnly Property OptionsView As New LayoutOptionsView
        ''' <summary>
        ''' This stub has no right-click menu, so the flag has no effect. In DevExpress it turns on
        ''' the context menu that lets a user customize the layout.
        ''' </summary>
        Public Property AllowCustomizationMenu As Boolean = True

        Private ReadOnly mHiddenItems As LayoutItemCollection
        Public ReadOnly Property HiddenItems As LayoutItemCollection
            Get
                Return mHiddenItems
            End Get
        End Property

        Public Property Root As LayoutControlGroup
            Get
                Return mRoot
            End Get
            Set(ByVal value As LayoutControlGroup)
                If mRoot IsNot Nothing Then mRoot.Owner = Nothing
                mRoot = value
                If mRoot IsNot Nothing Then mRoot.Owner = Me
                RequestLayout()
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            mInit += 1
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            mInit = Math.Max(0, mInit - 1)
            RequestLayout()
        End Sub

        Friend Sub RequestLayout()
            If mInit > 0 OrElse mInLayout Then Return
            PerformLayout()
        End Sub

        ''' <summary>True in the first pass of a layout, which notes in Placed where the shown items lie, per host.</summary>
        Friend Measuring As Boolean
        Friend ReadOnly Placed As New List(Of Tuple(Of Control, Rectangle, BaseLayoutItem))
        ''' <summary>Per host (this control or a tab page): its designed height (Width) and the height it has (Height).</summary>
        Friend ReadOnly HostHeights As New Dictionary(Of Control, Size)
        Private ReadOnly mGrowing As New Dictionary(Of Control, List(Of Point))

        ''' <summary>
        ''' The designed rows of a host (between the tops and bottoms of its items) that may grow: no
        ''' fixed-height item crosses them, and an item that may grow does. They share the height the
        ''' host has beyond the designed one, in proportion; Nothing when none can take it or the host is smaller.
        ''' </summary>
        Private Function Growing(ByVal host As Control) As List(Of Point)
            If mGrowing.ContainsKey(host) Then Return mGrowing(host)
            Dim rows As New List(Of Point)
            Dim items = Placed.Where(Function(p) p.Item1 Is host).ToList()
            Dim edges = items.SelectMany(Function(p) {p.Item2.Top, p.Item2.Bottom}).Distinct().OrderBy(Function(y) y).ToList()
            For i As Integer = 0 To edges.Count - 2
                Dim a As Integer = edges(i), b As Integer = edges(i + 1)
                Dim crossing = items.Where(Function(p) p.Item2.Top <= a AndAlso p.Item2.Bottom >= b).Select(Function(p) p.Item3).ToList()
                If Not crossing.Any(Function(it) it.FixedHeight()) AndAlso crossing.Any(Function(it) Not TypeOf it Is SplitterItem) Then rows.Add(New Point(a, b))
            Next
            Dim total As Integer = rows.Sum(Function(p) p.Y - p.X)
            If Not HostHeights.ContainsKey(host) OrElse total = 0 OrElse HostHeights(host).Height < HostHeights(host).Width Then rows = Nothing
            mGrowing(host) = rows
            Return rows
        End Function

        ''' <summary>A designed height on a host in its pixels: the growing rows above it take the extra height.</summary>
        Private Function MapY(ByVal host As Control, ByVal rows As List(Of Point), ByVal y As Integer) As Integer
            Dim total As Integer = rows.Sum(Function(p) p.Y - p.X)
            Dim above As Integer = rows.Sum(Function(p) Math.Max(0, Math.Min(y, p.Y) - p.X))
            Return y + CInt((HostHeights(host).Height - HostHeights(host).Width) * above / total)
        End Function

        ''' <summary>A designed rectangle on a host in its pixels: widths stretch; heights as Growing says, else
        ''' rows stretch and items up to 40 high keep their height.</summary>
        Friend Function Scale(ByVal r As Rectangle, ByVal host As Control) As Rectangle
            Dim rows As List(Of Point) = If(Measuring, Nothing, Growing(host))
            If rows IsNot Nothing Then Return New Rectangle(CInt(r.X * ScaleX), MapY(host, rows, r.Y), CInt(r.Width * ScaleX), MapY(host, rows, r.Bottom) - MapY(host, rows, r.Y))
            Dim h As Integer = If(r.Height > 40, CInt(r.Height * ScaleY), r.Height)
            Return New Rectangle(CInt(r.X * ScaleX), CInt(r.Y * ScaleY), CInt(r.Width * ScaleX), h)
        End Function

        Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
            MyBase.OnLayout(e)
            If mRoot Is Nothing OrElse mInLayout OrElse mInit > 0 Then Return
            mInLayout = True
            SuspendLayout()
            Try
                ScaleX = If(mRoot.Size.Width > 0 AndAlso ClientSize.Width > 0, ClientSize.Width / mRoot.Size.Width, 1.0)
                ScaleY = If(mRoot.Size.Height > 0 AndAlso ClientSize.Height > 0, ClientSize.Height / mRoot.Size.Height, 1.0)
                mFrames.Clear()
                Invalidate()
                Placed.Clear()
                mGrowing.Clear()
                HostHeights(Me) = New Size(mRoot.Size.Height, ClientSize.Height)
                Measuring = True
                mRoot.ArrangeItems(Me, Me, Point.Empty, mRoot.Shown, mRoot.Enabled)
                Measuring = False
                mRoot.ArrangeItems(Me, Me, Point.Empty, mRoot.Shown, mRoot.Enabled)
                For Each it As BaseLayoutItem In mHiddenItems
                    it.Arrange(Me, Me, Rectangle.Empty, False, True)
                Next
            Finally
                ResumeLayout(False)
                mInLayout = False
            End Try
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraLayout.Converter

    ''' <summary>
    ''' This converter has no members beyond its constructors, so it converts nothing. DevExpress's
    ''' LayoutConverter turns the ordinary controls of a container into a layout control.
    ''' </summary>
    Public Class LayoutConverter
        Inherits Component

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub
    End Class

End Namespace
