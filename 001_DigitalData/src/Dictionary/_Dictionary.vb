' Defines fixed lookup tables for send modes, notice categories, countries with phone prefixes,
' notification modes and models, and SMS states. Each type has a private constructor, so only its
' Shared instances exist, and each compares instances by Code rather than by reference. Every list
' is built on the first read of All and cached in a Shared field. Lookups scan that list and fall
' back to a sentinel instance instead of Nothing. The notify and SMS types wrap their lists in a
' nested Collection that rejects the sentinel and duplicate codes.
Imports System
Imports System.Collections.Generic
Imports System.Text
Imports System.Globalization

Namespace Dictionary


	''' <summary>
	''' Send mode holding a byte code and a display name.
	''' </summary>
	Public Class tipoDeEnvio
		''' <summary>
		''' Each name is read once from My.Resources.Dictionary when the Shared fields are
		''' initialised and kept in the ReadOnly Name, so a later culture change does not alter it.
		''' </summary>
		Public Shared NoEnviarAvisos As New tipoDeEnvio(0, My.Resources.Dictionary.NoEnviarAvisos)
		Public Shared EnviarAlResponsable As New tipoDeEnvio(1, My.Resources.Dictionary.EnviarAlResponsable)
		Public Shared EnvioPersonalizado As New tipoDeEnvio(2, My.Resources.Dictionary.EnviarAlConductorVehiculo)

		''' <summary>
		''' Filled on the first read of All and reused afterwards.
		''' </summary>
		Private Shared m_all() As tipoDeEnvio = Nothing
		Private Sub New(ByVal _code As Byte, ByVal _name As String)
			Code = _code
			Name = _name
		End Sub

		''' <summary>
		''' Code and Name are set only in the private constructor, so an instance never changes
		''' after creation.
		''' </summary>
		Public ReadOnly Code As Byte

		Public ReadOnly Name As String

		''' <summary>
		''' Holds only codes 1 and 2. NoEnviarAvisos is left out, so a choice list built from All
		''' does not offer it; it is reached only as the FindByCode fallback.
		''' </summary>
		Public Shared ReadOnly Property All() As tipoDeEnvio()
			Get
				If m_all Is Nothing Then
					ReDim m_all(1)
					m_all(0) = EnviarAlResponsable
					m_all(1) = EnvioPersonalizado
				End If
				Return m_all
			End Get
		End Property

		''' <summary>
		''' Scans All in order. Any code not in it, such as 0 or 9, yields NoEnviarAvisos rather
		''' than Nothing.
		''' </summary>
		Public Shared Function FindByCode(ByVal _value As Byte) As tipoDeEnvio
			For i As Integer = 0 To All.Length - 1
				If All(i).Code = _value Then Return All(i)
			Next
			Return NoEnviarAvisos
		End Function

	End Class

	''' <summary>
	''' Notice category. Empty uses code 255 so that the real categories can occupy 0 to 4.
	''' </summary>
	Public Class avisoCathegory
		Public Shared Empty As New avisoCathegory(255, My.Resources.Dictionary.SinCateogria)
		Public Shared RevisionKms As New avisoCathegory(0, My.Resources.Dictionary.RevisionKmsFormat)
		Public Shared RevisionPeriodica As New avisoCathegory(1, My.Resources.Dictionary.RevisionPeriodicaFormat)
		Public Shared DescargaConductor As New avisoCathegory(2, My.Resources.Dictionary.DescargaTarjeta)
		Public Shared DescargaVehiculo As New avisoCathegory(3, My.Resources.Dictionary.DescargaVehiculo)
		Public Shared Descargas As New avisoCathegory(4, My.Resources.Dictionary.DescargasVehiculoConductor)

		Private Shared m_all() As avisoCathegory = Nothing
		Private Sub New(ByVal _code As Byte, ByVal _name As String)
			Code = _code
			Name = _name
		End Sub

		Public ReadOnly Code As Byte

		Public ReadOnly Name As String

		''' <summary>
		''' The Is properties compare codes, so they hold for any instance with the same code, not
		''' only for the Shared object.
		''' </summary>
		Public ReadOnly Property IsEmpty() As Boolean
			Get
				' Empty.Code is 255, so an instance with any other code, including 0, is not
				' empty.
				Return (Me.Code = Empty.Code)
			End Get
		End Property

		Public ReadOnly Property IsRevisionKms() As Boolean
			Get
				Return (Me.Code = RevisionKms.Code)
			End Get
		End Property

		Public ReadOnly Property IsRevisionPeriodica() As Boolean
			Get
				Return (Me.Code = RevisionPeriodica.Code)
			End Get
		End Property

		''' <summary>
		''' Five entries in code order, so each index equals its code. Empty is excluded.
		''' </summary>
		Public Shared ReadOnly Property All() As avisoCathegory()
			Get
				If m_all Is Nothing Then
					ReDim m_all(4)
					m_all(0) = RevisionKms
					m_all(1) = RevisionPeriodica
					m_all(2) = DescargaConductor
					m_all(3) = DescargaVehiculo
					m_all(4) = Descargas
				End If
				Return m_all
			End Get
		End Property

		''' <summary>
		''' Unknown codes, including 255 itself, return Empty. For example, FindByCode(3) gives
		''' DescargaVehiculo and FindByCode(7) gives Empty.
		''' </summary>
		Public Shared Function FindByCode(ByVal _value As Byte) As avisoCathegory
			For i As Integer = 0 To All.Length - 1
				If All(i).Code = _value Then Return All(i)
			Next
			Return Empty
		End Function

	End Class


	''' <summary>
	''' Country entry with a numeric code, a phone prefix kept as a string and a fixed name. A
	''' localized name is fetched separately through CultureName.
	''' </summary>
	Public Class Country
		Public Shared Ninguno As New Country(-1, String.Empty, Engine.Current.NingunoText)
		Public Shared Todos As New Country(-1, String.Empty, Engine.Current.TodosText)

		''' <summary>
		''' Codes run from 1 to 139 without gaps. Prefixes are not unique: "7" appears on five
		''' entries, and "1", "33", "39" and "42" appear on two each.
		''' </summary>
		Public Shared Albania As New Country(1, "355", "Albania")
		Public Shared Algeria As New Country(2, "213", "Algeria")
		Public Shared Andorra As New Country(3, "377", "Andorra")
		Public Shared Angola As New Country(4, "244", "Angola")
		Public Shared Argentina As New Country(5, "54", "Argentina")
		Public Shared Armenia As New Country(6, "374", "Armenia")
		Public Shared Australia As New Country(7, "61", "Australia")
		Public Shared Austria As New Country(8, "43", "Austria")
		Public Shared Azerbaidjan As New Country(9, "994", "Azerbaidjan")
		Public Shared Bangladesh As New Country(10, "880", "Bangladesh")
		Public Shared Belarus As New Country(11, "375", "Belarus")
		Public Shared Belgium As New Country(12, "32", "Belgium")
		Public Shared Belize As New Country(13, "501", "Belize")
		Public Shared Bolivia As New Country(14, "591", "Bolivia")
		Public Shared BosniaAndHerzegovina As New Country(15, "387", "Bosnia and Herzegovina")
		Public Shared Brazil As New Country(16, "55", "Brazil")
		Public Shared Bulgaria As New Country(17, "359", "Bulgaria")
		Public Shared Cambodgia As New Country(18, "855", "Cambodgia")
		Public Shared Cameroon As New Country(19, "237", "Cameroon")
		Public Shared Canada As New Country(20, "1", "Canada")
		Public Shared CentralAfricanRepublic As New Country(21, "236", "Central African Republic")
		Public Shared Chile As New Country(22, "56", "Chile")
		Public Shared China As New Country(23, "86", "China")
		Public Shared Cyprus As New Country(24, "357", "Cyprus")
		Public Shared Colombia As New Country(25, "57", "Colombia")
		Public Shared Congo As New Country(26, "242", "Congo")
		Public Shared CostaRica As New Country(27, "506", "Costa Rica")
		Public Shared Croatia As New Country(28, "385", "Croatia")
		Public Shared Cuba As New Country(29, "53", "Cuba")
		Public Shared CzechRepublic As New Country(30, "42", "Czech Republic")
		Public Shared Denmark As New Country(31, "45", "Denmark")
		Public Shared Egypt As New Country(32, "20", "Egypt")
		Public Shared Estonia As New Country(33, "372", "Estonia")
		Public Shared Ethiopia As New Country(34, "251", "Ethiopia")
		Public Shared Fidji As New Country(35, "679", "Fidji")
		Public Shared Finland As New Country(36, "358", "Finland")
		Public Shared France As New Country(37, "33", "France")
		Public Shared Gabon As New Country(38, "241", "Gabon")
		Public Shared Georgia As New Country(39, "995", "Georgia")
		Public Shared Germany As New Country(40, "49", "Germany")
		Public Shared Ghana As New Country(41, "233", "Ghana")
		Public Shared Gibraltar As New Country(42, "350", "Gibraltar")
		Public Shared GreatBritain As New Country(43, "44", "Great Britain")
		Public Shared Greece As New Country(44, "30", "Greece")
		Public Shared Guadeloupe As New Country(45, "590", "Guadeloupe")
		Public Shared Guatemala As New Country(46, "502", "Guatemala")
		Public Shared Guinea As New Country(47, "224", "Guinea")
		Public Shared GuineaBissau As New Country(48, "245", "Guinea - Bissau")
		Public Shared Haiti As New Country(49, "509", "Haiti")
		Public Shared Honduras As New Country(50, "504", "Honduras")
		Public Shared HongKong As New Country(51, "852", "Hong Kong")
		Public Shared Hungary As New Country(52, "36", "Hungary")
		Public Shared Indonesia As New Country(53, "62", "Indonesia")
		Public Shared India As New Country(54, "91", "India")
		Public Shared Iraq As New Country(55, "964", "Iraq")
		Public Shared Iran As New Country(56, "98", "Iran")
		Public Shared Ireland As New Country(57, "353", "Ireland")
		Public Shared Iceland As New Country(58, "354", "Iceland")
		Public Shared Israel As New Country(59, "972", "Israel")
		Public Shared Italy As New Country(60, "39", "Italy")
		Public Shared Japan As New Country(61, "81", "Japan")
		Public Shared Jordan As New Country(62, "962", "Jordan")
		Public Shared Kazakhstan As New Country(63, "7", "Kazakhstan")
		Public Shared Kenya As New Country(64, "254", "Kenya")
		Public Shared NorthKorea As New Country(65, "850", "North Korea")
		Public Shared SouthKorea As New Country(66, "82", "South Korea")
		Public Shared Kuwait As New Country(67, "965", "Kuwait")
		Public Shared Lebanon As New Country(68, "961", "Lebanon")
		Public Shared Liberia As New Country(69, "231", "Liberia")
		Public Shared Libya As New Country(70, "218", "Libya")
		Public Shared Liechtenstein As New Country(71, "4175", "Liechtenstein")
		Public Shared Lithuania As New Country(72, "370", "Lithuania")
		Public Shared Luxembourg As New Country(73, "352", "Luxembourg")
		Public Shared MacedoniaRepublicOf As New Country(74, "389", "Macedonia, Republic of")
		Public Shared Madagascar As New Country(75, "261", "Madagascar")
		Public Shared Malaysia As New Country(76, "60", "Malaysia")
		Public Shared Malta As New Country(77, "356", "Malta")
		Public Shared Morocco As New Country(78, "212", "Morocco")
		Public Shared Mexico As New Country(79, "52", "Mexico")
		Public Shared Moldova As New Country(80, "373", "Moldova")
		Public Shared Monaco As New Country(81, "33", "Monaco")
		Public Shared Mongolia As New Country(82, "976", "Mongolia")
		Public Shared Montenegro As New Country(83, "382", "Montenegro")
		Public Shared Mozambique As New Country(84, "258", "Mozambique")
		Public Shared Namibia As New Country(85, "264", "Namibia")
		Public Shared Nepal As New Country(86, "977", "Nepal")
		Public Shared Netherlands As New Country(87, "31", "Netherlands")
		Public Shared Nicaragua As New Country(88, "505", "Nicaragua")
		Public Shared Nigeria As New Country(89, "234", "Nigeria")
		Public Shared Norway As New Country(90, "47", "Norway")
		Public Shared NewZealand As New Country(91, "64", "New Zealand")
		Public Shared Oman As New Country(92, "968", "Oman")
		Public Shared Pakistan As New Country(93, "92", "Pakistan")
		Public Shared Panama As New Country(94, "507", "Panama")
		Public Shared Paraguay As New Country(95, "595", "Paraguay")
		Public Shared Peru As New Country(96, "51", "Peru")
		Public Shared Philippines As New Country(97, "63", "Philippines")
		Public Shared Poland As New Country(98, "48", "Poland")
		Public Shared Portugal As New Country(99, "351", "Portugal")
		Public Shared PuertoRico As New Country(100, "1787", "Puerto Rico")
		Public Shared Romania As New Country(101, "40", "Romania")
		Public Shared Russia As New Country(102, "7", "Russia")
		Public Shared Rwanda As New Country(103, "250", "Rwanda")
		Public Shared SanMarino As New Country(104, "378", "San Marino")
		Public Shared SaudiArabia As New Country(105, "966", "Saudi Arabia")
		Public Shared Senegal As New Country(106, "221", "Senegal")
		Public Shared Serbia As New Country(107, "381", "Serbia")
		Public Shared SierraLeone As New Country(108, "232", "Sierra Leone")
		Public Shared Singapore As New Country(109, "65", "Singapore")
		Public Shared Syria As New Country(110, "963", "Syria")
		Public Shared Slovakia As New Country(111, "42", "Slovakia")
		Public Shared Slovenia As New Country(112, "386", "Slovenia")
		Public Shared Somalia As New Country(113, "252", "Somalia")
		Public Shared SouthAfrica As New Country(114, "27", "South Africa")
		Public Shared Sudan As New Country(115, "249", "Sudan")
		''' <summary>
		''' Spain's Name is stored as "España" rather than in English like its neighbours, and ToXML
		''' writes it that way.
		''' </summary>
		Public Shared Spain As New Country(116, "34", "España")
		Public Shared SriLanka As New Country(117, "94", "Sri Lanka")
		Public Shared Sweden As New Country(118, "46", "Sweden")
		Public Shared Switzerland As New Country(119, "41", "Switzerland")
		Public Shared Suriname As New Country(120, "597", "Suriname")
		Public Shared Thailand As New Country(121, "66", "Thailand")
		Public Shared Taiwan As New Country(122, "886", "Taiwan")
		Public Shared Tadjikistan As New Country(123, "7", "Tadjikistan")
		Public Shared Tanzania As New Country(124, "255", "Tanzania")
		Public Shared Tunisia As New Country(125, "216", "Tunisia")
		Public Shared Turkey As New Country(126, "90", "Turkey")
		Public Shared Turkmenistan As New Country(127, "7", "Turkmenistan")
		Public Shared Uganda As New Country(128, "256", "Uganda")
		Public Shared Ucraina As New Country(129, "380", "Ucraina")
		Public Shared UnitedArabEmirates As New Country(130, "971", "United Arab Emirates")
		Public Shared USA As New Country(131, "1", "USA")
		Public Shared Uruguay As New Country(132, "598", "Uruguay")
		Public Shared Uzbekistan As New Country(133, "7", "Uzbekistan")
		Public Shared Vatican As New Country(134, "39", "Vatican")
		Public Shared Venezuela As New Country(135, "58", "Venezuela")
		Public Shared Vietnam As New Country(136, "84", "Vietnam")
		Public Shared Zair As New Country(137, "243", "Zair")
		Public Shared Zambia As New Country(138, "260", "Zambia")
		Public Shared Zimbabwe As New Country(139, "263", "Zimbabwe")

		Private Shared m_all() As Country = Nothing
		''' <summary>
		''' Builds the resource key from the code padded to three digits. Code 7 gives "Pais_007",
		''' code 116 gives "Pais_116", and the sentinels with -1 give "Pais_-001".
		''' </summary>
		Private Sub New(ByVal _code As Integer, ByVal _prefix As String, ByVal _name As String)
			Code = _code
			Prefix = _prefix
			Name = _name
			cultureCode = "Pais_" & String.Format("{0:000}", _code)
		End Sub
		''' <summary>
		''' Resource key computed once in the constructor and used by both CultureName overloads.
		''' </summary>
		Private cultureCode As String
		Public ReadOnly Code As Integer
		Public ReadOnly Prefix As String
		Public ReadOnly Name As String

		Public ReadOnly Property IsNinguno() As Boolean
			Get
				Return (Me.Code = Ninguno.Code)
			End Get
		End Property

		''' <summary>
		''' Looks the key up in the Country resources for the given culture.
		''' ResourceManager.GetString returns Nothing when the key is absent.
		''' </summary>
		Public ReadOnly Property CultureName(ByVal _Culture As System.Globalization.CultureInfo) As String
			Get
				Return My.Resources.Country.ResourceManager.GetString(cultureCode, _Culture)
			End Get
		End Property

		''' <summary>
		''' Same lookup without a culture argument, so ResourceManager uses the current UI culture.
		''' </summary>
		Public ReadOnly Property CultureName() As String
			Get
				Return My.Resources.Country.ResourceManager.GetString(cultureCode)
			End Get
		End Property

		''' <summary>
		''' The 139 countries in code order, so entry i has code i + 1. This order also decides
		''' which country wins a shared prefix and the element order in ToXML.
		''' </summary>
		Public Shared ReadOnly Property All() As Country()
			Get
				If m_all Is Nothing Then
					' ReDim takes the upper bound, so 138 gives 139 slots.
					ReDim m_all(138)
					m_all(0) = Country.Albania
					m_all(1) = Country.Algeria
					m_all(2) = Country.Andorra
					m_all(3) = Country.Angola
					m_all(4) = Country.Argentina
					m_all(5) = Country.Armenia
					m_all(6) = Country.Australia
					m_all(7) = Country.Austria
					m_all(8) = Country.Azerbaidjan
					m_all(9) = Country.Bangladesh
					m_all(10) = Country.Belarus
					m_all(11) = Country.Belgium
					m_all(12) = Country.Belize
					m_all(13) = Country.Bolivia
					m_all(14) = Country.BosniaAndHerzegovina
					m_all(15) = Country.Brazil
					m_all(16) = Country.Bulgaria
					m_all(17) = Country.Cambodgia
					m_all(18) = Country.Cameroon
					m_all(19) = Country.Canada
					m_all(20) = Country.CentralAfricanRepublic
					m_all(21) = Country.Chile
					m_all(22) = Country.China
					m_all(23) = Country.Cyprus
					m_all(24) = Country.Colombia
					m_all(25) = Country.Congo
					m_all(26) = Country.CostaRica
					m_all(27) = Country.Croatia
					m_all(28) = Country.Cuba
					m_all(29) = Country.CzechRepublic
					m_all(30) = Country.Denmark
					m_all(31) = Country.Egypt
					m_all(32) = Country.Estonia
					m_all(33) = Country.Ethiopia
					m_all(34) = Country.Fidji
					m_all(35) = Country.Finland
					m_all(36) = Country.France
					m_all(37) = Country.Gabon
					m_all(38) = Country.Georgia
					m_all(39) = Country.Germany
					m_all(40) = Country.Ghana
					m_all(41) = Country.Gibraltar
					m_all(42) = Country.GreatBritain
					m_all(43) = Country.Greece
					m_all(44) = Country.Guadeloupe
					m_all(45) = Country.Guatemala
					m_all(46) = Country.Guinea
					m_all(47) = Country.GuineaBissau
					m_all(48) = Country.Haiti
					m_all(49) = Country.Honduras
					m_all(50) = Country.HongKong
					m_all(51) = Country.Hungary
					m_all(52) = Country.Indonesia
					m_all(53) = Country.India
					m_all(54) = Country.Iraq
					m_all(55) = Country.Iran
					m_all(56) = Country.Ireland
					m_all(57) = Country.Iceland
					m_all(58) = Country.Israel
					m_all(59) = Country.Italy
					m_all(60) = Country.Japan
					m_all(61) = Country.Jordan
					m_all(62) = Country.Kazakhstan
					m_all(63) = Country.Kenya
					m_all(64) = Country.NorthKorea
					m_all(65) = Country.SouthKorea
					m_all(66) = Country.Kuwait
					m_all(67) = Country.Lebanon
					m_all(68) = Country.Liberia
					m_all(69) = Country.Libya
					m_all(70) = Country.Liechtenstein
					m_all(71) = Country.Lithuania
					m_all(72) = Country.Luxembourg
					m_all(73) = Country.MacedoniaRepublicOf
					m_all(74) = Country.Madagascar
					m_all(75) = Country.Malaysia
					m_all(76) = Country.Malta
					m_all(77) = Country.Morocco
					m_all(78) = Country.Mexico
					m_all(79) = Country.Moldova
					m_all(80) = Country.Monaco
					m_all(81) = Country.Mongolia
					m_all(82) = Country.Montenegro
					m_all(83) = Country.Mozambique
					m_all(84) = Country.Namibia
					m_all(85) = Country.Nepal
					m_all(86) = Country.Netherlands
					m_all(87) = Country.Nicaragua
					m_all(88) = Country.Nigeria
					m_all(89) = Country.Norway
					m_all(90) = Country.NewZealand
					m_all(91) = Country.Oman
					m_all(92) = Country.Pakistan
					m_all(93) = Country.Panama
					m_all(94) = Country.Paraguay
					m_all(95) = Country.Peru
					m_all(96) = Country.Philippines
					m_all(97) = Country.Poland
					m_all(98) = Country.Portugal
					m_all(99) = Country.PuertoRico
					m_all(100) = Country.Romania
					m_all(101) = Country.Russia
					m_all(102) = Country.Rwanda
					m_all(103) = Country.SanMarino
					m_all(104) = Country.SaudiArabia
					m_all(105) = Country.Senegal
					m_all(106) = Country.Serbia
					m_all(107) = Country.SierraLeone
					m_all(108) = Country.Singapore
					m_all(109) = Country.Syria
					m_all(110) = Country.Slovakia
					m_all(111) = Country.Slovenia
					m_all(112) = Country.Somalia
					m_all(113) = Country.SouthAfrica
					m_all(114) = Country.Sudan
					m_all(115) = Country.Spain
					m_all(116) = Country.SriLanka
					m_all(117) = Country.Sweden
					m_all(118) = Country.Switzerland
					m_all(119) = Country.Suriname
					m_all(120) = Country.Thailand
					m_all(121) = Country.Taiwan
					m_all(122) = Country.Tadjikistan
					m_all(123) = Country.Tanzania
					m_all(124) = Country.Tunisia
					m_all(125) = Country.Turkey
					m_all(126) = Country.Turkmenistan
					m_all(127) = Country.Uganda
					m_all(128) = Country.Ucraina
					m_all(129) = Country.UnitedArabEmirates
					m_all(130) = Country.USA
					m_all(131) = Country.Uruguay
					m_all(132) = Country.Uzbekistan
					m_all(133) = Country.Vatican
					m_all(134) = Country.Venezuela
					m_all(135) = Country.Vietnam
					m_all(136) = Country.Zair
					m_all(137) = Country.Zambia
					m_all(138) = Country.Zimbabwe

				End If
				Return m_all
			End Get
		End Property

		''' <summary>
		''' Linear scan by code. Anything outside 1 to 139, including the sentinel value -1, returns
		''' Ninguno.
		''' </summary>
		Public Shared Function FindByCode(ByVal _value As Integer) As Country
			For i As Integer = 0 To All.Length - 1
				If All(i).Code = _value Then
					Return All(i)
				End If
			Next
			Return Ninguno
		End Function

		''' <summary>
		''' Returns the first match in All order using a plain string comparison. "7" yields
		''' Kazakhstan before Russia, "1" yields Canada before USA, and "33" yields France before
		''' Monaco. No match, including an empty prefix, gives Ninguno.
		''' </summary>
		Public Shared Function FindByPrefix(ByVal _value As String) As Country
			For i As Integer = 0 To All.Length - 1
				If All(i).Prefix = _value Then
					Return All(i)
				End If
			Next
			Return Ninguno
		End Function

		''' <summary>
		''' True only for codes 1 to 139, since every other code maps to Ninguno.
		''' </summary>
		Public Shared Function Exists(ByVal _code As Integer) As Boolean
			Return Not FindByCode(_code).IsNinguno
		End Function

		''' <summary>
		''' Unlike FindByPrefix, it passes the argument and each stored prefix through
		''' mUtils.toCmpLower before comparing. It reports only whether some entry matched, not
		''' which one.
		''' </summary>
		Public Shared Function ExistsPrefix(ByVal _value As String) As Boolean
			_value = mUtils.toCmpLower(_value)
			For i As Integer = 0 To All.Length - 1
				If mUtils.toCmpLower(All(i).Prefix) = _value Then
					Return True
				End If
			Next
			Return False
		End Function

		Public Shared Function ToXML() As String
			Dim sXML As String = String.Empty
			sXML &= "<countries>" & vbNewLine
			Dim oItem As Country
			' Iterates All, so the output follows code order 1 to 139.
			For i As Integer = 0 To All.Length - 1
				oItem = All(i)
				sXML &= "<country>" & vbNewLine
				sXML &= String.Format("<code>{0}</code>", oItem.Code) & vbNewLine
				sXML &= String.Format("<phonePrefix>{0}</phonePrefix>", oItem.Prefix) & vbNewLine
				sXML &= String.Format("<name>{0}</name>", oItem.Name) & vbNewLine
				sXML &= "</country>" & vbNewLine
			Next
			sXML &= "</countries>" & vbNewLine

			Return sXML
		End Function
	End Class


	''' <summary>
	''' Notification mode using the same code-and-sentinel pattern, except that All returns a
	''' Collection instead of an array.
	''' </summary>
	Public Class NotifyMode
		Public Shared Empty As New NotifyMode(0, My.Resources.Dictionary.SinModo)
		Public Shared NoSend As New NotifyMode(1, My.Resources.Dictionary.NoEnviar)
		Public Shared SendFleetContact As New NotifyMode(2, My.Resources.Dictionary.EnviarAContactoFlota)
		Public Shared SendTo As New NotifyMode(3, My.Resources.Dictionary.EnviarA)

		''' <summary>
		''' Created on the first read of All and reused.
		''' </summary>
		Private Shared m_collection As Collection
		Private Sub New(ByVal _code As Byte, ByVal _description As String)
			Code = _code
			Description = _description
		End Sub
		Public ReadOnly Code As Byte
		Public ReadOnly Description As String

		''' <summary>
		''' Each Is property compares Code with the matching Shared instance.
		''' </summary>
		Public ReadOnly Property IsEmpty() As Boolean
			Get
				Return (Me.Code = Empty.Code)
			End Get
		End Property


		Public ReadOnly Property IsNoSend() As Boolean
			Get
				Return (Me.Code = NoSend.Code)
			End Get
		End Property

		Public ReadOnly Property IsSendFleetContact() As Boolean
			Get
				Return (Me.Code = SendFleetContact.Code)
			End Get
		End Property

		Public ReadOnly Property IsSendTo() As Boolean
			Get
				Return (Me.Code = SendTo.Code)
			End Get
		End Property


		''' <summary>
		''' Built once with the three real modes. Empty (code 0) is not added here, and
		''' Collection.Add would refuse it anyway.
		''' </summary>
		Public Shared ReadOnly Property All() As Collection
			Get
				If m_collection Is Nothing Then
					m_collection = New Collection()

					' Items returns the modes in this insertion order, NoSend first.
					m_collection.Add(NoSend)
					m_collection.Add(SendFleetContact)
					m_collection.Add(SendTo)
				End If

				Return m_collection
			End Get
		End Property


		''' <summary>
		''' List wrapper that keeps at most one item per code and never holds the Empty sentinel.
		''' </summary>
		Public Class Collection
			Public Sub New()
				m_items = New List(Of NotifyMode)()
			End Sub

			''' <summary>
			''' Order matters. The sentinel is rejected first; then FindByCode detects a duplicate,
			''' because it returns Empty only when the code is absent. Adding SendTo twice leaves
			''' one copy.
			''' </summary>
			Public Sub Add(ByVal _item As NotifyMode)
				If _item.IsEmpty Then Return
				If Not FindByCode(_item.Code).IsEmpty Then Return
				m_items.Add(_item)
			End Sub

			''' <summary>
			''' Returns the first item with the code, or Empty when none matches. Add depends on
			''' this fallback.
			''' </summary>
			Public Function FindByCode(ByVal _code As Byte) As NotifyMode
				For Each _hit As NotifyMode In m_items
					If _hit.Code = _code Then
						Return _hit
					End If
				Next

				Return Empty
			End Function

			''' <summary>
			''' ToArray returns a new array, so changing it does not alter the collection.
			''' </summary>
			Public ReadOnly Property Items() As NotifyMode()
				Get
					Return m_items.ToArray()
				End Get
			End Property

			''' <summary>
			''' Backing list. Add keeps it free of duplicate codes and of Empty.
			''' </summary>
			Private m_items As List(Of NotifyMode)
		End Class

	End Class


	''' <summary>
	''' Notification model using the same pattern as NotifyMode, with Individual (1) and Group (2)
	''' as the only real entries.
	''' </summary>
	Public Class NotifyModel
		Public Shared Empty As New NotifyModel(0, My.Resources.Dictionary.SinModelo)
		Public Shared Individual As New NotifyModel(1, My.Resources.Dictionary.EnvioNotifEntregaPorCadaAvisoRecibidoPorDestinatario)
		Public Shared Group As New NotifyModel(2, My.Resources.Dictionary.EnvioNotifEntregaAgrupadoUltimosAvisosPorDestinatario)

		Private Shared m_collection As Collection
		Private Sub New(ByVal _code As Byte, ByVal _description As String)
			Code = _code
			Description = _description
		End Sub
		Public ReadOnly Code As Byte
		Public ReadOnly Description As String

		Public ReadOnly Property IsEmpty() As Boolean
			Get
				Return (Me.Code = Empty.Code)
			End Get
		End Property
		Public ReadOnly Property IsIndividual() As Boolean
			Get
				Return (Me.Code = Individual.Code)
			End Get
		End Property
		Public ReadOnly Property IsGroup() As Boolean
			Get
				Return (Me.Code = Group.Code)
			End Get
		End Property

		''' <summary>
		''' Built and cached like NotifyMode.All, with Empty left out.
		''' </summary>
		Public Shared ReadOnly Property All() As Collection
			Get
				If m_collection Is Nothing Then
					m_collection = New Collection()

					' Individual is added first and Group second, and Items returns them in that
					' order.
					m_collection.Add(Individual)
					m_collection.Add(Group)
				End If

				Return m_collection
			End Get
		End Property

		Public Class Collection
			Public Sub New()
				m_items = New List(Of NotifyModel)()
			End Sub

			''' <summary>
			''' Rejects Empty first and then codes already present, exactly as
			''' NotifyMode.Collection.Add does.
			''' </summary>
			Public Sub Add(ByVal _item As NotifyModel)
				If _item.IsEmpty Then Return
				If Not FindByCode(_item.Code).IsEmpty Then Return
				m_items.Add(_item)
			End Sub

			''' <summary>
			''' Unknown codes give Empty rather than Nothing.
			''' </summary>
			Public Function FindByCode(ByVal _code As Byte) As NotifyModel
				For Each _hit As NotifyModel In m_items
					If _hit.Code = _code Then
						Return _hit
					End If
				Next

				Return Empty
			End Function

			Public ReadOnly Property Items() As NotifyModel()
				Get
					Return m_items.ToArray()
				End Get
			End Property

			Private m_items As List(Of NotifyModel)
		End Class
	End Class


	''' <summary>
	''' SMS delivery status. Empty uses 255 so that Enqueued can use code 0.
	''' </summary>
	Public Class SmsStatus
		''' <summary>
		''' Code of a provider failure that has no instance of its own; Collection.FindByCode maps
		''' it to Error. This is a writable Shared field, so the value in effect at lookup time is
		''' the one that counts.
		''' </summary>
		Public Shared ProviderError As Byte = 100

		Public Shared Empty As New SmsStatus(255, My.Resources.Dictionary.SinEstadoDefinido)
		Public Shared Enqueued As New SmsStatus(0, My.Resources.Dictionary.EnColaDeEnvio)
		Public Shared Sending As New SmsStatus(1, My.Resources.Dictionary.Enviandose)
		Public Shared Sended As New SmsStatus(2, My.Resources.Dictionary.Enviado)
		Public Shared CancelledByUser As New SmsStatus(3, My.Resources.Dictionary.Cancelado)
		Public Shared Verified As New SmsStatus(4, My.Resources.Dictionary.Verificado)
		Public Shared [Error] As New SmsStatus(5, My.Resources.Dictionary.ErrorText)
		Public Shared ErrorVerificacion As New SmsStatus(6, My.Resources.Dictionary.ErrorVerificacion)


		''' <summary>
		''' Created on the first read of All.
		''' </summary>
		Private Shared m_collection As Collection
		Private Sub New(ByVal _code As Byte, ByVal _description As String)
			Code = _code
			Description = _description
		End Sub
		Public ReadOnly Code As Byte
		Public ReadOnly Description As String

		Public ReadOnly Property IsEmpty() As Boolean
			Get
				Return (Me.Code = Empty.Code)
			End Get
		End Property
		''' <summary>
		''' The state tests compare codes, so a status obtained through FindByCode(100) reports
		''' IsError.
		''' </summary>
		Public ReadOnly Property IsEnqueued() As Boolean
			Get
				Return (Me.Code = Enqueued.Code)
			End Get
		End Property
		Public ReadOnly Property IsSending() As Boolean
			Get
				Return (Me.Code = Sending.Code)
			End Get
		End Property
		Public ReadOnly Property IsSended() As Boolean
			Get
				Return (Me.Code = Sended.Code)
			End Get
		End Property
		Public ReadOnly Property IsCancelledByUser() As Boolean
			Get
				Return (Me.Code = CancelledByUser.Code)
			End Get
		End Property
		Public ReadOnly Property IsVerified() As Boolean
			Get
				Return (Me.Code = Verified.Code)
			End Get
		End Property
		Public ReadOnly Property IsError() As Boolean
			Get
				Return (Me.Code = [Error].Code)
			End Get
		End Property
		Public ReadOnly Property IsVerificationError() As Boolean
			Get
				Return (Me.Code = ErrorVerificacion.Code)
			End Get
		End Property

		''' <summary>
		''' The seven real states, added in code order 0 to 6, with Empty excluded.
		''' </summary>
		Public Shared ReadOnly Property All() As Collection
			Get
				If m_collection Is Nothing Then
					m_collection = New Collection()

					' Items returns the states in this insertion order.
					m_collection.Add(Enqueued)
					m_collection.Add(Sending)
					m_collection.Add(Sended)
					m_collection.Add(CancelledByUser)
					m_collection.Add(Verified)
					m_collection.Add([Error])
					m_collection.Add(ErrorVerificacion)
				End If

				Return m_collection
			End Get
		End Property

		Public Class Collection
			Public Sub New()
				m_items = New List(Of SmsStatus)()
			End Sub

			''' <summary>
			''' Same guard as the other collections: Empty and repeated codes are ignored.
			''' </summary>
			Public Sub Add(ByVal _item As SmsStatus)
				If _item.IsEmpty Then Return
				If Not FindByCode(_item.Code).IsEmpty Then Return
				m_items.Add(_item)
			End Sub


			''' <summary>
			''' ProviderError is tested before the list, so FindByCode(100) returns Error, whose
			''' Code is 5 rather than 100. A code such as 7 matches nothing and returns Empty.
			''' </summary>
			Public Function FindByCode(ByVal _code As Byte) As SmsStatus
				If _code = ProviderError Then Return [Error]

				For Each _hit As SmsStatus In m_items
					If _hit.Code = _code Then
						Return _hit
					End If
				Next

				Return Empty
			End Function


			''' <summary>
			''' Returns a fresh copy of the items on each call.
			''' </summary>
			Public ReadOnly Property Items() As SmsStatus()
				Get
					Return m_items.ToArray()
				End Get
			End Property

			Private m_items As List(Of SmsStatus)
		End Class

	End Class

End Namespace
