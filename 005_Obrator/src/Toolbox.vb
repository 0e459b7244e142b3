Option Strict On
Option Explicit On 


Public Class Toolbox

    ''' <summary>
    ''' A container for shared dialog helpers that is never instantiated; both helpers use "Obrator"
    ''' as the window caption.
    ''' </summary>
    Public MustInherit Class MessageBoxes
        ''' <summary>
        ''' The text is the resource "action not available" line, a blank line, the exception
        ''' message, a blank line and the resource retry hint, shown with OK only.
        ''' </summary>
        Public Shared Sub ShowBusinessException(ByVal applicationException As ApplicationException)

            Dim message As String = My.Resources.Mensajes.AccionNoDisponible
            message &= ControlChars.NewLine & ControlChars.NewLine & applicationException.Message & ControlChars.NewLine & ControlChars.NewLine
            message &= My.Resources.Mensajes.SolucionarProblemaReIntentar
            MessageBox.Show(message, "Obrator", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Sub

        Public Shared Function AskForActionConfirmation(ByVal message As String) As Boolean


            message &= ControlChars.NewLine & ControlChars.NewLine & My.Resources.Mensajes.QuestionConfirmarOperacion
            ' Button2, which is Cancel, is the default, so pressing Enter declines. Closing the
            ' box also returns Cancel, and only OK yields True.
            Dim result As DialogResult = MessageBox.Show(message, "Obrator", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

            If result = DialogResult.OK Then
                Return True
            Else
                Return False
            End If
        End Function
    End Class
End Class
