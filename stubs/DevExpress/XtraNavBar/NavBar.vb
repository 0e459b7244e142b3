' Replaces DevExpress (DevExpress.XtraNavBar) for this program: a navigation bar of groups stacked
' top to bottom; a group's caption button expands and collapses it; its items are links that raise
' LinkClicked; a control-container group shows its container control.
Imports System.ComponentModel
Imports DevExpress.Utils

Namespace DevExpress.XtraNavBar

    ''' <summary>
    ''' Builds the navigation bar from ordinary WinForms controls. NavBarControl.Rebuild first
    ''' disposes the buttons and panels it made last time. It then walks Groups in order and adds a
    ''' caption button for each visible group. Under an expanded group it adds either that group's
    ''' container control or a panel of LinkLabels, one for each visible item link. Adding a group
    ''' or link, or setting Caption, Visible, GroupStyle or Expanded on an element that is attached
    ''' to a bar, calls Rebuild again, as does resizing; BeginInit and EndInit keep a nested counter
    ''' that holds rebuilding back until the counter returns to zero. Clicking a caption button
    ''' toggles Expanded, and clicking a link raises its item's LinkClicked with that link.
    ''' </summary>
    Public Enum NavBarGroupStyle
        [Default]
        LargeIconsList
        LargeIconsText
        SmallIconsList
        SmallIconsText
        ControlContainer
    End Enum

    Public Enum NavBarImage
        [Default]
        Small
        Large
    End Enum

    Public Class NavBarLinkEventArgs
        Inherits EventArgs
        Public Sub New(ByVal link As NavBarItemLink)
            Me.Link = link
        End Sub
        Public ReadOnly Property Link As NavBarItemLink
    End Class

    Public Delegate Sub NavBarLinkEventHandler(ByVal sender As Object, ByVal e As NavBarLinkEventArgs)

    Public Class NavElement
        Inherits Component

        Private mCaption As String = ""
        Private mVisible As Boolean = True
        Friend NavBar As NavBarControl

        Public Property Name As String = ""
        ''' <summary>
        ''' Hint is only stored in this stub and nothing displays it, whereas DevExpress shows an
        ''' element's hint as a tooltip.
        ''' </summary>
        Public Property Hint As String = ""
        Public Property SmallImage As Image
        Public Property LargeImage As Image
        Public ReadOnly Property Appearance As New AppearanceObject

        Public Property Caption As String
            Get
                Return mCaption
            End Get
            Set(ByVal value As String)
                mCaption = If(value, "") : Changed()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return mVisible
            End Get
            Set(ByVal value As Boolean)
                mVisible = value : Changed()
            End Set
        End Property

        Protected Sub Changed()
            If NavBar IsNot Nothing Then NavBar.Rebuild()
        End Sub
    End Class

    Public Class NavBarItem
        Inherits NavElement

        Public Event LinkClicked As NavBarLinkEventHandler

        Public Property Enabled As Boolean = True
        Public ReadOnly Property AppearanceHotTracked As New AppearanceObject

        Friend Sub OnLinkClicked(ByVal link As NavBarItemLink)
            RaiseEvent LinkClicked(Me, New NavBarLinkEventArgs(link))
        End Sub
    End Class

    Public Class NavBarItemLink
        Public Sub New(ByVal item As NavBarItem)
            Me.Item = item
        End Sub
        Public ReadOnly Property Item As NavBarItem
        Public Property Group As NavBarGroup
        Public ReadOnly Property Caption As String
            Get
                Return Item.Caption
            End Get
        End Property
    End Class

    Public Class NavLinkCollection
        Inherits System.Collections.ObjectModel.Collection(Of NavBarItemLink)

        Private ReadOnly mGroup As NavBarGroup

        Friend Sub New(ByVal group As NavBarGroup)
            mGroup = group
        End Sub

        Public Sub AddRange(ByVal links As NavBarItemLink())
            For Each l As NavBarItemLink In links
                Add(l)
            Next
        End Sub

        Public Overloads Function Add(ByVal item As NavBarItem) As NavBarItemLink
            Dim l As New NavBarItemLink(item)
            Add(l)
            Return l
        End Function

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As NavBarItemLink)
            item.Group = mGroup
            MyBase.InsertItem(index, item)
            If mGroup.NavBar IsNot Nothing Then mGroup.NavBar.Rebuild()
        End Sub
    End Class

    Public Class NavBarGroup
        Inherits NavElement

        Private mExpanded As Boolean
        Private mStyle As NavBarGroupStyle

        Public Sub New()
            mLinks = New NavLinkCollection(Me)
        End Sub

        Private ReadOnly mLinks As NavLinkCollection
        Public ReadOnly Property ItemLinks As NavLinkCollection
            Get
                Return mLinks
            End Get
        End Property

        Public ReadOnly Property AppearanceBackground As New AppearanceObject
        Public Property GroupCaptionUseImage As NavBarImage
        Public Property ControlContainer As NavBarGroupControlContainer
        Public Property GroupClientHeight As Integer = 80

        Public Property GroupStyle As NavBarGroupStyle
            Get
                Return mStyle
            End Get
            Set(ByVal value As NavBarGroupStyle)
                mStyle = value : Changed()
            End Set
        End Property

        Public Property Expanded As Boolean
            Get
                Return mExpanded
            End Get
            Set(ByVal value As Boolean)
                If mExpanded = value Then Return
                mExpanded = value : Changed()
            End Set
        End Property
    End Class

    Public Class NavBarGroupControlContainer
        Inherits Panel
    End Class

    Public Class NavGroupCollection
        Inherits System.Collections.ObjectModel.Collection(Of NavBarGroup)

        Private ReadOnly mOwner As NavBarControl

        Friend Sub New(ByVal owner As NavBarControl)
            mOwner = owner
        End Sub

        Public Sub AddRange(ByVal groups As NavBarGroup())
            For Each g As NavBarGroup In groups
                Add(g)
            Next
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As NavBarGroup)
            item.NavBar = mOwner
            MyBase.InsertItem(index, item)
            mOwner.Rebuild()
        End Sub
    End Class

    Public Class NavItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of NavBarItem)

        Private ReadOnly mOwner As NavBarControl

        Friend Sub New(ByVal owner As NavBarControl)
            mOwner = owner
        End Sub

        Public Sub AddRange(ByVal items As NavBarItem())
            For Each i As NavBarItem In items
                Add(i)
            Next
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As NavBarItem)
            item.NavBar = mOwner
            MyBase.InsertItem(index, item)
        End Sub
    End Class

    Public Class NavBarAppearances
        Public ReadOnly Property Background As New AppearanceObject
    End Class

    Public Class OptionsNavPane
        Public Property ExpandedWidth As Integer = 180
    End Class

    ''' <summary>Groups one under the other, each a caption button above its links or its container.</summary>
    Public Class NavBarControl
        Inherits ScrollableControl
        Implements ISupportInitialize

        Private mInit As Integer
        Private mBuilding As Boolean
        Private ReadOnly mControls As New List(Of Control)

        Public Sub New()
            mGroups = New NavGroupCollection(Me)
            mItems = New NavItemCollection(Me)
            AutoScroll = True
            BackColor = SystemColors.Control
        End Sub

        Private ReadOnly mGroups As NavGroupCollection
        Private ReadOnly mItems As NavItemCollection

        Public ReadOnly Property Groups As NavGroupCollection
            Get
                Return mGroups
            End Get
        End Property

        Public ReadOnly Property Items As NavItemCollection
            Get
                Return mItems
            End Get
        End Property

        Public Shadows ReadOnly Property Appearance As New NavBarAppearances
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public ReadOnly Property OptionsNavPane As New OptionsNavPane
        Public Property ActiveGroup As NavBarGroup
        Public Property ContentButtonHint As Object
        ''' <summary>
        ''' Assigning View has no effect in this stub, unlike DevExpress, where the assigned view
        ''' changes how the whole bar paints.
        ''' </summary>
        Public Property View As Object

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            mInit += 1
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            mInit = Math.Max(0, mInit - 1)
            Rebuild()
        End Sub

        ''' <summary>Recreates the caption buttons and links from the groups.</summary>
        Friend Sub Rebuild()
            If mInit > 0 OrElse mBuilding Then Return
            mBuilding = True
            SuspendLayout()
            Try
                For Each c As Control In mControls
                    Controls.Remove(c)
                    c.Dispose()
                Next
                mControls.Clear()
                Dim y As Integer = 4
                Dim w As Integer = Math.Max(40, ClientSize.Width - 8)
                Dim bg As AppearanceObject = Appearance.Background
                If bg.Options.UseBackColor Then BackColor = bg.BackColor
                For Each g As NavBarGroup In mGroups
                    If g.ControlContainer IsNot Nothing Then g.ControlContainer.Visible = False
                    If Not g.Visible Then Continue For
                    Dim grp As NavBarGroup = g
                    Dim header As New Button With {.Text = If(g.Expanded, "▾ ", "▸ ") & g.Caption, .TextAlign = ContentAlignment.MiddleLeft, .FlatStyle = FlatStyle.Flat, .Image = If(g.GroupCaptionUseImage = NavBarImage.Large, g.LargeImage, g.SmallImage), .ImageAlign = ContentAlignment.MiddleRight, .Height = 26, .Width = w, .Location = New Point(4, y), .Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right, .TabStop = False}
                    header.BackColor = If(g.Appearance.Options.UseBackColor, g.Appearance.BackColor, SystemColors.ControlLight)
                    If g.Appearance.Options.UseForeColor Then header.ForeColor = g.Appearance.ForeColor
                    header.Font = New Font(Font, FontStyle.Bold)
                    AddHandler header.Click, Sub(s, e) grp.Expanded = Not grp.Expanded
                    Add(header)
                    y += header.Height + 2
                    If Not g.Expanded Then Continue For
                    If g.GroupStyle = NavBarGroupStyle.ControlContainer Then
                        If g.ControlContainer IsNot Nothing Then
                            Dim c As NavBarGroupControlContainer = g.ControlContainer
                            If c.Parent IsNot Me Then Controls.Add(c)
                            c.Dock = DockStyle.None
                            c.SetBounds(4, y, w, g.GroupClientHeight)
                            c.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right
                            c.Visible = True
                            y += g.GroupClientHeight + 4
                        End If
                        Continue For
                    End If
                    Dim body As New Panel With {.Location = New Point(4, y), .Width = w, .Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right}
                    body.BackColor = If(g.AppearanceBackground.Options.UseBackColor, g.AppearanceBackground.BackColor, SystemColors.Window)
                    Dim by As Integer = 4
                    For Each l As NavBarItemLink In g.ItemLinks
                        If Not l.Item.Visible Then Continue For
                        Dim link As NavBarItemLink = l
                        Dim label As New LinkLabel With {.Text = l.Item.Caption, .AutoSize = False, .AutoEllipsis = True, .Location = New Point(8, by), .Width = w - 16, .Height = 20, .Enabled = l.Item.Enabled, .LinkBehavior = LinkBehavior.HoverUnderline, .Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right, .Image = l.Item.SmallImage, .ImageAlign = ContentAlignment.MiddleLeft}
                        If l.Item.Appearance.Options.UseForeColor Then label.LinkColor = l.Item.Appearance.ForeColor
                        If l.Item.AppearanceHotTracked.Options.UseForeColor Then label.ActiveLinkColor = l.Item.AppearanceHotTracked.ForeColor
                        AddHandler label.LinkClicked, Sub(s, e) link.Item.OnLinkClicked(link)
                        body.Controls.Add(label)
                        by += 22
                    Next
                    body.Height = by + 4
                    Add(body)
                    y += body.Height + 4
                Next
            Finally
                ResumeLayout(True)
                mBuilding = False
            End Try
        End Sub

        Private Sub Add(ByVal c As Control)
            mControls.Add(c)
            Controls.Add(c)
        End Sub

        Protected Overrides Sub OnSizeChanged(ByVal e As EventArgs)
            MyBase.OnSizeChanged(e)
            Rebuild()
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraNavBar.ViewInfo

    ''' <summary>The explorer-bar look; the groups draw the same whatever the view.</summary>
    Public Class AdvExplorerBarViewInfoRegistrator
    End Class

End Namespace
