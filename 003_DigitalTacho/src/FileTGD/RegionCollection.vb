' Holds three fixed in-memory lookup tables: countries, Spanish regions and languages. Each
' collection builds its table in its constructor by appending rows to an array that grows one slot
' at a time, then answers queries by linear search, with the first match winning. Country and
' region code searches uppercase and trim the input, and language searches lowercase and trim it.
' Country.GetCountry searches a shared CountryCollection that is created on the first call to All.
' A miss returns Nothing for countries and languages, but a new empty Region for regions.
Namespace FileTGD

	Public Class Country

		''' <summary>
		''' Stored as a Byte, so codes range from 0 to 255; 0 marks the blank placeholder row.
		''' </summary>
		Private m_NumericCode As Byte = 0
		Private m_AlphaCode As String = String.Empty
		Private m_Code2 As String = String.Empty
		Private m_Description As String = String.Empty

		''' <summary>
		''' Debug text such as "[1,A,AT,Austria]" for the Austria row.
		''' </summary>
		Public Overrides Function ToString() As String
			Return String.Format("[{0},{1},{2},{3}]", _
			 m_NumericCode, m_AlphaCode, m_Code2, m_Description)
		End Function
		Public Sub New()
			m_NumericCode = 0
			m_AlphaCode = String.Empty
			m_Code2 = String.Empty
			m_Description = String.Empty
		End Sub

		Friend Sub New(ByVal nNumericCode As Byte, ByVal sAlphaCode As String, _
				  ByVal sCode2 As String, ByVal sDescription As String)

			m_NumericCode = nNumericCode
			m_AlphaCode = sAlphaCode
			m_Code2 = sCode2
			m_Description = sDescription

		End Sub

		''' <summary>
		''' Compares Code2 exactly, with no trimming or case folding, unlike
		''' GetCountryFromStringCode2: "AT" finds Austria but "at" returns Nothing.
		''' </summary>
		Public Shared Function GetCountry(ByVal _CountryCode As String) As Country
			Dim elem As Country
			For Each elem In CountryCollection.All
				If elem.Code2 = _CountryCode Then Return elem
			Next
			Return Nothing
		End Function


		' Numeric Code (*)
		Public ReadOnly Property NumericCode() As Byte
			Get
				Return m_NumericCode
			End Get
		End Property
		''' <summary>
		''' True for the blank first table row and for any Country built with the parameterless
		''' constructor.
		''' </summary>
		Public ReadOnly Property IsNullNumericCode() As Boolean
			Get
				Return (m_NumericCode = 0)
			End Get
		End Property

		' Alpha Code
		Public ReadOnly Property AlphaCode() As String
			Get
				Return m_AlphaCode
			End Get
		End Property

		' 2 Letter Code
		Public ReadOnly Property Code2() As String
			Get
				Return m_Code2
			End Get
		End Property

		' Description
		Public ReadOnly Property Description() As String
			Get
				Return m_Description
			End Get
		End Property

	End Class


	Public Class CountryCollection

		''' <summary>
		''' After construction this holds exactly m_MaxItems rows, so its length and Count agree.
		''' </summary>
		Private m_Items As Country()
		Private m_MaxItems As Integer = 0

		''' <summary>
		''' Built on the first call to All and reused by every later call.
		''' </summary>
		Private Shared m_all As CountryCollection = Nothing

		Public Sub New()
			wf_CreateAll()
		End Sub

		''' <summary>
		''' Returns the internal array reference, not a copy, so any change to its slots changes the
		''' shared table that GetCountry searches.
		''' </summary>
		Public Shared Function All() As Country()
			If m_all Is Nothing Then m_all = New CountryCollection
			Return m_all.m_Items
		End Function

		Public ReadOnly Property Count() As Integer
			Get
				Return m_MaxItems
			End Get
		End Property

		''' <summary>
		''' Index 0 is the blank row, and an index outside 0 to Count - 1 throws
		''' IndexOutOfRangeException.
		''' </summary>
		Default ReadOnly Property Item(ByVal _Index As Integer) As Country
			Get
				Return m_Items(_Index)
			End Get
		End Property

		' -------------------------------------
		' Find by numeric code
		' -------------------------------------
		Public ReadOnly Property GetCountryFromNumericCode(ByVal nNationNumericASC As Integer) As Country
			Get
				Dim i As Integer

				' The Byte code widens to Integer for the comparison, so negative arguments or
				' values above 255 never match and give Nothing; 21 returns United Kingdom.
				For i = 0 To Me.m_MaxItems - 1
					If m_Items(i).NumericCode = nNationNumericASC Then Return m_Items(i)
				Next

				Return Nothing

			End Get
		End Property

		' -------------------------------------
		' Find by alpha code
		' -------------------------------------
		Public ReadOnly Property GetCountryFromAlphaCode(ByVal sAlphaCode As String) As Country
			Get
				Dim i As Integer

				' Validate
				sAlphaCode = sAlphaCode.ToUpper.Trim

				' Input is normalized first, so " d " becomes "D" and returns Germany; a Nothing
				' argument throws NullReferenceException from ToUpper.
				For i = 0 To Me.m_MaxItems - 1
					If m_Items(i).AlphaCode = sAlphaCode Then Return m_Items(i)
				Next

				Return Nothing

			End Get
		End Property

		' -------------------------------------
		' Find by 2 letter code
		' -------------------------------------
		Public ReadOnly Property GetCountryFromStringCode2(ByVal sCode As String) As Country
			Get
				Dim i As Integer

				' Validate
				sCode = sCode.ToUpper.Trim

				' The last two rows use numeric strings as their two-letter code, so "255" returns
				' Rest of world.
				For i = 0 To Me.m_MaxItems - 1
					If m_Items(i).Code2 = sCode Then Return m_Items(i)
				Next

				Return Nothing

			End Get
		End Property

		' -------------------------------------
		' List Create All
		' -------------------------------------
		Private Sub wf_CreateAll()
			' ----------------------------------------------------------------------
			' - Delete all values ---------------------------------
			m_MaxItems = 0
			' A one-slot array with m_MaxItems at 0, so the first wf_CreateAdd fills slot 0 in
			' place.
			ReDim m_Items(0)

			' ---------------------------------------------------
			' IMPORTADOS DE LA TABLA ORIGEN
			' ---------------------------------------------------

			''n; s; s; s

			wf_CreateAdd(0, "", "", "") ' Does not exist

			' Codes 1 to 51 sit at the same array index, but 253, 254 and 255 sit at indexes 52 to
			' 54, giving 55 rows; use the lookup properties rather than Item to find by code.
			wf_CreateAdd(1, "A", "AT", "Austria")
			wf_CreateAdd(2, "AL", "AL", "Albania")
			wf_CreateAdd(3, "AND", "AD", "Andorra")
			wf_CreateAdd(4, "ARM", "AM", "Armenia")
			wf_CreateAdd(5, "AZ", "AZ", "Azerbaijan")
			wf_CreateAdd(6, "B", "BE", "Belgium")
			wf_CreateAdd(7, "BG", "BG", "Bulgaria")
			wf_CreateAdd(8, "BIH", "BA", "Bosnia and Herzegovina")
			wf_CreateAdd(9, "BY", "BY", "Belarus")
			wf_CreateAdd(10, "CH", "CH", "Switzerland")
			wf_CreateAdd(11, "CY", "CY", "Cyprus")
			wf_CreateAdd(12, "CZ", "CZ", "Czech Republic")
			wf_CreateAdd(13, "D", "DE", "Germany")
			wf_CreateAdd(14, "DK", "DK", "Denmark")
			wf_CreateAdd(15, "E", "ES", "España")
			wf_CreateAdd(16, "EST", "EE", "Estonia")
			wf_CreateAdd(17, "F", "FR", "France")
			wf_CreateAdd(18, "FIN", "FI", "Finland")
			wf_CreateAdd(19, "FL", "LI", "Liechtenstein")
			wf_CreateAdd(20, "FR", "FO", "Faroe Islands")
			wf_CreateAdd(21, "UK", "GB", "United Kingdom")
			wf_CreateAdd(22, "GE", "GE", "Georgia")
			wf_CreateAdd(23, "GR", "GR", "Greece")
			wf_CreateAdd(24, "H", "HU", "Hungary")
			wf_CreateAdd(25, "HR", "HR", "Croatia")
			wf_CreateAdd(26, "I", "IT", "Italy")
			wf_CreateAdd(27, "IRL", "IE", "Ireland")
			wf_CreateAdd(28, "IS", "IS", "Iceland")
			wf_CreateAdd(29, "KZ", "KZ", "Kazakhstan")
			wf_CreateAdd(30, "L", "LU", "Luxembourg")
			wf_CreateAdd(31, "LT", "LT", "Lithuania")
			wf_CreateAdd(32, "LV", "LV", "Latvia")
			wf_CreateAdd(33, "M", "MT", "Malta")
			wf_CreateAdd(34, "MC", "MC", "Monaco")
			wf_CreateAdd(35, "MD", "MD", "Republic of Moldova")
			wf_CreateAdd(36, "MK", "MK", "The former Yugolslav republic of Macedonia")
			wf_CreateAdd(37, "N", "NO", "Norway")
			wf_CreateAdd(38, "NL", "NL", "Netherlands")
			wf_CreateAdd(39, "P", "PT", "Portugal")
			wf_CreateAdd(40, "PL", "PL", "Poland")
			wf_CreateAdd(41, "RO", "RO", "Romania")
			wf_CreateAdd(42, "RSM", "SM", "San Marino")
			wf_CreateAdd(43, "RUS", "RU", "Russian Federation")
			wf_CreateAdd(44, "S", "SE", "Sweden")
			wf_CreateAdd(45, "SK", "SK", "Slovakia")
			wf_CreateAdd(46, "SLO", "SI", "Slovenia")
			wf_CreateAdd(47, "TM", "TM", "Turkmenistan")
			wf_CreateAdd(48, "TR", "TR", "Turkey")
			wf_CreateAdd(49, "UA", "UA", "Ukraine")
			wf_CreateAdd(50, "V", "VA", "Vatican City")
			wf_CreateAdd(51, "YU", "CS", "Serbia and Montenegro")
			wf_CreateAdd(253, "EC", "EC", "Rest of C.E.")
			wf_CreateAdd(254, "EUR", "254", "Rest of Europe")
			wf_CreateAdd(255, "WLD", "255", "Rest of world")

		End Sub
		''' <summary>
		''' Creates the Country and appends it at index m_MaxItems, which is then incremented.
		''' </summary>
		Private Sub wf_CreateAdd(ByVal nNumericCode As Byte, ByVal sAlphaCode As String, _
								ByVal sCode As String, ByVal sDescription As String)
			Dim nRow As Country
			nRow = New Country(nNumericCode, sAlphaCode, sCode, sDescription)

			' ReDim Preserve to upper bound m_MaxItems copies the array into one that is one slot
			' longer, so building n rows performs n copies.
			ReDim Preserve m_Items(m_MaxItems)
			m_Items(m_MaxItems) = nRow
			m_MaxItems += 1
		End Sub

	End Class

	Public Class Region

		''' <summary>
		''' Byte range 0 to 255; 0 is the blank row and the value in every empty Region returned on
		''' a miss.
		''' </summary>
		Private m_NumericCode As Byte = 0
		Private m_AlphaCode As String = String.Empty
		Private m_Description As String = String.Empty
		''' <summary>
		''' Set True only for the Balears and Canarias rows.
		''' </summary>
		Private m_IslasInferior2300M As Boolean = False 'Balears
		''' <summary>
		''' Set True only for the Canarias row.
		''' </summary>
		Private m_TotesIllesInferior2300M2 As Boolean = False 'Canary

		Public Overrides Function ToString() As String
			' Debug text such as "[11,IB,Balears]"; the two Boolean flags are not included.
			Dim _Result As String = String.Format("[{0},{1},{2}]", m_NumericCode, m_AlphaCode, m_Description)
			Return _Result
		End Function
		''' <summary>
		''' Produces the empty Region that the lookups return when nothing matches.
		''' </summary>
		Public Sub New()
			m_NumericCode = 0
			m_AlphaCode = String.Empty
			m_Description = String.Empty
			m_IslasInferior2300M = False
		End Sub

		Friend Sub New(ByVal nNumericCode As Byte, ByVal sAlphaCode As String, _
		 ByVal sDescription As String, ByVal sIslasInferior2300M2 As Boolean, _
		 ByVal _TotesIllesInferior2300M2 As Boolean)

			m_NumericCode = nNumericCode
			m_AlphaCode = sAlphaCode
			m_Description = sDescription
			m_IslasInferior2300M = sIslasInferior2300M2
			m_TotesIllesInferior2300M2 = _TotesIllesInferior2300M2

		End Sub


		' Numeric Code (*)
		Public ReadOnly Property NumericCode() As Byte
			Get
				Return m_NumericCode
			End Get
		End Property

		' Alpha Code
		Public ReadOnly Property AlphaCode() As String
			Get
				Return m_AlphaCode
			End Get
		End Property

		' Description
		Public ReadOnly Property Description() As String
			Get
				Return m_Description
			End Get
		End Property

		''' <summary>
		''' Despite the trailing 2 in its name, this exposes m_IslasInferior2300M, the first flag.
		''' </summary>
		Public ReadOnly Property IslasInferior2300M2() As Boolean
			Get
				Return m_IslasInferior2300M
			End Get
		End Property
		Public ReadOnly Property TotesIllesInferior2300M2() As Boolean
			Get
				Return m_TotesIllesInferior2300M2
			End Get
		End Property

	End Class

	Public Class RegionCollection

		''' <summary>
		''' Filled once by wf_CreateAll; holds exactly m_MaxItems rows.
		''' </summary>
		Private m_Items As Region()
		Private m_MaxItems As Integer = 0

		Public Sub New()
			wf_CreateAll()
		End Sub

		Default ReadOnly Property Item(ByVal _Index As Integer) As Region
			Get
				Return m_Items(_Index)
			End Get
		End Property

		Public ReadOnly Property Count() As Integer
			Get
				Return m_MaxItems
			End Get
		End Property

		' -------------------------------------
		' Find by numeric code
		' -------------------------------------
		Public ReadOnly Property GetRegionFromNumericCode(ByVal nRegionNumericASC As Integer) As Region
			Get
				Dim i As Integer

				For i = 0 To Me.m_MaxItems - 1
					' Codes here run 0 to 17 and match the array index, so 12 returns Canarias and
					' 18 falls through to the empty Region.
					If m_Items(i).NumericCode = nRegionNumericASC Then Return m_Items(i)
				Next

				' A miss returns a fresh empty Region, never Nothing, so callers must check
				' NumericCode for 0 rather than test for Nothing.
				Return New Region

			End Get
		End Property

		' -------------------------------------
		' Find by alpha code
		' -------------------------------------
		Public ReadOnly Property GetRegionFromAlphaCode(ByVal sAlphaCode As String) As Region
			Get
				Dim i As Integer

				' Validate
				sAlphaCode = sAlphaCode.ToUpper.Trim

				For i = 0 To Me.m_MaxItems - 1
					' Input is uppercased and trimmed first, so "cat" matches Catalunya.
					If m_Items(i).AlphaCode = sAlphaCode Then Return m_Items(i)
				Next

				' Each miss creates a new instance, so a reference comparison with an earlier miss
				' result is False.
				Return New Region

			End Get
		End Property


		' -------------------------------------
		' List Create All
		' -------------------------------------
		Private Sub wf_CreateAll()
			' ----------------------------------------------------------------------
			' - Delete all values ---------------------------------
			m_MaxItems = 0
			' Single slot, overwritten in place by the first append because m_MaxItems starts at
			' 0.
			ReDim m_Items(0)

			' ---------------------------------------------------
			' IMPORTADOS DE LA TABLA ORIGEN
			' ---------------------------------------------------

			''n; s; s; b; b

			wf_CreateAdd(New Region(0, "", "", False, False))
			' Only Balears and Canarias carry True flags; every other row has both False.
			wf_CreateAdd(New Region(1, "AN", "Andalucía", False, False))
			wf_CreateAdd(New Region(2, "AR", "Aragón", False, False))
			wf_CreateAdd(New Region(3, "AST", "Asturias", False, False))
			wf_CreateAdd(New Region(4, "C", "Cantabria", False, False))
			wf_CreateAdd(New Region(5, "CAT", "Catalunya", False, False))
			wf_CreateAdd(New Region(6, "CL", "Castilla-León", False, False))
			wf_CreateAdd(New Region(7, "CM", "Castilla-La-Mancha", False, False))
			wf_CreateAdd(New Region(8, "CV", "Valencia", False, False))
			wf_CreateAdd(New Region(9, "EXT", "Extremadura", False, False))
			wf_CreateAdd(New Region(10, "G", "Galicia", False, False))
			wf_CreateAdd(New Region(11, "IB", "Balears", True, False))
			wf_CreateAdd(New Region(12, "IC", "Canarias", True, True))
			wf_CreateAdd(New Region(13, "LR", "La Rioja", False, False))
			wf_CreateAdd(New Region(14, "M", "Madrid", False, False))
			wf_CreateAdd(New Region(15, "MU", "Murcia", False, False))
			wf_CreateAdd(New Region(16, "NA", "Navarra", False, False))
			wf_CreateAdd(New Region(17, "PV", "Euskadi", False, False))

		End Sub

		''' <summary>
		''' Takes a ready-built Region, unlike the country version, and grows the array by one slot
		''' per call.
		''' </summary>
		Private Sub wf_CreateAdd(ByVal pRegion As Region)
			ReDim Preserve m_Items(m_MaxItems)
			m_Items(m_MaxItems) = pRegion
			m_MaxItems += 1
		End Sub

	End Class

	Public Class LanguageTGD

		''' <summary>
		''' Friend fields so LanguageCollection.wf_CreateAdd can fill them directly, since this
		''' class exposes only read-only properties.
		''' </summary>
		Friend m_Code2 As String = String.Empty
		Friend m_Code3 As String = String.Empty
		Friend m_Description As String = String.Empty

		' Debug
		Public Overrides Function ToString() As String
			Return String.Format("[{0},{1},{2}]", m_Code2, m_Code3, m_Description)
		End Function
		''' <summary>
		''' Friend, so instances can only be created inside this assembly.
		''' </summary>
		Friend Sub New()
			' No-op
		End Sub
		' Code-2
		Public ReadOnly Property Code2() As String
			Get
				Return m_Code2
			End Get
		End Property

		' Code-3
		Public ReadOnly Property Code3() As String
			Get
				Return m_Code3
			End Get
		End Property

		' Description
		Public ReadOnly Property Description() As String
			Get
				Return m_Description
			End Get
		End Property

	End Class

	Friend Class LanguageCollection

		''' <summary>
		''' Rows are stored with lowercase codes, which the lookups rely on.
		''' </summary>
		Private m_Items As LanguageTGD()
		Private m_MaxItems As Integer = 0

		Friend Sub New()
			wf_CreateAll()
		End Sub

		''' <summary>
		''' Default property keyed by two-letter code: collection("EN ") trims and lowercases to
		''' "en" and returns English.
		''' </summary>
		Default ReadOnly Property GetLanguageFromCode2(ByVal sCode As String) As LanguageTGD
			Get
				Dim i As Integer

				' Validate
				sCode = sCode.ToLower.Trim

				For i = 0 To Me.m_MaxItems - 1
					' Matches because wf_CreateAdd stored Code2 in lowercase.
					If m_Items(i).Code2 = sCode Then Return m_Items(i)
				Next

				Return Nothing

			End Get
		End Property

		' -------------------------------------
		' Find by 3 letter code
		' -------------------------------------
		Public ReadOnly Property GetLanguageFromCode3(ByVal sCode As String) As LanguageTGD
			Get
				Dim i As Integer

				' Validate
				sCode = sCode.ToLower.Trim

				For i = 0 To Me.m_MaxItems - 1
					' "GER" becomes "ger" and returns German; no match gives Nothing.
					If m_Items(i).Code3 = sCode Then Return m_Items(i)
				Next

				Return Nothing

			End Get
		End Property


		' -------------------------------------
		' List Create All
		' -------------------------------------
		Private Sub wf_CreateAll()
			' ----------------------------------------------------------------------
			' - Delete all values ---------------------------------
			m_MaxItems = 0
			' One slot, filled by the first append because m_MaxItems starts at 0.
			ReDim m_Items(0)

			' ---------------------------------------------------
			' IMPORTADOS DE LA TABLA ORIGEN
			' ---------------------------------------------------

			' https://i18napis.appspot.com/address
			wf_CreateAdd("en", "eng", "English")
			' Each code pair is unique in this table, so first-match lookups are unambiguous.
			wf_CreateAdd("es", "spa", "Spanish")
			wf_CreateAdd("fr", "fre", "French")
			wf_CreateAdd("de", "ger", "German")
			wf_CreateAdd("it", "ita", "Italian")
			wf_CreateAdd("ca", "cat", "Catalan")
			wf_CreateAdd("cs", "cze", "Czech")
			wf_CreateAdd("da", "dan", "Danish")
			wf_CreateAdd("et", "est", "Estonian")
			wf_CreateAdd("fo", "fao", "Faroese")
			wf_CreateAdd("ar", "ara", "Arabic")
			wf_CreateAdd("az", "aze", "Azerbaijani")
			wf_CreateAdd("sq", "alb", "Albanian")
			wf_CreateAdd("eu", "baq", "Basque")
			wf_CreateAdd("be", "bel", "Belarusian")
			wf_CreateAdd("bs", "bos", "Bosnian")
			wf_CreateAdd("bg", "bul", "Bulgarian")
			wf_CreateAdd("el", "gre", "Greek")
			wf_CreateAdd("hu", "hun", "Hungarian")
			wf_CreateAdd("no", "nor", "Norwegian")
			wf_CreateAdd("ro", "rum", "Romanian")
			wf_CreateAdd("ru", "rus", "Russian")
			wf_CreateAdd("sk", "slo", "Slovak")
			wf_CreateAdd("sl", "slv", "Slovenian")
			wf_CreateAdd("sv", "swe", "Swedish")
			wf_CreateAdd("nl", "dut", "Dutch")
			wf_CreateAdd("tr", "tur", "Turkish")
			wf_CreateAdd("uk", "ukr", "Ukrainian")
			wf_CreateAdd("pt", "por", "Portuguese")
			wf_CreateAdd("pl", "pol", "Polish")

		End Sub
		Private Sub wf_CreateAdd(ByVal sCode2 As String, _
								ByVal sCode3 As String, ByVal sDescription As String)
			Dim nRow As LanguageTGD
			nRow = New LanguageTGD
			' Stored lowercase so the lowercase-normalized lookups can compare with plain
			' equality; only the description is trimmed here.
			nRow.m_Code2 = sCode2.ToLower
			nRow.m_Code3 = sCode3.ToLower
			nRow.m_Description = sDescription.Trim

			' Grows the array by one slot and copies the existing rows before appending.
			ReDim Preserve m_Items(m_MaxItems)
			m_Items(m_MaxItems) = nRow
			m_MaxItems += 1
		End Sub

	End Class
End Namespace
