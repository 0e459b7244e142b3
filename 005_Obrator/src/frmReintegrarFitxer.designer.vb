<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReintegrarFitxer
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReintegrarFitxer))
        Me.iFilePlace = New DevExpress.XtraEditors.ButtonEdit()
        Me.bCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.bOK = New DevExpress.XtraEditors.SimpleButton()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lTask = New System.Windows.Forms.Label()
        CType(Me.iFilePlace.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'iFilePlace
        '
        resources.ApplyResources(Me.iFilePlace, "iFilePlace")
        Me.iFilePlace.Name = "iFilePlace"
        Me.iFilePlace.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'bCancel
        '
        Me.bCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.bCancel, "bCancel")
        Me.bCancel.Name = "bCancel"
        '
        'bOK
        '
        resources.ApplyResources(Me.bOK, "bOK")
        Me.bOK.Name = "bOK"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'lTask
        '
        resources.ApplyResources(Me.lTask, "lTask")
        Me.lTask.Name = "lTask"
        '
        'frmReintegrarFitxer
        '
        Me.AcceptButton = Me.bOK
        Me.CancelButton = Me.bCancel
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.lTask)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.bOK)
        Me.Controls.Add(Me.bCancel)
        Me.Controls.Add(Me.iFilePlace)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmReintegrarFitxer"
        Me.ShowInTaskbar = False
        CType(Me.iFilePlace.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents bCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents bOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents iFilePlace As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lTask As System.Windows.Forms.Label
End Class
