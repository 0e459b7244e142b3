' Declares the controls and components of a DevExpress XtraForm that gathers parameters: text,
' button, combo, radio, check and color editors, two grids with their views and columns, file and
' folder dialogs, and the LayoutControl items that position them. Option Compare Text makes string
' comparisons with =, <>, Like and similar operators in this file ignore case, so "ABC" = "abc" is
' True. Every control field is declared WithEvents, so methods of the class can subscribe with
' Handles clauses, and Friend, so other code in the same assembly can read or set the editors
' directly. No field is assigned here, so each one holds Nothing until it is created and assigned,
' and touching a control before then throws a NullReferenceException.
Option Compare Text

Imports Ixtavex.CheckMarksSelection

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmParametrosGenerales
    Inherits DevExpress.XtraEditors.XtraForm

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' A DefaultLookAndFeel component supplies the default skin and style for DevExpress controls
    ''' that do not set their own look and feel.
    ''' </summary>
    Friend WithEvents mDefaultLookAndFeel As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnAcceptar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    ''' <summary>
    ''' Of these connection inputs, only iDatabaseName is a ButtonEdit, which draws an embedded
    ''' button whose ButtonClick event can be handled. iDataBaseNameSQL is a plain TextEdit, so its
    ''' value can only be typed.
    ''' </summary>
    Friend WithEvents iPassword As DevExpress.XtraEditors.TextEdit
    Friend WithEvents iUserName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents iServerName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents iAutenticationMode As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents iDatabaseName As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents iDataBaseNameSQL As DevExpress.XtraEditors.TextEdit
    ''' <summary>
    ''' Each ColorEdit exposes its chosen value through its Color property. All of the color editors
    ''' in this class share that type.
    ''' </summary>
    Friend WithEvents iColorAvailable As DevExpress.XtraEditors.ColorEdit
    Friend WithEvents iColorWork As DevExpress.XtraEditors.ColorEdit
    Friend WithEvents iColorPause As DevExpress.XtraEditors.ColorEdit
    Friend WithEvents iColorDrive As DevExpress.XtraEditors.ColorEdit
    ''' <summary>
    ''' The dialogs are kept as fields, so the same instances are reused across openings. A reused
    ''' OpenFileDialog keeps its FileName and InitialDirectory from the previous use.
    ''' </summary>
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents FolderBrowserDialog As System.Windows.Forms.FolderBrowserDialog
    ''' <summary>
    ''' A GridControl displays its data through a view object, and the GridView fields are those
    ''' views. Each GridColumn shows a value only while it belongs to a view's Columns collection.
    ''' </summary>
    Friend WithEvents GridHorarios As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewHorarios As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents chkHorariNocturn As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents iPath_XOF As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents iPath_VEH As DevExpress.XtraEditors.ButtonEdit
    ''' <summary>
    ''' Unlike the controls, this field is Private and not WithEvents. Its events therefore cannot
    ''' be bound with Handles, and only this class can reach it.
    ''' </summary>
    Private selection As GridCheckMarksSelection
    Friend WithEvents colCodiPais As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colHoraInici As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colHoraFinal As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents chk_PotDesintegrar As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chk_PotReintegrar As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents iPrimerDiaLaborable As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents iPrimeraSetmanaLaborable As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents iPath_Importacion As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents chk_CustodiaFitxers As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents grdForm As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Identificator As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Description As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Regulation As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents FromDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ToDate As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' A repository item defines an in-place editor that grid columns can share. A
    ''' RepositoryItemCheckEdit shows and edits Boolean cell values as check boxes.
    ''' </summary>
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents chk_ExportarComprimido As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents iColorInfrIncidencia As DevExpress.XtraEditors.ColorEdit
    Friend WithEvents iColorInfrGrave As DevExpress.XtraEditors.ColorEdit
    Friend WithEvents iColorInfrMGrave As DevExpress.XtraEditors.ColorEdit
    Friend WithEvents iColorInfrLeve As DevExpress.XtraEditors.ColorEdit
    Friend WithEvents iPathBackupAccess As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents iPathBackupSQL As DevExpress.XtraEditors.ButtonEdit
    ''' <summary>
    ''' A BindingSource sits between a data source and bound controls. It tracks the current row and
    ''' passes edits and list changes back and forth.
    ''' </summary>
    Friend WithEvents HorariBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents iCheckPasswordIni As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents iPasswordIni2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents iPasswordIni1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents iCheckPasswordPar As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents iPasswordPar2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents iPasswordPar1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents chk_IntegracioAutomaticaTimer As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chk_IntegracioAutomaticaStartUp As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents iColorNoCard As DevExpress.XtraEditors.ColorEdit
    Friend WithEvents te_ShowInfoHight As DevExpress.XtraEditors.TextEdit
    Friend WithEvents te_ShowInfoMiddle As DevExpress.XtraEditors.TextEdit
    Friend WithEvents te_ShowInfoLow As DevExpress.XtraEditors.TextEdit
    Friend WithEvents te_maxVEH As DevExpress.XtraEditors.TextEdit
    Friend WithEvents te_maxXOF As DevExpress.XtraEditors.TextEdit
    ''' <summary>
    ''' The LayoutControl places its hosted controls through LayoutControlItem wrappers nested in
    ''' LayoutControlGroup containers. Moving or resizing a control means changing its item, not the
    ''' control's own bounds.
    ''' </summary>
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents iDBType As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents MemoEdit1 As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents LayoutControlItem57 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem58 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents MemoEdit2 As DevExpress.XtraEditors.MemoEdit
    ''' <summary>
    ''' For each RadioGroup, EditValue holds the Value of the selected item and is Nothing when no
    ''' item is selected.
    ''' </summary>
    Friend WithEvents iSerial_BitsParada As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents iSerial_BitsDatos As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents iSerial_Paridad As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents iSerial_Velocidad As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents iSerial_Puerto As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents iColorWorkText As DevExpress.XtraEditors.ColorEdit
    Friend WithEvents iColorNoCardText As DevExpress.XtraEditors.ColorEdit
    Friend WithEvents iColorPauseText As DevExpress.XtraEditors.ColorEdit
    Friend WithEvents iColorDriveText As DevExpress.XtraEditors.ColorEdit
    Friend WithEvents LayoutControlGroup20 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem80 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem82 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem79 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem118 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem119 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem120 As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' EmptySpaceItem entries take up unused room in the layout so that neighbouring items keep
    ''' their size and position.
    ''' </summary>
    Friend WithEvents EmptySpaceItem9 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem27 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents groupLogIntegracioAutomatica As DevExpress.XtraLayout.LayoutControlGroup
    ''' <summary>
    ''' An ImageComboBoxEdit pairs each item's value with a description and an image index, and its
    ''' EditValue holds the value of the selected item.
    ''' </summary>
    Friend WithEvents iServerFTPProveidorEnviamentDescRemota As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents LayoutControlItem115 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents iServerFTPProveidorRecepcioDescRemota As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents LayoutControlItem117 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkPermetIntegracioWithoutInfo As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem121 As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' This field is a Windows Forms CheckBox, not a DevExpress CheckEdit. Its state is read
    ''' through Checked or CheckState, and the DevExpress skin does not paint it.
    ''' </summary>
    Friend WithEvents chkNoShowReportInfraccionsEmpty As System.Windows.Forms.CheckBox
    Friend WithEvents LayoutControlItem122 As DevExpress.XtraLayout.LayoutControlItem

    ''' <summary>
    ''' A ResourceManager looks up resources by name for the current UI culture. It stays Nothing
    ''' until it is constructed, so a lookup before that fails.
    ''' </summary>
    Private resourceManager As System.Resources.ResourceManager

#Region "MiniDataSet"

#End Region

#Region " Código generado por el Diseñador de Windows Forms "

    ''' <summary>
    ''' This field holds a reference to one LayoutControlGroup. Because it is a plain Private field,
    ''' it takes no part in Handles-based event wiring.
    ''' </summary>
    Private m_TabOpen As DevExpress.XtraLayout.LayoutControlGroup
#End Region

End Class
