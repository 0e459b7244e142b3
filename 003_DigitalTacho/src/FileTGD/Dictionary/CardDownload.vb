' Parses the card's last-download time from a 4-byte buffer; DoRead throws for any other length,
' and the value stays Constants.DateNull until DoRead fills a fresh instance.
Imports Ixtavex.Common
Namespace FileTGD.Dictionary
Public Class CardDownload
    Friend Const LenRecord As Integer = 4 'byte

    Private m_LastCardDownload As DateTime = Constants.DateNull

    Friend Sub New()
    End Sub

    Public ReadOnly Property LastCardDownload As DateTime
        Get
            Return m_LastCardDownload
        End Get
    End Property

#Region "funciones privadas"
    Friend Shared Function DoRead(ByVal vDatos As Byte()) As CardDownload
        If vDatos.Length <> LenRecord Then Throw New Exception("'CardDownload' " & My.Resources.Errors.TamañoIncorrecto)

        Dim tDatos As New CardDownload
        tDatos.m_LastCardDownload = BytesConvert.BytesToTimeReal(vDatos, 0)

        Return tDatos
    End Function

#End Region


End Class
End Namespace
