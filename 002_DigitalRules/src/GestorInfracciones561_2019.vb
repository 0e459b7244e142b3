' Builds an infraction manager tied to FECHA_INICIO_REGLAMENTO_561_2019, either from a file name
' or from already loaded activity, disc, condition and place collections. The shorter collection
' overload forwards to the longer one with _AfegirDescans3DiesFicticiAlFinal set to True. Only the
' longer overload and the file-name constructor reach the base constructor. Each path then calls
' AplicarValoresReglamento561_CIRCULAR_2019_02_25 on Rules.getInstancia, so those values are set
' after the base constructor returns.
Imports DigitalTacho.FileTGD.Dictionary
Imports DigitalTacho.FileTGD
Imports DigitalTacho.Dictionary
Imports DigitalTacho.Tools
Imports System.Collections.Generic

Public Class GestorInfracciones561_2019
    Inherits GestorInfraccionesBase

#Region "Constructores"

    Sub New(ByVal fileName As String, unificarDescansos As Boolean,
            _IslasInferior2300M2 As Boolean, excludeNonCriticalSections As Boolean, _AnalizarTodosLosDiscos As Boolean,
            _FechaMaxima As Date)
        ' The company-country slot is left as Nothing here; the 2020 manager is the one that
        ' passes a country through it.
        MyBase.New(fileName, unificarDescansos, _IslasInferior2300M2, Nothing, excludeNonCriticalSections, GestorInfracciones.FECHA_INICIO_REGLAMENTO_561_2019, _FechaMaxima, _AnalizarTodosLosDiscos)
        Rules.getInstancia.AplicarValoresReglamento561_CIRCULAR_2019_02_25()
    End Sub

    Sub New(ByVal timeCol As DigitalTacho.Dictionary.TimeActivityCollection,
            ByVal discs As DigitalTacho.Dictionary.DiscCollection,
            ByVal unificarDescansos As Boolean, ByVal _IslasInferior2300M2 As Boolean,
            ByVal specs As List(Of SpecificConditionPeriod), _Places As PlaceCollection, ByVal _AnalizarTodosLosDiscos As Boolean,
            _FechaMaxima As Date)

        ' Forwarding to the overload below keeps a single place where the base constructor and the
        ' Rules call are made, so the rule values are applied once per construction.
        Me.New(timeCol, discs, unificarDescansos, _IslasInferior2300M2, specs, _Places, _AnalizarTodosLosDiscos, True, _FechaMaxima)
    End Sub

    Sub New(ByVal timeCol As DigitalTacho.Dictionary.TimeActivityCollection,
                    ByVal discs As DigitalTacho.Dictionary.DiscCollection,
                    ByVal unificarDescansos As Boolean, ByVal _IslasInferior2300M2 As Boolean,
                    ByVal specs As List(Of SpecificConditionPeriod), _Places As PlaceCollection, ByVal _AnalizarTodosLosDiscos As Boolean,
                    ByVal _AfegirDescans3DiesFicticiAlFinal As Boolean,
                    _FechaMaxima As Date)
        ' The caller decides _AfegirDescans3DiesFicticiAlFinal here; the shorter overload above
        ' always chooses True.
        MyBase.New(timeCol, discs, unificarDescansos, _IslasInferior2300M2, Nothing, specs, _Places, GestorInfracciones.FECHA_INICIO_REGLAMENTO_561_2019, _FechaMaxima, _AnalizarTodosLosDiscos, _AfegirDescans3DiesFicticiAlFinal)
        Rules.getInstancia.AplicarValoresReglamento561_CIRCULAR_2019_02_25()
    End Sub

#End Region

End Class
