Partial Class frmParametrosGenerales
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart5()

        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmParametrosGenerales))
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(102, 13)
        Me.LayoutControlItem67.Control = Me.iColorNoCardText
        resources.ApplyResources(Me.LayoutControlItem67, "LayoutControlItem67")
        Me.LayoutControlItem67.Location = New System.Drawing.Point(606, 88)
        Me.LayoutControlItem67.Name = "LayoutControlItem67"
        Me.LayoutControlItem67.Size = New System.Drawing.Size(527, 24)
        Me.LayoutControlItem67.TextSize = New System.Drawing.Size(102, 13)
        resources.ApplyResources(Me.EmptySpaceItem12, "EmptySpaceItem12")
        Me.EmptySpaceItem12.Location = New System.Drawing.Point(0, 88)
        Me.EmptySpaceItem12.Name = "EmptySpaceItem12"
        Me.EmptySpaceItem12.Size = New System.Drawing.Size(190, 24)
        Me.EmptySpaceItem12.TextSize = New System.Drawing.Size(102, 0)
        Me.EmptySpaceItem12.TextVisible = True
        resources.ApplyResources(Me.EmptySpaceItem25, "EmptySpaceItem25")
        Me.EmptySpaceItem25.Location = New System.Drawing.Point(0, 112)
        Me.EmptySpaceItem25.Name = "EmptySpaceItem25"
        Me.EmptySpaceItem25.Size = New System.Drawing.Size(190, 24)
        Me.EmptySpaceItem25.TextSize = New System.Drawing.Size(102, 0)
        Me.EmptySpaceItem25.TextVisible = True
        Me.LayoutControlItem9.Control = Me.iColorWork
        resources.ApplyResources(Me.LayoutControlItem9, "LayoutControlItem9")
        Me.LayoutControlItem9.Location = New System.Drawing.Point(190, 112)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(416, 24)
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(102, 13)
        Me.LayoutControlItem68.Control = Me.iColorWorkText
        resources.ApplyResources(Me.LayoutControlItem68, "LayoutControlItem68")
        Me.LayoutControlItem68.Location = New System.Drawing.Point(606, 112)
        Me.LayoutControlItem68.Name = "LayoutControlItem68"
        Me.LayoutControlItem68.Size = New System.Drawing.Size(527, 24)
        Me.LayoutControlItem68.TextSize = New System.Drawing.Size(102, 13)
        resources.ApplyResources(Me.EmptySpaceItem26, "EmptySpaceItem26")
        Me.EmptySpaceItem26.Location = New System.Drawing.Point(0, 136)
        Me.EmptySpaceItem26.Name = "EmptySpaceItem26"
        Me.EmptySpaceItem26.Size = New System.Drawing.Size(190, 24)
        Me.EmptySpaceItem26.TextSize = New System.Drawing.Size(102, 0)
        Me.EmptySpaceItem26.TextVisible = True
        Me.LayoutControlItem11.Control = Me.iColorAvailable
        resources.ApplyResources(Me.LayoutControlItem11, "LayoutControlItem11")
        Me.LayoutControlItem11.Location = New System.Drawing.Point(190, 136)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(416, 24)
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(102, 13)
        Me.LayoutControlItem69.Control = Me.iColorAvailableText
        resources.ApplyResources(Me.LayoutControlItem69, "LayoutControlItem69")
        Me.LayoutControlItem69.Location = New System.Drawing.Point(606, 136)
        Me.LayoutControlItem69.Name = "LayoutControlItem69"
        Me.LayoutControlItem69.Size = New System.Drawing.Size(527, 24)
        Me.LayoutControlItem69.TextSize = New System.Drawing.Size(102, 13)
        resources.ApplyResources(Me.LayoutControlGroup7, "LayoutControlGroup7")
        Me.LayoutControlGroup7.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem13, Me.LayoutControlItem14, Me.LayoutControlItem15, Me.LayoutControlItem16, Me.EmptySpaceItem5})
        Me.LayoutControlGroup7.Location = New System.Drawing.Point(0, 204)
        Me.LayoutControlGroup7.Name = "LayoutControlGroup7"
        Me.LayoutControlGroup7.Size = New System.Drawing.Size(1157, 132)
        Me.LayoutControlItem13.Control = Me.iColorInfrLeve
        resources.ApplyResources(Me.LayoutControlItem13, "LayoutControlItem13")
        Me.LayoutControlItem13.Location = New System.Drawing.Point(0, 40)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(545, 24)
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(106, 13)
        Me.LayoutControlItem14.Control = Me.iColorInfrGrave
        resources.ApplyResources(Me.LayoutControlItem14, "LayoutControlItem14")
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 64)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(545, 24)
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(106, 13)
        Me.LayoutControlItem15.Control = Me.iColorInfrMGrave
        resources.ApplyResources(Me.LayoutControlItem15, "LayoutControlItem15")
        Me.LayoutControlItem15.Location = New System.Drawing.Point(545, 40)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(588, 24)
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(106, 13)
        Me.LayoutControlItem16.Control = Me.iColorInfrIncidencia
        resources.ApplyResources(Me.LayoutControlItem16, "LayoutControlItem16")
        Me.LayoutControlItem16.Location = New System.Drawing.Point(545, 64)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(588, 24)
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(106, 13)
        resources.ApplyResources(Me.EmptySpaceItem5, "EmptySpaceItem5")
        Me.EmptySpaceItem5.Location = New System.Drawing.Point(0, 0)
        Me.EmptySpaceItem5.MaxSize = New System.Drawing.Size(0, 40)
        Me.EmptySpaceItem5.MinSize = New System.Drawing.Size(10, 40)
        Me.EmptySpaceItem5.Name = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Size = New System.Drawing.Size(1133, 40)
        Me.EmptySpaceItem5.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem5.TextSize = New System.Drawing.Size(106, 0)
        Me.EmptySpaceItem5.TextVisible = True
        Me.LayoutControlItem1.Control = Me.btnRestoreColors
        resources.ApplyResources(Me.LayoutControlItem1, "LayoutControlItem1")
        Me.LayoutControlItem1.Location = New System.Drawing.Point(775, 336)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(382, 198)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        resources.ApplyResources(Me.EmptySpaceItem7, "EmptySpaceItem7")
        Me.EmptySpaceItem7.Location = New System.Drawing.Point(0, 336)
        Me.EmptySpaceItem7.Name = "EmptySpaceItem7"
        Me.EmptySpaceItem7.Size = New System.Drawing.Size(775, 198)
        Me.EmptySpaceItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.DiscosAnalogicos.AllowCustomizeChildren = False
        resources.ApplyResources(Me.DiscosAnalogicos, "DiscosAnalogicos")
        Me.DiscosAnalogicos.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup5, Me.LayoutControlGroup8})
        Me.DiscosAnalogicos.Location = New System.Drawing.Point(0, 0)
        Me.DiscosAnalogicos.Name = "DiscosAnalogicos"
        Me.DiscosAnalogicos.Size = New System.Drawing.Size(1157, 534)
        resources.ApplyResources(Me.LayoutControlGroup5, "LayoutControlGroup5")
        Me.LayoutControlGroup5.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem30, Me.LayoutControlItem59, Me.LayoutControlItem61, Me.LayoutControlItem60, Me.LayoutControlItem62, Me.EmptySpaceItem20, Me.EmptySpaceItem13})
        Me.LayoutControlGroup5.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup5.Name = "LayoutControlGroup5"
        Me.LayoutControlGroup5.OptionsItemText.TextAlignMode = DevExpress.XtraLayout.TextAlignModeGroup.AlignLocal
        Me.LayoutControlGroup5.Size = New System.Drawing.Size(422, 534)
        Me.LayoutControlItem30.Control = Me.iSerial_Puerto
        resources.ApplyResources(Me.LayoutControlItem30, "LayoutControlItem30")
        Me.LayoutControlItem30.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem30.MaxSize = New System.Drawing.Size(0, 31)
        Me.LayoutControlItem30.MinSize = New System.Drawing.Size(139, 31)
        Me.LayoutControlItem30.Name = "LayoutControlItem30"
        Me.LayoutControlItem30.Size = New System.Drawing.Size(292, 31)
        Me.LayoutControlItem30.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem30.TextSize = New System.Drawing.Size(73, 13)
        Me.LayoutControlItem59.Control = Me.iSerial_Velocidad
        resources.ApplyResources(Me.LayoutControlItem59, "LayoutControlItem59")
        Me.LayoutControlItem59.Location = New System.Drawing.Point(0, 31)
        Me.LayoutControlItem59.MaxSize = New System.Drawing.Size(0, 77)
        Me.LayoutControlItem59.MinSize = New System.Drawing.Size(139, 77)
        Me.LayoutControlItem59.Name = "LayoutControlItem59"
        Me.LayoutControlItem59.Size = New System.Drawing.Size(398, 77)
        Me.LayoutControlItem59.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem59.TextSize = New System.Drawing.Size(73, 13)
        Me.LayoutControlItem61.Control = Me.iSerial_BitsDatos
        resources.ApplyResources(Me.LayoutControlItem61, "LayoutControlItem61")
        Me.LayoutControlItem61.Location = New System.Drawing.Point(0, 108)
        Me.LayoutControlItem61.MaxSize = New System.Drawing.Size(0, 49)
        Me.LayoutControlItem61.MinSize = New System.Drawing.Size(139, 49)
        Me.LayoutControlItem61.Name = "LayoutControlItem61"
        Me.LayoutControlItem61.Size = New System.Drawing.Size(398, 49)
        Me.LayoutControlItem61.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem61.TextSize = New System.Drawing.Size(73, 13)
        Me.LayoutControlItem60.Control = Me.iSerial_Paridad
        resources.ApplyResources(Me.LayoutControlItem60, "LayoutControlItem60")
        Me.LayoutControlItem60.Location = New System.Drawing.Point(0, 157)
        Me.LayoutControlItem60.MaxSize = New System.Drawing.Size(0, 91)
        Me.LayoutControlItem60.MinSize = New System.Drawing.Size(139, 91)
        Me.LayoutControlItem60.Name = "LayoutControlItem60"
        Me.LayoutControlItem60.Size = New System.Drawing.Size(398, 91)
        Me.LayoutControlItem60.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem60.TextSize = New System.Drawing.Size(73, 13)
        Me.LayoutControlItem62.Control = Me.iSerial_BitsParada
        resources.ApplyResources(Me.LayoutControlItem62, "LayoutControlItem62")
        Me.LayoutControlItem62.Location = New System.Drawing.Point(0, 248)
        Me.LayoutControlItem62.MaxSize = New System.Drawing.Size(0, 49)
        Me.LayoutControlItem62.MinSize = New System.Drawing.Size(139, 49)
        Me.LayoutControlItem62.Name = "LayoutControlItem62"
        Me.LayoutControlItem62.Size = New System.Drawing.Size(398, 49)
        Me.LayoutControlItem62.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem62.TextSize = New System.Drawing.Size(73, 13)
        resources.ApplyResources(Me.EmptySpaceItem20, "EmptySpaceItem20")
        Me.EmptySpaceItem20.Location = New System.Drawing.Point(292, 0)
        Me.EmptySpaceItem20.Name = "EmptySpaceItem20"
        Me.EmptySpaceItem20.Size = New System.Drawing.Size(106, 31)
        Me.EmptySpaceItem20.TextSize = New System.Drawing.Size(0, 0)
        resources.ApplyResources(Me.EmptySpaceItem13, "EmptySpaceItem13")
        Me.EmptySpaceItem13.Location = New System.Drawing.Point(0, 297)
        Me.EmptySpaceItem13.Name = "EmptySpaceItem13"
        Me.EmptySpaceItem13.Size = New System.Drawing.Size(398, 193)
        Me.EmptySpaceItem13.TextSize = New System.Drawing.Size(0, 0)
        resources.ApplyResources(Me.LayoutControlGroup8, "LayoutControlGroup8")
        Me.LayoutControlGroup8.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem44, Me.LayoutControlItem45, Me.EmptySpaceItem8, Me.LayoutControlItem48, Me.EmptySpaceItem19, Me.LayoutControlItem70, Me.LayoutControlItem63, Me.LayoutControlItem64, Me.LayoutControlItem71, Me.EmptySpaceItem22})
        Me.LayoutControlGroup8.Location = New System.Drawing.Point(422, 0)
        Me.LayoutControlGroup8.Name = "LayoutControlGroup8"
        Me.LayoutControlGroup8.Size = New System.Drawing.Size(735, 534)
        Me.LayoutControlItem44.Control = Me.iPathIMGTemp
        resources.ApplyResources(Me.LayoutControlItem44, "LayoutControlItem44")
        Me.LayoutControlItem44.Location = New System.Drawing.Point(0, 26)
        Me.LayoutControlItem44.Name = "LayoutControlItem44"
        Me.LayoutControlItem44.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 0, 5)
        Me.LayoutControlItem44.Size = New System.Drawing.Size(711, 25)
        Me.LayoutControlItem44.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem44.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem44.TextToControlDistance = 0
        Me.LayoutControlItem44.TextVisible = False
        Me.LayoutControlItem45.Control = Me.iPathIMGDef
        resources.ApplyResources(Me.LayoutControlItem45, "LayoutControlItem45")
        Me.LayoutControlItem45.Location = New System.Drawing.Point(0, 84)
        Me.LayoutControlItem45.Name = "LayoutControlItem45"
        Me.LayoutControlItem45.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 0, 5)
        Me.LayoutControlItem45.Size = New System.Drawing.Size(711, 25)
        Me.LayoutControlItem45.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem45.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem45.TextToControlDistance = 0
        Me.LayoutControlItem45.TextVisible = False
        resources.ApplyResources(Me.EmptySpaceItem8, "EmptySpaceItem8")
        Me.EmptySpaceItem8.Location = New System.Drawing.Point(0, 285)
        Me.EmptySpaceItem8.Name = "EmptySpaceItem8"
        Me.EmptySpaceItem8.Size = New System.Drawing.Size(711, 205)
        Me.EmptySpaceItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem48.Control = Me.MemoEdit3
        resources.ApplyResources(Me.LayoutControlItem48, "LayoutControlItem48")
        Me.LayoutControlItem48.Location = New System.Drawing.Point(0, 109)
        Me.LayoutControlItem48.Name = "LayoutControlItem48"
        Me.LayoutControlItem48.Size = New System.Drawing.Size(711, 176)
        Me.LayoutControlItem48.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem48.TextToControlDistance = 0
        Me.LayoutControlItem48.TextVisible = False
        resources.ApplyResources(Me.EmptySpaceItem19, "EmptySpaceItem19")
        Me.EmptySpaceItem19.Location = New System.Drawing.Point(221, 0)
        Me.EmptySpaceItem19.Name = "EmptySpaceItem19"
        Me.EmptySpaceItem19.Size = New System.Drawing.Size(379, 26)
        Me.EmptySpaceItem19.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem70.Control = Me.LabelControl1
        resources.ApplyResources(Me.LayoutControlItem70, "LayoutControlItem70")
        Me.LayoutControlItem70.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem70.Name = "LayoutControlItem70"
        Me.LayoutControlItem70.Size = New System.Drawing.Size(221, 26)
        Me.LayoutControlItem70.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem70.TextToControlDistance = 0
        Me.LayoutControlItem70.TextVisible = False
        Me.LayoutControlItem63.Control = Me.btnDefaultIMGTemp
        resources.ApplyResources(Me.LayoutControlItem63, "LayoutControlItem63")
        Me.LayoutControlItem63.Location = New System.Drawing.Point(600, 0)
        Me.LayoutControlItem63.Name = "LayoutControlItem63"
        Me.LayoutControlItem63.Size = New System.Drawing.Size(111, 26)
        Me.LayoutControlItem63.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem63.TextToControlDistance = 0
        Me.LayoutControlItem63.TextVisible = False
        Me.LayoutControlItem64.Control = Me.LabelControl3
        resources.ApplyResources(Me.LayoutControlItem64, "LayoutControlItem64")
        Me.LayoutControlItem64.Location = New System.Drawing.Point(0, 51)
        Me.LayoutControlItem64.Name = "LayoutControlItem64"
        Me.LayoutControlItem64.Size = New System.Drawing.Size(252, 33)
        Me.LayoutControlItem64.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem64.TextToControlDistance = 0
        Me.LayoutControlItem64.TextVisible = False
        Me.LayoutControlItem71.Control = Me.btnDefaultIMGDef
        resources.ApplyResources(Me.LayoutControlItem71, "LayoutControlItem71")
        Me.LayoutControlItem71.Location = New System.Drawing.Point(562, 51)
        Me.LayoutControlItem71.MinSize = New System.Drawing.Size(92, 33)
        Me.LayoutControlItem71.Name = "LayoutControlItem71"
        Me.LayoutControlItem71.Size = New System.Drawing.Size(149, 33)
        Me.LayoutControlItem71.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem71.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem71.TextToControlDistance = 0
        Me.LayoutControlItem71.TextVisible = False
        resources.ApplyResources(Me.EmptySpaceItem22, "EmptySpaceItem22")
        Me.EmptySpaceItem22.Location = New System.Drawing.Point(252, 51)
        Me.EmptySpaceItem22.Name = "EmptySpaceItem22"
        Me.EmptySpaceItem22.Size = New System.Drawing.Size(310, 33)
        Me.EmptySpaceItem22.TextSize = New System.Drawing.Size(0, 0)
        resources.ApplyResources(Me.tabSeguridad, "tabSeguridad")
        Me.tabSeguridad.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup17, Me.LayoutControlGroup18, Me.EmptySpaceItem1})
        Me.tabSeguridad.Location = New System.Drawing.Point(0, 0)
        Me.tabSeguridad.Name = "tabSeguridad"
        Me.tabSeguridad.OptionsItemText.TextAlignMode = DevExpress.XtraLayout.TextAlignModeGroup.AlignLocal
        Me.tabSeguridad.Size = New System.Drawing.Size(1157, 534)
        resources.ApplyResources(Me.LayoutControlGroup17, "LayoutControlGroup17")
        Me.LayoutControlGroup17.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem39, Me.LayoutControlItem38, Me.LayoutControlItem37})
        Me.LayoutControlGroup17.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup17.Name = "LayoutControlGroup17"
        Me.LayoutControlGroup17.OptionsItemText.TextAlignMode = DevExpress.XtraLayout.TextAlignModeGroup.AlignLocal
        Me.LayoutControlGroup17.Size = New System.Drawing.Size(1157, 114)
        Me.LayoutControlItem39.Control = Me.iPasswordIni2
        resources.ApplyResources(Me.LayoutControlItem39, "LayoutControlItem39")
        Me.LayoutControlItem39.Location = New System.Drawing.Point(0, 46)
        Me.LayoutControlItem39.Name = "LayoutControlItem39"
        Me.LayoutControlItem39.Size = New System.Drawing.Size(1133, 24)
        Me.LayoutControlItem39.TextSize = New System.Drawing.Size(137, 13)
        Me.LayoutControlItem38.Control = Me.iPasswordIni1
        resources.ApplyResources(Me.LayoutControlItem38, "LayoutControlItem38")
        Me.LayoutControlItem38.Location = New System.Drawing.Point(0, 22)
        Me.LayoutControlItem38.Name = "LayoutControlItem38"
        Me.LayoutControlItem38.Size = New System.Drawing.Size(1133, 24)
        Me.LayoutControlItem38.TextSize = New System.Drawing.Size(137, 13)
        Me.LayoutControlItem37.Control = Me.iCheckPasswordIni
        resources.ApplyResources(Me.LayoutControlItem37, "LayoutControlItem37")
        Me.LayoutControlItem37.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem37.Name = "LayoutControlItem37"
        Me.LayoutControlItem37.Size = New System.Drawing.Size(1133, 22)
        Me.LayoutControlItem37.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem37.TextToControlDistance = 0
        Me.LayoutControlItem37.TextVisible = False
        resources.ApplyResources(Me.LayoutControlGroup18, "LayoutControlGroup18")
        Me.LayoutControlGroup18.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem40, Me.LayoutControlItem41, Me.LayoutControlItem42})
        Me.LayoutControlGroup18.Location = New System.Drawing.Point(0, 114)
        Me.LayoutControlGroup18.Name = "LayoutControlGroup18"
        Me.LayoutControlGroup18.Size = New System.Drawing.Size(1157, 114)
        Me.LayoutControlItem40.Control = Me.iCheckPasswordPar
        resources.ApplyResources(Me.LayoutControlItem40, "LayoutControlItem40")
        Me.LayoutControlItem40.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem40.Name = "LayoutControlItem40"
        Me.LayoutControlItem40.Size = New System.Drawing.Size(1133, 22)
        Me.LayoutControlItem40.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem40.TextToControlDistance = 0
        Me.LayoutControlItem40.TextVisible = False
        Me.LayoutControlItem41.Control = Me.iPasswordPar1
        resources.ApplyResources(Me.LayoutControlItem41, "LayoutControlItem41")
        Me.LayoutControlItem41.Location = New System.Drawing.Point(0, 22)
        Me.LayoutControlItem41.Name = "LayoutControlItem41"
        Me.LayoutControlItem41.Size = New System.Drawing.Size(1133, 24)
        Me.LayoutControlItem41.TextSize = New System.Drawing.Size(137, 13)
        Me.LayoutControlItem42.Control = Me.iPasswordPar2
        resources.ApplyResources(Me.LayoutControlItem42, "LayoutControlItem42")
        Me.LayoutControlItem42.Location = New System.Drawing.Point(0, 46)
        Me.LayoutControlItem42.Name = "LayoutControlItem42"
        Me.LayoutControlItem42.Size = New System.Drawing.Size(1133, 24)
        Me.LayoutControlItem42.TextSize = New System.Drawing.Size(137, 13)
        resources.ApplyResources(Me.EmptySpaceItem1, "EmptySpaceItem1")
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 228)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(1157, 306)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        resources.ApplyResources(Me.tabEntorno, "tabEntorno")
        Me.tabEntorno.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup13, Me.LayoutControlGroup14, Me.LayoutControlGroup9, Me.EmptySpaceItem30, Me.LayoutControlGroup12})
        Me.tabEntorno.Location = New System.Drawing.Point(0, 0)
        Me.tabEntorno.Name = "tabEntorno"
        Me.tabEntorno.Size = New System.Drawing.Size(1157, 534)
        resources.ApplyResources(Me.LayoutControlGroup13, "LayoutControlGroup13")
        Me.LayoutControlGroup13.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem74, Me.LayoutControlItem75, Me.LayoutControlItem49, Me.LayoutControlItem43, Me.LayoutControlItem76})
        Me.LayoutControlGroup13.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup13.Name = "LayoutControlGroup13"
        Me.LayoutControlGroup13.Size = New System.Drawing.Size(1157, 170)
        Me.LayoutControlItem74.Control = Me.chk_VerSoloConductoresEmpresa
        resources.ApplyResources(Me.LayoutControlItem74, "LayoutControlItem74")
        Me.LayoutControlItem74.Location = New System.Drawing.Point(0, 58)
        Me.LayoutControlItem74.Name = "LayoutControlItem74"
        Me.LayoutControlItem74.Size = New System.Drawing.Size(1133, 22)
        Me.LayoutControlItem74.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem74.TextToControlDistance = 0
        Me.LayoutControlItem74.TextVisible = False
        Me.LayoutControlItem75.Control = Me.chk_VerSoloVehiculosEmpresa
        resources.ApplyResources(Me.LayoutControlItem75, "LayoutControlItem75")
        Me.LayoutControlItem75.Location = New System.Drawing.Point(0, 80)
        Me.LayoutControlItem75.Name = "LayoutControlItem75"
        Me.LayoutControlItem75.Size = New System.Drawing.Size(1133, 22)
        Me.LayoutControlItem75.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem75.TextToControlDistance = 0
        Me.LayoutControlItem75.TextVisible = False
        Me.LayoutControlItem49.Control = Me.MemoEdit4
        resources.ApplyResources(Me.LayoutControlItem49, "LayoutControlItem49")
        Me.LayoutControlItem49.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem49.MinSize = New System.Drawing.Size(21, 27)
        Me.LayoutControlItem49.Name = "LayoutControlItem49"
        Me.LayoutControlItem49.Size = New System.Drawing.Size(1133, 58)
        Me.LayoutControlItem49.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem49.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem49.TextToControlDistance = 0
        Me.LayoutControlItem49.TextVisible = False
        Me.LayoutControlItem43.AppearanceItemCaption.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LayoutControlItem43.AppearanceItemCaption.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LayoutControlItem43.AppearanceItemCaption.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LayoutControlItem43.AppearanceItemCaption.Options.UseBackColor = True
        Me.LayoutControlItem43.AppearanceItemCaption.Options.UseBorderColor = True
        Me.LayoutControlItem43.Control = Me.iAcceleracionKHxS
        resources.ApplyResources(Me.LayoutControlItem43, "LayoutControlItem43")
        Me.LayoutControlItem43.Location = New System.Drawing.Point(0, 102)
        Me.LayoutControlItem43.Name = "LayoutControlItem43"
        Me.LayoutControlItem43.Size = New System.Drawing.Size(1042, 24)
        Me.LayoutControlItem43.TextSize = New System.Drawing.Size(244, 13)
        Me.LayoutControlItem76.AppearanceItemCaption.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LayoutControlItem76.AppearanceItemCaption.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LayoutControlItem76.AppearanceItemCaption.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LayoutControlItem76.AppearanceItemCaption.Options.UseBackColor = True
        Me.LayoutControlItem76.AppearanceItemCaption.Options.UseBorderColor = True
        Me.LayoutControlItem76.Control = Me.lblDetalleAcceleracion
        resources.ApplyResources(Me.LayoutControlItem76, "LayoutControlItem76")
        Me.LayoutControlItem76.Location = New System.Drawing.Point(1042, 102)
        Me.LayoutControlItem76.Name = "LayoutControlItem76"
        Me.LayoutControlItem76.Size = New System.Drawing.Size(91, 24)
        Me.LayoutControlItem76.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem76.TextToControlDistance = 0
        Me.LayoutControlItem76.TextVisible = False
        resources.ApplyResources(Me.LayoutControlGroup14, "LayoutControlGroup14")
        Me.LayoutControlGroup14.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.layoutIdioma})
        Me.LayoutControlGroup14.Location = New System.Drawing.Point(0, 170)
        Me.LayoutControlGroup14.Name = "LayoutControlGroup14"
        Me.LayoutControlGroup14.Size = New System.Drawing.Size(1157, 68)
        Me.layoutIdioma.Control = Me.cbIdiomes
        resources.ApplyResources(Me.layoutIdioma, "layoutIdioma")
        Me.layoutIdioma.Location = New System.Drawing.Point(0, 0)
        Me.layoutIdioma.Name = "layoutIdioma"
        Me.layoutIdioma.Size = New System.Drawing.Size(1133, 24)
        Me.layoutIdioma.TextSize = New System.Drawing.Size(244, 13)
        resources.ApplyResources(Me.LayoutControlGroup9, "LayoutControlGroup9")
        Me.LayoutControlGroup9.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem78, Me.LayoutControlItem83, Me.LayoutControlItem84})
        Me.LayoutControlGroup9.Location = New System.Drawing.Point(0, 238)
        Me.LayoutControlGroup9.Name = "LayoutControlGroup9"
        Me.LayoutControlGroup9.Size = New System.Drawing.Size(1157, 112)
        Me.LayoutControlItem78.Control = Me.chk_PermitirObratorWeb
        resources.ApplyResources(Me.LayoutControlItem78, "LayoutControlItem78")
        Me.LayoutControlItem78.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem78.Name = "LayoutControlItem78"
        Me.LayoutControlItem78.Size = New System.Drawing.Size(1133, 22)
        Me.LayoutControlItem78.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem78.TextToControlDistance = 0
        Me.LayoutControlItem78.TextVisible = False
        Me.LayoutControlItem83.Control = Me.chk_EnvioAutomaticoFTP
        resources.ApplyResources(Me.LayoutControlItem83, "LayoutControlItem83")
        Me.LayoutControlItem83.Location = New System.Drawing.Point(0, 22)
        Me.LayoutControlItem83.Name = "LayoutControlItem83"
        Me.LayoutControlItem83.Size = New System.Drawing.Size(1133, 22)
        Me.LayoutControlItem83.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem83.TextToControlDistance = 0
        Me.LayoutControlItem83.TextVisible = False
        Me.LayoutControlItem84.Control = Me.iPath_LogFTP
        resources.ApplyResources(Me.LayoutControlItem84, "LayoutControlItem84")
        Me.LayoutControlItem84.Location = New System.Drawing.Point(0, 44)
        Me.LayoutControlItem84.Name = "LayoutControlItem84"
    End Sub

End Class
