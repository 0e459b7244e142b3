' Handles command-line export requests for the main menu form. A parser checks the argument array
' and, for an "exportreport" request naming one of four report kinds, clears m_OpenDefault. Two
' export routines look up a stored file by name among every vehicle or driver record, open it with
' the matching handler, and write either its contents report or its analysis report to a target
' path in one of five formats. Option Compare Text makes plain "=" and Select Case string
' comparisons case-insensitive, in addition to the explicit ToLower calls.
Option Compare Text

Imports DigitalData
Imports DevExpress.XtraEditors
Imports DigitalTacho

Partial Public Class frmMenuPrincipal
    Inherits DevExpress.XtraEditors.XtraForm

    Public WithEvents iCertificadoActividades As DevExpress.XtraNavBar.NavBarItem

    ''' <summary>
    ''' Starts True, and only pChargeParametresLiniaComandes sets it to False, when the command line
    ''' asks for one of the four report exports.
    ''' </summary>
    Private m_OpenDefault As Boolean = True

    ''' <summary>
    ''' The status caption is cleared after InitializeComponent because progessBarStatus exists only
    ''' once the designer code has built the controls.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.progessBarStatus.Caption = String.Empty
    End Sub

    ''' <summary>
    ''' Expects index 1 to hold the option and index 2 the report kind. For example, {"app.exe",
    ''' "exportreport", "analysisdriverfile", "pdf", "a.ddd", "out.pdf"} has 6 elements, passes both
    ''' length checks and clears m_OpenDefault. Any exception is caught and ignored, so bad input
    ''' leaves the flag unchanged.
    ''' </summary>
    Private Sub pChargeParametresLiniaComandes(ByVal _LlistaParamsCommand() As String)
        Dim _option As String
        Try
            ' At least three elements are needed before index 2 can be read; shorter arrays fall
            ' through with no change.
            If _LlistaParamsCommand.Length > 2 Then
                _option = _LlistaParamsCommand(1).ToLower()
                Select Case _option
                    Case "exportreport"
                        ' The exportreport form needs at least six elements; with five or fewer,
                        ' the report kind is not checked at all.
                        If _LlistaParamsCommand.Length > 5 Then
                            Select Case _LlistaParamsCommand(2).ToLower()
                                Case "contentvehiclefile", "analysisvehiclefile", "contentdriverfile", "analysisdriverfile"
                                    m_OpenDefault = False
                            End Select
                        End If
                End Select
            End If
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Finds the vehicle record whose stored name equals _FileName, ignoring case, then writes a
    ''' report to _ExportFile. _Content True selects the contents report and False the analysis
    ''' report. Nothing is written, and no error is raised, if the name isn't found, the file is
    ''' absent on disk, or the format is not one of csv, html, pdf, xls or xlsx.
    ''' </summary>
    Private Sub pProcessExportVehicle(ByVal _Format As String, ByVal _FileName As String, ByVal _ExportFile As String, ByVal _Content As Boolean)
        Dim _User As DigitalData.UserInfo = App.GetInstance.User
        Dim _FileCriteria As DigitalData.Reports.FileCollection.FileCriteria = DigitalData.Reports.FileCollection.FileCriteria.TIME
        ' The span from 1 January 1990 to 31 December 2200 is passed with the TIME criterion and
        ' all fleets, so the lookup covers every vehicle record the user can read.
        Dim _DataTime1 As DateTime = New DateTime(1990, 1, 1)
        Dim _DataTime2 As DateTime = New DateTime(2200, 12, 31)
        Dim _files As DigitalData.Reports.FileCollection = DigitalData.Reports.FileCollection.DoRead(_User, _FileCriteria, _DataTime1, _DataTime2, Dominio.Flota.TODAS, DigitalTacho.Dictionary.eTypeDV.Vehiculo, -1)
        Dim _file As DigitalData.Reports.DTFile = Nothing
        ' Takes the first match, so if two records share a name differing only in case, the
        ' earlier one in the collection wins.
        For _index As Integer = 0 To _files.Count - 1
            Dim _dt1 As DigitalData.Reports.DTFile = _files(_index)
            If _dt1.FileName.ToLower() = _FileName.ToLower() Then
                _file = _dt1
                Exit For
            End If
        Next

        If Not _file Is Nothing Then
            ' The path is checked before the handler is built, so a database record whose file is
            ' gone ends the export quietly.
            If Not System.IO.File.Exists(Dominio.File.GetPathFileName(_file)) Then Return
            Dim _vehicleHandler As New DigitalReports.HandlerFicheroVehiculo(Dominio.File.GetPathFileName(_file), My.Settings.AcceleracionMS)
            ' The format is lowered first, so "PDF" and "pdf" both reach ExportToPdf.
            Select Case _Format.ToLower()
                Case "csv"
                    If _Content Then
                        _vehicleHandler.getReportContents.ExportToCsv(_ExportFile)
                    Else
                        ' The analysis report uses the DEFAULT_ReglamentoCEE scale, the
                        ' rest-unification, island, manual-rest-fill and company-country settings,
                        ' and Date.MaxValue, all read at call time. The same argument set repeats
                        ' in every format branch, so a change here must be made in each of them.
                        _vehicleHandler.getReportAnalysis(DigitalRules.eBaremoSancionador.DEFAULT_ReglamentoCEE, My.Settings.UnificarDescansos, My.Settings.IslaNoSuperior2300M2, My.Settings.OmplirDiesDeDescansManual, DigitalTacho.FileTGD.Country.GetCountry(My.Settings.CountryCodeCompany), Date.MaxValue).ExportToCsv(_ExportFile)
                    End If
                Case "html"
                    If _Content Then
                        _vehicleHandler.getReportContents.ExportToHtml(_ExportFile)
                    Else
                        _vehicleHandler.getReportAnalysis(DigitalRules.eBaremoSancionador.DEFAULT_ReglamentoCEE, My.Settings.UnificarDescansos, My.Settings.IslaNoSuperior2300M2, My.Settings.OmplirDiesDeDescansManual, DigitalTacho.FileTGD.Country.GetCountry(My.Settings.CountryCodeCompany), Date.MaxValue).ExportToHtml(_ExportFile)
                    End If
                Case "pdf"
                    If _Content Then
                        _vehicleHandler.getReportContents.ExportToPdf(_ExportFile)
                    Else
                        _vehicleHandler.getReportAnalysis(DigitalRules.eBaremoSancionador.DEFAULT_ReglamentoCEE, My.Settings.UnificarDescansos, My.Settings.IslaNoSuperior2300M2, My.Settings.OmplirDiesDeDescansManual, DigitalTacho.FileTGD.Country.GetCountry(My.Settings.CountryCodeCompany), Date.MaxValue).ExportToPdf(_ExportFile)
                    End If
                Case "xls"
                    If _Content Then
                        _vehicleHandler.getReportContents.ExportToXls(_ExportFile)
                    Else
                        _vehicleHandler.getReportAnalysis(DigitalRules.eBaremoSancionador.DEFAULT_ReglamentoCEE, My.Settings.UnificarDescansos, My.Settings.IslaNoSuperior2300M2, My.Settings.OmplirDiesDeDescansManual, DigitalTacho.FileTGD.Country.GetCountry(My.Settings.CountryCodeCompany), Date.MaxValue).ExportToXls(_ExportFile)
                    End If
                Case "xlsx"
                    If _Content Then
                        _vehicleHandler.getReportContents.ExportToXlsx(_ExportFile)
                    Else
                        _vehicleHandler.getReportAnalysis(DigitalRules.eBaremoSancionador.DEFAULT_ReglamentoCEE, My.Settings.UnificarDescansos, My.Settings.IslaNoSuperior2300M2, My.Settings.OmplirDiesDeDescansManual, DigitalTacho.FileTGD.Country.GetCountry(My.Settings.CountryCodeCompany), Date.MaxValue).ExportToXlsx(_ExportFile)
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Mirrors pProcessExportVehicle but reads records of driver type and opens them with
    ''' HandlerFicheroConductor. Lookup, existence check, format handling and silent no-ops behave
    ''' the same way.
    ''' </summary>
    Private Sub pProcessExportDriver(ByVal _Format As String, ByVal _FileName As String, ByVal _ExportFile As String, ByVal _Content As Boolean)
        Dim _User As DigitalData.UserInfo = App.GetInstance.User
        Dim _FileCriteria As DigitalData.Reports.FileCollection.FileCriteria = DigitalData.Reports.FileCollection.FileCriteria.TIME
        Dim _DataTime1 As DateTime = New DateTime(1990, 1, 1)
        Dim _DataTime2 As DateTime = New DateTime(2200, 12, 31)
        Dim _files As DigitalData.Reports.FileCollection = DigitalData.Reports.FileCollection.DoRead(_User, _FileCriteria, _DataTime1, _DataTime2, Dominio.Flota.TODAS, DigitalTacho.Dictionary.eTypeDV.Conductor, -1)
        Dim _file As DigitalData.Reports.DTFile = Nothing
        For _index As Integer = 0 To _files.Count - 1
            Dim _dt1 As DigitalData.Reports.DTFile = _files(_index)
            If _dt1.FileName.ToLower() = _FileName.ToLower() Then
                _file = _dt1
                Exit For
            End If
        Next

        If Not _file Is Nothing Then
            If Not System.IO.File.Exists(Dominio.File.GetPathFileName(_file)) Then Return
            ' Unlike the vehicle handler, which takes the acceleration setting, the driver handler
            ' is built with UnificarDescansos and True.
            Dim _driverHandler As New DigitalReports.HandlerFicheroConductor(Dominio.File.GetPathFileName(_file), My.Settings.UnificarDescansos, True)
            Select Case _Format.ToLower()
                Case "csv"
                    If _Content Then
                        _driverHandler.getReportContents.ExportToCsv(_ExportFile)
                    Else
                        _driverHandler.getReportAnalysis(DigitalRules.eBaremoSancionador.DEFAULT_ReglamentoCEE, My.Settings.UnificarDescansos, My.Settings.IslaNoSuperior2300M2, My.Settings.OmplirDiesDeDescansManual, DigitalTacho.FileTGD.Country.GetCountry(My.Settings.CountryCodeCompany), Date.MaxValue).ExportToCsv(_ExportFile)
                    End If
                Case "html"
                    If _Content Then
                        _driverHandler.getReportContents.ExportToHtml(_ExportFile)
                    Else
                        _driverHandler.getReportAnalysis(DigitalRules.eBaremoSancionador.DEFAULT_ReglamentoCEE, My.Settings.UnificarDescansos, My.Settings.IslaNoSuperior2300M2, My.Settings.OmplirDiesDeDescansManual, DigitalTacho.FileTGD.Country.GetCountry(My.Settings.CountryCodeCompany), Date.MaxValue).ExportToHtml(_ExportFile)
                    End If
                Case "pdf"
                    If _Content Then
                        _driverHandler.getReportContents.ExportToPdf(_ExportFile)
                    Else
                        _driverHandler.getReportAnalysis(DigitalRules.eBaremoSancionador.DEFAULT_ReglamentoCEE, My.Settings.UnificarDescansos, My.Settings.IslaNoSuperior2300M2, My.Settings.OmplirDiesDeDescansManual, DigitalTacho.FileTGD.Country.GetCountry(My.Settings.CountryCodeCompany), Date.MaxValue).ExportToPdf(_ExportFile)
                    End If
                Case "xls"
                    If _Content Then
                        _driverHandler.getReportContents.ExportToXls(_ExportFile)
                    Else
                        _driverHandler.getReportAnalysis(DigitalRules.eBaremoSancionador.DEFAULT_ReglamentoCEE, My.Settings.UnificarDescansos, My.Settings.IslaNoSuperior2300M2, My.Settings.OmplirDiesDeDescansManual, DigitalTacho.FileTGD.Country.GetCountry(My.Settings.CountryCodeCompany), Date.MaxValue).ExportToXls(_ExportFile)
                    End If
                Case "xlsx"
                    If _Content Then
                        _driverHandler.getReportContents.ExportToXlsx(_ExportFile)
                    Else
                        ' The xlsx analysis branch is the last case; any other format string
                        ' leaves the export file unwritten.
                        _driverHandler.getReportAnalysis(DigitalRules.eBaremoSancionador.DEFAULT_ReglamentoCEE, My.Settings.UnificarDescansos, My.Settings.IslaNoSuperior2300M2, My.Settings.OmplirDiesDeDescansManual, DigitalTacho.FileTGD.Country.GetCountry(My.Settings.CountryCodeCompany), Date.MaxValue).ExportToXlsx(_ExportFile)
                    End If
            End Select
        End If
    End Sub

End Class
