Imports System.ComponentModel
Imports Obrator.UI


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mantContactos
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mantContactos))
        Me.layoutBase = New DevExpress.XtraLayout.LayoutControl
        Me.iStatus = New DevExpress.XtraEditors.LabelControl
        Me.infoFilter = New DevExpress.XtraEditors.MemoEdit
        Me.btnSaveAndNew = New DevExpress.XtraEditors.SimpleButton
        Me.btnEdit = New DevExpress.XtraEditors.SimpleButton
        Me.cbCountries = New DevExpress.XtraEditors.ImageComboBoxEdit
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton
        Me.iPhoneNumber = New DevExpress.XtraEditors.TextEdit
        Me.iEMail = New DevExpress.XtraEditors.TextEdit
        Me.btnContactoNuevo = New DevExpress.XtraEditors.SimpleButton
        Me.iName = New DevExpress.XtraEditors.TextEdit
        Me.btnSave = New DevExpress.XtraEditors.SimpleButton
        Me.gridContactos = New DevExpress.XtraGrid.GridControl
        Me.gridViewContactos = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colIsSelected = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colName = New DevExpress.XtraGrid.Columns.GridColumn
        Me.btnDelete = New DevExpress.XtraEditors.SimpleButton
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.layoutDelete = New DevExpress.XtraLayout.LayoutControlItem
        Me.layoutContactoNuevo = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.layoutEdit = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.layoutCancel = New DevExpress.XtraLayout.LayoutControlItem
        Me.layoutSave = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.layoutSaveAndNew = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.mDefaultLookAndFeel = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        CType(Me.layoutBase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.layoutBase.SuspendLayout()
        CType(Me.infoFilter.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbCountries.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iPhoneNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iEMail.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridContactos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridViewContactos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutDelete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutContactoNuevo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutCancel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutSave, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutSaveAndNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'layoutBase
        '
        Me.layoutBase.Controls.Add(Me.iStatus)
        Me.layoutBase.Controls.Add(Me.infoFilter)
        Me.layoutBase.Controls.Add(Me.btnSaveAndNew)
        Me.layoutBase.Controls.Add(Me.btnEdit)
        Me.layoutBase.Controls.Add(Me.cbCountries)
        Me.layoutBase.Controls.Add(Me.btnCancel)
        Me.layoutBase.Controls.Add(Me.iPhoneNumber)
        Me.layoutBase.Controls.Add(Me.iEMail)
        Me.layoutBase.Controls.Add(Me.btnContactoNuevo)
        Me.layoutBase.Controls.Add(Me.iName)
        Me.layoutBase.Controls.Add(Me.btnSave)
        Me.layoutBase.Controls.Add(Me.gridContactos)
        Me.layoutBase.Controls.Add(Me.btnDelete)
        resources.ApplyResources(Me.layoutBase, "layoutBase")
        Me.layoutBase.Name = "layoutBase"
        Me.layoutBase.Root = Me.LayoutControlGroup1
        '
        'iStatus
        '
        resources.ApplyResources(Me.iStatus, "iStatus")
        Me.iStatus.Name = "iStatus"
        Me.iStatus.StyleController = Me.layoutBase
        '
        'infoFilter
        '
        resources.ApplyResources(Me.infoFilter, "infoFilter")
        Me.infoFilter.Name = "infoFilter"
        Me.infoFilter.Properties.Appearance.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.infoFilter.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.infoFilter.Properties.Appearance.Options.UseBackColor = True
        Me.infoFilter.Properties.Appearance.Options.UseFont = True
        Me.infoFilter.Properties.ReadOnly = True
        Me.infoFilter.Properties.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.infoFilter.StyleController = Me.layoutBase
        Me.infoFilter.TabStop = False
        '
        'btnSaveAndNew
        '
        resources.ApplyResources(Me.btnSaveAndNew, "btnSaveAndNew")
        Me.btnSaveAndNew.Name = "btnSaveAndNew"
        Me.btnSaveAndNew.StyleController = Me.layoutBase
        '
        'btnEdit
        '
        resources.ApplyResources(Me.btnEdit, "btnEdit")
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.StyleController = Me.layoutBase
        '
        'cbCountries
        '
        resources.ApplyResources(Me.cbCountries, "cbCountries")
        Me.cbCountries.Name = "cbCountries"
        Me.cbCountries.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("cbCountries.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.cbCountries.StyleController = Me.layoutBase
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.StyleController = Me.layoutBase
        '
        'iPhoneNumber
        '
        resources.ApplyResources(Me.iPhoneNumber, "iPhoneNumber")
        Me.iPhoneNumber.Name = "iPhoneNumber"
        Me.iPhoneNumber.Properties.Mask.EditMask = resources.GetString("iPhoneNumber.Properties.Mask.EditMask")
        Me.iPhoneNumber.Properties.Mask.MaskType = CType(resources.GetObject("iPhoneNumber.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iPhoneNumber.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iPhoneNumber.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iPhoneNumber.Properties.MaxLength = 9
        Me.iPhoneNumber.StyleController = Me.layoutBase
        '
        'iEMail
        '
        resources.ApplyResources(Me.iEMail, "iEMail")
        Me.iEMail.Name = "iEMail"
        Me.iEMail.Properties.MaxLength = 50
        Me.iEMail.StyleController = Me.layoutBase
        '
        'btnContactoNuevo
        '
        resources.ApplyResources(Me.btnContactoNuevo, "btnContactoNuevo")
        Me.btnContactoNuevo.Name = "btnContactoNuevo"
        Me.btnContactoNuevo.StyleController = Me.layoutBase
        '
        'iName
        '
        resources.ApplyResources(Me.iName, "iName")
        Me.iName.Name = "iName"
        Me.iName.Properties.MaxLength = 35
        Me.iName.StyleController = Me.layoutBase
        '
        'btnSave
        '
        resources.ApplyResources(Me.btnSave, "btnSave")
        Me.btnSave.Name = "btnSave"
        Me.btnSave.StyleController = Me.layoutBase
        '
        'gridContactos
        '
        resources.ApplyResources(Me.gridContactos, "gridContactos")
        Me.gridContactos.MainView = Me.gridViewContactos
        Me.gridContactos.Name = "gridContactos"
        Me.gridContactos.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gridViewContactos})
        '
        'gridViewContactos
        '
        Me.gridViewContactos.Appearance.FilterPanel.BackColor = System.Drawing.Color.AliceBlue
        Me.gridViewContactos.Appearance.FilterPanel.BackColor2 = System.Drawing.Color.AliceBlue
        Me.gridViewContactos.Appearance.FilterPanel.BorderColor = System.Drawing.Color.Red
        Me.gridViewContactos.Appearance.FilterPanel.Options.UseBackColor = True
        Me.gridViewContactos.Appearance.FilterPanel.Options.UseBorderColor = True
        Me.gridViewContactos.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colIsSelected, Me.colName})
        Me.gridViewContactos.GridControl = Me.gridContactos
        Me.gridViewContactos.Name = "gridViewContactos"
        Me.gridViewContactos.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gridViewContactos.OptionsView.ShowAutoFilterRow = True
        Me.gridViewContactos.OptionsView.ShowColumnHeaders = False
        Me.gridViewContactos.OptionsView.ShowGroupPanel = False
        Me.gridViewContactos.OptionsView.ShowIndicator = False
        Me.gridViewContactos.OptionsView.ShowVertLines = False
        '
        'colIsSelected
        '
        Me.colIsSelected.FieldName = "IsSelected"
        Me.colIsSelected.MaxWidth = 25
        Me.colIsSelected.MinWidth = 25
        Me.colIsSelected.Name = "colIsSelected"
        Me.colIsSelected.OptionsColumn.FixedWidth = True
        Me.colIsSelected.UnboundType = DevExpress.Data.UnboundColumnType.Boolean
        resources.ApplyResources(Me.colIsSelected, "colIsSelected")
        '
        'colName
        '
        resources.ApplyResources(Me.colName, "colName")
        Me.colName.FieldName = "Name"
        Me.colName.Name = "colName"
        Me.colName.OptionsColumn.AllowEdit = False
        Me.colName.OptionsColumn.ReadOnly = True
        Me.colName.UnboundType = DevExpress.Data.UnboundColumnType.[String]
        '
        'btnDelete
        '
        resources.ApplyResources(Me.btnDelete, "btnDelete")
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.StyleController = Me.layoutBase
        '
        'LayoutControlGroup1
        '
        resources.ApplyResources(Me.LayoutControlGroup1, "LayoutControlGroup1")
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup2, Me.LayoutControlGroup3, Me.EmptySpaceItem4, Me.LayoutControlItem5})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(1028, 706)
        Me.LayoutControlGroup1.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlGroup2
        '
        resources.ApplyResources(Me.LayoutControlGroup2, "LayoutControlGroup2")
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.layoutDelete, Me.layoutContactoNuevo, Me.LayoutControlItem2, Me.EmptySpaceItem2, Me.layoutEdit})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(384, 669)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.gridContactos
        resources.ApplyResources(Me.LayoutControlItem1, "LayoutControlItem1")
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 55)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(360, 544)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'layoutDelete
        '
        Me.layoutDelete.Control = Me.btnDelete
        resources.ApplyResources(Me.layoutDelete, "layoutDelete")
        Me.layoutDelete.Location = New System.Drawing.Point(100, 599)
        Me.layoutDelete.MaxSize = New System.Drawing.Size(100, 26)
        Me.layoutDelete.MinSize = New System.Drawing.Size(100, 26)
        Me.layoutDelete.Name = "layoutEliminarContactos"
        Me.layoutDelete.Size = New System.Drawing.Size(100, 26)
        Me.layoutDelete.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.layoutDelete.TextSize = New System.Drawing.Size(0, 0)
        Me.layoutDelete.TextToControlDistance = 0
        Me.layoutDelete.TextVisible = False
        '
        'layoutContactoNuevo
        '
        Me.layoutContactoNuevo.Control = Me.btnContactoNuevo
        resources.ApplyResources(Me.layoutContactoNuevo, "layoutContactoNuevo")
        Me.layoutContactoNuevo.Location = New System.Drawing.Point(0, 599)
        Me.layoutContactoNuevo.MaxSize = New System.Drawing.Size(100, 26)
        Me.layoutContactoNuevo.MinSize = New System.Drawing.Size(100, 26)
        Me.layoutContactoNuevo.Name = "layoutNuevoContacto"
        Me.layoutContactoNuevo.Size = New System.Drawing.Size(100, 26)
        Me.layoutContactoNuevo.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.layoutContactoNuevo.TextSize = New System.Drawing.Size(0, 0)
        Me.layoutContactoNuevo.TextToControlDistance = 0
        Me.layoutContactoNuevo.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.infoFilter
        resources.ApplyResources(Me.LayoutControlItem2, "LayoutControlItem2")
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem2.MaxSize = New System.Drawing.Size(0, 55)
        Me.LayoutControlItem2.MinSize = New System.Drawing.Size(14, 55)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(360, 55)
        Me.LayoutControlItem2.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'EmptySpaceItem2
        '
        resources.ApplyResources(Me.EmptySpaceItem2, "EmptySpaceItem2")
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(300, 599)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(60, 26)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'layoutEdit
        '
        Me.layoutEdit.Control = Me.btnEdit
        resources.ApplyResources(Me.layoutEdit, "layoutEdit")
        Me.layoutEdit.Location = New System.Drawing.Point(200, 599)
        Me.layoutEdit.MaxSize = New System.Drawing.Size(100, 26)
        Me.layoutEdit.MinSize = New System.Drawing.Size(100, 26)
        Me.layoutEdit.Name = "layoutEditar"
        Me.layoutEdit.Size = New System.Drawing.Size(100, 26)
        Me.layoutEdit.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.layoutEdit.TextSize = New System.Drawing.Size(0, 0)
        Me.layoutEdit.TextToControlDistance = 0
        Me.layoutEdit.TextVisible = False
        '
        'LayoutControlGroup3
        '
        resources.ApplyResources(Me.LayoutControlGroup3, "LayoutControlGroup3")
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.layoutCancel, Me.layoutSave, Me.EmptySpaceItem1, Me.LayoutControlItem4, Me.LayoutControlItem3, Me.LayoutControlItem6, Me.LayoutControlItem8, Me.EmptySpaceItem3, Me.layoutSaveAndNew})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(384, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(624, 669)
        '
        'layoutCancel
        '
        Me.layoutCancel.Control = Me.btnCancel
        resources.ApplyResources(Me.layoutCancel, "layoutCancel")
        Me.layoutCancel.Location = New System.Drawing.Point(450, 599)
        Me.layoutCancel.MaxSize = New System.Drawing.Size(150, 26)
        Me.layoutCancel.MinSize = New System.Drawing.Size(150, 26)
        Me.layoutCancel.Name = "layoutCancelar"
        Me.layoutCancel.Size = New System.Drawing.Size(150, 26)
        Me.layoutCancel.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.layoutCancel.TextSize = New System.Drawing.Size(0, 0)
        Me.layoutCancel.TextToControlDistance = 0
        Me.layoutCancel.TextVisible = False
        '
        'layoutSave
        '
        Me.layoutSave.Control = Me.btnSave
        resources.ApplyResources(Me.layoutSave, "layoutSave")
        Me.layoutSave.Location = New System.Drawing.Point(300, 599)
        Me.layoutSave.MaxSize = New System.Drawing.Size(150, 26)
        Me.layoutSave.MinSize = New System.Drawing.Size(150, 26)
        Me.layoutSave.Name = "layoutGuardar"
        Me.layoutSave.Size = New System.Drawing.Size(150, 26)
        Me.layoutSave.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.layoutSave.TextSize = New System.Drawing.Size(0, 0)
        Me.layoutSave.TextToControlDistance = 0
        Me.layoutSave.TextVisible = False
        '
        'EmptySpaceItem1
        '
        resources.ApplyResources(Me.EmptySpaceItem1, "EmptySpaceItem1")
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 72)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(600, 527)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.iEMail
        resources.ApplyResources(Me.LayoutControlItem4, "LayoutControlItem4")
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(600, 24)
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(43, 13)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.iName
        resources.ApplyResources(Me.LayoutControlItem3, "LayoutControlItem3")
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(600, 24)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(43, 13)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.iPhoneNumber
        resources.ApplyResources(Me.LayoutControlItem6, "LayoutControlItem6")
        Me.LayoutControlItem6.Location = New System.Drawing.Point(257, 24)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(343, 24)
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextToControlDistance = 0
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.cbCountries
        resources.ApplyResources(Me.LayoutControlItem8, "LayoutControlItem8")
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(257, 24)
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(43, 13)
        '
        'EmptySpaceItem3
        '
        resources.ApplyResources(Me.EmptySpaceItem3, "EmptySpaceItem3")
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(0, 599)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(150, 26)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'layoutSaveAndNew
        '
        Me.layoutSaveAndNew.Control = Me.btnSaveAndNew
        resources.ApplyResources(Me.layoutSaveAndNew, "layoutSaveAndNew")
        Me.layoutSaveAndNew.Location = New System.Drawing.Point(150, 599)
        Me.layoutSaveAndNew.MaxSize = New System.Drawing.Size(150, 26)
        Me.layoutSaveAndNew.MinSize = New System.Drawing.Size(150, 26)
        Me.layoutSaveAndNew.Name = "layoutSaveAndNew"
        Me.layoutSaveAndNew.Size = New System.Drawing.Size(150, 26)
        Me.layoutSaveAndNew.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.layoutSaveAndNew.TextSize = New System.Drawing.Size(0, 0)
        Me.layoutSaveAndNew.TextToControlDistance = 0
        Me.layoutSaveAndNew.TextVisible = False
        '
        'EmptySpaceItem4
        '
        resources.ApplyResources(Me.EmptySpaceItem4, "EmptySpaceItem4")
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(45, 669)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(963, 17)
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.iStatus
        resources.ApplyResources(Me.LayoutControlItem5, "LayoutControlItem5")
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 669)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(45, 17)
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        '
        'mDefaultLookAndFeel
        '
        Me.mDefaultLookAndFeel.LookAndFeel.SkinName = "Blue"
        '
        'mantContactos
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.layoutBase)
        Me.Name = "mantContactos"
        CType(Me.layoutBase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.layoutBase.ResumeLayout(False)
        CType(Me.infoFilter.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbCountries.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iPhoneNumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iEMail.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridContactos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridViewContactos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutDelete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutContactoNuevo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutCancel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutSave, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutSaveAndNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents layoutBase As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents cbCountries As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents iPhoneNumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents iEMail As DevExpress.XtraEditors.TextEdit
    Friend WithEvents iName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents btnSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents gridContactos As DevExpress.XtraGrid.GridControl
    Friend WithEvents gridViewContactos As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents layoutCancel As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents layoutSave As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents btnDelete As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnContactoNuevo As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents layoutContactoNuevo As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents layoutDelete As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents btnEdit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents layoutEdit As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents colIsSelected As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnSaveAndNew As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents layoutSaveAndNew As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents infoFilter As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents mDefaultLookAndFeel As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents iStatus As DevExpress.XtraEditors.LabelControl
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
End Class
