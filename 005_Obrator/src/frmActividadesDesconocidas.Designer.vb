<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmActividadesDesconocidas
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmActividadesDesconocidas))
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl
        Me.iResponsable = New DevExpress.XtraEditors.ImageComboBoxEdit
        Me.iExternalCodeD = New DevExpress.XtraEditors.TextEdit
        Me.iFlota = New DevExpress.XtraEditors.ImageComboBoxEdit
        Me.GridActividadesDesconocidas = New DevExpress.XtraGrid.GridControl
        Me.bindingSourceActividadesDesconocidas = New System.Windows.Forms.BindingSource(Me.components)
        Me.GridViewActividadesDesconocidas = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.VisualName = New DevExpress.XtraGrid.Columns.GridColumn
        Me.CardNumber14 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.FlotaName = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colActividadAnterior = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colDiaIniciAnterior = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colHoraIniciAnterior = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colDiaFiAnterior = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colHoraFiAnterior = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colDuracionActividadAnterior = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colVisualMatriculaAnterior = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colActividadDesconocida = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colDiaIniciDesconocida = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colHoraIniciDesconocida = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colDiaFiDesconocida = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colHoraFiDesconocida = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colDuracionActividadDesconocida = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colActividadPosterior = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colDiaIniciPosterior = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colHoraIniciPosterior = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colDiaFiPosterior = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colHoraFiPosterior = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colVisualMatriculaPosterior = New DevExpress.XtraGrid.Columns.GridColumn
        Me.iDataFinal = New DevExpress.XtraEditors.DateEdit
        Me.iConductor = New DevExpress.XtraEditors.ImageComboBoxEdit
        Me.iDataInicial = New DevExpress.XtraEditors.DateEdit
        Me.btnOk = New DevExpress.XtraEditors.SimpleButton
        Me.btnPrint = New DevExpress.XtraEditors.SimpleButton
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem6 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.mDefaultLookAndFeel = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.localPrintingSystem = New DevExpress.XtraPrinting.PrintingSystem(Me.components)
        Me.localPrintableComponentLink = New DevExpress.XtraPrinting.PrintableComponentLink(Me.components)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.iResponsable.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iExternalCodeD.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iFlota.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridActividadesDesconocidas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bindingSourceActividadesDesconocidas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewActividadesDesconocidas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iDataFinal.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iDataFinal.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iConductor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iDataInicial.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iDataInicial.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.localPrintingSystem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.localPrintableComponentLink.ImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.iResponsable)
        Me.LayoutControl1.Controls.Add(Me.iExternalCodeD)
        Me.LayoutControl1.Controls.Add(Me.iFlota)
        Me.LayoutControl1.Controls.Add(Me.GridActividadesDesconocidas)
        Me.LayoutControl1.Controls.Add(Me.iDataFinal)
        Me.LayoutControl1.Controls.Add(Me.iConductor)
        Me.LayoutControl1.Controls.Add(Me.iDataInicial)
        Me.LayoutControl1.Controls.Add(Me.btnOk)
        Me.LayoutControl1.Controls.Add(Me.btnPrint)
        resources.ApplyResources(Me.LayoutControl1, "LayoutControl1")
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        '
        'iResponsable
        '
        resources.ApplyResources(Me.iResponsable, "iResponsable")
        Me.iResponsable.Name = "iResponsable"
        Me.iResponsable.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iResponsable.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iResponsable.StyleController = Me.LayoutControl1
        '
        'iExternalCodeD
        '
        resources.ApplyResources(Me.iExternalCodeD, "iExternalCodeD")
        Me.iExternalCodeD.Name = "iExternalCodeD"
        Me.iExternalCodeD.Properties.MaxLength = 15
        Me.iExternalCodeD.StyleController = Me.LayoutControl1
        '
        'iFlota
        '
        resources.ApplyResources(Me.iFlota, "iFlota")
        Me.iFlota.Name = "iFlota"
        Me.iFlota.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iFlota.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iFlota.StyleController = Me.LayoutControl1
        '
        'GridActividadesDesconocidas
        '
        Me.GridActividadesDesconocidas.DataSource = Me.bindingSourceActividadesDesconocidas
        resources.ApplyResources(Me.GridActividadesDesconocidas, "GridActividadesDesconocidas")
        Me.GridActividadesDesconocidas.MainView = Me.GridViewActividadesDesconocidas
        Me.GridActividadesDesconocidas.Name = "GridActividadesDesconocidas"
        Me.GridActividadesDesconocidas.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewActividadesDesconocidas})
        '
        'bindingSourceActividadesDesconocidas
        '
        Me.bindingSourceActividadesDesconocidas.DataSource = GetType(ActividadConDisco)
        '
        'GridViewActividadesDesconocidas
        '
        Me.GridViewActividadesDesconocidas.AppearancePrint.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.GridViewActividadesDesconocidas.AppearancePrint.FooterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewActividadesDesconocidas.AppearancePrint.FooterPanel.Options.UseBackColor = True
        Me.GridViewActividadesDesconocidas.AppearancePrint.FooterPanel.Options.UseForeColor = True
        Me.GridViewActividadesDesconocidas.AppearancePrint.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(136, Byte), Integer), CType(CType(166, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.GridViewActividadesDesconocidas.AppearancePrint.GroupFooter.Options.UseBackColor = True
        Me.GridViewActividadesDesconocidas.AppearancePrint.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(197, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.GridViewActividadesDesconocidas.AppearancePrint.GroupRow.Options.UseBackColor = True
        Me.GridViewActividadesDesconocidas.AppearancePrint.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.GridViewActividadesDesconocidas.AppearancePrint.HeaderPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewActividadesDesconocidas.AppearancePrint.HeaderPanel.Options.UseBackColor = True
        Me.GridViewActividadesDesconocidas.AppearancePrint.HeaderPanel.Options.UseForeColor = True
        Me.GridViewActividadesDesconocidas.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.VisualName, Me.CardNumber14, Me.FlotaName, Me.colActividadAnterior, Me.colDiaIniciAnterior, Me.colHoraIniciAnterior, Me.colDiaFiAnterior, Me.colHoraFiAnterior, Me.colDuracionActividadAnterior, Me.colVisualMatriculaAnterior, Me.colActividadDesconocida, Me.colDiaIniciDesconocida, Me.colHoraIniciDesconocida, Me.colDiaFiDesconocida, Me.colHoraFiDesconocida, Me.colDuracionActividadDesconocida, Me.colActividadPosterior, Me.colDiaIniciPosterior, Me.colHoraIniciPosterior, Me.colDiaFiPosterior, Me.colHoraFiPosterior, Me.colVisualMatriculaPosterior})
        Me.GridViewActividadesDesconocidas.CustomizationFormBounds = New System.Drawing.Rectangle(576, 345, 208, 170)
        Me.GridViewActividadesDesconocidas.GridControl = Me.GridActividadesDesconocidas
        Me.GridViewActividadesDesconocidas.Name = "GridViewActividadesDesconocidas"
        Me.GridViewActividadesDesconocidas.OptionsBehavior.Editable = False
        Me.GridViewActividadesDesconocidas.OptionsPrint.PrintFilterInfo = True
        Me.GridViewActividadesDesconocidas.OptionsPrint.PrintVertLines = False
        Me.GridViewActividadesDesconocidas.OptionsPrint.UsePrintStyles = True
        Me.GridViewActividadesDesconocidas.OptionsView.ShowFooter = True
        '
        'VisualName
        '
        resources.ApplyResources(Me.VisualName, "VisualName")
        Me.VisualName.FieldName = "DiscoDesconocido.VisualNameXOF"
        Me.VisualName.GroupInterval = DevExpress.XtraGrid.ColumnGroupInterval.Value
        Me.VisualName.Name = "VisualName"
        '
        'CardNumber14
        '
        resources.ApplyResources(Me.CardNumber14, "CardNumber14")
        Me.CardNumber14.FieldName = "DiscoDesconocido.VisualCardNumberXOF"
        Me.CardNumber14.Name = "CardNumber14"
        '
        'FlotaName
        '
        resources.ApplyResources(Me.FlotaName, "FlotaName")
        Me.FlotaName.FieldName = "Flota.Name"
        Me.FlotaName.Name = "FlotaName"
        '
        'colActividadAnterior
        '
        resources.ApplyResources(Me.colActividadAnterior, "colActividadAnterior")
        Me.colActividadAnterior.FieldName = "ActividadAnterior.DescripcioActivitat"
        Me.colActividadAnterior.Name = "colActividadAnterior"
        '
        'colDiaIniciAnterior
        '
        resources.ApplyResources(Me.colDiaIniciAnterior, "colDiaIniciAnterior")
        Me.colDiaIniciAnterior.DisplayFormat.FormatString = "d"
        Me.colDiaIniciAnterior.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colDiaIniciAnterior.FieldName = "ActividadAnterior.HoraInici"
        Me.colDiaIniciAnterior.Name = "colDiaIniciAnterior"
        '
        'colHoraIniciAnterior
        '
        resources.ApplyResources(Me.colHoraIniciAnterior, "colHoraIniciAnterior")
        Me.colHoraIniciAnterior.DisplayFormat.FormatString = "t"
        Me.colHoraIniciAnterior.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colHoraIniciAnterior.FieldName = "ActividadAnterior.HoraInici"
        Me.colHoraIniciAnterior.Name = "colHoraIniciAnterior"
        '
        'colDiaFiAnterior
        '
        resources.ApplyResources(Me.colDiaFiAnterior, "colDiaFiAnterior")
        Me.colDiaFiAnterior.DisplayFormat.FormatString = "d"
        Me.colDiaFiAnterior.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colDiaFiAnterior.FieldName = "ActividadAnterior.HoraFi"
        Me.colDiaFiAnterior.Name = "colDiaFiAnterior"
        '
        'colHoraFiAnterior
        '
        resources.ApplyResources(Me.colHoraFiAnterior, "colHoraFiAnterior")
        Me.colHoraFiAnterior.DisplayFormat.FormatString = "t"
        Me.colHoraFiAnterior.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colHoraFiAnterior.FieldName = "ActividadAnterior.HoraFi"
        Me.colHoraFiAnterior.Name = "colHoraFiAnterior"
        '
        'colDuracionActividadAnterior
        '
        resources.ApplyResources(Me.colDuracionActividadAnterior, "colDuracionActividadAnterior")
        Me.colDuracionActividadAnterior.FieldName = "ActividadAnterior.DuradaHHMM"
        Me.colDuracionActividadAnterior.Name = "colDuracionActividadAnterior"
        '
        'colVisualMatriculaAnterior
        '
        resources.ApplyResources(Me.colVisualMatriculaAnterior, "colVisualMatriculaAnterior")
        Me.colVisualMatriculaAnterior.FieldName = "DiscoAnterior.VisualMatricula"
        Me.colVisualMatriculaAnterior.Name = "colVisualMatriculaAnterior"
        '
        'colActividadDesconocida
        '
        resources.ApplyResources(Me.colActividadDesconocida, "colActividadDesconocida")
        Me.colActividadDesconocida.FieldName = "ActividadDesconocida.DescripcioActivitat"
        Me.colActividadDesconocida.Name = "colActividadDesconocida"
        '
        'colDiaIniciDesconocida
        '
        resources.ApplyResources(Me.colDiaIniciDesconocida, "colDiaIniciDesconocida")
        Me.colDiaIniciDesconocida.DisplayFormat.FormatString = "d"
        Me.colDiaIniciDesconocida.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colDiaIniciDesconocida.FieldName = "ActividadDesconocida.HoraInici"
        Me.colDiaIniciDesconocida.Name = "colDiaIniciDesconocida"
        '
        'colHoraIniciDesconocida
        '
        resources.ApplyResources(Me.colHoraIniciDesconocida, "colHoraIniciDesconocida")
        Me.colHoraIniciDesconocida.DisplayFormat.FormatString = "t"
        Me.colHoraIniciDesconocida.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colHoraIniciDesconocida.FieldName = "ActividadDesconocida.HoraInici"
        Me.colHoraIniciDesconocida.Name = "colHoraIniciDesconocida"
        '
        'colDiaFiDesconocida
        '
        resources.ApplyResources(Me.colDiaFiDesconocida, "colDiaFiDesconocida")
        Me.colDiaFiDesconocida.DisplayFormat.FormatString = "d"
        Me.colDiaFiDesconocida.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colDiaFiDesconocida.FieldName = "ActividadDesconocidaEndDate"
        Me.colDiaFiDesconocida.Name = "colDiaFiDesconocida"
        '
        'colHoraFiDesconocida
        '
        resources.ApplyResources(Me.colHoraFiDesconocida, "colHoraFiDesconocida")
        Me.colHoraFiDesconocida.DisplayFormat.FormatString = "t"
        Me.colHoraFiDesconocida.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colHoraFiDesconocida.FieldName = "ActividadDesconocida.HoraFi"
        Me.colHoraFiDesconocida.Name = "colHoraFiDesconocida"
        '
        'colDuracionActividadDesconocida
        '
        resources.ApplyResources(Me.colDuracionActividadDesconocida, "colDuracionActividadDesconocida")
        Me.colDuracionActividadDesconocida.FieldName = "DuracionActividadDesconocida"
        Me.colDuracionActividadDesconocida.Name = "colDuracionActividadDesconocida"
        '
        'colActividadPosterior
        '
        resources.ApplyResources(Me.colActividadPosterior, "colActividadPosterior")
        Me.colActividadPosterior.FieldName = "ActividadPosterior.DescripcioActivitat"
        Me.colActividadPosterior.Name = "colActividadPosterior"
        '
        'colDiaIniciPosterior
        '
        resources.ApplyResources(Me.colDiaIniciPosterior, "colDiaIniciPosterior")
        Me.colDiaIniciPosterior.DisplayFormat.FormatString = "d"
        Me.colDiaIniciPosterior.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colDiaIniciPosterior.FieldName = "ActividadPosterior.HoraInici"
        Me.colDiaIniciPosterior.Name = "colDiaIniciPosterior"
        '
        'colHoraIniciPosterior
        '
        resources.ApplyResources(Me.colHoraIniciPosterior, "colHoraIniciPosterior")
        Me.colHoraIniciPosterior.DisplayFormat.FormatString = "t"
        Me.colHoraIniciPosterior.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colHoraIniciPosterior.FieldName = "ActividadPosterior.HoraInici"
        Me.colHoraIniciPosterior.Name = "colHoraIniciPosterior"
        '
        'colDiaFiPosterior
        '
        resources.ApplyResources(Me.colDiaFiPosterior, "colDiaFiPosterior")
        Me.colDiaFiPosterior.DisplayFormat.FormatString = "d"
        Me.colDiaFiPosterior.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colDiaFiPosterior.FieldName = "ActividadPosterior.HoraFi"
        Me.colDiaFiPosterior.Name = "colDiaFiPosterior"
        '
        'colHoraFiPosterior
        '
        resources.ApplyResources(Me.colHoraFiPosterior, "colHoraFiPosterior")
        Me.colHoraFiPosterior.DisplayFormat.FormatString = "t"
        Me.colHoraFiPosterior.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colHoraFiPosterior.FieldName = "ActividadPosterior.HoraFi"
        Me.colHoraFiPosterior.Name = "colHoraFiPosterior"
        '
        'colVisualMatriculaPosterior
        '
        resources.ApplyResources(Me.colVisualMatriculaPosterior, "colVisualMatriculaPosterior")
        Me.colVisualMatriculaPosterior.FieldName = "DiscoPosterior.VisualMatricula"
        Me.colVisualMatriculaPosterior.Name = "colVisualMatriculaPosterior"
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
        'iConductor
        '
        resources.ApplyResources(Me.iConductor, "iConductor")
        Me.iConductor.Name = "iConductor"
        Me.iConductor.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iConductor.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iConductor.StyleController = Me.LayoutControl1
        '
        'iDataInicial
        '
        Me.iDataInicial.EditValue = Nothing
        resources.ApplyResources(Me.iDataInicial, "iDataInicial")
        Me.iDataInicial.Name = "iDataInicial"
        Me.iDataInicial.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iDataInicial.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iDataInicial.Properties.DisplayFormat.FormatString = "g"
        Me.iDataInicial.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.iDataInicial.Properties.EditFormat.FormatString = "g"
        Me.iDataInicial.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.iDataInicial.Properties.Mask.EditMask = resources.GetString("iDataInicial.Properties.Mask.EditMask")
        Me.iDataInicial.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.iDataInicial.StyleController = Me.LayoutControl1
        '
        'btnOk
        '
        resources.ApplyResources(Me.btnOk, "btnOk")
        Me.btnOk.Name = "btnOk"
        Me.btnOk.StyleController = Me.LayoutControl1
        '
        'btnPrint
        '
        resources.ApplyResources(Me.btnPrint, "btnPrint")
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.StyleController = Me.LayoutControl1
        '
        'LayoutControlGroup1
        '
        resources.ApplyResources(Me.LayoutControlGroup1, "LayoutControlGroup1")
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2, Me.LayoutControlGroup3})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(1211, 632)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.GridActividadesDesconocidas
        resources.ApplyResources(Me.LayoutControlItem2, "LayoutControlItem2")
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 93)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(1191, 519)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlGroup3
        '
        resources.ApplyResources(Me.LayoutControlGroup3, "LayoutControlGroup3")
        Me.LayoutControlGroup3.ExpandButtonVisible = True
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem11, Me.LayoutControlItem3, Me.LayoutControlItem6, Me.LayoutControlItem4, Me.LayoutControlItem8, Me.LayoutControlItem7, Me.LayoutControlItem1, Me.LayoutControlItem5, Me.EmptySpaceItem4, Me.EmptySpaceItem6})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(1191, 93)
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.iExternalCodeD
        resources.ApplyResources(Me.LayoutControlItem11, "LayoutControlItem11")
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(208, 24)
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(90, 13)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.iConductor
        resources.ApplyResources(Me.LayoutControlItem3, "LayoutControlItem3")
        Me.LayoutControlItem3.Location = New System.Drawing.Point(208, 24)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(420, 24)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.iDataFinal
        resources.ApplyResources(Me.LayoutControlItem6, "LayoutControlItem6")
        Me.LayoutControlItem6.Location = New System.Drawing.Point(628, 24)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(232, 24)
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(90, 13)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.btnOk
        resources.ApplyResources(Me.LayoutControlItem4, "LayoutControlItem4")
        Me.LayoutControlItem4.Location = New System.Drawing.Point(941, 17)
        Me.LayoutControlItem4.MaxSize = New System.Drawing.Size(113, 31)
        Me.LayoutControlItem4.MinSize = New System.Drawing.Size(113, 31)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(113, 31)
        Me.LayoutControlItem4.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.iResponsable
        resources.ApplyResources(Me.LayoutControlItem8, "LayoutControlItem8")
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(330, 24)
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(90, 13)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.btnPrint
        resources.ApplyResources(Me.LayoutControlItem7, "LayoutControlItem7")
        Me.LayoutControlItem7.Location = New System.Drawing.Point(1054, 17)
        Me.LayoutControlItem7.MaxSize = New System.Drawing.Size(113, 31)
        Me.LayoutControlItem7.MinSize = New System.Drawing.Size(113, 31)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(113, 31)
        Me.LayoutControlItem7.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextToControlDistance = 0
        Me.LayoutControlItem7.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.iFlota
        resources.ApplyResources(Me.LayoutControlItem1, "LayoutControlItem1")
        Me.LayoutControlItem1.Location = New System.Drawing.Point(330, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(298, 24)
        Me.LayoutControlItem1.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(28, 13)
        Me.LayoutControlItem1.TextToControlDistance = 5
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.iDataInicial
        resources.ApplyResources(Me.LayoutControlItem5, "LayoutControlItem5")
        Me.LayoutControlItem5.Location = New System.Drawing.Point(628, 0)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(232, 24)
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(90, 13)
        '
        'EmptySpaceItem4
        '
        resources.ApplyResources(Me.EmptySpaceItem4, "EmptySpaceItem4")
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(941, 0)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(226, 17)
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem6
        '
        resources.ApplyResources(Me.EmptySpaceItem6, "EmptySpaceItem6")
        Me.EmptySpaceItem6.Location = New System.Drawing.Point(860, 0)
        Me.EmptySpaceItem6.Name = "EmptySpaceItem6"
        Me.EmptySpaceItem6.Size = New System.Drawing.Size(81, 48)
        Me.EmptySpaceItem6.TextSize = New System.Drawing.Size(0, 0)
        '
        'mDefaultLookAndFeel
        '
        Me.mDefaultLookAndFeel.LookAndFeel.SkinName = "Blue"
        '
        'localPrintingSystem
        '
        Me.localPrintingSystem.Links.AddRange(New Object() {Me.localPrintableComponentLink})
        '
        'localPrintableComponentLink
        '
        Me.localPrintableComponentLink.Component = Me.GridActividadesDesconocidas
        Me.localPrintableComponentLink.ImageCollection.ImageStream = CType(resources.GetObject("localPrintableComponentLink.ImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.localPrintableComponentLink.PaperKind = System.Drawing.Printing.PaperKind.A4
        Me.localPrintableComponentLink.PrintingSystem = Me.localPrintingSystem
        Me.localPrintableComponentLink.PrintingSystemBase = Me.localPrintingSystem
        '
        'frmActividadesDesconocidas
        '
        Me.AcceptButton = Me.btnOk
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.LayoutControl1)
        Me.Name = "frmActividadesDesconocidas"
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.iResponsable.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iExternalCodeD.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iFlota.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridActividadesDesconocidas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bindingSourceActividadesDesconocidas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewActividadesDesconocidas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iDataFinal.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iDataFinal.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iConductor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iDataInicial.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iDataInicial.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.localPrintingSystem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.localPrintableComponentLink.ImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents iDataFinal As DevExpress.XtraEditors.DateEdit
    Friend WithEvents iDataInicial As DevExpress.XtraEditors.DateEdit
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents GridActividadesDesconocidas As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewActividadesDesconocidas As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents mDefaultLookAndFeel As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents btnOk As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CardNumber14 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colHoraIniciAnterior As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colHoraFiAnterior As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents iFlota As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents iConductor As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents VisualName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnPrint As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents localPrintingSystem As DevExpress.XtraPrinting.PrintingSystem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents localPrintableComponentLink As DevExpress.XtraPrinting.PrintableComponentLink
    Friend WithEvents iExternalCodeD As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents FlotaName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents iResponsable As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem6 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents bindingSourceActividadesDesconocidas As System.Windows.Forms.BindingSource
    Friend WithEvents colDiaIniciAnterior As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colVisualMatriculaAnterior As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDiaFiAnterior As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDuracionActividadAnterior As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colActividadAnterior As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colActividadDesconocida As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDiaIniciDesconocida As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colHoraIniciDesconocida As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDiaFiDesconocida As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colHoraFiDesconocida As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colActividadPosterior As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDiaIniciPosterior As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colHoraIniciPosterior As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDiaFiPosterior As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colHoraFiPosterior As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colVisualMatriculaPosterior As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDuracionActividadDesconocida As DevExpress.XtraGrid.Columns.GridColumn
End Class
