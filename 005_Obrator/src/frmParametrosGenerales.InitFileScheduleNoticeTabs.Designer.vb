Partial Public Class frmParametrosGenerales
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmParametrosGenerales))
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Location = New System.Drawing.Point(553, 22)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(580, 22)
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        '
        'LayoutControlItem81
        '
        Me.LayoutControlItem81.Control = Me.chk_LogIntegracioAutomatica
        resources.ApplyResources(Me.LayoutControlItem81, "LayoutControlItem81")
        Me.LayoutControlItem81.Location = New System.Drawing.Point(553, 44)
        Me.LayoutControlItem81.Name = "LayoutControlItem81"
        Me.LayoutControlItem81.Size = New System.Drawing.Size(580, 22)
        Me.LayoutControlItem81.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem81.TextToControlDistance = 0
        Me.LayoutControlItem81.TextVisible = False
        '
        'groupDestinoFicheros
        '
        resources.ApplyResources(Me.groupDestinoFicheros, "groupDestinoFicheros")
        Me.groupDestinoFicheros.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem28, Me.LayoutControlItem56, Me.LayoutControlItem31, Me.LayoutControlItem36, Me.LayoutControlItem27})
        Me.groupDestinoFicheros.Location = New System.Drawing.Point(0, 141)
        Me.groupDestinoFicheros.Name = "groupDestinoFicheros"
        Me.groupDestinoFicheros.Size = New System.Drawing.Size(1157, 137)
        '
        'LayoutControlItem28
        '
        Me.LayoutControlItem28.Control = Me.iPath_VEH
        resources.ApplyResources(Me.LayoutControlItem28, "LayoutControlItem28")
        Me.LayoutControlItem28.Location = New System.Drawing.Point(0, 67)
        Me.LayoutControlItem28.Name = "LayoutControlItem28"
        Me.LayoutControlItem28.Size = New System.Drawing.Size(1039, 26)
        Me.LayoutControlItem28.TextSize = New System.Drawing.Size(244, 13)
        '
        'LayoutControlItem56
        '
        Me.LayoutControlItem56.Control = Me.MemoEdit2
        resources.ApplyResources(Me.LayoutControlItem56, "LayoutControlItem56")
        Me.LayoutControlItem56.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem56.MaxSize = New System.Drawing.Size(0, 41)
        Me.LayoutControlItem56.MinSize = New System.Drawing.Size(21, 41)
        Me.LayoutControlItem56.Name = "LayoutControlItem56"
        Me.LayoutControlItem56.Size = New System.Drawing.Size(1133, 41)
        Me.LayoutControlItem56.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem56.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem56.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem56.TextToControlDistance = 0
        Me.LayoutControlItem56.TextVisible = False
        '
        'LayoutControlItem31
        '
        Me.LayoutControlItem31.Control = Me.btnDefaultDriverPath
        resources.ApplyResources(Me.LayoutControlItem31, "LayoutControlItem31")
        Me.LayoutControlItem31.Location = New System.Drawing.Point(1039, 41)
        Me.LayoutControlItem31.Name = "LayoutControlItem31"
        Me.LayoutControlItem31.Size = New System.Drawing.Size(94, 26)
        Me.LayoutControlItem31.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem31.TextToControlDistance = 0
        Me.LayoutControlItem31.TextVisible = False
        '
        'LayoutControlItem36
        '
        Me.LayoutControlItem36.Control = Me.btnDefaultVehiclePath
        resources.ApplyResources(Me.LayoutControlItem36, "LayoutControlItem36")
        Me.LayoutControlItem36.Location = New System.Drawing.Point(1039, 67)
        Me.LayoutControlItem36.Name = "LayoutControlItem36"
        Me.LayoutControlItem36.Size = New System.Drawing.Size(94, 26)
        Me.LayoutControlItem36.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem36.TextToControlDistance = 0
        Me.LayoutControlItem36.TextVisible = False
        '
        'LayoutControlItem27
        '
        Me.LayoutControlItem27.Control = Me.iPath_XOF
        resources.ApplyResources(Me.LayoutControlItem27, "LayoutControlItem27")
        Me.LayoutControlItem27.Location = New System.Drawing.Point(0, 41)
        Me.LayoutControlItem27.Name = "LayoutControlItem27"
        Me.LayoutControlItem27.Size = New System.Drawing.Size(1039, 26)
        Me.LayoutControlItem27.TextSize = New System.Drawing.Size(244, 13)
        '
        'groupImportacionFicheros
        '
        resources.ApplyResources(Me.groupImportacionFicheros, "groupImportacionFicheros")
        Me.groupImportacionFicheros.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem29, Me.LayoutControlItem19, Me.LayoutControlItem47, Me.EmptySpaceItem24})
        Me.groupImportacionFicheros.Location = New System.Drawing.Point(0, 278)
        Me.groupImportacionFicheros.Name = "groupImportacionFicheros"
        Me.groupImportacionFicheros.Size = New System.Drawing.Size(1157, 94)
        '
        'LayoutControlItem29
        '
        Me.LayoutControlItem29.Control = Me.iPath_Importacion
        resources.ApplyResources(Me.LayoutControlItem29, "LayoutControlItem29")
        Me.LayoutControlItem29.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem29.Name = "LayoutControlItem29"
        Me.LayoutControlItem29.Size = New System.Drawing.Size(1039, 26)
        Me.LayoutControlItem29.TextSize = New System.Drawing.Size(244, 13)
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.Control = Me.iPath_ImportacionAdicional
        resources.ApplyResources(Me.LayoutControlItem19, "LayoutControlItem19")
        Me.LayoutControlItem19.Location = New System.Drawing.Point(0, 26)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.Size = New System.Drawing.Size(1039, 24)
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(244, 13)
        '
        'LayoutControlItem47
        '
        Me.LayoutControlItem47.Control = Me.btnDefaultFileTemp
        resources.ApplyResources(Me.LayoutControlItem47, "LayoutControlItem47")
        Me.LayoutControlItem47.Location = New System.Drawing.Point(1039, 0)
        Me.LayoutControlItem47.Name = "LayoutControlItem47"
        Me.LayoutControlItem47.Size = New System.Drawing.Size(94, 26)
        Me.LayoutControlItem47.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem47.TextToControlDistance = 0
        Me.LayoutControlItem47.TextVisible = False
        '
        'EmptySpaceItem24
        '
        resources.ApplyResources(Me.EmptySpaceItem24, "EmptySpaceItem24")
        Me.EmptySpaceItem24.Location = New System.Drawing.Point(1039, 26)
        Me.EmptySpaceItem24.Name = "EmptySpaceItem24"
        Me.EmptySpaceItem24.Size = New System.Drawing.Size(94, 24)
        Me.EmptySpaceItem24.TextSize = New System.Drawing.Size(0, 0)
        '
        'groupLogIntegracioAutomatica
        '
        resources.ApplyResources(Me.groupLogIntegracioAutomatica, "groupLogIntegracioAutomatica")
        Me.groupLogIntegracioAutomatica.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem119, Me.LayoutControlItem120, Me.LayoutControlItem118})
        Me.groupLogIntegracioAutomatica.Location = New System.Drawing.Point(0, 372)
        Me.groupLogIntegracioAutomatica.Name = "groupLogIntegracioAutomatica"
        Me.groupLogIntegracioAutomatica.Size = New System.Drawing.Size(1157, 94)
        '
        'LayoutControlItem119
        '
        Me.LayoutControlItem119.Control = Me.iPath_LogIntegracioAuto
        resources.ApplyResources(Me.LayoutControlItem119, "LayoutControlItem119")
        Me.LayoutControlItem119.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem119.MaxSize = New System.Drawing.Size(0, 26)
        Me.LayoutControlItem119.MinSize = New System.Drawing.Size(302, 26)
        Me.LayoutControlItem119.Name = "LayoutControlItem119"
        Me.LayoutControlItem119.Size = New System.Drawing.Size(938, 26)
        Me.LayoutControlItem119.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem119.TextSize = New System.Drawing.Size(244, 13)
        '
        'LayoutControlItem120
        '
        Me.LayoutControlItem120.Control = Me.btnDefaultFileLog
        resources.ApplyResources(Me.LayoutControlItem120, "LayoutControlItem120")
        Me.LayoutControlItem120.Location = New System.Drawing.Point(938, 0)
        Me.LayoutControlItem120.MaxSize = New System.Drawing.Size(195, 26)
        Me.LayoutControlItem120.MinSize = New System.Drawing.Size(195, 26)
        Me.LayoutControlItem120.Name = "LayoutControlItem120"
        Me.LayoutControlItem120.Size = New System.Drawing.Size(195, 26)
        Me.LayoutControlItem120.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem120.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem120.TextToControlDistance = 0
        Me.LayoutControlItem120.TextVisible = False
        '
        'LayoutControlItem118
        '
        Me.LayoutControlItem118.Control = Me.iEmailNotificacioLogIntegracioAuto
        resources.ApplyResources(Me.LayoutControlItem118, "LayoutControlItem118")
        Me.LayoutControlItem118.Location = New System.Drawing.Point(0, 26)
        Me.LayoutControlItem118.MaxSize = New System.Drawing.Size(0, 24)
        Me.LayoutControlItem118.MinSize = New System.Drawing.Size(302, 24)
        Me.LayoutControlItem118.Name = "LayoutControlItem118"
        Me.LayoutControlItem118.Size = New System.Drawing.Size(1133, 24)
        Me.LayoutControlItem118.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem118.TextSize = New System.Drawing.Size(244, 13)
        '
        'EmptySpaceItem27
        '
        resources.ApplyResources(Me.EmptySpaceItem27, "EmptySpaceItem27")
        Me.EmptySpaceItem27.Location = New System.Drawing.Point(0, 466)
        Me.EmptySpaceItem27.Name = "EmptySpaceItem27"
        Me.EmptySpaceItem27.Size = New System.Drawing.Size(1157, 68)
        Me.EmptySpaceItem27.TextSize = New System.Drawing.Size(0, 0)
        '
        'tabHorarios
        '
        resources.ApplyResources(Me.tabHorarios, "tabHorarios")
        Me.tabHorarios.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutHorario, Me.LayoutControlItem32})
        Me.tabHorarios.Location = New System.Drawing.Point(0, 0)
        Me.tabHorarios.Name = "tabHorarios"
        Me.tabHorarios.Size = New System.Drawing.Size(1157, 534)
        '
        'LayoutHorario
        '
        resources.ApplyResources(Me.LayoutHorario, "LayoutHorario")
        Me.LayoutHorario.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem33, Me.LayoutControlItem34, Me.LayoutControlItem35})
        Me.LayoutHorario.Location = New System.Drawing.Point(0, 22)
        Me.LayoutHorario.Name = "LayoutHorario"
        Me.LayoutHorario.OptionsItemText.TextAlignMode = DevExpress.XtraLayout.TextAlignModeGroup.AlignLocal
        Me.LayoutHorario.Size = New System.Drawing.Size(1157, 512)
        '
        'LayoutControlItem33
        '
        Me.LayoutControlItem33.Control = Me.GridHorarios
        resources.ApplyResources(Me.LayoutControlItem33, "LayoutControlItem33")
        Me.LayoutControlItem33.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem33.Name = "LayoutControlItem33"
        Me.LayoutControlItem33.Size = New System.Drawing.Size(1133, 444)
        Me.LayoutControlItem33.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem33.TextToControlDistance = 0
        Me.LayoutControlItem33.TextVisible = False
        '
        'LayoutControlItem34
        '
        Me.LayoutControlItem34.Control = Me.iPrimerDiaLaborable
        resources.ApplyResources(Me.LayoutControlItem34, "LayoutControlItem34")
        Me.LayoutControlItem34.Location = New System.Drawing.Point(0, 444)
        Me.LayoutControlItem34.Name = "LayoutControlItem34"
        Me.LayoutControlItem34.Size = New System.Drawing.Size(419, 24)
        Me.LayoutControlItem34.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem34.TextSize = New System.Drawing.Size(117, 13)
        Me.LayoutControlItem34.TextToControlDistance = 5
        '
        'LayoutControlItem35
        '
        Me.LayoutControlItem35.Control = Me.iPrimeraSetmanaLaborable
        resources.ApplyResources(Me.LayoutControlItem35, "LayoutControlItem35")
        Me.LayoutControlItem35.Location = New System.Drawing.Point(419, 444)
        Me.LayoutControlItem35.Name = "LayoutControlItem35"
        Me.LayoutControlItem35.Size = New System.Drawing.Size(714, 24)
        Me.LayoutControlItem35.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem35.TextSize = New System.Drawing.Size(256, 13)
        Me.LayoutControlItem35.TextToControlDistance = 5
        '
        'LayoutControlItem32
        '
        Me.LayoutControlItem32.Control = Me.chkHorariNocturn
        resources.ApplyResources(Me.LayoutControlItem32, "LayoutControlItem32")
        Me.LayoutControlItem32.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem32.Name = "LayoutControlItem32"
        Me.LayoutControlItem32.Size = New System.Drawing.Size(1157, 22)
        Me.LayoutControlItem32.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem32.TextToControlDistance = 0
        Me.LayoutControlItem32.TextVisible = False
        '
        'Infracciones
        '
        resources.ApplyResources(Me.Infracciones, "Infracciones")
        Me.Infracciones.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup22})
        Me.Infracciones.Location = New System.Drawing.Point(0, 0)
        Me.Infracciones.Name = "Infracciones"
        Me.Infracciones.Size = New System.Drawing.Size(1157, 534)
        '
        'LayoutControlGroup22
        '
        resources.ApplyResources(Me.LayoutControlGroup22, "LayoutControlGroup22")
        Me.LayoutControlGroup22.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem50, Me.LayoutControlItem46, Me.EmptySpaceItem23, Me.EmptySpaceItem2, Me.LayoutControlItem86, Me.LayoutControlItem87, Me.EmptySpaceItem31, Me.LayoutControlItem89, Me.EmptySpaceItem32, Me.LayoutControlItem122})
        Me.LayoutControlGroup22.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup22.Name = "LayoutControlGroup22"
        Me.LayoutControlGroup22.Size = New System.Drawing.Size(1157, 534)
        '
        'LayoutControlItem50
        '
        Me.LayoutControlItem50.Control = Me.MemoEdit1
        resources.ApplyResources(Me.LayoutControlItem50, "LayoutControlItem50")
        Me.LayoutControlItem50.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem50.MinSize = New System.Drawing.Size(21, 27)
        Me.LayoutControlItem50.Name = "LayoutControlItem50"
        Me.LayoutControlItem50.Size = New System.Drawing.Size(1133, 93)
        Me.LayoutControlItem50.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem50.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem50.TextToControlDistance = 0
        Me.LayoutControlItem50.TextVisible = False
        '
        'LayoutControlItem46
        '
        Me.LayoutControlItem46.Control = Me.cboBaremoSancionador
        resources.ApplyResources(Me.LayoutControlItem46, "LayoutControlItem46")
        Me.LayoutControlItem46.Location = New System.Drawing.Point(0, 93)
        Me.LayoutControlItem46.Name = "LayoutControlItem46"
        Me.LayoutControlItem46.Size = New System.Drawing.Size(610, 24)
        Me.LayoutControlItem46.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem46.TextSize = New System.Drawing.Size(101, 13)
        Me.LayoutControlItem46.TextToControlDistance = 5
        '
        'EmptySpaceItem23
        '
        resources.ApplyResources(Me.EmptySpaceItem23, "EmptySpaceItem23")
        Me.EmptySpaceItem23.Location = New System.Drawing.Point(610, 93)
        Me.EmptySpaceItem23.Name = "EmptySpaceItem23"
        Me.EmptySpaceItem23.Size = New System.Drawing.Size(523, 24)
        Me.EmptySpaceItem23.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem2
        '
        resources.ApplyResources(Me.EmptySpaceItem2, "EmptySpaceItem2")
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(0, 223)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(1133, 267)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem86
        '
        Me.LayoutControlItem86.Control = Me.chkUnificarDescansos
        resources.ApplyResources(Me.LayoutControlItem86, "LayoutControlItem86")
        Me.LayoutControlItem86.Location = New System.Drawing.Point(0, 141)
        Me.LayoutControlItem86.Name = "LayoutControlItem86"
        Me.LayoutControlItem86.Size = New System.Drawing.Size(1133, 24)
        Me.LayoutControlItem86.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem86.TextToControlDistance = 0
        Me.LayoutControlItem86.TextVisible = False
        '
        'LayoutControlItem87
        '
        Me.LayoutControlItem87.Control = Me.chkIslaNoSuperior2300M2
        resources.ApplyResources(Me.LayoutControlItem87, "LayoutControlItem87")
        Me.LayoutControlItem87.Location = New System.Drawing.Point(0, 165)
        Me.LayoutControlItem87.Name = "LayoutControlItem87"
        Me.LayoutControlItem87.Size = New System.Drawing.Size(1133, 24)
        Me.LayoutControlItem87.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem87.TextToControlDistance = 0
        Me.LayoutControlItem87.TextVisible = False
        '
        'EmptySpaceItem31
        '
        resources.ApplyResources(Me.EmptySpaceItem31, "EmptySpaceItem31")
        Me.EmptySpaceItem31.Location = New System.Drawing.Point(0, 213)
        Me.EmptySpaceItem31.Name = "EmptySpaceItem31"
        Me.EmptySpaceItem31.Size = New System.Drawing.Size(1133, 10)
        Me.EmptySpaceItem31.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem89
        '
        Me.LayoutControlItem89.Control = Me.cboPaisCompany
        resources.ApplyResources(Me.LayoutControlItem89, "LayoutControlItem89")
        Me.LayoutControlItem89.Location = New System.Drawing.Point(0, 117)
        Me.LayoutControlItem89.Name = "LayoutControlItem89"
        Me.LayoutControlItem89.Size = New System.Drawing.Size(610, 24)
        Me.LayoutControlItem89.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem89.TextSize = New System.Drawing.Size(100, 20)
        Me.LayoutControlItem89.TextToControlDistance = 5
        '
        'EmptySpaceItem32
        '
        resources.ApplyResources(Me.EmptySpaceItem32, "EmptySpaceItem32")
        Me.EmptySpaceItem32.Location = New System.Drawing.Point(610, 117)
        Me.EmptySpaceItem32.Name = "EmptySpaceItem32"
        Me.EmptySpaceItem32.Size = New System.Drawing.Size(523, 24)
        Me.EmptySpaceItem32.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem122
        '
        Me.LayoutControlItem122.Control = Me.chkNoShowReportInfraccionsEmpty
        resources.ApplyResources(Me.LayoutControlItem122, "LayoutControlItem122")
        Me.LayoutControlItem122.Location = New System.Drawing.Point(0, 189)
        Me.LayoutControlItem122.Name = "LayoutControlItem122"
        Me.LayoutControlItem122.Size = New System.Drawing.Size(1133, 24)
        Me.LayoutControlItem122.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem122.TextToControlDistance = 0
        Me.LayoutControlItem122.TextVisible = False
        '
        'tabAvisos
        '
        resources.ApplyResources(Me.tabAvisos, "tabAvisos")
        Me.tabAvisos.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup24})
        Me.tabAvisos.Location = New System.Drawing.Point(0, 0)
        Me.tabAvisos.Name = "tabAvisos"
        Me.tabAvisos.OptionsItemText.TextAlignMode = DevExpress.XtraLayout.TextAlignModeGroup.AlignLocal
        Me.tabAvisos.Size = New System.Drawing.Size(1157, 534)
        '
        'LayoutControlGroup24
        '
        resources.ApplyResources(Me.LayoutControlGroup24, "LayoutControlGroup24")
        Me.LayoutControlGroup24.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem53, Me.LayoutControlItem52, Me.LayoutControlItem51, Me.EmptySpaceItem14, Me.EmptySpaceItem15, Me.EmptySpaceItem16, Me.LayoutControlItem54, Me.LayoutControlItem55, Me.EmptySpaceItem18, Me.EmptySpaceItem17, Me.EmptySpaceItem6})
        Me.LayoutControlGroup24.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup24.Name = "LayoutControlGroup24"
        Me.LayoutControlGroup24.OptionsItemText.TextAlignMode = DevExpress.XtraLayout.TextAlignModeGroup.AlignLocal
        Me.LayoutControlGroup24.Size = New System.Drawing.Size(1157, 534)
        '
        'LayoutControlItem53
        '
        Me.LayoutControlItem53.Control = Me.te_ShowInfoHight
        resources.ApplyResources(Me.LayoutControlItem53, "LayoutControlItem53")
        Me.LayoutControlItem53.Location = New System.Drawing.Point(0, 62)
        Me.LayoutControlItem53.MaxSize = New System.Drawing.Size(447, 31)
        Me.LayoutControlItem53.MinSize = New System.Drawing.Size(447, 31)
        Me.LayoutControlItem53.Name = "LayoutControlItem53"
        Me.LayoutControlItem53.Size = New System.Drawing.Size(447, 31)
        Me.LayoutControlItem53.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem53.TextSize = New System.Drawing.Size(381, 13)
        '
        'LayoutControlItem52
        '
        Me.LayoutControlItem52.Control = Me.te_ShowInfoMiddle
        resources.ApplyResources(Me.LayoutControlItem52, "LayoutControlItem52")
        Me.LayoutControlItem52.Location = New System.Drawing.Point(0, 31)
        Me.LayoutControlItem52.MaxSize = New System.Drawing.Size(447, 31)
        Me.LayoutControlItem52.MinSize = New System.Drawing.Size(447, 31)
        Me.LayoutControlItem52.Name = "LayoutControlItem52"
        Me.LayoutControlItem52.Size = New System.Drawing.Size(447, 31)
        Me.LayoutControlItem52.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem52.TextSize = New System.Drawing.Size(381, 13)
        '
        'LayoutControlItem51
        '
        Me.LayoutControlItem51.Control = Me.te_ShowInfoLow
        resources.ApplyResources(Me.LayoutControlItem51, "LayoutControlItem51")
        Me.LayoutControlItem51.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem51.MaxSize = New System.Drawing.Size(447, 31)
        Me.LayoutControlItem51.MinSize = New System.Drawing.Size(447, 31)
        Me.LayoutControlItem51.Name = "LayoutControlItem51"
        Me.LayoutControlItem51.Size = New System.Drawing.Size(447, 31)
        Me.LayoutControlItem51.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem51.TextSize = New System.Drawing.Size(381, 13)
        '
        'EmptySpaceItem14
        '
        resources.ApplyResources(Me.EmptySpaceItem14, "EmptySpaceItem14")
        Me.EmptySpaceItem14.Location = New System.Drawing.Point(447, 0)
        Me.EmptySpaceItem14.Name = "EmptySpaceItem14"
        Me.EmptySpaceItem14.Size = New System.Drawing.Size(686, 31)
        Me.EmptySpaceItem14.TextSize = New System.Drawing.Size(381, 0)
        Me.EmptySpaceItem14.TextVisible = True
        '
        'EmptySpaceItem15
        '
        resources.ApplyResources(Me.EmptySpaceItem15, "EmptySpaceItem15")
        Me.EmptySpaceItem15.Location = New System.Drawing.Point(447, 31)
        Me.EmptySpaceItem15.Name = "EmptySpaceItem15"
        Me.EmptySpaceItem15.Size = New System.Drawing.Size(686, 31)
        Me.EmptySpaceItem15.TextSize = New System.Drawing.Size(381, 0)
        Me.EmptySpaceItem15.TextVisible = True
        '
        'EmptySpaceItem16
        '
        resources.ApplyResources(Me.EmptySpaceItem16, "EmptySpaceItem16")
        Me.EmptySpaceItem16.Location = New System.Drawing.Point(447, 62)
        Me.EmptySpaceItem16.Name = "EmptySpaceItem16"
        Me.EmptySpaceItem16.Size = New System.Drawing.Size(686, 31)
        Me.EmptySpaceItem16.TextSize = New System.Drawing.Size(381, 0)
        Me.EmptySpaceItem16.TextVisible = True
        '
        'LayoutControlItem54
        '
        Me.LayoutControlItem54.Control = Me.te_maxXOF
        resources.ApplyResources(Me.LayoutControlItem54, "LayoutControlItem54")
        Me.LayoutControlItem54.Location = New System.Drawing.Point(0, 93)
        Me.LayoutControlItem54.MaxSize = New System.Drawing.Size(326, 31)
        Me.LayoutControlItem54.MinSize = New System.Drawing.Size(326, 31)
        Me.LayoutControlItem54.Name = "LayoutControlItem54"
        Me.LayoutControlItem54.Size = New System.Drawing.Size(326, 31)
        Me.LayoutControlItem54.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem54.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem54.TextSize = New System.Drawing.Size(259, 13)
        Me.LayoutControlItem54.TextToControlDistance = 5
        '
        'LayoutControlItem55
        '
        Me.LayoutControlItem55.Control = Me.te_maxVEH
        resources.ApplyResources(Me.LayoutControlItem55, "LayoutControlItem55")
        Me.LayoutControlItem55.Location = New System.Drawing.Point(0, 124)
        Me.LayoutControlItem55.MaxSize = New System.Drawing.Size(326, 31)
        Me.LayoutControlItem55.MinSize = New System.Drawing.Size(326, 31)
        Me.LayoutControlItem55.Name = "LayoutControlItem55"
        Me.LayoutControlItem55.Size = New System.Drawing.Size(326, 31)
        Me.LayoutControlItem55.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem55.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem55.TextSize = New System.Drawing.Size(260, 13)
        Me.LayoutControlItem55.TextToControlDistance = 5
        '
        'EmptySpaceItem18
        '
        resources.ApplyResources(Me.EmptySpaceItem18, "EmptySpaceItem18")
        Me.EmptySpaceItem18.Location = New System.Drawing.Point(326, 124)
        Me.EmptySpaceItem18.Name = "EmptySpaceItem18"
        Me.EmptySpaceItem18.Size = New System.Drawing.Size(807, 31)
        Me.EmptySpaceItem18.TextSize = New System.Drawing.Size(381, 0)
        Me.EmptySpaceItem18.TextVisible = True
        '
        'EmptySpaceItem17
        '
        resources.ApplyResources(Me.EmptySpaceItem17, "EmptySpaceItem17")
        Me.EmptySpaceItem17.Location = New System.Drawing.Point(326, 93)
        Me.EmptySpaceItem17.Name = "EmptySpaceItem17"
        Me.EmptySpaceItem17.Size = New System.Drawing.Size(807, 31)
        Me.EmptySpaceItem17.TextSize = New System.Drawing.Size(381, 0)
        Me.EmptySpaceItem17.TextVisible = True
        '
        'EmptySpaceItem6
        '
        resources.ApplyResources(Me.EmptySpaceItem6, "EmptySpaceItem6")
        Me.EmptySpaceItem6.Location = New System.Drawing.Point(0, 155)
        Me.EmptySpaceItem6.Name = "EmptySpaceItem6"
        Me.EmptySpaceItem6.Size = New System.Drawing.Size(1133, 335)
        Me.EmptySpaceItem6.TextSize = New System.Drawing.Size(0, 0)
        '
        'Colores
        '
        resources.ApplyResources(Me.Colores, "Colores")
        Me.Colores.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup6, Me.LayoutControlGroup7, Me.LayoutControlItem1, Me.EmptySpaceItem7})
        Me.Colores.Location = New System.Drawing.Point(0, 0)
        Me.Colores.Name = "Colores"
        Me.Colores.OptionsItemText.TextAlignMode = DevExpress.XtraLayout.TextAlignModeGroup.AlignLocal
        Me.Colores.Size = New System.Drawing.Size(1157, 534)
        '
        'LayoutControlGroup6
        '
        resources.ApplyResources(Me.LayoutControlGroup6, "LayoutControlGroup6")
        Me.LayoutControlGroup6.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.EmptySpaceItem4, Me.LayoutControlItem8, Me.LayoutControlItem65, Me.EmptySpaceItem3, Me.LayoutControlItem10, Me.LayoutControlItem66, Me.EmptySpaceItem11, Me.LayoutControlItem12, Me.LayoutControlItem67, Me.EmptySpaceItem12, Me.EmptySpaceItem25, Me.LayoutControlItem9, Me.LayoutControlItem68, Me.EmptySpaceItem26, Me.LayoutControlItem11, Me.LayoutControlItem69})
        Me.LayoutControlGroup6.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup6.Name = "LayoutControlGroup6"
        Me.LayoutControlGroup6.Size = New System.Drawing.Size(1157, 204)
        '
        'EmptySpaceItem4
        '
        resources.ApplyResources(Me.EmptySpaceItem4, "EmptySpaceItem4")
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(0, 0)
        Me.EmptySpaceItem4.MaxSize = New System.Drawing.Size(0, 40)
        Me.EmptySpaceItem4.MinSize = New System.Drawing.Size(10, 40)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(1133, 40)
        Me.EmptySpaceItem4.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(102, 0)
        Me.EmptySpaceItem4.TextVisible = True
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.iColorDrive
        resources.ApplyResources(Me.LayoutControlItem8, "LayoutControlItem8")
        Me.LayoutControlItem8.Location = New System.Drawing.Point(190, 40)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(416, 24)
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(102, 13)
        '
        'LayoutControlItem65
        '
        Me.LayoutControlItem65.Control = Me.iColorDriveText
        resources.ApplyResources(Me.LayoutControlItem65, "LayoutControlItem65")
        Me.LayoutControlItem65.Location = New System.Drawing.Point(606, 40)
        Me.LayoutControlItem65.Name = "LayoutControlItem65"
        Me.LayoutControlItem65.Size = New System.Drawing.Size(527, 24)
        Me.LayoutControlItem65.TextSize = New System.Drawing.Size(102, 13)
        '
        'EmptySpaceItem3
        '
        resources.ApplyResources(Me.EmptySpaceItem3, "EmptySpaceItem3")
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(0, 40)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(190, 24)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(102, 0)
        Me.EmptySpaceItem3.TextVisible = True
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.iColorPause
        resources.ApplyResources(Me.LayoutControlItem10, "LayoutControlItem10")
        Me.LayoutControlItem10.Location = New System.Drawing.Point(190, 64)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(416, 24)
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(102, 13)
        '
        'LayoutControlItem66
        '
        Me.LayoutControlItem66.Control = Me.iColorPauseText
        resources.ApplyResources(Me.LayoutControlItem66, "LayoutControlItem66")
        Me.LayoutControlItem66.Location = New System.Drawing.Point(606, 64)
        Me.LayoutControlItem66.Name = "LayoutControlItem66"
        Me.LayoutControlItem66.Size = New System.Drawing.Size(527, 24)
        Me.LayoutControlItem66.TextSize = New System.Drawing.Size(102, 13)
        '
        'EmptySpaceItem11
        '
        resources.ApplyResources(Me.EmptySpaceItem11, "EmptySpaceItem11")
        Me.EmptySpaceItem11.Location = New System.Drawing.Point(0, 64)
        Me.EmptySpaceItem11.Name = "EmptySpaceItem11"
        Me.EmptySpaceItem11.Size = New System.Drawing.Size(190, 24)
        Me.EmptySpaceItem11.TextSize = New System.Drawing.Size(102, 0)
        Me.EmptySpaceItem11.TextVisible = True
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.iColorNoCard
        resources.ApplyResources(Me.LayoutControlItem12, "LayoutControlItem12")
        Me.LayoutControlItem12.Location = New System.Drawing.Point(190, 88)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(416, 24)
    End Sub

End Class
