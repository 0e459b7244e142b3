' Decodes place records and keeps them in growable lists. Each record holds a time, work-period
' type, country, region and kilometre reading, plus a trailing GNSS position for non-G1 data. The
' record length depends on tachograph generation and on whether authentication data is present:
' 10, 21 or 22 bytes. After decoding, setGNSSPlaceRecord and setAuthenticationStatus let a caller
' attach position or authentication status from another record with the same timestamp. Two
' near-identical collections hold place and place-authentication-status records, supporting
' append, insert and delete by index.
Namespace FileTGD.Dictionary
    Public Class PlaceRecord

#Region "Constants"
        Private Const LenRecordG1 As Integer = 10
        Private Const LenRecordG2 As Integer = 21
        Private Const LenRecordG2_Auth As Integer = 22
#End Region

#Region "Public Static Functions"

        ''' <summary>
        ''' G2 is 21 bytes whatever the flag; G2V2 is 22 bytes with authentication and 21 without.
        ''' Any other generation falls back to the 10-byte layout. DoReadAuth computes the same
        ''' lengths inline, so both must change together.
        ''' </summary>
        Public Shared Function GetLenRecordAuth(ByVal _Generation As eGenerationTacho, ByVal _HasAuth As Boolean) As Integer

            Select Case _Generation
                Case eGenerationTacho.G2
                    Return LenRecordG2
                Case eGenerationTacho.G2V2
                    If _HasAuth Then
                        Return LenRecordG2_Auth
                    Else
                        Return LenRecordG2
                    End If
                Case Else
                    Return LenRecordG1
            End Select

        End Function
#End Region

#Region "Private vars"
        ''' <summary>
        ''' Set by DoReadAuth or the full constructor; setGNSSPlaceRecord and
        ''' setAuthenticationStatus match other records against it.
        ''' </summary>
        Private m_Time As DateTime
        Private m_Kms As Integer = 0
        Private m_TypeDailyWorkPeriod As eTypeDailyWorkPeriod = eTypeDailyWorkPeriod.Undefined
        Private m_Nation As New Country()
        Private m_Region As New Region()
        ''' <summary>
        ''' DoReadAuth fills it only for non-G1 data; otherwise it stays the default instance.
        ''' </summary>
        Private m_GNSSPlaceRecord As New GNSSPlaceRecord(True)
#End Region

#Region "Public Shared functions"
        ''' <summary>
        ''' True only for the four Begin work-period types: assumed by VU, card insertion, manually
        ''' entered and assumed by operator. Every other value, including Undefined, gives False.
        ''' </summary>
        Public ReadOnly Property IsCardInsertion() As Boolean
            Get
                If m_TypeDailyWorkPeriod = eTypeDailyWorkPeriod.AssumedByVUBegin OrElse m_TypeDailyWorkPeriod = eTypeDailyWorkPeriod.CardInsertionBegin _
                    OrElse m_TypeDailyWorkPeriod = eTypeDailyWorkPeriod.ManuallyEnteredBegin OrElse m_TypeDailyWorkPeriod = eTypeDailyWorkPeriod.AssumedbyObratorBegin Then
                    Return True
                Else
                    Return False
                End If
            End Get
        End Property

#End Region

        Public Overrides Function ToString() As String
            Dim Str As String = "Time=" & m_Time.ToString
            Str &= ", " & m_Kms.ToString & "km"
            Str &= "," & m_TypeDailyWorkPeriod.ToString
            Str &= "," & m_Nation.ToString
            Str &= "," & m_Region.ToString()

            Return Str
        End Function

