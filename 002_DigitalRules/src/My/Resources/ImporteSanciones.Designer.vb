Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  Clase de recurso fuertemente tipado, para buscar cadenas traducidas, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class ImporteSanciones
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Friend Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  Devuelve la instancia de ResourceManager almacenada en caché utilizada por esta clase.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("DigitalRules.ImporteSanciones", GetType(ImporteSanciones).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Reemplaza la propiedad CurrentUICulture del subproceso actual para todas las
        '''  búsquedas de recursos mediante esta clase de recurso fuertemente tipado.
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
        
        Friend Shared ReadOnly Property Grave() As String
            Get
                Return ResourceManager.GetString("Grave", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Immobilize() As String
            Get
                Return ResourceManager.GetString("Immobilize", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Immobilize30Km() As String
            Get
                Return ResourceManager.GetString("Immobilize30Km", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Incidencia() As String
            Get
                Return ResourceManager.GetString("Incidencia", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Leve() As String
            Get
                Return ResourceManager.GetString("Leve", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Muy_Grave() As String
            Get
                Return ResourceManager.GetString("Muy_Grave", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NoImmobilize() As String
            Get
                Return ResourceManager.GetString("NoImmobilize", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NoSanction() As String
            Get
                Return ResourceManager.GetString("NoSanction", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
