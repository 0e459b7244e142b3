' Stand-in for the SMS gateway kProxy: its files under $OBRATOR_DATA/kproxy (default ~/.obrator/kproxy).
' customers/<user>.txt and messages/<id>.txt hold Key=Value lines; lastid.txt the last message id given.
Imports System.Globalization
Imports System.IO

Friend Module SmsStore

    Friend ReadOnly Lock As New Object

    ' Message statuses as the client's Dictionary.SmsStatus codes them.
    Friend Const Enqueued As Integer = 0
    Friend Const Sended As Integer = 2
    Friend Const Cancelled As Integer = 3

    ''' <summary>The date written where a message has none (the client's null date).</summary>
    Private ReadOnly NoDate As New Date(2000, 1, 1)

    Friend Class Customer
        Public UserName As String
        Public Password As String
        Public EMail As String
        Public Phone As String
        Public Credit As Integer
        Public NotifyMsg As String = String.Empty
    End Class

    Friend Class Message
        Public Id As Integer
        Public UserName As String
        Public Country As String
        Public Phone As String
        Public Content As String
        Public Reference As String
        Public HardwareId As String
        Public Programmed As Date
        Public EMailNotify As String
        Public NotifyModel As String
        Public NotifyId As Integer = -1
        Public Status As Integer
        Public Sent As Date
        Public EMailNotified As Date
        Public Deleted As Boolean
    End Class

    Private ReadOnly Property Folder(ByVal _sub As String) As String
        Get
            Dim root As String = Environment.GetEnvironmentVariable("OBRATOR_DATA")
            If String.IsNullOrEmpty(root) Then root = Path.Combine(Environment.GetEnvironmentVariable("HOME"), ".obrator")
            Dim dir As String = Path.Combine(Path.Combine(root, "kproxy"), _sub)
            Directory.CreateDirectory(dir)
            Return dir
        End Get
    End Property

    Private Function SafeName(ByVal _name As String) As String
        Dim name As String = If(_name, String.Empty).Trim().ToLowerInvariant()
        For Each c As Char In Path.GetInvalidFileNameChars()
            name = name.Replace(c, "_"c)
        Next
        Return name
    End Function

    Private Function ReadValues(ByVal _path As String) As Dictionary(Of String, String)
        Dim values As New Dictionary(Of String, String)
        For Each line As String In File.ReadAllLines(_path)
            Dim i As Integer = line.IndexOf("="c)
            If i > 0 Then values(line.Substring(0, i)) = line.Substring(i + 1)
        Next
        Return values
    End Function

    Private Sub WriteValues(ByVal _path As String, ByVal _values As Dictionary(Of String, String))
        Dim lines As New List(Of String)
        For Each p As KeyValuePair(Of String, String) In _values
            lines.Add(p.Key & "=" & If(p.Value, String.Empty).Replace(vbCr, "\r").Replace(vbLf, "\n"))
        Next
        File.WriteAllLines(_path, lines.ToArray())
    End Sub

    Private Function GetValue(ByVal _values As Dictionary(Of String, String), ByVal _key As String) As String
        Dim value As String = Nothing
        If _values.TryGetValue(_key, value) Then Return value.Replace("\n", vbLf).Replace("\r", vbCr)
        Return String.Empty
    End Function

    Friend Function FindCustomer(ByVal _userName As String) As Customer
        If String.IsNullOrEmpty(_userName) Then Return Nothing
        Dim path As String = IO.Path.Combine(Folder("customers"), SafeName(_userName) & ".txt")
        If Not File.Exists(path) Then Return Nothing
        Dim v As Dictionary(Of String, String) = ReadValues(path)
        Return New Customer With {.UserName = GetValue(v, "UserName"), .Password = GetValue(v, "Password"),
                                  .EMail = GetValue(v, "EMail"), .Phone = GetValue(v, "Phone"),
                                  .Credit = Integer.Parse(GetValue(v, "Credit")), .NotifyMsg = GetValue(v, "NotifyMsg")}
    End Function

    Friend Function AllCustomers() As List(Of Customer)
        Dim result As New List(Of Customer)
        For Each f As String In Directory.GetFiles(Folder("customers"), "*.txt")
            result.Add(FindCustomer(ReadValues(f)("UserName")))
        Next
        Return result
    End Function

    ''' <summary>The customer when the user name and password match; Nothing otherwise.</summary>
    Friend Function Authenticate(ByVal _userName As String, ByVal _password As String) As Customer
        Dim c As Customer = FindCustomer(_userName)
        If c Is Nothing OrElse c.Password <> _password Then Return Nothing
        Return c
    End Function

    Friend Sub SaveCustomer(ByVal _c As Customer)
        Dim v As New Dictionary(Of String, String)
        v("UserName") = _c.UserName : v("Password") = _c.Password : v("EMail") = _c.EMail : v("Phone") = _c.Phone
        v("Credit") = _c.Credit.ToString() : v("NotifyMsg") = _c.NotifyMsg
        WriteValues(Path.Combine(Folder("customers"), SafeName(_c.UserName) & ".txt"), v)
    End Sub

    Friend Function NextId() As Integer
        Dim path As String = IO.Path.Combine(Folder(String.Empty), "lastid.txt")
        Dim id As Integer = 0
        If File.Exists(path) Then id = Integer.Parse(File.ReadAllText(path).Trim())
        id += 1
        File.WriteAllText(path, id.ToString())
        Return id
    End Function

    Friend Function FindMessage(ByVal _id As Integer) As Message
        Dim path As String = IO.Path.Combine(Folder("messages"), _id & ".txt")
        If Not File.Exists(path) Then Return Nothing
        Dim v As Dictionary(Of String, String) = ReadValues(path)
        Return New Message With {.Id = _id, .UserName = GetValue(v, "UserName"), .Country = GetValue(v, "Country"),
                                 .Phone = GetValue(v, "Phone"), .Content = GetValue(v, "Content"),
                                 .Reference = GetValue(v, "Reference"), .HardwareId = GetValue(v, "HardwareId"),
                                 .Programmed = ParseDate(GetValue(v, "Programmed")), .EMailNotify = GetValue(v, "EMailNotify"),
                                 .NotifyModel = GetValue(v, "NotifyModel"), .NotifyId = Integer.Parse(GetValue(v, "NotifyId")),
                                 .Status = Integer.Parse(GetValue(v, "Status")), .Sent = ParseDate(GetValue(v, "Sent")),
                                 .EMailNotified = ParseDate(GetValue(v, "EMailNotified")), .Deleted = GetValue(v, "Deleted") = "1"}
    End Function

    Friend Sub SaveMessage(ByVal _m As Message)
        Dim v As New Dictionary(Of String, String)
        v("UserName") = _m.UserName : v("Country") = _m.Country : v("Phone") = _m.Phone : v("Content") = _m.Content
        v("Reference") = _m.Reference : v("HardwareId") = _m.HardwareId : v("Programmed") = FormatDate(_m.Programmed)
        v("EMailNotify") = _m.EMailNotify : v("NotifyModel") = _m.NotifyModel : v("NotifyId") = _m.NotifyId.ToString()
        v("Status") = _m.Status.ToString() : v("Sent") = FormatDate(_m.Sent) : v("EMailNotified") = FormatDate(_m.EMailNotified)
        v("Deleted") = If(_m.Deleted, "1", "0")
        WriteValues(Path.Combine(Folder("messages"), _m.Id & ".txt"), v)
    End Sub

    ''' <summary>
    ''' A queued message whose programmed date has passed counts as sent then; its delivery notice goes with it, and
    ''' the e-mail notice is mailed to the address given.
    ''' </summary>
    Friend Sub Deliver(ByVal _m As Message)
        If _m.Status <> Enqueued OrElse _m.Programmed > Date.Now Then Return
        _m.Status = Sended
        _m.Sent = If(_m.Programmed > NoDate, _m.Programmed, Date.Now)
        If Not String.IsNullOrEmpty(_m.EMailNotify) Then
            Try
                Mail(_m.EMailNotify, "SMS " & _m.Id & " sent", "The SMS to " & _m.Phone & " was sent on " & FormatDate(_m.Sent) & "." & vbCrLf & _m.Content)
                _m.EMailNotified = Date.Now
            Catch ex As Exception
            End Try
        End If
        SaveMessage(_m)
        If _m.NotifyId > 0 Then
            Dim n As Message = FindMessage(_m.NotifyId)
            If n IsNot Nothing AndAlso n.Status = Enqueued Then
                n.Status = Sended
                n.Sent = _m.Sent
                SaveMessage(n)
            End If
        End If
    End Sub

    ''' <summary>Sends a mail through the SMTP server on localhost (port OBRATOR_SMTP_PORT, default 2525).</summary>
    Friend Sub Mail(ByVal _to As String, ByVal _subject As String, ByVal _body As String)
        Dim port As Integer = 2525
        Integer.TryParse(Environment.GetEnvironmentVariable("OBRATOR_SMTP_PORT"), port)
        If port = 0 Then port = 2525
        Using client As New Net.Mail.SmtpClient("localhost", port)
            client.Send("sms-gateway@localhost", _to, _subject, _body)
        End Using
    End Sub

    Friend Function ParseDate(ByVal _text As String) As Date
        Dim d As Date
        If Date.TryParse(_text, CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return d
        Return NoDate
    End Function

    Friend Function FormatDate(ByVal _d As Date) As String
        If _d < NoDate Then _d = NoDate
        Return _d.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
    End Function

    Friend Function FromHex(ByVal _hex As String) As String
        If String.IsNullOrEmpty(_hex) Then Return String.Empty
        Dim bytes(_hex.Length \ 2 - 1) As Byte
        For i As Integer = 0 To bytes.Length - 1
            bytes(i) = Byte.Parse(_hex.Substring(i * 2, 2), NumberStyles.AllowHexSpecifier)
        Next
        Return Text.Encoding.UTF8.GetString(bytes)
    End Function

End Module
