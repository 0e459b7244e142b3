' Declares part of a DevExpress form: its layout items, buttons, text and image combo editors, a
' map tab holding a WebBrowser, and private fields for a date range, an integer id, an image path
' string and minute totals. Option Compare Text makes every string comparison in this file ignore
' case. The Dispose override releases the designer's component container before the base form
' cleans up.
Option Compare Text

Imports DevExpress.XtraCharts
Imports DevExpress.XtraCharts.Native
Imports DevExpress.Utils
Imports DigitalTacho

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class mantDiscosVeh
    Inherits DevExpress.XtraEditors.XtraForm

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls' events, and Friend makes them
    ''' reachable from anywhere in the assembly.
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
    Friend WithEvents iExternalCodeV As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents tabMap As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents WebBrowserMap As System.Windows.Forms.WebBrowser
    Friend WithEvents iResponsable As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem

    Private m_DataInicial As Date
    Private m_DataFinal As Date
    Private m_IdDisk As Integer
    Private m_imgAnalogDisk As String

    ''' <summary>
    ''' All three constants are True, so passing any one of them passes the same value.
    ''' </summary>
    Private Const SHOW_NINGUNA As Boolean = True
    Private Const SHOW_TODAS As Boolean = True
    Private Const ONLY_ENABLE As Boolean = True

    ''' <summary>
    ''' Totals are whole minutes held as Integer, and each starts at zero when the form is created.
    ''' </summary>
    Private SummaryMinutesActivitat As Integer
    Private SummaryMinutesWork As Integer
    Private SummaryMinutesPause As Integer
    Private SummaryMinutesDrive As Integer
    Private SummaryMinutesAvailable As Integer
    Private SummaryMinutesWorkGroup As Integer
    Private SummaryMinutesPauseGroup As Integer
    Private SummaryMinutesDriveGroup As Integer
    Private SummaryMinutesAvailableGroup As Integer

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on an explicit Dispose (disposing True) and only if it
        ' was created, while MyBase.Dispose runs in every case.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
