' Shared empty aviso with Id -1, used as the "not found" result.
Namespace Dominio
Partial Public Class Aviso

#Region " SHARED "

    Public Shared Empty As New Aviso

#End Region

End Class
End Namespace
