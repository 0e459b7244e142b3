Imports System.IO
Imports System.Reflection
Imports DevExpress.XtraPrinting.Preview

''' <summary>
''' The reports as the program feeds them: its forms and its command line, on test files integrated
''' into the program's own database (ProgramHarness), read back from the preview and the exports.
''' </summary>
Public Class ProgramReportTests
    Implements IDisposable

    Private Const CardName As String = "C_1234567890123401_E_20240613_0800.TGD"
    Private Const VuName As String = "V_1234ABC_E_20240613_0900.TGD"
    Private Shared s_Integrated As Boolean
    Private ReadOnly m_Folder As String = Path.Combine(Path.GetTempPath(), "obrator_t_reports_" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        ProgramHarness.Start()
        Directory.CreateDirectory(m_Folder)
        If s_Integrated Then Return
        For Each f As KeyValuePair(Of String, Byte()) In {New KeyValuePair(Of String, Byte())(CardName, TachoFiles.DriverCard(1)), New KeyValuePair(Of String, Byte())(VuName, TachoFiles.VehicleUnit())}
            Dim msg As String = Nothing
            Dim result As Global.DigitalData.Dictionary.ProcessResult
            Global.DigitalData.Dominio.File.Integrate(TachoFiles.Save(f.Key, f.Value), False, msg, result)
            ' The test files carry no valid signature: integrated with a warning.
            Assert.True(result <> Global.DigitalData.Dictionary.ProcessResult.Error, msg)
        Next
        s_Integrated = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As PrintPreviewFormEx In Application.OpenForms.OfType(Of PrintPreviewFormEx).ToList
            f.Close()
        Next
        Directory.Delete(m_Folder, True)
    End Sub

    <Fact>
    Public Sub CommandLineExportWritesAStoredFilesReportsAsPdfAndCsv()
        ' As frmMenuPrincipal runs "Obrator exportreport <kind> <format> <stored file> <output>".
        Dim menu As Object = Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(Obrator.frmMenuPrincipal))
        Dim comando As MethodInfo = GetType(Obrator.frmMenuPrincipal).GetMethod("pProcessParametresLiniaComandes", BindingFlags.Instance Or BindingFlags.NonPublic)
        Dim exportar = Function(tipo As String, formato As String, fichero As String) As String
                           Dim salida As String = Path.Combine(m_Folder, tipo & "." & formato)
                           comando.Invoke(menu, New Object() {New String() {"Obrator.exe", "exportreport", tipo, formato, fichero, salida}})
                           Return salida
                       End Function

        Dim pdf As String = exportar("contentdriverfile", "pdf", CardName)
        Assert.Equal("%PDF", System.Text.Encoding.ASCII.GetString(File.ReadAllBytes(pdf), 0, 4))
        Dim contenido As String() = File.ReadAllLines(exportar("contentdriverfile", "csv", CardName))
        Assert.Contains(contenido, Function(l) l.Contains(TachoFiles.Surname) AndAlso l.Contains(TachoFiles.FirstNames))
        Dim analisis As String() = File.ReadAllLines(exportar("analysisdriverfile", "csv", CardName))
        Assert.Contains(analisis, Function(l) l.Contains(TachoFiles.KmStart & ";" & (TachoFiles.KmStart + TachoFiles.KmDay) & ";" & TachoFiles.KmDay))
        Dim vehiculo As String() = File.ReadAllLines(exportar("contentvehiclefile", "csv", VuName))
        Assert.Contains(vehiculo, Function(l) l.Contains("VF1234567890ABCDE"))
    End Sub

    <Fact>
    Public Sub TimeSummaryFormPreviewsTheIntegratedDays()
        Using frm As New Obrator.viewResumenTiempos
            frm.Show()
            ProgramHarness.Pump(200)
            ProgramHarness.Field(Of DevExpress.XtraEditors.DateEdit)(frm, "iDataInicial").EditValue = TachoFiles.Day(0)
            ProgramHarness.Field(Of DevExpress.XtraEditors.DateEdit)(frm, "iDataFinal").EditValue = TachoFiles.Day(TachoFiles.Days)
            ProgramHarness.Field(Of Object)(frm, "Agrupar").EditValue = "Sem"
            ProgramHarness.Raise(frm, "btnPrint_Click")
            ProgramHarness.Pump(200)
            Dim preview As PrintPreviewFormEx = Application.OpenForms.OfType(Of PrintPreviewFormEx).Single
            Assert.True(preview.PageCount >= 1)
            Dim csv As String = Path.Combine(m_Folder, "resumen.csv")
            preview.ExportTo("csv", csv)
            Dim lineas As String() = File.ReadAllLines(csv)
            Assert.Contains(lineas, Function(l) l.StartsWith("Conductor;" & TachoFiles.Surname) AndAlso l.Contains(TachoFiles.CardNumber14))
            ' The card's three days: their kilometres and driving minutes (4:00 + 2:45 a day) for the
            ' week, the driver and the report.
            Dim totales As String = TachoFiles.Days * TachoFiles.KmDay & ";" & TachoFiles.Days * 405 & ";"
            Assert.Contains(lineas, Function(l) l.StartsWith("Semana;2024-24;") AndAlso l.Contains(totales))
            Assert.Contains(lineas, Function(l) l.StartsWith("Total conductor;" & totales))
            Assert.Contains(lineas, Function(l) l.StartsWith("Total general;" & totales))
        End Using
    End Sub

End Class
