Option Strict On
Option Explicit On


Namespace My.Resources
    
    '''<summary>
    '''  Clase de recurso con establecimiento inflexible de tipos, para buscar cadenas traducidas, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Public Class Reports
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Friend Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  Devuelve la instancia de ResourceManager almacenada en caché utilizada por esta clase.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan,Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("DigitalData.Reports", GetType(Reports).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Reemplaza la propiedad CurrentUICulture del subproceso actual para todas las
        '''  búsquedas de recursos mediante esta clase de recurso con establecimiento inflexible de tipos.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Public Shared ReadOnly Property AperturaNoAutorizadaCarcasa() As String
            Get
                Return ResourceManager.GetString("AperturaNoAutorizadaCarcasa", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property BloqIncoherente() As String
            Get
                Return ResourceManager.GetString("BloqIncoherente", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property CambioNoAutorizadoSensorMovimiento() As String
            Get
                Return ResourceManager.GetString("CambioNoAutorizadoSensorMovimiento", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property ConduccionSinTarjetaAdecuada() As String
            Get
                Return ResourceManager.GetString("ConduccionSinTarjetaAdecuada", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property ConflictoTarjetas() As String
            Get
                Return ResourceManager.GetString("ConflictoTarjetas", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Desbloqueado() As String
            Get
                Return ResourceManager.GetString("Desbloqueado", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property DescargaRemota() As String
            Get
                Return ResourceManager.GetString("DescargaRemota", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property DescConduccion() As String
            Get
                Return ResourceManager.GetString("DescConduccion", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property DescDescanso() As String
            Get
                Return ResourceManager.GetString("DescDescanso", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property DescDesconocida() As String
            Get
                Return ResourceManager.GetString("DescDesconocida", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property DescDisponibilidad() As String
            Get
                Return ResourceManager.GetString("DescDisponibilidad", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property DescNoDefinida() As String
            Get
                Return ResourceManager.GetString("DescNoDefinida", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property DescTrabajo() As String
            Get
                Return ResourceManager.GetString("DescTrabajo", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property EnCola() As String
            Get
                Return ResourceManager.GetString("EnCola", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Enviado() As String
            Get
                Return ResourceManager.GetString("Enviado", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property ErrorCerrarUltimaSessionTarjeta() As String
            Get
                Return ResourceManager.GetString("ErrorCerrarUltimaSessionTarjeta", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property ErrorDatosMovimiento() As String
            Get
                Return ResourceManager.GetString("ErrorDatosMovimiento", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property ErrorIntegridadDatosAlmacenados() As String
            Get
                Return ResourceManager.GetString("ErrorIntegridadDatosAlmacenados", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property ErrorIntegridadDatosUsuarioAlmacenados() As String
            Get
                Return ResourceManager.GetString("ErrorIntegridadDatosUsuarioAlmacenados", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property ErrorIntegridadEntradaDatosTarjeta() As String
            Get
                Return ResourceManager.GetString("ErrorIntegridadEntradaDatosTarjeta", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property ErrorText() As String
            Get
                Return ResourceManager.GetString("ErrorText", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property ErrorTransferenciaInternaDatos() As String
            Get
                Return ResourceManager.GetString("ErrorTransferenciaInternaDatos", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property EspecificoFabricante() As String
            Get
                Return ResourceManager.GetString("EspecificoFabricante", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property ExcesoVelocidad() As String
            Get
                Return ResourceManager.GetString("ExcesoVelocidad", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property FalloAparatoControl() As String
            Get
                Return ResourceManager.GetString("FalloAparatoControl", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property FalloAutentificacion() As String
            Get
                Return ResourceManager.GetString("FalloAutentificacion", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property FalloAutentificacionSensorMovimiento() As String
            Get
                Return ResourceManager.GetString("FalloAutentificacionSensorMovimiento", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property FalloAutentificacionTarjetaTacografo() As String
            Get
                Return ResourceManager.GetString("FalloAutentificacionTarjetaTacografo", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property FalloImpresora() As String
            Get
                Return ResourceManager.GetString("FalloImpresora", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property FalloInternoVU() As String
            Get
                Return ResourceManager.GetString("FalloInternoVU", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property FalloPantalla() As String
            Get
                Return ResourceManager.GetString("FalloPantalla", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property FalloSensor() As String
            Get
                Return ResourceManager.GetString("FalloSensor", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property FalloTarjeta() As String
            Get
                Return ResourceManager.GetString("FalloTarjeta", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property FalloTransferencia() As String
            Get
                Return ResourceManager.GetString("FalloTransferencia", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Indefinido() As String
            Get
                Return ResourceManager.GetString("Indefinido", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property InsercionTarjetaDuranteConduccion() As String
            Get
                Return ResourceManager.GetString("InsercionTarjetaDuranteConduccion", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property InsercionTarjetaNoValida() As String
            Get
                Return ResourceManager.GetString("InsercionTarjetaNoValida", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property IntentoViolacionSeguridadSensor() As String
            Get
                Return ResourceManager.GetString("IntentoViolacionSeguridadSensor", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property IntentoViolacionSeguridadVU() As String
            Get
                Return ResourceManager.GetString("IntentoViolacionSeguridadVU", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property InterrupcionSuministroElectrico() As String
            Get
                Return ResourceManager.GetString("InterrupcionSuministroElectrico", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property NoEnviado() As String
            Get
                Return ResourceManager.GetString("NoEnviado", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property ReservaFuturoUsu() As String
            Get
                Return ResourceManager.GetString("ReservaFuturoUsu", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property SabotajeHardware() As String
            Get
                Return ResourceManager.GetString("SabotajeHardware", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property SinBloqueo() As String
            Get
                Return ResourceManager.GetString("SinBloqueo", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property SinMasInformacion() As String
            Get
                Return ResourceManager.GetString("SinMasInformacion", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property SolapamientoTemporal() As String
            Get
                Return ResourceManager.GetString("SolapamientoTemporal", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
