' Describes a revision type: whether revisions fall due by distance, by time or both, the interval
' for each, and how far ahead a warning starts, read from the DTREVTYPE table. Revision reads
' these values to compute its due dates and kilometres. LoadAll fills a Collection that keeps one
' entry per positive Id, and the nested Cache holds that collection in shared state, loading it
' the first time All is read. The shared Ninguno instance, Id -1, stands for "not found" in
' lookups.
Imports System
Imports System.Collections.Generic
Imports System.Data
Imports DigitalData.Dominio
Imports DigitalData.Dictionary
Imports Ixtavex.Common
Imports Ixtavex.DB

Namespace Dominio
	Public Class TipoRevision : Implements IEquatable(Of TipoRevision)

#Region "[ Enums ]"

		''' <summary>
		''' Stored as an integer in the TypeOfTime column; 0 means no time unit, and Ninguno and
		''' NoActivar are other names for that same 0.
		''' </summary>
		Public Enum TiempoProximaRevision
			UNDEFINED = 0
			Dias = 1
			Semanas = 2
			Meses = 3
			Años = 4
			' Names the program uses for "none".
			Ninguno = UNDEFINED
			NoActivar = UNDEFINED
		End Enum
#End Region

#Region "[ Class Fields ]"
		''' <summary>
		''' Column names used by the DataRow constructor, and the table LoadAll queries.
		''' </summary>
		Friend Class Fields
			Public Const Id As String = "Id"
			Public Const Name As String = "Name"
            Public Const Description As String = "Description"
            Public Const IsNextRevByDistance As String = "IsNextRevByDistance"
            Public Const IsNextRevByTime As String = "IsNextRevByTime"
            Public Const Distance As String = "Distance"
            Public Const UnitsOfTime As String = "UnitsOfTime"
            Public Const TypeOfTime As String = "TypeOfTime"
            Public Const KmsWarning As String = "KmsWarning"
            Public Const DaysWarning As String = "DaysWarning"
            Public Const EnabledYN As String = "EnabledYN"
			Public Const GenerateWarnings As String = "GenerateWarnings"
            Public Const EnviarAvisosYN As String = "EnviarAvisosYN"
			Public Shared ReadOnly Table As String = "DTREVTYPE"
		End Class
#End Region
#Region "[ Class Len ]"
		Public Class Len
			Public Const Name As Integer = 45
		End Class
		#End Region

#Region "[ Private: Properties ]"
		Private m_id As Integer
        Private m_nombre As String = String.Empty
        Private m_enviarAvisos As Boolean = False
        Private m_descripcion As String = String.Empty
		Private m_activarRevisionPorDistancia As Boolean
		Private m_activarRevisionPorTiempo As Boolean
		Private m_kmProximaRevision As Integer
		Private m_periodosProximaRevision As Integer
		Private m_periodo As TiempoProximaRevision
		Private m_kmsPreaviso As Integer
		Private m_diasPreaviso As Integer

        ''' <summary>
        ''' Every instance, Ninguno included, starts with its own empty model collection and lists;
        ''' nothing in this class fills them.
        ''' </summary>
        Private m_modelos As New ModeloVehiculo.Collection
        Private m_selectedModelos As New List(Of ModeloVehiculo)
        Private m_vehiculos As New List(Of Vehiculo)
        Private m_selectedVehiculos As New List(Of Vehiculo)
		Private m_isSelected As Boolean
		
		''' <summary>
		''' ReadOnly fixes only the reference; its properties, Id included, can still be set.
		''' </summary>
		Public Shared ReadOnly Ninguno As New TipoRevision
#End Region

