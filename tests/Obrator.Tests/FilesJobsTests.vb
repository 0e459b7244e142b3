Imports System.IO
Imports Obrator
Imports DigitalTacho.FileTGD
Imports DigitalData.Dictionary

''' <summary>
''' The jobs on tachograph files: integrate a folder, manage the stored files, files for
''' the administration, remote downloads received and sent by FTP, automatic
''' integration, the fleets' FTP and the command line export. Each opens the form as
''' its menu handler does, on card and vehicle-unit files named as in Spain, France and the rest of
''' Europe, and checks what reached the database, the folders and the FTP server on localhost.
''' </summary>
Public Class FilesJobsTests
    Implements IDisposable

    Private ReadOnly m_Folder As String = Path.Combine(Path.GetTempPath(), "obrator_t_files_" & Guid.NewGuid.ToString("N"))
    Private Shared ReadOnly m_Random As New Random()

    ''' <summary>The reports of the program's error dialog (an unhandled exception): closed unsent and kept to fail the test.</summary>
    Private Shared ReadOnly m_Errors As New List(Of String)
    Private Shared m_ErrorWatch As Timer

    Private Shared Sub WatchProgramErrors()
        If m_ErrorWatch IsNot Nothing Then Return
        m_ErrorWatch = New Timer With {.Interval = 50}
        AddHandler m_ErrorWatch.Tick, Sub()
                                          For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                              If TypeOf f Is frmMailErrorAplicacion AndAlso f.Visible Then
                                                  m_Errors.Add(ProgramHarness.Field(Of Control)(f, "iReport").Text)
                                                  f.DialogResult = DialogResult.Cancel
                                              End If
                                          Next
                                      End Sub
        m_ErrorWatch.Start()
    End Sub

    Public Sub New()
        ProgramHarness.Start()
        WatchProgramErrors()
        m_Errors.Clear()
        Directory.CreateDirectory(m_Folder)
        Dialogs.Clear()
        With Cfg
            .Option_CustodiaFitxers = True
            .ActiveMultiplesFTP = False
            .PermitirEnvioObratorWeb = False
            .EnvioAutomaticoObratorWeb = False
            .ActiveProfessionalToDescarregaRemota = False
            .AvisoSMSActivo = False
        End With
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The sending options go back off, as other tests of the run expect them.
        With Cfg
            .ActiveMultiplesFTP = False
            .PermitirEnvioObratorWeb = False
            .EnvioAutomaticoObratorWeb = False
            .ActiveProfessionalToDescarregaRemota = False
        End With
        Assert.Empty(m_Errors)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.GetType().Name = "PrintPreviewFormEx" Then f.Close()
        Next
        Try
            Directory.Delete(m_Folder, True)
        Catch
        End Try
    End Sub

