' Builds an infraction manager tied to FECHA_INICIO_REGLAMENTO_561_2010, either from a file name
' or from already loaded activity, disc, condition and place collections. Each constructor runs
' the base constructor first, then calls AplicarValoresReglamento561_CIRCULAR_01_2010 on
' Rules.getInstancia.
Imports DigitalTacho.FileTGD.Dictionary
Imports DigitalTacho.FileTGD
Imports DigitalTacho.Dictionary
Imports DigitalTacho.Tools
Imports System.Collections.Generic

Public Class GestorInfracciones561_2010
    Inherits GestorInfraccionesBase

#Region "Constructores"

    Sub New(ByVal fileName As String, unificarDescansos As Boolean, excludeNonCriticalSections As Boolean, _FechaMaxima As Date)
        ' The slots that later managers fill with _IslasInferior2300M2, the company country and
        ' _AnalizarTodosLosDiscos are fixed here at False, Nothing and False.
        MyBase.New(fileName, unificarDescansos, False, Nothing, excludeNonCriticalSections, GestorInfracciones.FECHA_INICIO_REGLAMENTO_561_2010, _FechaMaxima, False)
        Rules.getInstancia.AplicarValoresReglamento561_CIRCULAR_01_2010()
    End Sub

    Sub New(ByVal timeCol As DigitalTacho.Dictionary.TimeActivityCollection, ByVal discs As DigitalTacho.Dictionary.DiscCollection,
            unificarDescansos As Boolean, specs As List(Of SpecificConditionPeriod), _Places As PlaceCollection, _FechaMaxima As Date)
        ' The last argument, which later managers take as _AfegirDescans3DiesFicticiAlFinal, is
        ' always True here.
        MyBase.New(timeCol, discs, unificarDescansos, False, Nothing, specs, _Places, GestorInfracciones.FECHA_INICIO_REGLAMENTO_561_2010, _FechaMaxima, False, True)
        Rules.getInstancia.AplicarValoresReglamento561_CIRCULAR_01_2010()
    End Sub

#End Region

End Class
