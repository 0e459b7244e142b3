''' <summary>
''' The lost-time analysis as Obrator's viewTiemposPerdidos runs it: a GestorInfracciones and the
''' productive activities chosen, grouped into weeks by Analisis.GestorSemanaConduccion.
''' </summary>
Public Class TiemposPerdidosTests
    <Fact>
    Public Sub JornadasConTiemposYConduccionPerdida()
        Dim lunes As Date = #3/4/2024#
        Dim c As New Conductor
        c.Actividad(lunes.AddDays(-2), eActivitatInfo.Pausa_Descans)
        c.Jornada(lunes.AddHours(7), 270, 45, 270, 45, 60) ' 10 hours' driving: one extension used
        For d As Integer = 1 To 4
            c.Jornada(lunes.AddDays(d).AddHours(7), 270, 45, 200) ' 7h50 driving
        Next
        Dim gestor As GestorInfracciones = c.Gestor(eBaremoSancionador.DEFAULT_ReglamentoCEE, lunes.AddDays(6))
        Dim productivas As New List(Of eActivitatInfo) From {eActivitatInfo.Conduccio, eActivitatInfo.Treball}

        Dim jornadas = New Analisis.GestorSemanaConduccion(1, "Conductor", "E000000000000100", "España", productivas, gestor, lunes, lunes.AddDays(4)).GetPeriodos()

        Assert.Equal(4, jornadas.Count)
        Dim primera = jornadas(0)
        Assert.Equal(lunes.AddHours(7), primera.Inicio)
        Assert.Equal(lunes.AddHours(18.5), primera.Fin)
        Assert.Equal(TimeSpan.FromHours(10), primera.TiempoConduccion)
        Assert.Equal(TimeSpan.FromMinutes(90), primera.TiempoDescanso)
        Assert.Equal(Util.TipoActividad.ConduccionDiariaExtendida, primera.TipoActividadConduccionDiaria)
        Assert.Equal(TimeSpan.Zero, primera.TiempoConduccionPerdida)
        ' One of the two weekly extensions of one hour is left.
        Assert.Equal(TimeSpan.FromHours(1), primera.TiempoSemanalParaHacerConduccionExtendida)
        Dim segunda = jornadas(1)
        Assert.Equal(TimeSpan.FromMinutes(470), segunda.TiempoConduccion)
        Assert.Equal(TimeSpan.FromMinutes(45), segunda.TiempoDescanso)
        Assert.Equal(TimeSpan.FromMinutes(70), segunda.TiempoConduccionPerdida)
        ' Limit 07:00 + 24h - 11h = 20:00, the day ends 15:35: 4h25 unused, plus 45 minutes' break.
        Assert.Equal(TimeSpan.FromMinutes(265 + 45), segunda.TiempoNoProductivo)
    End Sub
End Class
