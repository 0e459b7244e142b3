' Holds one driver's entry for the per-driver infraction summary: a name, an optional external
' code, a card number and the list of that driver's infractions. The report builder creates it
' from the driver's data and fills it through AddInfraccion. Fleets use its Nombre to decide
' whether two instances are the same driver and should be merged.
Option Compare Text

Imports Obrator.DigitalReports.ResumenInfraccionesPorConductor

Namespace AdapterToResumenInfraccionesPorConductor

    Public Class ItemConductor
        Implements IConductor


#Region " Atributos "

        ''' <summary>
        ''' Created empty in the constructor and never replaced, so the list that Infracciones
        ''' returns is the same instance AddInfraccion appends to.
        ''' </summary>
        Private m_infracciones As List(Of IInfraccion)
        Private m_nombre As String
        Private m_ExternalCode As String
        Private m_CardNumber14 As String

#End Region

        Public ReadOnly Property Infracciones() As System.Collections.Generic.List(Of Obrator.DigitalReports.ResumenInfraccionesPorConductor.IInfraccion) Implements Obrator.DigitalReports.ResumenInfraccionesPorConductor.IConductor.Infracciones
            Get
                Return Me.m_infracciones
            End Get
        End Property

        Public ReadOnly Property Nombre() As String Implements Obrator.DigitalReports.ResumenInfraccionesPorConductor.IConductor.Nombre
            Get
                ' The card number is part of the name, so two drivers with the same name but
                ' different cards stay separate when fleets compare Nombre; with name "LARGE" and
                ' card "C1" this returns "LARGE C1".
                Return m_nombre & " " & m_CardNumber14
            End Get
        End Property

        Public ReadOnly Property NombreAndExternalCode() As String Implements Obrator.DigitalReports.ResumenInfraccionesPorConductor.IConductor.NombreAndExternalCode
            Get
                ' The code is appended in parentheses only when it is neither Nothing nor empty,
                ' e.g. "LARGE C1 (77)"; otherwise the plain Nombre is returned.
                If Me.HasExternalCode Then
                    Return Me.Nombre & " (" & Me.ExternalCode & ")"
                End If
                Return Me.Nombre
            End Get
        End Property

        Public ReadOnly Property HasExternalCode() As Boolean Implements Obrator.DigitalReports.ResumenInfraccionesPorConductor.IConductor.HasExternalCode
            Get
                Return Not (String.IsNullOrEmpty(Me.ExternalCode))
            End Get
        End Property


        Public ReadOnly Property ExternalCode() As String Implements Obrator.DigitalReports.ResumenInfraccionesPorConductor.IConductor.ExternalCode
            Get
                Return Me.m_ExternalCode
            End Get
        End Property

#Region " Métodos Públicos"


        Public Sub New(ByVal _nombre As String, ByVal _ExternalCode As String, ByVal _CardNumber14 As String)
            Me.m_nombre = _nombre
            Me.m_ExternalCode = _ExternalCode
            Me.m_CardNumber14 = _CardNumber14
            Me.m_infracciones = New List(Of IInfraccion)
        End Sub

        Public Sub AddInfraccion(ByVal infraccion As ItemInfraccion)
            Me.m_infracciones.Add(infraccion)
        End Sub

#End Region


    End Class

End Namespace
