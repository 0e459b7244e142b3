' Builds an infraction manager from a file name or from already loaded activity, disc, condition
' and place collections, and also carries the company's country into the base constructor. It
' reuses FECHA_INICIO_REGLAMENTO_561_2019 as its start date, the same constant as the 2019
' manager, but calls AplicarValoresReglamento561_CIRCULAR_2020_08_20 on Rules.getInstancia
' instead. The shorter collection overload forwards to the longer one with
' _AfegirDescans3DiesFicticiAlFinal set to True. Each path makes the Rules call only after the
' base constructor has run.
Imports DigitalTacho.FileTGD.Dictionary
Imports DigitalTacho.FileTGD
Imports DigitalTacho.Dictionary
Imports DigitalTacho.Tools
Imports System.Collections.Generic

Public Class GestorInfracciones561_2020
    Inherits GestorInfraccionesBase

#Region "Constructores"

    Sub New(ByVal fileName As String, unificarDescansos As Boolean,
            _IslasInferior2300M2 As Boolean, _CountryCompany As Country, excludeNonCriticalSections As Boolean, _AnalizarTodosLosDiscos As Boolean,
            _FechaMaxima As Date)
        ' _CountryCompany goes into the base slot that the 2010, 2013 and 2019 managers fill with
        ' Nothing.
        MyBase.New(fileName, unificarDescansos, _IslasInferior2300M2, _CountryCompany, excludeNonCriticalSections, GestorInfracciones.FECHA_INICIO_REGLAMENTO_561_2019, _FechaMaxima, _AnalizarTodosLosDiscos)
        Rules.getInstancia.AplicarValoresReglamento561_CIRCULAR_2020_08_20()
    End Sub

    Sub New(ByVal timeCol As DigitalTacho.Dictionary.TimeActivityCollection,
            ByVal discs As DigitalTacho.Dictionary.DiscCollection,
            ByVal unificarDescansos As Boolean, ByVal _IslasInferior2300M2 As Boolean, _CountryCompany As Country,
            ByVal specs As List(Of SpecificConditionPeriod), _Places As PlaceCollection, ByVal _AnalizarTodosLosDiscos As Boolean,
            _FechaMaxima As Date)

        ' Delegation sends _CountryCompany on unchanged and lets the target constructor make the
        ' single Rules call.
        Me.New(timeCol, discs, unificarDescansos, _IslasInferior2300M2, _CountryCompany, specs, _Places, _AnalizarTodosLosDiscos, True, _FechaMaxima)
    End Sub

    Sub New(ByVal timeCol As DigitalTacho.Dictionary.TimeActivityCollection,
                    ByVal discs As DigitalTacho.Dictionary.DiscCollection,
                    ByVal unificarDescansos As Boolean, ByVal _IslasInferior2300M2 As Boolean, _CountryCompany As Country,
                    ByVal specs As List(Of SpecificConditionPeriod), _Places As PlaceCollection, ByVal _AnalizarTodosLosDiscos As Boolean,
                    ByVal _AfegirDescans3DiesFicticiAlFinal As Boolean,
                    _FechaMaxima As Date)
        ' Apart from _CountryCompany and the Rules method called next, the arguments match those
        ' of the 2019 manager, including the 2019 start-date constant.
        MyBase.New(timeCol, discs, unificarDescansos, _IslasInferior2300M2, _CountryCompany, specs, _Places, GestorInfracciones.FECHA_INICIO_REGLAMENTO_561_2019, _FechaMaxima, _AnalizarTodosLosDiscos, _AfegirDescans3DiesFicticiAlFinal)
        Rules.getInstancia.AplicarValoresReglamento561_CIRCULAR_2020_08_20()
    End Sub

#End Region

End Class
