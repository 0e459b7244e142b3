<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLoginSQL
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLoginSQL))
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.te_password = New DevExpress.XtraEditors.TextEdit()
        Me.te_Usuari = New DevExpress.XtraEditors.TextEdit()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btnAcceptar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.lb_DescripcionError = New DevExpress.XtraEditors.LabelControl()
        Me.lblServer = New DevExpress.XtraEditors.LabelControl()
        Me.saveUsuario = New DevExpress.XtraEditors.CheckEdit()
        CType(Me.te_password.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.te_Usuari.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.saveUsuario.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DefaultLookAndFeel1
        '
        Me.DefaultLookAndFeel1.LookAndFeel.SkinName = "Blue"
        '
        'LabelControl1
        '
        Me.LabelControl1.AccessibleDescription = Nothing
        Me.LabelControl1.AccessibleName = Nothing
        resources.ApplyResources(Me.LabelControl1, "LabelControl1")
        Me.LabelControl1.Appearance.ForeColor = System.Drawing.Color.SteelBlue
        Me.LabelControl1.Appearance.Options.UseForeColor = True
        Me.LabelControl1.Name = "LabelControl1"
        '
        'LabelControl2
        '
        Me.LabelControl2.AccessibleDescription = Nothing
        Me.LabelControl2.AccessibleName = Nothing
        resources.ApplyResources(Me.LabelControl2, "LabelControl2")
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.LabelControl2.Appearance.ForeColor = System.Drawing.Color.SteelBlue
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Appearance.Options.UseForeColor = True
        Me.LabelControl2.Name = "LabelControl2"
        '
        'LabelControl3
        '
        Me.LabelControl3.AccessibleDescription = Nothing
        Me.LabelControl3.AccessibleName = Nothing
        resources.ApplyResources(Me.LabelControl3, "LabelControl3")
        Me.LabelControl3.Appearance.ForeColor = System.Drawing.Color.SteelBlue
        Me.LabelControl3.Appearance.Options.UseForeColor = True
        Me.LabelControl3.Name = "LabelControl3"
        '
        'te_password
        '
        resources.ApplyResources(Me.te_password, "te_password")
        Me.te_password.BackgroundImage = Nothing
        Me.te_password.EditValue = Nothing
        Me.te_password.Name = "te_password"
        Me.te_password.Properties.AccessibleDescription = Nothing
        Me.te_password.Properties.AccessibleName = Nothing
        Me.te_password.Properties.AutoHeight = CType(resources.GetObject("te_password.Properties.AutoHeight"), Boolean)
        Me.te_password.Properties.Mask.AutoComplete = CType(resources.GetObject("te_password.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.te_password.Properties.Mask.BeepOnError = CType(resources.GetObject("te_password.Properties.Mask.BeepOnError"), Boolean)
        Me.te_password.Properties.Mask.EditMask = resources.GetString("te_password.Properties.Mask.EditMask")
        Me.te_password.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("te_password.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.te_password.Properties.Mask.MaskType = CType(resources.GetObject("te_password.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.te_password.Properties.Mask.PlaceHolder = CType(resources.GetObject("te_password.Properties.Mask.PlaceHolder"), Char)
        Me.te_password.Properties.Mask.SaveLiteral = CType(resources.GetObject("te_password.Properties.Mask.SaveLiteral"), Boolean)
        Me.te_password.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("te_password.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.te_password.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("te_password.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.te_password.Properties.NullValuePrompt = resources.GetString("te_password.Properties.NullValuePrompt")
        Me.te_password.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        '
        'te_Usuari
        '
        resources.ApplyResources(Me.te_Usuari, "te_Usuari")
        Me.te_Usuari.BackgroundImage = Nothing
        Me.te_Usuari.EditValue = Nothing
        Me.te_Usuari.Name = "te_Usuari"
        Me.te_Usuari.Properties.AccessibleDescription = Nothing
        Me.te_Usuari.Properties.AccessibleName = Nothing
        Me.te_Usuari.Properties.AutoHeight = CType(resources.GetObject("te_Usuari.Properties.AutoHeight"), Boolean)
        Me.te_Usuari.Properties.Mask.AutoComplete = CType(resources.GetObject("te_Usuari.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.te_Usuari.Properties.Mask.BeepOnError = CType(resources.GetObject("te_Usuari.Properties.Mask.BeepOnError"), Boolean)
        Me.te_Usuari.Properties.Mask.EditMask = resources.GetString("te_Usuari.Properties.Mask.EditMask")
        Me.te_Usuari.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("te_Usuari.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.te_Usuari.Properties.Mask.MaskType = CType(resources.GetObject("te_Usuari.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.te_Usuari.Properties.Mask.PlaceHolder = CType(resources.GetObject("te_Usuari.Properties.Mask.PlaceHolder"), Char)
        Me.te_Usuari.Properties.Mask.SaveLiteral = CType(resources.GetObject("te_Usuari.Properties.Mask.SaveLiteral"), Boolean)
        Me.te_Usuari.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("te_Usuari.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.te_Usuari.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("te_Usuari.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.te_Usuari.Properties.NullValuePrompt = resources.GetString("te_Usuari.Properties.NullValuePrompt")
        '
        'PictureBox1
        '
        Me.PictureBox1.AccessibleDescription = Nothing
        Me.PictureBox1.AccessibleName = Nothing
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.BackgroundImage = Nothing
        Me.PictureBox1.Font = Nothing
        Me.PictureBox1.Image = My.Resources.Resources.Serverdb
        Me.PictureBox1.ImageLocation = Nothing
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'btnAcceptar
        '
        Me.btnAcceptar.AccessibleDescription = Nothing
        Me.btnAcceptar.AccessibleName = Nothing
        resources.ApplyResources(Me.btnAcceptar, "btnAcceptar")
        Me.btnAcceptar.BackgroundImage = Nothing
        Me.btnAcceptar.Font = Nothing
        Me.btnAcceptar.Name = "btnAcceptar"
        Me.btnAcceptar.UseVisualStyleBackColor = True
        '
        'btnCancelar
        '
        Me.btnCancelar.AccessibleDescription = Nothing
        Me.btnCancelar.AccessibleName = Nothing
        resources.ApplyResources(Me.btnCancelar, "btnCancelar")
        Me.btnCancelar.BackgroundImage = Nothing
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.Font = Nothing
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'LabelControl4
        '
        Me.LabelControl4.AccessibleDescription = Nothing
        Me.LabelControl4.AccessibleName = Nothing
        resources.ApplyResources(Me.LabelControl4, "LabelControl4")
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.Name = "LabelControl4"
        '
        'PictureBox2
        '
        Me.PictureBox2.AccessibleDescription = Nothing
        Me.PictureBox2.AccessibleName = Nothing
        resources.ApplyResources(Me.PictureBox2, "PictureBox2")
        Me.PictureBox2.BackColor = System.Drawing.Color.SteelBlue
        Me.PictureBox2.BackgroundImage = Nothing
        Me.PictureBox2.Font = Nothing
        Me.PictureBox2.ImageLocation = Nothing
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.TabStop = False
        '
        'lb_DescripcionError
        '
        Me.lb_DescripcionError.AccessibleDescription = Nothing
        Me.lb_DescripcionError.AccessibleName = Nothing
        resources.ApplyResources(Me.lb_DescripcionError, "lb_DescripcionError")
        Me.lb_DescripcionError.Name = "lb_DescripcionError"
        '
        'lblServer
        '
        Me.lblServer.AccessibleDescription = Nothing
        Me.lblServer.AccessibleName = Nothing
        resources.ApplyResources(Me.lblServer, "lblServer")
        Me.lblServer.Appearance.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblServer.Appearance.Options.UseForeColor = True
        Me.lblServer.Name = "lblServer"
        '
        'saveUsuario
        '
        resources.ApplyResources(Me.saveUsuario, "saveUsuario")
        Me.saveUsuario.BackgroundImage = Nothing
        Me.saveUsuario.Name = "saveUsuario"
        Me.saveUsuario.Properties.AccessibleDescription = Nothing
        Me.saveUsuario.Properties.AccessibleName = Nothing
        Me.saveUsuario.Properties.Appearance.ForeColor = System.Drawing.Color.SteelBlue
        Me.saveUsuario.Properties.Appearance.Options.UseForeColor = True
        Me.saveUsuario.Properties.AutoHeight = CType(resources.GetObject("saveUsuario.Properties.AutoHeight"), Boolean)
        Me.saveUsuario.Properties.Caption = resources.GetString("saveUsuario.Properties.Caption")
        Me.saveUsuario.Properties.DisplayValueChecked = resources.GetString("saveUsuario.Properties.DisplayValueChecked")
        Me.saveUsuario.Properties.DisplayValueGrayed = resources.GetString("saveUsuario.Properties.DisplayValueGrayed")
        Me.saveUsuario.Properties.DisplayValueUnchecked = resources.GetString("saveUsuario.Properties.DisplayValueUnchecked")
        '
        'frmLoginSQL
        '
        Me.AcceptButton = Me.btnAcceptar
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.CancelButton = Me.btnCancelar
        Me.Controls.Add(Me.saveUsuario)
        Me.Controls.Add(Me.lblServer)
        Me.Controls.Add(Me.lb_DescripcionError)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.LabelControl4)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAcceptar)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.te_Usuari)
        Me.Controls.Add(Me.te_password)
        Me.Controls.Add(Me.LabelControl3)
        Me.Controls.Add(Me.LabelControl2)
        Me.Controls.Add(Me.LabelControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = Nothing
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLoginSQL"
        Me.ShowInTaskbar = False
        CType(Me.te_password.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.te_Usuari.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.saveUsuario.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DefaultLookAndFeel1 As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents te_password As DevExpress.XtraEditors.TextEdit
    Friend WithEvents te_Usuari As DevExpress.XtraEditors.TextEdit
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnAcceptar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents lb_DescripcionError As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblServer As DevExpress.XtraEditors.LabelControl
    Friend WithEvents saveUsuario As DevExpress.XtraEditors.CheckEdit
End Class
