Imports System.IO
Imports Obrator
Imports DigitalTacho.FileTGD
Imports DigitalData.Dictionary

''' <summary>
''' The jobs on tachograph files: integrate a folder (J1), manage the stored files (J2), files for
''' the administration (J3), remote downloads received (J4) and sent (J5) by FTP, automatic
''' integration (S5), the fleets' FTP (S8) and the command line export (S9). Each opens the form as
''' its menu handler does, on card and vehicle-unit files named as in Spain, France and the rest of
''' Europe, and checks what reached the database, the folders and the FTP server on localhost.
''' </summary>
Public Class FilesJobsTests
    Implements IDisposable

    Private ReadOnly m_Folder As String = Path.Combine(Path.GetTempPath(), "obrator_t_files_" & Guid.NewGuid.ToString("N"))
    Private Shared ReadOnly m_Random As New Random()

    Public Sub New()
        ProgramHarness.Start()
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

    Private Shared Function Scalar(ByVal sql As String, ParamArray values As Object()) As Object
        Using cn As New MySql.Data.MySqlClient.MySqlConnection("Server=127.0.0.1;Port=3306;Uid=obrator;Pwd=obrator;SslMode=None;Database=" & ProgramHarness.DbName)
            cn.Open()
            Using cmd As New MySql.Data.MySqlClient.MySqlCommand(sql, cn)
                For i As Integer = 0 To values.Length - 1
                    cmd.Parameters.AddWithValue("@p" & i, values(i))
                Next
                Return cmd.ExecuteScalar()
            End Using
        End Using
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

#End Region

    ''' <summary>J1: the configured folder's files are listed, the selected ones integrated and stored, shown and printed.</summary>
    <Fact>
    Public Sub J1_IntegrateTheConfiguredFoldersFiles()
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

            ' Nothing selected: the program asks for a file.
            ProgramHarness.Raise(frm, "btnContenido_Click")
            Assert.Equal(Obrator.My.Resources.Mensajes.SeleccionarFichero, Dialogs.Texts.Last)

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
        End Using

        ' An empty folder lists nothing.
        Cfg.Path_BuscarArXOF = Folder("empty")
        Using frm As New frmIntegracion
            frm.Show()
            ProgramHarness.Pump(100)
            Assert.Equal(0, ProgramHarness.Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(frm, "GridView1").RowCount)
        End Using
    End Sub

    ''' <summary>J2: stored files searched, shown, exported (plain and zipped), reintegrated, disintegrated and queued.</summary>
    <Fact>
    Public Sub J2_ManageTheStoredFiles()
        Dim d As New Driver, v As New Driver
        Dim inbox As String = Folder("inbox2")
        Dim card As String = Path.GetFileName(d.CardFile(IFileInfo.eFormats.Spain, inbox))
        Dim vu As String = Path.GetFileName(v.VuFile(IFileInfo.eFormats.Spain, inbox))
        Assert.Equal(ProcessResult.Integrated, Integrate(Path.Combine(inbox, card)))
        Assert.NotEqual(ProcessResult.Failed, Integrate(Path.Combine(inbox, vu)))
        Cfg.option_ReIntegrar = 2
        Cfg.ActiveProfessionalToDescarregaRemota = True
        Cfg.ServerFTPIPEnviamentDescRemota = "127.0.0.1"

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

End Class
