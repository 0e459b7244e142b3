Namespace Dominio
    Partial Public Class Vehiculo

        ''' <summary>
        ''' An empty vehicle; every field keeps its declared default (Id -1).
        ''' </summary>
        Public Sub New()
        End Sub

    End Class
End Namespace
