Imports System.Net
Imports DigitalData
Imports DigitalData.Dictionary
Imports DigitalData.Dominio

''' <summary>
''' SMS: Dominio.SMS talks through kProxy to the SMS stand-in (stubs/kProxy), hosted for the test
''' on a port of its own (set as the part's setting DigitalData_wsSMS_kProxy), with its files in
''' the test's folder.
''' </summary>
Public Class SmsTests
    Implements IDisposable

    Private Const Url As String = "http://localhost:49851/kProxy.asmx"
    Private ReadOnly db As New TestDb()
    Private ReadOnly server As Process

    Public Sub New()
        Dim root As String = IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", ".."))
        Dim dir As String = IO.Path.Combine(root, "stubs", "kProxy")
        Dim psi As New ProcessStartInfo("mono", """" & IO.Path.Combine(dir, "bin", "AsmxHost.exe") & """ 49851 """ & dir & """")
        psi.UseShellExecute = False
        psi.EnvironmentVariables("OBRATOR_DATA") = db.Folder
        server = Process.Start(psi)
        ' The part's setting, as a config file would give it (Mono reads no library config here).
        Dim settings As System.Configuration.ApplicationSettingsBase = CType(Type.GetType("DigitalData.My.MySettings, DigitalData").GetProperty("Default").GetValue(Nothing), System.Configuration.ApplicationSettingsBase)
        settings("DigitalData_wsSMS_kProxy") = Url
        For i As Integer = 1 To 120
            Try
                Using c As New Sockets.TcpClient("localhost", 49851)
                End Using
                Exit For
            Catch ex As Sockets.SocketException
                Threading.Thread.Sleep(250)
            End Try
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            server.Kill()
        Catch
        End Try
        server.Dispose()
        db.Dispose()
    End Sub

    ''' <summary>The stand-in's own call that gives a customer credit (no client method has it).</summary>
    Private Shared Sub SetCredit(user As String, credit As Integer)
        Using w As New WebClient()
            w.Headers("Content-Type") = "text/xml; charset=utf-8"
            w.Headers("SOAPAction") = """http://tempuri.org/SetCredit"""
            Dim answer As String = w.UploadString(Url, "<?xml version=""1.0"" encoding=""utf-8""?><soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/""><soap:Body>" &
                "<SetCredit xmlns=""http://tempuri.org/""><user>" & user & "</user><credit>" & credit & "</credit></SetCredit></soap:Body></soap:Envelope>")
            Assert.Contains(">ok<", answer)
        End Using
    End Sub

    Private Function OneNotice() As Aviso
        Dim x As DataXOF = MaintenanceTests.NewDriver("E0000000000001", "García")
        x.EnvioAvisos = True
        x.CountryPhone = Country.Spain
        x.PhoneNumber = "612345678"
        MaintenanceTests.SaveDriver(db, x, True)
        db.Config.CheckCards = True
        Engine.ClearCache()
        Aviso.DoInsert(Aviso.CreateAvisos(New List(Of String), db.Config.Today, Constants.DateNull, NotifyModel.Empty, NotifyMode.NoSend,
                                          False, False, String.Empty, Country.Ninguno, String.Empty), True)
        Return Aviso.LoadAll().Items.Single()
    End Function

    <Fact>
    Public Sub NoticeIsSentThroughTheGatewayOnlyWithCredit()
        SMS.RegisterNewCustomer(db.Config.SmsLogin, db.Config.SmsPwd, "cliente@example.com", "612345678")
        Assert.True(SMS.CheckUser(db.Config.SmsLogin, db.Config.SmsPwd))
        Assert.False(SMS.CheckUser(db.Config.SmsLogin, "otra"))
        Assert.True(SMS.ExistUserValues(db.Config.SmsLogin, String.Empty))
        Assert.Equal(0, SMS.GetCredit())

        Dim notice As Aviso = OneNotice()
        ' Without credit the gateway refuses and the notice keeps no SMS id.
        Dim refused As Exception = Assert.ThrowsAny(Of Exception)(Sub() SMS.Send(notice))
        Assert.Equal(SmsResponseStatus.NoValidQuote.Description, refused.Message)
        Assert.Equal(-1, Aviso.LoadAll().Items.Single().SmsId)

        SetCredit(db.Config.SmsLogin, 3)
        SMS.Send(notice)
        Dim sent As Aviso = Aviso.LoadAll().Items.Single()
        Assert.True(sent.SmsId > 0)
        Assert.Equal(2, SMS.GetCredit())

        ' The notify template goes and comes back as hex.
        SMS.UpdateNotifyTemplate("Aviso recibido, gracias")
        Assert.Equal("Aviso recibido, gracias", SMS.LoadNotifyTemplate())
    End Sub

End Class
