Partial Public Class frmConfiguracionEnvios
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Se puede modificar en el Diseñador de Windows Forms.  
    'No lo modifique en el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfiguracionEnvios))
        Me.iUsuarioContrasena.Properties.Mask.SaveLiteral = CType(resources.GetObject("iUsuarioContrasena.Properties.Mask.SaveLiteral"), Boolean)
        Me.iUsuarioContrasena.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iUsuarioContrasena.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iUsuarioContrasena.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iUsuarioContrasena.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iUsuarioContrasena.Properties.MaxLength = 100
        Me.iUsuarioContrasena.Properties.NullValuePrompt = resources.GetString("iUsuarioContrasena.Properties.NullValuePrompt")
        Me.iUsuarioContrasena.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.iUsuarioContrasena.StyleController = Me.LayoutBase
        resources.ApplyResources(Me.iUsuarioNombre, "iUsuarioNombre")
        Me.iUsuarioNombre.BackgroundImage = Nothing
        Me.iUsuarioNombre.EditValue = Nothing
        Me.iUsuarioNombre.Name = "iUsuarioNombre"
        Me.iUsuarioNombre.Properties.AccessibleDescription = Nothing
        Me.iUsuarioNombre.Properties.AccessibleName = Nothing
        Me.iUsuarioNombre.Properties.AutoHeight = CType(resources.GetObject("iUsuarioNombre.Properties.AutoHeight"), Boolean)
        Me.iUsuarioNombre.Properties.Mask.AutoComplete = CType(resources.GetObject("iUsuarioNombre.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iUsuarioNombre.Properties.Mask.BeepOnError = CType(resources.GetObject("iUsuarioNombre.Properties.Mask.BeepOnError"), Boolean)
        Me.iUsuarioNombre.Properties.Mask.EditMask = resources.GetString("iUsuarioNombre.Properties.Mask.EditMask")
        Me.iUsuarioNombre.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iUsuarioNombre.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iUsuarioNombre.Properties.Mask.MaskType = CType(resources.GetObject("iUsuarioNombre.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iUsuarioNombre.Properties.Mask.PlaceHolder = CType(resources.GetObject("iUsuarioNombre.Properties.Mask.PlaceHolder"), Char)
        Me.iUsuarioNombre.Properties.Mask.SaveLiteral = CType(resources.GetObject("iUsuarioNombre.Properties.Mask.SaveLiteral"), Boolean)
        Me.iUsuarioNombre.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iUsuarioNombre.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iUsuarioNombre.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iUsuarioNombre.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iUsuarioNombre.Properties.MaxLength = 100
        Me.iUsuarioNombre.Properties.NullValuePrompt = resources.GetString("iUsuarioNombre.Properties.NullValuePrompt")
        Me.iUsuarioNombre.StyleController = Me.LayoutBase
        resources.ApplyResources(Me.infoReenvioUsuarioContraseña, "infoReenvioUsuarioContraseña")
        Me.infoReenvioUsuarioContraseña.BackgroundImage = Nothing
        Me.infoReenvioUsuarioContraseña.Name = "infoReenvioUsuarioContraseña"
        Me.infoReenvioUsuarioContraseña.Properties.AccessibleDescription = Nothing
        Me.infoReenvioUsuarioContraseña.Properties.AccessibleName = Nothing
        Me.infoReenvioUsuarioContraseña.Properties.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.infoReenvioUsuarioContraseña.Properties.Appearance.Options.UseBackColor = True
        Me.infoReenvioUsuarioContraseña.Properties.NullValuePrompt = resources.GetString("infoReenvioUsuarioContraseña.Properties.NullValuePrompt")
        Me.infoReenvioUsuarioContraseña.Properties.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.infoReenvioUsuarioContraseña.StyleController = Me.LayoutBase
        '
        'layoutBaseSMS
        '
        resources.ApplyResources(Me.layoutBaseSMS, "layoutBaseSMS")
        Me.layoutBaseSMS.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.layoutBaseSMS.GroupBordersVisible = False
        Me.layoutBaseSMS.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.layoutGroupUsuarioRegistrado, Me.layoutGrupoOlvidoContrasena, Me.layoutGrupoNuevoUsuario, Me.EmptySpaceItem10})
        Me.layoutBaseSMS.Location = New System.Drawing.Point(0, 0)
        Me.layoutBaseSMS.Name = "layoutBaseSMS"
        Me.layoutBaseSMS.Size = New System.Drawing.Size(957, 620)
        Me.layoutBaseSMS.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.layoutBaseSMS.TextVisible = False
        '
        'layoutGroupUsuarioRegistrado
        '
        resources.ApplyResources(Me.layoutGroupUsuarioRegistrado, "layoutGroupUsuarioRegistrado")
        Me.layoutGroupUsuarioRegistrado.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2, Me.LayoutControlItem3, Me.EmptySpaceItem22, Me.layoutCancelUser, Me.layoutEditUser, Me.layoutConfirmUser})
        Me.layoutGroupUsuarioRegistrado.Location = New System.Drawing.Point(0, 0)
        Me.layoutGroupUsuarioRegistrado.Name = "layoutGroupUsuarioRegistrado"
        Me.layoutGroupUsuarioRegistrado.Size = New System.Drawing.Size(937, 118)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.iUsuarioNombre
        resources.ApplyResources(Me.LayoutControlItem2, "LayoutControlItem2")
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(913, 24)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(59, 13)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.iUsuarioContrasena
        resources.ApplyResources(Me.LayoutControlItem3, "LayoutControlItem3")
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(913, 24)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(59, 13)
        '
        'EmptySpaceItem22
        '
        resources.ApplyResources(Me.EmptySpaceItem22, "EmptySpaceItem22")
        Me.EmptySpaceItem22.Location = New System.Drawing.Point(0, 48)
        Me.EmptySpaceItem22.Name = "EmptySpaceItem22"
        Me.EmptySpaceItem22.Size = New System.Drawing.Size(463, 26)
        Me.EmptySpaceItem22.TextSize = New System.Drawing.Size(0, 0)
        '
        'layoutCancelUser
        '
        Me.layoutCancelUser.Control = Me.btnCancelarUsuario
        resources.ApplyResources(Me.layoutCancelUser, "layoutCancelUser")
        Me.layoutCancelUser.Location = New System.Drawing.Point(763, 48)
        Me.layoutCancelUser.MaxSize = New System.Drawing.Size(150, 26)
        Me.layoutCancelUser.MinSize = New System.Drawing.Size(150, 26)
        Me.layoutCancelUser.Name = "layoutCancelUser"
        Me.layoutCancelUser.Size = New System.Drawing.Size(150, 26)
        Me.layoutCancelUser.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.layoutCancelUser.TextSize = New System.Drawing.Size(0, 0)
        Me.layoutCancelUser.TextToControlDistance = 0
        Me.layoutCancelUser.TextVisible = False
        '
        'layoutEditUser
        '
        Me.layoutEditUser.Control = Me.btnEditarUsuario
        resources.ApplyResources(Me.layoutEditUser, "layoutEditUser")
        Me.layoutEditUser.Location = New System.Drawing.Point(463, 48)
        Me.layoutEditUser.MaxSize = New System.Drawing.Size(150, 26)
        Me.layoutEditUser.MinSize = New System.Drawing.Size(150, 26)
        Me.layoutEditUser.Name = "layoutEditUser"
        Me.layoutEditUser.Size = New System.Drawing.Size(150, 26)
        Me.layoutEditUser.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.layoutEditUser.TextSize = New System.Drawing.Size(0, 0)
        Me.layoutEditUser.TextToControlDistance = 0
        Me.layoutEditUser.TextVisible = False
        '
        'layoutConfirmUser
        '
        Me.layoutConfirmUser.Control = Me.btnConfirmUser
        resources.ApplyResources(Me.layoutConfirmUser, "layoutConfirmUser")
        Me.layoutConfirmUser.Location = New System.Drawing.Point(613, 48)
        Me.layoutConfirmUser.MaxSize = New System.Drawing.Size(150, 26)
        Me.layoutConfirmUser.MinSize = New System.Drawing.Size(150, 26)
        Me.layoutConfirmUser.Name = "layoutConfirmUser"
        Me.layoutConfirmUser.Size = New System.Drawing.Size(150, 26)
        Me.layoutConfirmUser.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.layoutConfirmUser.TextSize = New System.Drawing.Size(0, 0)
        Me.layoutConfirmUser.TextToControlDistance = 0
        Me.layoutConfirmUser.TextVisible = False
        '
        'layoutGrupoOlvidoContrasena
        '
        resources.ApplyResources(Me.layoutGrupoOlvidoContrasena, "layoutGrupoOlvidoContrasena")
        Me.layoutGrupoOlvidoContrasena.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem4, Me.LayoutControlItem5, Me.LayoutControlItem1, Me.LayoutControlItem10, Me.EmptySpaceItem3})
        Me.layoutGrupoOlvidoContrasena.Location = New System.Drawing.Point(0, 118)
        Me.layoutGrupoOlvidoContrasena.Name = "layoutGrupoOlvidoContrasena"
        Me.layoutGrupoOlvidoContrasena.Size = New System.Drawing.Size(937, 164)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.iUsuarioPerdidoNombre
        resources.ApplyResources(Me.LayoutControlItem4, "LayoutControlItem4")
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 46)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(913, 24)
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(59, 13)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.iUsuarioPerdidoCorreoE
        resources.ApplyResources(Me.LayoutControlItem5, "LayoutControlItem5")
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 70)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(913, 24)
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(59, 13)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.infoReenvioUsuarioContraseña
        resources.ApplyResources(Me.LayoutControlItem1, "LayoutControlItem1")
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.MaxSize = New System.Drawing.Size(0, 46)
        Me.LayoutControlItem1.MinSize = New System.Drawing.Size(14, 46)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(913, 46)
        Me.LayoutControlItem1.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.btnUsuarioSolicitar
        resources.ApplyResources(Me.LayoutControlItem10, "LayoutControlItem10")
        Me.LayoutControlItem10.Location = New System.Drawing.Point(763, 94)
        Me.LayoutControlItem10.MaxSize = New System.Drawing.Size(150, 26)
        Me.LayoutControlItem10.MinSize = New System.Drawing.Size(150, 26)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(150, 26)
        Me.LayoutControlItem10.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextToControlDistance = 0
        Me.LayoutControlItem10.TextVisible = False
        '
        'EmptySpaceItem3
        '
        resources.ApplyResources(Me.EmptySpaceItem3, "EmptySpaceItem3")
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(0, 94)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(763, 26)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'layoutGrupoNuevoUsuario
        '
        resources.ApplyResources(Me.layoutGrupoNuevoUsuario, "layoutGrupoNuevoUsuario")
        Me.layoutGrupoNuevoUsuario.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem8, Me.LayoutControlItem7, Me.LayoutControlItem6, Me.LayoutControlItem11, Me.LayoutControlItem12, Me.EmptySpaceItem4})
        Me.layoutGrupoNuevoUsuario.Location = New System.Drawing.Point(0, 282)
        Me.layoutGrupoNuevoUsuario.Name = "layoutGrupoNuevoUsuario"
        Me.layoutGrupoNuevoUsuario.Size = New System.Drawing.Size(937, 166)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.iUsuarioNuevoCorreoE
        resources.ApplyResources(Me.LayoutControlItem8, "LayoutControlItem8")
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(913, 24)
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(59, 13)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.iUsuarioNuevoContrasena
        resources.ApplyResources(Me.LayoutControlItem7, "LayoutControlItem7")
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(913, 24)
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(59, 13)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.iUsuarioNuevoNombre
        resources.ApplyResources(Me.LayoutControlItem6, "LayoutControlItem6")
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(913, 24)
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(59, 13)
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.btnUsuarioRegistrar
        resources.ApplyResources(Me.LayoutControlItem11, "LayoutControlItem11")
        Me.LayoutControlItem11.Location = New System.Drawing.Point(763, 96)
        Me.LayoutControlItem11.MaxSize = New System.Drawing.Size(150, 26)
        Me.LayoutControlItem11.MinSize = New System.Drawing.Size(150, 26)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(150, 26)
        Me.LayoutControlItem11.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextToControlDistance = 0
        Me.LayoutControlItem11.TextVisible = False
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.iUsuarioNuevoTelefono
        resources.ApplyResources(Me.LayoutControlItem12, "LayoutControlItem12")
        Me.LayoutControlItem12.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(913, 24)
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(59, 13)
        '
        'EmptySpaceItem4
        '
        resources.ApplyResources(Me.EmptySpaceItem4, "EmptySpaceItem4")
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(0, 96)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(763, 26)
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem10
        '
        resources.ApplyResources(Me.EmptySpaceItem10, "EmptySpaceItem10")
        Me.EmptySpaceItem10.Location = New System.Drawing.Point(0, 448)
        Me.EmptySpaceItem10.Name = "EmptySpaceItem10"
        Me.EmptySpaceItem10.Size = New System.Drawing.Size(937, 152)
        Me.EmptySpaceItem10.TextSize = New System.Drawing.Size(0, 0)
        '
        'tabEnviosDisponibles
        '
        Me.tabEnviosDisponibles.AccessibleDescription = Nothing
        Me.tabEnviosDisponibles.AccessibleName = Nothing
        resources.ApplyResources(Me.tabEnviosDisponibles, "tabEnviosDisponibles")
        Me.tabEnviosDisponibles.BackgroundImage = Nothing
        Me.tabEnviosDisponibles.Controls.Add(Me.layoutBaseEnviosDisponibles)
        Me.tabEnviosDisponibles.Font = Nothing
        Me.tabEnviosDisponibles.Name = "tabEnviosDisponibles"
        '
        'layoutBaseEnviosDisponibles
        '
        Me.layoutBaseEnviosDisponibles.AccessibleDescription = Nothing
        Me.layoutBaseEnviosDisponibles.AccessibleName = Nothing
        resources.ApplyResources(Me.layoutBaseEnviosDisponibles, "layoutBaseEnviosDisponibles")
        Me.layoutBaseEnviosDisponibles.BackgroundImage = Nothing
        Me.layoutBaseEnviosDisponibles.Controls.Add(Me.iEMailSubject)
        Me.layoutBaseEnviosDisponibles.Controls.Add(Me.chkEMailActivo)
        Me.layoutBaseEnviosDisponibles.Controls.Add(Me.iSMTPContrasena)
        Me.layoutBaseEnviosDisponibles.Controls.Add(Me.iRemitente)
        Me.layoutBaseEnviosDisponibles.Controls.Add(Me.chkSMTPSSL)
        Me.layoutBaseEnviosDisponibles.Controls.Add(Me.iSMTPPuerto)
        Me.layoutBaseEnviosDisponibles.Controls.Add(Me.iEMailRemitente)
        Me.layoutBaseEnviosDisponibles.Controls.Add(Me.iSMTPUsuario)
        Me.layoutBaseEnviosDisponibles.Controls.Add(Me.iServidorSMTP)
        Me.layoutBaseEnviosDisponibles.Controls.Add(Me.btnSMSDesactivar)
        Me.layoutBaseEnviosDisponibles.Controls.Add(Me.btnSMSActivar)
        Me.layoutBaseEnviosDisponibles.Controls.Add(Me.infoSMS)
        Me.layoutBaseEnviosDisponibles.Controls.Add(Me.chkEnviarCopiaCorreoE)
        Me.layoutBaseEnviosDisponibles.Controls.Add(Me.btnEMailTest)
        Me.layoutBaseEnviosDisponibles.Controls.Add(Me.iEMailTest)
        Me.layoutBaseEnviosDisponibles.Controls.Add(Me.iEMailCopia)
        Me.layoutBaseEnviosDisponibles.Font = Nothing
        Me.layoutBaseEnviosDisponibles.Name = "layoutBaseEnviosDisponibles"
        Me.layoutBaseEnviosDisponibles.Root = Me.LayoutControlGroup1
        '
        'iEMailSubject
        '
        resources.ApplyResources(Me.iEMailSubject, "iEMailSubject")
        Me.iEMailSubject.BackgroundImage = Nothing
        Me.iEMailSubject.EditValue = Nothing
        Me.iEMailSubject.Name = "iEMailSubject"
        Me.iEMailSubject.Properties.AccessibleDescription = Nothing
        Me.iEMailSubject.Properties.AccessibleName = Nothing
        Me.iEMailSubject.Properties.AutoHeight = CType(resources.GetObject("iEMailSubject.Properties.AutoHeight"), Boolean)
        Me.iEMailSubject.Properties.Mask.AutoComplete = CType(resources.GetObject("iEMailSubject.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iEMailSubject.Properties.Mask.BeepOnError = CType(resources.GetObject("iEMailSubject.Properties.Mask.BeepOnError"), Boolean)
        Me.iEMailSubject.Properties.Mask.EditMask = resources.GetString("iEMailSubject.Properties.Mask.EditMask")
        Me.iEMailSubject.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iEMailSubject.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iEMailSubject.Properties.Mask.MaskType = CType(resources.GetObject("iEMailSubject.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iEMailSubject.Properties.Mask.PlaceHolder = CType(resources.GetObject("iEMailSubject.Properties.Mask.PlaceHolder"), Char)
        Me.iEMailSubject.Properties.Mask.SaveLiteral = CType(resources.GetObject("iEMailSubject.Properties.Mask.SaveLiteral"), Boolean)
        Me.iEMailSubject.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iEMailSubject.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iEMailSubject.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iEMailSubject.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iEMailSubject.Properties.MaxLength = 100
        Me.iEMailSubject.Properties.NullValuePrompt = resources.GetString("iEMailSubject.Properties.NullValuePrompt")
        Me.iEMailSubject.StyleController = Me.layoutBaseEnviosDisponibles
        '
        'chkEMailActivo
        '
        resources.ApplyResources(Me.chkEMailActivo, "chkEMailActivo")
        Me.chkEMailActivo.BackgroundImage = Nothing
        Me.chkEMailActivo.Name = "chkEMailActivo"
        Me.chkEMailActivo.Properties.AccessibleDescription = Nothing
        Me.chkEMailActivo.Properties.AccessibleName = Nothing
        Me.chkEMailActivo.Properties.AutoHeight = CType(resources.GetObject("chkEMailActivo.Properties.AutoHeight"), Boolean)
        Me.chkEMailActivo.Properties.Caption = resources.GetString("chkEMailActivo.Properties.Caption")
        Me.chkEMailActivo.Properties.DisplayValueChecked = resources.GetString("chkEMailActivo.Properties.DisplayValueChecked")
        Me.chkEMailActivo.Properties.DisplayValueGrayed = resources.GetString("chkEMailActivo.Properties.DisplayValueGrayed")
        Me.chkEMailActivo.Properties.DisplayValueUnchecked = resources.GetString("chkEMailActivo.Properties.DisplayValueUnchecked")
        Me.chkEMailActivo.StyleController = Me.layoutBaseEnviosDisponibles
        '
        'iSMTPContrasena
        '
        resources.ApplyResources(Me.iSMTPContrasena, "iSMTPContrasena")
        Me.iSMTPContrasena.BackgroundImage = Nothing
        Me.iSMTPContrasena.EditValue = Nothing
        Me.iSMTPContrasena.Name = "iSMTPContrasena"
        Me.iSMTPContrasena.Properties.AccessibleDescription = Nothing
        Me.iSMTPContrasena.Properties.AccessibleName = Nothing
        Me.iSMTPContrasena.Properties.AutoHeight = CType(resources.GetObject("iSMTPContrasena.Properties.AutoHeight"), Boolean)
        Me.iSMTPContrasena.Properties.Mask.AutoComplete = CType(resources.GetObject("iSMTPContrasena.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iSMTPContrasena.Properties.Mask.BeepOnError = CType(resources.GetObject("iSMTPContrasena.Properties.Mask.BeepOnError"), Boolean)
        Me.iSMTPContrasena.Properties.Mask.EditMask = resources.GetString("iSMTPContrasena.Properties.Mask.EditMask")
        Me.iSMTPContrasena.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iSMTPContrasena.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iSMTPContrasena.Properties.Mask.MaskType = CType(resources.GetObject("iSMTPContrasena.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iSMTPContrasena.Properties.Mask.PlaceHolder = CType(resources.GetObject("iSMTPContrasena.Properties.Mask.PlaceHolder"), Char)
        Me.iSMTPContrasena.Properties.Mask.SaveLiteral = CType(resources.GetObject("iSMTPContrasena.Properties.Mask.SaveLiteral"), Boolean)
        Me.iSMTPContrasena.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iSMTPContrasena.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iSMTPContrasena.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iSMTPContrasena.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iSMTPContrasena.Properties.MaxLength = 25
        Me.iSMTPContrasena.Properties.NullValuePrompt = resources.GetString("iSMTPContrasena.Properties.NullValuePrompt")
        Me.iSMTPContrasena.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.iSMTPContrasena.StyleController = Me.layoutBaseEnviosDisponibles
        '
        'iRemitente
        '
        resources.ApplyResources(Me.iRemitente, "iRemitente")
        Me.iRemitente.BackgroundImage = Nothing
        Me.iRemitente.EditValue = Nothing
        Me.iRemitente.Name = "iRemitente"
        Me.iRemitente.Properties.AccessibleDescription = Nothing
        Me.iRemitente.Properties.AccessibleName = Nothing
        Me.iRemitente.Properties.AutoHeight = CType(resources.GetObject("iRemitente.Properties.AutoHeight"), Boolean)
        Me.iRemitente.Properties.Mask.AutoComplete = CType(resources.GetObject("iRemitente.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iRemitente.Properties.Mask.BeepOnError = CType(resources.GetObject("iRemitente.Properties.Mask.BeepOnError"), Boolean)
        Me.iRemitente.Properties.Mask.EditMask = resources.GetString("iRemitente.Properties.Mask.EditMask")
        Me.iRemitente.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iRemitente.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iRemitente.Properties.Mask.MaskType = CType(resources.GetObject("iRemitente.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iRemitente.Properties.Mask.PlaceHolder = CType(resources.GetObject("iRemitente.Properties.Mask.PlaceHolder"), Char)
        Me.iRemitente.Properties.Mask.SaveLiteral = CType(resources.GetObject("iRemitente.Properties.Mask.SaveLiteral"), Boolean)
        Me.iRemitente.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iRemitente.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iRemitente.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iRemitente.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iRemitente.Properties.NullValuePrompt = resources.GetString("iRemitente.Properties.NullValuePrompt")
        Me.iRemitente.StyleController = Me.layoutBaseEnviosDisponibles
        '
        'chkSMTPSSL
        '
        resources.ApplyResources(Me.chkSMTPSSL, "chkSMTPSSL")
        Me.chkSMTPSSL.BackgroundImage = Nothing
        Me.chkSMTPSSL.Name = "chkSMTPSSL"
        Me.chkSMTPSSL.Properties.AccessibleDescription = Nothing
        Me.chkSMTPSSL.Properties.AccessibleName = Nothing
        Me.chkSMTPSSL.Properties.AutoHeight = CType(resources.GetObject("chkSMTPSSL.Properties.AutoHeight"), Boolean)
        Me.chkSMTPSSL.Properties.Caption = resources.GetString("chkSMTPSSL.Properties.Caption")
        Me.chkSMTPSSL.Properties.DisplayValueChecked = resources.GetString("chkSMTPSSL.Properties.DisplayValueChecked")
        Me.chkSMTPSSL.Properties.DisplayValueGrayed = resources.GetString("chkSMTPSSL.Properties.DisplayValueGrayed")
        Me.chkSMTPSSL.Properties.DisplayValueUnchecked = resources.GetString("chkSMTPSSL.Properties.DisplayValueUnchecked")
        Me.chkSMTPSSL.StyleController = Me.layoutBaseEnviosDisponibles
        '
        'iSMTPPuerto
        '
        resources.ApplyResources(Me.iSMTPPuerto, "iSMTPPuerto")
        Me.iSMTPPuerto.BackgroundImage = Nothing
        Me.iSMTPPuerto.Name = "iSMTPPuerto"
        Me.iSMTPPuerto.Properties.AccessibleDescription = Nothing
        Me.iSMTPPuerto.Properties.AccessibleName = Nothing
        Me.iSMTPPuerto.Properties.AutoHeight = CType(resources.GetObject("iSMTPPuerto.Properties.AutoHeight"), Boolean)
        Me.iSMTPPuerto.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.iSMTPPuerto.Properties.IsFloatValue = False
        Me.iSMTPPuerto.Properties.Mask.AutoComplete = CType(resources.GetObject("iSMTPPuerto.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iSMTPPuerto.Properties.Mask.BeepOnError = CType(resources.GetObject("iSMTPPuerto.Properties.Mask.BeepOnError"), Boolean)
        Me.iSMTPPuerto.Properties.Mask.EditMask = resources.GetString("iSMTPPuerto.Properties.Mask.EditMask")
        Me.iSMTPPuerto.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iSMTPPuerto.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iSMTPPuerto.Properties.Mask.MaskType = CType(resources.GetObject("iSMTPPuerto.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iSMTPPuerto.Properties.Mask.PlaceHolder = CType(resources.GetObject("iSMTPPuerto.Properties.Mask.PlaceHolder"), Char)
        Me.iSMTPPuerto.Properties.Mask.SaveLiteral = CType(resources.GetObject("iSMTPPuerto.Properties.Mask.SaveLiteral"), Boolean)
        Me.iSMTPPuerto.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iSMTPPuerto.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iSMTPPuerto.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iSMTPPuerto.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iSMTPPuerto.Properties.MaxValue = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.iSMTPPuerto.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.iSMTPPuerto.Properties.NullValuePrompt = resources.GetString("iSMTPPuerto.Properties.NullValuePrompt")
        Me.iSMTPPuerto.StyleController = Me.layoutBaseEnviosDisponibles
        '
        'iEMailRemitente
        '
        resources.ApplyResources(Me.iEMailRemitente, "iEMailRemitente")
        Me.iEMailRemitente.BackgroundImage = Nothing
        Me.iEMailRemitente.EditValue = Nothing
        Me.iEMailRemitente.Name = "iEMailRemitente"
        Me.iEMailRemitente.Properties.AccessibleDescription = Nothing
        Me.iEMailRemitente.Properties.AccessibleName = Nothing
        Me.iEMailRemitente.Properties.AutoHeight = CType(resources.GetObject("iEMailRemitente.Properties.AutoHeight"), Boolean)
        Me.iEMailRemitente.Properties.Mask.AutoComplete = CType(resources.GetObject("iEMailRemitente.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iEMailRemitente.Properties.Mask.BeepOnError = CType(resources.GetObject("iEMailRemitente.Properties.Mask.BeepOnError"), Boolean)
        Me.iEMailRemitente.Properties.Mask.EditMask = resources.GetString("iEMailRemitente.Properties.Mask.EditMask")
        Me.iEMailRemitente.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iEMailRemitente.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iEMailRemitente.Properties.Mask.MaskType = CType(resources.GetObject("iEMailRemitente.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iEMailRemitente.Properties.Mask.PlaceHolder = CType(resources.GetObject("iEMailRemitente.Properties.Mask.PlaceHolder"), Char)
        Me.iEMailRemitente.Properties.Mask.SaveLiteral = CType(resources.GetObject("iEMailRemitente.Properties.Mask.SaveLiteral"), Boolean)
        Me.iEMailRemitente.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iEMailRemitente.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iEMailRemitente.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iEMailRemitente.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iEMailRemitente.Properties.NullValuePrompt = resources.GetString("iEMailRemitente.Properties.NullValuePrompt")
        Me.iEMailRemitente.StyleController = Me.layoutBaseEnviosDisponibles
        '
        'iSMTPUsuario
        '
        resources.ApplyResources(Me.iSMTPUsuario, "iSMTPUsuario")
        Me.iSMTPUsuario.BackgroundImage = Nothing
        Me.iSMTPUsuario.EditValue = Nothing
        Me.iSMTPUsuario.Name = "iSMTPUsuario"
        Me.iSMTPUsuario.Properties.AccessibleDescription = Nothing
        Me.iSMTPUsuario.Properties.AccessibleName = Nothing
        Me.iSMTPUsuario.Properties.AutoHeight = CType(resources.GetObject("iSMTPUsuario.Properties.AutoHeight"), Boolean)
        Me.iSMTPUsuario.Properties.Mask.AutoComplete = CType(resources.GetObject("iSMTPUsuario.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iSMTPUsuario.Properties.Mask.BeepOnError = CType(resources.GetObject("iSMTPUsuario.Properties.Mask.BeepOnError"), Boolean)
        Me.iSMTPUsuario.Properties.Mask.EditMask = resources.GetString("iSMTPUsuario.Properties.Mask.EditMask")
        Me.iSMTPUsuario.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iSMTPUsuario.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iSMTPUsuario.Properties.Mask.MaskType = CType(resources.GetObject("iSMTPUsuario.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iSMTPUsuario.Properties.Mask.PlaceHolder = CType(resources.GetObject("iSMTPUsuario.Properties.Mask.PlaceHolder"), Char)
        Me.iSMTPUsuario.Properties.Mask.SaveLiteral = CType(resources.GetObject("iSMTPUsuario.Properties.Mask.SaveLiteral"), Boolean)
        Me.iSMTPUsuario.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iSMTPUsuario.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iSMTPUsuario.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iSMTPUsuario.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iSMTPUsuario.Properties.NullValuePrompt = resources.GetString("iSMTPUsuario.Properties.NullValuePrompt")
        Me.iSMTPUsuario.StyleController = Me.layoutBaseEnviosDisponibles
        '
        'iServidorSMTP
        '
        resources.ApplyResources(Me.iServidorSMTP, "iServidorSMTP")
        Me.iServidorSMTP.BackgroundImage = Nothing
        Me.iServidorSMTP.EditValue = Nothing
        Me.iServidorSMTP.Name = "iServidorSMTP"
        Me.iServidorSMTP.Properties.AccessibleDescription = Nothing
        Me.iServidorSMTP.Properties.AccessibleName = Nothing
        Me.iServidorSMTP.Properties.AutoHeight = CType(resources.GetObject("iServidorSMTP.Properties.AutoHeight"), Boolean)
        Me.iServidorSMTP.Properties.Mask.AutoComplete = CType(resources.GetObject("iServidorSMTP.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iServidorSMTP.Properties.Mask.BeepOnError = CType(resources.GetObject("iServidorSMTP.Properties.Mask.BeepOnError"), Boolean)
        Me.iServidorSMTP.Properties.Mask.EditMask = resources.GetString("iServidorSMTP.Properties.Mask.EditMask")
        Me.iServidorSMTP.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iServidorSMTP.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iServidorSMTP.Properties.Mask.MaskType = CType(resources.GetObject("iServidorSMTP.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iServidorSMTP.Properties.Mask.PlaceHolder = CType(resources.GetObject("iServidorSMTP.Properties.Mask.PlaceHolder"), Char)
        Me.iServidorSMTP.Properties.Mask.SaveLiteral = CType(resources.GetObject("iServidorSMTP.Properties.Mask.SaveLiteral"), Boolean)
        Me.iServidorSMTP.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iServidorSMTP.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iServidorSMTP.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iServidorSMTP.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iServidorSMTP.Properties.NullValuePrompt = resources.GetString("iServidorSMTP.Properties.NullValuePrompt")
        Me.iServidorSMTP.StyleController = Me.layoutBaseEnviosDisponibles
        '
        'btnSMSDesactivar
        '
        Me.btnSMSDesactivar.AccessibleDescription = Nothing
        Me.btnSMSDesactivar.AccessibleName = Nothing
        resources.ApplyResources(Me.btnSMSDesactivar, "btnSMSDesactivar")
        Me.btnSMSDesactivar.BackgroundImage = Nothing
        Me.btnSMSDesactivar.Name = "btnSMSDesactivar"
        Me.btnSMSDesactivar.StyleController = Me.layoutBaseEnviosDisponibles
        '
        'btnSMSActivar
        '
        Me.btnSMSActivar.AccessibleDescription = Nothing
        Me.btnSMSActivar.AccessibleName = Nothing
        resources.ApplyResources(Me.btnSMSActivar, "btnSMSActivar")
        Me.btnSMSActivar.BackgroundImage = Nothing
        Me.btnSMSActivar.Name = "btnSMSActivar"
        Me.btnSMSActivar.StyleController = Me.layoutBaseEnviosDisponibles
        '
        'infoSMS
        '
        resources.ApplyResources(Me.infoSMS, "infoSMS")
        Me.infoSMS.BackgroundImage = Nothing
        Me.infoSMS.EditValue = Nothing
        Me.infoSMS.Name = "infoSMS"
        Me.infoSMS.Properties.AccessibleDescription = Nothing
        Me.infoSMS.Properties.AccessibleName = Nothing
        Me.infoSMS.Properties.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.infoSMS.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 14.0!)
        Me.infoSMS.Properties.Appearance.Options.UseBackColor = True
        Me.infoSMS.Properties.Appearance.Options.UseFont = True
        Me.infoSMS.Properties.NullValuePrompt = resources.GetString("infoSMS.Properties.NullValuePrompt")
        Me.infoSMS.Properties.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.infoSMS.StyleController = Me.layoutBaseEnviosDisponibles
        '
        'chkEnviarCopiaCorreoE
        '
        resources.ApplyResources(Me.chkEnviarCopiaCorreoE, "chkEnviarCopiaCorreoE")
        Me.chkEnviarCopiaCorreoE.BackgroundImage = Nothing
        Me.chkEnviarCopiaCorreoE.Name = "chkEnviarCopiaCorreoE"
        Me.chkEnviarCopiaCorreoE.Properties.AccessibleDescription = Nothing
        Me.chkEnviarCopiaCorreoE.Properties.AccessibleName = Nothing
        Me.chkEnviarCopiaCorreoE.Properties.AutoHeight = CType(resources.GetObject("chkEnviarCopiaCorreoE.Properties.AutoHeight"), Boolean)
        Me.chkEnviarCopiaCorreoE.Properties.Caption = resources.GetString("chkEnviarCopiaCorreoE.Properties.Caption")
        Me.chkEnviarCopiaCorreoE.Properties.DisplayValueChecked = resources.GetString("chkEnviarCopiaCorreoE.Properties.DisplayValueChecked")
        Me.chkEnviarCopiaCorreoE.Properties.DisplayValueGrayed = resources.GetString("chkEnviarCopiaCorreoE.Properties.DisplayValueGrayed")
    End Sub

End Class
