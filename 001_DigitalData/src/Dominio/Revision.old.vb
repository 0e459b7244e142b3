' Holds one recorded revision of a vehicle and works out, from its TipoRevision settings, the next
' due date, the next due kilometres and when each warning starts. Each derived property reads
' m_tipoRevision at the moment it is called, so changing the revision type or the last-revision
' values changes the results straight away. Instances are ordered by their vehicle through
' CompareTo.
Namespace Dominio
    Public Class oldRevision : Implements IComparable
        Private m_id As Integer
        Private m_vehiculo As Vehiculo
        Private m_tipoRevision As TipoRevision
        Private m_fechaUltimaRevision As DateTime
        Private m_kmsUltimaRevision As Integer
        Private m_observaciones As String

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
        ''' Returns Date.MinValue when time-based revisions are off. Otherwise it adds
        ''' PeriodosProximaRevision units of Periodo to the last date, so Semanas with 3 periods
        ''' gives 21 days later. m_tipoRevision must be set first, and the Protected constructor
        ''' does not set it.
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
                        ' AddMonths keeps the day of the month when it exists in the target month
                        ' and otherwise moves to that month's last day.
                        Return Me.FechaUltimaRevision.AddMonths(Me.m_tipoRevision.PeriodosProximaRevision)

                    Case TipoRevision.TiempoProximaRevision.Años
                        Return Me.FechaUltimaRevision.AddYears(Me.m_tipoRevision.PeriodosProximaRevision)

                    ' An undefined or unknown Periodo leaves the last revision date unchanged.
                    Case Else
                        Return Me.FechaUltimaRevision
                End Select
            End Get
        End Property

        ''' <summary>
        ''' The MinValue check is repeated here because subtracting days from Date.MinValue throws
        ''' ArgumentOutOfRangeException. With the next revision 30 days after the last one and
        ''' DiasPreaviso 7, the warning date is 23 days after the last revision.
        ''' </summary>
        Public ReadOnly Property FechaPreaviso() As DateTime
            Get
                If Not m_tipoRevision.ActivarRevisionPorTiempo Then
                    Return Date.MinValue
                End If
                Return Me.FechaProximaRevision.AddDays(-m_tipoRevision.DiasPreaviso)
            End Get
        End Property

        ''' <summary>
        ''' Returns 0 when distance revisions are off; otherwise the last km plus the interval, for
        ''' example 40000 + 15000 = 55000.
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
        ''' Kilometre at which the warning starts: with 55000 due and KmsPreaviso 1000 it is 54000.
        ''' </summary>
        Public ReadOnly Property KmsPreaviso() As Integer
            Get
                If Not Me.m_tipoRevision.ActivarRevisionPorDistancia Then
                    Return 0
                End If
                Return Me.KmsProximaRevision - Me.m_tipoRevision.KmsPreaviso
            End Get
        End Property

        Public Sub New(ByVal id As Integer, ByVal vehiculo As Vehiculo, ByVal tipoRevision As TipoRevision, ByVal fechaUltimaRevision As DateTime, ByVal kmsUltimaRevision As Integer, ByVal observaciones As String)
            Me.m_id = id
            Me.m_vehiculo = vehiculo
            Me.m_tipoRevision = tipoRevision
            Me.m_fechaUltimaRevision = fechaUltimaRevision
            Me.m_kmsUltimaRevision = kmsUltimaRevision
            Me.m_observaciones = observaciones
        End Sub

        ''' <summary>
        ''' Starts with no last revision: Date.MinValue, 0 km and empty observations.
        ''' </summary>
        Public Sub New(ByVal id As Integer, ByVal p_vehiculo As Vehiculo, ByVal p_tipoRevision As TipoRevision)
            Me.New(id, p_vehiculo, p_tipoRevision, Date.MinValue, 0, String.Empty)
        End Sub

        Protected Sub New()
        End Sub

        Friend Class Fields
            Public Const Id As String = "Id"
            ''' <summary>
            ''' Shared but not ReadOnly, so the table name can be reassigned while the program runs.
            ''' </summary>
            Public Shared Table As String = "DTREVISION"
        End Class

        ''' <summary>
        ''' Orders only by vehicle, passing the comparison to Vehiculo.CompareTo; DirectCast throws
        ''' InvalidCastException when obj is not an oldRevision.
        ''' </summary>
        Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
            With DirectCast(obj, oldRevision)
                Return Me.Vehiculo.CompareTo(.Vehiculo)
            End With
        End Function
    End Class
End Namespace
