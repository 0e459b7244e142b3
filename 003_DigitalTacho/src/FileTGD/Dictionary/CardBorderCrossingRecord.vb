' Decodes one 17-byte border-crossing record. The record holds a country-left byte, a
' country-entered byte, an authenticated G2V2 GNSS place block, then a three-byte kilometre value.
' DoRead checks the length, reads the fields in that order, and returns False if the GNSS block
' cannot be read.
Namespace FileTGD.Dictionary

    Public Class CardBorderCrossingRecord
        Friend Const LenRecord As Integer = 17

        Private m_CountryLeft As Country = Nothing
        Private m_CountryEntered As Country = Nothing
        Private m_GNSSPlaceAuthRecord As New GNSSPlaceRecord()
        Private m_Kms As Integer = 0

        Friend Sub New()
        End Sub

        Public ReadOnly Property CountryLeft() As Country
            Get
                Return m_CountryLeft
            End Get
        End Property
        Public ReadOnly Property CountryEntered() As Country
            Get
                Return m_CountryEntered
            End Get
        End Property
        Public ReadOnly Property GNSSPlaceAuthRecord() As GNSSPlaceRecord
            Get
                Return m_GNSSPlaceAuthRecord
            End Get
        End Property
        Public ReadOnly Property Kms() As Integer
            Get
                Return m_Kms
            End Get
        End Property


        Friend Function DoRead(ByVal vDatos As Byte()) As Boolean

            '--> Check the size
            If (vDatos.Length <> LenRecord) Then
                Throw New Exception("'BorderCrossings' " & My.Resources.Errors.TamañoIncorrecto)
            End If

            Dim LenGNSSPlaceRecord As Integer
            Dim PosIni As Integer = 0

            '--> The initial country and the destination country (1 byte each one)
            m_CountryLeft = Common.GetCountryFromNumericCode(vDatos(PosIni))
            PosIni += 1

            m_CountryEntered = Common.GetCountryFromNumericCode(vDatos(PosIni))
            PosIni += 1

            '--> Check the authentication
            LenGNSSPlaceRecord = GNSSPlaceRecord.GetLenRecordByAuth(eGenerationTacho.G2V2, True)
            ' On failure both countries are already set but Kms stays 0.
            If Not m_GNSSPlaceAuthRecord.DoReadAuth(BytesConvert.BytesToBytes(vDatos, PosIni, LenGNSSPlaceRecord), eGenerationTacho.G2V2, True) Then
                Return False
            End If
            PosIni += LenGNSSPlaceRecord

            ' Kilometres are read from the three bytes right after the GNSS block.
            m_Kms = CInt(BytesConvert.BytesToUint24(vDatos, PosIni))

            Return True
        End Function
    End Class

End Namespace
