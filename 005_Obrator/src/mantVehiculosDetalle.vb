' Holds part of a DevExpress XtraForm: disposal of the designer's component container, layout
' items and editors declared WithEvents, and private per-form state fields. The controls are
' Friend, so code elsewhere in the same assembly can reach them, and WithEvents lets Handles
' clauses attach to their events. The Boolean fields start False by Visual Basic default and
' nothing shown here sets them.
Imports Ixtavex.CommonClass
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports Obrator.PrintingSystem.PrintableTacho

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class mantVehiculosDetalle
    Inherits DevExpress.XtraEditors.XtraForm

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on an explicit dispose (disposing True) and only when the
        ' designer created one; on the finalizer path managed components are left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case so the form's own resources are still released when
        ' components is Nothing.
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These layout items carry only numbered names, so which editor each one wraps is fixed where
    ''' the layout is built.
    ''' </summary>
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem17 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem23 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem18 As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' The memo and check editor named for TelefonoBuzon have their own layout items just below,
    ''' which lets the layout show or hide each one separately.
    ''' </summary>
    Friend WithEvents iInfoTelefonoBuzon As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents chkTelefonoBuzon As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem31 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents layoutInfoTelefonoBuzon As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' Four text editors share the LastLock suffix and each has its own layout item among those
    ''' that follow.
    ''' </summary>
    Friend WithEvents iCompanyOutTimeLastLock As DevExpress.XtraEditors.TextEdit
    Friend WithEvents iCompanyNameLastLock As DevExpress.XtraEditors.TextEdit
    Friend WithEvents iCompanyInTimeLastLock As DevExpress.XtraEditors.TextEdit
    Friend WithEvents iCompanyNumber14LastLock As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem32 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem33 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem34 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem35 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem

    ''' <summary>
    ''' Private to this form, so it is reachable only through members of this class.
    ''' </summary>
    Private wctl As wCtlVehiculo
    ''' <summary>
    ''' These flags and m_dataLoaded below stay False until some member of this class assigns them.
    ''' </summary>
    Private m_canChangeContact As Boolean
    Private m_canChangeRevisions As Boolean
    Private m_canChangeModeloRefrijeracion As Boolean
    Private m_canChangeKms As Boolean
    Private m_canChangeFlota As Boolean
    Private m_dataLoaded As Boolean
End Class
