''' <summary>
''' Infringements computed through GestorInfracciones, built as Obrator's Infracciones builds it
''' (activities, discs, places, specific conditions, scale, unify rests, company country).
''' </summary>
Public Class InfraccionesTests
    Private Shared ReadOnly Lunes As Date = #3/4/2024#

    ''' <summary>Consecutive days from desde, each starting at 07:00 with the same driving/break pattern.</summary>
    Private Shared Sub Dias(c As Conductor, desde As Date, dias As Integer, ParamArray tramos() As Integer)
        For d As Integer = 0 To dias - 1
            c.Jornada(desde.AddDays(d).AddHours(7), tramos)
        Next
    End Sub

    Private Shared Function NuevoConductor() As Conductor
        Dim c As New Conductor
        ' A weekend rest before the first day.
        c.Actividad(Lunes.AddDays(-2), eActivitatInfo.Pausa_Descans)
        Return c
    End Function

    Private Shared Function Escenario(nombre As String) As Conductor
        Dim c As Conductor = NuevoConductor()
        Select Case nombre
            Case "continua" ' a legal week, then 5h30 driving without a 45-minute break
                Dias(c, Lunes, 5, 270, 45, 270)
                c.Jornada(Lunes.AddDays(7).AddHours(7), 330, 45, 200)
            Case "diaria" ' a legal week, then 11 hours' driving in one day
                Dias(c, Lunes, 5, 270, 45, 270)
                c.Jornada(Lunes.AddDays(7).AddHours(7), 270, 45, 270, 45, 120)
            Case "descansoDiario" ' the third day starts after 8h15 of rest
                Dias(c, Lunes, 2, 270, 45, 270)
                c.Jornada(Lunes.AddDays(2).AddHours(1), 270, 45, 270)
                Dias(c, Lunes.AddDays(3), 2, 270, 45, 270)
            Case "semanal" ' six days of 10 hours: 60 hours in the week
                Dias(c, Lunes, 6, 270, 45, 270, 45, 60)
            Case "descansoSemanal" ' six days, then only 20 hours of weekly rest
                Dias(c, Lunes, 6, 270, 45, 270)
                Dias(c, Lunes.AddDays(6).AddHours(5).AddMinutes(45), 5, 270, 45, 270)
            Case "bisemanal" ' two weeks of six 9-hour days: 108 hours
                Dias(c, Lunes, 6, 270, 45, 270)
                Dias(c, Lunes.AddDays(7).AddHours(7), 6, 270, 45, 270)
        End Select
        Return c
    End Function

    <Fact>
    Public Sub SemanaLegal_NoDaInfracciones()
        Dim c As Conductor = NuevoConductor()
        Dias(c, Lunes, 5, 270, 45, 270)
        For Each baremo In {eBaremoSancionador.DEFAULT_ReglamentoCEE, eBaremoSancionador.ES_MinisterioFomento_2007_04_03}
            Assert.Empty(c.Gestor(baremo, Lunes.AddDays(6)).getInfracciones(Lunes))
        Next
    End Sub

    <Theory>
    <InlineData("continua", Infraccion.TipoInfraccion.ExcesoDeConduccionEnUnPeriodo, Infraccion.CategoriaInfraccion.Conduccion, Infraccion.NivelInfraccion.Grave, "401 €", "401 a 1.000 €", 330, 270)>
    <InlineData("diaria", Infraccion.TipoInfraccion.ExcesoDeConduccionDiaria, Infraccion.CategoriaInfraccion.Conduccion, Infraccion.NivelInfraccion.Leve, "100 €", "100 a 400 €", 660, 600)>
    <InlineData("descansoDiario", Infraccion.TipoInfraccion.DescansoDiarioInsuficiente, Infraccion.CategoriaInfraccion.Descanso, Infraccion.NivelInfraccion.Leve, "100 €", "100 a 400 €", 495, 540)>
    <InlineData("semanal", Infraccion.TipoInfraccion.ExcesoDeConduccionSemanal, Infraccion.CategoriaInfraccion.Conduccion, Infraccion.NivelInfraccion.Leve, "100 €", "100 a 400 €", 3600, 3360)>
    <InlineData("descansoSemanal", Infraccion.TipoInfraccion.DescansoSemanalInsuficiente, Infraccion.CategoriaInfraccion.Descanso, Infraccion.NivelInfraccion.Muy_Grave, "1.001 €", "1.001 a 6.000 €", 1200, 1440)>
    <InlineData("bisemanal", Infraccion.TipoInfraccion.ExcesoDeConduccionBisemanal, Infraccion.CategoriaInfraccion.Conduccion, Infraccion.NivelInfraccion.Muy_Grave, "1500 €", "1.001 a 6.000 €", 6480, 5400)>
    Public Sub CadaInfraccion_ConCategoriaNivelEImporte_EnAmbosBaremos(caso As String, tipo As Infraccion.TipoInfraccion, categoria As Infraccion.CategoriaInfraccion, nivel As Infraccion.NivelInfraccion, importeES As String, importeCEE As String, actual As Double, limite As Double)
        For Each baremo In {eBaremoSancionador.ES_MinisterioFomento_2007_04_03, eBaremoSancionador.DEFAULT_ReglamentoCEE}
            Dim infracciones As List(Of Infraccion) = Escenario(caso).Gestor(baremo, Lunes.AddDays(14)).getInfracciones(Lunes)
            Dim inf As Infraccion = Assert.Single(infracciones, Function(i) i.Tipo = tipo)
            Assert.Equal(categoria, inf.Categoria)
            Assert.Equal(nivel, inf.Nivel)
            ' 2024 activities fall under the regulation in force since 20/08/2020.
            Assert.Equal(Rules.REGLAMENTO_561_CIRCULAR_15_07_2020, inf.Reglamento)
            Assert.Equal(actual, inf.ValorActual)
            Assert.Equal(limite, inf.ValorLimite)
            Assert.Contains(Util.HHmm(actual), inf.Descripcion)
            If baremo = eBaremoSancionador.ES_MinisterioFomento_2007_04_03 Then
                Assert.Equal(importeES, inf.ImporteSancion)
                Assert.NotEqual(String.Empty, inf.NormaSancionadora)
            Else
                Assert.Equal(importeCEE, inf.ImporteSancion)
                Assert.Equal(String.Empty, inf.NormaSancionadora)
            End If
        Next
    End Sub

    ''' <summary>
    ''' The regulation in force on the activity date grades it: 11 hours' driving in 2012 falls to
    ''' the 2010 circular and the scale before 2013.
    ''' </summary>
    <Fact>
    Public Sub ReglamentoSegunFecha_2012UsaElBaremoAnterior()
        Dim lunes2012 As Date = #3/5/2012#
        Dim c As New Conductor
        c.Actividad(lunes2012.AddDays(-2), eActivitatInfo.Pausa_Descans)
        c.Jornada(lunes2012.AddHours(7), 270, 45, 270, 45, 120)
        Dias(c, lunes2012.AddDays(1), 4, 270, 45, 270)
        Dim inf As Infraccion = Assert.Single(c.Gestor(eBaremoSancionador.ES_MinisterioFomento_2007_04_03, lunes2012.AddDays(6)).getInfracciones(lunes2012))
        Assert.Equal(Infraccion.TipoInfraccion.ExcesoDeConduccionDiaria, inf.Tipo)
        Assert.Equal("325 €", inf.ImporteSancion)
        Assert.Equal(Rules.REGLAMENTO_561_CIRCULAR_01_2010, inf.Reglamento)
    End Sub

    ''' <summary>
    ''' 30 minutes' work in the middle of the night rest leaves 8h30 of rest, too short; on a
    ''' ferry crossing that work counts as rest.
    ''' </summary>
    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub Ferry_LaInterrupcionDelDescansoCuentaComoDescanso(enFerry As Boolean)
        Dim c As Conductor = NuevoConductor()
        Dim finJornada As Date = c.Jornada(Lunes.AddHours(7), 270, 45, 270)
        c.Actividad(Lunes.AddHours(22), eActivitatInfo.Treball)
        c.Actividad(Lunes.AddHours(22.5), eActivitatInfo.Pausa_Descans)
        Dias(c, Lunes.AddDays(1), 4, 270, 45, 270)
        If enFerry Then c.Condiciones.Add(New SpecificConditionPeriod(1, finJornada, Lunes.AddDays(1).AddHours(7), SpecificConditionPeriod.Enum_SpecificConditionType.Ferry))

        Dim infracciones As List(Of Infraccion) = c.Gestor(eBaremoSancionador.DEFAULT_ReglamentoCEE, Lunes.AddDays(6)).getInfracciones(Lunes)
        Assert.Equal(If(enFerry, 0, 1), infracciones.Count)
        If Not enFerry Then Assert.Equal(Infraccion.TipoInfraccion.DescansoDiarioInsuficiente, infracciones(0).Tipo)
    End Sub

    ''' <summary>
    ''' 11 hours' driving is too much, unless two of them are out of scope (counted as work).
    ''' </summary>
    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub FueraDeAmbito_LaConduccionNoCuenta(fueraDeAmbito As Boolean)
        Dim c As Conductor = NuevoConductor()
        c.Jornada(Lunes.AddHours(7), 270, 45, 270, 45, 120)
        Dias(c, Lunes.AddDays(1), 4, 270, 45, 270)
        If fueraDeAmbito Then c.Condiciones.Add(New SpecificConditionPeriod(1, Lunes.AddHours(17), Lunes.AddHours(19), SpecificConditionPeriod.Enum_SpecificConditionType.OutOfRangeStart))

        Dim infracciones As List(Of Infraccion) = c.Gestor(eBaremoSancionador.DEFAULT_ReglamentoCEE, Lunes.AddDays(6)).getInfracciones(Lunes)
        Assert.Equal(If(fueraDeAmbito, 0, 1), infracciones.Count)
        If Not fueraDeAmbito Then Assert.Equal(Infraccion.TipoInfraccion.ExcesoDeConduccionDiaria, infracciones(0).Tipo)
    End Sub
End Class
