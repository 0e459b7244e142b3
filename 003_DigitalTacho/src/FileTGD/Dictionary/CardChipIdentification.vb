Imports Ixtavex.Common
Namespace FileTGD.Dictionary

Public Class CardChipIdentification
    Private m_SerialNumber As Long = 0
    Private m_ManufacturingCode As Long = 0


    ''' <summary>
    ''' The manufacturing code comes first in the text, although it is stored after the serial
    ''' number.
    ''' </summary>
    Public Overrides Function ToString() As String
        Dim txt As String = String.Format("ManufacturingRef. {0}, S/Number:{1}", ManufacturingCode, SerialNumber)
        Return txt
    End Function

    Friend Sub New()
    End Sub

    ''' <summary>
    ''' este numero será generado por el propio fabricante de tarjetas, por ello, para conseguir un número único en el mundo entero, el valor del serial number viene precedido del ManufacturingCode
    ''' </summary>
    Public ReadOnly Property SerialNumber As Long
        Get
            Return m_SerialNumber
        End Get
    End Property
    ''' <summary>
    ''' esta parte del valor define de forma única al fabricante de la tarjeta
    ''' </summary>
    Public ReadOnly Property ManufacturingCode As Long
        Get
            Return m_ManufacturingCode
        End Get
    End Property

#Region "funciones privadas"
    ''' <summary>
    ''' Exactly 8 bytes: bytes 0-3 are the serial number and bytes 4-7 are the manufacturing code.
    ''' Both are unsigned 32-bit values, kept in Long so the full range stays positive.
    ''' </summary>
    Friend Shared Function DoRead(ByVal vDatos As Byte()) As CardChipIdentification
        If vDatos.Length <> 8 Then Throw New Exception("'CardChipIdentification' " & My.Resources.Errors.TamañoIncorrecto)

        Dim bf As New BytesFunction(vDatos)
        Dim tDatos As New CardChipIdentification()
        tDatos.m_SerialNumber = bf.GetUInt32(0)
        tDatos.m_ManufacturingCode = bf.GetUInt32(4)

        Return tDatos
    End Function

#End Region


End Class
End Namespace
