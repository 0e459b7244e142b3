Imports DigitalData
Imports DigitalData.Dictionary
Imports DigitalData.Dominio
Imports DigitalData.Reports
Imports DigitalTacho.FileTGD.Dictionary

''' <summary>An analogue disc is saved and deleted, and the report collections read it.</summary>
Public Class AnalogDiscTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance of this class for each test, so every test gets its own TestDb,
    ''' which Dispose releases afterwards.
    ''' </summary>
    Private ReadOnly db As New TestDb()

    Public Sub Dispose() Implements IDisposable.Dispose
        db.Dispose()
    End Sub

    ''' <summary>
    ''' This is the one day that the disc, its activities and every read range below share. The
    ''' yearly range of 2024 includes it.
    ''' </summary>
    Private Shared ReadOnly Day As New Date(2024, 3, 4)

    ''' <summary>
    ''' This imports one analogue disc for Day with four activities and returns the disc's id. It
    ''' assumes the import's new DTDSK row has the largest Id.
    ''' </summary>
    Private Function SaveDisc(idVeh As Integer, idXof As Integer) As Integer
        Dim acts As New Analize_ActivityRecordCollection
        ' The four records start at 06:00 (work), 07:00 (driving), 11:00 (rest) and 12:00
        ' (driving). The test expects all four back, with driving second.
        acts.Add(New Analize_ActivityRecord(Day.AddHours(6), eActivitatInfo.Trabajo, eDrivingMode.Solitario, eCardState.Insertada, eCardSlotNumber.Driver, False))
        acts.Add(New Analize_ActivityRecord(Day.AddHours(7), eActivitatInfo.Conduccion, eDrivingMode.Solitario, eCardState.Insertada, eCardSlotNumber.Driver, False))
        acts.Add(New Analize_ActivityRecord(Day.AddHours(11), eActivitatInfo.Descanso, eDrivingMode.Solitario, eCardState.Insertada, eCardSlotNumber.Driver, False))
        acts.Add(New Analize_ActivityRecord(Day.AddHours(12), eActivitatInfo.Conduccion, eDrivingMode.Solitario, eCardState.Insertada, eCardSlotNumber.Driver, False))
        ' The asserts below expect the 100000 and 100650 arguments back as 650 kilometres, and the
        ' 480 back as TotalMinutesDrive.
        ImportFileTGD.ImportAnalogDisc(db.User, db.User.IdOrg, Day, idVeh, idXof, eCardSlotNumber.Driver,
                                       6 * 3600, 16 * 3600, 100000, 100650, 14, 0, 14, 0,
                                       0, 60, 60, 480, acts)
        Return CInt(db.Scalar("SELECT MAX(Id) FROM DTDSK"))
    End Function

    <Fact>
    Public Sub AnalogDiscIsSavedReadByTheReportsAndDeleted()
        ' The driver and vehicle are saved first because the disc is stored against their ids.
        Dim x As DataXOF = MaintenanceTests.NewDriver("E0000000000001", "García")
        MaintenanceTests.SaveDriver(db, x, True)
        Dim v As Vehiculo = MaintenanceTests.NewVehicle(db, "1234ABC")

        Dim id As Integer = SaveDisc(v.Id, x.Id)
        Assert.True(ImportFileTGD.IsDiskAnalogic(db.User, id))
        ' There is one DTACT row per added activity, each linked to the disc by IdDSK.
        Assert.Equal(4, db.Count("DTACT", "IdDSK=@p", id))

        ' DiskCollection and ActivitatCollection
        Dim discs As DiskCollection = DiskCollection.DoRead(db.User, False, Day, Day, Dominio.Flota.TODAS, x.Id, Dominio.Flota.TODAS, -1)
        Assert.Equal(1, discs.Count)
        Dim d As Disk = CType(discs(0), Disk)
        Assert.Equal(650, d.EndKms - d.BeginKms)
        Assert.Equal(480, d.TotalMinutesDrive)
        Assert.Equal("1234ABC", d.VisualMatricula.Trim())
        Dim acts As ActivitatCollection = ActivitatCollection.DoRead(db.User, id)
        Assert.Equal(4, acts.Count)
        ' Index 1 being driving depends on the collection keeping the order the activities were
        ' added in.
        Assert.Equal(eActivitatInfo.Conduccion, CType(acts(1), Activitat).IdActivitat)

        ' Drivers, vehicles, vehicles used by a driver, yearly kilometres
        Assert.Equal(1, XoferCollection.DoRead(db.User, eActualSituation.Enabled).Count)
        Assert.Equal(0, XoferCollection.DoRead(db.User, eActualSituation.Disabled).Count)
        Assert.Equal(1, VehicleCollection.DoRead(db.User, eActualSituation.All).Count)
        Assert.Equal(1, XoferCollection.DoCount(db.User, eActualSituation.Enabled))
        Assert.Equal(1, VehicleCollection.DoCount(db.User, eActualSituation.All))
        Dim used As UsedVehByXOFCollection = UsedVehByXOFCollection.DoRead_FromXof(db.User, Dominio.Flota.TODAS, x.Id, Day, Day)
        Assert.Equal(1, used.Count)
        ' The sum over all vehicles for 2024 is 100650 - 100000 = 650, the single disc's distance.
        Dim kms As List(Of KmsVehicleAnual) = KmsVehicleAnual.DoRead(db.User, -1, New Date(2024, 1, 1), New Date(2024, 12, 31), False)
        Assert.Equal(650, kms.Sum(Function(k) k.Kms))

        ' A vehicle with discs cannot be deleted; after the disc goes, it can.
        Assert.False(New Repository.VehiculoRepository(db.User).AllowDelete(v))
        ImportFileTGD.DeleteAnalogDisc(db.User, id)
        Assert.Equal(0, db.Count("DTDSK"))
        Assert.Equal(0, db.Count("DTACT"))
        Assert.True(New Repository.VehiculoRepository(db.User).AllowDelete(v))
    End Sub

End Class
