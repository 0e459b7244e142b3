' Turns a driver card read into a FileCard into a day-by-day analysis: discs built from the
' vehicles-used records, split into subdiscs by card slot and insertion, with activities,
' kilometres, places, GNSS points, faults, events and dirty messages. DoAnalize runs
' wf_AnalizeFromFileCard, which calls wf_CrearDiscos, wf_GeneraSubdiscos and wf_Faults in that
' order, all filling the Friend fields of one result. wf_GeneraSubdiscos corrects places,
' distributes activities into each disc's temporary list, builds subdiscs per disc, then runs
' correction passes. The card itself changes too: its Places list is replaced and a trailing
' unknown activity may be removed.
Imports DigitalTacho.FileTGD
Imports Ixtavex.Common

Namespace FileTGD
''' <summary>
''' Results of analysing one driver card. The Friend fields are written by the shared helpers below
''' while they build one instance; callers read them through the read-only properties.
''' </summary>
Public Class AnalizeFileDC
    Private Const fMargeMinutsSmall As Integer = 1
    Private Const fMargeMinutsBig As Integer = 15

    ''' <summary>
    ''' Tolerance in minutes used by wf_GeneraPLC_PlaceKm: a first or last subdisc whose begin or
    ''' end lies within this many minutes of the disc's begin or end takes the disc's kilometres.
    ''' </summary>
    Private Const fMargeMinutsPlace As Integer = 3
    Private Const MARGEN_MINUTOS_FUERA_DE_DISCO As Integer = 0

    ''' <summary>
    ''' Number of distinct calendar days, counted backwards from the newest disc, that
    ''' wf_CrearDiscos keeps; the cut happens when the day counter passes this value.
    ''' </summary>
    Private Const fMaximDiesDC As Integer = 35

    ''' <summary>
    ''' Look-back window in minutes used by wf_SetActivity when an activity switches from solo to
    ''' team driving: an earlier non-solo activity within this window turns the activities in
    ''' between into team driving.
    ''' </summary>
    Private Const MARGE_MINUTS_INTERCANVI_TARGETA_COND_EQUIP As Integer = 15

    ''' <summary>
    ''' Disc records of the analysis. wf_CrearDiscos replaces this collection; later passes append
    ''' discs for missing days and sort it, so indexes taken before those steps can point elsewhere
    ''' afterwards.
    ''' </summary>
    Friend m_Discos As New Dictionary.Analize_DiscoRecordCollection
    ''' <summary>
    ''' Fault and event records filled by wf_FaultsAdd; only items whose start maps to exactly one
    ''' disc are added.
    ''' </summary>
    Friend m_FaultEvents As New Dictionary.Analize_FaultEventRecordCollection
    ''' <summary>
    ''' Messages about card data that was skipped or could not be placed, accumulated through
    ''' wf_AcumularDirty during the whole analysis.
    ''' </summary>
    Friend m_DirtyMessages As New Dictionary.Analize_DirtyMessageCollection
    ''' <summary>
    ''' Stays DateNull until wf_AnalizeFromFileCard gets past its card-type and null checks.
    ''' </summary>
    Friend m_TransferDate As Date = Constants.DateNull

    Public ReadOnly Property Discos() As Dictionary.Analize_DiscoRecordCollection
        Get
            Return (m_Discos)
        End Get
    End Property
    Public ReadOnly Property DirtyMessages() As Dictionary.Analize_DirtyMessageCollection
        Get
            Return (m_DirtyMessages)
        End Get
    End Property
    Public ReadOnly Property FaultEvents() As Dictionary.Analize_FaultEventRecordCollection
        Get
            Return (m_FaultEvents)
        End Get
    End Property
    Public ReadOnly Property GetTransferDate() As Date
        Get
            Return m_TransferDate
        End Get
    End Property
    ''' <summary>
    ''' Earliest DateDay over the non-provisional discs, using DateNull as the "nothing found yet"
    ''' marker; returns DateNull when there are no discs or all of them are provisional.
    ''' </summary>
    Public ReadOnly Property GetMinimDate() As Date
        Get
            Dim MyDateMin As Date = Constants.DateNull
            For i As Integer = 0 To Me.m_Discos.Count - 1
                If Not Me.m_Discos(i).Provisional Then
                    If MyDateMin = Constants.DateNull Then
                        MyDateMin = Me.m_Discos(i).DateDay
                    Else
                        If (Me.m_Discos(i).DateDay < MyDateMin) Then
                            MyDateMin = Me.m_Discos(i).DateDay
                        End If
                    End If
                End If
            Next
            Return (MyDateMin)
        End Get
    End Property
    ''' <summary>
    ''' Latest DateDay over the non-provisional discs, with the same DateNull handling as
    ''' GetMinimDate; the local variable holds the maximum despite being named for the minimum.
    ''' </summary>
    Public ReadOnly Property GetMaximDate() As Date
        Get
            Dim MyDateMin As Date = Constants.DateNull
            For i As Integer = 0 To Me.m_Discos.Count - 1
                If Not Me.m_Discos(i).Provisional Then
                    If MyDateMin = Constants.DateNull Then
                        MyDateMin = Me.m_Discos(i).DateDay
                    Else
                        If (Me.m_Discos(i).DateDay > MyDateMin) Then
                            MyDateMin = Me.m_Discos(i).DateDay
                        End If
                    End If
                End If
            Next
            Return (MyDateMin)
        End Get
    End Property

    ''' <summary>
    ''' Analyses a card that was already read. A Nothing card yields an empty result rather than an
    ''' error; the card is passed ByRef but never replaced, although the analysis rewrites parts of
    ''' its contents.
    ''' </summary>
    Public Shared Function DoAnalize(ByRef ficheroConductor As FileCard) As AnalizeFileDC
        If (ficheroConductor Is Nothing) Then
            Return New AnalizeFileDC
        End If
        Return (wf_AnalizeFromFileCard(ficheroConductor))
    End Function

    ''' <summary>
    ''' Reads the card file at the given path into the supplied FileCard and analyses it. Any
    ''' exception, from reading or from the analysis, is caught and an empty result returned, so
    ''' callers can only recognise failure by empty collections; a Nothing card also ends here
    ''' through the exception raised by calling DoRead on it.
    ''' </summary>
    Public Shared Function DoAnalize(ByRef ficheroConductor As FileCard, ByVal rutaFichero As String) As AnalizeFileDC
        Try
            ficheroConductor.DoRead(rutaFichero)
            Return (wf_AnalizeFromFileCard(ficheroConductor))
        Catch ex As Exception
            Return New AnalizeFileDC
        End Try
    End Function

    ''' <summary>
    ''' Runs the whole pipeline on one card: discs from vehicles used, subdiscs with their
    ''' activities, kilometres and places, the codriver relabelling below, then faults and events.
    ''' Early exits return an object with empty collections, and a failing step replaces the partly
    ''' filled result with a new empty one.
    ''' </summary>
    Private Shared Function wf_AnalizeFromFileCard(ByRef _item As FileCard) As AnalizeFileDC
        Dim oRet As New AnalizeFileDC
        Dim oDisco As Dictionary.Analize_DiscoRecord
        ' Only driver cards are analysed; any other card type gives an empty result with no dirty
        ' message.
        If Not _item.ApplicationIdentification.TypeOfTachographCardId = Dictionary.eEquipmentType.DriverCard Then
            Return (oRet)
        End If
        ' A card without a vehicles-used or activity block gives an empty result before the
        ' transfer date is set.
        If _item.VehiclesUsed Is Nothing Then Return (oRet)
        If _item.ActivityData Is Nothing Then Return (oRet)
        ' A missing download block, or a last-download year before 2000, falls back to the card's
        ' creation date as the transfer date.
        If _item.CardDownload Is Nothing OrElse _item.CardDownload.LastCardDownload.Year < 2000 Then
            oRet.m_TransferDate = _item.CreationDate
        Else
            oRet.m_TransferDate = _item.CardDownload.LastCardDownload
        End If

        ' wf_CrearDiscos returns False when no vehicles-used record produced a disc; the new
        ' object returned here drops the dirty messages already collected in oRet.
        If Not wf_CrearDiscos(_item, oRet) Then Return New AnalizeFileDC
        wf_GeneraSubdiscos(_item, oRet)

        ' Post-pass over the finished subdiscs of non-provisional discs only; provisional discs
        ' keep their codriver subdiscs untouched.
        For i As Integer = 0 To oRet.m_Discos.Count - 1
            oDisco = oRet.m_Discos(i)
            If Not oDisco.Provisional Then
                For j As Integer = 0 To oDisco.m_SubDiscos.Count - 1
                    Dim oSubdisco As Dictionary.Analize_SubDiscoRecord = oDisco.m_SubDiscos(j)
                    'si Y hay alguna de conduccion, entonces lo ponemos como el de conducion
                    If oSubdisco.m_CardSlotNumber = Dictionary.eCardSlotNumber.Codriver Then
                        For k As Integer = 0 To oSubdisco.m_Activities.Count - 1
                            If oSubdisco.m_Activities(k).m_Activity = Dictionary.eActivitatInfo.Conduccio Then
                                oSubdisco.m_CardSlotNumber = Dictionary.eCardSlotNumber.Driver
                                Exit For
                            End If
                        Next
                    End If
                    ' An inverted interval is only reported through a general dirty message; the
                    ' subdisc stays in the result unchanged.
                    If oSubdisco.BeginDate > oSubdisco.EndDate Then
                        Dim MissatgeError As String
                        MissatgeError = My.Resources.Errors.CheckingIntervaloIncorrectoFormat(oSubdisco.BeginDate, oSubdisco.EndDate)
                        wf_AcumularDirty(oRet, Dictionary.eAnalizeFileDirtyType.General, MissatgeError)
                    End If
                Next
            End If
        Next
        ' wf_Faults reads both FaultsData and EventsData, so it runs when the card holds both blocks
        ' and at least one fault or event record.
        If Not _item.FaultsData Is Nothing AndAlso Not _item.EventsData Is Nothing Then
            If _item.FaultsData.Items.Count > 0 OrElse _item.EventsData.Items.Count > 0 Then
                If Not wf_Faults(_item, oRet) Then
                    Return New AnalizeFileDC
                End If
            End If
        End If

        Return oRet
    End Function

    ''' <summary>
    ''' Builds the disc list from the card's vehicles-used records: one disc per usable record,
    ''' sorted, with missing end dates completed from places, limited to the most recent days and
    ''' trimmed at the end. Returns False when no record was usable, leaving
    ''' ficheroAnalizado.m_Discos untouched; on success m_Discos is replaced with the kept discs.
    ''' </summary>
    Private Shared Function wf_CrearDiscos(ByVal ficheroConductor As FileCard, ByRef ficheroAnalizado As AnalizeFileDC) As Boolean
        Dim oDisco As Dictionary.Analize_DiscoRecord
        Dim colDiscos As New Dictionary.Analize_DiscoRecordCollection

        For i As Integer = 0 To ficheroConductor.VehiclesUsed.Items.Count - 1
            Dim oRecord As Dictionary.VehiclesUsedRecord = ficheroConductor.VehiclesUsed.Items(i)
            ' A record without a valid begin time cannot be placed on a day, so it is skipped with
            ' a general dirty message.
            If Constants.IsObsoleteDate(oRecord.BeginTime) Then
                wf_AcumularDirty(ficheroAnalizado, Dictionary.eAnalizeFileDirtyType.General, My.Resources.Errors.e5001)
                Continue For
            End If
            ' A record whose valid end falls on another calendar day than its begin is skipped and
            ' reported with its end time and end kilometres; records with an obsolete end are kept
            ' and completed later by wf_VehiclesUsedX.
            If Not Constants.IsObsoleteDate(oRecord.EndTime) Then
                If oRecord.EndTime.Date <> oRecord.BeginTime.Date Then
                    Dim missage As String = My.Resources.Errors.e5002 & ":" & CStr(oRecord.EndTime) & " " & CStr(oRecord.EndKm)
                    wf_AcumularDirty(ficheroAnalizado, Dictionary.eAnalizeFileDirtyType.General, missage)
                    Continue For
                End If
            End If
            Dim beginDate As Date = oRecord.BeginTime
            Dim endDate As Date = oRecord.EndTime
            ' Overlap check against the disc created last in card order, since sorting comes
            ' later: when the new record starts inside that disc and the overlap is under 30
            ' minutes, the begin moves to the next whole minute after that disc's end. Example:
            ' previous end 10:15:40, new begin 10:00 gives about 15.7 minutes, so the begin
            ' becomes 10:15:00 plus one minute, 10:16:00. Longer overlaps are left as they are.
            If colDiscos.Count > 0 Then
                Dim oUltimDisc As Dictionary.Analize_DiscoRecord = colDiscos.Item(colDiscos.Count - 1)
                If oUltimDisc.BeginDate < endDate AndAlso oUltimDisc.BeginDate < beginDate AndAlso oUltimDisc.EndDate > beginDate Then
                    'si el inicio Está entre el inicio y el final del dia anterior
                    Dim minutesBetweenDisk As Double = (oUltimDisc.EndDate - beginDate).TotalMinutes
                    If minutesBetweenDisk < 30 Then
                        beginDate = oUltimDisc.EndDate.AddSeconds(-oUltimDisc.EndDate.Second).AddMinutes(1)
                    End If
                End If
            End If

            oDisco = New Dictionary.Analize_DiscoRecord(beginDate, oRecord.BeginKm, endDate, oRecord.EndKm, oRecord.VehicleRegistration, oRecord.DataBlockCounter)
            colDiscos.Add(oDisco)
        Next
        If colDiscos.Count = 0 Then
            Return False
        End If
        ' Sorting must come before wf_VehiclesUsedX, which compares each disc with the one after
        ' it, and before the backward day count below.
        colDiscos.DoSorting()

        wf_VehiclesUsedX(ficheroConductor, colDiscos)

        ' All discs are first marked provisional and the backward walk clears the flag on the ones
        ' it reaches; discs older than the cut are then left out of the copied result.
        For i As Integer = 0 To colDiscos.Count - 1
            oDisco = colDiscos(i)
            oDisco.SetProvisionalValue(True)
        Next
        Dim contador As Integer = 0
        Dim OldDate As Date = colDiscos(colDiscos.Count - 1).DateDay
        Dim FirstIndex As Integer = -1
        ' Walks from the newest disc backwards, counting changes of DateDay. The newest day counts
        ' as zero, so the stop fires on the 37th distinct day: FirstIndex points at the first disc
        ' met of that day and only the discs after it are copied. With 40 distinct days the newest
        ' 36 are kept; with fewer days FirstIndex stays -1 and every disc is kept.
        For i As Integer = colDiscos.Count - 1 To 0 Step -1
            'En el nuevo fichero con últimas 35 tarjetas
            oDisco = colDiscos(i)

            oDisco.SetProvisionalValue(False)
            If oDisco.DateDay <> OldDate Then
                contador += 1
                If contador > fMaximDiesDC Then
                    FirstIndex = i
                    Exit For
                End If
                OldDate = oDisco.DateDay
            End If
        Next
        'Eliminar Disco De Parada final
        If colDiscos.Count > 1 Then
            If Constants.IsObsoleteDate(colDiscos(colDiscos.Count - 1).EndDate) Then
                colDiscos.RemoveLast()
            End If
        End If
        'Eliminar Disco que acumula kilometros diarios (producto del la mala lectura con software antiguo)
        If colDiscos.Count > 0 Then
            If colDiscos(colDiscos.Count - 1).EndKms < 0 OrElse colDiscos(colDiscos.Count - 1).EndKms > Constants.MAXIM_KMS Then
                colDiscos.RemoveLast()
            End If
        End If


        ' m_Discos is rebuilt here, which is where the analysis result first receives its discs.
        ficheroAnalizado.m_Discos = New Dictionary.Analize_DiscoRecordCollection
        For i As Integer = FirstIndex + 1 To colDiscos.Count - 1
            ficheroAnalizado.m_Discos.Add(colDiscos(i))
        Next

        ' A kept disc whose end is still obsolete is flagged provisional again, which excludes it
        ' from GetMinimDate, GetMaximDate and the codriver post-pass in wf_AnalizeFromFileCard.
        For i As Integer = 0 To ficheroAnalizado.Discos.Count - 1
            oDisco = ficheroAnalizado.Discos(i)
            If Constants.IsObsoleteDate(oDisco.EndDate) Then
                oDisco.SetProvisionalValue(True)
            End If
        Next


        ' Trims the end of the newest disc; it needs at least one disc and one activity day, and
        ' compares the disc's day with the card's last activity day.
        If ficheroAnalizado.Discos.Count > 0 AndAlso ficheroConductor.ActivityData.Items.Count > 0 Then
            Dim lastAnalizeDisc As Dictionary.Analize_DiscoRecord
            lastAnalizeDisc = ficheroAnalizado.Discos(ficheroAnalizado.Discos.Count - 1)

            Dim lasttActivityDay As Dictionary.ActivityRecord
            lasttActivityDay = ficheroConductor.ActivityData.Items(ficheroConductor.ActivityData.Items.Count - 1)

            ' The last disc is on the last activity day, and that day has more than two entries.
            ' The disc then ends one second before the latest entry that starts before the disc
            ' end, searching from the last entry backwards (the card's withdrawal, so the activity
            ' before it is kept). Entries at minutes 0, 480, 600 and 1020 with a disc end of 17:30
            ' give an end of 16:59:59. Otherwise the end moves back one minute.
            If lastAnalizeDisc.DateDay = lasttActivityDay.Time AndAlso lasttActivityDay.items.Count > 2 Then
                Dim ultimaDia As Date = lastAnalizeDisc.DateDay
                Dim total As Integer = lasttActivityDay.items.Count - 1
                ' If no entry of the day starts before the disc end, the loop finishes without
                ' changing the end.
                For ilast As Integer = total To 0 Step -1
                    Dim dataCalculada As Date = ultimaDia.AddMinutes(lasttActivityDay.items(ilast).Minuts)
                    If dataCalculada < lastAnalizeDisc.EndDate Then
                        lastAnalizeDisc.SetEndValues(dataCalculada.AddSeconds(-1), lastAnalizeDisc.EndKms)
                        Exit For
                    End If
                Next
            Else
                lastAnalizeDisc.SetEndValues(lastAnalizeDisc.EndDate.AddMinutes(-1), lastAnalizeDisc.EndKms)
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Completes discs whose end time is obsolete, except the last disc, from the card's places: an
    ''' end-type place found between the disc's begin and a limit set by the next disc supplies the
    ''' end date and kilometres, otherwise a simulated end is set.
    ''' </summary>
    Private Shared Sub wf_VehiclesUsedX(ByVal ficheroConductor As FileCard, ByRef discos As Dictionary.Analize_DiscoRecordCollection)
        For i As Integer = 0 To discos.Count - 2
            Dim oDisco As Dictionary.Analize_DiscoRecord = discos(i)
            If Constants.IsObsoleteDate(oDisco.EndDate) Then
                'No tenemos hora de final, buscaremos en los lugares
                Dim DataMaxHora As Date
                Dim DataHora As Date
                Dim DataHoraBuscada As Date
                Dim oPlace As Dictionary.PlaceRecord
                Dim kmsFinal As Integer
                Dim dataKmFinal As Date
                Dim dataDateTramoBuscada As Date

                ' Next disc on a later date: the search runs to 23:59:59 of the disc's day, which
                ' is also the fallback end. Same date: places up to one minute before the next
                ' begin are searched and the fallback end is two minutes before it; with a next
                ' begin of 14:30 that is 14:29 and 14:28.
                If discos(i + 1).BeginDate.Date > oDisco.BeginDate.Date Then
                    DataMaxHora = oDisco.BeginDate.Date.AddSeconds(24 * 60 * 60 - 1)
                    DataHoraBuscada = DataMaxHora
                Else
                    DataMaxHora = discos(i + 1).BeginDate.AddMinutes(-2)
                    DataHoraBuscada = DataMaxHora.AddMinutes(1)
                End If
                DataHora = oDisco.BeginDate.Date
                dataDateTramoBuscada = oDisco.BeginDate
                dataKmFinal = Nothing
                kmsFinal = -1
                ' Collects end-type places in the window. The first one fixes the kilometres and
                ' time; a later one with different kilometres makes the result ambiguous, resets
                ' kmsFinal to -1 and stops the search, so the disc gets the simulated end.
                For iPLaces As Integer = 0 To ficheroConductor.Places.Items.Count - 1
                    oPlace = ficheroConductor.Places.Items(iPLaces)
                    If oPlace.Time >= dataDateTramoBuscada AndAlso oPlace.Time <= DataHoraBuscada Then
                        If oPlace.TypeDailyWorkPeriod = Dictionary.eTypeDailyWorkPeriod.AssumedByVUEnd OrElse
                            oPlace.TypeDailyWorkPeriod = Dictionary.eTypeDailyWorkPeriod.CardWithdrawalEnd OrElse
                            oPlace.TypeDailyWorkPeriod = Dictionary.eTypeDailyWorkPeriod.ManuallyEnteredEnd Then
                            If kmsFinal = -1 Then
                                kmsFinal = oPlace.Kms
                                dataKmFinal = oPlace.Time
                            Else
                                If kmsFinal <> oPlace.Kms Then
                                    kmsFinal = -1
                                    Exit For
                                End If
                            End If
                        End If
                    End If
                Next
                ' The place value is used only when positive and not below the disc's begin
                ' kilometres; otherwise DataMaxHora becomes the simulated end date.
                If kmsFinal > 0 AndAlso kmsFinal >= oDisco.BeginKms Then
                    oDisco.SetEndValues(dataKmFinal, kmsFinal)
                Else
                    oDisco.SetSimulatedEndDate(DataMaxHora)
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Tells wf_FixSecondDriver whether an extra availability minute follows actActual: it must be
    ''' codriver availability with the card not inserted, and either nothing follows or the next
    ''' activity starts exactly one minute later.
    ''' </summary>
    Private Shared Function debeCrearActividad(actActual As Dictionary.Analize_ActivityRecord, actSiguiente As Dictionary.Analize_ActivityRecord) As Boolean
        If actActual.Activity <> Dictionary.eActivitatInfo.Disponibilitat Then Return False
        If actActual.CardState <> Dictionary.eCardState.NoInsertada Then Return False
        If actActual.CardSlotNumber <> Dictionary.eCardSlotNumber.Codriver Then Return False
        If actSiguiente Is Nothing Then Return True

        If (actSiguiente.DateHour - actActual.DateHour).TotalMinutes = 1 Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Returns the activity after actIdx in the same subdisc, else the first activity of the next
    ''' subdisc of the same disc, else Nothing. Index overruns are detected by catching the
    ''' exceptions; the lookup never crosses into the next disc.
    ''' </summary>
    Private Shared Function getSiguienteActividad(disco As Dictionary.Analize_DiscoRecord, subdiscIdx As Integer, actIdx As Integer) As Dictionary.Analize_ActivityRecord
        Dim actSiguiente As Dictionary.Analize_ActivityRecord = Nothing
        Try
            actSiguiente = disco.m_SubDiscos(subdiscIdx).Activities(actIdx + 1)
        Catch ex1 As Exception
            Try
                actSiguiente = disco.m_SubDiscos(subdiscIdx + 1).Activities(0)
            Catch ex2 As Exception

            End Try
        End Try
        Return actSiguiente
    End Function

    ''' <summary>
    ''' Rebuilds each subdisc's activity list, inserting after each qualifying codriver availability
    ''' a copy dated one minute later, non-manual, not inserted and in the codriver slot. The test
    ''' runs over the original list, so an inserted copy is never tested itself. Example: codriver
    ''' availability at 10:00 followed by an activity at 10:01 gains a second availability at 10:01.
    ''' </summary>
    Private Shared Sub wf_FixSecondDriver(ficheroConductor As FileCard, ByRef ficheroAnalizado As AnalizeFileDC)
        For id = 0 To ficheroAnalizado.Discos.Count - 1
            Dim oDisco As Dictionary.Analize_DiscoRecord = ficheroAnalizado.Discos(id)
            For iSubdieco = 0 To oDisco.m_SubDiscos.Count - 1
                Dim oSub As Dictionary.Analize_SubDiscoRecord = oDisco.Subdiscos(iSubdieco)
                Dim activitats As New Dictionary.Analize_ActivityRecordCollection
                For i = 0 To oSub.Activities.Count - 1
                    Dim actActual = oSub.Activities(i)
                    activitats.Add(oSub.Activities(i))
                    If debeCrearActividad(actActual, getSiguienteActividad(oDisco, iSubdieco, i)) Then
                        Dim act As New Dictionary.Analize_ActivityRecord(actActual.m_DateHour.AddMinutes(1), Dictionary.eActivitatInfo.Disponibilitat, actActual.DrivingMode, Dictionary.eCardState.NoInsertada, DigitalTacho.FileTGD.Dictionary.eCardSlotNumber.Codriver, False)
                        activitats.Add(act)
                    End If
                Next
                ficheroAnalizado.Discos(id).Subdiscos(iSubdieco).Activities = activitats
            Next
        Next
    End Sub

    ''' <summary>
    ''' Order matters here. Places are rewritten first because wf_GeneraPLC_PlaceKm stores indexes
    ''' into the card's Places list; wf_SetActivity then distributes the card's activities into each
    ''' disc's temporary list, which wf_GeneraPLCX turns into subdiscs; the passes after the loop
    ''' work on subdiscs whose kilometres and places are already set, and wf_FixNewSubdiskKms runs
    ''' last so it also covers the subdiscs added by the two passes before it.
    ''' </summary>
    Private Shared Sub wf_GeneraSubdiscos(ficheroConductor As FileCard, ByRef ficheroAnalizado As AnalizeFileDC)
        wf_CorregirSubdiscos(ficheroConductor)
        wf_CorregirKmsPlaces(ficheroConductor)
        wf_SetActivity(ficheroConductor, ficheroAnalizado)
        Dim oDisco As Dictionary.Analize_DiscoRecord
        Dim oNextDisco As Dictionary.Analize_DiscoRecord
        For i As Integer = 0 To ficheroAnalizado.Discos.Count - 1
            oDisco = ficheroAnalizado.Discos(i)
            If (i + 1) < ficheroAnalizado.Discos.Count Then
                oNextDisco = ficheroAnalizado.Discos(i + 1)
            Else
                oNextDisco = Nothing
            End If
            ' wf_GeneraPLCX reads the next disc's temporary activities to decide how far the
            ' current disc's last subdisc may extend; those are released only when that next disc
            ' is processed, so the forward loop order is required.
            wf_GeneraPLCX(ficheroConductor, oDisco, oNextDisco)
            ' The temporary list is not read again after wf_GeneraPLCX, so it is released here.
            oDisco.m_TemporalActivities = Nothing
            wf_GeneraPLC_PlaceKm(ficheroConductor, oDisco)
        Next
        wf_SetMovePlaces(ficheroConductor, ficheroAnalizado)
        wf_SetGNSS(ficheroConductor, ficheroAnalizado)
        wf_SetIntermigKms(ficheroConductor, ficheroAnalizado)
        wf_SetCheckingInfDate(ficheroConductor, ficheroAnalizado)
        wf_SetCorrectLastDay(ficheroConductor, ficheroAnalizado)
        wf_FixSecondDriver(ficheroConductor, ficheroAnalizado)
        wf_FixUnknownActivities(ficheroConductor, ficheroAnalizado)
        wf_FixNewSubdiskKms(ficheroConductor, ficheroAnalizado)
    End Sub

    ''' <summary>
    ''' End date for a subdisc created by CrearSubdisco at the given time. On the last disc it is
    ''' the day's last second; when the subdisc is not the last of its disc, checked against both
    ''' the count taken before splitting and the current count, it is one second before the next
    ''' subdisc; otherwise one second before the next disc's first begin when that disc is on the
    ''' same date, or the day's last second. The middle branch returns through the function-name
    ''' variable.
    ''' </summary>
    Private Shared Function GetEndDate(ByRef ficheroAnalizado As AnalizeFileDC, _IndexDisco As Integer, _IndexSubDisco As Integer,
                                       _dateHour As Date, _CantidadSubdiscos As Integer
                                       ) As Date

        If _IndexDisco >= ficheroAnalizado.Discos.Count - 1 Then
            Return Util.GetLastSecondOfDay(_dateHour)
        ElseIf _IndexSubDisco < _CantidadSubdiscos - 1 AndAlso _IndexSubDisco <> ficheroAnalizado.Discos(_IndexDisco).Subdiscos.Count - 1 Then
            GetEndDate = ficheroAnalizado.Discos(_IndexDisco).Subdiscos(_IndexSubDisco + 1).BeginDate.AddSeconds(-1)
        Else
            If ficheroAnalizado.Discos(_IndexDisco + 1).DateDay <> _dateHour.Date Then
                Return Util.GetLastSecondOfDay(_dateHour)
            End If
            Return ficheroAnalizado.Discos(_IndexDisco + 1).BeginDateOfFirstDisk.AddSeconds(-1)
        End If
    End Function
    ''' <summary>
    ''' Duration in minutes for the same cases as GetEndDate, measured from _dateHour: up to
    ''' midnight on the last disc or when the next disc is on another date, otherwise up to the
    ''' begin of the next subdisc or next disc. DateDiff with DateInterval.Minute counts minute
    ''' boundaries, so 10:20 to 11:05 gives 45.
    ''' </summary>
    Private Shared Function GetDurada(ByRef ficheroAnalizado As AnalizeFileDC, _IndexDisco As Integer, _IndexSubDisco As Integer,
                                       _dateHour As Date, _CantidadSubdiscos As Integer
                                       ) As Integer

        If _IndexDisco >= ficheroAnalizado.Discos.Count - 1 Then
            Return Util.GetMinutesUntilMidnight(_dateHour)
        ElseIf _IndexSubDisco < _CantidadSubdiscos - 1 AndAlso _IndexSubDisco <> ficheroAnalizado.Discos(_IndexDisco).Subdiscos.Count - 1 Then
            GetDurada = CInt(DateAndTime.DateDiff(DateInterval.Minute, _dateHour, ficheroAnalizado.Discos(_IndexDisco).Subdiscos(_IndexSubDisco + 1).BeginDate))
        ElseIf _IndexDisco + 1 >= ficheroAnalizado.Discos.Count Then
            Return Util.GetMinutesUntilMidnight(_dateHour)
        ElseIf ficheroAnalizado.Discos(_IndexDisco + 1).DateDay <> _dateHour.Date Then
            Return Util.GetMinutesUntilMidnight(_dateHour)
        Else
            Return CInt(DateAndTime.DateDiff(DateInterval.Minute, _dateHour, ficheroAnalizado.Discos(_IndexDisco + 1).BeginDateOfFirstDisk))
        End If
    End Function

    ''' <summary>
    ''' Splits _subdisco at _IndexActividad: a new subdisc starts with a copy of that activity at a
    ''' minute-rounded time, in the Unknown slot and flagged manual, and is appended at the end of
    ''' the disc's subdisc list. _subdisco keeps only the activities before the index. Activities
    ''' after the index are not carried over, so callers collect them beforehand. Returns Nothing,
    ''' with nothing changed, when the computed duration is zero or negative.
    ''' </summary>
    Private Shared Function CrearSubdisco(_ficheroAnalizado As AnalizeFileDC, _disco As Dictionary.Analize_DiscoRecord, _subdisco As Dictionary.Analize_SubDiscoRecord,
                                          _IndexDisco As Integer, _IndexSubDisco As Integer, _IndexActividad As Integer, _CantidadSubdiscos As Integer
                                          ) As Dictionary.Analize_SubDiscoRecord
        Dim newColActivities As New Dictionary.Analize_ActivityRecordCollection, act As Dictionary.Analize_ActivityRecord

        act = New Dictionary.Analize_ActivityRecord(Util.RoundToMinutes(_subdisco.Activities(_IndexActividad).DateHour),
                                                    _subdisco.Activities(_IndexActividad).Activity,
                                                    _subdisco.Activities(_IndexActividad).DrivingMode,
                                                    _subdisco.Activities(_IndexActividad).CardState,
                                                    DigitalTacho.FileTGD.Dictionary.eCardSlotNumber.Unknown,
                                                    True
                                                    )

        ' A non-positive duration means no time is left before the following subdisc, the next
        ' disc or midnight.
        act.Durada = GetDurada(_ficheroAnalizado, _IndexDisco, _IndexSubDisco, act.DateHour, _CantidadSubdiscos)
        If act.Durada <= 0 Then Return Nothing

        Dim subdiscImplicit As New Dictionary.Analize_SubDiscoRecord
        subdiscImplicit.Activities.Add(act)
        subdiscImplicit.f_BeginDate = act.DateHour

        subdiscImplicit.f_EndDate = GetEndDate(_ficheroAnalizado, _IndexDisco, _IndexSubDisco, subdiscImplicit.BeginDate, _CantidadSubdiscos)
        ' Only the minute-of-hour fields are compared: when the disc's last subdisc ends with the
        ' same minute value as the new begin, its end moves back one minute.
        With _disco.Subdiscos(_disco.Subdiscos.Count - 1)
            If .EndDate.Minute = subdiscImplicit.BeginDate.Minute Then
                _disco.Subdiscos(_disco.Subdiscos.Count - 1).f_EndDate = _disco.Subdiscos(_disco.Subdiscos.Count - 1).EndDate.AddMinutes(-1)
            End If

        End With

        _disco.Subdiscos.Add(subdiscImplicit)

        For j As Integer = 0 To _IndexActividad - 1
            newColActivities.Add(_subdisco.Activities(j))
        Next
        _subdisco.Activities = newColActivities
        ' Closing _subdisco one second before the new subdisc keeps the two intervals from
        ' overlapping.
        If _subdisco.EndDate >= subdiscImplicit.BeginDate Then
            _subdisco.f_EndDate = subdiscImplicit.BeginDate.AddSeconds(-1)
        End If
        Return subdiscImplicit
    End Function
    ''' <summary>
    ''' Fills subdisc kilometres still missing after the earlier passes, in four sweeps over all
    ''' discs: complete one-sided ranges from later or earlier subdiscs of the same disc, give
    ''' driving subdiscs without readings the last known reading, extend zero-distance driving
    ''' subdiscs to a later reading, and finally use vehicles-used readings. Values of zero or less
    ''' count as missing throughout.
    ''' </summary>
    Private Shared Sub wf_FixNewSubdiskKms(ficheroConductor As FileCard, ByRef ficheroAnalizado As AnalizeFileDC)
        For i As Integer = 0 To ficheroAnalizado.m_Discos.Count - 1
            Dim oDisco As Dictionary.Analize_DiscoRecord = ficheroAnalizado.m_Discos(i)
            For iSubdisc As Integer = 0 To ficheroAnalizado.m_Discos(i).m_SubDiscos.Count - 1
                Dim oSubdisc As Dictionary.Analize_SubDiscoRecord = ficheroAnalizado.m_Discos(i).m_SubDiscos(iSubdisc)
                ' Sweep one, forward case: a subdisc with a begin but no end looks ahead for the
                ' first later subdisc whose begin, or failing that whose end, is a positive
                ' reading not below this begin; a later begin becomes this end directly.
                If oSubdisc.BeginKms > 0 And oSubdisc.EndKms <= 0 Then
                    For DiskIndice As Integer = iSubdisc + 1 To ficheroAnalizado.m_Discos(i).m_SubDiscos.Count - 1
                        If ficheroAnalizado.m_Discos(i).m_SubDiscos(DiskIndice).BeginKms > 0 AndAlso ficheroAnalizado.m_Discos(i).m_SubDiscos(DiskIndice).BeginKms >= ficheroAnalizado.m_Discos(i).m_SubDiscos(iSubdisc).BeginKms Then
                            ficheroAnalizado.m_Discos(i).m_SubDiscos(iSubdisc).f_EndKms = ficheroAnalizado.m_Discos(i).m_SubDiscos(DiskIndice).BeginKms
                            Exit For
                        End If
                        ' A later end reading is attributed by driving. Adjacent subdiscs or a
                        ' driving current subdisc take the whole range; else the first
                        ' intermediate driving subdisc takes it, the current one becomes
                        ' zero-distance at its begin, and later intermediates with both readings
                        ' negative and AnyActivityCardSlotNumber become zero-distance at that
                        ' reading. With no driving in between, the current subdisc takes the
                        ' range.
                        If ficheroAnalizado.m_Discos(i).m_SubDiscos(DiskIndice).EndKms > 0 AndAlso ficheroAnalizado.m_Discos(i).m_SubDiscos(DiskIndice).EndKms >= ficheroAnalizado.m_Discos(i).m_SubDiscos(iSubdisc).BeginKms Then
                            If iSubdisc + 1 < DiskIndice Then
                                If oSubdisc.HasActivityConduccio Then
                                    ficheroAnalizado.m_Discos(i).m_SubDiscos(iSubdisc).f_EndKms = ficheroAnalizado.m_Discos(i).m_SubDiscos(DiskIndice).EndKms
                                Else
                                    Dim bWok As Boolean = False
                                    For subdiscInterior As Integer = iSubdisc + 1 To DiskIndice - 1
                                        If ficheroAnalizado.m_Discos(i).m_SubDiscos(subdiscInterior).HasActivityConduccio Then
                                            ficheroAnalizado.m_Discos(i).m_SubDiscos(iSubdisc).f_EndKms = ficheroAnalizado.m_Discos(i).m_SubDiscos(iSubdisc).BeginKms
                                            ficheroAnalizado.m_Discos(i).m_SubDiscos(subdiscInterior).f_EndKms = ficheroAnalizado.m_Discos(i).m_SubDiscos(DiskIndice).EndKms
                                            For iInterior As Integer = subdiscInterior + 1 To DiskIndice - 1
                                                If ficheroAnalizado.m_Discos(i).m_SubDiscos(iInterior).BeginKms < 0 AndAlso ficheroAnalizado.m_Discos(i).m_SubDiscos(iInterior).EndKms < 0 AndAlso ficheroAnalizado.m_Discos(i).m_SubDiscos(iInterior).AnyActivityCardSlotNumber Then
                                                    ficheroAnalizado.m_Discos(i).m_SubDiscos(iInterior).f_BeginKms = ficheroAnalizado.m_Discos(i).m_SubDiscos(subdiscInterior).EndKms
                                                    ficheroAnalizado.m_Discos(i).m_SubDiscos(iInterior).f_EndKms = ficheroAnalizado.m_Discos(i).m_SubDiscos(subdiscInterior).EndKms
                                                End If
                                            Next
                                            bWok = True
                                            Exit For
                                        End If
                                    Next
                                    If bWok Then
                                        Exit For
                                    Else
                                        ficheroAnalizado.m_Discos(i).m_SubDiscos(iSubdisc).f_EndKms = ficheroAnalizado.m_Discos(i).m_SubDiscos(DiskIndice).EndKms
                                    End If
                                End If

                            Else
                                ficheroAnalizado.m_Discos(i).m_SubDiscos(iSubdisc).f_EndKms = ficheroAnalizado.m_Discos(i).m_SubDiscos(DiskIndice).EndKms
                            End If
                            Exit For
                        End If

                    Next
                ElseIf oSubdisc.EndKms > 0 And oSubdisc.BeginKms <= 0 Then
                    'Disco que acaba con km i no tiene inicio
                    For DiskIndice As Integer = iSubdisc - 1 To 0 Step -1
                        ' Backward case: the nearest earlier subdisc whose end, or failing that
                        ' whose begin, is a positive reading not above this end supplies the
                        ' missing begin.
                        If ficheroAnalizado.m_Discos(i).m_SubDiscos(DiskIndice).EndKms > 0 AndAlso ficheroAnalizado.m_Discos(i).m_SubDiscos(DiskIndice).EndKms <= ficheroAnalizado.m_Discos(i).m_SubDiscos(iSubdisc).EndKms Then
                            ficheroAnalizado.m_Discos(i).m_SubDiscos(iSubdisc).f_BeginKms = ficheroAnalizado.m_Discos(i).m_SubDiscos(DiskIndice).EndKms
                            Exit For
                        End If
                        If ficheroAnalizado.m_Discos(i).m_SubDiscos(DiskIndice).BeginKms > 0 AndAlso ficheroAnalizado.m_Discos(i).m_SubDiscos(DiskIndice).BeginKms <= ficheroAnalizado.m_Discos(i).m_SubDiscos(iSubdisc).EndKms Then
                            ficheroAnalizado.m_Discos(i).m_SubDiscos(iSubdisc).f_BeginKms = ficheroAnalizado.m_Discos(i).m_SubDiscos(DiskIndice).BeginKms
                            Exit For
                        End If
                    Next
                End If
            Next
        Next

        ' Sweep two carries the most recent positive end reading across subdiscs and discs in
        ' order; a driving subdisc with no readings becomes zero-distance at that value, which is
        ' 0 until some earlier subdisc has an end reading. Example: after a subdisc ending at
        ' 120500, a driving subdisc without readings gets 120500 to 120500.
        Dim kmsInicio As Integer
        kmsInicio = 0
        For i As Integer = 0 To ficheroAnalizado.m_Discos.Count - 1
            Dim oDisco As Dictionary.Analize_DiscoRecord = ficheroAnalizado.m_Discos(i)
            For iSubdisc As Integer = 0 To ficheroAnalizado.m_Discos(i).m_SubDiscos.Count - 1
                Dim oSubdisc As Dictionary.Analize_SubDiscoRecord = ficheroAnalizado.m_Discos(i).m_SubDiscos(iSubdisc)
                If oSubdisc.EndKms > 0 Then
                    kmsInicio = oSubdisc.EndKms
                End If
                If oSubdisc.BeginKms <= 0 And oSubdisc.EndKms <= 0 AndAlso SubDiskHasDrivingActivities(oSubdisc) Then

                    oSubdisc.f_BeginKms = kmsInicio
                    oSubdisc.f_EndKms = kmsInicio

                End If
            Next
        Next

        ' Sweep three: a driving subdisc with equal positive begin and end looks at each later
        ' subdisc of its disc; a later positive begin becomes this end, and a later subdisc with
        ' only an end gets that end as its begin and passes it to this end. The inner loop does
        ' not stop, so the last later subdisc that matches decides the value.
        Dim CorrectSubdisk As Dictionary.Analize_SubDiscoRecord
        For i As Integer = 0 To ficheroAnalizado.m_Discos.Count - 1
            Dim oDisco As Dictionary.Analize_DiscoRecord = ficheroAnalizado.m_Discos(i)
            For iSubdisc As Integer = 0 To ficheroAnalizado.m_Discos(i).m_SubDiscos.Count - 1
                Dim oSubdisc As Dictionary.Analize_SubDiscoRecord = ficheroAnalizado.m_Discos(i).m_SubDiscos(iSubdisc)
                If oSubdisc.BeginKms = oSubdisc.EndKms AndAlso oSubdisc.BeginKms > 0 AndAlso oSubdisc.HasActivityConduccio Then
                    For DiskIndice As Integer = iSubdisc + 1 To ficheroAnalizado.m_Discos(i).m_SubDiscos.Count - 1
                        CorrectSubdisk = ficheroAnalizado.m_Discos(i).m_SubDiscos(DiskIndice)
                        If CorrectSubdisk.BeginKms <= 0 Then
                            If CorrectSubdisk.EndKms > 0 Then
                                CorrectSubdisk.f_BeginKms = CorrectSubdisk.EndKms
                                oSubdisc.f_EndKms = CorrectSubdisk.EndKms
                            End If
                        Else
                            oSubdisc.f_EndKms = CorrectSubdisk.BeginKms
                        End If
                    Next
                End If
            Next
        Next

        ' Sweep four: subdiscs with no readings and AnyActivityCardSlotNumber set take readings
        ' from vehicles-used records within ten minutes of their begin and end, then scan the
        ' later subdiscs of the disc; as in sweep three the scan runs to the end of the disc and
        ' later matches overwrite earlier ones.
        Dim kmsVahicle As Integer = 0
        For i As Integer = 0 To ficheroAnalizado.m_Discos.Count - 1
            Dim oDisco As Dictionary.Analize_DiscoRecord = ficheroAnalizado.m_Discos(i)
            For iSubdisc As Integer = 0 To ficheroAnalizado.m_Discos(i).m_SubDiscos.Count - 1
                Dim oSubdisc As Dictionary.Analize_SubDiscoRecord = ficheroAnalizado.m_Discos(i).m_SubDiscos(iSubdisc)
                If oSubdisc.BeginKms <= 0 AndAlso oSubdisc.EndKms <= 0 AndAlso oSubdisc.AnyActivityCardSlotNumber Then

                    kmsVahicle = pGetKmsVehicle(oSubdisc.BeginDate, ficheroConductor)

                    If kmsVahicle > 0 Then

                        oSubdisc.f_BeginKms = kmsVahicle

                    End If
                    kmsVahicle = pGetKmsVehicle(oSubdisc.EndDate, ficheroConductor)
                    If kmsVahicle > 0 Then

                        oSubdisc.f_EndKms = kmsVahicle

                    End If

                    For DiskIndice As Integer = iSubdisc + 1 To ficheroAnalizado.m_Discos(i).m_SubDiscos.Count - 1
                        Dim Subdisc2Arreglar As Dictionary.Analize_SubDiscoRecord = ficheroAnalizado.m_Discos(i).m_SubDiscos(DiskIndice)
                        ' A later subdisc with only an end gets its begin from a nearby
                        ' vehicles-used reading or, failing that, from its own end; that begin
                        ' then fills whichever side of the current subdisc is still missing.
                        If Subdisc2Arreglar.BeginKms <= 0 Then
                            If Subdisc2Arreglar.EndKms > 0 Then
                                kmsVahicle = pGetKmsVehicle(Subdisc2Arreglar.BeginDate, ficheroConductor)

                                If kmsVahicle > 0 Then

                                    Subdisc2Arreglar.f_BeginKms = kmsVahicle

                                Else
                                    Subdisc2Arreglar.f_BeginKms = Subdisc2Arreglar.EndKms
                                End If

                                If Subdisc2Arreglar.BeginKms > 0 Then
                                    If oSubdisc.BeginKms <= 0 Then
                                        oSubdisc.f_BeginKms = Subdisc2Arreglar.BeginKms
                                    End If
                                    If oSubdisc.EndKms <= 0 Then
                                        oSubdisc.f_EndKms = Subdisc2Arreglar.BeginKms
                                    End If
                                End If
                                ' When the current subdisc spans a positive range but GetKms
                                ' reports zero and the later subdisc drives, the later subdisc is
                                ' made to begin at the current begin and the current one becomes
                                ' zero-distance there.
                                If oSubdisc.BeginKms < oSubdisc.EndKms Then
                                    If oSubdisc.GetKms = 0 AndAlso Subdisc2Arreglar.HasActivityConduccio Then
                                        Subdisc2Arreglar.f_BeginKms = oSubdisc.BeginKms
                                        oSubdisc.f_EndKms = oSubdisc.BeginKms
                                    End If
                                End If
                            End If
                        Else
                            ' A later subdisc with a positive begin sets both readings of the
                            ' current subdisc to that begin.
                            oSubdisc.f_BeginKms = Subdisc2Arreglar.BeginKms
                            oSubdisc.f_EndKms = Subdisc2Arreglar.BeginKms
                        End If


                    Next
                End If
            Next
        Next

    End Sub

    ''' <summary>
    ''' Looks through the vehicles-used records in card order for one whose begin, or else whose
    ''' end, lies within ten minutes either side of the given time, and returns that record's begin
    ''' or end kilometres. Without a match the function falls through and returns the Integer
    ''' default 0, which callers treat as not found. Example: a record beginning 08:00 at 150000 km
    ''' matches 08:07 and returns 150000.
    ''' </summary>
    Private Shared Function pGetKmsVehicle(_DataHora As Date, _FicheroConductor As FileCard) As Integer

        For iVehi As Integer = 0 To _FicheroConductor.VehiclesUsed.Items.Count - 1
            Dim oVehi As Dictionary.VehiclesUsedRecord = _FicheroConductor.VehiclesUsed.Items(iVehi)

            If _DataHora >= oVehi.BeginTime.AddMinutes(-10) AndAlso _DataHora <= oVehi.BeginTime.AddMinutes(10) Then
                Return oVehi.BeginKm
            End If
            If _DataHora >= oVehi.EndTime.AddMinutes(-10) AndAlso _DataHora <= oVehi.EndTime.AddMinutes(10) Then
                Return oVehi.EndKm
            End If

        Next

    End Function
    ''' <summary>
    ''' True as soon as one activity of the subdisc is driving; used by sweep two of
    ''' wf_FixNewSubdiskKms.
    ''' </summary>
    Private Shared Function SubDiskHasDrivingActivities(_subdisco As Dictionary.Analize_SubDiscoRecord) As Boolean
        For i As Integer = 0 To _subdisco.Activities.Count - 1
            If _subdisco.Activities(i).Activity = Dictionary.eActivitatInfo.Conduccio Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Guard in front of CrearDiscosSiguientesDias: it runs only when IndexDisco is below the disc
    ''' count passed in and the new subdisc's last activity is unknown or manual.
    ''' </summary>
    Private Shared Sub pIntentarCrearSubdiscDiaSeguent(ficheroConductor As FileCard, IndexDisco As Integer, Cantidad As Integer, newSubDisk As Dictionary.Analize_SubDiscoRecord, disco As Dictionary.Analize_DiscoRecord, ByRef ficheroAnalizado As AnalizeFileDC, IndexActivitat As Integer)
        If IndexDisco >= Cantidad Then Return
        If newSubDisk.Activities(newSubDisk.Activities.Count - 1).Activity <> Dictionary.eActivitatInfo.Desconeguda AndAlso
           Not newSubDisk.Activities(newSubDisk.Activities.Count - 1).IsManual Then Return
        CrearDiscosSiguientesDias(ficheroConductor, disco, ficheroAnalizado, newSubDisk, IndexDisco, IndexActivitat, Cantidad)
    End Sub

    ''' <summary>
    ''' Used on the last subdisc of a disc: if every activity after IndexActivitat has the card not
    ''' inserted, the subdisc is split there with CrearSubdisco and those trailing activities move
    ''' to the new subdisc. _Repetir becomes False once the split is attempted, even if
    ''' CrearSubdisco returned Nothing, telling the caller to stop; it stays True when an inserted
    ''' activity follows. The caller passes an index with at least one activity after it, which
    ''' oSeguentArray(0) relies on.
    ''' </summary>
    Private Shared Sub pCrearSubDiscSeguentAmbLesUltimesManuals(ficheroConductor As FileCard, ByRef ficheroAnalizado As AnalizeFileDC, ByRef disco As Dictionary.Analize_DiscoRecord, ByRef subdisco As Dictionary.Analize_SubDiscoRecord, IndexDisco As Integer, IndexSubDisco As Integer, IndexActivitat As Integer, Cantidad As Integer, CantidadSubdiscos As Integer, _FinalDia As Boolean, ByRef _Repetir As Boolean)
        Dim i As Integer
        Dim totesLesSevesAnterioresManuals As Boolean = True
        Dim newSubDisc As Dictionary.Analize_SubDiscoRecord
        _Repetir = True

        For i = IndexActivitat + 1 To subdisco.Activities.Count - 1
            If subdisco.Activities(i).CardState <> Dictionary.eCardState.NoInsertada Then
                totesLesSevesAnterioresManuals = False
                Exit For
            End If
        Next
        If totesLesSevesAnterioresManuals Then
            ' The trailing activities are copied before CrearSubdisco, which truncates subdisco to
            ' the activities before the split point.
            Dim oSeguentArray As New List(Of Dictionary.Analize_ActivityRecord)
            'Pasamoslas manuales a la nueva
            For j As Integer = IndexActivitat + 1 To subdisco.Activities.Count - 1
                oSeguentArray.Add(subdisco.Activities(j))
            Next

            newSubDisc = CrearSubdisco(ficheroAnalizado, disco, subdisco, IndexDisco, IndexSubDisco, IndexActivitat, CantidadSubdiscos)

            If newSubDisc IsNot Nothing Then
                ' An inverted range is repaired by ending the new subdisc at the last second of
                ' its begin day.
                If newSubDisc.BeginDate > newSubDisc.EndDate Then newSubDisc.f_EndDate = newSubDisc.BeginDate.Date.AddDays(1).AddSeconds(-1)

                ' The split activity lasts until the first moved activity starts; a split at 18:00
                ' with the next activity at 18:45 gives 45.
                newSubDisc.Activities(0).Durada = CInt((oSeguentArray(0).DateHour - newSubDisc.Activities(0).DateHour).TotalMinutes)
                For Each act In oSeguentArray
                    newSubDisc.Activities.Add(act)
                Next
                ' Only when called for the end of a day does the new subdisc get a chance to
                ' continue into the next disc.
                If _FinalDia Then
                    pIntentarCrearSubdiscDiaSeguent(ficheroConductor, IndexDisco, Cantidad, newSubDisc, disco, ficheroAnalizado, subdisco.Activities.Count - 1)
                End If

            End If

            _Repetir = False
        End If
    End Sub

    ''' <summary>
    ''' Two phases over the discs, then removal of a trailing unknown activity. The first trims a
    ''' disc that overlaps the next disc on the same date; the second splits subdiscs so that manual
    ''' or unknown activities at their end get subdiscs of their own, possibly adding subdiscs or
    ''' whole discs for following days. Disc and subdisc counts are taken before the loops, so items
    ''' appended meanwhile are not revisited.
    ''' </summary>
    Private Shared Sub wf_FixUnknownActivities(ficheroConductor As FileCard, ByRef ficheroAnalizado As AnalizeFileDC)
        Dim CantidadDiscos As Integer = ficheroAnalizado.Discos.Count
        Dim i As Integer
        Dim j, k As Integer

        Dim oDiscActual, oDiscAnterior As Dictionary.Analize_DiscoRecord
        Dim oSubDiscoActual As Dictionary.Analize_SubDiscoRecord
        Dim actInicio As Date
        For i = 1 To CantidadDiscos - 1
            oDiscAnterior = ficheroAnalizado.Discos(i - 1)
            oDiscActual = ficheroAnalizado.Discos(i)
            If oDiscAnterior.Subdiscos.Count <> 0 AndAlso oDiscActual.Subdiscos.Count <> 0 Then
                If ficheroAnalizado.Discos(i - 1).EndDate.Date = oDiscActual.BeginDate.Date Then
                    Dim FinSUbdisk As Date = oDiscAnterior.Subdiscos(oDiscAnterior.Subdiscos.Count - 1).EndDate
                    Dim NextInicio As Date = oDiscActual.Subdiscos(0).BeginDate
                    ' When the previous disc's last subdisc ends after the next disc begins, its
                    ' end is cut to the whole minute; if that equals the next begin it goes back
                    ' one more second, applied only while still after the subdisc's begin.
                    ' Example: end 09:30:45 and next begin 09:30:00 give 09:29:59 on both the
                    ' subdisc and the disc. Other overlaps are left unchanged.
                    If FinSUbdisk > NextInicio Then
                        'Posiblemente Averia...
                        FinSUbdisk = FinSUbdisk.AddSeconds(-FinSUbdisk.Second)
                        If FinSUbdisk = NextInicio Then
                            FinSUbdisk = FinSUbdisk.AddSeconds(-1)
                            If FinSUbdisk > oDiscAnterior.Subdiscos(oDiscAnterior.Subdiscos.Count - 1).BeginDate Then
                                oDiscAnterior.Subdiscos(oDiscAnterior.Subdiscos.Count - 1).f_EndDate = FinSUbdisk
                                oDiscAnterior.SetEndValues(FinSUbdisk, oDiscAnterior.EndKms)
                            End If
                        End If
                    End If
                End If
            End If
        Next
        For i = 0 To CantidadDiscos - 1
            oDiscActual = ficheroAnalizado.Discos(i)
            Dim CantidadSubdiscos As Integer = oDiscActual.m_SubDiscos.Count
            For j = 0 To CantidadSubdiscos - 1
                oSubDiscoActual = oDiscActual.Subdiscos(j)
                'Primera actividad del subDisco
                'Miramos si es manual antes que está acabando con cambio de tarjeta a desconocido
                If j < CantidadSubdiscos - 1 Then
                    If oSubDiscoActual.Activities.Count > 1 Then
                        If (oSubDiscoActual.Activities(oSubDiscoActual.Activities.Count - 1).Activity = Dictionary.eActivitatInfo.Desconeguda OrElse
                           oSubDiscoActual.Activities(oSubDiscoActual.Activities.Count - 1).IsManual) Then
                            Dim SoloDesconocidas As Boolean = True
                            For k1 = 0 To oSubDiscoActual.Activities.Count - 1
                                If Not oSubDiscoActual.Activities(k1).IsManual OrElse
                                   oSubDiscoActual.Activities(k1).Activity = Dictionary.eActivitatInfo.Desconeguda Then
                                    SoloDesconocidas = False
                                    Exit For
                                End If
                            Next
                            If Not SoloDesconocidas Then
                                ' Scans back from the second-to-last activity for the first one
                                ' that is non-manual or unknown; k+1 is then where the split
                                ' happens and the activities after it move to the new subdisc.
                                ' Example: non-manual A, manual M1, manual M2, unknown U stops at
                                ' A, splits at M1, and appends M2 and U after the new copy of M1.
                                For k = oSubDiscoActual.Activities.Count - 2 To 0 Step -1
                                    If Not oSubDiscoActual.Activities(k).IsManual OrElse
                                       oSubDiscoActual.Activities(k).Activity = Dictionary.eActivitatInfo.Desconeguda Then
                                        k = k + 1
                                        'fem el segon disc
                                        Dim newColActivities As New List(Of Dictionary.Analize_ActivityRecord)
                                        For iSecundari As Integer = k + 1 To oSubDiscoActual.Activities.Count - 1
                                            newColActivities.Add(oSubDiscoActual.Activities(iSecundari))
                                        Next
                                        ' Shortened by a minute before the split; CrearSubdisco
                                        ' then moves the end to one second before the new subdisc
                                        ' if they still overlap.
                                        oSubDiscoActual.f_EndDate = oSubDiscoActual.EndDate.AddMinutes(-1) 'ho retallem
                                        'fem el segon subdisc
                                        actInicio = ficheroAnalizado.Discos(i).m_SubDiscos(j + 1).BeginDate.AddSeconds(-1)

                                        Dim newSubDisc As Dictionary.Analize_SubDiscoRecord = CrearSubdisco(ficheroAnalizado, oDiscActual, oSubDiscoActual, i, j, k, CantidadSubdiscos)
                                        If newSubDisc Is Nothing Then Exit For
                                        If actInicio > newSubDisc.BeginDate Then
                                            If newSubDisc.EndDate <> actInicio Then
                                                newSubDisc.f_EndDate = actInicio
                                            End If
                                        End If
                                        ' The copied first activity gets the whole subdisc span as
                                        ' its duration before the moved activities are appended.
                                        newSubDisc.Activities(newSubDisc.Activities.Count - 1).Durada = CInt(DateAndTime.DateDiff(DateInterval.Minute, newSubDisc.BeginDate, newSubDisc.EndDate))
                                        For Each act In newColActivities
                                            newSubDisc.Activities.Add(act)
                                        Next

                                        Exit For
                                    End If
                                Next
                            End If
                        End If
                    End If
                ElseIf Not i = CantidadDiscos - 1 Then
                    ' Last subdisc of a disc other than the last disc: scanned for activities with
                    ' the card not inserted, when the subdisc holds more than one activity.
                    For k = 0 To oSubDiscoActual.Activities.Count - 1
                        If (oSubDiscoActual.Activities(k).CardState = Dictionary.eCardState.NoInsertada) AndAlso oSubDiscoActual.Activities.Count <> 1 Then
                            ' A not-inserted last activity gets its own subdisc, which may
                            ' continue into the next day; an earlier one goes to
                            ' pCrearSubDiscSeguentAmbLesUltimesManuals, which splits only when
                            ' every activity after it is also not inserted.
                            If k = oSubDiscoActual.Activities.Count - 1 Then
                                Dim newSubDisc As Dictionary.Analize_SubDiscoRecord = CrearSubdisco(ficheroAnalizado, oDiscActual, oSubDiscoActual, i, j, k, CantidadSubdiscos)
                                If newSubDisc IsNot Nothing Then
                                    If newSubDisc.BeginDate > newSubDisc.EndDate Then newSubDisc.f_EndDate = newSubDisc.BeginDate.Date.AddDays(1).AddSeconds(-1)

                                    pIntentarCrearSubdiscDiaSeguent(ficheroConductor, i, CantidadDiscos, newSubDisc, oDiscActual, ficheroAnalizado, k)
                                End If
                            Else
                                Dim _Repetir As Boolean = True
                                pCrearSubDiscSeguentAmbLesUltimesManuals(ficheroConductor, ficheroAnalizado, oDiscActual, oSubDiscoActual, i, j, k, CantidadDiscos, CantidadSubdiscos, True, _Repetir)
                                If Not _Repetir Then Exit For
                            End If
                        End If
                    Next
                End If
            Next
        Next
        'Miramos el ultimo cambio de tarjeta vacio, si está todavia, se puede quitar.
        RemoveLastUnknownActivity(ficheroConductor, ficheroAnalizado)
    End Sub
    ''' <summary>
    ''' Drops a trailing unknown activity from both the card data and the analysis.
    ''' </summary>
    Private Shared Sub RemoveLastUnknownActivity(ficheroConductor As FileCard, ByRef ficheroAnalizado As AnalizeFileDC)
        RemoveLastUnknownActivityFicheroConductor(ficheroConductor)
        RemoveLastUnknownActivityFicheroAnalizado(ficheroAnalizado)
    End Sub
    ''' <summary>
    ''' After SortAndSetActivityDuration, the last entry of the last activity day is removed if
    ''' unknown, and the day's backing array is resized to the new count so its length and Count
    ''' agree.
    ''' </summary>
    Private Shared Sub RemoveLastUnknownActivityFicheroConductor(ficheroConductor As FileCard)
        ficheroConductor.SortAndSetActivityDuration()
        If ficheroConductor.ActivityData.Items.Count = 0 Then Exit Sub

        Dim oLast As Dictionary.ActivityRecord
        Dim oLastSub As Dictionary.ActivityRecordInfo = Nothing

        oLast = ficheroConductor.ActivityData.Items(ficheroConductor.ActivityData.Items.Count - 1)
        If oLast.items.Count = 0 Then Exit Sub

        oLastSub = oLast.items(oLast.items.Count - 1)
        If oLastSub.Activitat = Dictionary.eActivitatInfo.Desconeguda Then
            oLast.items.RemoveLast()
            Array.Resize(oLast.items.m_items, oLast.items.Count)
        End If
    End Sub
    ''' <summary>
    ''' Empty trailing subdiscs are cleaned before the check so the subdisc examined has activities,
    ''' and the discs are sorted so "last" follows the collection's sort order. Removing the last
    ''' activity can empty its subdisc, hence the second clean-up.
    ''' </summary>
    Private Shared Sub RemoveLastUnknownActivityFicheroAnalizado(ByRef ficheroAnalizado As AnalizeFileDC)
        CleanEmptySubdisks(ficheroAnalizado)
        ficheroAnalizado.Discos.Sort()

        If ficheroAnalizado.Discos.Count = 0 Then Exit Sub

        Dim oLast As Dictionary.Analize_DiscoRecord
        Dim oSub As Dictionary.Analize_SubDiscoRecord
        Dim oLastSub As Dictionary.Analize_ActivityRecord = Nothing

        oLast = ficheroAnalizado.Discos(ficheroAnalizado.Discos.Count - 1)
        If oLast.Subdiscos.Count = 0 Then Exit Sub
        oSub = oLast.Subdiscos(oLast.Subdiscos.Count - 1)
        If oSub.Activities.Count = 0 Then Exit Sub
        oLastSub = oSub.Activities(oSub.Activities.Count - 1)

        If oLastSub.Activity = Dictionary.eActivitatInfo.Desconeguda Then
            oSub.Activities.RemoveLastItem()
        End If

        CleanEmptySubdisks(ficheroAnalizado)

    End Sub
    ''' <summary>
    ''' Removes the last subdisc of a disc when it has no activities; at most one per disc and call,
    ''' and empty subdiscs in other positions stay.
    ''' </summary>
    Private Shared Sub CleanEmptySubdisks(ByRef ficheroAnalizado As AnalizeFileDC)
        Dim oLast As Dictionary.Analize_DiscoRecord
        Dim oLastSub As Dictionary.Analize_SubDiscoRecord
        For i As Integer = 0 To ficheroAnalizado.Discos.Count - 1
            oLast = ficheroAnalizado.Discos(i)
            If oLast.Subdiscos.Count = 0 Then Continue For
            oLastSub = oLast.Subdiscos(oLast.Subdiscos.Count - 1)
            If oLastSub.Activities.Count = 0 Then
                oLast.Subdiscos.RemoveLast()
            End If
        Next
    End Sub
    ''' <summary>
    ''' Activity type of the first activity of the disc's first subdisc, or unknown when the disc
    ''' has no subdiscs or that subdisc has no activities.
    ''' </summary>
    Private Shared Function GetActivitatInfo(_disco As Dictionary.Analize_DiscoRecord) As DigitalTacho.FileTGD.Dictionary.eActivitatInfo
        If _disco.Subdiscos.Count = 0 Then Return Dictionary.eActivitatInfo.Desconeguda
        If _disco.Subdiscos(0).Activities.Count = 0 Then Return Dictionary.eActivitatInfo.Desconeguda
        Return _disco.Subdiscos(0).Activities(0).Activity
    End Function
    ''' <summary>
    ''' Moves the leading manual activities of _Seguent, one per recursion, to the end of _Anterior.
    ''' After each move _Anterior ends where _Seguent's next activity starts, or at _Seguent's end
    ''' when none is left, and _Seguent begins there. Returns False without changes when either is
    ''' Nothing or _Seguent does not start with a manual activity.
    ''' </summary>
    Private Shared Function pMoureActivitatsManuals(_Anterior As Dictionary.Analize_SubDiscoRecord, _Seguent As Dictionary.Analize_SubDiscoRecord) As Boolean
        If _Anterior Is Nothing OrElse _Seguent Is Nothing Then Return (False)
        If _Seguent.Activities.Count = 0 OrElse Not _Seguent.Activities(0).IsManual Then Return (False)

        _Anterior.Activities.Add(_Seguent.Activities(0))
        If _Seguent.Activities.Count > 1 Then
            _Anterior.f_EndDate = _Seguent.Activities(1).DateHour
        Else
            _Anterior.f_EndDate = _Seguent.EndDate
        End If
        _Seguent.f_BeginDate = _Anterior.EndDate
        _Seguent.Activities.RemoveFirstItem()
        If _Seguent.Activities.Count > 0 AndAlso _Seguent.Activities(0).IsManual Then
            pMoureActivitatsManuals(_Anterior, _Seguent)
        End If
        Return True
    End Function
    ''' <summary>
    ''' Continues a subdisc that ends a day into the following day. It first skips discs that begin
    ''' before the subdisc ends, within the initial disc count. If the next disc is on the next day,
    ''' a manual not-inserted filler from midnight becomes its first subdisc; if days are missing in
    ''' between, a disc covering each missing day is appended and the next disc gets a leading
    ''' filler from midnight.
    ''' </summary>
    Private Shared Sub CrearDiscosSiguientesDias(ficheroConductor As FileCard, disco As Dictionary.Analize_DiscoRecord, ByRef ficheroAnalizado As AnalizeFileDC, subdisco As Dictionary.Analize_SubDiscoRecord, i As Integer, k As Integer, _CantidadDiscosInicial As Integer)
        If i + 1 >= _CantidadDiscosInicial Then Exit Sub

        i = i + 1
        Dim DiskSegunet As Dictionary.Analize_DiscoRecord = ficheroAnalizado.Discos(i)
        While subdisco.EndDate > DiskSegunet.BeginDate
            i = i + 1
            If i >= _CantidadDiscosInicial Then Exit Sub
            DiskSegunet = ficheroAnalizado.Discos(i)
        End While

        Dim oSubDiscAnterior As Dictionary.Analize_SubDiscoRecord = Nothing
        Dim oSubDisc As Dictionary.Analize_SubDiscoRecord = Nothing
        Dim act As Dictionary.Analize_ActivityRecord

        Dim nouSubdisc As Dictionary.Analize_SubDiscoRecord
        Dim activitat As Dictionary.eActivitatInfo
        ' Next-day case: the filler activity repeats the type of the subdisc's last activity, solo
        ' and not inserted, starting at the next disc's midnight.
        If DiskSegunet.DateDay = disco.DateDay.AddDays(1) Then

            activitat = subdisco.Activities(subdisco.Activities.Count - 1).Activity
            act = Nothing

            'Create a new DiskRecord with a UnknownActivity
            act = New Dictionary.Analize_ActivityRecord(DiskSegunet.DateDay, activitat, Dictionary.eDrivingMode.Solitario, Dictionary.eCardState.NoInsertada, DigitalTacho.FileTGD.Dictionary.eCardSlotNumber.Unknown, True)

            ' For an unknown activity the filler covers midnight up to one second before the next
            ' disc's first subdisc; nothing is added when that subdisc already starts at midnight.
            ' Without subdiscs there, the current disc's last subdisc is used as the anchor
            ' instead. Example: first subdisc at 06:40 gives 00:00 to 06:39:59 with a duration of
            ' 400 minutes.
            If activitat = Dictionary.eActivitatInfo.Desconeguda Then
                oSubDisc = New Dictionary.Analize_SubDiscoRecord
                If DiskSegunet.Subdiscos.Count > 0 AndAlso DiskSegunet.DateDay = disco.DateDay.AddDays(1) Then
                    oSubDiscAnterior = DiskSegunet.Subdiscos(0)
                    If oSubDiscAnterior.BeginDate = oSubDiscAnterior.BeginDate.Date Then
                        Exit Sub
                    End If
                Else
                    oSubDiscAnterior = disco.Subdiscos(disco.Subdiscos.Count - 1)
                End If

                oSubDisc.f_BeginDate = oSubDiscAnterior.BeginDate.Date
                oSubDisc.f_EndDate = oSubDiscAnterior.BeginDate.AddSeconds(-1)
                act.Durada = CInt((oSubDiscAnterior.BeginDate - oSubDisc.BeginDate).TotalMinutes)
                oSubDisc.Activities.Add(act)
            Else
                If DiskSegunet.Subdiscos.Count > 0 Then
                    oSubDiscAnterior = DiskSegunet.Subdiscos(0)
                    oSubDisc = New Dictionary.Analize_SubDiscoRecord

                    oSubDisc.f_BeginDate = oSubDiscAnterior.BeginDate.Date
                    ' When the next disc starts with a manual activity, the leading manual
                    ' activities are pulled into the filler by pMoureActivitatsManuals, which also
                    ' sets the filler's end.
                    If oSubDiscAnterior.Activities.Count > 0 AndAlso oSubDiscAnterior.Activities(0).IsManual Then
                        act.Durada = CInt((oSubDiscAnterior.BeginDate - oSubDisc.BeginDate).TotalMinutes)
                        oSubDisc.Activities.Add(act)
                        pMoureActivitatsManuals(oSubDisc, oSubDiscAnterior)
                    Else
                        oSubDisc.f_EndDate = oSubDiscAnterior.BeginDate.AddSeconds(-1)
                        act.Durada = CInt((oSubDiscAnterior.BeginDate - oSubDisc.BeginDate).TotalMinutes)
                        oSubDisc.Activities.Add(act)
                    End If
                Else
                    ' A next disc without subdiscs gets a filler spanning the disc's own begin and
                    ' end, with a duration from midnight to that begin.
                    oSubDiscAnterior = disco.Subdiscos(disco.Subdiscos.Count - 1)
                    oSubDisc = New Dictionary.Analize_SubDiscoRecord
                    oSubDisc.f_BeginDate = DiskSegunet.BeginDate
                    oSubDisc.f_EndDate = DiskSegunet.EndDate

                    act.Durada = CInt((oSubDisc.BeginDate - DiskSegunet.BeginDate.Date).TotalMinutes)
                    oSubDisc.Activities.Add(act)

                End If
            End If
            ' The next disc then begins at midnight and the filler becomes its first subdisc; the
            ' old first subdisc is left out if moving manual activities emptied it.
            DiskSegunet.SetBeginDateTo00()

            Dim newColOfSubdisks As New Dictionary.Analize_SubDiscoRecordCollection
            newColOfSubdisks.Add(oSubDisc)
            Dim index0 = 0
            If DiskSegunet.Subdiscos.Count > 0 AndAlso DiskSegunet.Subdiscos(0).Activities.Count = 0 Then
                index0 = 1
            End If
            For Index As Integer = index0 To DiskSegunet.Subdiscos.Count - 1
                newColOfSubdisks.Add(DiskSegunet.Subdiscos(Index))
            Next

            DiskSegunet.Subdiscos = newColOfSubdisks
        ElseIf DiskSegunet.DateDay > disco.DateDay.AddDays(1) Then
            'necesitamos dias intermedios...
            activitat = subdisco.Activities(0).Activity
            ' Gap case: from the day after the current disc up to the day before the next disc,
            ' one disc per missing day is appended with kilometres 0. When the card has more than
            ' one entry for that day they become activities lasting until the next entry, the last
            ' until midnight; otherwise one activity of the carried type fills 1440 minutes.
            ' Example: discs on the 3rd and 6th give new discs for the 4th and 5th.
            Dim dayFaltante As Date = disco.DateDay

            act = Nothing
            Do
                dayFaltante = dayFaltante.AddDays(1)

                Dim colActivit As List(Of Dictionary.ActivityRecordInfo) = Nothing
                ' If several activity records share the date, the last one with more than one
                ' entry is used; the carried type follows the last copied entry.
                For iActi As Integer = 0 To ficheroConductor.ActivityData.Items.Count - 1
                    Dim actCoductor As Dictionary.ActivityRecord = ficheroConductor.ActivityData.Items(iActi)
                    If actCoductor.Time.Date = dayFaltante AndAlso actCoductor.items.Count > 1 Then
                        colActivit = New List(Of Dictionary.ActivityRecordInfo)
                        For ii As Integer = 0 To actCoductor.items.Count - 1
                            colActivit.Add(actCoductor.items(ii))
                        Next
                    End If
                Next

                'Create a new DiskRecord with a UnknownActivity
                nouSubdisc = New Dictionary.Analize_SubDiscoRecord
                nouSubdisc.f_BeginDate = dayFaltante
                nouSubdisc.f_BeginKms = 0
                nouSubdisc.f_EndDate = dayFaltante.Date.AddDays(1).AddSeconds(-1)
                nouSubdisc.f_EndKms = 0
                If colActivit Is Nothing Then
                    act = New Dictionary.Analize_ActivityRecord(dayFaltante, activitat, Dictionary.eDrivingMode.Solitario, Dictionary.eCardState.NoInsertada, Dictionary.eCardSlotNumber.Unknown, True)
                    act.Durada = 24 * 60
                    nouSubdisc.Activities.Add(act)
                Else
                    For j = 0 To colActivit.Count - 1
                        Dim actInfo As Dictionary.ActivityRecordInfo
                        actInfo = colActivit(j)

                        activitat = actInfo.Activitat
                        act = New Dictionary.Analize_ActivityRecord(dayFaltante.AddMinutes(actInfo.Minuts), actInfo.Activitat, Dictionary.eDrivingMode.Solitario, Dictionary.eCardState.NoInsertada, Dictionary.eCardSlotNumber.Unknown, True)
                        If j < colActivit.Count - 1 Then
                            act.Durada = colActivit(j + 1).Minuts - actInfo.Minuts
                        Else
                            act.Durada = (24 * 60) - actInfo.Minuts
                        End If
                        nouSubdisc.Activities.Add(act)
                    Next
                End If
                Dim disc As New Dictionary.Analize_DiscoRecord(dayFaltante, 0, Util.GetLastSecondOfDay(dayFaltante), 0, disco.Vehicle, disco.PresenceCounter, True)
                disc.Subdiscos.Add(nouSubdisc)
                ficheroAnalizado.Discos.Add(disc)
            Loop While dayFaltante < DiskSegunet.DateDay.AddDays(-1)
            ' The next disc gets a leading subdisc from midnight to one second before its first
            ' subdisc, with the carried activity type and a duration from midnight to the disc's
            ' begin, and its begin moves to midnight.
            If DiskSegunet.Subdiscos.Count > 0 Then
                If DiskSegunet.Subdiscos(0).BeginDate.TimeOfDay.TotalMinutes > 0 Then
                    oSubDiscAnterior = DiskSegunet.Subdiscos(0)
                    nouSubdisc = New Dictionary.Analize_SubDiscoRecord
                    nouSubdisc.f_BeginDate = oSubDiscAnterior.BeginDate.Date
                    nouSubdisc.f_BeginKms = 0
                    nouSubdisc.f_EndDate = oSubDiscAnterior.BeginDate.AddSeconds(-1)
                    nouSubdisc.f_EndKms = 0


                    act = New Dictionary.Analize_ActivityRecord(DiskSegunet.BeginDate.Date, activitat, Dictionary.eDrivingMode.Solitario, Dictionary.eCardState.NoInsertada, Dictionary.eCardSlotNumber.Unknown, True)
                    act.Durada = CInt((DiskSegunet.BeginDate - DiskSegunet.BeginDate.Date).TotalMinutes)
                    DiskSegunet.SetBeginDateTo00()

                    nouSubdisc.Activities.Add(act)
                    Dim newColOfSubdisks As New Dictionary.Analize_SubDiscoRecordCollection
                    newColOfSubdisks.Add(nouSubdisc)

                    For Index As Integer = 0 To DiskSegunet.Subdiscos.Count - 1
                        newColOfSubdisks.Add(DiskSegunet.Subdiscos(Index))
                    Next

                    DiskSegunet.Subdiscos = newColOfSubdisks
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Completes the newest disc when its end kilometres are -1: the end becomes the end of the
    ''' card's last activity entry, capped at 23:59 of the disc's begin day, with the card's last
    ''' place reading, and the disc stops being provisional. The last subdisc is closed likewise if
    ''' its end reading is -1, never below its begin reading. Example: last entry at minute 1200
    ''' lasting 90 minutes gives 21:30. Any exception abandons the correction silently.
    ''' </summary>
    Private Shared Sub wf_SetCorrectLastDay(ficheroConductor As FileCard, ficheroAnalizado As AnalizeFileDC)
        Try
            Dim oDisco As Dictionary.Analize_DiscoRecord
            oDisco = ficheroAnalizado.Discos(ficheroAnalizado.Discos.Count - 1)
            If oDisco.EndKms = -1 Then
                Dim oLast As Dictionary.PlaceRecord = ficheroConductor.Places.Items(ficheroConductor.Places.Items.Count - 1)
                Dim oLastActividad As Dictionary.ActivityRecord = ficheroConductor.ActivityData.Items(ficheroConductor.ActivityData.Items.Count - 1)
                Dim dataHora As DateTime
                dataHora = oLastActividad.Time
                dataHora = dataHora.AddMinutes(oLastActividad.items(oLastActividad.items.Count - 1).Minuts)
                dataHora = dataHora.AddMinutes(oLastActividad.items(oLastActividad.items.Count - 1).Durada)
                ' An end not later than the disc's begin is ignored.
                If dataHora > oDisco.BeginDate Then
                    Dim DataMax As Date = oDisco.BeginDate.Date.AddDays(1).AddMinutes(-1)
                    If dataHora < DataMax Then
                        DataMax = dataHora
                    End If

                    oDisco.SetEndValues(DataMax, oLast.Kms)
                    oDisco.SetProvisionalValue(False)

                    If oDisco.Subdiscos(oDisco.Subdiscos.Count - 1).EndKms = -1 Then
                        oDisco.Subdiscos(oDisco.Subdiscos.Count - 1).f_EndKms = oLast.Kms
                        oDisco.Subdiscos(oDisco.Subdiscos.Count - 1).f_EndDate = DataMax
                        If oDisco.Subdiscos(oDisco.Subdiscos.Count - 1).BeginKms > oDisco.Subdiscos(oDisco.Subdiscos.Count - 1).EndKms Then
                            oDisco.Subdiscos(oDisco.Subdiscos.Count - 1).f_EndKms = oDisco.Subdiscos(oDisco.Subdiscos.Count - 1).BeginKms
                        End If

                    End If
                End If
            End If
        Catch ex1 As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Repairs place kilometres in the card from the second place on. A reading above MAXIM_KMS is
    ''' replaced by the previous place's reading for an insertion, retyped to an operator-assumed
    ''' begin, or by the next place's reading for other places except the last, retyped to an
    ''' operator-assumed end. Then a non-insertion place with fewer kilometres than the insertion
    ''' before it lowers that insertion's reading to its own.
    ''' </summary>
    Private Shared Sub wf_CorregirKmsPlaces(ficheroConductor As FileCard)
        For i As Integer = 1 To ficheroConductor.Places.Items.Count - 1
            If ficheroConductor.Places.Items(i).Kms > Constants.MAXIM_KMS Then
                If ficheroConductor.Places.Items(i).IsCardInsertion Then
                    ficheroConductor.Places.Items(i).Kms = ficheroConductor.Places.Items(i - 1).Kms
                    ficheroConductor.Places.Items(i).TypeDailyWorkPeriod = Dictionary.eTypeDailyWorkPeriod.AssumedbyObratorBegin
                ElseIf i < ficheroConductor.Places.Items.Count - 1 Then
                    ficheroConductor.Places.Items(i).Kms = ficheroConductor.Places.Items(i + 1).Kms
                    ficheroConductor.Places.Items(i).TypeDailyWorkPeriod = Dictionary.eTypeDailyWorkPeriod.AssumedbyObratorEnd
                End If
            End If
            If ficheroConductor.Places.Items(i).Kms < ficheroConductor.Places.Items(i - 1).Kms AndAlso ficheroConductor.Places.Items(i - 1).IsCardInsertion AndAlso Not ficheroConductor.Places.Items(i).IsCardInsertion Then
                ficheroConductor.Places.Items(i - 1).Kms = ficheroConductor.Places.Items(i).Kms
            End If
        Next
    End Sub
    ''' <summary>
    ''' Variant working on a Places collection passed in: same pairing as wf_CorregirSubdiscos, but
    ''' non-insertion places before the first kept place are dropped instead of kept.
    ''' </summary>
    Private Shared Sub wf_CorregirSubdiscosX(ByRef _Places As Dictionary.Places)
        Dim newPlaces As New Dictionary.Places
        Dim oPl As Dictionary.PlaceRecord
        Dim kmsVehiculo As Dictionary.PlaceRecord
        For i As Integer = 0 To _Places.Items.Count - 1
            If _Places.Items(i).IsCardInsertion Then
                If newPlaces.Items.Count > 0 AndAlso newPlaces.Items(newPlaces.Items.Count - 1).IsCardInsertion Then
                    oPl = New Dictionary.PlaceRecord(_Places.Items(i).Time.AddMinutes(-1), _Places.Items(i).Kms, Dictionary.eTypeDailyWorkPeriod.AssumedByVUEnd, _Places.Items(i).Nation, _Places.Items(i).Region)
                    newPlaces.Items.Add(oPl)
                End If

                newPlaces.Items.Add(_Places.Items(i))
            ElseIf newPlaces.Items.Count > 0 Then
                kmsVehiculo = newPlaces.Items(newPlaces.Items.Count - 1)
                If Not kmsVehiculo.IsCardInsertion Then
                    oPl = New Dictionary.PlaceRecord(kmsVehiculo.Time.AddMinutes(1), kmsVehiculo.Kms, Dictionary.eTypeDailyWorkPeriod.AssumedByVUBegin, kmsVehiculo.Nation, kmsVehiculo.Region)
                    newPlaces.Items.Add(oPl)
                End If
                newPlaces.Items.Add(_Places.Items(i))
            End If
        Next
        _Places = newPlaces
    End Sub

    ''' <summary>
    ''' Rebuilds the card's Places list so insertions and non-insertions alternate. Between two
    ''' insertions an assumed end is added one minute before the second, with its reading; between
    ''' two non-insertions an assumed begin is added one minute after the first, with that place's
    ''' reading and location. Example: insertion 08:00, withdrawal 12:00, withdrawal 18:00 gains an
    ''' assumed begin at 12:01. The list is replaced, so place indexes taken before this call no
    ''' longer apply.
    ''' </summary>
    Private Shared Sub wf_CorregirSubdiscos(ByRef ficheroConductor As FileCard)
        Dim newPlaces As New Dictionary.Places
        Dim oPl As Dictionary.PlaceRecord
        Dim kmsVehiculo As Dictionary.PlaceRecord
        For i As Integer = 0 To ficheroConductor.Places.Items.Count - 1
            If ficheroConductor.Places.Items(i).IsCardInsertion Then
                'Tarjeta Insertada
                If newPlaces.Items.Count > 0 AndAlso newPlaces.Items(newPlaces.Items.Count - 1).IsCardInsertion Then
                    'Suponemos que faltan un salto entre dos subdiscos y ponemos el fin, si hay dos inicios seguidos
                    oPl = New Dictionary.PlaceRecord(ficheroConductor.Places.Items(i).Time.AddMinutes(-1), ficheroConductor.Places.Items(i).Kms, Dictionary.eTypeDailyWorkPeriod.AssumedByVUEnd, ficheroConductor.Places.Items(i).Nation, ficheroConductor.Places.Items(i).Region)
                    newPlaces.Items.Add(oPl)
                End If
                newPlaces.Items.Add(ficheroConductor.Places.Items(i))
            ElseIf newPlaces.Items.Count = 0 Then
                'Inicio de la lista
                newPlaces.Items.Add(ficheroConductor.Places.Items(i))
            Else
                'Tarjeta extraida o movimiento
                kmsVehiculo = newPlaces.Items(newPlaces.Items.Count - 1)
                If Not kmsVehiculo.IsCardInsertion Then
                    oPl = New Dictionary.PlaceRecord(kmsVehiculo.Time.AddMinutes(1), kmsVehiculo.Kms, Dictionary.eTypeDailyWorkPeriod.AssumedByVUBegin, kmsVehiculo.Nation, kmsVehiculo.Region)
                    newPlaces.Items.Add(oPl)
                End If
                newPlaces.Items.Add(ficheroConductor.Places.Items(i))
            End If
        Next
        ficheroConductor.Places = newPlaces
    End Sub
    ''' <summary>
    ''' Compacts places instead of filling gaps: of consecutive insertions the first is kept, of
    ''' consecutive non-insertions the last overwrites the earlier ones, and non-insertions before
    ''' the first kept place are dropped.
    ''' </summary>
    Private Shared Sub wf_CompactarSubdiscosX(ficheroConductor As FileCard)
        Dim newPlaces As New Dictionary.Places

        For i As Integer = 0 To ficheroConductor.Places.Items.Count - 1
            If ficheroConductor.Places.Items(i).IsCardInsertion Then
                If newPlaces.Items.Count > 0 AndAlso newPlaces.Items(newPlaces.Items.Count - 1).IsCardInsertion Then 'Doble insercion
                    Continue For
                End If
                newPlaces.Items.Add(ficheroConductor.Places.Items(i))
            ElseIf newPlaces.Items.Count > 0 Then
                If newPlaces.Items(newPlaces.Items.Count - 1).IsCardInsertion Then
                    newPlaces.Items.Add(ficheroConductor.Places.Items(i))
                Else
                    newPlaces.Items(newPlaces.Items.Count - 1) = ficheroConductor.Places.Items(i)
                End If
            End If
        Next
        ficheroConductor.Places = newPlaces
    End Sub

    ''' <summary>
    ''' Builds a disc's subdiscs from its temporary activities in two passes. The first marks where
    ''' a subdisc starts: the first activity, a change of card slot, a card insertion at least a
    ''' minute after a not-inserted activity, or a switch from manual to non-manual when the next
    ''' activity is in another slot. The second groups the activities dated on the disc's day; the
    ''' last subdisc may then stretch to the disc end, and subdiscs of at most one minute are
    ''' merged.
    ''' </summary>
    Private Shared Sub wf_GeneraPLCX(ficheroConductor As FileCard, ByRef disco As Dictionary.Analize_DiscoRecord, _DiscoSiguiente As Dictionary.Analize_DiscoRecord)
        Dim oEstatTargetaAnterior As Dictionary.eCardSlotNumber

        disco.m_SubDiscos = New Dictionary.Analize_SubDiscoRecordCollection
        Dim pLastAct As Dictionary.Analize_TempActivityRecord
        Dim ArrAct As Dictionary.Analize_TempActivityRecordCollection = disco.m_TemporalActivities
        ' A disc with no temporary activities is left with an empty subdisc collection, which
        ' wf_GeneraPLC_PlaceKm detects and skips.
        If ArrAct.Count = 0 Then Exit Sub

        For iAct As Integer = 0 To ArrAct.Count - 1
            Dim pAct As Dictionary.Analize_TempActivityRecord = ArrAct(iAct)
            If iAct = 0 Then
                pAct.f_StartNewDisk = True
                oEstatTargetaAnterior = ArrAct(0).m_CardSlotNumber
            Else
                pAct.f_StartNewDisk = False
                If oEstatTargetaAnterior <> pAct.m_CardSlotNumber Then
                    pAct.f_StartNewDisk = True
                    oEstatTargetaAnterior = pAct.m_CardSlotNumber
                Else
                    pLastAct = ArrAct(iAct - 1)
                    If pAct.m_EstatTarjeta = Dictionary.eCardState.Insertada AndAlso pLastAct.m_EstatTarjeta = Dictionary.eCardState.NoInsertada Then
                        If (pAct.m_DateHour - pLastAct.m_DateHour).TotalMinutes >= 1 Then
                            pAct.f_StartNewDisk = True
                        End If
                    ElseIf pAct.m_IsManual <> pLastAct.m_IsManual AndAlso Not pAct.m_IsManual AndAlso iAct < ArrAct.Count - 1 AndAlso pAct.m_CardSlotNumber <> ArrAct(iAct + 1).m_CardSlotNumber Then
                        pAct.f_StartNewDisk = True
                    End If

                End If

            End If
        Next

        Dim oSub As New Dictionary.Analize_SubDiscoRecord
        Dim LastAct As Dictionary.Analize_TempActivityRecord = Nothing
        Dim AnteriorAct As Dictionary.Analize_TempActivityRecord = Nothing
        ' Activities dated on another day are not grouped, but they still become LastAct for the
        ' activity after them.
        For iAct As Integer = 0 To ArrAct.Count - 1
            LastAct = AnteriorAct
            AnteriorAct = ArrAct(iAct)
            If AnteriorAct.m_DateHour.Date = disco.DateDay.Date Then
                If AnteriorAct.f_StartNewDisk Then
                    ' If the activity before the start was manual, the closed subdisc ends one
                    ' second before the start's minute. It is added before the insertion check
                    ' below, which can still move its end later because the collection holds the
                    ' same object. Example: previous inserted activity at 09:10 and next start at
                    ' 09:40:20 give an end of 09:39:00.
                    If oSub.Activities.Count > 0 Then
                        If Not LastAct Is Nothing AndAlso LastAct.m_IsManual Then
                            oSub.f_EndDate = AnteriorAct.m_DateHour.AddSeconds(-(AnteriorAct.m_DateHour.Second + 1))
                        End If
                        disco.Subdiscos.Add(oSub)
                    End If
                    If Not LastAct Is Nothing AndAlso LastAct.m_EstatTarjeta = Dictionary.eCardState.Insertada Then
                        Dim dataLlimit = AnteriorAct.m_DateHour.AddSeconds(-AnteriorAct.m_DateHour.Second).AddMinutes(-1)
                        If dataLlimit > oSub.EndDate Then
                            oSub.f_EndDate = dataLlimit
                        End If
                    End If
                    oSub = New Dictionary.Analize_SubDiscoRecord
                    oSub.m_CardSlotNumber = AnteriorAct.m_CardSlotNumber
                    oSub.f_BeginDate = AnteriorAct.m_DateHour
                End If
                ' Each grouped activity moves the subdisc's end to its own start minute, so the
                ' end trails the latest activity until the next step extends it.
                oSub.f_EndDate = AnteriorAct.m_DateHour.AddSeconds(-AnteriorAct.m_DateHour.Second)
                wf_GeneraPLCX_AddAct(oSub, AnteriorAct)
            End If
        Next
        oSub.f_EndDate = oSub.f_EndDate.AddSeconds(-oSub.f_EndDate.Second)
        If oSub.Activities.Count > 0 Then
            ' The final subdisc is stretched to the disc end unless the next disc's first
            ' temporary activity begins before that end's minute, in which case its end stays at
            ' the last activity.
            If disco.EndDate > oSub.f_EndDate Then
                If Not _DiscoSiguiente Is Nothing AndAlso _DiscoSiguiente.m_TemporalActivities.Count <> 0 Then
                    If disco.EndDate.AddSeconds(-disco.EndDate.Second) > _DiscoSiguiente.m_TemporalActivities(0).m_DateHour Then
                        ' Res
                    Else
                        oSub.f_EndDate = disco.EndDate
                    End If
                Else
                    oSub.f_EndDate = disco.EndDate
                End If
            End If
            ' A first subdisc still holding Date's default begin takes the disc's begin.
            If disco.Subdiscos.Count = 0 AndAlso oSub.BeginDate = Nothing Then
                oSub.f_BeginDate = disco.BeginDate
            End If
            disco.Subdiscos.Add(oSub)
        End If

        ' A last activity within one minute of its subdisco's end is moved onto that end's minute,
        ' with seconds dropped: a rest from 15:30 in a subdisco ending at 15:30:59 stays at 15:30.
        For i As Integer = 0 To disco.Subdiscos.Count - 1
            oSub = disco.Subdiscos(i)
            If oSub.Activities.Count > 0 Then
                Dim oLastActivity As Dictionary.Analize_ActivityRecord = oSub.Activities(oSub.Activities.Count - 1)
                Dim dif As TimeSpan = oSub.EndDate - oLastActivity.DateHour
                If dif.TotalMinutes <= 1 Then
                    oLastActivity.m_DateHour = oSub.EndDate.AddSeconds(-oSub.EndDate.Second)
                End If
            End If
        Next
        ' Subdiscs of one minute or less are not kept: their activities go to the previously kept
        ' subdisc, or are dropped when none was kept yet. Example: a subdisc from 12:00 to 12:01
        ' is merged into the one before it.
        Dim newCol As Dictionary.Analize_SubDiscoRecordCollection = New Dictionary.Analize_SubDiscoRecordCollection
        Dim dif2 As TimeSpan
        For i As Integer = 0 To disco.Subdiscos.Count - 1
            dif2 = disco.Subdiscos(i).EndDate - disco.Subdiscos(i).BeginDate
            If dif2.TotalMinutes <= 1 Then
                'Disco menor de un minut que acumula activitats
                If newCol.Count > 0 Then
                    For j As Integer = 0 To disco.Subdiscos(i).Activities.Count - 1
                        newCol(newCol.Count - 1).Activities.Add(disco.Subdiscos(i).Activities(j))
                    Next
                End If
            Else
                newCol.Add(disco.Subdiscos(i))
            End If
        Next
        disco.Subdiscos = newCol
    End Sub

    ''' <summary>
    ''' Copies a temporary activity into a subdisc as an Analize_ActivityRecord, keeping its time,
    ''' type, driving mode, card state, slot and manual flag.
    ''' </summary>
    Private Shared Sub wf_GeneraPLCX_AddAct(subdisk As Dictionary.Analize_SubDiscoRecord, p_act As Dictionary.Analize_TempActivityRecord)
        Dim act As New Dictionary.Analize_ActivityRecord(p_act.m_DateHour, p_act.m_Activity, p_act.m_RegimConduccio, p_act.m_EstatTarjeta, p_act.m_CardSlotNumber, p_act.m_IsManual)
        subdisk.Activities.Add(act)
    End Sub

    ''' <summary>
    ''' Sets the kilometres and place indexes of a disc's subdiscs. Subdiscs with any non-manual
    ''' activity start with -1 on both sides, which marks them unknown for the later steps; then
    ''' card places, the disc's own readings, vehicles-used records and neighbouring subdiscs fill
    ''' in what they can, in that order.
    ''' </summary>
    Private Shared Sub wf_GeneraPLC_PlaceKm(ficheroConductor As FileCard, disco As Dictionary.Analize_DiscoRecord)
        If disco.Subdiscos Is Nothing Then Return
        If disco.Subdiscos.Count = 0 Then Return

        For i As Integer = 0 To disco.Subdiscos.Count - 1
            Dim oSubdisc As Dictionary.Analize_SubDiscoRecord
            oSubdisc = disco.Subdiscos(i)
            oSubdisc.m_BeginIndexPlace = -1
            oSubdisc.m_EndIndexPlace = -1
            ' The local flag ends True only when every activity of the subdisc is manual; such
            ' subdiscs keep the readings they already had.
            Dim AnyActivityCardSlotNumber As Boolean = True
            For iAct As Integer = 0 To oSubdisc.Activities.Count - 1
                If Not oSubdisc.Activities(iAct).IsManual Then
                    AnyActivityCardSlotNumber = False
                    Exit For
                End If
            Next

            If Not AnyActivityCardSlotNumber Then
                oSubdisc.f_BeginKms = -1
                oSubdisc.f_EndKms = -1
            End If
        Next
        If ficheroConductor.Places.Items.Count > 0 Then
            wf_GeneraPLC_PlaceKmX(ficheroConductor, disco)
        End If

        Dim subdisco As Dictionary.Analize_SubDiscoRecord

        Dim SubDiscoSenseInformacio = False
        subdisco = disco.Subdiscos(0)
        ' A first subdisc starting within three minutes of the disc begin takes the disc's begin
        ' reading and sets the flag used by the chaining below.
        If wf_GetDiffMinutes(subdisco.BeginDate, disco.BeginDate) <= fMargeMinutsPlace Then
            subdisco.f_BeginKms = disco.BeginKms
            SubDiscoSenseInformacio = True
        End If
        subdisco = disco.Subdiscos(disco.Subdiscos.Count - 1)
        ' For a complete disc the last subdisc takes the disc's end reading when it ends within
        ' three minutes of the disc end, or when its end reading is below both its own begin and
        ' the disc begin. The chaining flag survives only if that subdisc's begin then exceeds its
        ' end and is lowered to it; every other outcome clears the flag.
        If Not disco.DiskIncompleted Then
            If wf_GetDiffMinutes(subdisco.EndDate, disco.EndDate) <= fMargeMinutsPlace OrElse (subdisco.EndKms < subdisco.BeginKms AndAlso subdisco.EndKms < disco.BeginKms) Then
                subdisco.f_EndKms = disco.EndKms
                If (subdisco.BeginKms > subdisco.EndKms) Then
                    subdisco.f_BeginKms = subdisco.EndKms
                Else
                    SubDiscoSenseInformacio = False
                End If
            Else
                SubDiscoSenseInformacio = False
            End If
        Else
            SubDiscoSenseInformacio = False
        End If
        Dim iLast As Integer
        Dim oActual As Dictionary.Analize_SubDiscoRecord
        Dim oAnterior As Dictionary.Analize_SubDiscoRecord

        ' Chaining: with the flag set and more than one subdisc, missing readings are taken from
        ' the neighbour, so a middle subdisc without readings starts at the previous end and
        ' covers zero kilometres.
        If SubDiscoSenseInformacio AndAlso disco.Subdiscos.Count > 1 Then
            iLast = disco.Subdiscos.Count - 1
            'Ponemos el inicio y final de cada subidisco así
            If disco.Subdiscos(0).EndKms = -1 Then
                disco.Subdiscos(0).f_EndKms = disco.Subdiscos(0).BeginKms
            End If
            If disco.Subdiscos(iLast).BeginKms = -1 Then
                disco.Subdiscos(iLast).f_BeginKms = disco.Subdiscos(iLast).EndKms
            End If
            For i = 1 To iLast - 1
                oActual = disco.Subdiscos(i)
                oAnterior = disco.Subdiscos(i - 1)
                If oActual.BeginKms = -1 AndAlso oActual.EndKms = -1 Then
                    oActual.f_BeginKms = oAnterior.EndKms
                    oActual.f_EndKms = oActual.BeginKms
                ElseIf oActual.BeginKms = -1 AndAlso oActual.EndKms <> -1 Then
                    oActual.f_BeginKms = oAnterior.EndKms
                ElseIf oActual.BeginKms <> -1 AndAlso oActual.EndKms = -1 Then
                    oActual.f_EndKms = oActual.BeginKms

                End If
            Next
        End If

        ' Two subdiscs with only the outer readings known: a vehicles-used record with exactly
        ' those begin and end kilometres gives the whole distance to the first subdisc and leaves
        ' the second at zero distance.
        If disco.Subdiscos.Count = 2 AndAlso disco.Subdiscos(0).BeginKms > 0 AndAlso disco.Subdiscos(1).EndKms > 0 AndAlso disco.Subdiscos(0).EndKms = -1 AndAlso disco.Subdiscos(1).BeginKms = -1 AndAlso ficheroConductor.VehiclesUsed.Items.Count > 0 Then
            For i As Integer = 0 To ficheroConductor.VehiclesUsed.Items.Count - 1

                If ficheroConductor.VehiclesUsed.Items(i).BeginKm = disco.Subdiscos(0).BeginKms AndAlso ficheroConductor.VehiclesUsed.Items(i).EndKm = disco.Subdiscos(1).EndKms Then
                    disco.Subdiscos(0).f_EndKms = disco.Subdiscos(1).EndKms
                    disco.Subdiscos(1).f_BeginKms = disco.Subdiscos(1).EndKms
                    Exit For

                End If
            Next
        End If

        ' A subdisc still missing a reading takes it from a vehicles-used record whose begin and
        ' end both lie less than a minute from the subdisc's begin and end; only the missing sides
        ' are filled.
        For isubdisc = 0 To disco.Subdiscos.Count - 1
            If disco.Subdiscos(isubdisc).BeginKms = -1 OrElse disco.Subdiscos(isubdisc).EndKms = -1 Then
                For i As Integer = 0 To ficheroConductor.VehiclesUsed.Items.Count - 1
                    Dim FirtsOk As Boolean = False
                    Dim LastOk As Boolean = False
                    If ficheroConductor.VehiclesUsed.Items(i).BeginTime > disco.Subdiscos(isubdisc).BeginDate Then
                        FirtsOk = wf_GetDiffMinutes(ficheroConductor.VehiclesUsed.Items(i).BeginTime, disco.Subdiscos(isubdisc).BeginDate) < 1
                    Else
                        FirtsOk = wf_GetDiffMinutes(disco.Subdiscos(isubdisc).BeginDate, ficheroConductor.VehiclesUsed.Items(i).BeginTime) < 1
                    End If
                    If ficheroConductor.VehiclesUsed.Items(i).EndTime > disco.Subdiscos(isubdisc).EndDate Then
                        LastOk = wf_GetDiffMinutes(ficheroConductor.VehiclesUsed.Items(i).EndTime, disco.Subdiscos(isubdisc).EndDate) < 1
                    Else
                        LastOk = wf_GetDiffMinutes(disco.Subdiscos(isubdisc).EndDate, ficheroConductor.VehiclesUsed.Items(i).EndTime) < 1
                    End If
                    If FirtsOk AndAlso LastOk Then
                        If disco.Subdiscos(isubdisc).BeginKms = -1 Then
                            disco.Subdiscos(isubdisc).f_BeginKms = ficheroConductor.VehiclesUsed.Items(i).BeginKm
                        End If
                        If disco.Subdiscos(isubdisc).EndKms <> -1 Then
                            Exit For

                        Else
                            disco.Subdiscos(isubdisc).f_EndKms = ficheroConductor.VehiclesUsed.Items(i).EndKm
                            Exit For
                        End If
                    End If
                Next
            End If

        Next

        ' First subdisc with only a begin and second with nothing: a vehicles-used record matching
        ' the disc's begin and end within a minute supplies the end reading. With two subdiscs it
        ' goes to the first's end and both sides of the second. With more, a scan from the last
        ' subdisc backwards lowers the candidate to the smallest known reading until it meets an
        ' unknown side, then fills unknown readings backwards from there until a known one stops
        ' it.
        If disco.Subdiscos.Count >= 2 AndAlso disco.Subdiscos(0).BeginKms > 0 AndAlso disco.Subdiscos(0).EndKms = -1 AndAlso disco.Subdiscos(1).BeginKms = -1 AndAlso disco.Subdiscos(1).EndKms = -1 Then
            'Si no hay final del disco kms final, buscaremos si en el coductor hay algo para poder utilizar
            Dim oVehiculos As Dictionary.VehiclesUsed
            oVehiculos = ficheroConductor.VehiclesUsed
            Dim kmsFinal As Integer
            Dim posLugar As Integer
            For i As Integer = 0 To oVehiculos.Items.Count - 1
                Dim FirtsOk As Boolean = False
                Dim LastOk As Boolean = False
                If oVehiculos.Items(i).BeginTime > disco.BeginDate Then
                    FirtsOk = wf_GetDiffMinutes(oVehiculos.Items(i).BeginTime, disco.BeginDate) < 1
                Else
                    FirtsOk = wf_GetDiffMinutes(disco.BeginDate, oVehiculos.Items(i).BeginTime) < 1
                End If
                If oVehiculos.Items(i).EndTime > disco.EndDate Then
                    LastOk = wf_GetDiffMinutes(oVehiculos.Items(i).EndTime, disco.EndDate) < 1
                Else
                    LastOk = wf_GetDiffMinutes(disco.EndDate, oVehiculos.Items(i).EndTime) < 1
                End If

                If FirtsOk Then
                    If LastOk Then
                        If disco.Subdiscos.Count > 2 Then
                            kmsFinal = oVehiculos.Items(i).EndKm
                            posLugar = -1

                            For iVehi As Integer = disco.Subdiscos.Count - 1 To 0 Step -1
                                If disco.Subdiscos(iVehi).EndKms = -1 Then
                                    posLugar = iVehi
                                    Exit For
                                ElseIf disco.Subdiscos(iVehi).EndKms < kmsFinal Then
                                    kmsFinal = disco.Subdiscos(iVehi).EndKms
                                End If
                                If disco.Subdiscos(iVehi).BeginKms = -1 Then
                                    posLugar = iVehi
                                    Exit For
                                ElseIf disco.Subdiscos(iVehi).BeginKms < kmsFinal Then
                                    kmsFinal = disco.Subdiscos(iVehi).BeginKms
                                End If

                            Next
                            If posLugar > -1 Then
                                For iVehi = posLugar To 0 Step -1
                                    If disco.Subdiscos(iVehi).EndKms <> -1 Then
                                        Exit For
                                    End If
                                    disco.Subdiscos(iVehi).f_EndKms = kmsFinal
                                    If disco.Subdiscos(iVehi).BeginKms <> -1 Then
                                        Exit For
                                    End If
                                    disco.Subdiscos(iVehi).f_BeginKms = kmsFinal

                                Next
                            End If
                        Else
                            disco.Subdiscos(0).f_EndKms = oVehiculos.Items(i).EndKm
                            disco.Subdiscos(1).f_BeginKms = oVehiculos.Items(i).EndKm
                            disco.Subdiscos(1).f_EndKms = oVehiculos.Items(i).EndKm
                        End If
                        Exit For
                    End If

                End If

            Next

        End If

        ' Two subdiscs with identical non-negative readings: the second is made zero-distance at
        ' the first's end.
        If disco.Subdiscos.Count = 2 AndAlso disco.Subdiscos(0).BeginKms >= 0 _
            AndAlso disco.Subdiscos(0).EndKms >= 0 AndAlso disco.Subdiscos(0).BeginKms = disco.Subdiscos(1).BeginKms AndAlso disco.Subdiscos(0).EndKms = disco.Subdiscos(1).EndKms Then
            'Subdiscos con activitats desconegudes
            disco.Subdiscos(1).f_BeginKms = disco.Subdiscos(0).EndKms
            disco.Subdiscos(1).f_EndKms = disco.Subdiscos(0).EndKms

        End If
    End Sub

    ''' <summary>
    ''' Matches each subdisc to card places. The begin place is looked up at the subdisc's begin, or
    ''' else inherited, with its reading, from the nearest earlier subdisc that has an end place.
    ''' The end place is looked up at the subdisc's end, or at the start of a final manual rest when
    ''' that comes earlier; a subdisc ending at 23:59 without an end place reuses its begin place.
    ''' The readings are then pulled inside the disc's range.
    ''' </summary>
    Private Shared Sub wf_GeneraPLC_PlaceKmX(ficheroConductor As FileCard, oDisco As Dictionary.Analize_DiscoRecord)
        Dim indexlugares As Integer
        Dim oLugar As Dictionary.PlaceRecord
        Dim oSubdiscoAnterior As Dictionary.Analize_SubDiscoRecord = Nothing
        For i As Integer = 0 To oDisco.Subdiscos.Count - 1

            Dim oSubdisco As Dictionary.Analize_SubDiscoRecord = oDisco.Subdiscos(i)
            Dim oSubdiscoFinal As Date = oSubdisco.EndDate
            ' Example: a subdisc ending 22:00 whose last activity is a manual rest from 18:30
            ' looks for its end place at 18:30.
            If oSubdisco.Activities.Count > 0 AndAlso oSubdisco.Activities(oSubdisco.Activities.Count - 1).Activity = Dictionary.eActivitatInfo.Pausa_Descans AndAlso
                oSubdisco.Activities(oSubdisco.Activities.Count - 1).IsManual AndAlso
                oSubdiscoFinal > oSubdisco.Activities(oSubdisco.Activities.Count - 1).DateHour Then
                oSubdiscoFinal = oSubdisco.Activities(oSubdisco.Activities.Count - 1).DateHour
            End If

            indexlugares = wf_GetIndexPlace(ficheroConductor, oDisco.BeginKms, oSubdisco.BeginDate, True, oSubdisco.AnyActivityCardSlotNumber)
            If indexlugares >= 0 Then
                oLugar = ficheroConductor.Places.Items(indexlugares)
                oSubdisco.m_BeginIndexPlace = indexlugares
                oSubdisco.f_BeginKms = oLugar.Kms

            ElseIf i > 0 Then
                'buscamos el lugar del anterior subdisco
                For isubdisc As Integer = i - 1 To 0 Step -1
                    oSubdiscoAnterior = oDisco.Subdiscos(isubdisc)
                    If oSubdiscoAnterior.m_EndIndexPlace >= 0 Then
                        oSubdisco.m_BeginIndexPlace = oSubdiscoAnterior.m_EndIndexPlace
                        oSubdisco.f_BeginKms = oSubdiscoAnterior.EndKms
                        Exit For
                    End If
                Next
            End If
            indexlugares = wf_GetIndexPlace(ficheroConductor, oDisco.EndKms, oSubdiscoFinal, False, oSubdisco.AnyActivityCardSlotNumber)
            If indexlugares >= 0 Then
                oLugar = ficheroConductor.Places.Items(indexlugares)
                oSubdisco.m_EndIndexPlace = indexlugares
                oSubdisco.f_EndKms = oLugar.Kms
            Else
                If oSubdisco.EndDate.Hour = 23 Then
                    If oSubdisco.EndDate.Minute = 59 Then
                        oSubdisco.m_EndIndexPlace = oSubdisco.m_BeginIndexPlace
                        oSubdisco.f_EndKms = oSubdisco.BeginKms
                    End If
                End If

            End If
            ' A begin below the previous subdisc's end, when that end lies inside the disc's
            ' range, is raised to it so readings do not go backwards.
            If i > 0 AndAlso oSubdisco.BeginKms < oDisco.Subdiscos(i - 1).EndKms AndAlso oDisco.BeginKms <= oDisco.Subdiscos(i - 1).EndKms AndAlso oDisco.EndKms >= oDisco.Subdiscos(i - 1).EndKms Then
                oSubdisco.f_BeginKms = oDisco.Subdiscos(i - 1).EndKms
            End If
            ' With both places found and the begin above the end, the begin is lowered to the end
            ' when the end lies inside the disc's range.
            If oSubdisco.m_BeginIndexPlace > -1 AndAlso oSubdisco.m_EndIndexPlace > -1 AndAlso oSubdisco.BeginKms > oSubdisco.EndKms _
                AndAlso oDisco.BeginKms <= oSubdisco.EndKms AndAlso oDisco.EndKms >= oSubdisco.EndKms Then
                oSubdisco.f_BeginKms = oSubdisco.EndKms
            End If
            ' A begin taken from a place but outside the disc's range is reset to the disc's
            ' begin; below, an end outside the range is reset to the disc's end in both
            ' directions.
            If oSubdisco.m_BeginIndexPlace > -1 Then
                If oSubdisco.BeginKms < oDisco.BeginKms Then
                    oSubdisco.f_BeginKms = oDisco.BeginKms
                End If
                If oSubdisco.BeginKms > oDisco.EndKms Then
                    oSubdisco.f_BeginKms = oDisco.BeginKms
                End If
            End If
            If oSubdisco.m_EndIndexPlace > -1 Then
                If oSubdisco.EndKms > oDisco.EndKms Then
                    oSubdisco.f_EndKms = oDisco.EndKms
                End If
                If oSubdisco.EndKms < oDisco.BeginKms Then
                    oSubdisco.f_EndKms = oDisco.EndKms
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Extracts date, accuracy and coordinates for one accumulated-driving record: the record's own
    ''' time and zeros by default, replaced by the GNSS place record's time and accuracy when
    ''' present, and by its coordinates when those exist.
    ''' </summary>
    Private Shared Sub wf_SetGNSSChargeDataItem(_Item As Dictionary.GNSSAccumulatedDrivingRecord, ByRef _Date As Date, ByRef _Accuracy As Byte, ByRef _Latitude As Integer, ByRef _Longitude As Integer)
        With _Item

            _Date = .Time
            _Accuracy = 0
            _Latitude = 0
            _Longitude = 0

            If .GNSSPlaceRecord Is Nothing = False Then
                _Date = .GNSSPlaceRecord.Time
                _Accuracy = .GNSSPlaceRecord.GNSSAccuracy

                If .GNSSPlaceRecord.GeoCoodinates IsNot Nothing Then
                    _Latitude = .GNSSPlaceRecord.GeoCoodinates.Latitude
                    _Longitude = .GNSSPlaceRecord.GeoCoodinates.Longitude
                End If
            End If

        End With
    End Sub
    ''' <summary>
    ''' Hands the card's accumulated-driving GNSS records to subdiscs in one pass, taking records
    ''' from the front of a queue while walking discs and subdiscs in their current order. A record
    ''' dated after the current subdisc's end waits for the next subdisc; a record dated before or
    ''' within it is attached to the current subdisc. The pass relies on both lists running forward
    ''' in time; records later than the last subdisc's end are not attached.
    ''' </summary>
    Private Shared Sub wf_SetGNSS(ficheroConductor As FileCard, ByRef ficheroAnalizado As AnalizeFileDC)
        If ficheroConductor Is Nothing = False Then
            If ficheroConductor.GNSSPlaces Is Nothing = False Then
                If ficheroConductor.GNSSPlaces.Items Is Nothing = False Then
                    If ficheroConductor.GNSSPlaces.Items.Count > 0 Then
                        Dim TmpQueue As New List(Of Dictionary.GNSSAccumulatedDrivingRecord)
                        For Each r In ficheroConductor.GNSSPlaces.Items
                            TmpQueue.Add(r)
                        Next

                        '*** Vars ***
                        Dim _GNSSDate As Date = Constants.DateNull
                        Dim _GNSSAccuracy As Byte = 0
                        Dim _GNSSLatitude As Integer = 0
                        Dim _GNSSLongitude As Integer = 0

                        For id = 0 To ficheroAnalizado.Discos.Count - 1
                            If TmpQueue.Count = 0 Then Exit For

                            For sd = 0 To ficheroAnalizado.Discos(id).Subdiscos.Count - 1
                                If TmpQueue.Count = 0 Then Exit For


                                Dim _Subdik As Dictionary.Analize_SubDiscoRecord = ficheroAnalizado.Discos(id).Subdiscos(sd)

                                Do While TmpQueue.Count <> 0

                                    Try
                                        '*** Recupera la 1a posicio ***
                                        Dim _Item = TmpQueue.Item(0)
                                        '*** Actualitza les Vars ***
                                        wf_SetGNSSChargeDataItem(_Item, _GNSSDate, _GNSSAccuracy, _GNSSLatitude, _GNSSLongitude)

                                        '*** Compara *** 

                                        'Sortim si no compleix pq queda fora del rang
                                        If _GNSSDate > _Subdik.EndDate Then
                                            Exit Do
                                        End If

                                        If _GNSSDate < _Subdik.BeginDate = True Then
                                            _Subdik.GNSS.Add(New Dictionary.Analize_GNSSRecord(_Item.Time, CInt(_Item.vehicleOdometerValue), _GNSSLongitude, _GNSSLatitude, _GNSSAccuracy, _GNSSDate))
                                            TmpQueue.RemoveAt(0) 'Eliminem el buidat
                                            Continue Do     'Repetim
                                        End If


                                        If _Subdik.BeginDate <= _GNSSDate AndAlso _Subdik.EndDate >= _GNSSDate Then
                                            _Subdik.GNSS.Add(New Dictionary.Analize_GNSSRecord(_Item.Time, CInt(_Item.vehicleOdometerValue), _GNSSLongitude, _GNSSLatitude, _GNSSAccuracy, _GNSSDate))
                                            TmpQueue.RemoveAt(0) 'Eliminem el buidat
                                            Continue Do     'Repetim
                                        End If
                                    Catch ex As Exception

                                    End Try

                                Loop


                            Next
                        Next
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Links places between consecutive subdiscs in three passes. First, wf_SetMovePlacesX fills a
    ''' missing place index or reading from the previous subdisc, within a disc always and across
    ''' discs only when the vehicle registration equals the previous disc's. Second, place indexes
    ''' are resolved into nation, region and a GNSS point when the coordinates are not both zero,
    ''' with empty country and region when no place is known. Third, midnight continuations share
    ''' locations.
    ''' </summary>
    Private Shared Sub wf_SetMovePlaces(ficheroConductor As FileCard, ByRef ficheroAnalizado As AnalizeFileDC)

        Dim oAnterior As Dictionary.Analize_SubDiscoRecord = Nothing
        Dim oActual As Dictionary.Analize_SubDiscoRecord
        Dim bIgual As Boolean
        Dim ValorAnterior As Dictionary.VehicleRegistrationIdentification = Nothing
        For i As Integer = 0 To ficheroAnalizado.Discos.Count - 1
            Dim oDisco As Dictionary.Analize_DiscoRecord = ficheroAnalizado.Discos(i)
            Dim ValorActual As Dictionary.VehicleRegistrationIdentification = oDisco.Vehicle
            For j As Integer = 0 To ficheroAnalizado.Discos(i).Subdiscos.Count - 1
                oActual = ficheroAnalizado.Discos(i).Subdiscos(j)
                ' The first subdisc of the first disc has no predecessor, so no link is made;
                ' oAnterior otherwise carries over from the end of the previous disc.
                If j = 0 Then
                    If i = 0 Then
                        bIgual = False
                    Else
                        bIgual = ValorActual.IsEquals(ValorAnterior)
                    End If
                Else
                    bIgual = True
                End If
                If bIgual Then wf_SetMovePlacesX(oActual, oAnterior)
                oAnterior = oActual
                ValorAnterior = ValorActual
            Next
        Next

        For i As Integer = 0 To ficheroAnalizado.m_Discos.Count - 1
            For j As Integer = 0 To ficheroAnalizado.m_Discos(i).m_SubDiscos.Count - 1
                oActual = ficheroAnalizado.m_Discos(i).m_SubDiscos(j)
                If oActual.m_BeginIndexPlace >= 0 Then
                    Dim oPlace As Dictionary.PlaceRecord = ficheroConductor.Places.Items(oActual.m_BeginIndexPlace)
                    oActual.m_BeginNation = oPlace.Nation
                    oActual.m_BeginRegion = oPlace.Region
                    If oPlace.GNSSPlaceRecord IsNot Nothing _
                        AndAlso oPlace.GNSSPlaceRecord.GeoCoodinates IsNot Nothing _
                        AndAlso (oPlace.GNSSPlaceRecord.GeoCoodinates.Latitude <> 0 OrElse oPlace.GNSSPlaceRecord.GeoCoodinates.Longitude <> 0) Then
                        oActual.GNSS.Add(New Dictionary.Analize_GNSSRecord(oPlace.Time, oPlace.Kms, oPlace.GNSSPlaceRecord.GeoCoodinates.Longitude, oPlace.GNSSPlaceRecord.GeoCoodinates.Latitude, oPlace.GNSSPlaceRecord.GNSSAccuracy, oPlace.GNSSPlaceRecord.Time))
                    End If
                Else
                    oActual.m_BeginNation = New Country
                    oActual.m_BeginRegion = New Region
                End If
                If oActual.m_EndIndexPlace >= 0 Then
                    Dim oPlace As Dictionary.PlaceRecord = ficheroConductor.Places.Items(oActual.m_EndIndexPlace)
                    oActual.m_EndNation = oPlace.Nation
                    oActual.m_EndRegion = oPlace.Region
                    If oPlace.GNSSPlaceRecord IsNot Nothing _
                        AndAlso oPlace.GNSSPlaceRecord.GeoCoodinates IsNot Nothing _
                        AndAlso (oPlace.GNSSPlaceRecord.GeoCoodinates.Latitude <> 0 OrElse oPlace.GNSSPlaceRecord.GeoCoodinates.Longitude <> 0) Then
                        oActual.GNSS.Add(New Dictionary.Analize_GNSSRecord(oPlace.Time, oPlace.Kms, oPlace.GNSSPlaceRecord.GeoCoodinates.Longitude, oPlace.GNSSPlaceRecord.GeoCoodinates.Latitude, oPlace.GNSSPlaceRecord.GNSSAccuracy, oPlace.GNSSPlaceRecord.Time))
                    End If
                Else
                    oActual.m_EndNation = New Country
                    oActual.m_EndRegion = New Region
                End If
            Next
        Next
        ' A subdisc starting at 00:00:00 after one ending at 23:59:59, both without a nation,
        ' takes the earlier subdisc's begin nation and region, and the earlier subdisc's end gets
        ' the same.
        Dim HoraInicie As New TimeSpan(0)
        Dim horaFin As New TimeSpan(23, 59, 59)
        Dim oSubDisc As Dictionary.Analize_SubDiscoRecord = Nothing
        Dim oAnteriorSubDisc As Dictionary.Analize_SubDiscoRecord = Nothing
        For i As Integer = 0 To ficheroAnalizado.m_Discos.Count - 1
            For j As Integer = 0 To ficheroAnalizado.m_Discos(i).m_SubDiscos.Count - 1
                oAnteriorSubDisc = oSubDisc
                oSubDisc = ficheroAnalizado.m_Discos(i).m_SubDiscos(j)
                If oSubDisc.BeginNation.IsNullNumericCode AndAlso Not oAnteriorSubDisc Is Nothing AndAlso oAnteriorSubDisc.EndNation.IsNullNumericCode Then
                    If oSubDisc.BeginDate.TimeOfDay = HoraInicie Then
                        If oAnteriorSubDisc.EndDate.TimeOfDay = horaFin Then
                            oSubDisc.m_BeginNation = oAnteriorSubDisc.BeginNation
                            oSubDisc.m_BeginRegion = oAnteriorSubDisc.BeginRegion
                            oAnteriorSubDisc.m_EndNation = oAnteriorSubDisc.BeginNation
                            oAnteriorSubDisc.m_EndRegion = oAnteriorSubDisc.BeginRegion
                        End If
                    End If
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Copies place and reading across a gap of at most ten minutes between two subdiscs: the later
    ''' begin takes the earlier end when missing, otherwise a missing earlier end takes the later
    ''' begin if the earlier subdisc has AnyActivityCardSlotNumber. Place index and reading are
    ''' handled independently.
    ''' </summary>
    Private Shared Sub wf_SetMovePlacesX(oActual As Dictionary.Analize_SubDiscoRecord, oAnterior As Dictionary.Analize_SubDiscoRecord)
        Const fMargenMinuts As Integer = 10

        If (wf_GetDiffMinutes(oActual.BeginDate, oAnterior.EndDate) > fMargenMinuts) Then Exit Sub

        If oActual.m_BeginIndexPlace = -1 Then
            oActual.m_BeginIndexPlace = oAnterior.m_EndIndexPlace
        ElseIf oAnterior.m_EndIndexPlace = -1 AndAlso oAnterior.AnyActivityCardSlotNumber Then
            oAnterior.m_EndIndexPlace = oActual.m_BeginIndexPlace
        End If
        If oActual.BeginKms = -1 Then
            oActual.f_BeginKms = oAnterior.EndKms
        ElseIf oAnterior.EndKms = -1 AndAlso oAnterior.AnyActivityCardSlotNumber Then
            oAnterior.f_EndKms = oActual.BeginKms
        End If
    End Sub

    ''' <summary>
    ''' Calls wf_SetIntermigKmsX when the disc date changes, passing the DateDay of the discs just
    ''' passed; the first call therefore receives DateNull, and the loop makes no call after its
    ''' last disc.
    ''' </summary>
    Private Shared Sub wf_SetIntermigKms(oFileDC As FileCard, ByRef oRet As AnalizeFileDC)
        Dim MyDate As Date = Constants.DateNull     'Para obtener la primera fecha
        For i As Integer = 0 To oRet.Discos.Count - 1
            Dim oDisco As Dictionary.Analize_DiscoRecord = oRet.Discos(i)
            If MyDate <> oDisco.DateDay Then
                'Es un dia diferente...
                wf_SetIntermigKmsX(oFileDC, oRet, MyDate)
                MyDate = oDisco.DateDay
            End If
        Next
    End Sub
    ''' <summary>
    ''' Fills one missing reading of a day from the card's daily distance. It gives up when any disc
    ''' of the day is incomplete or lacks a positive first begin or last end reading, and when the
    ''' day has anything but exactly one side at -1. The day's distance minus the distance of fully
    ''' known subdiscs then goes onto the unknown side, if positive. Example: 250 km for the day and
    ''' 200 km known give a subdisc beginning at 100300 an end of 100350.
    ''' </summary>
    Private Shared Sub wf_SetIntermigKmsX(oFileDC As FileCard, ByRef oRet As AnalizeFileDC, nDateDay As Date)
        Dim nKms As Integer 'Kms reals 
        Dim nTotalKms As Integer 'Kms reals + KilomNo
        Dim nUnknowns As Integer
        Dim nKmsActi As Integer
        Dim nDiferenciaKms As Integer
        Dim ubicacionDesconeguda As Dictionary.Analize_SubDiscoRecord = Nothing

        Dim oActivitats As Dictionary.ActivityRecord

        Dim oDisco As Dictionary.Analize_DiscoRecord
        Dim indexSubDisc As Integer
        Dim Subdisc As Dictionary.Analize_SubDiscoRecord

        nTotalKms = 0
        nKms = 0
        nUnknowns = 0
        For i As Integer = 0 To oRet.Discos.Count - 1
            oDisco = oRet.Discos(i)
            If oDisco.DateDay = nDateDay Then
                If oDisco.DiskIncompleted Then Return 'Si está incompleto, Este dia no sirve para nada
                If oDisco.BeginKmsOfFirstDisk <= 0 Then Return 'Si está incompleto, Este dia no sirve para nada
                If oDisco.EndKmsOfLastDisk <= 0 Then Return 'Si está incompleto, Este dia no sirve para nada
                For indexSubDisc = 0 To oDisco.Subdiscos.Count - 1
                    Subdisc = oDisco.Subdiscos(indexSubDisc)
                    If Subdisc.BeginKms > 0 AndAlso Subdisc.EndKms > 0 Then
                        nKms += Subdisc.EndKms - Subdisc.BeginKms
                    Else
                        ubicacionDesconeguda = Subdisc
                        If Subdisc.BeginKms = -1 Then
                            nUnknowns = nUnknowns + 1
                        End If
                        If Subdisc.EndKms = -1 Then
                            nUnknowns = nUnknowns + 1
                        End If
                    End If
                Next

            End If
        Next

        If nUnknowns <> 1 Then Return 'si no tiene solo un dato desconocido, no vale també

        ' The first activity record dated on that day supplies the distance.
        For i As Integer = 0 To oFileDC.ActivityData.Items.Count - 1
            oActivitats = oFileDC.ActivityData.Items(i)
            If oActivitats.Time = nDateDay Then
                nKmsActi = oActivitats.DistanceKm
                Exit For
            End If
        Next

        nDiferenciaKms = nKmsActi - nKms
        If nDiferenciaKms > 0 Then
            'Sumamos la diferencia de kms
            If ubicacionDesconeguda.BeginKms = -1 Then
                ubicacionDesconeguda.f_BeginKms = ubicacionDesconeguda.EndKms - nDiferenciaKms
            Else
                ubicacionDesconeguda.f_EndKms = ubicacionDesconeguda.BeginKms + nDiferenciaKms
            End If
        End If

    End Sub

    ''' <summary>
    ''' Calls SetCheckingActivities on the activity list of each subdisc of each disc.
    ''' </summary>
    Private Shared Sub wf_SetCheckingInfDate(oFileDC As FileCard, ByRef oRet As AnalizeFileDC)
        For i As Integer = 0 To oRet.m_Discos.Count - 1
            Dim oDisco As Dictionary.Analize_DiscoRecord = oRet.m_Discos(i)
            For j As Integer = 0 To oDisco.Subdiscos.Count - 1
                Dim oSubdisco As Dictionary.Analize_SubDiscoRecord = oDisco.Subdiscos(j)
                oSubdisco.Activities.SetCheckingActivities()
            Next
        Next
    End Sub

    ''' <summary>
    ''' Finds the index of a card place for a subdisc boundary, or -1, and searches nothing when the
    ''' subdisc lacks AnyActivityCardSlotNumber. The steps go from exact to loose: same minute with
    ''' the matching movement type (begin types for a begin, end types for an end), same minute with
    ''' the opposite type, each configured minute range in turn, then equal kilometres with matching
    ''' and then opposite type. Within a step the first place in list order wins.
    ''' </summary>
    Private Shared Function wf_GetIndexPlace(oFileDC As FileCard, kms As Integer, nDateActivity As Date, isBeginPlace As Boolean, _AnyActivityCardSlotNumber As Boolean) As Integer
        Dim i As Integer
        Dim oLugar As Dictionary.PlaceRecord
        Dim DateLugar As Date
        Dim oArray As List(Of Integer)
        Dim minuts As Integer

        If _AnyActivityCardSlotNumber = False Then Return -1

        ' Paso 1: Primero buscamos el lugar que corresponda a la fecha exacta de la activitat
        nDateActivity = nDateActivity.AddSeconds(-nDateActivity.Second)

        ' Both sides are compared with seconds dropped, so an activity at 08:14:37 matches a place
        ' at 08:14:05.
        For i = 0 To oFileDC.Places.Items.Count - 1
            oLugar = oFileDC.Places.Items(i)
            DateLugar = oLugar.Time.AddSeconds(-oLugar.Time.Second)
            If DateLugar = nDateActivity AndAlso IsCorrectMovementType(oLugar.TypeDailyWorkPeriod, isBeginPlace) Then
                Return (i)
            End If

        Next


        For i = 0 To oFileDC.Places.Items.Count - 1
            oLugar = oFileDC.Places.Items(i)
            DateLugar = oLugar.Time.AddSeconds(-oLugar.Time.Second)
            If DateLugar = nDateActivity AndAlso IsCorrectMovementType(oLugar.TypeDailyWorkPeriod, Not isBeginPlace) Then
                Return (i)
            End If
        Next

        ' Paso 2: Buscamos dentro de un rango de minutos
        oArray = Manager.Config().MinutsRangPlaces

        ' Ranges are tried in the configured order, so a range listed earlier is preferred over
        ' one listed later.
        For k As Integer = 0 To oArray.Count - 1
            minuts = oArray(k)
            i = GetIndexPlaceRangMinuts(oFileDC, nDateActivity, isBeginPlace, minuts)
            If i > -1 Then
                Return i
            End If
        Next

        ' Paso 3: Buscamos por kilometros
        For i = 0 To oFileDC.Places.Items.Count - 1
            oLugar = oFileDC.Places.Items(i)
            If oLugar.Kms = kms AndAlso IsCorrectMovementType(oLugar.TypeDailyWorkPeriod, isBeginPlace) Then
                Return (i)
            End If
        Next
        For i = 0 To oFileDC.Places.Items.Count - 1
            oLugar = oFileDC.Places.Items(i)
            If oLugar.Kms = kms AndAlso IsCorrectMovementType(oLugar.TypeDailyWorkPeriod, Not isBeginPlace) Then
                Return (i)
            End If
        Next
        Return (-1)
    End Function
    ''' <summary>
    ''' Returns the first place in list order within _Minuts either side of the given minute with
    ''' the matching movement type, then the first with the opposite type; it does not look for the
    ''' closest place. The bound is inclusive: with 5, a place five minutes away matches.
    ''' </summary>
    Private Shared Function GetIndexPlaceRangMinuts(oFileDC As FileCard, nDateActivity As Date, isBeginPlace As Boolean, _Minuts As Integer) As Integer
        Dim i As Integer
        Dim oLugar As Dictionary.PlaceRecord
        Dim DateLugar As Date
        Dim DiferenciaMinutos As Double

        For i = 0 To oFileDC.Places.Items.Count - 1
            oLugar = oFileDC.Places.Items(i)
            DateLugar = oLugar.Time.AddSeconds(-oLugar.Time.Second)
            DiferenciaMinutos = (Math.Abs((DateLugar - nDateActivity).TotalMinutes))
            If DiferenciaMinutos <= _Minuts Then
                If IsCorrectMovementType(oLugar.TypeDailyWorkPeriod, isBeginPlace) Then
                    Return (i)
                End If
            End If
        Next
        For i = 0 To oFileDC.Places.Items.Count - 1
            oLugar = oFileDC.Places.Items(i)
            DateLugar = oLugar.Time.AddSeconds(-oLugar.Time.Second)
            Dim difer = DateLugar - nDateActivity
            DiferenciaMinutos = (Math.Abs(difer.TotalMinutes))
            If DiferenciaMinutos <= _Minuts Then
                If IsCorrectMovementType(oLugar.TypeDailyWorkPeriod, Not isBeginPlace) Then
                    Return (i)
                End If
            End If
        Next
        Return (-1)
    End Function
    ''' <summary>
    ''' Begin types are the unit-assumed, card-insertion, manual and operator-assumed begins; end
    ''' types are the matching ends. Any other type fits neither side.
    ''' </summary>
    Private Shared Function IsCorrectMovementType(movementType As Dictionary.eTypeDailyWorkPeriod, isStartDriving As Boolean) As Boolean
        If isStartDriving Then
            If movementType = Dictionary.eTypeDailyWorkPeriod.AssumedByVUBegin OrElse
                movementType = Dictionary.eTypeDailyWorkPeriod.CardInsertionBegin OrElse
                movementType = Dictionary.eTypeDailyWorkPeriod.ManuallyEnteredBegin OrElse
                movementType = Dictionary.eTypeDailyWorkPeriod.AssumedbyObratorBegin Then Return True
            Return False
        End If
        If movementType = Dictionary.eTypeDailyWorkPeriod.AssumedByVUEnd OrElse
            movementType = Dictionary.eTypeDailyWorkPeriod.CardWithdrawalEnd OrElse
            movementType = Dictionary.eTypeDailyWorkPeriod.ManuallyEnteredEnd OrElse
            movementType = Dictionary.eTypeDailyWorkPeriod.AssumedbyObratorEnd Then Return True
        Return False
    End Function
    ''' <summary>
    ''' Start minute of the entry at index; an out-of-range index returns 1, so a missing neighbour
    ''' counts as not starting at midnight in wf_SetActivity.
    ''' </summary>
    Private Shared Function minutIniciActivitat(index As Integer, activitats As Dictionary.ActivityRecord) As Integer
        If index < 0 OrElse index > activitats.items.Count - 1 Then Return 1
        Return activitats.items(index).Minuts
    End Function
    ''' <summary>
    ''' Same rule for the collected temporary list.
    ''' </summary>
    Private Shared Function minutIniciActivitat(index As Integer, activitats As ActTempCollection) As Integer
        If index < 0 OrElse index > activitats.Count - 1 Then Return 1
        Return (activitats.Item(index).Info.Minuts)
    End Function
    ''' <summary>
    ''' Extends a disc assignment backwards: the activity before position i takes i's disc index
    ''' when i has one, the previous has none, and the previous is manual, known and on the same
    ''' date. Outside a back-walk a manual rest qualifies only when the activity before it is manual
    ''' too. Returns True when it assigned, which lets wf_SetActivity keep walking back.
    ''' </summary>
    Private Shared Function wf_CorregirIndexTemporalActivityAnterior(actividades As ActTempCollection, i As Integer, _RevisarAnteriors As Boolean) As Boolean
        If i <= 0 OrElse actividades Is Nothing OrElse i >= actividades.Count Then Return False

        Dim actActual As ActTemp = actividades(i), actAnterior As ActTemp = Nothing
        If actActual.IndexDiscoTemporal < 0 Then Return False

        actAnterior = actividades(i - 1)
        If actAnterior.IndexDiscoTemporal >= 0 Then Return False
        If Not actAnterior.Info.IsManual OrElse actAnterior.Info.Activitat = Dictionary.eActivitatInfo.Desconeguda Then Return False
        If Not _RevisarAnteriors AndAlso actAnterior.Info.Activitat = Dictionary.eActivitatInfo.Pausa_Descans Then
            If i >= 2 Then
                Dim actAnterior2 As ActTemp = actividades(i - 2)
                If Not actAnterior2.Info.IsManual Then Return False
            Else
                Return False
            End If

        End If
        If actActual.DataRealWS.Date <> actAnterior.DataRealWS.Date Then Return (False)

        actAnterior.f_SetIndexDiscoTemporal(actActual.IndexDiscoTemporal)

        Return True
    End Function

    ''' <summary>
    ''' Assigns each card activity to a disc and stores it in that disc's temporary list. Steps:
    ''' flatten the daily records into absolute times, match each known activity to exactly one
    ''' disc, spread assignments back over manual entries, mark leftovers isolated or resolve them
    ''' between assigned neighbours, propagate team driving, and hand the activities to
    ''' wf_SetActivityX. Unresolved activities are reported as dirty; isolated ones are dropped
    ''' silently.
    ''' </summary>
    Private Shared Sub wf_SetActivity(ficheroConductor As FileCard, ByRef ficheroAnalizado As AnalizeFileDC)

        Dim colTemp As New ActTempCollection
        For i As Integer = 0 To ficheroConductor.ActivityData.Items.Count - 1
            Dim oActividades As Dictionary.ActivityRecord = ficheroConductor.ActivityData.Items(i)
            For j As Integer = 0 To oActividades.items.Count - 1

                Dim DataRealWS As Date = CDate(oActividades.Time).AddMinutes(CInt(oActividades.items(j).Minuts))
                Dim AddActivity As Boolean = True
                ' Two entries can share minute 0. If neither neighbour starts at minute 0 the
                ' entry is kept. If the next one also starts at 0, this entry is kept only when it
                ' differs from the last kept activity and is driving or that last activity equals
                ' the next entry, and the next entry is then skipped. Otherwise the next entry is
                ' kept on the following iteration, because its previous neighbour is at minute 0.
                If CDate(DataRealWS) = CDate(DataRealWS).Date Then '0 hores
                    Dim lastActivity As Nullable(Of Dictionary.eActivitatInfo)
                    If colTemp.Count = 0 Then
                        lastActivity = Nothing
                    Else
                        lastActivity = colTemp.Item(colTemp.Count - 1).Info.Activitat
                    End If
                    Dim SeguentActivitatDia As Nullable(Of Dictionary.eActivitatInfo)
                    If j + 1 > oActividades.items.Count - 1 Then
                        SeguentActivitatDia = Nothing
                    Else
                        SeguentActivitatDia = oActividades.items(j + 1).Activitat
                    End If

                    Dim ActivitatActual As Dictionary.eActivitatInfo = oActividades.items(j).Activitat
                    If minutIniciActivitat(j + 1, oActividades) <> 0 AndAlso minutIniciActivitat(j - 1, oActividades) <> 0 Then
                        colTemp.Add(New ActTemp(oActividades.items(j), DataRealWS))
                    ElseIf minutIniciActivitat(j - 1, oActividades) <> 0 Then
                        If lastActivity.HasValue AndAlso
                            lastActivity.Value <> ActivitatActual AndAlso
                            (ActivitatActual = Dictionary.eActivitatInfo.Conduccio OrElse
                            lastActivity.Value = SeguentActivitatDia.Value) Then
                            colTemp.Add(New ActTemp(oActividades.items(j), DataRealWS))
                            j = j + 1
                        End If
                    Else
                        colTemp.Add(New ActTemp(oActividades.items(j), DataRealWS))
                    End If
                Else
                    ' Outside midnight, an entry at minute 0 that follows an entry with a later
                    ' minute is dropped.
                    If j > 0 Then
                        If oActividades.items(j - 1).Minuts > oActividades.items(j).Minuts Then
                            If oActividades.items(j).Minuts = 0 Then
                                AddActivity = False
                            End If
                        End If
                    End If
                    If AddActivity Then
                        colTemp.Add(New ActTemp(oActividades.items(j), DataRealWS))
                    End If
                End If
            Next
        Next
        If colTemp.Count = 0 Then
            Exit Sub
        End If
        Dim anterior As ActTemp = Nothing
        Dim baseIniciCerca As Integer
        Dim Indexdisco As Integer
        baseIniciCerca = 0
        Dim totalDiscos As Integer = ficheroAnalizado.Discos.Count

        For i As Integer = 0 To colTemp.Count - 1

            Dim act As ActTemp = colTemp(i)

            ' Unknown activities are not matched here and stay at -1 for the later steps.
            If act.Info.Activitat <> Dictionary.eActivitatInfo.Desconeguda Then

                If act.Info.Minuts = 0 Then
                    Indexdisco = 0 'SI el minuto 0 no es manual, que pertenezca al disco
                Else
                    Indexdisco = 0 'Minutos posteriores de margen
                End If
                ' The search starts at the last assigned disc, so assignments only move forward
                ' through the disc list; a unique match sets the index and the new starting point.
                Dim index0 As Integer = wf_GetIndexDisco(ficheroAnalizado, act.DataRealWS, String.Empty, Indexdisco, baseIniciCerca, act.Info.Activitat = Dictionary.eActivitatInfo.Desconeguda, ficheroAnalizado.Discos.Count)
                If index0 >= 0 Then
                    act.f_SetIndexDiscoTemporal(index0)
                    baseIniciCerca = index0
                ElseIf index0 = -1 Then
                    Dim actSiguiente As ActTemp = Nothing
                    If i + 1 < colTemp.Count Then
                        actSiguiente = colTemp(i + 1)
                    End If
                    If anterior IsNot Nothing Then
                        Dim difSeguentsMinuts As TimeSpan = act.DataRealWS - anterior.DataRealWS
                        If difSeguentsMinuts.TotalMinutes <= 0 Then
                            index0 = wf_GetIndexDisco(ficheroAnalizado, act.DataRealWS, String.Empty, 0, baseIniciCerca, act.Info.Activitat = Dictionary.eActivitatInfo.Desconeguda, ficheroAnalizado.Discos.Count)
                            If index0 >= 0 Then
                                act.f_SetIndexDiscoTemporal(index0)
                                baseIniciCerca = index0
                                Continue For
                            End If
                        End If
                    End If

                End If
            End If
            anterior = act
        Next

        ' Backward spread: from each position the assignment is pushed onto earlier manual
        ' activities for as long as wf_CorregirIndexTemporalActivityAnterior succeeds.
        For i As Integer = 1 To colTemp.Count - 1
            Dim continueCorregir As Boolean = wf_CorregirIndexTemporalActivityAnterior(colTemp, i, False)
            Indexdisco = i
            While continueCorregir
                Indexdisco -= 1
                continueCorregir = wf_CorregirIndexTemporalActivityAnterior(colTemp, Indexdisco, True)
            End While

        Next


        'Per a la última part del dia sense informació...
        Indexdisco = 120
        ' For still unassigned activities an empty midnight entry becomes isolated (-2); otherwise
        ' a lookup with a 120-minute margin from the first disc decides, and only a non-manual
        ' activity with no disc at all becomes isolated. A match found here is not used as an
        ' assignment.
        For i As Integer = 0 To colTemp.Count - 1
            Dim act As ActTemp = colTemp(i)
            If act.IndexDiscoTemporal = -1 Then
                If act.Info.IsMidnightEmpty Then
                    act.f_SetIndexDiscoTemporal(-2)
                Else
                    Dim indexTrobat As Integer = wf_GetIndexDisco(ficheroAnalizado, act.DataRealWS, String.Empty, Indexdisco, 0, act.Info.Activitat = Dictionary.eActivitatInfo.Desconeguda, ficheroAnalizado.Discos.Count)
                    If indexTrobat = -2 AndAlso Not act.Info.IsManual Then
                        act.f_SetIndexDiscoTemporal(-2)
                    End If
                End If
            End If
        Next


        ' Each remaining -1 is resolved between its assigned neighbours by SetActivityNegatives;
        ' later positions of the same run are already filled by then and are skipped.
        For i As Integer = 0 To colTemp.Count - 1

            Dim act As ActTemp = colTemp(i)
            If act.IndexDiscoTemporal = -1 Then
                colTemp.SetActivityNegatives(i)
            End If
        Next


        ' Team driving: when an activity switches from solo to team, the look-back walks earlier
        ' activities within the 15-minute window, and finding a non-solo one sets every activity
        ' between it and the switch to team. Example: team at 10:20, solo at 10:10 and 10:15, team
        ' at 10:08 turn both solo activities into team.
        For i As Integer = 2 To colTemp.Count - 1
            Dim actAct As ActTemp = colTemp(i)
            Dim actAnt As ActTemp = colTemp(i - 1)


            If actAct.Info.DrivingMode = Dictionary.eDrivingMode.Equipo AndAlso actAnt.Info.DrivingMode = Dictionary.eDrivingMode.Solitario Then
                'miramos si 15 minutos máximo anteriores había un cambio de equipo
                Dim DataMinims As Date = actAct.DataRealWS.AddMinutes(-MARGE_MINUTS_INTERCANVI_TARGETA_COND_EQUIP)

                For j As Integer = i - 2 To 0 Step -1

                    If colTemp(j + 1).DataRealWS < DataMinims Then
                        'No se ha encontrado nada
                        Exit For
                    End If
                    actAnt = colTemp(j)
                    If actAnt.Info.DrivingMode <> Dictionary.eDrivingMode.Solitario Then
                        For k As Integer = j + 1 To i - 1
                            colTemp(k).Info.DrivingMode = Dictionary.eDrivingMode.Equipo
                        Next
                        Exit For
                    End If
                Next
            End If

        Next

        ' Assigned activities go to their disc's temporary list in order; -1 leaves a dirty
        ' message with the activity time and -2 is dropped.
        For i As Integer = 0 To colTemp.Count - 1
            Dim act As ActTemp = colTemp(i)
            If act.IndexDiscoTemporal >= 0 Then
                wf_SetActivityX(ficheroAnalizado.m_Discos(act.IndexDiscoTemporal), act.Info, act.DataRealWS, i = colTemp.Count - 1)

            Else

                Select Case act.IndexDiscoTemporal
                    Case -1
                        wf_AcumularDirty(ficheroAnalizado, Dictionary.eAnalizeFileDirtyType.General, My.Resources.Errors.e5003Format(act.DataRealWS.ToString))
                End Select
            End If
        Next
        Return
    End Sub
    ''' <summary>
    ''' Latest begin date among the discs; it reads the first disc, so at least one disc must exist.
    ''' </summary>
    Private Shared Function GetMaxDiskDate(ByRef ficheroAnalizado As AnalizeFileDC) As Date
        Dim oDate As Date = ficheroAnalizado.m_Discos(0).BeginDate.Date
        For i As Integer = 0 To ficheroAnalizado.m_Discos.Count - 1
            If ficheroAnalizado.m_Discos(i).BeginDate.Date > oDate Then oDate = ficheroAnalizado.m_Discos(i).BeginDate.Date
        Next
        Return oDate
    End Function
    ''' <summary>
    ''' Creates a disc for an activity inside the discs' date range: it starts at the activity,
    ''' lasts the activity's duration minus one minute capped at the end of that day, and takes the
    ''' end reading of the last disc in list order that begins before it. That disc's end is cut to
    ''' one minute before the activity when they overlap. The new disc is appended and its index
    ''' returned; -1 when the date is outside the range or no earlier disc exists.
    ''' </summary>
    Private Shared Function wf_CreateUnknownDisc(ByRef ficheroAnalizado As AnalizeFileDC, act As ActTemp) As Integer
        If act.DataRealWS.Date < ficheroAnalizado.m_Discos(0).BeginDate.Date Then Return -1
        If act.DataRealWS.Date > GetMaxDiskDate(ficheroAnalizado) Then Return -1
        Dim DiscAnt As Dictionary.Analize_DiscoRecord = Nothing

        For i As Integer = 0 To ficheroAnalizado.m_Discos.Count - 1
            If ficheroAnalizado.m_Discos(i).BeginDate < act.DataRealWS Then
                DiscAnt = ficheroAnalizado.m_Discos(i)
            End If
        Next
        If DiscAnt Is Nothing Then Return -1
        Dim disc As New Dictionary.Analize_DiscoRecord(act.DataRealWS, DiscAnt.EndKms, act.DataRealWS.AddMinutes(CInt(act.Info.Durada - 1)), DiscAnt.EndKms, New Dictionary.VehicleRegistrationIdentification, DiscAnt.PresenceCounter, True)
        If DiscAnt.EndDate > act.DataRealWS Then
            DiscAnt.SetEndValues(act.DataRealWS.AddMinutes(-1), DiscAnt.EndKms)

        End If

        If disc.EndDate.Date > act.DataRealWS.Date Then
            disc.SetEndValues(act.DataRealWS.Date.AddDays(1).AddSeconds(-1), disc.EndKms)
        End If

        ficheroAnalizado.m_Discos.Add(disc)
        Return ficheroAnalizado.m_Discos.Count - 1
    End Function

    ''' <summary>
    ''' Appends one activity to a disc's temporary list, merging repeats. An activity with the same
    ''' slot, card state and type as the last one is dropped when its driving mode matches; for
    ''' driving within ten minutes the last entry first takes over the new mode, so the new one is
    ''' dropped then too. Example: solo driving at 10:00 then team driving at 10:05 leave one
    ''' driving entry at 10:00 in team mode.
    ''' </summary>
    Private Shared Sub wf_SetActivityX(ByRef disco As Dictionary.Analize_DiscoRecord, oInfo As Dictionary.ActivityRecordInfo, nDataRealWS As Date, _LastActivity As Boolean)
        Dim pAct As New Dictionary.Analize_TempActivityRecord
        pAct.m_CardSlotNumber = oInfo.CardSlotNumber
        pAct.m_Activity = oInfo.Activitat
        pAct.m_DateHour = nDataRealWS
        pAct.m_EstatTarjeta = oInfo.EstatTarjeta
        pAct.m_RegimConduccio = oInfo.DrivingMode
        pAct.m_IsManual = oInfo.IsManual
        If disco.m_TemporalActivities.Count > 0 Then
            Dim pLastAct As New Dictionary.Analize_TempActivityRecord
            pLastAct = disco.m_TemporalActivities(disco.m_TemporalActivities.Count - 1)
            If pAct.m_CardSlotNumber = pLastAct.m_CardSlotNumber AndAlso
                pAct.m_EstatTarjeta = pLastAct.m_EstatTarjeta AndAlso
                pAct.m_Activity = pLastAct.m_Activity Then
                If pAct.m_DateHour - pLastAct.m_DateHour <= TimeSpan.FromMinutes(10) Then
                    If pLastAct.m_Activity = Dictionary.eActivitatInfo.Conduccio Then
                        pLastAct.m_RegimConduccio = pAct.m_RegimConduccio
                    End If
                End If
                If pAct.m_RegimConduccio = pLastAct.m_RegimConduccio Then Return
            End If
        End If

        ' Driving that starts exactly at the minute the disc's last subdisc ends is stored as
        ' rest.
        If pAct.m_Activity = Dictionary.eActivitatInfo.Conduccio Then
            If pAct.m_DateHour = disco.EndDateOfLastDisk.AddSeconds(-disco.EndDateOfLastDisk.Second) Then
                pAct.m_Activity = Dictionary.eActivitatInfo.Pausa_Descans
            End If
        End If

        disco.m_TemporalActivities.Add(pAct)
    End Sub

    ''' <summary>
    ''' Faults are added with the Fault category and events with the Event category.
    ''' </summary>
    Private Shared Function wf_Faults(oFileDC As FileCard, ByRef oRet As AnalizeFileDC) As Boolean
        ' Every record of both blocks goes through wf_FaultsAdd with the card's full number;
        ' records that cannot be placed on one disc end up as dirty messages.
        Dim oFaultEvent As Dictionary.EventFaultRecord
        For i As Integer = 0 To oFileDC.FaultsData.Items.Count - 1
            oFaultEvent = oFileDC.FaultsData.Items(i)
            wf_FaultsAdd(oRet, Dictionary.eAnalizeCategoryEvent.Fault, oFaultEvent.Type, oFaultEvent.BeginTime, oFaultEvent.EndTime, oFaultEvent.Vehicle, oFileDC.Identification.FullCardNumber)
        Next
        For i As Integer = 0 To oFileDC.EventsData.Items.Count - 1
            oFaultEvent = oFileDC.EventsData.Items(i)
            wf_FaultsAdd(oRet, Dictionary.eAnalizeCategoryEvent.Event, oFaultEvent.Type, oFaultEvent.BeginTime, oFaultEvent.EndTime, oFaultEvent.Vehicle, oFileDC.Identification.FullCardNumber)
        Next

        Return True
    End Function
    ''' <summary>
    ''' Builds a fault or event record and attaches the card slot active at its start. The disc is
    ''' looked up by start time and vehicle registration with no margin; no unique disc means a
    ''' dirty message and no record. Within the disc the subdisc containing the start gives the
    ''' slot, with the driver slot as default.
    ''' </summary>
    Private Shared Sub wf_FaultsAdd(ByRef oRet As AnalizeFileDC,
                                    oFaultEvent As Dictionary.eAnalizeCategoryEvent,
                                    nType As Byte,
                                    nBeginDate As Date,
                                    nEndDate As Date,
                                    oVehicle As Dictionary.VehicleRegistrationIdentification,
                                    oFullCardNumber As Dictionary.FullCardNumber
                                    )
        Dim nIndex As Integer
        Dim oDisco As Dictionary.Analize_DiscoRecord
        Dim oFaultEventRecord As New Dictionary.Analize_FaultEventRecord
        oFaultEventRecord.m_FaultEvent = oFaultEvent
        oFaultEventRecord.eventId = nType
        oFaultEventRecord.m_BeginDate = nBeginDate
        oFaultEventRecord.m_EndDate = nEndDate
        oFaultEventRecord.m_Vehicle = oVehicle
        oFaultEventRecord.m_FullCardNumber = oFullCardNumber
        oFaultEventRecord.m_MaxSpeedValue = 0
        oFaultEventRecord.m_AverageSpeedValue = 0

        'Calcular l'Estat de la Targeta
        nIndex = wf_GetIndexDisco(oRet, nBeginDate, oVehicle.Matricula, 0, 0, False, 0)
        If nIndex < 0 Then
            wf_AcumularDirty(oRet, Dictionary.eAnalizeFileDirtyType.EventFault, My.Resources.Errors.e5004Format(nBeginDate, oVehicle.Matricula))
            Return
        End If
        oDisco = oRet.m_Discos(nIndex)
        oFaultEventRecord.m_CardSlotNumber = Dictionary.eCardSlotNumber.Driver
        For i As Integer = 0 To oDisco.m_SubDiscos.Count - 1
            If nBeginDate >= oDisco.m_SubDiscos(i).BeginDate AndAlso nBeginDate <= oDisco.m_SubDiscos(i).EndDate Then

                oFaultEventRecord.m_CardSlotNumber = oDisco.m_SubDiscos(i).m_CardSlotNumber

                Exit For
            End If
        Next
        oRet.m_FaultEvents.Add(oFaultEventRecord)
    End Sub

    ''' <summary>
    ''' Returns the index of the only disc containing the given time, -1 when more than one
    ''' candidate matches and -2 when none does. Candidates are discs from nFromIndex, below
    ''' _MaxDiscos when positive, on the same date, with the given registration or any when it is
    ''' empty, whose range widened by nDifMinutes contains the time. Discs with an obsolete end
    ''' count as a lone match only when no complete disc matched. Example: 06:00–12:00 and
    ''' 11:50–18:00 at 11:55 give -1.
    ''' </summary>
    Private Shared Function wf_GetIndexDisco(ByRef ficheroAnalizado As AnalizeFileDC, nDataRealActivity As Date, sMatricula As String, nDifMinutes As Integer, nFromIndex As Integer, _IsUnknown As Boolean, _MaxDiscos As Integer) As Integer
        Dim DataMin As Date
        Dim DataMax As Date
        Dim oDisco As Dictionary.Analize_DiscoRecord
        Dim oArray As New List(Of Integer)
        Dim oArrayIncompletos As New List(Of Integer)
        Dim nextMidnight As Date
        Dim DiaActivitat As Date = nDataRealActivity.Date

        For i As Integer = nFromIndex To ficheroAnalizado.m_Discos.Count - 1
            If _MaxDiscos > 0 AndAlso i >= _MaxDiscos Then
                Exit For
            End If
            oDisco = ficheroAnalizado.m_Discos(i)
            If oDisco.DateDay = DiaActivitat Then
                If oDisco.Vehicle.Matricula = sMatricula OrElse sMatricula.Length = 0 Then
                    DataMin = oDisco.BeginDate
                    DataMax = oDisco.EndDate
                    If nDifMinutes > 0 Then
                        DataMin = DataMin.AddMinutes(-nDifMinutes)
                        DataMax = DataMax.AddMinutes(nDifMinutes)
                    End If

                    If nDataRealActivity >= DataMin Then
                        If nDataRealActivity <= DataMax Then
                            If Not Constants.IsObsoleteDate(DataMax) Then
                                oArray.Add(i)
                            Else
                                nextMidnight = DiaActivitat.AddDays(1).AddMilliseconds(-1)
                                If nDataRealActivity <= nextMidnight Then
                                    oArrayIncompletos.Add(i)
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        Next


        If oArray.Count = 1 AndAlso oArrayIncompletos.Count = 0 Then Return oArray(0)
        If oArray.Count = 0 AndAlso oArrayIncompletos.Count = 1 Then Return oArrayIncompletos(0)
        If oArray.Count = 0 AndAlso oArrayIncompletos.Count = 0 Then Return -2
        Return -1
    End Function


    ''' <summary>
    ''' Absolute difference in fractional minutes; the order of the arguments does not matter.
    ''' </summary>
    Private Shared Function wf_GetDiffMinutes(nData1 As Date, nData2 As Date) As Double
        Return Math.Abs((nData1 - nData2).TotalMinutes)
    End Function

    ''' <summary>
    ''' Appends a typed message to the analysis's dirty list.
    ''' </summary>
    Private Shared Sub wf_AcumularDirty(oFileDC As AnalizeFileDC, Type As Dictionary.eAnalizeFileDirtyType, sMessage As String)
        Dim oMessage As New Dictionary.Analize_DirtyMessage(Type, sMessage)
        oFileDC.m_DirtyMessages.Add(oMessage)
    End Sub

    ''' <summary>
    ''' Shows the message in a modal message box.
    ''' </summary>
    Private Shared Sub wf_DisplayError(ByVal sMessage As String)
        MsgBox(sMessage)
    End Sub


    ''' <summary>
    ''' Working record for wf_SetActivity: one card activity entry with its absolute start time and
    ''' the disc it was assigned to.
    ''' </summary>
    Private Class ActTemp
        Private m_DataRealWS As Date = Nothing
        Private m_Info As Dictionary.ActivityRecordInfo = Nothing
        Friend Const fIndex_PDT As Integer = -1
        Friend Const fIndex_AILLAT As Integer = -2
        ''' <summary>
        ''' -1 while pending (fIndex_PDT), -2 when isolated (fIndex_AILLAT), otherwise an index into
        ''' m_Discos.
        ''' </summary>
        Private m_IndexDiscoTemporal As Integer = -1  ' -1: PDT, -2: Ailla
        Public Sub New(_Info As Dictionary.ActivityRecordInfo, _DataReal As Date)
            m_Info = _Info
            m_DataRealWS = _DataReal
        End Sub

        Public ReadOnly Property Info As Dictionary.ActivityRecordInfo
            Get
                Return (m_Info)
            End Get
        End Property
        Friend ReadOnly Property DataRealWS As Date
            Get
                Return m_DataRealWS
            End Get
        End Property
        Friend Sub f_SetIndexDiscoTemporal(_Value As Integer)
            m_IndexDiscoTemporal = _Value
        End Sub
        Friend ReadOnly Property IndexDiscoTemporal As Integer
            Get
                Return m_IndexDiscoTemporal
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Minimal growable list of ActTemp: Add grows the array by one element per call with ReDim
    ''' Preserve, and m_MaxItems is the item count.
    ''' </summary>
    Private Class ActTempCollection

        Private m_Item() As ActTemp
        Private m_MaxItems As Integer

        Friend Sub New()
            ReDim m_Item(0)
            m_MaxItems = 0
        End Sub
        Public Sub Add(_Value As ActTemp)

            ReDim Preserve m_Item(m_MaxItems)
            m_Item(m_MaxItems) = _Value
            m_MaxItems += 1

        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return m_MaxItems
            End Get
        End Property
        Default Public ReadOnly Property Item(_Index As Integer) As ActTemp
            Get
                Return (m_Item(_Index))
            End Get
        End Property
        ''' <summary>
        ''' Whether the activity at _Index looks like the start of a new disc: a change of date, or
        ''' a card insertion after a not-inserted activity with a rule picked by _SystemChecking (0:
        ''' work after anything but driving; 1: work after work; 2: anything after anything but
        ''' driving). Index 0 never counts.
        ''' </summary>
        Private Function pIsStartDisk(_Index As Integer, _SystemChecking As Byte) As Boolean
            If _Index <= 0 Then Return False
            If m_Item(_Index - 1).DataRealWS.Date <> m_Item(_Index).DataRealWS.Date Then Return True
            Dim oAct As Dictionary.ActivityRecordInfo
            Dim oActAnterior As Dictionary.ActivityRecordInfo

            oAct = m_Item(_Index).Info
            oActAnterior = m_Item(_Index - 1).Info
            If oAct.EstatTarjeta = Dictionary.eCardState.Insertada AndAlso
                oActAnterior.EstatTarjeta = Dictionary.eCardState.NoInsertada Then

                Select Case _SystemChecking
                    Case 0
                        If oAct.Activitat = Dictionary.eActivitatInfo.Treball Then
                            If oActAnterior.Activitat <> Dictionary.eActivitatInfo.Conduccio Then Return True
                        End If
                    Case 1
                        If oAct.Activitat = Dictionary.eActivitatInfo.Treball Then
                            If oActAnterior.Activitat = Dictionary.eActivitatInfo.Treball Then Return True
                        End If
                    Case 2
                        If oActAnterior.Activitat <> Dictionary.eActivitatInfo.Conduccio Then Return True
                End Select

            End If
            Return False
        End Function

        ''' <summary>
        ''' Resolves a run of pending (-1) activities containing nStart from the nearest assigned
        ''' activities on each side, giving up when either side has none. The same disc on both
        ''' sides fills the run with it. Otherwise the run is narrowed to its first and last pending
        ''' entries and split into consecutive disc indexes when the detected disc starts match the
        ''' index difference, treating neighbouring indexes as neighbouring discs. Returns False
        ''' when it falls back to the earlier disc.
        ''' </summary>
        Friend Function SetActivityNegatives(nStart As Integer) As Boolean
            Dim nFinish As Integer
            nFinish = Me.m_MaxItems - 1

            Dim indexAnterior As Integer = -1
            Dim indexSeguent As Integer = -1

            ' Searching backwards, nStart becomes the position right after the last assigned
            ' activity before the run; the forward search then sets nFinish just before the next
            ' assigned one.
            For j As Integer = nStart - 1 To 0 Step -1
                If Me.m_Item(j).IndexDiscoTemporal >= 0 Then
                    indexAnterior = Me.m_Item(j).IndexDiscoTemporal
                    nStart = j + 1
                    Exit For
                End If
            Next
            If indexAnterior = -1 Then Return False 'Si no encontramos el anterior, no lo buscamos

            'Buscamos el posterior
            For j As Integer = nStart + 1 To Me.m_MaxItems - 1
                If Me.m_Item(j).IndexDiscoTemporal >= 0 Then
                    indexSeguent = Me.m_Item(j).IndexDiscoTemporal
                    nFinish = j - 1
                    Exit For
                End If
            Next
            If indexSeguent = -1 Then Return False

            If indexAnterior = indexSeguent Then
                'Desde el nStart hasta el nFinish, son de disco (XX) 
                SetActivityNegativesX(nStart, nFinish, indexAnterior)
                Return True
            End If
            'Buscamos primer -1 
            For j As Integer = nStart To nFinish
                If Me.m_Item(j).IndexDiscoTemporal = -1 Then
                    nStart = j
                    Exit For
                End If
            Next
            For j As Integer = nFinish To nStart Step -1
                If Me.m_Item(j).IndexDiscoTemporal = -1 Then
                    nFinish = j
                    Exit For
                End If
            Next
            ' A gap of two disc indexes with a single pending activity puts that activity on the
            ' disc in between.
            If indexSeguent - indexAnterior = 2 And nFinish = nStart Then
                SetActivityNegativesX(nStart, nFinish, indexAnterior + 1)
                Return True
            End If
            ' Up to six start positions are collected, trying the three insertion rules in turn
            ' until one yields exactly as many starts as the index difference. The scan includes
            ' the assigned activity after the run, so a start found there closes the run. Example:
            ' disc 4 before, disc 5 after and one start found at the activity following the run
            ' leave the whole run on disc 4.
            Dim cambi09(5) As Integer
            Dim newIndex As Integer = 0
            For j As Integer = nStart To nFinish + 1
                If pIsStartDisk(j, 0) And newIndex < 6 Then
                    cambi09(newIndex) = j
                    newIndex += 1
                End If

            Next
            If newIndex <> indexSeguent - indexAnterior Then
                newIndex = 0
                For j As Integer = nStart To nFinish + 1
                    If pIsStartDisk(j, 1) And newIndex < 6 Then
                        cambi09(newIndex) = j
                        newIndex += 1
                    End If
                Next
            End If
            If newIndex <> indexSeguent - indexAnterior Then
                newIndex = 0
                For j As Integer = nStart To nFinish + 1
                    If pIsStartDisk(j, 2) And newIndex < 6 Then
                        cambi09(newIndex) = j
                        newIndex += 1
                    End If
                Next
            End If

            If newIndex = indexSeguent - indexAnterior Then
                For j As Integer = 0 To newIndex - 1
                    SetActivityNegativesX(nStart, cambi09(j) - 1, indexAnterior)
                    nStart = cambi09(j)
                    indexAnterior = indexAnterior + 1
                Next
                SetActivityNegativesX(nStart, nFinish, indexAnterior)
                Return True
            End If

            ' For adjacent discs without a matching count, the run is split at the first work
            ' activity with the card inserted after a not-inserted, non-driving one.
            If indexSeguent - indexAnterior = 1 Then
                For j As Integer = nStart To nFinish
                    'Conduccio con ... en un dia  de descanso
                    If Me.m_Item(j).Info.Activitat = Dictionary.eActivitatInfo.Treball AndAlso _
                        Me.m_Item(j).Info.EstatTarjeta = Dictionary.eCardState.Insertada AndAlso _
                        Me.m_Item(j - 1).Info.EstatTarjeta = Dictionary.eCardState.NoInsertada AndAlso _
                        Me.m_Item(j - 1).Info.Activitat <> Dictionary.eActivitatInfo.Conduccio Then
                        'treballando
                        SetActivityNegativesX(nStart, j - 1, indexAnterior)
                        SetActivityNegativesX(j, nFinish, indexAnterior + 1)
                        Return True
                    End If
                Next
            End If
            ' Fallback: the whole run goes to the earlier disc.
            SetActivityNegativesX(nStart, nFinish, indexAnterior)
            Return False
        End Function

        ''' <summary>
        ''' Assigns nDiskNumber to the pending entries from nStart to nFinish inclusive; entries
        ''' already assigned keep their value and an empty range does nothing.
        ''' </summary>
        Friend Function SetActivityNegativesX(nStart As Integer, nFinish As Integer, nDiskNumber As Integer) As Boolean

            For i As Integer = nStart To nFinish
                If m_Item(i).IndexDiscoTemporal = -1 Then
                    m_Item(i).f_SetIndexDiscoTemporal(nDiskNumber)
                End If
            Next
            Return True
        End Function

    End Class
End Class
End Namespace
