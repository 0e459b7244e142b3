' Declares the controls, layout items and grid columns of a DevExpress XtraForm, plus working
' fields that other parts of this partial class share: a state integer, an acquire object, an
' image, a picture box, two extra buttons and a controller. The constructor calls
' InitializeComponent, and Dispose releases the components container before the base form.
Imports Ixtavex.Common
Imports Obrator.Scanner
Imports Obrator.AnalogDisk.Config

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmImportarDiscos
    Inherits DevExpress.XtraEditors.XtraForm

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets other code in the assembly reach each control and lets methods with
    ''' Handles clauses on these fields receive their events.
    ''' </summary>
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutPanel2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SplitterItem2 As DevExpress.XtraLayout.SplitterItem
    Friend WithEvents btnZoom As DevExpress.XtraEditors.CheckButton
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents btnNewDriver As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnNewVehicle As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents iFechaInicial As DevExpress.XtraEditors.DateEdit
    Friend WithEvents iPathImg As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LayoutFilePath As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents FolderBrowser As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents LabelControl13 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents colHoraLocal As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colActivity As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDuracion As DevExpress.XtraGrid.Columns.GridColumn

    Private Const PANEL_WIDTH As Integer = 731
    Private Const PANEL_HEIGHT As Integer = 430

    Private m_estado As Integer
    ''' <summary>
    ''' Starts as Nothing, so any use must first check that an instance has been assigned.
    ''' </summary>
    Private m_Acquire As AcquireImageClass = Nothing
    Private anImg As AnalogicImage
    ''' <summary>
    ''' This initializer and those below run before the constructor body, so these objects exist
    ''' before InitializeComponent is called.
    ''' </summary>
    Private pic As New PictureBox

    Private WithEvents btnRotarIzq As New DevExpress.XtraEditors.SimpleButton
    Private WithEvents btnRotarDer As New DevExpress.XtraEditors.SimpleButton

    Private cont As New AnalogDiskControllerWin

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Nothing check prevents a NullReferenceException when no container was created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs whether or not the container was disposed, so the base form always releases its own
        ' resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
