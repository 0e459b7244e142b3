Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraNavBar
Imports System.Resources
Imports DevExpress.XtraGrid.Views.Card
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Partial Public Class mantFlotas
    Inherits DevExpress.XtraEditors.XtraForm

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mantFlotas))
        Me.layoutBase = New DevExpress.XtraLayout.LayoutControl
        Me.iPais = New DevExpress.XtraEditors.ImageComboBoxEdit
        Me.iDireccion = New DevExpress.XtraEditors.TextEdit
        Me.iCargoCA = New DevExpress.XtraEditors.TextEdit
        Me.iNombreCA = New DevExpress.XtraEditors.TextEdit
        Me.iEmail = New DevExpress.XtraEditors.TextEdit
        Me.iFax = New DevExpress.XtraEditors.TextEdit
        Me.iPhone = New DevExpress.XtraEditors.TextEdit
        Me.iCP = New DevExpress.XtraEditors.TextEdit
        Me.iCCC = New DevExpress.XtraEditors.TextEdit
        Me.iWorkplace = New DevExpress.XtraEditors.TextEdit
        Me.iCIF = New DevExpress.XtraEditors.TextEdit
        Me.btnVerificarFTP = New DevExpress.XtraEditors.SimpleButton
        Me.iPwdObratorWeb = New DevExpress.XtraEditors.TextEdit
        Me.iUsuarioObratorWeb = New DevExpress.XtraEditors.TextEdit
        Me.iServidorFTP = New DevExpress.XtraEditors.TextEdit
        Me.iPoblacion = New DevExpress.XtraEditors.TextEdit
        Me.iStatus = New DevExpress.XtraEditors.LabelControl
        Me.btnContactos = New DevExpress.XtraEditors.SimpleButton
        Me.chkEnable = New DevExpress.XtraEditors.CheckEdit
        Me.infoFilter = New DevExpress.XtraEditors.MemoEdit
        Me.btnSaveAndNew = New DevExpress.XtraEditors.SimpleButton
        Me.btnEdit = New DevExpress.XtraEditors.SimpleButton
        Me.cbContacts = New DevExpress.XtraEditors.ImageComboBoxEdit
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton
        Me.btnFlotaNuevo = New DevExpress.XtraEditors.SimpleButton
        Me.chk_ActivarObratorWeb = New DevExpress.XtraEditors.CheckEdit
        Me.iName = New DevExpress.XtraEditors.TextEdit
        Me.btnSave = New DevExpress.XtraEditors.SimpleButton
        Me.gridFlotas = New DevExpress.XtraGrid.GridControl
        Me.gridViewFlotas = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colIsSelected = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colName = New DevExpress.XtraGrid.Columns.GridColumn
        Me.btnDelete = New DevExpress.XtraEditors.SimpleButton
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.layoutDelete = New DevExpress.XtraLayout.LayoutControlItem
        Me.layoutFlotaNuevo = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.layoutEdit = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.layoutCancel = New DevExpress.XtraLayout.LayoutControlItem
        Me.layoutSave = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem
        Me.layoutSaveAndNew = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.iPanelObratorWeb = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem7 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.iPanelActivarObratorWeb = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lblWorkplace = New DevExpress.XtraLayout.LayoutControlItem
        Me.lblCCC = New DevExpress.XtraLayout.LayoutControlItem
        Me.SimpleLabelItem1 = New DevExpress.XtraLayout.SimpleLabelItem
        Me.CP = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup5 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem6 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.Poblacion = New DevExpress.XtraLayout.LayoutControlItem
        Me.DireccionPostal = New DevExpress.XtraLayout.LayoutControlItem
        Me.Pais = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup6 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.EmptySpaceItem10 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.mDefaultLookAndFeel = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.EmptySpaceItem8 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem9 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem
        CType(Me.layoutBase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.layoutBase.SuspendLayout()
        CType(Me.iPais.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iDireccion.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iCargoCA.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iNombreCA.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iEmail.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iFax.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iPhone.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iCP.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iCCC.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iWorkplace.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iCIF.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iPwdObratorWeb.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iUsuarioObratorWeb.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iServidorFTP.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iPoblacion.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkEnable.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.infoFilter.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbContacts.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chk_ActivarObratorWeb.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridFlotas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridViewFlotas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutDelete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutFlotaNuevo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutCancel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutSave, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutSaveAndNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iPanelObratorWeb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iPanelActivarObratorWeb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblWorkplace, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCCC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Poblacion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DireccionPostal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pais, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'layoutBase
        '
        Me.layoutBase.AccessibleDescription = Nothing
        Me.layoutBase.AccessibleName = Nothing
        resources.ApplyResources(Me.layoutBase, "layoutBase")
        Me.layoutBase.BackgroundImage = Nothing
        Me.layoutBase.Controls.Add(Me.iPais)
        Me.layoutBase.Controls.Add(Me.iDireccion)
        Me.layoutBase.Controls.Add(Me.iCargoCA)
        Me.layoutBase.Controls.Add(Me.iNombreCA)
        Me.layoutBase.Controls.Add(Me.iEmail)
        Me.layoutBase.Controls.Add(Me.iFax)
        Me.layoutBase.Controls.Add(Me.iPhone)
        Me.layoutBase.Controls.Add(Me.iCP)
        Me.layoutBase.Controls.Add(Me.iCCC)
        Me.layoutBase.Controls.Add(Me.iWorkplace)
        Me.layoutBase.Controls.Add(Me.iCIF)
        Me.layoutBase.Controls.Add(Me.btnVerificarFTP)
        Me.layoutBase.Controls.Add(Me.iPwdObratorWeb)
        Me.layoutBase.Controls.Add(Me.iUsuarioObratorWeb)
        Me.layoutBase.Controls.Add(Me.iServidorFTP)
        Me.layoutBase.Controls.Add(Me.iPoblacion)
        Me.layoutBase.Controls.Add(Me.iStatus)
        Me.layoutBase.Controls.Add(Me.btnContactos)
        Me.layoutBase.Controls.Add(Me.chkEnable)
        Me.layoutBase.Controls.Add(Me.infoFilter)
        Me.layoutBase.Controls.Add(Me.btnSaveAndNew)
        Me.layoutBase.Controls.Add(Me.btnEdit)
        Me.layoutBase.Controls.Add(Me.cbContacts)
        Me.layoutBase.Controls.Add(Me.btnCancel)
        Me.layoutBase.Controls.Add(Me.btnFlotaNuevo)
        Me.layoutBase.Controls.Add(Me.chk_ActivarObratorWeb)
        Me.layoutBase.Controls.Add(Me.iName)
        Me.layoutBase.Controls.Add(Me.btnSave)
        Me.layoutBase.Controls.Add(Me.gridFlotas)
        Me.layoutBase.Controls.Add(Me.btnDelete)
        Me.layoutBase.Font = Nothing
        Me.layoutBase.Name = "layoutBase"
        Me.layoutBase.Root = Me.LayoutControlGroup1
        '
        'iPais
        '
        resources.ApplyResources(Me.iPais, "iPais")
        CType(Me.iPais, DevExpress.XtraEditors.TextEdit).BackgroundImage = Nothing
        Me.iPais.EditValue = Nothing
        Me.iPais.Name = "iPais"
        Me.iPais.Properties.AccessibleDescription = Nothing
        Me.iPais.Properties.AccessibleName = Nothing
        Me.iPais.Properties.AutoHeight = CType(resources.GetObject("iPais.Properties.AutoHeight"), Boolean)
        Me.iPais.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iPais.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iPais.Properties.GlyphAlignment = CType(resources.GetObject("iPais.Properties.GlyphAlignment"), DevExpress.Utils.HorzAlignment)
        Me.iPais.Properties.NullValuePrompt = resources.GetString("iPais.Properties.NullValuePrompt")
        Me.iPais.StyleController = Me.layoutBase
        '
        'iDireccion
        '
        resources.ApplyResources(Me.iDireccion, "iDireccion")
        Me.iDireccion.BackgroundImage = Nothing
        Me.iDireccion.EditValue = Nothing
        Me.iDireccion.Name = "iDireccion"
        Me.iDireccion.Properties.AccessibleDescription = Nothing
        Me.iDireccion.Properties.AccessibleName = Nothing
        Me.iDireccion.Properties.AutoHeight = CType(resources.GetObject("iDireccion.Properties.AutoHeight"), Boolean)
        Me.iDireccion.Properties.Mask.AutoComplete = CType(resources.GetObject("iDireccion.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iDireccion.Properties.Mask.BeepOnError = CType(resources.GetObject("iDireccion.Properties.Mask.BeepOnError"), Boolean)
        Me.iDireccion.Properties.Mask.EditMask = resources.GetString("iDireccion.Properties.Mask.EditMask")
        Me.iDireccion.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iDireccion.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iDireccion.Properties.Mask.MaskType = CType(resources.GetObject("iDireccion.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iDireccion.Properties.Mask.PlaceHolder = CType(resources.GetObject("iDireccion.Properties.Mask.PlaceHolder"), Char)
        Me.iDireccion.Properties.Mask.SaveLiteral = CType(resources.GetObject("iDireccion.Properties.Mask.SaveLiteral"), Boolean)
        Me.iDireccion.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iDireccion.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iDireccion.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iDireccion.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iDireccion.Properties.MaxLength = 50
        Me.iDireccion.Properties.NullValuePrompt = resources.GetString("iDireccion.Properties.NullValuePrompt")
        Me.iDireccion.StyleController = Me.layoutBase
        '
        'iCargoCA
        '
        resources.ApplyResources(Me.iCargoCA, "iCargoCA")
        Me.iCargoCA.BackgroundImage = Nothing
        Me.iCargoCA.EditValue = Nothing
        Me.iCargoCA.Name = "iCargoCA"
        Me.iCargoCA.Properties.AccessibleDescription = Nothing
        Me.iCargoCA.Properties.AccessibleName = Nothing
        Me.iCargoCA.Properties.AutoHeight = CType(resources.GetObject("iCargoCA.Properties.AutoHeight"), Boolean)
        Me.iCargoCA.Properties.Mask.AutoComplete = CType(resources.GetObject("iCargoCA.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iCargoCA.Properties.Mask.BeepOnError = CType(resources.GetObject("iCargoCA.Properties.Mask.BeepOnError"), Boolean)
        Me.iCargoCA.Properties.Mask.EditMask = resources.GetString("iCargoCA.Properties.Mask.EditMask")
        Me.iCargoCA.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iCargoCA.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iCargoCA.Properties.Mask.MaskType = CType(resources.GetObject("iCargoCA.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iCargoCA.Properties.Mask.PlaceHolder = CType(resources.GetObject("iCargoCA.Properties.Mask.PlaceHolder"), Char)
        Me.iCargoCA.Properties.Mask.SaveLiteral = CType(resources.GetObject("iCargoCA.Properties.Mask.SaveLiteral"), Boolean)
        Me.iCargoCA.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iCargoCA.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iCargoCA.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iCargoCA.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iCargoCA.Properties.MaxLength = 50
        Me.iCargoCA.Properties.NullValuePrompt = resources.GetString("iCargoCA.Properties.NullValuePrompt")
        Me.iCargoCA.StyleController = Me.layoutBase
        '
        'iNombreCA
        '
        resources.ApplyResources(Me.iNombreCA, "iNombreCA")
        Me.iNombreCA.BackgroundImage = Nothing
        Me.iNombreCA.EditValue = Nothing
        Me.iNombreCA.Name = "iNombreCA"
        Me.iNombreCA.Properties.AccessibleDescription = Nothing
        Me.iNombreCA.Properties.AccessibleName = Nothing
        Me.iNombreCA.Properties.AutoHeight = CType(resources.GetObject("iNombreCA.Properties.AutoHeight"), Boolean)
        Me.iNombreCA.Properties.Mask.AutoComplete = CType(resources.GetObject("iNombreCA.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iNombreCA.Properties.Mask.BeepOnError = CType(resources.GetObject("iNombreCA.Properties.Mask.BeepOnError"), Boolean)
        Me.iNombreCA.Properties.Mask.EditMask = resources.GetString("iNombreCA.Properties.Mask.EditMask")
        Me.iNombreCA.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iNombreCA.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iNombreCA.Properties.Mask.MaskType = CType(resources.GetObject("iNombreCA.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iNombreCA.Properties.Mask.PlaceHolder = CType(resources.GetObject("iNombreCA.Properties.Mask.PlaceHolder"), Char)
        Me.iNombreCA.Properties.Mask.SaveLiteral = CType(resources.GetObject("iNombreCA.Properties.Mask.SaveLiteral"), Boolean)
        Me.iNombreCA.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iNombreCA.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iNombreCA.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iNombreCA.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iNombreCA.Properties.MaxLength = 50
        Me.iNombreCA.Properties.NullValuePrompt = resources.GetString("iNombreCA.Properties.NullValuePrompt")
        Me.iNombreCA.StyleController = Me.layoutBase
        '
        'iEmail
        '
        resources.ApplyResources(Me.iEmail, "iEmail")
        Me.iEmail.BackgroundImage = Nothing
        Me.iEmail.EditValue = Nothing
        Me.iEmail.Name = "iEmail"
        Me.iEmail.Properties.AccessibleDescription = Nothing
        Me.iEmail.Properties.AccessibleName = Nothing
        Me.iEmail.Properties.AutoHeight = CType(resources.GetObject("iEmail.Properties.AutoHeight"), Boolean)
        Me.iEmail.Properties.Mask.AutoComplete = CType(resources.GetObject("iEmail.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iEmail.Properties.Mask.BeepOnError = CType(resources.GetObject("iEmail.Properties.Mask.BeepOnError"), Boolean)
        Me.iEmail.Properties.Mask.EditMask = resources.GetString("iEmail.Properties.Mask.EditMask")
        Me.iEmail.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iEmail.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iEmail.Properties.Mask.MaskType = CType(resources.GetObject("iEmail.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iEmail.Properties.Mask.PlaceHolder = CType(resources.GetObject("iEmail.Properties.Mask.PlaceHolder"), Char)
        Me.iEmail.Properties.Mask.SaveLiteral = CType(resources.GetObject("iEmail.Properties.Mask.SaveLiteral"), Boolean)
        Me.iEmail.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iEmail.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iEmail.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iEmail.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iEmail.Properties.MaxLength = 50
        Me.iEmail.Properties.NullValuePrompt = resources.GetString("iEmail.Properties.NullValuePrompt")
        Me.iEmail.StyleController = Me.layoutBase
        '
        'iFax
        '
        resources.ApplyResources(Me.iFax, "iFax")
        Me.iFax.BackgroundImage = Nothing
        Me.iFax.EditValue = Nothing
        Me.iFax.Name = "iFax"
        Me.iFax.Properties.AccessibleDescription = Nothing
        Me.iFax.Properties.AccessibleName = Nothing
        Me.iFax.Properties.AutoHeight = CType(resources.GetObject("iFax.Properties.AutoHeight"), Boolean)
        Me.iFax.Properties.Mask.AutoComplete = CType(resources.GetObject("iFax.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iFax.Properties.Mask.BeepOnError = CType(resources.GetObject("iFax.Properties.Mask.BeepOnError"), Boolean)
        Me.iFax.Properties.Mask.EditMask = resources.GetString("iFax.Properties.Mask.EditMask")
        Me.iFax.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iFax.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iFax.Properties.Mask.MaskType = CType(resources.GetObject("iFax.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iFax.Properties.Mask.PlaceHolder = CType(resources.GetObject("iFax.Properties.Mask.PlaceHolder"), Char)
        Me.iFax.Properties.Mask.SaveLiteral = CType(resources.GetObject("iFax.Properties.Mask.SaveLiteral"), Boolean)
        Me.iFax.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iFax.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iFax.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iFax.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iFax.Properties.MaxLength = 25
        Me.iFax.Properties.NullValuePrompt = resources.GetString("iFax.Properties.NullValuePrompt")
        Me.iFax.StyleController = Me.layoutBase
        '
        'iPhone
        '
        resources.ApplyResources(Me.iPhone, "iPhone")
        Me.iPhone.BackgroundImage = Nothing
        Me.iPhone.EditValue = Nothing
        Me.iPhone.Name = "iPhone"
        Me.iPhone.Properties.AccessibleDescription = Nothing
        Me.iPhone.Properties.AccessibleName = Nothing
        Me.iPhone.Properties.AutoHeight = CType(resources.GetObject("iPhone.Properties.AutoHeight"), Boolean)
        Me.iPhone.Properties.Mask.AutoComplete = CType(resources.GetObject("iPhone.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iPhone.Properties.Mask.BeepOnError = CType(resources.GetObject("iPhone.Properties.Mask.BeepOnError"), Boolean)
        Me.iPhone.Properties.Mask.EditMask = resources.GetString("iPhone.Properties.Mask.EditMask")
        Me.iPhone.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iPhone.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iPhone.Properties.Mask.MaskType = CType(resources.GetObject("iPhone.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iPhone.Properties.Mask.PlaceHolder = CType(resources.GetObject("iPhone.Properties.Mask.PlaceHolder"), Char)
        Me.iPhone.Properties.Mask.SaveLiteral = CType(resources.GetObject("iPhone.Properties.Mask.SaveLiteral"), Boolean)
        Me.iPhone.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iPhone.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iPhone.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iPhone.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iPhone.Properties.MaxLength = 25
        Me.iPhone.Properties.NullValuePrompt = resources.GetString("iPhone.Properties.NullValuePrompt")
        Me.iPhone.StyleController = Me.layoutBase
        '
        'iCP
        '
        resources.ApplyResources(Me.iCP, "iCP")
        Me.iCP.BackgroundImage = Nothing
        Me.iCP.EditValue = Nothing
        Me.iCP.Name = "iCP"
        Me.iCP.Properties.AccessibleDescription = Nothing
        Me.iCP.Properties.AccessibleName = Nothing
        Me.iCP.Properties.AutoHeight = CType(resources.GetObject("iCP.Properties.AutoHeight"), Boolean)
        Me.iCP.Properties.Mask.AutoComplete = CType(resources.GetObject("iCP.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iCP.Properties.Mask.BeepOnError = CType(resources.GetObject("iCP.Properties.Mask.BeepOnError"), Boolean)
        Me.iCP.Properties.Mask.EditMask = resources.GetString("iCP.Properties.Mask.EditMask")
        Me.iCP.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iCP.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iCP.Properties.Mask.MaskType = CType(resources.GetObject("iCP.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iCP.Properties.Mask.PlaceHolder = CType(resources.GetObject("iCP.Properties.Mask.PlaceHolder"), Char)
        Me.iCP.Properties.Mask.SaveLiteral = CType(resources.GetObject("iCP.Properties.Mask.SaveLiteral"), Boolean)
        Me.iCP.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iCP.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iCP.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iCP.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iCP.Properties.MaxLength = 10
        Me.iCP.Properties.NullValuePrompt = resources.GetString("iCP.Properties.NullValuePrompt")
        Me.iCP.StyleController = Me.layoutBase
        '
        'iCCC
        '
        resources.ApplyResources(Me.iCCC, "iCCC")
        Me.iCCC.BackgroundImage = Nothing
        Me.iCCC.EditValue = Nothing
        Me.iCCC.Name = "iCCC"
        Me.iCCC.Properties.AccessibleDescription = Nothing
        Me.iCCC.Properties.AccessibleName = Nothing
        Me.iCCC.Properties.AutoHeight = CType(resources.GetObject("iCCC.Properties.AutoHeight"), Boolean)
        Me.iCCC.Properties.Mask.AutoComplete = CType(resources.GetObject("iCCC.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iCCC.Properties.Mask.BeepOnError = CType(resources.GetObject("iCCC.Properties.Mask.BeepOnError"), Boolean)
        Me.iCCC.Properties.Mask.EditMask = resources.GetString("iCCC.Properties.Mask.EditMask")
        Me.iCCC.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iCCC.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iCCC.Properties.Mask.MaskType = CType(resources.GetObject("iCCC.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iCCC.Properties.Mask.PlaceHolder = CType(resources.GetObject("iCCC.Properties.Mask.PlaceHolder"), Char)
        Me.iCCC.Properties.Mask.SaveLiteral = CType(resources.GetObject("iCCC.Properties.Mask.SaveLiteral"), Boolean)
        Me.iCCC.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iCCC.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iCCC.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iCCC.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iCCC.Properties.MaxLength = 30
        Me.iCCC.Properties.NullValuePrompt = resources.GetString("iCCC.Properties.NullValuePrompt")
        Me.iCCC.StyleController = Me.layoutBase
        '
        'iWorkplace
        '
        resources.ApplyResources(Me.iWorkplace, "iWorkplace")
        Me.iWorkplace.BackgroundImage = Nothing
        Me.iWorkplace.EditValue = Nothing
        Me.iWorkplace.Name = "iWorkplace"
        Me.iWorkplace.Properties.AccessibleDescription = Nothing
        Me.iWorkplace.Properties.AccessibleName = Nothing
        Me.iWorkplace.Properties.AutoHeight = CType(resources.GetObject("iWorkplace.Properties.AutoHeight"), Boolean)
        Me.iWorkplace.Properties.Mask.AutoComplete = CType(resources.GetObject("iWorkplace.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iWorkplace.Properties.Mask.BeepOnError = CType(resources.GetObject("iWorkplace.Properties.Mask.BeepOnError"), Boolean)
        Me.iWorkplace.Properties.Mask.EditMask = resources.GetString("iWorkplace.Properties.Mask.EditMask")
        Me.iWorkplace.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iWorkplace.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iWorkplace.Properties.Mask.MaskType = CType(resources.GetObject("iWorkplace.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iWorkplace.Properties.Mask.PlaceHolder = CType(resources.GetObject("iWorkplace.Properties.Mask.PlaceHolder"), Char)
        Me.iWorkplace.Properties.Mask.SaveLiteral = CType(resources.GetObject("iWorkplace.Properties.Mask.SaveLiteral"), Boolean)
        Me.iWorkplace.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iWorkplace.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iWorkplace.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iWorkplace.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iWorkplace.Properties.MaxLength = 50
        Me.iWorkplace.Properties.NullValuePrompt = resources.GetString("iWorkplace.Properties.NullValuePrompt")
        Me.iWorkplace.StyleController = Me.layoutBase
        '
        'iCIF
        '
        resources.ApplyResources(Me.iCIF, "iCIF")
        Me.iCIF.BackgroundImage = Nothing
        Me.iCIF.EditValue = Nothing
        Me.iCIF.Name = "iCIF"
        Me.iCIF.Properties.AccessibleDescription = Nothing
        Me.iCIF.Properties.AccessibleName = Nothing
        Me.iCIF.Properties.AutoHeight = CType(resources.GetObject("iCIF.Properties.AutoHeight"), Boolean)
        Me.iCIF.Properties.Mask.AutoComplete = CType(resources.GetObject("iCIF.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iCIF.Properties.Mask.BeepOnError = CType(resources.GetObject("iCIF.Properties.Mask.BeepOnError"), Boolean)
        Me.iCIF.Properties.Mask.EditMask = resources.GetString("iCIF.Properties.Mask.EditMask")
        Me.iCIF.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iCIF.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iCIF.Properties.Mask.MaskType = CType(resources.GetObject("iCIF.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iCIF.Properties.Mask.PlaceHolder = CType(resources.GetObject("iCIF.Properties.Mask.PlaceHolder"), Char)
        Me.iCIF.Properties.Mask.SaveLiteral = CType(resources.GetObject("iCIF.Properties.Mask.SaveLiteral"), Boolean)
        Me.iCIF.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iCIF.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iCIF.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iCIF.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iCIF.Properties.MaxLength = 15
        Me.iCIF.Properties.NullValuePrompt = resources.GetString("iCIF.Properties.NullValuePrompt")
        Me.iCIF.StyleController = Me.layoutBase
        '
        'btnVerificarFTP
        '
        Me.btnVerificarFTP.AccessibleDescription = Nothing
        Me.btnVerificarFTP.AccessibleName = Nothing
        resources.ApplyResources(Me.btnVerificarFTP, "btnVerificarFTP")
        Me.btnVerificarFTP.BackgroundImage = Nothing
        Me.btnVerificarFTP.Name = "btnVerificarFTP"
        Me.btnVerificarFTP.StyleController = Me.layoutBase
        '
        'iPwdObratorWeb
        '
        resources.ApplyResources(Me.iPwdObratorWeb, "iPwdObratorWeb")
        Me.iPwdObratorWeb.BackgroundImage = Nothing
        Me.iPwdObratorWeb.EditValue = Nothing
        Me.iPwdObratorWeb.Name = "iPwdObratorWeb"
        Me.iPwdObratorWeb.Properties.AccessibleDescription = Nothing
        Me.iPwdObratorWeb.Properties.AccessibleName = Nothing
        Me.iPwdObratorWeb.Properties.AutoHeight = CType(resources.GetObject("iPwdObratorWeb.Properties.AutoHeight"), Boolean)
        Me.iPwdObratorWeb.Properties.Mask.AutoComplete = CType(resources.GetObject("iPwdObratorWeb.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iPwdObratorWeb.Properties.Mask.BeepOnError = CType(resources.GetObject("iPwdObratorWeb.Properties.Mask.BeepOnError"), Boolean)
        Me.iPwdObratorWeb.Properties.Mask.EditMask = resources.GetString("iPwdObratorWeb.Properties.Mask.EditMask")
        Me.iPwdObratorWeb.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iPwdObratorWeb.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iPwdObratorWeb.Properties.Mask.MaskType = CType(resources.GetObject("iPwdObratorWeb.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iPwdObratorWeb.Properties.Mask.PlaceHolder = CType(resources.GetObject("iPwdObratorWeb.Properties.Mask.PlaceHolder"), Char)
        Me.iPwdObratorWeb.Properties.Mask.SaveLiteral = CType(resources.GetObject("iPwdObratorWeb.Properties.Mask.SaveLiteral"), Boolean)
        Me.iPwdObratorWeb.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iPwdObratorWeb.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iPwdObratorWeb.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iPwdObratorWeb.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iPwdObratorWeb.Properties.MaxLength = 60
        Me.iPwdObratorWeb.Properties.NullValuePrompt = resources.GetString("iPwdObratorWeb.Properties.NullValuePrompt")
        Me.iPwdObratorWeb.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.iPwdObratorWeb.StyleController = Me.layoutBase
        '
        'iUsuarioObratorWeb
        '
        resources.ApplyResources(Me.iUsuarioObratorWeb, "iUsuarioObratorWeb")
        Me.iUsuarioObratorWeb.BackgroundImage = Nothing
        Me.iUsuarioObratorWeb.EditValue = Nothing
        Me.iUsuarioObratorWeb.Name = "iUsuarioObratorWeb"
        Me.iUsuarioObratorWeb.Properties.AccessibleDescription = Nothing
        Me.iUsuarioObratorWeb.Properties.AccessibleName = Nothing
        Me.iUsuarioObratorWeb.Properties.AutoHeight = CType(resources.GetObject("iUsuarioObratorWeb.Properties.AutoHeight"), Boolean)
        Me.iUsuarioObratorWeb.Properties.Mask.AutoComplete = CType(resources.GetObject("iUsuarioObratorWeb.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iUsuarioObratorWeb.Properties.Mask.BeepOnError = CType(resources.GetObject("iUsuarioObratorWeb.Properties.Mask.BeepOnError"), Boolean)
        Me.iUsuarioObratorWeb.Properties.Mask.EditMask = resources.GetString("iUsuarioObratorWeb.Properties.Mask.EditMask")
        Me.iUsuarioObratorWeb.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iUsuarioObratorWeb.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iUsuarioObratorWeb.Properties.Mask.MaskType = CType(resources.GetObject("iUsuarioObratorWeb.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iUsuarioObratorWeb.Properties.Mask.PlaceHolder = CType(resources.GetObject("iUsuarioObratorWeb.Properties.Mask.PlaceHolder"), Char)
        Me.iUsuarioObratorWeb.Properties.Mask.SaveLiteral = CType(resources.GetObject("iUsuarioObratorWeb.Properties.Mask.SaveLiteral"), Boolean)
        Me.iUsuarioObratorWeb.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iUsuarioObratorWeb.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iUsuarioObratorWeb.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iUsuarioObratorWeb.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iUsuarioObratorWeb.Properties.MaxLength = 30
        Me.iUsuarioObratorWeb.Properties.NullValuePrompt = resources.GetString("iUsuarioObratorWeb.Properties.NullValuePrompt")
        Me.iUsuarioObratorWeb.StyleController = Me.layoutBase
        '
        'iServidorFTP
        '
        resources.ApplyResources(Me.iServidorFTP, "iServidorFTP")
        Me.iServidorFTP.BackgroundImage = Nothing
        Me.iServidorFTP.EditValue = Nothing
        Me.iServidorFTP.Name = "iServidorFTP"
        Me.iServidorFTP.Properties.AccessibleDescription = Nothing
        Me.iServidorFTP.Properties.AccessibleName = Nothing
        Me.iServidorFTP.Properties.AutoHeight = CType(resources.GetObject("iServidorFTP.Properties.AutoHeight"), Boolean)
        Me.iServidorFTP.Properties.Mask.AutoComplete = CType(resources.GetObject("iServidorFTP.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iServidorFTP.Properties.Mask.BeepOnError = CType(resources.GetObject("iServidorFTP.Properties.Mask.BeepOnError"), Boolean)
        Me.iServidorFTP.Properties.Mask.EditMask = resources.GetString("iServidorFTP.Properties.Mask.EditMask")
        Me.iServidorFTP.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iServidorFTP.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iServidorFTP.Properties.Mask.MaskType = CType(resources.GetObject("iServidorFTP.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iServidorFTP.Properties.Mask.PlaceHolder = CType(resources.GetObject("iServidorFTP.Properties.Mask.PlaceHolder"), Char)
        Me.iServidorFTP.Properties.Mask.SaveLiteral = CType(resources.GetObject("iServidorFTP.Properties.Mask.SaveLiteral"), Boolean)
        Me.iServidorFTP.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iServidorFTP.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iServidorFTP.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iServidorFTP.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iServidorFTP.Properties.MaxLength = 15
        Me.iServidorFTP.Properties.NullValuePrompt = resources.GetString("iServidorFTP.Properties.NullValuePrompt")
        Me.iServidorFTP.StyleController = Me.layoutBase
        '
        'iPoblacion
        '
        resources.ApplyResources(Me.iPoblacion, "iPoblacion")
        Me.iPoblacion.BackgroundImage = Nothing
        Me.iPoblacion.EditValue = Nothing
        Me.iPoblacion.Name = "iPoblacion"
        Me.iPoblacion.Properties.AccessibleDescription = Nothing
        Me.iPoblacion.Properties.AccessibleName = Nothing
        Me.iPoblacion.Properties.AutoHeight = CType(resources.GetObject("iPoblacion.Properties.AutoHeight"), Boolean)
        Me.iPoblacion.Properties.Mask.AutoComplete = CType(resources.GetObject("iPoblacion.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iPoblacion.Properties.Mask.BeepOnError = CType(resources.GetObject("iPoblacion.Properties.Mask.BeepOnError"), Boolean)
        Me.iPoblacion.Properties.Mask.EditMask = resources.GetString("iPoblacion.Properties.Mask.EditMask")
        Me.iPoblacion.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iPoblacion.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iPoblacion.Properties.Mask.MaskType = CType(resources.GetObject("iPoblacion.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iPoblacion.Properties.Mask.PlaceHolder = CType(resources.GetObject("iPoblacion.Properties.Mask.PlaceHolder"), Char)
        Me.iPoblacion.Properties.Mask.SaveLiteral = CType(resources.GetObject("iPoblacion.Properties.Mask.SaveLiteral"), Boolean)
        Me.iPoblacion.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iPoblacion.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iPoblacion.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iPoblacion.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iPoblacion.Properties.MaxLength = 50
        Me.iPoblacion.Properties.NullValuePrompt = resources.GetString("iPoblacion.Properties.NullValuePrompt")
        Me.iPoblacion.StyleController = Me.layoutBase
        '
        'iStatus
        '
        Me.iStatus.AccessibleDescription = Nothing
        Me.iStatus.AccessibleName = Nothing
        resources.ApplyResources(Me.iStatus, "iStatus")
        Me.iStatus.Name = "iStatus"
        Me.iStatus.StyleController = Me.layoutBase
        '
        'btnContactos
        '
        Me.btnContactos.AccessibleDescription = Nothing
        Me.btnContactos.AccessibleName = Nothing
        resources.ApplyResources(Me.btnContactos, "btnContactos")
        Me.btnContactos.BackgroundImage = Nothing
        Me.btnContactos.Name = "btnContactos"
        Me.btnContactos.StyleController = Me.layoutBase
        '
        'chkEnable
        '
        resources.ApplyResources(Me.chkEnable, "chkEnable")
        Me.chkEnable.BackgroundImage = Nothing
        Me.chkEnable.Name = "chkEnable"
        Me.chkEnable.Properties.AccessibleDescription = Nothing
        Me.chkEnable.Properties.AccessibleName = Nothing
        Me.chkEnable.Properties.AutoHeight = CType(resources.GetObject("chkEnable.Properties.AutoHeight"), Boolean)
        Me.chkEnable.Properties.Caption = resources.GetString("chkEnable.Properties.Caption")
        Me.chkEnable.Properties.DisplayValueChecked = resources.GetString("chkEnable.Properties.DisplayValueChecked")
        Me.chkEnable.Properties.DisplayValueGrayed = resources.GetString("chkEnable.Properties.DisplayValueGrayed")
        Me.chkEnable.Properties.DisplayValueUnchecked = resources.GetString("chkEnable.Properties.DisplayValueUnchecked")
        Me.chkEnable.StyleController = Me.layoutBase
        '
        'infoFilter
        '
        resources.ApplyResources(Me.infoFilter, "infoFilter")
        CType(Me.infoFilter, DevExpress.XtraEditors.TextEdit).BackgroundImage = Nothing
        Me.infoFilter.Name = "infoFilter"
        Me.infoFilter.Properties.AccessibleDescription = Nothing
        Me.infoFilter.Properties.AccessibleName = Nothing
        Me.infoFilter.Properties.Appearance.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.infoFilter.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.infoFilter.Properties.Appearance.Options.UseBackColor = True
        Me.infoFilter.Properties.Appearance.Options.UseFont = True
        Me.infoFilter.Properties.NullValuePrompt = resources.GetString("infoFilter.Properties.NullValuePrompt")
        Me.infoFilter.Properties.ReadOnly = True
        Me.infoFilter.Properties.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.infoFilter.StyleController = Me.layoutBase
        Me.infoFilter.TabStop = False
        '
        'btnSaveAndNew
        '
        Me.btnSaveAndNew.AccessibleDescription = Nothing
        Me.btnSaveAndNew.AccessibleName = Nothing
        resources.ApplyResources(Me.btnSaveAndNew, "btnSaveAndNew")
        Me.btnSaveAndNew.BackgroundImage = Nothing
        Me.btnSaveAndNew.Name = "btnSaveAndNew"
        Me.btnSaveAndNew.StyleController = Me.layoutBase
        '
        'btnEdit
        '
        Me.btnEdit.AccessibleDescription = Nothing
        Me.btnEdit.AccessibleName = Nothing
        resources.ApplyResources(Me.btnEdit, "btnEdit")
        Me.btnEdit.BackgroundImage = Nothing
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.StyleController = Me.layoutBase
        '
        'cbContacts
        '
        resources.ApplyResources(Me.cbContacts, "cbContacts")
        CType(Me.cbContacts, DevExpress.XtraEditors.TextEdit).BackgroundImage = Nothing
        Me.cbContacts.EditValue = Nothing
        Me.cbContacts.Name = "cbContacts"
        Me.cbContacts.Properties.AccessibleDescription = Nothing
        Me.cbContacts.Properties.AccessibleName = Nothing
        Me.cbContacts.Properties.AutoHeight = CType(resources.GetObject("cbContacts.Properties.AutoHeight"), Boolean)
        Me.cbContacts.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("cbContacts.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.cbContacts.Properties.GlyphAlignment = CType(resources.GetObject("cbContacts.Properties.GlyphAlignment"), DevExpress.Utils.HorzAlignment)
        Me.cbContacts.Properties.NullValuePrompt = resources.GetString("cbContacts.Properties.NullValuePrompt")
        Me.cbContacts.StyleController = Me.layoutBase
        '
        'btnCancel
        '
        Me.btnCancel.AccessibleDescription = Nothing
        Me.btnCancel.AccessibleName = Nothing
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.BackgroundImage = Nothing
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.StyleController = Me.layoutBase
        '
        'btnFlotaNuevo
        '
        Me.btnFlotaNuevo.AccessibleDescription = Nothing
        Me.btnFlotaNuevo.AccessibleName = Nothing
        resources.ApplyResources(Me.btnFlotaNuevo, "btnFlotaNuevo")
        Me.btnFlotaNuevo.BackgroundImage = Nothing
        Me.btnFlotaNuevo.Name = "btnFlotaNuevo"
        Me.btnFlotaNuevo.StyleController = Me.layoutBase
        '
        'chk_ActivarObratorWeb
        '
        resources.ApplyResources(Me.chk_ActivarObratorWeb, "chk_ActivarObratorWeb")
        Me.chk_ActivarObratorWeb.BackgroundImage = Nothing
        Me.chk_ActivarObratorWeb.Name = "chk_ActivarObratorWeb"
        Me.chk_ActivarObratorWeb.Properties.AccessibleDescription = Nothing
        Me.chk_ActivarObratorWeb.Properties.AccessibleName = Nothing
        Me.chk_ActivarObratorWeb.Properties.AutoHeight = CType(resources.GetObject("chk_ActivarObratorWeb.Properties.AutoHeight"), Boolean)
        Me.chk_ActivarObratorWeb.Properties.Caption = resources.GetString("chk_ActivarObratorWeb.Properties.Caption")
        Me.chk_ActivarObratorWeb.Properties.DisplayValueChecked = resources.GetString("chk_ActivarObratorWeb.Properties.DisplayValueChecked")
        Me.chk_ActivarObratorWeb.Properties.DisplayValueGrayed = resources.GetString("chk_ActivarObratorWeb.Properties.DisplayValueGrayed")
        Me.chk_ActivarObratorWeb.Properties.DisplayValueUnchecked = resources.GetString("chk_ActivarObratorWeb.Properties.DisplayValueUnchecked")
        Me.chk_ActivarObratorWeb.StyleController = Me.layoutBase
        '
        'iName
        '
        resources.ApplyResources(Me.iName, "iName")
        Me.iName.BackgroundImage = Nothing
        Me.iName.EditValue = Nothing
        Me.iName.Name = "iName"
        Me.iName.Properties.AccessibleDescription = Nothing
        Me.iName.Properties.AccessibleName = Nothing
        Me.iName.Properties.AutoHeight = CType(resources.GetObject("iName.Properties.AutoHeight"), Boolean)
        Me.iName.Properties.Mask.AutoComplete = CType(resources.GetObject("iName.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iName.Properties.Mask.BeepOnError = CType(resources.GetObject("iName.Properties.Mask.BeepOnError"), Boolean)
        Me.iName.Properties.Mask.EditMask = resources.GetString("iName.Properties.Mask.EditMask")
        Me.iName.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iName.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iName.Properties.Mask.MaskType = CType(resources.GetObject("iName.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iName.Properties.Mask.PlaceHolder = CType(resources.GetObject("iName.Properties.Mask.PlaceHolder"), Char)
        Me.iName.Properties.Mask.SaveLiteral = CType(resources.GetObject("iName.Properties.Mask.SaveLiteral"), Boolean)
        Me.iName.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iName.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iName.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iName.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iName.Properties.MaxLength = 40
        Me.iName.Properties.NullValuePrompt = resources.GetString("iName.Properties.NullValuePrompt")
        Me.iName.StyleController = Me.layoutBase
        '
        'btnSave
        '
        Me.btnSave.AccessibleDescription = Nothing
        Me.btnSave.AccessibleName = Nothing
        resources.ApplyResources(Me.btnSave, "btnSave")
        Me.btnSave.BackgroundImage = Nothing
        Me.btnSave.Name = "btnSave"
        Me.btnSave.StyleController = Me.layoutBase
        '
        'gridFlotas
        '
        Me.gridFlotas.AccessibleDescription = Nothing
        Me.gridFlotas.AccessibleName = Nothing
        resources.ApplyResources(Me.gridFlotas, "gridFlotas")
        Me.gridFlotas.BackgroundImage = Nothing
        '
        'gridFlotas.EmbeddedNavigator
        '
        Me.gridFlotas.EmbeddedNavigator.AccessibleDescription = Nothing
        Me.gridFlotas.EmbeddedNavigator.AccessibleName = Nothing
        Me.gridFlotas.EmbeddedNavigator.AllowHtmlTextInToolTip = CType(resources.GetObject("gridFlotas.EmbeddedNavigator.AllowHtmlTextInToolTip"), DevExpress.Utils.DefaultBoolean)
        Me.gridFlotas.EmbeddedNavigator.Anchor = CType(resources.GetObject("gridFlotas.EmbeddedNavigator.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.gridFlotas.EmbeddedNavigator.BackgroundImage = Nothing
        Me.gridFlotas.EmbeddedNavigator.BackgroundImageLayout = CType(resources.GetObject("gridFlotas.EmbeddedNavigator.BackgroundImageLayout"), System.Windows.Forms.ImageLayout)
        Me.gridFlotas.EmbeddedNavigator.ImeMode = CType(resources.GetObject("gridFlotas.EmbeddedNavigator.ImeMode"), System.Windows.Forms.ImeMode)
        Me.gridFlotas.EmbeddedNavigator.TextLocation = CType(resources.GetObject("gridFlotas.EmbeddedNavigator.TextLocation"), DevExpress.XtraEditors.NavigatorButtonsTextLocation)
        Me.gridFlotas.EmbeddedNavigator.ToolTip = resources.GetString("gridFlotas.EmbeddedNavigator.ToolTip")
        Me.gridFlotas.EmbeddedNavigator.ToolTipIconType = CType(resources.GetObject("gridFlotas.EmbeddedNavigator.ToolTipIconType"), DevExpress.Utils.ToolTipIconType)
        Me.gridFlotas.EmbeddedNavigator.ToolTipTitle = resources.GetString("gridFlotas.EmbeddedNavigator.ToolTipTitle")
        Me.gridFlotas.Font = Nothing
        Me.gridFlotas.MainView = Me.gridViewFlotas
        Me.gridFlotas.Name = "gridFlotas"
        Me.gridFlotas.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gridViewFlotas})
        '
        'gridViewFlotas
        '
        Me.gridViewFlotas.Appearance.FilterPanel.BackColor = System.Drawing.Color.AliceBlue
        Me.gridViewFlotas.Appearance.FilterPanel.BackColor2 = System.Drawing.Color.AliceBlue
        Me.gridViewFlotas.Appearance.FilterPanel.BorderColor = System.Drawing.Color.Red
        Me.gridViewFlotas.Appearance.FilterPanel.Options.UseBackColor = True
        Me.gridViewFlotas.Appearance.FilterPanel.Options.UseBorderColor = True
        resources.ApplyResources(Me.gridViewFlotas, "gridViewFlotas")
        Me.gridViewFlotas.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colIsSelected, Me.colName})
        Me.gridViewFlotas.GridControl = Me.gridFlotas
        Me.gridViewFlotas.Name = "gridViewFlotas"
        Me.gridViewFlotas.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gridViewFlotas.OptionsView.ShowAutoFilterRow = True
        Me.gridViewFlotas.OptionsView.ShowColumnHeaders = False
        Me.gridViewFlotas.OptionsView.ShowGroupPanel = False
        Me.gridViewFlotas.OptionsView.ShowIndicator = False
        Me.gridViewFlotas.OptionsView.ShowVertLines = False
        '
        'colIsSelected
        '
        resources.ApplyResources(Me.colIsSelected, "colIsSelected")
        Me.colIsSelected.FieldName = "IsSelected"
        Me.colIsSelected.MaxWidth = 25
        Me.colIsSelected.MinWidth = 25
        Me.colIsSelected.Name = "colIsSelected"
        Me.colIsSelected.OptionsColumn.FixedWidth = True
        Me.colIsSelected.UnboundType = DevExpress.Data.UnboundColumnType.[Boolean]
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
        Me.btnDelete.AccessibleDescription = Nothing
        Me.btnDelete.AccessibleName = Nothing
        resources.ApplyResources(Me.btnDelete, "btnDelete")
        Me.btnDelete.BackgroundImage = Nothing
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.StyleController = Me.layoutBase
        '
        'LayoutControlGroup1
        '
        resources.ApplyResources(Me.LayoutControlGroup1, "LayoutControlGroup1")
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup2, Me.LayoutControlGroup3, Me.LayoutControlItem6, Me.LayoutControlGroup6})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(1011, 701)
        Me.LayoutControlGroup1.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlGroup2
        '
        resources.ApplyResources(Me.LayoutControlGroup2, "LayoutControlGroup2")
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.layoutDelete, Me.layoutFlotaNuevo, Me.LayoutControlItem2, Me.EmptySpaceItem2, Me.layoutEdit})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(378, 664)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.gridFlotas
        resources.ApplyResources(Me.LayoutControlItem1, "LayoutControlItem1")
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 55)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(354, 539)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'layoutDelete
        '
        Me.layoutDelete.Control = Me.btnDelete
        resources.ApplyResources(Me.layoutDelete, "layoutDelete")
        Me.layoutDelete.Location = New System.Drawing.Point(100, 594)
        Me.layoutDelete.MaxSize = New System.Drawing.Size(100, 26)
        Me.layoutDelete.MinSize = New System.Drawing.Size(100, 26)
        Me.layoutDelete.Name = "layoutEliminarFlotas"
        Me.layoutDelete.Size = New System.Drawing.Size(100, 26)
        Me.layoutDelete.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.layoutDelete.TextSize = New System.Drawing.Size(0, 0)
        Me.layoutDelete.TextToControlDistance = 0
        Me.layoutDelete.TextVisible = False
        '
        'layoutFlotaNuevo
        '
        Me.layoutFlotaNuevo.Control = Me.btnFlotaNuevo
        resources.ApplyResources(Me.layoutFlotaNuevo, "layoutFlotaNuevo")
        Me.layoutFlotaNuevo.Location = New System.Drawing.Point(0, 594)
        Me.layoutFlotaNuevo.MaxSize = New System.Drawing.Size(100, 26)
        Me.layoutFlotaNuevo.MinSize = New System.Drawing.Size(100, 26)
        Me.layoutFlotaNuevo.Name = "layoutNuevoFlota"
        Me.layoutFlotaNuevo.Size = New System.Drawing.Size(100, 26)
        Me.layoutFlotaNuevo.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.layoutFlotaNuevo.TextSize = New System.Drawing.Size(0, 0)
        Me.layoutFlotaNuevo.TextToControlDistance = 0
        Me.layoutFlotaNuevo.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.infoFilter
        resources.ApplyResources(Me.LayoutControlItem2, "LayoutControlItem2")
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem2.MaxSize = New System.Drawing.Size(0, 55)
        Me.LayoutControlItem2.MinSize = New System.Drawing.Size(14, 55)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(354, 55)
        Me.LayoutControlItem2.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'EmptySpaceItem2
        '
        resources.ApplyResources(Me.EmptySpaceItem2, "EmptySpaceItem2")
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(300, 594)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(54, 26)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'layoutEdit
        '
        Me.layoutEdit.Control = Me.btnEdit
        resources.ApplyResources(Me.layoutEdit, "layoutEdit")
        Me.layoutEdit.Location = New System.Drawing.Point(200, 594)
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
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.layoutCancel, Me.layoutSave, Me.LayoutControlItem3, Me.LayoutControlItem8, Me.layoutSaveAndNew, Me.LayoutControlItem5, Me.EmptySpaceItem4, Me.LayoutControlItem4, Me.iPanelObratorWeb, Me.iPanelActivarObratorWeb, Me.EmptySpaceItem5, Me.LayoutControlGroup4, Me.CP, Me.LayoutControlItem15, Me.LayoutControlItem16, Me.LayoutControlItem17, Me.LayoutControlGroup5, Me.EmptySpaceItem3, Me.EmptySpaceItem6, Me.Poblacion, Me.DireccionPostal, Me.Pais})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(378, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(613, 630)
        '
        'layoutCancel
        '
        Me.layoutCancel.Control = Me.btnCancel
        resources.ApplyResources(Me.layoutCancel, "layoutCancel")
        Me.layoutCancel.Location = New System.Drawing.Point(439, 560)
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
        Me.layoutSave.Location = New System.Drawing.Point(289, 560)
        Me.layoutSave.MaxSize = New System.Drawing.Size(150, 26)
        Me.layoutSave.MinSize = New System.Drawing.Size(150, 26)
        Me.layoutSave.Name = "layoutGuardar"
        Me.layoutSave.Size = New System.Drawing.Size(150, 26)
        Me.layoutSave.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.layoutSave.TextSize = New System.Drawing.Size(0, 0)
        Me.layoutSave.TextToControlDistance = 0
        Me.layoutSave.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.iName
        resources.ApplyResources(Me.LayoutControlItem3, "LayoutControlItem3")
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 22)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(589, 24)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(168, 13)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.cbContacts
        resources.ApplyResources(Me.LayoutControlItem8, "LayoutControlItem8")
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 142)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(439, 26)
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(168, 13)
        '
        'layoutSaveAndNew
        '
        Me.layoutSaveAndNew.Control = Me.btnSaveAndNew
        resources.ApplyResources(Me.layoutSaveAndNew, "layoutSaveAndNew")
        Me.layoutSaveAndNew.Location = New System.Drawing.Point(139, 560)
        Me.layoutSaveAndNew.MaxSize = New System.Drawing.Size(150, 26)
        Me.layoutSaveAndNew.MinSize = New System.Drawing.Size(150, 26)
        Me.layoutSaveAndNew.Name = "layoutSaveAndNew"
        Me.layoutSaveAndNew.Size = New System.Drawing.Size(150, 26)
        Me.layoutSaveAndNew.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.layoutSaveAndNew.TextSize = New System.Drawing.Size(0, 0)
        Me.layoutSaveAndNew.TextToControlDistance = 0
        Me.layoutSaveAndNew.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.chkEnable
        resources.ApplyResources(Me.LayoutControlItem5, "LayoutControlItem5")
        Me.LayoutControlItem5.Location = New System.Drawing.Point(506, 0)
        Me.LayoutControlItem5.MaxSize = New System.Drawing.Size(83, 22)
        Me.LayoutControlItem5.MinSize = New System.Drawing.Size(83, 22)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(83, 22)
        Me.LayoutControlItem5.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        '
        'EmptySpaceItem4
        '
        resources.ApplyResources(Me.EmptySpaceItem4, "EmptySpaceItem4")
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(0, 0)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(506, 22)
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.btnContactos
        resources.ApplyResources(Me.LayoutControlItem4, "LayoutControlItem4")
        Me.LayoutControlItem4.Location = New System.Drawing.Point(439, 142)
        Me.LayoutControlItem4.MaxSize = New System.Drawing.Size(150, 26)
        Me.LayoutControlItem4.MinSize = New System.Drawing.Size(150, 26)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(150, 26)
        Me.LayoutControlItem4.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'iPanelObratorWeb
        '
        resources.ApplyResources(Me.iPanelObratorWeb, "iPanelObratorWeb")
        Me.iPanelObratorWeb.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem7, Me.LayoutControlItem9, Me.LayoutControlItem10, Me.LayoutControlItem12, Me.EmptySpaceItem7})
        Me.iPanelObratorWeb.Location = New System.Drawing.Point(0, 306)
        Me.iPanelObratorWeb.Name = "iPanelObratorWeb"
        Me.iPanelObratorWeb.Size = New System.Drawing.Size(589, 142)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.iServidorFTP
        resources.ApplyResources(Me.LayoutControlItem7, "LayoutControlItem7")
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(565, 24)
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(168, 13)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.iUsuarioObratorWeb
        resources.ApplyResources(Me.LayoutControlItem9, "LayoutControlItem9")
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(565, 24)
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(168, 13)
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.iPwdObratorWeb
        resources.ApplyResources(Me.LayoutControlItem10, "LayoutControlItem10")
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(565, 24)
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(168, 13)
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.btnVerificarFTP
        resources.ApplyResources(Me.LayoutControlItem12, "LayoutControlItem12")
        Me.LayoutControlItem12.Location = New System.Drawing.Point(435, 72)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(130, 26)
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem12.TextToControlDistance = 0
        Me.LayoutControlItem12.TextVisible = False
        '
        'EmptySpaceItem7
        '
        resources.ApplyResources(Me.EmptySpaceItem7, "EmptySpaceItem7")
        Me.EmptySpaceItem7.Location = New System.Drawing.Point(0, 72)
        Me.EmptySpaceItem7.Name = "EmptySpaceItem7"
        Me.EmptySpaceItem7.Size = New System.Drawing.Size(435, 26)
        Me.EmptySpaceItem7.TextSize = New System.Drawing.Size(0, 0)
        '
        'iPanelActivarObratorWeb
        '
        Me.iPanelActivarObratorWeb.Control = Me.chk_ActivarObratorWeb
        resources.ApplyResources(Me.iPanelActivarObratorWeb, "iPanelActivarObratorWeb")
        Me.iPanelActivarObratorWeb.Location = New System.Drawing.Point(178, 168)
        Me.iPanelActivarObratorWeb.Name = "iPanelActivarObratorWeb"
        Me.iPanelActivarObratorWeb.Size = New System.Drawing.Size(411, 22)
        Me.iPanelActivarObratorWeb.TextSize = New System.Drawing.Size(0, 0)
        Me.iPanelActivarObratorWeb.TextToControlDistance = 0
        Me.iPanelActivarObratorWeb.TextVisible = False
        '
        'EmptySpaceItem5
        '
        resources.ApplyResources(Me.EmptySpaceItem5, "EmptySpaceItem5")
        Me.EmptySpaceItem5.Location = New System.Drawing.Point(0, 168)
        Me.EmptySpaceItem5.MaxSize = New System.Drawing.Size(0, 10)
        Me.EmptySpaceItem5.MinSize = New System.Drawing.Size(10, 10)
        Me.EmptySpaceItem5.Name = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Size = New System.Drawing.Size(178, 22)
        Me.EmptySpaceItem5.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem5.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlGroup4
        '
        resources.ApplyResources(Me.LayoutControlGroup4, "LayoutControlGroup4")
        Me.LayoutControlGroup4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem11, Me.lblWorkplace, Me.lblCCC, Me.SimpleLabelItem1})
        Me.LayoutControlGroup4.Location = New System.Drawing.Point(0, 190)
        Me.LayoutControlGroup4.Name = "LayoutControlGroup4"
        Me.LayoutControlGroup4.Size = New System.Drawing.Size(589, 116)
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.iCIF
        resources.ApplyResources(Me.LayoutControlItem11, "LayoutControlItem11")
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(565, 24)
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(168, 13)
        '
        'lblWorkplace
        '
        Me.lblWorkplace.Control = Me.iWorkplace
        resources.ApplyResources(Me.lblWorkplace, "lblWorkplace")
        Me.lblWorkplace.Location = New System.Drawing.Point(0, 24)
        Me.lblWorkplace.Name = "lblWorkplace"
        Me.lblWorkplace.Size = New System.Drawing.Size(565, 24)
        Me.lblWorkplace.TextSize = New System.Drawing.Size(168, 13)
        '
        'lblCCC
        '
        Me.lblCCC.Control = Me.iCCC
        resources.ApplyResources(Me.lblCCC, "lblCCC")
        Me.lblCCC.Location = New System.Drawing.Point(0, 48)
        Me.lblCCC.Name = "lblCCC"
        Me.lblCCC.Size = New System.Drawing.Size(362, 24)
        Me.lblCCC.TextSize = New System.Drawing.Size(168, 13)
        '
        'SimpleLabelItem1
        '
        resources.ApplyResources(Me.SimpleLabelItem1, "SimpleLabelItem1")
        Me.SimpleLabelItem1.Location = New System.Drawing.Point(362, 48)
        Me.SimpleLabelItem1.Name = "SimpleLabelItem1"
        Me.SimpleLabelItem1.Size = New System.Drawing.Size(203, 24)
        Me.SimpleLabelItem1.TextSize = New System.Drawing.Size(168, 13)
        '
        'CP
        '
        Me.CP.Control = Me.iCP
        resources.ApplyResources(Me.CP, "CP")
        Me.CP.Location = New System.Drawing.Point(520, 46)
        Me.CP.MinSize = New System.Drawing.Size(54, 24)
        Me.CP.Name = "CP"
        Me.CP.Size = New System.Drawing.Size(69, 24)
        Me.CP.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.CP.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.CP.TextSize = New System.Drawing.Size(0, 0)
        Me.CP.TextToControlDistance = 0
        Me.CP.TextVisible = False
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.iPhone
        resources.ApplyResources(Me.LayoutControlItem15, "LayoutControlItem15")
        Me.LayoutControlItem15.Location = New System.Drawing.Point(0, 94)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(313, 24)
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(168, 13)
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.iFax
        resources.ApplyResources(Me.LayoutControlItem16, "LayoutControlItem16")
        Me.LayoutControlItem16.Location = New System.Drawing.Point(313, 94)
        Me.LayoutControlItem16.MinSize = New System.Drawing.Size(231, 24)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(276, 24)
        Me.LayoutControlItem16.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(168, 13)
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.Control = Me.iEmail
        resources.ApplyResources(Me.LayoutControlItem17, "LayoutControlItem17")
        Me.LayoutControlItem17.Location = New System.Drawing.Point(0, 118)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Size = New System.Drawing.Size(589, 24)
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(168, 13)
        '
        'LayoutControlGroup5
        '
        resources.ApplyResources(Me.LayoutControlGroup5, "LayoutControlGroup5")
        Me.LayoutControlGroup5.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.EmptySpaceItem1, Me.LayoutControlItem18, Me.LayoutControlItem19})
        Me.LayoutControlGroup5.Location = New System.Drawing.Point(0, 448)
        Me.LayoutControlGroup5.Name = "LayoutControlGroup5"
        Me.LayoutControlGroup5.Size = New System.Drawing.Size(589, 102)
        '
        'EmptySpaceItem1
        '
        resources.ApplyResources(Me.EmptySpaceItem1, "EmptySpaceItem1")
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 48)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(565, 10)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.Control = Me.iNombreCA
        resources.ApplyResources(Me.LayoutControlItem18, "LayoutControlItem18")
        Me.LayoutControlItem18.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Size = New System.Drawing.Size(565, 24)
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(168, 13)
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.Control = Me.iCargoCA
        resources.ApplyResources(Me.LayoutControlItem19, "LayoutControlItem19")
        Me.LayoutControlItem19.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.Size = New System.Drawing.Size(565, 24)
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(168, 13)
        '
        'EmptySpaceItem3
        '
        resources.ApplyResources(Me.EmptySpaceItem3, "EmptySpaceItem3")
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(0, 560)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(139, 26)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem6
        '
        resources.ApplyResources(Me.EmptySpaceItem6, "EmptySpaceItem6")
        Me.EmptySpaceItem6.Location = New System.Drawing.Point(0, 550)
        Me.EmptySpaceItem6.Name = "EmptySpaceItem6"
        Me.EmptySpaceItem6.Size = New System.Drawing.Size(589, 10)
        Me.EmptySpaceItem6.TextSize = New System.Drawing.Size(0, 0)
        '
        'Poblacion
        '
        Me.Poblacion.Control = Me.iPoblacion
        resources.ApplyResources(Me.Poblacion, "Poblacion")
        Me.Poblacion.Location = New System.Drawing.Point(341, 46)
        Me.Poblacion.MinSize = New System.Drawing.Size(54, 24)
        Me.Poblacion.Name = "Poblacion"
        Me.Poblacion.Size = New System.Drawing.Size(179, 24)
        Me.Poblacion.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.Poblacion.TextSize = New System.Drawing.Size(0, 0)
        Me.Poblacion.TextToControlDistance = 0
        Me.Poblacion.TextVisible = False
        '
        'DireccionPostal
        '
        Me.DireccionPostal.Control = Me.iDireccion
        resources.ApplyResources(Me.DireccionPostal, "DireccionPostal")
        Me.DireccionPostal.Location = New System.Drawing.Point(0, 70)
        Me.DireccionPostal.Name = "DireccionPostal"
        Me.DireccionPostal.Size = New System.Drawing.Size(589, 24)
        Me.DireccionPostal.TextSize = New System.Drawing.Size(168, 13)
        '
        'Pais
        '
        Me.Pais.Control = Me.iPais
        resources.ApplyResources(Me.Pais, "Pais")
        Me.Pais.Location = New System.Drawing.Point(0, 46)
        Me.Pais.Name = "Pais"
        Me.Pais.Size = New System.Drawing.Size(341, 24)
        Me.Pais.TextSize = New System.Drawing.Size(168, 13)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.iStatus
        resources.ApplyResources(Me.LayoutControlItem6, "LayoutControlItem6")
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 664)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(991, 17)
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextToControlDistance = 0
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutControlGroup6
        '
        resources.ApplyResources(Me.LayoutControlGroup6, "LayoutControlGroup6")
        Me.LayoutControlGroup6.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.EmptySpaceItem10})
        Me.LayoutControlGroup6.Location = New System.Drawing.Point(378, 630)
        Me.LayoutControlGroup6.Name = "LayoutControlGroup6"
        Me.LayoutControlGroup6.Size = New System.Drawing.Size(613, 34)
        Me.LayoutControlGroup6.TextVisible = False
        '
        'EmptySpaceItem10
        '
        resources.ApplyResources(Me.EmptySpaceItem10, "EmptySpaceItem10")
        Me.EmptySpaceItem10.Location = New System.Drawing.Point(0, 0)
        Me.EmptySpaceItem10.Name = "EmptySpaceItem10"
        Me.EmptySpaceItem10.Size = New System.Drawing.Size(589, 10)
        Me.EmptySpaceItem10.TextSize = New System.Drawing.Size(168, 0)
        Me.EmptySpaceItem10.TextVisible = True
        '
        'mDefaultLookAndFeel
        '
        Me.mDefaultLookAndFeel.LookAndFeel.SkinName = "Blue"
        '
        'EmptySpaceItem8
        '
        resources.ApplyResources(Me.EmptySpaceItem8, "EmptySpaceItem8")
        Me.EmptySpaceItem8.Location = New System.Drawing.Point(0, 72)
        Me.EmptySpaceItem8.MaxSize = New System.Drawing.Size(0, 10)
        Me.EmptySpaceItem8.MinSize = New System.Drawing.Size(10, 10)
        Me.EmptySpaceItem8.Name = "EmptySpaceItem5"
        Me.EmptySpaceItem8.Size = New System.Drawing.Size(361, 22)
        Me.EmptySpaceItem8.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem8.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem9
        '
        resources.ApplyResources(Me.EmptySpaceItem9, "EmptySpaceItem9")
        Me.EmptySpaceItem9.Location = New System.Drawing.Point(0, 72)
        Me.EmptySpaceItem9.MaxSize = New System.Drawing.Size(0, 10)
        Me.EmptySpaceItem9.MinSize = New System.Drawing.Size(10, 10)
        Me.EmptySpaceItem9.Name = "EmptySpaceItem5"
        Me.EmptySpaceItem9.Size = New System.Drawing.Size(361, 22)
        Me.EmptySpaceItem9.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem9.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.iCCC
        resources.ApplyResources(Me.LayoutControlItem13, "LayoutControlItem13")
        Me.LayoutControlItem13.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem13.Name = "lblCCC"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(576, 24)
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(86, 13)
        Me.LayoutControlItem13.TextToControlDistance = 5
        '
        'mantFlotas
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.layoutBase)
        Me.Name = "mantFlotas"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.layoutBase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.layoutBase.ResumeLayout(False)
        CType(Me.iPais.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iDireccion.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iCargoCA.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iNombreCA.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iEmail.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iFax.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iPhone.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iCP.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iCCC.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iWorkplace.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iCIF.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iPwdObratorWeb.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iUsuarioObratorWeb.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iServidorFTP.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iPoblacion.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkEnable.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.infoFilter.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbContacts.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chk_ActivarObratorWeb.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridFlotas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridViewFlotas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutDelete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutFlotaNuevo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutCancel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutSave, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutSaveAndNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iPanelObratorWeb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iPanelActivarObratorWeb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblWorkplace, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCCC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Poblacion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DireccionPostal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pais, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

	End Sub

End Class
'End of parent namespace
