''' <summary>
''' GestorInfracciones.Factory.CreateNew reads a driver-card file (FileCard) and picks the regulation
''' by the download date in the file name.
''' </summary>
Public Class FicheroTarjetaTests
    ''' <summary>
    ''' Each of the three days holds two 270-minute drives (420–690 and 735–1005). Only Tuesday adds
    ''' 1050–1170, giving 270 + 270 + 120 = 660 minutes, the one day over the limit.
    ''' </summary>
    Private Shared Function Fichero(nombre As String) As String
        Dim tarjeta As New TarjetaConductor
        Dim lunes As Date = #3/4/2024#
        tarjeta.Dia(lunes, 0, 0, 420, 3, 690, 0, 735, 3, 1005, 0) ' 9 hours' driving
        tarjeta.Dia(lunes.AddDays(1), 0, 0, 420, 3, 690, 0, 735, 3, 1005, 0, 1050, 3, 1170, 0) ' 11 hours
        tarjeta.Dia(lunes.AddDays(2), 0, 0, 420, 3, 690, 0, 735, 3, 1005, 0)
        ' All cases share one temp folder. Only the name differs between them, and its date
        ' chooses the regulation.
        Dim carpeta As String = IO.Path.Combine(IO.Path.GetTempPath(), "DigitalRules.Tests")
        IO.Directory.CreateDirectory(carpeta)
        Dim ruta As String = IO.Path.Combine(carpeta, nombre)
        tarjeta.Escribir(ruta)
        Return ruta
    End Function

    <Theory>
    <InlineData("C_20240308_1200_J_GARCIA_E000000000000100.DDD", GetType(GestorInfracciones561_2010))>
    <InlineData("C_20080308_1200_J_GARCIA_E000000000000100.DDD", GetType(GestorInfracciones561))>
    <InlineData("C_20070308_1200_J_GARCIA_E000000000000100.DDD", GetType(GestorInfracciones3820))>
    Public Sub CreateNew_DesdeFicheroDeTarjeta_DaLaConduccionDiariaExcesiva(nombre As String, reglamento As Type)
        Dim gestor As GestorInfraccionesBase = GestorInfracciones.Factory.CreateNew(Fichero(nombre), True, False, False, Date.MinValue)
        ' The class follows the date after C_: 2024 gives GestorInfracciones561_2010, 2008 gives
        ' GestorInfracciones561 and 2007 gives GestorInfracciones3820.
        Assert.IsType(reglamento, gestor)
        Dim infracciones As List(Of Infraccion) = gestor.getInfracciones()
        Dim inf As Infraccion = Assert.Single(infracciones)
        Assert.Equal(Infraccion.TipoInfraccion.ExcesoDeConduccionDiaria, inf.Tipo)
        Assert.Equal(660, inf.ValorActual)
    End Sub
End Class
