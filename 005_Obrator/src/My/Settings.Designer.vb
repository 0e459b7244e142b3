Option Strict On
Option Explicit On


Namespace My
    
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "10.0.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
        
#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
    Private Shared addedHandler As Boolean

    Private Shared addedHandlerLockObject As New Object

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
        If My.Application.SaveMySettingsOnExit Then
            My.Settings.Save()
        End If
    End Sub
#End If
#End Region
        
        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                
#If _MyType = "WindowsForms" Then
               If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
#End If
                Return defaultInstance
            End Get
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property HardwareId() As String
            Get
                Return CType(Me("HardwareId"),String)
            End Get
            Set
                Me("HardwareId") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property FileLicense() As String
            Get
                Return CType(Me("FileLicense"),String)
            End Get
            Set
                Me("FileLicense") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2000-01-01")>  _
        Public Property CreateDate() As Date
            Get
                Return CType(Me("CreateDate"),Date)
            End Get
            Set
                Me("CreateDate") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property HardwareActiveCheck() As Short
            Get
                Return CType(Me("HardwareActiveCheck"),Short)
            End Get
            Set
                Me("HardwareActiveCheck") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property option_BetaTester() As Boolean
            Get
                Return CType(Me("option_BetaTester"),Boolean)
            End Get
            Set
                Me("option_BetaTester") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property CallUpgrade() As Boolean
            Get
                Return CType(Me("CallUpgrade"),Boolean)
            End Get
            Set
                Me("CallUpgrade") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("es-ES")>  _
        Public Property Language() As String
            Get
                Return CType(Me("Language"),String)
            End Get
            Set
                Me("Language") = value
            End Set
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public ReadOnly Property OrigenApp() As Byte
            Get
                Return CType(Me("OrigenApp"),Byte)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public ReadOnly Property UrlObratorSignatureG2() As String
            Get
                Return CType(Me("UrlObratorSignatureG2"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://localhost:8081/DTService.asmx")>  _
        Public ReadOnly Property Obrator_net_cyteza_dt_DTService() As String
            Get
                Return CType(Me("Obrator_net_cyteza_dt_DTService"),String)
            End Get
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("MySQL50")>  _
        Public Property ConnectionType() As Global.Ixtavex.DB.eConnectionType
            Get
                Return CType(Me("ConnectionType"),Global.Ixtavex.DB.eConnectionType)
            End Get
            Set
                Me("ConnectionType") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("~/obrator/obrator.mdb")>  _
        Public Property DatabaseName() As String
            Get
                Return CType(Me("DatabaseName"),String)
            End Get
            Set
                Me("DatabaseName") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("obrator")>  _
        Public Property DatabaseNameSQL() As String
            Get
                Return CType(Me("DatabaseNameSQL"),String)
            End Get
            Set
                Me("DatabaseNameSQL") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("localhost")>  _
        Public Property ServerName() As String
            Get
                Return CType(Me("ServerName"),String)
            End Get
            Set
                Me("ServerName") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("3306")>  _
        Public Property ServerPort() As Integer
            Get
                Return CType(Me("ServerPort"),Integer)
            End Get
            Set
                Me("ServerPort") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property IntegratedSecuritySSPI() As Boolean
            Get
                Return CType(Me("IntegratedSecuritySSPI"),Boolean)
            End Get
            Set
                Me("IntegratedSecuritySSPI") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("obrator")>  _
        Public Property UserId() As String
            Get
                Return CType(Me("UserId"),String)
            End Get
            Set
                Me("UserId") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("obrator")>  _
        Public Property UserPassword() As String
            Get
                Return CType(Me("UserPassword"),String)
            End Get
            Set
                Me("UserPassword") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property DebugDatabaseConnection() As Boolean
            Get
                Return CType(Me("DebugDatabaseConnection"),Boolean)
            End Get
            Set
                Me("DebugDatabaseConnection") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("~/obrator/log/database.log")>  _
        Public Property DebugDatabaseFileName() As String
            Get
                Return CType(Me("DebugDatabaseFileName"),String)
            End Get
            Set
                Me("DebugDatabaseFileName") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("~/obrator/backup")>  _
        Public Property Path_Bakup() As String
            Get
                Return CType(Me("Path_Bakup"),String)
            End Get
            Set
                Me("Path_Bakup") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("~/obrator/backup")>  _
        Public Property path_bkpAcces() As String
            Get
                Return CType(Me("path_bkpAcces"),String)
            End Get
            Set
                Me("path_bkpAcces") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("~/obrator/backup")>  _
        Public Property Path_BakupFitxers() As String
            Get
                Return CType(Me("Path_BakupFitxers"),String)
            End Get
            Set
                Me("Path_BakupFitxers") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("~/obrator/backup")>  _
        Public Property PathBackupSettings() As String
            Get
                Return CType(Me("PathBackupSettings"),String)
            End Get
            Set
                Me("PathBackupSettings") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Option_PasswordIni() As Boolean
            Get
                Return CType(Me("Option_PasswordIni"),Boolean)
            End Get
            Set
                Me("Option_PasswordIni") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property PasswordIni() As String
            Get
                Return CType(Me("PasswordIni"),String)
            End Get
            Set
                Me("PasswordIni") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Option_PasswordPar() As Boolean
            Get
                Return CType(Me("Option_PasswordPar"),Boolean)
            End Get
            Set
                Me("Option_PasswordPar") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property PasswordPar() As String
            Get
                Return CType(Me("PasswordPar"),String)
            End Get
            Set
                Me("PasswordPar") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("~/obrator/professional/conductores/%year%/%drivercard%")>  _
        Public Property path_XOF() As String
            Get
                Return CType(Me("path_XOF"),String)
            End Get
            Set
                Me("path_XOF") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("~/obrator/professional/vehiculos/%year%/%vehicle%")>  _
        Public Property path_VEH() As String
            Get
                Return CType(Me("path_VEH"),String)
            End Get
            Set
                Me("path_VEH") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("~/obrator/temp")>  _
        Public Property Path_BuscarArXOF() As String
            Get
                Return CType(Me("Path_BuscarArXOF"),String)
            End Get
            Set
                Me("Path_BuscarArXOF") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("~/obrator/temp")>  _
        Public Property Path_BuscarArVEH() As String
            Get
                Return CType(Me("Path_BuscarArVEH"),String)
            End Get
            Set
                Me("Path_BuscarArVEH") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("~/obrator/temp")>  _
        Public Property LastImportFolder() As String
            Get
                Return CType(Me("LastImportFolder"),String)
            End Get
            Set
                Me("LastImportFolder") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("~/obrator/professional/img-tmp")>  _
        Public Property PathIMGTemp() As String
            Get
                Return CType(Me("PathIMGTemp"),String)
            End Get
            Set
                Me("PathIMGTemp") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("~/obrator/professional/imagenes/%year%/%drivercard%")>  _
        Public Property PathIMGDef() As String
            Get
                Return CType(Me("PathIMGDef"),String)
            End Get
            Set
                Me("PathIMGDef") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("~/obrator/log")>  _
        Public Property path_LogIntegrateAuto() As String
            Get
                Return CType(Me("path_LogIntegrateAuto"),String)
            End Get
            Set
                Me("path_LogIntegrateAuto") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("~/obrator/log")>  _
        Public Property Path_LogFTP() As String
            Get
                Return CType(Me("Path_LogFTP"),String)
            End Get
            Set
                Me("Path_LogFTP") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property Option_CustodiaFitxers() As Boolean
            Get
                Return CType(Me("Option_CustodiaFitxers"),Boolean)
            End Get
            Set
                Me("Option_CustodiaFitxers") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property Option_IntegrateFiles() As Boolean
            Get
                Return CType(Me("Option_IntegrateFiles"),Boolean)
            End Get
            Set
                Me("Option_IntegrateFiles") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Option_AutoIntegracio() As Boolean
            Get
                Return CType(Me("Option_AutoIntegracio"),Boolean)
            End Get
            Set
                Me("Option_AutoIntegracio") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Option_AutoIntegracioTimer() As Boolean
            Get
                Return CType(Me("Option_AutoIntegracioTimer"),Boolean)
            End Get
            Set
                Me("Option_AutoIntegracioTimer") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("5")>  _
        Public Property Option_AutoIntegracioTimerMinutes() As Integer
            Get
                Return CType(Me("Option_AutoIntegracioTimerMinutes"),Integer)
            End Get
            Set
                Me("Option_AutoIntegracioTimerMinutes") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Option_LogIntegrateAuto() As Boolean
            Get
                Return CType(Me("Option_LogIntegrateAuto"),Boolean)
            End Get
            Set
                Me("Option_LogIntegrateAuto") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property EmailLogIntegracioAutomatica() As String
            Get
                Return CType(Me("EmailLogIntegracioAutomatica"),String)
            End Get
            Set
                Me("EmailLogIntegracioAutomatica") = value
            End Set
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("obrator@localhost")>  _
        Public ReadOnly Property EmailLogIntegracio_From() As String
            Get
                Return CType(Me("EmailLogIntegracio_From"),String)
            End Get
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public Property option_ReIntegrar() As Integer
            Get
                Return CType(Me("option_ReIntegrar"),Integer)
            End Get
            Set
                Me("option_ReIntegrar") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Option_ComprimirAlExportar() As Boolean
            Get
                Return CType(Me("Option_ComprimirAlExportar"),Boolean)
            End Get
            Set
                Me("Option_ComprimirAlExportar") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property PermetIntegracioWithoutInfo() As Boolean
            Get
                Return CType(Me("PermetIntegracioWithoutInfo"),Boolean)
            End Get
            Set
                Me("PermetIntegracioWithoutInfo") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ActiveMultiplesFTP() As Boolean
            Get
                Return CType(Me("ActiveMultiplesFTP"),Boolean)
            End Get
            Set
                Me("ActiveMultiplesFTP") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public Property AcceleracionMS() As Byte
            Get
                Return CType(Me("AcceleracionMS"),Byte)
            End Get
            Set
                Me("AcceleracionMS") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("DEFAULT_ReglamentoCEE")>  _
        Public Property BaremoSancionador() As Global.DigitalRules.eBaremoSancionador
            Get
                Return CType(Me("BaremoSancionador"),Global.DigitalRules.eBaremoSancionador)
            End Get
            Set
                Me("BaremoSancionador") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property UnificarDescansos() As Boolean
            Get
                Return CType(Me("UnificarDescansos"),Boolean)
            End Get
            Set
                Me("UnificarDescansos") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property IslaNoSuperior2300M2() As Boolean
            Get
                Return CType(Me("IslaNoSuperior2300M2"),Boolean)
            End Get
            Set
                Me("IslaNoSuperior2300M2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property OmplirDiesDeDescansManual() As Boolean
            Get
                Return CType(Me("OmplirDiesDeDescansManual"),Boolean)
            End Get
            Set
                Me("OmplirDiesDeDescansManual") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property NoShowReportInfraccionsEmpty() As Boolean
            Get
                Return CType(Me("NoShowReportInfraccionsEmpty"),Boolean)
            End Get
            Set
                Me("NoShowReportInfraccionsEmpty") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("ES")>  _
        Public Property CountryCodeCompany() As String
            Get
                Return CType(Me("CountryCodeCompany"),String)
            End Get
            Set
                Me("CountryCodeCompany") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property option_NightTime() As Boolean
            Get
                Return CType(Me("option_NightTime"),Boolean)
            End Get
            Set
                Me("option_NightTime") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Option_ColecHorarisNocturns() As String
            Get
                Return CType(Me("Option_ColecHorarisNocturns"),String)
            End Get
            Set
                Me("Option_ColecHorarisNocturns") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Monday")>  _
        Public Property FirsDayofWeek() As Global.Microsoft.VisualBasic.FirstDayOfWeek
            Get
                Return CType(Me("FirsDayofWeek"),Global.Microsoft.VisualBasic.FirstDayOfWeek)
            End Get
            Set
                Me("FirsDayofWeek") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("FirstFourDays")>  _
        Public Property FirsWeekofYear() As Global.Microsoft.VisualBasic.FirstWeekOfYear
            Get
                Return CType(Me("FirsWeekofYear"),Global.Microsoft.VisualBasic.FirstWeekOfYear)
            End Get
            Set
                Me("FirsWeekofYear") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property VerSoloConductoresEmpresa() As Boolean
            Get
                Return CType(Me("VerSoloConductoresEmpresa"),Boolean)
            End Get
            Set
                Me("VerSoloConductoresEmpresa") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property VerSoloVehiculosEmpresa() As Boolean
            Get
                Return CType(Me("VerSoloVehiculosEmpresa"),Boolean)
            End Get
            Set
                Me("VerSoloVehiculosEmpresa") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("28")>  _
        Public Property Option_ShowInfoLow() As Integer
            Get
                Return CType(Me("Option_ShowInfoLow"),Integer)
            End Get
            Set
                Me("Option_ShowInfoLow") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("14")>  _
        Public Property Option_ShowInfoMiddle() As Integer
            Get
                Return CType(Me("Option_ShowInfoMiddle"),Integer)
            End Get
            Set
                Me("Option_ShowInfoMiddle") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("7")>  _
        Public Property Option_ShowInfoHight() As Integer
            Get
                Return CType(Me("Option_ShowInfoHight"),Integer)
            End Get
            Set
                Me("Option_ShowInfoHight") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("28")>  _
        Public Property Option_ShowInfoXOF() As Integer
            Get
                Return CType(Me("Option_ShowInfoXOF"),Integer)
            End Get
            Set
                Me("Option_ShowInfoXOF") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("90")>  _
        Public Property Option_ShowInfoVEH() As Integer
            Get
                Return CType(Me("Option_ShowInfoVEH"),Integer)
            End Get
            Set
                Me("Option_ShowInfoVEH") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ExpandNavBar1() As Boolean
            Get
                Return CType(Me("ExpandNavBar1"),Boolean)
            End Get
            Set
                Me("ExpandNavBar1") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ExpandNavBar2() As Boolean
            Get
                Return CType(Me("ExpandNavBar2"),Boolean)
            End Get
            Set
                Me("ExpandNavBar2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ExpandNavBar3() As Boolean
            Get
                Return CType(Me("ExpandNavBar3"),Boolean)
            End Get
            Set
                Me("ExpandNavBar3") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ExpandNavBar4() As Boolean
            Get
                Return CType(Me("ExpandNavBar4"),Boolean)
            End Get
            Set
                Me("ExpandNavBar4") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ExpandNavBar5() As Boolean
            Get
                Return CType(Me("ExpandNavBar5"),Boolean)
            End Get
            Set
                Me("ExpandNavBar5") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ExpandNavBar6() As Boolean
            Get
                Return CType(Me("ExpandNavBar6"),Boolean)
            End Get
            Set
                Me("ExpandNavBar6") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ExpandNavBarWarnings() As Boolean
            Get
                Return CType(Me("ExpandNavBarWarnings"),Boolean)
            End Get
            Set
                Me("ExpandNavBarWarnings") = value
            End Set
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Blue")>  _
        Public ReadOnly Property SkinName() As String
            Get
                Return CType(Me("SkinName"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public ReadOnly Property GridStyleName() As String
            Get
                Return CType(Me("GridStyleName"),String)
            End Get
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Firebrick")>  _
        Public Property Color_Drive() As Global.System.Drawing.Color
            Get
                Return CType(Me("Color_Drive"),Global.System.Drawing.Color)
            End Get
            Set
                Me("Color_Drive") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("YellowGreen")>  _
        Public Property Color_Pause() As Global.System.Drawing.Color
            Get
                Return CType(Me("Color_Pause"),Global.System.Drawing.Color)
            End Get
            Set
                Me("Color_Pause") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Gold")>  _
        Public Property Color_Work() As Global.System.Drawing.Color
            Get
                Return CType(Me("Color_Work"),Global.System.Drawing.Color)
            End Get
            Set
                Me("Color_Work") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("SteelBlue")>  _
        Public Property Color_Available() As Global.System.Drawing.Color
            Get
                Return CType(Me("Color_Available"),Global.System.Drawing.Color)
            End Get
            Set
                Me("Color_Available") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("OliveDrab")>  _
        Public Property Color_NoCard() As Global.System.Drawing.Color
            Get
                Return CType(Me("Color_NoCard"),Global.System.Drawing.Color)
            End Get
            Set
                Me("Color_NoCard") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("White")>  _
        Public Property Color_DriveText() As Global.System.Drawing.Color
            Get
                Return CType(Me("Color_DriveText"),Global.System.Drawing.Color)
            End Get
            Set
                Me("Color_DriveText") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property Color_PauseText() As Global.System.Drawing.Color
            Get
                Return CType(Me("Color_PauseText"),Global.System.Drawing.Color)
            End Get
            Set
                Me("Color_PauseText") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property Color_WorkText() As Global.System.Drawing.Color
            Get
                Return CType(Me("Color_WorkText"),Global.System.Drawing.Color)
            End Get
            Set
                Me("Color_WorkText") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("White")>  _
        Public Property Color_AvailableText() As Global.System.Drawing.Color
            Get
                Return CType(Me("Color_AvailableText"),Global.System.Drawing.Color)
            End Get
            Set
                Me("Color_AvailableText") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property Color_NoCardText() As Global.System.Drawing.Color
            Get
                Return CType(Me("Color_NoCardText"),Global.System.Drawing.Color)
            End Get
            Set
                Me("Color_NoCardText") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("RoyalBlue")>  _
        Public Property Color_InfraLeve() As Global.System.Drawing.Color
            Get
                Return CType(Me("Color_InfraLeve"),Global.System.Drawing.Color)
            End Get
            Set
                Me("Color_InfraLeve") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Orange")>  _
        Public Property Color_InfraGrave() As Global.System.Drawing.Color
            Get
                Return CType(Me("Color_InfraGrave"),Global.System.Drawing.Color)
            End Get
            Set
                Me("Color_InfraGrave") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Crimson")>  _
        Public Property Color_InfraMGrave() As Global.System.Drawing.Color
            Get
                Return CType(Me("Color_InfraMGrave"),Global.System.Drawing.Color)
            End Get
            Set
                Me("Color_InfraMGrave") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Purple")>  _
        Public Property Color_InfraIncidencia() As Global.System.Drawing.Color
            Get
                Return CType(Me("Color_InfraIncidencia"),Global.System.Drawing.Color)
            End Get
            Set
                Me("Color_InfraIncidencia") = value
            End Set
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("LightGray")>  _
        Public ReadOnly Property Color_Unknown() As Global.System.Drawing.Color
            Get
                Return CType(Me("Color_Unknown"),Global.System.Drawing.Color)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public ReadOnly Property Color_UnknownText() As Global.System.Drawing.Color
            Get
                Return CType(Me("Color_UnknownText"),Global.System.Drawing.Color)
            End Get
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property AvisoSMSActivo() As Boolean
            Get
                Return CType(Me("AvisoSMSActivo"),Boolean)
            End Get
            Set
                Me("AvisoSMSActivo") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property AvisoSMSUsuario() As String
            Get
                Return CType(Me("AvisoSMSUsuario"),String)
            End Get
            Set
                Me("AvisoSMSUsuario") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property AvisoSMSContrasena() As String
            Get
                Return CType(Me("AvisoSMSContrasena"),String)
            End Get
            Set
                Me("AvisoSMSContrasena") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property AvisoEnviarAutomaticamente() As Boolean
            Get
                Return CType(Me("AvisoEnviarAutomaticamente"),Boolean)
            End Get
            Set
                Me("AvisoEnviarAutomaticamente") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property AvisoRegenaracionActiva() As Boolean
            Get
                Return CType(Me("AvisoRegenaracionActiva"),Boolean)
            End Get
            Set
                Me("AvisoRegenaracionActiva") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("7")>  _
        Public Property AvisoDiasParaRegenerar() As Integer
            Get
                Return CType(Me("AvisoDiasParaRegenerar"),Integer)
            End Get
            Set
                Me("AvisoDiasParaRegenerar") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property AvisoDiasParaFusionarActivo() As Boolean
            Get
                Return CType(Me("AvisoDiasParaFusionarActivo"),Boolean)
            End Get
            Set
                Me("AvisoDiasParaFusionarActivo") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("3")>  _
        Public Property AvisoDiasParaFusionarDescargas() As Integer
            Get
                Return CType(Me("AvisoDiasParaFusionarDescargas"),Integer)
            End Get
            Set
                Me("AvisoDiasParaFusionarDescargas") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property AvisoDescargaTarjeta() As Boolean
            Get
                Return CType(Me("AvisoDescargaTarjeta"),Boolean)
            End Get
            Set
                Me("AvisoDescargaTarjeta") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property AvisoDescargaTacografo() As Boolean
            Get
                Return CType(Me("AvisoDescargaTacografo"),Boolean)
            End Get
            Set
                Me("AvisoDescargaTacografo") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("7")>  _
        Public Property AvisoDescargaConductorDiasPrevios() As Integer
            Get
                Return CType(Me("AvisoDescargaConductorDiasPrevios"),Integer)
            End Get
            Set
                Me("AvisoDescargaConductorDiasPrevios") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("15")>  _
        Public Property AvisoDescargaVehiculoDiasPrevios() As Integer
            Get
                Return CType(Me("AvisoDescargaVehiculoDiasPrevios"),Integer)
            End Get
            Set
                Me("AvisoDescargaVehiculoDiasPrevios") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property AutomaticNotifyModeCode() As Byte
            Get
                Return CType(Me("AutomaticNotifyModeCode"),Byte)
            End Get
            Set
                Me("AutomaticNotifyModeCode") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property AutomaticNotifyModelCode() As Byte
            Get
                Return CType(Me("AutomaticNotifyModelCode"),Byte)
            End Get
            Set
                Me("AutomaticNotifyModelCode") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property NotifyFleetContactMail() As Boolean
            Get
                Return CType(Me("NotifyFleetContactMail"),Boolean)
            End Get
            Set
                Me("NotifyFleetContactMail") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property NotifyFleetContactSms() As Boolean
            Get
                Return CType(Me("NotifyFleetContactSms"),Boolean)
            End Get
            Set
                Me("NotifyFleetContactSms") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property NotifySentToMail() As Boolean
            Get
                Return CType(Me("NotifySentToMail"),Boolean)
            End Get
            Set
                Me("NotifySentToMail") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property NotifySentToSms() As Boolean
            Get
                Return CType(Me("NotifySentToSms"),Boolean)
            End Get
            Set
                Me("NotifySentToSms") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property NotifyMail() As String
            Get
                Return CType(Me("NotifyMail"),String)
            End Get
            Set
                Me("NotifyMail") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property NotifySmsPhone() As String
            Get
                Return CType(Me("NotifySmsPhone"),String)
            End Get
            Set
                Me("NotifySmsPhone") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("34")>  _
        Public Property NotifySmsCountryCode() As Integer
            Get
                Return CType(Me("NotifySmsCountryCode"),Integer)
            End Get
            Set
                Me("NotifySmsCountryCode") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property AvisoEMailActivo() As Boolean
            Get
                Return CType(Me("AvisoEMailActivo"),Boolean)
            End Get
            Set
                Me("AvisoEMailActivo") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property AvisoCopiaEMailActivo() As Boolean
            Get
                Return CType(Me("AvisoCopiaEMailActivo"),Boolean)
            End Get
            Set
                Me("AvisoCopiaEMailActivo") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property AvisoEnviarCopiaCorreoE() As Boolean
            Get
                Return CType(Me("AvisoEnviarCopiaCorreoE"),Boolean)
            End Get
            Set
                Me("AvisoEnviarCopiaCorreoE") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property AvisoEMailCopyAddress() As String
            Get
                Return CType(Me("AvisoEMailCopyAddress"),String)
            End Get
            Set
                Me("AvisoEMailCopyAddress") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Obrator: aviso de descargas")>  _
        Public Property AvisoEMailSubject() As String
            Get
                Return CType(Me("AvisoEMailSubject"),String)
            End Get
            Set
                Me("AvisoEMailSubject") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Obrator: avisos")>  _
        Public Property AvisoEMailAvisSubject() As String
            Get
                Return CType(Me("AvisoEMailAvisSubject"),String)
            End Get
            Set
                Me("AvisoEMailAvisSubject") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("obrator@localhost")>  _
        Public Property AvisoEMailFromAddress() As String
            Get
                Return CType(Me("AvisoEMailFromAddress"),String)
            End Get
            Set
                Me("AvisoEMailFromAddress") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Obrator")>  _
        Public Property AvisoEMailNombreRemitente() As String
            Get
                Return CType(Me("AvisoEMailNombreRemitente"),String)
            End Get
            Set
                Me("AvisoEMailNombreRemitente") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("localhost")>  _
        Public Property AvisoEMailHostName() As String
            Get
                Return CType(Me("AvisoEMailHostName"),String)
            End Get
            Set
                Me("AvisoEMailHostName") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2525")>  _
        Public Property AvisoEMailPortNumber() As Integer
            Get
                Return CType(Me("AvisoEMailPortNumber"),Integer)
            End Get
            Set
                Me("AvisoEMailPortNumber") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property AvisoEMailUserName() As String
            Get
                Return CType(Me("AvisoEMailUserName"),String)
            End Get
            Set
                Me("AvisoEMailUserName") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property AvisoEMailPassword() As String
            Get
                Return CType(Me("AvisoEMailPassword"),String)
            End Get
            Set
                Me("AvisoEMailPassword") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property AvisoEMailEnableSSL() As Boolean
            Get
                Return CType(Me("AvisoEMailEnableSSL"),Boolean)
            End Get
            Set
                Me("AvisoEMailEnableSSL") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Descargue la tarjeta %drivercard% de %drivername% antes del %limittime%.")>  _
        Public Property PlantillaAvisoDescargaTarjeta() As String
            Get
                Return CType(Me("PlantillaAvisoDescargaTarjeta"),String)
            End Get
            Set
                Me("PlantillaAvisoDescargaTarjeta") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Descargue el tacógrafo del vehículo %vehicle% antes del %limittime%.")>  _
        Public Property PlantillaAvisoDescargaVehiculo() As String
            Get
                Return CType(Me("PlantillaAvisoDescargaVehiculo"),String)
            End Get
            Set
                Me("PlantillaAvisoDescargaVehiculo") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Descargas pendientes: tarjeta %drivercard% (%drivername%), vehículo %vehicle%, antes del %limitdate%.")>  _
        Public Property PlantillaAvisoDescargas() As String
            Get
                Return CType(Me("PlantillaAvisoDescargas"),String)
            End Get
            Set
                Me("PlantillaAvisoDescargas") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("El vehículo %vehicle% lleva %time% de funcionamiento; revisión a las %limittime%.")>  _
        Public Property PlantillaAvisoHorasFuncionamiento() As String
            Get
                Return CType(Me("PlantillaAvisoHorasFuncionamiento"),String)
            End Get
            Set
                Me("PlantillaAvisoHorasFuncionamiento") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Revisión %revision% del vehículo %vehicle% antes del %limittime%.")>  _
        Public Property PlantillaAvisoRevisionTiempo() As String
            Get
                Return CType(Me("PlantillaAvisoRevisionTiempo"),String)
            End Get
            Set
                Me("PlantillaAvisoRevisionTiempo") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Revisión %revision% del vehículo %vehicle% a los %limitkm% km.")>  _
        Public Property PlatillaAvisoRevisionKmtrs() As String
            Get
                Return CType(Me("PlatillaAvisoRevisionKmtrs"),String)
            End Get
            Set
                Me("PlatillaAvisoRevisionKmtrs") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Obrator")>  _
        Public Property PlantillaPieMensaje() As String
            Get
                Return CType(Me("PlantillaPieMensaje"),String)
            End Get
            Set
                Me("PlantillaPieMensaje") = value
            End Set
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("soporte@localhost")>  _
        Public ReadOnly Property Incidencia_To() As String
            Get
                Return CType(Me("Incidencia_To"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("obrator@localhost")>  _
        Public ReadOnly Property Incidencia_From() As String
            Get
                Return CType(Me("Incidencia_From"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("localhost")>  _
        Public ReadOnly Property Incidencia_SMTP() As String
            Get
                Return CType(Me("Incidencia_SMTP"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2525")>  _
        Public ReadOnly Property Incidencia_Port() As Integer
            Get
                Return CType(Me("Incidencia_Port"),Integer)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public ReadOnly Property Incidencia_EnableSSL() As Boolean
            Get
                Return CType(Me("Incidencia_EnableSSL"),Boolean)
            End Get
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property PermitirEnvioObratorWeb() As Boolean
            Get
                Return CType(Me("PermitirEnvioObratorWeb"),Boolean)
            End Get
            Set
                Me("PermitirEnvioObratorWeb") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property EnvioAutomaticoObratorWeb() As Boolean
            Get
                Return CType(Me("EnvioAutomaticoObratorWeb"),Boolean)
            End Get
            Set
                Me("EnvioAutomaticoObratorWeb") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ActiveDescarregaRemotaToProfessional() As Boolean
            Get
                Return CType(Me("ActiveDescarregaRemotaToProfessional"),Boolean)
            End Get
            Set
                Me("ActiveDescarregaRemotaToProfessional") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("localhost")>  _
        Public Property ServerFTPIPRecepcioDescRemota() As String
            Get
                Return CType(Me("ServerFTPIPRecepcioDescRemota"),String)
            End Get
            Set
                Me("ServerFTPIPRecepcioDescRemota") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2121")>  _
        Public Property ServerFTPPortRecepcioDescRemota() As Integer
            Get
                Return CType(Me("ServerFTPPortRecepcioDescRemota"),Integer)
            End Get
            Set
                Me("ServerFTPPortRecepcioDescRemota") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("obrator")>  _
        Public Property ServerFTPUsuariRecepcioDescRemota() As String
            Get
                Return CType(Me("ServerFTPUsuariRecepcioDescRemota"),String)
            End Get
            Set
                Me("ServerFTPUsuariRecepcioDescRemota") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property ServerFTPContrasenyaRecepcioDescRemota() As String
            Get
                Return CType(Me("ServerFTPContrasenyaRecepcioDescRemota"),String)
            End Get
            Set
                Me("ServerFTPContrasenyaRecepcioDescRemota") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("/")>  _
        Public Property ServerFTPCarpetesRecepcioDescRemota() As String
            Get
                Return CType(Me("ServerFTPCarpetesRecepcioDescRemota"),String)
            End Get
            Set
                Me("ServerFTPCarpetesRecepcioDescRemota") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("~/obrator/temp")>  _
        Public Property ServerFTPPathDestiRecepcioDescRemota() As String
            Get
                Return CType(Me("ServerFTPPathDestiRecepcioDescRemota"),String)
            End Get
            Set
                Me("ServerFTPPathDestiRecepcioDescRemota") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property ServerFTPProveidorRecepcioDescRemota() As Integer
            Get
                Return CType(Me("ServerFTPProveidorRecepcioDescRemota"),Integer)
            End Get
            Set
                Me("ServerFTPProveidorRecepcioDescRemota") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ActiveServerFTPBinaryRecepcioDescRemota() As Boolean
            Get
                Return CType(Me("ActiveServerFTPBinaryRecepcioDescRemota"),Boolean)
            End Get
            Set
                Me("ActiveServerFTPBinaryRecepcioDescRemota") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ActiveServerFTPPassiveRecepcioDescRemota() As Boolean
            Get
                Return CType(Me("ActiveServerFTPPassiveRecepcioDescRemota"),Boolean)
            End Get
            Set
                Me("ActiveServerFTPPassiveRecepcioDescRemota") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ActiveServerFTPSSLRecepcioDescRemota() As Boolean
            Get
                Return CType(Me("ActiveServerFTPSSLRecepcioDescRemota"),Boolean)
            End Get
            Set
                Me("ActiveServerFTPSSLRecepcioDescRemota") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ActiveProfessionalToDescarregaRemota() As Boolean
            Get
                Return CType(Me("ActiveProfessionalToDescarregaRemota"),Boolean)
            End Get
            Set
                Me("ActiveProfessionalToDescarregaRemota") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("localhost")>  _
        Public Property ServerFTPIPEnviamentDescRemota() As String
            Get
                Return CType(Me("ServerFTPIPEnviamentDescRemota"),String)
            End Get
            Set
                Me("ServerFTPIPEnviamentDescRemota") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2121")>  _
        Public Property ServerFTPPortEnviamentDescRemota() As Integer
            Get
                Return CType(Me("ServerFTPPortEnviamentDescRemota"),Integer)
            End Get
            Set
                Me("ServerFTPPortEnviamentDescRemota") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("obrator")>  _
        Public Property ServerFTPUsuariEnviamentDescRemota() As String
            Get
                Return CType(Me("ServerFTPUsuariEnviamentDescRemota"),String)
            End Get
            Set
                Me("ServerFTPUsuariEnviamentDescRemota") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property ServerFTPContrasenyaEnviamentDescRemota() As String
            Get
                Return CType(Me("ServerFTPContrasenyaEnviamentDescRemota"),String)
            End Get
            Set
                Me("ServerFTPContrasenyaEnviamentDescRemota") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("/")>  _
        Public Property ServerFTPCarpetaEnviamentDescRemota() As String
            Get
                Return CType(Me("ServerFTPCarpetaEnviamentDescRemota"),String)
            End Get
            Set
                Me("ServerFTPCarpetaEnviamentDescRemota") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property ServerFTPProveidorEnviamentDescRemota() As Integer
            Get
                Return CType(Me("ServerFTPProveidorEnviamentDescRemota"),Integer)
            End Get
            Set
                Me("ServerFTPProveidorEnviamentDescRemota") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ActiveServerFTPBinaryEnviamentDescRemota() As Boolean
            Get
                Return CType(Me("ActiveServerFTPBinaryEnviamentDescRemota"),Boolean)
            End Get
            Set
                Me("ActiveServerFTPBinaryEnviamentDescRemota") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ActiveServerFTPPassiveEnviamentDescRemota() As Boolean
            Get
                Return CType(Me("ActiveServerFTPPassiveEnviamentDescRemota"),Boolean)
            End Get
            Set
                Me("ActiveServerFTPPassiveEnviamentDescRemota") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ActiveServerFTPSSLEnviamentDescRemota() As Boolean
            Get
                Return CType(Me("ActiveServerFTPSSLEnviamentDescRemota"),Boolean)
            End Get
            Set
                Me("ActiveServerFTPSSLEnviamentDescRemota") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("/tmp/obrator-analogreader")>  _
        Public Property Serial_PortName() As String
            Get
                Return CType(Me("Serial_PortName"),String)
            End Get
            Set
                Me("Serial_PortName") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("9600")>  _
        Public Property Serial_BaudRate() As Integer
            Get
                Return CType(Me("Serial_BaudRate"),Integer)
            End Get
            Set
                Me("Serial_BaudRate") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("None")>  _
        Public Property Serial_Parity() As Global.System.IO.Ports.Parity
            Get
                Return CType(Me("Serial_Parity"),Global.System.IO.Ports.Parity)
            End Get
            Set
                Me("Serial_Parity") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("8")>  _
        Public Property Serial_DataBits() As Integer
            Get
                Return CType(Me("Serial_DataBits"),Integer)
            End Get
            Set
                Me("Serial_DataBits") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property Serial_StopBits() As Integer
            Get
                Return CType(Me("Serial_StopBits"),Integer)
            End Get
            Set
                Me("Serial_StopBits") = value
            End Set
        End Property
    End Class
End Namespace
