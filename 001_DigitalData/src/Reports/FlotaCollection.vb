' Lists and caches the fleets of the user's organisation. DoRead and GetDataByCombo both run the
' query from wf_GetQuery and wrap each row in a Flota. That query filters fleets by IdORG and
' orders them by Code. DoCount counts the same rows. FindAdd works on an existing instance
' instead, returning a fleet it already holds or loading one by Id and keeping it.
Imports Ixtavex.DB
Imports DigitalData.UserInfo.eUserType
Imports Ixtavex.DB.Query

Namespace Reports

Public Class FlotaCollection
    Inherits ArrayList

    Private m_flota As Flota


    ''' <summary>
    ''' An Id of -1 gets a fresh Flota with no lookup or caching. Otherwise a linear search runs
    ''' first. On a miss, one DTFLOTA row is read by Id alone, with no organisation filter, and the
    ''' result is added. This happens even when the read failed and only the Id is known, so later
    ''' calls for that Id never query again.
    ''' </summary>
    Public Function FindAdd(ByVal userInfo As UserInfo, ByVal _Id As Integer) As Flota
        If _Id = -1 Then Return New Flota(_Id)

        Dim _ixFlota As Integer = -1
        For index As Integer = 0 To Count - 1
            If CType(Item(index), Flota).Id = _Id Then
                _ixFlota = index
                Exit For
            End If
        Next
        If _ixFlota > -1 Then
            Return CType(Item(_ixFlota), Flota)
        End If

        Dim oQuery As New QuerySQL(userInfo.WorksDB)
        oQuery.Where.String = "Id=@pId"
        oQuery.Where.AddParam("pId", _Id)
        oQuery.Select = "*"
        oQuery.FromTable = "DTFLOTA"
        oQuery.RecTop = 1
        oQuery.Order = String.Empty
        Dim vitem As Flota
        If userInfo.WorksDB.DoQuery(oQuery) Then
            vitem = New Flota(oQuery.ResultsRows(0))
        Else
            vitem = New Flota(_Id)
        End If

        Add(vitem)

        Return vitem


    End Function

    Public Shared Function DoCount(ByVal userInfo As UserInfo) As Integer
        Dim oQuery As QuerySQL = wf_GetQuery(userInfo)
        If oQuery Is Nothing Then Return 0
        Return DigitalData.DoCount(userInfo, oQuery.Where)
    End Function

    Public Shared Function DoRead(ByVal userInfo As UserInfo) As FlotaCollection
        Return wf_GetFlotas(userInfo, False)

    End Function

    Public Shared Function GetDataByCombo(ByVal userInfo As UserInfo, ByVal _IncludeRecordAllFlota As Boolean) As FlotaCollection
        Return wf_GetFlotas(userInfo, _IncludeRecordAllFlota)
    End Function

    Private Shared Function wf_GetFlotas(ByVal userInfo As UserInfo, ByVal _IncludeRecordAllFlota As Boolean) As FlotaCollection

        Dim oQuery As QuerySQL = wf_GetQuery(userInfo)
        oQuery = DoQuery(userInfo, oQuery)

        If oQuery Is Nothing Then Return Nothing
        Dim oFlota As Flota

        Dim oCollection As New FlotaCollection
        ' The leading -1 entry is added only when more than one fleet exists, so a list of one
        ' fleet gets no extra entry.
        If (_IncludeRecordAllFlota = True) AndAlso (oQuery.ResultsRows.Count > 1) Then
            oFlota = New Flota(-1)
            oCollection.Add(oFlota)
        End If
        For I As Integer = 0 To oQuery.ResultsRows.Count - 1
            oFlota = New Flota(oQuery.ResultsRows(I))
            oCollection.Add(oFlota)
        Next

        ' Every row has been turned into a Flota by this point, so the result table can be
        ' disposed.
        oQuery.Results.Dispose()
        Return oCollection
    End Function

    Private Shared Function wf_GetQuery(ByVal userInfo As UserInfo) As QuerySQL

        ' No query is built for a user with Id -1, so DoCount returns 0.
        If userInfo.Id = -1 Then Return Nothing

        Dim oQuery As New QuerySQL(userInfo.WorksDB)

        oQuery.Where.String = "%dtflota%.IdORG=@pIdORG"
        oQuery.Where.AddParam("pIdORG", userInfo.IdOrg)

        oQuery.Select = "%dtflota%.*"
        oQuery.RecTop = 0
        oQuery.Order = "%dtflota%.Code"

        Return oQuery

    End Function

End Class
End Namespace
