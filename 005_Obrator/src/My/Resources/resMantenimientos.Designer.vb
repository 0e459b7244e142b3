Option Strict Off
Option Explicit On

Imports System

Namespace My.Resources
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
     System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class resMantenimientos
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        Friend Sub New()
            MyBase.New()
        End Sub
        
        '<summary>
        '  Returns the cached ResourceManager instance used by this class.
        '</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Obrator.resMantenimientos", GetType(resMantenimientos).Assembly)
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
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal Value As Global.System.Globalization.CultureInfo)
                resourceCulture = Value
            End Set
        End Property
        
        Friend Shared ReadOnly Property AvisosPendientesEnvioSinCiertasModificaciones() As String
            Get
                Return ResourceManager.GetString("AvisosPendientesEnvioSinCiertasModificaciones", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AvisosPendientesEnvioSinCiertasNotificaciones() As String
            Get
                Return ResourceManager.GetString("AvisosPendientesEnvioSinCiertasNotificaciones", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CorreoEInvalido() As String
            Get
                Return ResourceManager.GetString("CorreoEInvalido", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EnvioAvisosTelefonoFormat() As String
            Get
                Return ResourceManager.GetString("EnvioAvisosTelefonoFormat", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorEliminar() As String
            Get
                Return ResourceManager.GetString("ErrorEliminar", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorValidacion() As String
            Get
                Return ResourceManager.GetString("ErrorValidacion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property OpcionRequiereTelefonoBuzon() As String
            Get
                Return ResourceManager.GetString("OpcionRequiereTelefonoBuzon", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TelefonoContactoInvalido() As String
            Get
                Return ResourceManager.GetString("TelefonoContactoInvalido", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
