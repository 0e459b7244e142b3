Imports DigitalTacho.FileTGD
Imports T = DigitalTacho.Tests.TachoFiles

''' <summary>
''' Downloads a vehicle unit over its serial line: the VU stand-in (stubs/VuDevice), started here by
''' scripts/devices.sh on a pseudo-terminal of the test's own (a /dev/ttyUSB link, among the ports the
''' download accepts), answers from the VU file it is given.
''' </summary>
Public Class VuDownloadTests

    <Fact>
    Public Sub DownLoadDataWritesTheFileOfTheVehicleUnit()
        Dim folder As String = IO.Path.GetDirectoryName(T.Save("vu.ddd", T.VehicleUnit()))
        Dim port As String = "/dev/ttyUSB_t_" & IO.Path.GetFileName(folder)
        Dim devices As New ProcessStartInfo("bash", "scripts/devices.sh vu")
        devices.WorkingDirectory = IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", ".."))
        devices.UseShellExecute = False
        devices.EnvironmentVariables("OBRATOR_DATA") = folder
        devices.EnvironmentVariables("OBRATOR_VU_PORT") = port
        devices.EnvironmentVariables("OBRATOR_VU_FILE") = IO.Path.Combine(folder, "vu.ddd")
        Process.Start(devices).WaitForExit()
        Try
            Dim reader As New ReadTachoVU(port, folder, String.Empty, 30, False, IFileInfo.eFormats.Spain)
            reader.DownLoadData(False)

            Assert.False(reader.Status.HasErrors, reader.Status.LastErrorText)
            Dim vu As New FileVU(reader.Status.PathFileNameTGD)
            Assert.True(vu.ExistAllBlocks)
            Assert.Equal(T.Plate, vu.vuResumHeader.VehicleRegistration.Matricula)
            ' The days from the first downloadable one up to and including the day of the last.
            Assert.Equal(T.Days, vu.vuActivityData.Count)
            Assert.Equal(1, vu.getFaults.Count)
        Finally
            devices.Arguments = "scripts/devices.sh stop"
            Process.Start(devices).WaitForExit()
            IO.File.Delete(port)
        End Try
    End Sub

End Class
