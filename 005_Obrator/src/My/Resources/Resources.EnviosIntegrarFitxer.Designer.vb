Option Compare Text
Option Strict On
Option Explicit On

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class resConfiguracionEnvios
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        Friend Sub New()
            MyBase.New()
        End Sub
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Obrator.resConfiguracionEnvios", GetType(resConfiguracionEnvios).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend Shared ReadOnly Property Activado() As String
            Get
                Return ResourceManager.GetString("Activado", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ComprobacionUsuarioError() As String
            Get
                Return ResourceManager.GetString("ComprobacionUsuarioError", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ContenidoNoEncontrado() As String
            Get
                Return ResourceManager.GetString("ContenidoNoEncontrado", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CorreoAsuntoVacio() As String
            Get
                Return ResourceManager.GetString("CorreoAsuntoVacio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CorreoCopiaInvalido() As String
            Get
                Return ResourceManager.GetString("CorreoCopiaInvalido", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CorreoElectronicoIncorrecto() As String
            Get
                Return ResourceManager.GetString("CorreoElectronicoIncorrecto", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CorreoEnvioDatosSolicitados() As String
            Get
                Return ResourceManager.GetString("CorreoEnvioDatosSolicitados", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CorreoFormatoIncorrecto() As String
            Get
                Return ResourceManager.GetString("CorreoFormatoIncorrecto", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CorreoIncorrecto() As String
            Get
                Return ResourceManager.GetString("CorreoIncorrecto", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CorreoRemitenteInvalido() As String
            Get
                Return ResourceManager.GetString("CorreoRemitenteInvalido", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Desactivado() As String
            Get
                Return ResourceManager.GetString("Desactivado", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EnvioAvisosRequiereTelefono() As String
            Get
                Return ResourceManager.GetString("EnvioAvisosRequiereTelefono", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EnvioCorreoOK() As String
            Get
                Return ResourceManager.GetString("EnvioCorreoOK", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EnvioNotificacionesSMSoCorreoE() As String
            Get
                Return ResourceManager.GetString("EnvioNotificacionesSMSoCorreoE", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EnviosCorrectos() As String
            Get
                Return ResourceManager.GetString("EnviosCorrectos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EnviosFallados() As String
            Get
                Return ResourceManager.GetString("EnviosFallados", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EnviosTotales() As String
            Get
                Return ResourceManager.GetString("EnviosTotales", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FechaLimite() As String
            Get
                Return ResourceManager.GetString("FechaLimite", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property IntroducirTextoAvisoRevisionesTemporales() As String
            Get
                Return ResourceManager.GetString("IntroducirTextoAvisoRevisionesTemporales", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property IntroducirTextoAvisosDescargasTarjetasConductor() As String
            Get
                Return ResourceManager.GetString("IntroducirTextoAvisosDescargasTarjetasConductor", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property IntroducirTextoAvisosDescargasVehiculos() As String
            Get
                Return ResourceManager.GetString("IntroducirTextoAvisosDescargasVehiculos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property IntroducirTextoAvisosHorasFuncionamiento() As String
            Get
                Return ResourceManager.GetString("IntroducirTextoAvisosHorasFuncionamiento", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property IntroducirTextoAvisosRevisionesKmsRec() As String
            Get
                Return ResourceManager.GetString("IntroducirTextoAvisosRevisionesKmsRec", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property IntroducirTextoNotificacionesEntrega() As String
            Get
                Return ResourceManager.GetString("IntroducirTextoNotificacionesEntrega", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property IntroducirTextoPieMensaje() As String
            Get
                Return ResourceManager.GetString("IntroducirTextoPieMensaje", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property KmsLimite() As String
            Get
                Return ResourceManager.GetString("KmsLimite", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MensajeUtilizadoPiePaginaDemasiadoGrandeFormat() As String
            Get
                Return ResourceManager.GetString("MensajeUtilizadoPiePaginaDemasiadoGrandeFormat", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NombreConductor() As String
            Get
                Return ResourceManager.GetString("NombreConductor", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NombreServidorSMTPInvalido() As String
            Get
                Return ResourceManager.GetString("NombreServidorSMTPInvalido", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PlantillaDescargaConductorVehiculoBlanco() As String
            Get
                Return ResourceManager.GetString("PlantillaDescargaConductorVehiculoBlanco", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PlantillaDescargaTarjetaBlanco() As String
            Get
                Return ResourceManager.GetString("PlantillaDescargaTarjetaBlanco", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PlantillaDescargaVehiculoBlanco() As String
            Get
                Return ResourceManager.GetString("PlantillaDescargaVehiculoBlanco", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PlantillaNotificacionBlanco() As String
            Get
                Return ResourceManager.GetString("PlantillaNotificacionBlanco", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PlantillaRevisionHorasFuncionamientoBlanco() As String
            Get
                Return ResourceManager.GetString("PlantillaRevisionHorasFuncionamientoBlanco", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PlantillaRevisionKmsRecBlanco() As String
            Get
                Return ResourceManager.GetString("PlantillaRevisionKmsRecBlanco", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PlantillaRevisionPeriodicablanco() As String
            Get
                Return ResourceManager.GetString("PlantillaRevisionPeriodicablanco", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ProblemaConServicio() As String
            Get
                Return ResourceManager.GetString("ProblemaConServicio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PruebaEnvio() As String
            Get
                Return ResourceManager.GetString("PruebaEnvio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RecuperarUsuarioAcesoIntroducirUsuarioOCuentaRegistro() As String
            Get
                Return ResourceManager.GetString("RecuperarUsuarioAcesoIntroducirUsuarioOCuentaRegistro", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Revision() As String
            Get
                Return ResourceManager.GetString("Revision", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TarjetaConductor() As String
            Get
                Return ResourceManager.GetString("TarjetaConductor", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TelefonoNumeroIncorrecto() As String
            Get
                Return ResourceManager.GetString("TelefonoNumeroIncorrecto", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TelefonoSoloNumeros() As String
            Get
                Return ResourceManager.GetString("TelefonoSoloNumeros", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Tiempo() As String
            Get
                Return ResourceManager.GetString("Tiempo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TiempoLimite() As String
            Get
                Return ResourceManager.GetString("TiempoLimite", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property UsuarioContraseñaMin5Letras() As String
            Get
                Return ResourceManager.GetString("UsuarioContraseñaMin5Letras", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property UsuarioNoEncontradoSegunDatos() As String
            Get
                Return ResourceManager.GetString("UsuarioNoEncontradoSegunDatos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property UsuarioNombreMin5Letras() As String
            Get
                Return ResourceManager.GetString("UsuarioNombreMin5Letras", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property UsuarioOContraseñaIncorrecto() As String
            Get
                Return ResourceManager.GetString("UsuarioOContraseñaIncorrecto", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property UsuarioOContraseñaInvalidos() As String
            Get
                Return ResourceManager.GetString("UsuarioOContraseñaInvalidos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property UsuarioOCorreoYaUsados() As String
            Get
                Return ResourceManager.GetString("UsuarioOCorreoYaUsados", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property UsuarioRegistroOK() As String
            Get
                Return ResourceManager.GetString("UsuarioRegistroOK", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ValidacionUsuarioNoPosible() As String
            Get
                Return ResourceManager.GetString("ValidacionUsuarioNoPosible", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Vehiculo() As String
            Get
                Return ResourceManager.GetString("Vehiculo", resourceCulture)
            End Get
        End Property
    End Class
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class resEnviosPendientes
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        Friend Sub New()
            MyBase.New()
        End Sub
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Obrator.resEnviosPendientes", GetType(resEnviosPendientes).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend Shared ReadOnly Property AvisoEliminado() As String
            Get
                Return ResourceManager.GetString("AvisoEliminado", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CambioBDActualizaInfoFormulario() As String
            Get
                Return ResourceManager.GetString("CambioBDActualizaInfoFormulario", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ComrpobacionSaldoError() As String
            Get
                Return ResourceManager.GetString("ComrpobacionSaldoError", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ConfirmacionEliminacionEnviosFormat() As String
            Get
                Return ResourceManager.GetString("ConfirmacionEliminacionEnviosFormat", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorEnvioSMS() As String
            Get
                Return ResourceManager.GetString("ErrorEnvioSMS", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MensajeEnviadoOK() As String
            Get
                Return ResourceManager.GetString("MensajeEnviadoOK", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MensajeNoPendienteEnvio() As String
            Get
                Return ResourceManager.GetString("MensajeNoPendienteEnvio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SaldoInsuficienteEnvioSMSFormat() As String
            Get
                Return ResourceManager.GetString("SaldoInsuficienteEnvioSMSFormat", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SeleccionAvisosParaEliminar() As String
            Get
                Return ResourceManager.GetString("SeleccionAvisosParaEliminar", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SeleccionAvisosParaEnviar() As String
            Get
                Return ResourceManager.GetString("SeleccionAvisosParaEnviar", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SinMensajesPendientesEnvio() As String
            Get
                Return ResourceManager.GetString("SinMensajesPendientesEnvio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SistemaAvisoSMSDesactivado() As String
            Get
                Return ResourceManager.GetString("SistemaAvisoSMSDesactivado", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SMSEnviadoCorrectoDesactivado() As String
            Get
                Return ResourceManager.GetString("SMSEnviadoCorrectoDesactivado", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SMSEnviadoCorreoNoEnviado() As String
            Get
                Return ResourceManager.GetString("SMSEnviadoCorreoNoEnviado", resourceCulture)
            End Get
        End Property
    End Class
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class resGestorEnvios
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        Friend Sub New()
            MyBase.New()
        End Sub
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Obrator.resGestorEnvios", GetType(resGestorEnvios).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend Shared ReadOnly Property AccesoSistemaAvisosSMSRequereConfigUsuario() As String
            Get
                Return ResourceManager.GetString("AccesoSistemaAvisosSMSRequereConfigUsuario", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ComprovacionUsuarioError() As String
            Get
                Return ResourceManager.GetString("ComprovacionUsuarioError", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Eliminado() As String
            Get
                Return ResourceManager.GetString("Eliminado", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NoPuedeEliminarAvisoEnCursoDeEnvio() As String
            Get
                Return ResourceManager.GetString("NoPuedeEliminarAvisoEnCursoDeEnvio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Notificacion() As String
            Get
                Return ResourceManager.GetString("Notificacion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ResumenEliminacionAvisosOKFormat() As String
            Get
                Return ResourceManager.GetString("ResumenEliminacionAvisosOKFormat", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SeleccionAvisosEliminar() As String
            Get
                Return ResourceManager.GetString("SeleccionAvisosEliminar", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ValidacionUsuarioDefinidoSistemaEnvioSMSError() As String
            Get
                Return ResourceManager.GetString("ValidacionUsuarioDefinidoSistemaEnvioSMSError", resourceCulture)
            End Get
        End Property
    End Class
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class resProgramacionEnvios
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        Friend Sub New()
            MyBase.New()
        End Sub
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Obrator.resProgramacionEnvios", GetType(resProgramacionEnvios).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend Shared ReadOnly Property AlgunosAvisosNoGeneradosPorMotivos() As String
            Get
                Return ResourceManager.GetString("AlgunosAvisosNoGeneradosPorMotivos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CambioBDActualizarInfoFormulario() As String
            Get
                Return ResourceManager.GetString("CambioBDActualizarInfoFormulario", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CambioBDGenerarDeNuevoAvisos() As String
            Get
                Return ResourceManager.GetString("CambioBDGenerarDeNuevoAvisos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CorreoEIncorrecto() As String
            Get
                Return ResourceManager.GetString("CorreoEIncorrecto", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EspecificarDatosDestinatarioMinUnMetodoEnvio() As String
            Get
                Return ResourceManager.GetString("EspecificarDatosDestinatarioMinUnMetodoEnvio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EspecificarSistemaEnvioParaResponsableFlota() As String
            Get
                Return ResourceManager.GetString("EspecificarSistemaEnvioParaResponsableFlota", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FechaEnvioIncorrecta() As String
            Get
                Return ResourceManager.GetString("FechaEnvioIncorrecta", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property HastaElDiaFormat() As String
            Get
                Return ResourceManager.GetString("HastaElDiaFormat", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property InformeErroresCreacionAvisos() As String
            Get
                Return ResourceManager.GetString("InformeErroresCreacionAvisos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MensajeEnvioError() As String
            Get
                Return ResourceManager.GetString("MensajeEnvioError", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MensajeEnvioOK() As String
            Get
                Return ResourceManager.GetString("MensajeEnvioOK", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MensajeEnvioTodosOK() As String
            Get
                Return ResourceManager.GetString("MensajeEnvioTodosOK", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NumeroTelefonoIncorrecto() As String
            Get
                Return ResourceManager.GetString("NumeroTelefonoIncorrecto", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SeleccionAvisosGeneracion() As String
            Get
                Return ResourceManager.GetString("SeleccionAvisosGeneracion", resourceCulture)
            End Get
        End Property
    End Class
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class IntegrarFitxerLocal
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        Friend Sub New()
            MyBase.New()
        End Sub
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Obrator.IntegrarFitxerLocal", GetType(IntegrarFitxerLocal).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend Shared ReadOnly Property MsgAdviceOKnotMoved() As String
            Get
                Return ResourceManager.GetString("MsgAdviceOKnotMoved", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MsgErrorAlreadyIntegrated() As String
            Get
                Return ResourceManager.GetString("MsgErrorAlreadyIntegrated", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgErrorDelInfo() As String
            Get
                Return ResourceManager.GetString("msgErrorDelInfo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgErrorMove() As String
            Get
                Return ResourceManager.GetString("msgErrorMove", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgErrorNotFind() As String
            Get
                Return ResourceManager.GetString("msgErrorNotFind", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgErrorNotInfo() As String
            Get
                Return ResourceManager.GetString("msgErrorNotInfo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgErrorNotIntegrated() As String
            Get
                Return ResourceManager.GetString("msgErrorNotIntegrated", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MsgErrorRead() As String
            Get
                Return ResourceManager.GetString("MsgErrorRead", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgErrorRegNot() As String
            Get
                Return ResourceManager.GetString("msgErrorRegNot", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MsgIntegratedOK() As String
            Get
                Return ResourceManager.GetString("MsgIntegratedOK", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgreIntegrarFitxerDes() As String
            Get
                Return ResourceManager.GetString("msgreIntegrarFitxerDes", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgreIntegrarFitxerRei() As String
            Get
                Return ResourceManager.GetString("msgreIntegrarFitxerRei", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property reportTitol() As String
            Get
                Return ResourceManager.GetString("reportTitol", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property textTitol() As String
            Get
                Return ResourceManager.GetString("textTitol", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property toolTipDirector() As String
            Get
                Return ResourceManager.GetString("toolTipDirector", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property toolTipParam() As String
            Get
                Return ResourceManager.GetString("toolTipParam", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property toolTipReadConfig() As String
            Get
                Return ResourceManager.GetString("toolTipReadConfig", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tooTipNotConfig() As String
            Get
                Return ResourceManager.GetString("tooTipNotConfig", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
