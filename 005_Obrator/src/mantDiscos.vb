' A DevExpress XtraForm partial class holding the WithEvents layout, button, editor, tab and
' browser fields, plus private per-instance state: a date pair, an integer id, an image string,
' Boolean constants and integer minute counters. Dispose releases the components container before
' handing off to the base form.
Imports DevExpress.XtraCharts
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.Drawing.Imaging
Imports DigitalTacho.data
Imports DigitalTacho.UserControls
Imports DigitalTacho.Viewing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Public Class mantDiscos
    Inherits DevExpress.XtraEditors.XtraForm

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on an explicit Dispose with a container present; on the
        ' finalizer path, where disposing is False, managed components are left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case so the XtraForm still releases its own handle and child
        ' controls.
        MyBase.Dispose(disposing)
    End Sub
    ''' <summary>
    ''' WithEvents lets Handles clauses attach to these controls, and Friend access lets the
    ''' designer half of the class assign them.
    ''' </summary>
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup5 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents EmptySpaceItem5 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents btnEditDisk As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnDeleteDisk As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnPrintDay As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem7 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ckJoinDisk As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents iExternalCodeD As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents tabMap As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents WebBrowserMap As System.Windows.Forms.WebBrowser
    Friend WithEvents iResponsable As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents layoutResponsable As DevExpress.XtraLayout.LayoutControlItem

    Private m_DataInicial As Date
    Private m_DataFinal As Date
    Private m_IdDisk As Integer
    Private m_imgAnalogDisk As String

    ''' <summary>
    ''' Both constants equal True, so any argument passed with either name is True; changing one
    ''' leaves the other unaffected.
    ''' </summary>
    Private Const SHOW_NINGUNA As Boolean = True
    Private Const SHOW_TODAS As Boolean = True

    Private Const ONLY_ENABLE As Boolean = True

#Region "Campos para los totalizadores"
    ''' <summary>
    ''' Each counter starts at zero as an Integer; a 31-day span is 44,640 minutes, far below the
    ''' Integer limit of 2,147,483,647.
    ''' </summary>
    Private SummaryMinutesActivitat As Integer

    Private SummaryMinutesWork As Integer
    Private SummaryMinutesPause As Integer
    Private SummaryMinutesDrive As Integer
    Private SummaryMinutesAvailable As Integer
    ''' <summary>
    ''' The Group counters are separate fields from the ungrouped ones, so each pair is totalled
    ''' independently.
    ''' </summary>
    Private SummaryMinutesWorkGroup As Integer
    Private SummaryMinutesPauseGroup As Integer
    Private SummaryMinutesDriveGroup As Integer
    Private SummaryMinutesAvailableGroup As Integer
#End Region

End Class
