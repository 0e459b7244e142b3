Imports DigitalData
Imports DigitalData.Dictionary
Imports DigitalData.Dominio
Imports DigitalData.Repository

''' <summary>Notices: CreateAvisos makes the download and revision notices the settings ask for.</summary>
Public Class AvisoTests
    Implements IDisposable

    Private ReadOnly db As New TestDb()

    Public Sub Dispose() Implements IDisposable.Dispose
        db.Dispose()
    End Sub

    ''' <summary>
    ''' A driver and a vehicle whose last downloads are long past, and a vehicle close to the
    ''' kilometres of its next revision, all with notices on and a phone.
    ''' </summary>
    Private Sub MakeSubjects()
        Dim x As DataXOF = MaintenanceTests.NewDriver("E0000000000001", "García")
        x.EnvioAvisos = True
        x.CountryPhone = Country.Spain
        x.PhoneNumber = "612345678"
        MaintenanceTests.SaveDriver(db, x, True)

        Dim v As Vehiculo = MaintenanceTests.NewVehicle(db, "1234ABC")
        v.CountryPhone = Country.Spain
        v.PhoneNumber = "698765432"
        v.LastKm = 49500
        Call New VehiculoRepository(db.User).Save(v)

        Dim types As New TipoRevisionRepository(db.User)
        Dim t As New TipoRevision()
        t.Nombre = "Aceite"
        t.Descripcion = "Cambio de aceite"
        t.EnviarAvisos = True
        t.ActivarRevisionPorDistancia = True
        t.KmProximaRevision = 50000
        t.KmsPreaviso = 1000
        types.Save(t)
        Assert.True(New RevisionRepository(db.User).AddNewRevision(New Revision(-1, v, types.RetrieveById(t.Id)), New Date(2023, 1, 10), 0, ""))
    End Sub

    Private Function Create(warnings As List(Of String)) As Aviso.NoSavedCollection
        Return Aviso.CreateAvisos(warnings, db.Config.Today, Constants.DateNull, NotifyModel.Empty, NotifyMode.NoSend,
                                  False, False, String.Empty, Country.Ninguno, String.Empty)
    End Function

    <Fact>
    Public Sub CreateAvisosMakesTheNoticesTheSettingsAskForAndStoresThem()
        MakeSubjects()
        Engine.ClearCache()
        Dim warnings As New List(Of String)

        ' Only the revision notice while the download checks are off.
        Dim onlyRevision As Aviso.NoSavedCollection = Create(warnings)
        Assert.Equal(1, onlyRevision.Items.Length)
        Assert.Contains("1234ABC", onlyRevision.Items(0).Content)
        Assert.Contains("Aceite", onlyRevision.Items(0).Content)

        db.Config.CheckCards = True
        db.Config.CheckVehicles = True
        Dim created As Aviso.NoSavedCollection = Create(warnings)
        Assert.Equal(3, created.Items.Length)
        Assert.Contains(created.Items, Function(a) a.SmsPhoneNumber = "612345678" AndAlso a.Content.Contains("E0000000000001"))
        Assert.Contains(created.Items, Function(a) a.SmsPhoneNumber = "698765432" AndAlso a.Content.StartsWith("Descargue el tacografo del vehiculo 1234ABC"))

        Aviso.DoInsert(created, True)
        Dim stored As Aviso() = Aviso.LoadAll().Items
        Assert.Equal(3, stored.Length)
        Assert.Equal(3, Aviso.LoadByPendingToSend().Items.Length)
        Assert.Equal(created.Items.Select(Function(a) a.Content).OrderBy(Function(c) c), stored.Select(Function(a) a.Content).OrderBy(Function(c) c))

        ' What is already stored is not made again.
        Assert.Empty(Create(warnings).Items)
    End Sub

End Class
