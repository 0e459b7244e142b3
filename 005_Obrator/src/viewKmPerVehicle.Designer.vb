<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class viewKmPerVehicle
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(viewKmPerVehicle))
        Me.iVehiculo = New DevExpress.XtraEditors.ImageComboBoxEdit
        Me.iFlota = New DevExpress.XtraEditors.ImageComboBoxEdit
        Me.iDataInicial = New DevExpress.XtraEditors.DateEdit
        Me.Label1 = New System.Windows.Forms.Label
        Me.iDataFinal = New DevExpress.XtraEditors.DateEdit
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnPrint = New DevExpress.XtraEditors.SimpleButton
        Me.DefaultLookAndFeel = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.grupoTiempos = New DevExpress.XtraEditors.RadioGroup
        Me.Options = New DevExpress.XtraEditors.CheckedListBoxControl
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl
        Me.Label5 = New System.Windows.Forms.Label
        Me.iExternalCodeV = New DevExpress.XtraEditors.TextEdit
        Me.iResponsable = New DevExpress.XtraEditors.ImageComboBoxEdit
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton
        CType(Me.iVehiculo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iFlota.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iDataInicial.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iDataInicial.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iDataFinal.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iDataFinal.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grupoTiempos.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Options, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.iExternalCodeV.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iResponsable.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        Me.SuspendLayout()
        '
        'iVehiculo
        '
        resources.ApplyResources(Me.iVehiculo, "iVehiculo")
        Me.iVehiculo.BackgroundImage = Nothing
        Me.iVehiculo.EditValue = Nothing
        Me.iVehiculo.Name = "iVehiculo"
        Me.iVehiculo.Properties.AccessibleDescription = Nothing
        Me.iVehiculo.Properties.AccessibleName = Nothing
        Me.iVehiculo.Properties.AutoHeight = CType(resources.GetObject("iVehiculo.Properties.AutoHeight"), Boolean)
        Me.iVehiculo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iVehiculo.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iVehiculo.Properties.GlyphAlignment = CType(resources.GetObject("iVehiculo.Properties.GlyphAlignment"), DevExpress.Utils.HorzAlignment)
        Me.iVehiculo.Properties.NullValuePrompt = resources.GetString("iVehiculo.Properties.NullValuePrompt")
        '
        'iFlota
        '
        resources.ApplyResources(Me.iFlota, "iFlota")
        Me.iFlota.BackgroundImage = Nothing
        Me.iFlota.EditValue = Nothing
        Me.iFlota.Name = "iFlota"
        Me.iFlota.Properties.AccessibleDescription = Nothing
        Me.iFlota.Properties.AccessibleName = Nothing
        Me.iFlota.Properties.AutoHeight = CType(resources.GetObject("iFlota.Properties.AutoHeight"), Boolean)
        Me.iFlota.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iFlota.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iFlota.Properties.GlyphAlignment = CType(resources.GetObject("iFlota.Properties.GlyphAlignment"), DevExpress.Utils.HorzAlignment)
        Me.iFlota.Properties.NullValuePrompt = resources.GetString("iFlota.Properties.NullValuePrompt")
        '
        'iDataInicial
        '
        resources.ApplyResources(Me.iDataInicial, "iDataInicial")
        Me.iDataInicial.BackgroundImage = Nothing
        Me.iDataInicial.EditValue = Nothing
        Me.iDataInicial.Name = "iDataInicial"
        Me.iDataInicial.Properties.AccessibleDescription = Nothing
        Me.iDataInicial.Properties.AccessibleName = Nothing
        Me.iDataInicial.Properties.AutoHeight = CType(resources.GetObject("iDataInicial.Properties.AutoHeight"), Boolean)
        Me.iDataInicial.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iDataInicial.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iDataInicial.Properties.Mask.AutoComplete = CType(resources.GetObject("iDataInicial.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iDataInicial.Properties.Mask.BeepOnError = CType(resources.GetObject("iDataInicial.Properties.Mask.BeepOnError"), Boolean)
        Me.iDataInicial.Properties.Mask.EditMask = Nothing
        Me.iDataInicial.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iDataInicial.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iDataInicial.Properties.Mask.MaskType = CType(resources.GetObject("iDataInicial.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iDataInicial.Properties.Mask.PlaceHolder = CType(resources.GetObject("iDataInicial.Properties.Mask.PlaceHolder"), Char)
        Me.iDataInicial.Properties.Mask.SaveLiteral = CType(resources.GetObject("iDataInicial.Properties.Mask.SaveLiteral"), Boolean)
        Me.iDataInicial.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iDataInicial.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iDataInicial.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iDataInicial.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iDataInicial.Properties.NullValuePrompt = resources.GetString("iDataInicial.Properties.NullValuePrompt")
        Me.iDataInicial.Properties.VistaTimeProperties.AccessibleDescription = Nothing
        Me.iDataInicial.Properties.VistaTimeProperties.AccessibleName = Nothing
        Me.iDataInicial.Properties.VistaTimeProperties.AutoHeight = CType(resources.GetObject("iDataInicial.Properties.VistaTimeProperties.AutoHeight"), Boolean)
        Me.iDataInicial.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.iDataInicial.Properties.VistaTimeProperties.Mask.AutoComplete = CType(resources.GetObject("iDataInicial.Properties.VistaTimeProperties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iDataInicial.Properties.VistaTimeProperties.Mask.BeepOnError = CType(resources.GetObject("iDataInicial.Properties.VistaTimeProperties.Mask.BeepOnError"), Boolean)
        Me.iDataInicial.Properties.VistaTimeProperties.Mask.EditMask = resources.GetString("iDataInicial.Properties.VistaTimeProperties.Mask.EditMask")
        Me.iDataInicial.Properties.VistaTimeProperties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iDataInicial.Properties.VistaTimeProperties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iDataInicial.Properties.VistaTimeProperties.Mask.MaskType = CType(resources.GetObject("iDataInicial.Properties.VistaTimeProperties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iDataInicial.Properties.VistaTimeProperties.Mask.PlaceHolder = CType(resources.GetObject("iDataInicial.Properties.VistaTimeProperties.Mask.PlaceHolder"), Char)
        Me.iDataInicial.Properties.VistaTimeProperties.Mask.SaveLiteral = CType(resources.GetObject("iDataInicial.Properties.VistaTimeProperties.Mask.SaveLiteral"), Boolean)
        Me.iDataInicial.Properties.VistaTimeProperties.Mask.ShowPlaceHolders = CType(resources.GetObject("iDataInicial.Properties.VistaTimeProperties.Mask.ShowPlaceHolders"), Boolean)
        Me.iDataInicial.Properties.VistaTimeProperties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iDataInicial.Properties.VistaTimeProperties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iDataInicial.Properties.VistaTimeProperties.NullValuePrompt = resources.GetString("iDataInicial.Properties.VistaTimeProperties.NullValuePrompt")
        '
        'Label1
        '
        Me.Label1.AccessibleDescription = Nothing
        Me.Label1.AccessibleName = Nothing
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Font = Nothing
        Me.Label1.Name = "Label1"
        '
        'iDataFinal
        '
        resources.ApplyResources(Me.iDataFinal, "iDataFinal")
        Me.iDataFinal.BackgroundImage = Nothing
        Me.iDataFinal.EditValue = Nothing
        Me.iDataFinal.Name = "iDataFinal"
        Me.iDataFinal.Properties.AccessibleDescription = Nothing
        Me.iDataFinal.Properties.AccessibleName = Nothing
        Me.iDataFinal.Properties.AutoHeight = CType(resources.GetObject("iDataFinal.Properties.AutoHeight"), Boolean)
        Me.iDataFinal.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iDataFinal.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iDataFinal.Properties.Mask.AutoComplete = CType(resources.GetObject("iDataFinal.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iDataFinal.Properties.Mask.BeepOnError = CType(resources.GetObject("iDataFinal.Properties.Mask.BeepOnError"), Boolean)
        Me.iDataFinal.Properties.Mask.EditMask = Nothing
        Me.iDataFinal.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iDataFinal.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iDataFinal.Properties.Mask.MaskType = CType(resources.GetObject("iDataFinal.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iDataFinal.Properties.Mask.PlaceHolder = CType(resources.GetObject("iDataFinal.Properties.Mask.PlaceHolder"), Char)
        Me.iDataFinal.Properties.Mask.SaveLiteral = CType(resources.GetObject("iDataFinal.Properties.Mask.SaveLiteral"), Boolean)
        Me.iDataFinal.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iDataFinal.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iDataFinal.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iDataFinal.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iDataFinal.Properties.NullValuePrompt = resources.GetString("iDataFinal.Properties.NullValuePrompt")
        Me.iDataFinal.Properties.VistaTimeProperties.AccessibleDescription = Nothing
        Me.iDataFinal.Properties.VistaTimeProperties.AccessibleName = Nothing
        Me.iDataFinal.Properties.VistaTimeProperties.AutoHeight = CType(resources.GetObject("iDataFinal.Properties.VistaTimeProperties.AutoHeight"), Boolean)
        Me.iDataFinal.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.iDataFinal.Properties.VistaTimeProperties.Mask.AutoComplete = CType(resources.GetObject("iDataFinal.Properties.VistaTimeProperties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iDataFinal.Properties.VistaTimeProperties.Mask.BeepOnError = CType(resources.GetObject("iDataFinal.Properties.VistaTimeProperties.Mask.BeepOnError"), Boolean)
        Me.iDataFinal.Properties.VistaTimeProperties.Mask.EditMask = resources.GetString("iDataFinal.Properties.VistaTimeProperties.Mask.EditMask")
        Me.iDataFinal.Properties.VistaTimeProperties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iDataFinal.Properties.VistaTimeProperties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iDataFinal.Properties.VistaTimeProperties.Mask.MaskType = CType(resources.GetObject("iDataFinal.Properties.VistaTimeProperties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iDataFinal.Properties.VistaTimeProperties.Mask.PlaceHolder = CType(resources.GetObject("iDataFinal.Properties.VistaTimeProperties.Mask.PlaceHolder"), Char)
        Me.iDataFinal.Properties.VistaTimeProperties.Mask.SaveLiteral = CType(resources.GetObject("iDataFinal.Properties.VistaTimeProperties.Mask.SaveLiteral"), Boolean)
        Me.iDataFinal.Properties.VistaTimeProperties.Mask.ShowPlaceHolders = CType(resources.GetObject("iDataFinal.Properties.VistaTimeProperties.Mask.ShowPlaceHolders"), Boolean)
        Me.iDataFinal.Properties.VistaTimeProperties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iDataFinal.Properties.VistaTimeProperties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iDataFinal.Properties.VistaTimeProperties.NullValuePrompt = resources.GetString("iDataFinal.Properties.VistaTimeProperties.NullValuePrompt")
        '
        'Label2
        '
        Me.Label2.AccessibleDescription = Nothing
        Me.Label2.AccessibleName = Nothing
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Font = Nothing
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        Me.Label3.AccessibleDescription = Nothing
        Me.Label3.AccessibleName = Nothing
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Font = Nothing
        Me.Label3.Name = "Label3"
        '
        'Label4
        '
        Me.Label4.AccessibleDescription = Nothing
        Me.Label4.AccessibleName = Nothing
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Font = Nothing
        Me.Label4.Name = "Label4"
        '
        'btnPrint
        '
        Me.btnPrint.AccessibleDescription = Nothing
        Me.btnPrint.AccessibleName = Nothing
        resources.ApplyResources(Me.btnPrint, "btnPrint")
        Me.btnPrint.BackgroundImage = Nothing
        Me.btnPrint.Name = "btnPrint"
        '
        'DefaultLookAndFeel
        '
        Me.DefaultLookAndFeel.LookAndFeel.SkinName = "Blue"
        '
        'grupoTiempos
        '
        resources.ApplyResources(Me.grupoTiempos, "grupoTiempos")
        Me.grupoTiempos.BackgroundImage = Nothing
        Me.grupoTiempos.Name = "grupoTiempos"
        Me.grupoTiempos.Properties.AccessibleDescription = Nothing
        Me.grupoTiempos.Properties.AccessibleName = Nothing
        Me.grupoTiempos.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.grupoTiempos.Properties.Appearance.Options.UseBackColor = True
        Me.grupoTiempos.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(resources.GetString("grupoTiempos.Properties.Items"), resources.GetString("grupoTiempos.Properties.Items1")), New DevExpress.XtraEditors.Controls.RadioGroupItem(resources.GetString("grupoTiempos.Properties.Items2"), resources.GetString("grupoTiempos.Properties.Items3")), New DevExpress.XtraEditors.Controls.RadioGroupItem(resources.GetString("grupoTiempos.Properties.Items4"), resources.GetString("grupoTiempos.Properties.Items5")), New DevExpress.XtraEditors.Controls.RadioGroupItem(resources.GetString("grupoTiempos.Properties.Items6"), resources.GetString("grupoTiempos.Properties.Items7"))})
        '
        'Options
        '
        Me.Options.AccessibleDescription = Nothing
        Me.Options.AccessibleName = Nothing
        resources.ApplyResources(Me.Options, "Options")
        Me.Options.Appearance.BackColor = System.Drawing.Color.White
        Me.Options.Appearance.Options.UseBackColor = True
        Me.Options.BackgroundImage = Nothing
        Me.Options.Items.AddRange(New DevExpress.XtraEditors.Controls.CheckedListBoxItem() {New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetString("Options.Items")), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(resources.GetString("Options.Items1"))})
        Me.Options.Name = "Options"
        '
        'GroupControl1
        '
        Me.GroupControl1.AccessibleDescription = Nothing
        Me.GroupControl1.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupControl1, "GroupControl1")
        Me.GroupControl1.Controls.Add(Me.Label5)
        Me.GroupControl1.Controls.Add(Me.iExternalCodeV)
        Me.GroupControl1.Controls.Add(Me.Label1)
        Me.GroupControl1.Controls.Add(Me.iVehiculo)
        Me.GroupControl1.Controls.Add(Me.iResponsable)
        Me.GroupControl1.Controls.Add(Me.iFlota)
        Me.GroupControl1.Controls.Add(Me.iDataInicial)
        Me.GroupControl1.Controls.Add(Me.Label4)
        Me.GroupControl1.Controls.Add(Me.iDataFinal)
        Me.GroupControl1.Controls.Add(Me.Label3)
        Me.GroupControl1.Controls.Add(Me.Label2)
        Me.GroupControl1.Name = "GroupControl1"
        '
        'Label5
        '
        Me.Label5.AccessibleDescription = Nothing
        Me.Label5.AccessibleName = Nothing
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Font = Nothing
        Me.Label5.Name = "Label5"
        '
        'iExternalCodeV
        '
        resources.ApplyResources(Me.iExternalCodeV, "iExternalCodeV")
        Me.iExternalCodeV.BackgroundImage = Nothing
        Me.iExternalCodeV.EditValue = Nothing
        Me.iExternalCodeV.Name = "iExternalCodeV"
        Me.iExternalCodeV.Properties.AccessibleDescription = Nothing
        Me.iExternalCodeV.Properties.AccessibleName = Nothing
        Me.iExternalCodeV.Properties.AutoHeight = CType(resources.GetObject("iExternalCodeV.Properties.AutoHeight"), Boolean)
        Me.iExternalCodeV.Properties.Mask.AutoComplete = CType(resources.GetObject("iExternalCodeV.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iExternalCodeV.Properties.Mask.BeepOnError = CType(resources.GetObject("iExternalCodeV.Properties.Mask.BeepOnError"), Boolean)
        Me.iExternalCodeV.Properties.Mask.EditMask = resources.GetString("iExternalCodeV.Properties.Mask.EditMask")
        Me.iExternalCodeV.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iExternalCodeV.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iExternalCodeV.Properties.Mask.MaskType = CType(resources.GetObject("iExternalCodeV.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iExternalCodeV.Properties.Mask.PlaceHolder = CType(resources.GetObject("iExternalCodeV.Properties.Mask.PlaceHolder"), Char)
        Me.iExternalCodeV.Properties.Mask.SaveLiteral = CType(resources.GetObject("iExternalCodeV.Properties.Mask.SaveLiteral"), Boolean)
        Me.iExternalCodeV.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iExternalCodeV.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iExternalCodeV.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iExternalCodeV.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iExternalCodeV.Properties.MaxLength = 15
        Me.iExternalCodeV.Properties.NullValuePrompt = resources.GetString("iExternalCodeV.Properties.NullValuePrompt")
        '
        'iResponsable
        '
        resources.ApplyResources(Me.iResponsable, "iResponsable")
        Me.iResponsable.BackgroundImage = Nothing
        Me.iResponsable.EditValue = Nothing
        Me.iResponsable.Name = "iResponsable"
        Me.iResponsable.Properties.AccessibleDescription = Nothing
        Me.iResponsable.Properties.AccessibleName = Nothing
        Me.iResponsable.Properties.AutoHeight = CType(resources.GetObject("iResponsable.Properties.AutoHeight"), Boolean)
        Me.iResponsable.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iResponsable.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iResponsable.Properties.GlyphAlignment = CType(resources.GetObject("iResponsable.Properties.GlyphAlignment"), DevExpress.Utils.HorzAlignment)
        Me.iResponsable.Properties.NullValuePrompt = resources.GetString("iResponsable.Properties.NullValuePrompt")
        '
        'GroupControl2
        '
        Me.GroupControl2.AccessibleDescription = Nothing
        Me.GroupControl2.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupControl2, "GroupControl2")
        Me.GroupControl2.Controls.Add(Me.LabelControl2)
        Me.GroupControl2.Controls.Add(Me.LabelControl1)
        Me.GroupControl2.Controls.Add(Me.Options)
        Me.GroupControl2.Controls.Add(Me.grupoTiempos)
        Me.GroupControl2.Name = "GroupControl2"
        '
        'LabelControl2
        '
        Me.LabelControl2.AccessibleDescription = Nothing
        Me.LabelControl2.AccessibleName = Nothing
        resources.ApplyResources(Me.LabelControl2, "LabelControl2")
        Me.LabelControl2.Name = "LabelControl2"
        '
        'LabelControl1
        '
        Me.LabelControl1.AccessibleDescription = Nothing
        Me.LabelControl1.AccessibleName = Nothing
        resources.ApplyResources(Me.LabelControl1, "LabelControl1")
        Me.LabelControl1.Name = "LabelControl1"
        '
        'btnCancel
        '
        Me.btnCancel.AccessibleDescription = Nothing
        Me.btnCancel.AccessibleName = Nothing
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.BackgroundImage = Nothing
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Name = "btnCancel"
        '
        'viewKmPerVehicle
        '
        Me.AcceptButton = Me.btnPrint
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.CancelButton = Me.btnCancel
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.GroupControl2)
        Me.Controls.Add(Me.GroupControl1)
        Me.Controls.Add(Me.btnPrint)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "viewKmPerVehicle"
        CType(Me.iVehiculo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iFlota.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iDataInicial.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iDataInicial.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iDataFinal.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iDataFinal.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grupoTiempos.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Options, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.iExternalCodeV.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iResponsable.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        Me.GroupControl2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents iVehiculo As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents iFlota As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents iDataInicial As DevExpress.XtraEditors.DateEdit
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents iDataFinal As DevExpress.XtraEditors.DateEdit
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnPrint As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents DefaultLookAndFeel As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents grupoTiempos As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents Options As DevExpress.XtraEditors.CheckedListBoxControl
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents iExternalCodeV As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents iResponsable As DevExpress.XtraEditors.ImageComboBoxEdit
End Class
