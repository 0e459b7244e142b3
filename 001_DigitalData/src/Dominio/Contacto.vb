Option Strict On
Option Explicit On

Imports Ixtavex
Imports Ixtavex.DB
Imports DigitalData.Dictionary

Namespace Dominio
    Public Class Contacto
        Private m_id As Integer = -1
        Private m_name As String = String.Empty
        Private m_phoneNumber As String = String.Empty
        Private m_countryPhone As Country = Global.DigitalData.Dictionary.Country.Ninguno
        Private m_email As String = String.Empty
        Private m_isSelected As Boolean
        ''' <summary>
        ''' Sentinel contacts with ids -1 and -2 that no table row uses; their texts are read from
        ''' Engine.Current when Contacto is first used, so the engine must be available by then.
        ''' </summary>
        Public Shared NINGUNO As New Contacto(-1, Engine.Current.NingunoText, Country.Ninguno, String.Empty, String.Empty)
        Public Shared TODOS As New Contacto(-2, Engine.Current.TodosText, Country.Ninguno, String.Empty, String.Empty)

        ''' <summary>
        ''' Validates with id -1, so any existing row with the same name rejects the new contact
        ''' before anything is written.
        ''' </summary>
        Public Shared Function CreateNew(ByVal _name As String, _
                                      ByVal _countryPhone As Dictionary.Country, _
                                      ByVal _phoneNumber As String, _
                                      ByVal _EMail As String _
                                      ) As Contacto
            If Not pCheckDades(-1, _countryPhone, _phoneNumber, _EMail, _name) Then Throw New ArgumentException("name")
            Dim wdb As WorksDB = Engine.Current.User.WorksDB
            Try
                wdb.TransBegin()
                Dim cmd As New EditSQL(wdb)
                ' The new id is one above the value DoGetLastInt32 returns for the id column, and
                ' it is read inside the same transaction as the insert.
                Dim newId As Integer = wdb.DoGetLastInt32(Fields.Table, Fields.Id) + 1
                cmd.Table = Fields.Table
                cmd.Add(Fields.Id, newId)
                cmd.Add(Contacto.Fields.Name, _name)
                cmd.Add(Contacto.Fields.PhoneCountryId, _countryPhone.Code)
                cmd.Add(Contacto.Fields.EMail, _EMail)
                cmd.Add(Contacto.Fields.PhoneNumber, _phoneNumber)
                If Not cmd.DoInsert() Then Throw New Exception("cmd.DoInsert")
                wdb.TransEnd(True)
                ' Re-reads the committed row so the caller gets an instance built the same way as
                ' loaded rows, with the country resolved from its code.
                Return FindById(newId)
            Catch ex As Exception
                wdb.TransEnd(False)
                Throw New ApplicationException("Insert failed at " & Fields.Table & ". " & ex.Message)
            End Try
        End Function
        ''' <summary>
        ''' Ids below 1, which include both sentinels, are rejected because they never match a
        ''' stored row.
        ''' </summary>
        Friend Shared Function FindById(ByVal _value As Integer) As Contacto
            If _value = -1 Then Throw New ArgumentException("value")
            If _value < 1 Then Throw New ArgumentException("value")
            Dim wdb As WorksDB = Engine.Current.User.WorksDB
            With New QuerySQL(wdb)
                .Select = "*"
                .RecTop = 0
                .FromTable = Fields.Table
                .Where.String = String.Format("{0}=@p{0}", Fields.Id)
                .Where.AddParam("p" & Fields.Id, _value)
                ' Any exception, whether from a failed DoQuery or from reading the first result
                ' row, is swallowed and the function returns Nothing, so callers must test for
                ' Nothing.
                Try
                    If Not .DoQuery Then Throw New Exception("DoQuery")
                    Return New Contacto(.ResultsRows(0))
                Catch ex As Exception
                End Try
            End With
            Return DirectCast(Nothing, Contacto)
        End Function
        ''' <summary>
        ''' Exact-match lookup used by CheckName for uniqueness; a blank or whitespace-only name
        ''' throws, and Nothing means no row has that name or the query failed.
        ''' </summary>
        Friend Shared Function FindByName(ByVal _value As String) As Contacto
            If _value.Trim.Length < 1 Then Throw New ArgumentException("value")
            Dim wdb As WorksDB = Engine.Current.User.WorksDB
            With New QuerySQL(wdb)
                .Select = "*"
                .RecTop = 1
                .FromTable = "DTCONTACT"
                .Where.String = String.Format("{0}=@p{0}", Contacto.Fields.Name)
                .Where.AddParam("p" & Contacto.Fields.Name, _value)
                Try
                    If Not .DoQuery Then Throw New Exception("DoQuery")
                    Return New Contacto(.ResultsRows(0))
                Catch ex As Exception
                End Try
            End With
            Return DirectCast(Nothing, Contacto)
        End Function

        ''' <summary>
        ''' Builds a contact from a DTCONTACT row; the stored phoneCountryId code is turned back
        ''' into a Country through Country.FindByCode.
        ''' </summary>
        Friend Sub New(ByVal _item As DataRow)
            m_id = fd.GetInt32(_item, Fields.Id)
            m_name = fd.GetString(_item, Fields.Name)
            m_phoneNumber = fd.GetString(_item, Fields.PhoneNumber)
            m_countryPhone = Dictionary.Country.FindByCode(fd.GetInt32(_item, Fields.PhoneCountryId))
            m_email = fd.GetString(_item, Fields.EMail)
            m_isSelected = False
        End Sub
        Private Sub New(ByVal _id As Integer, ByVal _name As String, ByVal _countryPhone As Dictionary.Country, ByVal _phoneNumber As String, ByVal _email As String)
            m_id = _id
            m_name = _name
            m_phoneNumber = _phoneNumber
            m_countryPhone = _countryPhone
            m_email = _email
            m_isSelected = False
        End Sub

        '--------------------------------------------------------------------------------
        Public ReadOnly Property Id() As Integer
            Get
                Return m_id
            End Get
        End Property
        Public Property Name() As String
            Get
                Return m_name
            End Get
            Set(ByVal Value As String)
                m_name = Value
            End Set
        End Property
        Public Property CountryPhone() As Dictionary.Country
            Get
                Return m_countryPhone
            End Get
            Set(ByVal Value As Dictionary.Country)
                m_countryPhone = Value
            End Set
        End Property
        Public Property PhoneNumber() As String
            Get
                Return m_phoneNumber
            End Get
            Set(ByVal Value As String)
                m_phoneNumber = Value
            End Set
        End Property
        Public Property EMail() As String
            Get
                Return m_email
            End Get
            Set(ByVal Value As String)
                m_email = Value
            End Set
        End Property
        Public Property IsSelected() As Boolean
            Get
                Return m_isSelected
            End Get
            Set(ByVal Value As Boolean)
                m_isSelected = Value
            End Set
        End Property
        '--------------------------------------------------------------------------------
        Public Sub Save()
            ' Validates with the contact's own id, so keeping its current name passes the
            ' uniqueness check.
            If Not pCheckDades() Then Throw New ArgumentException("No valid data")
            Dim wdb As WorksDB = Engine.Current.User.WorksDB
            ' Updates the four editable columns of the row whose id matches; the id itself is
            ' never written.
            With New EditSQL(wdb)
                .Table = Fields.Table
                .Add(Fields.PhoneCountryId, CountryPhone.Code)
                .Add(Fields.EMail, EMail)
                .Add(Fields.Name, Name)
                .Add(Fields.PhoneNumber, PhoneNumber)
                .Where.String = String.Format("{0}=@p{0}", Fields.Id)
                .Where.AddParam("p" & Fields.Id, Id)
                Try
                    wdb.TransBegin()
                    If Not .DoUpdate() Then Throw New Exception("cmd.DoUpdate()")
                    wdb.TransEnd(True)
                Catch ex As Exception
                    wdb.TransEnd(False)
                    Throw New ApplicationException("Update failed at " & .Table & ". " & ex.Message)
                End Try
            End With
        End Sub
        Public Sub Delete()
            ' Rejects sentinels, unsaved ids and contacts still in use before any transaction is
            ' opened.
            If Not CanDelete() Then Throw New ApplicationException("Is not possible to delete")
            Dim wdb As WorksDB = Engine.Current.User.WorksDB
            With New DeleteSQL(wdb)
                .Table = Fields.Table
                .Where.String = String.Format("{0}=@p{0}", Fields.Id)
                .Where.AddParam("p" & Fields.Id, Id)
                Try
                    wdb.TransBegin()
                    If Not .DoDelete() Then Throw New Exception("cmd.DoDelete()")
                    wdb.TransEnd(True)
                Catch ex As Exception
                    wdb.TransEnd(False)
                    Throw New ApplicationException("Delete failed at " & .Table & ". " & ex.Message)
                End Try
            End With
        End Sub
        ''' <summary>
        ''' Compares ids only, so any instance with id -1 counts as NINGUNO, not just the shared
        ''' object.
        ''' </summary>
        Public Function IsNinguno() As Boolean
            Return m_id = NINGUNO.Id
        End Function
        Public Function IsTodos() As Boolean
            Return m_id = TODOS.Id
        End Function
        ''' <summary>
        ''' Deletion is allowed only for stored ids (1 or higher) that Flota.CountByContact reports
        ''' as unused.
        ''' </summary>
        Public Function CanDelete() As Boolean
            If Id < 1 Then Return False
            Return Flota.CountByContact(Me) = 0
        End Function

        Private Function pCheckDades() As Boolean
            Return pCheckDades(Id, CountryPhone, PhoneNumber, EMail, Name)
        End Function
        ''' <summary>
        ''' Checks run in order and stop at the first failure: the phone for its country, the
        ''' e-mail, the phone and e-mail together, then the name with its uniqueness.
        ''' </summary>
        Public Shared Function pCheckDades(ByVal _id As Integer, ByVal _countryPhone As Country, ByVal _phoneNumber As String, ByVal _email As String, ByVal _name As String) As Boolean
            If Not CheckPhoneNumber(_countryPhone, _phoneNumber) Then Return False
            If Not CheckEMail(_email) Then Return False
            If empty(_phoneNumber) AndAlso empty(_email) Then Return False
            If Not CheckName(_id, _name) Then Return False
            Return True
        End Function
        ''' <summary>
        ''' Pass -1 for a contact that is not yet stored. Example: renaming contact 5 to a name that
        ''' contact 7 already has fails, but saving contact 5 under its own name passes.
        ''' </summary>
        Public Shared Function CheckName(ByVal _id As Integer, ByVal _name As String) As Boolean
            ' The length is checked before the lookup because FindByName throws on a blank name.
            If Not Validate.Len(_name, Len.Name) Then Return False
            Dim other As Contacto = FindByName(_name)
            If _id = -1 AndAlso other IsNot Nothing Then Return False
            If _id <> -1 AndAlso other IsNot Nothing AndAlso other.Id <> _id Then Return False
            Return True
        End Function
        Public Shared Function CheckPhoneNumber(ByVal _country As Global.DigitalData.Dictionary.Country, ByVal _phoneNumber As String) As Boolean
            ' The phone number is mandatory: an empty value fails before the country-specific
            ' validation runs.
            If empty(_phoneNumber) Then Return False
            If Not Validate.PhoneNumber(_country, _phoneNumber) Then Return False
            Return True
        End Function
        Public Shared Function CheckEMail(ByVal _value As String) As Boolean
            ' E-mail is optional; an empty value passes, and a non-empty one must satisfy
            ' Validate.EMail within the 100-character limit.
            If empty(_value) Then Return True
            If Not Validate.EMail(_value, Len.EMail) Then Return False
            Return True
        End Function

        ''' <summary>
        ''' Column and table names shared by every query and command built in this class.
        ''' </summary>
        Friend Class Fields
            Public Const Table As String = "DTCONTACT"
            Public Const Id As String = "id"
            Public Const Name As String = "name"
            Public Const PhoneNumber As String = "phoneNumber"
            Public Const PhoneCountryId As String = "phoneCountryId"
            Public Const EMail As String = "eMail"
        End Class
        ''' <summary>
        ''' Maximum lengths that the validation methods pass to Validate.
        ''' </summary>
        Friend Class Len
            Public Const Name As Integer = 35
            Public Const PhoneNumber As Integer = 9
            Public Const EMail As Integer = 100
        End Class

        ''' <summary>
        ''' In-memory list of loaded contacts that skips sentinel ids and duplicate ids, and answers
        ''' lookups with a sentinel rather than Nothing.
        ''' </summary>
        Public Class Collection
            Implements IDisposable

            Private m_items As List(Of Contacto)
            Public Sub New()
                m_items = New List(Of Contacto)
            End Sub
            '--- 
            Public Function Items() As Contacto()
                Return m_items.ToArray
            End Function
            Friend Sub Add(ByVal _item As DataRow)
                Dim tmp As New Contacto(_item)
                ' A row is added only if its id is positive and not already present, because
                ' FindById returns NINGUNO for an unknown id. Example: adding id 3 twice keeps
                ' only the first instance.
                If tmp.Id > 0 AndAlso FindById(tmp.Id).IsNinguno Then
                    m_items.Add(tmp)
                End If
            End Sub
            Public Sub Add(ByVal _item As Contacto)
                ' Same rule as the DataRow overload: ids of 0 or below and repeated ids are
                ' ignored without an error.
                If _item.Id > 0 AndAlso FindById(_item.Id).IsNinguno Then
                    m_items.Add(_item)
                End If
            End Sub
            ''' <summary>
            ''' Resolves -1 and -2 to the shared sentinels, then scans the list in order; an unknown
            ''' id gives NINGUNO, never Nothing.
            ''' </summary>
            Public Function FindById(ByVal _id As Integer) As Contacto
                If _id = NINGUNO.Id Then Return NINGUNO
                If _id = TODOS.Id Then Return TODOS
                For Each item As Contacto In m_items
                    If item.Id = _id Then Return item
                Next
                Return NINGUNO
            End Function

