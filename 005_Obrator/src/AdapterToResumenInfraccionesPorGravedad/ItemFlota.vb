' Holds one fleet's name and the flat list of infractions shown under it in the
' infractions-by-severity summary. Each infraction already carries its driver, so there is no
' per-driver grouping here. AddInfraccion appends without checking for duplicates, keeping
' insertion order.
Option Compare Text

Imports Obrator.DigitalReports.ResumenInfraccionesPorGravedad


Namespace AdapterToResumenInfraccionesPorGravedad

    Public Class ItemFlota
        Implements IFlota


#Region " Atributos "

        Private m_nombreFlota As String
        Private m_infracciones As List(Of IInfraccion)

#End Region

        Public ReadOnly Property Infracciones() As System.Collections.Generic.List(Of Obrator.DigitalReports.ResumenInfraccionesPorGravedad.IInfraccion) Implements Obrator.DigitalReports.ResumenInfraccionesPorGravedad.IFlota.Infracciones
            Get
                Return Me.m_infracciones
            End Get
        End Property

        Public ReadOnly Property NombreFlota() As String Implements Obrator.DigitalReports.ResumenInfraccionesPorGravedad.IFlota.NombreFlota
            Get
                Return Me.m_nombreFlota
            End Get
        End Property


#Region " Métodos Públicos "


        Public Sub New(ByVal _nombreFlota As String)
            Me.m_nombreFlota = _nombreFlota
            ' Created once here; Infracciones exposes this same list, which AddInfraccion fills.
            Me.m_infracciones = New List(Of IInfraccion)
        End Sub

        Public Sub AddInfraccion(ByVal infraccion As ItemInfraccion)
            Me.m_infracciones.Add(infraccion)
        End Sub

#End Region

    End Class

End Namespace
