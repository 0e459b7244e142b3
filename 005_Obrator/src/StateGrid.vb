' Shows a growing log of actions in a read-only DevExpress grid with three columns: a status icon,
' the action text and its status text. InitComponent must run first, because it builds the grid
' view and binds each column to a RegistreAccio property by name. It also sets up an image combo
' editor that maps the values 0 to 5 onto images from ImageStatus. AddMessage appends a row to the
' private list, rebinds it and focuses the new last row. ChangeActualStatus and ChangeActualEstat
' then edit that focused row in place, and StatusGridUpdateCurrentRow rebinds the list to show
' those edits. Each public method calls DoEvents so pending messages, repaints included, are
' processed during work on the UI thread.
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns

Public Class StateGrid
    Inherits DevExpress.XtraGrid.GridControl

    ''' <summary>
    ''' Backing list for every row; the grid is always rebound to this same instance, so earlier
    ''' rows persist across rebinds.
    ''' </summary>
    Dim LlDataSource As New List(Of RegistreAccio)

    Public Sub InitComponent()

        Me.InitializeComponent()
        ' Creates a fresh GridView, links it to this control and makes it the main view, so the
        ' option settings below apply to what is displayed.
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.GridView1.GridControl = Me
        Me.MainView = Me.GridView1

        Me.GridView1.OptionsView.ShowColumnHeaders = True
        Me.GridView1.OptionsView.ShowGroupPanel = False
        Me.GridView1.OptionsBehavior.Editable = False
        Me.GridView1.OptionsView.ShowAutoFilterRow = False
        Me.GridView1.OptionsCustomization.AllowFilter = False
        Me.GridView1.OptionsCustomization.AllowSort = True
        Me.GridView1.OptionsView.ShowIndicator = False

        Me.GridView1.OptionsCustomization.AllowColumnResizing = True
        Me.GridView1.OptionsView.ShowVertLines = False
        Me.GridView1.OptionsSelection.UseIndicatorForSelection = False

        RepositoryItems.AddRange(New RepositoryItem() {Me.RepoImage})

        ' Clean Auto Columns
        GridView1.Columns.Clear()

        GridView1.Columns.AddRange(New GridColumn() {Me.ColGridImatge, _
                                                     Me.ColGridAccio, _
                                                     Me.ColGridEstat})


        ColGridImatge.Name = "ColGridImatge"

        ColGridImatge.Visible = True
        ColGridImatge.Width = 20
        ColGridImatge.OptionsColumn.FixedWidth = True

        ColGridImatge.OptionsColumn.AllowEdit = False
        ColGridImatge.OptionsColumn.AllowFocus = False
        ColGridImatge.OptionsColumn.AllowMove = False
        ColGridImatge.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        ColGridImatge.ColumnEdit = RepoImage

        ' Binds to RegistreAccio.IndexImatge; the RepoImage items set up below turn that integer
        ' into an icon.
        ColGridImatge.FieldName = "IndexImatge"
        ColGridImatge.Caption = ""


        ColGridImatge.ImageAlignment = System.Drawing.StringAlignment.Center


        ColGridAccio.Name = "ColGridAccio"

        ColGridAccio.Caption = My.Resources.ObratorLocal.Action
        ColGridAccio.Visible = True
        ColGridAccio.MinWidth = 350
        ColGridAccio.OptionsColumn.FixedWidth = False
        ColGridAccio.OptionsColumn.AllowSize = True

        ColGridAccio.OptionsColumn.AllowEdit = False
        ColGridAccio.OptionsColumn.AllowFocus = False
        ColGridAccio.OptionsColumn.AllowMove = False
        ColGridAccio.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        ColGridAccio.FieldName = "Accio"


        ColGridEstat.Name = "ColGridEstat"

        ColGridEstat.Caption = My.Resources.ObratorLocal.Status
        ColGridEstat.Visible = True
        ColGridEstat.MinWidth = 250
        ColGridEstat.OptionsColumn.FixedWidth = False
        ColGridEstat.OptionsColumn.AllowSize = True


        ColGridEstat.OptionsColumn.AllowEdit = False
        ColGridEstat.OptionsColumn.AllowFocus = False
        ColGridEstat.OptionsColumn.AllowMove = False
        ColGridEstat.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        ColGridEstat.FieldName = "Estat"

        Me.RepoImage.AutoHeight = False

        Me.RepoImage.Buttons.AddRange(New EditorButton() {New EditorButton(ButtonPredefines.Combo, _
                                                                           "", _
                                                                           -1, _
                                                                           False, _
                                                                           False, _
                                                                           False, _
                                                                           DevExpress.Utils.HorzAlignment.Center, _
                                                                           CType(Nothing, Image))})
        ' Each item maps a value to the image with the same index, so an IndexImatge of 3 shows
        ' image 3 from ImageStatus; values outside 0 to 5 have no matching item.
        Me.RepoImage.Items.AddRange(New ImageComboBoxItem() {New ImageComboBoxItem("", 0, 0), _
                                                             New ImageComboBoxItem("", 1, 1), _
                                                             New ImageComboBoxItem("", 2, 2), _
                                                             New ImageComboBoxItem("", 3, 3), _
                                                             New ImageComboBoxItem("", 4, 4), _
                                                             New ImageComboBoxItem("", 5, 5)})
        Me.RepoImage.Name = "RepoImage"
        Me.RepoImage.SmallImages = Me.ImageStatus

    End Sub

    Friend WithEvents ColGridImatge As New DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColGridAccio As New DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColGridEstat As New DevExpress.XtraGrid.Columns.GridColumn

    Public Sub AddMessage(ByVal _TipusAccio As TipusAccio, ByVal Accio As String, ByVal Estat As String)

        ' Clearing the source before reassigning the same list makes the grid reload, since a
        ' plain List raises no change notifications.
        Me.DataSource = Nothing
        LlDataSource.Add(New RegistreAccio(Convert.ToInt32(_TipusAccio), Accio, Estat))
        Me.DataSource = LlDataSource
        ' With no sorting applied, handles follow list order: after the third row is added
        ' RowCount is 3, so handle 2 is the new row that the Change methods edit.
        GridView1.FocusedRowHandle = GridView1.RowCount - 1
        System.Windows.Forms.Application.DoEvents()

    End Sub


    Public Sub ChangeActualStatus(ByVal _TipusAccio As TipusAccio)
        Dim Registre As RegistreAccio
        ' Edits the focused RegistreAccio object held in LlDataSource; StatusGridUpdateCurrentRow
        ' rebinds the list so the change is displayed.
        Registre = GridView1.GetRow(GridView1.FocusedRowHandle)
        Registre.IndexImatge = Convert.ToInt32(_TipusAccio)
        System.Windows.Forms.Application.DoEvents()
    End Sub

    Public Sub ChangeActualEstat(ByVal Estat As String)
        Dim Registre As RegistreAccio
        Registre = GridView1.GetRow(GridView1.FocusedRowHandle)
        Registre.Estat = Estat
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Reloads the list after in-place edits and refocuses the last row, restoring the position
    ''' that AddMessage set.
    ''' </summary>
    Public Sub StatusGridUpdateCurrentRow()
        DataSource = Nothing
        DataSource = LlDataSource
        Me.GridView1.FocusedRowHandle = GridView1.RowCount - 1
        System.Windows.Forms.Application.DoEvents()
    End Sub


End Class
