''' <summary>
''' The settings DigitalData reads through Engine.Current, as plain fields a test may change
''' (the program's own Config reads them from its settings).
''' </summary>
Public Class TestConfig
    Implements Global.DigitalData.Engine.IConfig

    ''' <summary>
    ''' Returned through IConfig.User; it is Nothing until something assigns it.
    ''' </summary>
    Public User As Global.DigitalData.UserInfo
    ''' <summary>
    ''' Port 49840 differs from the 49851 that SmsTests hosts on; SmsTests points the SMS client at
    ''' its own port through the library setting instead.
    ''' </summary>
    Public UrlSMS As String = "http://localhost:49840/kProxy.asmx"
    ''' <summary>
    ''' The %name% markers are placeholders in the message templates; each template field is handed
    ''' out unchanged by its IConfig property below.
    ''' </summary>
    Public TemplateDownloads As String = "Descargue tarjeta %drivercard% y vehiculo %vehicle% antes del %limittime%"
    Public TemplateCard As String = "Descargue la tarjeta %drivercard% de %drivername% antes del %limittime%"
    Public TemplateTacho As String = "Descargue el tacografo del vehiculo %vehicle% antes del %limittime%"
    Public TemplateKm As String = "Revision %revision% del vehiculo %vehicle% a los %limitkm% km"
    Public TemplatePeriodic As String = "Revision %revision% del vehiculo %vehicle% el %limittime%"
    Public TemplateWorked As String = "Revision %revision% del vehiculo %vehicle% a las %time% horas"
    Public Signature As String = "Obrator"
    ''' <summary>
    ''' SmsTests replaces this with "cliente" plus 8 hex characters of a new Guid, so each run
    ''' registers a customer name not used before.
    ''' </summary>
    Public SmsLogin As String = "cliente"
    Public SmsPwd As String = "clave"
    ''' <summary>
    ''' The day counts are returned unchanged by the CardDownload_ and TachoDownload_ properties.
    ''' </summary>
    Public CardPreviousDays As Integer = 7
    Public TachoPreviousDays As Integer = 7
    Public CardPeriodicDays As Integer = 28
    Public TachoPeriodicDays As Integer = 90
    ''' <summary>
    ''' Off by default. SmsTests switches it on and then calls Engine.ClearCache before creating its
    ''' notice.
    ''' </summary>
    Public CheckCards As Boolean = False
    Public CheckVehicles As Boolean = False
    Public SendEMail As Boolean = False
    Public Resend As Boolean = False
    Public ResendDays As Integer = 2
    Public Merge As Boolean = False
    Public MergeDays As Integer = 0
    Public StoreFiles As Boolean = True
    ''' <summary>
    ''' PathXofDir and PathVehDir start as Nothing here; MaintenanceTests passes them to the Unify
    ''' calls.
    ''' </summary>
    Public PathXofDir As String
    Public PathVehDir As String
    ''' <summary>
    ''' Read once, when the TestConfig is constructed, and not on each read; IConfig.Date returns
    ''' this value, and SmsTests passes it to CreateAvisos.
    ''' </summary>
    Public Today As Date = DateTime.Now

    ''' <summary>
    ''' The interface members are private, so library code reaches the values only through IConfig,
    ''' while tests change the public fields. Visual Basic names are case-insensitive, so a property
    ''' called User would clash with the field User; pUser, pUrlSMS and pDate avoid that.
    ''' </summary>
    Private ReadOnly Property pUser As Global.DigitalData.UserInfo Implements Global.DigitalData.Engine.IConfig.User
        Get
            Return User
        End Get
    End Property
    Private ReadOnly Property pUrlSMS As String Implements Global.DigitalData.Engine.IConfig.UrlSMS
        Get
            Return UrlSMS
        End Get
    End Property
    ''' <summary>
    ''' The label texts are fixed Spanish strings with no field behind them, so a test cannot change
    ''' them.
    ''' </summary>
    Private ReadOnly Property NotificacionText As String Implements Global.DigitalData.Engine.IConfig.NotificacionText
        Get
            Return "Notificación"
        End Get
    End Property
    Private ReadOnly Property NingunoText As String Implements Global.DigitalData.Engine.IConfig.NingunoText
        Get
            Return "(ninguno)"
        End Get
    End Property
    Private ReadOnly Property NingunaText As String Implements Global.DigitalData.Engine.IConfig.NingunaText
        Get
            Return "(ninguna)"
        End Get
    End Property
    Private ReadOnly Property SinFlotaText As String Implements Global.DigitalData.Engine.IConfig.SinFlotaText
        Get
            Return "(sin flota)"
        End Get
    End Property
    Private ReadOnly Property TodosText As String Implements Global.DigitalData.Engine.IConfig.TodosText
        Get
            Return "(todos)"
        End Get
    End Property
    Private ReadOnly Property TodasText As String Implements Global.DigitalData.Engine.IConfig.TodasText
        Get
            Return "(todas)"
        End Get
    End Property
    Private ReadOnly Property SinFechaText As String Implements Global.DigitalData.Engine.IConfig.SinFechaText
        Get
            Return "(sin fecha)"
        End Get
    End Property
    Private ReadOnly Property MsgFileNotFoundInDB As String Implements Global.DigitalData.Engine.IConfig.MsgFileNotFoundInDB
        Get
            Return "Fichero no encontrado en la base de datos"
        End Get
    End Property
    ''' <summary>
    ''' Parameterised property: for "a.ddd" and "bad" it gives "Error al desintegrar a.ddd: bad".
    ''' </summary>
    Private ReadOnly Property MsgDesintegrationError(_fileName As String, _details As String) As String Implements Global.DigitalData.Engine.IConfig.MsgDesintegrationError
        Get
            Return "Error al desintegrar " & _fileName & ": " & _details
        End Get
    End Property
    Private ReadOnly Property MsgIntegratedOK As String Implements Global.DigitalData.Engine.IConfig.MsgIntegratedOK
        Get
            Return "Integrado"
        End Get
    End Property
    Private ReadOnly Property MsgFicheroYaIntegrado As String Implements Global.DigitalData.Engine.IConfig.MsgFicheroYaIntegrado
        Get
            Return "Fichero ya integrado"
        End Get
    End Property
    Private ReadOnly Property MsgDesintegrationOK As String Implements Global.DigitalData.Engine.IConfig.MsgDesintegrationOK
        Get
            Return "Desintegrado"
        End Get
    End Property
    Private ReadOnly Property MsgError As String Implements Global.DigitalData.Engine.IConfig.MsgError
        Get
            Return "Error"
        End Get
    End Property
    Private ReadOnly Property MsgBadFile As String Implements Global.DigitalData.Engine.IConfig.MsgBadFile
        Get
            Return "Fichero incorrecto"
        End Get
    End Property
    ''' <summary>
    ''' Each template property reads its field on every call, so a field changed in a test is seen
    ''' on the next read.
    ''' </summary>
    Private ReadOnly Property TemplateDownloadsWarning As String Implements Global.DigitalData.Engine.IConfig.TemplateDownloadsWarning
        Get
            Return TemplateDownloads
        End Get
    End Property
    Private ReadOnly Property TemplateCardDownloadWarning As String Implements Global.DigitalData.Engine.IConfig.TemplateCardDownloadWarning
        Get
            Return TemplateCard
        End Get
    End Property
    Private ReadOnly Property TemplateTachoDownloadWarning As String Implements Global.DigitalData.Engine.IConfig.TemplateTachoDownloadWarning
        Get
            Return TemplateTacho
        End Get
    End Property
    Private ReadOnly Property TemplateKmRevision As String Implements Global.DigitalData.Engine.IConfig.TemplateKmRevision
        Get
            Return TemplateKm
        End Get
    End Property
    Private ReadOnly Property TemplatePeriodicRevision As String Implements Global.DigitalData.Engine.IConfig.TemplatePeriodicRevision
        Get
            Return TemplatePeriodic
        End Get
    End Property
    Private ReadOnly Property TemplateWorkedTimeRevision As String Implements Global.DigitalData.Engine.IConfig.TemplateWorkedTimeRevision
        Get
            Return TemplateWorked
        End Get
    End Property
    Private ReadOnly Property TemplateMessageSignature As String Implements Global.DigitalData.Engine.IConfig.TemplateMessageSignature
        Get
            Return Signature
        End Get
    End Property
    ''' <summary>
    ''' A fixed value; no field can change it.
    ''' </summary>
    Private ReadOnly Property AppId As String Implements Global.DigitalData.Engine.IConfig.AppId
        Get
            Return "DPC"
        End Get
    End Property
    Private ReadOnly Property SMSUserName As String Implements Global.DigitalData.Engine.IConfig.SMSUserName
        Get
            Return SmsLogin
        End Get
    End Property
    Private ReadOnly Property SMSPassword As String Implements Global.DigitalData.Engine.IConfig.SMSPassword
        Get
            Return SmsPwd
        End Get
    End Property
    Private ReadOnly Property CardDownload_PreviousDays As Integer Implements Global.DigitalData.Engine.IConfig.CardDownload_PreviousDays
        Get
            Return CardPreviousDays
        End Get
    End Property
    Private ReadOnly Property TachoDownload_PreviousDays As Integer Implements Global.DigitalData.Engine.IConfig.TachoDownload_PreviousDays
        Get
            Return TachoPreviousDays
        End Get
    End Property
    Private ReadOnly Property CardDownload_PeriodicDays As Integer Implements Global.DigitalData.Engine.IConfig.CardDownload_PeriodicDays
        Get
            Return CardPeriodicDays
        End Get
    End Property
    Private ReadOnly Property TachoDownload_PeriodicDays As Integer Implements Global.DigitalData.Engine.IConfig.TachoDownload_PeriodicDays
        Get
            Return TachoPeriodicDays
        End Get
    End Property
    Private ReadOnly Property CheckDownloadCards As Boolean Implements Global.DigitalData.Engine.IConfig.CheckDownloadCards
        Get
            Return CheckCards
        End Get
    End Property
    Private ReadOnly Property CheckDownloadVehicles As Boolean Implements Global.DigitalData.Engine.IConfig.CheckDownloadVehicles
        Get
            Return CheckVehicles
        End Get
    End Property
    Private ReadOnly Property SendEMailActivate As Boolean Implements Global.DigitalData.Engine.IConfig.SendEMailActivate
        Get
            Return SendEMail
        End Get
    End Property
    ''' <summary>
    ''' Always returns an empty string; no field backs it.
    ''' </summary>
    Private ReadOnly Property EMailOfAvisosCopy As String Implements Global.DigitalData.Engine.IConfig.EMailOfAvisosCopy
        Get
            Return String.Empty
        End Get
    End Property
    Private ReadOnly Property CrearReenvios As Boolean Implements Global.DigitalData.Engine.IConfig.CrearReenvios
        Get
            Return Resend
        End Get
    End Property
    Private ReadOnly Property DiasReenvio As Integer Implements Global.DigitalData.Engine.IConfig.DiasReenvio
        Get
            Return ResendDays
        End Get
    End Property
    Private ReadOnly Property FusionarAvisosPorDescarga As Boolean Implements Global.DigitalData.Engine.IConfig.FusionarAvisosPorDescarga
        Get
            Return Merge
        End Get
    End Property
    Private ReadOnly Property DiasMargenFusionAvisosDescarga As Integer Implements Global.DigitalData.Engine.IConfig.DiasMargenFusionAvisosDescarga
        Get
            Return MergeDays
        End Get
    End Property
    Private ReadOnly Property StoreFilesActivate As Boolean Implements Global.DigitalData.Engine.IConfig.StoreFilesActivate
        Get
            Return StoreFiles
        End Get
    End Property
    Private ReadOnly Property PathXof As String Implements Global.DigitalData.Engine.IConfig.PathXof
        Get
            Return PathXofDir
        End Get
    End Property
    Private ReadOnly Property PathVeh As String Implements Global.DigitalData.Engine.IConfig.PathVeh
        Get
            Return PathVehDir
        End Get
    End Property
    ''' <summary>
    ''' Returns the Today field.
    ''' </summary>
    Private ReadOnly Property pDate As Date Implements Global.DigitalData.Engine.IConfig.Date
        Get
            Return Today
        End Get
    End Property
    ''' <summary>
    ''' A fixed value; no field can change it.
    ''' </summary>
    Private ReadOnly Property HardwareId As String Implements Global.DigitalData.Engine.IConfig.HardwareId
        Get
            Return "HW-TEST"
        End Get
    End Property
End Class
