' Checks the filter it was built with through a stored reference, so later edits to that filter
' are seen. The date check throws an ApplicationException with a resource message when FechaFinal
' is earlier than FechaInicio; equal dates pass. FechaMaxima returns FechaFinal.
Option Compare Text


Imports DigitalData
Imports System.ComponentModel
Imports Obrator.Filtros

Namespace Validators
Public Class ViewInfraccionesDetalladasValidator
    Implements Interfaces.IValidateViewInfraccionesDetalladas

    Private dataObject As InfraccionesDetalladas
    Public Sub New(ByVal dataObject As InfraccionesDetalladas)
        Me.dataObject = dataObject
    End Sub

    Public Sub ValidateConductor() Implements Interfaces.IValidateViewInfraccionesDetalladas.ValidateConductor

    End Sub

    Public Sub ValidateFechas() Implements Interfaces.IValidateViewInfraccionesDetalladas.ValidateFechas
        If Me.dataObject.FechaFinal < Me.dataObject.FechaInicio Then
            Throw New ApplicationException(My.Resources.mensajesValidacion.periodoFechasIncorrecto)
        End If
    End Sub

    Public ReadOnly Property FechaMaxima() As Date
        Get
            Return Me.dataObject.FechaFinal
        End Get
    End Property

End Class
End Namespace
