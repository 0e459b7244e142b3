Partial Public Class frmParametrosGenerales
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmParametrosGenerales))
        Me.MemoEdit1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MemoEdit1.Properties.Appearance.Options.UseFont = True
        Me.MemoEdit1.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.MemoEdit1.Properties.ReadOnly = True
        Me.MemoEdit1.Properties.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.MemoEdit1.StyleController = Me.LayoutControl1
        Me.iPathBackupSQL.AllowDrop = True
        resources.ApplyResources(Me.iPathBackupSQL, "iPathBackupSQL")
        Me.iPathBackupSQL.Name = "iPathBackupSQL"
        Me.iPathBackupSQL.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.iPathBackupSQL.StyleController = Me.LayoutControl1
        resources.ApplyResources(Me.iDBType, "iDBType")
        Me.iDBType.Name = "iDBType"
        Me.iDBType.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(resources.GetObject("iDBType.Properties.Items"), resources.GetString("iDBType.Properties.Items1")), New DevExpress.XtraEditors.Controls.RadioGroupItem(resources.GetObject("iDBType.Properties.Items2"), resources.GetString("iDBType.Properties.Items3")), New DevExpress.XtraEditors.Controls.RadioGroupItem(resources.GetObject("iDBType.Properties.Items4"), resources.GetString("iDBType.Properties.Items5")), New DevExpress.XtraEditors.Controls.RadioGroupItem(resources.GetObject("iDBType.Properties.Items6"), resources.GetString("iDBType.Properties.Items7"))})
        Me.iDBType.StyleController = Me.LayoutControl1
        Me.iPathBackupAccess.AllowDrop = True
        resources.ApplyResources(Me.iPathBackupAccess, "iPathBackupAccess")
        Me.iPathBackupAccess.Name = "iPathBackupAccess"
        Me.iPathBackupAccess.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.iPathBackupAccess.StyleController = Me.LayoutControl1
        resources.ApplyResources(Me.iPassword, "iPassword")
        Me.iPassword.Name = "iPassword"
        Me.iPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.iPassword.StyleController = Me.LayoutControl1
        resources.ApplyResources(Me.iDatabaseName, "iDatabaseName")
        Me.iDatabaseName.Name = "iDatabaseName"
        Me.iDatabaseName.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.iDatabaseName.StyleController = Me.LayoutControl1
        resources.ApplyResources(Me.iUserName, "iUserName")
        Me.iUserName.Name = "iUserName"
        Me.iUserName.StyleController = Me.LayoutControl1
        resources.ApplyResources(Me.iAutenticationMode, "iAutenticationMode")
        Me.iAutenticationMode.Name = "iAutenticationMode"
        Me.iAutenticationMode.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.iAutenticationMode.Properties.Appearance.Options.UseBackColor = True
        Me.iAutenticationMode.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(resources.GetObject("iAutenticationMode.Properties.Items"), resources.GetString("iAutenticationMode.Properties.Items1")), New DevExpress.XtraEditors.Controls.RadioGroupItem(resources.GetObject("iAutenticationMode.Properties.Items2"), resources.GetString("iAutenticationMode.Properties.Items3"))})
        Me.iAutenticationMode.StyleController = Me.LayoutControl1
        resources.ApplyResources(Me.iDataBaseNameSQL, "iDataBaseNameSQL")
        Me.iDataBaseNameSQL.Name = "iDataBaseNameSQL"
        Me.iDataBaseNameSQL.StyleController = Me.LayoutControl1
        resources.ApplyResources(Me.iServerName, "iServerName")
        Me.iServerName.Name = "iServerName"
        Me.iServerName.StyleController = Me.LayoutControl1
        resources.ApplyResources(Me.btnDefaultIMGDef, "btnDefaultIMGDef")
        Me.btnDefaultIMGDef.Name = "btnDefaultIMGDef"
        Me.btnDefaultIMGDef.StyleController = Me.LayoutControl1
        resources.ApplyResources(Me.LabelControl3, "LabelControl3")
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.StyleController = Me.LayoutControl1
        resources.ApplyResources(Me.btnDefaultIMGTemp, "btnDefaultIMGTemp")
        Me.btnDefaultIMGTemp.Name = "btnDefaultIMGTemp"
        Me.btnDefaultIMGTemp.StyleController = Me.LayoutControl1
        resources.ApplyResources(Me.LabelControl1, "LabelControl1")
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.StyleController = Me.LayoutControl1
        resources.ApplyResources(Me.MemoEdit3, "MemoEdit3")
        Me.MemoEdit3.Name = "MemoEdit3"
        Me.MemoEdit3.Properties.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MemoEdit3.Properties.Appearance.Options.UseBackColor = True
        Me.MemoEdit3.Properties.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.MemoEdit3.StyleController = Me.LayoutControl1
        resources.ApplyResources(Me.iPathIMGDef, "iPathIMGDef")
        Me.iPathIMGDef.Name = "iPathIMGDef"
        Me.iPathIMGDef.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.iPathIMGDef.StyleController = Me.LayoutControl1
        resources.ApplyResources(Me.iPathIMGTemp, "iPathIMGTemp")
        Me.iPathIMGTemp.Name = "iPathIMGTemp"
        Me.iPathIMGTemp.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.iPathIMGTemp.StyleController = Me.LayoutControl1
        resources.ApplyResources(Me.iSerial_BitsParada, "iSerial_BitsParada")
        Me.iSerial_BitsParada.Name = "iSerial_BitsParada"
        Me.iSerial_BitsParada.Properties.Columns = 2
        Me.iSerial_BitsParada.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(resources.GetObject("iSerial_BitsParada.Properties.Items"), resources.GetString("iSerial_BitsParada.Properties.Items1")), New DevExpress.XtraEditors.Controls.RadioGroupItem(resources.GetObject("iSerial_BitsParada.Properties.Items2"), resources.GetString("iSerial_BitsParada.Properties.Items3"))})
        Me.iSerial_BitsParada.StyleController = Me.LayoutControl1
        resources.ApplyResources(Me.iSerial_BitsDatos, "iSerial_BitsDatos")
        Me.iSerial_BitsDatos.Name = "iSerial_BitsDatos"
        Me.iSerial_BitsDatos.Properties.Columns = 2
        Me.iSerial_BitsDatos.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(resources.GetObject("iSerial_BitsDatos.Properties.Items"), resources.GetString("iSerial_BitsDatos.Properties.Items1")), New DevExpress.XtraEditors.Controls.RadioGroupItem(resources.GetObject("iSerial_BitsDatos.Properties.Items2"), resources.GetString("iSerial_BitsDatos.Properties.Items3"))})
        Me.iSerial_BitsDatos.StyleController = Me.LayoutControl1
        resources.ApplyResources(Me.iSerial_Paridad, "iSerial_Paridad")
        Me.iSerial_Paridad.Name = "iSerial_Paridad"
        Me.iSerial_Paridad.Properties.Columns = 2
        Me.iSerial_Paridad.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(resources.GetString("iSerial_Paridad.Properties.Items"), resources.GetString("iSerial_Paridad.Properties.Items1")), New DevExpress.XtraEditors.Controls.RadioGroupItem(resources.GetString("iSerial_Paridad.Properties.Items2"), resources.GetString("iSerial_Paridad.Properties.Items3")), New DevExpress.XtraEditors.Controls.RadioGroupItem(resources.GetString("iSerial_Paridad.Properties.Items4"), resources.GetString("iSerial_Paridad.Properties.Items5")), New DevExpress.XtraEditors.Controls.RadioGroupItem(resources.GetString("iSerial_Paridad.Properties.Items6"), resources.GetString("iSerial_Paridad.Properties.Items7")), New DevExpress.XtraEditors.Controls.RadioGroupItem(resources.GetString("iSerial_Paridad.Properties.Items8"), resources.GetString("iSerial_Paridad.Properties.Items9"))})
        Me.iSerial_Paridad.StyleController = Me.LayoutControl1
        resources.ApplyResources(Me.iSerial_Velocidad, "iSerial_Velocidad")
        Me.iSerial_Velocidad.Name = "iSerial_Velocidad"
        Me.iSerial_Velocidad.Properties.Columns = 2
        Me.iSerial_Velocidad.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(resources.GetObject("iSerial_Velocidad.Properties.Items"), resources.GetString("iSerial_Velocidad.Properties.Items1")), New DevExpress.XtraEditors.Controls.RadioGroupItem(resources.GetObject("iSerial_Velocidad.Properties.Items2"), resources.GetString("iSerial_Velocidad.Properties.Items3")), New DevExpress.XtraEditors.Controls.RadioGroupItem(resources.GetObject("iSerial_Velocidad.Properties.Items4"), resources.GetString("iSerial_Velocidad.Properties.Items5")), New DevExpress.XtraEditors.Controls.RadioGroupItem(resources.GetObject("iSerial_Velocidad.Properties.Items6"), resources.GetString("iSerial_Velocidad.Properties.Items7"))})
        Me.iSerial_Velocidad.StyleController = Me.LayoutControl1
        resources.ApplyResources(Me.iSerial_Puerto, "iSerial_Puerto")
        Me.iSerial_Puerto.Name = "iSerial_Puerto"
        Me.iSerial_Puerto.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iSerial_Puerto.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iSerial_Puerto.StyleController = Me.LayoutControl1
        resources.ApplyResources(Me.btnRestoreColors, "btnRestoreColors")
        Me.btnRestoreColors.Name = "btnRestoreColors"
        Me.btnRestoreColors.StyleController = Me.LayoutControl1
        resources.ApplyResources(Me.iColorWorkText, "iColorWorkText")
        Me.iColorWorkText.Name = "iColorWorkText"
        Me.iColorWorkText.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iColorWorkText.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iColorWorkText.StyleController = Me.LayoutControl1
        resources.ApplyResources(Me.iColorNoCardText, "iColorNoCardText")
        Me.iColorNoCardText.Name = "iColorNoCardText"
        Me.iColorNoCardText.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iColorNoCardText.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iColorNoCardText.StyleController = Me.LayoutControl1
        resources.ApplyResources(Me.iColorPauseText, "iColorPauseText")
        Me.iColorPauseText.Name = "iColorPauseText"
        Me.iColorPauseText.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iColorPauseText.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iColorPauseText.StyleController = Me.LayoutControl1
        resources.ApplyResources(Me.iColorDriveText, "iColorDriveText")
        Me.iColorDriveText.Name = "iColorDriveText"
        Me.iColorDriveText.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iColorDriveText.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iColorDriveText.StyleController = Me.LayoutControl1
        resources.ApplyResources(Me.iColorNoCard, "iColorNoCard")
        Me.iColorNoCard.Name = "iColorNoCard"
        Me.iColorNoCard.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iColorNoCard.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iColorNoCard.StyleController = Me.LayoutControl1
        resources.ApplyResources(Me.iColorInfrIncidencia, "iColorInfrIncidencia")
        Me.iColorInfrIncidencia.Name = "iColorInfrIncidencia"
        Me.iColorInfrIncidencia.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iColorInfrIncidencia.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iColorInfrIncidencia.StyleController = Me.LayoutControl1
        resources.ApplyResources(Me.iColorInfrMGrave, "iColorInfrMGrave")
        Me.iColorInfrMGrave.Name = "iColorInfrMGrave"
        Me.iColorInfrMGrave.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iColorInfrMGrave.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iColorInfrMGrave.StyleController = Me.LayoutControl1
        resources.ApplyResources(Me.iColorInfrGrave, "iColorInfrGrave")
        Me.iColorInfrGrave.Name = "iColorInfrGrave"
        Me.iColorInfrGrave.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iColorInfrGrave.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iColorInfrGrave.StyleController = Me.LayoutControl1
        resources.ApplyResources(Me.iColorInfrLeve, "iColorInfrLeve")
        Me.iColorInfrLeve.Name = "iColorInfrLeve"
        Me.iColorInfrLeve.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iColorInfrLeve.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iColorInfrLeve.Properties.ShowSystemColors = False
        Me.iColorInfrLeve.StyleController = Me.LayoutControl1
        resources.ApplyResources(Me.iColorAvailable, "iColorAvailable")
        Me.iColorAvailable.Name = "iColorAvailable"
        Me.iColorAvailable.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iColorAvailable.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iColorAvailable.StyleController = Me.LayoutControl1
        resources.ApplyResources(Me.iColorPause, "iColorPause")
        Me.iColorPause.Name = "iColorPause"
        Me.iColorPause.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iColorPause.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iColorPause.StyleController = Me.LayoutControl1
        resources.ApplyResources(Me.iColorWork, "iColorWork")
        Me.iColorWork.Name = "iColorWork"
        Me.iColorWork.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iColorWork.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iColorWork.StyleController = Me.LayoutControl1
        resources.ApplyResources(Me.iColorDrive, "iColorDrive")
        Me.iColorDrive.Name = "iColorDrive"
        Me.iColorDrive.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iColorDrive.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iColorDrive.Properties.ShowSystemColors = False
        Me.iColorDrive.StyleController = Me.LayoutControl1
        resources.ApplyResources(Me.LayoutControlGroup1, "LayoutControlGroup1")
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.TabGeneral, Me.LayoutControlItem58, Me.EmptySpaceItem9, Me.LayoutControlItem57})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(1201, 627)
        Me.LayoutControlGroup1.TextVisible = False
        resources.ApplyResources(Me.TabGeneral, "TabGeneral")
        Me.TabGeneral.Location = New System.Drawing.Point(0, 0)
        Me.TabGeneral.Name = "TabGeneral"
        Me.TabGeneral.SelectedTabPage = Me.tabBaseDatos
        Me.TabGeneral.SelectedTabPageIndex = 1
        Me.TabGeneral.Size = New System.Drawing.Size(1181, 579)
        Me.TabGeneral.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.tabFicheros, Me.tabBaseDatos, Me.tabHorarios, Me.Infracciones, Me.tabAvisos, Me.Colores, Me.DiscosAnalogicos, Me.tabSeguridad, Me.tabEntorno, Me.TabDescarreguesRemotes})
        resources.ApplyResources(Me.tabBaseDatos, "tabBaseDatos")
        Me.tabBaseDatos.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.iPanelSQL, Me.LayoutControlGroup10, Me.iPanelAccess, Me.LayoutControlGroup4, Me.EmptySpaceItem29, Me.LayoutControlGroup3})
        Me.tabBaseDatos.Location = New System.Drawing.Point(0, 0)
        Me.tabBaseDatos.Name = "tabBaseDatos"
        Me.tabBaseDatos.OptionsItemText.TextAlignMode = DevExpress.XtraLayout.TextAlignModeGroup.AlignLocal
        Me.tabBaseDatos.Size = New System.Drawing.Size(1157, 534)
        resources.ApplyResources(Me.iPanelSQL, "iPanelSQL")
        Me.iPanelSQL.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem17, Me.layoutDBType, Me.LayoutControlItem21, Me.LayoutControlItem22, Me.LayoutControlItem18, Me.LayoutControlItem25, Me.LayoutPuertoTCP})
        Me.iPanelSQL.Location = New System.Drawing.Point(0, 132)
        Me.iPanelSQL.Name = "iPanelSQL"
        Me.iPanelSQL.OptionsItemText.TextAlignMode = DevExpress.XtraLayout.TextAlignModeGroup.AlignLocal
        Me.iPanelSQL.Size = New System.Drawing.Size(1157, 164)
        Me.LayoutControlItem17.Control = Me.iServerName
        resources.ApplyResources(Me.LayoutControlItem17, "LayoutControlItem17")
        Me.LayoutControlItem17.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Size = New System.Drawing.Size(559, 24)
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(151, 13)
        Me.layoutDBType.Control = Me.iAutenticationMode
        resources.ApplyResources(Me.layoutDBType, "layoutDBType")
        Me.layoutDBType.Location = New System.Drawing.Point(0, 24)
        Me.layoutDBType.Name = "layoutDBType"
        Me.layoutDBType.Size = New System.Drawing.Size(559, 72)
        Me.layoutDBType.TextSize = New System.Drawing.Size(151, 13)
        Me.LayoutControlItem21.Control = Me.iUserName
        resources.ApplyResources(Me.LayoutControlItem21, "LayoutControlItem21")
        Me.LayoutControlItem21.Location = New System.Drawing.Point(559, 48)
        Me.LayoutControlItem21.Name = "LayoutControlItem21"
        Me.LayoutControlItem21.Size = New System.Drawing.Size(574, 24)
        Me.LayoutControlItem21.TextSize = New System.Drawing.Size(151, 13)
        Me.LayoutControlItem22.Control = Me.iPassword
        resources.ApplyResources(Me.LayoutControlItem22, "LayoutControlItem22")
        Me.LayoutControlItem22.Location = New System.Drawing.Point(559, 72)
        Me.LayoutControlItem22.Name = "LayoutControlItem22"
        Me.LayoutControlItem22.Size = New System.Drawing.Size(574, 24)
        Me.LayoutControlItem22.TextSize = New System.Drawing.Size(151, 13)
        Me.LayoutControlItem18.Control = Me.iDataBaseNameSQL
        resources.ApplyResources(Me.LayoutControlItem18, "LayoutControlItem18")
        Me.LayoutControlItem18.Location = New System.Drawing.Point(559, 0)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Size = New System.Drawing.Size(574, 24)
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(151, 13)
        Me.LayoutControlItem25.Control = Me.iPathBackupSQL
        resources.ApplyResources(Me.LayoutControlItem25, "LayoutControlItem25")
        Me.LayoutControlItem25.Location = New System.Drawing.Point(0, 96)
        Me.LayoutControlItem25.Name = "LayoutControlItem25"
        Me.LayoutControlItem25.Size = New System.Drawing.Size(1133, 24)
        Me.LayoutControlItem25.TextSize = New System.Drawing.Size(151, 13)
        Me.LayoutPuertoTCP.Control = Me.iPort
        resources.ApplyResources(Me.LayoutPuertoTCP, "LayoutPuertoTCP")
        Me.LayoutPuertoTCP.Location = New System.Drawing.Point(559, 24)
        Me.LayoutPuertoTCP.Name = "LayoutPuertoTCP"
        Me.LayoutPuertoTCP.Size = New System.Drawing.Size(574, 24)
        Me.LayoutPuertoTCP.TextSize = New System.Drawing.Size(151, 13)
        resources.ApplyResources(Me.LayoutControlGroup10, "LayoutControlGroup10")
        Me.LayoutControlGroup10.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem20, Me.EmptySpaceItem21})
        Me.LayoutControlGroup10.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup10.Name = "LayoutControlGroup10"
        Me.LayoutControlGroup10.Size = New System.Drawing.Size(1157, 132)
        Me.LayoutControlItem20.Control = Me.iDBType
        resources.ApplyResources(Me.LayoutControlItem20, "LayoutControlItem20")
        Me.LayoutControlItem20.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem20.MaxSize = New System.Drawing.Size(0, 88)
        Me.LayoutControlItem20.MinSize = New System.Drawing.Size(204, 88)
        Me.LayoutControlItem20.Name = "LayoutControlItem20"
        Me.LayoutControlItem20.Size = New System.Drawing.Size(559, 88)
        Me.LayoutControlItem20.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem20.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem20.TextSize = New System.Drawing.Size(150, 20)
        Me.LayoutControlItem20.TextToControlDistance = 5
        resources.ApplyResources(Me.EmptySpaceItem21, "EmptySpaceItem21")
        Me.EmptySpaceItem21.Location = New System.Drawing.Point(559, 0)
        Me.EmptySpaceItem21.Name = "EmptySpaceItem21"
        Me.EmptySpaceItem21.Size = New System.Drawing.Size(574, 88)
        Me.EmptySpaceItem21.TextSize = New System.Drawing.Size(0, 0)
        resources.ApplyResources(Me.iPanelAccess, "iPanelAccess")
        Me.iPanelAccess.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem23, Me.LayoutControlItem24})
        Me.iPanelAccess.Location = New System.Drawing.Point(0, 296)
        Me.iPanelAccess.Name = "iPanelAccess"
        Me.iPanelAccess.Size = New System.Drawing.Size(1157, 92)
        Me.iPanelAccess.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        Me.LayoutControlItem23.Control = Me.iDatabaseName
        resources.ApplyResources(Me.LayoutControlItem23, "LayoutControlItem23")
        Me.LayoutControlItem23.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem23.Name = "LayoutControlItem23"
        Me.LayoutControlItem23.Size = New System.Drawing.Size(1133, 24)
        Me.LayoutControlItem23.TextSize = New System.Drawing.Size(151, 13)
        Me.LayoutControlItem24.Control = Me.iPathBackupAccess
        resources.ApplyResources(Me.LayoutControlItem24, "LayoutControlItem24")
        Me.LayoutControlItem24.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem24.Name = "LayoutControlItem24"
        Me.LayoutControlItem24.Size = New System.Drawing.Size(1133, 24)
        Me.LayoutControlItem24.TextSize = New System.Drawing.Size(151, 13)
        resources.ApplyResources(Me.LayoutControlGroup4, "LayoutControlGroup4")
        Me.LayoutControlGroup4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem73, Me.LayoutControlItem72})
        Me.LayoutControlGroup4.Location = New System.Drawing.Point(0, 388)
        Me.LayoutControlGroup4.Name = "LayoutControlGroup4"
        Me.LayoutControlGroup4.Size = New System.Drawing.Size(1157, 68)
        Me.LayoutControlGroup4.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem73.Control = Me.ckDebug
        resources.ApplyResources(Me.LayoutControlItem73, "LayoutControlItem73")
        Me.LayoutControlItem73.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem73.Name = "LayoutControlItem73"
        Me.LayoutControlItem73.Size = New System.Drawing.Size(263, 24)
        Me.LayoutControlItem73.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem73.TextToControlDistance = 0
        Me.LayoutControlItem73.TextVisible = False
        Me.LayoutControlItem72.Control = Me.iPathDebug
        resources.ApplyResources(Me.LayoutControlItem72, "LayoutControlItem72")
        Me.LayoutControlItem72.Location = New System.Drawing.Point(263, 0)
        Me.LayoutControlItem72.Name = "LayoutControlItem72"
        Me.LayoutControlItem72.Size = New System.Drawing.Size(870, 24)
        Me.LayoutControlItem72.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem72.TextSize = New System.Drawing.Size(135, 13)
        Me.LayoutControlItem72.TextToControlDistance = 5
        resources.ApplyResources(Me.EmptySpaceItem29, "EmptySpaceItem29")
        Me.EmptySpaceItem29.Location = New System.Drawing.Point(0, 524)
        Me.EmptySpaceItem29.Name = "EmptySpaceItem29"
        Me.EmptySpaceItem29.Size = New System.Drawing.Size(1157, 10)
        Me.EmptySpaceItem29.TextSize = New System.Drawing.Size(0, 0)
        resources.ApplyResources(Me.LayoutControlGroup3, "LayoutControlGroup3")
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.EmptySpaceItem10, Me.LayoutControlItem7})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 456)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(1157, 68)
        resources.ApplyResources(Me.EmptySpaceItem10, "EmptySpaceItem10")
        Me.EmptySpaceItem10.Location = New System.Drawing.Point(223, 0)
        Me.EmptySpaceItem10.MinSize = New System.Drawing.Size(104, 24)
        Me.EmptySpaceItem10.Name = "EmptySpaceItem10"
        Me.EmptySpaceItem10.Size = New System.Drawing.Size(910, 24)
        Me.EmptySpaceItem10.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.Control = Me.ckMultiplesFTP
        resources.ApplyResources(Me.LayoutControlItem7, "LayoutControlItem7")
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(223, 24)
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextToControlDistance = 0
        Me.LayoutControlItem7.TextVisible = False
        resources.ApplyResources(Me.tabFicheros, "tabFicheros")
        Me.tabFicheros.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup2, Me.groupDestinoFicheros, Me.groupImportacionFicheros, Me.groupLogIntegracioAutomatica, Me.EmptySpaceItem27})
        Me.tabFicheros.Location = New System.Drawing.Point(0, 0)
        Me.tabFicheros.Name = "tabFicheros"
        Me.tabFicheros.Size = New System.Drawing.Size(1157, 534)
        resources.ApplyResources(Me.LayoutControlGroup2, "LayoutControlGroup2")
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2, Me.LayoutControlItem3, Me.LayoutControlItem6, Me.layoutAutoMinutes, Me.LayoutControlItem4, Me.LayoutControlItem26, Me.LayoutControlItem77, Me.LayoutControlItem5, Me.LayoutControlItem81})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(1157, 141)
        Me.LayoutControlItem2.Control = Me.chk_PotReintegrar
        resources.ApplyResources(Me.LayoutControlItem2, "LayoutControlItem2")
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 22)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(553, 22)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        Me.LayoutControlItem3.Control = Me.chk_PotDesintegrar
        resources.ApplyResources(Me.LayoutControlItem3, "LayoutControlItem3")
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 44)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(553, 22)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        Me.LayoutControlItem6.Control = Me.chk_IntegracioAutomaticaTimer
        resources.ApplyResources(Me.LayoutControlItem6, "LayoutControlItem6")
        Me.LayoutControlItem6.Location = New System.Drawing.Point(553, 66)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(477, 31)
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextToControlDistance = 0
        Me.LayoutControlItem6.TextVisible = False
        Me.layoutAutoMinutes.Control = Me.autoMinutes
        resources.ApplyResources(Me.layoutAutoMinutes, "layoutAutoMinutes")
        Me.layoutAutoMinutes.Location = New System.Drawing.Point(1030, 66)
        Me.layoutAutoMinutes.MaxSize = New System.Drawing.Size(103, 31)
        Me.layoutAutoMinutes.MinSize = New System.Drawing.Size(103, 31)
        Me.layoutAutoMinutes.Name = "layoutAutoMinutes"
        Me.layoutAutoMinutes.Size = New System.Drawing.Size(103, 31)
        Me.layoutAutoMinutes.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.layoutAutoMinutes.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.layoutAutoMinutes.TextLocation = DevExpress.Utils.Locations.Right
        Me.layoutAutoMinutes.TextSize = New System.Drawing.Size(37, 13)
        Me.layoutAutoMinutes.TextToControlDistance = 5
        Me.LayoutControlItem4.Control = Me.chk_ExportarComprimido
        resources.ApplyResources(Me.LayoutControlItem4, "LayoutControlItem4")
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 66)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(553, 31)
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        Me.LayoutControlItem26.Control = Me.chk_CustodiaFitxers
        resources.ApplyResources(Me.LayoutControlItem26, "LayoutControlItem26")
        Me.LayoutControlItem26.Location = New System.Drawing.Point(553, 0)
        Me.LayoutControlItem26.Name = "LayoutControlItem26"
        Me.LayoutControlItem26.Size = New System.Drawing.Size(580, 22)
        Me.LayoutControlItem26.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem26.TextToControlDistance = 0
        Me.LayoutControlItem26.TextVisible = False
        Me.LayoutControlItem77.Control = Me.chk_PermitirIntegracionFicheros
        resources.ApplyResources(Me.LayoutControlItem77, "LayoutControlItem77")
        Me.LayoutControlItem77.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem77.Name = "LayoutControlItem77"
        Me.LayoutControlItem77.Size = New System.Drawing.Size(553, 22)
        Me.LayoutControlItem77.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem77.TextToControlDistance = 0
        Me.LayoutControlItem77.TextVisible = False
        Me.LayoutControlItem5.Control = Me.chk_IntegracioAutomaticaStartUp
        resources.ApplyResources(Me.LayoutControlItem5, "LayoutControlItem5")
    End Sub

End Class
