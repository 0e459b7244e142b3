<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProximasDescargas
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProximasDescargas))
        Me.GridDescargas = New DevExpress.XtraGrid.GridControl
        Me.GridViewDescargas = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colTipusLinia = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colDescripcio = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colComments = New DevExpress.XtraGrid.Columns.GridColumn
        Me.commentTextEdit = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.colCodigoExterno = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colFlota = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colDataUltimaDescarga = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colDataProximaDescarga = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colDies = New DevExpress.XtraGrid.Columns.GridColumn
        Me.btnImprimir = New DevExpress.XtraEditors.SimpleButton
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.CheckFilter = New DevExpress.XtraEditors.CheckEdit
        Me.PrintingSystem1 = New DevExpress.XtraPrinting.PrintingSystem(Me.components)
        Me.PrintableComponentLink1 = New DevExpress.XtraPrinting.PrintableComponentLink(Me.components)
        CType(Me.GridDescargas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewDescargas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.commentTextEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckFilter.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PrintingSystem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PrintableComponentLink1.ImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GridDescargas
        '
        Me.GridDescargas.AccessibleDescription = Nothing
        Me.GridDescargas.AccessibleName = Nothing
        resources.ApplyResources(Me.GridDescargas, "GridDescargas")
        Me.GridDescargas.BackgroundImage = Nothing
        '
        'GridDescargas.EmbeddedNavigator
        '
        Me.GridDescargas.EmbeddedNavigator.AccessibleDescription = Nothing
        Me.GridDescargas.EmbeddedNavigator.AccessibleName = Nothing
        Me.GridDescargas.EmbeddedNavigator.AllowHtmlTextInToolTip = CType(resources.GetObject("GridDescargas.EmbeddedNavigator.AllowHtmlTextInToolTip"), DevExpress.Utils.DefaultBoolean)
        Me.GridDescargas.EmbeddedNavigator.Anchor = CType(resources.GetObject("GridDescargas.EmbeddedNavigator.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.GridDescargas.EmbeddedNavigator.BackgroundImage = Nothing
        Me.GridDescargas.EmbeddedNavigator.BackgroundImageLayout = CType(resources.GetObject("GridDescargas.EmbeddedNavigator.BackgroundImageLayout"), System.Windows.Forms.ImageLayout)
        Me.GridDescargas.EmbeddedNavigator.ImeMode = CType(resources.GetObject("GridDescargas.EmbeddedNavigator.ImeMode"), System.Windows.Forms.ImeMode)
        Me.GridDescargas.EmbeddedNavigator.TextLocation = CType(resources.GetObject("GridDescargas.EmbeddedNavigator.TextLocation"), DevExpress.XtraEditors.NavigatorButtonsTextLocation)
        Me.GridDescargas.EmbeddedNavigator.ToolTip = resources.GetString("GridDescargas.EmbeddedNavigator.ToolTip")
        Me.GridDescargas.EmbeddedNavigator.ToolTipIconType = CType(resources.GetObject("GridDescargas.EmbeddedNavigator.ToolTipIconType"), DevExpress.Utils.ToolTipIconType)
        Me.GridDescargas.EmbeddedNavigator.ToolTipTitle = resources.GetString("GridDescargas.EmbeddedNavigator.ToolTipTitle")
        Me.GridDescargas.Font = Nothing
        Me.GridDescargas.MainView = Me.GridViewDescargas
        Me.GridDescargas.Name = "GridDescargas"
        Me.GridDescargas.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.commentTextEdit})
        Me.GridDescargas.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewDescargas})
        '
        'GridViewDescargas
        '
        Me.GridViewDescargas.AppearancePrint.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(197, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.GridViewDescargas.AppearancePrint.GroupRow.Options.UseBackColor = True
        Me.GridViewDescargas.AppearancePrint.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.GridViewDescargas.AppearancePrint.HeaderPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewDescargas.AppearancePrint.HeaderPanel.Options.UseBackColor = True
        Me.GridViewDescargas.AppearancePrint.HeaderPanel.Options.UseForeColor = True
        resources.ApplyResources(Me.GridViewDescargas, "GridViewDescargas")
        Me.GridViewDescargas.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colTipusLinia, Me.colDescripcio, Me.colComments, Me.colCodigoExterno, Me.colFlota, Me.colDataUltimaDescarga, Me.colDataProximaDescarga, Me.colDies})
        Me.GridViewDescargas.GridControl = Me.GridDescargas
        Me.GridViewDescargas.GroupCount = 1
        Me.GridViewDescargas.Name = "GridViewDescargas"
        Me.GridViewDescargas.OptionsPrint.PrintHorzLines = False
        Me.GridViewDescargas.OptionsPrint.PrintVertLines = False
        Me.GridViewDescargas.OptionsPrint.UsePrintStyles = True
        Me.GridViewDescargas.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colTipusLinia, DevExpress.Data.ColumnSortOrder.Ascending), New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colDescripcio, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'colTipusLinia
        '
        Me.colTipusLinia.AppearanceCell.ForeColor = System.Drawing.Color.SteelBlue
        Me.colTipusLinia.AppearanceCell.Options.UseForeColor = True
        resources.ApplyResources(Me.colTipusLinia, "colTipusLinia")
        Me.colTipusLinia.FieldName = "LineType"
        Me.colTipusLinia.Name = "colTipusLinia"
        Me.colTipusLinia.OptionsColumn.ReadOnly = True
        '
        'colDescripcio
        '
        Me.colDescripcio.AppearanceCell.ForeColor = System.Drawing.Color.SteelBlue
        Me.colDescripcio.AppearanceCell.Options.UseForeColor = True
        resources.ApplyResources(Me.colDescripcio, "colDescripcio")
        Me.colDescripcio.FieldName = "Description"
        Me.colDescripcio.Name = "colDescripcio"
        Me.colDescripcio.OptionsColumn.ReadOnly = True
        Me.colDescripcio.SortMode = DevExpress.XtraGrid.ColumnSortMode.DisplayText
        '
        'colComments
        '
        Me.colComments.AppearanceCell.BackColor = System.Drawing.Color.Ivory
        Me.colComments.AppearanceCell.ForeColor = System.Drawing.Color.SteelBlue
        Me.colComments.AppearanceCell.Options.UseBackColor = True
        Me.colComments.AppearanceCell.Options.UseForeColor = True
        resources.ApplyResources(Me.colComments, "colComments")
        Me.colComments.ColumnEdit = Me.commentTextEdit
        Me.colComments.FieldName = "Comments"
        Me.colComments.Name = "colComments"
        '
        'commentTextEdit
        '
        Me.commentTextEdit.AccessibleDescription = Nothing
        Me.commentTextEdit.AccessibleName = Nothing
        resources.ApplyResources(Me.commentTextEdit, "commentTextEdit")
        Me.commentTextEdit.Mask.AutoComplete = CType(resources.GetObject("commentTextEdit.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.commentTextEdit.Mask.BeepOnError = CType(resources.GetObject("commentTextEdit.Mask.BeepOnError"), Boolean)
        Me.commentTextEdit.Mask.EditMask = resources.GetString("commentTextEdit.Mask.EditMask")
        Me.commentTextEdit.Mask.IgnoreMaskBlank = CType(resources.GetObject("commentTextEdit.Mask.IgnoreMaskBlank"), Boolean)
        Me.commentTextEdit.Mask.MaskType = CType(resources.GetObject("commentTextEdit.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.commentTextEdit.Mask.PlaceHolder = CType(resources.GetObject("commentTextEdit.Mask.PlaceHolder"), Char)
        Me.commentTextEdit.Mask.SaveLiteral = CType(resources.GetObject("commentTextEdit.Mask.SaveLiteral"), Boolean)
        Me.commentTextEdit.Mask.ShowPlaceHolders = CType(resources.GetObject("commentTextEdit.Mask.ShowPlaceHolders"), Boolean)
        Me.commentTextEdit.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("commentTextEdit.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.commentTextEdit.MaxLength = 200
        Me.commentTextEdit.Name = "commentTextEdit"
        '
        'colCodigoExterno
        '
        Me.colCodigoExterno.AppearanceCell.ForeColor = System.Drawing.Color.SteelBlue
        Me.colCodigoExterno.AppearanceCell.Options.UseForeColor = True
        resources.ApplyResources(Me.colCodigoExterno, "colCodigoExterno")
        Me.colCodigoExterno.FieldName = "ExternalCode"
        Me.colCodigoExterno.Name = "colCodigoExterno"
        Me.colCodigoExterno.OptionsColumn.ReadOnly = True
        '
        'colFlota
        '
        Me.colFlota.AppearanceCell.ForeColor = System.Drawing.Color.SteelBlue
        Me.colFlota.AppearanceCell.Options.UseForeColor = True
        resources.ApplyResources(Me.colFlota, "colFlota")
        Me.colFlota.FieldName = "Fleet"
        Me.colFlota.Name = "colFlota"
        Me.colFlota.OptionsColumn.ReadOnly = True
        '
        'colDataUltimaDescarga
        '
        Me.colDataUltimaDescarga.AppearanceCell.ForeColor = System.Drawing.Color.SteelBlue
        Me.colDataUltimaDescarga.AppearanceCell.Options.UseForeColor = True
        resources.ApplyResources(Me.colDataUltimaDescarga, "colDataUltimaDescarga")
        Me.colDataUltimaDescarga.DisplayFormat.FormatString = "d"
        Me.colDataUltimaDescarga.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colDataUltimaDescarga.FieldName = "LastDownloadDate"
        Me.colDataUltimaDescarga.Name = "colDataUltimaDescarga"
        Me.colDataUltimaDescarga.OptionsColumn.ReadOnly = True
        '
        'colDataProximaDescarga
        '
        Me.colDataProximaDescarga.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colDataProximaDescarga.AppearanceCell.ForeColor = System.Drawing.Color.SteelBlue
        Me.colDataProximaDescarga.AppearanceCell.Options.UseFont = True
        Me.colDataProximaDescarga.AppearanceCell.Options.UseForeColor = True
        resources.ApplyResources(Me.colDataProximaDescarga, "colDataProximaDescarga")
        Me.colDataProximaDescarga.DisplayFormat.FormatString = "d"
        Me.colDataProximaDescarga.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colDataProximaDescarga.FieldName = "NextDownloadDate"
        Me.colDataProximaDescarga.Name = "colDataProximaDescarga"
        Me.colDataProximaDescarga.OptionsColumn.ReadOnly = True
        '
        'colDies
        '
        Me.colDies.AppearanceCell.ForeColor = System.Drawing.Color.SteelBlue
        Me.colDies.AppearanceCell.Options.UseForeColor = True
        resources.ApplyResources(Me.colDies, "colDies")
        Me.colDies.FieldName = "Days"
        Me.colDies.Name = "colDies"
        Me.colDies.OptionsColumn.ReadOnly = True
        Me.colDies.OptionsColumn.ShowInCustomizationForm = False
        '
        'btnImprimir
        '
        Me.btnImprimir.AccessibleDescription = Nothing
        Me.btnImprimir.AccessibleName = Nothing
        resources.ApplyResources(Me.btnImprimir, "btnImprimir")
        Me.btnImprimir.BackgroundImage = Nothing
        Me.btnImprimir.Name = "btnImprimir"
        '
        'DefaultLookAndFeel1
        '
        Me.DefaultLookAndFeel1.LookAndFeel.SkinName = "Blue"
        '
        'CheckFilter
        '
        resources.ApplyResources(Me.CheckFilter, "CheckFilter")
        Me.CheckFilter.BackgroundImage = Nothing
        Me.CheckFilter.Name = "CheckFilter"
        Me.CheckFilter.Properties.AccessibleDescription = Nothing
        Me.CheckFilter.Properties.AccessibleName = Nothing
        Me.CheckFilter.Properties.AutoHeight = CType(resources.GetObject("CheckFilter.Properties.AutoHeight"), Boolean)
        Me.CheckFilter.Properties.Caption = resources.GetString("CheckFilter.Properties.Caption")
        Me.CheckFilter.Properties.DisplayValueChecked = resources.GetString("CheckFilter.Properties.DisplayValueChecked")
        Me.CheckFilter.Properties.DisplayValueGrayed = resources.GetString("CheckFilter.Properties.DisplayValueGrayed")
        Me.CheckFilter.Properties.DisplayValueUnchecked = resources.GetString("CheckFilter.Properties.DisplayValueUnchecked")
        '
        'PrintingSystem1
        '
        Me.PrintingSystem1.ExportOptions.Csv.EncodingType = CType(resources.GetObject("PrintingSystem1.ExportOptions.Csv.EncodingType"), DevExpress.XtraPrinting.EncodingType)
        Me.PrintingSystem1.ExportOptions.Html.CharacterSet = resources.GetString("PrintingSystem1.ExportOptions.Html.CharacterSet")
        Me.PrintingSystem1.ExportOptions.Html.Title = resources.GetString("PrintingSystem1.ExportOptions.Html.Title")
        Me.PrintingSystem1.ExportOptions.Mht.CharacterSet = resources.GetString("PrintingSystem1.ExportOptions.Mht.CharacterSet")
        Me.PrintingSystem1.ExportOptions.Mht.Title = resources.GetString("PrintingSystem1.ExportOptions.Mht.Title")
        Me.PrintingSystem1.ExportOptions.Pdf.DocumentOptions.Application = resources.GetString("PrintingSystem1.ExportOptions.Pdf.DocumentOptions.Application")
        Me.PrintingSystem1.ExportOptions.Pdf.DocumentOptions.Author = resources.GetString("PrintingSystem1.ExportOptions.Pdf.DocumentOptions.Author")
        Me.PrintingSystem1.ExportOptions.Pdf.DocumentOptions.Keywords = resources.GetString("PrintingSystem1.ExportOptions.Pdf.DocumentOptions.Keywords")
        Me.PrintingSystem1.ExportOptions.Pdf.DocumentOptions.Subject = resources.GetString("PrintingSystem1.ExportOptions.Pdf.DocumentOptions.Subject")
        Me.PrintingSystem1.ExportOptions.Pdf.DocumentOptions.Title = resources.GetString("PrintingSystem1.ExportOptions.Pdf.DocumentOptions.Title")
        Me.PrintingSystem1.ExportOptions.Text.EncodingType = CType(resources.GetObject("PrintingSystem1.ExportOptions.Text.EncodingType"), DevExpress.XtraPrinting.EncodingType)
        Me.PrintingSystem1.ExportOptions.Xls.SheetName = resources.GetString("PrintingSystem1.ExportOptions.Xls.SheetName")
        Me.PrintingSystem1.ExportOptions.Xlsx.SheetName = resources.GetString("PrintingSystem1.ExportOptions.Xlsx.SheetName")
        Me.PrintingSystem1.Links.AddRange(New Object() {Me.PrintableComponentLink1})
        '
        'PrintableComponentLink1
        '
        Me.PrintableComponentLink1.Component = Me.GridDescargas
        Me.PrintableComponentLink1.ImageCollection.ImageStream = CType(resources.GetObject("PrintableComponentLink1.ImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.PrintableComponentLink1.PageHeaderFooter = New DevExpress.XtraPrinting.PageHeaderFooter(Nothing, New DevExpress.XtraPrinting.PageFooterArea(New String() {String.Empty, String.Empty, "[Page # of Pages #]"}, New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), DevExpress.XtraPrinting.BrickAlignment.Near))
        Me.PrintableComponentLink1.PrintingSystem = Me.PrintingSystem1
        Me.PrintableComponentLink1.PrintingSystemBase = Me.PrintingSystem1
        '
        'frmProximasDescargas
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.CheckFilter)
        Me.Controls.Add(Me.btnImprimir)
        Me.Controls.Add(Me.GridDescargas)
        Me.Name = "frmProximasDescargas"
        CType(Me.GridDescargas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewDescargas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.commentTextEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckFilter.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PrintingSystem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PrintableComponentLink1.ImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GridDescargas As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewDescargas As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents btnImprimir As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents DefaultLookAndFeel1 As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents colTipusLinia As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDescripcio As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDataUltimaDescarga As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDataProximaDescarga As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CheckFilter As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents colDies As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents PrintingSystem1 As DevExpress.XtraPrinting.PrintingSystem
    Friend WithEvents PrintableComponentLink1 As DevExpress.XtraPrinting.PrintableComponentLink
    Friend WithEvents colFlota As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colCodigoExterno As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colComments As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents commentTextEdit As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
End Class
