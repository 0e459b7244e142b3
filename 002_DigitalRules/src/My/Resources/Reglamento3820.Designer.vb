Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  Clase de recurso fuertemente tipado, para buscar cadenas traducidas, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class Reglamento3820
        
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("DigitalRules.Reglamento3820", GetType(Reglamento3820).Assembly)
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
        
        Friend Shared ReadOnly Property Articulo_6_1() As String
            Get
                Return ResourceManager.GetString("Articulo_6_1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Articulo_6_2() As String
            Get
                Return ResourceManager.GetString("Articulo_6_2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Articulo_6_3() As String
            Get
                Return ResourceManager.GetString("Articulo_6_3", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Articulo_7() As String
            Get
                Return ResourceManager.GetString("Articulo_7", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Articulo_8_1() As String
            Get
                Return ResourceManager.GetString("Articulo_8_1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Articulo_8_2() As String
            Get
                Return ResourceManager.GetString("Articulo_8_2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Articulo_8_3() As String
            Get
                Return ResourceManager.GetString("Articulo_8_3", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