#Region "Private and Friend functions"
        ''' <summary>
        ''' Builds a record from known values without raw bytes; the GNSS field stays the default
        ''' instance.
        ''' </summary>
        Friend Sub New(ByVal fecha As DateTime, ByVal kms As Integer, ByVal accionTarjeta As eTypeDailyWorkPeriod, ByVal country As Country, ByVal region As Region)
            m_Time = fecha
            m_Kms = kms
            m_TypeDailyWorkPeriod = accionTarjeta
            m_Nation = country
            m_Region = region
        End Sub
        Friend Sub New()
        End Sub
        ''' <summary>
        ''' Works out the expected length from generation and flag, and throws on any other size. It
        ''' then reads the 10-byte common fields and, for non-G1 generations, the GNSS block that
        ''' follows. Returns False for an obsolete time, an unknown country or a failed GNSS read,
        ''' leaving already-read fields set.
        ''' </summary>
        Friend Function DoReadAuth(ByVal vDatos As Byte(), ByVal _Generation As eGenerationTacho, ByVal _HasAuth As Boolean) As Boolean

            ' Unless the generation is G2 or G2V2, the length stays 10 whatever the auth flag,
            ' matching GetLenRecordAuth.
            Dim LenRecord As Integer = LenRecordG1

            '-> Adjust the expected size
            If (Not _HasAuth) Then
                If _Generation = eGenerationTacho.G2 OrElse _Generation = eGenerationTacho.G2V2 Then
                    LenRecord = PlaceRecord.LenRecordG2
                End If
            Else
                If _Generation = eGenerationTacho.G2 Then
                    LenRecord = PlaceRecord.LenRecordG2
                ElseIf _Generation = eGenerationTacho.G2V2 Then
                    LenRecord = PlaceRecord.LenRecordG2_Auth
                End If
            End If

            If (vDatos.Length <> LenRecord) Then
                Throw New Exception("'PlaceRecord' Incorrect size")
            End If

            '-> Date action (4 bytes)
            m_Time = BytesConvert.BytesToTimeReal(vDatos, 0)
            '-> We can not read a date manually entered
            If Constants.IsObsoleteDate(m_Time) Then
                Return False
            End If

            '--> The type of daily work period (position = 4, value 1 byte)
            Dim value As Byte = vDatos(4)
            ' An undefined work-period byte maps to Undefined instead of an out-of-range enum
            ' value.
            If ([Enum].IsDefined(GetType(eTypeDailyWorkPeriod), value)) Then
                m_TypeDailyWorkPeriod = CType(value, eTypeDailyWorkPeriod)
            Else
                m_TypeDailyWorkPeriod = eTypeDailyWorkPeriod.Undefined
            End If

            '--> Nation (position = 5, value 1 byte)  
            m_Nation = Common.GetCountryFromNumericCode(vDatos(5))
            ' Returning here leaves Region and Kms unread.
            If (m_Nation Is Nothing) Then
                Return False
            End If

            '--> Region (position = 6, value 1 byte)
            m_Region = Common.GetRegionFromNumericCode(vDatos(6))

            '--> Kms (position = 7, value 3 byte)
            m_Kms = CInt(BytesConvert.BytesToUint24(vDatos, 7))

            '--> GPS date 
            If (_Generation <> eGenerationTacho.G1) Then
                ' The GNSS slice starts at offset 10, right after the common fields, with a length
                ' that GNSSPlaceRecord gives for the same generation and flag.
                If Not m_GNSSPlaceRecord.DoReadAuth(BytesConvert.BytesToBytes(vDatos, PlaceRecord.LenRecordG1, GNSSPlaceRecord.GetLenRecordByAuth(_Generation, _HasAuth)), _Generation, _HasAuth) Then
                    Return False
                End If
            End If
            Return True
        End Function

#End Region


