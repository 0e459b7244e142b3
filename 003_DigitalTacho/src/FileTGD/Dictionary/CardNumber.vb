' Holds a tachograph card number split into issuing country, main number, renewal and replacement
' indexes and, for non-driver cards, a consecutive index. The public constructor or the Friend
' readers DoRead16 and DoRead17 fill these fields. The readers parse fixed-size byte blocks and
' throw on any other length. Formatting, comparison and the IsValid check then work on the stored
' strings. Only DoRead16 reports validity; DoRead17 returns True whenever the size matches.
Option Explicit On
Option Strict On

Namespace FileTGD.Dictionary

    '''<summary>
    ''' Text(s) that identifies the driver card issuer and also serves (in conjunction with other card data) to univocally identify a card.
    ''' </summary>
    ''' <remarks>
    ''' CardNumber
    '''- Driver card (16 bytes)
    '''- Workshop card (17 bytes)
    '''- Control card (17 bytes)
    '''- Company card (17 bytes)
    ''' </remarks>
    Public Class CardNumber

#Region "Vars"
        ''' <summary>
        ''' Starts as a new Country, so there is a country before any read. DoRead16 keeps this
        ''' default because its block has no country byte.
        ''' </summary>
        Private m_IssuingMemberState As New Country
        Private m_Number14 As String = String.Empty
        Private m_RenewalIndex As String = String.Empty
        Private m_ReplacementIndex As String = String.Empty
        Private m_CardConsecutiveIndex As String = String.Empty
#End Region

