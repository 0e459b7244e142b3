' Reads and writes ModeloRefrijeracion entities in the DTMODELR table through the current user's
' WorksDB. Entities come from FindById, FindByName or CreateNew, and go back to the table through
' Save and Delete. Each write runs between TransBegin and TransEnd; a failure rolls back and is
' rethrown as an ApplicationException. Before an insert or update, CheckName checks the name's
' length and queries the table for the same name under another id. The nested Collection keeps at
' most one entity per id, and the shared Cache loads all rows into one Collection on first use or
' on request.
Imports System.Collections.Generic
Imports DigitalData.Modules.Logger
Imports DigitalData.Modules.Language
Imports Ixtavex.DB
Imports Ixtavex.common
Imports DigitalData.Dictionary

Namespace Dominio
    Public Class ModeloRefrijeracion
        ''' <summary>
        ''' The -1 initializer is the only source of the id for objects built by the private
        ''' constructor, so Ninguno ends up with id -1.
        ''' </summary>
        Private m_id As Integer = -1

        Private m_name As String = String.Empty
        Private m_enable As Boolean = True
        Private m_workHours As Integer = 0
        Private m_isSelected As Boolean

        ''' <summary>
        ''' Ninguno is a shared placeholder with id -1. Collection.FindById returns it for a missing
        ''' id, and IsNinguno compares against it.
        ''' </summary>
        Public Shared Ninguno As New ModeloRefrijeracion(-1, _
            Engine.Current.NingunoText, False, 0)
        ''' <summary>
        ''' Validation runs with id -1, so any existing row with the same name rejects the insert
        ''' before a transaction is opened.
        ''' </summary>
        Public Shared Function CreateNew(ByVal _name As String, ByVal _workHours As Integer, ByVal _enable As Boolean) As ModeloRefrijeracion
            If Not pCheckDades(-1, _name) Then Throw New ArgumentException("No valid data")

            Dim db As WorksDB = Engine.Current.User.WorksDB
            Try
                db.TransBegin()
                Dim cmd As New EditSQL(db)

                ' The new key is DoGetLastInt32 plus one, read inside the transaction. For
                ' example, a result of 12 gives the new row the id 13.
                Dim newId As Integer = db.DoGetLastInt32("DTMODELR", Fields.Id) + 1

                cmd.Table = Fields.Table
                cmd.Add(Fields.Id, newId)
                cmd.Add(Fields.Name, _name)
                cmd.Add(Fields.Enable, ConvertBooleanToYN(_enable))
                cmd.Add(Fields.WorkHours, _workHours)

                If Not cmd.DoInsert() Then
                    Throw New Exception("cmd.DoInsert")
                End If

                ' The commit happens before the re-read, so a failure in FindById cannot roll back
                ' the insert.
                db.TransEnd(True)

                ' FindById turns any error into Nothing, so the caller can get Nothing even though
                ' the row was committed.
                Return FindById(newId)
            Catch ex As Exception
                ' Any failure, including DoInsert returning False, rolls back and is rethrown with
                ' the table name prepended.
                db.TransEnd(False)
                Throw New ApplicationException("Insert failed at " & Fields.Table & ". " & ex.Message)
            End Try
        End Function

        ''' <summary>
        ''' Ids below 1, including Ninguno's -1, throw ArgumentException before any query runs.
        ''' </summary>
        Friend Shared Function FindById(ByVal _value As Integer) As ModeloRefrijeracion
            If _value = -1 Then Throw New ArgumentException("value")
            If _value < 1 Then Throw New ArgumentException("value")

            Dim db As WorksDB = Engine.Current.User.WorksDB
            Dim cmd As New QuerySQL(db)
            cmd.Select = "*"
            cmd.RecTop = 0
            cmd.FromTable = Fields.Table
            cmd.Where.String = String.Format("{0}=@p{0}", Fields.Id)
            cmd.Where.AddParam("p" & Fields.Id, _value)

            Try
                If Not cmd.DoQuery() Then
                    Throw New Exception("DoQuery")
                End If

                ' Only the first result row is mapped. A failed query, or any exception while
                ' mapping the row, is caught below and yields Nothing instead of throwing.
                Return New ModeloRefrijeracion(cmd.ResultsRows(0))
            Catch ex As Exception
                Return Nothing
            End Try
        End Function

        Friend Shared Function FindByName(ByVal _value As String) As ModeloRefrijeracion
            ' This guard sits outside the Try, so a blank name throws to the caller, and CheckName
            ' passes that exception on.
            If _value.Trim.Length < 1 Then Throw New ArgumentException("value")

            Dim db As WorksDB = Engine.Current.User.WorksDB
            Dim cmd As New QuerySQL(db)
            cmd.Select = "*"
            cmd.RecTop = 1
            cmd.FromTable = "DTMODELR"
            cmd.Where.String = String.Format("{0}=@p{0}", Fields.Name)
            cmd.Where.AddParam("p" & Fields.Name, _value)

            Try
                If Not cmd.DoQuery() Then
                    Throw New Exception("DoQuery")
                End If

                Return New ModeloRefrijeracion(cmd.ResultsRows(0))
            Catch ex As Exception
                Return Nothing
            End Try
        End Function

        ''' <summary>
        ''' Builds an entity from a query row. The selection flag is a UI-side state that is not
        ''' stored, so it always starts False.
        ''' </summary>
        Friend Sub New(ByVal _item As DataRow)
            m_id = fd.GetInt32(_item, Fields.Id)
            m_name = fd.GetString(_item, Fields.Name)
            m_enable = fd.GetBoolean(_item, Fields.Enable)
            m_workHours = fd.GetInt32(_item, Fields.WorkHours)
            m_isSelected = False
        End Sub

        ''' <summary>
        ''' The id parameter is never assigned, so m_id keeps its -1 initializer.
        ''' </summary>
        Private Sub New(ByVal _id As Integer, _
            ByVal _name As String, _
            ByVal _enable As Boolean, _
            ByVal _workHours As Integer)

            m_name = _name
            m_enable = _enable
            m_workHours = _workHours
        End Sub

        Public ReadOnly Property Id() As Integer
            Get
                Return m_id
            End Get
        End Property
        Public Property Name() As String
            Get
                Return m_name
            End Get
            Set(ByVal _value As String)
                m_name = _value
            End Set
        End Property
        Public Property WorkHours() As Integer
            Get
                Return m_workHours
            End Get
            Set(ByVal _value As Integer)
                m_workHours = _value
            End Set
        End Property
        Public Property Enable() As Boolean
            Get
                Return m_enable
            End Get
            Set(ByVal _value As Boolean)
                m_enable = _value
            End Set
        End Property
        Public Property IsSelected() As Boolean
            Get
                Return m_isSelected
            End Get
            Set(ByVal _value As Boolean)
                m_isSelected = _value
            End Set
        End Property
        Public ReadOnly Property IsNinguno() As Boolean
            Get
                ' True for any entity whose id is -1, not only the shared Ninguno instance.
                Return Ninguno.Id = Id
            End Get
        End Property

        Public Sub Save()
            ' Validates the current name against this entity's own id, so keeping its own
            ' unchanged name passes the check.
            If Not pCheckDades() Then Throw New ArgumentException("No valid data")

            Dim db As WorksDB = Engine.Current.User.WorksDB
            Dim cmd As New EditSQL(db)

            cmd.Table = Fields.Table
            cmd.Add(Fields.WorkHours, WorkHours)
            cmd.Add(Fields.Enable, ConvertBooleanToYN(Enable))
            cmd.Add(Fields.Name, Name)
            ' Only the row whose Id matches is updated. All three editable columns are written
            ' every time.
            cmd.Where.String = String.Format("{0}=@p{0}", Fields.Id)
            cmd.Where.AddParam("p" & Fields.Id, Id)

            Try
                db.TransBegin()

                If Not cmd.DoUpdate() Then
                    Throw New Exception("cmd.DoUpdate()")
                End If

                db.TransEnd(True)
            Catch ex As Exception
                db.TransEnd(False)
                Throw New ApplicationException("Update failed at " & cmd.Table & ". " & ex.Message)
            End Try
        End Sub

        Public Sub Delete()
            ' Refuses before touching the database, so an invalid Delete leaves no transaction
            ' open.
            If Not CanDelete() Then Throw New ApplicationException("Is not possible to delete")

            Dim db As WorksDB = Engine.Current.User.WorksDB
            Dim cmd As New DeleteSQL(db)

            cmd.Table = Fields.Table
            cmd.Where.String = String.Format("{0}=@p{0}", Fields.Id)
            cmd.Where.AddParam("p" & Fields.Id, Id)

            Try
                db.TransBegin()

                If Not cmd.DoDelete() Then
                    Throw New Exception("cmd.DoDelete()")
                End If

                db.TransEnd(True)
            Catch ex As Exception
                db.TransEnd(False)
                Throw New ApplicationException("Delete failed at " & cmd.Table & ". " & ex.Message)
            End Try
        End Sub

        Public Function CanDelete() As Boolean
            If Id < 1 Then Return False
            ' Deletion is allowed only when DataVEH.CountByModeloR reports no rows referring to
            ' this model.
            Return DataVEH.CountByModeloR(Me) = 0
        End Function

        Private Function pCheckDades() As Boolean
            Return pCheckDades(Id, Name)
        End Function
        Public Shared Function pCheckDades(ByVal _id As Integer, ByVal _Name As String) As Boolean
            If Not CheckName(_id, _Name) Then Return False
            Return True
        End Function


        ''' <summary>
        ''' The name passes only if its length is within MaxLen.Name and no other id uses it. For
        ''' example, a name held by id 7 fails for id 5 or for -1, but passes for id 7 itself.
        ''' </summary>
        Public Shared Function CheckName(ByVal _id As Integer, ByVal _name As String) As Boolean
            If Not Validate.Len(_name, MaxLen.Name) Then Return False

            Dim other As ModeloRefrijeracion = FindByName(_name)
            If _id = -1 AndAlso other IsNot Nothing Then Return False
            If _id <> -1 AndAlso other IsNot Nothing AndAlso other.Id <> _id Then Return False

            Return True
        End Function

        ''' <summary>
        ''' Holds loaded entities in insertion order and rejects non-positive ids and duplicate ids.
        ''' </summary>
        Public Class Collection
            Implements IDisposable

            Private m_items As List(Of ModeloRefrijeracion)

            Public Sub New()
                m_items = New List(Of ModeloRefrijeracion)
            End Sub
            Public Function Items() As ModeloRefrijeracion()
                Return m_items.ToArray()
            End Function
            Friend Sub Add(ByVal _item As DataRow)
                Dim aparell As New ModeloRefrijeracion(_item)
                ' FindById here resolves to Collection.FindById, which returns Ninguno when the id
                ' is absent, so a row is added only if its id is new.
                If aparell.Id > 0 AndAlso FindById(aparell.Id).IsNinguno() Then _
                m_items.Add(aparell)
            End Sub
            Public Sub Add(ByVal _item As ModeloRefrijeracion)
                If _item.Id > 0 AndAlso FindById(_item.Id).IsNinguno Then _
                m_items.Add(_item)
            End Sub
            ''' <summary>
            ''' Searches linearly in insertion order and returns Ninguno rather than Nothing when no
            ''' entity matches.
            ''' </summary>
            Public Function FindById(ByVal _value As Integer) As ModeloRefrijeracion
                For Each aparell As ModeloRefrijeracion In m_items
                    If aparell.Id = _value Then Return aparell
                Next
                Return (ModeloRefrijeracion.Ninguno)
            End Function

            ''' <summary>
            ''' The flag makes repeated Dispose calls harmless. After the first call m_items is
            ''' Nothing, so Items and Add can no longer be used.
            ''' </summary>
            Private disposedValue As Boolean = False        ' To detect redundant calls
            ' IDisposable
            Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
                If Not Me.disposedValue Then
                    If Not m_items Is Nothing Then
                        m_items.Clear()
                        m_items = Nothing
                    End If
                End If
                Me.disposedValue = True
            End Sub

#Region " IDisposable Support "
            ' Do not change or add Overridable to these methods.
            ' Put cleanup code in Dispose(ByVal disposing As Boolean).
            Public Overloads Sub Dispose() Implements IDisposable.Dispose
                Dispose(True)
                GC.SuppressFinalize(Me)
            End Sub
#End Region
        End Class

        Public Class Cache
            ''' <summary>
            ''' One Collection is shared by all callers. It is rebuilt lazily by All, or explicitly
            ''' by Refresh.
            ''' </summary>
            Private Shared m_collection As Collection

            Public Shared ReadOnly Property All(Optional ByVal _refresh As Boolean = False) As Collection
                Get
                    ' Loads on the first access, or whenever a caller passes True to force a
                    ' reload.
                    If m_collection Is Nothing OrElse _refresh Then Refresh()
                    Return m_collection
                End Get
            End Property
            Public Shared Sub Clear()
                If Not m_collection Is Nothing Then
                    ' The old Collection is disposed, so any reference a caller took earlier must
                    ' not be used after Clear or Refresh.
                    m_collection.Dispose()
                    m_collection = Nothing
                End If
            End Sub
            Public Shared Sub Refresh()
                Clear()

                Dim db As WorksDB = Engine.Current.User.WorksDB
                Dim cmd As New QuerySQL(db)
                cmd.Select = "*"
                cmd.RecTop = 0
                cmd.FromTable = "DTMODELR"


                m_collection = New Collection
                ' If the query fails, the cache holds an empty Collection rather than Nothing, so
                ' All will not retry until a refresh is requested.
                If cmd.DoQuery Then
                    Dim row As DataRow
                    For Each row In cmd.ResultsRows
                        m_collection.Add(row)
                    Next
                End If

            End Sub
        End Class

        Friend Class Fields
            Public Const Table As String = "DTMODELR"

            Public Const Id As String = "Id"
            Public Const Name As String = "Name"
            Public Const Enable As String = "Enable"
            Public Const WorkHours As String = "WorkHours"
        End Class

        Friend Class MaxLen
            ''' <summary>
            ''' CheckName passes this limit to Validate.Len to bound the Name column.
            ''' </summary>
            Public Const Name As Integer = 35
        End Class

    End Class
End Namespace
