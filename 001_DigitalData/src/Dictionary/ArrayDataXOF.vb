' Keeps an in-memory list of DataXOF records for one IdORG and resolves a full card number to one
' record. GetIdXOF checks the list first, then DataXOF.FindByCardNumber, and finally creates and
' saves a new record. Each record found in storage or created is appended through Add, so a repeat
' call for the same card is answered from memory.
Imports System
Imports System.Collections.Generic
Imports Ixtavex.Common

Namespace Dictionary
    Friend Class ArrayDataXOF

#Region " Attributes/Properties/Constructors "


		Private m_UserInfo As UserInfo = Nothing

		Private m_IdORG As Integer = -1
		Private m_CreateIfNotExist As Boolean = False
		''' <summary>
		''' Only the first m_MaxItems slots hold records; after Clear the array has one empty slot
		''' and a count of 0.
		''' </summary>
		Private m_Items() As DataXOF
		Private m_MaxItems As Integer

		Friend Sub New(ByVal userInfo As UserInfo, ByVal idORG As Integer)
			m_UserInfo = userInfo
			m_IdORG = idORG
			m_CreateIfNotExist = True
			Clear()
		End Sub


#End Region


#Region " Public Methods "

		Public Sub Clear()
			m_Items = New DataXOF(0) {}
			m_MaxItems = 0
		End Sub

		''' <summary>
		''' The name parts are used only when a new record is created. An empty trimmed card number
		''' returns Nothing before any lookup.
		''' </summary>
		Public Function GetIdXOF(ByVal _FullCard As DigitalTacho.FileTGD.Dictionary.FullCardNumber, ByVal _Firstnames As String, ByVal _Surname As String) As DataXOF

			Dim iCountryCode As Byte
			Dim eEquipment As DigitalTacho.FileTGD.Dictionary.eEquipmentType
			Dim sCardNumber As String

			iCountryCode = _FullCard.CardNumber.IssuingMemberState.NumericCode
			eEquipment = _FullCard.EquipmentType
			sCardNumber = _FullCard.CardNumber.Number14.ToUpper.Trim
			If sCardNumber.Length = 0 Then Return Nothing

			For i As Integer = 0 To m_MaxItems - 1
				If m_Items(i).CountryCode = iCountryCode AndAlso m_Items(i).EquipmentType = eEquipment AndAlso _
				   m_Items(i).CardNumber14 = sCardNumber Then
					Return m_Items(i)
				End If
			Next

			Dim oXOF As DataXOF

			oXOF = DataXOF.FindByCardNumber(_FullCard)
			' An Id of -1 is treated as not found in storage.
			If oXOF.Id <> -1 Then
				Add(oXOF)
				Return oXOF
			End If

			If m_CreateIfNotExist Then
				oXOF = New DataXOF
				oXOF.IdORG = m_IdORG
				oXOF.CardNumber14 = sCardNumber
				oXOF.CountryCode = iCountryCode
				oXOF.EquipmentType = eEquipment
				oXOF.m_FirstNames = _Firstnames
				oXOF.m_Surname = _Surname
				oXOF.m_CreateByCompany = False
				DataXOF.DoSave(m_UserInfo, oXOF, True)
				Add(oXOF)
				Return oXOF
			End If

			Return Nothing
		End Function




#End Region

#Region " Private Methods "

		Private Sub Add(ByVal oItem As DataXOF)
			' ReDim takes an upper bound, so with 2 items the array grows to indexes 0..2 and the
			' new item lands at 2.
			ReDim Preserve m_Items(m_MaxItems)
			m_Items(m_MaxItems) = oItem
			m_MaxItems += 1
		End Sub


#End Region


	End Class
End Namespace