#Region "[ Constructors ]"
        ''' <summary>
        ''' Values are stored exactly as given, with no range checks, so a zero or negative interval
        ''' is kept.
        ''' </summary>
        Public Sub New( _
        ByVal id As Integer _
        , ByVal nombre As String _
        , ByVal descripcion As String _
        , ByVal activarRevisionPorDistancia As Boolean _
        , ByVal activarRevisionPorTiempo As Boolean _
        , ByVal kmProximaRevision As Integer _
        , ByVal periodosProximaRevision As Integer _
        , ByVal periodo As TiempoProximaRevision _
        , ByVal kmsPreaviso As Integer _
        , ByVal diasPreaviso As Integer _
        , ByVal enviarAvisos As Boolean)

            Me.m_id = id
            Me.m_nombre = nombre
            Me.m_descripcion = descripcion
            Me.m_activarRevisionPorDistancia = activarRevisionPorDistancia
            Me.m_activarRevisionPorTiempo = activarRevisionPorTiempo
            Me.m_kmProximaRevision = kmProximaRevision
            Me.m_periodosProximaRevision = periodosProximaRevision
            Me.m_periodo = periodo
            Me.m_kmsPreaviso = kmsPreaviso
            Me.m_diasPreaviso = diasPreaviso
            Me.m_enviarAvisos = enviarAvisos
        End Sub

        ''' <summary>
        ''' Friend, and called by Collection.Add(DataRow). TypeOfTime is cast to the enum without
        ''' validation, so an integer outside 0 to 4 is kept, and Revision's due-date logic then
        ''' treats it like an undefined period.
        ''' </summary>
        Friend Sub New(ByVal _item As System.Data.DataRow)
            Me.New( _
            fd.GetInt32(_item, Fields.Id) _
            , fd.GetString(_item, Fields.Name) _
            , fd.GetString(_item, Fields.Description) _
            , fd.GetBoolean(_item, Fields.IsNextRevByDistance) _
            , fd.GetBoolean(_item, Fields.IsNextRevByTime) _
            , fd.GetInt32(_item, Fields.Distance) _
            , fd.GetInt32(_item, Fields.UnitsOfTime) _
            , CType(fd.GetInt32(_item, Fields.TypeOfTime), TiempoProximaRevision) _
            , fd.GetInt32(_item, Fields.KmsWarning) _
            , fd.GetInt32(_item, Fields.DaysWarning) _
            , fd.GetBoolean(_item, Fields.EnviarAvisosYN))
        End Sub

        ''' <summary>
        ''' Id -1 makes the instance report IsNinguno; Ninguno itself is built this way.
        ''' </summary>
        Public Sub New()
            Me.Id = -1
        End Sub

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

		Public Property Nombre() As String
			Get
				Return m_nombre
			End Get
			Set(ByVal value As String)
				m_nombre = value
			End Set
		End Property
        Public Property EnviarAvisos() As Boolean
            Get
                Return m_enviarAvisos
            End Get
            Set(ByVal value As Boolean)
                m_enviarAvisos = value
            End Set
        End Property

		Public Property Descripcion() As String
			Get
				Return m_descripcion
			End Get
			Set(ByVal value As String)
				m_descripcion = value
			End Set
		End Property
		
		Public Property ActivarRevisionPorDistancia() As Boolean
			Get
				Return m_activarRevisionPorDistancia
			End Get
			Set(ByVal value As Boolean)
				m_activarRevisionPorDistancia = value
			End Set
		End Property
		
		Public Property ActivarRevisionPorTiempo() As Boolean
			Get
				Return m_activarRevisionPorTiempo
			End Get
			Set(ByVal value As Boolean)
				m_activarRevisionPorTiempo = value
			End Set
		End Property
		
		Public Property KmProximaRevision() As Integer
			Get
				Return m_kmProximaRevision
			End Get
			Set(ByVal value As Integer)
				m_kmProximaRevision = value
			End Set
		End Property
		
		Public Property PeriodosProximaRevision() As Integer
			Get
				Return m_periodosProximaRevision
			End Get
			Set(ByVal value As Integer)
				m_periodosProximaRevision = value
			End Set
		End Property
		
		Public Property Periodo() As TiempoProximaRevision
			Get
				Return m_periodo
			End Get
			Set(ByVal value As TiempoProximaRevision)
				m_periodo = value
			End Set
		End Property
		
		Public Property KmsPreaviso() As Integer
			Get
				Return m_kmsPreaviso
			End Get
			Set(ByVal value As Integer)
				m_kmsPreaviso = value
			End Set
		End Property
		
		Public Property DiasPreaviso() As Integer
			Get
				Return m_diasPreaviso
			End Get
			Set(ByVal value As Integer)
				m_diasPreaviso = value
			End Set
		End Property

		''' <summary>
		''' Empty when neither distance nor time revisions are on. The km value is formatted with
		''' "n0", so thousands separators follow the current culture, and the period is the enum
		''' name in lower case, for example Meses becomes "meses".
		''' </summary>
		Public ReadOnly Property PeriodicidadRevisiones() As String
			Get
                Dim strResult As String = String.Empty

                If Me.ActivarRevisionPorDistancia AndAlso Me.ActivarRevisionPorTiempo Then
                    strResult = String.Format(My.Resources.Dominio.RevisionPorDistYTiempoKmsFormat, Me.KmProximaRevision.ToString("n0"), Me.PeriodosProximaRevision, Me.Periodo.ToString.ToLower)
                ElseIf Me.ActivarRevisionPorDistancia Then
                    strResult = String.Format(My.Resources.Dominio.RevisionPorDistanciaNKmsFormat, Me.KmProximaRevision.ToString("n0"))
                ElseIf Me.ActivarRevisionPorTiempo Then
                    strResult = String.Format(My.Resources.Dominio.RevisionPorTiempoKmsFormat, Me.PeriodosProximaRevision, Me.Periodo.ToString.ToLower)
                End If

                Return strResult
			End Get
		End Property
		
        Public Property Modelos() As ModeloVehiculo.Collection
            Get
                Return m_modelos
            End Get
            Set(ByVal value As ModeloVehiculo.Collection)
                m_modelos = value
            End Set
        End Property
		Public Property ModelosSelected() As List(Of ModeloVehiculo)
			Get
				Return m_selectedModelos
			End Get
			Set(ByVal value As List(Of ModeloVehiculo))
				m_selectedModelos = value
			End Set
		End Property

        Public Property Vehiculos() As List(Of Vehiculo)
            Get
                Return m_vehiculos
            End Get
            Set(ByVal value As List(Of Vehiculo))
                m_vehiculos = value
            End Set
        End Property
        Public Property VehiculosSelected() As List(Of Vehiculo)
            Get
                Return m_selectedVehiculos
            End Get
            Set(ByVal value As List(Of Vehiculo))
                m_selectedVehiculos = value
            End Set
        End Property
        Public Property IsSelected() As Boolean
            Get
                Return m_isSelected
            End Get
            Set(ByVal value As Boolean)
                m_isSelected = value
            End Set
        End Property

		''' <summary>
		''' Compares Ids only, so any instance with Id -1 counts as Ninguno.
		''' </summary>
		Public ReadOnly Property IsNinguno() As Boolean
			Get
				Return (Me.Id = TipoRevision.Ninguno.Id)
			End Get
		End Property
