Option Compare Text
Option Strict On
Option Explicit On

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As MySettings
            Get
                Return MySettings.Default
            End Get
        End Property
    End Module
End Namespace

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Class ObratorLocal
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Friend Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Obrator.ObratorLocal", GetType(ObratorLocal).Assembly)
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
        Public Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Public Shared ReadOnly Property Action() As String
            Get
                Return ResourceManager.GetString("Action", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Activity_Available() As String
            Get
                Return ResourceManager.GetString("Activity_Available", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Activity_Drive() As String
            Get
                Return ResourceManager.GetString("Activity_Drive", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Activity_EndDisc() As String
            Get
                Return ResourceManager.GetString("Activity_EndDisc", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Activity_NoCard() As String
            Get
                Return ResourceManager.GetString("Activity_NoCard", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Activity_Pause() As String
            Get
                Return ResourceManager.GetString("Activity_Pause", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Activity_StartDisc() As String
            Get
                Return ResourceManager.GetString("Activity_StartDisc", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Activity_Unknown() As String
            Get
                Return ResourceManager.GetString("Activity_Unknown", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Activity_Work() As String
            Get
                Return ResourceManager.GetString("Activity_Work", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property base_Error1() As String
            Get
                Return ResourceManager.GetString("base_Error1", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property base_Error2() As String
            Get
                Return ResourceManager.GetString("base_Error2", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property base_Error3() As String
            Get
                Return ResourceManager.GetString("base_Error3", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property BetaUpdateAvailable() As String
            Get
                Return ResourceManager.GetString("BetaUpdateAvailable", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property DatabaseMigrationCaption() As String
            Get
                Return ResourceManager.GetString("DatabaseMigrationCaption", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property DatabaseMigrationFinish() As String
            Get
                Return ResourceManager.GetString("DatabaseMigrationFinish", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property DatabaseMigrationInformation() As String
            Get
                Return ResourceManager.GetString("DatabaseMigrationInformation", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Day_Fri() As String
            Get
                Return ResourceManager.GetString("Day_Fri", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Day_Mon() As String
            Get
                Return ResourceManager.GetString("Day_Mon", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Day_Sat() As String
            Get
                Return ResourceManager.GetString("Day_Sat", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Day_Sun() As String
            Get
                Return ResourceManager.GetString("Day_Sun", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Day_Thu() As String
            Get
                Return ResourceManager.GetString("Day_Thu", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Day_Tue() As String
            Get
                Return ResourceManager.GetString("Day_Tue", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Day_Wed() As String
            Get
                Return ResourceManager.GetString("Day_Wed", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Descargado() As String
            Get
                Return ResourceManager.GetString("Descargado", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Descargando() As String
            Get
                Return ResourceManager.GetString("Descargando", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property ErrorRenaming() As String
            Get
                Return ResourceManager.GetString("ErrorRenaming", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Files() As String
            Get
                Return ResourceManager.GetString("Files", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property FilesAll() As String
            Get
                Return ResourceManager.GetString("FilesAll", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Final() As String
            Get
                Return ResourceManager.GetString("Final", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property FlotaSenseVEH() As String
            Get
                Return ResourceManager.GetString("FlotaSenseVEH", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property FlotaSenseXOF() As String
            Get
                Return ResourceManager.GetString("FlotaSenseXOF", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Integrando() As String
            Get
                Return ResourceManager.GetString("Integrando", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property InvalidFileName() As String
            Get
                Return ResourceManager.GetString("InvalidFileName", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property MensajeExcepcion() As String
            Get
                Return ResourceManager.GetString("MensajeExcepcion", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property MensajeExcepcionIncorrecto() As String
            Get
                Return ResourceManager.GetString("MensajeExcepcionIncorrecto", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Message_NoUpdatesAvailable() As String
            Get
                Return ResourceManager.GetString("Message_NoUpdatesAvailable", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property MigracionBaseDeDatosErrorPermisos() As String
            Get
                Return ResourceManager.GetString("MigracionBaseDeDatosErrorPermisos", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property MigracionBaseDeDatosPassword() As String
            Get
                Return ResourceManager.GetString("MigracionBaseDeDatosPassword", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property MigracionBaseDeDatosTitulo() As String
            Get
                Return ResourceManager.GetString("MigracionBaseDeDatosTitulo", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property MigracionBaseDeDatosUsuario() As String
            Get
                Return ResourceManager.GetString("MigracionBaseDeDatosUsuario", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property MostrarTodos() As String
            Get
                Return ResourceManager.GetString("MostrarTodos", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgAlert() As String
            Get
                Return ResourceManager.GetString("msgAlert", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgError() As String
            Get
                Return ResourceManager.GetString("msgError", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgErrorFile() As String
            Get
                Return ResourceManager.GetString("msgErrorFile", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgErrorIOFolder() As String
            Get
                Return ResourceManager.GetString("msgErrorIOFolder", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgErrorPasword() As String
            Get
                Return ResourceManager.GetString("msgErrorPasword", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgErrorWrite() As String
            Get
                Return ResourceManager.GetString("msgErrorWrite", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgFolderNotExist() As String
            Get
                Return ResourceManager.GetString("msgFolderNotExist", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgNoData() As String
            Get
                Return ResourceManager.GetString("msgNoData", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgQuestion() As String
            Get
                Return ResourceManager.GetString("msgQuestion", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgWarning() As String
            Get
                Return ResourceManager.GetString("msgWarning", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Nada() As String
            Get
                Return ResourceManager.GetString("Nada", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property NextTransfersLinia1() As String
            Get
                Return ResourceManager.GetString("NextTransfersLinia1", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property NextTransfersLinia2() As String
            Get
                Return ResourceManager.GetString("NextTransfersLinia2", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property NextTransfersLink() As String
            Get
                Return ResourceManager.GetString("NextTransfersLink", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property NextTransfersTitol() As String
            Get
                Return ResourceManager.GetString("NextTransfersTitol", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Ninguna() As String
            Get
                Return ResourceManager.GetString("Ninguna", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Ninguno() As String
            Get
                Return ResourceManager.GetString("Ninguno", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Notificacion() As String
            Get
                Return ResourceManager.GetString("Notificacion", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property NoUpdateAvailable() As String
            Get
                Return ResourceManager.GetString("NoUpdateAvailable", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property ProgramClose() As String
            Get
                Return ResourceManager.GetString("ProgramClose", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property ProgramRestart() As String
            Get
                Return ResourceManager.GetString("ProgramRestart", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Question_NewVersionAvailable() As String
            Get
                Return ResourceManager.GetString("Question_NewVersionAvailable", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property ServerReceiverRemoteErrorFolder() As String
            Get
                Return ResourceManager.GetString("ServerReceiverRemoteErrorFolder", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property ServerReceiverRemoteNoFolder() As String
            Get
                Return ResourceManager.GetString("ServerReceiverRemoteNoFolder", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property ServerReceiverRemoteNoIP() As String
            Get
                Return ResourceManager.GetString("ServerReceiverRemoteNoIP", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property ServerReceiverRemoteNoPort() As String
            Get
                Return ResourceManager.GetString("ServerReceiverRemoteNoPort", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property ServerReceiverRemoteNoProv() As String
            Get
                Return ResourceManager.GetString("ServerReceiverRemoteNoProv", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property ServerReceiverRemoteNoPwd() As String
            Get
                Return ResourceManager.GetString("ServerReceiverRemoteNoPwd", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property ServerReceiverRemoteNoUser() As String
            Get
                Return ResourceManager.GetString("ServerReceiverRemoteNoUser", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property ServerSendRemoteNoIP() As String
            Get
                Return ResourceManager.GetString("ServerSendRemoteNoIP", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property ServerSendRemoteNoPort() As String
            Get
                Return ResourceManager.GetString("ServerSendRemoteNoPort", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property ServerSendRemoteNoProv() As String
            Get
                Return ResourceManager.GetString("ServerSendRemoteNoProv", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property ServerSendRemoteNoPwd() As String
            Get
                Return ResourceManager.GetString("ServerSendRemoteNoPwd", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property ServerSendRemoteNoUser() As String
            Get
                Return ResourceManager.GetString("ServerSendRemoteNoUser", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property SinFecha() As String
            Get
                Return ResourceManager.GetString("SinFecha", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property SinFlota() As String
            Get
                Return ResourceManager.GetString("SinFlota", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Status() As String
            Get
                Return ResourceManager.GetString("Status", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Todas() As String
            Get
                Return ResourceManager.GetString("Todas", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Todos() As String
            Get
                Return ResourceManager.GetString("Todos", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property UpdateAvailable() As String
            Get
                Return ResourceManager.GetString("UpdateAvailable", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property UpdateDatabaseFailed() As String
            Get
                Return ResourceManager.GetString("UpdateDatabaseFailed", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property UpdateProgramFailed() As String
            Get
                Return ResourceManager.GetString("UpdateProgramFailed", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property UpdateRequiredNotAvailable() As String
            Get
                Return ResourceManager.GetString("UpdateRequiredNotAvailable", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property UpdateUserNotValid() As String
            Get
                Return ResourceManager.GetString("UpdateUserNotValid", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property VEH() As String
            Get
                Return ResourceManager.GetString("VEH", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Week_FirstFourDays() As String
            Get
                Return ResourceManager.GetString("Week_FirstFourDays", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Week_FirstFullWeek() As String
            Get
                Return ResourceManager.GetString("Week_FirstFullWeek", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Week_Jan1() As String
            Get
                Return ResourceManager.GetString("Week_Jan1", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property XOF() As String
            Get
                Return ResourceManager.GetString("XOF", resourceCulture)
            End Get
        End Property
    End Class
End Namespace

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("DMKSoftware.CodeGenerators.Tools.StronglyTypedResourceBuilderEx", "2.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public NotInheritable Class frmBackupsLocal
        
        Private Shared _resourceManager As Global.System.Resources.ResourceManager
        
        Private Shared _resourceCulture As Global.System.Globalization.CultureInfo
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Private Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(_resourceManager, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Obrator.frmBackupsLocal", GetType(frmBackupsLocal).Assembly)
                    _resourceManager = temp
                End If
                Return _resourceManager
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return _resourceCulture
            End Get
            Set
                _resourceCulture = value
            End Set
        End Property
        
        Public Shared ReadOnly Property msgCanceled() As String
            Get
                Return ResourceManager.GetString("msgCanceled", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgCopyDBError() As String
            Get
                Return ResourceManager.GetString("msgCopyDBError", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgCopyDBOk() As String
            Get
                Return ResourceManager.GetString("msgCopyDBOk", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgCopyFolderError1() As String
            Get
                Return ResourceManager.GetString("msgCopyFolderError1", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgCopyFolderError2() As String
            Get
                Return ResourceManager.GetString("msgCopyFolderError2", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgCopyNo() As String
            Get
                Return ResourceManager.GetString("msgCopyNo", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgCopyOK() As String
            Get
                Return ResourceManager.GetString("msgCopyOK", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgCopySettingsOk() As String
            Get
                Return ResourceManager.GetString("msgCopySettingsOk", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgFolder() As String
            Get
                Return ResourceManager.GetString("msgFolder", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgFolderDefect() As String
            Get
                Return ResourceManager.GetString("msgFolderDefect", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgFolderEmpty() As String
            Get
                Return ResourceManager.GetString("msgFolderEmpty", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgFolderNone() As String
            Get
                Return ResourceManager.GetString("msgFolderNone", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgFolderNotCreated() As String
            Get
                Return ResourceManager.GetString("msgFolderNotCreated", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgFolderPick() As String
            Get
                Return ResourceManager.GetString("msgFolderPick", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgFrom() As String
            Get
                Return ResourceManager.GetString("msgFrom", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgMySQL() As String
            Get
                Return ResourceManager.GetString("msgMySQL", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgProcess() As String
            Get
                Return ResourceManager.GetString("msgProcess", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgSeetingsNotCopied() As String
            Get
                Return ResourceManager.GetString("msgSeetingsNotCopied", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgSeetingsNotFound() As String
            Get
                Return ResourceManager.GetString("msgSeetingsNotFound", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgTo() As String
            Get
                Return ResourceManager.GetString("msgTo", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgWarningPath() As String
            Get
                Return ResourceManager.GetString("msgWarningPath", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgZipError() As String
            Get
                Return ResourceManager.GetString("msgZipError", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgZipOk() As String
            Get
                Return ResourceManager.GetString("msgZipOk", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property questionContinue() As String
            Get
                Return ResourceManager.GetString("questionContinue", _resourceCulture)
            End Get
        End Property
        
        Public Shared Function msgZipOkFormat(ByVal arg0 As Object) As String
            Return String.Format(_resourceCulture, msgZipOk, arg0)
        End Function
    End Class
End Namespace

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class GestorLlicenciesLocal
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Friend Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Obrator.GestorLlicenciesLocal", GetType(GestorLlicenciesLocal).Assembly)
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
        
        Friend Shared ReadOnly Property ConexioNo() As String
            Get
                Return ResourceManager.GetString("ConexioNo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ConnexioError() As String
            Get
                Return ResourceManager.GetString("ConnexioError", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LlicenciaCaducada() As String
            Get
                Return ResourceManager.GetString("LlicenciaCaducada", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LlicenciaError() As String
            Get
                Return ResourceManager.GetString("LlicenciaError", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LlicenciaNohies() As String
            Get
                Return ResourceManager.GetString("LlicenciaNohies", resourceCulture)
            End Get
        End Property
    End Class
End Namespace

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class resEnviarIncidencia
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Friend Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Obrator.resEnviarIncidencia", GetType(resEnviarIncidencia).Assembly)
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
        
        Friend Shared ReadOnly Property badInputContactEmail() As String
            Get
                Return ResourceManager.GetString("badInputContactEmail", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property badInputContactPerson() As String
            Get
                Return ResourceManager.GetString("badInputContactPerson", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property badInputDescription() As String
            Get
                Return ResourceManager.GetString("badInputDescription", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property IncidenciaObrator() As String
            Get
                Return ResourceManager.GetString("IncidenciaObrator", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mailSent() As String
            Get
                Return ResourceManager.GetString("mailSent", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SinContactoEspecifico() As String
            Get
                Return ResourceManager.GetString("SinContactoEspecifico", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SinCuerpoMensaje() As String
            Get
                Return ResourceManager.GetString("SinCuerpoMensaje", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SinEmailContacto() As String
            Get
                Return ResourceManager.GetString("SinEmailContacto", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SinTelefonoContacto() As String
            Get
                Return ResourceManager.GetString("SinTelefonoContacto", resourceCulture)
            End Get
        End Property
    End Class
End Namespace

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Class resMenuPrincipal
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Friend Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Obrator.resMenuPrincipal", GetType(resMenuPrincipal).Assembly)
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
        Public Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Public Shared ReadOnly Property AlmacenajeFicherosDesactivado() As String
            Get
                Return ResourceManager.GetString("AlmacenajeFicherosDesactivado", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AnalizandoInstalacionAnterior() As String
            Get
                Return ResourceManager.GetString("AnalizandoInstalacionAnterior", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AsignandoEstadoInicio() As String
            Get
                Return ResourceManager.GetString("AsignandoEstadoInicio", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property BuscandoActualizaciones() As String
            Get
                Return ResourceManager.GetString("BuscandoActualizaciones", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property ComprarSaldoRequiereActivarSMS() As String
            Get
                Return ResourceManager.GetString("ComprarSaldoRequiereActivarSMS", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property ComprarSaldoRequiereRegistrarUsuario() As String
            Get
                Return ResourceManager.GetString("ComprarSaldoRequiereRegistrarUsuario", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property ComprarSaldoRequiereUsuarioRegistrado() As String
            Get
                Return ResourceManager.GetString("ComprarSaldoRequiereUsuarioRegistrado", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property ComprobandoVersion() As String
            Get
                Return ResourceManager.GetString("ComprobandoVersion", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property ComunicandoVersion() As String
            Get
                Return ResourceManager.GetString("ComunicandoVersion", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property CreandoAvisosDiarios1_2() As String
            Get
                Return ResourceManager.GetString("CreandoAvisosDiarios1_2", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property CreandoAvisosDiarios2_2() As String
            Get
                Return ResourceManager.GetString("CreandoAvisosDiarios2_2", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property EnviandoFicherosPendientesObratorWeb() As String
            Get
                Return ResourceManager.GetString("EnviandoFicherosPendientesObratorWeb", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property ErrorComprobacionUsuario() As String
            Get
                Return ResourceManager.GetString("ErrorComprobacionUsuario", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property GestionEnviosRequiereEnvioSMS() As String
            Get
                Return ResourceManager.GetString("GestionEnviosRequiereEnvioSMS", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property GestionEnviosRequiereRegistrarUsuario() As String
            Get
                Return ResourceManager.GetString("GestionEnviosRequiereRegistrarUsuario", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property GestionEnviosRequiereUsuarioRegistrado() As String
            Get
                Return ResourceManager.GetString("GestionEnviosRequiereUsuarioRegistrado", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property IntegrandoFicherosPendientes() As String
            Get
                Return ResourceManager.GetString("IntegrandoFicherosPendientes", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property NoPuedeIntegrarFicheros() As String
            Get
                Return ResourceManager.GetString("NoPuedeIntegrarFicheros", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property ProcesandoResultado() As String
            Get
                Return ResourceManager.GetString("ProcesandoResultado", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property ProcesoFinalizado() As String
            Get
                Return ResourceManager.GetString("ProcesoFinalizado", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property ProcesoFinalizadoCorrectamente() As String
            Get
                Return ResourceManager.GetString("ProcesoFinalizadoCorrectamente", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property RealizandoBusqueda() As String
            Get
                Return ResourceManager.GetString("RealizandoBusqueda", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Validando() As String
            Get
                Return ResourceManager.GetString("Validando", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
