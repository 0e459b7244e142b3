<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mantConductoresMaster
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim GridLevelNode1 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mantConductoresMaster))
		Me.mDefaultLookAndFeel = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
		Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
		Me.iStatus = New DevExpress.XtraEditors.LabelControl()
		Me.btnUnify = New DevExpress.XtraEditors.SimpleButton()
		Me.btnNew = New DevExpress.XtraEditors.SimpleButton()
		Me.btnPrint = New DevExpress.XtraEditors.SimpleButton()
		Me.btnEstablecerFlota = New DevExpress.XtraEditors.SimpleButton()
		Me.grid = New DevExpress.XtraGrid.GridControl()
		Me.gridView = New DevExpress.XtraGrid.Views.Grid.GridView()
		Me.columnCardNumber14 = New DevExpress.XtraGrid.Columns.GridColumn()
		Me.columnSurname = New DevExpress.XtraGrid.Columns.GridColumn()
		Me.columnFirstNames = New DevExpress.XtraGrid.Columns.GridColumn()
		Me.columnCompanyInDate = New DevExpress.XtraGrid.Columns.GridColumn()
		Me.columnCompanyOutDate = New DevExpress.XtraGrid.Columns.GridColumn()
		Me.columnExternalCode = New DevExpress.XtraGrid.Columns.GridColumn()
		Me.columnIdFlota = New DevExpress.XtraGrid.Columns.GridColumn()
		Me.flotasRepositorio = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
		Me.columnHasPhoneContact = New DevExpress.XtraGrid.Columns.GridColumn()
		Me.columnHasEMailContact = New DevExpress.XtraGrid.Columns.GridColumn()
		Me.columnGenerarEnvios = New DevExpress.XtraGrid.Columns.GridColumn()
		Me.colId = New DevExpress.XtraGrid.Columns.GridColumn()
		Me.RepositoryItemButtonEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
		Me.columnExpireDate = New DevExpress.XtraGrid.Columns.GridColumn()
		Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
		Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
		Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
		Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
		Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
		Me.LayoutUnify = New DevExpress.XtraLayout.LayoutControlItem()
		Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
		Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
		Me.localPrintingSystem = New DevExpress.XtraPrinting.PrintingSystem(Me.components)
		Me.printableComponentLink = New DevExpress.XtraPrinting.PrintableComponentLink(Me.components)
		CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.LayoutControl1.SuspendLayout()
		CType(Me.grid, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.gridView, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.flotasRepositorio, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.RepositoryItemButtonEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.LayoutUnify, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.localPrintingSystem, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.printableComponentLink.ImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'mDefaultLookAndFeel
		'
		Me.mDefaultLookAndFeel.LookAndFeel.SkinName = "Blue"
		'
		'LayoutControl1
		'
		Me.LayoutControl1.Controls.Add(Me.iStatus)
		Me.LayoutControl1.Controls.Add(Me.btnUnify)
		Me.LayoutControl1.Controls.Add(Me.btnNew)
		Me.LayoutControl1.Controls.Add(Me.btnPrint)
		Me.LayoutControl1.Controls.Add(Me.btnEstablecerFlota)
		Me.LayoutControl1.Controls.Add(Me.grid)
		resources.ApplyResources(Me.LayoutControl1, "LayoutControl1")
		Me.LayoutControl1.Name = "LayoutControl1"
		Me.LayoutControl1.Root = Me.LayoutControlGroup1
		'
		'iStatus
		'
		resources.ApplyResources(Me.iStatus, "iStatus")
		Me.iStatus.Name = "iStatus"
		Me.iStatus.StyleController = Me.LayoutControl1
		'
		'btnUnify
		'
		Me.btnUnify.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnUnify.Appearance.ForeColor = System.Drawing.Color.DarkSlateBlue
		Me.btnUnify.Appearance.Options.UseFont = True
		Me.btnUnify.Appearance.Options.UseForeColor = True
		resources.ApplyResources(Me.btnUnify, "btnUnify")
		Me.btnUnify.Name = "btnUnify"
		Me.btnUnify.StyleController = Me.LayoutControl1
		'
		'btnNew
		'
		resources.ApplyResources(Me.btnNew, "btnNew")
		Me.btnNew.Name = "btnNew"
		Me.btnNew.StyleController = Me.LayoutControl1
		'
		'btnPrint
		'
		resources.ApplyResources(Me.btnPrint, "btnPrint")
		Me.btnPrint.Name = "btnPrint"
		Me.btnPrint.StyleController = Me.LayoutControl1
		'
		'btnEstablecerFlota
		'
		resources.ApplyResources(Me.btnEstablecerFlota, "btnEstablecerFlota")
		Me.btnEstablecerFlota.Name = "btnEstablecerFlota"
		Me.btnEstablecerFlota.StyleController = Me.LayoutControl1
		'
		'grid
		'
		Me.grid.EmbeddedNavigator.AllowHtmlTextInToolTip = CType(resources.GetObject("grid.EmbeddedNavigator.AllowHtmlTextInToolTip"), DevExpress.Utils.DefaultBoolean)
		Me.grid.EmbeddedNavigator.Anchor = CType(resources.GetObject("grid.EmbeddedNavigator.Anchor"), System.Windows.Forms.AnchorStyles)
		Me.grid.EmbeddedNavigator.BackgroundImageLayout = CType(resources.GetObject("grid.EmbeddedNavigator.BackgroundImageLayout"), System.Windows.Forms.ImageLayout)
		Me.grid.EmbeddedNavigator.ImeMode = CType(resources.GetObject("grid.EmbeddedNavigator.ImeMode"), System.Windows.Forms.ImeMode)
		Me.grid.EmbeddedNavigator.TextLocation = CType(resources.GetObject("grid.EmbeddedNavigator.TextLocation"), DevExpress.XtraEditors.NavigatorButtonsTextLocation)
		Me.grid.EmbeddedNavigator.ToolTipIconType = CType(resources.GetObject("grid.EmbeddedNavigator.ToolTipIconType"), DevExpress.Utils.ToolTipIconType)
		GridLevelNode1.RelationName = "Level1"
		Me.grid.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
		resources.ApplyResources(Me.grid, "grid")
		Me.grid.MainView = Me.gridView
		Me.grid.Name = "grid"
		Me.grid.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.flotasRepositorio, Me.RepositoryItemButtonEdit1})
		Me.grid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gridView})
		'
		'gridView
		'
		Me.gridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.columnCardNumber14, Me.columnSurname, Me.columnFirstNames, Me.columnCompanyInDate, Me.columnCompanyOutDate, Me.columnExternalCode, Me.columnIdFlota, Me.columnHasPhoneContact, Me.columnHasEMailContact, Me.columnGenerarEnvios, Me.colId, Me.columnExpireDate})
		Me.gridView.GridControl = Me.grid
		Me.gridView.GroupSummary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridGroupSummaryItem(CType(resources.GetObject("gridView.GroupSummary"), DevExpress.Data.SummaryItemType), resources.GetString("gridView.GroupSummary1"), Nothing, resources.GetString("gridView.GroupSummary2"))})
		Me.gridView.Name = "gridView"
		Me.gridView.OptionsView.ShowIndicator = False
		Me.gridView.OptionsView.ShowVertLines = False
		Me.gridView.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.columnSurname, DevExpress.Data.ColumnSortOrder.Ascending), New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.columnFirstNames, DevExpress.Data.ColumnSortOrder.Ascending)})
		'
		'columnCardNumber14
		'
		resources.ApplyResources(Me.columnCardNumber14, "columnCardNumber14")
		Me.columnCardNumber14.FieldName = "CardNumber14"
		Me.columnCardNumber14.Name = "columnCardNumber14"
		Me.columnCardNumber14.OptionsColumn.AllowEdit = False
		Me.columnCardNumber14.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
		Me.columnCardNumber14.OptionsColumn.ReadOnly = True
		'
		'columnSurname
		'
		resources.ApplyResources(Me.columnSurname, "columnSurname")
		Me.columnSurname.FieldName = "Surname"
		Me.columnSurname.Name = "columnSurname"
		Me.columnSurname.OptionsColumn.AllowEdit = False
		Me.columnSurname.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
		Me.columnSurname.OptionsColumn.ReadOnly = True
		'
		'columnFirstNames
		'
		resources.ApplyResources(Me.columnFirstNames, "columnFirstNames")
		Me.columnFirstNames.FieldName = "FirstNames"
		Me.columnFirstNames.Name = "columnFirstNames"
		Me.columnFirstNames.OptionsColumn.AllowEdit = False
		Me.columnFirstNames.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
		Me.columnFirstNames.OptionsColumn.ReadOnly = True
		'
		'columnCompanyInDate
		'
		resources.ApplyResources(Me.columnCompanyInDate, "columnCompanyInDate")
		Me.columnCompanyInDate.FieldName = "CompanyInDate"
		Me.columnCompanyInDate.Name = "columnCompanyInDate"
		Me.columnCompanyInDate.OptionsColumn.AllowEdit = False
		Me.columnCompanyInDate.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
		Me.columnCompanyInDate.OptionsColumn.ReadOnly = True
		'
		'columnCompanyOutDate
		'
		resources.ApplyResources(Me.columnCompanyOutDate, "columnCompanyOutDate")
		Me.columnCompanyOutDate.FieldName = "CompanyOutDate"
		Me.columnCompanyOutDate.Name = "columnCompanyOutDate"
		Me.columnCompanyOutDate.OptionsColumn.AllowEdit = False
		Me.columnCompanyOutDate.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
		Me.columnCompanyOutDate.OptionsColumn.ReadOnly = True
		'
		'columnExternalCode
		'
		resources.ApplyResources(Me.columnExternalCode, "columnExternalCode")
		Me.columnExternalCode.FieldName = "ExternalCode"
		Me.columnExternalCode.Name = "columnExternalCode"
		Me.columnExternalCode.OptionsColumn.AllowEdit = False
		Me.columnExternalCode.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
		Me.columnExternalCode.OptionsColumn.ReadOnly = True
		'
		'columnIdFlota
		'
		resources.ApplyResources(Me.columnIdFlota, "columnIdFlota")
		Me.columnIdFlota.ColumnEdit = Me.flotasRepositorio
		Me.columnIdFlota.FieldName = "IdFlota"
		Me.columnIdFlota.Name = "columnIdFlota"
		Me.columnIdFlota.OptionsColumn.AllowEdit = False
		Me.columnIdFlota.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
		Me.columnIdFlota.OptionsColumn.ReadOnly = True
		'
		'flotasRepositorio
		'
		Me.flotasRepositorio.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
		resources.ApplyResources(Me.flotasRepositorio, "flotasRepositorio")
		Me.flotasRepositorio.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("flotasRepositorio.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
		Me.flotasRepositorio.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo(resources.GetString("flotasRepositorio.Columns"), resources.GetString("flotasRepositorio.Columns1"))})
		Me.flotasRepositorio.Name = "flotasRepositorio"
		'
		'columnHasPhoneContact
		'
		resources.ApplyResources(Me.columnHasPhoneContact, "columnHasPhoneContact")
		Me.columnHasPhoneContact.FieldName = "PhoneContact"
		Me.columnHasPhoneContact.Name = "columnHasPhoneContact"
		'
		'columnHasEMailContact
		'
		resources.ApplyResources(Me.columnHasEMailContact, "columnHasEMailContact")
		Me.columnHasEMailContact.FieldName = "EMailContact"
		Me.columnHasEMailContact.Name = "columnHasEMailContact"
		'
		'columnGenerarEnvios
		'
		resources.ApplyResources(Me.columnGenerarEnvios, "columnGenerarEnvios")
		Me.columnGenerarEnvios.FieldName = "EnviarAvisos"
		Me.columnGenerarEnvios.Name = "columnGenerarEnvios"
		'
		'colId
		'
		Me.colId.AppearanceCell.BackColor = System.Drawing.Color.YellowGreen
		Me.colId.AppearanceCell.ForeColor = System.Drawing.Color.YellowGreen
		Me.colId.AppearanceCell.Options.UseBackColor = True
		Me.colId.AppearanceCell.Options.UseForeColor = True
		resources.ApplyResources(Me.colId, "colId")
		Me.colId.ColumnEdit = Me.RepositoryItemButtonEdit1
		Me.colId.FieldName = "colId"
		Me.colId.Name = "colId"
		Me.colId.OptionsColumn.AllowMove = False
		Me.colId.OptionsColumn.AllowSize = False
		Me.colId.OptionsColumn.FixedWidth = True
		Me.colId.ShowButtonMode = DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum.ShowAlways
		Me.colId.UnboundType = CType(resources.GetObject("colId.UnboundType"), DevExpress.Data.UnboundColumnType)
		'
		'RepositoryItemButtonEdit1
		'
		Me.RepositoryItemButtonEdit1.Mask.EditMask = Nothing
		Me.RepositoryItemButtonEdit1.Name = "RepositoryItemButtonEdit1"
		'
		'columnExpireDate
		'
		Me.columnExpireDate.FieldName = "ExpireDate"
		Me.columnExpireDate.Name = "columnExpireDate"
		'
		'LayoutControlGroup1
		'
		resources.ApplyResources(Me.LayoutControlGroup1, "LayoutControlGroup1")
		Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem3, Me.LayoutControlItem6, Me.LayoutControlItem4, Me.LayoutUnify, Me.EmptySpaceItem1, Me.LayoutControlItem7})
		Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
		Me.LayoutControlGroup1.Name = "Root"
		Me.LayoutControlGroup1.Size = New System.Drawing.Size(794, 535)
		Me.LayoutControlGroup1.TextVisible = False
		'
		'LayoutControlItem1
		'
		Me.LayoutControlItem1.Control = Me.grid
		resources.ApplyResources(Me.LayoutControlItem1, "LayoutControlItem1")
		Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
		Me.LayoutControlItem1.Name = "LayoutControlItem1"
		Me.LayoutControlItem1.Size = New System.Drawing.Size(774, 465)
		Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
		Me.LayoutControlItem1.TextToControlDistance = 0
		Me.LayoutControlItem1.TextVisible = False
		'
		'LayoutControlItem3
		'
		Me.LayoutControlItem3.Control = Me.btnNew
		resources.ApplyResources(Me.LayoutControlItem3, "LayoutControlItem3")
		Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 465)
		Me.LayoutControlItem3.MaxSize = New System.Drawing.Size(180, 33)
		Me.LayoutControlItem3.MinSize = New System.Drawing.Size(150, 33)
		Me.LayoutControlItem3.Name = "LayoutControlItem3"
		Me.LayoutControlItem3.Size = New System.Drawing.Size(150, 33)
		Me.LayoutControlItem3.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
		Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
		Me.LayoutControlItem3.TextToControlDistance = 0
		Me.LayoutControlItem3.TextVisible = False
		'
		'LayoutControlItem6
		'
		Me.LayoutControlItem6.Control = Me.btnEstablecerFlota
		resources.ApplyResources(Me.LayoutControlItem6, "LayoutControlItem6")
		Me.LayoutControlItem6.Location = New System.Drawing.Point(150, 465)
		Me.LayoutControlItem6.MaxSize = New System.Drawing.Size(159, 33)
		Me.LayoutControlItem6.MinSize = New System.Drawing.Size(150, 33)
		Me.LayoutControlItem6.Name = "LayoutControlItem6"
		Me.LayoutControlItem6.Size = New System.Drawing.Size(150, 33)
		Me.LayoutControlItem6.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
		Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
		Me.LayoutControlItem6.TextToControlDistance = 0
		Me.LayoutControlItem6.TextVisible = False
		'
		'LayoutControlItem4
		'
		Me.LayoutControlItem4.Control = Me.btnPrint
		resources.ApplyResources(Me.LayoutControlItem4, "LayoutControlItem4")
		Me.LayoutControlItem4.Location = New System.Drawing.Point(300, 465)
		Me.LayoutControlItem4.MaxSize = New System.Drawing.Size(150, 33)
		Me.LayoutControlItem4.MinSize = New System.Drawing.Size(150, 33)
		Me.LayoutControlItem4.Name = "LayoutControlItem4"
		Me.LayoutControlItem4.Size = New System.Drawing.Size(150, 33)
		Me.LayoutControlItem4.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
		Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
		Me.LayoutControlItem4.TextToControlDistance = 0
		Me.LayoutControlItem4.TextVisible = False
		'
		'LayoutUnify
		'
		Me.LayoutUnify.Control = Me.btnUnify
		resources.ApplyResources(Me.LayoutUnify, "LayoutUnify")
		Me.LayoutUnify.Location = New System.Drawing.Point(450, 465)
		Me.LayoutUnify.MaxSize = New System.Drawing.Size(157, 33)
		Me.LayoutUnify.MinSize = New System.Drawing.Size(150, 33)
		Me.LayoutUnify.Name = "LayoutUnify"
		Me.LayoutUnify.Size = New System.Drawing.Size(150, 33)
		Me.LayoutUnify.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
		Me.LayoutUnify.TextSize = New System.Drawing.Size(0, 0)
		Me.LayoutUnify.TextToControlDistance = 0
		Me.LayoutUnify.TextVisible = False
		'
		'EmptySpaceItem1
		'
		resources.ApplyResources(Me.EmptySpaceItem1, "EmptySpaceItem1")
		Me.EmptySpaceItem1.Location = New System.Drawing.Point(600, 465)
		Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
		Me.EmptySpaceItem1.Size = New System.Drawing.Size(174, 33)
		Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
		'
		'LayoutControlItem7
		'
		Me.LayoutControlItem7.Control = Me.iStatus
		resources.ApplyResources(Me.LayoutControlItem7, "LayoutControlItem7")
		Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 498)
		Me.LayoutControlItem7.Name = "LayoutControlItem7"
		Me.LayoutControlItem7.Size = New System.Drawing.Size(774, 17)
		Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
		Me.LayoutControlItem7.TextToControlDistance = 0
		Me.LayoutControlItem7.TextVisible = False
		'
		'localPrintingSystem
		'
		Me.localPrintingSystem.Links.AddRange(New Object() {Me.printableComponentLink})
		'
		'printableComponentLink
		'
		Me.printableComponentLink.Component = Me.grid
		'
		'printableComponentLink.ImageCollection
		'
		resources.ApplyResources(Me.printableComponentLink.ImageCollection, "printableComponentLink.ImageCollection")
		resources.ApplyResources(Me.printableComponentLink, "printableComponentLink")
		Me.printableComponentLink.PageHeaderFooter = New DevExpress.XtraPrinting.PageHeaderFooter(Nothing, New DevExpress.XtraPrinting.PageFooterArea(New String() {"", "", "[Page # of Pages #]"}, New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), DevExpress.XtraPrinting.BrickAlignment.Near))
		Me.printableComponentLink.PaperKind = System.Drawing.Printing.PaperKind.A4
		Me.printableComponentLink.PrintingSystem = Me.localPrintingSystem
		Me.printableComponentLink.PrintingSystemBase = Me.localPrintingSystem
		'
		'mantConductoresMaster
		'
		resources.ApplyResources(Me, "$this")
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.Controls.Add(Me.LayoutControl1)
		Me.Name = "mantConductoresMaster"
		CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.LayoutControl1.ResumeLayout(False)
		CType(Me.grid, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.gridView, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.flotasRepositorio, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.RepositoryItemButtonEdit1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.LayoutUnify, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.localPrintingSystem, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.printableComponentLink.ImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents mDefaultLookAndFeel As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
	Friend WithEvents grid As DevExpress.XtraGrid.GridControl
	Friend WithEvents gridView As DevExpress.XtraGrid.Views.Grid.GridView
	Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents columnFirstNames As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents columnSurname As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents columnCardNumber14 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents columnExternalCode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents columnCompanyInDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents columnCompanyOutDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents columnIdFlota As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents flotasRepositorio As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
	Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
	Friend WithEvents btnNew As DevExpress.XtraEditors.SimpleButton
	Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
	Friend WithEvents btnPrint As DevExpress.XtraEditors.SimpleButton
	Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents btnEstablecerFlota As DevExpress.XtraEditors.SimpleButton
	Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents localPrintingSystem As DevExpress.XtraPrinting.PrintingSystem
	Friend WithEvents printableComponentLink As DevExpress.XtraPrinting.PrintableComponentLink
    Friend WithEvents btnUnify As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutUnify As DevExpress.XtraLayout.LayoutControlItem
	Friend WithEvents RepositoryItemButtonEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
	Friend WithEvents colId As DevExpress.XtraGrid.Columns.GridColumn
	Friend WithEvents columnHasPhoneContact As DevExpress.XtraGrid.Columns.GridColumn
	Friend WithEvents columnHasEMailContact As DevExpress.XtraGrid.Columns.GridColumn
	Friend WithEvents columnGenerarEnvios As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents iStatus As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents columnExpireDate As DevExpress.XtraGrid.Columns.GridColumn
End Class
