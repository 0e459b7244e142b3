' Turns a parsed vehicle-unit download into an analysis result: card insertion/withdrawal periods
' with odometer readings, places, attached activities and GNSS points, plus event, fault and
' over-speed records and a list of dirty messages for entries that could not be placed. DoAnalize
' either loads the file through Factory or takes an already parsed FileVU. wf_AnalizeFromFileVU
' then runs the steps in a fixed order: card periods first, then odometer gap filling, then the
' activities and GNSS points that attach to those periods, then places and faults. Every step
' writes into one new AnalizeFileVU through its Friend fields, and the read-only properties expose
' the result. The activity repair step also edits the input FileVU's activity collections in
' place.
Imports DigitalTacho.FileTGD.Dictionary

Namespace FileTGD

    Public Class AnalizeFileVU

#Region "Constants"

        ''' <summary>
        ''' Tolerance used by wf_GetKmsMidnight when matching a time to the midnight that ends a day
        ''' record; a time of 23:59:59 is one second away from that midnight and matches.
        ''' </summary>
        Private Const fMargeMinutsSmall As Integer = 2
        Private Const fMargeMinutsBig As Integer = 15
        ''' <summary>
        ''' Largest gap, in minutes, between one period's end and the next period's begin for
        ''' wf_SetMovePlacesX1 to copy a known odometer value across to an unknown one.
        ''' </summary>
        Private Const fMargeMinutsPlace As Integer = 6
        ''' <summary>
        ''' Number of day changes counted while walking back from the newest period before the walk
        ''' stops and older periods keep their provisional mark.
        ''' </summary>
        Private Const fMaximDiesVU As Integer = 130

        ''' <summary>
        ''' Marks an unknown odometer value; other parts of this class compare against the literal
        ''' -1 instead, so both must change together.
        ''' </summary>
        Private Const fKmsBad As Integer = -1

#End Region

#Region "Private vars"

        ''' <summary>
        ''' These fields are filled by the shared analysis functions of this class. The list keeps
        ''' periods in the order they were added, and later steps treat neighbouring items as
        ''' consecutive periods.
        ''' </summary>
        Friend m_CardIW As New Analize_CardIWRecordCollection
        Friend m_FaultEvents As New Analize_FaultEventRecordCollection
        Friend m_Places As New Analize_PlaceEventRecordCollection
        Friend m_DirtyMessages As New Analize_DirtyMessageCollection
        ''' <summary>
        ''' Keeps DateNull when the analysis returns early because the header or the activity data
        ''' is missing.
        ''' </summary>
        Friend m_TransferDate As DateTime = Constants.DateNull

#End Region

#Region "Constructor"

        Public Sub New()

        End Sub

#End Region

#Region "Public Properties"

        Public ReadOnly Property CardIW() As Analize_CardIWRecordCollection
            Get
                Return m_CardIW
            End Get
        End Property

        Public ReadOnly Property FaultEvents() As Analize_FaultEventRecordCollection
            Get
                Return m_FaultEvents
            End Get
        End Property

        Public ReadOnly Property Places() As Analize_PlaceEventRecordCollection
            Get
                Return m_Places
            End Get
        End Property


        Public ReadOnly Property DirtyMessages() As Analize_DirtyMessageCollection
            Get
                Return m_DirtyMessages
            End Get
        End Property

        ''' <summary>
        ''' Obtiene la fecha de la transmisión del archivo de VU
        ''' </summary>
        Public ReadOnly Property GetTransferDate() As Date
            Get
                Return m_TransferDate
            End Get
        End Property

        ''' <summary>
        ''' Obtiene la fecha más pequeña del conjunto de tarjetas insertadas
        ''' </summary>
        Public ReadOnly Property GetMinimDate() As Date
            Get
                ' The default Date value (Nothing) marks "not yet set", so with no non-provisional
                ' periods the default value is returned; only the date part of each begin time is
                ' compared.
                Dim dMin As Date = Nothing
                Dim x As Integer
                For x = 0 To m_CardIW.Count - 1
                    If m_CardIW.Item(x).Provisional = False Then
                        If dMin = Nothing Then
                            dMin = m_CardIW.Item(x).BeginDate.Date
                        ElseIf m_CardIW.Item(x).BeginDate.Date < dMin Then
                            dMin = m_CardIW.Item(x).BeginDate.Date
                        End If
                    End If
                Next
                Return dMin
            End Get
        End Property

        ''' <summary>
        ''' Same scan as GetMinimDate but keeps the latest date; it also reads BeginDate, not
        ''' EndDate, so a period running past midnight counts under its begin day.
        ''' </summary>
        Public ReadOnly Property GetMaximDate() As Date
            Get
                Dim dMax As Date = Nothing
                Dim x As Integer
                For x = 0 To m_CardIW.Count - 1
                    If m_CardIW.Item(x).Provisional = False Then
                        If dMax = Nothing Then
                            dMax = m_CardIW.Item(x).BeginDate.Date
                        ElseIf m_CardIW.Item(x).BeginDate.Date > dMax Then
                            dMax = m_CardIW.Item(x).BeginDate.Date
                        End If
                    End If
                Next
                Return dMax
            End Get
        End Property

#End Region

#Region "Public Shared Methods"

        ''' <summary>
        ''' A missing file gives an empty analysis rather than an exception.
        ''' </summary>
        Public Shared Function DoAnalize(ByVal _item As FileVU, ByVal _createDate As Date) As AnalizeFileVU
            If _item Is Nothing Then
                Return New AnalizeFileVU
            Else
                Return wf_AnalizeFromFileVU(_item, _createDate)
            End If
        End Function

        ''' <summary>
        ''' Any failure while loading or analysing is caught and an empty analysis is returned, so
        ''' callers see the same result as for a file with no data.
        ''' </summary>
        Public Shared Function DoAnalize(ByVal _pathFileName As String) As AnalizeFileVU
            Try
                Dim mInfo As IFileInfo = Factory.CreateNewInstance(_pathFileName)
                Return wf_AnalizeFromFileVU(mInfo.ContentVU, mInfo.CreationDate)
            Catch ex As Exception
                Return New AnalizeFileVU
            End Try
        End Function

