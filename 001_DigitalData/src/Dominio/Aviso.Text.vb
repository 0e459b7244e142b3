' Localized SMS status labels, loaded from resources once per type; VisualStatus picks one of them
' for each SMS status code.
Imports DigitalData.Dictionary

Namespace Dominio
Partial Public Class Aviso

#Region "SHARED"

    Public Shared ReadOnly PendienteText As String = My.Resources.Dominio.PendienteEnviar
    Public Shared ReadOnly EnColaText As String = My.Resources.Dominio.EnColaEnvio
    Public Shared ReadOnly EnviadoText As String = My.Resources.Dominio.Enviado
    Public Shared ReadOnly CanceladoText As String = My.Resources.Dominio.Cancelado
    Public Shared ReadOnly ConErroresText As String = My.Resources.Dominio.ConErrores
    Public Shared ReadOnly VerificadoText As String = My.Resources.Dominio.Entregado

#End Region

End Class
End Namespace
