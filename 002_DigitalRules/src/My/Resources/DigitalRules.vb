' Exposes the rule-check message strings as shared read-only properties and builds the detail
' messages by filling their placeholders. Every property reads through one lazily created
' ResourceManager bound to the "DigitalRules.DigitalRules" resource set in this class's assembly.
' Each lookup passes the shared Culture value, so setting Culture first changes every later lookup
' and also how the Format functions render their arguments. Each Format function reads its
' matching Detalle property and passes that template with its arguments to String.Format. A
' template whose placeholder index is at or above the function's argument count makes
' String.Format throw FormatException.
Namespace My.Resources
    
    '''<summary>
    '''  Clase de recurso fuertemente tipado, para buscar cadenas traducidas, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("DMKSoftware.CodeGenerators.Tools.StronglyTypedResourceBuilderEx", "2.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public NotInheritable Class DigitalRules

        ''' <summary>
        ''' Cached manager shared by every lookup in the class. It stays Nothing until the
        ''' ResourceManager property is first read and is never reset, so the base name and assembly
        ''' picked on that first read hold for the rest of the process.
        ''' </summary>
        Private Shared resourceMan As Global.System.Resources.ResourceManager

        ''' <summary>
        ''' Culture handed to every GetString call and every String.Format call below. While it is
        ''' Nothing, lookups fall back to the calling thread's CurrentUICulture and formatting to
        ''' its CurrentCulture, so two threads with different cultures can get different text from
        ''' the same property.
        ''' </summary>
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        ''' <summary>
        ''' A private, empty constructor stops instances from being made; every member is Shared and
        ''' reached through the class name.
        ''' </summary>
        Private Sub New()
        End Sub

        '''<summary>
        '''  Devuelve la instancia de ResourceManager almacenada en caché utilizada por esta clase.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                ' The manager is built only on the first read, so loading the class alone opens no
                ' resources.
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    ' The base name must match an embedded .resources name in this assembly. If it
                    ' does not, construction still succeeds, and the failure shows only at the
                    ' first GetString call as a MissingManifestResourceException. Satellite
                    ' assemblies for other cultures are probed relative to this same assembly.
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("DigitalRules.DigitalRules", GetType(DigitalRules).Assembly)
                    resourceMan = temp
                End If
                ' Later reads skip construction and return the cached instance.
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Reemplaza la propiedad CurrentUICulture del subproceso actual para todas las
        '''  búsquedas de recursos mediante esta clase de recurso fuertemente tipado.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                ' Returns Nothing until a caller sets it, and Nothing means the lookups below use
                ' the thread's current UI culture.
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                ' The value is neither checked nor copied, and it takes effect on the next
                ' property read from any thread because the field is Shared. For example, after
                ' setting CultureInfo("en-GB"), Si is searched first in an en-GB satellite, then
                ' in en, then in the neutral resources.
                resourceCulture = value
            End Set
        End Property

        ''' <summary>
        ''' Each string property below is a thin wrapper. It looks up the key that is spelled
        ''' exactly like the property name, in the current Culture, and returns what GetString
        ''' gives. That is Nothing when no resource set along the fallback chain holds the key.
        ''' Renaming a property does not rename its key.
        ''' </summary>
        Public Shared ReadOnly Property AusenciaSegundoConductor() As String
            Get
                Return ResourceManager.GetString("AusenciaSegundoConductor", resourceCulture)
            End Get
        End Property

        ''' <summary>
        ''' Nothing is cached per property: every read goes back to the ResourceManager. A Culture
        ''' change between two reads of the same property can therefore return different text.
        ''' </summary>
        Public Shared ReadOnly Property ExistenInfraccionesDeActividadDesconocida() As String
            Get
                Return ResourceManager.GetString("ExistenInfraccionesDeActividadDesconocida", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ExistenInfraccionesDeFaltaAnotacionManual() As String
            Get
                Return ResourceManager.GetString("ExistenInfraccionesDeFaltaAnotacionManual", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FaltaAnotacionInicioJornada() As String
            Get
                Return ResourceManager.GetString("FaltaAnotacionInicioJornada", resourceCulture)
            End Get
        End Property

        ''' <summary>
        ''' This detail string has no Format companion below, so callers get its text exactly as
        ''' stored; any braces it holds stay unfilled unless the caller formats it.
        ''' </summary>
        Public Shared ReadOnly Property FaltaAnotacionInicioJornadaDetalle() As String
            Get
                Return ResourceManager.GetString("FaltaAnotacionInicioJornadaDetalle", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ActividadDesconocida() As String
            Get
                Return ResourceManager.GetString("ActividadDesconocida", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FaltaAnotacionFinalJornada() As String
            Get
                Return ResourceManager.GetString("FaltaAnotacionFinalJornada", resourceCulture)
            End Get
        End Property

        ''' <summary>
        ''' ActividadDesconocidaDetalle, FaltaAnotacionFinalJornadaDetalle and
        ''' AusenciaSegundoConductorDetalle also have no Format companion and come back as stored.
        ''' </summary>
        Public Shared ReadOnly Property ActividadDesconocidaDetalle() As String
            Get
                Return ResourceManager.GetString("ActividadDesconocidaDetalle", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FaltaAnotacionFinalJornadaDetalle() As String
            Get
                Return ResourceManager.GetString("FaltaAnotacionFinalJornadaDetalle", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property AusenciaSegundoConductorDetalle() As String
            Get
                Return ResourceManager.GetString("AusenciaSegundoConductorDetalle", resourceCulture)
            End Get
        End Property

        ''' <summary>
        ''' From here on, most titles pair with a Detalle string that a DetalleFormat function at
        ''' the end of the class fills in. The title itself is returned unformatted.
        ''' </summary>
        Public Shared ReadOnly Property DescansoDiarioBloqueMinimoNoAlcanzado() As String
            Get
                Return ResourceManager.GetString("DescansoDiarioBloqueMinimoNoAlcanzado", resourceCulture)
            End Get
        End Property

        ''' <summary>
        ''' This is the raw template that DescansoDiarioBloqueMinimoNoAlcanzadoDetalleFormat fills
        ''' with two arguments; reading it directly returns the placeholders unreplaced.
        ''' </summary>
        Public Shared ReadOnly Property DescansoDiarioBloqueMinimoNoAlcanzadoDetalle() As String
            Get
                Return ResourceManager.GetString("DescansoDiarioBloqueMinimoNoAlcanzadoDetalle", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property DescansoDiarioInsuficiente() As String
            Get
                Return ResourceManager.GetString("DescansoDiarioInsuficiente", resourceCulture)
            End Get
        End Property

        ''' <summary>
        ''' This template backs the seven-argument formatter, the widest in the class, so it may
        ''' reference {0} through {6}, and anything higher throws when formatted.
        ''' </summary>
        Public Shared ReadOnly Property DescansoDiarioInsuficienteDetalle() As String
            Get
                Return ResourceManager.GetString("DescansoDiarioInsuficienteDetalle", resourceCulture)
            End Get
        End Property

        ''' <summary>
        ''' The matching detail template is filled by a three-argument formatter, so its
        ''' placeholders must stay within {0} to {2}.
        ''' </summary>
        Public Shared ReadOnly Property DescansoPeriodoDeConduccionInsuficiente() As String
            Get
                Return ResourceManager.GetString("DescansoPeriodoDeConduccionInsuficiente", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property DescansoPeriodoDeConduccionInsuficienteDetalle() As String
            Get
                Return ResourceManager.GetString("DescansoPeriodoDeConduccionInsuficienteDetalle", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property DescansosDiariosReducidosNoRecuperados() As String
            Get
                Return ResourceManager.GetString("DescansosDiariosReducidosNoRecuperados", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property DescansosDiariosReducidosNoRecuperadosDetalle() As String
            Get
                Return ResourceManager.GetString("DescansosDiariosReducidosNoRecuperadosDetalle", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property DescansoSemanalInsuficiente() As String
            Get
                Return ResourceManager.GetString("DescansoSemanalInsuficiente", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property DescansoSemanalInsuficienteDetalle() As String
            Get
                Return ResourceManager.GetString("DescansoSemanalInsuficienteDetalle", resourceCulture)
            End Get
        End Property

        ''' <summary>
        ''' The NoRealizado detail takes a single argument. Any placeholder other than {0} in its
        ''' template makes DescansoSemanalNoRealizadoDetalleFormat throw FormatException.
        ''' </summary>
        Public Shared ReadOnly Property DescansoSemanalNoRealizado() As String
            Get
                Return ResourceManager.GetString("DescansoSemanalNoRealizado", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property DescansoSemanalNoRealizadoDetalle() As String
            Get
                Return ResourceManager.GetString("DescansoSemanalNoRealizadoDetalle", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property DescansoSemanalReducidoNoRecuperado() As String
            Get
                Return ResourceManager.GetString("DescansoSemanalReducidoNoRecuperado", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property DescansoSemanalReducidoNoRecuperadoDetalle() As String
            Get
                Return ResourceManager.GetString("DescansoSemanalReducidoNoRecuperadoDetalle", resourceCulture)
            End Get
        End Property

        ''' <summary>
        ''' The ExcesoDeConduccion group differs only by key suffix: Bisemanal, Diaria, EnUnPeriodo
        ''' and Semanal. Each detail has a two-argument formatter, so a placeholder above {1} in any
        ''' of those four templates would make its formatter throw.
        ''' </summary>
        Public Shared ReadOnly Property ExcesoDeConduccionBisemanal() As String
            Get
                Return ResourceManager.GetString("ExcesoDeConduccionBisemanal", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ExcesoDeConduccionBisemanalDetalle() As String
            Get
                Return ResourceManager.GetString("ExcesoDeConduccionBisemanalDetalle", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ExcesoDeConduccionDiaria() As String
            Get
                Return ResourceManager.GetString("ExcesoDeConduccionDiaria", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ExcesoDeConduccionDiariaDetalle() As String
            Get
                Return ResourceManager.GetString("ExcesoDeConduccionDiariaDetalle", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ExcesoDeConduccionEnUnPeriodo() As String
            Get
                Return ResourceManager.GetString("ExcesoDeConduccionEnUnPeriodo", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ExcesoDeConduccionEnUnPeriodoDetalle() As String
            Get
                Return ResourceManager.GetString("ExcesoDeConduccionEnUnPeriodoDetalle", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ExcesoDeConduccionSemanal() As String
            Get
                Return ResourceManager.GetString("ExcesoDeConduccionSemanal", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ExcesoDeConduccionSemanalDetalle() As String
            Get
                Return ResourceManager.GetString("ExcesoDeConduccionSemanalDetalle", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ExcesoDescansosReducidos() As String
            Get
                Return ResourceManager.GetString("ExcesoDescansosReducidos", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ExcesoDescansosReducidosDetalle() As String
            Get
                Return ResourceManager.GetString("ExcesoDescansosReducidosDetalle", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ExcesoDescansosSemanalesReducidos() As String
            Get
                Return ResourceManager.GetString("ExcesoDescansosSemanalesReducidos", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ExcesoDescansosSemanalesReducidosDetalle() As String
            Get
                Return ResourceManager.GetString("ExcesoDescansosSemanalesReducidosDetalle", resourceCulture)
            End Get
        End Property

        ''' <summary>
        ''' The speed message's detail is formatted with a single argument by
        ''' ExcesoDeVelocidadDetalleFormat.
        ''' </summary>
        Public Shared ReadOnly Property ExcesoDeVelocidad() As String
            Get
                Return ResourceManager.GetString("ExcesoDeVelocidad", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ExcesoDeVelocidadDetalle() As String
            Get
                Return ResourceManager.GetString("ExcesoDeVelocidadDetalle", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ExcesoExcepcionesConduccionDiaria() As String
            Get
                Return ResourceManager.GetString("ExcesoExcepcionesConduccionDiaria", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ExcesoExcepcionesConduccionDiariaDetalle() As String
            Get
                Return ResourceManager.GetString("ExcesoExcepcionesConduccionDiariaDetalle", resourceCulture)
            End Get
        End Property

        ''' <summary>
        ''' The Nivel_ keys are plain labels with no Format companion, and they are spread across
        ''' the class rather than grouped. A new key needs an entry at least in the neutral
        ''' resources, or its property returns Nothing for every culture.
        ''' </summary>
        Public Shared ReadOnly Property Nivel_ErrorTacografo() As String
            Get
                Return ResourceManager.GetString("Nivel_ErrorTacografo", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Si() As String
            Get
                Return ResourceManager.GetString("Si", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property No() As String
            Get
                Return ResourceManager.GetString("No", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Nivel_Grave() As String
            Get
                Return ResourceManager.GetString("Nivel_Grave", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Nivel_Incidencia() As String
            Get
                Return ResourceManager.GetString("Nivel_Incidencia", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Nivel_Leve() As String
            Get
                Return ResourceManager.GetString("Nivel_Leve", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Nivel_MuyGrave() As String
            Get
                Return ResourceManager.GetString("Nivel_MuyGrave", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property PeriodoBisemanalSinDescansoSemanalNormal() As String
            Get
                Return ResourceManager.GetString("PeriodoBisemanalSinDescansoSemanalNormal", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property PeriodoBisemanalSinDescansoSemanalNormalDetalle() As String
            Get
                Return ResourceManager.GetString("PeriodoBisemanalSinDescansoSemanalNormalDetalle", resourceCulture)
            End Get
        End Property

        ''' <summary>
        ''' SeleccionDeActividadIncorrectaDetalle below is another detail string with no formatter;
        ''' it is returned as stored.
        ''' </summary>
        Public Shared ReadOnly Property SeleccionDeActividadIncorrecta() As String
            Get
                Return ResourceManager.GetString("SeleccionDeActividadIncorrecta", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property SeleccionDeActividadIncorrectaDetalle() As String
            Get
                Return ResourceManager.GetString("SeleccionDeActividadIncorrectaDetalle", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property SiguienteDescansoDiarioFinalizadoFueraDePlazo() As String
            Get
                Return ResourceManager.GetString("SiguienteDescansoDiarioFinalizadoFueraDePlazo", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property SiguienteDescansoDiarioFinalizadoFueraDePlazoDetalle() As String
            Get
                Return ResourceManager.GetString("SiguienteDescansoDiarioFinalizadoFueraDePlazoDetalle", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property SiguienteDescansoSemanalIniciadoFueraDePlazo() As String
            Get
                Return ResourceManager.GetString("SiguienteDescansoSemanalIniciadoFueraDePlazo", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property SiguienteDescansoSemanalIniciadoFueraDePlazoDetalle() As String
            Get
                Return ResourceManager.GetString("SiguienteDescansoSemanalIniciadoFueraDePlazoDetalle", resourceCulture)
            End Get
        End Property

        ''' <summary>
        ''' The underscore is part of the key. Property and resource entry must match character for
        ''' character, since ResourceManager lookups are case-sensitive unless IgnoreCase is set.
        ''' </summary>
        Public Shared ReadOnly Property SpecialCondition_Ferry() As String
            Get
                Return ResourceManager.GetString("SpecialCondition_Ferry", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property SpecialCondition_Out() As String
            Get
                Return ResourceManager.GetString("SpecialCondition_Out", resourceCulture)
            End Get
        End Property

        ''' <summary>
        ''' The five TipoDescanso_ labels follow the same plain lookup, with no formatting step.
        ''' </summary>
        Public Shared ReadOnly Property TipoDescanso_DiarioNormal() As String
            Get
                Return ResourceManager.GetString("TipoDescanso_DiarioNormal", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TipoDescanso_DiarioNormalFraccionado() As String
            Get
                Return ResourceManager.GetString("TipoDescanso_DiarioNormalFraccionado", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TipoDescanso_DiarioReducido() As String
            Get
                Return ResourceManager.GetString("TipoDescanso_DiarioReducido", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TipoDescanso_SemanalNormal() As String
            Get
                Return ResourceManager.GetString("TipoDescanso_SemanalNormal", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TipoDescanso_SemanalReducido() As String
            Get
                Return ResourceManager.GetString("TipoDescanso_SemanalReducido", resourceCulture)
            End Get
        End Property

        ''' <summary>
        ''' The template is read through the DescansoDiarioBloqueMinimoNoAlcanzadoDetalle property,
        ''' so the same Culture picks both the text and how the arguments are rendered. For
        ''' instance, a Double argument of 2.5 renders as "2,5" under es-ES and "2.5" under en-GB,
        ''' unless the template gives its own format string.
        ''' </summary>
        Public Shared Function DescansoDiarioBloqueMinimoNoAlcanzadoDetalleFormat(ByVal arg0 As Object, ByVal arg1 As Object) As String
            Return String.Format(resourceCulture, DescansoDiarioBloqueMinimoNoAlcanzadoDetalle, arg0, arg1)
        End Function

        ''' <summary>
        ''' Arguments arg0 to arg6 map in order to placeholders {0} to {6}. All are typed Object and
        ''' nothing checks them, so passing two of them in the wrong order silently swaps them in
        ''' the message.
        ''' </summary>
        Public Shared Function DescansoDiarioInsuficienteDetalleFormat(ByVal arg0 As Object, ByVal arg1 As Object, ByVal arg2 As Object, ByVal arg3 As Object, ByVal arg4 As Object, ByVal arg5 As Object, ByVal arg6 As Object) As String
            Return String.Format(resourceCulture, DescansoDiarioInsuficienteDetalle, arg0, arg1, arg2, arg3, arg4, arg5, arg6)
        End Function

        ''' <summary>
        ''' If the key is missing, the property yields Nothing, and String.Format then throws
        ''' ArgumentNullException rather than returning Nothing as the plain property would.
        ''' </summary>
        Public Shared Function DescansoPeriodoDeConduccionInsuficienteDetalleFormat(ByVal arg0 As Object, ByVal arg1 As Object, ByVal arg2 As Object) As String
            Return String.Format(resourceCulture, DescansoPeriodoDeConduccionInsuficienteDetalle, arg0, arg1, arg2)
        End Function

        ''' <summary>
        ''' A single argument fills {0}; an argument that is Nothing is rendered as an empty string
        ''' by String.Format rather than causing an error.
        ''' </summary>
        Public Shared Function DescansosDiariosReducidosNoRecuperadosDetalleFormat(ByVal arg0 As Object) As String
            Return String.Format(resourceCulture, DescansosDiariosReducidosNoRecuperadosDetalle, arg0)
        End Function

        Public Shared Function DescansoSemanalInsuficienteDetalleFormat(ByVal arg0 As Object, ByVal arg1 As Object) As String
            Return String.Format(resourceCulture, DescansoSemanalInsuficienteDetalle, arg0, arg1)
        End Function

        Public Shared Function DescansoSemanalNoRealizadoDetalleFormat(ByVal arg0 As Object) As String
            Return String.Format(resourceCulture, DescansoSemanalNoRealizadoDetalle, arg0)
        End Function

        Public Shared Function DescansoSemanalReducidoNoRecuperadoDetalleFormat(ByVal arg0 As Object, ByVal arg1 As Object) As String
            Return String.Format(resourceCulture, DescansoSemanalReducidoNoRecuperadoDetalle, arg0, arg1)
        End Function

        ''' <summary>
        ''' Every formatter, this one included, re-reads its template through the ResourceManager on
        ''' each call, so repeated calls pay one lookup each.
        ''' </summary>
        Public Shared Function ExcesoDeConduccionBisemanalDetalleFormat(ByVal arg0 As Object, ByVal arg1 As Object) As String
            Return String.Format(resourceCulture, ExcesoDeConduccionBisemanalDetalle, arg0, arg1)
        End Function

        Public Shared Function ExcesoDeConduccionDiariaDetalleFormat(ByVal arg0 As Object, ByVal arg1 As Object) As String
            Return String.Format(resourceCulture, ExcesoDeConduccionDiariaDetalle, arg0, arg1)
        End Function

        Public Shared Function ExcesoDeConduccionEnUnPeriodoDetalleFormat(ByVal arg0 As Object, ByVal arg1 As Object) As String
            Return String.Format(resourceCulture, ExcesoDeConduccionEnUnPeriodoDetalle, arg0, arg1)
        End Function

        Public Shared Function ExcesoDeConduccionSemanalDetalleFormat(ByVal arg0 As Object, ByVal arg1 As Object) As String
            Return String.Format(resourceCulture, ExcesoDeConduccionSemanalDetalle, arg0, arg1)
        End Function

        Public Shared Function ExcesoDescansosReducidosDetalleFormat(ByVal arg0 As Object, ByVal arg1 As Object) As String
            Return String.Format(resourceCulture, ExcesoDescansosReducidosDetalle, arg0, arg1)
        End Function

        Public Shared Function ExcesoDescansosSemanalesReducidosDetalleFormat(ByVal arg0 As Object, ByVal arg1 As Object) As String
            Return String.Format(resourceCulture, ExcesoDescansosSemanalesReducidosDetalle, arg0, arg1)
        End Function

        ''' <summary>
        ''' This one-argument formatter pairs with the speed detail template.
        ''' </summary>
        Public Shared Function ExcesoDeVelocidadDetalleFormat(ByVal arg0 As Object) As String
            Return String.Format(resourceCulture, ExcesoDeVelocidadDetalle, arg0)
        End Function

        Public Shared Function ExcesoExcepcionesConduccionDiariaDetalleFormat(ByVal arg0 As Object, ByVal arg1 As Object) As String
            Return String.Format(resourceCulture, ExcesoExcepcionesConduccionDiariaDetalle, arg0, arg1)
        End Function

        ''' <summary>
        ''' This is one of the three-argument formatters together with the two SiguienteDescanso
        ''' ones below; their templates may reference {0} to {2}.
        ''' </summary>
        Public Shared Function PeriodoBisemanalSinDescansoSemanalNormalDetalleFormat(ByVal arg0 As Object, ByVal arg1 As Object, ByVal arg2 As Object) As String
            Return String.Format(resourceCulture, PeriodoBisemanalSinDescansoSemanalNormalDetalle, arg0, arg1, arg2)
        End Function

        Public Shared Function SiguienteDescansoDiarioFinalizadoFueraDePlazoDetalleFormat(ByVal arg0 As Object, ByVal arg1 As Object, ByVal arg2 As Object) As String
            Return String.Format(resourceCulture, SiguienteDescansoDiarioFinalizadoFueraDePlazoDetalle, arg0, arg1, arg2)
        End Function

        Public Shared Function SiguienteDescansoSemanalIniciadoFueraDePlazoDetalleFormat(ByVal arg0 As Object, ByVal arg1 As Object, ByVal arg2 As Object) As String
            ' Like the other formatters, it uses resourceCulture both as the format provider here
            ' and, through the property, for choosing the template.
            Return String.Format(resourceCulture, SiguienteDescansoSemanalIniciadoFueraDePlazoDetalle, arg0, arg1, arg2)
        End Function
    End Class
End Namespace
