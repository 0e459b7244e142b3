' Represents one driving or rest infringement found in tachograph data and works out its level,
' fine text, Immobilize resource text, rule reference and article. The constructors store the
' measured value, its limit, the dates, category and type, then call calcularDetalleInfraccion.
' That method picks a band table by Tipo, and the table picks a band by hours and by which
' threshold period FechaInicialBaremo falls in. The tables write shared private fields (_importe,
' _immovilizacion, _norma, _articulo, _nivel, m_PerdidaHonorabilidad), which the read-only
' properties expose. Those properties redo the dispatch whenever the Rules singleton reports the
' ES_MinisterioFomento_2007_04_03 scale, and a shared counter numbers instances in creation order
' for sorting.
Imports DigitalTacho
Imports DigitalTacho.Dictionary

''' <summary>
''' Implements IComparable(Of Infraccion) on IdInfraccion alone, so sorting a List(Of Infraccion)
''' puts entries in creation order since the last InicializaContador call.
''' </summary>
Public Class Infraccion
    Implements IComparable(Of Infraccion)

    ''' <summary>
    ''' Shared by every instance. Its current value becomes the next instance's id through the
    ''' _idInfraccion field initializer, and then the main constructor adds one. Nothing locks it,
    ''' so ids stay distinct only while instances are built one at a time.
    ''' </summary>
    Private Shared contador As Integer = 1 'Contador que asigna automáticamente el id de las infracciones

    ''' <summary>
    ''' Restarts numbering at 1. Instances created after the reset can get the same ids as instances
    ''' created before it, and CompareTo then reports such pairs as equal.
    ''' </summary>
    Public Shared Sub InicializaContador()
        contador = 1
    End Sub

    ''' <summary>
    ''' Vehicle plate. The constructor overload that takes no plate stores String.Empty here.
    ''' </summary>
    Private _matricula As String

    ''' <summary>
    ''' Levels run from 0 to 4. Error_Tacografo also marks _nivel as "not resolved yet": Nivel only
    ''' derives a level from Porcentaje while _nivel still holds that value.
    ''' </summary>
    Public Enum NivelInfraccion
        Incidencia = 0
        Leve = 1
        Grave = 2
        Muy_Grave = 3
        Error_Tacografo = 4
        ' Other names the callers use for the same levels.
        MuyGrave = Muy_Grave
        Media = Grave
        None = Incidencia
    End Enum

    ''' <summary>
    ''' Each shorter overload fills the missing values with String.Empty and forwards to the next
    ''' one, ending at the seven-value version. Placeholders the caller gives no value for are
    ''' therefore removed instead of staying as "{n}".
    ''' </summary>
    Public Shared Function DarFormatoDetalleInfraccion(ByVal texto As String, ByVal valor1 As String) As String
        Return DarFormatoDetalleInfraccion(texto, valor1, String.Empty)
    End Function

    Public Shared Function DarFormatoDetalleInfraccion(ByVal texto As String, ByVal valor1 As String, ByVal valor2 As String) As String
        Return DarFormatoDetalleInfraccion(texto, valor1, valor2, String.Empty)
    End Function

    Public Shared Function DarFormatoDetalleInfraccion(ByVal texto As String, ByVal valor1 As String, ByVal valor2 As String, ByVal valor3 As String) As String
        Return DarFormatoDetalleInfraccion(texto, valor1, valor2, valor3, String.Empty)
    End Function

    Public Shared Function DarFormatoDetalleInfraccion(ByVal texto As String, ByVal valor1 As String, ByVal valor2 As String, ByVal valor3 As String, ByVal valor4 As String) As String
        Return DarFormatoDetalleInfraccion(texto, valor1, valor2, valor3, valor4, String.Empty)
    End Function

    Public Shared Function DarFormatoDetalleInfraccion(ByVal texto As String, ByVal valor1 As String, ByVal valor2 As String, ByVal valor3 As String, ByVal valor4 As String, ByVal valor5 As String) As String
        Return DarFormatoDetalleInfraccion(texto, valor1, valor2, valor3, valor4, valor5, String.Empty)
    End Function

    Public Shared Function DarFormatoDetalleInfraccion(ByVal texto As String, ByVal valor1 As String, ByVal valor2 As String, ByVal valor3 As String, ByVal valor4 As String, ByVal valor5 As String, ByVal valor6 As String) As String
        Return DarFormatoDetalleInfraccion(texto, valor1, valor2, valor3, valor4, valor5, valor6, String.Empty)
    End Function

    Public Shared Function DarFormatoDetalleInfraccion(ByVal texto As String, ByVal valor1 As String, ByVal valor2 As String, ByVal valor3 As String, ByVal valor4 As String, ByVal valor5 As String, ByVal valor6 As String, ByVal valor7 As String) As String
        ' Uses String.Replace instead of String.Format. Other braces in texto stay as they are,
        ' and a placeholder with no value cannot raise FormatException. Replacement runs in order
        ' from {0} to {6}, so if valor1 contains "{1}", the next step turns that text into valor2.
        ' Example: "Conducción {0} h sobre {1} h" with "10" and "9" gives "Conducción 10 h sobre 9
        ' h". A Nothing texto throws NullReferenceException on the first Replace.
        Dim textoF As String = texto.Replace("{0}", valor1) _
            .Replace("{1}", valor2) _
            .Replace("{2}", valor3) _
            .Replace("{3}", valor4) _
            .Replace("{4}", valor5) _
            .Replace("{5}", valor6) _
            .Replace("{6}", valor7)

        Return textoF
    End Function

    ''' <summary>
    ''' Regulation label fixed at construction. ArticuloInfraccion does not read it; it checks the
    ''' current value on the Rules singleton instead.
    ''' </summary>
    Private _reglamento As String

    Public ReadOnly Property Reglamento() As String
        Get
            Return _reglamento
        End Get
    End Property

    ''' <summary>
    ''' Only the band tables write this flag: they set it to True for their more serious bands. The
    ''' lowest band of the 2019 fortnightly table is the one place that sets it back to False. A
    ''' recalculation only overwrites the flag when the matched band assigns it, so a True usually
    ''' survives later recalculations.
    ''' </summary>
    Private m_PerdidaHonorabilidad As Boolean = False

    ''' <summary>
    ''' Returns localized yes/no text from the DigitalRules resources, not the Boolean, so callers
    ''' get display text only.
    ''' </summary>
    Public ReadOnly Property PerdidaHonorabilidad() As String
        Get
            If m_PerdidaHonorabilidad Then
                Return My.Resources.DigitalRules.Si
            Else
                Return My.Resources.DigitalRules.No
            End If
        End Get
    End Property

    ''' <summary>
    ''' Stored as a Byte. UNDEFINED uses 255, apart from the real categories 1 to 4. Porcentaje
    ''' gives a non-zero ratio only for Descanso and Conduccion.
    ''' </summary>
    Public Enum CategoriaInfraccion As Byte
        Descanso = 1
        Conduccion = 2
        Incidencia = 3
        Error_Tacografo = 4
        UNDEFINED = 255
        ' Other names the callers use: rest, driving in excess, entries and speed (Incidencia),
        ' and TODAS for no category filter.
        Grave = Descanso
        Se = Descanso
        Descansos = Descanso
        Minoracion = Descanso
        CONTINUOUS_DRIVING = Descanso
        GravementeSancionable = Conduccion
        EnExceso = Conduccion
        REAL_WORK_TIME = Conduccion
        NO_IMPLANTADA = Incidencia
        Anotacion = Incidencia
        ConduccionConductor = Incidencia
        Velocidad = Incidencia
        SPEED = Incidencia
        ''' <summary>
        ''' TODAS has the same number, 255, as UNDEFINED, so the value alone cannot tell a "no
        ''' filter" request from an unset category.
        ''' </summary>
        TODAS = UNDEFINED
    End Enum

    Private _categoria As CategoriaInfraccion

    ''' <summary>
    ''' Setting the current value returns early; any other value is stored. Changing the category
    ''' after construction does not rerun calcularDetalleInfraccion. Porcentaje reads it on demand,
    ''' and so does Nivel while the level is still unresolved.
    ''' </summary>
    Public Property Categoria() As CategoriaInfraccion
        Get
            Return _categoria
        End Get
        Set(ByVal value As CategoriaInfraccion)
            If _categoria = value Then
                Return
            End If
            _categoria = value
        End Set
    End Property

    Private _nombre As String

    Public Property Nombre() As String
        Get
            Return _nombre
        End Get
        Set(ByVal value As String)
            _nombre = value
        End Set
    End Property

    Private _descripcion As String

    Public Property Descripcion() As String
        Get
            Return _descripcion
        End Get
        Set(ByVal value As String)
            _descripcion = value
        End Set
    End Property

    Public Property Matricula() As String
        Get
            Return _matricula
        End Get
        Set(ByVal value As String)
            _matricula = value
        End Set
    End Property

    ''' <summary>
    ''' Measured amount. Every band table treats it as minutes and divides it by 60 to get hours:
    ''' driving time for the excess types, rest taken for the rest types. A new value changes
    ''' amounts only when a sanctioning property next triggers a recalculation.
    ''' </summary>
    Private _valorActual As Double

    Public Property ValorActual() As Double
        Get
            Return _valorActual
        End Get
        Set(ByVal value As Double)
            _valorActual = value
        End Set
    End Property

    ''' <summary>
    ''' Limit in the same unit as ValorActual. The daily driving and daily rest tables also compare
    ''' it, with exact equality, against a Rules setting to choose between two sub-tables. So it
    ''' must hold exactly the value of that setting when that sub-table is wanted.
    ''' </summary>
    Private _valorLimite As Double

    Public Property ValorLimite() As Double
        Get
            Return _valorLimite
        End Get
        Set(ByVal value As Double)
            _valorLimite = value
        End Set
    End Property

    Private _fechaInicio As Date

    Public Property FechaInicio() As Date
        Get
            Return _fechaInicio
        End Get
        Set(ByVal value As Date)
            _fechaInicio = value
        End Set
    End Property

    Private _fechaFin As Date

    Public Property FechaFin() As Date
        Get
            Return _fechaFin
        End Get
        Set(ByVal value As Date)
            _fechaFin = value
        End Set
    End Property

    ''' <summary>
    ''' Returns FechaFin minus FechaInicio. A zero or negative span (end not after start) comes back
    ''' as TimeSpan zero. Example: start 08:00 and end 07:30 gives 00:00:00, not minus thirty
    ''' minutes.
    ''' </summary>
    Public ReadOnly Property Duracion() As TimeSpan
        Get
            Dim dif As TimeSpan = FechaFin - FechaInicio
            ' The test uses TotalMinutes > 0, so any positive span passes unchanged, even one
            ' shorter than a minute.
            If dif.TotalMinutes > 0 Then
                Return dif
            Else
                Dim cero As New TimeSpan(0)
                Return cero
            End If
        End Get
    End Property

    ''' <summary>
    ''' Picks which sanction table applies. The band tables compare it with
    ''' GestorInfracciones.FECHA_INICIO_REGLAMENTO_561_2019 first and then with the _2013 constant;
    ''' any earlier date uses the oldest tables. Nivel uses the same _2013 constant to decide
    ''' whether to compute the level from Porcentaje.
    ''' </summary>
    Private m_FechaInicialBaremo As Date
    Public ReadOnly Property FechaInicialBaremo() As Date
        Get
            Return m_FechaInicialBaremo
        End Get
    End Property

    ''' <summary>
    ''' Kind of activity period behind the infringement. DetalleDescansoSemanalInsuficiente checks
    ''' it for DescansoSemanalReducido to choose the reduced-rest sub-table.
    ''' </summary>
    Private m_TipoPeriodo As Util.TipoActividad

    Public ReadOnly Property TipoPeriodo() As Util.TipoActividad
        Get
            Return m_TipoPeriodo
        End Get
    End Property

    ''' <summary>
    ''' Relative distance from the limit, never below zero. For Conduccion it is how far the value
    ''' exceeds the limit (ValorActual / ValorLimite − 1); for Descanso it is how far the value
    ''' falls short (1 − ValorActual / ValorLimite). Example: 600 minutes of driving against 540
    ''' gives 0.111; 420 minutes of rest against 660 gives 1 − 0.636 = 0.364.
    ''' </summary>
    Public ReadOnly Property Porcentaje() As Double
        Get
            Dim calc As Double

            ' A value or limit of zero or less, and any Incidencia category, all skip the division
            ' and return 0. Checking ValorLimite > 0 here also prevents a division by zero.
            If ValorActual > 0 AndAlso ValorLimite > 0 AndAlso Categoria <> Infraccion.CategoriaInfraccion.Incidencia Then
                calc = ValorActual / ValorLimite

                Select Case Categoria
                    Case Infraccion.CategoriaInfraccion.Descanso
                        calc = 1 - calc
                    Case Infraccion.CategoriaInfraccion.Conduccion
                        calc = calc - 1
                    ' Error_Tacografo and UNDEFINED have no meaningful ratio, so they give 0.
                    Case Else
                        calc = 0
                End Select

                ' Covers the case in the wrong direction: driving under its limit, or rest above
                ' its minimum, gives 0 instead of a negative fraction.
                If calc < 0 Then calc = 0
            End If

            Return calc
        End Get
    End Property

    ''' <summary>
    ''' Members after Indefinido take consecutive numbers from 1 in declaration order. Inserting a
    ''' member in the middle renumbers every later member, so any stored or exchanged integers would
    ''' then map to different types. The aliases at the end add names only, not new values.
    ''' </summary>
    Public Enum TipoInfraccion As Integer
        Indefinido = 0
        ExcesoDeConduccionInterrumpida
        ExcesoDeConduccionEnUnPeriodo
        ExcesoDeConduccionDiaria
        ExcesoExcepcionesConduccionDiaria
        ExcesoDeConduccionSemanal
        ExcesoDeConduccionBisemanal
        DescansoPeriodoDeConduccionInsuficiente
        DescansoDiarioInsuficiente
        DescansoDiarioBloqueMinimoNoAlcanzado
        ExcesoDescansosReducidos
        ExcesoDescansosSemanalesReducidos
        PeriodoBisemanalSinDescansoSemanalNormal
        SiguienteDescansoDiarioFinalizadoFueraDePlazo
        SiguienteDescansoSemanalIniciadoFueraDePlazo
        DescansosDiariosReducidosNoRecuperados
        DescansoSemanalReducidoNoRecuperado
        DescansoSemanalNoRealizado
        DescansoSemanalInsuficiente
        AusenciaSegundoConductor
        FaltaAnotacionInicioJornada
        FaltaAnotacionFinalJornada
        SeleccionDeActividadIncorrecta
        FaltaCometidaPorElConductor

        EventoFisicoDelTacografo
        ExcesoVelocidad

        ''' <summary>
        ''' The RTD_ types have no band table. calcularDetalleInfraccion sends them to the
        ''' level-based default amount, and their _norma and _articulo stay empty.
        ''' </summary>
        RTD_ExcesoPeriodoDeTrabajo
        RTD_DescansoInsuficiente
        RTD_ExcesoMaximoTrabajoSemanal
        RTD_ExcesoMediaTrabajoSemanal
        RTD_ExcesoTrabajo24horas
        ActividadDesconocida
        ' Other names the callers use for the same types.
        ExcesoConduccionEnUnPeriodo = ExcesoDeConduccionEnUnPeriodo
        ExcesoConduccionDiaria = ExcesoDeConduccionDiaria
        ExcesoConduccionSemanal = ExcesoDeConduccionSemanal
        ExcesoConduccionBisemanal = ExcesoDeConduccionBisemanal
        FaltaAnotacionInicioDeJornada = FaltaAnotacionInicioJornada
        FaltaAnotacionFinalDeJornada = FaltaAnotacionFinalJornada
        Velocidad = ExcesoVelocidad
        Velocidad_Infringida = ExcesoVelocidad
        SPEED_NOSTOP = ExcesoVelocidad
    End Enum

    Private _tipo As TipoInfraccion

    ''' <summary>
    ''' Same early return as Categoria. Changing Tipo afterwards recomputes the detail fields only
    ''' when a sanctioning property is read under the ES_MinisterioFomento_2007_04_03 scale.
    ''' </summary>
    Public Property Tipo() As TipoInfraccion
        Get
            Return _tipo
        End Get
        Set(ByVal value As TipoInfraccion)
            If _tipo = value Then
                Return
            End If
            _tipo = value
        End Set
    End Property

    ''' <summary>
    ''' Starts as Error_Tacografo, which Nivel reads as "still to compute". The band tables for the
    ''' 2013 and 2019 periods, and the fixed-outcome detail methods, assign it directly; the oldest
    ''' tables never do.
    ''' </summary>
    Private _nivel As NivelInfraccion = NivelInfraccion.Error_Tacografo

    Public ReadOnly Property Nivel() As NivelInfraccion
        Get
            ' Derives and caches a level only for dates before the 2013 threshold, and only while
            ' _nivel is unresolved. After the first read it is not recomputed, even if ValorActual
            ' or ValorLimite change later. For later dates the level is whatever a band table
            ' wrote; it stays Error_Tacografo when no band matched.
            If _nivel = NivelInfraccion.Error_Tacografo AndAlso FechaInicialBaremo < GestorInfracciones.FECHA_INICIO_REGLAMENTO_561_2013 Then
                Dim val As Double = Porcentaje

                ' Porcentaje is never negative, so one branch always applies: 0 gives Incidencia,
                ' below 0.2 Leve, up to and including 0.5 Grave, above 0.5 Muy_Grave. Example: the
                ' 0.364 from 420 minutes of rest against 660 gives Grave; exactly 0.2 also gives
                ' Grave, not Leve.
                If val = 0 Then
                    _nivel = NivelInfraccion.Incidencia
                ElseIf val < 0.2 Then
                    _nivel = NivelInfraccion.Leve
                ElseIf val <= 0.5 Then
                    _nivel = NivelInfraccion.Grave
                ElseIf val > 0.5 Then
                    _nivel = NivelInfraccion.Muy_Grave
                End If
            End If

            Return _nivel
        End Get
    End Property

    Public ReadOnly Property DescripcionNivel() As String
        Get
            ' Reading Nivel here can trigger the lazy level computation, so the first read of this
            ' text may fix the cached level.
            Select Case Nivel
                Case NivelInfraccion.Leve
                    Return My.Resources.DigitalRules.Nivel_Leve
                Case NivelInfraccion.Grave
                    Return My.Resources.DigitalRules.Nivel_Grave
                Case NivelInfraccion.Muy_Grave
                    Return My.Resources.DigitalRules.Nivel_MuyGrave
                Case NivelInfraccion.Incidencia
                    Return My.Resources.DigitalRules.Nivel_Incidencia
                Case NivelInfraccion.Error_Tacografo
                    Return My.Resources.DigitalRules.Nivel_ErrorTacografo
                ' Only reached when an integer outside 0–4 has been converted into the enum.
                Case Else
                    Return String.Empty
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Filled only by the band tables and the fixed-outcome detail methods. It stays empty for
    ''' types sent to the default path and when ValorActual falls outside every band.
    ''' </summary>
    Private _norma As String = String.Empty

    ''' <summary>
    ''' Every read reruns calcularDetalleInfraccion when the Rules singleton currently reports the
    ''' ES_MinisterioFomento_2007_04_03 scale. The result therefore follows any change to Tipo,
    ''' ValorActual, ValorLimite or dates since construction. Under any other scale it returns
    ''' String.Empty without recalculating.
    ''' </summary>
    Public ReadOnly Property NormaSancionadora() As String
        Get
            Dim result As String = String.Empty
            Dim baremo As eBaremoSancionador = Rules.getInstancia().BaremoSancionador
            If (baremo = eBaremoSancionador.ES_MinisterioFomento_2007_04_03) Then
                calcularDetalleInfraccion()
                result = _norma
            Else
                'baremo por defecto
            End If
            Return result
        End Get
        
    End Property

    Private _articulo As String = String.Empty

    ''' <summary>
    ''' Same recompute-then-read pattern as NormaSancionadora. Returns _articulo, or String.Empty
    ''' when the Rules singleton reports another scale.
    ''' </summary>
    Public ReadOnly Property ArticuloSancionador() As String
        Get
            Dim result As String = String.Empty
            Dim baremo As eBaremoSancionador = Rules.getInstancia().BaremoSancionador
            If (baremo = eBaremoSancionador.ES_MinisterioFomento_2007_04_03) Then
                calcularDetalleInfraccion()
                result = _articulo
            Else
                'baremo por defecto
            End If
            Return result
        End Get
    End Property

    ''' <summary>
    ''' Defaults to the NoImmobilize resource text, so when a band table matches no band, that text
    ''' stays in place.
    ''' </summary>
    Private _immovilizacion As String = My.Resources.Baremo_ES.NoImmobilize

    Public ReadOnly Property Immovilizacion() As String
        Get
            ' Same pattern as NormaSancionadora. The default text above is what readers see for
            ' values outside every band.
            Dim result As String = String.Empty
            Dim baremo As eBaremoSancionador = Rules.getInstancia().BaremoSancionador
            If (baremo = eBaremoSancionador.ES_MinisterioFomento_2007_04_03) Then
                calcularDetalleInfraccion()
                result = _immovilizacion
            Else
                'baremo por defecto
            End If
            Return result
        End Get
    End Property

    ''' <summary>
    ''' Starts as the NoSanction resource text. It stays that way when a band table finds no band,
    ''' for example daily driving below the first band.
    ''' </summary>
    Private _importe As String = My.Resources.Baremo_ES.NoSanction

    ''' <summary>
    ''' Unlike the three properties above, this one returns a value under every scale. The
    ''' ES_MinisterioFomento_2007_04_03 scale uses the band tables; any other scale uses the
    ''' level-based resource amounts from calcularDetalleInfraccionPorDefecto.
    ''' </summary>
    Public ReadOnly Property ImporteSancion() As String
        Get
            Dim result As String = String.Empty

            Dim baremo As eBaremoSancionador = Rules.getInstancia().BaremoSancionador


            If (baremo = eBaremoSancionador.ES_MinisterioFomento_2007_04_03) Then
                calcularDetalleInfraccion()
            Else
                calcularDetalleInfraccionPorDefecto()
            End If

            ' _importe holds whatever the last calculation wrote. A band table that matched
            ' nothing leaves the value from construction, or the NoSanction default.
            result = _importe
            Return result
        End Get
    End Property

    ''' <summary>
    ''' Takes the amount text from the ImporteSanciones resources according to Nivel. It leaves
    ''' _norma, _articulo and _immovilizacion untouched. Reading Me.Nivel here is what computes and
    ''' caches the Porcentaje-based level for dates before 2013 when the constructor sends a type
    ''' this way.
    ''' </summary>
    Private Sub calcularDetalleInfraccionPorDefecto()
        'importe    por defecto
        Select Case Me.Nivel
            Case NivelInfraccion.Leve
                Me._importe = My.Resources.ImporteSanciones.Leve
            Case NivelInfraccion.Grave
                Me._importe = My.Resources.ImporteSanciones.Grave
            Case NivelInfraccion.Muy_Grave
                Me._importe = My.Resources.ImporteSanciones.Muy_Grave
            Case NivelInfraccion.Incidencia
                Me._importe = My.Resources.ImporteSanciones.Incidencia
            ' An unresolved level gives an empty amount rather than a resource text.
            Case NivelInfraccion.Error_Tacografo
                Me._importe = String.Empty
        End Select

    End Sub

    ''' <summary>
    ''' Dispatches on the stored _tipo. Aliases such as ExcesoConduccionDiaria have the same value
    ''' as their base member, so they land on the same Case. Both the main constructor and the four
    ''' sanctioning properties call this method. Each call overwrites only the fields that the
    ''' matched band sets, so repeated calls with unchanged inputs give the same results.
    ''' </summary>
    Private Sub calcularDetalleInfraccion()
        Select Case _tipo
            Case Infraccion.TipoInfraccion.ExcesoDeConduccionDiaria
                DetalleExcesoDeConduccionDiaria()
            Case Infraccion.TipoInfraccion.ExcesoDeConduccionSemanal
                DetalleExcesoDeConduccionSemanal()
            Case Infraccion.TipoInfraccion.ExcesoDeConduccionBisemanal
                DetalleExcesoDeconduccionBisemanal()
            ' Interrupted driving and driving within one period share the continuous-driving
            ' table.
            Case Infraccion.TipoInfraccion.ExcesoDeConduccionInterrumpida, Infraccion.TipoInfraccion.ExcesoDeConduccionEnUnPeriodo
                DetalleExcesoDeConduccionInterrumpida()
            Case Infraccion.TipoInfraccion.DescansoDiarioInsuficiente
                DetalleDescansoDiarioInsuficiente()
            ' All four weekly-rest types share one method. Inside it, Tipo and TipoPeriodo decide
            ' between the reduced-rest and normal-rest sub-tables.
            Case Infraccion.TipoInfraccion.ExcesoDescansosSemanalesReducidos, Infraccion.TipoInfraccion.DescansoSemanalReducidoNoRecuperado, Infraccion.TipoInfraccion.DescansoSemanalNoRealizado, Infraccion.TipoInfraccion.DescansoSemanalInsuficiente
                DetalleDescansoSemanalInsuficiente()
            Case Infraccion.TipoInfraccion.FaltaAnotacionInicioJornada
                DetalleFaltaAnotacionInicioJornada()
            Case Infraccion.TipoInfraccion.FaltaAnotacionFinalJornada
                DetalleFaltaAnotacionFinalJornada()
            Case Infraccion.TipoInfraccion.ActividadDesconocida
                DetalleActividadDesconocida()
            ' The types listed here go to the level-based default amount. Through Case Else, so
            ' does any type not matched above, such as
            ' SiguienteDescansoDiarioFinalizadoFueraDePlazo, FaltaCometidaPorElConductor or
            ' Indefinido.
            Case Infraccion.TipoInfraccion.ExcesoExcepcionesConduccionDiaria, Infraccion.TipoInfraccion.DescansoPeriodoDeConduccionInsuficiente, Infraccion.TipoInfraccion.DescansoDiarioBloqueMinimoNoAlcanzado, Infraccion.TipoInfraccion.ExcesoDescansosReducidos, Infraccion.TipoInfraccion.PeriodoBisemanalSinDescansoSemanalNormal, Infraccion.TipoInfraccion.SiguienteDescansoSemanalIniciadoFueraDePlazo, Infraccion.TipoInfraccion.DescansosDiariosReducidosNoRecuperados, Infraccion.TipoInfraccion.AusenciaSegundoConductor, Infraccion.TipoInfraccion.SeleccionDeActividadIncorrecta, Infraccion.TipoInfraccion.EventoFisicoDelTacografo, Infraccion.TipoInfraccion.ExcesoVelocidad, Infraccion.TipoInfraccion.RTD_ExcesoPeriodoDeTrabajo, Infraccion.TipoInfraccion.RTD_DescansoInsuficiente, Infraccion.TipoInfraccion.RTD_ExcesoMaximoTrabajoSemanal, Infraccion.TipoInfraccion.RTD_ExcesoMediaTrabajoSemanal, Infraccion.TipoInfraccion.RTD_ExcesoTrabajo24horas
                calcularDetalleInfraccionPorDefecto()
            Case Else
                calcularDetalleInfraccionPorDefecto()
        End Select
    End Sub

    Private _actividades As List(Of TimeActivity)

    ''' <summary>
    ''' Keeps the caller's list reference as given, so later changes to that list show up here. It
    ''' is Nothing when the instance was built through the overload without activities.
    ''' </summary>
    Public Property ActividadesRelacionadas() As List(Of TimeActivity)
        Get
            Return _actividades
        End Get
        Set(ByVal value As List(Of TimeActivity))
            _actividades = value
        End Set
    End Property
    ''' <summary>
    ''' Field initializers run inside the constructor that does not delegate with Me.New, before its
    ''' body, so the id captures contador before the increment. Example: right after
    ''' InicializaContador, the first instance gets id 1 and contador becomes 2; the next instance
    ''' gets 2.
    ''' </summary>
    Private _idInfraccion As Integer = contador

    ''' <summary>
    ''' Read-only and assigned once, so an instance keeps its id for life.
    ''' </summary>
    Public ReadOnly Property IdInfraccion() As Integer
        Get
            Return _idInfraccion
        End Get
    End Property

    ''' <summary>
    ''' Constructor sobrecargado
    ''' </summary>
    ''' <param name="categoria">Categoría de la infracción (Conducción, Descanso...)</param>
    ''' <param name="tipo">Tipo de infracción</param>
    ''' <param name="nombre">Nombre de la infracción</param>
    ''' <param name="descripcion">Descripción</param>
    ''' <param name="valorActual">Valor actual de lo que se ha excedido</param>
    ''' <param name="valorMaximo">Valor máximo permitido</param>
    ''' <param name="fechaInicio">Inicio de la infracción</param>
    ''' <param name="fechaFin">Fin de la infracción</param>
    ''' <param name="notaDeFaltaAnotacioManual">Si la infracción es por anotación manual se quiere poder saber a cual se refiere. </param>
    ''' <remarks>Ahora también el nivel se calcula sólo</remarks>
    Public Sub New(ByVal categoria As CategoriaInfraccion, ByVal tipo As TipoInfraccion, ByVal nombre As String, ByVal descripcion As String, ByVal valorActual As Double, ByVal valorMaximo As Double, ByVal fechaInicio As Date, ByVal fechaFin As Date, ByVal notaDeFaltaAnotacioManual As String, ByVal _FechaInicialBaremo As Date, ByVal _TipoActividad As Util.TipoActividad)
        ' Forwards to the overload that takes an activity list, passing no list.
        ' ActividadesRelacionadas therefore starts as Nothing, the plate as String.Empty, and the
        ' regulation comes from the Rules singleton.
        Me.New(categoria, tipo, nombre, descripcion, valorActual, valorMaximo, fechaInicio, fechaFin, CType(Nothing, List(Of TimeActivity)), notaDeFaltaAnotacioManual, _FechaInicialBaremo, _TipoActividad)
    End Sub

    ''' <summary>
    ''' Constructor sobrecargado 
    ''' </summary>
    ''' <param name="categoria">Categoría de la infracción (Conducción, Descanso...)</param>
    ''' <param name="tipo">Tipo de infracción</param>
    ''' <param name="nombre">Nombre de la infracción</param>
    ''' <param name="descripcion">Descripción</param>
    ''' <param name="valorActual">Valor actual de lo que se ha excedido</param>
    ''' <param name="valorMaximo">Valor máximo permitido</param>
    ''' <param name="fechaInicio">Inicio de la infracción</param>
    ''' <param name="fechaFin">Fin de la infracción</param>
    ''' <param name="matricula">Matricula de la unidad en donde se han cometido las infracciones</param>
    ''' <param name="actividades">Actividades relacionadas</param>
    ''' <param name="reglamento">Reglamento o normativa en vigor aplicada</param>
    ''' <param name="notaDeFaltaAnotacioManual">Si la infracción es por anotación manual se quiere poder saber a cual se refiere.</param>
    ''' <remarks>Ahora también el nivel se calcula sólo</remarks>
    Public Sub New(ByVal categoria As CategoriaInfraccion, ByVal tipo As TipoInfraccion, ByVal nombre As String, ByVal descripcion As String, ByVal valorActual As Double, ByVal valorMaximo As Double, ByVal fechaInicio As Date, ByVal fechaFin As Date, ByVal matricula As String, ByVal actividades As List(Of TimeActivity), ByVal reglamento As String, ByVal notaDeFaltaAnotacioManual As String, ByVal _FechaInicialBaremo As Date, ByVal _TipoActividad As Util.TipoActividad)
        ' Every other constructor ends up here, so each instance increments contador exactly once.
        contador += 1
        _categoria = categoria
        _tipo = tipo
        _nombre = nombre
        _descripcion = descripcion
        _valorActual = valorActual
        _valorLimite = valorMaximo
        _fechaInicio = fechaInicio
        _fechaFin = fechaFin
        _matricula = matricula
        _actividades = actividades
        _reglamento = reglamento
        _matricula = matricula 'matricula
        ' The parameters _FechaInicialBaremo and _TipoActividad look like field names but are
        ' arguments. They are copied into the m_ fields that the band tables and Nivel read.
        m_FechaInicialBaremo = _FechaInicialBaremo
        m_TipoPeriodo = _TipoActividad
        ' Must run after all the assignments above: the band tables read _tipo, ValorActual,
        ' ValorLimite, FechaInicialBaremo and TipoPeriodo, and the default path reads Nivel, which
        ' reads Porcentaje and Categoria. It runs whatever scale is configured, so for dates from
        ' 2013 on, _nivel and m_PerdidaHonorabilidad already hold band-table results, which Nivel
        ' and DescripcionNivel return under any scale.
        calcularDetalleInfraccion()
    End Sub


    ''' <summary>
    ''' Constructor sobrecargado (usa la matrícula actual del tacógrafo al crear la infracción y el reglamento calculado de la tarjeta)
    ''' </summary>
    ''' <param name="categoria">Categoría de la infracción (Conducción, Descanso...)</param>
    ''' <param name="tipo">Tipo de infracción</param>
    ''' <param name="nombre">Nombre de la infracción</param>
    ''' <param name="descripcion">Descripción</param>
    ''' <param name="valorActual">Valor actual de lo que se ha excedido</param>
    ''' <param name="valorMaximo">Valor máximo permitido</param>
    ''' <param name="fechaInicio">Inicio de la infracción</param>
    ''' <param name="fechaFin">Fin de la infracción</param>
    ''' <param name="actividades">Actividades relacionadas</param>
    ''' <param name="notaDeFaltaAnotacioManual">Si la infracción es por anotación manual se quiere poder saber a cual se refiere.</param>
    ''' <remarks>Ahora también el nivel se calcula sólo</remarks>
    Public Sub New(ByVal categoria As CategoriaInfraccion, ByVal tipo As TipoInfraccion, ByVal nombre As String, ByVal descripcion As String, ByVal valorActual As Double, ByVal valorMaximo As Double, ByVal fechaInicio As Date, ByVal fechaFin As Date, ByVal actividades As List(Of TimeActivity), ByVal notaDeFaltaAnotacioManual As String, ByVal _FechaInicialBaremo As Date, ByVal _TipoActividad As Util.TipoActividad)
        ' Reads the regulation from the Rules singleton once, at construction. A later change to
        ' Rules.getInstancia().Reglamento does not alter Reglamento on existing instances.
        Me.New(categoria, tipo, nombre, descripcion, valorActual, valorMaximo, fechaInicio, fechaFin, String.Empty, actividades, Rules.getInstancia().Reglamento, notaDeFaltaAnotacioManual, _FechaInicialBaremo, _TipoActividad)
    End Sub

    ''' <summary>
    ''' Chooses the article text from the Reglamento3820 resources when the Rules singleton
    ''' currently reports "3820/85", otherwise from the Reglamento561 resources. The singleton is
    ''' read on each call, not the instance's Reglamento. Any type that reaches no assignment
    ''' returns String.Empty.
    ''' </summary>
    Public ReadOnly Property ArticuloInfraccion() As String
        Get
            Dim articulo As String = String.Empty


            ' Compares against the literal "3820/85"; any other regulation text, including an
            ' empty one, takes the second branch.
            If Rules.getInstancia().Reglamento = "3820/85" Then
                Select Case Me.Tipo
                    Case TipoInfraccion.ExcesoDeConduccionInterrumpida
                        articulo = My.Resources.Reglamento3820.Articulo_7
                    Case TipoInfraccion.ExcesoDeConduccionEnUnPeriodo
                        articulo = My.Resources.Reglamento3820.Articulo_7
                    Case TipoInfraccion.ExcesoDeConduccionDiaria
                        articulo = My.Resources.Reglamento3820.Articulo_6_1
                    Case TipoInfraccion.ExcesoExcepcionesConduccionDiaria
                        articulo = My.Resources.Reglamento3820.Articulo_6_1
                    Case TipoInfraccion.ExcesoDeConduccionSemanal
                    Case TipoInfraccion.ExcesoDeConduccionBisemanal
                        articulo = My.Resources.Reglamento3820.Articulo_6_3
                    Case TipoInfraccion.DescansoPeriodoDeConduccionInsuficiente
                        articulo = My.Resources.Reglamento3820.Articulo_7
                    Case TipoInfraccion.DescansoDiarioInsuficiente
                        articulo = My.Resources.Reglamento3820.Articulo_8_1
                    Case TipoInfraccion.DescansoDiarioBloqueMinimoNoAlcanzado
                        articulo = My.Resources.Reglamento3820.Articulo_8_1
                    Case TipoInfraccion.ExcesoDescansosReducidos
                        articulo = My.Resources.Reglamento3820.Articulo_8_1
                    Case TipoInfraccion.PeriodoBisemanalSinDescansoSemanalNormal
                        articulo = My.Resources.Reglamento3820.Articulo_8_3
                    Case TipoInfraccion.SiguienteDescansoDiarioFinalizadoFueraDePlazo
                        articulo = My.Resources.Reglamento3820.Articulo_8_1
                    Case TipoInfraccion.SiguienteDescansoSemanalIniciadoFueraDePlazo
                        articulo = My.Resources.Reglamento3820.Articulo_6_2
                    Case TipoInfraccion.DescansosDiariosReducidosNoRecuperados
                        articulo = My.Resources.Reglamento3820.Articulo_8_1
                    Case TipoInfraccion.DescansoSemanalReducidoNoRecuperado
                        articulo = My.Resources.Reglamento3820.Articulo_8_3
                    Case TipoInfraccion.DescansoSemanalNoRealizado
                        articulo = My.Resources.Reglamento3820.Articulo_8_3
                    Case TipoInfraccion.DescansoSemanalInsuficiente
                        articulo = My.Resources.Reglamento3820.Articulo_8_3
                    Case TipoInfraccion.AusenciaSegundoConductor
                        articulo = My.Resources.Reglamento561.Articulo_4_o

                End Select
            Else
                Select Case Me.Tipo
                    Case TipoInfraccion.ExcesoDeConduccionInterrumpida
                        articulo = My.Resources.Reglamento561.Articulo_7
                    Case TipoInfraccion.ExcesoDeConduccionEnUnPeriodo
                        articulo = My.Resources.Reglamento561.Articulo_7
                    Case TipoInfraccion.ExcesoDeConduccionDiaria
                        articulo = My.Resources.Reglamento561.Articulo_6_1
                    Case TipoInfraccion.ExcesoExcepcionesConduccionDiaria
                        articulo = My.Resources.Reglamento561.Articulo_6_1
                    Case TipoInfraccion.ExcesoDeConduccionSemanal
                        articulo = My.Resources.Reglamento561.Articulo_6_2
                    Case TipoInfraccion.ExcesoDeConduccionBisemanal
                        articulo = My.Resources.Reglamento561.Articulo_6_3
                    Case TipoInfraccion.DescansoPeriodoDeConduccionInsuficiente
                        articulo = My.Resources.Reglamento561.Articulo_7
                    Case TipoInfraccion.DescansoDiarioInsuficiente
                        articulo = My.Resources.Reglamento561.Articulo_4_g
                    Case TipoInfraccion.DescansoDiarioBloqueMinimoNoAlcanzado
                    Case TipoInfraccion.ExcesoDescansosReducidos
                        articulo = My.Resources.Reglamento561.Articulo_8_4
                    Case TipoInfraccion.PeriodoBisemanalSinDescansoSemanalNormal
                        articulo = My.Resources.Reglamento561.Articulo_8_6
                    Case TipoInfraccion.SiguienteDescansoDiarioFinalizadoFueraDePlazo
                        articulo = My.Resources.Reglamento561.Articulo_8_2
                    Case TipoInfraccion.SiguienteDescansoSemanalIniciadoFueraDePlazo
                        articulo = My.Resources.Reglamento561.Articulo_8_6
                    Case TipoInfraccion.DescansosDiariosReducidosNoRecuperados
                    Case TipoInfraccion.DescansoSemanalReducidoNoRecuperado
                        articulo = My.Resources.Reglamento561.Articulo_8_6
                    Case TipoInfraccion.DescansoSemanalNoRealizado
                        articulo = My.Resources.Reglamento561.Articulo_4_h
                    Case TipoInfraccion.DescansoSemanalInsuficiente
                        articulo = My.Resources.Reglamento561.Articulo_4_h
                    Case TipoInfraccion.AusenciaSegundoConductor
                        articulo = My.Resources.Reglamento561.Articulo_4_o
                    Case TipoInfraccion.FaltaAnotacionInicioJornada
                        articulo = My.Resources.Reglamento561.Articulo_15
                    Case TipoInfraccion.FaltaAnotacionFinalJornada
                        articulo = My.Resources.Reglamento561.Articulo_15
                End Select
            End If

            Return articulo
        End Get
    End Property

    ''' <summary>
    ''' Compares by IdInfraccion only. Two instances with equal ids, possible after
    ''' InicializaContador, compare as equal whatever their content. Passing Nothing throws
    ''' NullReferenceException, because other.IdInfraccion is read without a check.
    ''' </summary>
    Public Function CompareTo(ByVal other As Infraccion) As Integer Implements System.IComparable(Of Infraccion).CompareTo
        Return IdInfraccion.CompareTo(other.IdInfraccion)
    End Function

    ''' <summary>
    ''' Calcula según los datos introducidos los datos faltantes (sanción, inmovilización,...)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DetalleExcesoDeConduccionInterrumpida()
        ' ValorActual / 60 turns minutes into hours. Each band includes both of its ends, and the
        ' ElseIf order makes the lower band win at a shared boundary. Example with 330 minutes
        ' (5.5 h): from the 2019 threshold it lands in the 5–6 h band, giving "401 €", Grave and
        ' the m_PerdidaHonorabilidad flag. Before 2013, the same 5.5 h matches the first band,
        ' 5–5.5 h, and gives "301 €".
        If Me.FechaInicialBaremo >= GestorInfracciones.FECHA_INICIO_REGLAMENTO_561_2019 Then
            Dim ExcesoHoras As Double = Me.ValorActual / 60
            ' Below 4.5 hours no band matches, so the default texts and any earlier level stay.
            If (ExcesoHoras >= 4.5 AndAlso ExcesoHoras <= 5) Then
                '4,5 a 5 horas
                Me._importe = "100 €"
                Me._immovilizacion = My.Resources.Baremo_ES.Immobilize30Km
                Me._norma = My.Resources.Baremo_ES.CA03_Norma
                Me._articulo = My.Resources.Baremo_ES.CA03_Article
                Me._nivel = NivelInfraccion.Leve
            ElseIf (ExcesoHoras >= 5 AndAlso ExcesoHoras <= 6) Then
                '5 a 6 horas
                Me._importe = "401 €"
                Me._immovilizacion = My.Resources.Baremo_ES.Immobilize30Km
                Me._norma = My.Resources.Baremo_ES.CA03_Norma
                Me._articulo = My.Resources.Baremo_ES.CA03_Article
                Me._nivel = NivelInfraccion.Grave
                ' In the 2019 table every band from 5 hours up sets m_PerdidaHonorabilidad. The
                ' 2013 table below never sets it for this type.
                Me.m_PerdidaHonorabilidad = True
            ElseIf (ExcesoHoras >= 6 AndAlso ExcesoHoras <= 8) Then
                '6 a 8 horas
                Me._importe = "1.001 €"
                Me._immovilizacion = My.Resources.Baremo_ES.Immobilize30Km
                Me._norma = My.Resources.Baremo_ES.CA01_Norma
                Me._articulo = My.Resources.Baremo_ES.CA01_Article
                Me._nivel = NivelInfraccion.Muy_Grave
                Me.m_PerdidaHonorabilidad = True
            ElseIf (ExcesoHoras >= 8 AndAlso ExcesoHoras <= 10) Then
                '8 a 10 horas
                Me._importe = "1.500 €"
                Me._immovilizacion = My.Resources.Baremo_ES.Immobilize30Km
                Me._norma = My.Resources.Baremo_ES.CA01_Norma
                Me._articulo = My.Resources.Baremo_ES.CA01_Article
                Me._nivel = NivelInfraccion.Muy_Grave
                Me.m_PerdidaHonorabilidad = True
            ElseIf (ExcesoHoras > 10) Then
                'Mas de 10 horas
                Me._importe = "2.000 €"
                Me._immovilizacion = My.Resources.Baremo_ES.Immobilize30Km
                Me._norma = My.Resources.Baremo_ES.CA01_Norma
                Me._articulo = My.Resources.Baremo_ES.CA01_Article
                Me._nivel = NivelInfraccion.Muy_Grave
                Me.m_PerdidaHonorabilidad = True
            End If
        ElseIf Me.FechaInicialBaremo >= GestorInfracciones.FECHA_INICIO_REGLAMENTO_561_2013 Then
            ' Same hour bands and amounts as the 2019 table. Only the first band uses
            ' Immobilize30Km; the higher bands use NoImmobilize and a CA02 or CA01 reference.
            Dim ExcesoHoras As Double = Me.ValorActual / 60
            If (ExcesoHoras >= 4.5 AndAlso ExcesoHoras <= 5) Then
                '4,5 a 5 horas
                Me._importe = "100 €"
                Me._immovilizacion = My.Resources.Baremo_ES.Immobilize30Km
                Me._norma = My.Resources.Baremo_ES.CA03_Norma
                Me._articulo = My.Resources.Baremo_ES.CA03_Article
                Me._nivel = NivelInfraccion.Leve
            ElseIf (ExcesoHoras >= 5 AndAlso ExcesoHoras <= 6) Then
                '5 a 6 horas
                Me._importe = "401 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA02_Norma
                Me._articulo = My.Resources.Baremo_ES.CA02_Article
                Me._nivel = NivelInfraccion.Grave
            ElseIf (ExcesoHoras >= 6 AndAlso ExcesoHoras <= 8) Then
                '6 a 8 horas
                Me._importe = "1.001 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA01_Norma
                Me._articulo = My.Resources.Baremo_ES.CA01_Article
                Me._nivel = NivelInfraccion.Muy_Grave
            ElseIf (ExcesoHoras >= 8 AndAlso ExcesoHoras <= 10) Then
                '8 a 10 horas
                Me._importe = "1.500 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA01_Norma
                Me._articulo = My.Resources.Baremo_ES.CA01_Article
                Me._nivel = NivelInfraccion.Muy_Grave
            ElseIf (ExcesoHoras > 10) Then
                'Mas de 10 horas
                Me._importe = "2.000 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA01_Norma
                Me._articulo = My.Resources.Baremo_ES.CA01_Article
                Me._nivel = NivelInfraccion.Muy_Grave
            End If
        Else
            ' Oldest table. Bands start at 5 hours and amounts rise in half-hour and quarter-hour
            ' steps up to "4.601 €" above 7.75 h. No band sets _nivel, so the level comes from
            ' Porcentaje through Nivel.
            Dim ExcesoHoras As Double = Me.ValorActual / 60
            ' Below 5 hours nothing matches in this table; 4.5–5 h is graded only in the newer
            ' tables.
            If (ExcesoHoras >= 5 AndAlso ExcesoHoras <= 5.5) Then
                '5 a 5,5 horas
                Me._importe = "301 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA03_Norma
                Me._articulo = My.Resources.Baremo_ES.CA03_Article
                Me._nivel = NivelInfraccion.Leve
            ElseIf (ExcesoHoras >= 5.5 AndAlso ExcesoHoras <= 6.25) Then
                '5,5 a 6,25 horas
                Me._importe = "1.501 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA02_Norma
                Me._articulo = My.Resources.Baremo_ES.CA02_Article
                Me._nivel = NivelInfraccion.Grave
            ElseIf (ExcesoHoras >= 6.25 AndAlso ExcesoHoras <= 6.75) Then
                '6,25 a 6,75 horas
                Me._importe = "2.000 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA02_Norma
                Me._articulo = My.Resources.Baremo_ES.CA02_Article
                Me._nivel = NivelInfraccion.Grave
            ElseIf (ExcesoHoras >= 6.75 AndAlso ExcesoHoras <= 7.25) Then
                '6,75 a 7,25 horas
                Me._importe = "3.301 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA01_Norma
                Me._articulo = My.Resources.Baremo_ES.CA01_Article
                Me._nivel = NivelInfraccion.Muy_Grave
            ElseIf (ExcesoHoras >= 7.25 AndAlso ExcesoHoras <= 7.75) Then
                '7,25 a 7,75 horas
                Me._importe = "4.000 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA01_Norma
                Me._articulo = My.Resources.Baremo_ES.CA01_Article
                Me._nivel = NivelInfraccion.Muy_Grave
            ElseIf (ExcesoHoras > 7.75) Then
                '7,75 horas o más
                Me._importe = "4.601 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA01_Norma
                Me._articulo = My.Resources.Baremo_ES.CA01_Article
                Me._nivel = NivelInfraccion.Muy_Grave
            End If
        End If
    End Sub

    ''' <summary>
    ''' Calcula según los datos introducidos los datos faltantes (sanción, inmovilización,...)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DetalleExcesoDeConduccionDiaria()
        ' Chooses among six tables: three threshold periods (2019, 2013, earlier), each split by
        ' whether ValorLimite equals Rules.getInstancia.ExcepcionConduccionTiempoDiarioMaximo.
        ' Example: a 2019 date, the limit equal to that setting, and 690 minutes (11.5 h) give the
        ' 11–12 h band: "401 €", Grave, Immobilize and the flag set. With any other limit, the
        ' same 11.5 h falls in the 11–12.5 h band: "1.001 €" and Muy_Grave.
        If Me.FechaInicialBaremo >= GestorInfracciones.FECHA_INICIO_REGLAMENTO_561_2019 Then
            ' Exact Double equality. A limit computed in a slightly different way, even one that
            ' differs only in the last digits, selects the other sub-table.
            If Me.ValorLimite = Rules.getInstancia.ExcepcionConduccionTiempoDiarioMaximo Then
                'CE 561/2006
                Dim ExcesoHoras As Double = Me.ValorActual / 60
                ' Below 10 hours (9 in the other sub-table) nothing matches and the defaults
                ' remain.
                If (ExcesoHoras >= 10 AndAlso ExcesoHoras <= 11) Then
                    '10 a 11 horas
                    Me._importe = "100 €"
                    Me._immovilizacion = My.Resources.Baremo_ES.Immobilize
                    Me._norma = My.Resources.Baremo_ES.CA03_Norma
                    Me._articulo = My.Resources.Baremo_ES.CA03_Article
                    Me._nivel = NivelInfraccion.Leve
                ElseIf (ExcesoHoras >= 11 AndAlso ExcesoHoras <= 12) Then
                    '11 a 12 horas
                    Me._importe = "401 €"
                    Me._immovilizacion = My.Resources.Baremo_ES.Immobilize
                    Me._norma = My.Resources.Baremo_ES.CA02_Norma
                    Me._articulo = My.Resources.Baremo_ES.CA02_Article
                    Me._nivel = NivelInfraccion.Grave
                    Me.m_PerdidaHonorabilidad = True
                ElseIf (ExcesoHoras >= 12 AndAlso ExcesoHoras <= 13.5) Then
                    '12 a 13,5 horas
                    Me._importe = "1.001 €"
                    Me._immovilizacion = My.Resources.Baremo_ES.Immobilize
                    Me._norma = My.Resources.Baremo_ES.CA01_Norma
                    Me._articulo = My.Resources.Baremo_ES.CA01_Article
                    Me._nivel = NivelInfraccion.Muy_Grave
                    Me.m_PerdidaHonorabilidad = True
                ElseIf (ExcesoHoras >= 13.5 AndAlso ExcesoHoras <= 15) Then
                    '13,5 a 15 horas
                    Me._importe = "1.500 €"
                    Me._immovilizacion = My.Resources.Baremo_ES.Immobilize
                    Me._norma = My.Resources.Baremo_ES.CA01_Norma
                    Me._articulo = My.Resources.Baremo_ES.CA01_Article
                    Me._nivel = NivelInfraccion.Muy_Grave
                    Me.m_PerdidaHonorabilidad = True
                ElseIf (ExcesoHoras > 15) Then
                    'Mas de 15 horas
                    Me._importe = "2.000 €"
                    Me._immovilizacion = My.Resources.Baremo_ES.Immobilize
                    Me._norma = My.Resources.Baremo_ES.CA01_Norma
                    Me._articulo = My.Resources.Baremo_ES.CA01_Article
                    Me._nivel = NivelInfraccion.Muy_Grave
                    Me.m_PerdidaHonorabilidad = True
                End If
            Else
                'CE 561/1996
                Dim ExcesoHoras As Double = Me.ValorActual / 60
                ' Bands here start one hour lower than in the sub-table above and use
                ' Immobilize30Km throughout. Every band from 10 h sets the flag.
                If (ExcesoHoras >= 9 AndAlso ExcesoHoras <= 10) Then
                    '9 a 10 horas
                    Me._importe = "100 €"
                    Me._immovilizacion = My.Resources.Baremo_ES.Immobilize30Km
                    Me._norma = My.Resources.Baremo_ES.CA03_Norma
                    Me._articulo = My.Resources.Baremo_ES.CA03_Article
                    Me._nivel = NivelInfraccion.Leve
                ElseIf (ExcesoHoras >= 10 AndAlso ExcesoHoras <= 11) Then
                    '10 a 11 horas
                    Me._importe = "401 €"
                    Me._immovilizacion = My.Resources.Baremo_ES.Immobilize30Km
                    Me._norma = My.Resources.Baremo_ES.CA02_Norma
                    Me._articulo = My.Resources.Baremo_ES.CA02_Article
                    Me._nivel = NivelInfraccion.Grave
                    Me.m_PerdidaHonorabilidad = True
                ElseIf (ExcesoHoras >= 11 AndAlso ExcesoHoras <= 12.5) Then
                    '11 a 12,5 horas
                    Me._importe = "1.001 €"
                    Me._immovilizacion = My.Resources.Baremo_ES.Immobilize30Km
                    Me._norma = My.Resources.Baremo_ES.CA01_Norma
                    Me._articulo = My.Resources.Baremo_ES.CA01_Article
                    Me._nivel = NivelInfraccion.Muy_Grave
                    Me.m_PerdidaHonorabilidad = True
                ElseIf (ExcesoHoras >= 12.5 AndAlso ExcesoHoras <= 13.5) Then
                    '12,5 a 13,5 horas
                    Me._importe = "1.500 €"
                    Me._immovilizacion = My.Resources.Baremo_ES.Immobilize30Km
                    Me._norma = My.Resources.Baremo_ES.CA01_Norma
                    Me._articulo = My.Resources.Baremo_ES.CA01_Article
                    Me._nivel = NivelInfraccion.Muy_Grave
                    Me.m_PerdidaHonorabilidad = True
                ElseIf (ExcesoHoras > 13.5) Then
                    'Mas de 13,5 horas
                    Me._importe = "2.000 €"
                    Me._immovilizacion = My.Resources.Baremo_ES.Immobilize30Km
                    Me._norma = My.Resources.Baremo_ES.CA01_Norma
                    Me._articulo = My.Resources.Baremo_ES.CA01_Article
                    Me._nivel = NivelInfraccion.Muy_Grave
                    Me.m_PerdidaHonorabilidad = True
                End If
            End If
        ElseIf Me.FechaInicialBaremo >= GestorInfracciones.FECHA_INICIO_REGLAMENTO_561_2013 Then
            ' In the 2013 sub-tables, the Immobilize30Km text changes to Immobilize at 12 h
            ' (extended-limit sub-table) or at 10 h (other sub-table). Only the top band sets the
            ' flag.
            If Me.ValorLimite = Rules.getInstancia.ExcepcionConduccionTiempoDiarioMaximo Then
                'CE 561/2006
                Dim ExcesoHoras As Double = Me.ValorActual / 60
                If (ExcesoHoras >= 10 AndAlso ExcesoHoras <= 11) Then
                    '10 a 11 horas
                    Me._importe = "100 €"
                    Me._immovilizacion = My.Resources.Baremo_ES.Immobilize30Km
                    Me._norma = My.Resources.Baremo_ES.CA03_Norma
                    Me._articulo = My.Resources.Baremo_ES.CA03_Article
                    Me._nivel = NivelInfraccion.Leve
                ElseIf (ExcesoHoras >= 11 AndAlso ExcesoHoras <= 12) Then
                    '11 a 12 horas
                    Me._importe = "401 €"
                    Me._immovilizacion = My.Resources.Baremo_ES.Immobilize30Km
                    Me._norma = My.Resources.Baremo_ES.CA02_Norma
                    Me._articulo = My.Resources.Baremo_ES.CA02_Article
                    Me._nivel = NivelInfraccion.Grave
                ElseIf (ExcesoHoras >= 12 AndAlso ExcesoHoras <= 14) Then
                    '12 a 14 horas
                    Me._importe = "1.001 €"
                    Me._immovilizacion = My.Resources.Baremo_ES.Immobilize
                    Me._norma = My.Resources.Baremo_ES.CA01_Norma
                    Me._articulo = My.Resources.Baremo_ES.CA01_Article
                    Me._nivel = NivelInfraccion.Muy_Grave
                ElseIf (ExcesoHoras >= 14 AndAlso ExcesoHoras <= 15) Then
                    '14 a 15 horas
                    Me._importe = "1.500 €"
                    Me._immovilizacion = My.Resources.Baremo_ES.Immobilize
                    Me._norma = My.Resources.Baremo_ES.CA01_Norma
                    Me._articulo = My.Resources.Baremo_ES.CA01_Article
                    Me._nivel = NivelInfraccion.Muy_Grave
                ElseIf (ExcesoHoras > 15) Then
                    'Mas de 15 horas
                    Me._importe = "2.000 €"
                    Me._immovilizacion = My.Resources.Baremo_ES.Immobilize
                    Me._norma = My.Resources.Baremo_ES.CA01_Norma
                    Me._articulo = My.Resources.Baremo_ES.CA01_Article
                    Me._nivel = NivelInfraccion.Muy_Grave
                    Me.m_PerdidaHonorabilidad = True
                End If
            Else
                'CE 561/1996
                Dim ExcesoHoras As Double = Me.ValorActual / 60
                ' Example: 600 minutes (10 h) here matches the 9–10 h band first: "100 €", Leve
                ' and Immobilize30Km.
                If (ExcesoHoras >= 9 AndAlso ExcesoHoras <= 10) Then
                    '9 a 10 horas
                    Me._importe = "100 €"
                    Me._immovilizacion = My.Resources.Baremo_ES.Immobilize30Km
                    Me._norma = My.Resources.Baremo_ES.CA03_Norma
                    Me._articulo = My.Resources.Baremo_ES.CA03_Article
                    Me._nivel = NivelInfraccion.Leve
                ElseIf (ExcesoHoras >= 10 AndAlso ExcesoHoras <= 11) Then
                    '10 a 11 horas
                    Me._importe = "401 €"
                    Me._immovilizacion = My.Resources.Baremo_ES.Immobilize
                    Me._norma = My.Resources.Baremo_ES.CA02_Norma
                    Me._articulo = My.Resources.Baremo_ES.CA02_Article
                    Me._nivel = NivelInfraccion.Grave
                ElseIf (ExcesoHoras >= 11 AndAlso ExcesoHoras <= 12.5) Then
                    '11 a 12,5 horas
                    Me._importe = "1.001 €"
                    Me._immovilizacion = My.Resources.Baremo_ES.Immobilize
                    Me._norma = My.Resources.Baremo_ES.CA02_Norma
                    Me._articulo = My.Resources.Baremo_ES.CA02_Article
                    Me._nivel = NivelInfraccion.Muy_Grave
                ElseIf (ExcesoHoras >= 12.5 AndAlso ExcesoHoras <= 13.5) Then
                    '12,5 a 13,5 horas
                    Me._importe = "1.500 €"
                    Me._immovilizacion = My.Resources.Baremo_ES.Immobilize
                    Me._norma = My.Resources.Baremo_ES.CA01_Norma
                    Me._articulo = My.Resources.Baremo_ES.CA01_Article
                    Me._nivel = NivelInfraccion.Muy_Grave
                ElseIf (ExcesoHoras > 13.5) Then
                    'Mas de 13,5 horas
                    Me._importe = "2.000 €"
                    Me._immovilizacion = My.Resources.Baremo_ES.Immobilize
                    Me._norma = My.Resources.Baremo_ES.CA01_Norma
                    Me._articulo = My.Resources.Baremo_ES.CA01_Article
                    Me._nivel = NivelInfraccion.Muy_Grave
                    Me.m_PerdidaHonorabilidad = True
                End If
            End If
        ElseIf Me.ValorLimite = Rules.getInstancia.ExcepcionConduccionTiempoDiarioMaximo Then
            'CE 561/2006
            Dim ExcesoHoras As Double = Me.ValorActual / 60
            ' Oldest sub-tables use finer half-hour bands from 10 h (9 h in the other one) and set
            ' neither a level nor the flag. Example: 750 minutes (12.5 h) with the extended limit
            ' matches the 12–12.5 h band first and gives "1.501 €" with Immobilize.
            If (ExcesoHoras >= 10 AndAlso ExcesoHoras <= 10.5) Then
                '10 a 10,5 horas
                Me._importe = "301 €"
                Me._immovilizacion = My.Resources.Baremo_ES.Immobilize30Km
                Me._norma = My.Resources.Baremo_ES.CA03_Norma
                Me._articulo = My.Resources.Baremo_ES.CA03_Article
            ElseIf (ExcesoHoras >= 10.5 AndAlso ExcesoHoras <= 11) Then
                '10,5 a 11 horas
                Me._importe = "325 €"
                Me._immovilizacion = My.Resources.Baremo_ES.Immobilize30Km
                Me._norma = My.Resources.Baremo_ES.CA03_Norma
                Me._articulo = My.Resources.Baremo_ES.CA03_Article
            ElseIf (ExcesoHoras >= 11 AndAlso ExcesoHoras <= 11.5) Then
                '11 a 11,5 horas
                Me._importe = "350 €"
                Me._immovilizacion = My.Resources.Baremo_ES.Immobilize30Km
                Me._norma = My.Resources.Baremo_ES.CA03_Norma
                Me._articulo = My.Resources.Baremo_ES.CA03_Article
            ElseIf (ExcesoHoras >= 11.5 AndAlso ExcesoHoras <= 12) Then
                '11,5 a 12 horas
                Me._importe = "400 €"
                Me._immovilizacion = My.Resources.Baremo_ES.Immobilize30Km
                Me._norma = My.Resources.Baremo_ES.CA03_Norma
                Me._articulo = My.Resources.Baremo_ES.CA03_Article
            ElseIf (ExcesoHoras >= 12 AndAlso ExcesoHoras <= 12.5) Then
                '12 a 12,5 horas
                Me._importe = "1.501 €"
                Me._immovilizacion = My.Resources.Baremo_ES.Immobilize
                Me._norma = My.Resources.Baremo_ES.CA02_Norma
                Me._articulo = My.Resources.Baremo_ES.CA02_Article
            ElseIf (ExcesoHoras >= 12.5 AndAlso ExcesoHoras <= 13) Then
                '12,5 a 13 horas
                Me._importe = "1.650 €"
                Me._immovilizacion = My.Resources.Baremo_ES.Immobilize
                Me._norma = My.Resources.Baremo_ES.CA02_Norma
                Me._articulo = My.Resources.Baremo_ES.CA02_Article
            ElseIf (ExcesoHoras >= 13 AndAlso ExcesoHoras <= 14) Then
                '13 a 14 horas
                Me._importe = "1.800 €"
                Me._immovilizacion = My.Resources.Baremo_ES.Immobilize
                Me._norma = My.Resources.Baremo_ES.CA02_Norma
                Me._articulo = My.Resources.Baremo_ES.CA02_Article
            ElseIf (ExcesoHoras >= 14 AndAlso ExcesoHoras <= 15) Then
                '14 a 15 horas
                Me._importe = "2.000 €"
                Me._immovilizacion = My.Resources.Baremo_ES.Immobilize
                Me._norma = My.Resources.Baremo_ES.CA02_Norma
                Me._articulo = My.Resources.Baremo_ES.CA02_Article
            ElseIf (ExcesoHoras >= 15 AndAlso ExcesoHoras <= 17) Then
                '15 a 17 horas
                Me._importe = "3.301 €"
                Me._immovilizacion = My.Resources.Baremo_ES.Immobilize
                Me._norma = My.Resources.Baremo_ES.CA01_Norma
                Me._articulo = My.Resources.Baremo_ES.CA01_Article
            ElseIf (ExcesoHoras > 17) Then
                'Mas de 17 horas
                Me._importe = "4.600 €"
                Me._immovilizacion = My.Resources.Baremo_ES.Immobilize
                Me._norma = My.Resources.Baremo_ES.CA01_Norma
                Me._articulo = My.Resources.Baremo_ES.CA01_Article
            End If
        Else
            'CE 561/1996
            Dim ExcesoHoras As Double = Me.ValorActual / 60
            ' Example: 630 minutes (10.5 h) matches the 10–10.5 h band first: "400 €" with
            ' Immobilize30Km. Just above 10.5 h the text jumps to "1.501 €" with Immobilize.
            If (ExcesoHoras >= 9 AndAlso ExcesoHoras <= 9.5) Then
                '9 a 9,5 horas
                Me._importe = "301 €"
                Me._immovilizacion = My.Resources.Baremo_ES.Immobilize30Km
                Me._norma = My.Resources.Baremo_ES.CA03_Norma
                Me._articulo = My.Resources.Baremo_ES.CA03_Article
            ElseIf (ExcesoHoras >= 9.5 AndAlso ExcesoHoras <= 10) Then
                '9,5 a 10 horas
                Me._importe = "350 €"
                Me._immovilizacion = My.Resources.Baremo_ES.Immobilize30Km
                Me._norma = My.Resources.Baremo_ES.CA03_Norma
                Me._articulo = My.Resources.Baremo_ES.CA03_Article
            ElseIf (ExcesoHoras >= 10 AndAlso ExcesoHoras <= 10.5) Then
                '10 a 10,5 horas
                Me._importe = "400 €"
                Me._immovilizacion = My.Resources.Baremo_ES.Immobilize30Km
                Me._norma = My.Resources.Baremo_ES.CA03_Norma
                Me._articulo = My.Resources.Baremo_ES.CA03_Article
            ElseIf (ExcesoHoras >= 10.5 AndAlso ExcesoHoras <= 11.5) Then
                '10,5 a 11,5 horas
                Me._importe = "1.501 €"
                Me._immovilizacion = My.Resources.Baremo_ES.Immobilize
                Me._norma = My.Resources.Baremo_ES.CA02_Norma
                Me._articulo = My.Resources.Baremo_ES.CA02_Article
            ElseIf (ExcesoHoras >= 11.5 AndAlso ExcesoHoras <= 12) Then
                '11,5 a 12 horas
                Me._importe = "1.600 €"
                Me._immovilizacion = My.Resources.Baremo_ES.Immobilize
                Me._norma = My.Resources.Baremo_ES.CA02_Norma
                Me._articulo = My.Resources.Baremo_ES.CA02_Article
            ElseIf (ExcesoHoras >= 12 AndAlso ExcesoHoras <= 12.5) Then
                '12 a 12,5 horas
                Me._importe = "1.700 €"
                Me._immovilizacion = My.Resources.Baremo_ES.Immobilize
                Me._norma = My.Resources.Baremo_ES.CA02_Norma
                Me._articulo = My.Resources.Baremo_ES.CA02_Article
            ElseIf (ExcesoHoras >= 12.5 AndAlso ExcesoHoras <= 13) Then
                '12,5 a 13 horas
                Me._importe = "1.800 €"
                Me._immovilizacion = My.Resources.Baremo_ES.Immobilize
                Me._norma = My.Resources.Baremo_ES.CA02_Norma
                Me._articulo = My.Resources.Baremo_ES.CA02_Article
            ElseIf (ExcesoHoras >= 13 AndAlso ExcesoHoras <= 13.5) Then
                '13 a 13,5 horas
                Me._importe = "2.000 €"
                Me._immovilizacion = My.Resources.Baremo_ES.Immobilize
                Me._norma = My.Resources.Baremo_ES.CA02_Norma
                Me._articulo = My.Resources.Baremo_ES.CA02_Article
            ElseIf (ExcesoHoras >= 13.5 AndAlso ExcesoHoras <= 15) Then
                '13,5 a 15 horas
                Me._importe = "3.301 €"
                Me._immovilizacion = My.Resources.Baremo_ES.Immobilize
                Me._norma = My.Resources.Baremo_ES.CA01_Norma
                Me._articulo = My.Resources.Baremo_ES.CA01_Article
            ElseIf (ExcesoHoras > 15) Then
                'Mas de 15 horas
                Me._importe = "4.600 €"
                Me._immovilizacion = My.Resources.Baremo_ES.Immobilize
                Me._norma = My.Resources.Baremo_ES.CA01_Norma
                Me._articulo = My.Resources.Baremo_ES.CA01_Article
            End If
        End If
    End Sub

    ''' <summary>
    ''' Calcula según los datos introducidos los datos faltantes (sanción, inmovilización,...)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DetalleExcesoDeConduccionSemanal()
        ' Weekly driving bands, counted in hours from 56. Example: 3660 minutes (61 h) gives "401
        ' €" and Grave both in 2019 (60–65 h) and in 2013 (60–70 h), but only the 2019 band sets
        ' the flag. In the oldest table, 61 h is the 60–62 h band at "330 €". Below 56 h no band
        ' matches.
        If Me.FechaInicialBaremo >= GestorInfracciones.FECHA_INICIO_REGLAMENTO_561_2019 Then
            Dim ExcesoHoras As Double = Me.ValorActual / 60
            If (ExcesoHoras >= 56 AndAlso ExcesoHoras <= 60) Then
                '56 a 60 horas
                Me._importe = "100 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA03_Norma
                Me._articulo = My.Resources.Baremo_ES.CA03_Article
                Me._nivel = NivelInfraccion.Leve
            ElseIf (ExcesoHoras >= 60 AndAlso ExcesoHoras <= 65) Then
                '60 a 65 horas
                Me._importe = "401 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA02_Norma
                Me._articulo = My.Resources.Baremo_ES.CA02_Article
                Me._nivel = NivelInfraccion.Grave
                Me.m_PerdidaHonorabilidad = True
            ElseIf (ExcesoHoras >= 65 AndAlso ExcesoHoras <= 67) Then
                '65 a 67 horas
                Me._importe = "1.001 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA01_Norma
                Me._articulo = My.Resources.Baremo_ES.CA01_Article
                Me._nivel = NivelInfraccion.Muy_Grave
                Me.m_PerdidaHonorabilidad = True
            ElseIf (ExcesoHoras >= 67 AndAlso ExcesoHoras <= 69) Then
                '67 a 69 horas
                Me._importe = "1.500 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA01_Norma
                Me._articulo = My.Resources.Baremo_ES.CA01_Article
                Me._nivel = NivelInfraccion.Muy_Grave
                Me.m_PerdidaHonorabilidad = True
            ElseIf (ExcesoHoras >= 69 AndAlso ExcesoHoras <= 70) Then
                '69 a 70 horas
                Me._importe = "2.000 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA01_Norma
                Me._articulo = My.Resources.Baremo_ES.CA01_Article
                Me._nivel = NivelInfraccion.Muy_Grave
                Me.m_PerdidaHonorabilidad = True
            ElseIf (ExcesoHoras >= 70) Then
                '70 horas o superior
                Me._importe = "4.001 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA01_Norma
                Me._articulo = My.Resources.Baremo_ES.CA01_Article
                Me._nivel = NivelInfraccion.Muy_Grave
                Me.m_PerdidaHonorabilidad = True
            End If

        ElseIf Me.FechaInicialBaremo >= GestorInfracciones.FECHA_INICIO_REGLAMENTO_561_2013 Then
            ' The 2013 table uses wider ten-hour bands; the flag is set from 70 h up.
            Dim ExcesoHoras As Double = Me.ValorActual / 60
            If (ExcesoHoras >= 56 AndAlso ExcesoHoras <= 60) Then
                '56 a 60 horas
                Me._importe = "100 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA03_Norma
                Me._articulo = My.Resources.Baremo_ES.CA03_Article
                Me._nivel = NivelInfraccion.Leve
            ElseIf (ExcesoHoras >= 60 AndAlso ExcesoHoras <= 70) Then
                '60 a 70 horas
                Me._importe = "401 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA02_Norma
                Me._articulo = My.Resources.Baremo_ES.CA02_Article
                Me._nivel = NivelInfraccion.Grave
            ElseIf (ExcesoHoras >= 70 AndAlso ExcesoHoras <= 80) Then
                '70 a 80 horas
                Me._importe = "1.001 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA01_Norma
                Me._articulo = My.Resources.Baremo_ES.CA01_Article
                Me._nivel = NivelInfraccion.Muy_Grave
                Me.m_PerdidaHonorabilidad = True
            ElseIf (ExcesoHoras >= 80 AndAlso ExcesoHoras <= 90) Then
                '80 a 90 horas
                Me._importe = "1.500 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA01_Norma
                Me._articulo = My.Resources.Baremo_ES.CA01_Article
                Me._nivel = NivelInfraccion.Muy_Grave
                Me.m_PerdidaHonorabilidad = True
            ElseIf (ExcesoHoras > 90) Then
                'Mas de 90 horas
                Me._importe = "2.000 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA01_Norma
                Me._articulo = My.Resources.Baremo_ES.CA01_Article
                Me._nivel = NivelInfraccion.Muy_Grave
                Me.m_PerdidaHonorabilidad = True
            End If
        Else
            ' Oldest weekly table, in one-hour or two-hour steps. Amounts jump from "370 €" to
            ' "1.501 €" at 68 h and to "3.301 €" at 84 h. No band sets _nivel.
            Dim ExcesoHoras As Double = Me.ValorActual / 60
            If (ExcesoHoras >= 56 AndAlso ExcesoHoras <= 57) Then
                '56 a 57 horas
                Me._importe = "301 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA03_Norma
                Me._articulo = My.Resources.Baremo_ES.CA03_Article
            ElseIf (ExcesoHoras >= 57 AndAlso ExcesoHoras <= 58) Then
                '57 a 58 horas
                Me._importe = "310 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA03_Norma
                Me._articulo = My.Resources.Baremo_ES.CA03_Article
            ElseIf (ExcesoHoras >= 58 AndAlso ExcesoHoras <= 60) Then
                '58 a 60 horas
                Me._importe = "320 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA03_Norma
                Me._articulo = My.Resources.Baremo_ES.CA03_Article
            ElseIf (ExcesoHoras >= 60 AndAlso ExcesoHoras <= 62) Then
                '60 a 62 horas
                Me._importe = "330 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA03_Norma
                Me._articulo = My.Resources.Baremo_ES.CA03_Article
            ElseIf (ExcesoHoras >= 62 AndAlso ExcesoHoras <= 64) Then
                '62 a 64 horas
                Me._importe = "340 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA03_Norma
                Me._articulo = My.Resources.Baremo_ES.CA03_Article
            ElseIf (ExcesoHoras >= 64 AndAlso ExcesoHoras <= 66) Then
                '64 a 66 horas
                Me._importe = "350 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA03_Norma
                Me._articulo = My.Resources.Baremo_ES.CA03_Article
            ElseIf (ExcesoHoras >= 66 AndAlso ExcesoHoras <= 67) Then
                '66 a 67 horas
                Me._importe = "360 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA03_Norma
                Me._articulo = My.Resources.Baremo_ES.CA03_Article
            ElseIf (ExcesoHoras >= 67 AndAlso ExcesoHoras <= 68) Then
                '67 a 68 horas
                Me._importe = "370 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA03_Norma
                Me._articulo = My.Resources.Baremo_ES.CA03_Article
            ElseIf (ExcesoHoras >= 68 AndAlso ExcesoHoras <= 69) Then
                '68 a 69 horas
                Me._importe = "1.501 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA02_Norma
                Me._articulo = My.Resources.Baremo_ES.CA02_Article
            ElseIf (ExcesoHoras >= 69 AndAlso ExcesoHoras <= 70) Then
                '69 a 70 horas
                Me._importe = "1.540 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA02_Norma
                Me._articulo = My.Resources.Baremo_ES.CA02_Article
            ElseIf (ExcesoHoras >= 70 AndAlso ExcesoHoras <= 71) Then
                '70 a 71 horas
                Me._importe = "1.580 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA02_Norma
                Me._articulo = My.Resources.Baremo_ES.CA02_Article
            ElseIf (ExcesoHoras >= 71 AndAlso ExcesoHoras <= 72) Then
                '71 a 72 horas
                Me._importe = "1.620 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA02_Norma
                Me._articulo = My.Resources.Baremo_ES.CA02_Article
            ElseIf (ExcesoHoras >= 72 AndAlso ExcesoHoras <= 73) Then
                '72 a 73 horas
                Me._importe = "1.660 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA02_Norma
                Me._articulo = My.Resources.Baremo_ES.CA02_Article
            ElseIf (ExcesoHoras >= 73 AndAlso ExcesoHoras <= 74) Then
                '73 a 74 horas
                Me._importe = "1.700 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA02_Norma
                Me._articulo = My.Resources.Baremo_ES.CA02_Article
            ElseIf (ExcesoHoras >= 74 AndAlso ExcesoHoras <= 75) Then
                '74 a 75 horas
                Me._importe = "1.740 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA02_Norma
                Me._articulo = My.Resources.Baremo_ES.CA02_Article
            ElseIf (ExcesoHoras >= 75 AndAlso ExcesoHoras <= 76) Then
                '75 a 76 horas
                Me._importe = "1.780 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA02_Norma
                Me._articulo = My.Resources.Baremo_ES.CA02_Article
            ElseIf (ExcesoHoras >= 76 AndAlso ExcesoHoras <= 77) Then
                '76 a 77 horas
                Me._importe = "1.820 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA02_Norma
                Me._articulo = My.Resources.Baremo_ES.CA02_Article
            ElseIf (ExcesoHoras >= 77 AndAlso ExcesoHoras <= 78) Then
                '77 a 78 horas
                Me._importe = "1.860 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA02_Norma
                Me._articulo = My.Resources.Baremo_ES.CA02_Article
            ElseIf (ExcesoHoras >= 78 AndAlso ExcesoHoras <= 79) Then
                '78 a 79 horas
                Me._importe = "1.900 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA02_Norma
                Me._articulo = My.Resources.Baremo_ES.CA02_Article
            ElseIf (ExcesoHoras >= 79 AndAlso ExcesoHoras <= 80) Then
                '79 a 80 horas
                Me._importe = "1.950 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA02_Norma
                Me._articulo = My.Resources.Baremo_ES.CA02_Article
            ElseIf (ExcesoHoras >= 80 AndAlso ExcesoHoras <= 84) Then
                '80 a 84 horas
                Me._importe = "2.000 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA02_Norma
                Me._articulo = My.Resources.Baremo_ES.CA02_Article
            ElseIf (ExcesoHoras >= 84 AndAlso ExcesoHoras <= 98) Then
                '84 a 98 horas
                Me._importe = "3.301 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA01_Norma
                Me._articulo = My.Resources.Baremo_ES.CA01_Article
            ElseIf (ExcesoHoras > 98) Then
                'Mas de 98 horas
                Me._importe = "4.600 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA01_Norma
                Me._articulo = My.Resources.Baremo_ES.CA01_Article
            End If
        End If
    End Sub

    ''' <summary>
    ''' Calcula según los datos introducidos los datos faltantes (sanción, inmovilización,...)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DetalleExcesoDeconduccionBisemanal()
        ' Fortnightly driving bands from 90 h. Example: 6300 minutes (105 h) matches 100–105 h in
        ' 2019 ("401 €", Grave) and 100–112.5 h in 2013 ("401 €", Grave). In the oldest table it
        ' matches 103–105 h ("370 €"), because the lower band wins at 105.
        If Me.FechaInicialBaremo >= GestorInfracciones.FECHA_INICIO_REGLAMENTO_561_2019 Then
            Dim ExcesoHoras As Double = Me.ValorActual / 60
            If (ExcesoHoras >= 90 AndAlso ExcesoHoras <= 100) Then
                Me._importe = "100 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA03_Norma
                Me._articulo = My.Resources.Baremo_ES.CA03_Article
                Me._nivel = NivelInfraccion.Leve
                ' The only line that clears the flag. If ValorActual drops back into this band,
                ' the next recalculation removes a flag that an earlier, higher band had set.
                Me.m_PerdidaHonorabilidad = False
            ElseIf (ExcesoHoras >= 100 AndAlso ExcesoHoras <= 105) Then
                Me._importe = "401 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA02_Norma
                Me._articulo = My.Resources.Baremo_ES.CA02_Article
                Me._nivel = NivelInfraccion.Grave
                Me.m_PerdidaHonorabilidad = True
            ElseIf (ExcesoHoras >= 105 AndAlso ExcesoHoras <= 107.5) Then
                Me._importe = "1001 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA01_Norma
                Me._articulo = My.Resources.Baremo_ES.CA01_Article
                Me._nivel = NivelInfraccion.Muy_Grave
                Me.m_PerdidaHonorabilidad = True
            ElseIf (ExcesoHoras >= 107.5 AndAlso ExcesoHoras <= 110) Then
                Me._importe = "1500 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA01_Norma
                Me._articulo = My.Resources.Baremo_ES.CA01_Article
                Me._nivel = NivelInfraccion.Muy_Grave
                Me.m_PerdidaHonorabilidad = True
            ElseIf (ExcesoHoras >= 110 AndAlso ExcesoHoras <= 112.5) Then
                Me._importe = "2000 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA01_Norma
                Me._articulo = My.Resources.Baremo_ES.CA01_Article
                Me._nivel = NivelInfraccion.Muy_Grave
                Me.m_PerdidaHonorabilidad = True
            ElseIf (ExcesoHoras > 112.5) Then
                Me._importe = "4001 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA01_Norma
                Me._articulo = My.Resources.Baremo_ES.CA01_Article
                Me._nivel = NivelInfraccion.Muy_Grave
                Me.m_PerdidaHonorabilidad = True
            End If
        ElseIf Me.FechaInicialBaremo >= GestorInfracciones.FECHA_INICIO_REGLAMENTO_561_2013 Then
            ' The 2013 table sets the flag only from 112.5 h up; its 100–112.5 h Grave band leaves
            ' the flag unchanged.
            Dim ExcesoHoras As Double = Me.ValorActual / 60
            If (ExcesoHoras >= 90 AndAlso ExcesoHoras <= 100) Then
                Me._importe = "100 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA03_Norma
                Me._articulo = My.Resources.Baremo_ES.CA03_Article
                Me._nivel = NivelInfraccion.Leve
            ElseIf (ExcesoHoras >= 100 AndAlso ExcesoHoras <= 112.5) Then
                Me._importe = "401 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA02_Norma
                Me._articulo = My.Resources.Baremo_ES.CA02_Article
                Me._nivel = NivelInfraccion.Grave
            ElseIf (ExcesoHoras >= 112.5 AndAlso ExcesoHoras <= 120) Then
                Me._importe = "1.001 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA01_Norma
                Me._articulo = My.Resources.Baremo_ES.CA01_Article
                Me._nivel = NivelInfraccion.Muy_Grave
                Me.m_PerdidaHonorabilidad = True
            ElseIf (ExcesoHoras >= 120 AndAlso ExcesoHoras <= 125) Then
                Me._importe = "1.500 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA01_Norma
                Me._articulo = My.Resources.Baremo_ES.CA01_Article
                Me._nivel = NivelInfraccion.Muy_Grave
                Me.m_PerdidaHonorabilidad = True
            ElseIf (ExcesoHoras > 125) Then
                Me._importe = "2.000 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA01_Norma
                Me._articulo = My.Resources.Baremo_ES.CA01_Article
                Me._nivel = NivelInfraccion.Muy_Grave
                Me.m_PerdidaHonorabilidad = True
            End If
        Else
            ' Amounts step up by 10 € per one or two hours until "400 €" at 107–108 h. They
            ' restart at "1.501 €" from 108 h, and no band sets _nivel.
            Dim ExcesoHoras As Double = Me.ValorActual / 60
            If (ExcesoHoras >= 90 AndAlso ExcesoHoras <= 91) Then
                Me._importe = "301 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA03_Norma
                Me._articulo = My.Resources.Baremo_ES.CA03_Article
            ElseIf (ExcesoHoras >= 91 AndAlso ExcesoHoras <= 93) Then
                Me._importe = "310 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA03_Norma
                Me._articulo = My.Resources.Baremo_ES.CA03_Article
            ElseIf (ExcesoHoras >= 93 AndAlso ExcesoHoras <= 95) Then
                Me._importe = "320 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA03_Norma
                Me._articulo = My.Resources.Baremo_ES.CA03_Article
            ElseIf (ExcesoHoras >= 95 AndAlso ExcesoHoras <= 97) Then
                Me._importe = "330 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA03_Norma
                Me._articulo = My.Resources.Baremo_ES.CA03_Article
            ElseIf (ExcesoHoras >= 97 AndAlso ExcesoHoras <= 99) Then
                Me._importe = "340 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA03_Norma
                Me._articulo = My.Resources.Baremo_ES.CA03_Article
            ElseIf (ExcesoHoras >= 99 AndAlso ExcesoHoras <= 101) Then
                Me._importe = "350 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA03_Norma
                Me._articulo = My.Resources.Baremo_ES.CA03_Article
            ElseIf (ExcesoHoras >= 101 AndAlso ExcesoHoras <= 103) Then
                Me._importe = "360 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA03_Norma
                Me._articulo = My.Resources.Baremo_ES.CA03_Article
            ElseIf (ExcesoHoras >= 103 AndAlso ExcesoHoras <= 105) Then
                Me._importe = "370 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA03_Norma
                Me._articulo = My.Resources.Baremo_ES.CA03_Article
            ElseIf (ExcesoHoras >= 105 AndAlso ExcesoHoras <= 106) Then
                Me._importe = "380 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA03_Norma
                Me._articulo = My.Resources.Baremo_ES.CA03_Article
            ElseIf (ExcesoHoras >= 106 AndAlso ExcesoHoras <= 107) Then
                Me._importe = "390 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA03_Norma
                Me._articulo = My.Resources.Baremo_ES.CA03_Article
            ElseIf (ExcesoHoras >= 107 AndAlso ExcesoHoras <= 108) Then
                Me._importe = "400 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA03_Norma
                Me._articulo = My.Resources.Baremo_ES.CA03_Article
            ElseIf (ExcesoHoras >= 108 AndAlso ExcesoHoras <= 109) Then
                Me._importe = "1.501 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA02_Norma
                Me._articulo = My.Resources.Baremo_ES.CA02_Article
            ElseIf (ExcesoHoras >= 109 AndAlso ExcesoHoras <= 110) Then
                Me._importe = "1.540 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA02_Norma
                Me._articulo = My.Resources.Baremo_ES.CA02_Article
            ElseIf (ExcesoHoras >= 110 AndAlso ExcesoHoras <= 111) Then
                Me._importe = "1.580 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA02_Norma
                Me._articulo = My.Resources.Baremo_ES.CA02_Article
            ElseIf (ExcesoHoras >= 111 AndAlso ExcesoHoras <= 112) Then
                Me._importe = "1.620 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA02_Norma
                Me._articulo = My.Resources.Baremo_ES.CA02_Article
            ElseIf (ExcesoHoras >= 112 AndAlso ExcesoHoras <= 113) Then
                Me._importe = "1.660 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA02_Norma
                Me._articulo = My.Resources.Baremo_ES.CA02_Article
            ElseIf (ExcesoHoras >= 113 AndAlso ExcesoHoras <= 114) Then
                Me._importe = "1.700 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA02_Norma
                Me._articulo = My.Resources.Baremo_ES.CA02_Article
            ElseIf (ExcesoHoras >= 114 AndAlso ExcesoHoras <= 115) Then
                Me._importe = "1.740 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA02_Norma
                Me._articulo = My.Resources.Baremo_ES.CA02_Article
            ElseIf (ExcesoHoras >= 115 AndAlso ExcesoHoras <= 116) Then
                Me._importe = "1.780 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA02_Norma
                Me._articulo = My.Resources.Baremo_ES.CA02_Article
            ElseIf (ExcesoHoras >= 116 AndAlso ExcesoHoras <= 117) Then
                Me._importe = "1.820 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA02_Norma
                Me._articulo = My.Resources.Baremo_ES.CA02_Article
            ElseIf (ExcesoHoras >= 117 AndAlso ExcesoHoras <= 118) Then
                Me._importe = "1.860 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA02_Norma
                Me._articulo = My.Resources.Baremo_ES.CA02_Article
            ElseIf (ExcesoHoras >= 118 AndAlso ExcesoHoras <= 119) Then
                Me._importe = "1.900 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA02_Norma
                Me._articulo = My.Resources.Baremo_ES.CA02_Article
            ElseIf (ExcesoHoras >= 119 AndAlso ExcesoHoras <= 120) Then
                Me._importe = "1.950 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA02_Norma
                Me._articulo = My.Resources.Baremo_ES.CA02_Article
            ElseIf (ExcesoHoras >= 120 AndAlso ExcesoHoras <= 135) Then
                Me._importe = "2.000 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA02_Norma
                Me._articulo = My.Resources.Baremo_ES.CA02_Article
            ElseIf (ExcesoHoras >= 135 AndAlso ExcesoHoras <= 157) Then
                Me._importe = "3.301 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA01_Norma
                Me._articulo = My.Resources.Baremo_ES.CA01_Article
            ElseIf (ExcesoHoras > 157) Then
                'Mas de 157 horas
                Me._importe = "4.600 €"
                Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                Me._norma = My.Resources.Baremo_ES.CA01_Norma
                Me._articulo = My.Resources.Baremo_ES.CA01_Article
            End If
        End If
    End Sub

    ''' <summary>
    ''' Calcula según los datos introducidos los datos faltantes (sanción, inmovilización,...)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DetalleDescansoDiarioInsuficiente()
        ' Inverse scale: ValorActual is the rest actually taken, so less rest gives the larger
        ' fine. Rest longer than the top band (11 h, or 9 h in the other sub-table) matches
        ' nothing and leaves the defaults. Example, 2019 date, limit equal to
        ' Rules.getInstancia.DescansoDiarioMinimo, 420 minutes (7 h): the 6–8.5 h band gives
        ' "1.001 €", Muy_Grave, Immobilize and the flag. With another limit, 7 h hits the 6–7 h
        ' band first, also "1.001 €".
        If Me.FechaInicialBaremo >= GestorInfracciones.FECHA_INICIO_REGLAMENTO_561_2019 Then

            ' As with daily driving, exact Double equality against DescansoDiarioMinimo selects
            ' between the two sub-tables.
            If Me.ValorLimite = Rules.getInstancia.DescansoDiarioMinimo Then
                'CE 561/2006
                Dim DescansoReducido As Double = Me.ValorActual / 60
                ' This open band also catches zero or negative values, so a missing rest time is
                ' graded as the most serious case.
                If (DescansoReducido < 4.5) Then
                    'menos de 4,5 horas
                    Me._importe = "2.000 €"
                    Me._immovilizacion = My.Resources.Baremo_ES.Immobilize
                    Me._norma = My.Resources.Baremo_ES.CA01_Norma
                    Me._articulo = My.Resources.Baremo_ES.CA01_Article
                    Me._nivel = NivelInfraccion.Muy_Grave
                    Me.m_PerdidaHonorabilidad = True
                ElseIf (DescansoReducido >= 4.5 AndAlso DescansoReducido <= 6) Then
                    '4,5 a 6 horas
                    Me._importe = "1.500 €"
                    Me._immovilizacion = My.Resources.Baremo_ES.Immobilize
                    Me._norma = My.Resources.Baremo_ES.CA01_Norma
                    Me._articulo = My.Resources.Baremo_ES.CA01_Article
                    Me._nivel = NivelInfraccion.Muy_Grave
                    Me.m_PerdidaHonorabilidad = True
                ElseIf (DescansoReducido >= 6 AndAlso DescansoReducido <= 8.5) Then
                    '6 a 8,5 horas
                    Me._importe = "1.001 €"
                    Me._immovilizacion = My.Resources.Baremo_ES.Immobilize
                    Me._norma = My.Resources.Baremo_ES.CA01_Norma
                    Me._articulo = My.Resources.Baremo_ES.CA01_Article
                    Me._nivel = NivelInfraccion.Muy_Grave
                    Me.m_PerdidaHonorabilidad = True
                ElseIf (DescansoReducido >= 8.5 AndAlso DescansoReducido <= 10) Then
                    '8,5 a 10 horas
                    Me._importe = "401 €"
                    Me._immovilizacion = My.Resources.Baremo_ES.Immobilize
                    Me._norma = My.Resources.Baremo_ES.CA02_Norma
                    Me._articulo = My.Resources.Baremo_ES.CA02_Article
                    Me._nivel = NivelInfraccion.Grave
                    Me.m_PerdidaHonorabilidad = True
                ElseIf (DescansoReducido >= 10 AndAlso DescansoReducido <= 11) Then
                    '10 a 11 horas
                    Me._importe = "100 €"
                    Me._immovilizacion = My.Resources.Baremo_ES.Immobilize30Km
                    Me._norma = My.Resources.Baremo_ES.CA03_Norma
                    Me._articulo = My.Resources.Baremo_ES.CA03_Article
                    Me._nivel = NivelInfraccion.Leve
                End If
            Else
                'CE 561/1996
                Dim DescansoReducido As Double = Me.ValorActual / 60
                If (DescansoReducido < 4.5) Then
                    'menos de 4,5 horas
                    Me._importe = "2.000 €"
                    Me._immovilizacion = My.Resources.Baremo_ES.Immobilize
                    Me._norma = My.Resources.Baremo_ES.CA01_Norma
                    Me._articulo = My.Resources.Baremo_ES.CA01_Article
                    Me._nivel = NivelInfraccion.Muy_Grave
                    Me.m_PerdidaHonorabilidad = True
                ElseIf (DescansoReducido >= 4.5 AndAlso DescansoReducido <= 6) Then
                    '4,5 a 6 horas
                    Me._importe = "1.500 €"
                    Me._immovilizacion = My.Resources.Baremo_ES.Immobilize
                    Me._norma = My.Resources.Baremo_ES.CA01_Norma
                    Me._articulo = My.Resources.Baremo_ES.CA01_Article
                    Me._nivel = NivelInfraccion.Muy_Grave
                    Me.m_PerdidaHonorabilidad = True
                ElseIf (DescansoReducido >= 6 AndAlso DescansoReducido <= 7) Then
                    '6 a 7 horas
                    Me._importe = "1.001 €"
                    Me._immovilizacion = My.Resources.Baremo_ES.Immobilize
                    Me._norma = My.Resources.Baremo_ES.CA01_Norma
                    Me._articulo = My.Resources.Baremo_ES.CA01_Article
                    Me._nivel = NivelInfraccion.Muy_Grave
                    Me.m_PerdidaHonorabilidad = True
                ElseIf (DescansoReducido >= 7 AndAlso DescansoReducido <= 8) Then
                    '7 a 8 horas
                    Me._importe = "401 €"
                    Me._immovilizacion = My.Resources.Baremo_ES.Immobilize
                    Me._norma = My.Resources.Baremo_ES.CA02_Norma
                    Me._articulo = My.Resources.Baremo_ES.CA02_Article
                    Me._nivel = NivelInfraccion.Grave
                    Me.m_PerdidaHonorabilidad = True
                ElseIf (DescansoReducido >= 8 AndAlso DescansoReducido <= 9) Then
                    '8 a 9 horas
                    Me._importe = "100 €"
                    Me._immovilizacion = My.Resources.Baremo_ES.Immobilize30Km
                    Me._norma = My.Resources.Baremo_ES.CA03_Norma
                    Me._articulo = My.Resources.Baremo_ES.CA03_Article
                    Me._nivel = NivelInfraccion.Leve
                End If
            End If
        ElseIf Me.FechaInicialBaremo >= GestorInfracciones.FECHA_INICIO_REGLAMENTO_561_2013 Then

            ' Same hour bands and amounts as 2019, but Immobilize applies only up to 8.5 h (7 h in
            ' the other sub-table). The flag is set only for the open band below 4.5 h.
            If Me.ValorLimite = Rules.getInstancia.DescansoDiarioMinimo Then
                'CE 561/2006
                Dim DescansoReducido As Double = Me.ValorActual / 60
                If (DescansoReducido < 4.5) Then
                    'menos de 4,5 horas
                    Me._importe = "2.000 €"
                    Me._immovilizacion = My.Resources.Baremo_ES.Immobilize
                    Me._norma = My.Resources.Baremo_ES.CA01_Norma
                    Me._articulo = My.Resources.Baremo_ES.CA01_Article
                    Me._nivel = NivelInfraccion.Muy_Grave
                    Me.m_PerdidaHonorabilidad = True
                ElseIf (DescansoReducido >= 4.5 AndAlso DescansoReducido <= 6) Then
                    '4,5 a 6 horas
                    Me._importe = "1.500 €"
                    Me._immovilizacion = My.Resources.Baremo_ES.Immobilize
                    Me._norma = My.Resources.Baremo_ES.CA01_Norma
                    Me._articulo = My.Resources.Baremo_ES.CA01_Article
                    Me._nivel = NivelInfraccion.Muy_Grave
                ElseIf (DescansoReducido >= 6 AndAlso DescansoReducido <= 8.5) Then
                    '6 a 8,5 horas
                    Me._importe = "1.001 €"
                    Me._immovilizacion = My.Resources.Baremo_ES.Immobilize
                    Me._norma = My.Resources.Baremo_ES.CA01_Norma
                    Me._articulo = My.Resources.Baremo_ES.CA01_Article
                    Me._nivel = NivelInfraccion.Muy_Grave
                ElseIf (DescansoReducido >= 8.5 AndAlso DescansoReducido <= 10) Then
                    '8,5 a 10 horas
                    Me._importe = "401 €"
                    Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                    Me._norma = My.Resources.Baremo_ES.CA02_Norma
                    Me._articulo = My.Resources.Baremo_ES.CA02_Article
                    Me._nivel = NivelInfraccion.Grave
                ElseIf (DescansoReducido >= 10 AndAlso DescansoReducido <= 11) Then
                    '10 a 11 horas
                    Me._importe = "100 €"
                    Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                    Me._norma = My.Resources.Baremo_ES.CA03_Norma
                    Me._articulo = My.Resources.Baremo_ES.CA03_Article
                    Me._nivel = NivelInfraccion.Leve
                End If
            Else
                'CE 561/1996
                Dim DescansoReducido As Double = Me.ValorActual / 60
                If (DescansoReducido < 4.5) Then
                    'menos de 4,5 horas
                    Me._importe = "2.000 €"
                    Me._immovilizacion = My.Resources.Baremo_ES.Immobilize
                    Me._norma = My.Resources.Baremo_ES.CA01_Norma
                    Me._articulo = My.Resources.Baremo_ES.CA01_Article
                    Me._nivel = NivelInfraccion.Muy_Grave
                    Me.m_PerdidaHonorabilidad = True
                ElseIf (DescansoReducido >= 4.5 AndAlso DescansoReducido <= 6) Then
                    '4,5 a 6 horas
                    Me._importe = "1.500 €"
                    Me._immovilizacion = My.Resources.Baremo_ES.Immobilize
                    Me._norma = My.Resources.Baremo_ES.CA01_Norma
                    Me._articulo = My.Resources.Baremo_ES.CA01_Article
                    Me._nivel = NivelInfraccion.Muy_Grave
                ElseIf (DescansoReducido >= 6 AndAlso DescansoReducido <= 7) Then
                    '6 a 7 horas
                    Me._importe = "1.001 €"
                    Me._immovilizacion = My.Resources.Baremo_ES.Immobilize
                    Me._norma = My.Resources.Baremo_ES.CA01_Norma
                    Me._articulo = My.Resources.Baremo_ES.CA01_Article
                    Me._nivel = NivelInfraccion.Muy_Grave
                ElseIf (DescansoReducido >= 7 AndAlso DescansoReducido <= 8) Then
                    '7 a 8 horas
                    Me._importe = "401 €"
                    Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                    Me._norma = My.Resources.Baremo_ES.CA02_Norma
                    Me._articulo = My.Resources.Baremo_ES.CA02_Article
                    Me._nivel = NivelInfraccion.Grave
                ElseIf (DescansoReducido >= 8 AndAlso DescansoReducido <= 9) Then
                    '8 a 9 horas
                    Me._importe = "100 €"
                    Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                    Me._norma = My.Resources.Baremo_ES.CA03_Norma
                    Me._articulo = My.Resources.Baremo_ES.CA03_Article
                    Me._nivel = NivelInfraccion.Leve
                End If
            End If
        Else
            ' Oldest daily-rest sub-tables, graded from below 3.5 h (or 2.5 h) up to 11 h (or 9
            ' h). Amounts fall from "4.600 €" to "301 €", and Immobilize applies for rest up to
            ' 8.5 h (or 7.1666 h). Neither a level nor the flag is set.
            If Me.ValorLimite = Rules.getInstancia.DescansoDiarioMinimo Then
                'CE 561/2006
                Dim DescansoReducido As Double = Me.ValorActual / 60
                If (DescansoReducido < 3.5) Then
                    'menos de 3,5 horas
                    Me._importe = "4.600 €"
                    Me._immovilizacion = My.Resources.Baremo_ES.Immobilize
                    Me._norma = My.Resources.Baremo_ES.CA01_Norma
                    Me._articulo = My.Resources.Baremo_ES.CA01_Article
                ElseIf (DescansoReducido >= 3.5 AndAlso DescansoReducido <= 5.5) Then
                    '3,5 a 5,5 horas
                    Me._importe = "3.301 €"
                    Me._immovilizacion = My.Resources.Baremo_ES.Immobilize
                    Me._norma = My.Resources.Baremo_ES.CA01_Norma
                    Me._articulo = My.Resources.Baremo_ES.CA01_Article
                ElseIf (DescansoReducido >= 5.5 AndAlso DescansoReducido <= 7) Then
                    '5,5 a 7 horas
                    Me._importe = "2.000 €"
                    Me._immovilizacion = My.Resources.Baremo_ES.Immobilize
                    Me._norma = My.Resources.Baremo_ES.CA02_Norma
                    Me._articulo = My.Resources.Baremo_ES.CA02_Article
                ElseIf (DescansoReducido >= 7 AndAlso DescansoReducido <= 8.5) Then
                    '7 a 8,5 horas
                    Me._importe = "1.501 €"
                    Me._immovilizacion = My.Resources.Baremo_ES.Immobilize
                    Me._norma = My.Resources.Baremo_ES.CA02_Norma
                    Me._articulo = My.Resources.Baremo_ES.CA02_Article
                ElseIf (DescansoReducido >= 8.5 AndAlso DescansoReducido <= 10) Then
                    '8,5 a 10 horas
                    Me._importe = "400 €"
                    Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                    Me._norma = My.Resources.Baremo_ES.CA03_Norma
                    Me._articulo = My.Resources.Baremo_ES.CA03_Article
                ElseIf (DescansoReducido >= 10 AndAlso DescansoReducido <= 11) Then
                    '10 a 11 horas
                    Me._importe = "301 €"
                    Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                    Me._norma = My.Resources.Baremo_ES.CA03_Norma
                    Me._articulo = My.Resources.Baremo_ES.CA03_Article
                End If
            Else
                'CE 561/1996
                Dim DescansoReducido As Double = Me.ValorActual / 60
                ' The 7.1666 h boundary further down is just below 430 minutes: 430 / 60 = 7.16667
                ' h, which is above it, so 430 minutes falls in the "400 €" band with
                ' NoImmobilize.
                If (DescansoReducido < 2.5) Then
                    'menos de 2,5 horas
                    Me._importe = "4.600 €"
                    Me._immovilizacion = My.Resources.Baremo_ES.Immobilize
                    Me._norma = My.Resources.Baremo_ES.CA01_Norma
                    Me._articulo = My.Resources.Baremo_ES.CA01_Article
                ElseIf (DescansoReducido >= 2.5 AndAlso DescansoReducido <= 4.5) Then
                    '2,5 a 4,5 horas
                    Me._importe = "3.301 €"
                    Me._immovilizacion = My.Resources.Baremo_ES.Immobilize
                    Me._norma = My.Resources.Baremo_ES.CA01_Norma
                    Me._articulo = My.Resources.Baremo_ES.CA01_Article
                ElseIf (DescansoReducido >= 4.5 AndAlso DescansoReducido <= 6) Then
                    '4,5 a 6 horas
                    Me._importe = "2.000 €"
                    Me._immovilizacion = My.Resources.Baremo_ES.Immobilize
                    Me._norma = My.Resources.Baremo_ES.CA02_Norma
                    Me._articulo = My.Resources.Baremo_ES.CA02_Article
                ElseIf (DescansoReducido >= 6 AndAlso DescansoReducido <= 7.1666) Then
                    '6 a 7,1666 horas
                    Me._importe = "1.501 €"
                    Me._immovilizacion = My.Resources.Baremo_ES.Immobilize
                    Me._norma = My.Resources.Baremo_ES.CA02_Norma
                    Me._articulo = My.Resources.Baremo_ES.CA02_Article
                ElseIf (DescansoReducido >= 7.1666 AndAlso DescansoReducido <= 8) Then
                    '7,1666 a 8 horas
                    Me._importe = "400 €"
                    Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                    Me._norma = My.Resources.Baremo_ES.CA03_Norma
                    Me._articulo = My.Resources.Baremo_ES.CA03_Article
                ElseIf (DescansoReducido >= 8 AndAlso DescansoReducido <= 9) Then
                    '8 a 9 horas
                    Me._importe = "301 €"
                    Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                    Me._norma = My.Resources.Baremo_ES.CA03_Norma
                    Me._articulo = My.Resources.Baremo_ES.CA03_Article
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Calcula según los datos introducidos los datos faltantes (sanción, inmovilización,...)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DetalleFaltaAnotacionInicioJornada()
        ' Fixed outcome, whatever the dates or values: a range text as the amount, NoImmobilize, a
        ' CA02 reference and Grave. Nivel then returns Grave, because _nivel is no longer
        ' unresolved.
        Me._importe = "301 a 401 €"
        Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
        Me._norma = My.Resources.Baremo_ES.CA02_Norma
        Me._articulo = My.Resources.Baremo_ES.CA02_Article
        Me._nivel = NivelInfraccion.Grave
    End Sub

    ''' <summary>
    ''' Calcula según los datos introducidos los datos faltantes (sanción, inmovilización,...)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DetalleFaltaAnotacionFinalJornada()
        ' Same fixed outcome as the missing start-of-day annotation case.
        Me._importe = "301 a 401 €"
        Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
        Me._norma = My.Resources.Baremo_ES.CA02_Norma
        Me._articulo = My.Resources.Baremo_ES.CA02_Article
        Me._nivel = NivelInfraccion.Grave
    End Sub

    ''' <summary>
    ''' Fixed Muy_Grave outcome with a CA01 reference, whatever the dates or values.
    ''' </summary>
    Private Sub DetalleActividadDesconocida()
        Me._importe = "1.001 €"
        Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
        Me._norma = My.Resources.Baremo_ES.CA01_Norma
        Me._articulo = My.Resources.Baremo_ES.CA01_Article
        Me._nivel = NivelInfraccion.Muy_Grave

    End Sub

    ''' <summary>
    ''' Sub-table for a reduced weekly rest. Less rest gives a higher fine, graded from below 16 h
    ''' up to 24 h; rest above 24 h is passed to the normal-rest sub-table. Example: 1260 minutes
    ''' (21 h) gives "401 €" and Grave and sets the flag.
    ''' </summary>
    Private Sub DetalleDescansoSemanalInsuficiente2013DescansoSemanalReducido()
        Dim DescansoReducido As Double = Me.ValorActual / 60
        If (DescansoReducido < 16) Then
            'menos de 16 horas
            Me._importe = "2.000 €"
            Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
            Me._norma = My.Resources.Baremo_ES.CA01_Norma
            Me._articulo = My.Resources.Baremo_ES.CA01_Article
            Me._nivel = NivelInfraccion.Muy_Grave
            Me.m_PerdidaHonorabilidad = True
        ElseIf (DescansoReducido >= 16 AndAlso DescansoReducido <= 18) Then
            '16 a 18 horas
            Me._importe = "1.500 €"
            Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
            Me._norma = My.Resources.Baremo_ES.CA01_Norma
            Me._articulo = My.Resources.Baremo_ES.CA01_Article
            Me._nivel = NivelInfraccion.Muy_Grave
            Me.m_PerdidaHonorabilidad = True
        ElseIf (DescansoReducido >= 18 AndAlso DescansoReducido <= 20) Then
            '18 a 20
            Me._importe = "1.001 €"
            Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
            Me._norma = My.Resources.Baremo_ES.CA01_Norma
            Me._articulo = My.Resources.Baremo_ES.CA01_Article
            Me._nivel = NivelInfraccion.Muy_Grave
            Me.m_PerdidaHonorabilidad = True
        ElseIf (DescansoReducido >= 20 AndAlso DescansoReducido <= 22) Then
            '20-22
            Me._importe = "401 €"
            Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
            Me._norma = My.Resources.Baremo_ES.CA02_Norma
            Me._articulo = My.Resources.Baremo_ES.CA02_Article
            Me._nivel = NivelInfraccion.Grave
            Me.m_PerdidaHonorabilidad = True
        ElseIf (DescansoReducido >= 22 AndAlso DescansoReducido <= 24) Then
            'entre 22 y 24 horas
            Me._importe = "100 €"
            Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
            Me._norma = My.Resources.Baremo_ES.CA03_Norma
            Me._articulo = My.Resources.Baremo_ES.CA03_Article
            Me._nivel = NivelInfraccion.Leve
        Else
            ' Above 24 h this sub-table has no band, so the normal one grades the value. Example:
            ' 1500 minutes (25 h) falls in its 24–30 h band, "1.500 €".
            DetalleDescansoSemanalInsuficiente2013DescansoSemanalNormal()
        End If
    End Sub

    ''' <summary>
    ''' Calcula según los datos introducidos los datos faltantes (sanción, inmovilización,...)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DetalleDescansoSemanalInsuficiente2013DescansoSemanalNormal()
        ' Normal weekly rest, graded from below 24 h up to 45 h; more than 45 h matches nothing.
        ' No band in this 2013 version sets the flag. Example: 2400 minutes (40 h) gives "401 €"
        ' and Grave.
        Dim DescansoReducido As Double = Me.ValorActual / 60
        If (DescansoReducido < 24) Then
            'menos de 24 horas
            Me._importe = "2.000 €"
            Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
            Me._norma = My.Resources.Baremo_ES.CA01_Norma
            Me._articulo = My.Resources.Baremo_ES.CA01_Article
            Me._nivel = NivelInfraccion.Muy_Grave
        ElseIf (DescansoReducido >= 24 AndAlso DescansoReducido <= 30) Then
            '24 a 30 horas
            Me._importe = "1.500 €"
            Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
            Me._norma = My.Resources.Baremo_ES.CA01_Norma
            Me._articulo = My.Resources.Baremo_ES.CA01_Article
            Me._nivel = NivelInfraccion.Muy_Grave
        ElseIf (DescansoReducido >= 30 AndAlso DescansoReducido <= 36) Then
            '30 a 36 horas
            Me._importe = "1.001 €"
            Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
            Me._norma = My.Resources.Baremo_ES.CA01_Norma
            Me._articulo = My.Resources.Baremo_ES.CA01_Article
            Me._nivel = NivelInfraccion.Muy_Grave
        ElseIf (DescansoReducido >= 36 AndAlso DescansoReducido <= 42) Then
            '36 a 42 horas
            Me._importe = "401 €"
            Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
            Me._norma = My.Resources.Baremo_ES.CA02_Norma
            Me._articulo = My.Resources.Baremo_ES.CA02_Article
            Me._nivel = NivelInfraccion.Grave
        ElseIf (DescansoReducido >= 42 AndAlso DescansoReducido <= 45) Then
            'entre 42 y 45 horas
            Me._importe = "100 €"
            Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
            Me._norma = My.Resources.Baremo_ES.CA03_Norma
            Me._articulo = My.Resources.Baremo_ES.CA03_Article
            Me._nivel = NivelInfraccion.Leve

        End If
    End Sub

    ''' <summary>
    ''' Same bands and amounts as the 2013 reduced sub-table. Rest above 24 h moves on to the 2019
    ''' normal sub-table.
    ''' </summary>
    Private Sub DetalleDescansoSemanalInsuficiente2019DescansoSemanalReducido()
        Dim DescansoReducido As Double = Me.ValorActual / 60
        If (DescansoReducido < 16) Then
            'menos de 16 horas
            Me._importe = "2.000 €"
            Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
            Me._norma = My.Resources.Baremo_ES.CA01_Norma
            Me._articulo = My.Resources.Baremo_ES.CA01_Article
            Me._nivel = NivelInfraccion.Muy_Grave
            Me.m_PerdidaHonorabilidad = True
        ElseIf (DescansoReducido >= 16 AndAlso DescansoReducido <= 18) Then
            '16 a 18 horas
            Me._importe = "1.500 €"
            Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
            Me._norma = My.Resources.Baremo_ES.CA01_Norma
            Me._articulo = My.Resources.Baremo_ES.CA01_Article
            Me._nivel = NivelInfraccion.Muy_Grave
            Me.m_PerdidaHonorabilidad = True
        ElseIf (DescansoReducido >= 18 AndAlso DescansoReducido <= 20) Then
            '18 a 20
            Me._importe = "1.001 €"
            Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
            Me._norma = My.Resources.Baremo_ES.CA01_Norma
            Me._articulo = My.Resources.Baremo_ES.CA01_Article
            Me._nivel = NivelInfraccion.Muy_Grave
            Me.m_PerdidaHonorabilidad = True
        ElseIf (DescansoReducido >= 20 AndAlso DescansoReducido <= 22) Then
            '20-22
            Me._importe = "401 €"
            Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
            Me._norma = My.Resources.Baremo_ES.CA02_Norma
            Me._articulo = My.Resources.Baremo_ES.CA02_Article
            Me._nivel = NivelInfraccion.Grave
            Me.m_PerdidaHonorabilidad = True
        ElseIf (DescansoReducido >= 22 AndAlso DescansoReducido <= 24) Then
            'entre 22 y 24 horas
            Me._importe = "100 €"
            Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
            Me._norma = My.Resources.Baremo_ES.CA03_Norma
            Me._articulo = My.Resources.Baremo_ES.CA03_Article
            Me._nivel = NivelInfraccion.Leve
        Else
            DetalleDescansoSemanalInsuficiente2019DescansoSemanalNormal()
        End If
    End Sub

    ''' <summary>
    ''' Calcula según los datos introducidos los datos faltantes (sanción, inmovilización,...)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DetalleDescansoSemanalInsuficiente2019DescansoSemanalNormal()
        ' Differs from the 2013 normal sub-table only in that every band up to 42 h also sets the
        ' flag.
        Dim DescansoReducido As Double = Me.ValorActual / 60
        If (DescansoReducido < 24) Then
            'menos de 24 horas
            Me._importe = "2.000 €"
            Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
            Me._norma = My.Resources.Baremo_ES.CA01_Norma
            Me._articulo = My.Resources.Baremo_ES.CA01_Article
            Me._nivel = NivelInfraccion.Muy_Grave
            Me.m_PerdidaHonorabilidad = True
        ElseIf (DescansoReducido >= 24 AndAlso DescansoReducido <= 30) Then
            '24 a 30 horas
            Me._importe = "1.500 €"
            Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
            Me._norma = My.Resources.Baremo_ES.CA01_Norma
            Me._articulo = My.Resources.Baremo_ES.CA01_Article
            Me._nivel = NivelInfraccion.Muy_Grave
            Me.m_PerdidaHonorabilidad = True
        ElseIf (DescansoReducido >= 30 AndAlso DescansoReducido <= 36) Then
            '30 a 36 horas
            Me._importe = "1.001 €"
            Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
            Me._norma = My.Resources.Baremo_ES.CA01_Norma
            Me._articulo = My.Resources.Baremo_ES.CA01_Article
            Me._nivel = NivelInfraccion.Muy_Grave
            Me.m_PerdidaHonorabilidad = True
        ElseIf (DescansoReducido >= 36 AndAlso DescansoReducido <= 42) Then
            '36 a 42 horas
            Me._importe = "401 €"
            Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
            Me._norma = My.Resources.Baremo_ES.CA02_Norma
            Me._articulo = My.Resources.Baremo_ES.CA02_Article
            Me._nivel = NivelInfraccion.Grave
            Me.m_PerdidaHonorabilidad = True
        ElseIf (DescansoReducido >= 42 AndAlso DescansoReducido <= 45) Then
            'entre 42 y 45 horas
            Me._importe = "100 €"
            Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
            Me._norma = My.Resources.Baremo_ES.CA03_Norma
            Me._articulo = My.Resources.Baremo_ES.CA03_Article
            Me._nivel = NivelInfraccion.Leve

        End If
    End Sub

    ''' <summary>
    ''' Calcula según los datos introducidos los datos faltantes (sanción, inmovilización,...)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DetalleDescansoSemanalInsuficiente()
        ' The reduced-rest sub-table is used only when TipoPeriodo is DescansoSemanalReducido and
        ' the type is not ExcesoDescansosSemanalesReducidos; that type always uses the normal
        ' sub-table.
        If Me.FechaInicialBaremo >= GestorInfracciones.FECHA_INICIO_REGLAMENTO_561_2019 Then
            If Me.Tipo <> TipoInfraccion.ExcesoDescansosSemanalesReducidos AndAlso Me.TipoPeriodo = Util.TipoActividad.DescansoSemanalReducido Then
                DetalleDescansoSemanalInsuficiente2019DescansoSemanalReducido()
            Else
                DetalleDescansoSemanalInsuficiente2019DescansoSemanalNormal()
            End If
        ElseIf Me.FechaInicialBaremo >= GestorInfracciones.FECHA_INICIO_REGLAMENTO_561_2013 Then

            If Me.Tipo <> TipoInfraccion.ExcesoDescansosSemanalesReducidos AndAlso Me.TipoPeriodo = Util.TipoActividad.DescansoSemanalReducido Then
                DetalleDescansoSemanalInsuficiente2013DescansoSemanalReducido()
            Else
                DetalleDescansoSemanalInsuficiente2013DescansoSemanalNormal()
            End If
        Else
            ' The oldest scale grades by level instead of hours: reading Me.Nivel computes it from
            ' Porcentaje for these dates. Incidencia and Error_Tacografo match no Case, so the
            ' defaults stay. Example, category Descanso: 2400 minutes of rest against 2700 gives 1
            ' − 0.889 = 0.111, so Leve and "100 a 200 €".
            Select Case Me.Nivel
                Case NivelInfraccion.Muy_Grave
                    Me._importe = "1.000 a 2.000 €"
                    Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                    Me._norma = My.Resources.Baremo_ES.CA01_Norma
                    Me._articulo = My.Resources.Baremo_ES.CA01_Article
                Case NivelInfraccion.Grave
                    Me._importe = "400 a 600 €"
                    Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                    Me._norma = My.Resources.Baremo_ES.CA02_Norma
                    Me._articulo = My.Resources.Baremo_ES.CA02_Article

                Case NivelInfraccion.Leve
                    Me._importe = "100 a 200 €"
                    Me._immovilizacion = My.Resources.Baremo_ES.NoImmobilize
                    Me._norma = My.Resources.Baremo_ES.CA03_Norma
                    Me._articulo = My.Resources.Baremo_ES.CA03_Article
            End Select
        End If
       
    End Sub
End Class
