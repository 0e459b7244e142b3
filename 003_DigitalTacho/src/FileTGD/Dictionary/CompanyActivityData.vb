Imports Ixtavex.Common
Namespace FileTGD.Dictionary
Public Class CompanyActivityRecord
    ''' <summary>
    ''' Layout: type at 0, time at 1, card number at 5 (18 bytes), vehicle at 23 (15 bytes),
    ''' download period begin at 38 and end at 42, 46 bytes in all.
    ''' </summary>
    Friend Const LenRecord As Integer = 46 'byte

    Private m_ActivityType As eCompanyActivityType = eCompanyActivityType.Undefined
    Private m_ActivityTime As DateTime = Constants.DateNull
    Private m_FullCardnumber As FullCardNumber = New FullCardNumber
    Private m_Vehicle As VehicleRegistrationIdentification = New VehicleRegistrationIdentification
    Private m_DownloadPeriodBegin As DateTime = Constants.DateNull
    Private m_DownloadPeriodEnd As DateTime = Constants.DateNull

    Friend Sub New()
    End Sub

#Region "Propiedades"
    Public ReadOnly Property ActivityType As eCompanyActivityType
        Get
            Return m_ActivityType
        End Get
    End Property

    Public ReadOnly Property ActivityTime As DateTime
        Get
            Return m_ActivityTime
        End Get
    End Property

    Public ReadOnly Property FullCardnumber As FullCardNumber
        Get
            Return m_FullCardnumber
        End Get
    End Property

    Public ReadOnly Property Vehicle As VehicleRegistrationIdentification
        Get
            Return m_Vehicle
        End Get
    End Property

    Public ReadOnly Property DownloadPeriodBegin As DateTime
        Get
            Return m_DownloadPeriodBegin
        End Get
    End Property

    Public ReadOnly Property DownloadPeriodEnd As DateTime
        Get
            Return m_DownloadPeriodEnd
        End Get
    End Property

#End Region

#Region "funciones privadas"

    Friend Function DoRead(ByVal vDatos As Byte()) As Boolean
        If vDatos.Length <> LenRecord Then Throw New Exception("'CompanyActivityRecord' " & My.Resources.Errors.TamañoIncorrecto)

        'This data element contains the information related to a single company lock-in/lock out event.
        'These records are created for each company lock-in present.
        'When performing a downloading record, the information is marked by the risk level;
        'this implies an V-typed element, with all the values for the element present in the smart card.

        Dim bType As Byte = vDatos(0)
        m_ActivityTime = BytesConvert.BytesToTimeReal(vDatos, 1)
        ' An obsolete time makes the whole record unused, and DoRead returns before any other
        ' field is parsed.
        If Constants.IsObsoleteDate(m_ActivityTime) Then Return False
        ' Type bytes not declared in eCompanyActivityType are kept as Undefined rather than
        ' rejecting the record.
        If [Enum].IsDefined(GetType(eCompanyActivityType), bType) Then
            m_ActivityType = CType(bType, eCompanyActivityType)
        Else
            m_ActivityType = eCompanyActivityType.Undefined
        End If
        m_FullCardnumber.DoRead18(BytesConvert.BytesToBytes(vDatos, 5, 18))
        m_Vehicle.DoRead15(BytesConvert.BytesToBytes(vDatos, 23, 15))
        m_DownloadPeriodBegin = BytesConvert.BytesToTimeReal(vDatos, 38)
        m_DownloadPeriodEnd = BytesConvert.BytesToTimeReal(vDatos, 42)

        Return True
    End Function
#End Region
    Public Overrides Function ToString() As String
        Dim texto As String = " " & m_DownloadPeriodBegin.ToString() & " " & CStr(m_DownloadPeriodEnd)
        texto = texto & " " & Me.m_ActivityType.ToString() & " " & CStr(m_ActivityTime)
        texto = texto & " " & Me.m_Vehicle.ToString()
        texto = texto & " " & Me.m_FullCardnumber.ToString()
        Return texto
    End Function
End Class

