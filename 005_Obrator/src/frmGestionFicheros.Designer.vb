<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGestionFicheros
    Inherits DevExpress.XtraEditors.XtraForm

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim GridLevelNode1 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode
        Dim GridLevelNode2 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGestionFicheros))
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl
        Me.btnEnvioDescRemota = New DevExpress.XtraEditors.SimpleButton
        Me.iExternalCodeDV = New DevExpress.XtraEditors.TextEdit
        Me.btnSpeed = New DevExpress.XtraEditors.SimpleButton
        Me.btnContent = New DevExpress.XtraEditors.SimpleButton
        Me.iXOFVEH = New DevExpress.XtraEditors.ImageComboBoxEdit
        Me.progBar_IntegracioDesintegracio = New DevExpress.XtraEditors.ProgressBarControl
        Me.btnDesintegrar = New DevExpress.XtraEditors.SimpleButton
        Me.btnAnalizar = New DevExpress.XtraEditors.SimpleButton
        Me.btnPrintGrid = New DevExpress.XtraEditors.SimpleButton
        Me.RadTipusData = New DevExpress.XtraEditors.RadioGroup
        Me.btnEnvioObratorWeb = New DevExpress.XtraEditors.SimpleButton
        Me.radTipusFitxer = New DevExpress.XtraEditors.RadioGroup
        Me.gridForm = New DevExpress.XtraGrid.GridControl
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.Description = New DevExpress.XtraGrid.Columns.GridColumn
        Me.FlotaName = New DevExpress.XtraGrid.Columns.GridColumn
        Me.FileName = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colCustodia = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.InfoFromDate = New DevExpress.XtraGrid.Columns.GridColumn
        Me.InfoToDate = New DevExpress.XtraGrid.Columns.GridColumn
        Me.TransferFileDate = New DevExpress.XtraGrid.Columns.GridColumn
        Me.UploadDate = New DevExpress.XtraGrid.Columns.GridColumn
        Me.DateSendFTP = New DevExpress.XtraGrid.Columns.GridColumn
        Me.StatusFTP = New DevExpress.XtraGrid.Columns.GridColumn
        Me.DateSendFTPRemote = New DevExpress.XtraGrid.Columns.GridColumn
        Me.StatusFTPRemote = New DevExpress.XtraGrid.Columns.GridColumn
        Me.ToolTipController1 = New DevExpress.Utils.ToolTipController(Me.components)
        Me.iDataFinal = New DevExpress.XtraEditors.DateEdit
        Me.sbtt_Exportar = New DevExpress.XtraEditors.SimpleButton
        Me.iDataInicial = New DevExpress.XtraEditors.DateEdit
        Me.btnOk = New DevExpress.XtraEditors.SimpleButton
        Me.btnReintegrar = New DevExpress.XtraEditors.SimpleButton
        Me.iFlota = New DevExpress.XtraEditors.ImageComboBoxEdit
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem9 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem7 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem8 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lblCondVeh = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem
        Me.layoutSpeed = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem10 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem
        Me.mDefaultLookAndFeel = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.ReIntegrarFicheroMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintingSystem1 = New DevExpress.XtraPrinting.PrintingSystem(Me.components)
        Me.PrintableComponentLink2 = New DevExpress.XtraPrinting.PrintableComponentLink(Me.components)
        Me.PrintableComponentLink1 = New DevExpress.XtraPrinting.PrintableComponentLink(Me.components)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.iExternalCodeDV.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iXOFVEH.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.progBar_IntegracioDesintegracio.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadTipusData.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.radTipusFitxer.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridForm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iDataFinal.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iDataFinal.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iDataInicial.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iDataInicial.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iFlota.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCondVeh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutSpeed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PrintingSystem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PrintableComponentLink2.ImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PrintableComponentLink1.ImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.btnEnvioDescRemota)
        Me.LayoutControl1.Controls.Add(Me.iExternalCodeDV)
        Me.LayoutControl1.Controls.Add(Me.btnSpeed)
        Me.LayoutControl1.Controls.Add(Me.btnContent)
        Me.LayoutControl1.Controls.Add(Me.iXOFVEH)
        Me.LayoutControl1.Controls.Add(Me.progBar_IntegracioDesintegracio)
        Me.LayoutControl1.Controls.Add(Me.btnDesintegrar)
        Me.LayoutControl1.Controls.Add(Me.btnAnalizar)
        Me.LayoutControl1.Controls.Add(Me.btnPrintGrid)
        Me.LayoutControl1.Controls.Add(Me.RadTipusData)
        Me.LayoutControl1.Controls.Add(Me.btnEnvioObratorWeb)
        Me.LayoutControl1.Controls.Add(Me.radTipusFitxer)
        Me.LayoutControl1.Controls.Add(Me.gridForm)
        Me.LayoutControl1.Controls.Add(Me.iDataFinal)
        Me.LayoutControl1.Controls.Add(Me.sbtt_Exportar)
        Me.LayoutControl1.Controls.Add(Me.iDataInicial)
        Me.LayoutControl1.Controls.Add(Me.btnOk)
        Me.LayoutControl1.Controls.Add(Me.btnReintegrar)
        Me.LayoutControl1.Controls.Add(Me.iFlota)
        resources.ApplyResources(Me.LayoutControl1, "LayoutControl1")
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        '
        'btnEnvioDescRemota
        '
        resources.ApplyResources(Me.btnEnvioDescRemota, "btnEnvioDescRemota")
        Me.btnEnvioDescRemota.Name = "btnEnvioDescRemota"
        Me.btnEnvioDescRemota.StyleController = Me.LayoutControl1
        '
        'iExternalCodeDV
        '
        resources.ApplyResources(Me.iExternalCodeDV, "iExternalCodeDV")
        Me.iExternalCodeDV.Name = "iExternalCodeDV"
        Me.iExternalCodeDV.Properties.MaxLength = 15
        Me.iExternalCodeDV.StyleController = Me.LayoutControl1
        '
        'btnSpeed
        '
        resources.ApplyResources(Me.btnSpeed, "btnSpeed")
        Me.btnSpeed.Name = "btnSpeed"
        Me.btnSpeed.StyleController = Me.LayoutControl1
        '
        'btnContent
        '
        resources.ApplyResources(Me.btnContent, "btnContent")
        Me.btnContent.Name = "btnContent"
        Me.btnContent.StyleController = Me.LayoutControl1
        '
        'iXOFVEH
        '
        resources.ApplyResources(Me.iXOFVEH, "iXOFVEH")
        Me.iXOFVEH.Name = "iXOFVEH"
        Me.iXOFVEH.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iXOFVEH.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iXOFVEH.StyleController = Me.LayoutControl1
        '
        'progBar_IntegracioDesintegracio
        '
        resources.ApplyResources(Me.progBar_IntegracioDesintegracio, "progBar_IntegracioDesintegracio")
        Me.progBar_IntegracioDesintegracio.Name = "progBar_IntegracioDesintegracio"
        Me.progBar_IntegracioDesintegracio.StyleController = Me.LayoutControl1
        '
        'btnDesintegrar
        '
        resources.ApplyResources(Me.btnDesintegrar, "btnDesintegrar")
        Me.btnDesintegrar.Name = "btnDesintegrar"
        Me.btnDesintegrar.StyleController = Me.LayoutControl1
        '
        'btnAnalizar
        '
        resources.ApplyResources(Me.btnAnalizar, "btnAnalizar")
        Me.btnAnalizar.Name = "btnAnalizar"
        Me.btnAnalizar.StyleController = Me.LayoutControl1
        '
        'btnPrintGrid
        '
        resources.ApplyResources(Me.btnPrintGrid, "btnPrintGrid")
        Me.btnPrintGrid.Name = "btnPrintGrid"
        Me.btnPrintGrid.StyleController = Me.LayoutControl1
        '
        'RadTipusData
        '
        resources.ApplyResources(Me.RadTipusData, "RadTipusData")
        Me.RadTipusData.Name = "RadTipusData"
        Me.RadTipusData.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.RadTipusData.Properties.Appearance.Options.UseBackColor = True
        Me.RadTipusData.Properties.Columns = 1
        Me.RadTipusData.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(resources.GetObject("RadTipusData.Properties.Items"), resources.GetString("RadTipusData.Properties.Items1")), New DevExpress.XtraEditors.Controls.RadioGroupItem(resources.GetObject("RadTipusData.Properties.Items2"), resources.GetString("RadTipusData.Properties.Items3")), New DevExpress.XtraEditors.Controls.RadioGroupItem(resources.GetObject("RadTipusData.Properties.Items4"), resources.GetString("RadTipusData.Properties.Items5")), New DevExpress.XtraEditors.Controls.RadioGroupItem(resources.GetObject("RadTipusData.Properties.Items6"), resources.GetString("RadTipusData.Properties.Items7")), New DevExpress.XtraEditors.Controls.RadioGroupItem(resources.GetObject("RadTipusData.Properties.Items8"), resources.GetString("RadTipusData.Properties.Items9"))})
        Me.RadTipusData.StyleController = Me.LayoutControl1
        '
        'btnEnvioObratorWeb
        '
        resources.ApplyResources(Me.btnEnvioObratorWeb, "btnEnvioObratorWeb")
        Me.btnEnvioObratorWeb.Name = "btnEnvioObratorWeb"
        Me.btnEnvioObratorWeb.StyleController = Me.LayoutControl1
        '
        'radTipusFitxer
        '
        resources.ApplyResources(Me.radTipusFitxer, "radTipusFitxer")
        Me.radTipusFitxer.Name = "radTipusFitxer"
        Me.radTipusFitxer.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.radTipusFitxer.Properties.Appearance.Options.UseBackColor = True
        Me.radTipusFitxer.Properties.Columns = 2
        Me.radTipusFitxer.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(resources.GetObject("radTipusFitxer.Properties.Items"), resources.GetString("radTipusFitxer.Properties.Items1")), New DevExpress.XtraEditors.Controls.RadioGroupItem(resources.GetObject("radTipusFitxer.Properties.Items2"), resources.GetString("radTipusFitxer.Properties.Items3"))})
        Me.radTipusFitxer.StyleController = Me.LayoutControl1
        '
        'gridForm
        '
        Me.gridForm.EmbeddedNavigator.Buttons.Next.Hint = "Siguiente"
        Me.gridForm.EmbeddedNavigator.ToolTipIconType = CType(resources.GetObject("gridForm.EmbeddedNavigator.ToolTipIconType"), DevExpress.Utils.ToolTipIconType)
        Me.gridForm.EmbeddedNavigator.ToolTipTitle = resources.GetString("gridForm.EmbeddedNavigator.ToolTipTitle")
        GridLevelNode1.RelationName = "Level1"
        GridLevelNode2.RelationName = "Level2"
        Me.gridForm.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1, GridLevelNode2})
        resources.ApplyResources(Me.gridForm, "gridForm")
        Me.gridForm.MainView = Me.GridView1
        Me.gridForm.Name = "gridForm"
        Me.gridForm.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit1})
        Me.gridForm.ToolTipController = Me.ToolTipController1
        Me.gridForm.UseEmbeddedNavigator = True
        Me.gridForm.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.AppearancePrint.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.GridView1.AppearancePrint.HeaderPanel.Options.UseBackColor = True
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Description, Me.FlotaName, Me.FileName, Me.colCustodia, Me.InfoFromDate, Me.InfoToDate, Me.TransferFileDate, Me.UploadDate, Me.DateSendFTP, Me.StatusFTP, Me.DateSendFTPRemote, Me.StatusFTPRemote})
        Me.GridView1.GridControl = Me.gridForm
        Me.GridView1.GroupSummary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridGroupSummaryItem(CType(resources.GetObject("GridView1.GroupSummary"), DevExpress.Data.SummaryItemType), resources.GetString("GridView1.GroupSummary1"), Nothing, resources.GetString("GridView1.GroupSummary2"))})
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsBehavior.Editable = False
        Me.GridView1.OptionsPrint.PrintFooter = False
        Me.GridView1.OptionsPrint.PrintPreview = True
        Me.GridView1.OptionsPrint.PrintVertLines = False
        Me.GridView1.OptionsPrint.UsePrintStyles = True
        Me.GridView1.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.Description, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'Description
        '
        resources.ApplyResources(Me.Description, "Description")
        Me.Description.FieldName = "Description"
        Me.Description.Name = "Description"
        '
        'FlotaName
        '
        resources.ApplyResources(Me.FlotaName, "FlotaName")
        Me.FlotaName.FieldName = "FlotaName"
        Me.FlotaName.Name = "FlotaName"
        '
        'FileName
        '
        resources.ApplyResources(Me.FileName, "FileName")
        Me.FileName.FieldName = "VisualFileName"
        Me.FileName.Name = "FileName"
        '
        'colCustodia
        '
        resources.ApplyResources(Me.colCustodia, "colCustodia")
        Me.colCustodia.ColumnEdit = Me.RepositoryItemCheckEdit1
        Me.colCustodia.FieldName = "colCustodia"
        Me.colCustodia.Name = "colCustodia"
        Me.colCustodia.UnboundType = DevExpress.Data.UnboundColumnType.[String]
        '
        'RepositoryItemCheckEdit1
        '
        resources.ApplyResources(Me.RepositoryItemCheckEdit1, "RepositoryItemCheckEdit1")
        Me.RepositoryItemCheckEdit1.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.UserDefined
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        Me.RepositoryItemCheckEdit1.PictureChecked = My.Resources.Resources.folder_green
        Me.RepositoryItemCheckEdit1.PictureUnchecked = My.Resources.Resources.important
        '
        'InfoFromDate
        '
        resources.ApplyResources(Me.InfoFromDate, "InfoFromDate")
        Me.InfoFromDate.FieldName = "InfoFromDate"
        Me.InfoFromDate.Name = "InfoFromDate"
        '
        'InfoToDate
        '
        resources.ApplyResources(Me.InfoToDate, "InfoToDate")
        Me.InfoToDate.FieldName = "InfoToDate"
        Me.InfoToDate.Name = "InfoToDate"
        '
        'TransferFileDate
        '
        resources.ApplyResources(Me.TransferFileDate, "TransferFileDate")
        Me.TransferFileDate.FieldName = "TransferFileDate"
        Me.TransferFileDate.Name = "TransferFileDate"
        '
        'UploadDate
        '
        resources.ApplyResources(Me.UploadDate, "UploadDate")
        Me.UploadDate.FieldName = "UploadDate"
        Me.UploadDate.Name = "UploadDate"
        '
        'DateSendFTP
        '
        resources.ApplyResources(Me.DateSendFTP, "DateSendFTP")
        Me.DateSendFTP.FieldName = "DateSendFTP_Display"
        Me.DateSendFTP.Name = "DateSendFTP"
        '
        'StatusFTP
        '
        resources.ApplyResources(Me.StatusFTP, "StatusFTP")
        Me.StatusFTP.FieldName = "StatusFTP_Display"
        Me.StatusFTP.Name = "StatusFTP"
        '
        'DateSendFTPRemote
        '
        resources.ApplyResources(Me.DateSendFTPRemote, "DateSendFTPRemote")
        Me.DateSendFTPRemote.FieldName = "DateSendFTPRemote_Display"
        Me.DateSendFTPRemote.Name = "DateSendFTPRemote"
        '
        'StatusFTPRemote
        '
        resources.ApplyResources(Me.StatusFTPRemote, "StatusFTPRemote")
        Me.StatusFTPRemote.FieldName = "StatusFTPRemote_Display"
        Me.StatusFTPRemote.Name = "StatusFTPRemote"
        '
        'ToolTipController1
        '
        Me.ToolTipController1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolTipController1.Appearance.Options.UseFont = True
        Me.ToolTipController1.AutoPopDelay = 20000
        Me.ToolTipController1.InitialDelay = 50
        Me.ToolTipController1.Rounded = True
        Me.ToolTipController1.RoundRadius = 6
        Me.ToolTipController1.ShowBeak = True
        Me.ToolTipController1.ToolTipLocation = DevExpress.Utils.ToolTipLocation.TopRight
        '
        'iDataFinal
        '
        Me.iDataFinal.EditValue = Nothing
        resources.ApplyResources(Me.iDataFinal, "iDataFinal")
        Me.iDataFinal.Name = "iDataFinal"
        Me.iDataFinal.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iDataFinal.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iDataFinal.Properties.DisplayFormat.FormatString = "g"
        Me.iDataFinal.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.iDataFinal.Properties.EditFormat.FormatString = "g"
        Me.iDataFinal.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.iDataFinal.Properties.Mask.EditMask = resources.GetString("iDataFinal.Properties.Mask.EditMask")
        Me.iDataFinal.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.iDataFinal.StyleController = Me.LayoutControl1
        '
        'sbtt_Exportar
        '
        resources.ApplyResources(Me.sbtt_Exportar, "sbtt_Exportar")
        Me.sbtt_Exportar.Name = "sbtt_Exportar"
        Me.sbtt_Exportar.StyleController = Me.LayoutControl1
        '
        'iDataInicial
        '
        Me.iDataInicial.EditValue = Nothing
        resources.ApplyResources(Me.iDataInicial, "iDataInicial")
        Me.iDataInicial.Name = "iDataInicial"
        Me.iDataInicial.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.iDataInicial.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iDataInicial.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iDataInicial.Properties.ShowToday = False
        Me.iDataInicial.Properties.ShowWeekNumbers = True
        Me.iDataInicial.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.iDataInicial.StyleController = Me.LayoutControl1
        '
        'btnOk
        '
        resources.ApplyResources(Me.btnOk, "btnOk")
        Me.btnOk.Name = "btnOk"
        Me.btnOk.StyleController = Me.LayoutControl1
        '
        'btnReintegrar
        '
        resources.ApplyResources(Me.btnReintegrar, "btnReintegrar")
        Me.btnReintegrar.Name = "btnReintegrar"
        Me.btnReintegrar.StyleController = Me.LayoutControl1
        '
        'iFlota
        '
        resources.ApplyResources(Me.iFlota, "iFlota")
        Me.iFlota.Name = "iFlota"
        Me.iFlota.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iFlota.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iFlota.StyleController = Me.LayoutControl1
        '
        'LayoutControlGroup1
        '
        resources.ApplyResources(Me.LayoutControlGroup1, "LayoutControlGroup1")
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2, Me.LayoutControlGroup2, Me.LayoutControlItem9, Me.LayoutControlItem16, Me.LayoutControlItem3, Me.LayoutControlItem18, Me.LayoutControlItem17, Me.LayoutControlItem19, Me.layoutSpeed, Me.LayoutControlItem11, Me.EmptySpaceItem10, Me.LayoutControlItem14})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(1008, 569)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.gridForm
        resources.ApplyResources(Me.LayoutControlItem2, "LayoutControlItem2")
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 140)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(988, 345)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlGroup2
        '
        resources.ApplyResources(Me.LayoutControlGroup2, "LayoutControlGroup2")
        Me.LayoutControlGroup2.ExpandButtonVisible = True
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem8, Me.LayoutControlItem4, Me.LayoutControlItem1, Me.LayoutControlItem7, Me.EmptySpaceItem9, Me.EmptySpaceItem7, Me.LayoutControlItem5, Me.LayoutControlItem6, Me.LayoutControlItem10, Me.EmptySpaceItem8, Me.LayoutControlItem12, Me.LayoutControlItem13, Me.lblCondVeh})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(988, 140)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.iFlota
        resources.ApplyResources(Me.LayoutControlItem8, "LayoutControlItem8")
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem8.MaxSize = New System.Drawing.Size(0, 31)
        Me.LayoutControlItem8.MinSize = New System.Drawing.Size(141, 31)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(381, 31)
        Me.LayoutControlItem8.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(75, 13)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.radTipusFitxer
        resources.ApplyResources(Me.LayoutControlItem4, "LayoutControlItem4")
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 31)
        Me.LayoutControlItem4.MaxSize = New System.Drawing.Size(0, 33)
        Me.LayoutControlItem4.MinSize = New System.Drawing.Size(141, 33)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(381, 33)
        Me.LayoutControlItem4.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(75, 13)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.iXOFVEH
        resources.ApplyResources(Me.LayoutControlItem1, "LayoutControlItem1")
        Me.LayoutControlItem1.Location = New System.Drawing.Point(152, 64)
        Me.LayoutControlItem1.MaxSize = New System.Drawing.Size(229, 31)
        Me.LayoutControlItem1.MinSize = New System.Drawing.Size(229, 31)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(229, 31)
        Me.LayoutControlItem1.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.btnOk
        resources.ApplyResources(Me.LayoutControlItem7, "LayoutControlItem7")
        Me.LayoutControlItem7.Location = New System.Drawing.Point(849, 62)
        Me.LayoutControlItem7.MaxSize = New System.Drawing.Size(115, 33)
        Me.LayoutControlItem7.MinSize = New System.Drawing.Size(115, 33)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(115, 33)
        Me.LayoutControlItem7.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextToControlDistance = 0
        Me.LayoutControlItem7.TextVisible = False
        '
        'EmptySpaceItem9
        '
        resources.ApplyResources(Me.EmptySpaceItem9, "EmptySpaceItem9")
        Me.EmptySpaceItem9.Location = New System.Drawing.Point(849, 33)
        Me.EmptySpaceItem9.Name = "EmptySpaceItem9"
        Me.EmptySpaceItem9.Size = New System.Drawing.Size(115, 29)
        Me.EmptySpaceItem9.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem7
        '
        resources.ApplyResources(Me.EmptySpaceItem7, "EmptySpaceItem7")
        Me.EmptySpaceItem7.Location = New System.Drawing.Point(603, 62)
        Me.EmptySpaceItem7.Name = "EmptySpaceItem7"
        Me.EmptySpaceItem7.Size = New System.Drawing.Size(167, 33)
        Me.EmptySpaceItem7.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.iDataInicial
        resources.ApplyResources(Me.LayoutControlItem5, "LayoutControlItem5")
        Me.LayoutControlItem5.Location = New System.Drawing.Point(603, 0)
        Me.LayoutControlItem5.MaxSize = New System.Drawing.Size(167, 31)
        Me.LayoutControlItem5.MinSize = New System.Drawing.Size(167, 31)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(167, 31)
        Me.LayoutControlItem5.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem5.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(34, 13)
        Me.LayoutControlItem5.TextToControlDistance = 5
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.iDataFinal
        resources.ApplyResources(Me.LayoutControlItem6, "LayoutControlItem6")
        Me.LayoutControlItem6.Location = New System.Drawing.Point(603, 31)
        Me.LayoutControlItem6.MaxSize = New System.Drawing.Size(167, 31)
        Me.LayoutControlItem6.MinSize = New System.Drawing.Size(167, 31)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(167, 31)
        Me.LayoutControlItem6.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem6.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(32, 13)
        Me.LayoutControlItem6.TextToControlDistance = 5
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.RadTipusData
        resources.ApplyResources(Me.LayoutControlItem10, "LayoutControlItem10")
        Me.LayoutControlItem10.Location = New System.Drawing.Point(381, 0)
        Me.LayoutControlItem10.MaxSize = New System.Drawing.Size(222, 0)
        Me.LayoutControlItem10.MinSize = New System.Drawing.Size(222, 63)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(222, 95)
        Me.LayoutControlItem10.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem10.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(38, 13)
        Me.LayoutControlItem10.TextToControlDistance = 5
        '
        'EmptySpaceItem8
        '
        resources.ApplyResources(Me.EmptySpaceItem8, "EmptySpaceItem8")
        Me.EmptySpaceItem8.Location = New System.Drawing.Point(770, 0)
        Me.EmptySpaceItem8.Name = "EmptySpaceItem8"
        Me.EmptySpaceItem8.Size = New System.Drawing.Size(79, 95)
        Me.EmptySpaceItem8.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.btnPrintGrid
        resources.ApplyResources(Me.LayoutControlItem12, "LayoutControlItem12")
        Me.LayoutControlItem12.Location = New System.Drawing.Point(849, 0)
        Me.LayoutControlItem12.MaxSize = New System.Drawing.Size(115, 33)
        Me.LayoutControlItem12.MinSize = New System.Drawing.Size(115, 33)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(115, 33)
        Me.LayoutControlItem12.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem12.TextToControlDistance = 0
        Me.LayoutControlItem12.TextVisible = False
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.iExternalCodeDV
        resources.ApplyResources(Me.LayoutControlItem13, "LayoutControlItem13")
        Me.LayoutControlItem13.Location = New System.Drawing.Point(79, 64)
        Me.LayoutControlItem13.MaxSize = New System.Drawing.Size(73, 31)
        Me.LayoutControlItem13.MinSize = New System.Drawing.Size(73, 31)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(73, 31)
        Me.LayoutControlItem13.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem13.TextToControlDistance = 0
        Me.LayoutControlItem13.TextVisible = False
        '
        'lblCondVeh
        '
        resources.ApplyResources(Me.lblCondVeh, "lblCondVeh")
        Me.lblCondVeh.Location = New System.Drawing.Point(0, 64)
        Me.lblCondVeh.MaxSize = New System.Drawing.Size(79, 31)
        Me.lblCondVeh.MinSize = New System.Drawing.Size(79, 31)
        Me.lblCondVeh.Name = "lblCondVeh"
        Me.lblCondVeh.Size = New System.Drawing.Size(79, 31)
        Me.lblCondVeh.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.lblCondVeh.TextSize = New System.Drawing.Size(75, 0)
        Me.lblCondVeh.TextVisible = True
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.btnAnalizar
        resources.ApplyResources(Me.LayoutControlItem9, "LayoutControlItem9")
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 516)
        Me.LayoutControlItem9.MaxSize = New System.Drawing.Size(110, 33)
        Me.LayoutControlItem9.MinSize = New System.Drawing.Size(110, 33)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(110, 33)
        Me.LayoutControlItem9.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextToControlDistance = 0
        Me.LayoutControlItem9.TextVisible = False
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.sbtt_Exportar
        resources.ApplyResources(Me.LayoutControlItem16, "LayoutControlItem16")
        Me.LayoutControlItem16.Location = New System.Drawing.Point(868, 516)
        Me.LayoutControlItem16.MaxSize = New System.Drawing.Size(120, 33)
        Me.LayoutControlItem16.MinSize = New System.Drawing.Size(120, 33)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(120, 33)
        Me.LayoutControlItem16.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem16.TextToControlDistance = 0
        Me.LayoutControlItem16.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.btnContent
        resources.ApplyResources(Me.LayoutControlItem3, "LayoutControlItem3")
        Me.LayoutControlItem3.Location = New System.Drawing.Point(110, 516)
        Me.LayoutControlItem3.MaxSize = New System.Drawing.Size(110, 33)
        Me.LayoutControlItem3.MinSize = New System.Drawing.Size(110, 33)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(110, 33)
        Me.LayoutControlItem3.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.Control = Me.btnReintegrar
        resources.ApplyResources(Me.LayoutControlItem18, "LayoutControlItem18")
        Me.LayoutControlItem18.Location = New System.Drawing.Point(635, 516)
        Me.LayoutControlItem18.MaxSize = New System.Drawing.Size(114, 33)
        Me.LayoutControlItem18.MinSize = New System.Drawing.Size(114, 33)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Size = New System.Drawing.Size(114, 33)
        Me.LayoutControlItem18.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem18.TextToControlDistance = 0
        Me.LayoutControlItem18.TextVisible = False
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.Control = Me.btnDesintegrar
        resources.ApplyResources(Me.LayoutControlItem17, "LayoutControlItem17")
        Me.LayoutControlItem17.Location = New System.Drawing.Point(749, 516)
        Me.LayoutControlItem17.MaxSize = New System.Drawing.Size(119, 33)
        Me.LayoutControlItem17.MinSize = New System.Drawing.Size(119, 33)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Size = New System.Drawing.Size(119, 33)
        Me.LayoutControlItem17.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem17.TextToControlDistance = 0
        Me.LayoutControlItem17.TextVisible = False
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.Control = Me.progBar_IntegracioDesintegracio
        resources.ApplyResources(Me.LayoutControlItem19, "LayoutControlItem19")
        Me.LayoutControlItem19.Location = New System.Drawing.Point(0, 485)
        Me.LayoutControlItem19.MaxSize = New System.Drawing.Size(0, 31)
        Me.LayoutControlItem19.MinSize = New System.Drawing.Size(1, 31)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.Size = New System.Drawing.Size(988, 31)
        Me.LayoutControlItem19.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem19.TextToControlDistance = 0
        Me.LayoutControlItem19.TextVisible = False
        '
        'layoutSpeed
        '
        Me.layoutSpeed.Control = Me.btnSpeed
        resources.ApplyResources(Me.layoutSpeed, "layoutSpeed")
        Me.layoutSpeed.Location = New System.Drawing.Point(220, 516)
        Me.layoutSpeed.MaxSize = New System.Drawing.Size(110, 33)
        Me.layoutSpeed.MinSize = New System.Drawing.Size(110, 33)
        Me.layoutSpeed.Name = "layoutSpeed"
        Me.layoutSpeed.Size = New System.Drawing.Size(110, 33)
        Me.layoutSpeed.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.layoutSpeed.TextSize = New System.Drawing.Size(0, 0)
        Me.layoutSpeed.TextToControlDistance = 0
        Me.layoutSpeed.TextVisible = False
        Me.layoutSpeed.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.btnEnvioObratorWeb
        resources.ApplyResources(Me.LayoutControlItem11, "LayoutControlItem11")
        Me.LayoutControlItem11.Location = New System.Drawing.Point(501, 516)
        Me.LayoutControlItem11.MaxSize = New System.Drawing.Size(134, 33)
        Me.LayoutControlItem11.MinSize = New System.Drawing.Size(134, 33)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(134, 33)
        Me.LayoutControlItem11.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextToControlDistance = 0
        Me.LayoutControlItem11.TextVisible = False
        '
        'EmptySpaceItem10
        '
        resources.ApplyResources(Me.EmptySpaceItem10, "EmptySpaceItem10")
        Me.EmptySpaceItem10.Location = New System.Drawing.Point(330, 516)
        Me.EmptySpaceItem10.Name = "EmptySpaceItem10"
        Me.EmptySpaceItem10.Size = New System.Drawing.Size(47, 33)
        Me.EmptySpaceItem10.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.btnEnvioDescRemota
        resources.ApplyResources(Me.LayoutControlItem14, "LayoutControlItem14")
        Me.LayoutControlItem14.Location = New System.Drawing.Point(377, 516)
        Me.LayoutControlItem14.MaxSize = New System.Drawing.Size(124, 33)
        Me.LayoutControlItem14.MinSize = New System.Drawing.Size(124, 33)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(124, 33)
        Me.LayoutControlItem14.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem14.TextToControlDistance = 0
        Me.LayoutControlItem14.TextVisible = False
        '
        'mDefaultLookAndFeel
        '
        Me.mDefaultLookAndFeel.LookAndFeel.SkinName = "Blue"
        '
        'ReIntegrarFicheroMenuItem
        '
        Me.ReIntegrarFicheroMenuItem.Name = "ReIntegrarFicheroMenuItem"
        resources.ApplyResources(Me.ReIntegrarFicheroMenuItem, "ReIntegrarFicheroMenuItem")
        '
        'PrintingSystem1
        '
        Me.PrintingSystem1.Links.AddRange(New Object() {Me.PrintableComponentLink2})
        '
        'PrintableComponentLink2
        '
        Me.PrintableComponentLink2.Component = Me.gridForm
        Me.PrintableComponentLink2.ImageCollection.ImageStream = CType(resources.GetObject("PrintableComponentLink2.ImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.PrintableComponentLink2.PageHeaderFooter = New DevExpress.XtraPrinting.PageHeaderFooter(New DevExpress.XtraPrinting.PageHeaderArea(New String() {"[Image 0] TEXT1", My.Resources.Mensajes.Aviso_ParametroAcceleracionNoDefinido, My.Resources.Mensajes.Aviso_ParametroAcceleracionNoDefinido}, New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), DevExpress.XtraPrinting.BrickAlignment.Near), New DevExpress.XtraPrinting.PageFooterArea(New String() {My.Resources.Mensajes.Aviso_ParametroAcceleracionNoDefinido, My.Resources.Mensajes.Aviso_ParametroAcceleracionNoDefinido, "[Page # of Pages #]"}, New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), DevExpress.XtraPrinting.BrickAlignment.Near))
        Me.PrintableComponentLink2.PrintingSystem = Me.PrintingSystem1
        Me.PrintableComponentLink2.PrintingSystemBase = Me.PrintingSystem1
        '
        'PrintableComponentLink1
        '
        Me.PrintableComponentLink1.Component = Me.gridForm
        Me.PrintableComponentLink1.ImageCollection.ImageStream = CType(resources.GetObject("PrintableComponentLink1.ImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.PrintableComponentLink1.PrintingSystem = Me.PrintingSystem1
        Me.PrintableComponentLink1.PrintingSystemBase = Me.PrintingSystem1
        '
        'frmGestionFicheros
        '
        Me.AcceptButton = Me.btnOk
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.LayoutControl1)
        Me.Name = "frmGestionFicheros"
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.iExternalCodeDV.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iXOFVEH.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.progBar_IntegracioDesintegracio.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadTipusData.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.radTipusFitxer.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridForm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iDataFinal.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iDataFinal.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iDataInicial.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iDataInicial.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iFlota.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCondVeh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutSpeed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PrintingSystem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PrintableComponentLink2.ImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PrintableComponentLink1.ImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents iDataFinal As DevExpress.XtraEditors.DateEdit
    Friend WithEvents iDataInicial As DevExpress.XtraEditors.DateEdit
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents btnOk As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents gridForm As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents mDefaultLookAndFeel As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents FileName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents iFlota As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem5 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents InfoFromDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents InfoToDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents UploadDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents radTipusFitxer As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Description As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnPrintGrid As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents EmptySpaceItem6 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ReIntegrarFicheroMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sbtt_Exportar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnReintegrar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnDesintegrar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents progBar_IntegracioDesintegracio As DevExpress.XtraEditors.ProgressBarControl
    Friend WithEvents PrintingSystem1 As DevExpress.XtraPrinting.PrintingSystem
    Friend WithEvents PrintableComponentLink1 As DevExpress.XtraPrinting.PrintableComponentLink
    Friend WithEvents PrintableComponentLink2 As DevExpress.XtraPrinting.PrintableComponentLink
    Friend WithEvents RadTipusData As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents iXOFVEH As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents btnContent As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnAnalizar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents colCustodia As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents ToolTipController1 As DevExpress.Utils.ToolTipController
    Friend WithEvents EmptySpaceItem9 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem7 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem8 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem18 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem17 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem19 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents btnSpeed As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents layoutSpeed As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents DateSendFTP As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnEnvioObratorWeb As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents StatusFTP As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents iExternalCodeDV As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblCondVeh As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents FlotaName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents EmptySpaceItem10 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents btnEnvioDescRemota As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents DateSendFTPRemote As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents StatusFTPRemote As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents TransferFileDate As DevExpress.XtraGrid.Columns.GridColumn

End Class
