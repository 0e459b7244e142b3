' Builds one yearly kilometre total per vehicle plate from daily disk rows. DoRead queries fleet,
' date, kms and plate per disk, turns each row into a KmsVehicleAnual, loads the organisation's
' vehicles and hands both to GetUnificarAnys. That pass sets aside rows with missing or suspect
' kms and drops rows with no matching vehicle company window. It merges the rest by plate and year
' through pUnificarKmsVeh, widening the ranges of the first matching entry. Plates that had
' suspect rows end up flagged through AlgunaIncoherencia.
Imports DigitalTacho
Imports Ixtavex.DB
Imports DigitalData.Dictionary
Imports DigitalData.Dominio

Namespace Reports
Public Class KmsVehicleAnual
    ''' <summary>
    ''' Largest EndKms - BeginKms accepted on one row. For example, 10000 to 12500 gives 2500, so
    ''' that row is treated as incoherent.
    ''' </summary>
    Private Const KMS_INCOHERENTS As Integer = 2000
    Private m_NameFlota As String = String.Empty
    Private m_DataIni As Date
    Private m_DataFi As Date
    Private m_Matricula As String = String.Empty
    Private m_BeginKms As Integer = -1
    Private m_EndKms As Integer = -1
    Private m_AlgunDiscOrigenConductor As Boolean = False
    Private m_AlgunaIncoherencia As Boolean = False

    ''' <summary>
    ''' Each row starts as a one-day item, with DataFi equal to DataIni until merging widens it. A
    ''' row with IdFileV = -1 sets the driver-origin flag, which OnlyVehicle reports inverted.
    ''' </summary>
    Friend Sub New(ByVal oDataRow As DataRow, ByVal userInfo As UserInfo)
        m_NameFlota = fd.GetString(oDataRow, "Name")
        m_DataIni = fd.GetDate(oDataRow, "DateDisk")
        m_DataFi = m_DataIni
        m_Matricula = fd.GetString(oDataRow, "Matricula")
        m_BeginKms = fd.GetInt32(oDataRow, "BeginKms")
        m_EndKms = fd.GetInt32(oDataRow, "EndKms")
        If (fd.GetInt32(oDataRow, "IdFileV") = -1) Then
            m_AlgunDiscOrigenConductor = True
        End If
    End Sub

    ''' <summary>
    ''' Returns True when _Item2 needs no entry of its own. A row with both kms below 1 counts as
    ''' absorbed without touching _Item1, whatever its plate. Otherwise, on the same plate and
    ''' calendar year of DataIni, _Item1 takes the lower BeginKms, higher EndKms, earlier DataIni
    ''' and later DataFi. For example, 1000-1200 merged with 1150-1400 gives 1000-1400, so Kms is
    ''' 400.
    ''' </summary>
    Private Shared Function pUnificarKmsVeh(ByRef _Item1 As KmsVehicleAnual, ByVal _Item2 As KmsVehicleAnual) As Boolean
        If (_Item2.BeginKms < 1) AndAlso (_Item2.EndKms < 1) Then
            Return True
        End If
        If (_Item1.Matricula = _Item2.Matricula) AndAlso (_Item1.Any = _Item2.Any) Then
            If (_Item1.BeginKms > _Item2.BeginKms) Then
                _Item1.m_BeginKms = _Item2.BeginKms
            End If
            If (_Item1.EndKms < _Item2.EndKms) Then
                _Item1.m_EndKms = _Item2.EndKms
            End If
            If (_Item1.DataIni > _Item2.DataIni) Then
                _Item1.m_DataIni = _Item2.DataIni
            End If
            If (_Item1.DataFi < _Item2.DataFi) Then
                _Item1.m_DataFi = _Item2.DataFi
            End If
            _Item1.m_AlgunDiscOrigenConductor = _Item1.m_AlgunDiscOrigenConductor Or _Item2.m_AlgunDiscOrigenConductor
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Input order matters: later rows merge into the first accumulated entry for their plate and
    ''' year, and in-loop flagging sees only entries already added.
    ''' </summary>
    Friend Shared Function GetUnificarAnys(ByVal _KmsVeh As List(Of KmsVehicleAnual), ByVal _Vehs As VehicleCollection, ByVal _OnlyVehiclesPropies As Boolean) As List(Of KmsVehicleAnual)

        Dim mKmsVeh As List(Of KmsVehicleAnual) = New List(Of KmsVehicleAnual)

        'Search 'incoherences'
        Dim bIsVehActiu As Boolean
        Dim bUnificado As Boolean = False
        Dim iVeh As Integer
        Dim iReg As Integer
        Dim objVeh As Vehiculo
        Dim x As Integer
        Dim y As Integer
        Dim mKmsVehItm As KmsVehicleAnual
        ' Plates seen with a -1 reading or a span above KMS_INCOHERENTS; used after the loop to
        ' flag entries added later.
        Dim mMatriculesSenseKmsIniOFi As List(Of String) = New List(Of String)

        For iReg = 0 To _KmsVeh.Count - 1
            ' Rows with a -1 or 16777215 reading, or too large a span, never reach merging. Only
            ' the -1 and span tests lead to flagging, so a row matched only by the 16777215 test,
            ' such as 16777000 to 16777215, is dropped without flagging.
            If (_KmsVeh(iReg).BeginKms = -1) OrElse _
               (_KmsVeh(iReg).EndKms = -1) OrElse _
               (_KmsVeh(iReg).BeginKms = 16777215) OrElse _
               (_KmsVeh(iReg).EndKms = 16777215) OrElse _
               (_KmsVeh(iReg).EndKms - _KmsVeh(iReg).BeginKms > KMS_INCOHERENTS) Then
                ' Si hi ha ja alguna Matrícula marcada (sense Kms Inicial o Final) com amb algunes baixes, posats a CAP veh d'Empresa, marcarem-la amb 'incoherents'.
                For Each mKmsVehItm In mKmsVeh
                    ' Only the first accumulated entry with this plate is checked, and it stays
                    ' flagged once set.
                    If (mKmsVehItm.Matricula = _KmsVeh(iReg).Matricula) Then
                        If mKmsVehItm.AlgunaIncoherencia Then Exit For
                        If (_KmsVeh(iReg).BeginKms = -1) OrElse _
                           (_KmsVeh(iReg).EndKms = -1) OrElse _
                           (_KmsVeh(iReg).EndKms - _KmsVeh(iReg).BeginKms > KMS_INCOHERENTS) Then
                            mKmsVehItm.AlgunaIncoherencia = True
                        End If
                        Exit For
                    End If
                Next
                If (_KmsVeh(iReg).BeginKms = -1) OrElse _
                   (_KmsVeh(iReg).EndKms = -1) OrElse _
                   (_KmsVeh(iReg).EndKms - _KmsVeh(iReg).BeginKms > KMS_INCOHERENTS) Then
                    mMatriculesSenseKmsIniOFi.Add(_KmsVeh(iReg).Matricula)
                End If
            Else
                ' bIsVehActiu starts True, and the row is skipped unless some vehicle with this
                ' plate has a company window covering DataIni to DataFi. With
                ' _OnlyVehiclesPropies, meeting a same-plate vehicle not created by the company
                ' stops the search, and the row is skipped.
                bIsVehActiu = True
                For iVeh = 0 To _Vehs.Count - 1
                    objVeh = CType(_Vehs.Item(iVeh), Vehiculo)
                    If (objVeh.Matricula = _KmsVeh(iReg).Matricula) Then
                        If (_OnlyVehiclesPropies) AndAlso (objVeh.IsCreatedByCompany = False) Then Exit For
                        If _KmsVeh(iReg).DataIni.Date >= objVeh.CompanyInDate.Date Then
                            ' DataFi.Date is midnight, so this accepts any DataFi on or before the
                            ' out day. For example, an out time of 14:00 gives a bound of 23:59:59
                            ' that same day.
                            If _KmsVeh(iReg).DataFi.Date <= objVeh.CompanyOutDate.Date.AddDays(1).AddSeconds(-1) Then
                                bIsVehActiu = False
                                Exit For
                            End If
                        End If
                    End If
                Next
                If (bIsVehActiu = True) Then Continue For

                If (String.IsNullOrEmpty(_KmsVeh(iReg).Matricula)) Then Continue For

                ' Unificar els kms per exercici. Per si n'ha canviat de conductor o de vehicle durant l'any.
                bUnificado = False
                ' Once mKmsVeh has any entry, a row with both kms below 1 is absorbed by the first
                ' entry through pUnificarKmsVeh. When the list is empty, the check on the next
                ' line drops it instead, so such rows are never added.
                For x = 0 To mKmsVeh.Count - 1
                    If (pUnificarKmsVeh(mKmsVeh.Item(x), _KmsVeh(iReg))) Then
                        bUnificado = True
                        Exit For
                    End If
                Next
                If (bUnificado = True) OrElse ((_KmsVeh(iReg).BeginKms < 1) AndAlso (_KmsVeh(iReg).EndKms < 1)) Then Continue For
                mKmsVeh.Add(_KmsVeh(iReg))

            End If
        Next
        ' Posar les matrícules 'incoherents' com a tals.
        For x = 0 To mMatriculesSenseKmsIniOFi.Count - 1
            For y = 0 To mKmsVeh.Count - 1
                If (mKmsVeh.Item(y).Matricula = mMatriculesSenseKmsIniOFi.Item(x)) Then
                    mKmsVeh.Item(y).AlgunaIncoherencia = True
                    Exit For
                End If
            Next
        Next

        ' Finalment es retornen les matrícules unificades per exercici.
        Return mKmsVeh
    End Function

    ''' <summary>
    ''' Returns Nothing when DoQuery yields Nothing. The query has no company-window filter, so that
    ''' check happens in GetUnificarAnys against the loaded vehicles.
    ''' </summary>
    Public Shared Function DoRead(ByVal userInfo As UserInfo, ByVal idFlota As Integer, ByVal beginDate As Date, ByVal endDate As Date, ByVal _OnlyVehiclesPropies As Boolean) As List(Of KmsVehicleAnual)
        Dim mQuerySQL As Ixtavex.DB.QuerySQL
        Dim mDataRow As DataRow
        Dim mKmsVeh As List(Of KmsVehicleAnual)
        Dim objVehicles As VehicleCollection

        mQuerySQL = wf_GetQueryVEH(userInfo, idFlota, beginDate, endDate)
        mQuerySQL = DoQuery(userInfo, mQuerySQL)
        If (mQuerySQL Is Nothing) Then Return Nothing

        mKmsVeh = New List(Of KmsVehicleAnual)
        For Each mDataRow In mQuerySQL.ResultsRows
            mKmsVeh.Add(New KmsVehicleAnual(mDataRow, userInfo))
        Next

        objVehicles = VehicleCollection.DoRead(userInfo, eActualSituation.QUALSEVOL, Dominio.Flota.TODAS, Vehiculo.eVehicleType.ALL, False, True, False)

        'Unificar matrícules.
        Return KmsVehicleAnual.GetUnificarAnys(mKmsVeh, objVehicles, _OnlyVehiclesPropies)
    End Function

    Private Shared Function wf_GetQueryVEH(ByVal userInfo As UserInfo, ByVal idFlota As Integer, _
                                          ByVal diskBeginDate As Date, _
                                          ByVal diskEndDate As Date) As Ixtavex.DB.QuerySQL
        Dim mQuerySQL As Ixtavex.DB.QuerySQL
        Dim strColumn As String

        mQuerySQL = New Ixtavex.DB.QuerySQL(userInfo.WorksDB)
        strColumn = "%dtveh%.IdOrg"
        mQuerySQL.Where.String = strColumn & "=@pIdOrg"
        mQuerySQL.Where.AddParam("pIdOrg", userInfo.IdOrg)

        If (idFlota > -1) Then
            mQuerySQL.Where.String += " and %dtveh%.IdFlota=@pIdFlota"
            mQuerySQL.Where.AddParam("pIdFlota", idFlota)
        End If

        'New condition
        mQuerySQL.Where.String += " and " & DB_GetInterval("%dtdsk%.DateDisk", "pDate1", "pDate2")
        mQuerySQL.Where.AddParam("pDate1", diskBeginDate)
        mQuerySQL.Where.AddParam("pDate2", diskEndDate)

        mQuerySQL.Where.String += " and not %dtdsk%.CardSlotNumber=" & CByte(FileTGD.Dictionary.eCardSlotNumber.NONE).ToString

        mQuerySQL.Where.String += " and %dtxof%.Id=%dtdsk%.IdXOF"
        mQuerySQL.Where.String += " and %dtveh%.Id=%dtdsk%.IdVEH"
        mQuerySQL.Where.String += " and %dtflota%.Id=%dtveh%.IdFlota"
        mQuerySQL.RecTop = 0
        mQuerySQL.Order = "%dtflota%.Name, %dtveh%.Matricula, %dtdsk%.DateDisk"
        mQuerySQL.Select = "%dtflota%.Name, %dtdsk%.DateDisk, %dtdsk%.IdFileV," & _
                             "%dtdsk%.BeginKms, %dtdsk%.EndKms, " & _
                             "%dtveh%.Matricula"

        Return mQuerySQL
    End Function

    Public ReadOnly Property Flota() As String
        Get
            Return m_NameFlota
        End Get
    End Property
    Public ReadOnly Property Any() As Integer
        Get
            Return m_DataIni.Year
        End Get
    End Property

    Public ReadOnly Property DataIni() As Date
        Get
            Return m_DataIni
        End Get
    End Property

    Public ReadOnly Property DataFi() As Date
        Get
            Return m_DataFi
        End Get
    End Property

    Public ReadOnly Property Matricula() As String
        Get
            Return m_Matricula
        End Get
    End Property

    ''' <summary>
    ''' After merging, this is the span from the lowest start reading to the highest end reading for
    ''' the plate and year.
    ''' </summary>
    Public ReadOnly Property Kms() As Integer
        Get
            Return m_EndKms - m_BeginKms
        End Get
    End Property

    Public ReadOnly Property BeginKms() As Integer
        Get
            Return m_BeginKms
        End Get
    End Property

    Public ReadOnly Property EndKms() As Integer
        Get
            Return m_EndKms
        End Get
    End Property

    Public ReadOnly Property OnlyVehicle() As Boolean
        Get
            Return Not (m_AlgunDiscOrigenConductor)
        End Get
    End Property

    Public Property AlgunaIncoherencia() As Boolean
        Get
            Return m_AlgunaIncoherencia
        End Get
        Set(ByVal Value As Boolean)
            m_AlgunaIncoherencia = Value
        End Set
    End Property
End Class
End Namespace
