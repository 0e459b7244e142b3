''' <summary>
''' Holds one process-wide configuration object behind shared members so that other code can read
''' settings, message texts and templates without passing them around. Inicialize must run before
''' any read of Current, which throws while no configuration is stored. The stored object is the
''' single shared state that every caller sees. ClearCache empties the caches of a fixed list of
''' domain and report classes, so later reads do not reuse entries gathered earlier.
''' </summary>
Public Class Engine

#Region " Public NESTED "
    ''' <summary>
    ''' Contract the host supplies at start-up: the user, SMS endpoint and credentials, localized
    ''' texts and message templates, download-check intervals in days, notification and resend
    ''' switches, and the driver and vehicle file path templates.
    ''' </summary>
    Public Interface IConfig

        ReadOnly Property User() As UserInfo

        ReadOnly Property UrlSMS() As String

        ReadOnly Property NotificacionText() As String

        ReadOnly Property NingunoText() As String

        ReadOnly Property NingunaText() As String

        ReadOnly Property SinFlotaText() As String

        ReadOnly Property TodosText() As String

        ReadOnly Property TodasText() As String

        ReadOnly Property SinFechaText() As String

        ReadOnly Property MsgFileNotFoundInDB() As String

        ''' <summary>
        ''' Takes the file name and error details so the implementation can build the message text
        ''' from them.
        ''' </summary>
        ReadOnly Property MsgDesintegrationError(_fileName As String, _details As String) As String

        ReadOnly Property MsgIntegratedOK() As String

        ReadOnly Property MsgFicheroYaIntegrado() As String

        ReadOnly Property MsgDesintegrationOK() As String

        ReadOnly Property MsgError() As String

        ReadOnly Property MsgBadFile() As String

        ReadOnly Property TemplateDownloadsWarning() As String

        ReadOnly Property TemplateCardDownloadWarning() As String

        ReadOnly Property TemplateTachoDownloadWarning() As String

        ReadOnly Property TemplateKmRevision() As String

        ReadOnly Property TemplatePeriodicRevision() As String

        ReadOnly Property TemplateWorkedTimeRevision() As String

        ReadOnly Property TemplateMessageSignature() As String

        ReadOnly Property AppId() As String

        ReadOnly Property SMSUserName() As String

        ReadOnly Property SMSPassword() As String

        ReadOnly Property CardDownload_PreviousDays() As Integer

        ReadOnly Property TachoDownload_PreviousDays() As Integer

        ReadOnly Property CardDownload_PeriodicDays() As Integer

        ReadOnly Property TachoDownload_PeriodicDays() As Integer

        ReadOnly Property CheckDownloadCards() As Boolean

        ReadOnly Property CheckDownloadVehicles() As Boolean  ' Alerta de descargas de tacógrafo

        ReadOnly Property SendEMailActivate() As Boolean

        ReadOnly Property EMailOfAvisosCopy() As String

        ReadOnly Property CrearReenvios() As Boolean

        ReadOnly Property DiasReenvio() As Integer

        ReadOnly Property FusionarAvisosPorDescarga() As Boolean

        ReadOnly Property DiasMargenFusionAvisosDescarga() As Integer

        ReadOnly Property StoreFilesActivate() As Boolean

        ReadOnly Property PathXof() As String

        ReadOnly Property PathVeh() As String

        ''' <summary>
        ''' Bracketed because Date is a Visual Basic keyword.
        ''' </summary>
        ReadOnly Property [Date]() As Date

        ReadOnly Property HardwareId() As String

    End Interface
#End Region

#Region " Fields "
    ''' <summary>
    ''' Shared by every caller in the process and replaced on each call to Inicialize.
    ''' </summary>
    Private Shared m_config As IConfig
#End Region

#Region " Constructors "

    Public Shared ReadOnly Property Current() As IConfig
        Get
            ' Guards against reads before Inicialize, or after Inicialize was given Nothing.
            If m_config Is Nothing Then
                Throw New System.Exception("Digital Data was not inicialized")
            End If
            Return m_config
        End Get
    End Property

#End Region

#Region " Public Methods "

    Public Shared Sub Inicialize(ByVal _config As IConfig)
        m_config = _config
    End Sub

    ''' <summary>
    ''' Clears seven caches in a fixed list; a cache of any class not named here is left untouched.
    ''' </summary>
    Public Shared Sub ClearCache()
        Dominio.Contacto.Cache.Clear()
        Dominio.Flota.Cache.Clear()
        Dominio.ModeloRefrijeracion.Cache.Clear()
        Dominio.ModeloVehiculo.Cache.Clear()
        Dominio.TipoRevision.Cache.Clear()
        Dominio.Vehiculo.Cache.Clear()
        Reports.Xofer.Cache.Clear()
    End Sub
#End Region

End Class
