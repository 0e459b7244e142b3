' Exposes the strings of the DigitalData.Errors resource set through shared read-only properties,
' each fetching the entry whose key equals the property name. ResourceManager builds the
' underlying manager on first use, and every later property read reuses it. Culture is shared
' state that every lookup and every Format helper reads. Leaving Culture as Nothing lets the
' resource manager fall back to the current UI culture for lookups, and lets String.Format use the
' current culture. The Format helpers read an entry and fill its placeholders, so those entries
' must hold matching {0} and {1} markers.
Namespace My.Resources

    ''' <summary>
    ''' Marked as non-user code, so the debugger steps over these members by default; the class
    ''' cannot be inherited and, with the private constructor, is never instantiated.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("DMKSoftware.CodeGenerators.Tools.StronglyTypedResourceBuilderEx", "2.0.0.0"), _
     System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Public NotInheritable Class Errors

        ''' <summary>
        ''' Cached manager, Nothing until ResourceManager is first read; all property getters go
        ''' through that property rather than reading this field.
        ''' </summary>
        Private Shared _resourceManager As System.Resources.ResourceManager

        ''' <summary>
        ''' Culture passed to every GetString and String.Format call here; it stays Nothing unless
        ''' Culture is set.
        ''' </summary>
        Private Shared _resourceCulture As System.Globalization.CultureInfo

        ''' <summary>
        ''' Private so the class is used only through its shared members.
        ''' </summary>
        Private Sub New()
        End Sub

        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Shared ReadOnly Property ResourceManager() As System.Resources.ResourceManager
            Get
                ' Lazy creation: the first read builds the manager for base name
                ' DigitalData.Errors in this assembly, and later reads return the same instance.
                ' Building through a local before assigning means the field only ever holds a
                ' fully constructed manager.
                If Object.ReferenceEquals(Errors._resourceManager, Nothing) Then
                    Dim temp As System.Resources.ResourceManager = New System.Resources.ResourceManager("DigitalData.Errors", GetType(Errors).Assembly)
                    Errors._resourceManager = temp
                End If
                Return Errors._resourceManager
            End Get
        End Property

        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Shared Property Culture() As System.Globalization.CultureInfo
            Get
                Return Errors._resourceCulture
            End Get
            Set(ByVal value As System.Globalization.CultureInfo)
                ' Setting this changes the language of every later read across the whole process,
                ' since the field is shared and not per caller; strings already returned are not
                ' affected.
                Errors._resourceCulture = value
            End Set
        End Property

        Public Shared ReadOnly Property Apellidos() As String
            Get
                ' Each getter performs a fresh lookup rather than caching the text, so a Culture
                ' change is seen on the next read; when the resource set has no entry for the key,
                ' GetString returns Nothing rather than raising an error.
                Return Errors.ResourceManager.GetString("Apellidos", Errors._resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property CampoEnBlanco() As String
            Get
                Return Errors.ResourceManager.GetString("CampoEnBlanco", Errors._resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property CorreoE() As String
            Get
                Return Errors.ResourceManager.GetString("CorreoE", Errors._resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property NumeroTelefono() As String
            Get
                Return Errors.ResourceManager.GetString("NumeroTelefono", Errors._resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property CampoVacio() As String
            Get
                ' Read as the format string by CampoVacioFormat, so its text is expected to carry
                ' a {0} placeholder.
                Return Errors.ResourceManager.GetString("CampoVacio", Errors._resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FechaEntrada() As String
            Get
                Return Errors.ResourceManager.GetString("FechaEntrada", Errors._resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FechaIncorrecta() As String
            Get
                ' Used as the template of FechaIncorrectaFormat; any placeholder beyond {0} would
                ' make that call throw FormatException.
                Return Errors.ResourceManager.GetString("FechaIncorrecta", Errors._resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FechaNacimiento() As String
            Get
                Return Errors.ResourceManager.GetString("FechaNacimiento", Errors._resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FechaSalida() As String
            Get
                Return Errors.ResourceManager.GetString("FechaSalida", Errors._resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FicheroIncorrecto() As String
            Get
                Return Errors.ResourceManager.GetString("FicheroIncorrecto", Errors._resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FicheroNoFirmado() As String
            Get
                Return Errors.ResourceManager.GetString("FicheroNoFirmado", Errors._resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FicheroSinInformacion() As String
            Get
                Return Errors.ResourceManager.GetString("FicheroSinInformacion", Errors._resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FicheroYaIntegrado() As String
            Get
                Return Errors.ResourceManager.GetString("FicheroYaIntegrado", Errors._resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FormatoNoReconocido() As String
            Get
                Return Errors.ResourceManager.GetString("FormatoNoReconocido", Errors._resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property GrabacionIncorrecta() As String
            Get
                Return Errors.ResourceManager.GetString("GrabacionIncorrecta", Errors._resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property NoneCompanyLock() As String
            Get
                Return Errors.ResourceManager.GetString("NoneCompanyLock", Errors._resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ManyCompanyLock() As String
            Get
                Return Errors.ResourceManager.GetString("ManyCompanyLock", Errors._resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property UnlockedCompanyLock() As String
            Get
                Return Errors.ResourceManager.GetString("UnlockedCompanyLock", Errors._resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property LongitudIncorrecta() As String
            Get
                ' Template for LongitudIncorrectaFormat, which supplies two arguments, so the text
                ' may use both {0} and {1}.
                Return Errors.ResourceManager.GetString("LongitudIncorrecta", Errors._resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property MarcaYModeloRepetidos() As String
            Get
                Return Errors.ResourceManager.GetString("MarcaYModeloRepetidos", Errors._resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Matricula() As String
            Get
                Return Errors.ResourceManager.GetString("Matricula", Errors._resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property MatriculaRepetida() As String
            Get
                Return Errors.ResourceManager.GetString("MatriculaRepetida", Errors._resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Nombre() As String
            Get
                Return Errors.ResourceManager.GetString("Nombre", Errors._resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property NumeroTarjeta() As String
            Get
                Return Errors.ResourceManager.GetString("NumeroTarjeta", Errors._resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property NumeroTarjetaRepetido() As String
            Get
                Return Errors.ResourceManager.GetString("NumeroTarjetaRepetido", Errors._resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TarjetaInexistente() As String
            Get
                Return Errors.ResourceManager.GetString("TarjetaInexistente", Errors._resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TipoTarjetaIncorrecto() As String
            Get
                Return Errors.ResourceManager.GetString("TipoTarjetaIncorrecto", Errors._resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property VehiculoInexistente() As String
            Get
                Return Errors.ResourceManager.GetString("VehiculoInexistente", Errors._resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ErrorMoverFichero() As String
            Get
                Return Errors.ResourceManager.GetString("ErrorMoverFichero", Errors._resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TipoFicheroInvalido() As String
            Get
                Return Errors.ResourceManager.GetString("TipoFicheroInvalido", Errors._resourceCulture)
            End Get
        End Property

        Public Shared Function CampoVacioFormat(ByVal arg0 As Object) As String

            ' Wraps arg0 in a one-element array (New Object(0) declares upper bound 0) and formats
            ' CampoVacio with the shared culture; if that entry is missing, the format string is
            ' Nothing and String.Format throws ArgumentNullException.
            Return String.Format(Errors._resourceCulture, Errors.CampoVacio, New Object(0) {arg0})

        End Function

        Public Shared Function FechaIncorrectaFormat(ByVal arg0 As Object) As String

            ' Same pattern as CampoVacioFormat, applied to FechaIncorrecta; an argument of Nothing
            ' is formatted as an empty string in {0}.
            Return String.Format(Errors._resourceCulture, Errors.FechaIncorrecta, New Object(0) {arg0})

        End Function

        Public Shared Function LongitudIncorrectaFormat(ByVal arg0 As Object, ByVal arg1 As Object) As String

            ' New Object(1) has upper bound 1, giving two slots: arg0 fills {0} and arg1 fills
            ' {1}. For example, with a template containing both markers,
            ' LongitudIncorrectaFormat("Nombre", 20) substitutes "Nombre" and "20"; a {2} marker
            ' would raise FormatException.
            Return String.Format(Errors._resourceCulture, Errors.LongitudIncorrecta, New Object(1) {arg0, arg1})

        End Function

    End Class

End Namespace