#Region "Public properties (Just readonly)"
        '--------------------------------------
        Public ReadOnly Property Time() As DateTime
            Get
                Return m_Time
            End Get
        End Property
        '--------------------------------------
        '//->NO PUC POSAR-HO READONLY PER A QUE PUGUIN AFEGIR POSICIONS SI NO LA VAN TROBAR
        Public Property TypeDailyWorkPeriod() As eTypeDailyWorkPeriod
            Get
                Return m_TypeDailyWorkPeriod
            End Get
            Set(ByVal value As eTypeDailyWorkPeriod)
                m_TypeDailyWorkPeriod = value
            End Set
        End Property
        '--------------------------------------
        Public ReadOnly Property Nation() As Country
            Get
                Return m_Nation
            End Get
        End Property
        '--------------------------------------
        Public ReadOnly Property Region() As Region
            Get
                Return m_Region
            End Get
        End Property
        '--------------------------------------
        Public Property Kms() As Integer
            Get
                Return m_Kms
            End Get
            Set(ByVal Value As Integer)
                m_Kms = Value
            End Set
        End Property
        '--------------------------------------
        Public ReadOnly Property GNSSPlaceRecord() As GNSSPlaceRecord
            Get
                Return m_GNSSPlaceRecord
            End Get
        End Property

        ''' <summary>
        ''' Empty string when there is no GNSS record or it holds no coordinates; otherwise the
        ''' coordinates' DMS text.
        ''' </summary>
        Public ReadOnly Property Latitude() As String
            Get
                If (m_GNSSPlaceRecord Is Nothing OrElse Me.GNSSPlaceRecord.GeoCoodinates Is Nothing) Then
                    Return String.Empty
                End If

                Return Me.GNSSPlaceRecord.GeoCoodinates.LatitudeFormatDMS
            End Get
        End Property

        Public ReadOnly Property Longitude() As String
            Get
                If (m_GNSSPlaceRecord Is Nothing OrElse Me.GNSSPlaceRecord.GeoCoodinates Is Nothing) Then
                    Return String.Empty
                End If

                Return Me.GNSSPlaceRecord.GeoCoodinates.LongitudeFormatDMS
            End Get
        End Property

        ''' <summary>
        ''' True only when coordinates exist and the status equals AUTENTICADO; missing coordinates
        ''' give False even when the status is authenticated.
        ''' </summary>
        Public ReadOnly Property GNSSAuthenticate() As Boolean
            Get
                If (m_GNSSPlaceRecord Is Nothing OrElse Me.GNSSPlaceRecord.GeoCoodinates Is Nothing) Then
                    Return False
                End If

                If (Me.GNSSPlaceRecord.AuthenticationStatus = ePositionAuthenticationStatus.AUTENTICADO) Then
                    Return True
                End If
                Return False
            End Get
        End Property
        '--------------------------------------
        Friend Function setGNSSPlaceRecord(ByVal _Item As PlaceRecord) As Boolean

            ' Takes the other record's GNSS data only when both timestamps are exactly equal; a
            ' mismatch returns False and leaves this record untouched.
            If (DateTime.Compare(Me.Time, _Item.Time) <> 0) Then
                Return False
            End If

            m_GNSSPlaceRecord = _Item.GNSSPlaceRecord
            Return True
        End Function
        '--------------------------------------
        Friend Function setAuthenticationStatus(ByVal _Item As PlaceAuthSatusRecord) As Boolean

            ' The status is applied to this record's own GNSS data only when the item exists and
            ' has the same time.
            If (_Item Is Nothing OrElse DateTime.Compare(_Item.Time, Me.Time) <> 0) Then

                Return False
            End If

            m_GNSSPlaceRecord.setAuthenticationStatus(_Item.AuthenticationStatus)

            Return True
        End Function
        '--------------------------------------

#End Region

    End Class

    '#########################################################################
    '#########################################################################
    '#########################################################################
    Public Class PlaceAuthSatusRecordCollection

#Region "Public and private vars"
        ''' <summary>
        ''' Array-backed list whose count of valid entries is m_MaxItems, which DeleteAt can make
        ''' smaller than the array length.
        ''' </summary>
        Private m_items() As PlaceAuthSatusRecord
        Private m_MaxItems As Integer = 0

#End Region


