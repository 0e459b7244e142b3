Namespace DigitalReports

    ''' <summary>
    ''' The texts of this library's reports (resReports.resx, in Spanish), by name.
    ''' </summary>
    Friend NotInheritable Class resReports

        ''' <summary>
        ''' Backing field for ResourceManager; it stays Nothing until that property is first read,
        ''' so no manager is built if no text is ever requested.
        ''' </summary>
        Private Shared s_ResourceManager As Global.System.Resources.ResourceManager

        ''' <summary>
        ''' The constructor is private, so the class cannot be instantiated; every member is Shared
        ''' and reached through the type name.
        ''' </summary>
        Private Sub New()
        End Sub

        ''' <summary>
        ''' Every text property below reads through this one property, which creates the manager on
        ''' first use and returns that same instance afterwards, so the embedded resources are
        ''' located once rather than on every lookup.
        ''' </summary>
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                ' The Nothing check keeps later calls from replacing the manager, which would
                ' throw away the resource sets it has already loaded and cached.
                If s_ResourceManager Is Nothing Then
                    ' The base name must match the manifest name of the compiled resx in this
                    ' assembly; if it does not, each GetString call throws
                    ' MissingManifestResourceException instead of returning Nothing. Satellite
                    ' assemblies for other cultures are also searched starting from this assembly.
                    s_ResourceManager = New Global.System.Resources.ResourceManager("Obrator.DigitalReports.resReports", GetType(resReports).Assembly)
                End If
                ' Callers get the shared instance, so they can also look up keys that have no
                ' property here.
                Return s_ResourceManager
            End Get
        End Property

        ''' <summary>
        ''' Culture is passed to every lookup below. While it is Nothing, each string is resolved
        ''' for the calling thread's CurrentUICulture, falling back through parent cultures to the
        ''' neutral resources. Because it is Shared, setting it changes every later read from any
        ''' thread.
        ''' </summary>
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo

        ''' <summary>
        ''' Each property below looks up the key equal to its own name; renaming one side without
        ''' the other makes the lookup return Nothing instead of failing.
        ''' </summary>
        Friend Shared ReadOnly Property AceleracionBrusca() As String
            Get
                ' GetString throws InvalidOperationException if the entry under this key holds
                ' something other than a string.
                Return ResourceManager.GetString("AceleracionBrusca", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the AceleracionMaxima entry for the current Culture.
        ''' </summary>
        Friend Shared ReadOnly Property AceleracionMaxima() As String
            Get
                Return ResourceManager.GetString("AceleracionMaxima", Culture)
            End Get
        End Property

        ''' <summary>
        ''' The value is read again on each call, not cached in this class.
        ''' </summary>
        Friend Shared ReadOnly Property ActBaja() As String
            Get
                Return ResourceManager.GetString("ActBaja", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the ActCargo entry, resolved for Culture at the time of the call.
        ''' </summary>
        Friend Shared ReadOnly Property ActCargo() As String
            Get
                Return ResourceManager.GetString("ActCargo", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Changing Culture between two reads can give two different results here.
        ''' </summary>
        Friend Shared ReadOnly Property ActConductor() As String
            Get
                Return ResourceManager.GetString("ActConductor", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Looks up ActContratacion through the shared manager.
        ''' </summary>
        Friend Shared ReadOnly Property ActContratacion() As String
            Get
                Return ResourceManager.GetString("ActContratacion", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns Nothing if no resx for the culture chain has an ActCorreo entry.
        ''' </summary>
        Friend Shared ReadOnly Property ActCorreo() As String
            Get
                Return ResourceManager.GetString("ActCorreo", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Resolves ActDesde for Culture, or for CurrentUICulture when Culture is Nothing.
        ''' </summary>
        Friend Shared ReadOnly Property ActDesde() As String
            Get
                Return ResourceManager.GetString("ActDesde", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the ActDireccion entry; the lookup is not case-sensitive unless the manager is
        ''' told otherwise.
        ''' </summary>
        Friend Shared ReadOnly Property ActDireccion() As String
            Get
                Return ResourceManager.GetString("ActDireccion", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Looks up ActDisponible through the lazily created manager.
        ''' </summary>
        Friend Shared ReadOnly Property ActDisponible() As String
            Get
                Return ResourceManager.GetString("ActDisponible", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the ActExcluido entry for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property ActExcluido() As String
            Get
                Return ResourceManager.GetString("ActExcluido", Culture)
            End Get
        End Property

        ''' <summary>
        ''' The first read of any property, this one included, builds the manager.
        ''' </summary>
        Friend Shared ReadOnly Property ActFax() As String
            Get
                Return ResourceManager.GetString("ActFax", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the ActFecha entry, falling back to the neutral resources when the culture lacks
        ''' it.
        ''' </summary>
        Friend Shared ReadOnly Property ActFecha() As String
            Get
                Return ResourceManager.GetString("ActFecha", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Looks up ActFirma; a key missing from every culture yields Nothing.
        ''' </summary>
        Friend Shared ReadOnly Property ActFirma() As String
            Get
                Return ResourceManager.GetString("ActFirma", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the ActFirmaConductor entry for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property ActFirmaConductor() As String
            Get
                Return ResourceManager.GetString("ActFirmaConductor", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Resolves ActFirmaEmpresa through the shared manager.
        ''' </summary>
        Friend Shared ReadOnly Property ActFirmaEmpresa() As String
            Get
                Return ResourceManager.GetString("ActFirmaEmpresa", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the ActFirmante entry for the current Culture.
        ''' </summary>
        Friend Shared ReadOnly Property ActFirmante() As String
            Get
                Return ResourceManager.GetString("ActFirmante", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Looks up ActHasta, read again on each call.
        ''' </summary>
        Friend Shared ReadOnly Property ActHasta() As String
            Get
                Return ResourceManager.GetString("ActHasta", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the ActIdentificacion entry for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property ActIdentificacion() As String
            Get
                Return ResourceManager.GetString("ActIdentificacion", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Resolves ActMotivo, falling back through parent cultures.
        ''' </summary>
        Friend Shared ReadOnly Property ActMotivo() As String
            Get
                Return ResourceManager.GetString("ActMotivo", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the ActNacimiento entry for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property ActNacimiento() As String
            Get
                Return ResourceManager.GetString("ActNacimiento", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Looks up ActNombreEmpresa through the shared manager.
        ''' </summary>
        Friend Shared ReadOnly Property ActNombreEmpresa() As String
            Get
                Return ResourceManager.GetString("ActNombreEmpresa", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the ActOtroTrabajo entry for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property ActOtroTrabajo() As String
            Get
                Return ResourceManager.GetString("ActOtroTrabajo", Culture)
            End Get
        End Property

        ''' <summary>
        ''' The key includes the digit exactly as written, ActParte1.
        ''' </summary>
        Friend Shared ReadOnly Property ActParte1() As String
            Get
                Return ResourceManager.GetString("ActParte1", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the ActPeriodo entry for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property ActPeriodo() As String
            Get
                Return ResourceManager.GetString("ActPeriodo", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Looks up ActPermiso through the lazily created manager.
        ''' </summary>
        Friend Shared ReadOnly Property ActPermiso() As String
            Get
                Return ResourceManager.GetString("ActPermiso", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the ActTelefono entry for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property ActTelefono() As String
            Get
                Return ResourceManager.GetString("ActTelefono", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Resolves ActVacaciones for Culture, or for CurrentUICulture when Culture is Nothing.
        ''' </summary>
        Friend Shared ReadOnly Property ActVacaciones() As String
            Get
                Return ResourceManager.GetString("ActVacaciones", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the Actividad entry; this key differs from the Act-prefixed keys above.
        ''' </summary>
        Friend Shared ReadOnly Property Actividad() As String
            Get
                Return ResourceManager.GetString("Actividad", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Looks up Afiliacion through the shared manager.
        ''' </summary>
        Friend Shared ReadOnly Property Afiliacion() As String
            Get
                Return ResourceManager.GetString("Afiliacion", Culture)
            End Get
        End Property

        ''' <summary>
        ''' The key is spelled Ano exactly, and the lookup uses that spelling.
        ''' </summary>
        Friend Shared ReadOnly Property Ano() As String
            Get
                Return ResourceManager.GetString("Ano", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the Aviso entry for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property Aviso() As String
            Get
                Return ResourceManager.GetString("Aviso", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Looks up the key CCC, written exactly as the property name.
        ''' </summary>
        Friend Shared ReadOnly Property CCC() As String
            Get
                Return ResourceManager.GetString("CCC", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the CIF entry for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property CIF() As String
            Get
                Return ResourceManager.GetString("CIF", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Looks up the key CT; CTD and CTPausas below are separate keys.
        ''' </summary>
        Friend Shared ReadOnly Property CT() As String
            Get
                Return ResourceManager.GetString("CT", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the CTD entry for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property CTD() As String
            Get
                Return ResourceManager.GetString("CTD", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Resolves CTPausas through the shared manager.
        ''' </summary>
        Friend Shared ReadOnly Property CTPausas() As String
            Get
                Return ResourceManager.GetString("CTPausas", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the CentroTrabajo entry for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property CentroTrabajo() As String
            Get
                Return ResourceManager.GetString("CentroTrabajo", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Looks up Concepto, read again on each call.
        ''' </summary>
        Friend Shared ReadOnly Property Concepto() As String
            Get
                Return ResourceManager.GetString("Concepto", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the Cond entry; the longer Cond-prefixed keys are separate entries.
        ''' </summary>
        Friend Shared ReadOnly Property Cond() As String
            Get
                Return ResourceManager.GetString("Cond", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Looks up CondExtNoRealizada for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property CondExtNoRealizada() As String
            Get
                Return ResourceManager.GetString("CondExtNoRealizada", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the CondPerdida entry for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property CondPerdida() As String
            Get
                Return ResourceManager.GetString("CondPerdida", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Resolves Conduccion through the shared manager.
        ''' </summary>
        Friend Shared ReadOnly Property Conduccion() As String
            Get
                Return ResourceManager.GetString("Conduccion", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the Conductor entry for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property Conductor() As String
            Get
                Return ResourceManager.GetString("Conductor", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Looks up Descanso; DescansoMinimo below is a separate key.
        ''' </summary>
        Friend Shared ReadOnly Property Descanso() As String
            Get
                Return ResourceManager.GetString("Descanso", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the DescansoMinimo entry for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property DescansoMinimo() As String
            Get
                Return ResourceManager.GetString("DescansoMinimo", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Resolves Descripcion, falling back to the neutral resources.
        ''' </summary>
        Friend Shared ReadOnly Property Descripcion() As String
            Get
                Return ResourceManager.GetString("Descripcion", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the DesdeFecha entry for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property DesdeFecha() As String
            Get
                Return ResourceManager.GetString("DesdeFecha", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Looks up DesdeUltimaCond through the shared manager.
        ''' </summary>
        Friend Shared ReadOnly Property DesdeUltimaCond() As String
            Get
                Return ResourceManager.GetString("DesdeUltimaCond", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the Dia entry for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property Dia() As String
            Get
                Return ResourceManager.GetString("Dia", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Looks up Dis; DisPausas and Disp are separate keys.
        ''' </summary>
        Friend Shared ReadOnly Property Dis() As String
            Get
                Return ResourceManager.GetString("Dis", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the DisPausas entry for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property DisPausas() As String
            Get
                Return ResourceManager.GetString("DisPausas", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Resolves Disp, which is a different key from Dis above.
        ''' </summary>
        Friend Shared ReadOnly Property Disp() As String
            Get
                Return ResourceManager.GetString("Disp", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the Disponibilidad entry for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property Disponibilidad() As String
            Get
                Return ResourceManager.GetString("Disponibilidad", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Looks up Duracion, read again on each call.
        ''' </summary>
        Friend Shared ReadOnly Property Duracion() As String
            Get
                Return ResourceManager.GetString("Duracion", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the Empresa entry for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property Empresa() As String
            Get
                Return ResourceManager.GetString("Empresa", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Resolves ErrorLectura; this property only returns text and raises nothing itself.
        ''' </summary>
        Friend Shared ReadOnly Property ErrorLectura() As String
            Get
                Return ResourceManager.GetString("ErrorLectura", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the EstadoAviso entry for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property EstadoAviso() As String
            Get
                Return ResourceManager.GetString("EstadoAviso", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Looks up EstadoTarjeta through the shared manager.
        ''' </summary>
        Friend Shared ReadOnly Property EstadoTarjeta() As String
            Get
                Return ResourceManager.GetString("EstadoTarjeta", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the Eventos entry for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property Eventos() As String
            Get
                Return ResourceManager.GetString("Eventos", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Resolves Extraccion, falling back through parent cultures.
        ''' </summary>
        Friend Shared ReadOnly Property Extraccion() As String
            Get
                Return ResourceManager.GetString("Extraccion", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the Fecha entry; the Fecha-prefixed keys below are separate.
        ''' </summary>
        Friend Shared ReadOnly Property Fecha() As String
            Get
                Return ResourceManager.GetString("Fecha", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Looks up FechaEnvio for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property FechaEnvio() As String
            Get
                Return ResourceManager.GetString("FechaEnvio", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the FechaFin entry for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property FechaFin() As String
            Get
                Return ResourceManager.GetString("FechaFin", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Resolves FechaInicio through the shared manager.
        ''' </summary>
        Friend Shared ReadOnly Property FechaInicio() As String
            Get
                Return ResourceManager.GetString("FechaInicio", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the FechaPreaviso entry for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property FechaPreaviso() As String
            Get
                Return ResourceManager.GetString("FechaPreaviso", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Looks up FechaProxima, read again on each call.
        ''' </summary>
        Friend Shared ReadOnly Property FechaProxima() As String
            Get
                Return ResourceManager.GetString("FechaProxima", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the FechaUltima entry for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property FechaUltima() As String
            Get
                Return ResourceManager.GetString("FechaUltima", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Resolves FinLimite; Limite below is a separate key.
        ''' </summary>
        Friend Shared ReadOnly Property FinLimite() As String
            Get
                Return ResourceManager.GetString("FinLimite", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the Flota entry for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property Flota() As String
            Get
                Return ResourceManager.GetString("Flota", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the FormatoMinutos text as stored; nothing here checks or applies it.
        ''' </summary>
        Friend Shared ReadOnly Property FormatoMinutos() As String
            Get
                Return ResourceManager.GetString("FormatoMinutos", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Looks up Gravedad; the five Gravedad-suffixed keys after it are separate entries.
        ''' </summary>
        Friend Shared ReadOnly Property Gravedad() As String
            Get
                Return ResourceManager.GetString("Gravedad", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the GravedadGrave entry for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property GravedadGrave() As String
            Get
                Return ResourceManager.GetString("GravedadGrave", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Resolves GravedadLeve through the shared manager.
        ''' </summary>
        Friend Shared ReadOnly Property GravedadLeve() As String
            Get
                Return ResourceManager.GetString("GravedadLeve", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the GravedadMedia entry for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property GravedadMedia() As String
            Get
                Return ResourceManager.GetString("GravedadMedia", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Looks up GravedadMuyGrave, which is distinct from GravedadGrave.
        ''' </summary>
        Friend Shared ReadOnly Property GravedadMuyGrave() As String
            Get
                Return ResourceManager.GetString("GravedadMuyGrave", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the GravedadNinguna entry for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property GravedadNinguna() As String
            Get
                Return ResourceManager.GetString("GravedadNinguna", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Resolves HastaFecha, the counterpart key to DesdeFecha.
        ''' </summary>
        Friend Shared ReadOnly Property HastaFecha() As String
            Get
                Return ResourceManager.GetString("HastaFecha", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the HastaPrimeraCond entry for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property HastaPrimeraCond() As String
            Get
                Return ResourceManager.GetString("HastaPrimeraCond", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Looks up Hora; HoraFin and HoraInicio are separate keys.
        ''' </summary>
        Friend Shared ReadOnly Property Hora() As String
            Get
                Return ResourceManager.GetString("Hora", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the HoraFin entry for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property HoraFin() As String
            Get
                Return ResourceManager.GetString("HoraFin", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Resolves HoraInicio through the shared manager.
        ''' </summary>
        Friend Shared ReadOnly Property HoraInicio() As String
            Get
                Return ResourceManager.GetString("HoraInicio", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the HorasMuertas entry for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property HorasMuertas() As String
            Get
                Return ResourceManager.GetString("HorasMuertas", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Looks up HorasPorPausa, read again on each call.
        ''' </summary>
        Friend Shared ReadOnly Property HorasPorPausa() As String
            Get
                Return ResourceManager.GetString("HorasPorPausa", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the Importe entry for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property Importe() As String
            Get
                Return ResourceManager.GetString("Importe", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Resolves Infraccion, falling back to the neutral resources.
        ''' </summary>
        Friend Shared ReadOnly Property Infraccion() As String
            Get
                Return ResourceManager.GetString("Infraccion", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the Insercion entry for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property Insercion() As String
            Get
                Return ResourceManager.GetString("Insercion", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Looks up Jornada through the shared manager.
        ''' </summary>
        Friend Shared ReadOnly Property Jornada() As String
            Get
                Return ResourceManager.GetString("Jornada", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the Km entry; the Km-prefixed keys below are separate.
        ''' </summary>
        Friend Shared ReadOnly Property Km() As String
            Get
                Return ResourceManager.GetString("Km", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Looks up KmActual for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property KmActual() As String
            Get
                Return ResourceManager.GetString("KmActual", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the KmConductor entry for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property KmConductor() As String
            Get
                Return ResourceManager.GetString("KmConductor", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Resolves KmFin through the shared manager.
        ''' </summary>
        Friend Shared ReadOnly Property KmFin() As String
            Get
                Return ResourceManager.GetString("KmFin", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the KmInicio entry for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property KmInicio() As String
            Get
                Return ResourceManager.GetString("KmInicio", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Looks up KmSegundoConductor, which is distinct from KmConductor.
        ''' </summary>
        Friend Shared ReadOnly Property KmSegundoConductor() As String
            Get
                Return ResourceManager.GetString("KmSegundoConductor", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the KmTotal entry for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property KmTotal() As String
            Get
                Return ResourceManager.GetString("KmTotal", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Resolves KmsPreaviso; the Kms prefix differs from the Km keys above.
        ''' </summary>
        Friend Shared ReadOnly Property KmsPreaviso() As String
            Get
                Return ResourceManager.GetString("KmsPreaviso", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the KmsProxima entry for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property KmsProxima() As String
            Get
                Return ResourceManager.GetString("KmsProxima", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Looks up KmsUltima through the shared manager.
        ''' </summary>
        Friend Shared ReadOnly Property KmsUltima() As String
            Get
                Return ResourceManager.GetString("KmsUltima", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the Limite entry for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property Limite() As String
            Get
                Return ResourceManager.GetString("Limite", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Resolves Manual, read again on each call.
        ''' </summary>
        Friend Shared ReadOnly Property Manual() As String
            Get
                Return ResourceManager.GetString("Manual", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the Matricula entry for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property Matricula() As String
            Get
                Return ResourceManager.GetString("Matricula", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Looks up MaxCond for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property MaxCond() As String
            Get
                Return ResourceManager.GetString("MaxCond", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the Mes entry; Semana below is the other single-word period key.
        ''' </summary>
        Friend Shared ReadOnly Property Mes() As String
            Get
                Return ResourceManager.GetString("Mes", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Resolves Modelo through the shared manager.
        ''' </summary>
        Friend Shared ReadOnly Property Modelo() As String
            Get
                Return ResourceManager.GetString("Modelo", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the NIF entry, written exactly as the property name.
        ''' </summary>
        Friend Shared ReadOnly Property NIF() As String
            Get
                Return ResourceManager.GetString("NIF", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Looks up Nivel for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property Nivel() As String
            Get
                Return ResourceManager.GetString("Nivel", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the Nocturno entry for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property Nocturno() As String
            Get
                Return ResourceManager.GetString("Nocturno", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Resolves NumTarjeta; Tarjeta below is a separate key.
        ''' </summary>
        Friend Shared ReadOnly Property NumTarjeta() As String
            Get
                Return ResourceManager.GetString("NumTarjeta", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the Observaciones entry for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property Observaciones() As String
            Get
                Return ResourceManager.GetString("Observaciones", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the PaginaDe text as stored; any filling-in of values happens outside this
        ''' property.
        ''' </summary>
        Friend Shared ReadOnly Property PaginaDe() As String
            Get
                Return ResourceManager.GetString("PaginaDe", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Looks up Pais; PaisFin and PaisIni are separate keys.
        ''' </summary>
        Friend Shared ReadOnly Property Pais() As String
            Get
                Return ResourceManager.GetString("Pais", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the PaisFin entry for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property PaisFin() As String
            Get
                Return ResourceManager.GetString("PaisFin", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Resolves PaisIni through the shared manager.
        ''' </summary>
        Friend Shared ReadOnly Property PaisIni() As String
            Get
                Return ResourceManager.GetString("PaisIni", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the Pausa entry for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property Pausa() As String
            Get
                Return ResourceManager.GetString("Pausa", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the PeriodoDesdeHasta text unchanged; this class formats nothing.
        ''' </summary>
        Friend Shared ReadOnly Property PeriodoDesdeHasta() As String
            Get
                Return ResourceManager.GetString("PeriodoDesdeHasta", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Looks up PorcCond for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property PorcCond() As String
            Get
                Return ResourceManager.GetString("PorcCond", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the PorcDisp entry for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property PorcDisp() As String
            Get
                Return ResourceManager.GetString("PorcDisp", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Resolves PorcTrab through the shared manager.
        ''' </summary>
        Friend Shared ReadOnly Property PorcTrab() As String
            Get
                Return ResourceManager.GetString("PorcTrab", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the Ranura entry for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property Ranura() As String
            Get
                Return ResourceManager.GetString("Ranura", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Looks up RegimenConduccion, read again on each call.
        ''' </summary>
        Friend Shared ReadOnly Property RegimenConduccion() As String
            Get
                Return ResourceManager.GetString("RegimenConduccion", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the SeccionActividades entry; each Seccion key is looked up on its own.
        ''' </summary>
        Friend Shared ReadOnly Property SeccionActividades() As String
            Get
                Return ResourceManager.GetString("SeccionActividades", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Resolves SeccionDias for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property SeccionDias() As String
            Get
                Return ResourceManager.GetString("SeccionDias", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the SeccionFichero entry for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property SeccionFichero() As String
            Get
                Return ResourceManager.GetString("SeccionFichero", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Looks up SeccionInfracciones through the shared manager.
        ''' </summary>
        Friend Shared ReadOnly Property SeccionInfracciones() As String
            Get
                Return ResourceManager.GetString("SeccionInfracciones", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the SeccionInserciones entry for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property SeccionInserciones() As String
            Get
                Return ResourceManager.GetString("SeccionInserciones", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Resolves Semana, falling back through parent cultures.
        ''' </summary>
        Friend Shared ReadOnly Property Semana() As String
            Get
                Return ResourceManager.GetString("Semana", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the Si entry for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property Si() As String
            Get
                Return ResourceManager.GetString("Si", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Looks up SinAvisos; the Sin-prefixed keys are separate entries.
        ''' </summary>
        Friend Shared ReadOnly Property SinAvisos() As String
            Get
                Return ResourceManager.GetString("SinAvisos", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the SinDatos entry for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property SinDatos() As String
            Get
                Return ResourceManager.GetString("SinDatos", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Resolves SinInfracciones through the shared manager.
        ''' </summary>
        Friend Shared ReadOnly Property SinInfracciones() As String
            Get
                Return ResourceManager.GetString("SinInfracciones", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the TNoAprovechado entry, keyed exactly as the property name.
        ''' </summary>
        Friend Shared ReadOnly Property TNoAprovechado() As String
            Get
                Return ResourceManager.GetString("TNoAprovechado", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Looks up TNoProdSemana for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property TNoProdSemana() As String
            Get
                Return ResourceManager.GetString("TNoProdSemana", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the TNoProductivo entry for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property TNoProductivo() As String
            Get
                Return ResourceManager.GetString("TNoProductivo", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Resolves TProductivo, a different key from TNoProductivo.
        ''' </summary>
        Friend Shared ReadOnly Property TProductivo() As String
            Get
                Return ResourceManager.GetString("TProductivo", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the Tarjeta entry for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property Tarjeta() As String
            Get
                Return ResourceManager.GetString("Tarjeta", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Looks up Telefono; ActTelefono above is a separate key.
        ''' </summary>
        Friend Shared ReadOnly Property Telefono() As String
            Get
                Return ResourceManager.GetString("Telefono", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the Tiempo entry for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property Tiempo() As String
            Get
                Return ResourceManager.GetString("Tiempo", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Resolves TipoRevision through the shared manager.
        ''' </summary>
        Friend Shared ReadOnly Property TipoRevision() As String
            Get
                Return ResourceManager.GetString("TipoRevision", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the TituloActividades entry; each Titulo key holds its own text.
        ''' </summary>
        Friend Shared ReadOnly Property TituloActividades() As String
            Get
                Return ResourceManager.GetString("TituloActividades", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Looks up TituloAnalisisConductor for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property TituloAnalisisConductor() As String
            Get
                Return ResourceManager.GetString("TituloAnalisisConductor", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the TituloAnalisisTiempos entry for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property TituloAnalisisTiempos() As String
            Get
                Return ResourceManager.GetString("TituloAnalisisTiempos", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Resolves TituloAnalisisVehiculo through the shared manager.
        ''' </summary>
        Friend Shared ReadOnly Property TituloAnalisisVehiculo() As String
            Get
                Return ResourceManager.GetString("TituloAnalisisVehiculo", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the TituloContenidoConductor entry for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property TituloContenidoConductor() As String
            Get
                Return ResourceManager.GetString("TituloContenidoConductor", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Looks up TituloContenidoVehiculo, read again on each call.
        ''' </summary>
        Friend Shared ReadOnly Property TituloContenidoVehiculo() As String
            Get
                Return ResourceManager.GetString("TituloContenidoVehiculo", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the TituloHistoricoRevisiones entry for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property TituloHistoricoRevisiones() As String
            Get
                Return ResourceManager.GetString("TituloHistoricoRevisiones", Culture)
            End Get
        End Property

        ''' <summary>
        ''' The key is spelled TituloHoresTreballEfectives exactly, and the lookup must match that
        ''' spelling.
        ''' </summary>
        Friend Shared ReadOnly Property TituloHoresTreballEfectives() As String
            Get
                Return ResourceManager.GetString("TituloHoresTreballEfectives", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Looks up TituloIncidencies exactly as spelled.
        ''' </summary>
        Friend Shared ReadOnly Property TituloIncidencies() As String
            Get
                Return ResourceManager.GetString("TituloIncidencies", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the TituloInfraccionesDetalladas entry for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property TituloInfraccionesDetalladas() As String
            Get
                Return ResourceManager.GetString("TituloInfraccionesDetalladas", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Resolves TituloInfraccionesPorConductor through the shared manager.
        ''' </summary>
        Friend Shared ReadOnly Property TituloInfraccionesPorConductor() As String
            Get
                Return ResourceManager.GetString("TituloInfraccionesPorConductor", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the TituloInfraccionesPorGravedad entry for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property TituloInfraccionesPorGravedad() As String
            Get
                Return ResourceManager.GetString("TituloInfraccionesPorGravedad", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Looks up TituloKmsAnuales for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property TituloKmsAnuales() As String
            Get
                Return ResourceManager.GetString("TituloKmsAnuales", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the TituloKmsPerConductor entry, with the key spelled as written.
        ''' </summary>
        Friend Shared ReadOnly Property TituloKmsPerConductor() As String
            Get
                Return ResourceManager.GetString("TituloKmsPerConductor", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Resolves TituloKmsPerVehicle exactly as spelled.
        ''' </summary>
        Friend Shared ReadOnly Property TituloKmsPerVehicle() As String
            Get
                Return ResourceManager.GetString("TituloKmsPerVehicle", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the TituloProximasRevisiones entry for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property TituloProximasRevisiones() As String
            Get
                Return ResourceManager.GetString("TituloProximasRevisiones", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Looks up TituloResumenTiempos; the Efectivos key below is separate.
        ''' </summary>
        Friend Shared ReadOnly Property TituloResumenTiempos() As String
            Get
                Return ResourceManager.GetString("TituloResumenTiempos", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the TituloResumenTiemposEfectivos entry for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property TituloResumenTiemposEfectivos() As String
            Get
                Return ResourceManager.GetString("TituloResumenTiemposEfectivos", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Resolves TituloVelocidadDetallada through the shared manager.
        ''' </summary>
        Friend Shared ReadOnly Property TituloVelocidadDetallada() As String
            Get
                Return ResourceManager.GetString("TituloVelocidadDetallada", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the Total entry; the Total-prefixed keys below are separate.
        ''' </summary>
        Friend Shared ReadOnly Property Total() As String
            Get
                Return ResourceManager.GetString("Total", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Looks up TotalConductor for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property TotalConductor() As String
            Get
                Return ResourceManager.GetString("TotalConductor", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the TotalGeneral entry for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property TotalGeneral() As String
            Get
                Return ResourceManager.GetString("TotalGeneral", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Resolves TotalMes through the shared manager.
        ''' </summary>
        Friend Shared ReadOnly Property TotalMes() As String
            Get
                Return ResourceManager.GetString("TotalMes", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the TotalSemana entry for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property TotalSemana() As String
            Get
                Return ResourceManager.GetString("TotalSemana", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Looks up TotalVehiculo, read again on each call.
        ''' </summary>
        Friend Shared ReadOnly Property TotalVehiculo() As String
            Get
                Return ResourceManager.GetString("TotalVehiculo", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the Trab entry; Trabajo below is a different key.
        ''' </summary>
        Friend Shared ReadOnly Property Trab() As String
            Get
                Return ResourceManager.GetString("Trab", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Resolves Trabajo for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property Trabajo() As String
            Get
                Return ResourceManager.GetString("Trabajo", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the Valor entry for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property Valor() As String
            Get
                Return ResourceManager.GetString("Valor", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Looks up Vehiculo through the shared manager.
        ''' </summary>
        Friend Shared ReadOnly Property Vehiculo() As String
            Get
                Return ResourceManager.GetString("Vehiculo", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the VelMaxima entry; VelocidadMaxima below is a separate key.
        ''' </summary>
        Friend Shared ReadOnly Property VelMaxima() As String
            Get
                Return ResourceManager.GetString("VelMaxima", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Resolves VelMedia, distinct from VelocidadMedia.
        ''' </summary>
        Friend Shared ReadOnly Property VelMedia() As String
            Get
                Return ResourceManager.GetString("VelMedia", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the VelocidadMaxima entry for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property VelocidadMaxima() As String
            Get
                Return ResourceManager.GetString("VelocidadMaxima", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Looks up VelocidadMedia for Culture.
        ''' </summary>
        Friend Shared ReadOnly Property VelocidadMedia() As String
            Get
                Return ResourceManager.GetString("VelocidadMedia", Culture)
            End Get
        End Property

        ''' <summary>
        ''' Returns the VelocidadMinima entry. Like every property above, it gives Nothing when the
        ''' key is absent throughout the culture chain.
        ''' </summary>
        Friend Shared ReadOnly Property VelocidadMinima() As String
            Get
                Return ResourceManager.GetString("VelocidadMinima", Culture)
            End Get
        End Property

    End Class

End Namespace
