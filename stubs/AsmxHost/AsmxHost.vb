' Stand-in for the xsp4 web server, which does not run under this Mono: hosts one ASP.NET folder (the .asmx files of
' a stand-in service and its bin/) on http://localhost:<port>/ through System.Web.Hosting.ApplicationHost and an
' HttpListener. Usage: mono AsmxHost.exe <port> <folder>   (scripts/servers.sh starts it).
Imports System.IO
Imports System.Net
Imports System.Web
Imports System.Web.Hosting

''' <summary>
''' Serves one ASP.NET folder over HTTP. Main creates the application in its own domain with
''' ApplicationHost. Listen then runs in that domain, takes requests from an HttpListener on a
''' background thread, and hands each one, on a pool thread, to HttpRuntime through
''' ListenerWorkerRequest. IsAlive always returns True, so Main's polling loop ends only when that
''' call throws; Main then waits a second and hosts the folder anew. InitializeLifetimeService
''' returns Nothing so the remote host object does not expire between polls.
''' </summary>
Public Class AsmxHost
    Inherits MarshalByRefObject

    Public Shared Function Main(ByVal args As String()) As Integer
        If args.Length < 2 Then
            Console.Error.WriteLine("usage: AsmxHost.exe <port> <folder>")
            Return 2
        End If
        Dim folder As String = Path.GetFullPath(args(1))
        ' ASP.NET unloads the application when its bin/ changes (a rebuild): then it is hosted anew.
        Do
            Dim host As AsmxHost = CType(ApplicationHost.CreateApplicationHost(GetType(AsmxHost), "/", folder), AsmxHost)
            host.Listen(Integer.Parse(args(0)))
            Console.WriteLine("AsmxHost: http://localhost:{0}/ serves {1}", args(0), folder)
            Try
                Do
                    Threading.Thread.Sleep(1000)
                Loop While host.IsAlive()
            Catch ex As Exception
            End Try
            Threading.Thread.Sleep(1000)
        Loop
    End Function

    Public Function IsAlive() As Boolean
        Return True
    End Function

    Public Overrides Function InitializeLifetimeService() As Object
        Return Nothing
    End Function

    ''' <summary>Runs in the ASP.NET application domain: every request is handed to HttpRuntime.</summary>
    Public Sub Listen(ByVal _port As Integer)
        Dim listener As New HttpListener()
        listener.Prefixes.Add(String.Format("http://localhost:{0}/", _port))
        listener.Start()
        AddHandler AppDomain.CurrentDomain.DomainUnload, Sub() listener.Close()
        Dim loopThread As New Threading.Thread(
            Sub()
                Try
                    Do
                        Dim context As HttpListenerContext = listener.GetContext()
                        Threading.ThreadPool.QueueUserWorkItem(Sub() HttpRuntime.ProcessRequest(New ListenerWorkerRequest(context)))
                    Loop
                Catch ex As Exception
                End Try
            End Sub)
        loopThread.IsBackground = True
        loopThread.Start()
    End Sub

End Class

''' <summary>A request taken by the HttpListener, handed to ASP.NET: request line, headers and body in, status, headers
''' and body out.</summary>
Friend Class ListenerWorkerRequest
    Inherits SimpleWorkerRequest

    Private ReadOnly m_context As HttpListenerContext
    Private ReadOnly m_body As New MemoryStream()

    Public Sub New(ByVal _context As HttpListenerContext)
        MyBase.New(_context.Request.Url.AbsolutePath.TrimStart("/"c), _context.Request.Url.Query.TrimStart("?"c), TextWriter.Null)
        m_context = _context
    End Sub

    Public Overrides Function GetHttpVerbName() As String
        Return m_context.Request.HttpMethod
    End Function

    Public Overrides Function GetRawUrl() As String
        Return m_context.Request.RawUrl
    End Function

    Public Overrides Function GetRemoteAddress() As String
        Return m_context.Request.RemoteEndPoint.Address.ToString()
    End Function

    Public Overrides Function GetRemotePort() As Integer
        Return m_context.Request.RemoteEndPoint.Port
    End Function

    Public Overrides Function GetLocalAddress() As String
        Return m_context.Request.LocalEndPoint.Address.ToString()
    End Function

    Public Overrides Function GetLocalPort() As Integer
        Return m_context.Request.LocalEndPoint.Port
    End Function

    Public Overrides Function GetServerName() As String
        Return m_context.Request.Url.Host
    End Function

    Public Overrides Function GetKnownRequestHeader(ByVal index As Integer) As String
        Return m_context.Request.Headers(HttpWorkerRequest.GetKnownRequestHeaderName(index))
    End Function

    Public Overrides Function GetUnknownRequestHeader(ByVal name As String) As String
        Return m_context.Request.Headers(name)
    End Function

    Public Overrides Function GetUnknownRequestHeaders() As String()()
        Dim result As New List(Of String())
        For Each name As String In m_context.Request.Headers.AllKeys
            If HttpWorkerRequest.GetKnownRequestHeaderIndex(name) < 0 Then
                result.Add(New String() {name, m_context.Request.Headers(name)})
            End If
        Next
        Return result.ToArray()
    End Function

    Public Overrides Function GetPreloadedEntityBody() As Byte()
        Return Nothing
    End Function

    Public Overrides Function IsEntireEntityBodyIsPreloaded() As Boolean
        Return False
    End Function

    Public Overrides Function ReadEntityBody(ByVal buffer As Byte(), ByVal size As Integer) As Integer
        Return m_context.Request.InputStream.Read(buffer, 0, size)
    End Function

    Public Overrides Sub SendStatus(ByVal statusCode As Integer, ByVal statusDescription As String)
        m_context.Response.StatusCode = statusCode
        m_context.Response.StatusDescription = statusDescription
    End Sub

    Public Overrides Sub SendKnownResponseHeader(ByVal index As Integer, ByVal value As String)
        SendUnknownResponseHeader(HttpWorkerRequest.GetKnownResponseHeaderName(index), value)
    End Sub

    Public Overrides Sub SendUnknownResponseHeader(ByVal name As String, ByVal value As String)
        Select Case name.ToLowerInvariant()
            Case "content-length", "transfer-encoding", "connection", "keep-alive", "server", "date"
            Case "content-type" : m_context.Response.ContentType = value
            Case Else : m_context.Response.AddHeader(name, value)
        End Select
    End Sub

    Public Overrides Sub SendResponseFromMemory(ByVal data As Byte(), ByVal length As Integer)
        m_body.Write(data, 0, length)
    End Sub

    Public Overrides Sub SendResponseFromFile(ByVal filename As String, ByVal offset As Long, ByVal length As Long)
        Using f As FileStream = File.OpenRead(filename)
            f.Seek(offset, SeekOrigin.Begin)
            Dim data(CInt(length) - 1) As Byte
            Dim read As Integer = f.Read(data, 0, data.Length)
            m_body.Write(data, 0, read)
        End Using
    End Sub

    ''' <summary>
    ''' Output collects in m_body and goes out in one piece, with its Content-Length, at
    ''' EndOfRequest, so no bytes reach the client before the request ends.
    ''' </summary>
    Public Overrides Sub FlushResponse(ByVal finalFlush As Boolean)
    End Sub

    Public Overrides Sub EndOfRequest()
        Try
            m_context.Response.ContentLength64 = m_body.Length
            m_body.WriteTo(m_context.Response.OutputStream)
            m_context.Response.Close()
        Catch ex As Exception
            Console.Error.WriteLine("AsmxHost: " & ex.Message)
        End Try
    End Sub

End Class
