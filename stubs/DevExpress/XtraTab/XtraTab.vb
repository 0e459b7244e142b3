' Replaces DevExpress (DevExpress.XtraTab) for this program: a tab control whose pages can be hidden
' (PageVisible, Hide) and disabled (PageEnabled), on the Windows Forms TabControl.
Imports System.ComponentModel

Namespace DevExpress.XtraTab

    Public Class XtraTabPage
        Inherits TabPage

        Friend Owner As XtraTabControl
        Private mVisible As Boolean = True

        Public Property PageVisible As Boolean
            Get
                Return mVisible
            End Get
            Set(ByVal value As Boolean)
                mVisible = value
                If Owner IsNot Nothing Then Owner.SyncPages()
            End Set
        End Property

        Public Property PageEnabled As Boolean
            Get
                Return Enabled
            End Get
            Set(ByVal value As Boolean)
                ' The tab of a disabled page still looks normal here, because the Windows Forms
                ' TabControl does not grey tab headers, and only OnSelecting keeps it from being
                ' chosen. DevExpress draws disabled tabs greyed out.
                Enabled = value
                If Owner IsNot Nothing Then Owner.Invalidate()
            End Set
        End Property

        ''' <summary>Takes the page's tab away (PageVisible False).</summary>
        Public Shadows Sub Hide()
            PageVisible = False
        End Sub

        Public Shadows Sub Show()
            PageVisible = True
        End Sub
    End Class

    ''' <summary>All pages of the control, shown or not; the tab strip shows those with PageVisible.</summary>
    Public Class XtraTabPageCollection
        Inherits System.Collections.ObjectModel.Collection(Of XtraTabPage)

        Private ReadOnly mOwner As XtraTabControl

        Friend Sub New(ByVal owner As XtraTabControl)
            mOwner = owner
        End Sub

        Public Sub AddRange(ByVal pages As XtraTabPage())
            For Each p As XtraTabPage In pages
                Add(p)
            Next
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As XtraTabPage)
            item.Owner = mOwner
            MyBase.InsertItem(index, item)
            mOwner.SyncPages()
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            mOwner.SyncPages()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            mOwner.SyncPages()
        End Sub
    End Class

    Public Class XtraTabControl
        Inherits TabControl
        Implements ISupportInitialize

        Public Sub New()
            mPages = New XtraTabPageCollection(Me)
        End Sub

        Private ReadOnly mPages As XtraTabPageCollection
        Public Shadows ReadOnly Property TabPages As XtraTabPageCollection
            Get
                Return mPages
            End Get
        End Property

        Public Property Images As Object
            Get
                Return ImageList
            End Get
            Set(ByVal value As Object)
                ' Only an ImageList is kept. Any other object, such as a DevExpress
                ' ImageCollection that the real Images property accepts, becomes Nothing.
                ImageList = TryCast(value, ImageList)
            End Set
        End Property

        Public Property SelectedTabPage As XtraTabPage
            Get
                Return TryCast(SelectedTab, XtraTabPage)
            End Get
            Set(ByVal value As XtraTabPage)
                If value IsNot Nothing AndAlso MyBase.TabPages.Contains(value) Then SelectedTab = value
            End Set
        End Property

        Public Property SelectedTabPageIndex As Integer
            Get
                Return mPages.IndexOf(SelectedTabPage)
            End Get
            Set(ByVal value As Integer)
                If value >= 0 AndAlso value < mPages.Count Then SelectedTabPage = mPages(value)
            End Set
        End Property

        ''' <summary>Puts the pages with PageVisible on the tab strip, in order.</summary>
        Friend Sub SyncPages()
            Dim selected As TabPage = SelectedTab
            Dim wanted As New List(Of TabPage)
            For Each p As XtraTabPage In mPages
                If p.PageVisible Then wanted.Add(p)
            Next
            Dim same As Boolean = wanted.Count = MyBase.TabPages.Count
            For i As Integer = 0 To wanted.Count - 1
                If same AndAlso MyBase.TabPages(i) IsNot wanted(i) Then same = False
            Next
            If same Then Return
            MyBase.TabPages.Clear()
            MyBase.TabPages.AddRange(wanted.ToArray())
            If selected IsNot Nothing AndAlso wanted.Contains(selected) Then SelectedTab = selected
        End Sub

        ''' <summary>A disabled page cannot be chosen.</summary>
        Protected Overrides Sub OnSelecting(ByVal e As TabControlCancelEventArgs)
            If e.TabPage IsNot Nothing AndAlso Not e.TabPage.Enabled Then e.Cancel = True
            MyBase.OnSelecting(e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