#Region "Files"

    Private Shared ReadOnly Property Cfg As Obrator.My.MySettings
        Get
            Return Obrator.My.MySettings.Default
        End Get
    End Property

    ''' <summary>A driver, with a card number and plate of its own so that the files don't clash with other tests'.</summary>
    Private Class Driver
        Public ReadOnly Card As String = (10000000000000L + CLng(m_Random.NextDouble() * 89999999999999L)).ToString()
        Public ReadOnly Plate As String = m_Random.Next(1000, 9999).ToString() & Chr(65 + m_Random.Next(26)) & Chr(65 + m_Random.Next(26)) & Chr(65 + m_Random.Next(26))

        Private Function Patch(ByVal data As Byte()) As Byte()
            Dim latin1 As System.Text.Encoding = System.Text.Encoding.GetEncoding(28591)
            Return latin1.GetBytes(latin1.GetString(data).Replace(TachoFiles.CardNumber14, Card).Replace(TachoFiles.Plate, Plate))
        End Function

        ''' <summary>The card's download as named in a country's format.</summary>
        Public Function CardFile(ByVal format As IFileInfo.eFormats, ByVal folder As String) As String
            Dim name As String = Builder.CreateDC(format, "E", Card, "0", "1", "J", TachoFiles.Surname, TachoFiles.Day(TachoFiles.Days).AddHours(8))
            Dim path As String = IO.Path.Combine(folder, name)
            File.WriteAllBytes(path, Patch(TachoFiles.DriverCard(1)))
            Return path
        End Function

        ''' <summary>The unit's download with a detailed speed block (76h 04: one minute at 50 then 60 km/h) before its technical data.</summary>
        Private Shared Function WithSpeed(ByVal data As Byte()) As Byte()
            Dim technical As Integer = Text.Encoding.GetEncoding(28591).GetString(data).LastIndexOf(ChrW(&H76) & ChrW(5) & ChrW(1) & "FABRICANTE")
            Dim speed As New TachoFiles.Writer()
            speed.U8(&H76).U8(4).U16(1).Time(TachoFiles.Day(0).AddHours(7))
            For i As Integer = 0 To 59
                speed.U8(If(i < 30, 50, 60))
            Next
            speed.Zero(128)
            Return data.Take(technical).Concat(speed.ToArray()).Concat(data.Skip(technical)).ToArray()
        End Function

        ''' <summary>The vehicle unit's download as named in a country's format.</summary>
        Public Function VuFile(ByVal format As IFileInfo.eFormats, ByVal folder As String) As String
            Dim name As String = Builder.CreateVU(format, "E", Plate, "VF1234567890ABCDE", TachoFiles.Day(TachoFiles.Days).AddHours(9))
            Dim path As String = IO.Path.Combine(folder, name)
            File.WriteAllBytes(path, Patch(WithSpeed(TachoFiles.VehicleUnit())))
            Return path
        End Function
    End Class

    Private Function Folder(ByVal name As String) As String
        Dim path As String = IO.Path.Combine(m_Folder, name)
        Directory.CreateDirectory(path)
        Return path
    End Function

    Private Shared Function Stored(ByVal fileName As String) As Integer
        Return CInt(Scalar("SELECT COUNT(*) FROM DTFILE WHERE FileName=@p0", fileName))
    End Function

    ''' <summary>The text of the preview the last report opened (its CSV export), closing it.</summary>
    Private Function PreviewText() As String
        ProgramHarness.Pump(100)
        Dim preview As Form = Application.OpenForms.Cast(Of Form)().Last(Function(f) f.GetType().Name = "PrintPreviewFormEx")
        Dim ps As DevExpress.XtraPrinting.PrintingSystem = ProgramHarness.Field(Of DevExpress.XtraPrinting.PrintingSystem)(preview, "_ps")
        Dim csv As String = Path.Combine(m_Folder, Guid.NewGuid.ToString("N") & ".csv")
        ps.ExportToCsv(csv)
        preview.Close()
        Return File.ReadAllText(csv)
    End Function

    Private Shared Function Rows(ByVal grid As DevExpress.XtraGrid.Views.Grid.GridView) As List(Of Object)
        Dim list As New List(Of Object)
        For i As Integer = 0 To grid.RowCount - 1
            list.Add(grid.GetRow(i))
        Next
        Return list
    End Function

    Private Shared Function Prop(ByVal row As Object, ByVal name As String) As Object
        Return row.GetType().GetProperty(name).GetValue(row, Nothing)
    End Function

    ''' <summary>Answers the next dialog of type T that shows: the action fills it, and it closes with OK.</summary>
    Private Shared Sub Answer(Of T As Form)(ByVal action As Action(Of T))
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                       If TypeOf f Is T AndAlso f.Visible Then
                                           timer.Stop()
                                           action(CType(f, T))
                                           f.DialogResult = DialogResult.OK
                                           Return
                                       End If
                                   Next
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>Integrates a file as the program does from its integration form.</summary>
    Private Shared Function Integrate(ByVal path As String) As ProcessResult
        Dim msg As String = Nothing
        Dim result As ProcessResult
        frmIntegracion.IntegrarFile(path, False, msg, result)
        Return result
    End Function

    Private Shared Function IdXof(ByVal d As Driver) As Integer
        Return CInt(Scalar("SELECT Id FROM DTXOF WHERE CardNumber14=@p0", d.Card))
    End Function

    Private Shared Function IdVeh(ByVal d As Driver) As Integer
        Return CInt(Scalar("SELECT Id FROM DTVEH WHERE Matricula=@p0", d.Plate))
    End Function

    Private Shared Sub SelectRow(ByVal frm As Form, ByVal fileName As String)
        Dim view As DevExpress.XtraGrid.Views.Grid.GridView = ProgramHarness.Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(frm, "GridView1")
        Dim rows As List(Of Object) = FilesJobsTests.Rows(view)
        Dim i As Integer = rows.FindIndex(Function(r) CStr(Prop(r, "FileName")) = fileName)
        Assert.True(i >= 0, fileName & " not listed")
        ProgramHarness.Field(Of GridCheckMarksSelection)(frm, "selection").SelectRow(i, True)
    End Sub

    Private Shared ReadOnly FtpRoot As String = Path.Combine(If(Environment.GetEnvironmentVariable("OBRATOR_DATA"), Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), ".obrator")), "ftp", "obrator")

    ''' <summary>A folder of its own on the FTP server (user obrator), made on the server's disk.</summary>
    Private Shared Function FtpFolder() As String
        Dim name As String = "t_files_" & Guid.NewGuid.ToString("N").Substring(0, 10)
        Directory.CreateDirectory(Path.Combine(FtpRoot, name))
        Return name
    End Function

    Private Shared Function Encrypted(ByVal password As String) As String
        Return Ixtavex.Security.Encryption.Base64_Encrypt("ENCRYPTION_KEY_PLACEHOLDER", password)
    End Function

    ''' <summary>Waits while the program sends its FTP queues in the background.</summary>
    Private Shared Sub WaitForFtp()
        Dim until As Date = Date.Now.AddSeconds(30)
        Do
            ProgramHarness.Pump(100)
        Loop While FTPServer.ExecutingEnviantFTPProfessionalToServerRemotas() AndAlso Date.Now < until
    End Sub

    ''' <summary>The remote-download server of the settings: the local FTP server, in a folder of its own.</summary>
    Private Shared Function RemoteServer(ByVal password As String) As String
        Dim ftpDir As String = FtpFolder()
        With Cfg
            .ActiveProfessionalToDescarregaRemota = True
            .ServerFTPIPEnviamentDescRemota = "localhost"
            .ServerFTPPortEnviamentDescRemota = 2121
            .ServerFTPUsuariEnviamentDescRemota = "obrator"
            .ServerFTPContrasenyaEnviamentDescRemota = Encrypted(password)
            .ServerFTPCarpetaEnviamentDescRemota = ftpDir
            .ActiveServerFTPSSLEnviamentDescRemota = False
            .ActiveServerFTPPassiveEnviamentDescRemota = True
            .ActiveServerFTPBinaryEnviamentDescRemota = True
        End With
        Return Path.Combine(FtpRoot, ftpDir)
    End Function

    ''' <summary>An FTP user of its own (its folder is ftp/user): the server reads its users at each login.</summary>
    Private Shared Function FtpUser(ByVal password As String) As String
        Dim name As String = "t_files_" & Guid.NewGuid.ToString("N").Substring(0, 10)
        File.AppendAllText(Path.Combine(Path.GetDirectoryName(FtpRoot), "users.txt"), name & ":" & password & vbLf)
        Directory.CreateDirectory(Path.Combine(Path.GetDirectoryName(FtpRoot), name))
        Return name
    End Function

    ''' <summary>
    ''' A fleet's FTP server is an IP address alone (Flota.CheckServerFTP), so it is reached on the
    ''' standard port: the test starts the same FTP server there when nothing answers on it.
    ''' </summary>
    Private Shared Function FtpOnPort21() As Process
        If Answers(21) Then Return Nothing
        Dim info As New ProcessStartInfo("/bin/sh", "-c 'exec /usr/bin/python3 """ & Path.Combine(ProgramHarness.RepoRoot(), "scripts", "ftp-server.py") & """ 21 >/dev/null 2>&1'") With {.UseShellExecute = False}
        info.EnvironmentVariables("OBRATOR_DATA") = Path.GetDirectoryName(Path.GetDirectoryName(FtpRoot))
        Dim server As Process = Process.Start(info)
        For i As Integer = 1 To 50
            If Answers(21) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Return server
    End Function

    Private Shared Function Answers(ByVal port As Integer) As Boolean
        Try
            Using c As New System.Net.Sockets.TcpClient("localhost", port)
            End Using
            Return True
        Catch
            Return False
        End Try
    End Function

#End Region

    ''' <summary>The configured folder's files are listed, the selected ones integrated and stored, shown and printed.</summary>
    <Fact>
    Public Sub IntegrateTheConfiguredFoldersFiles()
        Dim d As New Driver
        Dim inbox As String = Folder("inbox")
        Cfg.Path_BuscarArXOF = inbox
        Dim spain As String = d.CardFile(IFileInfo.eFormats.Spain, inbox)
        Dim france As String = New Driver().VuFile(IFileInfo.eFormats.France, inbox)
        Dim europe As String = New Driver().CardFile(IFileInfo.eFormats.RestOfEurope, inbox)
        Dim bad As String = Path.Combine(inbox, "C_NOMBRE_MALO.TGD")
        File.WriteAllBytes(bad, TachoFiles.VehicleUnit())

        Using frm As New frmIntegracion
            frm.Show()
            ProgramHarness.Pump(200)
            Dim view As DevExpress.XtraGrid.Views.Grid.GridView = ProgramHarness.Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(frm, "GridView1")
            Dim selection As GridCheckMarksSelection = ProgramHarness.Field(Of GridCheckMarksSelection)(frm, "m_selection")
            Assert.Equal({bad, france, spain, europe}.OrderBy(Function(x) x), Rows(view).Select(Function(r) CStr(Prop(r, "FullName"))).OrderBy(Function(x) x))
            ' Each file shows its creation date; the result kept for the colours is no column.
            Assert.Equal(File.GetCreationTime(spain), view.GetRowCellValue(Rows(view).FindIndex(Function(r) CStr(Prop(r, "FullName")) = spain), view.Columns("dateCreation")))
            Assert.False(view.Columns("statusEnd").Visible)

            ' Nothing selected: the program asks for a file.
            ProgramHarness.Raise(frm, "btnContenido_Click")
            Assert.Equal(Obrator.My.Resources.Mensajes.SeleccionarFichero, Dialogs.Texts.Last)

            ' A file with a bad name can't be analysed.
            selection.SelectRow(Rows(view).FindIndex(Function(r) CStr(Prop(r, "FullName")) = bad), True)
            ProgramHarness.Raise(frm, "btnAnalize_Click")
            Assert.Equal(Obrator.My.Resources.resIntegracion.NombreFicheroInvalido, Dialogs.Texts.Last)
            selection.ClearSelection()

            ' Content and analysis of the Spanish card, before integrating it.
            selection.SelectRow(Rows(view).FindIndex(Function(r) CStr(Prop(r, "FullName")) = spain), True)
            ProgramHarness.Raise(frm, "btnContenido_Click")
            Assert.Contains(d.Card, PreviewText())
            ProgramHarness.Raise(frm, "btnAnalize_Click")
            Assert.Contains(TachoFiles.Day(0).ToString("dd/MM/yyyy"), PreviewText())

            ' Integrate all four: the cards integrated, the unit too but with a warning (it has no
            ' company lock), the bad name refused.
            selection.SelectAll()
            Dialogs.Clear()
            ProgramHarness.Raise(frm, "bOk_Click")
            Assert.Equal(String.Format(Obrator.My.Resources.Mensajes.ImportacionIncompleta, 4, 2), Dialogs.Texts.Single)
            Dim results = Rows(view).ToDictionary(Function(r) Path.GetFileName(CStr(Prop(r, "FullName"))), Function(r) CType(Prop(r, "StatusEnd"), ProcessResult))
            Assert.Equal(ProcessResult.Integrated, results(Path.GetFileName(spain)))
            Assert.Equal(ProcessResult.Warning, results(Path.GetFileName(france)))
            Assert.Equal(ProcessResult.Integrated, results(Path.GetFileName(europe)))
            Assert.Equal(ProcessResult.Failed, results(Path.GetFileName(bad)))
            Assert.Equal(1, Stored(Path.GetFileName(spain)))
            Assert.Equal(1, Stored(Path.GetFileName(france)))
            Assert.Equal(1, Stored(Path.GetFileName(europe)))
            ' Kept under path_XOF / path_VEH, gone from the inbox.
            Assert.False(File.Exists(spain))
            Assert.Single(Directory.GetFiles(Cfg.path_XOF, Path.GetFileName(spain), SearchOption.AllDirectories))
            Assert.Single(Directory.GetFiles(Cfg.path_VEH, Path.GetFileName(france), SearchOption.AllDirectories))

            ' The same card again: already integrated.
            d.CardFile(IFileInfo.eFormats.Spain, inbox)
            ProgramHarness.Raise(frm, "RadioButtons_CheckedChanged")
            selection.SelectRow(Rows(view).FindIndex(Function(r) CStr(Prop(r, "FullName")) = spain), True)
            Dialogs.Clear()
            ProgramHarness.Raise(frm, "bOk_Click")
            Dim again As Object = Rows(view).First(Function(r) CStr(Prop(r, "FullName")) = spain)
            Assert.Equal(ProcessResult.Warning, CType(Prop(again, "StatusEnd"), ProcessResult))
            Assert.Equal(DigitalData.Engine.Current.MsgFicheroYaIntegrado, CStr(Prop(again, "StatusName")))
            Assert.Equal(1, Stored(Path.GetFileName(spain)))

            ' The list printed, with each file's result.
            ProgramHarness.Raise(frm, "btnPrint_Click")
            Dim printed As String = PreviewText()
            Assert.Contains(bad, printed)
            Assert.Contains(DigitalData.Engine.Current.MsgFicheroYaIntegrado, printed)
        End Using

        ' An empty folder lists nothing.
        Cfg.Path_BuscarArXOF = Folder("empty")
        Using frm As New frmIntegracion
            frm.Show()
            ProgramHarness.Pump(100)
            Assert.Equal(0, ProgramHarness.Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(frm, "GridView1").RowCount)
        End Using
    End Sub

    ''' <summary>With several FTP clients: the configured folder's subfolders are listed, and a file under ftpexplotacion\FLEET puts its driver in that fleet.</summary>
    <Fact>
    Public Sub MultipleFtpSubfoldersAssignTheFleet()
        Dim d As New Driver
        Dim inbox As String = Folder("inbox1b")
        Dim fleetName As String = "FLOTA" & d.Plate
        Dim sub1 As String = Path.Combine(inbox, "ftpexplotacion", fleetName)
        Directory.CreateDirectory(sub1)
        Dim card As String = d.CardFile(IFileInfo.eFormats.RestOfEurope, sub1)
        Cfg.Path_BuscarArXOF = inbox
        Cfg.ActiveMultiplesFTP = True

        Using frm As New frmIntegracion
            frm.Show()
            ProgramHarness.Pump(100)
            Dim view As DevExpress.XtraGrid.Views.Grid.GridView = ProgramHarness.Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(frm, "GridView1")
            Assert.Equal({card}, Rows(view).Select(Function(r) CStr(Prop(r, "FullName"))))
            ProgramHarness.Field(Of GridCheckMarksSelection)(frm, "m_selection").SelectAll()
            ProgramHarness.Raise(frm, "bOk_Click")
        End Using
        Assert.Equal(1, Stored(Path.GetFileName(card)))
        Assert.Equal(fleetName, CStr(Scalar("SELECT f.Name FROM DTXOF x JOIN DTFLOTA f ON f.Id=x.IdFlota WHERE x.CardNumber14=@p0", d.Card)))
    End Sub

    ''' <summary>Stored files searched, shown, exported (plain and zipped), reintegrated, disintegrated and queued.</summary>
    <Fact>
    Public Sub ManageTheStoredFiles()
        Dim d As New Driver, v As New Driver
        Dim inbox As String = Folder("inbox2")
        Dim card As String = Path.GetFileName(d.CardFile(IFileInfo.eFormats.Spain, inbox))
        Dim vu As String = Path.GetFileName(v.VuFile(IFileInfo.eFormats.Spain, inbox))
        Assert.Equal(ProcessResult.Integrated, Integrate(Path.Combine(inbox, card)))
        Assert.NotEqual(ProcessResult.Failed, Integrate(Path.Combine(inbox, vu)))
        Cfg.option_ReIntegrar = 2
        Dim served As String = RemoteServer("obrator")

        Using frm As New frmGestionFicheros
            frm.Show()
            ProgramHarness.Pump(200)
            ' Search the driver's files by the dates of their data.
            ProgramHarness.Field(Of DevExpress.XtraEditors.RadioGroup)(frm, "RadTipusData").SelectedIndex = 1
            ProgramHarness.Field(Of DevExpress.XtraEditors.RadioGroup)(frm, "radTipusFitxer").SelectedIndex = 0
            ProgramHarness.Field(Of DevExpress.XtraEditors.DateEdit)(frm, "iDataInicial").EditValue = TachoFiles.Day(0)
            ProgramHarness.Field(Of DevExpress.XtraEditors.DateEdit)(frm, "iDataFinal").EditValue = TachoFiles.Day(TachoFiles.Days)
            ProgramHarness.Field(Of DevExpress.XtraEditors.ImageComboBoxEdit)(frm, "iXOFVEH").EditValue = IdXof(d)
            ProgramHarness.Raise(frm, "btnOk_Click")
            SelectRow(frm, card)

            ProgramHarness.Raise(frm, "btnContent_Click")
            Assert.Contains(d.Card, PreviewText())
            ProgramHarness.Raise(frm, "btnAnalizar_Click")
            Assert.Contains(TachoFiles.Day(0).ToString("dd/MM/yyyy"), PreviewText())

            ' Export to a folder, then zipped.
            Dim plain As String = Folder("export"), zipped As String = Folder("zipped")
            Cfg.Option_ComprimirAlExportar = False
            Answer(Of frmEscollirPathExportacio)(Sub(f) ProgramHarness.Field(Of DevExpress.XtraEditors.ButtonEdit)(f, "iPath").Text = plain)
            Dialogs.Clear()
            ProgramHarness.Raise(frm, "sbtt_Exportar_Click")
            Assert.Equal(Obrator.My.Resources.MasterFitxerLocal.msgExportOK, Dialogs.Texts.Single)
            Assert.True(File.Exists(Path.Combine(plain, card)))
            Cfg.Option_ComprimirAlExportar = True
            Answer(Of frmEscollirPathExportacio)(Sub(f) ProgramHarness.Field(Of DevExpress.XtraEditors.ButtonEdit)(f, "iPath").Text = zipped)
            ProgramHarness.Raise(frm, "sbtt_Exportar_Click")
            Using z As New ICSharpCode.SharpZipLib.Zip.ZipFile(Directory.GetFiles(zipped, "*.zip").Single())
                Assert.NotNull(z.GetEntry(card))
            End Using

            ' Queued for the remote-download server.
            Dialogs.Clear()
            ProgramHarness.Raise(frm, "btnEnvioDescRemota_Click")
            Assert.Equal(String.Format(Obrator.My.Resources.MasterFitxerLocal.msgEnvioServidorRemotOK, 1), Dialogs.Texts.Single)
            WaitForFtp()
            Assert.True(File.Exists(Path.Combine(served, card)))

            ' Reintegrated: the file stays once in the database; disintegrated: gone, kept on disk.
            SelectRow(frm, card)
            Dialogs.Clear()
            ProgramHarness.Raise(frm, "btnReintegrar_Click")
            Assert.Equal(String.Format(Obrator.My.Resources.MasterFitxerLocal.msgReintegOK, 1), Dialogs.Texts.Single)
            Assert.Equal(1, Stored(card))
            SelectRow(frm, card)
            ProgramHarness.Raise(frm, "btnDesintegrar_Click")
            Assert.Equal(0, Stored(card))
            Assert.Single(Directory.GetFiles(Cfg.path_XOF, card, SearchOption.AllDirectories))

            ' The vehicle's speed detail.
            ProgramHarness.Field(Of DevExpress.XtraEditors.RadioGroup)(frm, "radTipusFitxer").SelectedIndex = 1
            ProgramHarness.Pump(50)
            ProgramHarness.Field(Of DevExpress.XtraEditors.ImageComboBoxEdit)(frm, "iXOFVEH").EditValue = IdVeh(v)
            ProgramHarness.Raise(frm, "btnOk_Click")
            SelectRow(frm, vu)
            ProgramHarness.Raise(frm, "btnSpeed_Click")
            Assert.Contains("50;60;55", PreviewText())
        End Using
    End Sub

    ''' <summary>The files queued for the remote-download server are sent to it; a wrong password leaves them in error.</summary>
    <Fact>
    Public Sub SendPendingFilesToTheRemoteServer()
        Dim d As New Driver
        Dim inbox As String = Folder("inbox5")
        Dim served As String = RemoteServer("obrator")
        Cfg.Path_LogFTP = Folder("log5")
        ' Integrated with sending on: queued for the remote server.
        Dim card As String = Path.GetFileName(d.CardFile(IFileInfo.eFormats.France, inbox))
        Assert.Equal(ProcessResult.Integrated, Integrate(Path.Combine(inbox, card)))
        Assert.Equal(CInt(eStatusFTPProfessionalToServerRemotas.CuaEnviament), CInt(Scalar("SELECT StatusFTPRemote FROM DTFILE WHERE FileName=@p0", card)))

        Using frm As New frmRemotaEnviament
            frm.Show()
            ProgramHarness.Pump(100)
            Dim view As DevExpress.XtraGrid.Views.Grid.GridView = ProgramHarness.Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(frm, "GridView1")
            Assert.Contains(card, Rows(view).Select(Function(r) CStr(Prop(r, "FileName"))))
            ProgramHarness.Raise(frm, "btnEnviar_Click")
            Assert.Equal(Obrator.My.Resources.resRemotas.EnvioFicherosServidorRemotoFTPEnProceso, Dialogs.Texts.Last)
            WaitForFtp()
            Assert.True(File.Exists(Path.Combine(served, card)))
            Assert.Equal(CInt(eStatusFTPProfessionalToServerRemotas.Enviat), CInt(Scalar("SELECT StatusFTPRemote FROM DTFILE WHERE FileName=@p0", card)))

            ' Nothing left to send.
            ProgramHarness.Raise(frm, "btnEnviar_Click")
            Assert.Equal(Obrator.My.Resources.resRemotas.SinFicherosPendientesEnvioFTPRemoto, Dialogs.Texts.Last)

            ' A wrong password: the file is marked in error, and the log tells why.
            RemoteServer("wrong")
            Dim other As String = Path.GetFileName(New Driver().CardFile(IFileInfo.eFormats.RestOfEurope, inbox))
            Assert.Equal(ProcessResult.Integrated, Integrate(Path.Combine(inbox, other)))
            ProgramHarness.Raise(frm, "btnEnviar_Click")
            WaitForFtp()
            Assert.Equal(CInt(eStatusFTPProfessionalToServerRemotas.ErrorEnviament), CInt(Scalar("SELECT StatusFTPRemote FROM DTFILE WHERE FileName=@p0", other)))
            Assert.Contains(other, File.ReadAllText(Directory.GetFiles(Cfg.Path_LogFTP).Single()))
        End Using
    End Sub

    ''' <summary>With the stored files' queue for the fleet's FTP: a file of a fleet with FTP active is uploaded to the fleet's server.</summary>
    <Fact>
    Public Sub PendingFilesGoToTheFleetsFtp()
        Dim d As New Driver
        Dim inbox As String = Folder("inbox8")
        Dim card As String = Path.GetFileName(d.CardFile(IFileInfo.eFormats.Spain, inbox))
        Assert.Equal(ProcessResult.Integrated, Integrate(Path.Combine(inbox, card)))
        Cfg.PermitirEnvioObratorWeb = True
        Cfg.Path_LogFTP = Folder("log8")
        Dim user As String = FtpUser("clave")
        ' The fleet, as its maintenance form creates it, and the driver in it.
        Dim fleet As DigitalData.Dominio.Flota = DigitalData.Dominio.Flota.CreateNew("Flota " & d.Plate, True, DigitalData.Dominio.Contacto.NINGUNO, "127.0.0.1", user, Encrypted("clave"), True, _
            String.Empty, String.Empty, String.Empty, 0, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty)
        Assert.NotNull(fleet)
        Scalar("UPDATE DTXOF SET IdFlota=@p0 WHERE Id=@p1", fleet.Id, IdXof(d))
        DigitalData.Dominio.Flota.Cache.Clear()
        DigitalData.Reports.Xofer.Cache.Clear()

        Dim server As Process = FtpOnPort21()
        Try
            Using frm As New frmGestionFicheros
                frm.Show()
                ProgramHarness.Pump(200)
                ProgramHarness.Field(Of DevExpress.XtraEditors.RadioGroup)(frm, "RadTipusData").SelectedIndex = 1
                ProgramHarness.Field(Of DevExpress.XtraEditors.RadioGroup)(frm, "radTipusFitxer").SelectedIndex = 0
                ProgramHarness.Field(Of DevExpress.XtraEditors.DateEdit)(frm, "iDataInicial").EditValue = TachoFiles.Day(0)
                ProgramHarness.Field(Of DevExpress.XtraEditors.DateEdit)(frm, "iDataFinal").EditValue = TachoFiles.Day(TachoFiles.Days)
                ProgramHarness.Field(Of DevExpress.XtraEditors.ImageComboBoxEdit)(frm, "iXOFVEH").EditValue = IdXof(d)
                ProgramHarness.Raise(frm, "btnOk_Click")
                SelectRow(frm, card)
                Assert.True(ProgramHarness.Field(Of DevExpress.XtraEditors.SimpleButton)(frm, "btnEnvioObratorWeb").Enabled, "web button")
                Dialogs.Clear()
                ProgramHarness.Raise(frm, "btnEnvioObratorWeb_Click")
                Assert.Equal(String.Format(Obrator.My.Resources.MasterFitxerLocal.msgEnvioObratorWebOK, 1), Dialogs.Texts.Single)
                WaitForFtp()
            End Using
        Finally
            If server IsNot Nothing Then server.Kill()
        End Try
        Assert.True(File.Exists(Path.Combine(Path.GetDirectoryName(FtpRoot), user, card)), "uploaded")
        Assert.Equal(CInt(eStatusFTP.Enviat), CInt(Scalar("SELECT StatusFTP FROM DTFILE WHERE FileName=@p0", card)))
    End Sub

    ''' <summary>The remote-download server's files are listed, downloaded to the destination folder, deleted there and integrated.</summary>
    <Fact>
    Public Sub ReceiveRemoteDownloadsAndIntegrate()
        Dim ftpDir As String = FtpFolder()
        Dim served As String = Path.Combine(FtpRoot, ftpDir)
        Dim spain As String = Path.GetFileName(New Driver().CardFile(IFileInfo.eFormats.Spain, served))
        Dim europe As String = Path.GetFileName(New Driver().CardFile(IFileInfo.eFormats.RestOfEurope, served))
        File.WriteAllText(Path.Combine(served, "leeme.txt"), "no es un fichero de tacógrafo")
        Dim destination As String = Folder("received")
        With Cfg
            .ActiveDescarregaRemotaToProfessional = True
            .ServerFTPIPRecepcioDescRemota = "localhost"
            .ServerFTPPortRecepcioDescRemota = 2121
            .ServerFTPUsuariRecepcioDescRemota = "obrator"
            .ServerFTPContrasenyaRecepcioDescRemota = Encrypted("obrator")
            .ServerFTPCarpetesRecepcioDescRemota = ftpDir
            .ServerFTPPathDestiRecepcioDescRemota = destination
            .ActiveServerFTPSSLRecepcioDescRemota = False
            .ActiveServerFTPPassiveRecepcioDescRemota = True
            .ActiveServerFTPBinaryRecepcioDescRemota = True
        End With

        Using frm As New frmRecepcion
            frm.Show()
            ProgramHarness.Pump(200)
            Dim view As DevExpress.XtraGrid.Views.Grid.GridView = ProgramHarness.Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(frm, "GridView2")
            ' The tachograph files only, on the server.
            Assert.Equal({europe, spain}.OrderBy(Function(x) x), Rows(view).Select(Function(r) CStr(Prop(r, "FileName"))).OrderBy(Function(x) x))
            Assert.All(Rows(view), Sub(r) Assert.Equal(frmRecepcion.FileRecepcio.eUbicacio.FTP, CType(Prop(r, "Ubicacio"), frmRecepcion.FileRecepcio.eUbicacio)))

            ' Download and integrate both.
            ProgramHarness.Field(Of DevExpress.XtraEditors.RadioGroup)(frm, "iOpcioAccio").SelectedIndex = 2
            ProgramHarness.Field(Of GridCheckMarksSelection)(frm, "m_selection").SelectAll()
            Dialogs.Clear()
            ProgramHarness.Raise(frm, "btnDescarregar_Click")
            Assert.Equal(String.Format(Obrator.My.Resources.Mensajes.ImportacionCompleta, 2), Dialogs.Texts.Single)
            Assert.Equal({"leeme.txt"}, Directory.GetFiles(served).Select(Function(f) Path.GetFileName(f)))
            Assert.Equal(1, Stored(spain))
            Assert.Equal(1, Stored(europe))
            ' Kept among the stored files, marked as come from a remote download.
            Assert.Empty(Directory.GetFiles(destination))
            Assert.Equal(CInt(eStatusFTPProfessionalToServerRemotas.OrigenDescarregaRemota), CInt(Scalar("SELECT StatusFTPRemote FROM DTFILE WHERE FileName=@p0", spain)))

            ' A wrong password: the refresh tells the server's answer.
            Cfg.ServerFTPContrasenyaRecepcioDescRemota = Encrypted("equivocada")
            Dialogs.Clear()
            ProgramHarness.Raise(frm, "btnActualitzar_Click")
            Assert.Contains("530", Dialogs.Texts.Single)
        End Using
    End Sub

    ''' <summary>A driver's files for the administration (his card and the unit of the vehicle he drove) selected by period and exported.</summary>
    <Fact>
    Public Sub ExportTheFilesForTheAdministration()
        Dim d As New Driver
        Dim inbox As String = Folder("inbox3")
        Dim card As String = Path.GetFileName(d.CardFile(IFileInfo.eFormats.RestOfEurope, inbox))
        Dim vu As String = Path.GetFileName(d.VuFile(IFileInfo.eFormats.RestOfEurope, inbox))
        Assert.Equal(ProcessResult.Integrated, Integrate(Path.Combine(inbox, card)))
        Assert.NotEqual(ProcessResult.Failed, Integrate(Path.Combine(inbox, vu)))
        Cfg.Option_ComprimirAlExportar = False

        Using frm As New frmFicherosAdministracion
            frm.Show()
            ProgramHarness.Pump(200)
            ProgramHarness.Field(Of DevExpress.XtraEditors.ImageComboBoxEdit)(frm, "iConductor").EditValue = IdXof(d)
            ProgramHarness.Field(Of DevExpress.XtraEditors.ImageComboBoxEdit)(frm, "iVehiculo").EditValue = -1
            ProgramHarness.Field(Of DevExpress.XtraEditors.DateEdit)(frm, "iDataDesde").EditValue = TachoFiles.Day(0)
            ProgramHarness.Field(Of DevExpress.XtraEditors.DateEdit)(frm, "iDataHasta").EditValue = TachoFiles.Day(TachoFiles.Days - 1)
            ProgramHarness.Raise(frm, "btnOK_Click")
            Dim view As DevExpress.XtraGrid.Views.Grid.GridView = ProgramHarness.Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(frm, "GridView1")
            Assert.Equal({card, vu}.OrderBy(Function(x) x), Rows(view).Select(Function(r) CStr(Prop(r, "FileName"))).OrderBy(Function(x) x))

            ' The drivers' files to one folder, the vehicles' to another.
            Dim drivers As String = Folder("drivers"), vehicles As String = Folder("vehicles")
            Answer(Of frmEscollirPathExportacio)(Sub(f) ProgramHarness.Field(Of DevExpress.XtraEditors.ButtonEdit)(f, "iPath").Text = drivers)
            Dialogs.Clear()
            ProgramHarness.Raise(frm, "btnExportXofers_Click")
            Assert.Equal(Obrator.My.Resources.MasterFitxerLocal.msgExportOK, Dialogs.Texts.Single)
            Assert.Equal({card}, Directory.GetFiles(drivers).Select(Function(f) Path.GetFileName(f)))
            Answer(Of frmEscollirPathExportacio)(Sub(f) ProgramHarness.Field(Of DevExpress.XtraEditors.ButtonEdit)(f, "iPath").Text = vehicles)
            ProgramHarness.Raise(frm, "btnExportVehiculos_Click")
            Assert.Equal({vu}, Directory.GetFiles(vehicles).Select(Function(f) Path.GetFileName(f)))

            ' Searched with the end date left empty, as the form opens, and printed.
            ProgramHarness.Field(Of DevExpress.XtraEditors.DateEdit)(frm, "iDataHasta").EditValue = Nothing
            ProgramHarness.Raise(frm, "btnOK_Click")
            ProgramHarness.Raise(frm, "btnImprimir_Click")
            Assert.Contains(card, PreviewText())
        End Using
    End Sub

    ''' <summary>
    ''' The automatic integration, as the start (Option_AutoIntegracio) and the timer open it:
    ''' the driver and vehicle folders integrated, each file in the daily log and in the log mail.
    ''' </summary>
    <Fact>
    Public Sub AutomaticIntegrationWithItsLog()
        Dim cards As String = Folder("auto_xof"), units As String = Folder("auto_veh"), log As String = Folder("auto_log")
        Dim d As New Driver, v As New Driver
        Dim card As String = Path.GetFileName(d.CardFile(IFileInfo.eFormats.France, cards))
        Dim vu As String = Path.GetFileName(v.VuFile(IFileInfo.eFormats.Spain, units))
        Dim boss As String = "jefe." & d.Card & "@example.com"
        With Cfg
            .Path_BuscarArXOF = cards
            .Path_BuscarArVEH = units
            .ActiveDescarregaRemotaToProfessional = False
            .Option_LogIntegrateAuto = True
            .path_LogIntegrateAuto = log
            .EmailLogIntegracioAutomatica = boss
        End With
        Dim mails As String = Path.Combine(Path.GetDirectoryName(Path.GetDirectoryName(FtpRoot)), "mail")

        Using frm As New frmIntegracionAutomatica
            frm.Show()
            ProgramHarness.Pump(200)
            Assert.True(ProgramHarness.Field(Of DevExpress.XtraEditors.SimpleButton)(frm, "btnClose").Enabled)
        End Using
        Assert.Equal(1, Stored(card))
        Assert.Equal(1, Stored(vu))
        Assert.Empty(Directory.GetFiles(cards))
        Dim logText As String = File.ReadAllText(Directory.GetFiles(log, "*.log").Single())
        Assert.Contains("(" & card & ")", logText)
        Assert.Contains("(" & vu & ")", logText)
        Dim sent As String = Directory.GetFiles(mails).Select(Function(f) File.ReadAllText(f)).Single(Function(m) m.Contains("To: " & boss))
        Dim body As String = Text.Encoding.UTF8.GetString(Convert.FromBase64String(sent.Substring(sent.IndexOf(vbCrLf & vbCrLf)).Trim()))
        Assert.Contains("Integrando " & card, body)
        Assert.Contains("(" & vu & ")", body)

        ' Nothing left to integrate: the form closes by itself.
        Using frm As New frmIntegracionAutomatica
            frm.Show()
            ProgramHarness.Pump(100)
            Assert.False(frm.Visible)
        End Using

        ' On the main form's timer: the tick opens it again over what arrived since.
        Dim later As String = Path.GetFileName(New Driver().CardFile(IFileInfo.eFormats.Spain, cards))
        Cfg.Option_AutoIntegracioTimer = True
        Dim closer As New Timer With {.Interval = 50}
        AddHandler closer.Tick, Sub()
                                    For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                        If TypeOf f Is frmIntegracionAutomatica AndAlso ProgramHarness.Field(Of Control)(f, "btnClose").Enabled Then f.Close()
                                    Next
                                End Sub
        closer.Start()
        Using menu As New frmMenuPrincipal
            ProgramHarness.Raise(menu, "autoIntegra_Tick")
        End Using
        closer.Dispose()
        Assert.Equal(1, Stored(later))
    End Sub

    ''' <summary>
    ''' The command line "exportreport {content|analysis}{driver|vehicle}file format stored-file out-file",
    ''' read by the main form's start as its Load reads it, writes each format; a name not stored writes nothing.
    ''' </summary>
    <Fact>
    Public Sub CommandLineExportReport()
        Dim d As New Driver, v As New Driver
        Dim inbox As String = Folder("inbox9"), out As String = Folder("out9")
        Dim card As String = Path.GetFileName(d.CardFile(IFileInfo.eFormats.Spain, inbox))
        Dim vu As String = Path.GetFileName(v.VuFile(IFileInfo.eFormats.France, inbox))
        Assert.Equal(ProcessResult.Integrated, Integrate(Path.Combine(inbox, card)))
        Assert.NotEqual(ProcessResult.Failed, Integrate(Path.Combine(inbox, vu)))

        Using frm As New frmMenuPrincipal
            Dim run As Func(Of String(), String) = Function(args)
                                                       Dim line As String() = {"Obrator.exe", "exportreport"}.Concat(args).ToArray()
                                                       For Each step1 As String In {"pChargeParametresLiniaComandes", "pProcessParametresLiniaComandes"}
                                                           frm.GetType().GetMethod(step1, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm, New Object() {line})
                                                       Next
                                                       Return args.Last()
                                                   End Function
            Dim csv As String = run({"contentdriverfile", "csv", card, Path.Combine(out, "content.csv")})
            Assert.False(ProgramHarness.Field(Of Boolean)(frm, "m_OpenDefault"))
            Assert.Contains(d.Card, File.ReadAllText(csv))
            Assert.Contains(d.Card, File.ReadAllText(run({"contentdriverfile", "html", card, Path.Combine(out, "content.html")})))
            Assert.Equal("%PDF", Text.Encoding.ASCII.GetString(File.ReadAllBytes(run({"analysisdriverfile", "pdf", card, Path.Combine(out, "analysis.pdf")})), 0, 4))
            Assert.Contains(TachoFiles.Day(0).ToString("dd/MM/yyyy"), File.ReadAllText(run({"analysisvehiclefile", "CSV", vu, Path.Combine(out, "vu.csv")})))
            Assert.True(New FileInfo(run({"contentvehiclefile", "xls", vu, Path.Combine(out, "vu.xls")})).Length > 0)
            Assert.Equal("PK", Text.Encoding.ASCII.GetString(File.ReadAllBytes(run({"contentvehiclefile", "xlsx", vu, Path.Combine(out, "vu.xlsx")})), 0, 2))
            ' A file that is not stored, and a format it does not know: nothing is written.
            run({"contentdriverfile", "csv", "C_NO_ESTA.TGD", Path.Combine(out, "none.csv")})
            run({"contentdriverfile", "doc", card, Path.Combine(out, "content.doc")})
            Assert.Equal(6, Directory.GetFiles(out).Length)
        End Using
    End Sub

End Class
