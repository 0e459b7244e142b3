' Models a recorded vehicle revision read from the DTREVISION table and works out, from its
' TipoRevision, when the next revision and its warning fall due by date and by kilometres. LoadAll
' reads the revisions of every cached vehicle in an order that puts the newest revision for each
' vehicle and type first, and Collection.ExcludeOldRevisions relies on that order to keep only
' those newest entries. GetKmtrsRevisions and GetTimeRevisions then pick, for one enabled fleet,
' the entries whose distance or date warning has been reached. Collection lookups return the
' shared Ninguno placeholder, Id -1, instead of Nothing.
Imports Ixtavex.DB
Imports DigitalData.Dictionary

Namespace Dominio
    Public Class Revision : Implements IComparable
#Region "[ Private: Properties ]"
        Private m_id As Integer
        Private m_vehiculo As Vehiculo
        Private m_tipoRevision As TipoRevision
        Private m_fechaUltimaRevision As DateTime
        Private m_kmsUltimaRevision As Integer
        Private m_observaciones As String

        ''' <summary>
        ''' Returned by Collection.FindById on a miss; only its Id is set, to -1, and its vehicle
        ''' and revision type stay Nothing.
        ''' </summary>
        Public Shared Ninguno As New Revision
#End Region

#Region "[ Constructors ]"
        Public Sub New(ByVal id As Integer, ByVal vehiculo As Vehiculo, ByVal tipoRevision As TipoRevision, ByVal fechaUltimaRevision As DateTime, ByVal kmsUltimaRevision As Integer, ByVal observaciones As String)
            Me.m_id = id
            Me.m_vehiculo = vehiculo
            Me.m_tipoRevision = tipoRevision
            Me.m_fechaUltimaRevision = fechaUltimaRevision
            Me.m_kmsUltimaRevision = kmsUltimaRevision
            Me.m_observaciones = observaciones
        End Sub

        ''' <summary>
        ''' Private, so Ninguno is the only instance built this way.
        ''' </summary>
        Private Sub New()
            m_id = -1
        End Sub

        ''' <summary>
        ''' Friend, and used by LoadById and LoadAll; the column names come from Fields.
        ''' </summary>
        Friend Sub New(ByVal dataRow As DataRow)
            Me.New( _
            fd.GetInt32(dataRow, Fields.Id) _
            , fd.GetVehiculo(dataRow, Fields.IdVehicle) _
            , fd.GetTipoRevision(dataRow, Fields.IdRevision) _
            , fd.GetDate(dataRow, Fields.DateRevision) _
            , fd.GetInt32(dataRow, Fields.KmRevision) _
            , fd.GetString(dataRow, Fields.Comments))
        End Sub

        Public Sub New(ByVal id As Integer, ByVal p_vehiculo As Vehiculo, ByVal p_tipoRevision As TipoRevision)
            Me.New(id, p_vehiculo, p_tipoRevision, Date.MinValue, 0, String.Empty)
        End Sub
#End Region

#Region "[ IComparable ]"
        ''' <summary>
        ''' Compares by vehicle only, so two revisions of the same vehicle rank equal whatever their
        ''' type or date; obj must be a Revision, or DirectCast throws InvalidCastException.
        ''' </summary>
        Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
            With DirectCast(obj, Revision)
                Return Me.Vehiculo.CompareTo(.Vehiculo)
            End With
        End Function
#End Region

