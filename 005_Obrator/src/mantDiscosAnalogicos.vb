' Declares the fields of a DevExpress XtraForm that edits a record through date, vehicle, start
' and end kilometre, country and region editors, a picture editor and an activity grid, with
' action buttons and layout items around them. Next to the controls it keeps constants for day
' seconds, driver slots and driving modes, an AnalogReader whose events the class can handle, and
' a saved-data flag. Option Compare Text makes every string comparison and Like test written in
' this file case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors.Repository

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class mantDiscosAnalogicos
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers in the class attach with a Handles clause. Assigning a new object
    ''' to one of these fields moves the handlers from the old object to the new one.
    ''' </summary>
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents iXofer As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents gridActividades As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewActividades As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents imgDisc As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents iRegionFinal As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents iPaisFinal As DevExpress.XtraEditors.ImageComboBoxEdit
    ''' <summary>
    ''' Kilometre readings use SpinEdit, so they hold numeric values rather than free text.
    ''' </summary>
    Friend WithEvents iKmsFinales As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents iRegionInicial As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents iPaisInicial As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents iKmsIniciales As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents iVehiculo As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents iFechaDisco As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents btnGrabar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCancelar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnObtenerDatos As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SplitterItem1 As DevExpress.XtraLayout.SplitterItem
    Friend WithEvents DefaultLookAndFeel1 As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents ActivityReceivedEventArgsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents colActivityType As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colStartTime As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    ''' <summary>
    ''' Errors set on this provider show an icon beside the editor they are attached to.
    ''' </summary>
    Friend WithEvents myErrorProvider As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider
    Friend WithEvents btnContinueDisk As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCleanForm As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutContinuar As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents colDuracion As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LayoutControlGroup4 As DevExpress.XtraLayout.LayoutControlGroup
    ''' <summary>
    ''' Repository items are editors that grid columns use for their cells, not stand-alone controls
    ''' on the form.
    ''' </summary>
    Friend WithEvents RepositoryItemTimeEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemTimeEdit
    Friend WithEvents ImageComboActivitats As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents btnVeh As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnXof As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents colHoraLocal As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem

    ''' <summary>
    ''' These constants bound a day counted in seconds: 24 × 60 × 60 = 86400 seconds, so they run
    ''' from 0 (00:00:00) to 86399 (23:59:59).
    ''' </summary>
    Private Const PRIMER_SEGUNDO_DEL_DIA As Integer = 0
    Private Const ULTIMO_SEGUNDO_DEL_DIA As Integer = 86399

    ''' <summary>
    ''' These are zero-based indexes for the first and second driver.
    ''' </summary>
    Private Const PRIMER_CONDUCTOR As Integer = 0
    Private Const SEGUNDO_CONDUCTOR As Integer = 1

    ''' <summary>
    ''' These are 0 and 1 values that tell solo driving from team driving.
    ''' </summary>
    Private Const CONDUCCION_SOLITARIO As Integer = 0
    Private Const CONDUCCION_EQUIPO As Integer = 1

    Private Const SPAIN As Integer = 15

    ''' <summary>
    ''' Declared WithEvents, so the reader's events can be handled with Handles gestor.EventName.
    ''' </summary>
    Private WithEvents gestor As AnalogReader
    ''' <summary>
    ''' This flag starts as False, as every Boolean field does.
    ''' </summary>
    Private m_isDataSaved As Boolean

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on an explicit Dispose, when disposing is True, not
        ' during finalization. The Nothing check avoids an error when no component was ever placed
        ' in it.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case so that the form's own resources are still released.
        MyBase.Dispose(disposing)
    End Sub

End Class
