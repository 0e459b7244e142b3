' Holds the observable state of one vehicle-unit download: whether it is running, the last error,
' the current operation with a step counter, identifying vehicle fields, dates and the written
' file path. Every setter and mutator is Friend, so code outside the assembly can only read this
' state while assembly code drives it. The expected order is BeginProcess to reset everything and
' mark the run active, AddStep for each completed step, and EndProcess to mark completion. Percent
' is derived from the step counter and MaxSteps, and only while a run is active.
Imports eFormats = DigitalTacho.FileTGD.IFileInfo.eFormats
Imports DigitalTacho.FileTGD.VU.CardManagement

Namespace FileTGD

	Public Class StatusVU

		Private m_InProcess As Boolean = False

		''' <summary>
		''' NONE is the default value and the only one for which HasErrors returns False.
		''' </summary>
		Private m_LastError As eErrors = eErrors.NONE
		Private m_LastErrorText As String = String.Empty

		Private m_CurrentOperation As eOperation = eOperation.InicioDeDescarga
		Private m_CurrentOperationValue As String = String.Empty
		Private m_CurrentStep As Integer = 0
		Private m_MaxSteps As Integer = 0
		Private m_DownloadBytes As Integer = 0

		Private m_VelocidadDeTransferencia As String = String.Empty

		Private m_Country As String = String.Empty
		Private m_Matricula As String = String.Empty
		Private m_BastidorNumber As String = String.Empty

		Private m_FechaAnterior As Date = Nothing
		Private m_FechaMaxima As Date = Nothing
		Private m_FechaMinima As Date = Nothing

		Private m_FechaOperacion As Date = Nothing

		Private m_PathFileNameTGD As String = String.Empty

		''' <summary>
		''' Every member other than NONE counts as an error for HasErrors, including
		''' CierrePorUsuario.
		''' </summary>
		Enum eErrors
			NONE
			CierrePorUsuario
			Connexion
			TransferData
			EscrituraFichero
		End Enum

		''' <summary>
		''' Numbering starts at 1, so the default 0 is not a member. Both a new instance and
		''' BeginProcess start at InicioDeDescarga, and EndProcess moves to FinalDeProceso.
		''' </summary>
		Enum eOperation
			InicioDeDescarga = 1
			NegociandoVelocidad = 2
			PrepararConnexion = 3
			DescargaResumenDatos = 4
			DescargaActividades = 5
			DescargaDatosTecnicos = 6
			DescargaIncidencias = 7
			DescargaVelocidades = 8
			CerrarConnexion = 9
			GenerarFichero = 10
			FinalDeProceso = 11
		End Enum

		''' <summary>
		''' Declared Friend, so only assembly code can create an instance; ReadTachoVU does so in
		''' its constructor.
		''' </summary>
		Friend Sub New()
		End Sub

		''' <summary>
		''' Clears the error, the operation and the counters, and through pClearValues it also
		''' clears the vehicle and date fields. This way values from an earlier run do not carry
		''' over into the next one. _MaxSteps is stored as given; zero or a negative value makes
		''' Percent report 0.
		''' </summary>
		Friend Sub BeginProcess(ByVal _MaxSteps As Integer)

			Me.m_LastError = eErrors.NONE
			Me.m_LastErrorText = String.Empty
			Me.m_CurrentOperation = eOperation.InicioDeDescarga
			Me.m_CurrentOperationValue = String.Empty
			Me.m_CurrentStep = 0
			Me.m_MaxSteps = _MaxSteps
			Me.m_DownloadBytes = 0

			pClearValues()

			Me.m_InProcess = True

		End Sub

		Friend Sub EndProcess()

			' Sets CurrentStep to MaxSteps however many AddStep calls happened. Because InProcess
			' becomes False at the same time, Percent then returns 0, not 100.
			Me.m_InProcess = False
			Me.m_CurrentStep = m_MaxSteps
			Me.m_CurrentOperation = eOperation.FinalDeProceso
			Me.m_CurrentOperationValue = String.Empty

		End Sub

		Friend Sub AddStep()

			' No upper bound is enforced here; Percent reports any step count above MaxSteps as
			' 100.
			Me.m_CurrentStep = Me.m_CurrentStep + 1

		End Sub

		Public ReadOnly Property InProcess() As Boolean
			Get
				Return Me.m_InProcess
			End Get
		End Property

		Public Property LastError() As eErrors
			Get
				Return Me.m_LastError
			End Get
			Friend Set(ByVal Value As eErrors)
				Me.m_LastError = Value
			End Set
		End Property

		Public Property LastErrorText() As String
			Get
				Return Me.m_LastErrorText
			End Get
			Friend Set(ByVal Value As String)
				Me.m_LastErrorText = Value
			End Set
		End Property

		Public ReadOnly Property HasErrors() As Boolean
			Get
				Return (Not Me.m_LastError = eErrors.NONE)
			End Get
		End Property

		Public Property CurrentOperation() As eOperation
			Get
				Return Me.m_CurrentOperation
			End Get
			Friend Set(ByVal Value As eOperation)
				Me.m_CurrentOperation = Value
			End Set
		End Property

		Public Property CurrentOperationValue() As String
			Get
				Return Me.m_CurrentOperationValue
			End Get
			Friend Set(ByVal Value As String)
				Me.m_CurrentOperationValue = Value
			End Set
		End Property

		Public ReadOnly Property CurrentStep() As Integer
			Get
				Return Me.m_CurrentStep
			End Get
		End Property

		Public ReadOnly Property MaxSteps() As Integer
			Get
				Return Me.m_MaxSteps
			End Get
		End Property

		Public ReadOnly Property Percent() As Integer
			Get
				If Me.m_InProcess Then
					If m_MaxSteps <= 0 Then Return 0
					If m_CurrentStep > m_MaxSteps Then Return 100
					' With two Integers, the / operator yields a Double, and CInt rounds halves to
					' even. For example, 3 of 8 steps gives 37.5, which is reported as 38.
					Return CInt(m_CurrentStep / m_MaxSteps * 100.0)
				Else
					Return 0
				End If
			End Get
		End Property

		Public Property DownloadBytes() As Integer
			Get
				Return Me.m_DownloadBytes
			End Get
			Friend Set(ByVal Value As Integer)
				Me.m_DownloadBytes = Value
			End Set
		End Property

		Private Sub pClearValues()

			Me.m_VelocidadDeTransferencia = String.Empty
			Me.m_Country = String.Empty
			Me.m_Matricula = String.Empty
			Me.m_BastidorNumber = String.Empty

			' Assigning Nothing to a Date stores its default value, Date.MinValue. Readers see
			' that value until a setter provides a real date.
			Me.m_FechaAnterior = Nothing
			Me.m_FechaMinima = Nothing
			Me.m_FechaMaxima = Nothing

			Me.m_FechaOperacion = Nothing

			Me.m_PathFileNameTGD = String.Empty

			' BeginProcess also zeroes this counter just before calling here, so both paths leave
			' DownloadBytes at 0.
			Me.m_DownloadBytes = 0

		End Sub

		Public Property VelocidadDeTransferencia() As String
			Get
				Return Me.m_VelocidadDeTransferencia
			End Get
			Friend Set(ByVal Value As String)
				Me.m_VelocidadDeTransferencia = Value
			End Set
		End Property

		Public Property Country() As String
			Get
				Return Me.m_Country
			End Get
			Friend Set(ByVal Value As String)
				Me.m_Country = Value
			End Set
		End Property

		Public Property Matricula() As String
			Get
				Return Me.m_Matricula
			End Get
			Friend Set(ByVal Value As String)
				Me.m_Matricula = Value
			End Set
		End Property

		Public Property BastidorNumber() As String
			Get
				Return Me.m_BastidorNumber
			End Get
			Friend Set(ByVal Value As String)
				Me.m_BastidorNumber = Value
			End Set
		End Property

		Public Property FechaAnterior() As Date
			Get
				Return Me.m_FechaAnterior
			End Get
			Friend Set(ByVal Value As Date)
				Me.m_FechaAnterior = Value
			End Set
		End Property

		Public Property FechaMinima() As Date
			Get
				Return Me.m_FechaMinima
			End Get
			Friend Set(ByVal Value As Date)
				Me.m_FechaMinima = Value
			End Set
		End Property

		Public Property FechaMaxima() As Date
			Get
				Return Me.m_FechaMaxima
			End Get
			Friend Set(ByVal Value As Date)
				Me.m_FechaMaxima = Value
			End Set
		End Property

		Public Property FechaOperacion() As Date
			Get
				Return Me.m_FechaOperacion
			End Get
			Friend Set(ByVal Value As Date)
				Me.m_FechaOperacion = Value
			End Set
		End Property

		Public Property PathFileNameTGD() As String
			Get
				Return Me.m_PathFileNameTGD
			End Get
			Friend Set(ByVal Value As String)
				Me.m_PathFileNameTGD = Value
			End Set
		End Property

	End Class

End Namespace