#Region "[ Public: Properties ]"
        Public Property Id() As Integer
            Get
                Return m_id
            End Get

            Set(ByVal value As Integer)
                m_id = value
            End Set
        End Property

        Public Property Vehiculo() As Vehiculo
            Get
                Return m_vehiculo
            End Get

            Set(ByVal value As Vehiculo)
                m_vehiculo = value
            End Set
        End Property

        Public Property TipoRevision() As TipoRevision
            Get
                Return m_tipoRevision
            End Get

            Set(ByVal value As TipoRevision)
                m_tipoRevision = value
            End Set
        End Property

        Public Property FechaUltimaRevision() As DateTime
            Get
                Return m_fechaUltimaRevision
            End Get

            Set(ByVal value As DateTime)
                m_fechaUltimaRevision = value
            End Set
        End Property

        Public Property KmsUltimaRevision() As Integer
            Get
                Return m_kmsUltimaRevision
            End Get

            Set(ByVal value As Integer)
                m_kmsUltimaRevision = value
            End Set
        End Property

        Public Property Observaciones() As String
            Get
                Return m_observaciones
            End Get

            Set(ByVal value As String)
                m_observaciones = value
            End Set
        End Property

        ''' <summary>
        ''' Date.MinValue means time revisions are off. Otherwise it adds the type's period count in
        ''' its unit, for example 2 Meses added to the last date; an undefined Periodo returns the
        ''' last date as is.
        ''' </summary>
        Public ReadOnly Property FechaProximaRevision() As DateTime
            Get
                If Not Me.m_tipoRevision.ActivarRevisionPorTiempo Then
                    Return Date.MinValue
                End If
                Select Case Me.m_tipoRevision.Periodo
                    Case TipoRevision.TiempoProximaRevision.Dias
                        Return Me.FechaUltimaRevision.AddDays(Me.m_tipoRevision.PeriodosProximaRevision)

                    Case TipoRevision.TiempoProximaRevision.Semanas
                        Return Me.FechaUltimaRevision.AddDays(7 * Me.m_tipoRevision.PeriodosProximaRevision)

                    Case TipoRevision.TiempoProximaRevision.Meses
                        Return Me.FechaUltimaRevision.AddMonths(Me.m_tipoRevision.PeriodosProximaRevision)

                    Case TipoRevision.TiempoProximaRevision.Años
                        Return Me.FechaUltimaRevision.AddYears(Me.m_tipoRevision.PeriodosProximaRevision)

                    Case Else
                        Return Me.FechaUltimaRevision
                End Select
            End Get
        End Property

        ''' <summary>
        ''' The same MinValue guard comes first because Date.MinValue.AddDays with a negative value
        ''' throws. Otherwise it subtracts DiasPreaviso, so a due date with DiasPreaviso 10 gives a
        ''' warning 10 days earlier.
        ''' </summary>
        Public ReadOnly Property FechaPreaviso() As DateTime
            Get
                If Not Me.m_tipoRevision.ActivarRevisionPorTiempo Then
                    Return Date.MinValue
                End If
                Return Me.FechaProximaRevision.AddDays(-Me.m_tipoRevision.DiasPreaviso)
            End Get
        End Property

        ''' <summary>
        ''' Zero doubles as "distance revisions off", and GetKmtrsRevisions tests for it; otherwise
        ''' the result is last km + interval, for example 20000 + 10000 = 30000.
        ''' </summary>
        Public ReadOnly Property KmsProximaRevision() As Integer
            Get
                If Not Me.m_tipoRevision.ActivarRevisionPorDistancia Then
                    Return 0
                End If
                Return Me.KmsUltimaRevision + Me.m_tipoRevision.KmProximaRevision
            End Get
        End Property

        ''' <summary>
        ''' Due km minus the warning margin, for example 30000 - 500 = 29500; returns 0 when
        ''' distance revisions are off.
        ''' </summary>
        Public ReadOnly Property KmsPreaviso() As Integer
            Get
                If Not Me.m_tipoRevision.ActivarRevisionPorDistancia Then
                    Return 0
                End If
                Return Me.KmsProximaRevision - Me.m_tipoRevision.KmsPreaviso
            End Get
        End Property

        ''' <summary>
        ''' True for any revision with Id -1, which includes Ninguno.
        ''' </summary>
        Public ReadOnly Property IsNinguno() As Boolean
            Get
                Return Me.Id = Revision.Ninguno.Id
            End Get
        End Property
#End Region

#Region "[ Public: Static Methods ]"
        ''' <summary>
        ''' Queries at most one row by Id on Engine.Current.User.WorksDB; returns Nothing, not
        ''' Ninguno, when the query fails or no row matches.
        ''' </summary>
        Public Shared Function LoadById(ByVal _id As Integer) As Revision
            Dim query As New QuerySQL(Engine.Current.User.WorksDB)
            With query
                .Select = "*"
                .RecTop = 1
                .FromTable = Fields.Table
                .Where.String = Fields.Id & " = " & _id
                If .DoQuery AndAlso .ResultsRows.Count = 1 Then
                    Return New Revision(.ResultsRows(0))
                End If
            End With
            Return Nothing
        End Function

        Public Shared Function LoadAll() As Collection
            Dim _collection As New Collection
            Dim _vehCollection As List(Of Vehiculo) = Vehiculo.Cache.All
            Dim query As QuerySQL
            ' Returns an empty collection without querying when no vehicles are cached, so the IN
            ' list below is never empty.
            If _vehCollection Is Nothing OrElse _vehCollection.Count = 0 Then Return _collection
            query = New QuerySQL(Engine.Current.User.WorksDB)
            With query
                .Select = "*"
                .RecTop = 0
                .FromTable = Fields.Table
                ' Limits the rows to cached vehicles; Vehiculo.Cache.GetIds with a comma separator
                ' supplies the IN list.
                .Where.String = Fields.IdVehicle & " In (" & Vehiculo.Cache.GetIds(","c) & ")"
                ' Groups rows by vehicle and then revision type, with the latest date and then the
                ' highest km first in each group; ExcludeOldRevisions depends on this order.
                .Order = Fields.IdVehicle & ", " & Fields.IdRevision & ", " & Fields.DateRevision & " DESC, " & Fields.KmRevision & " DESC"
                If .DoQuery Then
                    Dim i As Integer
                    For i = 0 To .ResultsRows.Count - 1
                        ' Rows with an Id of 0 or less, or an Id already added, are dropped by
                        ' Collection.Add.
                        _collection.Add(New Revision(.ResultsRows(i)))
                    Next
                End If
            End With

            Return _collection
        End Function
#End Region

#Region "[ Class Fields ]"
        Friend Class Fields
            Public Const Id As String = "Id"
            Public Const IdVehicle As String = "IdVehicle"
            Public Const IdRevision As String = "IdRevision"
            Public Const DateRevision As String = "DateRevision"
            Public Const KmRevision As String = "KmRevision"
            Public Const Comments As String = "Comments"
            Public Shared ReadOnly Table As String = "DTREVISION"
        End Class
#End Region

#Region "[ COLLECTION class ]"
        Public Class Collection : Implements IDisposable
            Private disposedValue As Boolean = False        ' To detect redundant calls
            Private m_items As New List(Of Revision)

#Region "[ Constructors ]"
            Public Sub New()

            End Sub
#End Region

#Region "[ Properties ]"
            ''' <summary>
            ''' Returns a new array each time; editing it does not change the collection.
            ''' </summary>
            Public ReadOnly Property Items() As Revision()
                Get
                    Return m_items.ToArray
                End Get
            End Property
