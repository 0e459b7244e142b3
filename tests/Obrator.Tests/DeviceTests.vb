Imports System.Drawing
Imports System.IO
Imports Obrator.AnalogDisk

''' <summary>
''' The jobs that talk to devices, on the stand-ins: the WIA scanner (stubs/WIA, the page named by
''' OBRATOR_WIA_IMAGE), the serial analogue-disc reader (stubs/AnalogReaderDevice on a pseudo-terminal,
''' started here by scripts/devices.sh on a port of the test's own) and Jet compaction (stubs/JRO).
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

    ''' <summary>A disc 400 px in radius: its rim, the time band over half a day and two drives (30 and 22.5 degrees).</summary>
    Private Shared Sub DrawDisc(ByVal _File As String)
        Using page As New Bitmap(1000, 1100)
            Using g As Graphics = Graphics.FromImage(page)
                g.Clear(Color.White)
                g.DrawEllipse(New Pen(Color.Black, 3), 80, 80, 800, 800)
                g.DrawArc(New Pen(Color.Black, 8), 92, 92, 776, 776, 0, 180)
                g.DrawArc(New Pen(Color.Black, 16), 278, 278, 404, 404, 200, 30)
                g.DrawArc(New Pen(Color.Black, 16), 278, 278, 404, 404, 250, 22.5F)
            End Using
            page.Save(_File, Imaging.ImageFormat.Png)
        End Using
    End Sub

    ''' <summary>
    ''' As frmImportarDiscos.GrabarDisco: the disc with the wizard's data and the activities read,
    ''' saved by AnalogDiskController (ImportAnalogDisc). Its own method, so that the types it uses
    ''' meet an engine already started (Mono runs their initializers when it compiles the method).
    ''' </summary>
    Private Shared Function SaveDisc(ByVal _Image As AnalogicImage, ByVal _Activities As List(Of Disk.Activity)) As Integer
        Dim user As Global.DigitalData.UserInfo = ProgramDb.User
        Dim driver As New Global.DigitalData.Dictionary.DataXOF
        driver.IdORG = user.IdOrg
        driver.CountryCode = 14
        driver.EquipmentType = Global.DigitalTacho.FileTGD.Dictionary.eEquipmentType.Driver
        driver.CardNumber14 = "E0000000000016"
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
        vehicle.Matricula = "1616DSK"
        vehicle.CountryCode = 14
        vehicle.CompanyInDate = New Date(2020, 1, 1)
        vehicle.CompanyOutDate = New Date(2099, 12, 31)
        Call New Global.DigitalData.Repository.VehiculoRepository(user).Save(vehicle)

        Dim d As New Disk(New Date(2024, 6, 10), 14, 14, 0, 0, 100000, 100300, driver.Id, vehicle.Id)
        d.Actividades = _Activities
        Call New AnalogDiskController(d).GrabarDisco(d)
        Call New AnalogDiskControllerWin().GrabarImagen(_Image.ImgDisc, d)
        Return CInt(ProgramDb.Scalar("SELECT Id FROM DTDSK WHERE IdXOF=" & driver.Id))
    End Function

    <Fact>
    Public Sub AScannedPageIsReadIntoTheActivitiesOfItsDiscAndSaved()
        Dim user As Global.DigitalData.UserInfo = ProgramDb.User
        Dim page As String = Path.Combine(m_Folder, "page.png")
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

        Dim previous As String = Global.Obrator.My.MySettings.Default.path_XOF
        Global.Obrator.My.MySettings.Default.path_XOF = Path.Combine(m_Folder, "xof", "%year%", "%drivercard%")
        Dim id As Integer
        Try
            id = SaveDisc(image, activities)
        Finally
            Global.Obrator.My.MySettings.Default.path_XOF = previous
        End Try
        Assert.True(Global.DigitalData.ImportFileTGD.IsDiskAnalogic(user, id))
        Assert.Equal(210, CInt(ProgramDb.Scalar("SELECT TotalMinutesDrive FROM DTDSK WHERE Id=" & id)))
        Assert.Equal(100300, CInt(ProgramDb.Scalar("SELECT EndKms FROM DTDSK WHERE Id=" & id)))
        ' The disc's image, in the driver's folder.
        Assert.Single(Directory.GetFiles(Path.Combine(m_Folder, "xof", "2024", "E0000000000016"), "1616DSK_E0000000000016_*.jpg"))
    End Sub

    <Fact>
    Public Sub TheSerialReaderSendsTheActivitiesOfItsDisc()
        Dim disc As String = Path.Combine(m_Folder, "disc.txt")
        File.WriteAllLines(disc, {"START 06:30", "DRIVE 02:15", "REST 00:45", "WORK 01:00", "AVAILABILITY 00:30"})
        Dim port As String = Path.Combine(m_Folder, "reader")
        Dim devices As New ProcessStartInfo("bash", "scripts/devices.sh analog")
        devices.WorkingDirectory = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", ".."))
        devices.UseShellExecute = False
        devices.EnvironmentVariables("OBRATOR_DATA") = m_Folder
        devices.EnvironmentVariables("OBRATOR_ANALOG_PORT") = port
        devices.EnvironmentVariables("OBRATOR_ANALOG_DISC") = disc
        Process.Start(devices).WaitForExit()
        Dim previous As String = Obrator.My.MySettings.Default.Serial_PortName
        Try
            Assert.True(File.Exists(port))
            ' As mantDiscosAnalogicos: a reader for the disc's date, its activities as they arrive (in UTC).
            Obrator.My.MySettings.Default.Serial_PortName = port
            Dim read As New List(Of String)
            Dim start As Date = New Date(2024, 6, 10, 6, 30, 0).ToUniversalTime()
            Dim ended As New Threading.ManualResetEvent(False)
            Dim reader As New AnalogReader(New Date(2024, 6, 10))
            AddHandler reader.ActivityReceived, Sub(e)
                                                    read.Add(e.ActivityType.ToString() & " " & (e.StartTime - start).TotalMinutes & " " & e.Duration.TotalMinutes)
                                                    If e.ActivityType = Disk.Activity.eActivity.DiskEnd Then ended.Set()
                                                End Sub
            reader.StartListening()
            Assert.True(ended.WaitOne(15000), String.Join(", ", read))
            reader.StopListening()
            Assert.Equal({"DiskStart 0 0", "Drive 0 135", "Pause 135 45", "Work 180 60", "Availability 240 30", "DiskEnd 271 1"}, read)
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
