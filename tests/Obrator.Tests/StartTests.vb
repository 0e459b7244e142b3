''' <summary>The program's start, behind the licence check.</summary>
Public Class StartTests

    <Fact>
    Public Sub TheProgramConnectsToItsUpgradedDatabase()
        ProgramHarness.Start()
        Assert.True(Obrator.App.GetInstance.IsDBConnected)
        Assert.Equal(23, New Global.DigitalData.Migration(Obrator.App.GetInstance.User).CurrentDatabaseVersion())
        ' A form of the program opens on it, and a message it shows is answered.
        Using frm As New Obrator.mantContactos
            frm.Show()
            ProgramHarness.Pump(200)
            Assert.True(frm.Visible)
        End Using
        Dialogs.Clear()
        MsgBox("prueba")
        Assert.Equal("prueba", Dialogs.Texts.Single)
    End Sub

End Class
