' Exposes a fixed set of localized strings as shared read-only properties, each backed by a lookup
' in one embedded resource table. The first property read builds a single ResourceManager over the
' "Obrator.resParametrosGenerales" resources of this assembly and keeps it in a shared field, and
' later reads reuse it. Each string property passes its own key and the shared culture field to
' GetString, so setting Culture once changes the language of all later reads from every caller. No
' call order is required: any property may be read first, and leaving Culture unset makes lookups
' follow the calling thread's current UI culture.
Option Compare Text

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Class resParametrosGenerales
        
        ''' <summary>
        ''' Filled on first use by the ResourceManager getter and never cleared, so once built the
        ''' same manager serves every lookup for the life of the application domain.
        ''' </summary>
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        ''' <summary>
        ''' Stays Nothing until Culture is assigned. Nothing is passed straight to GetString, which
        ''' then uses the calling thread's CurrentUICulture at each call, so two threads with
        ''' different UI cultures can read different text for the same key.
        ''' </summary>
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        ''' <summary>
        ''' The constructor is Friend and every member is Shared, so code outside this assembly
        ''' cannot create instances, and no instance is needed to read the strings.
        ''' </summary>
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
                ' The check and the creation happen without a lock. If two threads arrive before
                ' the field is set, each builds its own manager and the last assignment wins. Both
                ' managers are built from the same base name and assembly, so lookups resolve
                ' against the same resources either way.
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    ' The base name must match the embedded resource name exactly. If they
                    ' diverge, construction still succeeds, but the first GetString throws
                    ' MissingManifestResourceException because not even the neutral resources can
                    ' be found.
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Obrator.resParametrosGenerales", GetType(resParametrosGenerales).Assembly)
                    resourceMan = temp
                End If
                ' Returned directly so callers can also look up keys that have no typed property
                ' here, using the same manager and its per-culture cache.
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
                ' Returns only what was assigned. It does not report the thread's current UI
                ' culture while the field is still Nothing.
                Return resourceCulture
            End Get
            Set
                ' The field is shared, not per-thread, so an assignment from any caller affects
                ' every later lookup in the application domain, and assigning Nothing restores
                ' per-thread UI culture behaviour. For example, setting es-ES makes lookups try
                ' es-ES, then es, then the neutral resources.
                resourceCulture = value
            End Set
        End Property
        
        Public Shared ReadOnly Property apa() As String
            Get
                ' Every property follows this pattern: the literal key equals the property name,
                ' and GetString walks the culture fallback chain, returning Nothing if the key is
                ' absent from every culture in it.
                Return ResourceManager.GetString("apa", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property col() As String
            Get
                Return ResourceManager.GetString("col", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property DatabaseConnectionError() As String
            Get
                ' The manager matches keys case-sensitively because IgnoreCase keeps its default.
                ' Option Compare Text governs only Visual Basic comparison operators and does not
                ' relax this lookup.
                Return ResourceManager.GetString("DatabaseConnectionError", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property DatosServidorMySQL() As String
            Get
                ' Each read performs a fresh lookup rather than caching the string in this class.
                ' The manager keeps the loaded resource sets, so only the first read for a given
                ' culture pays the loading cost.
                Return ResourceManager.GetString("DatosServidorMySQL", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property DatosServidorSQLServer() As String
            Get
                ' Resolved independently of the MySQL entry. A culture can translate one key and
                ' fall back to the neutral text for the other, so paired messages may appear in
                ' different languages.
                Return ResourceManager.GetString("DatosServidorSQLServer", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property dbs() As String
            Get
                Return ResourceManager.GetString("dbs", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property ErrorFormatoRutasDirectorio() As String
            Get
                ' GetString throws InvalidOperationException if the entry under this key is not a
                ' string, for example if it was stored as another resource type.
                Return ResourceManager.GetString("ErrorFormatoRutasDirectorio", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property gen() As String
            Get
                Return ResourceManager.GetString("gen", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property hor() As String
            Get
                Return ResourceManager.GetString("hor", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property idi() As String
            Get
                Return ResourceManager.GetString("idi", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property inf() As String
            Get
                Return ResourceManager.GetString("inf", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property languageNotFound() As String
            Get
                ' This key and msgLanguageNotFound differ only by the msg prefix and the case of
                ' one letter, and each property is bound to its own literal key. Swapping the
                ' literals would return the other entry's text without any error.
                Return ResourceManager.GetString("languageNotFound", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgCarpetaBackupSay() As String
            Get
                ' Text is returned exactly as stored: this class does no formatting, trimming or
                ' substitution, so any composition with other values is left to the caller.
                Return ResourceManager.GetString("msgCarpetaBackupSay", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgCarpetaIMGDefError() As String
            Get
                Return ResourceManager.GetString("msgCarpetaIMGDefError", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgCarpetaIMGTempError() As String
            Get
                Return ResourceManager.GetString("msgCarpetaIMGTempError", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgCarpetaImportError() As String
            Get
                Return ResourceManager.GetString("msgCarpetaImportError", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgCarpetaLogError() As String
            Get
                Return ResourceManager.GetString("msgCarpetaLogError", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgCarpetaLogFTPError() As String
            Get
                Return ResourceManager.GetString("msgCarpetaLogFTPError", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgCarpetaVEHError() As String
            Get
                Return ResourceManager.GetString("msgCarpetaVEHError", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgCarpetaVEHSay() As String
            Get
                Return ResourceManager.GetString("msgCarpetaVEHSay", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgCarpetaXOFError() As String
            Get
                Return ResourceManager.GetString("msgCarpetaXOFError", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgCarpetaXOFSay() As String
            Get
                Return ResourceManager.GetString("msgCarpetaXOFSay", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgDBError() As String
            Get
                Return ResourceManager.GetString("msgDBError", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgDBnotConnectLine1() As String
            Get
                ' Line1 and Line2 are separate keys fetched by separate lookups. A caller joining
                ' them gets whatever each one resolves to, and a line whose key is missing comes
                ' back as Nothing.
                Return ResourceManager.GetString("msgDBnotConnectLine1", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgDBnotConnectLine2() As String
            Get
                Return ResourceManager.GetString("msgDBnotConnectLine2", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgDBSay() As String
            Get
                Return ResourceManager.GetString("msgDBSay", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgEmailLogError() As String
            Get
                Return ResourceManager.GetString("msgEmailLogError", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgFileDebug() As String
            Get
                Return ResourceManager.GetString("msgFileDebug", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgFileNot() As String
            Get
                Return ResourceManager.GetString("msgFileNot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgFolderNot() As String
            Get
                Return ResourceManager.GetString("msgFolderNot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgHoraError() As String
            Get
                Return ResourceManager.GetString("msgHoraError", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgHoraFiEmp() As String
            Get
                ' Reading a property changes no shared state apart from creating the manager on
                ' first use, so properties may be read in any order and any number of times.
                Return ResourceManager.GetString("msgHoraFiEmp", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgHoraFiError() As String
            Get
                Return ResourceManager.GetString("msgHoraFiError", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgHoraIniEmp() As String
            Get
                Return ResourceManager.GetString("msgHoraIniEmp", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgHoraIniError() As String
            Get
                Return ResourceManager.GetString("msgHoraIniError", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgLanguageChanged() As String
            Get
                Return ResourceManager.GetString("msgLanguageChanged", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgLanguageNotFound() As String
            Get
                ' If Culture names a culture that has no satellite resources, lookups still
                ' succeed by falling back to the neutral resources instead of failing.
                Return ResourceManager.GetString("msgLanguageNotFound", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgLegalError() As String
            Get
                Return ResourceManager.GetString("msgLegalError", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgLinError() As String
            Get
                Return ResourceManager.GetString("msgLinError", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgMaxDaysVEHError() As String
            Get
                Return ResourceManager.GetString("msgMaxDaysVEHError", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgMaxDaysXOFError() As String
            Get
                Return ResourceManager.GetString("msgMaxDaysXOFError", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgNextDGreenError() As String
            Get
                Return ResourceManager.GetString("msgNextDGreenError", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgNextDOrangeError() As String
            Get
                Return ResourceManager.GetString("msgNextDOrangeError", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgPaisEmp() As String
            Get
                Return ResourceManager.GetString("msgPaisEmp", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgPaisRepetido() As String
            Get
                ' Because the property is Shared and ReadOnly, callers cannot override the text
                ' through this class. Changing it for a language means changing the resource entry
                ' for that culture.
                Return ResourceManager.GetString("msgPaisRepetido", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgParameterError() As String
            Get
                Return ResourceManager.GetString("msgParameterError", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgParameterNotValid() As String
            Get
                ' When the key is missing, the Nothing result passes unchanged to the caller, and
                ' calling a method on it there raises a NullReferenceException.
                Return ResourceManager.GetString("msgParameterNotValid", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgPassDif() As String
            Get
                Return ResourceManager.GetString("msgPassDif", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgPassEmp() As String
            Get
                Return ResourceManager.GetString("msgPassEmp", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgSelectIMGDef() As String
            Get
                ' This class does not remember failed lookups, so once the entry exists in the
                ' resources, this property returns its text on the next read.
                Return ResourceManager.GetString("msgSelectIMGDef", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgSelectIMGTemp() As String
            Get
                Return ResourceManager.GetString("msgSelectIMGTemp", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgSelectLOG() As String
            Get
                Return ResourceManager.GetString("msgSelectLOG", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgSelectLogFTP() As String
            Get
                Return ResourceManager.GetString("msgSelectLogFTP", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgSelectVEH() As String
            Get
                Return ResourceManager.GetString("msgSelectVEH", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgSelectXOF() As String
            Get
                Return ResourceManager.GetString("msgSelectXOF", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property msgSettingsSay() As String
            Get
                Return ResourceManager.GetString("msgSettingsSay", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property ParametersFiles() As String
            Get
                Return ResourceManager.GetString("ParametersFiles", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property pro() As String
            Get
                Return ResourceManager.GetString("pro", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Question_DriverPath() As String
            Get
                Return ResourceManager.GetString("Question_DriverPath", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Question_IMG_DefPath() As String
            Get
                Return ResourceManager.GetString("Question_IMG_DefPath", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Question_IMG_TMPPath() As String
            Get
                Return ResourceManager.GetString("Question_IMG_TMPPath", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Question_LogPath() As String
            Get
                Return ResourceManager.GetString("Question_LogPath", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Question_RestablecerColores() As String
            Get
                Return ResourceManager.GetString("Question_RestablecerColores", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Question_TempPath() As String
            Get
                Return ResourceManager.GetString("Question_TempPath", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Question_VehiclePath() As String
            Get
                Return ResourceManager.GetString("Question_VehiclePath", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property QuestionCreateFolder() As String
            Get
                ' Each lookup uses the culture in force at the moment of the read. A string read
                ' and stored before Culture changes keeps its earlier language.
                Return ResourceManager.GetString("QuestionCreateFolder", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property seg() As String
            Get
                Return ResourceManager.GetString("seg", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property SeleccionarCarpetaAlmacenarArchivosRemotos() As String
            Get
                ' The key is a literal string, so renaming the property would not change which
                ' entry is read. The key is still matched in full and exactly.
                Return ResourceManager.GetString("SeleccionarCarpetaAlmacenarArchivosRemotos", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Serial_ComprobacionError() As String
            Get
                ' Serial_ComprobacionError and Serial_ComprobacionOk are distinct keys. The
                ' manager does not group entries by prefix, so each one needs its own property or
                ' a direct ResourceManager.GetString call.
                Return ResourceManager.GetString("Serial_ComprobacionError", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Serial_ComprobacionOk() As String
            Get
                Return ResourceManager.GetString("Serial_ComprobacionOk", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Serial_Even() As String
            Get
                ' Serial_Even, Serial_Mark, Serial_None, Serial_Odd and Serial_Space are returned
                ' here only as text, and this class ties them to no other value or setting.
                Return ResourceManager.GetString("Serial_Even", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Serial_Mark() As String
            Get
                Return ResourceManager.GetString("Serial_Mark", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Serial_None() As String
            Get
                Return ResourceManager.GetString("Serial_None", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Serial_Odd() As String
            Get
                Return ResourceManager.GetString("Serial_Odd", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Serial_Space() As String
            Get
                Return ResourceManager.GetString("Serial_Space", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Serial_TextoComprobacion() As String
            Get
                Return ResourceManager.GetString("Serial_TextoComprobacion", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property ubi() As String
            Get
                Return ResourceManager.GetString("ubi", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property VerificacionOk() As String
            Get
                ' A missing key makes only this property return Nothing, whereas missing resources
                ' make every property throw, this one included. That difference helps tell a
                ' missing entry apart from a wrong base name.
                Return ResourceManager.GetString("VerificacionOk", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
