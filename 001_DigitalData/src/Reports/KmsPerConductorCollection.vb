' Loads per-day distance records for drivers in the user's organisation, for a per-driver report.
' DoRead gets a filtered query from wf_GetQueryXOF and runs it through DoQuery. It then wraps each
' result row in a KmsRealitzats, keeping the row order the query sets: fleet name, driver surname,
' disk date, plate. When DoQuery yields Nothing, DoRead returns Nothing rather than an empty
' collection, so callers must check for it.
Imports DigitalTacho
Imports Ixtavex.DB

Namespace Reports
Public Class KmsPerConductorCollection
    Inherits ArrayList

    ''' <summary>
    ''' idFlota and idXof use -1 as "no filter". Any other value, including other negatives, narrows
    ''' the query to that fleet or driver.
    ''' </summary>
    Public Shared Function DoRead(ByVal userInfo As UserInfo, ByVal idFlota As Integer, ByVal idXof As Integer, _
                                  ByVal _BeginDate As Date, _
                                  ByVal _EndDate As Date) As KmsPerConductorCollection
        Dim mQuerySQL As Ixtavex.DB.QuerySQL
        Dim mDataRow As DataRow
        Dim colKms As KmsPerConductorCollection
        Dim objKms As KmsRealitzats

        mQuerySQL = wf_GetQueryXOF(userInfo, idFlota, idXof, _BeginDate, _EndDate)
        mQuerySQL = DoQuery(userInfo, mQuerySQL)
        If (mQuerySQL Is Nothing) Then Return Nothing

        colKms = New KmsPerConductorCollection

        For Each mDataRow In mQuerySQL.ResultsRows
            objKms = New KmsRealitzats(mDataRow, userInfo)
            colKms.Add(objKms)
        Next
        Return colKms
    End Function

    Private Shared Function wf_GetQueryXOF(ByVal userInfo As UserInfo, ByVal idFlota As Integer, ByVal idXof As Integer, _
                                          ByVal _BeginDate As Date, _
                                          ByVal _EndDate As Date) As Ixtavex.DB.QuerySQL
        Dim mQuerySQL As Ixtavex.DB.QuerySQL

        mQuerySQL = New Ixtavex.DB.QuerySQL(userInfo.WorksDB)
        mQuerySQL.Where.String = "%dtxof%.IdOrg=@pIdOrg"
        mQuerySQL.Where.AddParam("pIdOrg", userInfo.IdOrg)
        If (idXof <> -1) Then
            mQuerySQL.Where.String += " and %dtdsk%.IdXof=@pIdXof"
            mQuerySQL.Where.AddParam("pIdXof", idXof)
        End If
        If (idFlota <> -1) Then
            mQuerySQL.Where.String += " and %dtxof%.idFlota=@pIdFlota"
            mQuerySQL.Where.AddParam("pIdFlota", idFlota)
        End If
        ' Only drivers whose CreateByCompanyYN is 1 are reported; the per-vehicle query has no
        ' such restriction.
        mQuerySQL.Where.String += " and %dtxof%.CreateByCompanyYN=@pCreateByCompanyYN"
        mQuerySQL.Where.AddParam("pCreateByCompanyYN", CByte(1))
        mQuerySQL.Where.String += " and " & DB_GetInterval("%dtdsk%.DateDisk", "pDate1", "pDate2")
        mQuerySQL.Where.AddParam("pDate1", _BeginDate)
        mQuerySQL.Where.AddParam("pDate2", _EndDate)

        ' The slot value is concatenated into the text as its byte number instead of being passed
        ' as a parameter like the other filters.
        mQuerySQL.Where.String += " and not %dtdsk%.CardSlotNumber=" & CByte(FileTGD.Dictionary.eCardSlotNumber.NONE).ToString

        ' These equalities join disk, driver, vehicle and fleet rows. The fleet is reached through
        ' the driver's IdFlota, so the fleet name in each row is the driver's fleet, not the
        ' vehicle's.
        mQuerySQL.Where.String += " and %dtxof%.Id=%dtdsk%.IdXOF"
        mQuerySQL.Where.String += " and %dtveh%.Id=%dtdsk%.IdVEH"
        mQuerySQL.Where.String += " and %dtflota%.Id=%dtxof%.IdFlota"

        'new condition to avoid miscalcs between dates of before and after assignment to company
        mQuerySQL.Where.String += " and %dtdsk%.DateDisk >= %dtveh%.CompanyInDate"
        mQuerySQL.Where.String += " and %dtdsk%.DateDisk <= %dtveh%.CompanyOutDate"

        'new condition to avoid miscalcs between dates of before and after assignment to company
        mQuerySQL.Where.String += " and %dtdsk%.DateDisk >= %dtxof%.CompanyInDate"
        mQuerySQL.Where.String += " and %dtdsk%.DateDisk <= %dtxof%.CompanyOutDate"

        mQuerySQL.RecTop = 0

        mQuerySQL.Order = "%dtflota%.Name, %dtxof%.Surname, %dtdsk%.DateDisk, %dtveh%.Matricula"
        mQuerySQL.Select = "%dtflota%.Name, %dtdsk%.DateDisk, %dtdsk%.BeginKms, %dtdsk%.BeginNation, %dtdsk%.BeginRegion, " & _
                             "%dtdsk%.EndKms, %dtdsk%.EndNation, %dtdsk%.EndRegion, " & _
                             "%dtdsk%.IdFileC, %dtdsk%.IdFileV, " & _
                             "%dtxof%.Surname, %dtxof%.FirstNames, %dtxof%.CreateByCompanyYN, " & _
                             "%dtveh%.Matricula"
        Return mQuerySQL
    End Function
End Class
End Namespace
