' Loads the specific-condition periods stored in the DTFERRY table that overlap a date range for
' the user's organisation, and turns each row into a SpecificConditionPeriod. DoRead returns the
' bare periods of one IdXof. The DoReadAll overloads join the card and fleet tables, accept
' optional filters, and add holder name, card number, external code and fleet to each period. Both
' paths build WHERE text and parameters on a QuerySQL, share the overlap clause from
' pSetDateWhere, run it through DoQuery, and get rows ordered by BeginDate.
Imports Ixtavex.DB
Imports DigitalData.Dictionary
Imports DigitalTacho.FileTGD.Dictionary


Namespace Reports
Public Class Ferry


    ''' <summary>
    ''' When DoQuery returns Nothing this method returns an empty list, while DoReadAll returns
    ''' Nothing in that case.
    ''' </summary>
    Shared Function DoRead(ByVal userInfo As UserInfo, ByVal idXof As Integer, ByVal beginDate As DateTime, ByVal endDate As DateTime) As List(Of SpecificConditionPeriod)

        Dim oQuery As New QuerySQL(userInfo.WorksDB)
        oQuery.Where.String = "%dtferry%.IdORG=@pIdORG"
        oQuery.Where.AddParam("pIdORG", userInfo.IdOrg)

        oQuery.Where.String &= " and %dtferry%.IdXof=@pIdXof"
        oQuery.Where.AddParam("pIdXof", idXof)
        pSetDateWhere(oQuery.Where, beginDate, endDate)
        oQuery.FromTable = "DTFERRY"
        oQuery.Order = "BeginDate"
        oQuery.RecTop = 0
        oQuery.Select = "%dtferry%.*"

        oQuery = DoQuery(userInfo, oQuery)

        Dim oFerry As SpecificConditionPeriod
        Dim oLListFerrys As New List(Of SpecificConditionPeriod)

        If Not oQuery Is Nothing Then

            For I As Integer = 0 To oQuery.ResultsRows.Count - 1
                ' Type is read as an integer and cast straight to the enum, so a stored value that
                ' the enum does not define still passes through as an unnamed member.
                oFerry = New SpecificConditionPeriod(CType(fd.GetInt32(oQuery.ResultsRows(I), "IdXOF"), Integer), _
                                                     fd.GetDate(oQuery.ResultsRows(I), "BeginDate"), _
                                                     fd.GetDate(oQuery.ResultsRows(I), "EndDate"), _
                                                     CType(fd.GetInt32(oQuery.ResultsRows(I), "Type"), SpecificConditionPeriod.Enum_SpecificConditionType))
                oLListFerrys.Add(oFerry)
            Next

        End If
        Return oLListFerrys
    End Function

    ''' <summary>
    ''' Appends a test that a period overlaps the range: it starts inside the range, ends inside it,
    ''' or starts before and ends after it, with the first two tests inclusive. With a range of 10
    ''' to 20, a period of 15 to 30 matches the first test, 5 to 12 the second, 5 to 25 the third,
    ''' and 1 to 9 none. The leading " and " is added only when a condition already exists, so the
    ''' method also works on an empty WHERE.
    ''' </summary>
    Private Shared Sub pSetDateWhere(ByVal _Where As Ixtavex.DB.WhereSQL, ByVal _BeginDate As Date, ByVal _EndDate As Date)
        If Not String.IsNullOrEmpty(_Where.String) Then
            _Where.String &= " and "
        End If
        _Where.String &= "((%dtferry%.BeginDate >=@pBeginDate and %dtferry%.BeginDate <=@pEndDate)"
        _Where.String &= " or (%dtferry%.EndDate >=@pBeginDate and %dtferry%.EndDate <= @pEndDate)"
        _Where.String &= " or (%dtferry%.BeginDate < @pBeginDate and %dtferry%.EndDate > @pEndDate))"
        _Where.AddParam("pBeginDate", _BeginDate)
        _Where.AddParam("pEndDate", _EndDate)
    End Sub

    ''' <summary>
    ''' Same query as the full overload, with no fleet-manager filter.
    ''' </summary>
    Public Shared Function DoReadAll(ByVal _userInfo As UserInfo, ByVal _idFlota As Integer,
                                     ByVal _IdXof As Integer, ByVal _ExternalCode As String, ByVal _BeginDate As Date, ByVal _EndDate As Date) As List(Of DigitalTacho.FileTGD.Dictionary.SpecificConditionPeriod)

        Return DoReadAll(_userInfo, Nothing, _idFlota, _IdXof, _ExternalCode, _BeginDate, _EndDate)

    End Function

    ''' <summary>
    ''' Only the organisation and date-overlap filters always apply. IdXof and fleet id filter only
    ''' when greater than zero, the external code only when non-empty, and the manager only when
    ''' given with an Id above zero.
    ''' </summary>
    Public Shared Function DoReadAll(ByVal _userInfo As UserInfo, ByVal _responsableFlota As Dominio.Contacto, ByVal _IdFlota As Integer,
                                     ByVal _IdXof As Integer, ByVal _ExternalCode As String, ByVal _BeginDate As Date, ByVal _EndDate As Date) As List(Of DigitalTacho.FileTGD.Dictionary.SpecificConditionPeriod)

        Dim oQuery As New Ixtavex.DB.QuerySQL(_userInfo.WorksDB)
        ' This is called first, on an empty WHERE, so the overlap clause needs no leading "and"
        ' and every later condition can start with one.
        pSetDateWhere(oQuery.Where, _BeginDate, _EndDate)
        oQuery.Where.String &= " and %dtferry%.IdORG=@pIdORG"
        oQuery.Where.AddParam("pIdORG", _userInfo.IdOrg)
        If _IdXof > 0 Then
            oQuery.Where.String &= " and %dtferry%.IdXof=@pIdXof"
            oQuery.Where.AddParam("pIdXof", _IdXof)
        End If
        If _IdFlota > 0 Then
            oQuery.Where.String &= " and %dtxof%.IdFlota=@pIdFlota"
            oQuery.Where.AddParam("pIdFlota", _IdFlota)
        End If
        If Not String.IsNullOrEmpty(_ExternalCode) Then
            oQuery.Where.String &= " and %dtxof%.ExternalCode=@pExternalCode"
            oQuery.Where.AddParam("pExternalCode", _ExternalCode)
        End If

        If Not _responsableFlota Is Nothing AndAlso _responsableFlota.Id > 0 Then
            oQuery.Where.String &= " and %dtflota%.IdContact=@pIdResponsable"
            oQuery.Where.AddParam("pIdResponsable", _responsableFlota.Id)
        End If

        ' These join conditions are always added, so a period is left out of the result when its
        ' IdXof has no matching row or that row has no matching fleet.
        oQuery.Where.String &= " and %dtferry%.IdXof=%dtxof%.Id"
        oQuery.Where.String &= " and %dtflota%.Id=%dtxof%.IdFlota"

        oQuery.Order = "%dtferry%.BeginDate"
        oQuery.Select = "%dtferry%.*, %dtflota%.Name as FlotaName, %dtxof%.CardNumber14, %dtxof%.FirstNames, " & _
                "%dtxof%.Surname, %dtxof%.ExternalCode, %dtxof%.IdFlota"

        oQuery.RecTop = 0

        oQuery = DoQuery(_userInfo, oQuery)

        ' Returns Nothing rather than an empty list when the query gives no result object.
        If oQuery Is Nothing Then Return Nothing


        Dim oFerrysConditions As SpecificConditionPeriod
        Dim oLListFerrysCondition As New List(Of SpecificConditionPeriod)

        For I As Integer = 0 To oQuery.ResultsRows.Count - 1

            oFerrysConditions = New SpecificConditionPeriod(CType(fd.GetInt32(oQuery.ResultsRows(I), "IdXof"), Integer),
                                                            fd.GetDate(oQuery.ResultsRows(I), "BeginDate"),
                                                            fd.GetDate(oQuery.ResultsRows(I), "EndDate"),
                                                            CType(fd.GetInt32(oQuery.ResultsRows(I), "Type"), SpecificConditionPeriod.Enum_SpecificConditionType),
                                                            fd.GetString(oQuery.ResultsRows(I), "CardNumber14"),
                                                            fd.GetString(oQuery.ResultsRows(I), "FirstNames"),
                                                            fd.GetString(oQuery.ResultsRows(I), "Surname"),
                                                            fd.GetString(oQuery.ResultsRows(I), "ExternalCode"),
                                                            fd.GetInt32(oQuery.ResultsRows(I), "IdFlota"),
                                                            fd.GetString(oQuery.ResultsRows(I), "FlotaName"))
            oLListFerrysCondition.Add(oFerrysConditions)
        Next

        Return oLListFerrysCondition
    End Function

End Class
End Namespace