#End Region

#Region "Analize Functions"

        ''' <summary>
        ''' Order matters: wf_CardIW builds the periods, wf_SetMoveKms fills their unknown odometer
        ''' values, and wf_Activities and wf_GNSS can only attach records to periods that already
        ''' exist. Places and faults do not depend on the periods.
        ''' </summary>
        Private Shared Function wf_AnalizeFromFileVU(ByVal _item As FileVU, ByVal _createDate As Date) As AnalizeFileVU
            Dim oRet As New AnalizeFileVU

            ' Both the header and the activity data are required; without either, the empty result
            ' is returned with its transfer date left at DateNull.
            If _item.vuResumHeader Is Nothing Then
                Return oRet
            End If
            If _item.vuActivityData Is Nothing Then
                Return oRet
            End If

            If (_item.vuResumHeader Is Nothing) Then
                oRet.m_TransferDate = _createDate
            Else
                ' The transfer date is taken from the header's current date and time.
                oRet.m_TransferDate = _item.vuResumHeader.CurrentDateTime
            End If

            wf_CardIW(_item, oRet)
            wf_SetMoveKms(_item, oRet)
            wf_Activities(_item, oRet)
            wf_GNSS(_item, oRet)
            If Not _item.vuEventsFaultsData Is Nothing Then
                ' Places are added only when the events/faults block exists; wf_Faults makes the
                ' same check itself.
                wf_Places(_item, oRet, _item.vuResumHeader.VehicleRegistration)
            End If
            wf_Faults(_item, oRet, _item.vuResumHeader.VehicleRegistration)

            Return oRet
        End Function

        ''' <summary>
        ''' El lapsus de temps × facilitar el funcionament de les tarjetes del conductor i copilot
        ''' </summary>
        Private Shared Sub wf_CardIW(ByVal _item As FileVU, ByRef oRet As AnalizeFileVU)
            '////////////////////////////////////////////////////////////////////////////////
            'Agrupamos los insert/withdrawal por posibles errores de exceso de tiempo
            '////////////////////////////////////////////////////////////////////////////////
            For x As Integer = 0 To _item.vuActivityData.Count - 1
                ' Each day record contributes its own card records, clamped to that day by
                ' wf_CardIWX, so a card that stays inserted across midnight yields one period per
                ' day.
                For x2 As Integer = 0 To _item.vuActivityData.Item(x).vuCardIWRecordCollection.Count - 1
                    Dim oCardVU As vuCardIWRecord = _item.vuActivityData.Item(x).vuCardIWRecordCollection.Item(x2)
                    wf_CardIWX(oRet, _item.vuActivityData.Item(x).TimeReal, _item.vuActivityData.Item(x).KmsMidnight, oCardVU)
                Next
            Next

            ' With no periods there is nothing to complete, and the steps below index the list
            ' directly.
            If (oRet.m_CardIW.Count = 0) Then Return

            Dim itmAct As Analize_CardIWRecord = Nothing
            Dim itmAnt As Analize_CardIWRecord = Nothing
            For x As Integer = 0 To oRet.m_CardIW.Count - 1
                itmAnt = itmAct
                itmAct = oRet.m_CardIW.Item(x)
                ' Every period starts out provisional here; the backward walk further down clears
                ' the mark on the most recent ones.
                itmAct.m_Provisional = True
                ' An unknown begin reading (a period clamped to 00:00) is taken from the midnight
                ' reading of the day before, and when a previous period exists the smaller of that
                ' value and the previous end reading is used. For example, with a previous end of
                ' 1200 and a midnight value of 1180 the begin becomes 1180; with a previous end of
                ' 1150 it becomes 1150.
                If itmAct.BeginKms = -1 Then
                    Dim nKms As Integer = wf_GetKmsMidnight(_item, itmAct.BeginDate)
                    If itmAnt Is Nothing Then
                        itmAct.f_BeginKms = nKms
                    Else
                        If itmAnt.EndKms >= nKms Then
                            itmAct.f_BeginKms = nKms
                        Else
                            itmAct.f_BeginKms = itmAnt.EndKms
                        End If
                    End If
                End If
                ' A midnight reading is accepted as the end only when it is not below the begin
                ' reading; otherwise the end stays -1 and may still be filled from a place record
                ' below.
                If itmAct.EndKms = -1 Then
                    Dim nKms As Integer = wf_GetKmsMidnight(_item, itmAct.EndDate)
                    If itmAct.BeginKms <= nKms Then
                        itmAct.f_EndKms = nKms
                    End If
                End If
                ' A place found within the configured minute windows supplies the nation and
                ' region, and also the odometer value when it is still unknown. When no place is
                ' found, new empty Country and Region objects are stored, so later code can call
                ' IsNullNumericCode without a null check.
                Dim oPlace As PlaceRecord = wf_GetPlace(_item, itmAct.BeginDate)
                If oPlace Is Nothing Then
                    itmAct.m_BeginNation = New Country
                    itmAct.m_BeginRegion = New Region
                Else
                    If itmAct.BeginKms = -1 Then
                        itmAct.f_BeginKms = oPlace.Kms
                    End If
                    itmAct.m_BeginNation = oPlace.Nation
                    itmAct.m_BeginRegion = oPlace.Region
                End If
                oPlace = wf_GetPlace(_item, itmAct.EndDate)
                If oPlace Is Nothing Then
                    itmAct.m_EndNation = New Country
                    itmAct.m_EndRegion = New Region
                Else
                    If itmAct.EndKms = -1 Then
                        itmAct.f_EndKms = oPlace.Kms
                    End If
                    itmAct.m_EndNation = oPlace.Nation
                    itmAct.m_EndRegion = oPlace.Region
                End If
            Next
            ' itmAct is cleared here, so on the first pass of this loop itmAnt is Nothing.
            itmAct = Nothing
            Dim sp As New TimeSpan(0, 0, 0)
            Dim ep As New TimeSpan(23, 59, 59)
            ' Bridges a card period split at midnight. When the current period starts at 00:00:00
            ' with no nation, and the previous one ends at 23:59:59 with no end nation, both ends
            ' take the previous period's begin nation and region.
            For x As Integer = 0 To oRet.m_CardIW.Count - 1
                itmAnt = itmAct
                itmAct = oRet.m_CardIW.Item(x)
                If itmAct.BeginNation.IsNullNumericCode Then
                    If Not itmAnt Is Nothing Then
                        If itmAnt.EndNation.IsNullNumericCode Then
                            If itmAct.BeginDate.TimeOfDay = sp Then
                                If itmAnt.EndDate.TimeOfDay = ep Then
                                    itmAct.m_BeginNation = itmAnt.BeginNation
                                    itmAct.m_BeginRegion = itmAnt.BeginRegion
                                    itmAnt.m_EndNation = itmAnt.BeginNation
                                    itmAnt.m_EndRegion = itmAnt.BeginRegion
                                End If
                            End If
                        End If
                    End If
                End If
            Next
            ' Walks from the newest period back to the oldest, clearing the provisional mark and
            ' counting each change of begin date. Once the count passes fMaximDiesVU the walk
            ' stops, and the older periods keep the mark set in the first loop.
            itmAct = oRet.m_CardIW.Item(oRet.m_CardIW.Count - 1)
            Dim nCont As Integer = 0
            Dim dTemp As Date = itmAct.BeginDate.Date
            Dim y As Integer
            For y = oRet.m_CardIW.Count - 1 To 0 Step -1
                itmAct = oRet.m_CardIW.Item(y)
                itmAct.m_Provisional = False
                If itmAct.BeginDate.Date <> dTemp Then
                    nCont += 1
                    If nCont > fMaximDiesVU Then
                        Exit For
                    End If
                    dTemp = itmAct.BeginDate.Date
                End If
            Next
            ' After the walk, itmAct is the period where the walk stopped, or the first period if
            ' it ran to the end. That period is marked provisional again when the first period's
            ' begin reading is still unknown.
            If oRet.m_CardIW.Count > 0 Then
                If oRet.m_CardIW.Item(0).BeginKms = -1 Then
                    itmAct.m_Provisional = True
                End If
                For x As Integer = 0 To oRet.m_CardIW.Count - 1
                    itmAct = oRet.m_CardIW.Item(x)
                    ' Any period whose end date Constants.IsObsoleteDate reports as obsolete is
                    ' marked provisional, whatever its position.
                    If Constants.IsObsoleteDate(itmAct.EndDate) Then
                        itmAct.m_Provisional = True
                    End If
                Next
            End If
        End Sub

        ''' <summary>
        ''' Clamps one card record to the day of its activity record. For a day whose real time is
        ''' 14:30, the bounds become 00:00:00 and 23:59:59. An insertion the evening before starts
        ''' the period at 00:00:00 with an unknown reading, and a withdrawal the next morning ends
        ''' it at 23:59:59 with the day's midnight reading.
        ''' </summary>
        Private Shared Sub wf_CardIWX(ByRef oRet As AnalizeFileVU, ByVal nBeginDate00 As Date, ByVal nKmsMidnight2359 As Long, ByVal oCardVU As vuCardIWRecord)
            Dim nEndDate2359 As Date
            nBeginDate00 = nBeginDate00.Date
            Dim itmKCG1 As New Analize_CardIWRecord
            itmKCG1.m_CardSlotNumber = oCardVU.m_CardSlotNumber
            itmKCG1.m_FullCardNumber = oCardVU.m_FullCardNumber
            itmKCG1.m_FirstNames = oCardVU.HolderFirstNames
            itmKCG1.m_Surname = oCardVU.HolderSurname
            nEndDate2359 = nBeginDate00.AddDays(1).AddSeconds(-1)
            'Fechas
            If oCardVU.CardInsertionTime < nBeginDate00 Then
                itmKCG1.f_BeginDate = nBeginDate00
                itmKCG1.f_BeginKms = -1
            Else
                itmKCG1.f_BeginDate = oCardVU.m_CardInsertionTime
                itmKCG1.f_BeginKms = oCardVU.m_VehicleKmsValueAtInsertion
            End If
            If oCardVU.m_CardWithdrawalTime > nEndDate2359 Then
                itmKCG1.f_EndDate = nEndDate2359
                itmKCG1.f_EndKms = nKmsMidnight2359
            Else
                itmKCG1.f_EndDate = oCardVU.m_CardWithdrawalTime
                itmKCG1.f_EndKms = oCardVU.m_VehicleKmsWithdrawal
            End If
            Dim dTemp As Date
            ' Swaps the bounds when the end is earlier than the begin, so later range checks can
            ' rely on BeginDate <= EndDate.
            If itmKCG1.EndDate < itmKCG1.BeginDate Then
                dTemp = itmKCG1.EndDate
                itmKCG1.f_EndDate = itmKCG1.BeginDate
                itmKCG1.f_BeginDate = dTemp
            End If
            ' A period already listed with the same begin time, slot and card number is dropped,
            ' so a card record that appears twice in the data yields only one period.
            If wf_GetIndexCardIW(oRet, itmKCG1) = -1 Then
                oRet.m_CardIW.Add(itmKCG1)
            End If
        End Sub

        ''' <summary>
        ''' Returns the index of the first period matching on begin time, slot and card number, or
        ''' -1 when none matches.
        ''' </summary>
        Private Shared Function wf_GetIndexCardIW(ByVal oRet As AnalizeFileVU, ByVal oCardIW As Analize_CardIWRecord) As Integer
            Dim oListed As Analize_CardIWRecord
            For x As Integer = 0 To oRet.m_CardIW.Count - 1
                oListed = oRet.m_CardIW.Item(x)
                If (oCardIW.BeginDate = oListed.BeginDate) Then
                    If oCardIW.m_CardSlotNumber = oListed.m_CardSlotNumber Then
                        If oCardIW.m_FullCardNumber.IsSameValues(oListed.FullCardNumber) Then
                            Return x
                        End If
                    End If
                End If
            Next
            Return -1
        End Function

        ''' <summary>
        ''' Every pair is handled by X1 first and only then by X2, so X2 sees the values X1 filled
        ''' in. Within each pass the pairs are visited oldest first, so a filled value can carry
        ''' forward along a chain of periods.
        ''' </summary>
        Private Shared Sub wf_SetMoveKms(ByVal oFileVU As FileVU, ByRef oRet As AnalizeFileVU)
            For x As Integer = 1 To oRet.m_CardIW.Count - 1
                wf_SetMovePlacesX1(oRet.m_CardIW(x), oRet.m_CardIW(x - 1))
            Next
            For x As Integer = 1 To oRet.m_CardIW.Count - 1
                wf_SetMovePlacesX2(oRet.m_CardIW(x), oRet.m_CardIW(x - 1))
            Next
        End Sub

        Private Shared Sub wf_SetMovePlacesX1(ByVal oActual As Analize_CardIWRecord, ByVal oAnterior As Analize_CardIWRecord)
            ' For example, when the previous period ends at 10:00 at 5000 km and the current one
            ' begins at 10:04 with an unknown reading, the gap of 4 minutes is within 6 and the
            ' current begin becomes 5000. Only one side is filled per pair, and the current begin
            ' takes priority.
            If wf_GetDiffMinutes(oActual.BeginDate, oAnterior.EndDate) <= fMargeMinutsPlace Then
                If oActual.BeginKms = fKmsBad Then
                    oActual.f_BeginKms = oAnterior.EndKms
                ElseIf oAnterior.EndKms = fKmsBad Then
                    oAnterior.f_EndKms = oActual.BeginKms
                End If
            End If
        End Sub

        Private Shared Sub wf_SetMovePlacesX2(ByVal oActual As Analize_CardIWRecord, ByVal oAnterior As Analize_CardIWRecord)
            ' When the current period's begin reading is unknown but its end equals the previous
            ' period's end, no distance was covered, so the begin takes that same value.
            If oActual.BeginKms = -1 Then
                If oActual.EndKms = oAnterior.EndKms Then
                    oActual.f_BeginKms = oAnterior.EndKms
                End If
            End If
            ' When the previous period's end reading is unknown but the current begin equals the
            ' previous begin, the previous period's end is set to its own begin reading.
            If oAnterior.EndKms = -1 Then
                If oActual.BeginKms = oAnterior.BeginKms Then
                    oAnterior.f_EndKms = oAnterior.BeginKms
                End If
            End If
        End Sub

        ''' <summary>
        ''' Returns the midnight odometer of the first day record whose following midnight lies
        ''' within fMargeMinutsSmall of the given time, or -1 when none does. A time of 00:00:00 on
        ''' one day is 0 minutes from the midnight that ends the previous day's record, so it gets
        ''' that previous day's reading.
        ''' </summary>
        Private Shared Function wf_GetKmsMidnight(ByVal oFileVU As FileVU, ByVal nDateTime As Date) As Integer
            Dim oActInf As vuActivityRecord
            For y As Integer = 0 To oFileVU.vuActivityData.Count - 1
                oActInf = oFileVU.vuActivityData.Item(y)
                Dim nData As DateTime = oActInf.TimeReal
                If wf_GetDiffMinutes(nData.Date.AddDays(1), nDateTime) < fMargeMinutsSmall Then
                    Return oActInf.KmsMidnight
                End If
            Next
            Return -1
        End Function

        Private Shared Function wf_GetPlace(ByVal oFileVU As FileVU, ByVal nDateTime As Date) As PlaceRecord
            ' The configured ranges are tried in list order, and for each range every day's places
            ' are scanned in file order. The first place within the range is returned, not the
            ' nearest one. Both tests measure the same absolute difference.
            Dim avMargen As List(Of Integer) = Manager.Config().MinutsRangPlaces
            For Each nRang As Integer In avMargen
                Dim oActInf As vuActivityRecord
                For y As Integer = 0 To oFileVU.vuActivityData.Count - 1
                    oActInf = oFileVU.vuActivityData.Item(y)
                    For x As Integer = 0 To oActInf.vuPlacesWorkCollection.Count - 1
                        Dim oPlaWC As vuPlaceWorkRecord = oActInf.vuPlacesWorkCollection.Item(x)
                        If wf_GetDiffMinutes(oPlaWC.Place.Time, nDateTime) < nRang Then
                            Return oPlaWC.Place
                        ElseIf wf_GetDiffMinutes(nDateTime, oPlaWC.Place.Time) < nRang Then
                            Return oPlaWC.Place
                        End If
                    Next
                Next
            Next
            Return Nothing
        End Function

        ''' <summary>
        ''' Busca las actividades con plantillas incorrectas
        ''' </summary>
        ''' <param name="activities">Las actividades a limpiar</param>
        Private Shared Sub pFindAndRepairBadTemplates(ByVal activities As vuActivityData)
            ' Stops at the second-to-last day because each check reads the next day's first entry;
            ' with fewer than two days nothing runs.
            For day As Integer = 0 To activities.Count - 2
                Dim act As vuActivityRecord = activities(day)
                Dim numRecords As Integer = act.ActivityRecordInfoCollection.Count
                ' Looks at the last three entries of a day: card inserted, then work with no card,
                ' then rest with no card lasting at least as long as the work. The next day must
                ' also start at minute 0 with rest and no card.
                If numRecords >= 3 Then
                    Dim w1 As ActivityRecordInfo = act.ActivityRecordInfoCollection(numRecords - 3)
                    If Not (w1 Is Nothing) AndAlso w1.Minuts <> 0 AndAlso w1.EstatTarjeta = eCardState.Insertada Then
                        Dim w2 As ActivityRecordInfo = act.ActivityRecordInfoCollection(numRecords - 2)
                        If Not (w2 Is Nothing) AndAlso w2.Minuts <> 0 AndAlso w2.Activitat = eActivitatInfo.Treball AndAlso w2.EstatTarjeta = eCardState.NoInsertada Then
                            Dim w3 As ActivityRecordInfo = act.ActivityRecordInfoCollection(numRecords - 1)
                            If Not (w3 Is Nothing) AndAlso w3.Minuts <> 0 AndAlso w3.Activitat = eActivitatInfo.Pausa_Descans AndAlso w3.EstatTarjeta = eCardState.NoInsertada AndAlso w3.Minuts >= w2.Minuts Then
                                'check tomorro starts with a no interruptions
                                Dim w1b As ActivityRecordInfo = activities(day + 1).ActivityRecordInfoCollection(0)
                                ' For example, entries at minutes 1000 (inserted), 1020 (work, no
                                ' card) and 1030 (rest, no card), followed by a next day starting
                                ' at 0 with rest, become 1000 and 1020 as rest, and the entry at
                                ' 1030 is removed.
                                If Not (w1b Is Nothing) AndAlso w1b.Minuts = 0 AndAlso w1b.Activitat = eActivitatInfo.Pausa_Descans AndAlso w1b.EstatTarjeta = eCardState.NoInsertada Then
                                    'All the conditions are verified
                                    'Some cases has a templade like this
                                    '...........Car desconnectada, activitat treball
                                    '...........Car desconnectada, activitat descans, minuts superiors a treball
                                    '...........Car desconnectada, activitat descans, minuts a 0
                                    'And the normal is. 
                                    '...........Car desconnectada, activitat descans, minuts a 0
                                    'Is moved the errors to line 3
                                    'It's moved to line 2 (work) to descans
                                    act.ActivityRecordInfoCollection(numRecords - 2).SetActivity(eActivitatInfo.Pausa_Descans)
                                    'Remove de line number 3
                                    act.ActivityRecordInfoCollection.RemoveLast()
                                End If
                            End If
                        End If
                    End If
                End If
            Next
        End Sub

        ''' <summary>
        ''' Places every activity entry into the period of its slot that covers its time. Entries
        ''' that cannot be placed are either merged as rest or reported as dirty messages. The step
        ''' then trims duplicate and boundary activities and drops periods that end up with none.
        ''' </summary>
        Private Shared Sub wf_Activities(ByVal oFileVU As FileVU, ByRef oRet As AnalizeFileVU)
            'Find bad templates
            pFindAndRepairBadTemplates(oFileVU.vuActivityData)
            '/////////////////////////////////////////////////////
            'Reparamos los errores de las plantillas
            '/////////////////////////////////////////////////////
            Dim nIndCarIW As Integer = -1
            For x As Integer = 0 To oFileVU.vuActivityData.Count - 1
                For x2 As Integer = 0 To oFileVU.vuActivityData.Item(x).ActivityRecordInfoCollection.Count - 1
                    Dim oItmV As ActivityRecordInfo = oFileVU.vuActivityData.Item(x).ActivityRecordInfoCollection.Item(x2)
                    ' Minuts counts minutes from the day's midnight, so 615 on a day record gives
                    ' 10:15.
                    Dim nDataWS As Date = oFileVU.vuActivityData.Item(x).TimeReal.Date.AddMinutes(oItmV.Minuts)
                    ' nIndCarIW remembers the last period that received an entry, for the rest
                    ' merge below.
                    Dim nIndex As Integer = wf_GetIndexCardIW_Activity(oItmV.CardSlotNumber, nDataWS, oItmV, oRet)
                    If nIndex >= 0 Then
                        Dim oRAC3 As New Analize_ActivityRecord(nDataWS, oItmV.Activitat, oItmV.DrivingMode, oItmV.EstatTarjeta, oItmV.CardSlotNumber, oItmV.IsManual)
                        oRet.m_CardIW(nIndex).m_Activities.Add(oRAC3)
                        nIndCarIW = nIndex
                    ElseIf oItmV.CardSlotNumber = eCardSlotNumber.Driver AndAlso oItmV.Activitat = eActivitatInfo.Pausa_Descans AndAlso oItmV.EstatTarjeta = eCardState.NoInsertada Then 'Insertó tarjeta, sin cerrar actividad
                        ' A driver rest entry with no card and no covering period is treated as
                        ' the end of the activity just added, when the entry one or two positions
                        ' earlier in the same day is in the same slot, has no card, and is at most
                        ' 10 minutes earlier. In that case the last activity of the period that
                        ' last received an entry is turned into rest.
                        If x2 > 0 AndAlso oItmV.CardSlotNumber = oFileVU.vuActivityData.Item(x).ActivityRecordInfoCollection.Item(x2 - 1).CardSlotNumber AndAlso oFileVU.vuActivityData.Item(x).ActivityRecordInfoCollection.Item(x2 - 1).EstatTarjeta = eCardState.NoInsertada AndAlso oItmV.Minuts - oFileVU.vuActivityData.Item(x).ActivityRecordInfoCollection.Item(x2 - 1).Minuts <= 10 Then
                            ' When no period has received an entry yet, the index is -1 and the
                            ' exception is swallowed, so nothing changes.
                            Try
                                oRet.m_CardIW(nIndCarIW).m_Activities.Item(oRet.m_CardIW(nIndCarIW).m_Activities.Count - 1).m_Activity = eActivitatInfo.Pausa_Descans
                            Catch ex As Exception

                            End Try
                        ElseIf x2 > 1 AndAlso oItmV.CardSlotNumber = oFileVU.vuActivityData.Item(x).ActivityRecordInfoCollection.Item(x2 - 2).CardSlotNumber AndAlso oFileVU.vuActivityData.Item(x).ActivityRecordInfoCollection.Item(x2 - 2).EstatTarjeta = eCardState.NoInsertada AndAlso oItmV.Minuts - oFileVU.vuActivityData.Item(x).ActivityRecordInfoCollection.Item(x2 - 2).Minuts <= 10 Then
                            Try
                                oRet.m_CardIW(nIndCarIW).m_Activities.Item(oRet.m_CardIW(nIndCarIW).m_Activities.Count - 1).m_Activity = eActivitatInfo.Pausa_Descans
                            Catch ex As Exception

                            End Try
                        Else
                            ' Any other entry that fits no period is reported as a dirty activity
                            ' message with its computed time.
                            wf_AcumularDirty(oRet, eAnalizeFileDirtyType.Activity, My.Resources.Errors.e5005Format(nDataWS, oItmV.Activitat.ToString))
                        End If
                    Else
                        wf_AcumularDirty(oRet, eAnalizeFileDirtyType.Activity, My.Resources.Errors.e5005Format(nDataWS, oItmV.Activitat.ToString))
                    End If
                Next
            Next
            '/////////////////////////////////////////////////////
            'Chequeamos que no hayan activities duplicados
            '/////////////////////////////////////////////////////
            Dim idx As Integer = 0
            For idx = 0 To oRet.CardIW.Count - 1
                oRet.CardIW.Item(idx).Activities.SetCheckingActivities()
                '/////////////////////////////////////////////////////
                'Verificamos que no exista un insert/withdrawal sin actividades (eliminar)
                '/////////////////////////////////////////////////////
                If (oRet.CardIW.Item(idx).Activities.Count > 0) AndAlso (String.Format("{0:yyyyMMddHHmm}", oRet.CardIW.Item(idx).EndDate) = String.Format("{0:yyyyMMddHHmm}", oRet.CardIW.Item(idx).Activities.Item(oRet.CardIW.Item(idx).Activities.Count - 1).DateHour)) AndAlso (oRet.CardIW.Item(idx).Activities.Item(oRet.CardIW.Item(idx).Activities.Count - 1).CardState = eCardState.NoInsertada) Then
                    ' Compares times to the minute through the yyyyMMddHHmm format: a period
                    ' ending at 14:32:40 and a no-card activity at 14:32 give the same text, so
                    ' that last activity is deleted.
                    oRet.CardIW.Item(idx).Activities.DeleteLastActivity()
                End If
            Next
            '/////////////////////////////////////////////////////
            'Verificamos si el último IW al final tiene actividades, y si no, eliminamos
            '/////////////////////////////////////////////////////
            For idx = 0 To oRet.CardIW.Count - 1
                ' At least two activities are needed for the pairwise comparison.
                If (oRet.CardIW.Item(idx).Activities.Count > 0) AndAlso (oRet.CardIW.Item(idx).Activities.Count > 1) Then
                    Dim oItmAnt As Analize_ActivityRecord = oRet.CardIW.Item(idx).Activities.Item(0)
                    Dim oAct As Analize_ActivityRecord
                    Dim idxItm As Integer = 1
                    While idxItm < oRet.CardIW.Item(idx).Activities.Count
                        oAct = oRet.CardIW.Item(idx).Activities.Item(idxItm)
                        ' Neighbouring activities with the same time, slot, driving mode and
                        ' manual flag are duplicates. When one of them is unknown, the unknown one
                        ' is dropped and the other is kept.
                        If (oAct.DateHour = oItmAnt.DateHour) AndAlso (oAct.CardSlotNumber = oItmAnt.CardSlotNumber) AndAlso (oAct.DrivingMode = oItmAnt.DrivingMode) AndAlso (oAct.IsManual = oItmAnt.IsManual) Then
                            '2 activities identicals, treim el desconegut
                            If (oItmAnt.Activity = eActivitatInfo.Desconeguda) OrElse (oAct.Activity = eActivitatInfo.Desconeguda) Then
                                'move anterior
                                If (oItmAnt.Activity = eActivitatInfo.Desconeguda) Then
                                    ' When the earlier one is unknown, the current item is moved
                                    ' to the earlier position before the tail is shifted down.
                                    oRet.CardIW.Item(idx).Activities.MoveItem(idxItm, idxItm - 1)
                                End If
                                For idxL As Integer = idxItm + 1 To oRet.CardIW.Item(idx).Activities.Count - 1
                                    oRet.CardIW.Item(idx).Activities.MoveItem(idxL, idxL - 1)
                                Next
                                oRet.CardIW.Item(idx).Activities.RemoveLastItem()
                                oItmAnt = oRet.CardIW.Item(idx).Activities.Item(idxItm - 1)
                                ' The index is not advanced, so the item that moved into position
                                ' idxItm is compared against the refreshed previous item.
                                Continue While
                            End If
                        End If
                        idxItm += 1
                        oItmAnt = oAct
                    End While

                End If
            Next
            '/////////////////////////////////////////////////////
            'Verificar que el último IW no empieza a la misma hora que la última activity sino, no la subimos y sólo hay un registro
            '/////////////////////////////////////////////////////
            Dim spMedio As New TimeSpan(23, 59, 59)
            ' A last period ending exactly at 23:59:59 was clamped to the day end. Its end is
            ' moved back to the time of its last activity, and that activity is removed.
            If (oRet.CardIW.Count > 0) AndAlso (oRet.CardIW.Item(oRet.CardIW.Count - 1).Activities.Count > 1) AndAlso ((oRet.CardIW.Item(oRet.CardIW.Count - 1).EndDate.TimeOfDay = spMedio)) Then
                oRet.CardIW.Item(oRet.CardIW.Count - 1).f_EndDate = oRet.CardIW.Item(oRet.CardIW.Count - 1).Activities.Item(oRet.CardIW.Item(oRet.CardIW.Count - 1).Activities.Count - 1).DateHour
                oRet.CardIW.Item(oRet.CardIW.Count - 1).Activities.DeleteLastActivity()
            End If
            'Verificamos si no existe entradas de Insert/withdrawal sin registros, y si es así eliminamos
            Dim aIdxs As New List(Of Integer)
            Dim y As Integer
            For y = 0 To oRet.m_CardIW.Count - 1
                If oRet.m_CardIW.Item(y).Activities.Count = 0 Then
                    aIdxs.Add(y)
                End If
            Next
            ' Indexes were collected in ascending order and are removed from the highest down, so
            ' the indexes still to be removed stay valid.
            For y = aIdxs.Count - 1 To 0 Step -1
                oRet.m_CardIW.RemoveIndex(aIdxs(y))
            Next
        End Sub

        ''' <summary>
        ''' Fills the outputs from one GNSS record: the record's own time with zero accuracy and
        ''' coordinates by default, then the place record's time and accuracy when present, and its
        ''' coordinates only when those are present too.
        ''' </summary>
        Private Shared Sub wf_SetGNSSChargeDataItem(ByVal _Item As vuGNSSCDRecord, ByRef _Date As Date, ByRef _Accuracy As Byte, ByRef _Latitude As Integer, ByRef _Longitude As Integer)
            With _Item

                _Date = .Time
                _Accuracy = 0
                _Latitude = 0
                _Longitude = 0

                If (.GNSSPlaceRecord Is Nothing) Then
                    'No changes
                Else
                    _Date = .GNSSPlaceRecord.Time
                    _Accuracy = .GNSSPlaceRecord.GNSSAccuracy
                    If (.GNSSPlaceRecord.GeoCoodinates Is Nothing) Then
                        'No change
                    Else
                        _Latitude = .GNSSPlaceRecord.GeoCoodinates.Latitude
                        _Longitude = .GNSSPlaceRecord.GeoCoodinates.Longitude
                    End If
                End If
            End With
        End Sub

        ''' <summary>
        ''' Merges all GNSS records, flattened in day order, into the periods in list order. Each
        ''' record is taken from the front of the list until one falls after the current period's
        ''' end, and the next period then continues from that record.
        ''' </summary>
        Private Shared Sub wf_GNSS(ByVal oFileVU As FileVU, ByRef oRet As AnalizeFileVU)
            Dim TempList As New List(Of vuGNSSCDRecord)
            For x As Integer = 0 To oFileVU.vuActivityData.Count - 1
                For y As Integer = 0 To oFileVU.vuActivityData(x).vuGNSSCDCollection.Count - 1
                    TempList.Add(oFileVU.vuActivityData(x).vuGNSSCDCollection(y))
                Next
            Next

            Dim _Date As Date = Constants.DateNull
            Dim _Accuracy As Byte = 0
            Dim _Latitude As Integer = 0
            Dim _Longitude As Integer = 0

            For indexIW As Integer = 0 To oRet.CardIW.Count - 1
                Dim CardIW As Analize_CardIWRecord = oRet.CardIW(indexIW)

                ' A record earlier than the period's begin is still attached to this period, so
                ' records in a gap belong to the period that follows them. Records later than the
                ' last period's end are never attached.
                Do While TempList.Count <> 0
                    Try
                        Dim oItemX As vuGNSSCDRecord = TempList(0)
                        wf_SetGNSSChargeDataItem(oItemX, _Date, _Accuracy, _Latitude, _Longitude)

                        If _Date > CardIW.EndDate Then
                            Exit Do
                        ElseIf _Date < CardIW.BeginDate Then
                            'add
                            CardIW.GNSS.Add(New Analize_GNSSRecord(oItemX.Time, oItemX.vehicleOdometerValue, _Longitude, _Latitude, _Accuracy, _Date))
                            'remove
                            TempList.RemoveAt(0)
                            Continue Do
                        ElseIf CardIW.BeginDate <= _Date AndAlso CardIW.EndDate >= _Date Then
                            'add
                            CardIW.GNSS.Add(New Analize_GNSSRecord(oItemX.Time, oItemX.vehicleOdometerValue, _Longitude, _Latitude, _Accuracy, _Date))
                            'remove
                            TempList.RemoveAt(0)
                            Continue Do
                        End If
                    Catch ex As Exception
                        ' A record that throws while being read is dropped, so the loop cannot
                        ' stall on it.
                        TempList.RemoveAt(0)
                    End Try
                Loop
            Next
        End Sub

        ''' <summary>
        ''' Returns a period of the given slot whose range contains the time. The first one with
        ''' non-obsolete begin and end dates wins; failing that, the last matching one with an
        ''' obsolete date is used; otherwise -1.
        ''' </summary>
        Private Shared Function wf_GetIndexCardIW_Activity(ByVal cardSlotNumber As eCardSlotNumber, ByVal nDataRealWS As Date, ByVal oActivity As ActivityRecordInfo, ByVal oRet As AnalizeFileVU) As Integer
            Dim nLast As Integer = -1
            Dim pContCards As Analize_CardIWRecord
            For y As Integer = 0 To oRet.m_CardIW.Count - 1
                pContCards = oRet.m_CardIW.Item(y)
                If pContCards.m_CardSlotNumber = cardSlotNumber Then
                    If nDataRealWS >= pContCards.BeginDate Then
                        If nDataRealWS <= pContCards.EndDate Then
                            If Constants.IsObsoleteDate(pContCards.BeginDate) = False AndAlso Constants.IsObsoleteDate(pContCards.EndDate) = False Then
                                Return y
                            Else
                                nLast = y
                            End If
                        End If
                    End If
                End If
            Next
            If Not nLast = -1 Then
                Return nLast
            End If
            Return -1
        End Function

        ''' <summary>
        ''' Copies every place only when the place list is non-empty and the events data exists;
        ''' otherwise Places stays empty.
        ''' </summary>
        Private Shared Sub wf_Places(ByVal oFileVU As FileVU, ByRef oRet As AnalizeFileVU, ByVal oVehicle As VehicleRegistrationIdentification)
            If Not oFileVU.getPlaces Is Nothing Then
                If oFileVU.getPlaces.Count = 0 Then
                    Return
                End If
                Dim sData As String = String.Empty
                If Not oFileVU.vuEventsFaultsData.vuEventsData Is Nothing Then 'Assenyalem tots els places
                    For x As Integer = 0 To oFileVU.getPlaces.Count - 1
                        Dim oItmV As PlaceComplete = oFileVU.getPlaces.Item(x)
                        wf_PlaceAdd(oRet, oItmV)
                    Next
                End If
            End If
        End Sub

        ''' <summary>
        ''' Copies a place's time, card number, odometer value, nation, region and daily work period
        ''' type into a new place event.
        ''' </summary>
        Private Shared Sub wf_PlaceAdd(ByVal oRet As AnalizeFileVU, ByVal _Place As PlaceComplete)
            Dim oPlaceEvent As New Analize_PlaceEventRecord
            oPlaceEvent.m_Data = _Place.Time
            oPlaceEvent.m_CardNumber = _Place.CardNumber
            oPlaceEvent.m_Kms = _Place.Kms
            oPlaceEvent.m_Nation = _Place.Nation
            oPlaceEvent.m_Region = _Place.Region
            oPlaceEvent.m_TypeDailyWorkPeriod = _Place.TypeDailyWorkPeriod
            oRet.m_Places.Add(oPlaceEvent)
        End Sub

        ''' <summary>
        ''' Events and faults are added for the driver slot, and again for the co-driver slot when
        ''' its card number is not blank. Over-speeding is added for the driver slot only, with its
        ''' maximum and average speeds; the other kinds pass 0 for both speeds.
        ''' </summary>
        Private Shared Sub wf_Faults(ByVal oFileVU As FileVU, ByRef oRet As AnalizeFileVU, ByVal oVehicle As VehicleRegistrationIdentification)
            If oFileVU.vuEventsFaultsData Is Nothing Then Return
            If Not oFileVU.vuEventsFaultsData.vuEventsData Is Nothing Then
                For x As Integer = 0 To oFileVU.vuEventsFaultsData.vuEventsData.Count - 1
                    Dim oEve As vuEventRecord = oFileVU.vuEventsFaultsData.vuEventsData.Item(x)
                    Dim oCardNumb As FullCardNumber = oEve.DriverSlotBegin
                    wf_FaultAdd(oRet, eAnalizeCategoryEvent.Event, eCardSlotNumber.Driver, oEve.BeginTime, oEve.EndTime, oEve.Type, oVehicle, oCardNumb, 0, 0)
                    oCardNumb = oEve.CoDriverSlotBegin
                    If (oCardNumb.CardNumber.Number14.Trim.Length > 0) Then
                        wf_FaultAdd(oRet, eAnalizeCategoryEvent.Event, eCardSlotNumber.Codriver, oEve.BeginTime, oEve.EndTime, oEve.Type, oVehicle, oCardNumb, 0, 0)
                    End If
                Next
            End If
            If Not oFileVU.vuEventsFaultsData.vuFaultsData Is Nothing Then
                For x As Integer = 0 To oFileVU.vuEventsFaultsData.vuFaultsData.Count - 1
                    Dim oEve As vuFaultRecord = oFileVU.vuEventsFaultsData.vuFaultsData.Item(x)
                    Dim oCardNumb As FullCardNumber = oEve.DriverSlotBegin
                    wf_FaultAdd(oRet, eAnalizeCategoryEvent.Fault, eCardSlotNumber.Driver, oEve.BeginTime, oEve.EndTime, oEve.Type, oVehicle, oCardNumb, 0, 0)
                    oCardNumb = oEve.CoDriverSlotBegin
                    If (oCardNumb.CardNumber.Number14.Trim.Length > 0) Then
                        wf_FaultAdd(oRet, eAnalizeCategoryEvent.Fault, eCardSlotNumber.Codriver, oEve.BeginTime, oEve.EndTime, oEve.Type, oVehicle, oCardNumb, 0, 0)
                    End If
                Next
            End If
            If Not oFileVU.vuEventsFaultsData.vuOverSpeedingEventsData Is Nothing Then
                For x As Integer = 0 To oFileVU.vuEventsFaultsData.vuOverSpeedingEventsData.Count - 1
                    Dim oEve As vuOverSpeedingEventRecord = oFileVU.vuEventsFaultsData.vuOverSpeedingEventsData.Item(x)
                    Dim oCardNumb As FullCardNumber = oEve.DriverSlotBegin
                    wf_FaultAdd(oRet, eAnalizeCategoryEvent.OverSpeed, eCardSlotNumber.Driver, oEve.BeginTime, oEve.EndTime, oEve.Type, oVehicle, oCardNumb, oEve.MaxSpeedValue, oEve.AverageSpeedValue)
                Next
            End If
        End Sub

        ''' <summary>
        ''' Builds one fault/event record from the given values and appends it to FaultEvents; the
        ''' raw type byte is stored as eventId.
        ''' </summary>
        Private Shared Sub wf_FaultAdd(ByVal oRet As AnalizeFileVU, ByVal oFaultEvent As eAnalizeCategoryEvent, ByVal oCardSlotNumber As eCardSlotNumber,
                                                    ByVal nBeginDate As Date, ByVal nEndDate As Date, ByVal nType As Byte, ByVal oVehicle As VehicleRegistrationIdentification,
                                                    ByVal oFullCardNumber As FullCardNumber, ByVal nMaxSpeedValue As Byte, ByVal nAverageSpeedValue As Byte)

            Dim oEventRecord As New Analize_FaultEventRecord
            oEventRecord.m_FaultEvent = oFaultEvent
            oEventRecord.eventId = nType
            oEventRecord.m_CardSlotNumber = oCardSlotNumber
            oEventRecord.m_BeginDate = nBeginDate
            oEventRecord.m_EndDate = nEndDate
            oEventRecord.m_Vehicle = oVehicle
            oEventRecord.m_FullCardNumber = oFullCardNumber
            oEventRecord.m_MaxSpeedValue = nMaxSpeedValue
            oEventRecord.m_AverageSpeedValue = nAverageSpeedValue
            oRet.m_FaultEvents.Add(oEventRecord)
        End Sub

#End Region

#Region "Helpers functions"

        ''' <summary>
        ''' Appends a message of the given type to DirtyMessages; analysis continues after it.
        ''' </summary>
        Private Shared Sub wf_AcumularDirty(ByVal oFileDC As AnalizeFileVU, ByVal Type As eAnalizeFileDirtyType, ByVal sMessage As String)
            Dim oDirty5001 As New Analize_DirtyMessage(Type, sMessage)
            oFileDC.m_DirtyMessages.Add(oDirty5001)
        End Sub

        ''' <summary>
        ''' Absolute difference in fractional minutes, independent of argument order: 10:00 and
        ''' 10:04:30 give 4.5.
        ''' </summary>
        Private Shared Function wf_GetDiffMinutes(ByVal nData1 As Date, ByVal nData2 As Date) As Double
            Dim nTemp As Double
            Dim sp As TimeSpan
            sp = nData1 - nData2
            nTemp = sp.TotalMinutes
            If nTemp < 0 Then
                nTemp *= -1
            End If
            Return nTemp
        End Function

#End Region

    End Class

End Namespace
