Option Strict Off
Option Explicit On

Imports System

Namespace My.Resources
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
     System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Class resDiscosAnalogicos
        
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Obrator.resDiscosAnalogicos", GetType(resDiscosAnalogicos).Assembly)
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
        
        Public Shared ReadOnly Property Equipo() As String
            Get
                Return ResourceManager.GetString("Equipo", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Error_ActividadesFecha() As String
            Get
                Return ResourceManager.GetString("Error_ActividadesFecha", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Error_ActividadesSolapadas() As String
            Get
                Return ResourceManager.GetString("Error_ActividadesSolapadas", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Error_FechaIncorrectaPrimeraActividad() As String
            Get
                Return ResourceManager.GetString("Error_FechaIncorrectaPrimeraActividad", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Error_FechaIncorrectaUltimaActividad() As String
            Get
                Return ResourceManager.GetString("Error_FechaIncorrectaUltimaActividad", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Error_FechaIncorrectaUltimaActividadEdicion() As String
            Get
                Return ResourceManager.GetString("Error_FechaIncorrectaUltimaActividadEdicion", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Error_FinDisco() As String
            Get
                Return ResourceManager.GetString("Error_FinDisco", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Error_iFechaDisco() As String
            Get
                Return ResourceManager.GetString("Error_iFechaDisco", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Error_iKmsFinales() As String
            Get
                Return ResourceManager.GetString("Error_iKmsFinales", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Error_iKmsIniciales() As String
            Get
                Return ResourceManager.GetString("Error_iKmsIniciales", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Error_InicioDisco() As String
            Get
                Return ResourceManager.GetString("Error_InicioDisco", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Error_InicioDiscoActividad() As String
            Get
                Return ResourceManager.GetString("Error_InicioDiscoActividad", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Error_iVehiculo() As String
            Get
                Return ResourceManager.GetString("Error_iVehiculo", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Error_iXofer() As String
            Get
                Return ResourceManager.GetString("Error_iXofer", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Error_KmsMasGrandes() As String
            Get
                Return ResourceManager.GetString("Error_KmsMasGrandes", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Error_MultiplesActividadesIguales() As String
            Get
                Return ResourceManager.GetString("Error_MultiplesActividadesIguales", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Error_PaisVacio() As String
            Get
                Return ResourceManager.GetString("Error_PaisVacio", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Error_RegionIncorrecta() As String
            Get
                Return ResourceManager.GetString("Error_RegionIncorrecta", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Error_RegionVacia() As String
            Get
                Return ResourceManager.GetString("Error_RegionVacia", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Error_SinActividades() As String
            Get
                Return ResourceManager.GetString("Error_SinActividades", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Errores() As String
            Get
                Return ResourceManager.GetString("Errores", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property ImagenGrande() As String
            Get
                Return ResourceManager.GetString("ImagenGrande", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property ImagenPequeña() As String
            Get
                Return ResourceManager.GetString("ImagenPequeña", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Message_DiscoEliminado() As String
            Get
                Return ResourceManager.GetString("Message_DiscoEliminado", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Message_DiscoGrabado() As String
            Get
                Return ResourceManager.GetString("Message_DiscoGrabado", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property PrimerConductor() As String
            Get
                Return ResourceManager.GetString("PrimerConductor", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Question_ContinuarDisco() As String
            Get
                Return ResourceManager.GetString("Question_ContinuarDisco", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Question_EliminarDisco() As String
            Get
                Return ResourceManager.GetString("Question_EliminarDisco", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Question_GrabarDisco() As String
            Get
                Return ResourceManager.GetString("Question_GrabarDisco", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Question_LimpiarFormulario() As String
            Get
                Return ResourceManager.GetString("Question_LimpiarFormulario", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property QuestionDatosSinGrabar() As String
            Get
                Return ResourceManager.GetString("QuestionDatosSinGrabar", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property SegundoConductor() As String
            Get
                Return ResourceManager.GetString("SegundoConductor", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Solitario() As String
            Get
                Return ResourceManager.GetString("Solitario", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property VariosDiscos() As String
            Get
                Return ResourceManager.GetString("VariosDiscos", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
