Imports F = Obrator.Tests.ProgramHarness

''' <summary>
''' The analyses of a driver card of its own whose card is in every minute of its days, its discs
''' ending at 23:59:59, but for one hour it was out; integrated as the program integrates a
''' download and analysed from the form its menu handler opens.
''' </summary>
Public Class ContinuousCardJobsTests

    Private Const Card14 As String = "55500077788899"

    Public Sub New()
        AnalysisData.Ensure()
    End Sub

    ''' <summary>
    ''' TachoFiles' card with the card in from 00:00 to 23:59:59 each day (rest before 06:00 and
    ''' after 14:30), and on the second day out from 13:00 to 14:00 in place of the 11:15 drive;
    ''' the driver's id.
    ''' </summary>
    Private Shared Function ContinuousCard() As Integer
        Dim bytes As Byte() = TachoFiles.DriverCard(1)
        bytes = AnalysisData.Replace(bytes, TachoFiles.CardNumber14, Card14)
        bytes = AnalysisData.Replace(bytes, TachoFiles.Surname, "GIL PRIETO")
        bytes = AnalysisData.Replace(bytes, TachoFiles.Plate, "7777JCC")
        For d As Integer = 0 To TachoFiles.Days - 1
            Dim was As New TachoFiles.Writer(), [is] As New TachoFiles.Writer()
            was.Time(TachoFiles.Day(d)).U16(d + 1).U16(TachoFiles.KmDay)
            [is].Time(TachoFiles.Day(d)).U16(d + 1).U16(TachoFiles.KmDay)
            For k As Integer = 0 To TachoFiles.DayChanges.GetLength(0) - 1
                was.U16(TachoFiles.ActivityChange(k))
                ' Bit 13 is the card out: cleared, but for the change at 13:00 (780 minutes).
                [is].U16(If(d = 1 AndAlso k = 4, &H2000 Or 780, TachoFiles.ActivityChange(k) And Not &H2000))
            Next
            bytes = AnalysisData.Replace(bytes, was.ToArray(), [is].ToArray())
            Dim begin As Date = TachoFiles.Day(d).AddMinutes(TachoFiles.BeginMinute), [end] As Date = TachoFiles.Day(d).AddMinutes(TachoFiles.EndMinute)
            bytes = AnalysisData.Replace(bytes, New TachoFiles.Writer().Time(begin).Time([end]).ToArray(), New TachoFiles.Writer().Time(TachoFiles.Day(d)).Time(TachoFiles.Day(d + 1).AddSeconds(-1)).ToArray())
        Next
        AnalysisData.Integrate("C_" & Card14 & "01_E_20240613_0800.TGD", bytes)
        Return CInt(Scalar("SELECT Id FROM DTXOF WHERE CardNumber14=@p0", Card14))
    End Function

    <Fact>
    Public Sub J13_InfraccionesGivesTheHourTheCardWasOutAndNoUnknownMinuteAtMidnight()
        Dim idXof As Integer = ContinuousCard()
        Using frm As Obrator.frmInfracciones = Open(New Obrator.frmInfracciones)
            F.Field(Of DevExpress.XtraEditors.BaseEdit)(frm, "iConductor").EditValue = idXof
            F.Field(Of DevExpress.XtraEditors.BaseEdit)(frm, "iDataInicial").EditValue = TachoFiles.Day(-1)
            F.Field(Of DevExpress.XtraEditors.BaseEdit)(frm, "iTrackBar").EditValue = TachoFiles.Days + 1
            F.Raise(frm, "btnAnalize_Click")
            Dim found As IEnumerable(Of DigitalRules.Infraccion) = CType(F.Field(Of DevExpress.XtraGrid.GridControl)(frm, "gridInfracciones").DataSource, IList).Cast(Of DigitalRules.Infraccion)()
            Dim unknown As DigitalRules.Infraccion = Assert.Single(found, Function(i) i.Tipo = DigitalRules.Infraccion.TipoInfraccion.ActividadDesconocida)
            Assert.Equal({TachoFiles.Day(1).AddHours(13), TachoFiles.Day(1).AddHours(14)}, {unknown.FechaInicio, unknown.FechaFin})
        End Using
    End Sub

End Class
