Imports System.Drawing
Imports System.IO
Imports Obrator.AnalogDisk

''' <summary>
''' The jobs that talk to devices, on the stand-ins: the WIA scanner (stubs/WIA, the page named by
''' OBRATOR_WIA_IMAGE), the serial analogue-disc reader (stubs/AnalogReaderDevice on a pseudo-terminal,
''' started here by scripts/devices.sh on a port of the test's own) and Jet compaction (stubs/JRO).
''' The discs go to the program's database of the test run (ProgramHarness).
''' </summary>
Public Class DeviceTests
    Implements IDisposable

    Private ReadOnly m_Folder As String = Path.Combine(Path.GetTempPath(), "obrator_t_devices_" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(m_Folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(m_Folder, True)
    End Sub

    ''' <summary>A disc 400 px in radius, as a BMP page: its rim, the time band over half a day and two drives (30 and 22.5 degrees).</summary>
    Private Shared Sub DrawDisc(ByVal _File As String)
        Using page As New Bitmap(1000, 1100)
            Using g As Graphics = Graphics.FromImage(page)
                g.Clear(Color.White)
                g.DrawEllipse(New Pen(Color.Black, 3), 80, 80, 800, 800)
                g.DrawArc(New Pen(Color.Black, 8), 92, 92, 776, 776, 0, 180)
                g.DrawArc(New Pen(Color.Black, 16), 278, 278, 404, 404, 200, 30)
                g.DrawArc(New Pen(Color.Black, 16), 278, 278, 404, 404, 250, 22.5F)
            End Using
            page.Save(_File, Imaging.ImageFormat.Bmp)
        End Using
    End Sub

    ''' <summary>
    ''' A driver and a vehicle of the program's database (ProgramHarness), to own the discs. Their own
    ''' method, so that the types they use meet an engine already started (Mono runs their
    ''' initializers when it compiles the method).
    ''' </summary>
    Private Shared Function NewDriverAndVehicle(ByVal _Card As String, ByVal _Plate As String) As Integer()
        Dim user As Global.DigitalData.UserInfo = App.GetInstance().User
        Dim driver As New Global.DigitalData.Dictionary.DataXOF
        driver.IdORG = user.IdOrg
        driver.CountryCode = 14
        driver.EquipmentType = Global.DigitalTacho.FileTGD.Dictionary.eEquipmentType.Driver
        driver.CardNumber14 = _Card
        driver.Surname = "Disco"
        driver.FirstNames = "Juan"
        driver.BirthDate = New Date(1980, 5, 1)
        driver.ExpireDate = New Date(2030, 1, 1)
        driver.CompanyInDate = New Date(2020, 1, 1)
        driver.CompanyOutDate = New Date(2099, 12, 31)
        user.WorksDB.TransBegin()
        Global.DigitalData.Dictionary.DataXOF.DoSave(user, driver, True)
        user.WorksDB.TransEnd(True)
        Dim vehicle As New Global.DigitalData.Dominio.Vehiculo
        vehicle.Matricula = _Plate
        vehicle.CountryCode = 14
        vehicle.CompanyInDate = New Date(2020, 1, 1)
        vehicle.CompanyOutDate = New Date(2099, 12, 31)
        Call New Global.DigitalData.Repository.VehiculoRepository(user).Save(vehicle)
        Return New Integer() {driver.Id, vehicle.Id}
    End Function

    ''' <summary>
    ''' The driver's one disc of the day, read back as the program reads discs: its vehicle, kms, minutes
    ''' (driving, work, pause, availability) and its activities with their start.
    ''' </summary>
    Private Shared Function SavedDisc(ByVal _IdXof As Integer, ByVal _Day As Date) As String()
        Dim user As Global.DigitalData.UserInfo = App.GetInstance().User
        Dim all As Global.DigitalData.Dominio.Flota = Global.DigitalData.Dominio.Flota.TODAS
        Dim d As Global.DigitalData.Reports.Disk = Global.DigitalData.Reports.DiskCollection.DoRead(user, False, _Day, _Day, all, _IdXof, all, -1).Cast(Of Global.DigitalData.Reports.Disk).Single()
        Dim found As New List(Of String) From {"vehicle " & d.IdVEH, "kms " & d.BeginKms & "-" & d.EndKms,
            "minutes " & d.TotalMinutesDrive & " " & d.TotalMinutesWork & " " & d.TotalMinutesPause & " " & d.TotalMinutesAvailable}
        For Each a As Global.DigitalData.Reports.Activitat In Global.DigitalData.Reports.ActivitatCollection.DoRead(user, d.Id)
            found.Add(CInt(a.IdActivitat) & " " & a.HoraInici.ToString("HH:mm"))
        Next
        Return found.ToArray()
    End Function

    <Fact>
    Public Sub AScannedPageIsReadIntoTheActivitiesOfItsDiscAndSaved()
        ProgramHarness.Start()
        Dim page As String = Path.Combine(m_Folder, "page.bmp")
        DrawDisc(page)
        Environment.SetEnvironmentVariable("OBRATOR_WIA_IMAGE", page)
        ' As frmImportarDiscos: DetectarEscaner, AdquirirImagen, ImagenAdquirida, ProcesarImg, CapturarActividades.
        Manager.Current.DoLoad()
        Dim acquire As Obrator.AnalogDisk.Config.AcquireImageClass = Manager.Current.AcquireImage
        Assert.True(acquire.WIA)
        Dim devices As Scanner.DeviceCollection = Scanner.ScannerWIA.GetAllDevices()
        Assert.Equal(1, devices.Count)
        Dim wia As New Scanner.ScannerWIA
        wia.ColorType = acquire.ColorType
        wia.Resolution = acquire.Resolution
        wia.Brightness = acquire.Brightness
        wia.Contrast = acquire.Contrast
        Dim scanned As String = Path.Combine(m_Folder, "img.bmp")
        AddHandler wia.ImageAcquired, Sub(s, d, bmp, i) Scanner.CleanImage.DoClean(bmp).Save(scanned, Imaging.ImageFormat.Bmp)
        Assert.Equal(1, wia.DoAcquireImages(devices(0), acquire.AutoFeed))

        Dim image As New AnalogicImage(scanned)
        image.ProcesarImg()
        Dim activities As List(Of Disk.Activity) = image.GetActividades(New Date(2024, 6, 10), 180)
        Dim found As String = String.Join(" ", activities.Select(Function(a) a.ai.ToString() & ":" & a.DurationMinutes))
        Assert.Equal("DiskStart:0 Drive:120 Pause:80 Drive:90 DiskEnd:0", found)

        ' As frmImportarDiscos.GrabarDisco: the disc with the wizard's data and the activities read.
        Dim ids As Integer() = NewDriverAndVehicle("E0000000000016", "1616DSK")
        Dim disc As New Disk(New Date(2024, 6, 10), 14, 14, 0, 0, 100000, 100300, ids(0), ids(1))
        disc.Actividades = activities
        Call New AnalogDiskController(disc).GrabarDisco(disc)
        Call New AnalogDiskControllerWin().GrabarImagen(image.ImgDisc, disc)
        Dim id As Integer = CInt(Scalar("SELECT Id FROM DTDSK WHERE IdXOF=@p0", ids(0)))
        Assert.Equal(210, CInt(Scalar("SELECT TotalMinutesDrive FROM DTDSK WHERE Id=@p0", id)))
        Assert.Equal(100300, CInt(Scalar("SELECT EndKms FROM DTDSK WHERE Id=@p0", id)))
        ' The disc's image, in the driver's folder.
        Assert.Single(Directory.GetFiles(Obrator.My.MySettings.Default.path_XOF, "1616DSK_E0000000000016_*.jpg"))

        ' The wizard on the scanned page: its last step shows the disc's dark lines on screen.
        Using frm As New frmImportarDiscos
            frm.Show()
            frm.iPathImg.Text = m_Folder
            ProgramHarness.Raise(frm, "LinkFile_OpenLink", New DevExpress.XtraEditors.Controls.OpenLinkEventArgs(Nothing))
            frm.ListBoxImagenesPendientes.SelectedItem = "img.bmp"
            ProgramHarness.Raise(frm, "btnNext_Click")
            frm.iFechaInicial.EditValue = New Date(2024, 6, 10)
            frm.iConductor.EditValue = ids(0)
            frm.iVehiculo.EditValue = ids(1)
            frm.iPaisOrigen.EditValue = 14
            frm.iPaisDestino.EditValue = 14
            frm.iKmOrigen.EditValue = 100000
            frm.iKmDestino.EditValue = 100300
            ProgramHarness.Raise(frm, "btnNext_Click")
            ProgramHarness.Pump(200)
            Using shown As New Bitmap(frm.PictureView.Width, frm.PictureView.Height)
                Graphics.FromImage(shown).CopyFromScreen(frm.PictureView.PointToScreen(Point.Empty), Point.Empty, shown.Size)
                Assert.InRange(Enumerable.Range(0, shown.Width * shown.Height).Count(Function(p) shown.GetPixel(p Mod shown.Width, p \ shown.Width).GetBrightness() < 0.5), 1000, Integer.MaxValue)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub ADiscRunningPastMidnightWithoutDrivingIsSavedOnBothDays()
        ProgramHarness.Start()
        ' Work from 22:00 to 01:00, then a pause to the disc's end at 02:00: no driving.
        Dim ids As Integer() = NewDriverAndVehicle("E0000000000018", "1818DSK")
        Dim day As New Date(2024, 6, 11)
        Dim act As Func(Of Disk.Activity.eActivity, Date, Integer, Integer, Disk.Activity) = Function(k, d, m, n) New Disk.Activity(k, m, n) With {.FechaDisco = d}
        Dim disc As New Disk(day, 14, 14, 0, 0, 100000, 100000, ids(0), ids(1))
        disc.Actividades = New List(Of Disk.Activity) From {act(Disk.Activity.eActivity.DiskStart, day, 1320, 0), act(Disk.Activity.eActivity.Work, day, 1320, 180),
                                                           act(Disk.Activity.eActivity.Pause, day.AddDays(1), 60, 60), act(Disk.Activity.eActivity.DiskEnd, day.AddDays(1), 120, 0)}
        Call New AnalogDiskController(disc).GrabarDisco(disc)
        ' Minutes driving, working, pausing, available on each day: the work up to midnight, then the rest.
        Assert.Equal("minutes 0 120 0 0", SavedDisc(ids(0), day)(2))
        Assert.Equal("minutes 0 60 60 0", SavedDisc(ids(0), day.AddDays(1))(2))
    End Sub

    <Fact>
    Public Sub TheSerialReadersDiscIsReadIntoTheForm()
        Dim disc As String = Path.Combine(m_Folder, "disc.txt")
        File.WriteAllLines(disc, {"START 06:30", "DRIVE 02:15", "REST 00:45", "WORK 01:00", "AVAILABILITY 00:30"})
        Dim port As String = Path.Combine(m_Folder, "reader")
        Dim devices As New ProcessStartInfo("bash", "scripts/devices.sh analog")
        devices.WorkingDirectory = ProgramHarness.RepoRoot()
        devices.UseShellExecute = False
        devices.EnvironmentVariables("OBRATOR_DATA") = m_Folder
        devices.EnvironmentVariables("OBRATOR_ANALOG_PORT") = port
        devices.EnvironmentVariables("OBRATOR_ANALOG_DISC") = disc
        Process.Start(devices).WaitForExit()
        Dim previous As String = Obrator.My.MySettings.Default.Serial_PortName
        Try
            Assert.True(File.Exists(port))
            ProgramHarness.Start()
            Obrator.My.MySettings.Default.Serial_PortName = port
            Dim ids As Integer() = NewDriverAndVehicle("E0000000000017", "1717DSK")
            ' As the form is used: the disc's data, then Obtener datos (the reader fills the form's
            ' list as the activities arrive).
            Using frm As New mantDiscosAnalogicos
                frm.Show()
                ProgramHarness.Pump(200)
                frm.iFechaDisco.EditValue = New Date(2024, 6, 10)
                frm.iXofer.EditValue = ids(0)
                frm.iVehiculo.EditValue = ids(1)
                frm.iKmsIniciales.EditValue = 100000
                frm.iKmsFinales.EditValue = 100250
                frm.iPaisInicial.EditValue = 14
                frm.iPaisFinal.EditValue = 14
                Dialogs.Clear()
                ProgramHarness.Raise(frm, "btnObtenerDatos_Click")
                Dim read As List(Of AnalogReader.ActivityReceivedEventArgs) = ProgramHarness.Field(Of List(Of AnalogReader.ActivityReceivedEventArgs))(frm, "ds")
                Dim until As Date = Date.Now.AddSeconds(15)
                While Not read.Any(Function(a) a.ActivityType = Disk.Activity.eActivity.DiskEnd) AndAlso Date.Now < until
                    ProgramHarness.Pump(50)
                End While
                Dim start As Date = New Date(2024, 6, 10, 6, 30, 0).ToUniversalTime()
                Assert.Equal({"DiskStart 0 0", "Drive 0 135", "Pause 135 45", "Work 180 60", "Availability 240 30", "DiskEnd 271 1"},
                             read.Select(Function(e) e.ActivityType.ToString() & " " & (e.StartTime - start).TotalMinutes & " " & e.Duration.TotalMinutes))
                Assert.Empty(Dialogs.Texts)
                ' Grabar, as the form is used: asked, saved, told.
                ProgramHarness.Raise(frm, "btnGrabarClick")
                Assert.Equal({Obrator.My.Resources.resDiscosAnalogicos.Question_GrabarDisco, Obrator.My.Resources.resDiscosAnalogicos.Message_DiscoGrabado}, Dialogs.Texts)
                ' The availability runs to the disc's end, a minute after it (the reader adds that minute).
                Dim act As Func(Of Global.DigitalTacho.FileTGD.Dictionary.eActivitatInfo, String, String) = Function(k, t) CInt(k) & " " & t
                Assert.Equal({"vehicle " & ids(1), "kms 100000-100250", "minutes 135 60 45 31",
                              act(Global.DigitalTacho.FileTGD.Dictionary.eActivitatInfo.Conduccion, "06:30"), act(Global.DigitalTacho.FileTGD.Dictionary.eActivitatInfo.Pausa, "08:45"),
                              act(Global.DigitalTacho.FileTGD.Dictionary.eActivitatInfo.Trabajo, "09:30"), act(Global.DigitalTacho.FileTGD.Dictionary.eActivitatInfo.Disponible, "10:30")},
                             SavedDisc(ids(0), New Date(2024, 6, 10)))
            End Using
        Finally
            Obrator.My.MySettings.Default.Serial_PortName = previous
            devices.Arguments = "scripts/devices.sh stop"
            Process.Start(devices).WaitForExit()
        End Try
    End Sub

    <Fact>
    Public Sub CompactaReplacesTheDatabaseByItsCompactedCopy()
        Dim mdb As String = Path.Combine(m_Folder, "obrator.mdb")
        File.WriteAllText(mdb, "tables")
        Assert.True(CompactarBDDAcces.Compacta(mdb))
        Assert.Equal("tables", File.ReadAllText(mdb))
        Assert.False(File.Exists(Path.Combine(m_Folder, "tempdb.mdb")))

        ' A database that is not there: False, the engine's message, nothing left behind.
        Assert.False(CompactarBDDAcces.Compacta(Path.Combine(m_Folder, "none.mdb")))
        Assert.Contains("none.mdb", CompactarBDDAcces.ErrorText)
        Assert.Equal({mdb}, Directory.GetFiles(m_Folder, "*.mdb"))
    End Sub

End Class
