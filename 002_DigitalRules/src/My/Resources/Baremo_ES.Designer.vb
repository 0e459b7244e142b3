Option Strict On
Option Explicit On


Namespace My.Resources
    
    '''<summary>
    '''  Clase de recurso fuertemente tipado, para buscar cadenas traducidas, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("DMKSoftware.CodeGenerators.Tools.StronglyTypedResourceBuilderEx", "2.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public NotInheritable Class Baremo_ES

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Private Sub New()
        End Sub

        '''<summary>
        '''  Devuelve la instancia de ResourceManager almacenada en caché utilizada por esta clase.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("DigitalRules.Baremo_ES", GetType(Baremo_ES).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Reemplaza la propiedad CurrentUICulture del subproceso actual para todas las
        '''  búsquedas de recursos mediante esta clase de recurso fuertemente tipado.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Public Shared ReadOnly Property CA01_Article() As String
            Get
                Return ResourceManager.GetString("CA01_Article", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property CA01_Norma() As String
            Get
                Return ResourceManager.GetString("CA01_Norma", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property CA02_Article() As String
            Get
                Return ResourceManager.GetString("CA02_Article", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property CA02_Norma() As String
            Get
                Return ResourceManager.GetString("CA02_Norma", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property CA03_Article() As String
            Get
                Return ResourceManager.GetString("CA03_Article", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property CA03_Norma() As String
            Get
                Return ResourceManager.GetString("CA03_Norma", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Immobilize() As String
            Get
                Return ResourceManager.GetString("Immobilize", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Immobilize30Km() As String
            Get
                Return ResourceManager.GetString("Immobilize30Km", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property NoImmobilize() As String
            Get
                Return ResourceManager.GetString("NoImmobilize", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property NoSanction() As String
            Get
                Return ResourceManager.GetString("NoSanction", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
