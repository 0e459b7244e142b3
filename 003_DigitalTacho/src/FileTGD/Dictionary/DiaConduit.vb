' Joins one place entry and one card insertion record into a single read-only view. Time, Nation,
' Region and Kms come from the PlaceComplete; CardNumber and HolderCompleteName come from the
' CardIwComplete.
Option Explicit On
Option Strict On

Namespace FileTGD.Dictionary
	Public Class DiaConduit
		Private m_PlaceComplete As PlaceComplete
		Private m_CardIwComplete As CardIwComplete

		''' <summary>
		''' Neither argument is checked, so a Nothing passed here shows up only when a property that
		''' reads from it is used.
		''' </summary>
		Public Sub New(ByVal _PlaceComplete As PlaceComplete, ByVal _CardIwComplete As CardIwComplete)
			m_PlaceComplete = _PlaceComplete
			m_CardIwComplete = _CardIwComplete
		End Sub

		Public ReadOnly Property CardIW As CardIwComplete
			Get
				Return m_CardIwComplete
			End Get
		End Property

		Public ReadOnly Property Time As Date
			Get
				Return m_PlaceComplete.Time
			End Get
		End Property
		Public ReadOnly Property CardNumber As String
			Get
				Return m_CardIwComplete.FullCardNumber
			End Get
		End Property
		Public ReadOnly Property HolderCompleteName As String
			Get
				Return m_CardIwComplete.HolderCompleteName
			End Get
		End Property
		Public ReadOnly Property Nation As String
			Get
				Return m_PlaceComplete.Nation
			End Get
		End Property
		Public ReadOnly Property Region As String
			Get
				Return m_PlaceComplete.Region
			End Get
		End Property
		Public ReadOnly Property Kms As Integer
			Get
				Return m_PlaceComplete.Kms
			End Get
		End Property


	End Class
End Namespace
