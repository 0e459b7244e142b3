' Reads tachograph disc data from the works database and shapes it for drawing and analysis: DTDSK
' rows become subdiscs, DTACT rows become their activities, and place rows become places. Three of
' the LoadDrawDisk overloads go through pQuery. pQuery selects disc rows by id, or by date and
' driver, and builds one subdisc per row with times offset from a single disc date. It then fills
' in driver and vehicle names and has pLoadActivities attach the activity rows to the matching
' subdiscs. SetValues must run before that call, because activity times are offsets from the disc
' date it sets. LoadDiscos, LoadPlaces and LoadTimeActivities each check their arguments and then
' run one date-range query for a driver through DigitalData.DoQuery.
Imports DigitalData.Dictionary
Imports DigitalTacho

Public Class CreateCommon

    ''' <summary>
    ''' Loads the disc of one DTDSK row by its Id; the date, driver, vehicle and slot are passed as
    ''' Constants.DateNull, -1 and NotValid, which pQuery ignores on the Id path.
    ''' </summary>
    Public Shared Function LoadDrawDisk(ByVal userInfo As UserInfo, ByVal _IdDisk As Integer) As DrawDisk.Disco
        Return pQuery(userInfo, _IdDisk, Constants.DateNull, -1, -1, FileTGD.Dictionary.eCardSlotNumber.NotValid)
    End Function

    ''' <summary>
    ''' Loads every subdisc of one driver on one disc date, from any vehicle and any card slot.
    ''' </summary>
    Public Shared Function LoadDrawDisk(ByVal userInfo As UserInfo, ByVal _DateDisk As Date, ByVal idXof As Integer) As DrawDisk.Disco
        Return pQuery(userInfo, -1, _DateDisk, idXof, -1, FileTGD.Dictionary.eCardSlotNumber.NotValid)
    End Function

    ''' <summary>
    ''' Same date and driver query, narrowed to one vehicle unless idVeh is -1 and to one card slot
    ''' unless the slot is NotValid.
    ''' </summary>
    Public Shared Function LoadDrawDisk(ByVal userInfo As UserInfo, ByVal _DateDisk As Date, ByVal idXof As Integer, ByVal idVeh As Integer, ByVal _CardSlotNumber As FileTGD.Dictionary.eCardSlotNumber) As DrawDisk.Disco
        Return pQuery(userInfo, -1, _DateDisk, idXof, idVeh, _CardSlotNumber)
    End Function

    ''' <summary>
    ''' Builds a disc without reading DTDSK or DTACT: one subdisc with Id -1 and file ids -1,
    ''' carrying the given times, kilometres, places and activities, with driver and vehicle details
    ''' looked up by id.
    ''' </summary>
    Public Shared Function LoadDrawDisk(ByVal userInfo As UserInfo, ByVal idXof As Integer, ByVal idVeh As Integer, ByVal beginDate As Date, ByVal endDate As Date, ByVal beginKms As Integer, ByVal endKms As Integer, ByVal beginNation As Byte, ByVal beginRegion As Byte, ByVal endNation As Byte, ByVal endRegion As Byte, ByVal cardSlotNumber As FileTGD.Dictionary.eCardSlotNumber, ByVal actividades As FileTGD.Dictionary.Analize_ActivityRecordCollection) As DrawDisk.Disco
        ' A reversed range is replaced by the rest of the begin day, so a begin at 08:00 with an
        ' earlier end gets an end of 23:59 on that same day and the subdisc never runs backwards.
        If endDate < beginDate Then endDate = beginDate.Date.AddDays(1).AddMinutes(-1)
        Dim xof As DataXOF = DataXOF.Find(userInfo, idXof)
        Dim veh As DataVEH = DataVEH.Find(userInfo, idVeh)
        Dim disco As New DrawDisk.Disco
        ' The disc date is the begin day with its time dropped, and the disc carries the same card
        ' slot as its single subdisc.
        disco.SetValues(beginDate.Date, xof.Id, xof.LargeName, xof.CardNumber14, veh.Matricula, False, cardSlotNumber)
        Dim subdisco As New DrawDisk.SubDisco(-1, cardSlotNumber, beginDate, endDate, False, beginKms, endKms, DigitalTacho.Util.GetVisualNation(beginNation, beginRegion), DigitalTacho.Util.GetVisualNation(endNation, endRegion), -1, -1)
        ' Activities are copied in collection order with their own slot, driving mode and manual
        ' flag; unlike pLoadActivities, manual times keep their seconds here.
        For n As Integer = 0 To actividades.Count - 1
            subdisco.Activities.Add(actividades(n).Activity, actividades(n).DateHour, actividades(n).CardSlotNumber, actividades(n).DrivingMode, actividades(n).IsManual)
        Next
        disco.Subdiscos.Add(subdisco)
        Return disco
    End Function

    ''' <summary>
    ''' Runs the DTDSK query, turns each row into a subdisc and fills the disc header; when the
    ''' query fails or finds no rows it returns a Disco with no subdiscs, without calling SetValues
    ''' or loading activities.
    ''' </summary>
    Private Shared Function pQuery(ByVal userInfo As UserInfo, ByVal idDisk As Integer, ByVal dateDisk As Date, ByVal idXof As Integer, ByVal idVeh As Integer, ByVal cardSlotNumber As FileTGD.Dictionary.eCardSlotNumber) As DrawDisk.Disco
        Dim oDisc As New DrawDisk.Disco
        Dim take As Boolean
        Dim xofNumber14 As String
        Dim cardSlot As FileTGD.Dictionary.eCardSlotNumber
        Dim xof As String
        Dim simEndSeconds As Integer
        Dim simEnd As Boolean
        Dim row As DataRow
        Dim subdisc As DrawDisk.SubDisco
        Dim vehMatricula As String
        Dim q As New Ixtavex.DB.QuerySQL(userInfo.WorksDB)
        Dim beginNation As String
        Dim endNation As String
        ' The Id path filters by row Id alone; the other path always pins date, organisation and
        ' driver, and adds vehicle and slot only when they are not -1 or NotValid.
        If idDisk <> -1 Then
            q.Where.String &= "%dsk%.Id=@pId"
            q.Where.AddParam("pId", idDisk)
        Else
            q.Where.String = "%dsk%.DateDisk=@pData"
            q.Where.String &= " and %dsk%.IdOrg=@pIdOrg"
            q.Where.String &= " and %dsk%.IdXof=@pIdXof"
            q.Where.AddParam("pData", dateDisk)
            q.Where.AddParam("pIdOrg", userInfo.IdOrg)
            q.Where.AddParam("pIdXof", idXof)
            If idVeh <> -1 Then
                q.Where.String &= " and %dsk%.IdVeh=@pIdVeh"
                q.Where.AddParam("pIdVeh", idVeh)
            End If
            If cardSlotNumber <> FileTGD.Dictionary.eCardSlotNumber.NotValid Then
                q.Where.String &= " and %dsk%.CardSlotNumber=@pCardSlotNumber"
                q.Where.AddParam("pCardSlotNumber", CType(cardSlotNumber, Byte))
            End If
        End If
        ' ReplaceTableName turns the %dsk% placeholder into DTDSK before the query runs; the sort
        ' by date and then BeginSeconds puts the subdiscs in time order.
        q.FromTable = "%dsk%"
        q.RecTop = 0
        q.Order = "%dsk%.DateDisk, %dsk%.BeginSeconds"
        q.Select = "%dsk%.BeginSeconds, %dsk%.BeginKms, %dsk%.EndSeconds, %dsk%.EndKms, %dsk%.BeginNation, %dsk%.BeginRegion, %dsk%.EndNation, %dsk%.EndRegion, %dsk%.CardSlotNumber, %dsk%.Id, %dsk%.IdFileC, %dsk%.IdFileV, %dsk%.IdVEH, %dsk%.IdXOF, %dsk%.DateDisk"

        q = Ixtavex.DB.WorksDB.ReplaceTableName(q, "%dsk%", "DTDSK")
        If userInfo.WorksDB.DoQuery(q) = False Then Return oDisc
        If q.ResultsRows.Count = 0 Then Return oDisc

        Dim diskDate As Date
        If idDisk = -1 Then
            diskDate = dateDisk
        Else
            'Aquest punt garanteix que el disc obert és l'apropat a la data indicada,
            'si el disc anterior de la targeta té els subdiscos a dia diferent, encara que
            'tingui 50 subdiscos, el que es mostra si se li indica que es vol veure el disc
            'a data X, és el que hi ha aquella data.
            diskDate = fd.GetDate(q.ResultsRows(0), "DateDisk")
        End If

        ' take marks the first row, whose vehicle and driver ids become the reference; a later row
        ' that differs sets that id to -2, meaning the subdiscs disagree, and it then stays -2.
        ' For example, vehicle ids 5, 5, 7 end as -2, while 5, 5, 5 end as 5.
        take = True
        Dim idVeh_Readed As Integer
        Dim idXof_Readed As Integer
        For n As Integer = 0 To q.ResultsRows.Count - 1
            row = q.ResultsRows(n)
            If take Then
                take = False
                idVeh_Readed = fd.GetInt32(row, "IdVEH")
                idXof_Readed = fd.GetInt32(row, "IdXOF")
            Else
                If idXof_Readed <> fd.GetInt32(row, "IdXOF") Then idXof_Readed = -2
                If idVeh_Readed <> fd.GetInt32(row, "IdVEH") Then idVeh_Readed = -2
            End If

            beginNation = DigitalTacho.Util.GetVisualNation(fd.GetByte(row, "BeginNation"), fd.GetByte(row, "BeginRegion"))
            endNation = DigitalTacho.Util.GetVisualNation(fd.GetByte(row, "EndNation"), fd.GetByte(row, "EndRegion"))
            ' Begin and end are offsets in seconds from the one diskDate; the end first goes
            ' through ConvertSimulateEndDate, and simEndSeconds and simEnd then give the subdisc's
            ' end time and its simulated flag.
            DigitalData.ConvertSimulateEndDate(fd.GetInt32(row, "EndSeconds"), simEndSeconds, simEnd)
            ' Overwritten on each row, so the disc header gets the driver id of the last row,
            ' while the name lookup below uses the id shared by all rows.
            idXof = fd.GetInt32(row, "IdXof")
            subdisc = New DrawDisk.SubDisco(fd.GetInt32(row, "Id"), fd.GetCardSlotNumber(row, "CardSlotNumber"), diskDate.AddSeconds(fd.GetInt32(row, "BeginSeconds")), diskDate.AddSeconds(simEndSeconds), simEnd, fd.GetInt32(row, "BeginKms"), fd.GetInt32(row, "EndKms"), beginNation, endNation, fd.GetInt32(row, "IdFileC"), fd.GetInt32(row, "IdFileV"))
            oDisc.Subdiscos.Add(subdisc)
        Next
        ' Names stay empty when the rows disagree (-2) or when Find returns an object whose Id is
        ' -1.
        xof = String.Empty
        xofNumber14 = String.Empty
        vehMatricula = String.Empty
        If idXof_Readed <> -2 Then
            Dim xofObj As DataXOF = DataXOF.Find(userInfo, idXof_Readed)
            If xofObj.Id <> -1 Then
                xof = xofObj.LargeName
                xofNumber14 = xofObj.CardNumber14
            End If
        End If
        If idVeh_Readed <> -2 Then
            Dim vehObj As DataVEH = DataVEH.Find(userInfo, idVeh_Readed)
            If vehObj.Id <> -1 Then vehMatricula = vehObj.Matricula
        End If
        ' The disc slot starts at the enum's zero value and becomes NotValid if any subdisc has a
        ' NotValid slot; the loop stops at the first such subdisc.
        simEnd = False
        cardSlot = 0
        For n As Integer = 0 To oDisc.Subdiscos.Count - 1
            subdisc = oDisc.Subdiscos(n)
            If subdisc.CardSlotNumber = FileTGD.Dictionary.eCardSlotNumber.NotValid Then
                cardSlot = FileTGD.Dictionary.eCardSlotNumber.NotValid
                Exit For
            End If
        Next
        oDisc.SetValues(diskDate, idXof, xof, xofNumber14, vehMatricula, False, cardSlot)
        ' All subdiscs get their activities from a single query, run only after the header has set
        ' FechaDisco.
        pLoadActivities(userInfo, oDisc)
        Return oDisc
    End Function

    ''' <summary>
    ''' Fetches the DTACT rows of every subdisc in one query and appends each row to the subdisc
    ''' whose Id matches its IdDSK.
    ''' </summary>
    Private Shared Sub pLoadActivities(ByVal userInfo As UserInfo, ByRef pDisco As DrawDisk.Disco)
        Dim idDSK As Integer
        Dim row As DataRow
        Dim date1 As Date
        Dim lastIdDSK As Integer
        Dim q As New Ixtavex.DB.QuerySQL(userInfo.WorksDB)
        ' One subdisc uses a parameter; several are joined into an IN list of their integer ids,
        ' so ids 12, 15 and 20 give IdDSK IN (12,15,20) once the trailing comma is cut. pQuery
        ' calls this only with at least one subdisc, which the cut needs.
        If pDisco.Subdiscos.Count = 1 Then
            q.Where.String = "IdDSK=@pIdDSK"
            q.Where.AddParam("pIdDSK", pDisco.Subdiscos(0).Id)
        Else
            Dim ids As String = String.Empty
            For n As Integer = 0 To pDisco.Subdiscos.Count - 1
                ids &= pDisco.Subdiscos(n).Id & ","
            Next
            ids = ids.Substring(0, ids.Length - 1)
            q.Where.String = "IdDSK IN (" & ids & ")"
        End If

        ' Sorting by IdDSK keeps each subdisc's rows together, so the linear search for the target
        ' subdisc runs once per group; within a group the activities arrive in time order.
        q.Order = "IdDSK, BeginSeconds"
        q.Select = "IdDSK, BeginSeconds, Activity, CardSlotNumber, DrivingMode, IsManual"
        q.FromTable = "DTACT"
        q.RecTop = -1
        If userInfo.WorksDB.DoQuery(q) = False Then Return
        Dim subd As DrawDisk.SubDisco = Nothing
        lastIdDSK = -1
        For n As Integer = 0 To q.ResultsRows.Count - 1
            row = q.ResultsRows(n)
            idDSK = fd.GetInt32(row, "IdDSK")
            If lastIdDSK <> idDSK Then
                lastIdDSK = idDSK
                subd = Nothing
                For ns As Integer = 0 To pDisco.Subdiscos.Count - 1
                    If pDisco.Subdiscos(ns).Id = idDSK Then
                        subd = pDisco.Subdiscos(ns)
                        Exit For
                    End If
                Next
            End If
            ' Activity BeginSeconds are offsets from FechaDisco, which SetValues has just set
            ' to diskDate. Every subdisc therefore shares one base date, the same one pQuery used
            ' for the subdisc begin and end times.
            date1 = pDisco.FechaDisco.AddSeconds(fd.GetInt32(row, "BeginSeconds"))
            subd.Activities.Add(fd.GetActivitatInfo(row, "Activity"), date1, fd.GetCardSlotNumber(row, "CardSlotNumber"), fd.GetDrivingMode(row, "DrivingMode"), fd.GetBoolean(row, "IsManual"))
            Dim activity As DrawDisk.Activity = subd.Activities(subd.Activities.Count - 1)
            ' Manual entries are cut to the whole minute, so 10:15:42 becomes 10:15:00; recorded
            ' entries keep their seconds.
            If activity.IsManual Then
                activity.DateHour = activity.DateHour.AddSeconds(-activity.DateHour.Second)
            End If
        Next
    End Sub


    ''' <summary>
    ''' Returns an empty collection for driver id -1 or for a start after the end, without touching
    ''' the database; otherwise reads the discs in range.
    ''' </summary>
    Public Shared Function LoadDiscos(ByVal userInfo As UserInfo, ByVal fechaInicial As Date, ByVal fechaFinal As Date, ByVal idXof As Integer) As DigitalTacho.Dictionary.DiscCollection
        Dim Discos2 As New DigitalTacho.Dictionary.DiscCollection
        If idXof = -1 OrElse fechaInicial > fechaFinal Then Return New DigitalTacho.Dictionary.DiscCollection
        Return pDoReadDB_Discos(userInfo, fechaInicial, fechaFinal, idXof)
    End Function

    ''' <summary>
    ''' Reads the driver's DTDSK rows whose DateDisk falls in the interval DB_GetInterval builds, in
    ''' time order, and turns each row into a Subdisc; an empty collection comes back when DoQuery
    ''' returns Nothing.
    ''' </summary>
    Private Shared Function pDoReadDB_Discos(ByVal userInfo As UserInfo, ByVal _FechaInicial As Date, ByVal _FechaFinal As Date, ByVal _IdXof As Integer) As DigitalTacho.Dictionary.DiscCollection
        Dim discos As New DigitalTacho.Dictionary.DiscCollection
        Dim q As New Ixtavex.DB.QuerySQL(userInfo.WorksDB)
        q.Where.String = DigitalData.DB_GetInterval("%dtdsk%.DateDisk", "pDate1", "pDate2")
        q.Where.AddParam("pDate1", _FechaInicial)
        q.Where.AddParam("pDate2", _FechaFinal)
        q.Where.String &= " and %dtdsk%.IdXof=@pIdXof"
        q.Where.AddParam("pIdXof", Convert.ToInt32(_IdXof))
        q.RecTop = 0
        q.Select = "%dtdsk%.Id, %dtdsk%.DateDisk, %dtdsk%.BeginSeconds, %dtdsk%.EndSeconds, %dtdsk%.BeginNation, %dtdsk%.EndNation, %dtdsk%.BeginRegion, %dtdsk%.EndRegion, %dtdsk%.EndKms, %dtdsk%.BeginKms, %dtdsk%.HasPlaces"
        q.Order = "%dtdsk%.DateDisk, %dtdsk%.BeginSeconds"
        q = DigitalData.DoQuery(userInfo, q)
        If q Is Nothing Then Return discos

        Dim kms As Integer
        Dim _row As DataRow
        Dim cadenaBBBB As Integer
        Dim FechaSeg As Date
        Dim FechaReal As Date
        Dim Paisserv As FileTGD.Country
        Dim serv As FileTGD.Region
        Dim minutos As Integer
        Dim idDiscoExt As Integer
        Dim idDaoREFERENCIA As Integer
        Dim simBeginSeconds As Integer
        Dim simEndSeconds As Integer
        Dim simBegin As Boolean
        Dim simEnd As Boolean
        Dim Paisfin As FileTGD.Country
        Dim Finalserv As FileTGD.Region
        Dim hasPlaces As Boolean

        Dim Subdisc As DigitalTacho.Dictionary.Subdisc
        Dim unDisco As New DigitalTacho.Dictionary.Disc
        idDaoREFERENCIA = -1
        kms = 0
        hasPlaces = False
        For n As Integer = 0 To q.ResultsRows.Count - 1
            _row = q.ResultsRows(n)

            idDiscoExt = fd.GetInt32(_row, "Id")

            FechaSeg = fd.GetDate(_row, "DateDisk")
            Paisserv = FileTGD.Common.GetCountryFromNumericCode(fd.GetByte(_row, "BeginNation"))
            serv = FileTGD.Common.GetRegionFromNumericCode(fd.GetByte(_row, "BeginRegion"))

            Paisfin = FileTGD.Common.GetCountryFromNumericCode(fd.GetByte(_row, "EndNation"))
            Finalserv = FileTGD.Common.GetRegionFromNumericCode(fd.GetByte(_row, "EndRegion"))

            ' Both begin and end go through ConvertSimulateEndDate, and the seconds it gives are
            ' then added to the disc date.
            DigitalData.ConvertSimulateEndDate(fd.GetInt32(_row, "BeginSeconds"), simBeginSeconds, simBegin)
            DigitalData.ConvertSimulateEndDate(fd.GetInt32(_row, "EndSeconds"), simEndSeconds, simEnd)

            ' cadenaBBBB holds BeginKms and minutos holds EndKms.
            cadenaBBBB = fd.GetInt32(_row, "BeginKms")
            minutos = fd.GetInt32(_row, "EndKms")

            hasPlaces = fd.GetBoolean(_row, "HasPlaces")

            FechaReal = FechaSeg.AddSeconds(simEndSeconds)
            FechaSeg = FechaSeg.AddSeconds(simBeginSeconds)
            ' Distance is the odometer difference, floored at zero: 1200 to 1350 gives 150, while
            ' 1350 to 1200, or two equal readings, give 0.
            If minutos > cadenaBBBB Then
                kms = minutos - cadenaBBBB
            Else
                kms = 0
            End If
            Subdisc = New DigitalTacho.Dictionary.Subdisc(FechaSeg, Paisserv, serv, FechaReal, Paisfin, Finalserv, kms, hasPlaces)
            unDisco.AddSubdisc(Subdisc)

            ' A row whose Id differs from the previous row's closes the current disc, after its
            ' own subdisc has been added, and starts a new one; a row that repeats the previous Id
            ' adds its subdisc to the new disc, which is listed only when a later row brings a
            ' different Id.
            If idDaoREFERENCIA <> idDiscoExt Then
                idDaoREFERENCIA = idDiscoExt
                discos.Add(unDisco)
                unDisco = New DigitalTacho.Dictionary.Disc
            End If
        Next

        Return discos
    End Function

    ''' <summary>
    ''' Same argument check as LoadDiscos, for place records.
    ''' </summary>
    Public Shared Function LoadPlaces(ByVal userInfo As UserInfo, ByVal fechaInicial As Date, ByVal fechaFinal As Date, ByVal idXof As Integer) As DigitalTacho.Dictionary.PlaceCollection
        Dim places As New DigitalTacho.Dictionary.PlaceCollection
        If idXof = -1 OrElse fechaInicial > fechaFinal Then Return New DigitalTacho.Dictionary.PlaceCollection
        Return pDoReadDB_Places(userInfo, fechaInicial, fechaFinal, idXof)
    End Function

    ''' <summary>
    ''' Unlike the disc queries, this one also filters by organisation; rows come back in Date order
    ''' and map one to one onto Place objects with the raw latitude, longitude and accuracy values.
    ''' </summary>
    Private Shared Function pDoReadDB_Places(ByVal _UserInfo As UserInfo, ByVal _FechaInicial As Date, ByVal _FechaFinal As Date, ByVal _IdXof As Integer) As DigitalTacho.Dictionary.PlaceCollection
        Dim places As New DigitalTacho.Dictionary.PlaceCollection
        Dim q As New Ixtavex.DB.QuerySQL(_UserInfo.WorksDB)
        q.Where.String = DigitalData.DB_GetInterval("%dtplace%.Date", "pDate1", "pDate2")
        q.Where.String &= " and %dtplace%.IdXof=@pIdXof"
        q.Where.String &= " and %dtplace%.IdOrg=@pIdOrg"
        q.Where.AddParam("pIdOrg", _UserInfo.IdOrg)
        q.Where.AddParam("pIdXof", Convert.ToInt32(_IdXof))
        q.Where.AddParam("pDate1", _FechaInicial)
        q.Where.AddParam("pDate2", _FechaFinal)
        q.RecTop = 0
        q.Select = "%dtplace%.Id, %dtplace%.Date, %dtplace%.Type, %dtplace%.Nation, %dtplace%.Region, %dtplace%.Kms, %dtplace%.DateGNSS, %dtplace%.Accuracy, %dtplace%.Latitude, %dtplace%.Longitude, %dtplace%.IdFile, %dtplace%.IdXof"
        q.Order = "%dtplace%.Date"
        q = DigitalData.DoQuery(_UserInfo, q)
        If q Is Nothing Then Return places

        Dim fecha As Date
        Dim FechaGNSS As Date
        Dim Accuracy As Byte
        Dim row As DataRow
        Dim Kms As Integer
        Dim Latitude As Integer
        Dim Longitude As Integer
        Dim Pais As FileTGD.Country
        Dim Serv2 As FileTGD.Region
        Dim type As Byte
        Dim idFile As Integer
        Dim idXof As Integer
        Dim idLugar As Integer
        For n As Integer = 0 To q.ResultsRows.Count - 1
            row = q.ResultsRows(n)
            idLugar = fd.GetInt32(row, "Id")

            fecha = fd.GetDate(row, "Date")
            FechaGNSS = fd.GetDate(row, "DateGNSS")
            Pais = FileTGD.Common.GetCountryFromNumericCode(fd.GetByte(row, "Nation"))
            Serv2 = FileTGD.Common.GetRegionFromNumericCode(fd.GetByte(row, "Region"))
            Kms = fd.GetInt32(row, "Kms")
            type = fd.GetByte(row, "Type")
            Accuracy = fd.GetByte(row, "Accuracy")
            Latitude = fd.GetInt32(row, "Latitude")
            Longitude = fd.GetInt32(row, "Longitude")
            idFile = fd.GetInt32(row, "IdFile")
            idXof = fd.GetInt32(row, "IdXof")

            Dim lugar As New DigitalTacho.Dictionary.Place(fecha, Kms, type, Pais, Serv2, FechaGNSS, Accuracy, Latitude, Longitude, idFile, idXof)
            places.Add(lugar)
        Next

        Return places
    End Function

    ''' <summary>
    ''' Same check as LoadDiscos, but the empty collection still carries the driver id, even when
    ''' that id is -1.
    ''' </summary>
    Public Shared Function LoadTimeActivities(ByVal userInfo As UserInfo, ByVal fechaInicial As Date, ByVal fechaFinal As Date, ByVal idXof As Integer) As DigitalTacho.Dictionary.TimeActivityCollection
        If idXof = -1 OrElse fechaInicial > fechaFinal Then Return New DigitalTacho.Dictionary.TimeActivityCollection(idXof)
        Return pDoReadDB(userInfo, fechaInicial, fechaFinal, idXof)
    End Function

    ''' <summary>
    ''' Builds a flat time line for one driver over a date range by joining each DTDSK row to its
    ''' DTACT rows; each disc adds an N entry at its end plus one entry per activity, and a closing
    ''' N is added after the last activity when needed.
    ''' </summary>
    Private Shared Function pDoReadDB(ByVal userInfo As UserInfo, ByVal fechaInicial As Date, ByVal fechaFinal As Date, ByVal idXof As Integer) As DigitalTacho.Dictionary.TimeActivityCollection
        Dim timeA As New DigitalTacho.Dictionary.TimeActivityCollection(idXof)
        Dim q As New Ixtavex.DB.QuerySQL(userInfo.WorksDB)

        q.Where.String = DigitalData.DB_GetInterval("%dtdsk%.DateDisk", "pDate1", "pDate2")
        q.Where.AddParam("pDate1", fechaInicial)
        q.Where.AddParam("pDate2", fechaFinal)
        q.Where.String &= " and %dtdsk%.IdXof=@pIdXof"
        q.Where.AddParam("pIdXof", Convert.ToInt32(idXof))
        ' The join to DTACT is written as a Where condition, so a disc with no activity rows
        ' yields no rows and gets no N entry.
        q.Where.String &= " and %dtdsk%.Id=%dtact%.IdDSK"

        q.RecTop = 0
        q.Select = "%dtdsk%.Id, %dtact%.BeginSeconds, %dtact%.Activity, %dtact%.DrivingMode, %dtact%.CardSlotNumber,  %dtact%.IsManual, %dtdsk%.DateDisk, %dtdsk%.EndSeconds, %dtdsk%.IdVEH "
        ' Sorting by disc date, then disc BeginSeconds, then activity BeginSeconds keeps each
        ' disc's rows together, which the idDiscLast check relies on.
        q.Order = "%dtdsk%.DateDisk, %dtdsk%.BeginSeconds, %dtact%.BeginSeconds"
        q = DigitalData.DoQuery(userInfo, q)
        If q Is Nothing Then Return timeA
        Dim idDisk As Integer
        Dim row As DataRow
        Dim dateTime As Date
        Dim diskDate As Date
        Dim endSeconds As Integer
        Dim isManual As Boolean
        Dim cardSlot As FileTGD.Dictionary.eCardSlotNumber
        Dim drivingMode As FileTGD.Dictionary.eDrivingMode
        Dim simEnd As Boolean
        Dim activitatInfo As FileTGD.Dictionary.eActivitatInfo
        Dim idDiscLast As Integer = -1
        Dim idVEH As Integer
        For n As Integer = 0 To q.ResultsRows.Count - 1
            row = q.ResultsRows(n)
            idDisk = fd.GetInt32(row, "Id")
            ' Slot, driving mode and manual flag come from the activity row; on a disc's first row
            ' they also label that disc's N entry.
            cardSlot = fd.GetCardSlotNumber(row, "CardSlotNumber")
            drivingMode = fd.GetDrivingMode(row, "DrivingMode")
            isManual = fd.GetBoolean(row, "IsManual")
            ' The first row of each disc adds an N entry at the second after the disc's end (the
            ' stored end is the disc's last second), cut to whole minutes. The disc's own
            ' activities follow it, in the order given by the query sort. The vehicle is read
            ' only on this row and reused for the rest of the disc.
            If idDiscLast <> idDisk Then
                idDiscLast = idDisk
                diskDate = fd.GetDate(row, "DateDisk")
                idVEH = fd.GetInt32(row, "IdVEH")

                DigitalData.ConvertSimulateEndDate(fd.GetInt32(row, "EndSeconds"), endSeconds, simEnd)
                dateTime = diskDate.AddSeconds(endSeconds + 1)
                ' For example, an end of 23:59:59 gives 00:00:00, where the next day's disc
                ' starts, and an end of 17:42:35 gives 17:42:00.
                dateTime = dateTime.AddSeconds(-dateTime.Second)
                timeA.Add(dateTime, FileTGD.Dictionary.eActivitatInfo.N, cardSlot, idVEH, drivingMode, DigitalTacho.Dictionary.OrigenActividad.desconegut, isManual)
            End If

            ' Each activity time is diskDate plus the activity's BeginSeconds, using the diskDate
            ' set on the disc's first row; these entries are marked Dades, while the N entries are
            ' marked desconegut.
            dateTime = diskDate.AddSeconds(fd.GetInt32(row, "BeginSeconds"))
            activitatInfo = fd.GetActivitatInfo(row, "Activity")
            timeA.Add(dateTime, activitatInfo, cardSlot, idVEH, drivingMode, DigitalTacho.Dictionary.OrigenActividad.Dades, isManual)
        Next

        If timeA.Count > 0 Then
            ' Sorted first, as each disc's N comes before its activities: the last entry is
            ' then the latest, the last disc's N, and its last activity keeps its end.
            timeA.SortingItems()
            ' When the latest entry is an activity rather than an N, an N is appended one minute
            ' after that activity starts, on the driver slot with no driving mode. For example, an
            ' activity at 18:30 gets an N at 18:31, so a nonempty time line ends on N.
            Dim lastTA As DigitalTacho.Dictionary.TimeActivity = timeA.Item(timeA.Count - 1)
            If lastTA.Activity <> FileTGD.Dictionary.eActivitatInfo.N Then
                Dim dateFi As Date = lastTA.DateStart.AddMinutes(1)
                timeA.Add(dateFi, FileTGD.Dictionary.eActivitatInfo.N, FileTGD.Dictionary.eCardSlotNumber.DriverSlot, lastTA.IdVEH, FileTGD.Dictionary.eDrivingMode.Nothing, False)
            End If
        End If
        Return timeA
    End Function

    ''' <summary>
    ''' Combines two activities by precedence: Error wins over everything, then N, otherwise the
    ''' first is kept. So N with Error gives Error, and any non-Error activity paired with N gives
    ''' N.
    ''' </summary>
    Private Shared Function FixActivity(ByVal first As FileTGD.Dictionary.eActivitatInfo, ByVal second As FileTGD.Dictionary.eActivitatInfo) As FileTGD.Dictionary.eActivitatInfo
        If first = FileTGD.Dictionary.eActivitatInfo.Error OrElse second = FileTGD.Dictionary.eActivitatInfo.Error Then Return FileTGD.Dictionary.eActivitatInfo.Error
        If first = FileTGD.Dictionary.eActivitatInfo.N OrElse second = FileTGD.Dictionary.eActivitatInfo.N Then Return FileTGD.Dictionary.eActivitatInfo.N
        Return first
    End Function

End Class
