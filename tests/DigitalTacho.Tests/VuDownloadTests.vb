Imports DigitalTacho.FileTGD
Imports T = DigitalTacho.Tests.TachoFiles

''' <summary>
''' Downloads a vehicle unit over its serial line: the VU stand-in that scripts/devices.sh keeps on a pseudo-terminal
''' (OBRATOR_VU_PORT, else /dev/ttyUSB82) answers from the VU file it reads at each session ($OBRATOR_DATA/devices/vu.ddd).
''' </summary>
Public Class VuDownloadTests

    <Fact>
    Public Sub DownLoadDataWritesTheFileOfTheVehicleUnit()
        Dim data As String = If(Environment.GetEnvironmentVariable("OBRATOR_DATA"), IO.Path.Combine(Environment.GetEnvironmentVariable("HOME"), ".obrator"))
        IO.File.WriteAllBytes(IO.Path.Combine(data, "devices", "vu.ddd"), T.VehicleUnit())
        Dim port As String = If(Environment.GetEnvironmentVariable("OBRATOR_VU_PORT"), "/dev/ttyUSB82")
        Dim folder As String = IO.Path.GetDirectoryName(T.Save("none", New Byte() {}))

        Dim reader As New ReadTachoVU(port, folder, String.Empty, 30, False, IFileInfo.eFormats.Spain)
        reader.DownLoadData(False)

        Assert.False(reader.Status.HasErrors, reader.Status.LastErrorText)
        Dim vu As New FileVU(reader.Status.PathFileNameTGD)
        Assert.True(vu.ExistAllBlocks)
        Assert.Equal(T.Plate, vu.vuResumHeader.VehicleRegistration.Matricula)
        ' The days from the first downloadable one up to, not including, the day of the last.
        Assert.Equal(T.Days - 1, vu.vuActivityData.Count)
        Assert.Equal(1, vu.getFaults.Count)
    End Sub

End Class