#End Region

#Region "[ Public: Methods ]"
            ''' <summary>
            ''' Keeps only items with a positive Id that is not already present, so the first item
            ''' added with a given Id stays.
            ''' </summary>
            Public Sub Add(ByVal _item As Revision)
                If (_item.Id > 0) AndAlso Me.FindById(_item.Id).IsNinguno Then
                    m_items.Add(_item)
                End If
            End Sub

            ''' <summary>
            ''' Linear scan for the first match; a miss returns Ninguno, never Nothing.
            ''' </summary>
            Public Function FindById(ByVal _value As Integer) As Revision
                For Each item As Revision In m_items
                    If item.Id = _value Then
                        Return item
                    End If
                Next

                Return Revision.Ninguno
            End Function

            ''' <summary>
            ''' New collection holding the items whose vehicle BelongsTo the fleet, in their current
            ''' order.
            ''' </summary>
            Public Function FilterByFlota(ByVal _flota As Flota) As Collection
                Dim _collection As New Collection

                For Each _item As Revision In m_items
                    If _item.Vehiculo.BelongsTo(_flota) Then
                        _collection.Add(_item)
                    End If
                Next
                Return _collection
            End Function

            ''' <summary>
            ''' Returns empty for a fleet that is not enabled, and looks only at the newest revision
            ''' per vehicle and type. An entry is kept when distance revisions are on and the
            ''' vehicle's LastKm has reached KmsPreaviso: with KmsPreaviso 29500, LastKm 29500
            ''' qualifies and 29499 does not.
            ''' </summary>
            Public Function GetKmtrsRevisions(ByVal _flota As Flota) As Collection
                Dim _collection As New Collection
                If Not _flota.Enable Then Return _collection

                Dim oExcludeOldRevisions As Collection = Me.ExcludeOldRevisions
                For Each _item As Revision In oExcludeOldRevisions.Items
                    If Not _item.Vehiculo.BelongsTo(_flota) Then Continue For

                    If _item.KmsProximaRevision <> 0 AndAlso _item.Vehiculo.LastKm >= _item.KmsPreaviso Then
                        _collection.Add(_item)
                    End If
                Next
                Return _collection
            End Function

            Public Function GetTimeRevisions(ByVal _flota As Flota, ByVal _limitDate As Date) As Collection
                Dim _collection As New Collection
                ' The limit becomes midnight at the start of the following day, so a warning at
                ' any time on the limit date itself passes the < test below.
                _limitDate = _limitDate.Date.AddDays(1)
                ' This runs after the limit is adjusted, so a disabled fleet returns empty no
                ' matter what date is given.
                If Not _flota.Enable Then Return _collection

                Dim oExcludeOldRevisions As Collection = Me.ExcludeOldRevisions
                For Each _item As Revision In oExcludeOldRevisions.Items
                    If Not _item.Vehiculo.BelongsTo(_flota) Then Continue For

                    ' Constants.DateNull and Date.MinValue both count as no date; MinValue is what
                    ' FechaPreaviso returns when time revisions are off.
                    If _item.FechaPreaviso <> Constants.DateNull _
                    AndAlso _item.FechaPreaviso <> Date.MinValue _
                    AndAlso _item.FechaPreaviso < _limitDate Then
                        _collection.Add(_item)
                    End If
                Next
                Return _collection
            End Function

            ''' <summary>
            ''' Keeps the first item of each run of consecutive items that share both vehicle Id and
            ''' revision type Id. With LoadAll's order that first item is the newest; on any other
            ''' order only adjacent entries collapse. For example, the pairs (5,2), (5,2), (5,3),
            ''' (6,2) keep three items.
            ''' </summary>
            Public Function ExcludeOldRevisions() As Collection
                Dim _newItems As New Collection
                ' -1 as the starting key means the first item always differs and is kept, unless
                ' its vehicle and type Ids are both -1.
                Dim idVeh As Integer = -1
                Dim idResv As Integer = -1
                For Each _item As Revision In m_items
                    If (_item.Vehiculo.Id <> idVeh) OrElse (_item.TipoRevision.Id <> idResv) Then
                        idVeh = _item.Vehiculo.Id
                        idResv = _item.TipoRevision.Id
                        _newItems.Add(_item)
                    End If
                Next

                Return _newItems
            End Function
#End Region

#Region "[ IDisposable Support ]"

            ''' <summary>
            ''' Cleanup runs only once; the disposing flag is not consulted, since only the managed
            ''' list is released.
            ''' </summary>
            Protected Overridable Sub Dispose(ByVal disposing As Boolean)
                If Not Me.disposedValue Then
                    If Not m_items Is Nothing Then
                        m_items.Clear()
                        m_items = Nothing
                    End If
                End If
                Me.disposedValue = True
            End Sub

            ' This code added by Visual Basic to correctly implement the disposable pattern.
            Public Sub Dispose() Implements IDisposable.Dispose
                ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
                Dispose(True)
                GC.SuppressFinalize(Me)
            End Sub
#End Region
        End Class
#End Region
    End Class
End Namespace
