' Holds records decoded from a vehicle unit download: company lock periods and control activity
' entries. Each is exposed through read-only properties over Friend fields, which are filled in
' from outside the class. vuCompanyLockRecordCollection.DoReadG2 takes each VuCompanyLocksRecord
' block from FileVU.ReadBlockBytes, cuts its fixed offsets into a new vuCompanyLockRecord and
' appends it to a growable array. Card numbers are kept twice, as a FullCardNumber and as a
' FullCardNumberAndGeneration. After a G2 read, both fields reach the same FullCardNumber object.
Namespace FileTGD.Dictionary


    ''' <summary>
    ''' Dates start at Constants.DateNull and strings start empty, so a record that was never read
    ''' shows these defaults instead of throwing.
    ''' </summary>
    Public Class vuCompanyLockRecord
        Friend m_InTime As Date = Constants.DateNull
        Friend m_OutTime As Date = Constants.DateNull
        Friend m_CompanyName As String = String.Empty
        Friend m_CompanyAddress As String = String.Empty
        Friend m_CompanyCardNumber As New FullCardNumber

        Friend m_CompanyCardNumberAndGeneration As New FullCardNumberAndGeneration

        Public Overrides Function ToString() As String
            Dim Result As String
            ' Only the plain FullCardNumber is printed; the generation wrapper does not appear in
            ' the text.
            Result = String.Format("LockTime: {0}->{1}, Company:{2}, Adress:{3}, CardNumber:{4}", m_InTime.ToString, m_OutTime.ToString, m_CompanyName.ToString, m_CompanyAddress.ToString, m_CompanyCardNumber.ToString)
            Return Result
        End Function

        Public ReadOnly Property InTime() As Date
            Get
                Return m_InTime
            End Get
        End Property

        Public ReadOnly Property OutTime() As Date
            Get
                Return m_OutTime
            End Get
        End Property

        Public ReadOnly Property CompanyName() As String
            Get
                Return m_CompanyName
            End Get
        End Property

        Public ReadOnly Property CompanyAddress() As String
            Get
                Return m_CompanyAddress
            End Get
        End Property

        ''' <summary>
        ''' Returns the card's Number14, preferring the plain card number and falling back to the
        ''' copy inside the generation wrapper. It returns an empty string when both holders are
        ''' Nothing, or when the wrapper chain ends in Nothing.
        ''' </summary>
        Public ReadOnly Property Number14() As String
            Get
                If CompanyCardNumber Is Nothing AndAlso CompanyCardNumberAndGeneration Is Nothing Then Return String.Empty
                If Me.CompanyCardNumber IsNot Nothing AndAlso Me.CompanyCardNumber.CardNumber IsNot Nothing Then
                    Return Me.CompanyCardNumber.CardNumber.Number14
                Else
                    ' Reached when the plain card number or its CardNumber is Nothing. Each level
                    ' of the wrapper is checked before it is dereferenced.
                    If CompanyCardNumberAndGeneration.FullCardNumber Is Nothing Then Return String.Empty
                    If CompanyCardNumberAndGeneration.FullCardNumber.CardNumber Is Nothing Then Return String.Empty
                    Return CompanyCardNumberAndGeneration.FullCardNumber.CardNumber.Number14

                End If
            End Get
        End Property

        Public ReadOnly Property CompanyCardNumber() As FullCardNumber
            Get
                Return m_CompanyCardNumber
            End Get
        End Property

        Public ReadOnly Property CompanyCardNumberAndGeneration As FullCardNumberAndGeneration
            Get
                Return m_CompanyCardNumberAndGeneration
            End Get
        End Property

        Friend Sub New()
        End Sub

    End Class

    Public Class vuCompanyLockRecordCollection
        ''' <summary>
        ''' Holds exactly Count entries and stays Nothing until the first Add, so only indexes below
        ''' Count are valid.
        ''' </summary>
        Private m_items() As vuCompanyLockRecord
        Private m_MaxItems As Integer = 0

        Public ReadOnly Property Count() As Integer
            Get
                Return m_MaxItems
            End Get
        End Property

        Friend Sub Add(ByVal NewValue As vuCompanyLockRecord)

            ' ReDim Preserve up to index m_MaxItems grows the array by one slot and copies the
            ' existing entries. For example, with 2 items the array becomes length 3 and the new
            ' record lands at index 2.
            ReDim Preserve m_items(m_MaxItems)
            m_items(m_MaxItems) = NewValue
            m_MaxItems += 1
        End Sub
        Default Public Overloads ReadOnly Property item(ByVal nInd As Integer) As vuCompanyLockRecord
            Get
                Return m_items(nInd)
            End Get
        End Property

        Friend Shared Function DoReadG2(ByVal _Reader As BlockReaderStream) As vuCompanyLockRecordCollection
            Dim Result As New vuCompanyLockRecordCollection
            Dim _item As vuCompanyLockRecord
            ' Each yielded byte array is one company lock block laid out as follows: in-time at 0,
            ' out-time at 4, name at 8–43, address at 44–79 and a 19-byte card field at 80–98. The
            ' block must therefore hold at least 99 bytes.
            For Each vDatosBloque As Byte() In FileVU.ReadBlockBytes(_Reader, FileVU.eRecordType.VuCompanyLocksRecord)

                _item = New vuCompanyLockRecord
                _item.m_InTime = BytesConvert.BytesToTimeReal(vDatosBloque, 0)
                _item.m_OutTime = BytesConvert.BytesToTimeReal(vDatosBloque, 4)
                _item.m_CompanyName = BytesConvert.BytesToStringISO8859(vDatosBloque, 8, 36)
                _item.m_CompanyAddress = BytesConvert.BytesToStringISO8859(vDatosBloque, 44, 36)

                ' The card bytes are parsed into the generation wrapper first. The plain card
                ' field is then pointed at the wrapper's FullCardNumber, so CompanyCardNumber and
                ' Number14 read the same data.
                _item.m_CompanyCardNumberAndGeneration.DoReadG2(BytesConvert.BytesToBytes(vDatosBloque, 80, 19))
                _item.m_CompanyCardNumber = _item.CompanyCardNumberAndGeneration.FullCardNumber

                Result.Add(_item)
            Next

            Return Result
        End Function

        Friend Sub New()
        End Sub

    End Class

    ''' <summary>
    ''' Flags, time, card and download window for one control activity. It has no reading method of
    ''' its own, so every field keeps its default until assembly code assigns it.
    ''' </summary>
    Public Class vuControlActivityRecord
        Friend m_Type As Byte = 0
        Friend m_TransferDataCard As Boolean = False
        Friend m_TransferVU As Boolean = False
        Friend m_PrintData As Boolean = False
        Friend m_ViewData As Boolean = False
        Friend m_ControlCalibrate As Boolean = False
        Friend m_Time As Date = Constants.DateNull
        Friend m_FullCardNumber As New FullCardNumber
        Friend m_DownloadPeriodBeginTime As Date = Constants.DateNull
        Friend m_DownloadPeriodEndTime As Date = Constants.DateNull
        Friend m_FullCardNumberAndGeneration As New FullCardNumberAndGeneration

        Public Overrides Function ToString() As String
            Dim Result As String
            ' Prints the plain FullCardNumber, not the generation variant, so for G2 data the text
            ' depends on m_FullCardNumber having been set.
            Result = String.Format("Type: {0}, Time:{1}, CardNumber:{2}, Download:{3}->{4}", m_Type.ToString, m_Time.ToString, m_FullCardNumber.ToString, m_DownloadPeriodBeginTime.ToString, m_DownloadPeriodEndTime.ToString)
            Return Result
        End Function

        Friend Sub New()
        End Sub

        Public ReadOnly Property ControlCalibrate() As Boolean
            Get
                Return m_ControlCalibrate
            End Get
        End Property

        Public ReadOnly Property PrintData() As Boolean
            Get
                Return m_PrintData
            End Get
        End Property

        Public ReadOnly Property TransferDataCard() As Boolean
            Get
                Return m_TransferDataCard
            End Get
        End Property

        Public ReadOnly Property TransferVU() As Boolean
            Get
                Return m_TransferVU
            End Get
        End Property

        Public ReadOnly Property ViewData() As Boolean
            Get
                Return m_ViewData
            End Get
        End Property

        Public ReadOnly Property Type() As Byte
            Get
                Return m_Type
            End Get
        End Property

        Public ReadOnly Property Time() As Date
            Get
                Return m_Time
            End Get
        End Property

        Public ReadOnly Property FullCardNumber() As FullCardNumber
            Get
                Return m_FullCardNumber
            End Get
        End Property

        Public ReadOnly Property FullCardNumberAndGeneration As FullCardNumberAndGeneration
            Get
                Return m_FullCardNumberAndGeneration
            End Get
        End Property


        Public ReadOnly Property DownloadPeriodBeginTime() As Date
            Get
                Return m_DownloadPeriodBeginTime
            End Get
        End Property

        Public ReadOnly Property DownloadPeriodEndTime() As Date
            Get
                Return m_DownloadPeriodEndTime
            End Get
        End Property

    End Class

End Namespace
