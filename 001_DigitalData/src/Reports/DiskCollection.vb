' Loads disk records from the works database into a collection, filtered either by one disk id or
' by a date range plus fleet-manager, fleet, driver and vehicle filters. Every public DoRead
' overload funnels into pDoRead, which builds the filter through pGetWhere and wraps each result
' row in a Disk. It then fills missing kilometre readings with pCompletarKms and, when a
' night-time collection with values is supplied, computes night totals through
' pCompletarTimesNight and pCalcTimesNight. TiempoEfectivoItem pairs a Disk with an activity list
' and exposes its totals as strings or as DateTime values that hold a duration.
Imports DigitalTacho.FileTGD.Dictionary
Imports DigitalData.Dominio
Namespace Reports

	''' <summary>
	''' Elements are stored untyped as ArrayList entries, so every reader casts them back with
	''' DirectCast to Disk.
	''' </summary>
	Public Class DiskCollection
		Inherits System.Collections.ArrayList

#Region " TiempoEfectivosManager "

		''' <summary>
		''' Keeps items in the order AddDisk is called; each item shares the Disk and activity list
		''' passed in.
		''' </summary>
		Public Class TiempoEfectivosManager
			Dim m_DiskList As New List(Of TiempoEfectivoItem)
			Dim TimesNight As New DigitalTacho.Dictionary.NightTimeCollection
			Public ReadOnly Property DiskList() As List(Of TiempoEfectivoItem)
				Get
					Return m_DiskList
				End Get
			End Property
			Public Sub AddDisk(ByVal _dsk As Disk, ByVal _ActList As List(Of Activitat))
				m_DiskList.Add(New TiempoEfectivoItem(_dsk, _ActList))
			End Sub

		End Class

		''' <summary>
		''' Every getter dereferences m_Disk, so the item must be built with a non-null disk before
		''' any property is read.
		''' </summary>
		Public Class TiempoEfectivoItem
			Public m_Disk As Disk = Nothing
			Public m_ActList As List(Of Activitat) = Nothing
			Public Sub New(ByVal _dsk As Disk, ByVal _actList As List(Of Activitat))
				m_Disk = _dsk
				m_ActList = _actList
			End Sub

			Public ReadOnly Property VisualConductor() As String
				Get
					Return m_Disk.VisualNameXOF
				End Get
			End Property
			Public ReadOnly Property TotalKmsDriver() As Integer
				Get
					Return m_Disk.TotalKmsDriver
				End Get
			End Property
			Public ReadOnly Property Matricula() As String
				Get
					Return m_Disk.VisualMatricula
				End Get
			End Property
			Public ReadOnly Property Day() As String
				Get
					Return m_Disk.DateDisk.ToString("d")
				End Get
			End Property
			Public ReadOnly Property BeginDate() As String
				Get
					' For values under 86400 seconds TimeSpan.ToString gives "hh:mm:ss", so the
					' first five characters are "hh:mm", e.g. 30600 → "08:30:00" → "08:30"; at one
					' day or more the string starts with the day count instead.
					Return TimeSpan.FromSeconds(m_Disk.BeginSeconds).ToString().Substring(0, 5)
				End Get
			End Property
			Public ReadOnly Property EndDate() As String
				Get
					Return TimeSpan.FromSeconds(m_Disk.EndSeconds).ToString().Substring(0, 5)
				End Get
			End Property
			Public ReadOnly Property CardDriver() As String
				Get
					Return m_Disk.VisualCardNumberXOF
				End Get
			End Property
			Public ReadOnly Property TotalMinutesDriveDay() As DateTime
				Get
					' Durations are returned as a DateTime built from ticks: the date part is 1
					' January of year 1 and the time of day is the duration, e.g. 150 minutes →
					' 02:30. A day or more rolls into the date part, and a negative difference
					' makes the DateTime constructor throw.
					Dim ts As System.TimeSpan = TimeSpan.FromMinutes(m_Disk.TotalMinutesDrive - m_Disk.TotalMinutesDriveNight)
					Dim dt As DateTime = New DateTime(ts.Ticks)
					Return dt
				End Get
			End Property
			Public ReadOnly Property TotalMinutesDriveNight() As DateTime
				Get
					Dim ts As System.TimeSpan = TimeSpan.FromMinutes(m_Disk.TotalMinutesDriveNight)
					Dim dt As DateTime = New DateTime(ts.Ticks)
					Return dt
				End Get
			End Property
			Public ReadOnly Property TotalMinutesPauseDay() As DateTime
				Get
					' Day pause is the total minus the raw night value, e.g. 90 − 30 = 60 minutes
					' → 01:00.
					Dim ts As System.TimeSpan = TimeSpan.FromMinutes(m_Disk.TotalMinutesPause - m_Disk.TotalMinutesPauseNight)
					Dim dt As DateTime = New DateTime(ts.Ticks)
					Return dt
				End Get
			End Property
			Public ReadOnly Property TotalMinutesPauseNight() As DateTime
				Get
					' The absolute value is taken, so a negative stored night pause still yields a
					' positive duration.
					Dim ts As System.TimeSpan = TimeSpan.FromMinutes(Math.Abs(m_Disk.TotalMinutesPauseNight))
					Dim dt As DateTime = New DateTime(ts.Ticks)
					Return dt
				End Get
			End Property
			Public ReadOnly Property TotalTempsWorkDay() As DateTime
				Get
					Dim ts As System.TimeSpan = TimeSpan.FromMinutes(m_Disk.TotalMinutesWork - m_Disk.TotalMinutesWorkNight)
					Dim dt As DateTime = New DateTime(ts.Ticks)
					Return dt
				End Get
			End Property
			Public ReadOnly Property TotalTempsWorkNight() As DateTime
				Get
					Dim ts As System.TimeSpan = TimeSpan.FromMinutes(m_Disk.TotalMinutesWorkNight)
					Dim dt As DateTime = New DateTime(ts.Ticks)
					Return dt
				End Get
			End Property
			Public ReadOnly Property TotalTempsDispDay() As DateTime
				Get
					' Availability is reported as a zero duration for every disk; the night
					' variant below does the same.
					Dim ts As System.TimeSpan = TimeSpan.FromMinutes(0)
					Dim dt As DateTime = New DateTime(ts.Ticks)
					Return dt
				End Get
			End Property
			Public ReadOnly Property TotalTempsDispNight() As DateTime
				Get
					Dim ts As System.TimeSpan = TimeSpan.FromMinutes(0)
					Dim dt As DateTime = New DateTime(ts.Ticks)
					Return dt
				End Get
			End Property
			Public ReadOnly Property TotalMinutesTEDay() As DateTime
				Get
					' Day effective time is day work plus day driving, e.g. work 300 − 60 and
					' drive 200 − 20 give 240 + 180 = 420 minutes → 07:00.
					Dim ts As System.TimeSpan = TimeSpan.FromMinutes(m_Disk.TotalMinutesWork - m_Disk.TotalMinutesWorkNight + (m_Disk.TotalMinutesDrive - m_Disk.TotalMinutesDriveNight))
					Dim dt As DateTime = New DateTime(ts.Ticks)
					Return dt
				End Get
			End Property
			Public ReadOnly Property TotalMinutesTENight() As DateTime
				Get
					' Night effective time adds the night work and night driving minutes.
					Dim ts As System.TimeSpan = TimeSpan.FromMinutes(m_Disk.TotalMinutesWorkNight + m_Disk.TotalMinutesDriveNight)
					Dim dt As DateTime = New DateTime(ts.Ticks)
					Return dt
				End Get
			End Property
			Public ReadOnly Property TotalMinutesTPDay() As DateTime
				Get
					' The TP values, day, night and total, are constant zero durations.
					Dim ts As System.TimeSpan = TimeSpan.FromMinutes(0)
					Dim dt As DateTime = New DateTime(ts.Ticks)
					Return dt
				End Get
			End Property
			Public ReadOnly Property TotalMinutesTPNight() As DateTime
				Get
					Dim ts As System.TimeSpan = TimeSpan.FromMinutes(0)
					Dim dt As DateTime = New DateTime(ts.Ticks)
					Return dt
				End Get
			End Property
			Public ReadOnly Property TotalMinutesTE() As DateTime
				Get
					' The total equals the day value plus the night value, because both subtract
					' the same night minutes.
					Dim ts As System.TimeSpan = TimeSpan.FromMinutes(m_Disk.TotalMinutesWork + m_Disk.TotalMinutesDrive)
					Dim dt As DateTime = New DateTime(ts.Ticks)
					Return dt
				End Get
			End Property
			Public ReadOnly Property TotalMinutesTP() As DateTime
				Get
					Dim ts As System.TimeSpan = TimeSpan.FromMinutes(0)
					Dim dt As DateTime = New DateTime(ts.Ticks)
					Return dt
				End Get
			End Property
		End Class

