Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  Clase de recurso fuertemente tipado, para buscar cadenas traducidas, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("DMKSoftware.CodeGenerators.Tools.StronglyTypedResourceBuilderEx", "2.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public NotInheritable Class Errors
        
        Private Shared _resourceManager As Global.System.Resources.ResourceManager
        
        Private Shared _resourceCulture As Global.System.Globalization.CultureInfo
        
        Private Sub New()
        End Sub
        
        '''<summary>
        '''  Devuelve la instancia de ResourceManager almacenada en caché utilizada por esta clase.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(_resourceManager, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("DigitalTacho.Errors", GetType(Errors).Assembly)
                    _resourceManager = temp
                End If
                Return _resourceManager
            End Get
        End Property
        
        '''<summary>
        '''  Invalida la propiedad CurrentUICulture del subproceso actual para todas las
        '''  búsquedas de recursos mediante esta clase de recurso fuertemente tipado.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return _resourceCulture
            End Get
            Set
                _resourceCulture = value
            End Set
        End Property
        
        Public Shared ReadOnly Property e0001() As String
            Get
                Return ResourceManager.GetString("e0001", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property e0002() As String
            Get
                Return ResourceManager.GetString("e0002", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property e0003() As String
            Get
                Return ResourceManager.GetString("e0003", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property e0004() As String
            Get
                Return ResourceManager.GetString("e0004", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property e0005() As String
            Get
                Return ResourceManager.GetString("e0005", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property e1000() As String
            Get
                Return ResourceManager.GetString("e1000", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property e1001() As String
            Get
                Return ResourceManager.GetString("e1001", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property e1002() As String
            Get
                Return ResourceManager.GetString("e1002", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property e1003() As String
            Get
                Return ResourceManager.GetString("e1003", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property e1004() As String
            Get
                Return ResourceManager.GetString("e1004", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property e1005() As String
            Get
                Return ResourceManager.GetString("e1005", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property e1006() As String
            Get
                Return ResourceManager.GetString("e1006", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property e2001() As String
            Get
                Return ResourceManager.GetString("e2001", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property e2002() As String
            Get
                Return ResourceManager.GetString("e2002", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property e2003() As String
            Get
                Return ResourceManager.GetString("e2003", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property e2004() As String
            Get
                Return ResourceManager.GetString("e2004", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property e2005() As String
            Get
                Return ResourceManager.GetString("e2005", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property e2006() As String
            Get
                Return ResourceManager.GetString("e2006", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property e3001() As String
            Get
                Return ResourceManager.GetString("e3001", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property e3002() As String
            Get
                Return ResourceManager.GetString("e3002", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property e3003() As String
            Get
                Return ResourceManager.GetString("e3003", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property e3004() As String
            Get
                Return ResourceManager.GetString("e3004", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property e3005() As String
            Get
                Return ResourceManager.GetString("e3005", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property e4001() As String
            Get
                Return ResourceManager.GetString("e4001", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property e4002() As String
            Get
                Return ResourceManager.GetString("e4002", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property e4003() As String
            Get
                Return ResourceManager.GetString("e4003", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property e4004() As String
            Get
                Return ResourceManager.GetString("e4004", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property e4005() As String
            Get
                Return ResourceManager.GetString("e4005", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property e5000() As String
            Get
                Return ResourceManager.GetString("e5000", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property e5001() As String
            Get
                Return ResourceManager.GetString("e5001", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property e5002() As String
            Get
                Return ResourceManager.GetString("e5002", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property e5003() As String
            Get
                Return ResourceManager.GetString("e5003", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property e5004() As String
            Get
                Return ResourceManager.GetString("e5004", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property e5005() As String
            Get
                Return ResourceManager.GetString("e5005", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property e6001() As String
            Get
                Return ResourceManager.GetString("e6001", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property e6002() As String
            Get
                Return ResourceManager.GetString("e6002", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property e6003() As String
            Get
                Return ResourceManager.GetString("e6003", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property e6004() As String
            Get
                Return ResourceManager.GetString("e6004", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property e6005() As String
            Get
                Return ResourceManager.GetString("e6005", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property e6100() As String
            Get
                Return ResourceManager.GetString("e6100", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property e6101() As String
            Get
                Return ResourceManager.GetString("e6101", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property e6102() As String
            Get
                Return ResourceManager.GetString("e6102", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property e6103() As String
            Get
                Return ResourceManager.GetString("e6103", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property e6104() As String
            Get
                Return ResourceManager.GetString("e6104", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property e6105() As String
            Get
                Return ResourceManager.GetString("e6105", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property e6106() As String
            Get
                Return ResourceManager.GetString("e6106", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property e7000() As String
            Get
                Return ResourceManager.GetString("e7000", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property CheckingIntervaloIncorrecto() As String
            Get
                Return ResourceManager.GetString("CheckingIntervaloIncorrecto", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property FicheroNoValido() As String
            Get
                Return ResourceManager.GetString("FicheroNoValido", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property LongitudIncorrecta() As String
            Get
                Return ResourceManager.GetString("LongitudIncorrecta", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property SegmentoSinCapturarFormat() As String
            Get
                Return ResourceManager.GetString("SegmentoSinCapturarFormat", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property ValorXSegmentoYSinValorFormat() As String
            Get
                Return ResourceManager.GetString("ValorXSegmentoYSinValorFormat", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property MarcaFinalFicheroIncorrectaValorEsperadoFormat() As String
            Get
                Return ResourceManager.GetString("MarcaFinalFicheroIncorrectaValorEsperadoFormat", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property SegmentoXLongitudIncorectaYRangoZFormat() As String
            Get
                Return ResourceManager.GetString("SegmentoXLongitudIncorectaYRangoZFormat", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property ValorIncorrectoFormat() As String
            Get
                Return ResourceManager.GetString("ValorIncorrectoFormat", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property LongitudRegistroNTipoIncorrectaFormat() As String
            Get
                Return ResourceManager.GetString("LongitudRegistroNTipoIncorrectaFormat", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property LongitudRegistroNIncorrectaFormat() As String
            Get
                Return ResourceManager.GetString("LongitudRegistroNIncorrectaFormat", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property ItemLongitudIncorrectaFormat() As String
            Get
                Return ResourceManager.GetString("ItemLongitudIncorrectaFormat", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property TamañoIncorrecto() As String
            Get
                Return ResourceManager.GetString("TamañoIncorrecto", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property ItemTamañoIncorrectoFormat() As String
            Get
                Return ResourceManager.GetString("ItemTamañoIncorrectoFormat", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property TarjetaNoEsValorFormat() As String
            Get
                Return ResourceManager.GetString("TarjetaNoEsValorFormat", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property PosicionActualIncorrecta() As String
            Get
                Return ResourceManager.GetString("PosicionActualIncorrecta", _resourceCulture)
            End Get
        End Property
        
        Public Shared Function CheckingIntervaloIncorrectoFormat(ByVal args0 As Object, ByVal args1 As Object) As String
            Return String.Format(_resourceCulture, CheckingIntervaloIncorrecto, args0, args1)
        End Function
        
        Public Shared Function e1003Format(ByVal arg0 As Object) As String
            Return String.Format(_resourceCulture, e1003, arg0)
        End Function
        
        Public Shared Function e2001Format(ByVal arg0 As Object) As String
            Return String.Format(_resourceCulture, e2001, arg0)
        End Function
        
        Public Shared Function e2005Format(ByVal arg0 As Object) As String
            Return String.Format(_resourceCulture, e2005, arg0)
        End Function
        
        Public Shared Function e2006Format(ByVal arg0 As Object) As String
            Return String.Format(_resourceCulture, e2006, arg0)
        End Function
        
        Public Shared Function e3005Format(ByVal arg0 As Object) As String
            Return String.Format(_resourceCulture, e3005, arg0)
        End Function
        
        Public Shared Function e4002Format(ByVal arg0 As Object, ByVal arg1 As Object) As String
            Return String.Format(_resourceCulture, e4002, arg0, arg1)
        End Function
        
        Public Shared Function e4003Format(ByVal arg0 As Object) As String
            Return String.Format(_resourceCulture, e4003, arg0)
        End Function
        
        Public Shared Function e4004Format(ByVal arg0 As Object) As String
            Return String.Format(_resourceCulture, e4004, arg0)
        End Function
        
        Public Shared Function e4005Format(ByVal arg0 As Object) As String
            Return String.Format(_resourceCulture, e4005, arg0)
        End Function
        
        Public Shared Function e5003Format(ByVal arg0 As Object) As String
            Return String.Format(_resourceCulture, e5003, arg0)
        End Function
        
        Public Shared Function e5004Format(ByVal arg0 As Object, ByVal arg1 As Object) As String
            Return String.Format(_resourceCulture, e5004, arg0, arg1)
        End Function
        
        Public Shared Function e5005Format(ByVal arg0 As Object, ByVal arg1 As Object) As String
            Return String.Format(_resourceCulture, e5005, arg0, arg1)
        End Function
        
        Public Shared Function e6001Format(ByVal arg0 As Object) As String
            Return String.Format(_resourceCulture, e6001, arg0)
        End Function
        
        Public Shared Function e6002Format(ByVal arg0 As Object) As String
            Return String.Format(_resourceCulture, e6002, arg0)
        End Function
        
        Public Shared Function e6004Format(ByVal arg0 As Object) As String
            Return String.Format(_resourceCulture, e6004, arg0)
        End Function
        
        Public Shared Function e6100Format(ByVal arg0 As Object) As String
            Return String.Format(_resourceCulture, e6100, arg0)
        End Function
        
        Public Shared Function e6101Format(ByVal arg0 As Object) As String
            Return String.Format(_resourceCulture, e6101, arg0)
        End Function
        
        Public Shared Function e6102Format(ByVal arg0 As Object) As String
            Return String.Format(_resourceCulture, e6102, arg0)
        End Function
        
        Public Shared Function e6103Format(ByVal arg0 As Object) As String
            Return String.Format(_resourceCulture, e6103, arg0)
        End Function
        
        Public Shared Function e6104Format(ByVal arg0 As Object) As String
            Return String.Format(_resourceCulture, e6104, arg0)
        End Function
        
        Public Shared Function e6105Format(ByVal arg0 As Object) As String
            Return String.Format(_resourceCulture, e6105, arg0)
        End Function
        
        Public Shared Function e6106Format(ByVal arg0 As Object) As String
            Return String.Format(_resourceCulture, e6106, arg0)
        End Function
    End Class
    
    '''<summary>
    '''  Clase de recurso fuertemente tipado, para buscar cadenas traducidas, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("DMKSoftware.CodeGenerators.Tools.StronglyTypedResourceBuilderEx", "2.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public NotInheritable Class Events
        
        Private Shared _resourceManager As Global.System.Resources.ResourceManager
        
        Private Shared _resourceCulture As Global.System.Globalization.CultureInfo
        
        Private Sub New()
        End Sub
        
        '''<summary>
        '''  Devuelve la instancia de ResourceManager almacenada en caché utilizada por esta clase.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(_resourceManager, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("DigitalTacho.Events", GetType(Events).Assembly)
                    _resourceManager = temp
                End If
                Return _resourceManager
            End Get
        End Property
        
        '''<summary>
        '''  Invalida la propiedad CurrentUICulture del subproceso actual para todas las
        '''  búsquedas de recursos mediante esta clase de recurso fuertemente tipado.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return _resourceCulture
            End Get
            Set
                _resourceCulture = value
            End Set
        End Property
        
        Public Shared ReadOnly Property Event_01() As String
            Get
                Return ResourceManager.GetString("Event_01", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Event_02() As String
            Get
                Return ResourceManager.GetString("Event_02", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Event_03() As String
            Get
                Return ResourceManager.GetString("Event_03", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Event_04() As String
            Get
                Return ResourceManager.GetString("Event_04", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Event_05() As String
            Get
                Return ResourceManager.GetString("Event_05", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Event_06() As String
            Get
                Return ResourceManager.GetString("Event_06", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Event_07() As String
            Get
                Return ResourceManager.GetString("Event_07", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Event_08() As String
            Get
                Return ResourceManager.GetString("Event_08", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Event_09() As String
            Get
                Return ResourceManager.GetString("Event_09", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Event_10() As String
            Get
                Return ResourceManager.GetString("Event_10", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Event_11() As String
            Get
                Return ResourceManager.GetString("Event_11", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Event_13() As String
            Get
                Return ResourceManager.GetString("Event_13", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Event_14() As String
            Get
                Return ResourceManager.GetString("Event_14", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Event_15() As String
            Get
                Return ResourceManager.GetString("Event_15", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Event_25() As String
            Get
                Return ResourceManager.GetString("Event_25", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Event_26() As String
            Get
                Return ResourceManager.GetString("Event_26", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Event_27() As String
            Get
                Return ResourceManager.GetString("Event_27", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Event_28() As String
            Get
                Return ResourceManager.GetString("Event_28", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Event_54() As String
            Get
                Return ResourceManager.GetString("Event_54", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Event_55() As String
            Get
                Return ResourceManager.GetString("Event_55", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Event_56() As String
            Get
                Return ResourceManager.GetString("Event_56", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Event_57() As String
            Get
                Return ResourceManager.GetString("Event_57", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Event_58() As String
            Get
                Return ResourceManager.GetString("Event_58", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Event_12() As String
            Get
                Return ResourceManager.GetString("Event_12", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Event_16() As String
            Get
                Return ResourceManager.GetString("Event_16", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Event_17() As String
            Get
                Return ResourceManager.GetString("Event_17", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Event_18() As String
            Get
                Return ResourceManager.GetString("Event_18", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Event_19() As String
            Get
                Return ResourceManager.GetString("Event_19", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Event_20() As String
            Get
                Return ResourceManager.GetString("Event_20", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Event_21() As String
            Get
                Return ResourceManager.GetString("Event_21", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Event_22() As String
            Get
                Return ResourceManager.GetString("Event_22", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Event_23() As String
            Get
                Return ResourceManager.GetString("Event_23", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Event_24() As String
            Get
                Return ResourceManager.GetString("Event_24", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Event_32() As String
            Get
                Return ResourceManager.GetString("Event_32", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Event_33() As String
            Get
                Return ResourceManager.GetString("Event_33", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Event_34() As String
            Get
                Return ResourceManager.GetString("Event_34", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Event_35() As String
            Get
                Return ResourceManager.GetString("Event_35", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Event_36() As String
            Get
                Return ResourceManager.GetString("Event_36", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Event_37() As String
            Get
                Return ResourceManager.GetString("Event_37", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Event_48() As String
            Get
                Return ResourceManager.GetString("Event_48", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Event_49() As String
            Get
                Return ResourceManager.GetString("Event_49", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Event_50() As String
            Get
                Return ResourceManager.GetString("Event_50", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Event_51() As String
            Get
                Return ResourceManager.GetString("Event_51", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Event_52() As String
            Get
                Return ResourceManager.GetString("Event_52", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Event_53() As String
            Get
                Return ResourceManager.GetString("Event_53", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Event_64() As String
            Get
                Return ResourceManager.GetString("Event_64", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Event_Default() As String
            Get
                Return ResourceManager.GetString("Event_Default", _resourceCulture)
            End Get
        End Property
    End Class
    
    '''<summary>
    '''  Clase de recurso fuertemente tipado, para buscar cadenas traducidas, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class FileFormat
        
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("DigitalTacho.FileFormat", GetType(FileFormat).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Invalida la propiedad CurrentUICulture del subproceso actual para todas las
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
        
        Friend Shared ReadOnly Property AcceptedFormatFiles() As String
            Get
                Return ResourceManager.GetString("AcceptedFormatFiles", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CardDataIdentifier() As String
            Get
                Return ResourceManager.GetString("CardDataIdentifier", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CountryCode3() As String
            Get
                Return ResourceManager.GetString("CountryCode3", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property d() As String
            Get
                Return ResourceManager.GetString("d", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DayUTC() As String
            Get
                Return ResourceManager.GetString("DayUTC", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DriverCard14() As String
            Get
                Return ResourceManager.GetString("DriverCard14", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DriverCard16() As String
            Get
                Return ResourceManager.GetString("DriverCard16", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DriverSurname() As String
            Get
                Return ResourceManager.GetString("DriverSurname", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FileFormatText() As String
            Get
                Return ResourceManager.GetString("FileFormat", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FirstLetterOfDriverName() As String
            Get
                Return ResourceManager.GetString("FirstLetterOfDriverName", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FranceFileCard() As String
            Get
                Return ResourceManager.GetString("FranceFileCard", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FranceFileVehicleUnit() As String
            Get
                Return ResourceManager.GetString("FranceFileVehicleUnit", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property HoursMinutesUTC() As String
            Get
                Return ResourceManager.GetString("HoursMinutesUTC", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MassMemoryDataIdentifier() As String
            Get
                Return ResourceManager.GetString("MassMemoryDataIdentifier", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Month() As String
            Get
                Return ResourceManager.GetString("Month", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RestOfEuropeFileCard() As String
            Get
                Return ResourceManager.GetString("RestOfEuropeFileCard", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RestOfEuropeFileVehicleUnit() As String
            Get
                Return ResourceManager.GetString("RestOfEuropeFileVehicleUnit", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SpainFileCard() As String
            Get
                Return ResourceManager.GetString("SpainFileCard", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SpainFileVehicleUnit() As String
            Get
                Return ResourceManager.GetString("SpainFileVehicleUnit", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property VehicleIdentificationNumber() As String
            Get
                Return ResourceManager.GetString("VehicleIdentificationNumber", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property VehicleRegistrationNumber() As String
            Get
                Return ResourceManager.GetString("VehicleRegistrationNumber", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property VehicleRegistrationNumber13() As String
            Get
                Return ResourceManager.GetString("VehicleRegistrationNumber13", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property VehicleUnitIdentifier() As String
            Get
                Return ResourceManager.GetString("VehicleUnitIdentifier", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property WhatStructureHaveTheDriverFiles() As String
            Get
                Return ResourceManager.GetString("WhatStructureHaveTheDriverFiles", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property WhatStructureHaveTheVehicleFiles() As String
            Get
                Return ResourceManager.GetString("WhatStructureHaveTheVehicleFiles", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Year() As String
            Get
                Return ResourceManager.GetString("Year", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
