Namespace Repository
''' <summary>
''' Derived repositories inherit the User they were built with, the transaction methods that act on
''' that user's WorksDB, and GetLastValue.
''' </summary>
Public MustInherit Class BaseRepository
    ''' <summary>
    ''' Set once by the public constructor through its backing field _user. Nothing here changes it
    ''' afterwards, so every transaction and lookup of this repository uses the same WorksDB.
    ''' </summary>
    Public ReadOnly Property User() As UserInfo
    ''' <summary>
    ''' Private, so every repository must be created with a UserInfo.
    ''' </summary>
    Private Sub New()
        MyBase.New()
    End Sub
    Public Sub New(ByVal user As UserInfo)
        ' Chains to the private constructor so that MyBase.New still runs before the user is
        ' stored.
        Me.New()
        _user = user
    End Sub

#Region " Transaction Support "

    Public Sub TransactionBegin()
        ' Transactions run on the user's WorksDB. Repositories built from the same UserInfo share
        ' the same begin, commit and rollback.
        _user.WorksDB.TransBegin()
    End Sub
    Public Sub TransactionCommit()
        ' True commits and False rolls back.
        _user.WorksDB.TransEnd(True)
    End Sub
    Public Sub TransactionRollback()
        _user.WorksDB.TransEnd(False)
    End Sub

#End Region

    ''' <summary>
    ''' Passes table and field names as plain text to DoGetLastInt32. Callers can pass a TableName
    ''' member's ToString so the name matches the one the query classes use.
    ''' </summary>
    Protected Function GetLastValue(ByVal table As String, ByVal field As String) As Integer
        Return _user.WorksDB.DoGetLastInt32(table, field)
    End Function

#Region " Query Classes "

    ''' <summary>
    ''' QryUpdate and QryInsert share this base. A query takes its column values from UpdateField
    ''' and its row filter from Where plus AddParam, and those values sit in one EditSQL until the
    ''' derived class executes it.
    ''' </summary>
    Public MustInherit Class QryBaseEdit

        Public Enum TableName
            ''' <summary>
            ''' ToString of each member is used as the SQL table name, so renaming a member changes
            ''' the table that queries hit.
            ''' </summary>
            DTXOF
            DTVEH
            DTFILE
            DTFAULT
            DTFERRY

            DTFLOTA
            DTDSK
            DTACT
            DTUSU

            DTORG
            DTMODEL
            DTREVISION
            DTREVTYPE
            DTREVMODEL
            DTREVVEH
        End Enum

        ''' <summary>
        ''' Protected Friend so that QryUpdate and QryInsert can call DoUpdate and DoInsert on it
        ''' directly.
        ''' </summary>
        Protected Friend qry As Ixtavex.DB.EditSQL
        Private m_user As UserInfo
        ''' <summary>
        ''' This constructor leaves qry unset. Derived classes build through the user and table
        ''' constructor, which creates it.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal user As UserInfo, ByVal tableName As TableName)
            Me.New()
            m_user = user
            ' The EditSQL is bound to the user's WorksDB, so it runs inside any transaction begun
            ' through a repository sharing that UserInfo.
            qry = New Ixtavex.DB.EditSQL(m_user.WorksDB)
            qry.Table = tableName.ToString
        End Sub

        ''' <summary>
        ''' Replaces the table name taken from the enum, so a query can target a table not listed in
        ''' TableName.
        ''' </summary>
        Public Property Table() As String
            Get
                Return qry.Table
            End Get
            Set(ByVal Value As String)
                qry.Table = Value
            End Set
        End Property
        Public Sub Clear()
            qry.Clear()
        End Sub

        Public Sub UpdateField(ByVal field As String, ByVal value As Object)
            ' Each call adds one column and its value to the pending insert or update. Clear
            ' removes them.
            qry.Add(field, value)
        End Sub
        ''' <summary>
        ''' Reads and writes the text of the EditSQL's where clause. Values for it come from
        ''' AddParam, not from this string.
        ''' </summary>
        Public Property Where() As String
            Get
                Return qry.Where.String
            End Get
            Set(ByVal Value As String)
                qry.Where.String = Value
            End Set
        End Property
        ''' <summary>
        ''' Adds a named value to the where clause of the shared EditSQL. Clear is called on the
        ''' EditSQL, and the shown code does not say whether that also removes these parameters.
        ''' </summary>
        Public Sub AddParam(ByVal name As String, ByVal value As Object)
            qry.Where.AddParam(name, value)
        End Sub

    End Class

    ''' <summary>
    ''' Wraps a QuerySQL on the user's WorksDB. Callers set Select, Where, AddParam, Order and
    ''' RecTop, then call Execute and read DataRows.
    ''' </summary>
    Public Class QrySelect
        Private qry As Ixtavex.DB.QuerySQL
        Private m_user As UserInfo
        Public Sub New(ByVal user As UserInfo, ByVal tableName As QryBaseEdit.TableName)
            MyBase.New()
            m_user = user
            qry = New Ixtavex.DB.QuerySQL(m_user.WorksDB)
            qry.FromTable = tableName.ToString
        End Sub
        ''' <summary>
        ''' Brackets are needed because Select is a Visual Basic keyword.
        ''' </summary>
        Public Property [Select]() As String
            Get
                Return qry.Select
            End Get
            Set(ByVal Value As String)
                qry.Select = Value
            End Set
        End Property
        Public Property Table() As String
            Get
                Return qry.FromTable
            End Get
            Set(ByVal Value As String)
                qry.FromTable = Value
            End Set
        End Property
        Public Property RecTop() As Integer
            Get
                Return qry.RecTop
            End Get
            Set(ByVal Value As Integer)
                qry.RecTop = Value
            End Set
        End Property
        Public Property Where() As String
            Get
                Return qry.Where.String
            End Get
            Set(ByVal Value As String)
                qry.Where.String = Value
            End Set
        End Property
        Public Property Order() As String
            Get
                Return qry.Order
            End Get
            Set(ByVal Value As String)
                qry.Order = Value
            End Set
        End Property
        Public Sub AddParam(ByVal name As String, ByVal value As Object)
            qry.Where.AddParam(name, value)
        End Sub

        Public Sub Execute()
            ' This runs directly on WorksDB. DataRows is only filled after Execute.
            m_user.WorksDB.DoQuery(qry)
        End Sub

        ''' <summary>
        ''' Returns the QuerySQL's ResultsRows, so a second Execute on the same instance decides
        ''' what this holds afterwards.
        ''' </summary>
        Public ReadOnly Property DataRows() As DataRowCollection
            Get
                Return qry.ResultsRows
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Unlike QrySelect, Execute runs through the DeleteSQL itself. m_user is read only in the
    ''' constructor, to bind the DeleteSQL to WorksDB.
    ''' </summary>
    Public Class QryDelete
        Private qry As Ixtavex.DB.DeleteSQL
        Private m_user As UserInfo
        Public Sub New(ByVal user As UserInfo, ByVal tableName As QryBaseEdit.TableName)
            MyBase.New()
            m_user = user
            qry = New Ixtavex.DB.DeleteSQL(m_user.WorksDB)
            qry.Table = tableName.ToString
        End Sub

        Public Property Table() As String
            Get
                Return qry.Table
            End Get
            Set(ByVal Value As String)
                qry.Table = Value
            End Set
        End Property
        Public Property Where() As String
            Get
                Return qry.Where.String
            End Get
            Set(ByVal Value As String)
                qry.Where.String = Value
            End Set
        End Property
        Public Sub AddParam(ByVal name As String, ByVal value As Object)
            qry.Where.AddParam(name, value)
        End Sub

        ''' <summary>
        ''' Deletes whatever rows Where and AddParam match on Table.
        ''' </summary>
        Public Sub Execute()
            qry.DoDelete()
        End Sub
    End Class

    ''' <summary>
    ''' Column values come from UpdateField, and the target rows come from Where and AddParam.
    ''' </summary>
    Public Class QryUpdate
        Inherits QryBaseEdit

#Region " Constructors "

        Public Sub New(ByVal user As UserInfo, ByVal tableName As QryBaseEdit.TableName)
            MyBase.New(user, tableName)
        End Sub

#End Region

        ''' <summary>
        ''' Named ExecuteUpdate rather than Execute, unlike the other query classes.
        ''' </summary>
        Public Sub ExecuteUpdate()
            qry.DoUpdate()
        End Sub
    End Class

    ''' <summary>
    ''' Collects the new row's columns through UpdateField before Execute.
    ''' </summary>
    Public Class QryInsert
        Inherits QryBaseEdit

#Region " Constructors "

        Public Sub New(ByVal user As UserInfo, ByVal tableName As QryBaseEdit.TableName)
            MyBase.New(user, tableName)
        End Sub
#End Region

        Public Sub Execute()
            qry.DoInsert()
        End Sub
    End Class

#End Region

End Class
End Namespace
