' Reads and writes single columns of the current organisation's row in the DTORG table, chosen by
' Engine.Current.User.IdOrg and reached through Engine.Current.User.WorksDB. Each read is a
' one-row QuerySQL that keeps a default when DoQuery returns False. Each write is an EditSQL
' update inside TransBegin/TransEnd that rolls back and throws when DoUpdate returns False. The
' two phone settings are cached in shared fields, so later gets skip the database until the cache
' holds its empty value again.
Namespace Dominio

    Public Class Org

        ''' <summary>
        ''' Column names of DTORG, shared by every query and update below so a renamed column needs
        ''' changing in one place.
        ''' </summary>
        Friend Class Fields
            Public Const Id As String = "Id"
            Public Const Name As String = "Name"
            Public Const DatabaseVersion As String = "DatabaseVersion"
            Public Const LastVehicleFile As String = "LastVehicleFile"
            Public Const AvisosDate As String = "AvisosDate"
            Public Const SynkProcessId As String = "SynkProcessId"
            Public Const PhoneJokerCountryId As String = "PhoneJokerCountryId"
            Public Const PhoneJokerNumber As String = "PhoneJokerNumber"

            Public Shared Table As String = "DTORG"

        End Class

        ''' <summary>
        ''' Process-wide caches read and filled by the phone properties; they are not keyed by
        ''' IdOrg, so a loaded value stays until a setter replaces it or the getter finds it empty
        ''' again.
        ''' </summary>
        Private Shared m_phoneJokerCountry As Dictionary.Country = Dictionary.Country.Ninguno
        Private Shared m_phoneJokerNumber As String = String.Empty

        ''' <summary>
        ''' Returns the stored counter, or 0 when DoQuery returns False.
        ''' </summary>
        Public Shared Function GetSynkProcessId() As Integer

            Dim retorno As Integer = 0

            Dim myDb As New Ixtavex.DB.QuerySQL(Engine.Current.User.WorksDB)

            myDb.Select = Fields.SynkProcessId
            myDb.RecTop = 1
            myDb.FromTable = Org.Fields.Table
            ' Builds the condition "Id=@pId", which matches the parameter name "pId" added on the
            ' next line.
            myDb.Where.String = Fields.Id & "=@p" & Fields.Id
            myDb.Where.AddParam("pId", Engine.Current.User.IdOrg)

            If myDb.DoQuery Then
                retorno = Dictionary.fd.GetInt32(myDb.ResultsRows(0), Fields.SynkProcessId)
            End If

            Return retorno

        End Function
        ''' <summary>
        ''' Reads the counter, adds one and writes it back inside a transaction, so callers see a
        ''' new value after each successful call.
        ''' </summary>
        Public Shared Sub IncrSynkProcessId()

            Dim myWkDB As Ixtavex.DB.WorksDB = Engine.Current.User.WorksDB
            myWkDB.TransBegin()

            Dim myDb As New Ixtavex.DB.EditSQL(myWkDB)

            myDb.Table = Org.Fields.Table

            Dim iId As Integer = GetSynkProcessId()
            ' Wraps instead of overflowing: 5 becomes 6, but 2147483647 becomes 0, so the counter
            ' is never negative.
            If iId = Integer.MaxValue Then
                iId = 0
            Else
                iId += 1
            End If

            myDb.Add(Fields.SynkProcessId, iId)
            myDb.Where.String = Fields.Id & " = " & Engine.Current.User.IdOrg

            ' On a failed update the transaction is ended with False before the exception, and the
            ' stored counter keeps its old value.
            If myDb.DoUpdate Then
                myWkDB.TransEnd(True)
            Else
                myWkDB.TransEnd(False)
                Throw New Exception("DoUpdate")
            End If

        End Sub

        ''' <summary>
        ''' Returns Constants.DateNull when DoQuery returns False, so callers must test for that
        ''' value rather than for Nothing.
        ''' </summary>
        Public Shared Function GetAvisosDate() As Date

            Dim retorno As Date = Constants.DateNull

            Dim myDb As New Ixtavex.DB.QuerySQL(Engine.Current.User.WorksDB)
            myDb.Select = Fields.AvisosDate
            myDb.RecTop = 1
            myDb.FromTable = Org.Fields.Table
            myDb.Where.String = Fields.Id & "=@p" & Fields.Id
            myDb.Where.AddParam("pId", Engine.Current.User.IdOrg)

            If myDb.DoQuery Then
                retorno = Dictionary.fd.GetDate(myDb.ResultsRows(0), Fields.AvisosDate)
            End If

            Return retorno

        End Function
        ''' <summary>
        ''' Stamps AvisosDate with Engine.Current.Date, not the system clock.
        ''' </summary>
        Public Shared Sub UpdateAvisosDate()

            Dim myWkDB As Ixtavex.DB.WorksDB = Engine.Current.User.WorksDB

            Try

                myWkDB.TransBegin()

                Dim myDb As New Ixtavex.DB.EditSQL(myWkDB)

                myDb.Table = Org.Fields.Table
                myDb.Add(Fields.AvisosDate, Engine.Current.Date)
                myDb.Where.String = Fields.Id & " = " & Engine.Current.User.IdOrg

                If myDb.DoUpdate Then
                    myWkDB.TransEnd(True)
                Else
                    Throw New Exception("DoUpdate")
                End If

            Catch ex As Exception
                ' Any exception in the block, including the DoUpdate failure above, ends the
                ' transaction with False and is rethrown as an ApplicationException whose message
                ' names the table and keeps the inner message, e.g. "Update failed at DTORG.
                ' DoUpdate".
                myWkDB.TransEnd(False)
                Throw New ApplicationException("Update failed at " & Fields.Table & ". " & ex.Message)
            End Try

        End Sub
        Public Shared Property PhoneJokerCountry() As Dictionary.Country
            Get

                ' The database is queried only while the cache is Ninguno, so an organisation
                ' whose stored code maps to Ninguno is read again on every get.
                If m_phoneJokerCountry.IsNinguno Then
                    Dim value As Integer = Dictionary.Country.Ninguno.Code
                    Dim myDb As New Ixtavex.DB.QuerySQL(Engine.Current.User.WorksDB)

                    myDb.Select = Fields.PhoneJokerCountryId
                    myDb.RecTop = 1
                    myDb.FromTable = Org.Fields.Table
                    myDb.Where.String = Fields.Id & "=@p" & Fields.Id
                    myDb.Where.AddParam("pId", Engine.Current.User.IdOrg)
                    If myDb.DoQuery Then
                        value = Dictionary.fd.GetInt32(myDb.ResultsRows(0), Fields.PhoneJokerCountryId)
                    End If

                    ' A failed query leaves value at the Ninguno code, so the cache stays Ninguno
                    ' and the next get tries again.
                    m_phoneJokerCountry = Dictionary.Country.FindByCode(value)
                End If

                Return m_phoneJokerCountry

            End Get
            Set(ByVal value As Dictionary.Country)

                Dim myWkDB As Ixtavex.DB.WorksDB = Engine.Current.User.WorksDB
                myWkDB.TransBegin()

                Dim myDb As New Ixtavex.DB.EditSQL(myWkDB)

                myDb.Table = Org.Fields.Table
                myDb.Add(Fields.PhoneJokerCountryId, value.Code)
                myDb.Where.String = Fields.Id & " = " & Engine.Current.User.IdOrg

                If myDb.DoUpdate Then
                    myWkDB.TransEnd(True)
                    ' The cache is updated only after the commit, so a failed set leaves both the
                    ' database and the cache as they were.
                    m_phoneJokerCountry = value
                Else
                    myWkDB.TransEnd(False)
                    Throw New Exception("DoUpdate")
                End If

            End Set
        End Property

        Public Shared Property PhoneJokerNumber() As String
            Get
                ' An empty cache triggers a reload, so a stored blank number is re-read on every
                ' get.
                If String.IsNullOrEmpty(m_phoneJokerNumber) Then

                    Dim value As String = String.Empty
                    Dim myDb As New Ixtavex.DB.QuerySQL(Engine.Current.User.WorksDB)
                    myDb.Select = Fields.PhoneJokerNumber
                    myDb.RecTop = 1
                    myDb.FromTable = Org.Fields.Table
                    myDb.Where.String = Fields.Id & "=@p" & Fields.Id
                    myDb.Where.AddParam("pId", Engine.Current.User.IdOrg)
                    If myDb.DoQuery Then
                        value = Dictionary.fd.GetString(myDb.ResultsRows(0), Fields.PhoneJokerNumber)
                    End If

                    ' Only the loaded value is trimmed; the setter stores and caches its value
                    ' exactly as given.
                    m_phoneJokerNumber = value.Trim
                End If

                Return m_phoneJokerNumber
            End Get
            Set(ByVal value As String)
                Dim myWkDB As Ixtavex.DB.WorksDB = Engine.Current.User.WorksDB
                myWkDB.TransBegin()

                Dim myDb As New Ixtavex.DB.EditSQL(myWkDB)

                myDb.Table = Org.Fields.Table
                myDb.Add(Fields.PhoneJokerNumber, value)
                myDb.Where.String = Fields.Id & " = " & Engine.Current.User.IdOrg

                If myDb.DoUpdate Then
                    myWkDB.TransEnd(True)
                    m_phoneJokerNumber = value
                Else
                    myWkDB.TransEnd(False)
                    Throw New Exception("DoUpdate")
                End If
            End Set
        End Property
    End Class
End Namespace
