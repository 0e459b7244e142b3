' Builds an infraction manager tied to FECHA_INICIO_REGLAMENTO_561_2013, either from a file name
' or from already loaded activity, disc, condition and place collections. The two collection
' overloads form a chain: the shorter one forwards to the longer one with
' _AfegirDescans3DiesFicticiAlFinal set to True. Only the file-name constructor and the longer
' collection constructor call the base constructor. Every path ends, after the base constructor
' has run, with AplicarValoresReglamento561_CIRCULAR_2013_07_25 called on Rules.getInstancia.
Imports DigitalTacho.FileTGD.Dictionary
Imports DigitalTacho.FileTGD
Imports DigitalTacho.Dictionary
Imports DigitalTacho.Tools
Imports System.Collections.Generic

Public Class GestorInfracciones561_2013
    Inherits GestorInfraccionesBase

#Region "Constructores"

    Sub New(ByVal fileName As String, unificarDescansos As Boolean,
            _IslasInferior2300M2 As Boolean, excludeNonCriticalSections As Boolean, _AnalizarTodosLosDiscos As Boolean,
            _FechaMaxima As Date)
        ' Nothing fills the company-country slot of the base constructor; of these managers, only
        ' the 2020 one passes a value there.
        MyBase.New(fileName, unificarDescansos, _IslasInferior2300M2, Nothing, excludeNonCriticalSections, GestorInfracciones.FECHA_INICIO_REGLAMENTO_561_2013, _FechaMaxima, _AnalizarTodosLosDiscos)
        Rules.getInstancia.AplicarValoresReglamento561_CIRCULAR_2013_07_25()
    End Sub

    Sub New(ByVal timeCol As DigitalTacho.Dictionary.TimeActivityCollection,
            ByVal discs As DigitalTacho.Dictionary.DiscCollection,
            ByVal unificarDescansos As Boolean, ByVal _IslasInferior2300M2 As Boolean,
            ByVal specs As List(Of SpecificConditionPeriod), _Places As PlaceCollection, ByVal _AnalizarTodosLosDiscos As Boolean,
            _FechaMaxima As Date)

        ' Delegating with Me.New means the Rules call is made once, by the target constructor,
        ' rather than repeated here.
        Me.New(timeCol, discs, unificarDescansos, _IslasInferior2300M2, specs, _Places, _AnalizarTodosLosDiscos, True, _FechaMaxima)
    End Sub

    Sub New(ByVal timeCol As DigitalTacho.Dictionary.TimeActivityCollection,
                    ByVal discs As DigitalTacho.Dictionary.DiscCollection,
                    ByVal unificarDescansos As Boolean, ByVal _IslasInferior2300M2 As Boolean,
                    ByVal specs As List(Of SpecificConditionPeriod), _Places As PlaceCollection, ByVal _AnalizarTodosLosDiscos As Boolean,
                    ByVal _AfegirDescans3DiesFicticiAlFinal As Boolean,
                    _FechaMaxima As Date)
        ' Unlike the 2010 manager, this overload lets the caller choose
        ' _AfegirDescans3DiesFicticiAlFinal instead of always passing True.
        MyBase.New(timeCol, discs, unificarDescansos, _IslasInferior2300M2, Nothing, specs, _Places, GestorInfracciones.FECHA_INICIO_REGLAMENTO_561_2013, _FechaMaxima, _AnalizarTodosLosDiscos, _AfegirDescans3DiesFicticiAlFinal)
        Rules.getInstancia.AplicarValoresReglamento561_CIRCULAR_2013_07_25()
    End Sub

#End Region

End Class
