Imports DigitalData
Imports DigitalData.Dictionary
Imports DigitalData.Dominio
Imports DigitalData.Reports
Imports T = DigitalData.Tests.TachoFiles

''' <summary>Files: a driver card and a vehicle unit are integrated, reintegrated, disintegrated and exported.</summary>
Public Class IntegrateTests
    Implements IDisposable

    Private Const CardName As String = "C_1234567890123401_E_20240613_0800.TGD"
    Private Const VuName As String = "V_1234ABC_E_20240613_0900.TGD"
    Private ReadOnly db As New TestDb()

    Public Sub Dispose() Implements IDisposable.Dispose
        db.Dispose()
    End Sub

    Private Function Integrate(path As String, ByRef msg As String) As ProcessResult
        Dim result As ProcessResult
        Dominio.File.Integrate(path, False, msg, result)
        Return result
    End Function

    <Fact>
    Public Sub DriverCardFileIsIntegratedStoredAndRefusedTheSecondTime()
        Dim msg As String = Nothing
        Dim path As String = T.Save(CardName, T.DriverCard(1))
        Dim result As ProcessResult = Integrate(path, msg)
        Assert.True(result = ProcessResult.Successfull, msg)

        Assert.Equal(1, db.Count("DTFILE", "TypeDV=1"))
        Assert.Equal(1, db.Count("DTXOF", "CardNumber14=@p", T.CardNumber14))
        Assert.Equal(1, db.Count("DTVEH", "Matricula=@p", T.Plate))
        Assert.Equal(T.Days, db.Count("DTDSK", "CardSlotNumber=0 AND EndKms-BeginKms=@p", T.KmDay))
        ' The newest day as every other: its disc ends when the card comes out (14:30), its work kept.
        Assert.Equal(T.Days, db.Count("DTDSK", "CardSlotNumber=0 AND EndSeconds=@p AND TotalMinutesWork=60", T.EndMinute * 60 - 1))
        Assert.True(db.Count("DTACT") > 0)
        Assert.Equal(2, db.Count("DTFAULT"))
        Assert.Equal(1, db.Count("DTFERRY"))
        Assert.Equal(2 * T.Days, db.Count("DTPLACE"))
        ' The file moved under the configured driver folder.
        Assert.False(IO.File.Exists(path))
        Assert.Single(IO.Directory.GetFiles(db.Config.PathXofDir, "*", IO.SearchOption.AllDirectories))

        ' Again: already integrated.
        result = Integrate(T.Save(CardName, T.DriverCard(1)), msg)
        Assert.Equal(ProcessResult.Warning, result)
        Assert.Equal("Fichero ya integrado", msg)
        Assert.Equal(1, db.Count("DTFILE"))

        ' The report collections read what was integrated.
        Dim idXof As Integer = CInt(db.Scalar("SELECT Id FROM DTXOF"))
        Dim first As Date = T.Day(0), last As Date = T.Day(T.Days - 1)
        Dim files As FileCollection = FileCollection.DoRead(db.User, FileCollection.FileCriteria.Data, first, last, Dominio.Flota.TODAS, DigitalTacho.Dictionary.eTypeDV.Driver, idXof)
        Assert.Equal(CardName, CType(files(0), DTFile).FileName)
        Assert.Single(Ferry.DoReadAll(db.User, -1, idXof, String.Empty, first, last.AddDays(1)))
        Assert.Equal(2, IncidenciaCollection.DoRead(db.User, Dominio.Flota.TODAS, idXof, -1, -1, first, last.AddDays(1)).Count)
        Dim discs As DiskCollection = DiskCollection.DoRead(db.User, True, first, last, Dominio.Flota.TODAS, idXof, Dominio.Flota.TODAS, -1)
        Assert.Equal(T.Days * T.KmDay, discs.Cast(Of Disk)().Sum(Function(d) d.EndKms - d.BeginKms))
        Assert.Equal(1, XoferCollection.DoRead(db.User, eActualSituation.All).Count)
        Assert.Equal(T.Plate, CType(UsedVehByXOFCollection.DoRead_FromXof(db.User, Dominio.Flota.TODAS, idXof, first, last)(0), UsedVehByXOF).Matricula.Trim())
        ' The activities the analyses read: the newest day's start and last as the first day's, its work at 14:00 too.
        Dim acts As DigitalTacho.Dictionary.TimeActivityCollection = CreateCommon.LoadTimeActivities(db.User, first, last, idXof)
        acts.AsignarFechaFinYBorrarDuplicados()
        Dim day As Func(Of Date, IEnumerable(Of String)) = Function(d) Enumerable.Range(0, acts.Count).Select(Function(i) acts(i)).Where(Function(a) a.DateStart.Date = d AndAlso Not a.IsActivityUnknown()).Select(Function(a) a.DateStart.TimeOfDay.ToString() & " " & a.ActividadNombreLargo & " " & (a.DateFinish - a.DateStart).TotalMinutes)
        Assert.Equal(day(first), day(last))
    End Sub

    <Fact>
    Public Sub DiscsOfAManagersDriverAreListedOnceWhateverTheVehiclesFleet()
        Dim msg As String = Nothing
        Assert.Equal(ProcessResult.Successfull, Integrate(T.Save(CardName, T.DriverCard(1)), msg))
        Dim x As Dominio.Contacto = Dominio.Contacto.CreateNew("Jefe X", Country.Spain, "612345678", "")
        Dim y As Dominio.Contacto = Dominio.Contacto.CreateNew("Jefe Y", Country.Spain, "612345679", "")
        Dim a As Dominio.Flota = Dominio.Flota.CreateNew("Norte", True, x), b As Dominio.Flota = Dominio.Flota.CreateNew("Sur", True, y)
        db.Scalar("UPDATE DTXOF SET IdFlota=@p", a.Id)
        db.Scalar("UPDATE DTVEH SET IdFlota=@p", b.Id)
        Dim discs As Integer = db.Count("DTDSK", "CardSlotNumber<>255")
        Dim fleets As Func(Of List(Of String)) = Function() UsedVehByXOFCollection.DoRead(db.User, x, Dominio.Flota.TODAS, -1, -1, T.Day(0), T.Day(T.Days - 1)).Cast(Of UsedVehByXOF)().Select(Function(u) u.Flota).ToList()
        ' The driver is in X's fleet, the vehicle in Y's: the discs are X's, under the driver's fleet.
        Assert.Equal(Enumerable.Repeat("Norte", discs), fleets())
        ' X manages the vehicle's fleet too: each disc once, under the vehicle's fleet.
        db.Scalar("UPDATE DTFLOTA SET IdContact=@p", x.Id)
        Assert.Equal(Enumerable.Repeat("Sur", discs), fleets())
    End Sub

    <Fact>
    Public Sub VehicleUnitFileIsIntegratedReintegratedDisintegratedAndExported()
        Dim msg As String = Nothing
        Dim result As ProcessResult
        Dim info As DigitalTacho.FileTGD.IFileInfo = Dominio.File.Integrate(T.Save(VuName, T.VehicleUnit()), False, msg, result)
        Assert.True(result <> ProcessResult.Failed, msg)
        Assert.Equal(1, db.Count("DTFILE", "TypeDV=2"))
        Assert.Equal(1, db.Count("DTVEH", "Matricula=@p", T.Plate))
        Assert.True(db.Count("DTDSK", "IdVEH>0") >= T.Days)
        ' The newest day as every other: its disc ends when the card comes out, not a minute after its last change.
        Assert.Equal(T.Days, db.Count("DTDSK", "IdVEH>0 AND EndSeconds=@p", T.EndMinute * 60 + 59))
        Assert.True(db.Count("DTFAULT") >= 1)
        Dim discs As Integer = db.Count("DTDSK")

        ' Again: already integrated, though its signature cannot be checked here.
        Assert.Equal(ProcessResult.Warning, Integrate(T.Save(VuName, T.VehicleUnit()), msg))
        Assert.Equal("Fichero ya integrado", msg)

        ' Reintegrate: the same rows again, not twice as many.
        Dominio.File.Reintegrate(info, msg, result)
        Assert.True(result <> ProcessResult.Failed, msg)
        Assert.Equal(1, db.Count("DTFILE"))
        Assert.Equal(discs, db.Count("DTDSK"))

        ' Export the stored file to a folder and to a zip.
        Dim idXofVehs As New List(Of Integer)
        Dim stored As DTFile = CType(FileCollection.DoRead(db.User, FileCollection.FileCriteria.Data, T.Day(0), T.Day(T.Days - 1), Dominio.Flota.TODAS, DigitalTacho.Dictionary.eTypeDV.Vehicle, idXofVehs)(0), DTFile)
        Assert.True(Dominio.File.IsStored(stored))
        Dim source As String = Dominio.File.GetPathFileName(stored)
        Dim plain As String = IO.Path.Combine(db.Folder, "export")
        Dominio.File.Export(plain, {source}, False)
        Assert.Equal(IO.File.ReadAllBytes(source), IO.File.ReadAllBytes(IO.Path.Combine(plain, IO.Path.GetFileName(source))))
        Dim zipped As String = IO.Path.Combine(db.Folder, "zip")
        Dominio.File.Export(zipped, {source}, True)
        Dim zipFile As String = IO.Directory.GetFiles(zipped, "*.zip").Single()
        Using z As New ICSharpCode.SharpZipLib.Zip.ZipFile(zipFile)
            Dim entry As ICSharpCode.SharpZipLib.Zip.ZipEntry = z.GetEntry(IO.Path.GetFileName(source))
            Assert.Equal(New IO.FileInfo(source).Length, entry.Size)
            Assert.True(z.TestArchive(True))
        End Using

        ' Disintegrate: the rows go, the stored file stays.
        Dominio.File.DisintegrateDB(info.FileNameOfOriginalFormat, msg, result)
        Assert.Equal(ProcessResult.Successfull, result)
        Assert.Equal(0, db.Count("DTFILE"))
        Assert.Equal(0, db.Count("DTDSK", "IdFileV>0"))
        Assert.True(IO.File.Exists(source))
        Dominio.File.DisintegrateDB(info.FileNameOfOriginalFormat, msg, result)
        Assert.Equal(ProcessResult.Failed, result)
    End Sub

End Class
