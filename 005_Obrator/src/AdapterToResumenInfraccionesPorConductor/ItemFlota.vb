' Groups the drivers of one fleet for the per-driver summary and keeps a single entry per driver.
' AddConductor merges an incoming driver into an existing one with the same Nombre by copying its
' infractions over. It appends the incoming driver only when no match exists, so the list keeps
' first-arrival order.
Option Compare Text

Imports Obrator.DigitalReports.ResumenInfraccionesPorConductor
Imports Obrator.DigitalReports
Imports DigitalData.Dominio

Namespace AdapterToResumenInfraccionesPorConductor

    Public Class ItemFlota
        Implements IFlota


#Region " Atributos "

        Private m_conductores As List(Of IConductor)
        Private m_nombre As String

#End Region


        Public ReadOnly Property Conductores() As System.Collections.Generic.List(Of Obrator.DigitalReports.ResumenInfraccionesPorConductor.IConductor) Implements Obrator.DigitalReports.ResumenInfraccionesPorConductor.IFlota.Conductores
            Get
                Return Me.m_conductores
            End Get
        End Property

        Public ReadOnly Property Nombre() As String Implements Obrator.DigitalReports.ResumenInfraccionesPorConductor.IFlota.Nombre
            Get
                Return Me.m_nombre
            End Get
        End Property

#Region " Métodos Públicos"


        Public Sub New(ByVal _nombre As String)
            Me.m_nombre = _nombre
            Me.m_conductores = New List(Of IConductor)
        End Sub

        Public Sub AddConductor(ByVal conductor As ItemConductor)
            Dim esteConductor As ItemConductor
            For Each esteConductor In Me.m_conductores
                ' Option Compare Text makes this comparison case-insensitive; since Nombre
                ' includes the card number, both name and card must match for a merge.
                If esteConductor.Nombre = conductor.Nombre Then
                    Dim laInfraccion As ItemInfraccion
                    For Each laInfraccion In conductor.Infracciones
                        esteConductor.AddInfraccion(laInfraccion)
                    Next
                    ' Once its infractions are copied, the incoming instance is not kept.
                    Exit Sub
                End If
            Next
            Me.m_conductores.Add(conductor)
        End Sub


#End Region


    End Class
End Namespace
