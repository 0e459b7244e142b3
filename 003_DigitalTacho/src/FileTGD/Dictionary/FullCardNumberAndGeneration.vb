' Pairs a full card number with the tachograph generation byte that follows it in a record. Both
' fields are filled only through DoReadG2.
Option Explicit On
Option Strict On

Namespace FileTGD.Dictionary
	Public Class FullCardNumberAndGeneration

#Region "Vars"
		Private m_FullCardNumber As New FullCardNumber
		Private m_Generation As eGenerationTacho = eGenerationTacho.UNDEFINED
#End Region

		Public Overrides Function ToString() As String
			If m_FullCardNumber Is Nothing Then Return String.Empty
			Return String.Format("{0} ({1})", FullCardNumber.ToString, Generation)
		End Function

#Region "Constructors"
		Friend Sub New()

		End Sub
#End Region

#Region "Public Methods"


		Public ReadOnly Property FullCardNumber() As FullCardNumber
			Get
				Return m_FullCardNumber
			End Get
		End Property

		Public ReadOnly Property Generation() As eGenerationTacho
			Get
				Return m_Generation
			End Get
		End Property
#End Region

#Region "Friend Methods"

		''' <summary>
		''' Expects the generation in byte 18, right after the 18-byte card number. Any byte value
		''' is cast to the enum without checking. Only UNDEFINED makes the read return False, while
		''' a wrong card block size throws inside DoRead18.
		''' </summary>
		Friend Function DoReadG2(ByVal _Bytes() As Byte) As Boolean
			If Not m_FullCardNumber.DoRead18(BytesToBytes(_Bytes, 0, 18)) Then
				Return False
			End If
			m_Generation = CType(_Bytes(18), eGenerationTacho)
			Return m_Generation <> eGenerationTacho.UNDEFINED
		End Function

#End Region


	End Class

End Namespace
