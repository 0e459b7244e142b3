' Declares the main menu form's side navigation bar items, groups and toolbar buttons, plus a
' license object, and releases the form's components when it is disposed. Option Compare Text
' makes every string comparison with = or Like in this file ignore case.
Option Compare Text

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMenuPrincipal
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Declarations"
    ''' <summary>
    ''' Container for designer-created components; it stays Nothing when none were added, so Dispose
    ''' checks for that.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers bind through Handles clauses; NavBarItem and NavBarGroup fields
    ''' belong to the navigation bar, BarButtonItem fields to the bar menus.
    ''' </summary>
    Friend WithEvents BarButtonItem10 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itemActivitatsMensuals As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents BarButtonItem11 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmHoresTrabajoEfectivo As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents itmKmsAnuals As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents BarButtonItem12 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem13 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents NavBarDescarreguesRemotes As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents itmRecepcioDescarreguesRemotes As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents itmEnviamentDescarreguesRemotes As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents NavBarItem1 As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents itmTempsEfectiu As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents mnuITiemposEfectivos As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuCAnalisisVeh As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmDetallsVeh As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents itmOutFerry As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents mnuCOutFerry As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents itmTrebEfec As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents itmUnknownActivities As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents mnuUnknownActivities As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents iOptimizacionConduccion As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents BarButtonItem14 As DevExpress.XtraBars.BarButtonItem

    ''' <summary>
    ''' Kept for the form's lifetime; Dispose does not release it.
    ''' </summary>
    Private m_license As Ixtavex.Security.License

#End Region

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are freed only on an explicit Dispose; from the finalizer, disposing
        ' is False and they may already be gone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Base cleanup runs after the components are released, so the window handle outlives them.
        MyBase.Dispose(disposing)
        ' Under Mono, menus built later take the application's main form as their owner, and a
        ' maximized form closed while it is being shown is asked for its window: a disposed main
        ' form is dropped from the application and left as a normal window, as .NET needs neither.
        If My.Application.ApplicationContext.MainForm Is Me Then My.Application.ApplicationContext.MainForm = Nothing : WindowState = FormWindowState.Normal
    End Sub

End Class
