' Represents a vehicle by nation and registration plate, removing separator characters from the
' plate on every read path and in the public constructor. DoRead15 decodes a fixed 15-byte record:
' a nation code byte plus 14 ISO-8859 characters, upper-cased and trimmed. DoReadG2 checks a
' record-type byte, reads a size and a count, and returns one instance per plate with the nation
' left as a new Country. IsEquals compares plates exactly, but compares nations only when both
' sides carry a positive numeric code.
Imports DigitalTacho.FileTGD

Namespace FileTGD.Dictionary
Public Class VehicleRegistrationIdentification

    Private m_Nation As New Country
    Private m_Matricula As String = String.Empty

    Public Overrides Function ToString() As String
        Dim result As String

        ' m_Nation can become Nothing through the Nation setter or the public constructor; the
        ' text is then a space followed by the plate.
        If (m_Nation Is Nothing) Then
            result = String.Empty
        Else
            result = m_Nation.Code2
        End If
        result &= " " & m_Matricula.ToString

        Return result
    End Function

    Friend Sub New()
        m_Nation = New Country
        m_Matricula = String.Empty
    End Sub

    ''' <summary>
    ''' The plate goes straight to pParseMatricula without the null check of ParseMatricula, so
    ''' Nothing throws on Replace.
    ''' </summary>
    Public Sub New(ByVal nation As Country, ByVal matricula As String)
        m_Nation = nation
        m_Matricula = pParseMatricula(matricula)
    End Sub

    Public Function IsEquals(ByVal vehicle As VehicleRegistrationIdentification) As Boolean
        If (vehicle Is Nothing) Then
            Return False
        End If

        ' If either nation is missing or has a NumericCode of 0 or less, the nation is ignored and
        ' equal plates alone make the vehicles equal.
        If (vehicle.m_Nation IsNot Nothing) AndAlso (Me.m_Nation IsNot Nothing) AndAlso (vehicle.m_Nation.NumericCode > 0) AndAlso (Me.m_Nation.NumericCode > 0) Then
            If (vehicle.m_Nation.NumericCode <> Me.m_Nation.NumericCode) Then
                Return False
            End If
        End If

        If (vehicle.m_Matricula <> Me.m_Matricula) Then
            Return False
        End If

        Return True
    End Function

    Friend Function DoRead15(ByVal vDatos As Byte()) As Boolean
        If (vDatos.Length <> 15) Then
            Throw New Exception("'VehicleRegistrationIdentification' Incorrect size")
        End If

        Me.m_Nation = Common.GetCountryFromNumericCode(vDatos(0))

        ' Upper-casing and trimming come before separator removal, so " 1234-abc " becomes
        ' "1234ABC".
        Me.m_Matricula = BytesConvert.BytesToStringISO8859(vDatos, 1, 14).ToUpper.Trim
        Me.m_Matricula = pParseMatricula(Me.m_Matricula)

        Return True
    End Function

    Friend Shared Function DoReadG2(ByVal _Reader As BlockReaderStream, ByVal _Generation As eGenerationTacho) As List(Of VehicleRegistrationIdentification)
        Dim udtRecordType As FileVU.eRecordType = CType(_Reader.ReadByte, FileVU.eRecordType)
        ' G2V2 data must start with the VehicleRegistrationIdentification type and other
        ' generations with VehicleRegistrationNumber; any other byte throws e2004 before more is
        ' read.
        If (_Generation = eGenerationTacho.G2V2) Then
            If (udtRecordType <> FileVU.eRecordType.VehicleRegistrationIdentification) Then
                Throw New Exception(My.Resources.Errors.e2004)
            End If
        Else
            If (udtRecordType <> FileVU.eRecordType.VehicleRegistrationNumber) Then
                Throw New Exception(My.Resources.Errors.e2004)
            End If
        End If

        ' Both header values are 16-bit. Each plate reads exactly _Bytes characters, and a count
        ' of 0 returns an empty list.
        Dim _Bytes As UInt32 = _Reader.ReadUInt16 ' Bytes del registro
        Dim _References As UInt32 = _Reader.ReadUInt16 ' Nº de registros que hay en la estructura
        Dim _Result As New List(Of VehicleRegistrationIdentification)

        For nIndice As UInt32 = 1 To _References
            Dim newVehicleRegistration As New VehicleRegistrationIdentification
            newVehicleRegistration.m_Matricula = _Reader.ReadStringISO8859(CInt(_Bytes)).ToUpper.Trim
            newVehicleRegistration.m_Matricula = pParseMatricula(newVehicleRegistration.m_Matricula)

            _Result.Add(newVehicleRegistration)
        Next

        Return _Result
    End Function

    Public Shared Function ParseMatricula(ByVal _Matricula As String) As String
        ' Null and empty plates return String.Empty here because pParseMatricula does not guard
        ' against Nothing.
        If String.IsNullOrEmpty(_Matricula) Then
            Return String.Empty
        End If
        Return pParseMatricula(_Matricula)
    End Function

    ''' <summary>
    ''' Removes spaces, underscores, hyphens, dots, colons and question marks without changing case,
    ''' so "AB-12.34 c" becomes "AB1234c".
    ''' </summary>
    Private Shared Function pParseMatricula(ByVal _Matricula As String) As String
        _Matricula = _Matricula.Replace(" ", "")
        _Matricula = _Matricula.Replace("_", "")
        _Matricula = _Matricula.Replace("-", "")
        _Matricula = _Matricula.Replace(".", "")
        _Matricula = _Matricula.Replace(":", "")
        _Matricula = _Matricula.Replace("?", "")

        Return _Matricula
    End Function

    Public Property Nation() As Country
        Get
            Return Me.m_Nation
        End Get
        Set(ByVal value As Country)
            Me.m_Nation = value
        End Set
    End Property
    Public Property Matricula() As String
        Get
            Return Me.m_Matricula
        End Get
        Set(ByVal value As String)
            Me.m_Matricula = value
        End Set
    End Property

End Class
End Namespace
