Option Strict Off
Option Explicit On

Imports System

Namespace My.Resources
	'''<summary>
	'''  A strongly-typed resource class, for looking up localized strings, etc.
	'''</summary>
	<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
	 Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
	Public Class resmantVehiculos
		
		Private Shared resourceMan As Global.System.Resources.ResourceManager
		
		Private Shared resourceCulture As Global.System.Globalization.CultureInfo
		
		Friend Sub New()
			MyBase.New()
		End Sub
		
		'''<summary>
		'''  Returns the cached ResourceManager instance used by this class.
		'''</summary>
		<Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Public Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
			Get
				If Object.ReferenceEquals(resourceMan, Nothing) Then
					Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Obrator.resmantVehiculos", GetType(resmantVehiculos).Assembly)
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
			Set(ByVal Value As Global.System.Globalization.CultureInfo)
				resourceCulture = Value
			End Set
		End Property
		
		Public Shared ReadOnly Property Caption() As String
			Get
				Return ResourceManager.GetString("Caption", resourceCulture)
			End Get
		End Property
		
		Public Shared ReadOnly Property Error_VehiculoNoSeleccionado() As String
			Get
				Return ResourceManager.GetString("Error_VehiculoNoSeleccionado", resourceCulture)
			End Get
		End Property
		
		Public Shared ReadOnly Property ErrorUnify() As String
			Get
				Return ResourceManager.GetString("ErrorUnify", resourceCulture)
			End Get
		End Property
		
		Public Shared ReadOnly Property InfoSave() As String
			Get
				Return ResourceManager.GetString("InfoSave", resourceCulture)
			End Get
		End Property
		
		Public Shared ReadOnly Property InfoUnify() As String
			Get
				Return ResourceManager.GetString("InfoUnify", resourceCulture)
			End Get
		End Property
		
		Public Shared ReadOnly Property QuestionDelete() As String
			Get
				Return ResourceManager.GetString("QuestionDelete", resourceCulture)
			End Get
		End Property
		
		Public Shared ReadOnly Property QuestionUnify() As String
			Get
				Return ResourceManager.GetString("QuestionUnify", resourceCulture)
			End Get
		End Property
		
		Public Shared ReadOnly Property QuestionUpdateRevision() As String
			Get
				Return ResourceManager.GetString("QuestionUpdateRevision", resourceCulture)
			End Get
		End Property
		
		Public Shared ReadOnly Property ReportName() As String
			Get
				Return ResourceManager.GetString("ReportName", resourceCulture)
			End Get
		End Property
		
		Public Shared ReadOnly Property WarningUnify() As String
			Get
				Return ResourceManager.GetString("WarningUnify", resourceCulture)
			End Get
		End Property
	End Class
End Namespace
