Imports DigitalData

Public Class MigrationTests

    ''' <summary>
    ''' A new database at version 1: Migration reads version 1, upgrades it to 23 (the tables of the
    ''' later versions appear and DTORG.DatabaseVersion says 23), and the session DoStartDB and
    ''' UserInfo.DoRead opened on it is the user 'obrator' of the organisation 1.
    ''' </summary>
    <Fact>
    Public Sub NewDatabaseIsUpgradedFromVersion1To23AndOpensASession()
        Using db As New TestDb(migrate:=False)
            Assert.True(db.User.IsOpened)
            Assert.Equal(1, db.User.IdOrg)
            Assert.Equal("Obrator", db.User.NameORG)
            Dim m As New Migration(db.User)
            Assert.Equal(1, m.CurrentDatabaseVersion())

            Assert.True(New Migration(db.User, 1, TestDb.LastVersion).ChangeDatabaseVersion())

            Assert.Equal(TestDb.LastVersion, New Migration(db.User).CurrentDatabaseVersion())
            Assert.Equal(TestDb.LastVersion, CInt(db.Scalar("SELECT DatabaseVersion FROM DTORG WHERE Id=1")))
            For Each t As String In {"dtferry", "dtmodel", "dtrevision", "dtrevtype", "dtcontact", "dtmodelr", "dtavisos", "dtgnss", "dtplace"}
                Assert.True(db.Count(t) >= 0) ' the table exists
            Next
            Assert.Equal(2, db.Count("DTFLOTA", "Id <= 0"))
            Assert.Equal(1, db.Count("DTMODEL", "Id = 0"))
            ' The login still works on the upgraded schema.
            Dim again As New UserInfo
            Assert.True(again.DoRead(Global.DigitalData.DigitalData.DoStartDB(db.NewConnection()), Global.DigitalData.DigitalData.DoStartDB(db.NewConnection()), Ixtavex.Common.Idioma.eLanguage.Castellano, "obrator"))
            Assert.False(New UserInfo().DoRead(Global.DigitalData.DigitalData.DoStartDB(db.NewConnection()), Nothing, Ixtavex.Common.Idioma.eLanguage.Castellano, "nadie"))
        End Using
    End Sub

End Class