#End Region

#Region " DoRead "

		''' <summary>
		''' Reads a single disk: the date arguments are never used because pDoRead skips pGetWhere
		''' when an id is given. No night collection is passed, so night times are not computed.
		''' </summary>
		Public Shared Function DoRead(ByVal userInfo As UserInfo, ByVal idDisco As Integer) As DiskCollection
			Return pDoRead(userInfo, idDisco, False, Nothing, Nothing, Nothing, Dominio.Flota.TODAS, -1, Dominio.Flota.TODAS, -1, Nothing)
		End Function
		Public Shared Function DoRead(ByVal _userInfo As UserInfo, ByVal _OnlyDiscosConTarjeta As Boolean, ByVal _Date1 As Date, ByVal _Date2 As Date, ByVal _flotaXofer As Dominio.Flota, ByVal _idXof As Integer, ByVal _flotaVehicle As Dominio.Flota, ByVal _idVeh As Integer) As DiskCollection
			' Same as the next overload, with no fleet manager filter.
			Return DoRead(_userInfo, _OnlyDiscosConTarjeta, _Date1, _Date2, DirectCast(Nothing, Contacto), _flotaXofer, _idXof, _flotaVehicle, _idVeh)
		End Function
		Public Shared Function DoRead(ByVal userInfo As UserInfo, ByVal _OnlyDiscosConTarjeta As Boolean, ByVal _Date1 As Date, ByVal _Date2 As Date, ByVal _responsableFlota As Contacto, ByVal _flotaXofer As Dominio.Flota, ByVal _idXof As Integer, ByVal _flotaVehicle As Dominio.Flota, ByVal _idVeh As Integer) As DiskCollection
			Return pDoRead(userInfo, -1, _OnlyDiscosConTarjeta, _Date1, _Date2, _responsableFlota, _flotaXofer, _idXof, _flotaVehicle, _idVeh, Nothing)
		End Function
		''' <summary>
		''' Same filters, but when _showOnlyUnknownActivities is True the result skips kilometre and
		''' night completion.
		''' </summary>
		Public Shared Function DoRead(ByVal userInfo As UserInfo, ByVal _OnlyDiscosConTarjeta As Boolean, ByVal _Date1 As Date, ByVal _Date2 As Date, ByVal _responsableFlota As Contacto, ByVal _flotaXofer As Dominio.Flota, ByVal _idXof As Integer, ByVal _flotaVehicle As Dominio.Flota, ByVal _idVeh As Integer, ByVal _showOnlyUnknownActivities As Boolean) As DiskCollection
			Return pDoRead(userInfo, -1, _OnlyDiscosConTarjeta, _Date1, _Date2, _responsableFlota, _flotaXofer, _idXof, _flotaVehicle, _idVeh, Nothing, _showOnlyUnknownActivities)
		End Function
		''' <summary>
		''' Only public overload that passes a night-time collection, and so the only one that can
		''' fill night totals.
		''' </summary>
		Public Shared Function DoRead(ByVal _userInfo As UserInfo, ByVal _OnlyDiscosConTarjeta As Boolean, ByVal _date1 As Date, ByVal _date2 As Date, ByVal _flotaConductor As Dominio.Flota, ByVal _idXof As Integer, ByVal _flotaVehicle As Dominio.Flota, ByVal _idVeh As Integer, ByVal _timesNight As DigitalTacho.Dictionary.NightTimeCollection) As DiskCollection
			Return pDoRead(_userInfo, -1, _OnlyDiscosConTarjeta, _date1, _date2, Nothing, _flotaConductor, _idXof, _flotaVehicle, _idVeh, _timesNight)
		End Function

		''' <param name="_flotaXofer">Si en el Where hay otras tablas diferentes de "%Xof%" y "%Veh%" (por ejemplo la tabla Items pasaremos el valor "TODAS".</param>
		Private Shared Function pDoRead(ByVal _userInfo As UserInfo, ByVal _idDisco As Integer, ByVal _OnlyDiscosConTarjeta As Boolean, ByVal _beginDate As Date, ByVal _endDate As Date, ByVal _responsable As Contacto, ByVal _flotaXofer As Dominio.Flota, ByVal _idXof As Integer, ByVal _flotaVehicle As Dominio.Flota, ByVal _idVeh As Integer, ByVal _colActivitatsNocturnes As DigitalTacho.Dictionary.NightTimeCollection, Optional ByVal _viewOnlyUnknownActivities As Boolean = False) As DiskCollection
			Dim q As New Ixtavex.DB.QuerySQL(_userInfo.WorksDB)

			' With a disk id, only that id filters the query; date, fleet, driver and vehicle
			' filters are ignored.
			If _idDisco <> -1 Then
				q.Where.String = "%dtdsk%.Id = @pIdDisco"
				q.Where.AddParam("pIdDisco", _idDisco)
			Else
				q.Where = pGetWhere(_beginDate, _endDate, _responsable, _flotaXofer, _idXof, _flotaVehicle, _idVeh)
			End If

			' These joins start with " and", so Where must already hold a condition; both branches
			' above provide one.
			q.Where.String &= " and %dtveh%.Id=%dtdsk%.IdVEH"
			q.Where.String &= " and %dtxof%.Id=%dtdsk%.IdXOF"
			' Joins the fleet table only when a manager is given, matching the %dtflota% condition
			' pGetWhere may add.
			If _responsable IsNot Nothing Then q.Where.String &= " and %dtxof%.IdFlota=%dtflota%.Id"

			If _viewOnlyUnknownActivities Then
				' Joining activities can return the same disk once per matching row; the Contains
				' check below drops repeats only as far as Disk's equality treats them as equal.
				q.Where.String &= " and %dtdsk%.Id=%dtact%.IdDSK "
				q.Where.String &= " and %dtact%.Activity= " & CByte(4)
			End If

			' Excludes disks whose CardSlotNumber equals 255.
			If _OnlyDiscosConTarjeta Then q.Where.String &= " and not %dtdsk%.CardSlotNumber=" & CByte(255).ToString()

			' This order keeps each vehicle-driver pair contiguous and chronological, which
			' pCompletarKms depends on to carry readings between consecutive disks.
			q.Order = "%dtdsk%.IdVeh, %dtdsk%.IdXof, %dtdsk%.DateDisk, %dtdsk%.BeginSeconds"
			q.Select = "%dtdsk%.*, %dtveh%.CountryCode as CountryCodeV, %dtveh%.Matricula, %dtveh%.ExternalCode as ExternalCodeV, %dtxof%.CountryCode as CountryCodeD, %dtxof%.Surname, %dtxof%.FirstNames, %dtxof%.CardNumber14, %dtxof%.ExternalCode as ExternalCodeD, %dtxof%.IdFlota"
			q.RecTop = 0

			q = DoQuery(_userInfo, q)
			' A failed query returns Nothing rather than an empty collection, so callers must test
			' for Nothing.
			If q Is Nothing Then Return Nothing

			Dim _col As New DiskCollection
			Dim dsk As Disk, i As Integer
			For i = 0 To q.ResultsRows.Count - 1
				dsk = New Disk(_userInfo, q.ResultsRows(i))
				If Not _col.Contains(dsk) Then _col.Add(dsk)
			Next
			If _viewOnlyUnknownActivities Then Return _col
			If _col.Count > 0 Then

				pCompletarKms(_col)
				' Night totals are computed only when the collection exists and reports values.
				If _colActivitatsNocturnes IsNot Nothing AndAlso _colActivitatsNocturnes.IsExistValues Then
					pCompletarTimesNight(_col, _userInfo, _beginDate, _endDate, _flotaXofer, _idXof, _flotaVehicle, _idVeh, _colActivitatsNocturnes)
				End If
			End If
			Return _col

		End Function

		''' <summary>
		''' Walks the disks in query order, carrying the last known reading within one
		''' driver-vehicle run. A missing begin (-1) takes the previous disk's end, and a missing
		''' end takes this disk's begin. E.g. A (1000, 1200) then B (-1, -1) for the same pair gives
		''' B (1200, 1200). The first disk of a run carries -1, so its gaps stay -1.
		''' </summary>
		Private Shared Sub pCompletarKms(ByRef pDiskCollection As DiskCollection)
			Dim driverBook As String = String.Empty
			Dim driverVehicle As String
			Dim iKms As Integer
			For i As Integer = 0 To pDiskCollection.Count - 1

				Dim dsk As Disk = DirectCast(pDiskCollection(i), Disk)
				driverVehicle = dsk.IdXOF & "-" & dsk.IdVEH

				' A new driver-vehicle key resets the carry so readings never cross to another
				' pair.
				If driverBook <> driverVehicle Then
					driverBook = driverVehicle
					iKms = -1
				End If

				If dsk.BeginKms = -1 Then dsk.SetKmsBegin(iKms)
				iKms = dsk.BeginKms

				If dsk.EndKms = -1 Then dsk.SetKmsEnd(iKms)
				iKms = dsk.EndKms
			Next

		End Sub
		Private Shared Sub pCompletarTimesNight(ByRef pDiskCollection As DiskCollection, ByVal userInfo As UserInfo, ByVal _Date1 As Date, ByVal _Date2 As Date, ByVal _flotaXofer As Dominio.Flota, ByVal idXof As Integer, ByVal _flotaVehicle As Dominio.Flota, ByVal idVeh As Integer, ByVal _TimesNight As DigitalTacho.Dictionary.NightTimeCollection)
			Dim xMin As Integer = -1
			Dim iMax As Integer = -1

			Dim dMin As Integer = -1
			Dim dMax As Integer = -1

			' Finds the min and max driver id and disk id among disks whose driver country is
			' analysable; these bound the second query.
			For i As Integer = 0 To pDiskCollection.Count - 1
				Dim d As Disk = DirectCast(pDiskCollection(i), Disk)
				If _TimesNight.IsCountryAnalizable(d.CountryCodeXOF) Then
					If xMin = -1 Then
						xMin = d.IdXOF : iMax = d.IdXOF
						dMin = d.Id : dMax = d.Id
					Else
						If d.IdXOF < xMin Then xMin = d.IdXOF
						If d.IdXOF > iMax Then iMax = d.IdXOF
						If d.Id < dMin Then dMin = d.Id
						If d.Id > dMax Then dMax = d.Id
					End If
				End If
			Next
			' No analysable disk means there is nothing to calculate and no query is run.
			If xMin = -1 Then
				Return
			End If
			Dim q As New Ixtavex.DB.QuerySQL(userInfo.WorksDB)
			q.Where = pGetWhere(_Date1, _Date2, Nothing, _flotaXofer, idXof, _flotaVehicle, idVeh)
			' The intervals are bounding ranges, so rows for disks outside the collection can come
			' back; pCalcTimesNight ignores any disk id it cannot find.
			q.Where.String &= " and " & DigitalData.DB_GetInterval("%dtdsk%.IdXOF", "pX1", "pX2")
			q.Where.AddParam("pX1", xMin)
			q.Where.AddParam("pX2", iMax)

			q.Where.String &= " and " & DigitalData.DB_GetInterval("%dtdsk%.Id", "pD1", "pD2")
			q.Where.AddParam("pD1", dMin)
			q.Where.AddParam("pD2", dMax)

			q.Where.String &= " and %dtxof%.CountryCode IN (" & _TimesNight.GetStringCountryCodeInSQL & ")"

			' The vehicle join is added only when the condition refers to %dtveh%, which
			' pGetWhere's company-date clause does.
			If q.Where.String.Contains("%dtveh%") Then q.Where.String &= " and %dtveh%.Id=%dtdsk%.IdVEH"
			q.Where.String &= " and %dtxof%.Id=%dtdsk%.IdXOF"
			q.Where.String &= " and %dtdsk%.Id=%dtact%.IdDSK"

			' Ordering by disk id and then BeginSeconds keeps each disk's activities contiguous
			' and chronological for the grouping loop below.
			q.Order = "%dtdsk%.Id, %dtact%.BeginSeconds"
			q.Select = "%dtdsk%.Id, %dtact%.BeginSeconds, %dtact%.Activity, %dtact%.IsManual"
			q.RecTop = 0

			q = DoQuery(userInfo, q)
			If q Is Nothing Then Return

			Dim idDsk As Integer = -1, i2 As Integer

			Dim tmpActivitatsNocturnes As New DigitalTacho.Dictionary.NightTimeTempActivities(_TimesNight)

			Dim j As Integer

			For i As Integer = 0 To q.ResultsRows.Count - 1
				i2 = q.RowGetInt32(i, "Id")
				' On a new disk id the buffer of the previous disk is calculated first; on the
				' first row the buffer is empty and pCalcTimesNight returns at once. Clear
				' receives the new id, which pCalcTimesNight matches against.
				If idDsk <> i2 Then
					pCalcTimesNight(pDiskCollection, tmpActivitatsNocturnes)

					idDsk = i2
					tmpActivitatsNocturnes.Clear(i2)
				End If
				' IsManual is stored as a byte; any nonzero value counts as manual.
				tmpActivitatsNocturnes.Add(q.RowGetInt32(i, "BeginSeconds"), CType(q.RowGetByte(i, "Activity"), eActivitatInfo), q.RowGetByte(i, "IsManual") <> 0)
			Next
			' Flushes the last disk, which no id change triggers.
			pCalcTimesNight(pDiskCollection, tmpActivitatsNocturnes)
		End Sub
		''' <summary>
		''' Searches the collection linearly for the disk whose id matches the buffer; if none
		''' matches, the buffer is dropped without effect.
		''' </summary>
		Private Shared Sub pCalcTimesNight(ByRef pDiskCollection As DiskCollection, ByVal pTempAct As DigitalTacho.Dictionary.NightTimeTempActivities)
			If pTempAct.Count = 0 Then Exit Sub

			For i As Integer = 0 To pDiskCollection.Count - 1
				Dim iTimesNight() As Integer, dsk As Disk = DirectCast(pDiskCollection(i), Disk)
				If dsk.Id = pTempAct.IdDSK Then
					' Appends an entry at the disk's EndSeconds with no activity before
					' calculating, giving the last activity an end time. This changes the buffer,
					' but the next Clear resets it.
					pTempAct.Add(dsk.EndSeconds, Nothing, False)
					iTimesNight = pTempAct.DoCalculate(dsk.CountryCodeXOF)
					dsk.SetTimesNight(iTimesNight)
					Exit For
				End If
			Next
		End Sub
		''' <summary>
		''' Builds the shared filter: the date range is always applied, and the manager filter only
		''' for an id above 0.
		''' </summary>
		Private Shared Function pGetWhere(ByVal _beginDate As Date, ByVal _endDate As Date, ByVal _responsableFlota As Contacto, ByVal _flotaXofer As Dominio.Flota, ByVal _idXof As Integer, ByVal _flotaVehicle As Dominio.Flota, ByVal _idVeh As Integer) As Ixtavex.DB.WhereSQL
			Dim w As New Ixtavex.DB.WhereSQL

			w.String = DigitalData.DB_GetInterval("%dtdsk%.DateDisk", "pDate1", "pDate2")
			w.AddParam("pDate1", _beginDate)
			w.AddParam("pDate2", _endDate)

			If _responsableFlota IsNot Nothing AndAlso _responsableFlota.Id > 0 Then
				w.String &= " and %dtflota%.IdContact=@pIdResponsable"
				w.AddParam("pIdResponsable", _responsableFlota.Id)
			End If


			If _flotaXofer IsNot Nothing Then
				' Ninguna selects drivers with no fleet (IdFlota below 1). When the vehicle fleet
				' is Todas, the driver fleet filter is added only if IsAlguna; otherwise the
				' driver fleet id is always applied.
				If _flotaXofer.IsNinguna Then
					w.String &= " and %dtxof%.IdFlota < 1"
				ElseIf _flotaVehicle IsNot Nothing AndAlso _flotaVehicle.IsTodas Then
					If _flotaXofer.IsAlguna Then
						w.String &= " and %dtxof%.IdFlota = " & _flotaXofer.Id
					End If
				Else
					w.String &= " and %dtxof%.IdFlota = " & _flotaXofer.Id
				End If
			End If

			' -1 means no driver filter; the same rule applies to the vehicle id below.
			If _idXof <> -1 Then
				w.String &= " and %dtdsk%.IdXof=@pIdXof"
				w.AddParam("pIdXof", Convert.ToInt32(_idXof))
			End If

			If _flotaVehicle IsNot Nothing Then
				' Ninguna selects vehicles with no fleet. A Todas fleet adds a filter only when
				' IsAlguna is also true; any other fleet filters by its id.
				If _flotaVehicle.IsNinguna Then
					w.String &= " and %dtveh%.IdFlota < 1"
				ElseIf _flotaVehicle.IsTodas Then
					If _flotaVehicle.IsAlguna Then
						w.String &= " and %dtveh%.IdFlota = " & _flotaVehicle.Id
					End If
				Else
					w.String &= " and %dtveh%.IdFlota = " & _flotaVehicle.Id
				End If
			End If

			If _idVeh <> -1 Then
				w.String &= " and %dtdsk%.IdVeh=@pIdVeh"
				w.AddParam("pIdVeh", Convert.ToInt32(_idVeh))
			End If

			' SQL binds AND tighter than OR, so the disk date must fall within the vehicle's
			' company dates or within the driver's. Because both tables are referenced, every
			' caller must join %dtveh% and %dtxof%.
			w.String &= " and (%dtdsk%.DateDisk >= %dtveh%.CompanyInDate"
			w.String &= " and %dtdsk%.DateDisk <= %dtveh%.CompanyOutDate"

			w.String &= " or %dtdsk%.DateDisk >= %dtxof%.CompanyInDate"
			w.String &= " and %dtdsk%.DateDisk <= %dtxof%.CompanyOutDate)"

			Return w
		End Function

#End Region

	End Class

End Namespace
