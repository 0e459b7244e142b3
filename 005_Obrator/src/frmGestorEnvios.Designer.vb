<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGestorEnvios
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGestorEnvios))
        Me.layoutBase = New DevExpress.XtraLayout.LayoutControl
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl
        Me.MemoEdit1 = New DevExpress.XtraEditors.MemoEdit
        Me.bingAviso = New System.Windows.Forms.BindingSource(Me.components)
        Me.TextEdit13 = New DevExpress.XtraEditors.TextEdit
        Me.TextEdit12 = New DevExpress.XtraEditors.TextEdit
        Me.TextEdit11 = New DevExpress.XtraEditors.TextEdit
        Me.TextEdit9 = New DevExpress.XtraEditors.TextEdit
        Me.TextEdit8 = New DevExpress.XtraEditors.TextEdit
        Me.TextEdit5 = New DevExpress.XtraEditors.TextEdit
        Me.TextEdit4 = New DevExpress.XtraEditors.TextEdit
        Me.TextEdit3 = New DevExpress.XtraEditors.TextEdit
        Me.TextEdit2 = New DevExpress.XtraEditors.TextEdit
        Me.TextEdit1 = New DevExpress.XtraEditors.TextEdit
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup5 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup6 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup8 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup7 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem
        Me.btnDelete = New DevExpress.XtraEditors.SimpleButton
        Me.btnPreviousSends = New DevExpress.XtraEditors.SimpleButton
        Me.btnVerEnvíosPendientes = New DevExpress.XtraEditors.SimpleButton
        Me.gridSMS = New DevExpress.XtraGrid.GridControl
        Me.gridViewSMS = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepositoryItemImageEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemImageEdit
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.btnUpdate = New DevExpress.XtraEditors.SimpleButton
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutUpdate = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        CType(Me.layoutBase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.layoutBase.SuspendLayout()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.MemoEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bingAviso, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit13.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit12.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit11.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit9.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit8.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridSMS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridViewSMS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemImageEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutUpdate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'layoutBase
        '
        Me.layoutBase.AccessibleDescription = Nothing
        Me.layoutBase.AccessibleName = Nothing
        resources.ApplyResources(Me.layoutBase, "layoutBase")
        Me.layoutBase.BackgroundImage = Nothing
        Me.layoutBase.Controls.Add(Me.LayoutControl1)
        Me.layoutBase.Controls.Add(Me.btnDelete)
        Me.layoutBase.Controls.Add(Me.btnPreviousSends)
        Me.layoutBase.Controls.Add(Me.btnVerEnvíosPendientes)
        Me.layoutBase.Controls.Add(Me.gridSMS)
        Me.layoutBase.Controls.Add(Me.btnUpdate)
        Me.layoutBase.Font = Nothing
        Me.layoutBase.Name = "layoutBase"
        Me.layoutBase.Root = Me.LayoutControlGroup1
        '
        'LayoutControl1
        '
        Me.LayoutControl1.AccessibleDescription = Nothing
        Me.LayoutControl1.AccessibleName = Nothing
        resources.ApplyResources(Me.LayoutControl1, "LayoutControl1")
        Me.LayoutControl1.BackgroundImage = Nothing
        Me.LayoutControl1.Controls.Add(Me.MemoEdit1)
        Me.LayoutControl1.Controls.Add(Me.TextEdit13)
        Me.LayoutControl1.Controls.Add(Me.TextEdit12)
        Me.LayoutControl1.Controls.Add(Me.TextEdit11)
        Me.LayoutControl1.Controls.Add(Me.TextEdit9)
        Me.LayoutControl1.Controls.Add(Me.TextEdit8)
        Me.LayoutControl1.Controls.Add(Me.TextEdit5)
        Me.LayoutControl1.Controls.Add(Me.TextEdit4)
        Me.LayoutControl1.Controls.Add(Me.TextEdit3)
        Me.LayoutControl1.Controls.Add(Me.TextEdit2)
        Me.LayoutControl1.Controls.Add(Me.TextEdit1)
        Me.LayoutControl1.Font = Nothing
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup4
        '
        'MemoEdit1
        '
        resources.ApplyResources(Me.MemoEdit1, "MemoEdit1")
        Me.MemoEdit1.BackgroundImage = Nothing
        Me.MemoEdit1.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.bingAviso, "Content", True))
        Me.MemoEdit1.EditValue = Nothing
        Me.MemoEdit1.Name = "MemoEdit1"
        Me.MemoEdit1.Properties.AccessibleDescription = Nothing
        Me.MemoEdit1.Properties.AccessibleName = Nothing
        Me.MemoEdit1.Properties.NullValuePrompt = resources.GetString("MemoEdit1.Properties.NullValuePrompt")
        Me.MemoEdit1.Properties.ReadOnly = True
        Me.MemoEdit1.StyleController = Me.LayoutControl1
        '
        'bingAviso
        '
        Me.bingAviso.DataSource = GetType(DigitalData.Dominio.Aviso)
        '
        'TextEdit13
        '
        resources.ApplyResources(Me.TextEdit13, "TextEdit13")
        Me.TextEdit13.BackgroundImage = Nothing
        Me.TextEdit13.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.bingAviso, "VisualEMailNotify", True))
        Me.TextEdit13.EditValue = Nothing
        Me.TextEdit13.Name = "TextEdit13"
        Me.TextEdit13.Properties.AccessibleDescription = Nothing
        Me.TextEdit13.Properties.AccessibleName = Nothing
        Me.TextEdit13.Properties.AutoHeight = CType(resources.GetObject("TextEdit13.Properties.AutoHeight"), Boolean)
        Me.TextEdit13.Properties.Mask.AutoComplete = CType(resources.GetObject("TextEdit13.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.TextEdit13.Properties.Mask.BeepOnError = CType(resources.GetObject("TextEdit13.Properties.Mask.BeepOnError"), Boolean)
        Me.TextEdit13.Properties.Mask.EditMask = resources.GetString("TextEdit13.Properties.Mask.EditMask")
        Me.TextEdit13.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("TextEdit13.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.TextEdit13.Properties.Mask.MaskType = CType(resources.GetObject("TextEdit13.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.TextEdit13.Properties.Mask.PlaceHolder = CType(resources.GetObject("TextEdit13.Properties.Mask.PlaceHolder"), Char)
        Me.TextEdit13.Properties.Mask.SaveLiteral = CType(resources.GetObject("TextEdit13.Properties.Mask.SaveLiteral"), Boolean)
        Me.TextEdit13.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("TextEdit13.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.TextEdit13.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("TextEdit13.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.TextEdit13.Properties.NullValuePrompt = resources.GetString("TextEdit13.Properties.NullValuePrompt")
        Me.TextEdit13.Properties.ReadOnly = True
        Me.TextEdit13.StyleController = Me.LayoutControl1
        '
        'TextEdit12
        '
        resources.ApplyResources(Me.TextEdit12, "TextEdit12")
        Me.TextEdit12.BackgroundImage = Nothing
        Me.TextEdit12.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.bingAviso, "VisualSmsNotify", True))
        Me.TextEdit12.EditValue = Nothing
        Me.TextEdit12.Name = "TextEdit12"
        Me.TextEdit12.Properties.AccessibleDescription = Nothing
        Me.TextEdit12.Properties.AccessibleName = Nothing
        Me.TextEdit12.Properties.AutoHeight = CType(resources.GetObject("TextEdit12.Properties.AutoHeight"), Boolean)
        Me.TextEdit12.Properties.Mask.AutoComplete = CType(resources.GetObject("TextEdit12.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.TextEdit12.Properties.Mask.BeepOnError = CType(resources.GetObject("TextEdit12.Properties.Mask.BeepOnError"), Boolean)
        Me.TextEdit12.Properties.Mask.EditMask = resources.GetString("TextEdit12.Properties.Mask.EditMask")
        Me.TextEdit12.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("TextEdit12.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.TextEdit12.Properties.Mask.MaskType = CType(resources.GetObject("TextEdit12.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.TextEdit12.Properties.Mask.PlaceHolder = CType(resources.GetObject("TextEdit12.Properties.Mask.PlaceHolder"), Char)
        Me.TextEdit12.Properties.Mask.SaveLiteral = CType(resources.GetObject("TextEdit12.Properties.Mask.SaveLiteral"), Boolean)
        Me.TextEdit12.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("TextEdit12.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.TextEdit12.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("TextEdit12.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.TextEdit12.Properties.NullValuePrompt = resources.GetString("TextEdit12.Properties.NullValuePrompt")
        Me.TextEdit12.Properties.ReadOnly = True
        Me.TextEdit12.StyleController = Me.LayoutControl1
        '
        'TextEdit11
        '
        resources.ApplyResources(Me.TextEdit11, "TextEdit11")
        Me.TextEdit11.BackgroundImage = Nothing
        Me.TextEdit11.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.bingAviso, "DateSmsSended", True))
        Me.TextEdit11.EditValue = Nothing
        Me.TextEdit11.Name = "TextEdit11"
        Me.TextEdit11.Properties.AccessibleDescription = Nothing
        Me.TextEdit11.Properties.AccessibleName = Nothing
        Me.TextEdit11.Properties.AutoHeight = CType(resources.GetObject("TextEdit11.Properties.AutoHeight"), Boolean)
        Me.TextEdit11.Properties.Mask.AutoComplete = CType(resources.GetObject("TextEdit11.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.TextEdit11.Properties.Mask.BeepOnError = CType(resources.GetObject("TextEdit11.Properties.Mask.BeepOnError"), Boolean)
        Me.TextEdit11.Properties.Mask.EditMask = resources.GetString("TextEdit11.Properties.Mask.EditMask")
        Me.TextEdit11.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("TextEdit11.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.TextEdit11.Properties.Mask.MaskType = CType(resources.GetObject("TextEdit11.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.TextEdit11.Properties.Mask.PlaceHolder = CType(resources.GetObject("TextEdit11.Properties.Mask.PlaceHolder"), Char)
        Me.TextEdit11.Properties.Mask.SaveLiteral = CType(resources.GetObject("TextEdit11.Properties.Mask.SaveLiteral"), Boolean)
        Me.TextEdit11.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("TextEdit11.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.TextEdit11.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("TextEdit11.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.TextEdit11.Properties.NullValuePrompt = resources.GetString("TextEdit11.Properties.NullValuePrompt")
        Me.TextEdit11.Properties.ReadOnly = True
        Me.TextEdit11.StyleController = Me.LayoutControl1
        '
        'TextEdit9
        '
        resources.ApplyResources(Me.TextEdit9, "TextEdit9")
        Me.TextEdit9.BackgroundImage = Nothing
        Me.TextEdit9.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.bingAviso, "VisualDateSmsSendProgramed", True))
        Me.TextEdit9.EditValue = Nothing
        Me.TextEdit9.Name = "TextEdit9"
        Me.TextEdit9.Properties.AccessibleDescription = Nothing
        Me.TextEdit9.Properties.AccessibleName = Nothing
        Me.TextEdit9.Properties.AutoHeight = CType(resources.GetObject("TextEdit9.Properties.AutoHeight"), Boolean)
        Me.TextEdit9.Properties.Mask.AutoComplete = CType(resources.GetObject("TextEdit9.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.TextEdit9.Properties.Mask.BeepOnError = CType(resources.GetObject("TextEdit9.Properties.Mask.BeepOnError"), Boolean)
        Me.TextEdit9.Properties.Mask.EditMask = resources.GetString("TextEdit9.Properties.Mask.EditMask")
        Me.TextEdit9.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("TextEdit9.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.TextEdit9.Properties.Mask.MaskType = CType(resources.GetObject("TextEdit9.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.TextEdit9.Properties.Mask.PlaceHolder = CType(resources.GetObject("TextEdit9.Properties.Mask.PlaceHolder"), Char)
        Me.TextEdit9.Properties.Mask.SaveLiteral = CType(resources.GetObject("TextEdit9.Properties.Mask.SaveLiteral"), Boolean)
        Me.TextEdit9.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("TextEdit9.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.TextEdit9.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("TextEdit9.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.TextEdit9.Properties.NullValuePrompt = resources.GetString("TextEdit9.Properties.NullValuePrompt")
        Me.TextEdit9.Properties.ReadOnly = True
        Me.TextEdit9.StyleController = Me.LayoutControl1
        '
        'TextEdit8
        '
        resources.ApplyResources(Me.TextEdit8, "TextEdit8")
        Me.TextEdit8.BackgroundImage = Nothing
        Me.TextEdit8.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.bingAviso, "VisualStatus", True))
        Me.TextEdit8.EditValue = Nothing
        Me.TextEdit8.Name = "TextEdit8"
        Me.TextEdit8.Properties.AccessibleDescription = Nothing
        Me.TextEdit8.Properties.AccessibleName = Nothing
        Me.TextEdit8.Properties.AutoHeight = CType(resources.GetObject("TextEdit8.Properties.AutoHeight"), Boolean)
        Me.TextEdit8.Properties.Mask.AutoComplete = CType(resources.GetObject("TextEdit8.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.TextEdit8.Properties.Mask.BeepOnError = CType(resources.GetObject("TextEdit8.Properties.Mask.BeepOnError"), Boolean)
        Me.TextEdit8.Properties.Mask.EditMask = resources.GetString("TextEdit8.Properties.Mask.EditMask")
        Me.TextEdit8.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("TextEdit8.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.TextEdit8.Properties.Mask.MaskType = CType(resources.GetObject("TextEdit8.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.TextEdit8.Properties.Mask.PlaceHolder = CType(resources.GetObject("TextEdit8.Properties.Mask.PlaceHolder"), Char)
        Me.TextEdit8.Properties.Mask.SaveLiteral = CType(resources.GetObject("TextEdit8.Properties.Mask.SaveLiteral"), Boolean)
        Me.TextEdit8.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("TextEdit8.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.TextEdit8.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("TextEdit8.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.TextEdit8.Properties.NullValuePrompt = resources.GetString("TextEdit8.Properties.NullValuePrompt")
        Me.TextEdit8.Properties.ReadOnly = True
        Me.TextEdit8.StyleController = Me.LayoutControl1
        '
        'TextEdit5
        '
        resources.ApplyResources(Me.TextEdit5, "TextEdit5")
        Me.TextEdit5.BackgroundImage = Nothing
        Me.TextEdit5.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.bingAviso, "VisualReason", True))
        Me.TextEdit5.EditValue = Nothing
        Me.TextEdit5.Name = "TextEdit5"
        Me.TextEdit5.Properties.AccessibleDescription = Nothing
        Me.TextEdit5.Properties.AccessibleName = Nothing
        Me.TextEdit5.Properties.AutoHeight = CType(resources.GetObject("TextEdit5.Properties.AutoHeight"), Boolean)
        Me.TextEdit5.Properties.Mask.AutoComplete = CType(resources.GetObject("TextEdit5.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.TextEdit5.Properties.Mask.BeepOnError = CType(resources.GetObject("TextEdit5.Properties.Mask.BeepOnError"), Boolean)
        Me.TextEdit5.Properties.Mask.EditMask = resources.GetString("TextEdit5.Properties.Mask.EditMask")
        Me.TextEdit5.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("TextEdit5.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.TextEdit5.Properties.Mask.MaskType = CType(resources.GetObject("TextEdit5.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.TextEdit5.Properties.Mask.PlaceHolder = CType(resources.GetObject("TextEdit5.Properties.Mask.PlaceHolder"), Char)
        Me.TextEdit5.Properties.Mask.SaveLiteral = CType(resources.GetObject("TextEdit5.Properties.Mask.SaveLiteral"), Boolean)
        Me.TextEdit5.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("TextEdit5.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.TextEdit5.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("TextEdit5.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.TextEdit5.Properties.NullValuePrompt = resources.GetString("TextEdit5.Properties.NullValuePrompt")
        Me.TextEdit5.Properties.ReadOnly = True
        Me.TextEdit5.StyleController = Me.LayoutControl1
        '
        'TextEdit4
        '
        resources.ApplyResources(Me.TextEdit4, "TextEdit4")
        Me.TextEdit4.BackgroundImage = Nothing
        Me.TextEdit4.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.bingAviso, "VisualEMails", True))
        Me.TextEdit4.EditValue = Nothing
        Me.TextEdit4.Name = "TextEdit4"
        Me.TextEdit4.Properties.AccessibleDescription = Nothing
        Me.TextEdit4.Properties.AccessibleName = Nothing
        Me.TextEdit4.Properties.AutoHeight = CType(resources.GetObject("TextEdit4.Properties.AutoHeight"), Boolean)
        Me.TextEdit4.Properties.Mask.AutoComplete = CType(resources.GetObject("TextEdit4.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.TextEdit4.Properties.Mask.BeepOnError = CType(resources.GetObject("TextEdit4.Properties.Mask.BeepOnError"), Boolean)
        Me.TextEdit4.Properties.Mask.EditMask = resources.GetString("TextEdit4.Properties.Mask.EditMask")
        Me.TextEdit4.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("TextEdit4.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.TextEdit4.Properties.Mask.MaskType = CType(resources.GetObject("TextEdit4.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.TextEdit4.Properties.Mask.PlaceHolder = CType(resources.GetObject("TextEdit4.Properties.Mask.PlaceHolder"), Char)
        Me.TextEdit4.Properties.Mask.SaveLiteral = CType(resources.GetObject("TextEdit4.Properties.Mask.SaveLiteral"), Boolean)
        Me.TextEdit4.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("TextEdit4.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.TextEdit4.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("TextEdit4.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.TextEdit4.Properties.NullValuePrompt = resources.GetString("TextEdit4.Properties.NullValuePrompt")
        Me.TextEdit4.Properties.ReadOnly = True
        Me.TextEdit4.StyleController = Me.LayoutControl1
        '
        'TextEdit3
        '
        resources.ApplyResources(Me.TextEdit3, "TextEdit3")
        Me.TextEdit3.BackgroundImage = Nothing
        Me.TextEdit3.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.bingAviso, "VisualPhone", True))
        Me.TextEdit3.EditValue = Nothing
        Me.TextEdit3.Name = "TextEdit3"
        Me.TextEdit3.Properties.AccessibleDescription = Nothing
        Me.TextEdit3.Properties.AccessibleName = Nothing
        Me.TextEdit3.Properties.AutoHeight = CType(resources.GetObject("TextEdit3.Properties.AutoHeight"), Boolean)
        Me.TextEdit3.Properties.Mask.AutoComplete = CType(resources.GetObject("TextEdit3.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.TextEdit3.Properties.Mask.BeepOnError = CType(resources.GetObject("TextEdit3.Properties.Mask.BeepOnError"), Boolean)
        Me.TextEdit3.Properties.Mask.EditMask = resources.GetString("TextEdit3.Properties.Mask.EditMask")
        Me.TextEdit3.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("TextEdit3.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.TextEdit3.Properties.Mask.MaskType = CType(resources.GetObject("TextEdit3.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.TextEdit3.Properties.Mask.PlaceHolder = CType(resources.GetObject("TextEdit3.Properties.Mask.PlaceHolder"), Char)
        Me.TextEdit3.Properties.Mask.SaveLiteral = CType(resources.GetObject("TextEdit3.Properties.Mask.SaveLiteral"), Boolean)
        Me.TextEdit3.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("TextEdit3.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.TextEdit3.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("TextEdit3.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.TextEdit3.Properties.NullValuePrompt = resources.GetString("TextEdit3.Properties.NullValuePrompt")
        Me.TextEdit3.Properties.ReadOnly = True
        Me.TextEdit3.StyleController = Me.LayoutControl1
        '
        'TextEdit2
        '
        resources.ApplyResources(Me.TextEdit2, "TextEdit2")
        Me.TextEdit2.BackgroundImage = Nothing
        Me.TextEdit2.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.bingAviso, "VisualCathegory", True))
        Me.TextEdit2.EditValue = Nothing
        Me.TextEdit2.Name = "TextEdit2"
        Me.TextEdit2.Properties.AccessibleDescription = Nothing
        Me.TextEdit2.Properties.AccessibleName = Nothing
        Me.TextEdit2.Properties.AutoHeight = CType(resources.GetObject("TextEdit2.Properties.AutoHeight"), Boolean)
        Me.TextEdit2.Properties.Mask.AutoComplete = CType(resources.GetObject("TextEdit2.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.TextEdit2.Properties.Mask.BeepOnError = CType(resources.GetObject("TextEdit2.Properties.Mask.BeepOnError"), Boolean)
        Me.TextEdit2.Properties.Mask.EditMask = resources.GetString("TextEdit2.Properties.Mask.EditMask")
        Me.TextEdit2.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("TextEdit2.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.TextEdit2.Properties.Mask.MaskType = CType(resources.GetObject("TextEdit2.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.TextEdit2.Properties.Mask.PlaceHolder = CType(resources.GetObject("TextEdit2.Properties.Mask.PlaceHolder"), Char)
        Me.TextEdit2.Properties.Mask.SaveLiteral = CType(resources.GetObject("TextEdit2.Properties.Mask.SaveLiteral"), Boolean)
        Me.TextEdit2.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("TextEdit2.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.TextEdit2.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("TextEdit2.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.TextEdit2.Properties.NullValuePrompt = resources.GetString("TextEdit2.Properties.NullValuePrompt")
        Me.TextEdit2.Properties.ReadOnly = True
        Me.TextEdit2.StyleController = Me.LayoutControl1
        '
        'TextEdit1
        '
        resources.ApplyResources(Me.TextEdit1, "TextEdit1")
        Me.TextEdit1.BackgroundImage = Nothing
        Me.TextEdit1.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.bingAviso, "DateEmailSended", True))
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
        Me.TextEdit1.Properties.ReadOnly = True
        Me.TextEdit1.StyleController = Me.LayoutControl1
        '
        'LayoutControlGroup4
        '
        resources.ApplyResources(Me.LayoutControlGroup4, "LayoutControlGroup4")
        Me.LayoutControlGroup4.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup4.GroupBordersVisible = False
        Me.LayoutControlGroup4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem7, Me.LayoutControlGroup5, Me.LayoutControlGroup6, Me.LayoutControlGroup8, Me.LayoutControlItem10, Me.LayoutControlItem13, Me.LayoutControlGroup7})
        Me.LayoutControlGroup4.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup4.Name = "LayoutControlGroup4"
        Me.LayoutControlGroup4.Size = New System.Drawing.Size(393, 606)
        Me.LayoutControlGroup4.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup4.TextVisible = False
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.TextEdit2
        resources.ApplyResources(Me.LayoutControlItem7, "LayoutControlItem7")
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(373, 24)
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(88, 13)
        '
        'LayoutControlGroup5
        '
        resources.ApplyResources(Me.LayoutControlGroup5, "LayoutControlGroup5")
        Me.LayoutControlGroup5.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem17, Me.LayoutControlItem18})
        Me.LayoutControlGroup5.Location = New System.Drawing.Point(0, 280)
        Me.LayoutControlGroup5.Name = "LayoutControlGroup5"
        Me.LayoutControlGroup5.Size = New System.Drawing.Size(373, 92)
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.Control = Me.TextEdit12
        resources.ApplyResources(Me.LayoutControlItem17, "LayoutControlItem17")
        Me.LayoutControlItem17.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Size = New System.Drawing.Size(349, 24)
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(88, 13)
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.Control = Me.TextEdit13
        resources.ApplyResources(Me.LayoutControlItem18, "LayoutControlItem18")
        Me.LayoutControlItem18.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Size = New System.Drawing.Size(349, 24)
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(88, 13)
        '
        'LayoutControlGroup6
        '
        resources.ApplyResources(Me.LayoutControlGroup6, "LayoutControlGroup6")
        Me.LayoutControlGroup6.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem19})
        Me.LayoutControlGroup6.Location = New System.Drawing.Point(0, 372)
        Me.LayoutControlGroup6.Name = "LayoutControlGroup6"
        Me.LayoutControlGroup6.Size = New System.Drawing.Size(373, 214)
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.Control = Me.MemoEdit1
        resources.ApplyResources(Me.LayoutControlItem19, "LayoutControlItem19")
        Me.LayoutControlItem19.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.Size = New System.Drawing.Size(349, 170)
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem19.TextToControlDistance = 0
        Me.LayoutControlItem19.TextVisible = False
        '
        'LayoutControlGroup8
        '
        resources.ApplyResources(Me.LayoutControlGroup8, "LayoutControlGroup8")
        Me.LayoutControlGroup8.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem9, Me.LayoutControlItem6})
        Me.LayoutControlGroup8.Location = New System.Drawing.Point(0, 188)
        Me.LayoutControlGroup8.Name = "LayoutControlGroup8"
        Me.LayoutControlGroup8.Size = New System.Drawing.Size(373, 92)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.TextEdit4
        resources.ApplyResources(Me.LayoutControlItem9, "LayoutControlItem9")
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(349, 24)
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(88, 13)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.TextEdit1
        resources.ApplyResources(Me.LayoutControlItem6, "LayoutControlItem6")
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(349, 24)
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(88, 13)
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.TextEdit5
        resources.ApplyResources(Me.LayoutControlItem10, "LayoutControlItem10")
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(373, 24)
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(88, 13)
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.TextEdit8
        resources.ApplyResources(Me.LayoutControlItem13, "LayoutControlItem13")
        Me.LayoutControlItem13.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(373, 24)
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(88, 13)
        '
        'LayoutControlGroup7
        '
        resources.ApplyResources(Me.LayoutControlGroup7, "LayoutControlGroup7")
        Me.LayoutControlGroup7.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem14, Me.LayoutControlItem8, Me.LayoutControlItem16})
        Me.LayoutControlGroup7.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlGroup7.Name = "LayoutControlGroup7"
        Me.LayoutControlGroup7.Size = New System.Drawing.Size(373, 116)
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.TextEdit9
        resources.ApplyResources(Me.LayoutControlItem14, "LayoutControlItem14")
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(349, 24)
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(88, 13)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.TextEdit3
        resources.ApplyResources(Me.LayoutControlItem8, "LayoutControlItem8")
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(349, 24)
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(88, 13)
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.TextEdit11
        resources.ApplyResources(Me.LayoutControlItem16, "LayoutControlItem16")
        Me.LayoutControlItem16.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(349, 24)
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(88, 13)
        '
        'btnDelete
        '
        Me.btnDelete.AccessibleDescription = Nothing
        Me.btnDelete.AccessibleName = Nothing
        resources.ApplyResources(Me.btnDelete, "btnDelete")
        Me.btnDelete.BackgroundImage = Nothing
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.StyleController = Me.layoutBase
        '
        'btnPreviousSends
        '
        Me.btnPreviousSends.AccessibleDescription = Nothing
        Me.btnPreviousSends.AccessibleName = Nothing
        resources.ApplyResources(Me.btnPreviousSends, "btnPreviousSends")
        Me.btnPreviousSends.BackgroundImage = Nothing
        Me.btnPreviousSends.Name = "btnPreviousSends"
        Me.btnPreviousSends.StyleController = Me.layoutBase
        '
        'btnVerEnvíosPendientes
        '
        Me.btnVerEnvíosPendientes.AccessibleDescription = Nothing
        Me.btnVerEnvíosPendientes.AccessibleName = Nothing
        resources.ApplyResources(Me.btnVerEnvíosPendientes, "btnVerEnvíosPendientes")
        Me.btnVerEnvíosPendientes.BackgroundImage = Nothing
        Me.btnVerEnvíosPendientes.Name = "btnVerEnvíosPendientes"
        Me.btnVerEnvíosPendientes.StyleController = Me.layoutBase
        '
        'gridSMS
        '
        Me.gridSMS.AccessibleDescription = Nothing
        Me.gridSMS.AccessibleName = Nothing
        resources.ApplyResources(Me.gridSMS, "gridSMS")
        Me.gridSMS.BackgroundImage = Nothing
        '
        '
        '
        Me.gridSMS.EmbeddedNavigator.AccessibleDescription = Nothing
        Me.gridSMS.EmbeddedNavigator.AccessibleName = Nothing
        Me.gridSMS.EmbeddedNavigator.AllowHtmlTextInToolTip = CType(resources.GetObject("gridSMS.EmbeddedNavigator.AllowHtmlTextInToolTip"), DevExpress.Utils.DefaultBoolean)
        Me.gridSMS.EmbeddedNavigator.Anchor = CType(resources.GetObject("gridSMS.EmbeddedNavigator.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.gridSMS.EmbeddedNavigator.BackgroundImage = Nothing
        Me.gridSMS.EmbeddedNavigator.BackgroundImageLayout = CType(resources.GetObject("gridSMS.EmbeddedNavigator.BackgroundImageLayout"), System.Windows.Forms.ImageLayout)
        Me.gridSMS.EmbeddedNavigator.ImeMode = CType(resources.GetObject("gridSMS.EmbeddedNavigator.ImeMode"), System.Windows.Forms.ImeMode)
        Me.gridSMS.EmbeddedNavigator.TextLocation = CType(resources.GetObject("gridSMS.EmbeddedNavigator.TextLocation"), DevExpress.XtraEditors.NavigatorButtonsTextLocation)
        Me.gridSMS.EmbeddedNavigator.ToolTip = resources.GetString("gridSMS.EmbeddedNavigator.ToolTip")
        Me.gridSMS.EmbeddedNavigator.ToolTipIconType = CType(resources.GetObject("gridSMS.EmbeddedNavigator.ToolTipIconType"), DevExpress.Utils.ToolTipIconType)
        Me.gridSMS.EmbeddedNavigator.ToolTipTitle = resources.GetString("gridSMS.EmbeddedNavigator.ToolTipTitle")
        Me.gridSMS.Font = Nothing
        Me.gridSMS.MainView = Me.gridViewSMS
        Me.gridSMS.Name = "gridSMS"
        Me.gridSMS.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemImageEdit1})
        Me.gridSMS.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gridViewSMS})
        '
        'gridViewSMS
        '
        resources.ApplyResources(Me.gridViewSMS, "gridViewSMS")
        Me.gridViewSMS.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn3, Me.GridColumn1, Me.GridColumn6, Me.GridColumn4, Me.GridColumn2, Me.GridColumn5})
        Me.gridViewSMS.GridControl = Me.gridSMS
        Me.gridViewSMS.Name = "gridViewSMS"
        Me.gridViewSMS.OptionsNavigation.UseTabKey = False
        Me.gridViewSMS.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gridViewSMS.OptionsView.ShowDetailButtons = False
        Me.gridViewSMS.OptionsView.ShowIndicator = False
        Me.gridViewSMS.OptionsView.ShowVertLines = False
        '
        'GridColumn3
        '
        resources.ApplyResources(Me.GridColumn3, "GridColumn3")
        Me.GridColumn3.FieldName = "IsSelected"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.OptionsColumn.AllowSize = False
        Me.GridColumn3.OptionsColumn.FixedWidth = True
        '
        'GridColumn1
        '
        resources.ApplyResources(Me.GridColumn1, "GridColumn1")
        Me.GridColumn1.FieldName = "DateCreated"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.OptionsColumn.AllowEdit = False
        Me.GridColumn1.OptionsColumn.AllowSize = False
        Me.GridColumn1.OptionsColumn.FixedWidth = True
        '
        'GridColumn6
        '
        resources.ApplyResources(Me.GridColumn6, "GridColumn6")
        Me.GridColumn6.FieldName = "VisualCathegory"
        Me.GridColumn6.Name = "GridColumn6"
        '
        'GridColumn4
        '
        resources.ApplyResources(Me.GridColumn4, "GridColumn4")
        Me.GridColumn4.FieldName = "VisualReason"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.OptionsColumn.AllowEdit = False
        '
        'GridColumn2
        '
        resources.ApplyResources(Me.GridColumn2, "GridColumn2")
        Me.GridColumn2.FieldName = "VisualStatus"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.OptionsColumn.AllowEdit = False
        Me.GridColumn2.OptionsColumn.AllowSize = False
        Me.GridColumn2.OptionsColumn.FixedWidth = True
        '
        'GridColumn5
        '
        resources.ApplyResources(Me.GridColumn5, "GridColumn5")
        Me.GridColumn5.FieldName = "Result"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.OptionsColumn.AllowEdit = False
        Me.GridColumn5.OptionsColumn.ReadOnly = True
        '
        'RepositoryItemImageEdit1
        '
        Me.RepositoryItemImageEdit1.AccessibleDescription = Nothing
        Me.RepositoryItemImageEdit1.AccessibleName = Nothing
        resources.ApplyResources(Me.RepositoryItemImageEdit1, "RepositoryItemImageEdit1")
        Me.RepositoryItemImageEdit1.Images = Me.ImageCollection1
        Me.RepositoryItemImageEdit1.Name = "RepositoryItemImageEdit1"
        '
        'ImageCollection1
        '
        resources.ApplyResources(Me.ImageCollection1, "ImageCollection1")
        Me.ImageCollection1.ImageStream = CType(resources.GetObject("ImageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection1.Images.SetKeyName(0, "0_pendingToSend.png")
        Me.ImageCollection1.Images.SetKeyName(1, "1_enqueued.png")
        Me.ImageCollection1.Images.SetKeyName(2, "2_sended.png")
        Me.ImageCollection1.Images.SetKeyName(3, "3_verified.png")
        Me.ImageCollection1.Images.SetKeyName(4, "4_error.png")
        '
        'btnUpdate
        '
        Me.btnUpdate.AccessibleDescription = Nothing
        Me.btnUpdate.AccessibleName = Nothing
        resources.ApplyResources(Me.btnUpdate, "btnUpdate")
        Me.btnUpdate.BackgroundImage = Nothing
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.StyleController = Me.layoutBase
        '
        'LayoutControlGroup1
        '
        resources.ApplyResources(Me.LayoutControlGroup1, "LayoutControlGroup1")
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem5, Me.LayoutControlItem4, Me.LayoutControlGroup3, Me.LayoutControlGroup2, Me.EmptySpaceItem2, Me.LayoutUpdate, Me.LayoutControlItem2})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(1023, 700)
        Me.LayoutControlGroup1.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.btnPreviousSends
        resources.ApplyResources(Me.LayoutControlItem5, "LayoutControlItem5")
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 654)
        Me.LayoutControlItem5.MaxSize = New System.Drawing.Size(150, 26)
        Me.LayoutControlItem5.MinSize = New System.Drawing.Size(150, 26)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(150, 26)
        Me.LayoutControlItem5.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.btnVerEnvíosPendientes
        resources.ApplyResources(Me.LayoutControlItem4, "LayoutControlItem4")
        Me.LayoutControlItem4.Location = New System.Drawing.Point(150, 654)
        Me.LayoutControlItem4.MaxSize = New System.Drawing.Size(150, 26)
        Me.LayoutControlItem4.MinSize = New System.Drawing.Size(150, 26)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(150, 26)
        Me.LayoutControlItem4.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlGroup3
        '
        resources.ApplyResources(Me.LayoutControlGroup3, "LayoutControlGroup3")
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(582, 654)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.gridSMS
        resources.ApplyResources(Me.LayoutControlItem1, "LayoutControlItem1")
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.MinSize = New System.Drawing.Size(539, 24)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(558, 610)
        Me.LayoutControlItem1.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlGroup2
        '
        resources.ApplyResources(Me.LayoutControlGroup2, "LayoutControlGroup2")
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem3})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(582, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(421, 654)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.LayoutControl1
        resources.ApplyResources(Me.LayoutControlItem3, "LayoutControlItem3")
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(397, 610)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'EmptySpaceItem2
        '
        resources.ApplyResources(Me.EmptySpaceItem2, "EmptySpaceItem2")
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(450, 654)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(403, 26)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutUpdate
        '
        Me.LayoutUpdate.Control = Me.btnUpdate
        resources.ApplyResources(Me.LayoutUpdate, "LayoutUpdate")
        Me.LayoutUpdate.Location = New System.Drawing.Point(853, 654)
        Me.LayoutUpdate.MaxSize = New System.Drawing.Size(150, 26)
        Me.LayoutUpdate.MinSize = New System.Drawing.Size(150, 26)
        Me.LayoutUpdate.Name = "LayoutUpdate"
        Me.LayoutUpdate.Size = New System.Drawing.Size(150, 26)
        Me.LayoutUpdate.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutUpdate.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutUpdate.TextToControlDistance = 0
        Me.LayoutUpdate.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.btnDelete
        resources.ApplyResources(Me.LayoutControlItem2, "LayoutControlItem2")
        Me.LayoutControlItem2.Location = New System.Drawing.Point(300, 654)
        Me.LayoutControlItem2.MaxSize = New System.Drawing.Size(150, 26)
        Me.LayoutControlItem2.MinSize = New System.Drawing.Size(150, 26)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(150, 26)
        Me.LayoutControlItem2.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'frmGestorEnvios
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.layoutBase)
        Me.Name = "frmGestorEnvios"
        CType(Me.layoutBase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.layoutBase.ResumeLayout(False)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.MemoEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bingAviso, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit13.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit12.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit11.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit9.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit8.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridSMS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridViewSMS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemImageEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutUpdate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents layoutBase As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents gridSMS As DevExpress.XtraGrid.GridControl
    Friend WithEvents gridViewSMS As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents btnDelete As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents btnUpdate As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutUpdate As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents btnVerEnvíosPendientes As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents btnPreviousSends As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup4 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents bingAviso As System.Windows.Forms.BindingSource
    Friend WithEvents TextEdit9 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TextEdit8 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TextEdit5 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TextEdit4 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TextEdit3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TextEdit2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TextEdit1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents TextEdit13 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TextEdit12 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TextEdit11 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem17 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem18 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents MemoEdit1 As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents LayoutControlItem19 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup5 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup6 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup7 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup8 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemImageEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemImageEdit
    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
End Class