#Region "IDisposable Support"
            Private disposedValue As Boolean = False        ' To detect redundant calls
            ' IDisposable
            Protected Overridable Sub Dispose(ByVal disposing As Boolean)
                If Not Me.disposedValue Then
                    If m_items IsNot Nothing Then
                        m_items.Clear()
                        m_items = Nothing
                    End If
                End If
                Me.disposedValue = True
            End Sub
#Region " Dispose "
            Public Sub Dispose() Implements IDisposable.Dispose
                ' Do not change this code.  
                ' Put cleanup code in Dispose(ByVal disposing As Boolean) above.
                Dispose(True)
                GC.SuppressFinalize(Me)
            End Sub
#End Region
#End Region
        End Class

        ''' <summary>
        ''' Shared, process-wide cache of all contacts, loaded lazily and replaced as a whole.
        ''' </summary>
        Public Class Cache
            Private Shared m_collection As Collection
            ''' <summary>
            ''' Loads the table the first time it is read or when _refresh is True; otherwise it
            ''' returns the same Collection instance.
            ''' </summary>
            Public Shared ReadOnly Property All(Optional ByVal _refresh As Boolean = False) As Collection
                Get
                    If m_collection Is Nothing OrElse _refresh Then Refresh()
                    Return m_collection
                End Get
            End Property
            ''' <summary>
            ''' Disposes the cached collection, so any reference obtained earlier from All is
            ''' emptied as well.
            ''' </summary>
            Public Shared Sub Clear()
                If m_collection IsNot Nothing Then
                    m_collection.Dispose()
                    m_collection = Nothing
                End If
            End Sub
            ''' <summary>
            ''' Reloads every row. The new Collection is created before the query runs, so if
            ''' DoQuery fails the cache stays empty but not Nothing, and All will not reload it
            ''' until a refresh is asked for.
            ''' </summary>
            Public Shared Sub Refresh()
                Clear()
                Dim wdb As WorksDB = Engine.Current.User.WorksDB
                With New QuerySQL(wdb)
                    .Select = "*"
                    .RecTop = 0
                    .FromTable = Fields.Table
                    m_collection = New Collection
                    If .DoQuery() Then
                        For Each item As DataRow In .ResultsRows
                            ' Goes through Collection.Add, so duplicate ids or ids of 0 or below
                            ' in the table are dropped.
                            m_collection.Add(item)
                        Next
                    End If
                End With
            End Sub

        End Class

    End Class

End Namespace
