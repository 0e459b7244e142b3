' Loads all activity rows of one disk into an ArrayList of Activitat objects, ordered by start
' second. wf_GetQuery builds the filtered query, and DoRead runs it and wraps each result row.
Namespace Reports

    Public Class ActivitatCollection : Inherits ArrayList

#Region " Fields "
        Private m_Activitat As Activitat
#End Region

#Region " Public Methods "

        Public Shared Function DoRead(ByVal userInfo As UserInfo, ByVal _IdDsk As Integer) As ActivitatCollection

            Dim oQuery As Ixtavex.DB.QuerySQL
            Dim oRow As DataRow
            Dim item As Activitat
            Dim oCol As ActivitatCollection

            oQuery = wf_GetQuery(userInfo, _IdDsk)

            oQuery = DigitalData.DoQuery(userInfo, oQuery)

            oCol = New ActivitatCollection
            ' A Nothing result from DoQuery yields an empty collection rather than Nothing.
            If Not oQuery Is Nothing Then
                For Each oRow In oQuery.ResultsRows
                    item = New Activitat(oRow)
                    oCol.Add(item)
                Next
            End If

            Return oCol

        End Function

#End Region

#Region " Private Methods "

        Private Shared Function wf_GetQuery(ByVal userInfo As UserInfo, ByVal _IdDisk As Integer) As Ixtavex.DB.QuerySQL
            Dim oQuery As New Ixtavex.DB.QuerySQL(userInfo.WorksDB)

            oQuery.Where.String = "%dtact%.IdDsk=@pIdDsk"
            ' The disk id is passed as a parameter rather than joined into the filter text.
            oQuery.Where.AddParam("pIdDsk", _IdDisk)
            oQuery.RecTop = 0
            ' Items come back in time order because the query sorts by start second.
            oQuery.Order = "%dtact%.BeginSeconds"
            oQuery.Select = "%dtact%.*"

            Return oQuery
        End Function

#End Region

    End Class

End Namespace
