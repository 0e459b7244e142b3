' Replaces the maker's library Ixtavex (Ixtavex.Common.Mail) for this program, written from its callers: SMTP through System.Net.Mail.
Namespace Ixtavex.Common.Mail

    ''' <summary>
    ''' An e-mail address with an optional display name.
    ''' </summary>
    Public Class Address
        Friend Property Mail As String = String.Empty
        Friend Property Name As String = String.Empty

        Public Sub New(ByVal _Mail As String)
            Me.New(_Mail, String.Empty)
        End Sub

        Public Sub New(ByVal _Mail As String, ByVal _Name As String)
            Mail = If(_Mail, String.Empty).Trim()
            Name = If(_Name, String.Empty).Trim()
        End Sub

        ''' <summary>
        ''' True when the text is one plain address (local part, '@', a domain with a dot), with no
        ''' display name and nothing around it. Empty text is not an address.
        ''' </summary>
        Public Shared Function IsValidate(ByVal _Mail As String) As Boolean
            If String.IsNullOrEmpty(_Mail) Then Return False
            Return System.Text.RegularExpressions.Regex.IsMatch(_Mail, "^[A-Za-z0-9!#$%&'*+/=?^_`{|}~-]+(\.[A-Za-z0-9!#$%&'*+/=?^_`{|}~-]+)*@([A-Za-z0-9]([A-Za-z0-9-]*[A-Za-z0-9])?\.)+[A-Za-z0-9]([A-Za-z0-9-]*[A-Za-z0-9])?$")
        End Function

        Friend Function ToMailAddress() As System.Net.Mail.MailAddress
            If Name.Length = 0 Then Return New System.Net.Mail.MailAddress(Mail)
            Return New System.Net.Mail.MailAddress(Mail, Name)
        End Function
    End Class

    ''' <summary>
    ''' The addresses of one kind (To, CC, BCC) of a message; an address can be given as text.
    ''' </summary>
    Public Class AddressCollection
        Inherits List(Of Address)

        Public Overloads Sub Add(ByVal _Address As Address)
            MyBase.Add(_Address)
        End Sub

        Public Overloads Sub Add(ByVal _Mail As String)
            MyBase.Add(New Address(_Mail))
        End Sub
    End Class

    ''' <summary>
    ''' An HTML e-mail: sender, recipients, subject, body, priority and attached files.
    ''' </summary>
    Public Class Message

        Public Enum ePriorityType
            Normal
            High
        End Enum

        Public Enum eAddressType
            [To]
            CC
            BCC
        End Enum

        Public Property From As Address
        Public ReadOnly Property [To] As New AddressCollection
        Public ReadOnly Property CC As New AddressCollection
        Friend ReadOnly Property BCC As New AddressCollection
        Public Property Subject As String = String.Empty
        Public Property BodyHTML As String = String.Empty
        Public Property Priority As ePriorityType = ePriorityType.Normal
        Friend ReadOnly Property Attachments As New List(Of String)

        Public Sub New()
        End Sub

        Public Sub New(ByVal _From As Address, ByVal _To As Address, ByVal _Subject As String, ByVal _BodyHTML As String)
            From = _From
            [To].Add(_To)
            Subject = _Subject
            BodyHTML = _BodyHTML
        End Sub

        Public Sub AddressAdd(ByVal _Type As eAddressType, ByVal _Address As Address)
            Select Case _Type
                Case eAddressType.To : [To].Add(_Address)
                Case eAddressType.CC : CC.Add(_Address)
                Case eAddressType.BCC : BCC.Add(_Address)
            End Select
        End Sub

        ''' <summary>Attaches the file at this path when the message is sent.</summary>
        Public Sub AttachAdd(ByVal _Path As String)
            Attachments.Add(_Path)
        End Sub

        Friend Function ToMailMessage() As System.Net.Mail.MailMessage
            Dim oMsg As New System.Net.Mail.MailMessage
            oMsg.From = From.ToMailAddress()
            For Each oAddress As Address In [To]
                oMsg.To.Add(oAddress.ToMailAddress())
            Next
            For Each oAddress As Address In CC
                oMsg.CC.Add(oAddress.ToMailAddress())
            Next
            For Each oAddress As Address In BCC
                oMsg.Bcc.Add(oAddress.ToMailAddress())
            Next
            oMsg.Subject = Subject
            oMsg.SubjectEncoding = System.Text.Encoding.UTF8
            oMsg.Body = BodyHTML
            oMsg.BodyEncoding = New System.Text.UTF8Encoding(False)
            oMsg.IsBodyHtml = True
            oMsg.Priority = If(Priority = ePriorityType.High, System.Net.Mail.MailPriority.High, System.Net.Mail.MailPriority.Normal)
            For Each sPath As String In Attachments
                oMsg.Attachments.Add(New System.Net.Mail.Attachment(sPath))
            Next
            Return oMsg
        End Function
    End Class

    ''' <summary>
    ''' The program's one SMTP sender. Connect checks that the server named by the caller answers and
    ''' keeps its settings; Send delivers a message through it. Failures return False and leave the
    ''' reason in LastErrorString.
    ''' </summary>
    Public Class SMTP

        Private Shared m_Instance As SMTP
        Private Shared ReadOnly m_Lock As New Object

        Private m_Host As String = String.Empty
        Private m_Port As Integer
        Private m_User As String = String.Empty
        Private m_Password As String = String.Empty
        Private m_EnableSSL As Boolean
        Private m_IsConnected As Boolean
        Private m_LastErrorString As String = String.Empty

        Private Sub New()
        End Sub

        Public Shared Function GetInstance() As SMTP
            SyncLock m_Lock
                If m_Instance Is Nothing Then m_Instance = New SMTP
                Return m_Instance
            End SyncLock
        End Function

        Public ReadOnly Property IsConnected As Boolean
            Get
                Return m_IsConnected
            End Get
        End Property

        Public ReadOnly Property LastErrorString As String
            Get
                Return m_LastErrorString
            End Get
        End Property

        ''' <summary>
        ''' Opens a connection to the server to check that it answers (a reply 220), then keeps the
        ''' server, port, credentials and SSL choice for Send.
        ''' </summary>
        Public Function Connect(ByVal _Host As String, ByVal _Port As Integer, ByVal _User As String, ByVal _Password As String, ByVal _EnableSSL As Boolean) As Boolean
            m_IsConnected = False
            m_LastErrorString = String.Empty
            Try
                Using oClient As New System.Net.Sockets.TcpClient
                    Dim oConnect As IAsyncResult = oClient.BeginConnect(_Host, _Port, Nothing, Nothing)
                    If Not oConnect.AsyncWaitHandle.WaitOne(20000) Then
                        m_LastErrorString = String.Format("SMTP server {0}:{1} did not answer.", _Host, _Port)
                        Return False
                    End If
                    oClient.EndConnect(oConnect)
                    If Not _EnableSSL Then
                        oClient.ReceiveTimeout = 20000
                        Using oReader As New System.IO.StreamReader(oClient.GetStream(), System.Text.Encoding.ASCII)
                            Dim sGreeting As String = oReader.ReadLine()
                            If sGreeting Is Nothing OrElse Not sGreeting.StartsWith("220") Then
                                m_LastErrorString = String.Format("SMTP server {0}:{1} refused the connection: {2}", _Host, _Port, sGreeting)
                                Return False
                            End If
                            Dim oWriter As New System.IO.StreamWriter(oClient.GetStream(), System.Text.Encoding.ASCII)
                            oWriter.Write("QUIT" & vbCrLf)
                            oWriter.Flush()
                        End Using
                    End If
                End Using
                m_Host = _Host
                m_Port = _Port
                m_User = If(_User, String.Empty)
                m_Password = If(_Password, String.Empty)
                m_EnableSSL = _EnableSSL
                m_IsConnected = True
                Return True
            Catch ex As Exception
                m_LastErrorString = ex.Message
                Return False
            End Try
        End Function

        Public Sub DisConnect()
            m_IsConnected = False
            m_Host = String.Empty
            m_User = String.Empty
            m_Password = String.Empty
        End Sub

        ''' <summary>
        ''' Sends the message through the connected server; False (with LastErrorString) when not
        ''' connected or when the server refuses it.
        ''' </summary>
        Public Function Send(ByVal _Message As Message) As Boolean
            m_LastErrorString = String.Empty
            If Not m_IsConnected Then
                m_LastErrorString = "SMTP: not connected."
                Return False
            End If
            Try
                Using oClient As New System.Net.Mail.SmtpClient(m_Host, m_Port)
                    oClient.EnableSsl = m_EnableSSL
                    oClient.DeliveryMethod = System.Net.Mail.SmtpDeliveryMethod.Network
                    oClient.Timeout = 60000
                    If m_User.Length > 0 Then
                        oClient.Credentials = New System.Net.NetworkCredential(m_User, m_Password)
                    End If
                    Using oMsg As System.Net.Mail.MailMessage = _Message.ToMailMessage()
                        oClient.Send(oMsg)
                    End Using
                End Using
                Return True
            Catch ex As Exception
                m_LastErrorString = ex.Message
                If ex.InnerException IsNot Nothing Then m_LastErrorString &= " " & ex.InnerException.Message
                Return False
            End Try
        End Function

    End Class

End Namespace
