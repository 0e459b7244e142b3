<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHistoricoRevisionesDetalle
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblVehiculo = New DevExpress.XtraEditors.LabelControl
        Me.iVehiculo = New DevExpress.XtraEditors.TextEdit
        Me.lblTipo = New DevExpress.XtraEditors.LabelControl
        Me.iTipo = New DevExpress.XtraEditors.TextEdit
        Me.lblFecha = New DevExpress.XtraEditors.LabelControl
        Me.iFecha = New DevExpress.XtraEditors.DateEdit
        Me.lblKm = New DevExpress.XtraEditors.LabelControl
        Me.iKm = New DevExpress.XtraEditors.SpinEdit
        Me.lblObservaciones = New DevExpress.XtraEditors.LabelControl
        Me.iObservaciones = New DevExpress.XtraEditors.MemoEdit
        Me.btnOk = New DevExpress.XtraEditors.SimpleButton
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton
        Me.SuspendLayout()
        '
        'lblVehiculo
        '
        Me.lblVehiculo.Location = New System.Drawing.Point(12, 15)
        Me.lblVehiculo.Name = "lblVehiculo"
        Me.lblVehiculo.Size = New System.Drawing.Size(110, 13)
        Me.lblVehiculo.Text = "Vehículo"
        '
        'iVehiculo
        '
        Me.iVehiculo.Location = New System.Drawing.Point(130, 12)
        Me.iVehiculo.Name = "iVehiculo"
        Me.iVehiculo.Size = New System.Drawing.Size(250, 20)
        Me.iVehiculo.TabIndex = 10
        '
        'lblTipo
        '
        Me.lblTipo.Location = New System.Drawing.Point(12, 41)
        Me.lblTipo.Name = "lblTipo"
        Me.lblTipo.Size = New System.Drawing.Size(110, 13)
        Me.lblTipo.Text = "Tipo de revisión"
        '
        'iTipo
        '
        Me.iTipo.Location = New System.Drawing.Point(130, 38)
        Me.iTipo.Name = "iTipo"
        Me.iTipo.Size = New System.Drawing.Size(250, 20)
        Me.iTipo.TabIndex = 11
        '
        'lblFecha
        '
        Me.lblFecha.Location = New System.Drawing.Point(12, 67)
        Me.lblFecha.Name = "lblFecha"
        Me.lblFecha.Size = New System.Drawing.Size(110, 13)
        Me.lblFecha.Text = "Fecha de revisión"
        '
        'iFecha
        '
        Me.iFecha.Location = New System.Drawing.Point(130, 64)
        Me.iFecha.Name = "iFecha"
        Me.iFecha.Size = New System.Drawing.Size(120, 20)
        Me.iFecha.TabIndex = 0
        '
        'lblKm
        '
        Me.lblKm.Location = New System.Drawing.Point(12, 93)
        Me.lblKm.Name = "lblKm"
        Me.lblKm.Size = New System.Drawing.Size(110, 13)
        Me.lblKm.Text = "Kilómetros"
        '
        'iKm
        '
        Me.iKm.Location = New System.Drawing.Point(130, 90)
        Me.iKm.Name = "iKm"
        Me.iKm.Size = New System.Drawing.Size(120, 20)
        Me.iKm.TabIndex = 1
        '
        'lblObservaciones
        '
        Me.lblObservaciones.Location = New System.Drawing.Point(12, 119)
        Me.lblObservaciones.Name = "lblObservaciones"
        Me.lblObservaciones.Size = New System.Drawing.Size(110, 13)
        Me.lblObservaciones.Text = "Observaciones"
        '
        'iObservaciones
        '
        Me.iObservaciones.Location = New System.Drawing.Point(130, 116)
        Me.iObservaciones.Name = "iObservaciones"
        Me.iObservaciones.Size = New System.Drawing.Size(250, 80)
        Me.iObservaciones.TabIndex = 2
        Me.iVehiculo.Properties.ReadOnly = True
        Me.iTipo.Properties.ReadOnly = True
        '
        'btnOk
        '
        Me.btnOk.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnOk.Location = New System.Drawing.Point(224, 208)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 3
        Me.btnOk.Text = "Aceptar"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(305, 208)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "Cancelar"
        '
        'frmHistoricoRevisionesDetalle
        '
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(392, 243)
        Me.Controls.Add(Me.lblVehiculo)
        Me.Controls.Add(Me.iVehiculo)
        Me.Controls.Add(Me.lblTipo)
        Me.Controls.Add(Me.iTipo)
        Me.Controls.Add(Me.lblFecha)
        Me.Controls.Add(Me.iFecha)
        Me.Controls.Add(Me.lblKm)
        Me.Controls.Add(Me.iKm)
        Me.Controls.Add(Me.lblObservaciones)
        Me.Controls.Add(Me.iObservaciones)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.btnCancel)
        Me.Name = "frmHistoricoRevisionesDetalle"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Revisión realizada"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblVehiculo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents iVehiculo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblTipo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents iTipo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblFecha As DevExpress.XtraEditors.LabelControl
    Friend WithEvents iFecha As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lblKm As DevExpress.XtraEditors.LabelControl
    Friend WithEvents iKm As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents lblObservaciones As DevExpress.XtraEditors.LabelControl
    Friend WithEvents iObservaciones As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents btnOk As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
End Class