Public Class CompanyActivityRecordCollection
	''' <summary>
	''' Grows by one element per Add; m_MaxItems counts the filled slots and is not a spare
	''' capacity.
	''' </summary>
	Private m_items() As CompanyActivityRecord
	Private m_MaxItems As Integer = 0

	Friend Sub New()
	End Sub

	Public ReadOnly Property Count() As Integer
		Get
			Return m_MaxItems
		End Get
	End Property

	Friend Sub Add(ByVal NewValue As CompanyActivityRecord)

		' ReDim to upper bound m_MaxItems gives m_MaxItems + 1 elements, room for the new item;
		' with 2 items stored the array becomes 3 long.
		ReDim Preserve m_items(m_MaxItems)
		m_items(m_MaxItems) = NewValue
		m_MaxItems += 1
	End Sub

	Default Public ReadOnly Property item(ByVal nInd As Integer) As CompanyActivityRecord
		Get
			' Out-of-range indices, including negatives, return a new empty record instead of
			' throwing, so callers check Count to tell real records from blanks.
			If nInd >= 0 AndAlso nInd < m_MaxItems Then Return m_items(nInd)
			Dim oData As New CompanyActivityRecord
			Return oData
		End Get
	End Property
End Class

Public Class CompanyActivityData
	''' <summary>
	''' Public writable field; DoRead sets it to the stored index of the slot it reads last.
	''' </summary>
	Public FirstRecord As Integer = 0
    Private m_items As CompanyActivityRecordCollection = New CompanyActivityRecordCollection

    Public ReadOnly Property Items As CompanyActivityRecordCollection
        Get
            Return m_items
        End Get
    End Property

    Friend Sub New()
    End Sub

#Region "Funciones privadas de lectura"
    Friend Shared Function DoRead(ByVal vDatos As Byte(), ByVal tAppDC As ApplicationIdentification, ByVal _Generation As eGenerationTacho) As CompanyActivityData
        'El tamaño de un registro es  =             46
        Dim LenRecordCompany As Integer = 46
        If tAppDC Is Nothing Then Throw New Exception(String.Format(My.Resources.Errors.SegmentoSinCapturarFormat, "'ApplicationIdentification'"))
        If tAppDC.TypeOfTachographCardId <> eEquipmentType.CompanyCard Then Throw New Exception(String.Format(My.Resources.Errors.TarjetaNoEsValorFormat, "'company card'"))
        If tAppDC.noOfCompanyActivityRecords <= 0 Then Throw New Exception(String.Format(My.Resources.Errors.ValorXSegmentoYSinValorFormat, "'noOfCompanyActivityRecords'", "'ApplicationIdentification'"))
        ' Length must equal the record count times 46 plus 2, so 3 records need 140 bytes.
        If vDatos.Length <> tAppDC.noOfCompanyActivityRecords * LenRecordCompany + 2 Then Throw New Exception(My.Resources.Errors.LongitudIncorrecta)


        Dim oData As New CompanyActivityData
        Dim bf As New BytesFunction(vDatos)
        oData.FirstRecord = bf.GetUInt16(0)
        ' Only indices of existing slots are accepted, from 0 to count - 1.
        If oData.FirstRecord < 0 Or oData.FirstRecord > tAppDC.noOfCompanyActivityRecords - 1 Then Throw New Exception(My.Resources.Errors.PosicionActualIncorrecta)

        'El primero a leer es el siguiente al que esta indicado.
        Dim nI As Integer
        ' With 3 slots and index 0, this loop reads slots 1 and 2 at offsets 48 and 94, and the
        ' next loop finishes with slot 0 at offset 2.
        For nI = oData.FirstRecord + 1 To tAppDC.noOfCompanyActivityRecords - 1
            Dim nPos As Integer = nI * LenRecordCompany + 2
            wf_ReadOne(nPos, bf, oData, _Generation)
        Next

        For nI = 0 To oData.FirstRecord
            Dim nPos As Integer = nI * LenRecordCompany + 2
            wf_ReadOne(nPos, bf, oData, _Generation)
        Next

        Return oData
    End Function

    ''' <summary>
    ''' Records that DoRead rejects are dropped, so Items.Count can be lower than the slot count.
    ''' </summary>
    Private Shared Sub wf_ReadOne(ByVal nPos As Integer, ByVal oBuffer As BytesFunction, ByVal oNew As CompanyActivityData, ByVal _Generation As eGenerationTacho)
        Dim LenRecord As Integer = 46
        Dim oRegistro As New CompanyActivityRecord
        If oRegistro.DoRead(oBuffer.GetBytes(nPos, LenRecord)) Then oNew.Items.Add(oRegistro)

    End Sub

#End Region

End Class
End Namespace
