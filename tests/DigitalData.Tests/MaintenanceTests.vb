Imports DigitalData
Imports DigitalData.Dictionary
Imports DigitalData.Dominio
Imports DigitalData.Repository
Imports DigitalTacho.FileTGD.Dictionary

''' <summary>The maintenance jobs: drivers, vehicles, fleets, contacts, models, revision types and revisions.</summary>
Public Class MaintenanceTests
    Implements IDisposable

    ' Made before a test method runs: Mono runs the type initializers a method uses (Country,
    ' Flota...) when it compiles it, and they read Engine.Current.
    Private ReadOnly db As New TestDb()

    ''' <summary>
    ''' xUnit makes a new instance of this class for each test and calls Dispose when the test ends,
    ''' so each test's TestDb is handed back here.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        db.Dispose()
    End Sub

    ''' <summary>
    ''' Builds a driver that is not yet saved. Only the card number and surname vary, and every
    ''' other field is fixed. Tests pass an empty surname or a short card to get single-field
    ''' validation failures. It is Friend Shared so that SmsTests builds its driver the same way.
    ''' </summary>
    Friend Shared Function NewDriver(card As String, surname As String) As DataXOF
        Dim x As New DataXOF
        x.IdORG = 1
        x.CountryCode = 14
        x.EquipmentType = eEquipmentType.Driver
        x.CardNumber14 = card
        x.Surname = surname
        x.FirstNames = "Juan"
        x.BirthDate = New Date(1980, 5, 1)
        x.ExpireDate = New Date(2030, 1, 1)
        x.CompanyInDate = New Date(2020, 1, 1)
        x.CompanyOutDate = New Date(2099, 12, 31)
        Return x
    End Function

    ''' <summary>
    ''' Runs DoSave inside a WorksDB transaction. On success it commits; on any exception it ends
    ''' the transaction with False and rethrows, so no transaction stays open and the test still
    ''' sees the failure. isNew is True for a record never saved and False to update the stored one
    ''' with the same Id.
    ''' </summary>
    Friend Shared Sub SaveDriver(db As TestDb, x As DataXOF, isNew As Boolean)
        db.User.WorksDB.TransBegin()
        Try
            DataXOF.DoSave(db.User, x, isNew)
            db.User.WorksDB.TransEnd(True)
        Catch
            db.User.WorksDB.TransEnd(False)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Saves the vehicle at once through VehiculoRepository, so the returned object already carries
    ''' its Id.
    ''' </summary>
    Friend Shared Function NewVehicle(db As TestDb, plate As String) As Vehiculo
        Dim v As New Vehiculo
        v.Matricula = plate
        v.CountryCode = 14
        v.CompanyInDate = New Date(2020, 1, 1)
        v.CompanyOutDate = New Date(2099, 12, 31)
        v.IsDigital = True
        v.EnvioDeAvisos = True
        Call New VehiculoRepository(db.User).Save(v)
        Return v
    End Function

    <Fact>
    Public Sub DriverIsCreatedFoundChangedUnifiedAndDeleted()
        Dim a As DataXOF = NewDriver("E0000000000001", "García")
        SaveDriver(db, a, True)
        ' DoSave with isNew True sets the Id on the object passed in.
        Assert.True(a.Id > 0)
        Dim found As DataXOF = DataXOF.Find(db.User, a.Id)
        ' The surname comes back upper-cased, so "García" is stored as "GARCÍA".
        Assert.Equal("GARCÍA", found.Surname)
        ' The card lookup takes no user, only the 14-character card number.
        Assert.Equal(a.Id, DataXOF.GetIdByCardCode("E0000000000001"))

        found.Surname = "López"
        found.EMail = "juan@example.com"
        SaveDriver(db, found, False)
        Assert.Equal("LÓPEZ", DataXOF.Find(db.User, a.Id).Surname)
        ' The record is reloaded before the comment change, so this save starts from the stored
        ' row that holds the new surname and e-mail.
        Dim commented As DataXOF = DataXOF.Find(db.User, a.Id)
        commented.Comments = "Turno de noche"
        SaveDriver(db, commented, False)
        Assert.Equal("Turno de noche", DataXOF.Find(db.User, a.Id).Comments)

        Dim b As DataXOF = NewDriver("E0000000000002", "López")
        SaveDriver(db, b, True)
        db.User.WorksDB.TransBegin()
        ' Unify is called with a's Id first. The delete below still finds a.Id, so a is the record
        ' kept. TransEnd(unified) commits only when Unify reports success.
        Dim unified As Boolean = DataXOF.Unify(db.Config.PathXofDir, db.User, a.Id, b.Id)
        db.User.WorksDB.TransEnd(unified)
        Assert.True(unified)
        Assert.Equal(1, db.Count("DTXOF"))

        db.User.WorksDB.TransBegin()
        Assert.True(DataXOF.DoDelete(db.User, DataXOF.Find(db.User, a.Id)))
        db.User.WorksDB.TransEnd(True)
        Assert.Equal(0, db.Count("DTXOF"))
    End Sub

    <Fact>
    Public Sub DriverChecksRefuseBadValues()
        ' The first card is stored first so that sameCard below clashes with a saved row.
        SaveDriver(db, NewDriver("E0000000000001", "García"), True)
        ' Each case changes one field of an otherwise valid driver, and CheckDades must throw
        ' ApplicationException for it.
        Dim noName As DataXOF = NewDriver("E0000000000003", "")
        Assert.Throws(Of ApplicationException)(Sub() DataXOF.CheckDades(db.User, noName))
        ' "E000" has 4 characters against the 14 of a full card number.
        Dim shortCard As DataXOF = NewDriver("E000", "Ruiz")
        Assert.Throws(Of ApplicationException)(Sub() DataXOF.CheckDades(db.User, shortCard))
        Dim sameCard As DataXOF = NewDriver("E0000000000001", "Ruiz")
        Assert.Throws(Of ApplicationException)(Sub() DataXOF.CheckDades(db.User, sameCard))
        Dim badMail As DataXOF = NewDriver("E0000000000004", "Ruiz")
        badMail.EMail = "juan@@example"
        Assert.Throws(Of ApplicationException)(Sub() DataXOF.CheckDades(db.User, badMail))
        Dim badPhone As DataXOF = NewDriver("E0000000000005", "Ruiz")
        ' The phone number is checked because EnvioAvisos is on and the country is Spain.
        badPhone.EnvioAvisos = True
        badPhone.CountryPhone = Country.Spain
        badPhone.PhoneNumber = "1234"
        Assert.Throws(Of ApplicationException)(Sub() DataXOF.CheckDades(db.User, badPhone))
        ' CheckDades only checks and stores nothing, so the count is still the one driver saved at
        ' the start.
        Assert.Equal(1, db.Count("DTXOF"))
        ' A workshop card may carry a driver card's number, but not another workshop card's.
        Dim workshop As DataXOF = NewDriver("E0000000000001", "Taller")
        ' Saving succeeds even though the driver card "E0000000000001" is already stored; only the
        ' second workshop card below is refused.
        workshop.EquipmentType = eEquipmentType.WorkshopCard
        SaveDriver(db, workshop, True)
        Dim sameWorkshop As DataXOF = NewDriver("E0000000000001", "Taller")
        sameWorkshop.EquipmentType = eEquipmentType.WorkshopCard
        Assert.Throws(Of ApplicationException)(Sub() DataXOF.CheckDades(db.User, sameWorkshop))
    End Sub

    <Fact>
    Public Sub VehicleIsCreatedFoundChangedUnifiedAndDeleted()
        Dim repo As New VehiculoRepository(db.User)
        Dim v1 As Vehiculo = NewVehicle(db, "1234ABC")
        Assert.True(v1.Id > 0)
        Dim found As Vehiculo = repo.RetrieveByMatricula("1234ABC")
        Assert.Equal(v1.Id, found.Id)

        found.Comments = "Camión frigorífico"
        ' LastKm is set here so that the DataVEH save further down can be shown to leave it at
        ' 120000.
        found.LastKm = 120000
        repo.Save(found)
        Assert.Equal("Camión frigorífico", Vehiculo.FindById(v1.Id).Comments)
        ' Loaded and saved again through DataVEH with only its comment changed, it keeps its
        ' kilometres and stores the comment.
        Dim veh As DataVEH = DataVEH.Find(db.User, v1.Id)
        veh.Comments = "Frigorífico"
        db.User.WorksDB.TransBegin()
        Assert.True(DataVEH.DoSave(db.User, veh, False))
        db.User.WorksDB.TransEnd(True)
        ' The stored row is read with SQL, so the check sees the table rather than any loaded
        ' object.
        Assert.Equal(120000, CInt(db.Scalar("SELECT LastKm FROM DTVEH WHERE Id=@p", v1.Id)))
        Assert.Equal("Frigorífico", CStr(db.Scalar("SELECT Comments FROM DTVEH WHERE Id=@p", v1.Id)))

        ' A plate already in use is refused.
        Assert.False(Vehiculo.CheckMatricula(-1, "1234ABC"))
        ' "camion@" has no domain, so CheckEMail returns False.
        Assert.False(Vehiculo.CheckEMail("camion@"))

        Dim v2 As Vehiculo = NewVehicle(db, "5678DEF")
        db.User.WorksDB.TransBegin()
        ' v1 is passed first; the later delete of found, which has v1's Id, empties DTVEH, so v1
        ' is the vehicle kept.
        Dim unified As Boolean = DataVEH.Unify(db.Config.PathVehDir, db.User, v1, v2)
        db.User.WorksDB.TransEnd(unified)
        Assert.True(unified)
        Assert.Equal(1, db.Count("DTVEH"))

        Assert.True(repo.AllowDelete(found))
        repo.Delete(found)
        Assert.Equal(0, db.Count("DTVEH"))
    End Sub

    <Fact>
    Public Sub FleetsAndContactsAreCreatedChangedAndDeleted()
        ' CreateNew stores the contact at once, so it returns with an Id.
        Dim c As Contacto = Contacto.CreateNew("Jefe de tráfico", Country.Spain, "612345678", "trafico@example.com")
        Assert.True(c.Id > 0)
        ' A bad e-mail, a bad phone or a repeated name are refused.
        Assert.Throws(Of ArgumentException)(Function() Contacto.CreateNew("Otro", Country.Spain, "612345678", "trafico@"))
        Assert.Throws(Of ArgumentException)(Function() Contacto.CreateNew("Otro", Country.Spain, "61234", ""))
        Assert.Throws(Of ArgumentException)(Function() Contacto.CreateNew("Jefe de tráfico", Country.Spain, "612345678", ""))

        Dim f As Flota = Flota.CreateNew("Norte", True, c)
        Assert.True(f.Id > 0)
        ' The repeated name "Norte" and the empty name are both refused. ThrowsAny accepts any
        ' exception type here.
        Assert.ThrowsAny(Of Exception)(Function() Flota.CreateNew("Norte", True, c))
        Assert.ThrowsAny(Of Exception)(Function() Flota.CreateNew("", True, c))
        ' The cache is refreshed before the lookup so that it holds the fleet just created.
        Flota.Cache.Refresh()
        Assert.Equal("Norte", Flota.Cache.All.FindById(f.Id).Name)

        f.Name = "Norte y Centro"
        f.Save()
        c.PhoneNumber = "698765432"
        c.Save()
        Assert.Equal("Norte y Centro", CStr(db.Scalar("SELECT Name FROM DTFLOTA WHERE Id=@p", f.Id)))
        Assert.Equal("698765432", CStr(db.Scalar("SELECT PhoneNumber FROM DTCONTACT WHERE Id=@p", c.Id)))

        ' A contact in use by a fleet, and a fleet in use by a driver, stay.
        Assert.False(c.CanDelete())
        Dim x As DataXOF = NewDriver("E0000000000001", "García")
        x.IdFlota = f.Id
        SaveDriver(db, x, True)
        ' The driver points to f through IdFlota, so f is refused until that driver is deleted.
        Assert.False(f.CanDelete())
        db.User.WorksDB.TransBegin()
        DataXOF.DoDelete(db.User, x)
        db.User.WorksDB.TransEnd(True)

        ' The fleet goes before the contact because the contact stays undeletable while a fleet
        ' uses it.
        f.Delete()
        c.Delete()
        ' Only rows with Id > 0 are counted; MigrationTests shows the upgraded schema keeps two
        ' DTFLOTA rows with Id <= 0.
        Assert.Equal(0, db.Count("DTFLOTA", "Id > 0"))
        Assert.Equal(0, db.Count("DTCONTACT"))
    End Sub

    <Fact>
    Public Sub ModelsRevisionTypesAndRevisionsAreKept()
        ' Vehicle model
        Dim models As New ModeloVehiculoRepository(db.User)
        ' Saving gives the model a positive Id; the same Save then updates it after Modelo
        ' changes.
        Dim m As New ModeloVehiculo(-1, "Iveco", "Stralis")
        models.Save(m)
        Assert.True(m.Id > 0)
        Assert.Equal("Stralis", models.RetrieveById(m.Id, False).Modelo)
        Assert.Equal(1, New ctlModeloVehiculo(db.User).Count(-1, "Iveco", "Stralis"))
        m.Modelo = "S-Way"
        models.Save(m)
        Assert.Equal("S-Way", models.RetrieveById(m.Id, False).Modelo)

        ' Refrigeration model
        Dim r As ModeloRefrijeracion = ModeloRefrijeracion.CreateNew("Thermo King", 1500, True)
        Assert.True(r.Id > 0)
        Assert.Throws(Of ArgumentException)(Function() ModeloRefrijeracion.CreateNew("Thermo King", 10, True))
        r.WorkHours = 2000
        r.Save()
        Assert.Equal(2000, CInt(db.Scalar("SELECT WorkHours FROM DTMODELR WHERE Id=@p", r.Id)))

        ' Revision type, checked by its validator
        Dim types As New TipoRevisionRepository(db.User)
        Dim t As New TipoRevision()
        t.Nombre = "ITV"
        t.Descripcion = "Inspección técnica"
        t.ActivarRevisionPorDistancia = True
        t.KmProximaRevision = 50000
        t.KmsPreaviso = 1000
        ' The validator methods throw ApplicationException on a bad value, as the bad type below
        ' shows, so these two calls passing is the check.
        Dim check As New Validators.TipoRevisionValidator(t)
        check.ValidateNombre()
        check.ValidateKmsProximaRevision()
        types.Save(t)
        Assert.True(t.Id > 0)
        Assert.Equal("ITV", types.RetrieveByNombre("ITV").Nombre)
        ' A collection taken from the cache still answers after the cache is cleared.
        Dim held As TipoRevision.Collection = TipoRevision.Cache.All(True)
        TipoRevision.Cache.Clear()
        Assert.Equal("ITV", held.FindById(t.Id).Nombre)
        ' bad has no name, and its next revision at 500 km falls before the 1000 km warning, so
        ' both checks throw. The good type has 50000 km against a 1000 km warning.
        Dim bad As New TipoRevision()
        bad.ActivarRevisionPorDistancia = True
        bad.KmProximaRevision = 500
        bad.KmsPreaviso = 1000
        Dim badCheck As New Validators.TipoRevisionValidator(bad)
        Assert.Throws(Of ApplicationException)(Sub() badCheck.ValidateNombre())
        Assert.Throws(Of ApplicationException)(Sub() badCheck.ValidateKmsProximaRevision())

        ' A revision of a vehicle of that type
        Dim v As Vehiculo = NewVehicle(db, "1234ABC")
        Dim revs As New RevisionRepository(db.User)
        ' The type is reloaded by Id from the repository rather than passing t itself.
        Dim rev As New Revision(-1, v, types.RetrieveById(t.Id))
        Assert.True(revs.AddNewRevision(rev, New Date(2024, 3, 1), 100000, "Pasada sin defectos"))
        Dim stored As List(Of Revision) = revs.RetrieveByVehicle(v)
        Assert.Equal(1, stored.Count)
        ' The kilometres given to AddNewRevision, 100000, are stored as KmsUltimaRevision.
        Assert.Equal(100000, stored(0).KmsUltimaRevision)

        ' Deletions
        types.DeleteById(types.RetrieveById(t.Id))
        models.Delete(models.RetrieveById(m.Id, False))
        r.Delete()
        ' DeleteById keeps the type's row but disabled, so only rows with EnabledYN=1 are counted.
        Assert.Equal(0, db.Count("DTREVTYPE", "EnabledYN=1")) ' a deleted type is kept disabled
        ' The model row with Id 0 that the migration creates is left out of the count.
        Assert.Equal(0, db.Count("DTMODEL", "Id > 0"))
        Assert.Equal(0, db.Count("DTMODELR"))
    End Sub

End Class
