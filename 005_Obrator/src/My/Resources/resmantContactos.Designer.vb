Option Strict On
Option Explicit On


Namespace My.Resources
    
    '<summary>
    '  A strongly-typed resource class, for looking up localized strings, etc.
    '</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Public Class resmantContactos
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Friend Sub New()
            MyBase.New
        End Sub
        
        '<summary>
        '  Returns the cached ResourceManager instance used by this class.
        '</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Obrator.resmantContactos", GetType(resmantContactos).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '<summary>
        '  Overrides the current thread's CurrentUICulture property for all
        '  resource lookups using this strongly typed resource class.
        '</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        '<summary>
        '  Looks up a localized string similar to ¿Desea eliminar {{0}} contactos?.
        '</summary>
        Public Shared ReadOnly Property ConfirmacionEliminacionContactosFormat() As String
            Get
                Return ResourceManager.GetString("ConfirmacionEliminacionContactosFormat", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string similar to No se ha podido eliminar el contacto..
        '</summary>
        Public Shared ReadOnly Property ErrorEliminar() As String
            Get
                Return ResourceManager.GetString("ErrorEliminar", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string similar to El nombre del contacto no es válido..
        '</summary>
        Public Shared ReadOnly Property NombreContactoInvalido() As String
            Get
                Return ResourceManager.GetString("NombreContactoInvalido", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string similar to El teléfono del contacto no es válido..
        '</summary>
        Public Shared ReadOnly Property TelefonoContactoInvalido() As String
            Get
                Return ResourceManager.GetString("TelefonoContactoInvalido", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
