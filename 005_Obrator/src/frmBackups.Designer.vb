<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBackups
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBackups))
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl
        Me.iPathBackupSettings = New DevExpress.XtraEditors.ButtonEdit
        Me.btt_cancelar = New DevExpress.XtraEditors.SimpleButton
        Me.btt_aceptar = New DevExpress.XtraEditors.SimpleButton
        Me.chk_BkpSettings = New DevExpress.XtraEditors.CheckEdit
        Me.chk_BkpBdd = New DevExpress.XtraEditors.CheckEdit
        Me.iPathBackupSQL = New DevExpress.XtraEditors.ButtonEdit
        Me.chk_BkpFitxers = New DevExpress.XtraEditors.CheckEdit
        Me.iPathBackupFiles = New DevExpress.XtraEditors.ButtonEdit
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.ParametresGroup = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup5 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem7 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem6 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.fbd_SearchDirectori = New System.Windows.Forms.FolderBrowserDialog
        Me.mDefaultLookAndFeel = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.iPathBackupSettings.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chk_BkpSettings.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chk_BkpBdd.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iPathBackupSQL.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chk_BkpFitxers.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iPathBackupFiles.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ParametresGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.AccessibleDescription = Nothing
        Me.LayoutControl1.AccessibleName = Nothing
        Me.LayoutControl1.AllowCustomizationMenu = False
        resources.ApplyResources(Me.LayoutControl1, "LayoutControl1")
        Me.LayoutControl1.BackgroundImage = Nothing
        Me.LayoutControl1.Controls.Add(Me.iPathBackupSettings)
        Me.LayoutControl1.Controls.Add(Me.btt_cancelar)
        Me.LayoutControl1.Controls.Add(Me.btt_aceptar)
        Me.LayoutControl1.Controls.Add(Me.chk_BkpSettings)
        Me.LayoutControl1.Controls.Add(Me.chk_BkpBdd)
        Me.LayoutControl1.Controls.Add(Me.iPathBackupSQL)
        Me.LayoutControl1.Controls.Add(Me.chk_BkpFitxers)
        Me.LayoutControl1.Controls.Add(Me.iPathBackupFiles)
        Me.LayoutControl1.Font = Nothing
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        '
        'iPathBackupSettings
        '
        resources.ApplyResources(Me.iPathBackupSettings, "iPathBackupSettings")
        Me.iPathBackupSettings.BackgroundImage = Nothing
        Me.iPathBackupSettings.EditValue = Nothing
        Me.iPathBackupSettings.Name = "iPathBackupSettings"
        Me.iPathBackupSettings.Properties.AccessibleDescription = Nothing
        Me.iPathBackupSettings.Properties.AccessibleName = Nothing
        Me.iPathBackupSettings.Properties.AutoHeight = CType(resources.GetObject("iPathBackupSettings.Properties.AutoHeight"), Boolean)
        Me.iPathBackupSettings.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.iPathBackupSettings.Properties.Mask.AutoComplete = CType(resources.GetObject("iPathBackupSettings.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iPathBackupSettings.Properties.Mask.BeepOnError = CType(resources.GetObject("iPathBackupSettings.Properties.Mask.BeepOnError"), Boolean)
        Me.iPathBackupSettings.Properties.Mask.EditMask = resources.GetString("iPathBackupSettings.Properties.Mask.EditMask")
        Me.iPathBackupSettings.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iPathBackupSettings.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iPathBackupSettings.Properties.Mask.MaskType = CType(resources.GetObject("iPathBackupSettings.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iPathBackupSettings.Properties.Mask.PlaceHolder = CType(resources.GetObject("iPathBackupSettings.Properties.Mask.PlaceHolder"), Char)
        Me.iPathBackupSettings.Properties.Mask.SaveLiteral = CType(resources.GetObject("iPathBackupSettings.Properties.Mask.SaveLiteral"), Boolean)
        Me.iPathBackupSettings.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iPathBackupSettings.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iPathBackupSettings.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iPathBackupSettings.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iPathBackupSettings.Properties.NullValuePrompt = resources.GetString("iPathBackupSettings.Properties.NullValuePrompt")
        Me.iPathBackupSettings.StyleController = Me.LayoutControl1
        '
        'btt_cancelar
        '
        Me.btt_cancelar.AccessibleDescription = Nothing
        Me.btt_cancelar.AccessibleName = Nothing
        resources.ApplyResources(Me.btt_cancelar, "btt_cancelar")
        Me.btt_cancelar.BackgroundImage = Nothing
        Me.btt_cancelar.Name = "btt_cancelar"
        Me.btt_cancelar.StyleController = Me.LayoutControl1
        '
        'btt_aceptar
        '
        Me.btt_aceptar.AccessibleDescription = Nothing
        Me.btt_aceptar.AccessibleName = Nothing
        resources.ApplyResources(Me.btt_aceptar, "btt_aceptar")
        Me.btt_aceptar.BackgroundImage = Nothing
        Me.btt_aceptar.Name = "btt_aceptar"
        Me.btt_aceptar.StyleController = Me.LayoutControl1
        '
        'chk_BkpSettings
        '
        resources.ApplyResources(Me.chk_BkpSettings, "chk_BkpSettings")
        Me.chk_BkpSettings.BackgroundImage = Nothing
        Me.chk_BkpSettings.Name = "chk_BkpSettings"
        Me.chk_BkpSettings.Properties.AccessibleDescription = Nothing
        Me.chk_BkpSettings.Properties.AccessibleName = Nothing
        Me.chk_BkpSettings.Properties.AutoHeight = CType(resources.GetObject("chk_BkpSettings.Properties.AutoHeight"), Boolean)
        Me.chk_BkpSettings.Properties.Caption = resources.GetString("chk_BkpSettings.Properties.Caption")
        Me.chk_BkpSettings.Properties.DisplayValueChecked = resources.GetString("chk_BkpSettings.Properties.DisplayValueChecked")
        Me.chk_BkpSettings.Properties.DisplayValueGrayed = resources.GetString("chk_BkpSettings.Properties.DisplayValueGrayed")
        Me.chk_BkpSettings.Properties.DisplayValueUnchecked = resources.GetString("chk_BkpSettings.Properties.DisplayValueUnchecked")
        Me.chk_BkpSettings.StyleController = Me.LayoutControl1
        '
        'chk_BkpBdd
        '
        resources.ApplyResources(Me.chk_BkpBdd, "chk_BkpBdd")
        Me.chk_BkpBdd.BackgroundImage = Nothing
        Me.chk_BkpBdd.Name = "chk_BkpBdd"
        Me.chk_BkpBdd.Properties.AccessibleDescription = Nothing
        Me.chk_BkpBdd.Properties.AccessibleName = Nothing
        Me.chk_BkpBdd.Properties.AutoHeight = CType(resources.GetObject("chk_BkpBdd.Properties.AutoHeight"), Boolean)
        Me.chk_BkpBdd.Properties.Caption = resources.GetString("chk_BkpBdd.Properties.Caption")
        Me.chk_BkpBdd.Properties.DisplayValueChecked = resources.GetString("chk_BkpBdd.Properties.DisplayValueChecked")
        Me.chk_BkpBdd.Properties.DisplayValueGrayed = resources.GetString("chk_BkpBdd.Properties.DisplayValueGrayed")
        Me.chk_BkpBdd.Properties.DisplayValueUnchecked = resources.GetString("chk_BkpBdd.Properties.DisplayValueUnchecked")
        Me.chk_BkpBdd.StyleController = Me.LayoutControl1
        '
        'iPathBackupSQL
        '
        resources.ApplyResources(Me.iPathBackupSQL, "iPathBackupSQL")
        Me.iPathBackupSQL.BackgroundImage = Nothing
        Me.iPathBackupSQL.EditValue = Nothing
        Me.iPathBackupSQL.Name = "iPathBackupSQL"
        Me.iPathBackupSQL.Properties.AccessibleDescription = Nothing
        Me.iPathBackupSQL.Properties.AccessibleName = Nothing
        Me.iPathBackupSQL.Properties.AutoHeight = CType(resources.GetObject("iPathBackupSQL.Properties.AutoHeight"), Boolean)
        Me.iPathBackupSQL.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.iPathBackupSQL.Properties.Mask.AutoComplete = CType(resources.GetObject("iPathBackupSQL.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iPathBackupSQL.Properties.Mask.BeepOnError = CType(resources.GetObject("iPathBackupSQL.Properties.Mask.BeepOnError"), Boolean)
        Me.iPathBackupSQL.Properties.Mask.EditMask = resources.GetString("iPathBackupSQL.Properties.Mask.EditMask")
        Me.iPathBackupSQL.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iPathBackupSQL.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iPathBackupSQL.Properties.Mask.MaskType = CType(resources.GetObject("iPathBackupSQL.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iPathBackupSQL.Properties.Mask.PlaceHolder = CType(resources.GetObject("iPathBackupSQL.Properties.Mask.PlaceHolder"), Char)
        Me.iPathBackupSQL.Properties.Mask.SaveLiteral = CType(resources.GetObject("iPathBackupSQL.Properties.Mask.SaveLiteral"), Boolean)
        Me.iPathBackupSQL.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iPathBackupSQL.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iPathBackupSQL.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iPathBackupSQL.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iPathBackupSQL.Properties.NullValuePrompt = resources.GetString("iPathBackupSQL.Properties.NullValuePrompt")
        Me.iPathBackupSQL.StyleController = Me.LayoutControl1
        '
        'chk_BkpFitxers
        '
        resources.ApplyResources(Me.chk_BkpFitxers, "chk_BkpFitxers")
        Me.chk_BkpFitxers.BackgroundImage = Nothing
        Me.chk_BkpFitxers.Name = "chk_BkpFitxers"
        Me.chk_BkpFitxers.Properties.AccessibleDescription = Nothing
        Me.chk_BkpFitxers.Properties.AccessibleName = Nothing
        Me.chk_BkpFitxers.Properties.AutoHeight = CType(resources.GetObject("chk_BkpFitxers.Properties.AutoHeight"), Boolean)
        Me.chk_BkpFitxers.Properties.Caption = resources.GetString("chk_BkpFitxers.Properties.Caption")
        Me.chk_BkpFitxers.Properties.DisplayValueChecked = resources.GetString("chk_BkpFitxers.Properties.DisplayValueChecked")
        Me.chk_BkpFitxers.Properties.DisplayValueGrayed = resources.GetString("chk_BkpFitxers.Properties.DisplayValueGrayed")
        Me.chk_BkpFitxers.Properties.DisplayValueUnchecked = resources.GetString("chk_BkpFitxers.Properties.DisplayValueUnchecked")
        Me.chk_BkpFitxers.StyleController = Me.LayoutControl1
        '
        'iPathBackupFiles
        '
        Me.iPathBackupFiles.AllowDrop = True
        resources.ApplyResources(Me.iPathBackupFiles, "iPathBackupFiles")
        Me.iPathBackupFiles.BackgroundImage = Nothing
        Me.iPathBackupFiles.EditValue = Nothing
        Me.iPathBackupFiles.Name = "iPathBackupFiles"
        Me.iPathBackupFiles.Properties.AccessibleDescription = Nothing
        Me.iPathBackupFiles.Properties.AccessibleName = Nothing
        Me.iPathBackupFiles.Properties.AutoHeight = CType(resources.GetObject("iPathBackupFiles.Properties.AutoHeight"), Boolean)
        Me.iPathBackupFiles.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.iPathBackupFiles.Properties.Mask.AutoComplete = CType(resources.GetObject("iPathBackupFiles.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iPathBackupFiles.Properties.Mask.BeepOnError = CType(resources.GetObject("iPathBackupFiles.Properties.Mask.BeepOnError"), Boolean)
        Me.iPathBackupFiles.Properties.Mask.EditMask = resources.GetString("iPathBackupFiles.Properties.Mask.EditMask")
        Me.iPathBackupFiles.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iPathBackupFiles.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iPathBackupFiles.Properties.Mask.MaskType = CType(resources.GetObject("iPathBackupFiles.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iPathBackupFiles.Properties.Mask.PlaceHolder = CType(resources.GetObject("iPathBackupFiles.Properties.Mask.PlaceHolder"), Char)
        Me.iPathBackupFiles.Properties.Mask.SaveLiteral = CType(resources.GetObject("iPathBackupFiles.Properties.Mask.SaveLiteral"), Boolean)
        Me.iPathBackupFiles.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iPathBackupFiles.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iPathBackupFiles.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iPathBackupFiles.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iPathBackupFiles.Properties.NullValuePrompt = resources.GetString("iPathBackupFiles.Properties.NullValuePrompt")
        Me.iPathBackupFiles.StyleController = Me.LayoutControl1
        '
        'LayoutControlGroup1
        '
        resources.ApplyResources(Me.LayoutControlGroup1, "LayoutControlGroup1")
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup2, Me.LayoutControlGroup3, Me.ParametresGroup, Me.LayoutControlGroup5, Me.EmptySpaceItem7, Me.EmptySpaceItem5, Me.EmptySpaceItem6})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(767, 437)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CaptionImage = CType(resources.GetObject("LayoutControlGroup2.CaptionImage"), System.Drawing.Image)
        resources.ApplyResources(Me.LayoutControlGroup2, "LayoutControlGroup2")
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.EmptySpaceItem2, Me.LayoutControlItem2})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(747, 109)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.chk_BkpFitxers
        resources.ApplyResources(Me.LayoutControlItem1, "LayoutControlItem1")
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(723, 22)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'EmptySpaceItem2
        '
        resources.ApplyResources(Me.EmptySpaceItem2, "EmptySpaceItem2")
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(0, 22)
        Me.EmptySpaceItem2.MaxSize = New System.Drawing.Size(27, 0)
        Me.EmptySpaceItem2.MinSize = New System.Drawing.Size(27, 10)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(27, 31)
        Me.EmptySpaceItem2.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.iPathBackupFiles
        resources.ApplyResources(Me.LayoutControlItem2, "LayoutControlItem2")
        Me.LayoutControlItem2.Location = New System.Drawing.Point(27, 22)
        Me.LayoutControlItem2.MaxSize = New System.Drawing.Size(0, 31)
        Me.LayoutControlItem2.MinSize = New System.Drawing.Size(160, 31)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(696, 31)
        Me.LayoutControlItem2.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem2.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(84, 13)
        Me.LayoutControlItem2.TextToControlDistance = 0
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.CaptionImage = CType(resources.GetObject("LayoutControlGroup3.CaptionImage"), System.Drawing.Image)
        resources.ApplyResources(Me.LayoutControlGroup3, "LayoutControlGroup3")
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem4, Me.EmptySpaceItem3, Me.LayoutControlItem3})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 119)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(747, 109)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.chk_BkpBdd
        resources.ApplyResources(Me.LayoutControlItem4, "LayoutControlItem4")
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem4.MaxSize = New System.Drawing.Size(0, 29)
        Me.LayoutControlItem4.MinSize = New System.Drawing.Size(250, 29)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(723, 29)
        Me.LayoutControlItem4.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'EmptySpaceItem3
        '
        resources.ApplyResources(Me.EmptySpaceItem3, "EmptySpaceItem3")
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(0, 29)
        Me.EmptySpaceItem3.MaxSize = New System.Drawing.Size(27, 0)
        Me.EmptySpaceItem3.MinSize = New System.Drawing.Size(27, 10)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(27, 24)
        Me.EmptySpaceItem3.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.iPathBackupSQL
        resources.ApplyResources(Me.LayoutControlItem3, "LayoutControlItem3")
        Me.LayoutControlItem3.Location = New System.Drawing.Point(27, 29)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(696, 24)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(288, 13)
        '
        'ParametresGroup
        '
        Me.ParametresGroup.CaptionImage = CType(resources.GetObject("ParametresGroup.CaptionImage"), System.Drawing.Image)
        resources.ApplyResources(Me.ParametresGroup, "ParametresGroup")
        Me.ParametresGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem7, Me.EmptySpaceItem4, Me.LayoutControlItem5})
        Me.ParametresGroup.Location = New System.Drawing.Point(0, 238)
        Me.ParametresGroup.Name = "ParametresGroup"
        Me.ParametresGroup.Size = New System.Drawing.Size(747, 111)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.chk_BkpSettings
        resources.ApplyResources(Me.LayoutControlItem7, "LayoutControlItem7")
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(723, 22)
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextToControlDistance = 0
        Me.LayoutControlItem7.TextVisible = False
        '
        'EmptySpaceItem4
        '
        resources.ApplyResources(Me.EmptySpaceItem4, "EmptySpaceItem4")
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(0, 22)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(29, 31)
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.iPathBackupSettings
        resources.ApplyResources(Me.LayoutControlItem5, "LayoutControlItem5")
        Me.LayoutControlItem5.Location = New System.Drawing.Point(29, 22)
        Me.LayoutControlItem5.MaxSize = New System.Drawing.Size(0, 31)
        Me.LayoutControlItem5.MinSize = New System.Drawing.Size(162, 31)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(694, 31)
        Me.LayoutControlItem5.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem5.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(84, 13)
        Me.LayoutControlItem5.TextToControlDistance = 5
        '
        'LayoutControlGroup5
        '
        resources.ApplyResources(Me.LayoutControlGroup5, "LayoutControlGroup5")
        Me.LayoutControlGroup5.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem11, Me.LayoutControlItem12, Me.EmptySpaceItem1})
        Me.LayoutControlGroup5.Location = New System.Drawing.Point(0, 359)
        Me.LayoutControlGroup5.Name = "LayoutControlGroup5"
        Me.LayoutControlGroup5.Size = New System.Drawing.Size(747, 58)
        Me.LayoutControlGroup5.TextVisible = False
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.btt_aceptar
        resources.ApplyResources(Me.LayoutControlItem11, "LayoutControlItem11")
        Me.LayoutControlItem11.Location = New System.Drawing.Point(420, 0)
        Me.LayoutControlItem11.MaxSize = New System.Drawing.Size(151, 34)
        Me.LayoutControlItem11.MinSize = New System.Drawing.Size(151, 34)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(151, 34)
        Me.LayoutControlItem11.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextToControlDistance = 0
        Me.LayoutControlItem11.TextVisible = False
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.btt_cancelar
        resources.ApplyResources(Me.LayoutControlItem12, "LayoutControlItem12")
        Me.LayoutControlItem12.Location = New System.Drawing.Point(571, 0)
        Me.LayoutControlItem12.MaxSize = New System.Drawing.Size(152, 34)
        Me.LayoutControlItem12.MinSize = New System.Drawing.Size(152, 34)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(152, 34)
        Me.LayoutControlItem12.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem12.TextToControlDistance = 0
        Me.LayoutControlItem12.TextVisible = False
        '
        'EmptySpaceItem1
        '
        resources.ApplyResources(Me.EmptySpaceItem1, "EmptySpaceItem1")
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 0)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(420, 34)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem7
        '
        resources.ApplyResources(Me.EmptySpaceItem7, "EmptySpaceItem7")
        Me.EmptySpaceItem7.Location = New System.Drawing.Point(0, 109)
        Me.EmptySpaceItem7.Name = "EmptySpaceItem7"
        Me.EmptySpaceItem7.Size = New System.Drawing.Size(747, 10)
        Me.EmptySpaceItem7.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem5
        '
        resources.ApplyResources(Me.EmptySpaceItem5, "EmptySpaceItem5")
        Me.EmptySpaceItem5.Location = New System.Drawing.Point(0, 228)
        Me.EmptySpaceItem5.Name = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Size = New System.Drawing.Size(747, 10)
        Me.EmptySpaceItem5.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem6
        '
        resources.ApplyResources(Me.EmptySpaceItem6, "EmptySpaceItem6")
        Me.EmptySpaceItem6.Location = New System.Drawing.Point(0, 349)
        Me.EmptySpaceItem6.Name = "EmptySpaceItem6"
        Me.EmptySpaceItem6.Size = New System.Drawing.Size(747, 10)
        Me.EmptySpaceItem6.TextSize = New System.Drawing.Size(0, 0)
        '
        'fbd_SearchDirectori
        '
        resources.ApplyResources(Me.fbd_SearchDirectori, "fbd_SearchDirectori")
        '
        'mDefaultLookAndFeel
        '
        Me.mDefaultLookAndFeel.LookAndFeel.SkinName = "Blue"
        '
        'frmBackups
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        Me.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.Appearance.Options.UseBackColor = True
        Me.Appearance.Options.UseForeColor = True
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.LayoutControl1)
        Me.Name = "frmBackups"
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.iPathBackupSettings.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chk_BkpSettings.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chk_BkpBdd.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iPathBackupSQL.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chk_BkpFitxers.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iPathBackupFiles.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ParametresGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents chk_BkpBdd As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chk_BkpFitxers As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents iPathBackupFiles As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents btt_cancelar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btt_aceptar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents chk_BkpSettings As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ParametresGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup5 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents fbd_SearchDirectori As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents mDefaultLookAndFeel As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents EmptySpaceItem7 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents iPathBackupSQL As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem5 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem6 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents iPathBackupSettings As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
End Class
