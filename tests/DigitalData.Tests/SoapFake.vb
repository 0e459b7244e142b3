Imports System.Net
Imports System.Xml.Linq

''' <summary>
''' Answers kProxy's SOAP calls on localhost the way the SMS stand-in server does: each request's
''' method (from SOAPAction http://tempuri.org/Method) and parameters are recorded, and the
''' method's string result comes from Answer. Listens at the address of the setting
''' DigitalData_wsSMS_kProxy (the test's app.config).
''' </summary>
Public Class SoapFake
    Implements IDisposable

    Private Const Ns As String = "http://tempuri.org/"
    Private ReadOnly m_listener As New HttpListener
    Public ReadOnly Calls As New List(Of KeyValuePair(Of String, Dictionary(Of String, String)))
    Public Answer As Func(Of String, Dictionary(Of String, String), String)

    Public Sub New(url As String, answer As Func(Of String, Dictionary(Of String, String), String))
        Me.Answer = answer
        Dim u As New Uri(url)
        m_listener.Prefixes.Add(u.GetLeftPart(UriPartial.Authority) & "/")
        m_listener.Start()
        m_listener.BeginGetContext(AddressOf OnRequest, Nothing)
    End Sub

    Private Sub OnRequest(ar As IAsyncResult)
        Dim ctx As HttpListenerContext
        Try
            ctx = m_listener.EndGetContext(ar)
        Catch
            Return
        End Try
        m_listener.BeginGetContext(AddressOf OnRequest, Nothing)
        Dim method As String = ctx.Request.Headers("SOAPAction").Trim(""""c).Substring(Ns.Length)
        Dim body As String
        Using r As New IO.StreamReader(ctx.Request.InputStream)
            body = r.ReadToEnd()
        End Using
        Dim args As New Dictionary(Of String, String)
        Dim call_ As XElement = XDocument.Parse(body).Descendants(XName.Get(method, Ns)).First()
        For Each e As XElement In call_.Elements()
            args(e.Name.LocalName) = e.Value
        Next
        SyncLock Calls
            Calls.Add(New KeyValuePair(Of String, Dictionary(Of String, String))(method, args))
        End SyncLock
        Dim result As String = Answer(method, args)
        Dim xml As String = "<?xml version=""1.0"" encoding=""utf-8""?>" &
            "<soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/""><soap:Body>" &
            "<" & method & "Response xmlns=""" & Ns & """><" & method & "Result>" & System.Security.SecurityElement.Escape(result) &
            "</" & method & "Result></" & method & "Response></soap:Body></soap:Envelope>"
        Dim bytes As Byte() = Text.Encoding.UTF8.GetBytes(xml)
        ctx.Response.ContentType = "text/xml; charset=utf-8"
        ctx.Response.ContentLength64 = bytes.Length
        ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
        ctx.Response.Close()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_listener.Stop()
        m_listener.Close()
    End Sub
End Class
