Imports System.IO
Imports Obrator.DigitalReports
Imports DevExpress.XtraReports.UI

''' <summary>
''' The reports of the library, fed as the program feeds them, read back from their exports (CSV
''' and PDF) and from the preview.
''' </summary>
Public Class ReportTests
    Implements IDisposable

    ''' <summary>
    ''' A GUID in "N" format (32 hex digits, no hyphens) makes the folder name unique, so instances
    ''' running side by side never share files.
    ''' </summary>
    Private ReadOnly m_Folder As String = Path.Combine(Path.GetTempPath(), "obrator_t_reports_" & Guid.NewGuid().ToString("N"))

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test starts with its own empty folder.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(m_Folder)
    End Sub

    ''' <summary>
    ''' The recursive delete (True) also removes every file that Guardar and Csv wrote. xUnit calls
    ''' Dispose after each test.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(m_Folder, True)
    End Sub

    ''' <summary>
    ''' Keeps the given file name, so a later call with the same name overwrites the earlier file,
    ''' as the left-in card case relies on.
    ''' </summary>
    Private Function Guardar(ByVal nombre As String, ByVal contenido As Byte()) As String
        Dim ruta As String = Path.Combine(m_Folder, nombre)
        File.WriteAllBytes(ruta, contenido)
        Return ruta
    End Function

    ''' <summary>
    ''' A fresh GUID name for each export keeps repeated exports of the same report from overwriting
    ''' each other. The lines come back as the CSV export wrote them.
    ''' </summary>
    Private Function Csv(ByVal rep As XtraReport) As String()
        Dim ruta As String = Path.Combine(m_Folder, Guid.NewGuid().ToString("N") & ".csv")
        rep.ExportToCsv(ruta)
        Return File.ReadAllLines(ruta)
    End Function

    Private Shared Function Linea(ByVal lineas As String(), ByVal inicio As String) As String
        Return lineas.First(Function(l) l.TrimStart(ChrW(&HFEFF)).StartsWith(inicio))
    End Function

    <Fact>
    Public Sub DriverCardFileReportsHoldTheCardsDataAndExportToPdfAndCsv()
        Dim ruta As String = Guardar("C_1234567890123401_E_20240613_0800.TGD", TachoFiles.DriverCard(1))
        ' The factory picks the handler from the DriverCard equipment type. Assert.IsType both
        ' checks the type and returns the cast handler.
        Dim handler As IFileReport = FactoryFileReport.getFileReport(ruta, DigitalTacho.FileTGD.Dictionary.eEquipmentType.DriverCard, True, True, 2)
        Dim conductor As HandlerFicheroConductor = Assert.IsType(Of HandlerFicheroConductor)(handler)

        Dim contenido As String() = Csv(conductor.getReportContents())
        Assert.Contains(contenido, Function(l) l.Contains(TachoFiles.Surname) AndAlso l.Contains(TachoFiles.FirstNames))
        Assert.Contains(contenido, Function(l) l.Contains(TachoFiles.CardNumber14))
        ' The vehicles used, each with its kilometres.
        Assert.Contains(contenido, Function(l) l.Contains(TachoFiles.Plate) AndAlso l.Contains(TachoFiles.KmStart & "km"))
        ' Only the header is checked: a PDF file begins with the four ASCII bytes %PDF.
        Dim pdf As String = Path.Combine(m_Folder, "contenido.pdf")
        conductor.getReportContents().ExportToPdf(pdf)
        Assert.Equal("%PDF", System.Text.Encoding.ASCII.GetString(File.ReadAllBytes(pdf), 0, 4))

        ' Analysis: a line per day with its kilometres and times, the activities with their ends.
        Dim analisis As String() = Csv(conductor.getReportAnalysis(DigitalRules.eBaremoSancionador.DEFAULT_ReglamentoCEE, True, False, False, Nothing, Date.MaxValue))
        For d As Integer = 0 To TachoFiles.Days - 1
            ' Day d starts at KmStart + d × KmDay and ends KmDay later. So day 0 must show
            ' KmStart;KmStart+KmDay;KmDay in one semicolon-separated line next to its date.
            Dim km As Integer = TachoFiles.KmStart + d * TachoFiles.KmDay
            Assert.Contains(analisis, Function(l) l.Contains(TachoFiles.Day(d).ToString("dd/MM/yyyy")) AndAlso l.Contains(km & ";" & (km + TachoFiles.KmDay) & ";" & TachoFiles.KmDay))
        Next
        ' One activity from 06:30 to 10:30 on 10/06/2024, lasting 4 hours.
        Assert.Contains(analisis, Function(l) l.StartsWith("10/06/2024 06:30;10/06/2024 10:30;") AndAlso l.Contains(";4:00;"))

        ' The card left in the slot after the day's use: the night rest from 14:30, whole minutes.
        conductor = New HandlerFicheroConductor(Guardar("C_1234567890123401_E_20240613_0800.TGD", TachoFiles.DriverCard(1, leftIn:=True)), True, True)
        analisis = Csv(conductor.getReportAnalysis(DigitalRules.eBaremoSancionador.DEFAULT_ReglamentoCEE, True, False, False, Nothing, Date.MaxValue))
        ' This overload matches a whole line exactly. From 14:30 to midnight is 9:30, and adding
        ' 6:00 the next morning gives the 15:30 rest.
        Assert.Contains("10/06/2024 14:30;11/06/2024 06:00;Descanso;15:30;Conductor;;;;", analisis)
    End Sub

    <Fact>
    Public Sub VehicleUnitFileReportsHoldTheUnitsData()
        Dim ruta As String = Guardar("V_1234ABC_E_20240613_0900.TGD", TachoFiles.VehicleUnit())
        ' The V_ name and the VehicleUnit equipment type give the vehicle handler, which
        ' Assert.IsType checks and casts.
        Dim vehiculo As HandlerFicheroVehiculo = Assert.IsType(Of HandlerFicheroVehiculo)(FactoryFileReport.getFileReport(ruta, DigitalTacho.FileTGD.Dictionary.eEquipmentType.VehicleUnit, True, True, 2))

        Dim contenido As String() = Csv(vehiculo.getReportContents())
        Assert.Contains(contenido, Function(l) l.Contains("VF1234567890ABCDE"))
        Assert.Contains(contenido, Function(l) l.Contains(TachoFiles.Plate))

        ' A line per card insertion the unit recorded, with its times and kilometres.
        Dim analisis As String() = Csv(vehiculo.getReportAnalysis(DigitalRules.eBaremoSancionador.DEFAULT_ReglamentoCEE, True, False, False, Nothing, Date.MaxValue))
        ' The expected values come from reading the same file again through FileVU, so the report
        ' must show each insertion as the parser reads it. There is one insertion per day.
        Dim inserciones = New DigitalTacho.FileTGD.FileVU(ruta).getCardIWs
        Assert.Equal(TachoFiles.Days, inserciones.Count)
        For Each iw As DigitalTacho.FileTGD.Dictionary.CardIwComplete In inserciones
            ' The expected line joins holder, card number, insertion and withdrawal times (as
            ' dd/MM/yyyy HH:mm) and the two kilometre readings with semicolons. It must equal a
            ' whole CSV line.
            Assert.Contains(String.Join(";", iw.HolderCompleteName, TachoFiles.CardNumber14, iw.CardInsertionTime.ToString("dd/MM/yyyy HH:mm"), iw.CardWithdrawalTime.ToString("dd/MM/yyyy HH:mm"), _
                                        iw.VehicleKmsValueAtInsertion, iw.VehicleKmsWithdrawal), analisis)
        Next
    End Sub

End Class
