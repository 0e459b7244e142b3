Partial Class frmConfiguracionEnvios
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfiguracionEnvios))
        'NOTE: The following procedure is required by the Windows Form Designer
        'It can be modified using the Windows Form Designer.  
        'Do not modify it using the code editor.
        Me.iPlantillaDescargaTarjeta.StyleController = Me.LayoutControl1
        resources.ApplyResources(Me.iPlantillaRevisionKm, "iPlantillaRevisionKm")
        Me.iPlantillaRevisionKm.BackgroundImage = Nothing
        Me.iPlantillaRevisionKm.EditValue = Nothing
        Me.iPlantillaRevisionKm.Name = "iPlantillaRevisionKm"
        Me.iPlantillaRevisionKm.Properties.AccessibleDescription = Nothing
        Me.iPlantillaRevisionKm.Properties.AccessibleName = Nothing
        Me.iPlantillaRevisionKm.Properties.NullValuePrompt = resources.GetString("iPlantillaRevisionKm.Properties.NullValuePrompt")
        Me.iPlantillaRevisionKm.StyleController = Me.LayoutControl1
        resources.ApplyResources(Me.iPlantillaRevisionTemporal, "iPlantillaRevisionTemporal")
        Me.iPlantillaRevisionTemporal.BackgroundImage = Nothing
        Me.iPlantillaRevisionTemporal.EditValue = Nothing
        Me.iPlantillaRevisionTemporal.Name = "iPlantillaRevisionTemporal"
        Me.iPlantillaRevisionTemporal.Properties.AccessibleDescription = Nothing
        Me.iPlantillaRevisionTemporal.Properties.AccessibleName = Nothing
        Me.iPlantillaRevisionTemporal.Properties.NullValuePrompt = resources.GetString("iPlantillaRevisionTemporal.Properties.NullValuePrompt")
        Me.iPlantillaRevisionTemporal.StyleController = Me.LayoutControl1
        resources.ApplyResources(Me.iPlantillaRevisionFuncionamiento, "iPlantillaRevisionFuncionamiento")
        Me.iPlantillaRevisionFuncionamiento.BackgroundImage = Nothing
        Me.iPlantillaRevisionFuncionamiento.EditValue = Nothing
        Me.iPlantillaRevisionFuncionamiento.Name = "iPlantillaRevisionFuncionamiento"
        Me.iPlantillaRevisionFuncionamiento.Properties.AccessibleDescription = Nothing
        Me.iPlantillaRevisionFuncionamiento.Properties.AccessibleName = Nothing
        Me.iPlantillaRevisionFuncionamiento.Properties.NullValuePrompt = resources.GetString("iPlantillaRevisionFuncionamiento.Properties.NullValuePrompt")
        Me.iPlantillaRevisionFuncionamiento.StyleController = Me.LayoutControl1
        resources.ApplyResources(Me.iPlantillaNotificacion, "iPlantillaNotificacion")
        Me.iPlantillaNotificacion.BackgroundImage = Nothing
        Me.iPlantillaNotificacion.EditValue = Nothing
        Me.iPlantillaNotificacion.Name = "iPlantillaNotificacion"
        Me.iPlantillaNotificacion.Properties.AccessibleDescription = Nothing
        Me.iPlantillaNotificacion.Properties.AccessibleName = Nothing
        Me.iPlantillaNotificacion.Properties.NullValuePrompt = resources.GetString("iPlantillaNotificacion.Properties.NullValuePrompt")
        Me.iPlantillaNotificacion.StyleController = Me.LayoutControl1
        resources.ApplyResources(Me.iPlantillaDescargaVehiculo, "iPlantillaDescargaVehiculo")
        Me.iPlantillaDescargaVehiculo.BackgroundImage = Nothing
        Me.iPlantillaDescargaVehiculo.EditValue = Nothing
        Me.iPlantillaDescargaVehiculo.Name = "iPlantillaDescargaVehiculo"
        Me.iPlantillaDescargaVehiculo.Properties.AccessibleDescription = Nothing
        Me.iPlantillaDescargaVehiculo.Properties.AccessibleName = Nothing
        Me.iPlantillaDescargaVehiculo.Properties.NullValuePrompt = resources.GetString("iPlantillaDescargaVehiculo.Properties.NullValuePrompt")
        Me.iPlantillaDescargaVehiculo.StyleController = Me.LayoutControl1
        resources.ApplyResources(Me.LayoutControlGroup7, "LayoutControlGroup7")
        Me.LayoutControlGroup7.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.True
        Me.LayoutControlGroup7.GroupBordersVisible = False
        Me.LayoutControlGroup7.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup8, Me.LayoutControlGroup11, Me.LayoutControlGroup14, Me.LayoutControlGroup16, Me.LayoutControlGroup17, Me.LayoutControlGroup18, Me.LayoutControlGroup19, Me.LayoutControlGroup21})
        Me.LayoutControlGroup7.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup7.Name = "LayoutControlGroup7"
        Me.LayoutControlGroup7.Size = New System.Drawing.Size(957, 716)
        Me.LayoutControlGroup7.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup7.TextVisible = False
        '
        'LayoutControlGroup8
        '
        resources.ApplyResources(Me.LayoutControlGroup8, "LayoutControlGroup8")
        Me.LayoutControlGroup8.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem44, Me.EmptySpaceItem19, Me.LayoutControlItem47})
        Me.LayoutControlGroup8.Location = New System.Drawing.Point(0, 87)
        Me.LayoutControlGroup8.Name = "LayoutControlGroup8"
        Me.LayoutControlGroup8.Size = New System.Drawing.Size(937, 87)
        '
        'LayoutControlItem44
        '
        Me.LayoutControlItem44.Control = Me.iPlantillaDescargaVehiculo
        resources.ApplyResources(Me.LayoutControlItem44, "LayoutControlItem44")
        Me.LayoutControlItem44.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem44.Name = "LayoutControlItem44"
        Me.LayoutControlItem44.Size = New System.Drawing.Size(813, 43)
        Me.LayoutControlItem44.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem44.TextToControlDistance = 0
        Me.LayoutControlItem44.TextVisible = False
        '
        'EmptySpaceItem19
        '
        resources.ApplyResources(Me.EmptySpaceItem19, "EmptySpaceItem19")
        Me.EmptySpaceItem19.Location = New System.Drawing.Point(813, 0)
        Me.EmptySpaceItem19.Name = "EmptySpaceItem19"
        Me.EmptySpaceItem19.Size = New System.Drawing.Size(100, 10)
        Me.EmptySpaceItem19.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem47
        '
        Me.LayoutControlItem47.Control = Me.btnPlantillaDescargaVehiculo
        resources.ApplyResources(Me.LayoutControlItem47, "LayoutControlItem47")
        Me.LayoutControlItem47.Location = New System.Drawing.Point(813, 10)
        Me.LayoutControlItem47.MaxSize = New System.Drawing.Size(100, 33)
        Me.LayoutControlItem47.MinSize = New System.Drawing.Size(100, 33)
        Me.LayoutControlItem47.Name = "LayoutControlItem47"
        Me.LayoutControlItem47.Size = New System.Drawing.Size(100, 33)
        Me.LayoutControlItem47.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem47.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem47.TextToControlDistance = 0
        Me.LayoutControlItem47.TextVisible = False
        '
        'LayoutControlGroup11
        '
        resources.ApplyResources(Me.LayoutControlGroup11, "LayoutControlGroup11")
        Me.LayoutControlGroup11.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem45, Me.EmptySpaceItem20, Me.LayoutControlItem46})
        Me.LayoutControlGroup11.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup11.Name = "LayoutControlGroup11"
        Me.LayoutControlGroup11.Size = New System.Drawing.Size(937, 87)
        '
        'LayoutControlItem45
        '
        Me.LayoutControlItem45.Control = Me.iPlantillaDescargaTarjeta
        resources.ApplyResources(Me.LayoutControlItem45, "LayoutControlItem45")
        Me.LayoutControlItem45.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem45.Name = "LayoutControlItem45"
        Me.LayoutControlItem45.Size = New System.Drawing.Size(813, 43)
        Me.LayoutControlItem45.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem45.TextToControlDistance = 0
        Me.LayoutControlItem45.TextVisible = False
        '
        'EmptySpaceItem20
        '
        resources.ApplyResources(Me.EmptySpaceItem20, "EmptySpaceItem20")
        Me.EmptySpaceItem20.Location = New System.Drawing.Point(813, 0)
        Me.EmptySpaceItem20.Name = "EmptySpaceItem20"
        Me.EmptySpaceItem20.Size = New System.Drawing.Size(100, 10)
        Me.EmptySpaceItem20.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem46
        '
        Me.LayoutControlItem46.Control = Me.btnPlantillaDescargaTarjeta
        resources.ApplyResources(Me.LayoutControlItem46, "LayoutControlItem46")
        Me.LayoutControlItem46.Location = New System.Drawing.Point(813, 10)
        Me.LayoutControlItem46.MaxSize = New System.Drawing.Size(100, 33)
        Me.LayoutControlItem46.MinSize = New System.Drawing.Size(100, 33)
        Me.LayoutControlItem46.Name = "LayoutControlItem46"
        Me.LayoutControlItem46.Size = New System.Drawing.Size(100, 33)
        Me.LayoutControlItem46.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem46.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem46.TextToControlDistance = 0
        Me.LayoutControlItem46.TextVisible = False
        '
        'LayoutControlGroup14
        '
        resources.ApplyResources(Me.LayoutControlGroup14, "LayoutControlGroup14")
        Me.LayoutControlGroup14.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem35, Me.EmptySpaceItem18, Me.LayoutControlItem48})
        Me.LayoutControlGroup14.Location = New System.Drawing.Point(0, 261)
        Me.LayoutControlGroup14.Name = "LayoutControlGroup14"
        Me.LayoutControlGroup14.Size = New System.Drawing.Size(937, 87)
        '
        'LayoutControlItem35
        '
        Me.LayoutControlItem35.Control = Me.iPlantillaRevisionKm
        resources.ApplyResources(Me.LayoutControlItem35, "LayoutControlItem35")
        Me.LayoutControlItem35.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem35.Name = "LayoutControlItem35"
        Me.LayoutControlItem35.Size = New System.Drawing.Size(813, 43)
        Me.LayoutControlItem35.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem35.TextToControlDistance = 0
        Me.LayoutControlItem35.TextVisible = False
        '
        'EmptySpaceItem18
        '
        resources.ApplyResources(Me.EmptySpaceItem18, "EmptySpaceItem18")
        Me.EmptySpaceItem18.Location = New System.Drawing.Point(813, 0)
        Me.EmptySpaceItem18.Name = "EmptySpaceItem18"
        Me.EmptySpaceItem18.Size = New System.Drawing.Size(100, 10)
        Me.EmptySpaceItem18.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem48
        '
        Me.LayoutControlItem48.Control = Me.btnPlantillaRevisionKm
        resources.ApplyResources(Me.LayoutControlItem48, "LayoutControlItem48")
        Me.LayoutControlItem48.Location = New System.Drawing.Point(813, 10)
        Me.LayoutControlItem48.MaxSize = New System.Drawing.Size(100, 33)
        Me.LayoutControlItem48.MinSize = New System.Drawing.Size(100, 33)
        Me.LayoutControlItem48.Name = "LayoutControlItem48"
        Me.LayoutControlItem48.Size = New System.Drawing.Size(100, 33)
        Me.LayoutControlItem48.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem48.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem48.TextToControlDistance = 0
        Me.LayoutControlItem48.TextVisible = False
        '
        'LayoutControlGroup16
        '
        resources.ApplyResources(Me.LayoutControlGroup16, "LayoutControlGroup16")
        Me.LayoutControlGroup16.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem34, Me.EmptySpaceItem2, Me.LayoutControlItem49})
        Me.LayoutControlGroup16.Location = New System.Drawing.Point(0, 348)
        Me.LayoutControlGroup16.Name = "LayoutControlGroup16"
        Me.LayoutControlGroup16.Size = New System.Drawing.Size(937, 87)
        '
        'LayoutControlItem34
        '
        Me.LayoutControlItem34.Control = Me.iPlantillaRevisionTemporal
        resources.ApplyResources(Me.LayoutControlItem34, "LayoutControlItem34")
        Me.LayoutControlItem34.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem34.Name = "LayoutControlItem34"
        Me.LayoutControlItem34.Size = New System.Drawing.Size(813, 43)
        Me.LayoutControlItem34.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem34.TextToControlDistance = 0
        Me.LayoutControlItem34.TextVisible = False
        '
        'EmptySpaceItem2
        '
        resources.ApplyResources(Me.EmptySpaceItem2, "EmptySpaceItem2")
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(813, 0)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(100, 10)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem49
        '
        Me.LayoutControlItem49.Control = Me.btnPlantillaRevisionTemporal
        resources.ApplyResources(Me.LayoutControlItem49, "LayoutControlItem49")
        Me.LayoutControlItem49.Location = New System.Drawing.Point(813, 10)
        Me.LayoutControlItem49.MaxSize = New System.Drawing.Size(100, 33)
        Me.LayoutControlItem49.MinSize = New System.Drawing.Size(100, 33)
        Me.LayoutControlItem49.Name = "LayoutControlItem49"
        Me.LayoutControlItem49.Size = New System.Drawing.Size(100, 33)
        Me.LayoutControlItem49.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem49.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem49.TextToControlDistance = 0
        Me.LayoutControlItem49.TextVisible = False
        '
        'LayoutControlGroup17
        '
        resources.ApplyResources(Me.LayoutControlGroup17, "LayoutControlGroup17")
        Me.LayoutControlGroup17.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem32, Me.LayoutControlItem50, Me.EmptySpaceItem16})
        Me.LayoutControlGroup17.Location = New System.Drawing.Point(0, 435)
        Me.LayoutControlGroup17.Name = "LayoutControlGroup17"
        Me.LayoutControlGroup17.Size = New System.Drawing.Size(937, 87)
        '
        'LayoutControlItem32
        '
        Me.LayoutControlItem32.Control = Me.iPlantillaRevisionFuncionamiento
        resources.ApplyResources(Me.LayoutControlItem32, "LayoutControlItem32")
        Me.LayoutControlItem32.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem32.Name = "LayoutControlItem32"
        Me.LayoutControlItem32.Size = New System.Drawing.Size(813, 43)
        Me.LayoutControlItem32.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem32.TextToControlDistance = 0
        Me.LayoutControlItem32.TextVisible = False
        '
        'LayoutControlItem50
        '
        Me.LayoutControlItem50.Control = Me.btnPlantillaRevisionFuncionamiento
        resources.ApplyResources(Me.LayoutControlItem50, "LayoutControlItem50")
        Me.LayoutControlItem50.Location = New System.Drawing.Point(813, 10)
        Me.LayoutControlItem50.MaxSize = New System.Drawing.Size(100, 33)
        Me.LayoutControlItem50.MinSize = New System.Drawing.Size(100, 33)
        Me.LayoutControlItem50.Name = "LayoutControlItem50"
        Me.LayoutControlItem50.Size = New System.Drawing.Size(100, 33)
        Me.LayoutControlItem50.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem50.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem50.TextToControlDistance = 0
        Me.LayoutControlItem50.TextVisible = False
        '
        'EmptySpaceItem16
        '
        resources.ApplyResources(Me.EmptySpaceItem16, "EmptySpaceItem16")
        Me.EmptySpaceItem16.Location = New System.Drawing.Point(813, 0)
        Me.EmptySpaceItem16.Name = "EmptySpaceItem16"
        Me.EmptySpaceItem16.Size = New System.Drawing.Size(100, 10)
        Me.EmptySpaceItem16.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlGroup18
        '
        resources.ApplyResources(Me.LayoutControlGroup18, "LayoutControlGroup18")
        Me.LayoutControlGroup18.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem30, Me.EmptySpaceItem15, Me.LayoutControlItem51})
        Me.LayoutControlGroup18.Location = New System.Drawing.Point(0, 522)
        Me.LayoutControlGroup18.Name = "LayoutControlGroup18"
        Me.LayoutControlGroup18.Size = New System.Drawing.Size(937, 87)
        '
        'LayoutControlItem30
        '
        Me.LayoutControlItem30.Control = Me.iPlantillaNotificacion
        resources.ApplyResources(Me.LayoutControlItem30, "LayoutControlItem30")
        Me.LayoutControlItem30.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem30.Name = "LayoutControlItem30"
        Me.LayoutControlItem30.Size = New System.Drawing.Size(813, 43)
        Me.LayoutControlItem30.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem30.TextToControlDistance = 0
        Me.LayoutControlItem30.TextVisible = False
        '
        'EmptySpaceItem15
        '
        resources.ApplyResources(Me.EmptySpaceItem15, "EmptySpaceItem15")
        Me.EmptySpaceItem15.Location = New System.Drawing.Point(813, 0)
        Me.EmptySpaceItem15.Name = "EmptySpaceItem15"
        Me.EmptySpaceItem15.Size = New System.Drawing.Size(100, 10)
        Me.EmptySpaceItem15.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem51
        '
        Me.LayoutControlItem51.Control = Me.btnPlantillaNotificacion
        resources.ApplyResources(Me.LayoutControlItem51, "LayoutControlItem51")
        Me.LayoutControlItem51.Location = New System.Drawing.Point(813, 10)
        Me.LayoutControlItem51.MaxSize = New System.Drawing.Size(100, 33)
        Me.LayoutControlItem51.MinSize = New System.Drawing.Size(100, 33)
        Me.LayoutControlItem51.Name = "LayoutControlItem51"
        Me.LayoutControlItem51.Size = New System.Drawing.Size(100, 33)
        Me.LayoutControlItem51.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem51.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem51.TextToControlDistance = 0
        Me.LayoutControlItem51.TextVisible = False
        '
        'LayoutControlGroup19
        '
        resources.ApplyResources(Me.LayoutControlGroup19, "LayoutControlGroup19")
        Me.LayoutControlGroup19.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem52, Me.LayoutControlItem53, Me.EmptySpaceItem21})
        Me.LayoutControlGroup19.Location = New System.Drawing.Point(0, 609)
        Me.LayoutControlGroup19.Name = "LayoutControlGroup19"
        Me.LayoutControlGroup19.Size = New System.Drawing.Size(937, 87)
        '
        'LayoutControlItem52
        '
        Me.LayoutControlItem52.Control = Me.iPieDelMensaje
        resources.ApplyResources(Me.LayoutControlItem52, "LayoutControlItem52")
        Me.LayoutControlItem52.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem52.Name = "LayoutControlItem52"
        Me.LayoutControlItem52.Size = New System.Drawing.Size(813, 43)
        Me.LayoutControlItem52.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem52.TextToControlDistance = 0
        Me.LayoutControlItem52.TextVisible = False
        '
        'LayoutControlItem53
        '
        Me.LayoutControlItem53.Control = Me.btnPieMensaje
        resources.ApplyResources(Me.LayoutControlItem53, "LayoutControlItem53")
        Me.LayoutControlItem53.Location = New System.Drawing.Point(813, 10)
        Me.LayoutControlItem53.MaxSize = New System.Drawing.Size(100, 33)
        Me.LayoutControlItem53.MinSize = New System.Drawing.Size(100, 33)
        Me.LayoutControlItem53.Name = "LayoutControlItem53"
        Me.LayoutControlItem53.Size = New System.Drawing.Size(100, 33)
        Me.LayoutControlItem53.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem53.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem53.TextToControlDistance = 0
        Me.LayoutControlItem53.TextVisible = False
        '
        'EmptySpaceItem21
        '
        resources.ApplyResources(Me.EmptySpaceItem21, "EmptySpaceItem21")
        Me.EmptySpaceItem21.Location = New System.Drawing.Point(813, 0)
        Me.EmptySpaceItem21.Name = "EmptySpaceItem21"
        Me.EmptySpaceItem21.Size = New System.Drawing.Size(100, 10)
        Me.EmptySpaceItem21.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlGroup21
        '
        resources.ApplyResources(Me.LayoutControlGroup21, "LayoutControlGroup21")
        Me.LayoutControlGroup21.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem62, Me.LayoutControlItem63, Me.EmptySpaceItem17})
        Me.LayoutControlGroup21.Location = New System.Drawing.Point(0, 174)
        Me.LayoutControlGroup21.Name = "LayoutControlGroup21"
        Me.LayoutControlGroup21.Size = New System.Drawing.Size(937, 87)
        '
        'LayoutControlItem62
        '
        Me.LayoutControlItem62.Control = Me.iPlantillaDescargas
        resources.ApplyResources(Me.LayoutControlItem62, "LayoutControlItem62")
        Me.LayoutControlItem62.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem62.Name = "LayoutControlItem62"
        Me.LayoutControlItem62.Size = New System.Drawing.Size(813, 43)
        Me.LayoutControlItem62.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem62.TextToControlDistance = 0
        Me.LayoutControlItem62.TextVisible = False
        '
        'LayoutControlItem63
        '
        Me.LayoutControlItem63.Control = Me.btnPlantillaDescargas
        resources.ApplyResources(Me.LayoutControlItem63, "LayoutControlItem63")
        Me.LayoutControlItem63.Location = New System.Drawing.Point(813, 10)
        Me.LayoutControlItem63.MaxSize = New System.Drawing.Size(100, 33)
        Me.LayoutControlItem63.MinSize = New System.Drawing.Size(100, 33)
        Me.LayoutControlItem63.Name = "LayoutControlItem63"
        Me.LayoutControlItem63.Size = New System.Drawing.Size(100, 33)
        Me.LayoutControlItem63.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem63.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem63.TextToControlDistance = 0
        Me.LayoutControlItem63.TextVisible = False
        '
        'EmptySpaceItem17
        '
        resources.ApplyResources(Me.EmptySpaceItem17, "EmptySpaceItem17")
        Me.EmptySpaceItem17.Location = New System.Drawing.Point(813, 0)
        Me.EmptySpaceItem17.Name = "EmptySpaceItem17"
        Me.EmptySpaceItem17.Size = New System.Drawing.Size(100, 10)
        Me.EmptySpaceItem17.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlGroup15
        '
        resources.ApplyResources(Me.LayoutControlGroup15, "LayoutControlGroup15")
        Me.LayoutControlGroup15.Location = New System.Drawing.Point(0, 290)
        Me.LayoutControlGroup15.Name = "LayoutControlGroup15"
        Me.LayoutControlGroup15.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup15.Size = New System.Drawing.Size(929, 142)
        '
        'btnOK
        '
        Me.btnOK.AccessibleDescription = Nothing
        Me.btnOK.AccessibleName = Nothing
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.BackgroundImage = Nothing
        Me.btnOK.Name = "btnOK"
        Me.btnOK.StyleController = Me.LayoutControl2
        '
        'LayoutControl2
        '
        Me.LayoutControl2.AccessibleDescription = Nothing
        Me.LayoutControl2.AccessibleName = Nothing
        resources.ApplyResources(Me.LayoutControl2, "LayoutControl2")
        Me.LayoutControl2.BackgroundImage = Nothing
        Me.LayoutControl2.Controls.Add(Me.tabGeneral)
        Me.LayoutControl2.Controls.Add(Me.btnOK)
        Me.LayoutControl2.Controls.Add(Me.btnCancel)
        Me.LayoutControl2.Font = Nothing
        Me.LayoutControl2.Name = "LayoutControl2"
        Me.LayoutControl2.Root = Me.LayoutCore
        '
        'btnCancel
        '
        Me.btnCancel.AccessibleDescription = Nothing
        Me.btnCancel.AccessibleName = Nothing
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.BackgroundImage = Nothing
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.StyleController = Me.LayoutControl2
        '
        'LayoutCore
        '
        resources.ApplyResources(Me.LayoutCore, "LayoutCore")
        Me.LayoutCore.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.True
        Me.LayoutCore.GroupBordersVisible = False
        Me.LayoutCore.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem23, Me.layoutSave, Me.EmptySpaceItem6, Me.layoutCancel})
        Me.LayoutCore.Location = New System.Drawing.Point(0, 0)
        Me.LayoutCore.Name = "LayoutCore"
        Me.LayoutCore.Size = New System.Drawing.Size(988, 698)
        Me.LayoutCore.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutCore.TextVisible = False
        '
        'LayoutControlItem23
        '
        Me.LayoutControlItem23.Control = Me.tabGeneral
        resources.ApplyResources(Me.LayoutControlItem23, "LayoutControlItem23")
        Me.LayoutControlItem23.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem23.Name = "LayoutControlItem23"
        Me.LayoutControlItem23.Size = New System.Drawing.Size(968, 652)
        Me.LayoutControlItem23.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem23.TextToControlDistance = 0
        Me.LayoutControlItem23.TextVisible = False
        '
        'layoutSave
        '
        Me.layoutSave.Control = Me.btnOK
        resources.ApplyResources(Me.layoutSave, "layoutSave")
        Me.layoutSave.Location = New System.Drawing.Point(668, 652)
        Me.layoutSave.MaxSize = New System.Drawing.Size(150, 26)
        Me.layoutSave.MinSize = New System.Drawing.Size(150, 26)
        Me.layoutSave.Name = "layoutSave"
        Me.layoutSave.Size = New System.Drawing.Size(150, 26)
        Me.layoutSave.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.layoutSave.TextSize = New System.Drawing.Size(0, 0)
        Me.layoutSave.TextToControlDistance = 0
        Me.layoutSave.TextVisible = False
        '
        'EmptySpaceItem6
        '
        resources.ApplyResources(Me.EmptySpaceItem6, "EmptySpaceItem6")
        Me.EmptySpaceItem6.Location = New System.Drawing.Point(0, 652)
        Me.EmptySpaceItem6.Name = "EmptySpaceItem6"
        Me.EmptySpaceItem6.Size = New System.Drawing.Size(668, 26)
        Me.EmptySpaceItem6.TextSize = New System.Drawing.Size(0, 0)
        '
        'layoutCancel
        '
        Me.layoutCancel.Control = Me.btnCancel
        resources.ApplyResources(Me.layoutCancel, "layoutCancel")
        Me.layoutCancel.Location = New System.Drawing.Point(818, 652)
        Me.layoutCancel.MaxSize = New System.Drawing.Size(150, 26)
        Me.layoutCancel.MinSize = New System.Drawing.Size(150, 26)
        Me.layoutCancel.Name = "layoutCancel"
        Me.layoutCancel.Size = New System.Drawing.Size(150, 26)
        Me.layoutCancel.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.layoutCancel.TextSize = New System.Drawing.Size(0, 0)
        Me.layoutCancel.TextToControlDistance = 0
        Me.layoutCancel.TextVisible = False
        '
        'TextEdit1
        '
        resources.ApplyResources(Me.TextEdit1, "TextEdit1")
        Me.TextEdit1.BackgroundImage = Nothing
        Me.TextEdit1.EditValue = Nothing
        Me.TextEdit1.Name = "TextEdit1"
        Me.TextEdit1.Properties.AccessibleDescription = Nothing
        Me.TextEdit1.Properties.AccessibleName = Nothing
        Me.TextEdit1.Properties.AutoHeight = CType(resources.GetObject("TextEdit1.Properties.AutoHeight"), Boolean)
        Me.TextEdit1.Properties.Mask.AutoComplete = CType(resources.GetObject("TextEdit1.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.TextEdit1.Properties.Mask.BeepOnError = CType(resources.GetObject("TextEdit1.Properties.Mask.BeepOnError"), Boolean)
        Me.TextEdit1.Properties.Mask.EditMask = resources.GetString("TextEdit1.Properties.Mask.EditMask")
        Me.TextEdit1.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("TextEdit1.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.TextEdit1.Properties.Mask.MaskType = CType(resources.GetObject("TextEdit1.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.TextEdit1.Properties.Mask.PlaceHolder = CType(resources.GetObject("TextEdit1.Properties.Mask.PlaceHolder"), Char)
        Me.TextEdit1.Properties.Mask.SaveLiteral = CType(resources.GetObject("TextEdit1.Properties.Mask.SaveLiteral"), Boolean)
        Me.TextEdit1.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("TextEdit1.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.TextEdit1.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("TextEdit1.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.TextEdit1.Properties.NullValuePrompt = resources.GetString("TextEdit1.Properties.NullValuePrompt")
        Me.TextEdit1.StyleController = Me.LayoutBase
        '
        'EmptySpaceItem8
        '
        resources.ApplyResources(Me.EmptySpaceItem8, "EmptySpaceItem8")
        Me.EmptySpaceItem8.Location = New System.Drawing.Point(0, 221)
        Me.EmptySpaceItem8.Name = "EmptySpaceItem8"
        Me.EmptySpaceItem8.Size = New System.Drawing.Size(565, 10)
        Me.EmptySpaceItem8.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem9
        '
        resources.ApplyResources(Me.EmptySpaceItem9, "EmptySpaceItem9")
        Me.EmptySpaceItem9.Location = New System.Drawing.Point(0, 178)
        Me.EmptySpaceItem9.Name = "EmptySpaceItem9"
        Me.EmptySpaceItem9.Size = New System.Drawing.Size(565, 10)
        Me.EmptySpaceItem9.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem11
        '
        resources.ApplyResources(Me.EmptySpaceItem11, "EmptySpaceItem11")
        Me.EmptySpaceItem11.Location = New System.Drawing.Point(0, 135)
        Me.EmptySpaceItem11.Name = "EmptySpaceItem11"
        Me.EmptySpaceItem11.Size = New System.Drawing.Size(565, 10)
        Me.EmptySpaceItem11.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem12
        '
        resources.ApplyResources(Me.EmptySpaceItem12, "EmptySpaceItem12")
        Me.EmptySpaceItem12.Location = New System.Drawing.Point(0, 92)
        Me.EmptySpaceItem12.Name = "EmptySpaceItem12"
        Me.EmptySpaceItem12.Size = New System.Drawing.Size(565, 10)
        Me.EmptySpaceItem12.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem13
        '
        resources.ApplyResources(Me.EmptySpaceItem13, "EmptySpaceItem13")
        Me.EmptySpaceItem13.Location = New System.Drawing.Point(0, 49)
        Me.EmptySpaceItem13.Name = "EmptySpaceItem13"
        Me.EmptySpaceItem13.Size = New System.Drawing.Size(565, 10)
        Me.EmptySpaceItem13.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem14
        '
        resources.ApplyResources(Me.EmptySpaceItem14, "EmptySpaceItem14")
        Me.EmptySpaceItem14.Location = New System.Drawing.Point(0, 0)
        Me.EmptySpaceItem14.Name = "EmptySpaceItem14"
        Me.EmptySpaceItem14.Size = New System.Drawing.Size(565, 16)
        Me.EmptySpaceItem14.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem27
        '
        Me.LayoutControlItem27.Control = Me.iDiasRegenerarEnvio
        resources.ApplyResources(Me.LayoutControlItem27, "LayoutControlItem27")
        Me.LayoutControlItem27.Location = New System.Drawing.Point(640, 23)
        Me.LayoutControlItem27.Name = "LayoutControlItem25"
        Me.LayoutControlItem27.Size = New System.Drawing.Size(273, 24)
        Me.LayoutControlItem27.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem27.TextSize = New System.Drawing.Size(58, 13)
        Me.LayoutControlItem27.TextToControlDistance = 5
        '
        'frmConfiguracionEnvios
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LayoutControl2)
        Me.Name = "frmConfiguracionEnvios"
        CType(Me.tabGeneral, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabGeneral.ResumeLayout(False)
        Me.tabUsuario.ResumeLayout(False)
        CType(Me.LayoutBase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutBase.ResumeLayout(False)
        CType(Me.iUsuarioNuevoTelefono.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iUsuarioNuevoCorreoE.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iUsuarioNuevoContrasena.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iUsuarioNuevoNombre.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iUsuarioPerdidoCorreoE.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iUsuarioPerdidoNombre.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iUsuarioContrasena.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    End Sub

#End Region

End Class
