Imports DigitalRules

Namespace DigitalReports

    ''' <summary>
    ''' One driver of the detailed-infringements report: who he is and the infringement manager
    ''' built on his activities. The infringements are computed once, on first use.
    ''' </summary>
    Public Class ItemInfraccionAdapter

        Private m_IdFlota As Integer
        Private m_Flota As String
        Private m_Nombre As String
        Private m_ExternalCode As String
        Private m_Tarjeta As String
        Private m_Gestor As GestorInfracciones
        Private m_Infracciones As List(Of Infraccion)

        Public Sub New(ByVal idFlota As Integer, ByVal flota As String, ByVal nombre As String, ByVal externalCode As String, ByVal tarjeta As String, ByVal gestor As GestorInfracciones)
            m_IdFlota = idFlota
            m_Flota = flota
            m_Nombre = nombre
            m_ExternalCode = externalCode
            m_Tarjeta = tarjeta
            m_Gestor = gestor
        End Sub

        Public ReadOnly Property IdFlota() As Integer
            Get
                Return m_IdFlota
            End Get
        End Property

        Public ReadOnly Property Flota() As String
            Get
                Return m_Flota
            End Get
        End Property

        Public ReadOnly Property Nombre() As String
            Get
                Return m_Nombre
            End Get
        End Property

        ''' <summary>The name followed by the external code in brackets when there is one.</summary>
        Public ReadOnly Property NombreAndExternalCode() As String
            Get
                If String.IsNullOrEmpty(m_ExternalCode) Then Return m_Nombre
                Return String.Format("{0} ({1})", m_Nombre, m_ExternalCode)
            End Get
        End Property

        Public ReadOnly Property Tarjeta() As String
            Get
                Return m_Tarjeta
            End Get
        End Property

        ''' <summary>The driver's infringements, in the manager's order.</summary>
        Public ReadOnly Property ResumenDeInfracciones() As List(Of Infraccion)
            Get
                If m_Infracciones Is Nothing Then
                    m_Infracciones = If(m_Gestor.getInfracciones(), New List(Of Infraccion))
                End If
                Return m_Infracciones
            End Get
        End Property

        ''' <summary>The driver's working days: the periods between daily rests.</summary>
        Public ReadOnly Property PeriodosDescansoDiario() As List(Of Periodo)
            Get
                Return If(m_Gestor.PeriodosDescansoDiario, New List(Of Periodo))
            End Get
        End Property

    End Class

End Namespace
