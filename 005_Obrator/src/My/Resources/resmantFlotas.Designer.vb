Option Strict Off
Option Explicit On

Imports System

Namespace My.Resources
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
     System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Class resmantFlotas
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        Friend Sub New()
            MyBase.New()
        End Sub
        
        '<summary>
        '  Returns the cached ResourceManager instance used by this class.
        '</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Obrator.resmantFlotas", GetType(resmantFlotas).Assembly)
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
            Set(ByVal Value As Global.System.Globalization.CultureInfo)
                resourceCulture = Value
            End Set
        End Property
        
        Public Shared ReadOnly Property ConductorInvalido() As String
            Get
                Return ResourceManager.GetString("ConductorInvalido", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property ConexionIncorrecta() As String
            Get
                Return ResourceManager.GetString("ConexionIncorrecta", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property ConfirmacionEliminacionFlotasFormat() As String
            Get
                Return ResourceManager.GetString("ConfirmacionEliminacionFlotasFormat", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property ConfirmDelFlota() As String
            Get
                Return ResourceManager.GetString("ConfirmDelFlota", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property ContraseñaIncorrecta() As String
            Get
                Return ResourceManager.GetString("ContraseñaIncorrecta", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property DelFlota() As String
            Get
                Return ResourceManager.GetString("DelFlota", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property ErrorEliminar() As String
            Get
                Return ResourceManager.GetString("ErrorEliminar", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property ExistCodi() As String
            Get
                Return ResourceManager.GetString("ExistCodi", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property ExistNom() As String
            Get
                Return ResourceManager.GetString("ExistNom", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property NombreFlotaInvalido() As String
            Get
                Return ResourceManager.GetString("NombreFlotaInvalido", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property NotFull() As String
            Get
                Return ResourceManager.GetString("NotFull", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property ServidorFTPIncorrecto() As String
            Get
                Return ResourceManager.GetString("ServidorFTPIncorrecto", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property SinEstablecerConexionConfiguracion() As String
            Get
                Return ResourceManager.GetString("SinEstablecerConexionConfiguracion", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property SinEstablecerConexionMotivo() As String
            Get
                Return ResourceManager.GetString("SinEstablecerConexionMotivo", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property TextError() As String
            Get
                Return ResourceManager.GetString("TextError", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property UsuarioIncorrecto() As String
            Get
                Return ResourceManager.GetString("UsuarioIncorrecto", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
