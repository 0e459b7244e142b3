Option Strict On
Option Explicit On


Namespace My.Resources
    
    '''<summary>
    '''  Classe de recurs fortament tipat, per a cercar cadenes traduïdes, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("DMKSoftware.CodeGenerators.Tools.StronglyTypedResourceBuilderEx", "2.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Public NotInheritable Class DigitalTacho
        
        Private Shared _resourceManager As Global.System.Resources.ResourceManager
        
        Private Shared _resourceCulture As Global.System.Globalization.CultureInfo
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Private Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  Retorna la instància de ResourceManager memoritzada usada per aquesta classe.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(_resourceManager, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("DigitalTacho.DigitalTacho", GetType(DigitalTacho).Assembly)
                    _resourceManager = temp
                End If
                Return _resourceManager
            End Get
        End Property
        
        '''<summary>
        '''  Reemplaça la propietat CurrentUICulture del fil actual per a totes les
        '''  cerques de recursos mitjançant aquesta classe de recurs fortament tipat.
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
        
        Public Shared ReadOnly Property Actividades() As String
            Get
                Return ResourceManager.GetString("Actividades", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Analogico() As String
            Get
                Return ResourceManager.GetString("Analogico", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Autoridad() As String
            Get
                Return ResourceManager.GetString("Autoridad", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property CalibrationPurpose_0() As String
            Get
                Return ResourceManager.GetString("CalibrationPurpose_0", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property CalibrationPurpose_1() As String
            Get
                Return ResourceManager.GetString("CalibrationPurpose_1", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property CalibrationPurpose_2() As String
            Get
                Return ResourceManager.GetString("CalibrationPurpose_2", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property CalibrationPurpose_3() As String
            Get
                Return ResourceManager.GetString("CalibrationPurpose_3", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property CalibrationPurpose_4() As String
            Get
                Return ResourceManager.GetString("CalibrationPurpose_4", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property CardSlot_Codriver() As String
            Get
                Return ResourceManager.GetString("CardSlot_Codriver", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property CardSlot_Driver() As String
            Get
                Return ResourceManager.GetString("CardSlot_Driver", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Conduccion_Corto() As String
            Get
                Return ResourceManager.GetString("Conduccion_Corto", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Conduccion_Largo() As String
            Get
                Return ResourceManager.GetString("Conduccion_Largo", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property CTDi_Corto() As String
            Get
                Return ResourceManager.GetString("CTDi_Corto", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Descanso_Corto() As String
            Get
                Return ResourceManager.GetString("Descanso_Corto", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Descanso_Largo() As String
            Get
                Return ResourceManager.GetString("Descanso_Largo", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Disponibilidad_Corto() As String
            Get
                Return ResourceManager.GetString("Disponibilidad_Corto", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Disponibilidad_Largo() As String
            Get
                Return ResourceManager.GetString("Disponibilidad_Largo", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Desconocida_Corto() As String
            Get
                Return ResourceManager.GetString("Desconocida_Corto", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Desconocida_Largo() As String
            Get
                Return ResourceManager.GetString("Desconocida_Largo", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property DrawDiskFinish() As String
            Get
                Return ResourceManager.GetString("DrawDiskFinish", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property DrawDiskSlot() As String
            Get
                Return ResourceManager.GetString("DrawDiskSlot", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property DrawDiskStart() As String
            Get
                Return ResourceManager.GetString("DrawDiskStart", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property DrawDiskTemporary() As String
            Get
                Return ResourceManager.GetString("DrawDiskTemporary", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property DrawDiskTotal() As String
            Get
                Return ResourceManager.GetString("DrawDiskTotal", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property EstadoTarjeta_Insertada() As String
            Get
                Return ResourceManager.GetString("EstadoTarjeta_Insertada", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property EstadoTarjeta_NoInsertada() As String
            Get
                Return ResourceManager.GetString("EstadoTarjeta_NoInsertada", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Fecha() As String
            Get
                Return ResourceManager.GetString("Fecha", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property FechaDescarga() As String
            Get
                Return ResourceManager.GetString("FechaDescarga", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Fichero() As String
            Get
                Return ResourceManager.GetString("Fichero", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property FinDisco_Largo() As String
            Get
                Return ResourceManager.GetString("FinDisco_Largo", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Identificacion() As String
            Get
                Return ResourceManager.GetString("Identificacion", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property InicioDisco_Largo() As String
            Get
                Return ResourceManager.GetString("InicioDisco_Largo", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property NoDriverCard() As String
            Get
                Return ResourceManager.GetString("NoDriverCard", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property NombreTitular() As String
            Get
                Return ResourceManager.GetString("NombreTitular", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property NumTarjeta() As String
            Get
                Return ResourceManager.GetString("NumTarjeta", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property PermisoConduccion() As String
            Get
                Return ResourceManager.GetString("PermisoConduccion", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Prueba() As String
            Get
                Return ResourceManager.GetString("Prueba", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property ReadTachoIC_ToString() As String
            Get
                Return ResourceManager.GetString("ReadTachoIC_ToString", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Manual() As String
            Get
                Return ResourceManager.GetString("Manual", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property RegimenConduccion_Equipo() As String
            Get
                Return ResourceManager.GetString("RegimenConduccion_Equipo", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property RegimenConduccion_Solitario() As String
            Get
                Return ResourceManager.GetString("RegimenConduccion_Solitario", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Tipo() As String
            Get
                Return ResourceManager.GetString("Tipo", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Trabajo_Corto() As String
            Get
                Return ResourceManager.GetString("Trabajo_Corto", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Trabajo_Largo() As String
            Get
                Return ResourceManager.GetString("Trabajo_Largo", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property ValidezTarjeta() As String
            Get
                Return ResourceManager.GetString("ValidezTarjeta", _resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Vehiculo() As String
            Get
                Return ResourceManager.GetString("Vehiculo", _resourceCulture)
            End Get
        End Property
        
        Public Shared Function PruebaFormat(ByVal arg0 As Object) As String
            Return String.Format(_resourceCulture, Prueba, arg0)
        End Function
        
        Public Shared Function ReadTachoIC_ToStringFormat(ByVal arg0 As Object, ByVal arg1 As Object, ByVal arg2 As Object, ByVal arg3 As Object) As String
            Return String.Format(_resourceCulture, ReadTachoIC_ToString, arg0, arg1, arg2, arg3)
        End Function
    End Class
End Namespace
