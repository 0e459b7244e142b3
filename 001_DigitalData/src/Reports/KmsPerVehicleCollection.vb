' Loads per-day distance records for vehicles in the user's organisation, for a per-vehicle
' report. The short DoRead overload forwards with idFlota = -1. The full DoRead builds the query
' in wf_GetQueryVEH, runs it through DoQuery and wraps each row in a KmsRealitzats, in the query's
' order of fleet, plate and disk date. When DoQuery yields Nothing the method returns Nothing, not
' an empty collection.
Imports DigitalTacho
Imports Ixtavex.DB

Namespace Reports
Public Class KmsPerVehicleCollection
    Inherits ArrayList

    ''' <summary>
    ''' Passing -1 as idFlota turns the fleet filter off, so this overload reports the vehicle
    ''' across every fleet.
    ''' </summary>
    Public Shared Function DoRead(ByVal userInfo As UserInfo, ByVal idVeh As Integer, ByVal _BeginDate As Date, ByVal _EndDate As Date) As KmsPerVehicleCollection
        Return DoRead(userInfo, -1, idVeh, _BeginDate, _EndDate)
    End Function

    Public Shared Function DoRead(ByVal userInfo As UserInfo, ByVal idFlota As Integer, ByVal idVeh As Integer, _
                                  ByVal beginDate As Date, _
                                  ByVal endDate As Date) As KmsPerVehicleCollection
        Dim mQuerySQL As Ixtavex.DB.QuerySQL
        Dim mDataRow As DataRow
        Dim colKms As KmsPerVehicleCollection
        Dim objKms As KmsRealitzats

        mQuerySQL = wf_GetQueryVEH(userInfo, idFlota, idVeh, beginDate, endDate)
        mQuerySQL = DoQuery(userInfo, mQuerySQL)
        If (mQuerySQL Is Nothing) Then Return Nothing

        colKms = New KmsPerVehicleCollection

        For Each mDataRow In mQuerySQL.ResultsRows
            objKms = New KmsRealitzats(mDataRow, userInfo)
            colKms.Add(objKms)
        Next
        Return colKms
    End Function

    Private Shared Function wf_GetQueryVEH(ByVal userInfo As UserInfo, ByVal idFlota As Integer, ByVal idVeh As Integer, _
                                          ByVal diskBeginDate As Date, _
                                          ByVal diskEndDate As Date) As Ixtavex.DB.QuerySQL
        Dim mQuerySQL As Ixtavex.DB.QuerySQL
        Dim strColumn As String

        mQuerySQL = New Ixtavex.DB.QuerySQL(userInfo.WorksDB)
        ' Organisation is matched on the vehicle's IdOrg, whereas the per-driver query matches it
        ' on the driver.
        strColumn = "%dtveh%.IdOrg"
        mQuerySQL.Where.String = strColumn & "=@pIdOrg"
        mQuerySQL.Where.AddParam("pIdOrg", userInfo.IdOrg)

        ' idVeh = -1 means all vehicles, but the fleet filter is skipped for any negative idFlota,
        ' so -2 also means every fleet.
        If (idVeh <> -1) Then
            mQuerySQL.Where.String += " and %dtdsk%.IdVeh=@pIdVeh"
            mQuerySQL.Where.AddParam("pIdVeh", idVeh)
        End If
        If (idFlota > -1) Then
            mQuerySQL.Where.String += " and %dtveh%.IdFlota=@pIdFlota"
            mQuerySQL.Where.AddParam("pIdFlota", idFlota)
        End If

        'New condition
        mQuerySQL.Where.String += " and " & DB_GetInterval("%dtdsk%.DateDisk", "pDate1", "pDate2")
        mQuerySQL.Where.AddParam("pDate1", diskBeginDate)
        mQuerySQL.Where.AddParam("pDate2", diskEndDate)

        mQuerySQL.Where.String += " and not %dtdsk%.CardSlotNumber=" & CByte(FileTGD.Dictionary.eCardSlotNumber.NONE).ToString

        ' These equalities join disk, driver, vehicle and fleet rows. The fleet comes from the
        ' vehicle's IdFlota, so a vehicle is listed under its own fleet whichever driver drove it.
        mQuerySQL.Where.String += " and %dtxof%.Id=%dtdsk%.IdXOF"
        mQuerySQL.Where.String += " and %dtveh%.Id=%dtdsk%.IdVEH"
        mQuerySQL.Where.String += " and %dtflota%.Id=%dtveh%.IdFlota"

        'new condition to avoid miscalcs between dates of before and after assignment to company
        mQuerySQL.Where.String += " and %dtdsk%.DateDisk >= %dtveh%.CompanyInDate"
        mQuerySQL.Where.String += " and %dtdsk%.DateDisk <= %dtveh%.CompanyOutDate"

        'new condition to avoid miscalcs between dates of before and after assignment to company
        mQuerySQL.Where.String += " and %dtdsk%.DateDisk >= %dtxof%.CompanyInDate"
        mQuerySQL.Where.String += " and %dtdsk%.DateDisk <= %dtxof%.CompanyOutDate"

        mQuerySQL.RecTop = 0

        mQuerySQL.Order = "%dtflota%.Name, %dtveh%.Matricula, %dtdsk%.DateDisk"
        mQuerySQL.Select = "%dtflota%.Name, %dtdsk%.DateDisk, %dtdsk%.BeginKms, %dtdsk%.BeginNation, %dtdsk%.BeginRegion, " & _
                             "%dtdsk%.EndKms, %dtdsk%.EndNation, %dtdsk%.EndRegion, " & _
                             "%dtdsk%.IdFileC, %dtdsk%.IdFileV, " & _
                             "%dtxof%.Surname, %dtxof%.FirstNames, %dtxof%.CreateByCompanyYN, " & _
                             "%dtveh%.Matricula"
        Return mQuerySQL
    End Function
End Class
End Namespace
