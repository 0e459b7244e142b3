Option Strict On
Option Explicit On


Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("DigitalTacho.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property error_CicloConnexiones() As String
            Get
                Return ResourceManager.GetString("error_CicloConnexiones", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property error_CierrePorUsuario() As String
            Get
                Return ResourceManager.GetString("error_CierrePorUsuario", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property error_Connexion() As String
            Get
                Return ResourceManager.GetString("error_Connexion", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property error_Directorio() As String
            Get
                Return ResourceManager.GetString("error_Directorio", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property error_EscrituraEnLog() As String
            Get
                Return ResourceManager.GetString("error_EscrituraEnLog", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property error_FicheroFinal() As String
            Get
                Return ResourceManager.GetString("error_FicheroFinal", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property error_FicheroTemporal() As String
            Get
                Return ResourceManager.GetString("error_FicheroTemporal", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property error_GeneralLecturaTarjeta() As String
            Get
                Return ResourceManager.GetString("error_GeneralLecturaTarjeta", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property error_InicioConnexion() As String
            Get
                Return ResourceManager.GetString("error_InicioConnexion", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property error_inPort() As String
            Get
                Return ResourceManager.GetString("error_inPort", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property error_LectorNoEncontrado() As String
            Get
                Return ResourceManager.GetString("error_LectorNoEncontrado", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property error_TarjetaNoEncontrada() As String
            Get
                Return ResourceManager.GetString("error_TarjetaNoEncontrada", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property status_ActivityData() As String
            Get
                Return ResourceManager.GetString("status_ActivityData", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property status_ApplicationId() As String
            Get
                Return ResourceManager.GetString("status_ApplicationId", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property status_CapturandoResumen() As String
            Get
                Return ResourceManager.GetString("status_CapturandoResumen", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property status_CardDownload() As String
            Get
                Return ResourceManager.GetString("status_CardDownload", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property status_CardInformation() As String
            Get
                Return ResourceManager.GetString("status_CardInformation", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property status_CerrandoConnexion() As String
            Get
                Return ResourceManager.GetString("status_CerrandoConnexion", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property status_Certificates() As String
            Get
                Return ResourceManager.GetString("status_Certificates", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property status_ControlActivity() As String
            Get
                Return ResourceManager.GetString("status_ControlActivity", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property status_CurrentUsage() As String
            Get
                Return ResourceManager.GetString("status_CurrentUsage", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property status_DatosTecnicos() As String
            Get
                Return ResourceManager.GetString("status_DatosTecnicos", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property status_DrivingLicenseInfo() As String
            Get
                Return ResourceManager.GetString("status_DrivingLicenseInfo", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property status_EventsData() As String
            Get
                Return ResourceManager.GetString("status_EventsData", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property status_FaultsData() As String
            Get
                Return ResourceManager.GetString("status_FaultsData", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property status_FinalDelProcesoOK() As String
            Get
                Return ResourceManager.GetString("status_FinalDelProcesoOK", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property status_FinalDelProcesoOK1() As String
            Get
                Return ResourceManager.GetString("status_FinalDelProcesoOK1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property status_GenerandoNombreFichero() As String
            Get
                Return ResourceManager.GetString("status_GenerandoNombreFichero", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property status_Incidencias() As String
            Get
                Return ResourceManager.GetString("status_Incidencias", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property status_InicioDescarga() As String
            Get
                Return ResourceManager.GetString("status_InicioDescarga", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property status_NegociandoVelocidad() As String
            Get
                Return ResourceManager.GetString("status_NegociandoVelocidad", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property status_Places() As String
            Get
                Return ResourceManager.GetString("status_Places", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property status_PreparandoConnexion() As String
            Get
                Return ResourceManager.GetString("status_PreparandoConnexion", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property status_SignatureChecking() As String
            Get
                Return ResourceManager.GetString("status_SignatureChecking", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property status_SpecificConditions() As String
            Get
                Return ResourceManager.GetString("status_SpecificConditions", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property status_VehiclesUsed() As String
            Get
                Return ResourceManager.GetString("status_VehiclesUsed", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property status_Velocidades() As String
            Get
                Return ResourceManager.GetString("status_Velocidades", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
