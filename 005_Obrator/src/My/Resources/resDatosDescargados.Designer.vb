Option Strict On
Option Explicit On


Namespace My.Resources
    
    '<summary>
    '  A strongly-typed resource class, for looking up localized strings, etc.
    '</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Public Class resDatosDescargados
        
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Obrator.resDatosDescargados", GetType(resDatosDescargados).Assembly)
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
        '  Looks up a localized string similar to Con datos del {{0}} al {{1}}.
        '</summary>
        Public Shared ReadOnly Property ConDatos() As String
            Get
                Return ResourceManager.GetString("ConDatos", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string similar to Descarga del {{0}}.
        '</summary>
        Public Shared ReadOnly Property Descarga() As String
            Get
                Return ResourceManager.GetString("Descarga", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string similar to No se puede ampliar a una fecha anterior..
        '</summary>
        Public Shared ReadOnly Property NoPuedeAlargarFechaInferior() As String
            Get
                Return ResourceManager.GetString("NoPuedeAlargarFechaInferior", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string similar to Con datos.
        '</summary>
        Public Shared ReadOnly Property RepConDatos() As String
            Get
                Return ResourceManager.GetString("RepConDatos", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string similar to Sin datos.
        '</summary>
        Public Shared ReadOnly Property RepSinDatos() As String
            Get
                Return ResourceManager.GetString("RepSinDatos", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string similar to Sin datos del {{0}} al {{1}}.
        '</summary>
        Public Shared ReadOnly Property SinDatos() As String
            Get
                Return ResourceManager.GetString("SinDatos", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
