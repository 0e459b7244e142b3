Imports Ixtavex.DB
Imports MySql.Data.MySqlClient

''' <summary>WorksDB against the private MariaDB on localhost (scripts/db.sh), connection type MySQL50.</summary>
Public Class WorksDBTests
    Implements IDisposable

    ''' <summary>
    ''' The random eight-character suffix gives each test instance its own database, so runs that
    ''' overlap or were left behind never share tables.
    ''' </summary>
    Private ReadOnly DbName As String = "obrator_t_ixtavexdb_" & Guid.NewGuid.ToString("N").Substring(0, 8)
    ''' <summary>
    ''' Exec alone uses this admin connection; it names no database, so it can create and drop the
    ''' test database outside WorksDB.
    ''' </summary>
    Private ReadOnly Admin As String = "Server=localhost;Port=3306;Uid=obrator;Pwd=obrator;SslMode=None"
    Private ReadOnly Wk As WorksDB

    Public Sub New()
        ' Dropping first clears a database of the same name left by an aborted run, and the table
        ' must exist before Validate checks the setup.
        Exec("DROP DATABASE IF EXISTS " & DbName, "CREATE DATABASE " & DbName,
             "CREATE TABLE " & DbName & ".t1 (id int, nom varchar(40), import decimal(10,2), data datetime)")
        Dim c As New Connection
        c.NameId = "C1"
        c.ConnectionType = eConnectionType.MySQL50
        c.ServerName = "localhost"
        c.Port = 3306
        c.UserId = "obrator"
        c.UserPassword = "obrator"
        c.DataBaseName = DbName
        c.UseParameters = True
        Wk = New WorksDB
        Wk.Connections.Add(c)
        ' Ties the table name T1, used by every query and edit below, to the connection whose
        ' NameId is C1.
        Wk.Tables.Add("T1", "C1")
        Assert.True(Wk.Validate())
    End Sub

    ''' <summary>
    ''' Runs the statements in order on one connection opened per call; a failing statement throws
    ''' and the rest are not run.
    ''' </summary>
    Private Sub Exec(ParamArray sqls As String())
        Using cn As New MySqlConnection(Admin)
            cn.Open()
            For Each s In sqls
                Using cmd As New MySqlCommand(s, cn)
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Using
    End Sub

    ''' <summary>
    ''' WorksDB's connections are closed before the database is dropped, so each test leaves no
    ''' database behind.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Wk.CloseAllConnections()
        Exec("DROP DATABASE IF EXISTS " & DbName)
    End Sub

    ''' <summary>
    ''' Selects every column of T1 ordered by id; a parameter is added only when field is given.
    ''' </summary>
    Private Function Query(where As String, field As String, value As Object) As QuerySQL
        Dim q As New QuerySQL(Wk)
        q.Select = "*"
        q.FromTable = "T1"
        q.Where.String = where
        If field IsNot Nothing Then q.Where.AddParam(field, value)
        q.Order = "id"
        Return q
    End Function

    <Fact>
    Public Sub InsertUpdateQueryAndDeleteRows()
        ' The three inserts and the update run in one transaction, committed by TransEnd(True)
        ' before the query reads the rows.
        Wk.TransBegin()
        For i As Integer = 1 To 3
            Dim ins As New EditSQL(Wk)
            ins.Table = "T1"
            ins.Add("id", i)
            ins.Add("nom", "Conductor " & i)
            ' 1.5 * i gives 1.5, 3.0 and 4.5, so row 2 holds the 3.0 checked after the update.
            ins.Add("import", 1.5 * i)
            ins.Add("data", New DateTime(2024, 3, i, 10, 30, 0))
            Assert.True(Wk.DoInsert(ins))
        Next

        Dim upd As New EditSQL(Wk)
        upd.Table = "T1"
        upd.Add("nom", "O'Neil")
        upd.Where.String = "id = @ID"
        upd.Where.AddParam("ID", 2)
        Assert.True(Wk.DoUpdate(upd))
        Wk.TransEnd(True)

        Dim q As QuerySQL = Query("nom = @NOM", "NOM", "O'Neil")
        Assert.True(Wk.DoQuery(q))
        Assert.Equal(1, q.ResultsRows.Count)
        Assert.Equal(2, q.RowGetInt32(0, "id"))
        Assert.Equal(3.0, q.RowGetDouble(0, "import"))
        Assert.Equal(New DateTime(2024, 3, 2, 10, 30, 0), q.RowGetDateTime(0, "data"))

        Dim del As New DeleteSQL(Wk)
        del.Table = "T1"
        ' With @ID = 1 this removes rows 2 and 3, so DoCount then finds one row.
        del.Where.String = "id > @ID"
        del.Where.AddParam("ID", 1)
        Wk.TransBegin()
        Assert.True(Wk.DoDelete(del))
        Wk.TransEnd(True)
        Assert.Equal(1, Wk.DoCount("T1", New WhereSQL))
        ' An empty result is False, not an error.
        Assert.False(Wk.DoQuery(Query("id = @ID", "ID", 3)))
    End Sub

    <Fact>
    Public Sub LiteralsOfTheConnectionFollowItsDialect()
        ' The text shown with values puts each value as Connection.Item writes it.
        Assert.Contains("data = '05-03-2024 14:07:09'", Wk.fsGetStrSQL(Query("data = @D", "D", New DateTime(2024, 3, 5, 14, 7, 9)), True))
        ' A date with no time part is written without one: 5 March 2024 becomes '05-03-2024'.
        Assert.Contains("data = '05-03-2024'", Wk.fsGetStrSQL(Query("data = @D", "D", New DateTime(2024, 3, 5)), True))
        Dim ci As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Try
            ' es-ES uses a comma as its decimal separator, yet the literal must still read 1.5.
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("es-ES")
            Assert.Contains("import = 1.5", Wk.fsGetStrSQL(Query("import = @I", "I", 1.5), True))
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = ci
        End Try
        ' The quote inside the value is doubled in the literal.
        Assert.Contains("nom = 'O''Neil'", Wk.fsGetStrSQL(Query("nom = @N", "N", "O'Neil"), True))
        ' An unknown type is refused.
        Assert.ThrowsAny(Of Exception)(Function() Wk.fsGetStrSQL(Query("nom = @N", "N", True), True))
    End Sub

End Class
