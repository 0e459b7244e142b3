' Wraps a vuPlaceWorkRecord together with an activity date and exposes the place fields as plain
' values for display.
Namespace FileTGD.Dictionary
	Public Class PlaceComplete
		Private _place As vuPlaceWorkRecord

		Private _dateActivity As Date

		Public Sub New(ByVal dataActivitat As Date, ByVal placeRecord As vuPlaceWorkRecord)
			_dateActivity = dataActivitat
			_place = placeRecord
		End Sub

		Public ReadOnly Property PlaceRecord As PlaceRecord
			Get
				Return _place.Place
			End Get
		End Property

		''' <summary>
		''' Comes from the place record itself, not from the date given to the constructor.
		''' </summary>
		Public ReadOnly Property Time As Date
			Get
				Return _place.Place.Time
			End Get
		End Property

		''' <summary>
		''' Returns only the Number14 part, without the country or indexes.
		''' </summary>
		Public ReadOnly Property CardNumber As String
			Get
				Return _place.FullCardNumber.CardNumber.Number14
			End Get
		End Property

		Public ReadOnly Property FullCardNumber As FullCardNumber
			Get
				Return _place.FullCardNumber
			End Get
		End Property

		Public ReadOnly Property TypeDailyWorkPeriod As String
			Get
				Return _place.Place.TypeDailyWorkPeriod.ToString()
			End Get
		End Property

		''' <summary>
		''' Nation and Region return each entry's Description text, not its code.
		''' </summary>
		Public ReadOnly Property Nation As String
			Get
				Return _place.Place.Nation.Description
			End Get
		End Property

		Public ReadOnly Property Region As String
			Get
				Return _place.Place.Region.Description
			End Get
		End Property

		Public ReadOnly Property Kms As Integer
			Get
				Return _place.Place.Kms
			End Get
		End Property
	End Class
End Namespace
