''' <summary>
''' Progress window that stays on top and opens centred on the screen. The maxValue constructor sets
''' the bar's range to 0 to maxValue and starts it at 0. MoveToStep and ChangeText repaint at once,
''' so long loops on the UI thread show every step.
''' </summary>
Public Class frmProgressBar

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByVal maxValue As Integer)
        Me.New()

        Estil.Form(Me, Estil.eWindowState.SizeLocked)
        Me.TopMost = True
        Me.StartPosition = Windows.Forms.FormStartPosition.CenterScreen

        ProgressBarControl1.Properties.Minimum = 0
        ProgressBarControl1.Properties.Maximum = maxValue
        ProgressBarControl1.Position = ProgressBarControl1.Properties.Minimum
    End Sub

    Public Sub MoveToStep(ByVal numStep As Integer)
        Me.ProgressBarControl1.Position = numStep
        Me.ProgressBarControl1.Update()
        Application.DoEvents()
    End Sub

    Public Sub ChangeText(ByVal description As String)
        Me.labelStatus.Text = description
        Application.DoEvents()
    End Sub

End Class
