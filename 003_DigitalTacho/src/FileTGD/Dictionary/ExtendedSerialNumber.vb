' Decodes an 8-byte extended serial number: a 32-bit serial from bytes 0 to 3, month and year from
' the two BCD bytes 4 and 5, a type from byte 6 and a manufacturer code from byte 7. Instances
' come only from the Friend constructor, and all fields stay zero until DoRead succeeds.
Imports DigitalTacho.FileTGD

Namespace FileTGD.Dictionary
Public Class ExtendedSerialNumber
    Friend Const LenRecord As Integer = 8
    Private m_SerialNumber As UInt32 = 0
    Private m_Year As Integer = 0
    Private m_Month As Integer = 0
    Private m_Type As Byte = 0
    Private m_ManufacturerCode As Byte = 0

    Public Overrides Function ToString() As String
        Dim result As String

        result = String.Format("Manuf. Code:     {0}" & vbCrLf & _
                        "Type:            {1}" & vbCrLf & _
                        "Serial Number:   {2}", _
                                Me.m_ManufacturerCode, _
                                Me.m_Type, _
                                Me.m_SerialNumber)


        Return result
    End Function

    ''' <summary>
    ''' Widening the UInt32 to Long keeps values above Integer.MaxValue positive.
    ''' </summary>
    Public ReadOnly Property SerialNumber() As Long
        Get
            Return Me.m_SerialNumber
        End Get
    End Property
    Public ReadOnly Property Year() As Integer
        Get
            Return Me.m_Year
        End Get
    End Property
    Public ReadOnly Property Month() As Integer
        Get
            Return Me.m_Month
        End Get
    End Property
    ''' <summary>
    ''' Defined by the manufacturer
    ''' </summary>
    Public ReadOnly Property Type() As Byte
        Get
            Return Me.m_Type
        End Get
    End Property
    Public ReadOnly Property ManufacturerCode() As Byte
        Get
            Return Me.m_ManufacturerCode
        End Get
    End Property

    Friend Sub New()
    End Sub

    ''' <summary>
    ''' A wrong length throws, but an unreadable month or year returns False instead. In that case
    ''' m_SerialNumber is already updated while m_Type and m_ManufacturerCode keep their earlier
    ''' values.
    ''' </summary>
    Friend Function DoRead(ByVal vDatos As Byte()) As Boolean
        If (vDatos.Length <> ExtendedSerialNumber.LenRecord) Then
            Throw New Exception("'FullCardNumber' Incorrect size")
        End If

        Me.m_SerialNumber = BytesConvert.BytesToUint32(vDatos, 0)

        ' Bytes 4 and 5 become a text whose first two characters are the month and next two the
        ' year; a shorter text makes Substring throw into the Catch.
        Dim sValue As String = BytesConvert.BytesToStringBCD(vDatos, 4, 2)
        Try
            Dim strYearMonthHexa As String

            strYearMonthHexa = sValue.Substring(0, 2)
            ' The pairs 0A to 0C are mapped by hand because CType cannot turn them into an
            ' Integer; any other pair, such as 07, is read as decimal text giving 7, and
            ' unparsable text throws.
            Select Case strYearMonthHexa
                Case "0C"
                    Me.m_Month = 12
                Case "0B"
                    Me.m_Month = 11
                Case "0A"
                    Me.m_Month = 10
                Case Else
                    Me.m_Month = CType(strYearMonthHexa, Integer)
            End Select

            strYearMonthHexa = sValue.Substring(2, 2)
            ' The year stays a two-digit value: 0A to 0F map to 10 to 15, others such as 21
            ' convert directly, and no century is added.
            Select Case strYearMonthHexa
                Case "0F"
                    Me.m_Year = 15
                Case "0E"
                    Me.m_Year = 14
                Case "0D"
                    Me.m_Year = 13
                Case "0C"
                    Me.m_Year = 12
                Case "0B"
                    Me.m_Year = 11
                Case "0A"
                    Me.m_Year = 10
                Case Else
                    Me.m_Year = CType(strYearMonthHexa, Integer)
            End Select


        Catch ex As Exception
            Return False
        End Try


        ' Type and manufacturer are set only after both BCD fields parse.
        Me.m_Type = vDatos(6)
        Me.m_ManufacturerCode = vDatos(7)



        Return True
    End Function

End Class
End Namespace
