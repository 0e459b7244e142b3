' Replaces DevExpress (DevExpress.XtraBars) for this program: BarManager turns its main-menu bar into
' a MenuStrip and its status bar into a StatusStrip (in the form's bar dock controls), keeping the
' LinksPersistInfo order and group separators; BarButtonItem raises ItemClick; captions, edit values
' and Visibility set later show at once.
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraBars

    Public Enum BarLinkUserDefines
        None
        Caption
        Glyph
        PaintStyle
        Width
        KeyTip
    End Enum

    Public Enum BarItemVisibility
        Always
        Never
        OnlyInCustomizing
        OnlyInRuntime
    End Enum

    Public Enum BarDockStyle
        None
        Left
        Top
        Right
        Bottom
        Standalone
    End Enum

    <Flags()>
    Public Enum BarCanDockStyle
        None = 0
        Floating = 1
        Left = 2
        Top = 4
        Right = 8
        Bottom = 16
        Standalone = 32
        All = 63
    End Enum

    Public Enum BarItemLinkAlignment
        [Default]
        Left
        Right
    End Enum

    Public Enum BarItemPaintStyle
        Standard
        Caption
        CaptionGlyph
        CaptionInMenu
    End Enum

    Public Enum BarStaticItemSize
        None
        Content
        Spring
    End Enum

    Public Class ItemClickEventArgs
        Inherits EventArgs
        Public Sub New(ByVal item As BarItem, ByVal link As LinkPersistInfo)
            Me.Item = item
            Me.Link = link
        End Sub
        Public ReadOnly Property Item As BarItem
        Public ReadOnly Property Link As LinkPersistInfo
    End Class

    Public Delegate Sub ItemClickEventHandler(ByVal sender As Object, ByVal e As ItemClickEventArgs)

    ''' <summary>A command of the bars; each place it shows in is a ToolStripItem kept in step with it.</summary>
    Public Class BarItem
        Inherits Component

        Public Event ItemClick As ItemClickEventHandler
        Private mCaption As String = ""
        Private mVisibility As BarItemVisibility
        Private mEnabled As Boolean = True
        Private mGlyph As Image
        Friend ReadOnly Shown As New List(Of ToolStripItem)

        Public Property Name As String = ""
        Public Property Id As Integer
        Public Property Hint As String = ""

        Public Property Caption As String
            Get
                Return mCaption
            End Get
            Set(ByVal value As String)
                mCaption = If(value, "")
                For Each t As ToolStripItem In Shown
                    If Not TypeOf t Is ToolStripProgressBar Then t.Text = mCaption
                Next
            End Set
        End Property

        Public Property Glyph As Image
            Get
                Return mGlyph
            End Get
            Set(ByVal value As Image)
                mGlyph = value
                For Each t As ToolStripItem In Shown
                    If TypeOf t Is ToolStripMenuItem Then t.Image = value
                Next
            End Set
        End Property

        Public Property Visibility As BarItemVisibility
            Get
                Return mVisibility
            End Get
            Set(ByVal value As BarItemVisibility)
                mVisibility = value
                For Each t As ToolStripItem In Shown
                    t.Visible = IsShown
                Next
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return mEnabled
            End Get
            Set(ByVal value As Boolean)
                mEnabled = value
                For Each t As ToolStripItem In Shown
                    t.Enabled = value
                Next
            End Set
        End Property

        Friend ReadOnly Property IsShown As Boolean
            Get
                ' In this stub there is no customization mode, so OnlyInCustomizing counts as
                ' hidden here just like Never, whereas DevExpress shows such items while the bars
                ' are being customized.
                Return mVisibility = BarItemVisibility.Always OrElse mVisibility = BarItemVisibility.OnlyInRuntime
            End Get
        End Property

        Public Sub PerformClick()
            OnClick(Nothing)
        End Sub

        Friend Sub OnClick(ByVal link As LinkPersistInfo)
            RaiseEvent ItemClick(Me, New ItemClickEventArgs(Me, link))
        End Sub

        ''' <summary>The ToolStripItem that shows this item in a menu or a bar.</summary>
        Friend Overridable Function CreateToolStripItem(ByVal link As LinkPersistInfo, ByVal inMenu As Boolean) As ToolStripItem
            Dim t As New ToolStripMenuItem(mCaption, mGlyph)
            AddHandler t.Click, Sub(s, e) OnClick(link)
            Return t
        End Function

        Friend Function Show(ByVal link As LinkPersistInfo, ByVal inMenu As Boolean) As ToolStripItem
            Dim t As ToolStripItem = CreateToolStripItem(link, inMenu)
            t.Visible = IsShown AndAlso link.Visible
            t.Enabled = mEnabled
            t.ToolTipText = Hint
            Shown.Add(t)
            Return t
        End Function
    End Class

    Public Class BarButtonItem
        Inherits BarItem
    End Class

    ''' <summary>A submenu: its links open under it.</summary>
    Public Class BarSubItem
        Inherits BarItem

        Public Sub New()
            mLinks = New LinksInfo
        End Sub

        Private ReadOnly mLinks As LinksInfo
        Public ReadOnly Property LinksPersistInfo As LinksInfo
            Get
                Return mLinks
            End Get
        End Property

        Friend Overrides Function CreateToolStripItem(ByVal link As LinkPersistInfo, ByVal inMenu As Boolean) As ToolStripItem
            Dim t As New ToolStripMenuItem(Caption, Glyph)
            BarManager.FillMenu(t.DropDownItems, mLinks)
            Return t
        End Function
    End Class

    ''' <summary>Text in a bar (Spring takes the free width of a status bar).</summary>
    Public Class BarStaticItem
        Inherits BarItem

        Public Property AutoSize As BarStaticItemSize = BarStaticItemSize.Content
        ''' <summary>
        ''' Border is stored but never read when the label is built, so status labels show without
        ''' the border DevExpress draws for it.
        ''' </summary>
        Public Property Border As DevExpress.XtraEditors.Controls.BorderStyles
        Public Property TextAlignment As StringAlignment
        Public Property Alignment As BarItemLinkAlignment
        Public Property Width As Integer

        Friend Overrides Function CreateToolStripItem(ByVal link As LinkPersistInfo, ByVal inMenu As Boolean) As ToolStripItem
            If inMenu Then Return MyBase.CreateToolStripItem(link, inMenu)
            Dim t As New ToolStripStatusLabel(Caption) With {.Spring = AutoSize = BarStaticItemSize.Spring, .TextAlign = If(TextAlignment = StringAlignment.Far, ContentAlignment.MiddleRight, If(TextAlignment = StringAlignment.Center, ContentAlignment.MiddleCenter, ContentAlignment.MiddleLeft))}
            If link.Width > 0 AndAlso Not t.Spring Then t.AutoSize = False : t.Width = link.Width
            If Alignment = BarItemLinkAlignment.Right Then t.Alignment = ToolStripItemAlignment.Right
            Return t
        End Function
    End Class

    ''' <summary>An editor in a bar: a progress bar for a progress item, an image for an image combo.</summary>
    Public Class BarEditItem
        Inherits BarItem

        Private mEditValue As Object

        Public Property Edit As RepositoryItem
        Public Property Width As Integer

        Public Property EditValue As Object
            Get
                Return mEditValue
            End Get
            Set(ByVal value As Object)
                mEditValue = value
                For Each t As ToolStripItem In Shown
                    ShowValue(t)
                Next
            End Set
        End Property

        Private Sub ShowValue(ByVal t As ToolStripItem)
            Dim bar As ToolStripProgressBar = TryCast(t, ToolStripProgressBar)
            If bar IsNot Nothing Then
                Dim v As Integer = 0
                If mEditValue IsNot Nothing AndAlso Not TypeOf mEditValue Is DBNull Then Integer.TryParse(mEditValue.ToString(), v)
                bar.Value = Math.Max(bar.Minimum, Math.Min(bar.Maximum, v))
                Return
            End If
            Dim combo As RepositoryItemImageComboBox = TryCast(Edit, RepositoryItemImageComboBox)
            If combo IsNot Nothing Then
                t.Image = combo.GetImage(mEditValue)
                t.Text = If(t.Image Is Nothing, combo.GetDisplayText(mEditValue), "")
            ElseIf Edit IsNot Nothing Then
                t.Text = Edit.GetDisplayText(mEditValue)
            Else
                t.Text = If(mEditValue Is Nothing, "", mEditValue.ToString())
            End If
        End Sub

        Friend Overrides Function CreateToolStripItem(ByVal link As LinkPersistInfo, ByVal inMenu As Boolean) As ToolStripItem
            Dim t As ToolStripItem
            Dim progress As RepositoryItemProgressBar = TryCast(Edit, RepositoryItemProgressBar)
            If progress IsNot Nothing Then
                t = New ToolStripProgressBar With {.Minimum = progress.Minimum, .Maximum = progress.Maximum}
            Else
                t = New ToolStripStatusLabel With {.ImageScaling = ToolStripItemImageScaling.None}
            End If
            Dim w As Integer = If(link.Width > 0, link.Width, Width)
            If w > 0 Then t.AutoSize = False : t.Width = w
            ShowValue(t)
            Return t
        End Function
    End Class

    ''' <summary>One link of a bar or submenu: its item, a separator before it, its width.</summary>
    Public Class LinkPersistInfo
        Public Sub New(ByVal item As BarItem)
            Me.Item = item
        End Sub

        Public Sub New(ByVal item As BarItem, ByVal beginGroup As Boolean)
            Me.Item = item
            Me.BeginGroup = beginGroup
        End Sub

        ''' <summary>
        ''' mostRecentlyUsed is dropped in this stub, while DevExpress keeps it on the link.
        ''' </summary>
        Public Sub New(ByVal userDefines As BarLinkUserDefines, ByVal mostRecentlyUsed As Boolean, ByVal item As BarItem, ByVal beginGroup As Boolean)
            Me.UserDefines = userDefines
            Me.Item = item
            Me.BeginGroup = beginGroup
        End Sub

        Public Sub New(ByVal userDefines As BarLinkUserDefines, ByVal item As BarItem, ByVal paintStyle As BarItemPaintStyle)
            Me.UserDefines = userDefines
            Me.Item = item
            Me.PaintStyle = paintStyle
        End Sub

        ''' <summary>
        ''' keyTip and mostRecentlyUsed are accepted but dropped here; DevExpress keeps both on the
        ''' link.
        ''' </summary>
        Public Sub New(ByVal userDefines As BarLinkUserDefines, ByVal item As BarItem, ByVal keyTip As String, ByVal beginGroup As Boolean, ByVal visible As Boolean, ByVal mostRecentlyUsed As Boolean, ByVal width As Integer)
            Me.UserDefines = userDefines
            Me.Item = item
            Me.BeginGroup = beginGroup
            Me.Visible = visible
            Me.Width = width
        End Sub

        Public Property Item As BarItem
        Public Property BeginGroup As Boolean
        Public Property Visible As Boolean = True
        Public Property Width As Integer
        Public Property UserDefines As BarLinkUserDefines
        ''' <summary>
        ''' UserDefines and PaintStyle are kept, but Build and FillMenu never read them, so a link's
        ''' paint style has no effect in this stub, unlike DevExpress.
        ''' </summary>
        Public Property PaintStyle As BarItemPaintStyle
    End Class

    Public Class LinksInfo
        Inherits List(Of LinkPersistInfo)
    End Class

    Public Class BarOptions
        ''' <summary>
        ''' None of these options is read when bars are built, so drag borders, whole-row stretching
        ''' and multi-line wrapping never appear here, whereas DevExpress applies them when it draws
        ''' the bar.
        ''' </summary>
        Public Property DrawDragBorder As Boolean = True
        Public Property UseWholeRow As Boolean
        Public Property MultiLine As Boolean
        Public Property AllowQuickCustomization As Boolean = True
    End Class

    Public Class Bar
        Inherits Component

        Public Sub New()
            mLinks = New LinksInfo
        End Sub

        Private ReadOnly mLinks As LinksInfo
        Public ReadOnly Property LinksPersistInfo As LinksInfo
            Get
                Return mLinks
            End Get
        End Property

        Public Property BarName As String = ""
        Public Property Text As String = ""
        ''' <summary>
        ''' DockCol and DockRow are stored but ignored: bars are stacked in their dock control in
        ''' the order they are built, while DevExpress places each bar by these row and column
        ''' indexes.
        ''' </summary>
        Public Property DockCol As Integer
        Public Property DockRow As Integer
        Public Property DockStyle As BarDockStyle = BarDockStyle.Top
        Public Property CanDockStyle As BarCanDockStyle = BarCanDockStyle.All
        Public ReadOnly Property OptionsBar As New BarOptions
        Public Property Visible As Boolean = True
    End Class

    ''' <summary>The strip along one side of the form that holds the bars docked there.</summary>
    Public Class BarDockControl
        Inherits Panel

        Public Sub New()
            Size = New Size(0, 0)
        End Sub
    End Class

    Public Class BarDockControlCollection
        Inherits System.Collections.ObjectModel.Collection(Of BarDockControl)

        Private Shared ReadOnly Sides As DockStyle() = {DockStyle.Top, DockStyle.Bottom, DockStyle.Left, DockStyle.Right}

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As BarDockControl)
            MyBase.InsertItem(index, item)
            If index < Sides.Length Then item.Dock = Sides(index)
        End Sub
    End Class

    Public Class BarItemCollection
        Inherits List(Of BarItem)
    End Class

    Public Class BarCollection
        Inherits List(Of Bar)
    End Class

    ''' <summary>Builds the bars on the form once its designer code has set them up (EndInit).</summary>
    Public Class BarManager
        Inherits Component
        Implements ISupportInitialize

        Private mBuilt As Boolean

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public ReadOnly Property Bars As New BarCollection
        Public ReadOnly Property Items As New BarItemCollection
        Public ReadOnly Property DockControls As New BarDockControlCollection
        Public ReadOnly Property RepositoryItems As New RepositoryItemCollection
        Public Property Form As Control
        Public Property MainMenu As Bar
        Public Property StatusBar As Bar
        Public Property MaxItemId As Integer
        ''' <summary>
        ''' The Allow flags and Images are stored but never read: this stub offers no customization,
        ''' toolbar popup or shared image list, which DevExpress drives from them.
        ''' </summary>
        Public Property AllowCustomization As Boolean = True
        Public Property AllowMoveBarOnToolbar As Boolean = True
        Public Property AllowQuickCustomization As Boolean = True
        Public Property AllowShowToolbarsPopup As Boolean = True
        Public Property Images As Object

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        ''' <summary>
        ''' Bars, items or links added after the first successful build are never shown, because
        ''' mBuilt stops any later build; DevExpress updates its bars when links change at run time.
        ''' </summary>
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If mBuilt OrElse Form Is Nothing Then Return
            mBuilt = True
            For Each b As Bar In Bars
                If b.Visible Then Build(b)
            Next
        End Sub

        Friend Shared Sub FillMenu(ByVal target As ToolStripItemCollection, ByVal links As LinksInfo)
            For Each link As LinkPersistInfo In links
                If link.Item Is Nothing Then Continue For
                If link.BeginGroup AndAlso target.Count > 0 Then target.Add(New ToolStripSeparator)
                target.Add(link.Item.Show(link, True))
            Next
        End Sub

        Private Function DockFor(ByVal style As BarDockStyle) As BarDockControl
            Dim index As Integer = If(style = BarDockStyle.Bottom, 1, If(style = BarDockStyle.Left, 2, If(style = BarDockStyle.Right, 3, 0)))
            Return If(index < DockControls.Count, DockControls(index), Nothing)
        End Function

        Private Sub Build(ByVal b As Bar)
            Dim strip As ToolStrip
            If b Is MainMenu Then
                strip = New MenuStrip
                FillMenu(strip.Items, b.LinksPersistInfo)
            Else
                If b Is StatusBar Then strip = New StatusStrip With {.SizingGrip = False} Else strip = New ToolStrip
                For Each link As LinkPersistInfo In b.LinksPersistInfo
                    If link.Item Is Nothing Then Continue For
                    If link.BeginGroup AndAlso strip.Items.Count > 0 Then strip.Items.Add(New ToolStripSeparator)
                    strip.Items.Add(link.Item.Show(link, False))
                Next
            End If
            strip.Text = b.Text
            Dim host As Control = DockFor(b.DockStyle)
            If host Is Nothing Then
                strip.Dock = If(b.DockStyle = BarDockStyle.Bottom, DockStyle.Bottom, DockStyle.Top)
                Form.Controls.Add(strip)
                Return
            End If
            strip.Dock = DockStyle.Top
            host.Controls.Add(strip)
            strip.BringToFront()
            Dim h As Integer = 0
            For Each c As Control In host.Controls
                h += c.PreferredSize.Height
            Next
            host.Height = h
            Dim f As Form = TryCast(Form, Form)
            If f IsNot Nothing AndAlso b Is MainMenu Then f.MainMenuStrip = CType(strip, MenuStrip)
        End Sub
    End Class

End Namespace
