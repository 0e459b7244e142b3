Option Explicit On
 Option Strict On

Namespace FileTGD.Dictionary

	'''<summary>
	'''  The Card Number takes the form of the 16 characters CardNumber that apply in accordance with chapter 2.158
	'''  specified in clause 10.4.1, adding the type of equipment (one byte) that holds it as prefix.
	'''The equipment types is represented inside this field according to the following classification:
	'''  00      Equipment Not Valid (legacy coding of 1st Generation Tachographs)
	'''  01      Equipment Not Valid (legacy coding of 1st Generation Tachographs)
	'''  02      Equipment Not Valid (legacy coding of 1st Generation Tachographs)
	'''  03      Driver Card
	'''  04      Workshop Card
	'''  05      Control Card
	'''  06      Company Card
	'''  07 to FF     RFU
	''' </summary>
	Public Class FullCardNumber

#Region "Vars"
		Friend m_EquipmentType As eEquipmentType = eEquipmentType.Undefined
		Private m_CardNumber As New CardNumber
#End Region

		''' <summary>
		''' Leaves out the equipment type.
		''' </summary>
		Public Overrides Function ToString() As String
			Dim _String As String = m_CardNumber.ToString
			Return _String
		End Function

#Region "Constructors"
		Friend Sub New()

		End Sub
		Public Sub New(ByVal _EquipmentType As eEquipmentType, _
									 ByVal _CardNumber As CardNumber)
			m_EquipmentType = _EquipmentType
			m_CardNumber = _CardNumber
		End Sub


#End Region


		''' <summary>
		''' The equipment types must be equal. A Nothing CardNumber on the argument throws, while a
		''' Nothing on this side gives False.
		''' </summary>
		Public Function IsSameValues(ByVal _FullCardNumber As FullCardNumber) As Boolean
			If _FullCardNumber Is Nothing Then Return False


			If _FullCardNumber.EquipmentType <> m_EquipmentType Then
				Return False
			End If

			If Not _FullCardNumber.CardNumber.IsSameValues(m_CardNumber) Then
				Return False
			End If

			Return True
		End Function
		''' <summary>
		''' Byte 0 is the equipment type and bytes 1 to 17 are the card number. Throws if the array
		''' is not exactly 18 bytes.
		''' </summary>
		Friend Function DoRead18(ByVal vDatos() As Byte) As Boolean
			If vDatos.Length <> 18 Then
				Throw New Exception("'FullCardNumber' Incorrect size")
			Else
				m_EquipmentType = GetEquipmentTypeFromByte(vDatos(0))
				' The equipment type must be read first because it decides how DoRead17 splits the
				' number bytes.
				m_CardNumber.DoRead17(m_EquipmentType, _
															BytesToBytes(vDatos, 1, 17))
				Return True 'OK
			End If
		End Function


#Region "Properties"

		Public ReadOnly Property EquipmentType() As eEquipmentType
			Get
				Return m_EquipmentType
			End Get
		End Property

		Public ReadOnly Property CardNumber() As CardNumber
			Get
				Return m_CardNumber
			End Get
		End Property


#End Region

	End Class
End Namespace