#Region "Helper functions"

        Friend Sub New()
        End Sub
        ''' <summary>
        ''' Shifts the entries after index one place left and lowers the count, so A, B, C with
        ''' index 0 becomes B, C with count 2. The old last slot keeps its previous reference.
        ''' </summary>
        Friend Sub DeleteAt(ByVal index As Integer)

            '-> Delete the item
            For i As Integer = index To m_MaxItems - 2
                m_items(i) = m_items(i + 1)
            Next

            m_MaxItems -= 1
        End Sub
        Public ReadOnly Property Count() As Integer
            Get
                Return m_MaxItems
            End Get
        End Property
        '--------------------------------------------------------------------------
        Friend Sub Add(ByVal NewValue As PlaceAuthSatusRecord)
            ReDim Preserve m_items(m_MaxItems)
            m_items(m_MaxItems) = NewValue
            m_MaxItems += 1
        End Sub
        '--------------------------------------------------------------------------
        Default Public Property item(ByVal nInd As Integer) As PlaceAuthSatusRecord
            Get
                ' Indexes the array directly, so only the array's own bounds apply, not Count.
                Return m_items(nInd)
            End Get
            Set(ByVal value As PlaceAuthSatusRecord)
                m_items(nInd) = value
            End Set
        End Property
        '--------------------------------------------------------------------------
        '//->Ens serveix per separar empremtes de tarjeta quan venen al mateix tramu.
        Public Sub AddPlaceAtPosition(ByVal index As Integer, ByVal plc As PlaceAuthSatusRecord)

            ' Grows by one slot, moves entries from the end down to index one place right, then
            ' writes plc at index. Inserting X at 1 into A, B, C gives A, X, B, C; an index equal
            ' to Count appends.
            ReDim Preserve m_items(m_MaxItems)
            m_MaxItems += 1
            For i As Integer = m_MaxItems - 1 To index + 1 Step -1
                m_items(i) = m_items(i - 1)
            Next
            m_items(index) = plc


        End Sub
#End Region
    End Class
    '#########################################################################
    '#########################################################################
    '#########################################################################
    Public Class PlacesRecordCollection

#Region "Public and private vars"
        ''' <summary>
        ''' Same storage scheme as PlaceAuthSatusRecordCollection; DeleteAt and AddPlaceAtPosition
        ''' shift entries the same way.
        ''' </summary>
        Private m_items() As PlaceRecord
        Private m_MaxItems As Integer = 0
#End Region

#Region "Helper functions"
        Friend Sub New()
        End Sub

        Friend Sub DeleteAt(ByVal index As Integer)

            '-> Delete the item
            For i As Integer = index To m_MaxItems - 2
                m_items(i) = m_items(i + 1)
            Next

            m_MaxItems -= 1
        End Sub
        Public ReadOnly Property Count() As Integer
            Get
                Return m_MaxItems
            End Get
        End Property

        ''' <summary>
        ''' Grows by one slot per call, as in the other collections.
        ''' </summary>
        Friend Sub Add(ByVal NewValue As PlaceRecord)
            ReDim Preserve m_items(m_MaxItems)
            m_items(m_MaxItems) = NewValue
            m_MaxItems += 1
        End Sub
        Default Public Property item(ByVal nInd As Integer) As PlaceRecord
            Get
                Return m_items(nInd)
            End Get
            Set(ByVal value As PlaceRecord)
                m_items(nInd) = value
            End Set
        End Property

        '//->Ens serveix per separar empremtes de tarjeta quan venen al mateix tramu.
        Public Sub AddPlaceAtPosition(ByVal index As Integer, ByVal plc As PlaceRecord)

            ReDim Preserve m_items(m_MaxItems)
            m_MaxItems += 1
            For i As Integer = m_MaxItems - 1 To index + 1 Step -1
                m_items(i) = m_items(i - 1)
            Next
            m_items(index) = plc


        End Sub
#End Region


    End Class

End Namespace
