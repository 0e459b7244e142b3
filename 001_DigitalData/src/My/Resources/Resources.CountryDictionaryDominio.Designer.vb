Namespace My.Resources
    
    '''<summary>
    '''  Clase de recurso fuertemente tipado, para buscar cadenas traducidas, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Class Country
        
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
        Public Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("DigitalData.Country", GetType(Country).Assembly)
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
        Public Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Public Shared ReadOnly Property Pais_001() As String
            Get
                Return ResourceManager.GetString("Pais_001", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_002() As String
            Get
                Return ResourceManager.GetString("Pais_002", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_003() As String
            Get
                Return ResourceManager.GetString("Pais_003", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_004() As String
            Get
                Return ResourceManager.GetString("Pais_004", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_005() As String
            Get
                Return ResourceManager.GetString("Pais_005", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_006() As String
            Get
                Return ResourceManager.GetString("Pais_006", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_007() As String
            Get
                Return ResourceManager.GetString("Pais_007", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_008() As String
            Get
                Return ResourceManager.GetString("Pais_008", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_009() As String
            Get
                Return ResourceManager.GetString("Pais_009", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_010() As String
            Get
                Return ResourceManager.GetString("Pais_010", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_011() As String
            Get
                Return ResourceManager.GetString("Pais_011", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_012() As String
            Get
                Return ResourceManager.GetString("Pais_012", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_013() As String
            Get
                Return ResourceManager.GetString("Pais_013", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_014() As String
            Get
                Return ResourceManager.GetString("Pais_014", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_015() As String
            Get
                Return ResourceManager.GetString("Pais_015", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_016() As String
            Get
                Return ResourceManager.GetString("Pais_016", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_017() As String
            Get
                Return ResourceManager.GetString("Pais_017", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_018() As String
            Get
                Return ResourceManager.GetString("Pais_018", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_019() As String
            Get
                Return ResourceManager.GetString("Pais_019", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_020() As String
            Get
                Return ResourceManager.GetString("Pais_020", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_021() As String
            Get
                Return ResourceManager.GetString("Pais_021", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_022() As String
            Get
                Return ResourceManager.GetString("Pais_022", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_023() As String
            Get
                Return ResourceManager.GetString("Pais_023", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_024() As String
            Get
                Return ResourceManager.GetString("Pais_024", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_025() As String
            Get
                Return ResourceManager.GetString("Pais_025", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_026() As String
            Get
                Return ResourceManager.GetString("Pais_026", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_027() As String
            Get
                Return ResourceManager.GetString("Pais_027", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_028() As String
            Get
                Return ResourceManager.GetString("Pais_028", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_029() As String
            Get
                Return ResourceManager.GetString("Pais_029", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_030() As String
            Get
                Return ResourceManager.GetString("Pais_030", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_031() As String
            Get
                Return ResourceManager.GetString("Pais_031", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_032() As String
            Get
                Return ResourceManager.GetString("Pais_032", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_033() As String
            Get
                Return ResourceManager.GetString("Pais_033", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_034() As String
            Get
                Return ResourceManager.GetString("Pais_034", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_035() As String
            Get
                Return ResourceManager.GetString("Pais_035", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_036() As String
            Get
                Return ResourceManager.GetString("Pais_036", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_037() As String
            Get
                Return ResourceManager.GetString("Pais_037", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_038() As String
            Get
                Return ResourceManager.GetString("Pais_038", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_039() As String
            Get
                Return ResourceManager.GetString("Pais_039", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_040() As String
            Get
                Return ResourceManager.GetString("Pais_040", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_041() As String
            Get
                Return ResourceManager.GetString("Pais_041", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_042() As String
            Get
                Return ResourceManager.GetString("Pais_042", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_043() As String
            Get
                Return ResourceManager.GetString("Pais_043", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_044() As String
            Get
                Return ResourceManager.GetString("Pais_044", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_045() As String
            Get
                Return ResourceManager.GetString("Pais_045", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_046() As String
            Get
                Return ResourceManager.GetString("Pais_046", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_047() As String
            Get
                Return ResourceManager.GetString("Pais_047", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_048() As String
            Get
                Return ResourceManager.GetString("Pais_048", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_049() As String
            Get
                Return ResourceManager.GetString("Pais_049", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_050() As String
            Get
                Return ResourceManager.GetString("Pais_050", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_051() As String
            Get
                Return ResourceManager.GetString("Pais_051", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_052() As String
            Get
                Return ResourceManager.GetString("Pais_052", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_053() As String
            Get
                Return ResourceManager.GetString("Pais_053", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_054() As String
            Get
                Return ResourceManager.GetString("Pais_054", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_055() As String
            Get
                Return ResourceManager.GetString("Pais_055", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_056() As String
            Get
                Return ResourceManager.GetString("Pais_056", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_057() As String
            Get
                Return ResourceManager.GetString("Pais_057", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_058() As String
            Get
                Return ResourceManager.GetString("Pais_058", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_059() As String
            Get
                Return ResourceManager.GetString("Pais_059", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_060() As String
            Get
                Return ResourceManager.GetString("Pais_060", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_061() As String
            Get
                Return ResourceManager.GetString("Pais_061", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_062() As String
            Get
                Return ResourceManager.GetString("Pais_062", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_063() As String
            Get
                Return ResourceManager.GetString("Pais_063", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_064() As String
            Get
                Return ResourceManager.GetString("Pais_064", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_065() As String
            Get
                Return ResourceManager.GetString("Pais_065", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_066() As String
            Get
                Return ResourceManager.GetString("Pais_066", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_067() As String
            Get
                Return ResourceManager.GetString("Pais_067", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_068() As String
            Get
                Return ResourceManager.GetString("Pais_068", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_069() As String
            Get
                Return ResourceManager.GetString("Pais_069", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_070() As String
            Get
                Return ResourceManager.GetString("Pais_070", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_071() As String
            Get
                Return ResourceManager.GetString("Pais_071", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_072() As String
            Get
                Return ResourceManager.GetString("Pais_072", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_073() As String
            Get
                Return ResourceManager.GetString("Pais_073", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_074() As String
            Get
                Return ResourceManager.GetString("Pais_074", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_075() As String
            Get
                Return ResourceManager.GetString("Pais_075", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_076() As String
            Get
                Return ResourceManager.GetString("Pais_076", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_077() As String
            Get
                Return ResourceManager.GetString("Pais_077", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_078() As String
            Get
                Return ResourceManager.GetString("Pais_078", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_079() As String
            Get
                Return ResourceManager.GetString("Pais_079", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_080() As String
            Get
                Return ResourceManager.GetString("Pais_080", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_081() As String
            Get
                Return ResourceManager.GetString("Pais_081", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_082() As String
            Get
                Return ResourceManager.GetString("Pais_082", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_083() As String
            Get
                Return ResourceManager.GetString("Pais_083", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_084() As String
            Get
                Return ResourceManager.GetString("Pais_084", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_085() As String
            Get
                Return ResourceManager.GetString("Pais_085", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_086() As String
            Get
                Return ResourceManager.GetString("Pais_086", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_087() As String
            Get
                Return ResourceManager.GetString("Pais_087", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_088() As String
            Get
                Return ResourceManager.GetString("Pais_088", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_089() As String
            Get
                Return ResourceManager.GetString("Pais_089", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_090() As String
            Get
                Return ResourceManager.GetString("Pais_090", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_091() As String
            Get
                Return ResourceManager.GetString("Pais_091", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_092() As String
            Get
                Return ResourceManager.GetString("Pais_092", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_093() As String
            Get
                Return ResourceManager.GetString("Pais_093", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_094() As String
            Get
                Return ResourceManager.GetString("Pais_094", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_095() As String
            Get
                Return ResourceManager.GetString("Pais_095", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_096() As String
            Get
                Return ResourceManager.GetString("Pais_096", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_097() As String
            Get
                Return ResourceManager.GetString("Pais_097", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_098() As String
            Get
                Return ResourceManager.GetString("Pais_098", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_099() As String
            Get
                Return ResourceManager.GetString("Pais_099", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_100() As String
            Get
                Return ResourceManager.GetString("Pais_100", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_101() As String
            Get
                Return ResourceManager.GetString("Pais_101", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_102() As String
            Get
                Return ResourceManager.GetString("Pais_102", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_103() As String
            Get
                Return ResourceManager.GetString("Pais_103", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_104() As String
            Get
                Return ResourceManager.GetString("Pais_104", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_105() As String
            Get
                Return ResourceManager.GetString("Pais_105", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_106() As String
            Get
                Return ResourceManager.GetString("Pais_106", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_107() As String
            Get
                Return ResourceManager.GetString("Pais_107", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_108() As String
            Get
                Return ResourceManager.GetString("Pais_108", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_109() As String
            Get
                Return ResourceManager.GetString("Pais_109", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_110() As String
            Get
                Return ResourceManager.GetString("Pais_110", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_111() As String
            Get
                Return ResourceManager.GetString("Pais_111", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_112() As String
            Get
                Return ResourceManager.GetString("Pais_112", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_113() As String
            Get
                Return ResourceManager.GetString("Pais_113", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_114() As String
            Get
                Return ResourceManager.GetString("Pais_114", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_115() As String
            Get
                Return ResourceManager.GetString("Pais_115", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_116() As String
            Get
                Return ResourceManager.GetString("Pais_116", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_117() As String
            Get
                Return ResourceManager.GetString("Pais_117", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_118() As String
            Get
                Return ResourceManager.GetString("Pais_118", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_119() As String
            Get
                Return ResourceManager.GetString("Pais_119", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_120() As String
            Get
                Return ResourceManager.GetString("Pais_120", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_121() As String
            Get
                Return ResourceManager.GetString("Pais_121", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_122() As String
            Get
                Return ResourceManager.GetString("Pais_122", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_123() As String
            Get
                Return ResourceManager.GetString("Pais_123", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_124() As String
            Get
                Return ResourceManager.GetString("Pais_124", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_125() As String
            Get
                Return ResourceManager.GetString("Pais_125", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_126() As String
            Get
                Return ResourceManager.GetString("Pais_126", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_127() As String
            Get
                Return ResourceManager.GetString("Pais_127", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_128() As String
            Get
                Return ResourceManager.GetString("Pais_128", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_129() As String
            Get
                Return ResourceManager.GetString("Pais_129", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_130() As String
            Get
                Return ResourceManager.GetString("Pais_130", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_131() As String
            Get
                Return ResourceManager.GetString("Pais_131", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_132() As String
            Get
                Return ResourceManager.GetString("Pais_132", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_133() As String
            Get
                Return ResourceManager.GetString("Pais_133", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_134() As String
            Get
                Return ResourceManager.GetString("Pais_134", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_135() As String
            Get
                Return ResourceManager.GetString("Pais_135", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_136() As String
            Get
                Return ResourceManager.GetString("Pais_136", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_137() As String
            Get
                Return ResourceManager.GetString("Pais_137", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_138() As String
            Get
                Return ResourceManager.GetString("Pais_138", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Pais_139() As String
            Get
                Return ResourceManager.GetString("Pais_139", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
Namespace My.Resources
    
    '''<summary>
    '''  Clase de recurso fuertemente tipado, para buscar cadenas traducidas, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class Dictionary
        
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("DigitalData.Dictionary", GetType(Dictionary).Assembly)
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
        
        Friend Shared ReadOnly Property Cancelado() As String
            Get
                Return ResourceManager.GetString("Cancelado", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ClienteNoValido() As String
            Get
                Return ResourceManager.GetString("ClienteNoValido", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ClienteSinSaldo() As String
            Get
                Return ResourceManager.GetString("ClienteSinSaldo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DescargasVehiculoConductor() As String
            Get
                Return ResourceManager.GetString("DescargasVehiculoConductor", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DescargaTarjeta() As String
            Get
                Return ResourceManager.GetString("DescargaTarjeta", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DescargaVehiculo() As String
            Get
                Return ResourceManager.GetString("DescargaVehiculo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EnColaDeEnvio() As String
            Get
                Return ResourceManager.GetString("EnColaDeEnvio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Enviado() As String
            Get
                Return ResourceManager.GetString("Enviado", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Enviandose() As String
            Get
                Return ResourceManager.GetString("Enviandose", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EnviarA() As String
            Get
                Return ResourceManager.GetString("EnviarA", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EnviarAContactoFlota() As String
            Get
                Return ResourceManager.GetString("EnviarAContactoFlota", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EnviarAlConductorVehiculo() As String
            Get
                Return ResourceManager.GetString("EnviarAlConductorVehiculo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EnviarAlResponsable() As String
            Get
                Return ResourceManager.GetString("EnviarAlResponsable", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EnvioNotifEntregaAgrupadoUltimosAvisosPorDestinatario() As String
            Get
                Return ResourceManager.GetString("EnvioNotifEntregaAgrupadoUltimosAvisosPorDestinatario", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EnvioNotifEntregaPorCadaAvisoRecibidoPorDestinatario() As String
            Get
                Return ResourceManager.GetString("EnvioNotifEntregaPorCadaAvisoRecibidoPorDestinatario", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorText() As String
            Get
                Return ResourceManager.GetString("ErrorText", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorVerificacion() As String
            Get
                Return ResourceManager.GetString("ErrorVerificacion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FinalizadoKo() As String
            Get
                Return ResourceManager.GetString("FinalizadoKo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FinalizadoOk() As String
            Get
                Return ResourceManager.GetString("FinalizadoOk", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FueraServicio() As String
            Get
                Return ResourceManager.GetString("FueraServicio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NoDefinido() As String
            Get
                Return ResourceManager.GetString("NoDefinido", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NoEnviar() As String
            Get
                Return ResourceManager.GetString("NoEnviar", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NoEnviarAvisos() As String
            Get
                Return ResourceManager.GetString("NoEnviarAvisos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RevisionKmsFormat() As String
            Get
                Return ResourceManager.GetString("RevisionKmsFormat", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RevisionPeriodicaFormat() As String
            Get
                Return ResourceManager.GetString("RevisionPeriodicaFormat", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SinCateogria() As String
            Get
                Return ResourceManager.GetString("SinCateogria", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SinEstadoDefinido() As String
            Get
                Return ResourceManager.GetString("SinEstadoDefinido", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SinModelo() As String
            Get
                Return ResourceManager.GetString("SinModelo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SinModo() As String
            Get
                Return ResourceManager.GetString("SinModo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Verificado() As String
            Get
                Return ResourceManager.GetString("Verificado", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
Namespace My.Resources
    
    '''<summary>
    '''  Clase de recurso fuertemente tipado, para buscar cadenas traducidas, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class Dominio
        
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("DigitalData.Dominio", GetType(Dominio).Assembly)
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
        
        Friend Shared ReadOnly Property Cancelado() As String
            Get
                Return ResourceManager.GetString("Cancelado", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ConductorDescargaTarjetaFormat() As String
            Get
                Return ResourceManager.GetString("ConductorDescargaTarjetaFormat", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ConErrores() As String
            Get
                Return ResourceManager.GetString("ConErrores", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ContactoFlotaSinCorreoEEnvioNotifEntrega() As String
            Get
                Return ResourceManager.GetString("ContactoFlotaSinCorreoEEnvioNotifEntrega", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ContactoFlotaSinTelefonoValidoNotifEntrega() As String
            Get
                Return ResourceManager.GetString("ContactoFlotaSinTelefonoValidoNotifEntrega", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ContactoSinTelefono() As String
            Get
                Return ResourceManager.GetString("ContactoSinTelefono", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ContactoSinTelefonoNiCorreoE() As String
            Get
                Return ResourceManager.GetString("ContactoSinTelefonoNiCorreoE", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EnColaEnvio() As String
            Get
                Return ResourceManager.GetString("EnColaEnvio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Entregado() As String
            Get
                Return ResourceManager.GetString("Entregado", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Enviado() As String
            Get
                Return ResourceManager.GetString("Enviado", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EnvioNotifAFechaFormat() As String
            Get
                Return ResourceManager.GetString("EnvioNotifAFechaFormat", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EnvioNotifCancel() As String
            Get
                Return ResourceManager.GetString("EnvioNotifCancel", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EnvioProgramadoParaFechaFormat() As String
            Get
                Return ResourceManager.GetString("EnvioProgramadoParaFechaFormat", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EnvioSMSInmediato() As String
            Get
                Return ResourceManager.GetString("EnvioSMSInmediato", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property KmsProxRevMayorKmsPreaviso() As String
            Get
                Return ResourceManager.GetString("KmsProxRevMayorKmsPreaviso", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MatriculaConductorDescargaFormat() As String
            Get
                Return ResourceManager.GetString("MatriculaConductorDescargaFormat", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MatriculaDescargaVehiculoFormat() As String
            Get
                Return ResourceManager.GetString("MatriculaDescargaVehiculoFormat", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MensajeNotifNoSeEnvia() As String
            Get
                Return ResourceManager.GetString("MensajeNotifNoSeEnvia", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NoPuedeEliminar() As String
            Get
                Return ResourceManager.GetString("NoPuedeEliminar", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NotificadoAFechaFormat() As String
            Get
                Return ResourceManager.GetString("NotificadoAFechaFormat", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PendienteEnviar() As String
            Get
                Return ResourceManager.GetString("PendienteEnviar", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PendienteEnvio() As String
            Get
                Return ResourceManager.GetString("PendienteEnvio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PendienteNotificarAFormat() As String
            Get
                Return ResourceManager.GetString("PendienteNotificarAFormat", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RevisionPeriodicaFormat() As String
            Get
                Return ResourceManager.GetString("RevisionPeriodicaFormat", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RevisionPorDistanciaNKmsFormat() As String
            Get
                Return ResourceManager.GetString("RevisionPorDistanciaNKmsFormat", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RevisionPorDistYTiempoKmsFormat() As String
            Get
                Return ResourceManager.GetString("RevisionPorDistYTiempoKmsFormat", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RevisionPorHorasFormat() As String
            Get
                Return ResourceManager.GetString("RevisionPorHorasFormat", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RevisionPorKmtrsFormat() As String
            Get
                Return ResourceManager.GetString("RevisionPorKmtrsFormat", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RevisionPorTiempoKmsFormat() As String
            Get
                Return ResourceManager.GetString("RevisionPorTiempoKmsFormat", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RevisionTexto() As String
            Get
                Return ResourceManager.GetString("RevisionTexto", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SinEnvioNotif() As String
            Get
                Return ResourceManager.GetString("SinEnvioNotif", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SinEnvioPorCorreoE() As String
            Get
                Return ResourceManager.GetString("SinEnvioPorCorreoE", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SinMarca() As String
            Get
                Return ResourceManager.GetString("SinMarca", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SinModelo() As String
            Get
                Return ResourceManager.GetString("SinModelo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SinNotificacion() As String
            Get
                Return ResourceManager.GetString("SinNotificacion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TiempoProxRevMayorTiempoPreaviso() As String
            Get
                Return ResourceManager.GetString("TiempoProxRevMayorTiempoPreaviso", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property VehiculoConMatriculaFormat() As String
            Get
                Return ResourceManager.GetString("VehiculoConMatriculaFormat", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property WarningErrorGenerarAvisoFormat() As String
            Get
                Return ResourceManager.GetString("WarningErrorGenerarAvisoFormat", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
