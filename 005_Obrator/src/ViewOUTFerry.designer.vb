<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class viewOUTFerry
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(viewOUTFerry))
        Me.mDefaultLookAndFeel = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl
        Me.Options = New DevExpress.XtraEditors.CheckedListBoxControl
        Me.grupoTiempos = New DevExpress.XtraEditors.RadioGroup
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl
        Me.iExternalCodeD = New DevExpress.XtraEditors.TextEdit
        Me.Label1 = New System.Windows.Forms.Label
        Me.iConductor = New DevExpress.XtraEditors.ImageComboBoxEdit
        Me.iFlota = New DevExpress.XtraEditors.ImageComboBoxEdit
        Me.iDataInicial = New DevExpress.XtraEditors.DateEdit
        Me.Label4 = New System.Windows.Forms.Label
        Me.iDataFinal = New DevExpress.XtraEditors.DateEdit
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnPrint = New DevExpress.XtraEditors.SimpleButton
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.Options, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grupoTiempos.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.iExternalCodeD.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iConductor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iFlota.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iDataInicial.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iDataInicial.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iDataFinal.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iDataFinal.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'mDefaultLookAndFeel
        '
        Me.mDefaultLookAndFeel.LookAndFeel.SkinName = "Blue"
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
        'GroupControl1
        '
        Me.GroupControl1.AccessibleDescription = Nothing
        Me.GroupControl1.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupControl1, "GroupControl1")
        Me.GroupControl1.Controls.Add(Me.iExternalCodeD)
        Me.GroupControl1.Controls.Add(Me.Label1)
        Me.GroupControl1.Controls.Add(Me.iConductor)
        Me.GroupControl1.Controls.Add(Me.iFlota)
        Me.GroupControl1.Controls.Add(Me.iDataInicial)
        Me.GroupControl1.Controls.Add(Me.Label4)
        Me.GroupControl1.Controls.Add(Me.iDataFinal)
        Me.GroupControl1.Controls.Add(Me.Label3)
        Me.GroupControl1.Controls.Add(Me.Label2)
        Me.GroupControl1.Name = "GroupControl1"
        '
        'iExternalCodeD
        '
        resources.ApplyResources(Me.iExternalCodeD, "iExternalCodeD")
        Me.iExternalCodeD.BackgroundImage = Nothing
        Me.iExternalCodeD.EditValue = Nothing
        Me.iExternalCodeD.Name = "iExternalCodeD"
        Me.iExternalCodeD.Properties.AccessibleDescription = Nothing
        Me.iExternalCodeD.Properties.AccessibleName = Nothing
        Me.iExternalCodeD.Properties.AutoHeight = CType(resources.GetObject("iExternalCodeD.Properties.AutoHeight"), Boolean)
        Me.iExternalCodeD.Properties.Mask.AutoComplete = CType(resources.GetObject("iExternalCodeD.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iExternalCodeD.Properties.Mask.BeepOnError = CType(resources.GetObject("iExternalCodeD.Properties.Mask.BeepOnError"), Boolean)
        Me.iExternalCodeD.Properties.Mask.EditMask = resources.GetString("iExternalCodeD.Properties.Mask.EditMask")
        Me.iExternalCodeD.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iExternalCodeD.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iExternalCodeD.Properties.Mask.MaskType = CType(resources.GetObject("iExternalCodeD.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iExternalCodeD.Properties.Mask.PlaceHolder = CType(resources.GetObject("iExternalCodeD.Properties.Mask.PlaceHolder"), Char)
        Me.iExternalCodeD.Properties.Mask.SaveLiteral = CType(resources.GetObject("iExternalCodeD.Properties.Mask.SaveLiteral"), Boolean)
        Me.iExternalCodeD.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iExternalCodeD.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iExternalCodeD.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iExternalCodeD.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iExternalCodeD.Properties.MaxLength = 15
        Me.iExternalCodeD.Properties.NullValuePrompt = resources.GetString("iExternalCodeD.Properties.NullValuePrompt")
        '
        'Label1
        '
        Me.Label1.AccessibleDescription = Nothing
        Me.Label1.AccessibleName = Nothing
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Font = Nothing
        Me.Label1.Name = "Label1"
        '
        'iConductor
        '
        resources.ApplyResources(Me.iConductor, "iConductor")
        Me.iConductor.BackgroundImage = Nothing
        Me.iConductor.EditValue = Nothing
        Me.iConductor.Name = "iConductor"
        Me.iConductor.Properties.AccessibleDescription = Nothing
        Me.iConductor.Properties.AccessibleName = Nothing
        Me.iConductor.Properties.AutoHeight = CType(resources.GetObject("iConductor.Properties.AutoHeight"), Boolean)
        Me.iConductor.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iConductor.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iConductor.Properties.GlyphAlignment = CType(resources.GetObject("iConductor.Properties.GlyphAlignment"), DevExpress.Utils.HorzAlignment)
        Me.iConductor.Properties.NullValuePrompt = resources.GetString("iConductor.Properties.NullValuePrompt")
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
        Me.iDataInicial.Properties.Mask.EditMask = resources.GetString("iDataInicial.Properties.Mask.EditMask")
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
        'Label4
        '
        Me.Label4.AccessibleDescription = Nothing
        Me.Label4.AccessibleName = Nothing
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Font = Nothing
        Me.Label4.Name = "Label4"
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
        Me.iDataFinal.Properties.Mask.EditMask = resources.GetString("iDataFinal.Properties.Mask.EditMask")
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
        'Label3
        '
        Me.Label3.AccessibleDescription = Nothing
        Me.Label3.AccessibleName = Nothing
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Font = Nothing
        Me.Label3.Name = "Label3"
        '
        'Label2
        '
        Me.Label2.AccessibleDescription = Nothing
        Me.Label2.AccessibleName = Nothing
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Font = Nothing
        Me.Label2.Name = "Label2"
        '
        'btnPrint
        '
        Me.btnPrint.AccessibleDescription = Nothing
        Me.btnPrint.AccessibleName = Nothing
        resources.ApplyResources(Me.btnPrint, "btnPrint")
        Me.btnPrint.BackgroundImage = Nothing
        Me.btnPrint.Name = "btnPrint"
        '
        'SimpleButton1
        '
        Me.SimpleButton1.AccessibleDescription = Nothing
        Me.SimpleButton1.AccessibleName = Nothing
        resources.ApplyResources(Me.SimpleButton1, "SimpleButton1")
        Me.SimpleButton1.BackgroundImage = Nothing
        Me.SimpleButton1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.SimpleButton1.Name = "SimpleButton1"
        '
        'viewOUTFerry
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.SimpleButton1)
        Me.Controls.Add(Me.GroupControl2)
        Me.Controls.Add(Me.GroupControl1)
        Me.Controls.Add(Me.btnPrint)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "viewOUTFerry"
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        Me.GroupControl2.PerformLayout()
        CType(Me.Options, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grupoTiempos.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.iExternalCodeD.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iConductor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iFlota.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iDataInicial.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iDataInicial.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iDataFinal.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iDataFinal.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents mDefaultLookAndFeel As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Options As DevExpress.XtraEditors.CheckedListBoxControl
    Friend WithEvents grupoTiempos As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents iConductor As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents iFlota As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents iDataInicial As DevExpress.XtraEditors.DateEdit
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents iDataFinal As DevExpress.XtraEditors.DateEdit
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnPrint As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents iExternalCodeD As DevExpress.XtraEditors.TextEdit
End Class
