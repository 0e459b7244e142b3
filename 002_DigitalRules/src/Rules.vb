''' <summary>
''' Holds the limits of one driving-and-rest regulation, each thread having its own instance. The
''' limits are in minutes, apart from counts of exceptions, parts, weeks or weekly rests. One of
''' several preset methods fills them: each writes a label into Reglamento and overwrites the values
''' set by an earlier preset. Until a preset runs on the current thread, every limit reads zero and
''' Reglamento is Nothing, so callers must apply a preset first. AplicarValoresUltimoReglamento
''' picks a preset by reflection, and the shared helpers below call it themselves. The nested
''' IntentNovaSetmana builds a tree of trial futures: each node clones discs and places, appends a
''' fictitious weekly rest and week, re-runs GestorInfracciones, and compares the new weekly-rest
''' infractions with those recorded at the root.
''' </summary>
Public Class Rules
    ''' <summary>
    ''' ThreadStatic gives each thread its own lazily created instance, so a preset applied on one
    ''' thread does not change the limits that other threads read.
    ''' </summary>
    <ThreadStatic()> Private Shared instancia As Rules

    ''' <summary>
    ''' Labels that the matching preset method stores in Reglamento; callers read the label back to
    ''' learn which preset is active.
    ''' </summary>
    Public Const REGLAMENTO_3820 As String = "3820/85"
    Public Const REGLAMENTO_561 As String = "561/06 (11/04/2007)"
    Public Const REGLAMENTO_561_CIRCULAR_01_2010 As String = "561/06 (01/01/2010)"
    Public Const REGLAMENTO_561_CIRCULAR_25_07_2013 As String = "561/06 (25/07/2013)"
    Public Const REGLAMENTO_561_CIRCULAR_25_02_2019 As String = "561/06 (25/02/2019)"
    Public Const REGLAMENTO_561_CIRCULAR_15_07_2020 As String = "561/06 (15/07/2020)"

    ''' <summary>
    ''' Label of the last applied preset; it stays Nothing until a preset method runs on this
    ''' thread.
    ''' </summary>
    Private _reglamento As String

    ''' <summary>
    ''' The constructor sets this to True and only the CorregirDatosIncoherentes property changes
    ''' it; no preset touches it.
    ''' </summary>
    Private _corregirDatosIncoherentes As Boolean

    ''' <summary>
    ''' Values below are minutes unless the name speaks of a number of exceptions, parts, weeks or
    ''' weekly rests; for example 4 * 60 + 30 gives 270 minutes.
    ''' </summary>
    Private _conduccionPeriodoConduccionMaximo As Integer
    Private _conduccionTiempoDiarioMaximo As Integer
    Private _numeroExcepcionesConduccionTiempoDiario As Integer
    Private _excepcionConduccionTiempoDiarioMaximo As Integer
    Private _conduccionTiempoSemanalMaximo As Integer
    Private _conduccionTiempoBisemanalMaximo As Integer
    Private _conduccionDiariaDescansoMinimoCambioPeriodo As Integer

    Private _descansoPeriodoConduccionMinimo As Integer

    Private _descansoDiarioMinimo As Integer
    Private _descansoDiarioTotalMinimoFraccionado As Integer
    Private _descansoSemanalMinimo As Integer

    Private _descansoFraccionadoPeriodoConduccionPrimeraParte As Integer
    Private _descansoFraccionadoPeriodoConduccionSegundaParte As Integer
    Private _descansoFraccionadoPeriodoConduccionTerceraParte As Integer
    ''' <summary>
    ''' Fields ending in _IslaInferior2300M2 hold the island variants; they stay zero under the
    ''' presets that do not set them.
    ''' </summary>
    Private _descansoFraccionadoPeriodoConduccionMinimo_IslaInferior2300M2 As Integer
    Private _descansoFraccionadoPeriodoConduccionNumeroPartes_IslaInferior2300M2 As Integer

    Private _descansoDiarioReducidoFraccionadoParteGrande_IslaInferior2300M2 As Integer
    Private _descansoDiarioReducidoFraccionadoPartePequeño_IslaInferior2300M2 As Integer
    Private _descansoDiarioReducidoFraccionadoNumeroPartes_IslaInferior2300M2 As Integer

    Private _descansoDiarioNormalFraccionadoParteGrande_IslaInferior2300M2 As Integer
    Private _descansoDiarioNormalFraccionadoPartesPequeño_IslaInferior2300M2 As Integer
    Private _descansoDiarioNormalFraccionadoNumeroPartes_IslaInferior2300M2 As Integer

    Private _descansoDiarioFraccionadoPrimeraParte As Integer
    Private _descansoDiarioFraccionadoSegundaParte As Integer
    Private _descansoDiarioFraccionadoBloqueMinimo As Integer
    Private _numeroExcepcionesDescansoDiario As Integer
    Private _descansoDiarioReducidoMinimo As Integer
    Private _descansoDiarioTiempoMaximoFinalizacionConduccionSolitario As Integer
    Private _descansoDiarioTiempoMaximoFinalizacionConduccionEquipo As Integer
    Private _conduccionEquipoTiempoMaximoConduccionInicialEnSolitario As Integer
    Private _descansoDiarioReducidoSemanasRecuperacion As Integer
    ''' <summary>
    ''' Allowed interruption of a daily rest in minutes: zero in the 3820 and base 561 presets, 15
    ''' in the circular presets.
    ''' </summary>
    Private _descansoDiarioMaxMinutosInterrupcion As Integer

    ''' <summary>
    ''' 144 * 60 = 8640 minutes in every preset.
    ''' </summary>
    Private _descansoSemanalTiempoMaximoInicio As Integer
    Private _descansoSemanalReducidoMinimo As Integer
    Private _descansoSemanalReducidoSemanasRecuperacion As Integer
    Private _descansoSemanalReducidoSemanasRecuperacion_IslaInferior2300M2 As Integer

    ''' <summary>
    ''' A count of weekly rests, not minutes: 1 in every preset, with an island variant and a
    ''' foreign-recovery variant on the next lines.
    ''' </summary>
    Private _descansoBisemanalMinimoDescansosSemanales As Integer
    Private _descansoBisemanalMinimoDescansosSemanalesExtranjero_RecuperacionSemanasReducidasAnteriores As Integer
    Private _descansoBisemanalMinimoDescansosSemanales_IslaInferior2300M2 As Integer

    ''' <summary>
    ''' This default stays until AplicarBaremoSancionador or the property setter changes it; presets
    ''' leave it alone.
    ''' </summary>
    Private _baremoSancionador As eBaremoSancionador = eBaremoSancionador.DEFAULT_ReglamentoCEE

    ''' <summary>
    ''' Creates the instance for the calling thread on first use. Because the field is ThreadStatic,
    ''' different threads get different objects and this check-then-assign needs no lock.
    ''' </summary>
    Public Shared Function getInstancia() As Rules
        If instancia Is Nothing Then instancia = New Rules
        Return instancia
    End Function

    ''' <summary>
    ''' Protected so that outside code goes through getInstancia; an instance built through a
    ''' derived class is separate from the per-thread one.
    ''' </summary>
    Protected Sub New()
        _corregirDatosIncoherentes = True
    End Sub

    ''' <summary>
    ''' Loads the 3820 limits. Compared with the 561 presets it splits the driving break into three
    ''' 15-minute parts, demands an 8-hour block in a split daily rest, uses one recovery week for
    ''' reduced daily rest and sets the team solo-driving limit to 60000 minutes.
    ''' </summary>
    Public Sub AplicarValoresReglamento3820()

        _reglamento = REGLAMENTO_3820

        ' 270 minutes, the same value in every preset.
        _conduccionPeriodoConduccionMaximo = 4 * 60 + 30
        _conduccionTiempoDiarioMaximo = 9 * 60
        _numeroExcepcionesConduccionTiempoDiario = 2
        _excepcionConduccionTiempoDiarioMaximo = 10 * 60
        _conduccionTiempoSemanalMaximo = 56 * 60
        _conduccionTiempoBisemanalMaximo = 90 * 60
        ' Zero here and in the base 561 preset; the circular presets raise it to 420 minutes.
        _conduccionDiariaDescansoMinimoCambioPeriodo = 0

        _descansoPeriodoConduccionMinimo = 45

        ' Three 15-minute parts add up to the 45-minute break above; the 561 presets use 15 plus
        ' 30 with no third part.
        _descansoFraccionadoPeriodoConduccionPrimeraParte = 15
        _descansoFraccionadoPeriodoConduccionSegundaParte = 15
        _descansoFraccionadoPeriodoConduccionTerceraParte = 15
        _descansoFraccionadoPeriodoConduccionMinimo_IslaInferior2300M2 = 0
        _descansoFraccionadoPeriodoConduccionNumeroPartes_IslaInferior2300M2 = 0

        _descansoDiarioReducidoFraccionadoParteGrande_IslaInferior2300M2 = 8 * 60
        _descansoDiarioReducidoFraccionadoPartePequeño_IslaInferior2300M2 = 1 * 60
        _descansoDiarioReducidoFraccionadoNumeroPartes_IslaInferior2300M2 = 2

        _descansoDiarioNormalFraccionadoParteGrande_IslaInferior2300M2 = 8 * 60
        _descansoDiarioNormalFraccionadoPartesPequeño_IslaInferior2300M2 = 1 * 60
        _descansoDiarioNormalFraccionadoNumeroPartes_IslaInferior2300M2 = 3

        _descansoDiarioMinimo = 11 * 60
        _descansoDiarioTotalMinimoFraccionado = 12 * 60
        _descansoDiarioFraccionadoPrimeraParte = 3 * 60
        _descansoDiarioFraccionadoSegundaParte = 9 * 60
        ' Only this preset sets a minimum block (480 minutes) for a split daily rest; the 561
        ' presets set it to zero, and DescansoDiarioFraccionadoBloqueMinimo exposes it.
        _descansoDiarioFraccionadoBloqueMinimo = 8 * 60
        _descansoDiarioMaxMinutosInterrupcion = 0

        ' After this block all six island daily-rest values are zero under this preset, whatever
        ' was assigned to them a few lines above.
        _descansoDiarioReducidoFraccionadoParteGrande_IslaInferior2300M2 = 0
        _descansoDiarioReducidoFraccionadoPartePequeño_IslaInferior2300M2 = 0
        _descansoDiarioReducidoFraccionadoNumeroPartes_IslaInferior2300M2 = 0

        _descansoDiarioNormalFraccionadoParteGrande_IslaInferior2300M2 = 0
        _descansoDiarioNormalFraccionadoPartesPequeño_IslaInferior2300M2 = 0
        _descansoDiarioNormalFraccionadoNumeroPartes_IslaInferior2300M2 = 0

        _numeroExcepcionesDescansoDiario = 3
        _descansoDiarioReducidoMinimo = 9 * 60
        _descansoDiarioTiempoMaximoFinalizacionConduccionSolitario = 24 * 60 '30-06-2010
        _descansoDiarioTiempoMaximoFinalizacionConduccionEquipo = 30 * 60 '30-06-2010
        ' 1000 * 60 = 60000 minutes here, against 60 minutes in every 561 preset.
        _conduccionEquipoTiempoMaximoConduccionInicialEnSolitario = 1000 * 60
        ' One week here; zero in all 561 presets.
        _descansoDiarioReducidoSemanasRecuperacion = 1 '6-09-2010

        _descansoSemanalMinimo = 45 * 60 '30-06-2010
        _descansoSemanalTiempoMaximoInicio = 144 * 60
        _descansoSemanalReducidoMinimo = 24 * 60
        _descansoSemanalReducidoSemanasRecuperacion = 3
        _descansoSemanalReducidoSemanasRecuperacion_IslaInferior2300M2 = 0

        _descansoBisemanalMinimoDescansosSemanales = 1
        _descansoBisemanalMinimoDescansosSemanales_IslaInferior2300M2 = 0
        _descansoBisemanalMinimoDescansosSemanalesExtranjero_RecuperacionSemanasReducidasAnteriores = 0
    End Sub

    ''' <summary>
    ''' Loads the base 561 limits: a 15 plus 30 minute driving-break split, no minimum block for
    ''' split daily rest, no allowed interruption of a daily rest, no change-of-period minimum, and
    ''' zero for every island value.
    ''' </summary>
    Public Sub AplicarValoresReglamento561()

        _reglamento = REGLAMENTO_561

        _conduccionPeriodoConduccionMaximo = 4 * 60 + 30
        _conduccionTiempoDiarioMaximo = 9 * 60
        _numeroExcepcionesConduccionTiempoDiario = 2
        _excepcionConduccionTiempoDiarioMaximo = 10 * 60
        _conduccionTiempoSemanalMaximo = 56 * 60
        _conduccionTiempoBisemanalMaximo = 90 * 60
        _conduccionDiariaDescansoMinimoCambioPeriodo = 0

        _descansoPeriodoConduccionMinimo = 45

        _descansoFraccionadoPeriodoConduccionPrimeraParte = 15
        _descansoFraccionadoPeriodoConduccionSegundaParte = 30
        _descansoFraccionadoPeriodoConduccionTerceraParte = 0
        _descansoFraccionadoPeriodoConduccionMinimo_IslaInferior2300M2 = 0
        _descansoFraccionadoPeriodoConduccionNumeroPartes_IslaInferior2300M2 = 0

        _descansoDiarioMinimo = 11 * 60
        _descansoDiarioTotalMinimoFraccionado = 12 * 60
        _descansoDiarioFraccionadoPrimeraParte = 3 * 60
        _descansoDiarioFraccionadoSegundaParte = 9 * 60
        _descansoDiarioFraccionadoBloqueMinimo = 0
        _descansoDiarioMaxMinutosInterrupcion = 0

        _descansoDiarioReducidoFraccionadoParteGrande_IslaInferior2300M2 = 0
        _descansoDiarioReducidoFraccionadoPartePequeño_IslaInferior2300M2 = 0
        _descansoDiarioReducidoFraccionadoNumeroPartes_IslaInferior2300M2 = 0

        _descansoDiarioNormalFraccionadoParteGrande_IslaInferior2300M2 = 0
        _descansoDiarioNormalFraccionadoPartesPequeño_IslaInferior2300M2 = 0
        _descansoDiarioNormalFraccionadoNumeroPartes_IslaInferior2300M2 = 0

        _numeroExcepcionesDescansoDiario = 3
        _descansoDiarioReducidoMinimo = 9 * 60
        _descansoDiarioTiempoMaximoFinalizacionConduccionSolitario = 24 * 60 '30-06-2010
        _descansoDiarioTiempoMaximoFinalizacionConduccionEquipo = 30 * 60 '30-06-2010
        _conduccionEquipoTiempoMaximoConduccionInicialEnSolitario = 1 * 60
        _descansoDiarioReducidoSemanasRecuperacion = 0

        _descansoSemanalMinimo = 45 * 60 '30-06-2010
        _descansoSemanalTiempoMaximoInicio = 144 * 60
        _descansoSemanalReducidoMinimo = 24 * 60
        _descansoSemanalReducidoSemanasRecuperacion = 3
        _descansoSemanalReducidoSemanasRecuperacion_IslaInferior2300M2 = 0

        _descansoBisemanalMinimoDescansosSemanales = 1
        _descansoBisemanalMinimoDescansosSemanales_IslaInferior2300M2 = 0
        _descansoBisemanalMinimoDescansosSemanalesExtranjero_RecuperacionSemanasReducidasAnteriores = 0
    End Sub

    ''' <summary>
    ''' Same values as the base 561 preset, except two: the change-of-period minimum becomes 420
    ''' minutes and a daily rest may be interrupted for up to 15 minutes. The island values stay
    ''' zero.
    ''' </summary>
    Public Sub AplicarValoresReglamento561_CIRCULAR_01_2010()

        _reglamento = REGLAMENTO_561_CIRCULAR_01_2010

        _conduccionTiempoDiarioMaximo = 9 * 60
        _numeroExcepcionesConduccionTiempoDiario = 2
        _excepcionConduccionTiempoDiarioMaximo = 10 * 60
        _conduccionDiariaDescansoMinimoCambioPeriodo = 7 * 60
        _conduccionTiempoSemanalMaximo = 56 * 60
        _conduccionTiempoBisemanalMaximo = 90 * 60

        _conduccionPeriodoConduccionMaximo = 4 * 60 + 30
        _descansoPeriodoConduccionMinimo = 45

        _descansoFraccionadoPeriodoConduccionPrimeraParte = 15
        _descansoFraccionadoPeriodoConduccionSegundaParte = 30
        _descansoFraccionadoPeriodoConduccionTerceraParte = 0
        _descansoFraccionadoPeriodoConduccionMinimo_IslaInferior2300M2 = 0
        _descansoFraccionadoPeriodoConduccionNumeroPartes_IslaInferior2300M2 = 0

        _descansoDiarioMinimo = 11 * 60
        _descansoDiarioTotalMinimoFraccionado = 12 * 60
        _descansoDiarioFraccionadoPrimeraParte = 3 * 60
        _descansoDiarioFraccionadoSegundaParte = 9 * 60
        _descansoDiarioFraccionadoBloqueMinimo = 0

        _numeroExcepcionesDescansoDiario = 3
        _descansoDiarioReducidoMinimo = 9 * 60
        _descansoDiarioTiempoMaximoFinalizacionConduccionSolitario = 24 * 60 '30-06-2010
        _descansoDiarioTiempoMaximoFinalizacionConduccionEquipo = 30 * 60 '30-06-2010
        _descansoDiarioReducidoSemanasRecuperacion = 0
        _descansoDiarioMaxMinutosInterrupcion = 15

        _descansoDiarioReducidoFraccionadoParteGrande_IslaInferior2300M2 = 0
        _descansoDiarioReducidoFraccionadoPartePequeño_IslaInferior2300M2 = 0
        _descansoDiarioReducidoFraccionadoNumeroPartes_IslaInferior2300M2 = 0

        _descansoDiarioNormalFraccionadoParteGrande_IslaInferior2300M2 = 0
        _descansoDiarioNormalFraccionadoPartesPequeño_IslaInferior2300M2 = 0
        _descansoDiarioNormalFraccionadoNumeroPartes_IslaInferior2300M2 = 0

        _conduccionEquipoTiempoMaximoConduccionInicialEnSolitario = 1 * 60

        _descansoSemanalMinimo = 45 * 60 '30-06-2010
        _descansoSemanalReducidoMinimo = 24 * 60
        _descansoSemanalTiempoMaximoInicio = 144 * 60
        _descansoSemanalReducidoSemanasRecuperacion = 3
        _descansoSemanalReducidoSemanasRecuperacion_IslaInferior2300M2 = 0

        _descansoBisemanalMinimoDescansosSemanales = 1
        _descansoBisemanalMinimoDescansosSemanales_IslaInferior2300M2 = 0
        _descansoBisemanalMinimoDescansosSemanalesExtranjero_RecuperacionSemanasReducidasAnteriores = 0
    End Sub

    ''' <summary>
    ''' Repeats the previous circular and fills in the island variants: 15-minute and 3-part
    ''' driving-break values, and split daily rests of 480 plus 60-minute parts (2 parts reduced, 3
    ''' normal). It also sets 4 recovery weeks and 3 for the island two-week weekly-rest count.
    ''' </summary>
    Public Sub AplicarValoresReglamento561_CIRCULAR_2013_07_25()

        _reglamento = REGLAMENTO_561_CIRCULAR_25_07_2013

        _conduccionTiempoDiarioMaximo = 9 * 60
        _numeroExcepcionesConduccionTiempoDiario = 2
        _excepcionConduccionTiempoDiarioMaximo = 10 * 60
        _conduccionDiariaDescansoMinimoCambioPeriodo = 7 * 60
        _conduccionTiempoSemanalMaximo = 56 * 60
        _conduccionTiempoBisemanalMaximo = 90 * 60

        _conduccionPeriodoConduccionMaximo = 4 * 60 + 30
        _descansoPeriodoConduccionMinimo = 45

        _descansoFraccionadoPeriodoConduccionPrimeraParte = 15
        _descansoFraccionadoPeriodoConduccionSegundaParte = 30
        _descansoFraccionadoPeriodoConduccionTerceraParte = 0
        ' Zero in every earlier preset; from here on the island driving-break minimum is 15 and
        ' its number of parts is 3.
        _descansoFraccionadoPeriodoConduccionMinimo_IslaInferior2300M2 = 15
        _descansoFraccionadoPeriodoConduccionNumeroPartes_IslaInferior2300M2 = 3

        _descansoDiarioMinimo = 11 * 60
        _descansoDiarioTotalMinimoFraccionado = 12 * 60
        _descansoDiarioFraccionadoPrimeraParte = 3 * 60
        _descansoDiarioFraccionadoSegundaParte = 9 * 60
        _descansoDiarioFraccionadoBloqueMinimo = 0

        _numeroExcepcionesDescansoDiario = 3
        _descansoDiarioReducidoMinimo = 9 * 60
        _descansoDiarioTiempoMaximoFinalizacionConduccionSolitario = 24 * 60 '30-06-2010
        _descansoDiarioTiempoMaximoFinalizacionConduccionEquipo = 30 * 60 '30-06-2010
        _descansoDiarioReducidoSemanasRecuperacion = 0
        _descansoDiarioMaxMinutosInterrupcion = 15

        _descansoDiarioReducidoFraccionadoParteGrande_IslaInferior2300M2 = 8 * 60
        _descansoDiarioReducidoFraccionadoPartePequeño_IslaInferior2300M2 = 1 * 60
        _descansoDiarioReducidoFraccionadoNumeroPartes_IslaInferior2300M2 = 2

        _descansoDiarioNormalFraccionadoParteGrande_IslaInferior2300M2 = 8 * 60
        _descansoDiarioNormalFraccionadoPartesPequeño_IslaInferior2300M2 = 1 * 60
        _descansoDiarioNormalFraccionadoNumeroPartes_IslaInferior2300M2 = 3

        _conduccionEquipoTiempoMaximoConduccionInicialEnSolitario = 1 * 60

        _descansoSemanalMinimo = 45 * 60 '30-06-2010
        _descansoSemanalReducidoMinimo = 24 * 60
        _descansoSemanalTiempoMaximoInicio = 144 * 60
        _descansoSemanalReducidoSemanasRecuperacion = 3
        ' Four recovery weeks for islands against three otherwise;
        ' GetDiesExtraAnalitzarInfraccions turns these into 35 or 28 days.
        _descansoSemanalReducidoSemanasRecuperacion_IslaInferior2300M2 = 4

        _descansoBisemanalMinimoDescansosSemanales = 1
        _descansoBisemanalMinimoDescansosSemanales_IslaInferior2300M2 = 3
        _descansoBisemanalMinimoDescansosSemanalesExtranjero_RecuperacionSemanasReducidasAnteriores = 0
    End Sub


    ''' <summary>
    ''' Assigns the same values as the preceding preset; only the Reglamento label differs.
    ''' </summary>
    Public Sub AplicarValoresReglamento561_CIRCULAR_2019_02_25()

        _reglamento = REGLAMENTO_561_CIRCULAR_25_02_2019

        _conduccionTiempoDiarioMaximo = 9 * 60
        _numeroExcepcionesConduccionTiempoDiario = 2
        _excepcionConduccionTiempoDiarioMaximo = 10 * 60
        _conduccionDiariaDescansoMinimoCambioPeriodo = 7 * 60
        _conduccionTiempoSemanalMaximo = 56 * 60
        _conduccionTiempoBisemanalMaximo = 90 * 60

        _conduccionPeriodoConduccionMaximo = 4 * 60 + 30
        _descansoPeriodoConduccionMinimo = 45

        _descansoFraccionadoPeriodoConduccionPrimeraParte = 15
        _descansoFraccionadoPeriodoConduccionSegundaParte = 30
        _descansoFraccionadoPeriodoConduccionTerceraParte = 0
        _descansoFraccionadoPeriodoConduccionMinimo_IslaInferior2300M2 = 15
        _descansoFraccionadoPeriodoConduccionNumeroPartes_IslaInferior2300M2 = 3

        _descansoDiarioMinimo = 11 * 60
        _descansoDiarioTotalMinimoFraccionado = 12 * 60
        _descansoDiarioFraccionadoPrimeraParte = 3 * 60
        _descansoDiarioFraccionadoSegundaParte = 9 * 60
        _descansoDiarioFraccionadoBloqueMinimo = 0

        _numeroExcepcionesDescansoDiario = 3
        _descansoDiarioReducidoMinimo = 9 * 60
        _descansoDiarioTiempoMaximoFinalizacionConduccionSolitario = 24 * 60 '30-06-2010
        _descansoDiarioTiempoMaximoFinalizacionConduccionEquipo = 30 * 60 '30-06-2010
        _descansoDiarioReducidoSemanasRecuperacion = 0
        _descansoDiarioMaxMinutosInterrupcion = 15

        _descansoDiarioReducidoFraccionadoParteGrande_IslaInferior2300M2 = 8 * 60
        _descansoDiarioReducidoFraccionadoPartePequeño_IslaInferior2300M2 = 1 * 60
        _descansoDiarioReducidoFraccionadoNumeroPartes_IslaInferior2300M2 = 2

        _descansoDiarioNormalFraccionadoParteGrande_IslaInferior2300M2 = 8 * 60
        _descansoDiarioNormalFraccionadoPartesPequeño_IslaInferior2300M2 = 1 * 60
        _descansoDiarioNormalFraccionadoNumeroPartes_IslaInferior2300M2 = 3

        _conduccionEquipoTiempoMaximoConduccionInicialEnSolitario = 1 * 60

        _descansoSemanalMinimo = 45 * 60 '30-06-2010
        _descansoSemanalReducidoMinimo = 24 * 60
        _descansoSemanalTiempoMaximoInicio = 144 * 60
        _descansoSemanalReducidoSemanasRecuperacion = 3
        _descansoSemanalReducidoSemanasRecuperacion_IslaInferior2300M2 = 4

        _descansoBisemanalMinimoDescansosSemanales = 1
        _descansoBisemanalMinimoDescansosSemanales_IslaInferior2300M2 = 3
        _descansoBisemanalMinimoDescansosSemanalesExtranjero_RecuperacionSemanasReducidasAnteriores = 0
    End Sub

    ''' <summary>
    ''' Repeats the previous preset and also sets the foreign recovery value to 2, which makes
    ''' HasDescansoBisemanalMinimoDescansosSemanalesExtranjero_RecuperacionSemanasReducidasAnteriores
    ''' true. AplicarValoresUltimoReglamento ends up choosing this preset.
    ''' </summary>
    Public Sub AplicarValoresReglamento561_CIRCULAR_2020_08_20()

        _reglamento = REGLAMENTO_561_CIRCULAR_15_07_2020

        _conduccionTiempoDiarioMaximo = 9 * 60
        _numeroExcepcionesConduccionTiempoDiario = 2
        _excepcionConduccionTiempoDiarioMaximo = 10 * 60
        _conduccionDiariaDescansoMinimoCambioPeriodo = 7 * 60
        _conduccionTiempoSemanalMaximo = 56 * 60
        _conduccionTiempoBisemanalMaximo = 90 * 60

        _conduccionPeriodoConduccionMaximo = 4 * 60 + 30
        _descansoPeriodoConduccionMinimo = 45

        _descansoFraccionadoPeriodoConduccionPrimeraParte = 15
        _descansoFraccionadoPeriodoConduccionSegundaParte = 30
        _descansoFraccionadoPeriodoConduccionTerceraParte = 0
        _descansoFraccionadoPeriodoConduccionMinimo_IslaInferior2300M2 = 15
        _descansoFraccionadoPeriodoConduccionNumeroPartes_IslaInferior2300M2 = 3

        _descansoDiarioMinimo = 11 * 60
        _descansoDiarioTotalMinimoFraccionado = 12 * 60
        _descansoDiarioFraccionadoPrimeraParte = 3 * 60
        _descansoDiarioFraccionadoSegundaParte = 9 * 60
        _descansoDiarioFraccionadoBloqueMinimo = 0

        _numeroExcepcionesDescansoDiario = 3
        _descansoDiarioReducidoMinimo = 9 * 60
        _descansoDiarioTiempoMaximoFinalizacionConduccionSolitario = 24 * 60 '30-06-2010
        _descansoDiarioTiempoMaximoFinalizacionConduccionEquipo = 30 * 60 '30-06-2010
        _descansoDiarioReducidoSemanasRecuperacion = 0
        _descansoDiarioMaxMinutosInterrupcion = 15

        _descansoDiarioReducidoFraccionadoParteGrande_IslaInferior2300M2 = 8 * 60
        _descansoDiarioReducidoFraccionadoPartePequeño_IslaInferior2300M2 = 1 * 60
        _descansoDiarioReducidoFraccionadoNumeroPartes_IslaInferior2300M2 = 2

        _descansoDiarioNormalFraccionadoParteGrande_IslaInferior2300M2 = 8 * 60
        _descansoDiarioNormalFraccionadoPartesPequeño_IslaInferior2300M2 = 1 * 60
        _descansoDiarioNormalFraccionadoNumeroPartes_IslaInferior2300M2 = 3

        _conduccionEquipoTiempoMaximoConduccionInicialEnSolitario = 1 * 60

        _descansoSemanalMinimo = 45 * 60 '30-06-2010
        _descansoSemanalReducidoMinimo = 24 * 60
        _descansoSemanalTiempoMaximoInicio = 144 * 60
        _descansoSemanalReducidoSemanasRecuperacion = 3
        _descansoSemanalReducidoSemanasRecuperacion_IslaInferior2300M2 = 4

        _descansoBisemanalMinimoDescansosSemanales = 1
        _descansoBisemanalMinimoDescansosSemanales_IslaInferior2300M2 = 3
        _descansoBisemanalMinimoDescansosSemanalesExtranjero_RecuperacionSemanasReducidasAnteriores = 2
    End Sub

    ''' <summary>
    ''' Finds the public methods whose names start with AplicarValoresReglamento and invokes the one
    ''' whose name sorts highest. A new preset therefore takes effect here only if its name sorts
    ''' above the current winner.
    ''' </summary>
    Public Sub AplicarValoresUltimoReglamento()
        ' GetMethods without binding flags returns public methods only, so a preset made Private
        ' or Friend would drop out of the search.
        Dim _Metodos() As System.Reflection.MethodInfo = Me.GetType.GetMethods
        Dim _Metodo As System.Reflection.MethodInfo
        Dim _NombreUltimoMetodo As String = String.Empty
        Dim _UltimoMetodo As System.Reflection.MethodInfo = Nothing
        Dim _exc As Exception

        For Each _Metodo In _Metodos
            ' IndexOf = 0 means the name begins with the prefix; AplicarValoresUltimoReglamento
            ' itself does not match, so it never calls itself.
            If _Metodo.Name.IndexOf("AplicarValoresReglamento") = 0 Then
                ' This is a plain string comparison. The 3820 name loses to the 561 names because
                ' '3' sorts before '5', and the bare 561 name loses to its longer siblings because
                ' it is their prefix. Among the circular names the characters after CIRCULAR_
                ' decide, so the suffix starting with 01_ sorts below the ones starting with 2.
                If _NombreUltimoMetodo < _Metodo.Name Then
                    _NombreUltimoMetodo = _Metodo.Name
                    _UltimoMetodo = _Metodo
                End If
            End If
        Next

        ' Fallback used only when reflection finds no matching preset; while the presets above
        ' stay public, the loop finds one.
        If _UltimoMetodo Is Nothing Then
            Me.AplicarValoresReglamento561_CIRCULAR_2020_08_20()
        Else
            ' An exception thrown by the preset is caught and not rethrown. The caller sees no
            ' error, and the limits keep whatever the failed preset had written before it stopped.
            Try
                _UltimoMetodo.Invoke(Me, Nothing) 'ejecutem l'últim mètode
            Catch ex As Exception
                _exc = ex
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Nothing until a preset has run on the current thread.
    ''' </summary>
    Public ReadOnly Property Reglamento As String
        Get
            Return _reglamento
        End Get
    End Property

    Public ReadOnly Property DescansoDiarioFraccionadoBloqueMinimo As Integer
        Get
            Return Me._descansoDiarioFraccionadoBloqueMinimo
        End Get
    End Property
    ''' <summary>
    ''' Stored and exposed for other code to read; nothing in this class consults it.
    ''' </summary>
    Public Property CorregirDatosIncoherentes As Boolean
        Get
            Return _corregirDatosIncoherentes
        End Get
        Set(value As Boolean)
            _corregirDatosIncoherentes = value
        End Set
    End Property

    ''' <summary>
    ''' Returns 7 days times the number of reduced weekly rest recovery weeks plus one. It first
    ''' reapplies the preset picked by AplicarValoresUltimoReglamento, which overwrites any other
    ''' preset chosen earlier on this thread.
    ''' </summary>
    Public Shared Function GetDiesExtraAnalitzarInfraccions(_IslaNoSuperior2300M2 As Boolean) As TimeSpan

        Rules.getInstancia.AplicarValoresUltimoReglamento()

        If _IslaNoSuperior2300M2 Then
            ' With the preset applied above: island case 7 * (4 + 1) = 35 days, otherwise 7 * (3 +
            ' 1) = 28 days; the TimeSpan arguments are days, hours, minutes, seconds.
            Return New TimeSpan(7 * (Rules.getInstancia.DescansoSemanalReducidoSemanasRecuperacion_IslaInferior2300M2 + 1), 0, 0, 0)
        Else
            Return New TimeSpan(7 * (Rules.getInstancia.DescansoSemanalReducidoSemanasRecuperacion + 1), 0, 0, 0)
        End If
    End Function

#Region "Articles"

    ''' <summary>
    ''' Read-only views of the preset fields; each returns zero until a preset has run on the
    ''' current thread.
    ''' </summary>
    Public ReadOnly Property ConduccionPeriodoConduccionMaximo As Integer
        Get
            Return Me._conduccionPeriodoConduccionMaximo
        End Get
    End Property

    Public ReadOnly Property ConduccionTiempoDiarioMaximo As Integer
        Get
            Return Me._conduccionTiempoDiarioMaximo
        End Get
    End Property

    Public ReadOnly Property NumeroExcepcionesConduccionTiempoDiario As Integer
        Get
            Return Me._numeroExcepcionesConduccionTiempoDiario
        End Get
    End Property

    Public ReadOnly Property ExcepcionConduccionTiempoDiarioMaximo As Integer
        Get
            Return Me._excepcionConduccionTiempoDiarioMaximo
        End Get
    End Property

    Public ReadOnly Property ConduccionTiempoSemanalMaximo As Integer
        Get
            Return Me._conduccionTiempoSemanalMaximo
        End Get
    End Property

    Public ReadOnly Property ConduccionDiariaDescansoMinimoCambioPeriodo As Integer
        Get
            Return Me._conduccionDiariaDescansoMinimoCambioPeriodo
        End Get
    End Property

    Public ReadOnly Property ConduccionTiempoBisemanalMaximo As Integer
        Get
            Return Me._conduccionTiempoBisemanalMaximo
        End Get
    End Property

    Public ReadOnly Property DescansoDiarioReducidoFraccionadoParteGrande_IslaInferior2300M2 As Integer
        Get
            Return Me._descansoDiarioReducidoFraccionadoParteGrande_IslaInferior2300M2
        End Get
    End Property
    Public ReadOnly Property DescansoDiarioReducidoFraccionadoPartePequeño_IslaInferior2300M2 As Integer
        Get
            Return Me._descansoDiarioReducidoFraccionadoPartePequeño_IslaInferior2300M2
        End Get
    End Property
    Public ReadOnly Property DescansoDiarioReducidoFraccionadoNumeroPartes_IslaInferior2300M2 As Integer
        Get
            Return Me._descansoDiarioReducidoFraccionadoNumeroPartes_IslaInferior2300M2
        End Get
    End Property

    Public ReadOnly Property DescansoDiarioNormalFraccionadoParteGrande_IslaInferior2300M2 As Integer
        Get
            Return Me._descansoDiarioNormalFraccionadoParteGrande_IslaInferior2300M2
        End Get
    End Property
    Public ReadOnly Property DescansoDiarioNormalFraccionadoPartesPequeño_IslaInferior2300M2 As Integer
        Get
            Return Me._descansoDiarioNormalFraccionadoPartesPequeño_IslaInferior2300M2
        End Get
    End Property
    Public ReadOnly Property DescansoDiarioNormalFraccionadoNumeroPartes_IslaInferior2300M2 As Integer
        Get
            Return Me._descansoDiarioNormalFraccionadoNumeroPartes_IslaInferior2300M2
        End Get
    End Property

    Public ReadOnly Property DescansoDiarioTotalMinimoFraccionado As Integer
        Get
            Return Me._descansoDiarioTotalMinimoFraccionado
        End Get
    End Property
    Public ReadOnly Property DescansoDiarioReducidoSemanasRecuperacion As Integer
        Get
            Return Me._descansoDiarioReducidoSemanasRecuperacion
        End Get
    End Property
    Public ReadOnly Property DescansoPeriodoConduccionMinimo As Integer
        Get
            Return Me._descansoPeriodoConduccionMinimo
        End Get
    End Property

    Public ReadOnly Property DescansoFraccionadoPeriodoConduccionPrimeraParte As Integer
        Get
            Return Me._descansoFraccionadoPeriodoConduccionPrimeraParte
        End Get
    End Property
    Public ReadOnly Property DescansoFraccionadoPeriodoConduccionSegundaParte As Integer
        Get
            Return Me._descansoFraccionadoPeriodoConduccionSegundaParte
        End Get
    End Property
    Public ReadOnly Property DescansoFraccionadoPeriodoConduccionTerceraParte As Integer
        Get
            Return Me._descansoFraccionadoPeriodoConduccionTerceraParte
        End Get
    End Property
    Public ReadOnly Property DescansoFraccionadoPeriodoConduccionMinimo_IslaInferior2300M2 As Integer
        Get
            Return Me._descansoFraccionadoPeriodoConduccionMinimo_IslaInferior2300M2
        End Get
    End Property
    Public ReadOnly Property DescansoFraccionadoPeriodoConduccionNumeroPartes_IslaInferior2300M2 As Integer
        Get
            Return Me._descansoFraccionadoPeriodoConduccionNumeroPartes_IslaInferior2300M2
        End Get
    End Property

    Public ReadOnly Property DescansoDiarioMinimo As Integer
        Get
            Return Me._descansoDiarioMinimo
        End Get
    End Property
    ''' <summary>
    ''' Zero under the 3820 and base 561 presets, 15 minutes under the circular presets.
    ''' </summary>
    Public ReadOnly Property DescansoDiarioMaxMinutosInterrupcion As Integer
        Get
            Return Me._descansoDiarioMaxMinutosInterrupcion
        End Get
    End Property
    ''' <summary>
    ''' Returns the 180-minute first part of a split daily rest under every preset; the next
    ''' property returns the 540-minute second part.
    ''' </summary>
    Public ReadOnly Property DescansoDiarioFraccionadoDiarioPrimeraParte As Integer
        Get
            Return Me._descansoDiarioFraccionadoPrimeraParte
        End Get
    End Property
    Public ReadOnly Property DescansoDiarioFraccionadoDiarioSegundaParte As Integer
        Get
            Return Me._descansoDiarioFraccionadoSegundaParte
        End Get
    End Property

    Public ReadOnly Property NumeroExcepcionesDescansoDiario As Integer
        Get
            Return Me._numeroExcepcionesDescansoDiario
        End Get
    End Property
    Public ReadOnly Property DescansoDiarioReducidoMinimo As Integer
        Get
            Return Me._descansoDiarioReducidoMinimo
        End Get
    End Property
    Public ReadOnly Property DescansoDiarioTiempoMaximoFinalizacionConduccionSolitario As Integer
        Get
            Return Me._descansoDiarioTiempoMaximoFinalizacionConduccionSolitario
        End Get
    End Property
    Public ReadOnly Property ConduccionEquipoTiempoMaximoConduccionInicialEnSolitario As Integer
        Get
            Return Me._conduccionEquipoTiempoMaximoConduccionInicialEnSolitario
        End Get
    End Property

    Public ReadOnly Property DescansoDiarioTiempoMaximoFinalizacionConduccionEquipo As Integer
        Get
            Return Me._descansoDiarioTiempoMaximoFinalizacionConduccionEquipo
        End Get
    End Property
    Public ReadOnly Property DescansoSemanalMinimo As Integer
        Get
            Return Me._descansoSemanalMinimo
        End Get
    End Property
    Public ReadOnly Property DescansoSemanalTiempoMaximoInicio As Integer
        Get
            Return Me._descansoSemanalTiempoMaximoInicio
        End Get
    End Property
    Public ReadOnly Property DescansoSemanalReducidoMinimo As Integer
        Get
            Return Me._descansoSemanalReducidoMinimo
        End Get
    End Property
    Public ReadOnly Property DescansoSemanalReducidoSemanasRecuperacion As Integer
        Get
            Return Me._descansoSemanalReducidoSemanasRecuperacion
        End Get
    End Property
    Public ReadOnly Property DescansoSemanalReducidoSemanasRecuperacion_IslaInferior2300M2 As Integer
        Get
            Return Me._descansoSemanalReducidoSemanasRecuperacion_IslaInferior2300M2
        End Get
    End Property
    Public ReadOnly Property DescansoBisemanalMinimoDescansosSemanales As Integer
        Get
            Return Me._descansoBisemanalMinimoDescansosSemanales
        End Get
    End Property

    Public ReadOnly Property DescansoBisemanalMinimoDescansosSemanalesExtranjero_RecuperacionSemanasReducidasAnteriores As Integer
        Get
            Return Me._descansoBisemanalMinimoDescansosSemanalesExtranjero_RecuperacionSemanasReducidasAnteriores
        End Get
    End Property

    ''' <summary>
    ''' True only under the last preset, which sets the foreign recovery value to 2; every other
    ''' preset sets it to 0.
    ''' </summary>
    Public ReadOnly Property HasDescansoBisemanalMinimoDescansosSemanalesExtranjero_RecuperacionSemanasReducidasAnteriores As Boolean
        Get
            Return (Me.DescansoBisemanalMinimoDescansosSemanalesExtranjero_RecuperacionSemanasReducidasAnteriores > 0)
        End Get
    End Property
    Public ReadOnly Property DescansoBisemanalMinimoDescansosSemanales_IslaInferior2300M2 As Integer
        Get
            Return Me._descansoBisemanalMinimoDescansosSemanales_IslaInferior2300M2
        End Get
    End Property
#End Region

    Public Property BaremoSancionador As eBaremoSancionador
        Get
            Return Me._baremoSancionador
        End Get
        Set(value As eBaremoSancionador)
            ' Assigning the value already held returns at once, so repeated assignments of the
            ' same scale change nothing.
            If Me._baremoSancionador = value Then Exit Property
            Me._baremoSancionador = value
        End Set
    End Property
    ''' <summary>
    ''' Routes through the property setter so that both ways of changing the scale behave the same.
    ''' </summary>
    Public Sub AplicarBaremoSancionador(baremo As eBaremoSancionador)
        Me.BaremoSancionador = baremo
    End Sub

    ''' <summary>
    ''' Rebuilds the disc and place collections object by object, so each trial node owns the discs
    ''' and places it appends to. The activity collection is whatever getRange returns for the
    ''' chosen date range.
    ''' </summary>
    Private Shared Sub CloneDiscAndActivities(_SourceDisc As DigitalTacho.Dictionary.DiscCollection, _SourceActivities As DigitalTacho.Dictionary.TimeActivityCollection, _SourcePlaces As DigitalTacho.Dictionary.PlaceCollection, ByRef _DestDisc As DigitalTacho.Dictionary.DiscCollection, ByRef _DestActivities As DigitalTacho.Dictionary.TimeActivityCollection, ByRef _DestPlaces As DigitalTacho.Dictionary.PlaceCollection)
        ' Both destination collections are created even when the source is Nothing, so callers get
        ' empty collections rather than Nothing; activities behave differently, see below.
        _DestDisc = New DigitalTacho.Dictionary.DiscCollection
        _DestPlaces = New DigitalTacho.Dictionary.PlaceCollection

        ' Latest subdisc end date across all discs; it stays Date.MinValue when there are no discs
        ' or no subdiscs.
        Dim _DataFinalMaxima As Date = Date.MinValue
        Dim _Disc As DigitalTacho.Dictionary.Disc
        Dim _IndexDisc As Integer
        Dim _IndexSubdisc As Integer
        Dim _Subdisc As DigitalTacho.Dictionary.Subdisc
        Dim _IndexPlace As Integer

        If _SourceDisc IsNot Nothing Then
            For _IndexDisc = 0 To _SourceDisc.Count - 1
                _Disc = New DigitalTacho.Dictionary.Disc
                For _IndexSubdisc = 0 To _SourceDisc(_IndexDisc).CountSubdiscos - 1
                    _Subdisc = _SourceDisc(_IndexDisc)(_IndexSubdisc)
                    ' Copies each subdisc through its constructor, including kilometres and the
                    ' HasPlaces flag.
                    _Disc.AddSubdisc(New DigitalTacho.Dictionary.Subdisc(_Subdisc.BeginDate, _Subdisc.BeginNation, _Subdisc.BeginRegion, _Subdisc.EndDate, _Subdisc.EndNation, _Subdisc.EndRegion, _Subdisc.Kmsrecorridos, _Subdisc.HasPlaces))
                    If _Subdisc.EndDate > _DataFinalMaxima Then
                        _DataFinalMaxima = _Subdisc.EndDate
                    End If
                Next
                _DestDisc.Add(_Disc)
            Next
        End If

        ' A missing activity collection stays Nothing in the clone, unlike discs and places.
        If _SourceActivities Is Nothing Then
            _DestActivities = Nothing
        ElseIf _SourceActivities.Count > 0 AndAlso _SourceActivities(_SourceActivities.Count - 1).Activity = DigitalTacho.FileTGD.Dictionary.eActivitatInfo.Disponibilidad Then
            ' When the last activity is Disponibilidad, the range is limited to the latest subdisc
            ' end date. With no discs this asks for Date.MinValue to Date.MinValue.
            _DestActivities = _SourceActivities.getRange(Date.MinValue, _DataFinalMaxima)
        Else
            ' In every other case, an empty source collection included, the full date range is
            ' requested.
            _DestActivities = _SourceActivities.getRange(Date.MinValue, Date.MaxValue)
        End If

        If _SourcePlaces IsNot Nothing Then
            For _IndexPlace = 0 To _SourcePlaces.Count - 1
                ' Each place is rebuilt from its date, kilometres, type, nation, region, GNSS
                ' data, position and file identifiers.
                _DestPlaces.Add(New DigitalTacho.Dictionary.Place(_SourcePlaces.Items(_IndexPlace).Date, _SourcePlaces.Items(_IndexPlace).Kms, _SourcePlaces.Items(_IndexPlace).Type, _SourcePlaces.Items(_IndexPlace).Nation, _SourcePlaces.Items(_IndexPlace).Region, _SourcePlaces.Items(_IndexPlace).DateGNSS, _SourcePlaces.Items(_IndexPlace).Accuracy, _SourcePlaces.Items(_IndexPlace).Latitude, _SourcePlaces.Items(_IndexPlace).Longitude, _SourcePlaces.Items(_IndexPlace).IdFile, _SourcePlaces.Items(_IndexPlace).IdXof))
            Next
        End If
    End Sub

#Region "Hipotesis nuevas semanas"


    ''' <summary>
    ''' One node in a tree of trial weeks. A root is built from the real collections; each node
    ''' clones the collections it is given, and AfegirSetmana appends a fictitious weekly rest and
    ''' week to its copy. IsProvocaInfraccio then judges the node against the infractions recorded
    ''' at the root and those its parent already had.
    ''' </summary>
    Public Class IntentNovaSetmana
        Public ReadOnly Property NumSetmanaFicticia As Integer
            Get
                Return m_NumSetmanaFicticia
            End Get
        End Property
        ''' <summary>
        ''' 1 for a root; the constructor gives a child its parent's number plus 1, so it counts
        ''' depth starting at 1.
        ''' </summary>
        Private m_NumSetmanaFicticia As Integer = 1

        ''' <summary>
        ''' Weekly rest type of the last week requested through AfegirSetmana; normal until then.
        ''' </summary>
        Private m_Tipus As Util.TipoActividad = Util.TipoActividad.DescansoSemanalNormal
        ''' <summary>
        ''' Minutes of fictitious weekly rest to append. AfegirSetmana adds to it with +=, so
        ''' repeated calls on the same node accumulate.
        ''' </summary>
        Private m_MinutsDescansSetmanal As Integer = 0

        ''' <summary>
        ''' Child trials exposed to callers; this class creates the list but does not add to it.
        ''' </summary>
        Private m_IntentsSeguentSetmana As New List(Of Rules.IntentNovaSetmana)

        Private m_Discs As DigitalTacho.Dictionary.DiscCollection
        Private m_Places As DigitalTacho.Dictionary.PlaceCollection
        Private m_Activities As DigitalTacho.Dictionary.TimeActivityCollection
        Private m_SpecificConditionPeriod As List(Of DigitalTacho.FileTGD.Dictionary.SpecificConditionPeriod)

        Private m_GestorInfracciones As GestorInfracciones
        ''' <summary>
        ''' How many weekly rest periods back from the newest one a reduced rest is to be
        ''' compensated; zero means no compensation.
        ''' </summary>
        Private m_SetmanaARecuperar As Byte

        ''' <summary>
        ''' Nothing for the root of the tree.
        ''' </summary>
        Private m_Parent As Rules.IntentNovaSetmana

        ''' <summary>
        ''' Start dates of weekly rest periods that had infractions in the real data. Only the root
        ''' fills it, and descendants read it through LastParent.
        ''' </summary>
        Private m_DatesRealInfraccioInici As New List(Of Date)
        ''' <summary>
        ''' Start dates of weekly rest periods already flagged in the parent trial, so a child does
        ''' not count them as new.
        ''' </summary>
        Private m_DatesFicticiesInfraccioInici As New List(Of Date)

        Public ReadOnly Property Tipus As Util.TipoActividad
            Get
                Return Me.m_Tipus
            End Get
        End Property
        Public ReadOnly Property MinutsDescansSetmanal As Integer
            Get
                Return Me.m_MinutsDescansSetmanal
            End Get
        End Property

        Public ReadOnly Property IntentsSeguentSetmana As List(Of Rules.IntentNovaSetmana)
            Get
                Return Me.m_IntentsSeguentSetmana
            End Get
        End Property

        ''' <summary>
        ''' A trial is usable only after AfegirSetmana has built a GestorInfracciones with at least
        ''' one weekly rest period; any early exit there leaves the node invalid.
        ''' </summary>
        Public ReadOnly Property IsValid As Boolean
            Get
                If Me.m_GestorInfracciones Is Nothing Then Return False
                If Me.m_GestorInfracciones.PeriodosDescansoSemanal Is Nothing Then Return False
                If Me.m_GestorInfracciones.PeriodosDescansoSemanal.Count = 0 Then
                    Return False
                End If
                Return True
            End Get
        End Property
        ''' <summary>
        ''' True when some weekly rest infraction has a period start found in neither the root's
        ''' real list nor this node's inherited list; an invalid trial counts as causing one.
        ''' Example: the root recorded starts A and B and the parent flagged C. Infractions at A and
        ''' C give False; one at D gives True.
        ''' </summary>
        Public ReadOnly Property IsProvocaInfraccio As Boolean
            Get

                If Not Me.IsValid Then Return True 'si no es valida, provoca infracció

                'miramos si alguno provoca infracción que no esté en la semana original
                Dim _UnaInfrac As Boolean = False
                For Each _Periode As Periodo In Me.GestorInfracciones.PeriodosDescansoSemanal
                    If _Periode.InfraccionDetalle IsNot Nothing Then

                        Dim _DomingoSemana As Date = _Periode.Inicio

                        'miramos si es infracción original
                        Dim _EsOriginal As Boolean = False
                        ' Matching uses exact Date equality on the period start, so the periods
                        ' must start at the same instant to count as the same infraction.
                        For Each _Dt As Date In Me.LastParent.m_DatesRealInfraccioInici
                            If _Dt = _DomingoSemana Then
                                _EsOriginal = True
                                Exit For
                            End If
                        Next

                        'si no era infracción original, miramos si ya se ha marcado anteriormente como infracción que no podemos arreglar
                        If Not _EsOriginal Then
                            For Each _Dt As Date In Me.m_DatesFicticiesInfraccioInici
                                If _Dt = _DomingoSemana Then
                                    _EsOriginal = True
                                    Exit For
                                End If
                            Next

                            'no estaba marcada, es infracción, salimos del bucle y lo marcamos
                            If Not _EsOriginal Then
                                ' One new infraction is enough; the remaining periods are not
                                ' examined.
                                _UnaInfrac = True
                                Exit For
                            End If
                        End If
                    End If
                Next

                Return _UnaInfrac
            End Get
        End Property

        Public ReadOnly Property DatesRealInfraccioInici As List(Of Date)
            Get
                Return Me.m_DatesRealInfraccioInici
            End Get
        End Property
        Public ReadOnly Property DatesFicticiesInfraccioInici As List(Of Date)
            Get
                Return Me.m_DatesFicticiesInfraccioInici
            End Get
        End Property

        Public ReadOnly Property Discs As DigitalTacho.Dictionary.DiscCollection
            Get
                Return Me.m_Discs
            End Get
        End Property
        Public ReadOnly Property Activities As DigitalTacho.Dictionary.TimeActivityCollection
            Get
                Return Me.m_Activities
            End Get
        End Property
        Public ReadOnly Property SetmanaARecuperar As Byte
            Get
                Return Me.m_SetmanaARecuperar
            End Get
        End Property

        Public ReadOnly Property GestorInfracciones As GestorInfracciones
            Get
                Return Me.m_GestorInfracciones
            End Get
        End Property

        Public ReadOnly Property Parent As Rules.IntentNovaSetmana
            Get
                Return Me.m_Parent
            End Get
        End Property

        ''' <summary>
        ''' Follows Parent links up to the root; a root returns itself.
        ''' </summary>
        Public ReadOnly Property LastParent As Rules.IntentNovaSetmana
            Get

                If Me.Parent Is Nothing Then Return Me

                Dim _Parent As Rules.IntentNovaSetmana = Me.Parent

                ' Stops at the first node whose Parent is Nothing, which is the root built by the
                ' four-argument constructor.
                While Not _Parent.Parent Is Nothing
                    _Parent = _Parent.Parent
                End While

                Return _Parent
            End Get
        End Property

        ''' <summary>
        ''' Creates a root trial, with no parent and fictitious week number 1.
        ''' </summary>
        Public Sub New(_Discs As DigitalTacho.Dictionary.DiscCollection, _Activities As DigitalTacho.Dictionary.TimeActivityCollection, _SpecificConditionPeriod As List(Of DigitalTacho.FileTGD.Dictionary.SpecificConditionPeriod), _Places As DigitalTacho.Dictionary.PlaceCollection)
            MyClass.New(_Discs, _Activities, _SpecificConditionPeriod, _Places, Nothing)
        End Sub

        ''' <summary>
        ''' Clones the given collections into this node before anything else, so AfegirSetmana
        ''' changes only the node's own discs and places. The specific-condition list is kept by
        ''' reference, not copied.
        ''' </summary>
        Public Sub New(_Discs As DigitalTacho.Dictionary.DiscCollection, _Activities As DigitalTacho.Dictionary.TimeActivityCollection, _SpecificConditionPeriod As List(Of DigitalTacho.FileTGD.Dictionary.SpecificConditionPeriod), _Places As DigitalTacho.Dictionary.PlaceCollection, _Parent As Rules.IntentNovaSetmana)
            ' The three fields are filled through the ByRef parameters of CloneDiscAndActivities.
            Call CloneDiscAndActivities(_Discs, _Activities, _Places, Me.m_Discs, Me.m_Activities, Me.m_Places)
            Me.m_SpecificConditionPeriod = _SpecificConditionPeriod
            Me.m_Parent = _Parent

            If Me.Parent Is Nothing Then
                Me.m_NumSetmanaFicticia = 1
            Else
                Me.m_NumSetmanaFicticia = Me.Parent.NumSetmanaFicticia + 1
            End If
        End Sub

        '11-05-2023
        Public Sub AfegirSetmana(_IntentNovaSetmana As Rules.IntentNovaSetmana.NovaSetmana, _UnificarDescansos As Boolean, _IslaNoSuperior2300M2 As Boolean, _CountryCompany As DigitalTacho.FileTGD.Country, _FechaMaxima As Date)
            ' Public entry point; it unpacks a NovaSetmana into its rest type and recovery offset.
            Me.AfegirSetmana(_IntentNovaSetmana.TipusSetmanal, _IntentNovaSetmana.SetmanaARecuperar, _UnificarDescansos, _IslaNoSuperior2300M2, _CountryCompany, _FechaMaxima)
        End Sub

        ''' <summary>
        ''' Appends one fictitious week to this trial. It works out the rest minutes and records the
        ''' infractions present before the addition. It may top the rest up to compensate an earlier
        ''' reduced rest, then appends the rest and a week and re-evaluates. Any early exit leaves
        ''' m_GestorInfracciones as it was, which is Nothing for a fresh node.
        ''' </summary>
        Private Sub AfegirSetmana(_TipusDescansSetmanal As Util.TipoActividad, _SetmanaARecuperar As Byte, _UnificarDescansos As Boolean, _IslaNoSuperior2300M2 As Boolean, _CountryCompany As DigitalTacho.FileTGD.Country, _FechaMaxima As Date)
            Me.m_Tipus = _TipusDescansSetmanal
            Me.m_SetmanaARecuperar = _SetmanaARecuperar

            ' On a fresh node with any preset applied, a reduced rest gives 24 * 60 = 1440 minutes
            ' and a normal rest gives 45 * 60 = 2700 minutes; before any preset both are zero.
            If _TipusDescansSetmanal = Util.TipoActividad.DescansoSemanalReducido Then
                Me.m_MinutsDescansSetmanal += Rules.getInstancia.DescansoSemanalReducidoMinimo
            Else
                Me.m_MinutsDescansSetmanal += Rules.getInstancia.DescansoSemanalMinimo
            End If

            Dim _GestorInfraccionesTmp As GestorInfracciones = Nothing
            ' Evaluates the node's data before the new week is added. It passes the fixed
            ' ES_MinisterioFomento scale named here, not the instance's BaremoSancionador.
            _GestorInfraccionesTmp = New GestorInfracciones(Me.m_Activities, Me.m_Discs, _UnificarDescansos, _IslaNoSuperior2300M2, _CountryCompany, Me.m_SpecificConditionPeriod, Me.m_Places, eBaremoSancionador.ES_MinisterioFomento_2007_04_03, _FechaMaxima)
            ' Without weekly rest periods there is nothing to compare, so the node stays invalid;
            ' the minutes added above remain in m_MinutsDescansSetmanal.
            If _GestorInfraccionesTmp.PeriodosDescansoSemanal Is Nothing Then Exit Sub

            'ens apuntem les infraccions generades en aquesta iteració. Guardem la data del periode
            If Me.Parent Is Nothing Then
                'només guardem aquestes dades en el pare dels pares, per poder discriminar les infraccions originals de la BBDD
                For Each _Periode As Periodo In _GestorInfraccionesTmp.PeriodosDescansoSemanal
                    ' Only the root records real infraction starts, so every descendant compares
                    ' against the real data through LastParent.
                    If _Periode.InfraccionDetalle IsNot Nothing Then
                        Me.m_DatesRealInfraccioInici.Add(_Periode.Inicio)
                    End If
                Next
            Else
                'mirar si Me.parent tenia una infracció i si quan hi posem la setmana,ja no ho és
                If Me.Parent.GestorInfracciones IsNot Nothing AndAlso Me.Parent.GestorInfracciones.PeriodosDescansoSemanal IsNot Nothing Then
                    'mirem a veure si la szmana del setmanari tenia alguna infracció, i si ara ja no en té, vol dir que ho hem arreglat. No es pot utilitzar mai més
                    For Each _Periode As Periodo In Me.Parent.GestorInfracciones.PeriodosDescansoSemanal
                        If _Periode.InfraccionDetalle IsNot Nothing Then
                            ' A child records the periods its parent had already flagged, so
                            ' IsProvocaInfraccio does not count them again.
                            Me.m_DatesFicticiesInfraccioInici.Add(_Periode.Inicio)
                        End If
                    Next
                End If
            End If

            'calculo si te que aplicar el descanso semanal anterior
            'comprovacion
            If _SetmanaARecuperar > 0 AndAlso _TipusDescansSetmanal = Util.TipoActividad.DescansoSemanalNormal Then
                'Hi ha una petició de setmana anterior

                'si ja tenim totes les setmana que necessit volem dir que ens surt una infracció que tenim que buscar un descans setmanal anterior
                If _GestorInfraccionesTmp.PeriodosDescansoSemanal.Count - 1 < _SetmanaARecuperar Then Exit Sub

                ' Example: with 5 weekly rest periods and _SetmanaARecuperar 2, the index is 5 - 1
                ' - 2 = 2, the period two before the newest. The check above exits unless at least
                ' _SetmanaARecuperar + 1 periods exist.
                Dim _PeriodeSetmanaAntRec As Periodo = _GestorInfraccionesTmp.PeriodosDescansoSemanal.Item(_GestorInfraccionesTmp.PeriodosDescansoSemanal.Count - 1 - _SetmanaARecuperar)
                If _PeriodeSetmanaAntRec.TipoActividad = Util.TipoActividad.DescansoSemanalNormal Then Exit Sub 'era un descans normal, no s'ha de buscar
                ' The next check treats the period as unavailable when its
                ' RecuperacionDescansoSemanalReducido differs from the default date and falls
                ' before the start of the newest period.
                If _PeriodeSetmanaAntRec.InfraccionDetalle IsNot Nothing Then Exit Sub 'hi ha infracció, no se li pot aplicar perque falta minuts

                'miro si esta disponible
                If _PeriodeSetmanaAntRec.RecuperacionDescansoSemanalReducido <> Nothing AndAlso _PeriodeSetmanaAntRec.RecuperacionDescansoSemanalReducido < _GestorInfraccionesTmp.PeriodosDescansoSemanal(_GestorInfraccionesTmp.PeriodosDescansoSemanal.Count - 1).Inicio Then
                    'NO esta disponible
                    Exit Sub
                End If

                'miro si està dins del rang
                If _SetmanaARecuperar - Me.NumSetmanaFicticia < 0 Then
                    ' The offset must be at least this node's fictitious week number: a root
                    ' (number 1) accepts offsets from 1 up, while a child numbered 2 exits on an
                    ' offset of 1.
                    Exit Sub 'esta fora del rang
                End If


                ' TotalMinutes is converted to Integer here. The top-up is the old rest's
                ' shortfall against the normal minimum: a 1800-minute reduced rest adds 2700 -
                ' 1800 = 900, so a normal first week appends 2700 + 900 = 3600 minutes.
                Dim _SetmanaVella As Integer = _PeriodeSetmanaAntRec.TotalDescanso.TotalMinutes
                Me.m_MinutsDescansSetmanal += Rules.getInstancia.DescansoSemanalMinimo - _SetmanaVella
            End If

            ' The rest is appended as a normal weekly rest even when the requested type is
            ' reduced; only the minutes differ. The node is re-evaluated only when both helpers
            ' report success.
            If GestorInfraccionesBase.AfegirActivitatAlFinal(Me.m_Discs, Me.m_Activities, Util.TipoActividad.DescansoSemanalNormal, Me.m_MinutsDescansSetmanal) Then
                If GestorInfraccionesBase.AfegirSetmanaFicticia(Me.m_Discs, Me.m_Activities) Then
                    ' This second evaluation, over the extended data, is the one IsValid and
                    ' IsProvocaInfraccio read.
                    Me.m_GestorInfracciones = New GestorInfracciones(Me.m_Activities, Me.m_Discs, _UnificarDescansos, _IslaNoSuperior2300M2, _CountryCompany, Me.m_SpecificConditionPeriod, Me.m_Places, eBaremoSancionador.ES_MinisterioFomento_2007_04_03, _FechaMaxima)
                End If
            End If

        End Sub

        ''' <summary>
        ''' Immutable pair of a weekly rest type and a recovery offset for one trial week; the
        ''' private constructor means only GetParamsNovaSetmana creates instances.
        ''' </summary>
        Public Class NovaSetmana
            Public ReadOnly Property TipusSetmanal As Util.TipoActividad
                Get
                    Return Me.m_TipusSetmanal
                End Get
            End Property
            Private m_TipusSetmanal As Util.TipoActividad

            Public ReadOnly Property SetmanaARecuperar As Byte
                Get
                    Return Me.m_SetmanaARecuperar
                End Get
            End Property
            Private m_SetmanaARecuperar As Byte

            Private Sub New(_TipusSetmanal As Util.TipoActividad, _SetmanaARecuperar As Byte)
                Me.m_TipusSetmanal = _TipusSetmanal
                Me.m_SetmanaARecuperar = _SetmanaARecuperar
            End Sub

            ''' <summary>
            ''' Lists the trials to run for the next week. These are normal and reduced with no
            ''' compensation, then normal compensating 1 up to
            ''' DescansoSemanalReducidoSemanasRecuperacion periods back. With the value 3 this gives
            ''' 5 entries.
            ''' </summary>
            Public Shared Function GetParamsNovaSetmana() As List(Of Rules.IntentNovaSetmana.NovaSetmana)
                ' Every preset sets the recovery weeks to 3, so zero here means no preset has run
                ' on this thread yet; the last preset is applied in that case.
                If Rules.getInstancia.DescansoSemanalReducidoSemanasRecuperacion = 0 Then
                    Rules.getInstancia.AplicarValoresReglamento561_CIRCULAR_2020_08_20()
                End If

                Dim _Resultado As New List(Of NovaSetmana)

                ' The two uncompensated options come first; the list order is the order in which
                ' callers receive them.
                _Resultado.Add(New NovaSetmana(Util.TipoActividad.DescansoSemanalNormal, 0))
                _Resultado.Add(New NovaSetmana(Util.TipoActividad.DescansoSemanalReducido, 0))

                'hasta las semanas tabla 2013
                'hasta las semanas tabla ahora
                For i As Byte = 1 To Rules.getInstancia.DescansoSemanalReducidoSemanasRecuperacion
                    ' The loop variable is a Byte so that it matches the Byte offset taken by the
                    ' constructor.
                    _Resultado.Add(New NovaSetmana(Util.TipoActividad.DescansoSemanalNormal, i))
                Next

                Return _Resultado
            End Function
        End Class
    End Class
#End Region
End Class
