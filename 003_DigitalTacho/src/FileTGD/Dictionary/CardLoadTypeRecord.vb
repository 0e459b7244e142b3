' Holds one card record made of a time and a load type, parsed from 5 bytes by DoRead, which fills
' the instance and returns whether the record is usable.
Imports Ixtavex.Common
Namespace FileTGD.Dictionary
Public Class CardLoadTypeRecord
    Friend Const LenRecord As Integer = 5 'byte
    Private m_Time As DateTime = Constants.DateNull
    Private m_LoadType As eLoadType = eLoadType.Carga_indefinida

    Public Overrides Function ToString() As String
        Dim texto As String = m_Time.ToString()
        Return texto
    End Function

#Region "funciones privadas"

    Friend Sub New()
    End Sub
    Friend Function DoRead(ByVal vDatos As Byte()) As Boolean
        If vDatos.Length <> LenRecord Then Throw New Exception("'CardLoadTypeEntryRecord' " & My.Resources.Errors.TamañoIncorrecto)

        m_Time = BytesConvert.BytesToTimeReal(vDatos, 0)
        ' An obsolete time marks an unused record, so DoRead returns False with m_LoadType left at
        ' its default and the caller can skip it.
        If Constants.IsObsoleteDate(m_Time) Then Return False

        m_LoadType = CType(vDatos(4), eLoadType)

        Return True
    End Function

    Public ReadOnly Property Time As DateTime
        Get
            Return m_Time
        End Get
    End Property

    Public ReadOnly Property LoadType As eLoadType
        Get
            Return m_LoadType
        End Get
    End Property
#End Region

End Class
End Namespace
