Imports DigitalTacho
Imports DigitalTacho.FileTGD
Imports DigitalTacho.FileTGD.Dictionary
Imports T = DigitalTacho.Tests.TachoFiles

''' <summary>
''' Each test builds a tachograph file through the TachoFiles helpers (aliased T) and saves it under
''' a download-style name. It then checks what DigitalTacho's readers, analysers, exporter and
''' drawing code make of it.
''' </summary>
Public Class FileTests

    ''' <summary>
    ''' Both names carry the same date and time, 20240613_0800. The C_ and V_ prefixes mark a card
    ''' download and a vehicle unit download.
    ''' </summary>
    Private Const CardName As String = "C_1234567890123401_E_20240613_0800.TGD"
    Private Const VuName As String = "V_1234ABC_E_20240613_0900.TGD"

    <Fact>
    Public Sub FactoryClassifiesAndOpensFilesByTheirNames()
        Dim card As Byte() = T.DriverCard(1)
        Dim msg As String = String.Empty
        ' The same card bytes are saved under three naming schemes. Each must be accepted and give
        ' the same holder and the same 13/06/2024 08:00 creation date.
        For Each name As String In {CardName, "C_20240613_0800_J_GARCIA_12345678901234.DDD", "E__123456789012342406130800.C1B"}
            Assert.True(Factory.IsValidFileName(name, msg), name)
            Dim info As IFileInfo = Factory.CreateNewInstance(T.Save(name, card))
            Assert.True(info.IsDriverCard)
            Assert.Equal(T.Surname, info.ContentDC.Identification.Holder.Surname)
            Assert.Equal(New Date(2024, 6, 13, 8, 0, 0), info.CreationDate)
        Next
        ' With identical bytes, only the name separates SpainFileDC from RestOfEuropeFileDC.
        Assert.IsType(Of SpainFileDC)(Factory.CreateNewInstance(T.Save(CardName, card)))
        Assert.IsType(Of RestOfEuropeFileDC)(Factory.CreateNewInstance(T.Save("C_20240613_0800_J_GARCIA_12345678901234.DDD", card)))

        Dim vu As IFileInfo = Factory.CreateNewInstance(T.Save(VuName, T.VehicleUnit()))
        Assert.IsType(Of SpainFileVU)(vu)
        Assert.True(vu.IsVehicleUnit)
        Assert.Equal(T.Plate, vu.ContentVU.vuResumHeader.VehicleRegistration.Matricula)

        ' Cleared so the check below can only match text set by this call.
        msg = String.Empty
        Assert.False(Factory.IsValidFileName("foto_del_camion.jpg", msg))
        Assert.Contains("invalid", msg)
        ' The factory rejects the name even though the bytes are a valid card.
        Assert.Throws(Of ArgumentException)(Function() Factory.CreateNewInstance(T.Save("foto_del_camion.jpg", card)))
    End Sub

    <Fact>
    Public Sub FileCardReadsAFirstGenerationCardValueForValue()
        Dim card As New FileCard(T.Save(CardName, T.DriverCard(1)), False)
        Assert.Empty(card.Errors)
        Assert.True(card.ExistAllBlocks)
        Assert.False(card.IsSignatureValid) ' no root key for the certificates
        Assert.Equal(eEquipmentType.DriverCard, card.ApplicationIdentification.TypeOfTachographCardId)

        Dim id As Identification = card.Identification
        Assert.Equal(T.CardNumber14, id.FullCardNumber.CardNumber.Number14)
        Assert.Equal("0", id.FullCardNumber.CardNumber.RenewalIndex)
        Assert.Equal("1", id.FullCardNumber.CardNumber.ReplacementIndex)
        Assert.Equal("E", id.FullCardNumber.CardNumber.IssuingMemberState.AlphaCode)
        Assert.Equal("DGT MADRID", id.IssuingAuthorityName)
        Assert.Equal(New Date(2029, 12, 31), id.ExpireDate)
        Assert.Equal(T.Surname, id.Holder.Surname)
        Assert.Equal(T.FirstNames, id.Holder.FirstNames)
        Assert.Equal(New Date(1980, 5, 20), id.Holder.BirthDate)
        Assert.Equal("B-7654321", card.DrivingLicenseInfo.Number)
        ' The last download is at 08:00 on the day after the last activity day.
        Assert.Equal(T.Day(T.Days).AddHours(8), card.CardDownload.LastCardDownload)

        Assert.Equal(T.Days, card.ActivityData.Items.Count)
        ' Change 2 of each day begins at minute 390 (06:30) and drives 240 minutes to 10:30, the
        ' same stretch the report tests look for.
        For d As Integer = 0 To T.Days - 1
            Dim day As ActivityRecord = card.ActivityData.Items(d)
            Assert.Equal(T.Day(d), day.Time)
            Assert.Equal(T.KmDay, day.DistanceKm)
            Assert.Equal(T.DayChanges.GetLength(0), day.items.Count)
            Assert.Equal(390, day.items(2).Minuts)
            Assert.Equal(eActivitatInfo.Conduccio, day.items(2).Activitat)
            Assert.Equal(240, day.items(2).Durada)
            Assert.Equal(eActivitatInfo.Desconeguda, day.items(0).Activitat) ' card not inserted
        Next

        ' There is one vehicle record per day, and their kilometres chain: record 1 runs from
        ' KmStart + KmDay to KmStart + 2 × KmDay.
        Assert.Equal(T.Days, card.VehiclesUsed.Items.Count)
        Dim veh As VehiclesUsedRecord = card.VehiclesUsed.Items(1)
        Assert.Equal(T.KmStart + T.KmDay, veh.BeginKm)
        Assert.Equal(T.KmStart + 2 * T.KmDay, veh.EndKm)
        Assert.Equal(T.Day(1).AddMinutes(T.BeginMinute), veh.BeginTime)
        Assert.Equal(T.Plate, veh.VehicleRegistration.Matricula)

        ' There are two places per day, a start and an end. Item 1 is the first day's end at card
        ' withdrawal, at that day's closing kilometres.
        Assert.Equal(2 * T.Days, card.Places.Items.Count)
        Assert.Equal(eTypeDailyWorkPeriod.CardWithdrawalEnd, card.Places.Items(1).TypeDailyWorkPeriod)
        Assert.Equal(T.KmStart + T.KmDay, card.Places.Items(1).Kms)

        Assert.Equal(1, card.EventsData.Items.Count)
        Assert.Equal(5, card.EventsData.Items(0).Type)
        Assert.Equal(T.Day(0).AddHours(10), card.EventsData.Items(0).BeginTime)
        Assert.Equal(1, card.FaultsData.Items.Count)
        ' &H35 is 53 in decimal, the value the analysis test looks for.
        Assert.Equal(&H35, card.FaultsData.Items(0).Type)

        ' There is one ferry period, on day 1 from 15:00 to 16:00.
        Dim ferry = card.SpecificConditionsPeriods
        Assert.Equal(1, ferry.Count)
        Assert.Equal(SpecificConditionPeriod.Enum_SpecificConditionType.Ferry, ferry(0).Type)
        Assert.Equal(T.Day(1).AddHours(15), ferry(0).BeginDate)
        Assert.Equal(T.Day(1).AddHours(16), ferry(0).EndDate)
    End Sub

    ''' <summary>
    ''' The activity ring turned so that the newest day starts at offset 0 and the day before it ends
    ''' exactly at the buffer end: every day is still read.
    ''' </summary>
    <Fact>
    Public Sub ActivityRingWrappedAtItsEndKeepsTheNewestDay()
        Dim full As Byte() = T.DriverCard(1)
        Dim at As Integer = 0
        ' Scans for the header of block 0504 (appendix 0) whose length, 5548, is the 5544-byte
        ' ring plus two 2-byte pointers.
        Do Until full(at) = &H5 AndAlso full(at + 1) = &H4 AndAlso full(at + 2) = 0 AndAlso full(at + 3) * 256 + full(at + 4) = 5548
            at += 1
        Loop
        ' The ring data starts after the 5-byte block header and the two pointers.
        Dim ring As Integer = at + 9
        ' Each day record takes 12 header bytes plus 2 per change, so shift is the length of all
        ' the days before the newest.
        Dim shift As Integer = (T.Days - 1) * (12 + 2 * T.DayChanges.GetLength(0))
        Dim turned(5543) As Byte
        For p As Integer = 0 To 5543
            ' Rotating left by shift puts byte p at (p − shift) mod 5544. The newest day lands at
            ' offset 0 and the oldest at 5544 − shift, so the day before the newest ends exactly
            ' at the buffer end.
            turned((p - shift + 5544) Mod 5544) = full(ring + p)
        Next
        Array.Copy(turned, 0, full, ring, 5544)
        ' The pointers are rewritten to match the rotation. The first becomes 5544 − shift, where
        ' the oldest day now starts, and the second becomes 0, where the newest day starts.
        full(at + 5) = CByte((5544 - shift) \ 256) : full(at + 6) = CByte((5544 - shift) Mod 256)
        full(at + 7) = 0 : full(at + 8) = 0

        Dim card As New FileCard(T.Save(CardName, full), False)
        Assert.Equal(T.Days, card.ActivityData.Items.Count)
        ' The newest day is still read, and it is read last.
        Assert.Equal(T.Day(T.Days - 1), card.ActivityData.Items(T.Days - 1).Time)
    End Sub

    <Fact>
    Public Sub BrokenCardFilesGiveTheErrorList()
        Dim full As Byte() = T.DriverCard(1)
        ' Cut inside a block: the blocks before it are read, the cut one is reported.
        Dim cut(CInt(full.Length * 0.6)) As Byte
        Array.Copy(full, cut, cut.Length)
        Dim card As New FileCard()
        Assert.False(card.DoRead(T.Save(CardName, cut)))
        Assert.NotEmpty(card.Errors)
        ' Blocks before the cut are still parsed, so the holder is known.
        Assert.Equal(T.Surname, card.Identification.Holder.Surname)
        Assert.False(card.ExistAllBlocks)

        ' An unknown block is reported by its id; the others still count.
        Dim extra As New T.Writer()
        ' Appends one more block to the whole valid file, in the same layout: id 0999, appendix 0,
        ' length 3 and three zero bytes.
        extra.Bytes(full).U16(&H999).U8(0).U16(3).Zero(3)
        Assert.False(card.DoRead(T.Save(CardName, extra.ToArray())))
        ' The error names the block by its id as four hex digits.
        Assert.Contains(card.Errors, Function(e) e.Message.Contains("0999"))
        Assert.Equal(T.Days, card.ActivityData.Items.Count)

        ' A block missing from the download.
        Assert.False(card.DoRead(T.Save(CardName, T.DriverCard(1, &H505))))
        Assert.False(card.ExistAllBlocks)
        ' With block 0505 left out, VehiclesUsed stays Nothing.
        Assert.Null(card.VehiclesUsed)
    End Sub

    <Fact>
    Public Sub FileVUReadsAFirstGenerationVehicleUnit()
        Dim vu As New FileVU(T.Save(VuName, T.VehicleUnit()))
        Assert.True(vu.ExistAllBlocks)
        Assert.Equal("VF1234567890ABCDE", vu.vuResumHeader.VehicleIdentificationNumber)
        ' The unit's current time is 09:00 on the day after the last activity day.
        Assert.Equal(T.Day(T.Days).AddHours(9), vu.vuResumHeader.CurrentDateTime)
        Assert.Equal(T.Days, vu.vuActivityData.Count)
        Dim day As vuActivityRecord = vu.vuActivityData(1)
        Assert.Equal(T.Day(1), day.TimeReal)
        Assert.Equal(T.KmStart + T.KmDay, day.KmsMidnight)
        Assert.Equal(T.Surname, day.vuCardIWRecordCollection.Item(0).HolderSurname)
        ' Day 1's card withdrawal lies EndMinute minutes after that day's midnight.
        Assert.Equal(T.Day(1).AddMinutes(T.EndMinute), day.vuCardIWRecordCollection.Item(0).CardWithdrawalTime)
        Assert.Equal(T.DayChanges.GetLength(0), day.ActivityRecordInfoCollection.Count)
        Assert.Equal(1, vu.getFaults.Count)
        Assert.Equal(&H31, vu.getFaults(0).Type)
        Assert.Equal(1, vu.getEvents.Count)
        Assert.Equal("FABRICANTE", vu.vuTechnicalData.vuIdentification.vuManufacturerName)
    End Sub

    <Fact>
    Public Sub AnalizeFileDCGivesTheDaysActivitiesAndFaults()
        Dim card As New FileCard(T.Save(CardName, T.DriverCard(1)), False)
        Dim analysis As AnalizeFileDC = AnalizeFileDC.DoAnalize(card)
        Assert.Equal(T.Days, analysis.Discos.Count)
        For d As Integer = 0 To T.Days - 1
            Dim disc As Analize_DiscoRecord = analysis.Discos(d)
            Assert.Equal(T.Day(d), disc.DateDay)
            ' The card periods (slot Driver) begin at the card insertion; the gaps around are unknown.
            Dim driving = Enumerable.Range(0, disc.Subdiscos.Count).Select(Function(i) disc.Subdiscos(i)).Where(Function(sd) sd.CardSlotNumber = eCardSlotNumber.Driver).ToList()
            ' Only one subdisc per day uses the Driver slot. It starts at card insertion with that
            ' day's opening kilometres.
            Assert.Equal(1, driving.Count)
            Assert.Equal(T.Day(d).AddMinutes(T.BeginMinute), driving(0).BeginDate)
            Assert.Equal(T.KmStart + d * T.KmDay, driving(0).BeginKms)
            Assert.Equal(eActivitatInfo.Treball, driving(0).Activities(0).Activity)
            Assert.Equal(T.Plate, disc.Vehicle.Matricula)
            Assert.Equal(T.KmDay, disc.GetKmsDriven)
            ' The day has two driving stretches, of 240 and 165 minutes.
            Assert.Equal(240 + 165, disc.GetMinutesDrive)
            ' The unknown time carried from the day before lasts from midnight to the card insertion.
            If d > 0 Then Assert.Equal(T.BeginMinute, disc.Subdiscos(0).Activities(0).Durada)
        Next
        Assert.Equal(2, analysis.FaultEvents.Count)
        ' Each entry is encoded as category:type so the two can be checked in any order. 53 is the
        ' &H35 fault.
        Dim kinds = Enumerable.Range(0, 2).Select(Function(i) CInt(analysis.FaultEvents(i).FaultEvent) & ":" & analysis.FaultEvents(i).Type).ToList()
        Assert.Contains(CInt(eAnalizeCategoryEvent.Event) & ":5", kinds)
        Assert.Contains(CInt(eAnalizeCategoryEvent.Fault) & ":53", kinds)

        ' No fault recorded; on the first day the card is in the codriver slot with no driving, and it
        ' is withdrawn in team mode, so the rest entered by hand is carried into the next day.
        Dim full As Byte() = T.DriverCard(1)
        Dim at As Integer = 0
        ' Finds block 0503 with length 576 (2 × 12 × 24) and clears its first 24 bytes, removing
        ' the recorded fault.
        Do Until full(at) = &H5 AndAlso full(at + 1) = &H3 AndAlso full(at + 2) = 0 AndAlso full(at + 3) * 256 + full(at + 4) = 576
            at += 1
        Loop
        Array.Clear(full, at + 5, 24)
        ' The scan carries on from the fault block to the activity block 0504.
        Do Until full(at) = &H5 AndAlso full(at + 1) = &H4 AndAlso full(at + 2) = 0 AndAlso full(at + 3) * 256 + full(at + 4) = 5548
            at += 1
        Loop
        For k As Integer = 1 To T.DayChanges.GetLength(0) - 1
            ' Changes start after the 5-byte header, the two pointers and the first day's 12-byte
            ' record header. p is the high byte of change k's 16-bit word.
            Dim p As Integer = at + 21 + 2 * k
            ' Change 0 (card not inserted) is kept as it is. The middle changes keep their three
            ' high minute bits and get the top bit and activity bits for the codriver slot and
            ' work. The last change only gains &H40, the team flag of the withdrawal.
            full(p) = CByte(If(k < T.DayChanges.GetLength(0) - 1, &H90 Or (full(p) And &H7), full(p) Or &H40))
        Next
        analysis = AnalizeFileDC.DoAnalize(New FileCard(T.Save(CardName, full), False))
        ' Only the event remains, and it is placed in the codriver slot.
        Assert.Equal(1, analysis.FaultEvents.Count)
        Assert.Equal(eCardSlotNumber.Codriver, analysis.FaultEvents(0).CardSlotNumber)
        ' The rest carried into day 1 still runs from midnight to card insertion.
        Assert.Equal(T.BeginMinute, analysis.Discos(1).Subdiscos(0).Activities(0).Durada)
    End Sub

    <Fact>
    Public Sub AnalizeFileVUGivesTheCardPeriodsActivitiesAndFaults()
        Dim vu As New FileVU(T.Save(VuName, T.VehicleUnit()))
        ' The unit is analysed up to the download day, T.Day(T.Days).
        Dim analysis As AnalizeFileVU = AnalizeFileVU.DoAnalize(vu, T.Day(T.Days))
        Assert.Equal(T.Days, analysis.CardIW.Count)
        Dim period As Analize_CardIWRecord = analysis.CardIW(1)
        Assert.Equal(T.Day(1).AddMinutes(T.BeginMinute), period.BeginDate)
        ' Period 1 ends with the closing kilometres of day 1.
        Assert.Equal(T.KmStart + 2 * T.KmDay, period.EndKms)
        Assert.Equal(T.Surname, period.Surname)
        Assert.True(period.Activities.Count > 0)
        Assert.Equal(2, analysis.FaultEvents.Count)
        ' The earliest date found is the first activity day.
        Assert.Equal(T.Day(0), analysis.GetMinimDate.Date)
    End Sub

    <Fact>
    Public Sub GetPageHTMLShowsTheCard()
        ' The page is built from the file path and written to a temp HTML file. Its text must show
        ' the card number, the holder and the plate.
        Dim page = ViewFileAnalisis.GetPageHTML(Ixtavex.Common.Idioma.eLanguage.Castellano, T.Save(CardName, T.DriverCard(1)))
        Assert.NotNull(page)
        Dim html As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".html")
        page.DoWriteHTML(html)
        Dim text As String = System.IO.File.ReadAllText(html)
        Assert.Contains(T.CardNumber14, text)
        Assert.Contains(T.Surname, text)
        Assert.Contains(T.Plate, text)
    End Sub

    <Fact>
    Public Sub DrawObjectDrawsADayDisc()
        Dim card As New FileCard(T.Save(CardName, T.DriverCard(1)), False)
        Dim disc As Analize_DiscoRecord = AnalizeFileDC.DoAnalize(card).Discos(0)
        ' The disc is built by hand from the first day's analysis: the first subdisc and each of
        ' its activities are copied into the drawing types.
        Dim disco As New DrawDisk.Disco()
        disco.SetValues(disc.DateDay, 1, T.Surname, T.CardNumber14, T.Plate, False, eCardSlotNumber.Driver)
        Dim sub0 As Analize_SubDiscoRecord = disc.Subdiscos(0) ' the card period of the first day
        Dim subDisco As New DrawDisk.SubDisco(1, eCardSlotNumber.Driver, sub0.BeginDate, sub0.EndDate, False, sub0.BeginKms, sub0.EndKms, "E", "E", 1, -1)
        For i As Integer = 0 To sub0.Activities.Count - 1
            subDisco.Activities.Add(sub0.Activities(i).Activity, sub0.Activities(i).DateHour, eCardSlotNumber.Driver, sub0.Activities(i).DrivingMode, sub0.Activities(i).IsManual)
        Next
        disco.Subdiscos.Add(subDisco)

        Using bmp As New System.Drawing.Bitmap(400, 400)
            Using g As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(bmp)
                Dim drawer As New DrawDisk.DrawObject(Ixtavex.Common.Idioma.eLanguage.Castellano, g)
                drawer.ViewDetailedHours = False
                drawer.Disco = disco
                ' Draws into the whole 400 × 400 bitmap.
                drawer.Draw(0, 0, 400, 400)
            End Using
            ' Driving is drawn in ColorActivityDriver around the disc, only between 06:30 and 14:00.
            Dim green As Integer = 0
            ' Sampling every second pixel in each direction reads 200 × 200 points, and more than
            ' 50 of them must be LimeGreen.
            For x As Integer = 0 To 399 Step 2
                For y As Integer = 0 To 399 Step 2
                    If bmp.GetPixel(x, y).ToArgb() = System.Drawing.Color.LimeGreen.ToArgb() Then green += 1
                Next
            Next
            Assert.True(green > 50, "green pixels: " & green)
            ' 00:00 is at the top (RotationAngle -90): no driving there, the right side (06:00) neither.
            Assert.NotEqual(System.Drawing.Color.LimeGreen.ToArgb(), bmp.GetPixel(200, 40).ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub ExportFileTGDWritesTheXmlOfASignedCard()
        ' Second generation: with no signature service configured the file counts as signed.
        Dim info As IFileInfo = Factory.CreateNewInstance(T.Save(CardName, T.DriverCard(2)))
        Assert.Empty(info.ContentDC.Errors)
        Assert.Equal(eGenerationTacho.G2, info.ContentDC.Generation)
        Assert.Equal(1, info.ContentDC.EventsData.Items.Count)
        Assert.NotNull(info.ContentDC.PlacesG2Original)
        Dim xml As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".xml")
        ' DoWrite returns True once the XML is written, and the card number must appear in it.
        Assert.True(ExportFileTGD.DoWrite(info, xml))
        Dim doc As New System.Xml.XmlDocument()
        doc.Load(xml)
        Assert.Contains(T.CardNumber14, doc.DocumentElement.InnerXml)
        ' One <Disco> per period of each day.
        Dim discs = AnalizeFileDC.DoAnalize(info.ContentDC).Discos
        Assert.Equal(T.Days, discs.Count)
        ' Summing Subdiscos.Count over every day gives the expected number of Disco elements.
        Assert.Equal(Enumerable.Range(0, discs.Count).Sum(Function(i) discs(i).Subdiscos.Count), doc.GetElementsByTagName("Disco").Count)

        ' A first-generation card whose signature can't be checked is not exported.
        Dim unsigned As IFileInfo = Factory.CreateNewInstance(T.Save(CardName, T.DriverCard(1)))
        ' Any exception type is accepted here.
        Assert.ThrowsAny(Of Exception)(Function() ExportFileTGD.DoWrite(unsigned, xml & "2"))
    End Sub

    <Fact>
    Public Sub LoadTimeActivitiesBuildsTheTimelineOfACard()
        Dim card As New FileCard(T.Save(CardName, T.DriverCard(1)), False)
        Dim acts As DigitalTacho.Dictionary.TimeActivityCollection = CreateCommon.LoadTimeActivities(card)
        ' The timeline holds at least five entries per day, two of them driving. The first drive
        ' starts at 06:30 (minute 390) on day 0.
        Assert.True(acts.Count >= T.Days * 5)
        Dim drive = Enumerable.Range(0, acts.Count).Select(Function(i) acts.Item(i)).Where(Function(a) a.Activity = eActivitatInfo.Conduccio).ToList()
        Assert.Equal(2 * T.Days, drive.Count)
        Assert.Equal(T.Day(0).AddMinutes(390), drive(0).DateStart)
    End Sub

End Class