#Region "Public Methods"

        ''' <summary>
        ''' Leaves out the country and any consecutive index: number N, renewal 0 and replacement 1
        ''' give "N 0.1".
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim _String As String = String.Format("{0} {1}.{2}", m_Number14, m_RenewalIndex, m_ReplacementIndex)
            Return _String
        End Function
        Public Function ToStringAll() As String
            Dim _String As String
            ' With no consecutive index read, the output matches ToString, which is the case for
            ' driver cards.
            If String.IsNullOrEmpty(m_CardConsecutiveIndex) Then
                _String = String.Format("{0} {1}.{2}", m_Number14, m_RenewalIndex, m_ReplacementIndex)
            Else
                _String = String.Format("{0} {1}.{2}.{3}", m_Number14, m_CardConsecutiveIndex, m_RenewalIndex, m_ReplacementIndex)
            End If
            Return _String
        End Function


        ''' <summary>
        ''' CardConsecutiveIndex is not compared. The country is compared by NumericCode only. A
        ''' missing country on either side gives False, even when both are missing.
        ''' </summary>
        Public Function IsSameValues(ByVal _CardNumber As CardNumber) As Boolean
            If _CardNumber Is Nothing Then Return False

            If _CardNumber.m_Number14 <> m_Number14 Then
                Return False
            End If
            If _CardNumber.m_RenewalIndex <> m_RenewalIndex Then
                Return False
            End If
            If _CardNumber.m_ReplacementIndex <> m_ReplacementIndex Then
                Return False
            End If

            If _CardNumber.m_IssuingMemberState Is Nothing Then Return False
            If m_IssuingMemberState Is Nothing Then Return False
            If _CardNumber.m_IssuingMemberState.NumericCode <> m_IssuingMemberState.NumericCode Then
                Return False
            End If

            Return True
        End Function

#End Region


#Region "Constructors"
        Friend Sub New()

        End Sub
        Public Sub New(ByVal _IssuingMemberState As Country, _
                       ByVal _Number14 As String, _
                       ByVal _RenewalIndex As String, _
                       ByVal _ReplacementIndex As String)
            m_IssuingMemberState = _IssuingMemberState
            m_Number14 = _Number14
            m_RenewalIndex = _RenewalIndex
            m_ReplacementIndex = _ReplacementIndex
        End Sub

#End Region

#Region "Friend Methods"

        Friend Function DoRead17(ByVal _EquipmentType As eEquipmentType, _
                                 ByVal vDatos() As Byte) As Boolean

            If vDatos.Length <> 17 Then
                Throw New Exception("'CardNumber' Incorrect size")
            Else
                ' Byte 0 is the issuing country's numeric code. An unrecognised code is replaced
                ' by the lookup for code 0.
                m_IssuingMemberState = GetCountryFromNumericCode(vDatos(0))
                If m_IssuingMemberState Is Nothing Then m_IssuingMemberState = GetCountryFromNumericCode(0)

                ' Driver cards take bytes 1 to 14 as the number. Other cards take 13 characters
                ' and use byte 14 as the consecutive index, so their Number14 holds 13 characters.
                If _EquipmentType = eEquipmentType.DriverCard Then
                    m_Number14 = BytesToString(vDatos, 1, 14)
                Else
                    m_Number14 = BytesToString(vDatos, 1, 13)
                    m_CardConsecutiveIndex = BytesToString(vDatos, 14, 1)
                End If


                ' Bytes 15 and 16 hold the renewal and replacement indexes for every equipment
                ' type.
                m_RenewalIndex = BytesToString(vDatos, 15, 1)
                m_ReplacementIndex = BytesToString(vDatos, 16, 1)
                Return True 'OK
            End If
        End Function

        ''' <summary>
        ''' Accepts a single digit 0 to 9 or a string that sorts between "A" and "Z". "12" fails the
        ''' range check, and an empty string fails the letter test. Values CByte cannot convert,
        ''' such as "-1", throw and are caught as False.
        ''' </summary>
        Private Shared Function IsValidCharIndexOfCardNumber(ByVal _Char As String) As Boolean
            Dim _Res As Boolean
            Try
                If IsNumeric(_Char) Then
                    Dim _Byte As Byte = 0
                    _Byte = CByte(_Char)
                    If _Byte > 9 Then Return False
                Else
                    If _Char < "A" OrElse _Char > "Z" Then Return False
                End If
                _Res = True
            Catch ex As Exception
                _Res = False
            End Try

            Return _Res
        End Function

        Friend ReadOnly Property IsValid As Boolean
            Get
                ' Requires exactly 14 characters. The issuing country and the consecutive index
                ' are not checked.
                If String.IsNullOrEmpty(Number14) OrElse
                    Number14.Length <> 14 Then Return False

                If Not IsValidCharIndexOfCardNumber(RenewalIndex) Then Return False


                If Not IsValidCharIndexOfCardNumber(ReplacementIndex) Then Return False

                Return True
            End Get
        End Property

        ''' <summary>
        ''' Reads a 16-byte block with no country byte: bytes 0 to 13 are the number, 14 the renewal
        ''' and 15 the replacement. It returns IsValid, so a block of the right size with a bad
        ''' number or index yields False.
        ''' </summary>
        Friend Function DoRead16(ByVal vDatos() As Byte) As Boolean
            If vDatos.Length <> 16 Then
                Throw New Exception("'CardNumber' Incorrect size")
            Else
                m_Number14 = BytesToString(vDatos, 0, 14)
                m_RenewalIndex = BytesToString(vDatos, 14, 1)
                m_ReplacementIndex = BytesToString(vDatos, 15, 1)
                Return IsValid
            End If
        End Function
#End Region


#Region "Properties"

        Public ReadOnly Property IssuingMemberState() As Country

            Get

                Return m_IssuingMemberState

            End Get

        End Property

        Public ReadOnly Property Number14() As String

            Get

                Return m_Number14

            End Get

        End Property


        Public ReadOnly Property RenewalIndex() As String

            Get

                Return m_RenewalIndex

            End Get

        End Property


        Public ReadOnly Property ReplacementIndex() As String

            Get

                Return m_ReplacementIndex

            End Get

        End Property
        Public ReadOnly Property CardConsecutiveIndex() As String

            Get

                Return m_CardConsecutiveIndex

            End Get

        End Property

#End Region

    End Class

End Namespace
