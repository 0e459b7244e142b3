Option Strict Off
Option Explicit On

Imports System

Namespace My.Resources
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
     System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class resmantConductores
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        Friend Sub New()
            MyBase.New()
        End Sub
        
        '<summary>
        '  Returns the cached ResourceManager instance used by this class.
        '</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Obrator.resmantConductores", GetType(resmantConductores).Assembly)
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
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal Value As Global.System.Globalization.CultureInfo)
                resourceCulture = Value
            End Set
        End Property
        
        Friend Shared ReadOnly Property Apellido() As String
            Get
                Return ResourceManager.GetString("Apellido", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ConfirmationUnify() As String
            Get
                Return ResourceManager.GetString("ConfirmationUnify", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DriversWord() As String
            Get
                Return ResourceManager.GetString("DriversWord", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DriverWillBeDeletedMessage() As String
            Get
                Return ResourceManager.GetString("DriverWillBeDeletedMessage", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorUnify() As String
            Get
                Return ResourceManager.GetString("ErrorUnify", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FechaCaducidadNoInferiorFormat() As String
            Get
                Return ResourceManager.GetString("FechaCaducidadNoInferiorFormat", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FechaEntradaEmpresaNoInferiorFormat() As String
            Get
                Return ResourceManager.GetString("FechaEntradaEmpresaNoInferiorFormat", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FechaNacimientoNoInferiorFormat() As String
            Get
                Return ResourceManager.GetString("FechaNacimientoNoInferiorFormat", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FechaSalidaEmpresaNoInferiorFormat() As String
            Get
                Return ResourceManager.GetString("FechaSalidaEmpresaNoInferiorFormat", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property InfoUnify() As String
            Get
                Return ResourceManager.GetString("InfoUnify", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MoreWord() As String
            Get
                Return ResourceManager.GetString("MoreWord", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NewRealDriverMessage() As String
            Get
                Return ResourceManager.GetString("NewRealDriverMessage", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NewTemporalDriverMessage() As String
            Get
                Return ResourceManager.GetString("NewTemporalDriverMessage", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NoDriverSelectedMessage() As String
            Get
                Return ResourceManager.GetString("NoDriverSelectedMessage", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Nombre() As String
            Get
                Return ResourceManager.GetString("Nombre", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NumeroDeTarjetaLongitud() As String
            Get
                Return ResourceManager.GetString("NumeroDeTarjetaLongitud", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NumeroDeTarjetaNoDefinido() As String
            Get
                Return ResourceManager.GetString("NumeroDeTarjetaNoDefinido", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property QuestionUnify() As String
            Get
                Return ResourceManager.GetString("QuestionUnify", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property WarningUnify() As String
            Get
                Return ResourceManager.GetString("WarningUnify", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
