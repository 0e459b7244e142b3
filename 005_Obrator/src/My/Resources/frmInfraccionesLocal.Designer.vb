Option Compare Text

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class frmInfraccionesLocal
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Friend Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Obrator.frmInfraccionesLocal", GetType(frmInfraccionesLocal).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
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
        
        Friend Shared ReadOnly Property AxisX_Tittle() As String
            Get
                Return ResourceManager.GetString("AxisX_Tittle", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AxisY_Tittle() As String
            Get
                Return ResourceManager.GetString("AxisY_Tittle", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Infraccion_Grave() As String
            Get
                Return ResourceManager.GetString("Infraccion_Grave", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Infraccion_Incidencia() As String
            Get
                Return ResourceManager.GetString("Infraccion_Incidencia", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Infraccion_Leve() As String
            Get
                Return ResourceManager.GetString("Infraccion_Leve", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Infraccion_Muy_Grave() As String
            Get
                Return ResourceManager.GetString("Infraccion_Muy_Grave", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MesDies() As String
            Get
                Return ResourceManager.GetString("MesDies", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sancioConduccioLinia1() As String
            Get
                Return ResourceManager.GetString("sancioConduccioLinia1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sancioConduccioLinia2() As String
            Get
                Return ResourceManager.GetString("sancioConduccioLinia2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sancioDescansLinia1() As String
            Get
                Return ResourceManager.GetString("sancioDescansLinia1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sancioDescansLinia2() As String
            Get
                Return ResourceManager.GetString("sancioDescansLinia2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sancioHores() As String
            Get
                Return ResourceManager.GetString("sancioHores", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sancioKms() As String
            Get
                Return ResourceManager.GetString("sancioKms", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sancioVelocitatLinia1() As String
            Get
                Return ResourceManager.GetString("sancioVelocitatLinia1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ToolTip() As String
            Get
                Return ResourceManager.GetString("ToolTip", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property UnDia() As String
            Get
                Return ResourceManager.GetString("UnDia", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
