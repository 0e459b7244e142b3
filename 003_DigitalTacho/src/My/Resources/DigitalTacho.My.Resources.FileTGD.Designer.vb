Option Strict On
Option Explicit On


Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Public Class FileTGD
        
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
        Public Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("DigitalTacho.FileTGD", GetType(FileTGD).Assembly)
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
        Public Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Public Shared ReadOnly Property ActividadesTarjetas() As String
            Get
                Return ResourceManager.GetString("ActividadesTarjetas", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Bastidor() As String
            Get
                Return ResourceManager.GetString("Bastidor", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Conductor() As String
            Get
                Return ResourceManager.GetString("Conductor", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property ControlesActividad() As String
            Get
                Return ResourceManager.GetString("ControlesActividad", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Day_Fri() As String
            Get
                Return ResourceManager.GetString("Day_Fri", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Day_Mon() As String
            Get
                Return ResourceManager.GetString("Day_Mon", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Day_Sat() As String
            Get
                Return ResourceManager.GetString("Day_Sat", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Day_Sun() As String
            Get
                Return ResourceManager.GetString("Day_Sun", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Day_Thu() As String
            Get
                Return ResourceManager.GetString("Day_Thu", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Day_Tue() As String
            Get
                Return ResourceManager.GetString("Day_Tue", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Day_Wed() As String
            Get
                Return ResourceManager.GetString("Day_Wed", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Descripcion() As String
            Get
                Return ResourceManager.GetString("Descripcion", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property eEquipmentType_CompanyCard() As String
            Get
                Return ResourceManager.GetString("eEquipmentType_CompanyCard", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property eEquipmentType_ControlCard() As String
            Get
                Return ResourceManager.GetString("eEquipmentType_ControlCard", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property eEquipmentType_DriverCard() As String
            Get
                Return ResourceManager.GetString("eEquipmentType_DriverCard", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property eEquipmentType_ManufacturingCard() As String
            Get
                Return ResourceManager.GetString("eEquipmentType_ManufacturingCard", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property eEquipmentType_MotionSensor() As String
            Get
                Return ResourceManager.GetString("eEquipmentType_MotionSensor", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property eEquipmentType_Reserved() As String
            Get
                Return ResourceManager.GetString("eEquipmentType_Reserved", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property eEquipmentType_VehicleUnit() As String
            Get
                Return ResourceManager.GetString("eEquipmentType_VehicleUnit", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property eEquipmentType_WorkshopCard() As String
            Get
                Return ResourceManager.GetString("eEquipmentType_WorkshopCard", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Evento() As String
            Get
                Return ResourceManager.GetString("Evento", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property EventosAndOrFaltas() As String
            Get
                Return ResourceManager.GetString("EventosAndOrFaltas", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property FabricanteTacografo() As String
            Get
                Return ResourceManager.GetString("FabricanteTacografo", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property FALTA() As String
            Get
                Return ResourceManager.GetString("FALTA", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property FechaFabricacion() As String
            Get
                Return ResourceManager.GetString("FechaFabricacion", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property FechaFinal() As String
            Get
                Return ResourceManager.GetString("FechaFinal", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property FechaInicio() As String
            Get
                Return ResourceManager.GetString("FechaInicio", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property FechaIntroFinal() As String
            Get
                Return ResourceManager.GetString("FechaIntroFinal", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property FechaIntroInicio() As String
            Get
                Return ResourceManager.GetString("FechaIntroInicio", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property KmsHoraMaximoPromedioFormat() As String
            Get
                Return ResourceManager.GetString("KmsHoraMaximoPromedioFormat", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property KmsIntroFinal() As String
            Get
                Return ResourceManager.GetString("KmsIntroFinal", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property KmsIntroInicial() As String
            Get
                Return ResourceManager.GetString("KmsIntroInicial", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property KmsIntroRealizados() As String
            Get
                Return ResourceManager.GetString("KmsIntroRealizados", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Matricula() As String
            Get
                Return ResourceManager.GetString("Matricula", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property NumeroTarjeta() As String
            Get
                Return ResourceManager.GetString("NumeroTarjeta", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property NumModelo() As String
            Get
                Return ResourceManager.GetString("NumModelo", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property PeriodoDescarga() As String
            Get
                Return ResourceManager.GetString("PeriodoDescarga", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Ranura() As String
            Get
                Return ResourceManager.GetString("Ranura", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property TipoControl() As String
            Get
                Return ResourceManager.GetString("TipoControl", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property TotalIntroKms() As String
            Get
                Return ResourceManager.GetString("TotalIntroKms", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property VehiculosUtilizados() As String
            Get
                Return ResourceManager.GetString("VehiculosUtilizados", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