#End Region

#Region "[ Public: Shared Methods ]"
		
		''' <summary>
		''' Equality is by Id alone; List(Of TipoRevision).Contains and IndexOf use this through
		''' IEquatable, so two types with the same Id but different settings match.
		''' </summary>
		Public Overloads Function Equals(ByVal other As TipoRevision) As Boolean Implements System.IEquatable(Of TipoRevision).Equals
			Return Me.Id = other.Id
		End Function
		
		''' <summary>
		''' Reads every row of DTREVTYPE on Engine.Current.User.WorksDB; when the query fails, an
		''' empty collection is returned, not Nothing.
		''' </summary>
		Public Shared Function LoadAll() As Collection
			Dim _collection As New Collection
            Dim query As QuerySQL = New QuerySQL(Engine.Current.User.WorksDB)
			With query
                .Select = "*"
                .RecTop = 0
				.FromTable = Fields.Table
                If .DoQuery Then
                    ' Each row is filtered by Collection.Add, so Ids of 0 or less and repeated Ids
                    ' are left out.
                    For Each _item As DataRow In .ResultsRows
                        _collection.Add(_item)
                    Next
				End If
			End With

			Return _collection
		End Function
#End Region

#Region "[ COLLECTION class ]"
		Public Class Collection : Implements IDisposable
            Private disposedValue As Boolean = False        ' To detect redundant calls
            Private m_items As New List(Of TipoRevision)

            Public Sub New()

			End Sub
			
            ''' <summary>
            ''' Returns a copy as an array; changing it leaves the collection unchanged.
            ''' </summary>
            Public ReadOnly Property Items() As TipoRevision()
                Get
                    Return m_items.ToArray
                End Get
            End Property

			''' <summary>
			''' Goes through the TipoRevision overload, so the same Id rules apply to rows.
			''' </summary>
			Public Sub Add(ByVal _item As System.Data.DataRow)
                Me.Add(New TipoRevision(_item))
            End Sub
			
			''' <summary>
			''' Skips Ids of 0 or less and Ids already present, keeping the first; for example, Ids
			''' 4, 4 and -1 leave one item.
			''' </summary>
			Public Sub Add(ByVal _item As TipoRevision)
                If (_item.id > 0) AndAlso Me.FindById(_item.Id).IsNinguno Then
                    m_items.Add(_item)
                End If
			End Sub
			
			''' <summary>
			''' Linear scan for the first match; a miss returns Ninguno, never Nothing.
			''' </summary>
			Public Function FindById(ByVal _value As Integer) As TipoRevision
				For Each item As TipoRevision In m_items
					If item.Id = _value Then
                        Return item
                    End If
                Next

				Return TipoRevision.Ninguno
			End Function
			
            ''' <summary>
            ''' Cleanup runs once; afterwards the list is Nothing.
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
		End Class
#End Region

        Public Class Cache : Implements IDisposable
            ''' <summary>
            ''' Shared by all Cache instances and the Shared members; Nothing means not loaded yet.
            ''' </summary>
            Private Shared m_collection As Collection
            Private disposedValue As Boolean = False        ' To detect redundant calls

            ''' <summary>
            ''' Loads on first read or when _refresh is True; otherwise it returns the same
            ''' collection object.
            ''' </summary>
            Public Shared ReadOnly Property All(Optional ByVal _refresh As Boolean = False) As Collection
                Get
                    If (m_collection Is Nothing) OrElse _refresh Then
                        Refresh()
                    End If
                    Return m_collection
                End Get
            End Property

            ''' <summary>
            ''' Clear runs before loading, so if LoadAll throws, the cache stays Nothing and the
            ''' next read of All retries.
            ''' </summary>
            Public Shared Sub Refresh()
                Clear()
                m_collection = TipoRevision.LoadAll
            End Sub

            Public Shared Sub Clear()
                ' Let go, not disposed: a caller may still hold the collection All returned.
                m_collection = Nothing
            End Sub

            ''' <summary>
            ''' Disposing any Cache instance drops the shared collection for all callers, and the
            ''' next read of All loads it again.
            ''' </summary>
            Protected Overridable Sub Dispose(ByVal disposing As Boolean)
                If Not Me.disposedValue Then
                    Clear()
                End If
                Me.disposedValue = True
            End Sub

#Region " IDisposable Support "
            ' This code added by Visual Basic to correctly implement the disposable pattern.
            Public Sub Dispose() Implements IDisposable.Dispose
                ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
                Dispose(True)
                GC.SuppressFinalize(Me)
            End Sub
#End Region
        End Class
	End Class
End Namespace
