<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class viewInfraccionesDetalladas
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

    'Nota: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(viewInfraccionesDetalladas))
        Me.iConductor = New DevExpress.XtraEditors.ImageComboBoxEdit
        LayoutControl1 = New DevExpress.XtraLayout.LayoutControl
        Me.iTipoInfraccion = New DevExpress.XtraEditors.ListBoxControl
        Me.bindTipoInfraccion = New System.Windows.Forms.BindingSource(Me.components)
        Me.iTipoCategoriaIncidencia = New DevExpress.XtraEditors.ImageComboBoxEdit
        Me.optionSort = New DevExpress.XtraEditors.RadioGroup
        Me.chkDetalleInfracciones = New DevExpress.XtraEditors.CheckEdit
        Me.chkDetalle = New DevExpress.XtraEditors.CheckEdit
        Me.btnOK = New DevExpress.XtraEditors.SimpleButton
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton
        Me.iDataInicial = New DevExpress.XtraEditors.DateEdit
        Me.iExternalCodeD = New DevExpress.XtraEditors.TextEdit
        Me.iDataFinal = New DevExpress.XtraEditors.DateEdit
        Me.iResponsable = New DevExpress.XtraEditors.ImageComboBoxEdit
        Me.iFlota = New DevExpress.XtraEditors.ImageComboBoxEdit
        LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem
        LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup
        EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem
        EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem
        SimpleLabelItem1 = New DevExpress.XtraLayout.SimpleLabelItem
        DefaultLookAndFeel = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem
        LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem
        LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem
        LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
        LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem
        LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem
        LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem
        LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem
        lblTipoCategoriaInfraccion = New DevExpress.XtraLayout.LayoutControlItem
        LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem
        Me.bindDatosFiltro = New System.Windows.Forms.BindingSource(Me.components)
        CType(Me.iConductor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        LayoutControl1.SuspendLayout()
        CType(Me.iTipoInfraccion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bindTipoInfraccion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iTipoCategoriaIncidencia.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optionSort.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkDetalleInfracciones.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkDetalle.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iDataInicial.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iDataInicial.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iExternalCodeD.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iDataFinal.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iDataFinal.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iResponsable.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iFlota.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(EmptySpaceItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SimpleLabelItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(lblTipoCategoriaInfraccion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bindDatosFiltro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'iConductor
        '
        Me.iConductor.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.bindDatosFiltro, "IdXofer", True))
        resources.ApplyResources(Me.iConductor, "iConductor")
        Me.iConductor.Name = "iConductor"
        Me.iConductor.Properties.AutoHeight = CType(resources.GetObject("iConductor.Properties.AutoHeight"), Boolean)
        Me.iConductor.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iConductor.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iConductor.StyleController = LayoutControl1
        '
        'LayoutControl1
        '
        LayoutControl1.Controls.Add(Me.iTipoInfraccion)
        LayoutControl1.Controls.Add(Me.iTipoCategoriaIncidencia)
        LayoutControl1.Controls.Add(Me.optionSort)
        LayoutControl1.Controls.Add(Me.chkDetalleInfracciones)
        LayoutControl1.Controls.Add(Me.chkDetalle)
        LayoutControl1.Controls.Add(Me.btnOK)
        LayoutControl1.Controls.Add(Me.btnCancel)
        LayoutControl1.Controls.Add(Me.iDataInicial)
        LayoutControl1.Controls.Add(Me.iExternalCodeD)
        LayoutControl1.Controls.Add(Me.iDataFinal)
        LayoutControl1.Controls.Add(Me.iResponsable)
        LayoutControl1.Controls.Add(Me.iConductor)
        LayoutControl1.Controls.Add(Me.iFlota)
        resources.ApplyResources(LayoutControl1, "LayoutControl1")
        LayoutControl1.Name = "LayoutControl1"
        LayoutControl1.Root = LayoutControlGroup1
        '
        'iTipoInfraccion
        '
        Me.iTipoInfraccion.DataSource = Me.bindTipoInfraccion
        Me.iTipoInfraccion.DisplayMember = "Text"
        resources.ApplyResources(Me.iTipoInfraccion, "iTipoInfraccion")
        Me.iTipoInfraccion.Name = "iTipoInfraccion"
        Me.iTipoInfraccion.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.iTipoInfraccion.StyleController = LayoutControl1
        Me.iTipoInfraccion.ValueMember = "Index"
        '
        'bindTipoInfraccion
        '
        Me.bindTipoInfraccion.AllowNew = False
        '
        'iTipoCategoriaIncidencia
        '
        resources.ApplyResources(Me.iTipoCategoriaIncidencia, "iTipoCategoriaIncidencia")
        Me.iTipoCategoriaIncidencia.Name = "iTipoCategoriaIncidencia"
        Me.iTipoCategoriaIncidencia.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iTipoCategoriaIncidencia.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iTipoCategoriaIncidencia.StyleController = LayoutControl1
        '
        'optionSort
        '
        resources.ApplyResources(Me.optionSort, "optionSort")
        Me.optionSort.Name = "optionSort"
        Me.optionSort.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(resources.GetObject("optionSort.Properties.Items"), resources.GetString("optionSort.Properties.Items1")), New DevExpress.XtraEditors.Controls.RadioGroupItem(resources.GetObject("optionSort.Properties.Items2"), resources.GetString("optionSort.Properties.Items3")), New DevExpress.XtraEditors.Controls.RadioGroupItem(resources.GetObject("optionSort.Properties.Items4"), resources.GetString("optionSort.Properties.Items5"))})
        Me.optionSort.StyleController = LayoutControl1
        '
        'chkDetalleInfracciones
        '
        Me.chkDetalleInfracciones.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.bindDatosFiltro, "DetalleInfracciones", True))
        resources.ApplyResources(Me.chkDetalleInfracciones, "chkDetalleInfracciones")
        Me.chkDetalleInfracciones.Name = "chkDetalleInfracciones"
        Me.chkDetalleInfracciones.Properties.Caption = resources.GetString("chkDetalleInfracciones.Properties.Caption")
        Me.chkDetalleInfracciones.StyleController = LayoutControl1
        '
        'chkDetalle
        '
        Me.chkDetalle.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.bindDatosFiltro, "DetalleActividades", True))
        resources.ApplyResources(Me.chkDetalle, "chkDetalle")
        Me.chkDetalle.Name = "chkDetalle"
        Me.chkDetalle.Properties.Caption = resources.GetString("chkDetalle.Properties.Caption")
        Me.chkDetalle.StyleController = LayoutControl1
        '
        'btnOK
        '
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.Name = "btnOK"
        Me.btnOK.StyleController = LayoutControl1
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.StyleController = LayoutControl1
        '
        'iDataInicial
        '
        Me.iDataInicial.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.bindDatosFiltro, "FechaInicio", True))
        Me.iDataInicial.EditValue = Nothing
        resources.ApplyResources(Me.iDataInicial, "iDataInicial")
        Me.iDataInicial.Name = "iDataInicial"
        Me.iDataInicial.Properties.AutoHeight = CType(resources.GetObject("iDataInicial.Properties.AutoHeight"), Boolean)
        Me.iDataInicial.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iDataInicial.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iDataInicial.Properties.Mask.EditMask = Nothing
        Me.iDataInicial.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iDataInicial.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iDataInicial.Properties.Mask.MaskType = CType(resources.GetObject("iDataInicial.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iDataInicial.Properties.Mask.SaveLiteral = CType(resources.GetObject("iDataInicial.Properties.Mask.SaveLiteral"), Boolean)
        Me.iDataInicial.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iDataInicial.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iDataInicial.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.iDataInicial.StyleController = LayoutControl1
        '
        'iExternalCodeD
        '
        Me.iExternalCodeD.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.bindDatosFiltro, "ExternalCodeD", True))
        resources.ApplyResources(Me.iExternalCodeD, "iExternalCodeD")
        Me.iExternalCodeD.Name = "iExternalCodeD"
        Me.iExternalCodeD.Properties.MaxLength = 15
        Me.iExternalCodeD.StyleController = LayoutControl1
        '
        'iDataFinal
        '
        Me.iDataFinal.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.bindDatosFiltro, "FechaFinal", True))
        Me.iDataFinal.EditValue = Nothing
        resources.ApplyResources(Me.iDataFinal, "iDataFinal")
        Me.iDataFinal.Name = "iDataFinal"
        Me.iDataFinal.Properties.AutoHeight = CType(resources.GetObject("iDataFinal.Properties.AutoHeight"), Boolean)
        Me.iDataFinal.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iDataFinal.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iDataFinal.Properties.Mask.EditMask = Nothing
        Me.iDataFinal.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iDataFinal.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iDataFinal.Properties.Mask.MaskType = CType(resources.GetObject("iDataFinal.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iDataFinal.Properties.Mask.SaveLiteral = CType(resources.GetObject("iDataFinal.Properties.Mask.SaveLiteral"), Boolean)
        Me.iDataFinal.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iDataFinal.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iDataFinal.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.iDataFinal.StyleController = LayoutControl1
        '
        'iResponsable
        '
        resources.ApplyResources(Me.iResponsable, "iResponsable")
        Me.iResponsable.Name = "iResponsable"
        Me.iResponsable.Properties.AutoHeight = CType(resources.GetObject("iResponsable.Properties.AutoHeight"), Boolean)
        Me.iResponsable.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iResponsable.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iResponsable.StyleController = LayoutControl1
        '
        'iFlota
        '
        resources.ApplyResources(Me.iFlota, "iFlota")
        Me.iFlota.Name = "iFlota"
        Me.iFlota.Properties.AutoHeight = CType(resources.GetObject("iFlota.Properties.AutoHeight"), Boolean)
        Me.iFlota.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iFlota.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iFlota.StyleController = LayoutControl1
        '
        'LayoutControlGroup1
        '
        resources.ApplyResources(LayoutControlGroup1, "LayoutControlGroup1")
        LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {LayoutControlItem6, LayoutControlItem7, EmptySpaceItem1, LayoutControlGroup2})
        LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        LayoutControlGroup1.Name = "Root"
        LayoutControlGroup1.Size = New System.Drawing.Size(397, 443)
        LayoutControlGroup1.TextVisible = False
        '
        'EmptySpaceItem1
        '
        resources.ApplyResources(EmptySpaceItem1, "EmptySpaceItem1")
        EmptySpaceItem1.Location = New System.Drawing.Point(0, 390)
        EmptySpaceItem1.Name = "EmptySpaceItem1"
        EmptySpaceItem1.Size = New System.Drawing.Size(96, 33)
        EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlGroup2
        '
        resources.ApplyResources(LayoutControlGroup2, "LayoutControlGroup2")
        LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {LayoutControlItem2, LayoutControlItem3, LayoutControlItem4, EmptySpaceItem4, EmptySpaceItem5, LayoutControlItem8, LayoutControlItem5, LayoutControlItem9, LayoutControlItem11, LayoutControlItem10, LayoutControlItem12, lblTipoCategoriaInfraccion, LayoutControlItem13, SimpleLabelItem1})
        LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        LayoutControlGroup2.Name = "LayoutControlGroup2"
        LayoutControlGroup2.Size = New System.Drawing.Size(377, 390)
        '
        'EmptySpaceItem4
        '
        resources.ApplyResources(EmptySpaceItem4, "EmptySpaceItem4")
        EmptySpaceItem4.Location = New System.Drawing.Point(276, 72)
        EmptySpaceItem4.Name = "EmptySpaceItem4"
        EmptySpaceItem4.Size = New System.Drawing.Size(77, 24)
        EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem5
        '
        resources.ApplyResources(EmptySpaceItem5, "EmptySpaceItem5")
        EmptySpaceItem5.Location = New System.Drawing.Point(276, 96)
        EmptySpaceItem5.Name = "EmptySpaceItem5"
        EmptySpaceItem5.Size = New System.Drawing.Size(77, 24)
        EmptySpaceItem5.TextSize = New System.Drawing.Size(0, 0)
        '
        'SimpleLabelItem1
        '
        resources.ApplyResources(SimpleLabelItem1, "SimpleLabelItem1")
        SimpleLabelItem1.ImageAlignment = System.Drawing.ContentAlignment.TopLeft
        SimpleLabelItem1.Location = New System.Drawing.Point(0, 249)
        SimpleLabelItem1.MinSize = New System.Drawing.Size(100, 17)
        SimpleLabelItem1.Name = "SimpleLabelItem1"
        SimpleLabelItem1.Size = New System.Drawing.Size(353, 17)
        SimpleLabelItem1.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        SimpleLabelItem1.TextSize = New System.Drawing.Size(96, 13)
        '
        'DefaultLookAndFeel
        '
        DefaultLookAndFeel.LookAndFeel.SkinName = "Blue"
        '
        'LayoutControlItem6
        '
        LayoutControlItem6.Control = Me.btnCancel
        resources.ApplyResources(LayoutControlItem6, "LayoutControlItem6")
        LayoutControlItem6.Location = New System.Drawing.Point(236, 390)
        LayoutControlItem6.MaxSize = New System.Drawing.Size(141, 33)
        LayoutControlItem6.MinSize = New System.Drawing.Size(141, 33)
        LayoutControlItem6.Name = "LayoutControlItem6"
        LayoutControlItem6.Size = New System.Drawing.Size(141, 33)
        LayoutControlItem6.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        LayoutControlItem6.TextToControlDistance = 0
        LayoutControlItem6.TextVisible = False
        '
        'LayoutControlItem7
        '
        LayoutControlItem7.Control = Me.btnOK
        resources.ApplyResources(LayoutControlItem7, "LayoutControlItem7")
        LayoutControlItem7.Location = New System.Drawing.Point(96, 390)
        LayoutControlItem7.MaxSize = New System.Drawing.Size(140, 33)
        LayoutControlItem7.MinSize = New System.Drawing.Size(140, 33)
        LayoutControlItem7.Name = "LayoutControlItem7"
        LayoutControlItem7.Size = New System.Drawing.Size(140, 33)
        LayoutControlItem7.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        LayoutControlItem7.TextToControlDistance = 0
        LayoutControlItem7.TextVisible = False
        '
        'LayoutControlItem2
        '
        LayoutControlItem2.Control = Me.iConductor
        resources.ApplyResources(LayoutControlItem2, "LayoutControlItem2")
        LayoutControlItem2.Location = New System.Drawing.Point(157, 48)
        LayoutControlItem2.MinSize = New System.Drawing.Size(54, 24)
        LayoutControlItem2.Name = "LayoutControlItem2"
        LayoutControlItem2.Size = New System.Drawing.Size(196, 24)
        LayoutControlItem2.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        LayoutControlItem2.TextToControlDistance = 0
        LayoutControlItem2.TextVisible = False
        '
        'LayoutControlItem3
        '
        LayoutControlItem3.Control = Me.iDataInicial
        resources.ApplyResources(LayoutControlItem3, "LayoutControlItem3")
        LayoutControlItem3.Location = New System.Drawing.Point(0, 72)
        LayoutControlItem3.MaxSize = New System.Drawing.Size(276, 24)
        LayoutControlItem3.MinSize = New System.Drawing.Size(276, 24)
        LayoutControlItem3.Name = "LayoutControlItem3"
        LayoutControlItem3.Size = New System.Drawing.Size(276, 24)
        LayoutControlItem3.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        LayoutControlItem3.TextSize = New System.Drawing.Size(96, 13)
        '
        'LayoutControlItem4
        '
        LayoutControlItem4.Control = Me.iDataFinal
        resources.ApplyResources(LayoutControlItem4, "LayoutControlItem4")
        LayoutControlItem4.Location = New System.Drawing.Point(0, 96)
        LayoutControlItem4.MaxSize = New System.Drawing.Size(276, 24)
        LayoutControlItem4.MinSize = New System.Drawing.Size(276, 24)
        LayoutControlItem4.Name = "LayoutControlItem4"
        LayoutControlItem4.Size = New System.Drawing.Size(276, 24)
        LayoutControlItem4.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        LayoutControlItem4.TextSize = New System.Drawing.Size(96, 13)
        '
        'LayoutControlItem8
        '
        LayoutControlItem8.Control = Me.chkDetalle
        resources.ApplyResources(LayoutControlItem8, "LayoutControlItem8")
        LayoutControlItem8.Location = New System.Drawing.Point(0, 120)
        LayoutControlItem8.Name = "LayoutControlItem8"
        LayoutControlItem8.Size = New System.Drawing.Size(353, 22)
        LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        LayoutControlItem8.TextToControlDistance = 0
        LayoutControlItem8.TextVisible = False
        '
        'LayoutControlItem5
        '
        LayoutControlItem5.Control = Me.chkDetalleInfracciones
        resources.ApplyResources(LayoutControlItem5, "LayoutControlItem5")
        LayoutControlItem5.Location = New System.Drawing.Point(0, 142)
        LayoutControlItem5.Name = "LayoutControlItem5"
        LayoutControlItem5.Size = New System.Drawing.Size(353, 22)
        LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        LayoutControlItem5.TextToControlDistance = 0
        LayoutControlItem5.TextVisible = False
        '
        'LayoutControlItem9
        '
        LayoutControlItem9.Control = Me.optionSort
        resources.ApplyResources(LayoutControlItem9, "LayoutControlItem9")
        LayoutControlItem9.Location = New System.Drawing.Point(0, 164)
        LayoutControlItem9.MaxSize = New System.Drawing.Size(0, 61)
        LayoutControlItem9.MinSize = New System.Drawing.Size(54, 61)
        LayoutControlItem9.Name = "LayoutControlItem9"
        LayoutControlItem9.Size = New System.Drawing.Size(353, 61)
        LayoutControlItem9.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        LayoutControlItem9.TextToControlDistance = 0
        LayoutControlItem9.TextVisible = False
        '
        'LayoutControlItem11
        '
        LayoutControlItem11.Control = Me.iExternalCodeD
        resources.ApplyResources(LayoutControlItem11, "LayoutControlItem11")
        LayoutControlItem11.Location = New System.Drawing.Point(0, 48)
        LayoutControlItem11.MaxSize = New System.Drawing.Size(157, 24)
        LayoutControlItem11.MinSize = New System.Drawing.Size(157, 24)
        LayoutControlItem11.Name = "LayoutControlItem11"
        LayoutControlItem11.Size = New System.Drawing.Size(157, 24)
        LayoutControlItem11.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        LayoutControlItem11.TextSize = New System.Drawing.Size(96, 13)
        '
        'LayoutControlItem10
        '
        LayoutControlItem10.Control = Me.iResponsable
        resources.ApplyResources(LayoutControlItem10, "LayoutControlItem10")
        LayoutControlItem10.Location = New System.Drawing.Point(0, 0)
        LayoutControlItem10.MaxSize = New System.Drawing.Size(353, 24)
        LayoutControlItem10.MinSize = New System.Drawing.Size(353, 24)
        LayoutControlItem10.Name = "LayoutControlItem10"
        LayoutControlItem10.Size = New System.Drawing.Size(353, 24)
        LayoutControlItem10.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        LayoutControlItem10.TextSize = New System.Drawing.Size(96, 13)
        '
        'LayoutControlItem12
        '
        LayoutControlItem12.Control = Me.iFlota
        resources.ApplyResources(LayoutControlItem12, "LayoutControlItem12")
        LayoutControlItem12.Location = New System.Drawing.Point(0, 24)
        LayoutControlItem12.MaxSize = New System.Drawing.Size(353, 24)
        LayoutControlItem12.MinSize = New System.Drawing.Size(353, 24)
        LayoutControlItem12.Name = "LayoutControlItem12"
        LayoutControlItem12.Size = New System.Drawing.Size(353, 24)
        LayoutControlItem12.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        LayoutControlItem12.TextSize = New System.Drawing.Size(96, 13)
        '
        'lblTipoCategoriaInfraccion
        '
        lblTipoCategoriaInfraccion.Control = Me.iTipoCategoriaIncidencia
        resources.ApplyResources(lblTipoCategoriaInfraccion, "lblTipoCategoriaInfraccion")
        lblTipoCategoriaInfraccion.Location = New System.Drawing.Point(0, 225)
        lblTipoCategoriaInfraccion.Name = "lblTipoCategoriaInfraccion"
        lblTipoCategoriaInfraccion.Size = New System.Drawing.Size(353, 24)
        lblTipoCategoriaInfraccion.TextSize = New System.Drawing.Size(96, 13)
        '
        'LayoutControlItem13
        '
        LayoutControlItem13.Control = Me.iTipoInfraccion
        resources.ApplyResources(LayoutControlItem13, "LayoutControlItem13")
        LayoutControlItem13.Location = New System.Drawing.Point(0, 266)
        LayoutControlItem13.Name = "LayoutControlItem13"
        LayoutControlItem13.Size = New System.Drawing.Size(353, 80)
        LayoutControlItem13.TextSize = New System.Drawing.Size(0, 0)
        LayoutControlItem13.TextToControlDistance = 0
        LayoutControlItem13.TextVisible = False
        '
        'bindDatosFiltro
        '
        Me.bindDatosFiltro.AllowNew = False
        Me.bindDatosFiltro.DataSource = GetType(Obrator.Filtros.InfraccionesDetalladas)
        '
        'viewInfraccionesDetalladas
        '
        Me.AcceptButton = Me.btnOK
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.Controls.Add(LayoutControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "viewInfraccionesDetalladas"
        CType(Me.iConductor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        LayoutControl1.ResumeLayout(False)
        CType(Me.iTipoInfraccion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bindTipoInfraccion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iTipoCategoriaIncidencia.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optionSort.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkDetalleInfracciones.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkDetalle.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iDataInicial.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iDataInicial.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iExternalCodeD.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iDataFinal.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iDataFinal.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iResponsable.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iFlota.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(EmptySpaceItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SimpleLabelItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(lblTipoCategoriaInfraccion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bindDatosFiltro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents iConductor As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents iDataInicial As DevExpress.XtraEditors.DateEdit
    Friend WithEvents iDataFinal As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents btnOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents DefaultLookAndFeel As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem5 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents bindDatosFiltro As System.Windows.Forms.BindingSource
    Friend WithEvents chkDetalleInfracciones As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkDetalle As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents optionSort As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents iExternalCodeD As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents iResponsable As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents iFlota As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents iTipoCategoriaIncidencia As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents lblTipoCategoriaInfraccion As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents iTipoInfraccion As DevExpress.XtraEditors.ListBoxControl
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem1 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents bindTipoInfraccion As System.Windows.Forms.BindingSource
End Class
