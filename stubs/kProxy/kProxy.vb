' Stand-in for the SMS gateway kProxy (the 12 methods 001_DigitalData Dominio/SMS.VB calls through wsSMS.kProxy),
' hosted on localhost:49840 (scripts/servers.sh). Document/literal SOAP, namespace http://tempuri.org/. It keeps
' customers, their notify templates and the messages sent, with their statuses, in files under
' $OBRATOR_DATA/kproxy (default ~/.obrator/kproxy). Replies are the texts SmsResponseStatus.vb reads ("ok", "ko",
' "no valid customer", "no valid quote", "out of service") or the value asked for. It is a billing service: a new
' customer has credit 0, so SendSMS refuses for want of credit ("no valid quote"); only SetCredit, called by a test,
' gives credit. No phone network is here: a message counts as sent when its programmed date has passed.
Imports System.Web.Services

<WebService(Namespace:="http://tempuri.org/")>
<WebServiceBinding(Name:="kProxySoap", [Namespace]:="http://tempuri.org/")>
Public Class kProxy
    Inherits WebService

    Private Const NoValidCustomer As String = "no valid customer"
    Private Const NoValidQuote As String = "no valid quote"

    <WebMethod()>
    Public Function CreateCustomer(ByVal user As String, ByVal pwd As String, ByVal email As String, ByVal phone As String, ByVal cookie As String) As String
        If String.IsNullOrEmpty(user) OrElse String.IsNullOrEmpty(pwd) Then Return "ko"
        SyncLock SmsStore.Lock
            If SmsStore.FindCustomer(user) IsNot Nothing Then Return "user name already exists"
            Dim c As New SmsStore.Customer With {.UserName = user, .Password = pwd, .EMail = email, .Phone = phone, .Credit = 0}
            SmsStore.SaveCustomer(c)
        End SyncLock
        Return "ok"
    End Function

    <WebMethod()>
    Public Function IsValidUser(ByVal user As String, ByVal pwd As String, ByVal cookie As String) As String
        If SmsStore.Authenticate(user, pwd) Is Nothing Then Return NoValidCustomer
        Return "ok"
    End Function

    <WebMethod()>
    Public Function ExistUserValues(ByVal user As String, ByVal email As String, ByVal cookie As String) As String
        For Each c As SmsStore.Customer In SmsStore.AllCustomers()
            If String.Equals(c.UserName, user, StringComparison.OrdinalIgnoreCase) Then Return "true"
            If Not String.IsNullOrEmpty(email) AndAlso String.Equals(c.EMail, email, StringComparison.OrdinalIgnoreCase) Then Return "true"
        Next
        Return "false"
    End Function

    ''' <summary>Mails the credentials of the customer found by user name, else by e-mail ("ko" when none), to the address kept for them, through the SMTP server on localhost.</summary>
    <WebMethod()>
    Public Function SendCredentials(ByVal user As String, ByVal email As String, ByVal cookie As String) As String
        Dim c As SmsStore.Customer = SmsStore.FindCustomer(user)
        If c Is Nothing AndAlso Not String.IsNullOrEmpty(email) Then c = SmsStore.AllCustomers().Find(Function(x) String.Equals(x.EMail, email, StringComparison.OrdinalIgnoreCase))
        If c Is Nothing Then Return "ko"
        Try
            SmsStore.Mail(c.EMail, "SMS gateway credentials", "User: " & c.UserName & vbCrLf & "Password: " & c.Password)
        Catch ex As Exception
            Return "out of service"
        End Try
        Return "ok"
    End Function

    <WebMethod()>
    Public Function CustomerCredit(ByVal user As String, ByVal pwd As String, ByVal cookie As String) As String
        Dim c As SmsStore.Customer = SmsStore.Authenticate(user, pwd)
        If c Is Nothing Then Return NoValidCustomer
        Return c.Credit.ToString()
    End Function

    ''' <summary>Test hook: sets a customer's credit. The program never calls it; the billing answers unpaid otherwise.</summary>
    <WebMethod()>
    Public Function SetCredit(ByVal user As String, ByVal credit As Integer) As String
        SyncLock SmsStore.Lock
            Dim c As SmsStore.Customer = SmsStore.FindCustomer(user)
            If c Is Nothing Then Return NoValidCustomer
            c.Credit = credit
            SmsStore.SaveCustomer(c)
        End SyncLock
        Return "ok"
    End Function

    ''' <summary>The notify template, kept as sent (hexadecimal text).</summary>
    <WebMethod()>
    Public Function ChangeNotifyMsg(ByVal user As String, ByVal pwd As String, ByVal hexContent As String, ByVal cookie As String) As String
        SyncLock SmsStore.Lock
            Dim c As SmsStore.Customer = SmsStore.Authenticate(user, pwd)
            If c Is Nothing Then Return NoValidCustomer
            c.NotifyMsg = If(hexContent, String.Empty).Trim()
            SmsStore.SaveCustomer(c)
        End SyncLock
        Return "ok"
    End Function

    <WebMethod()>
    Public Function NotifyMsg(ByVal user As String, ByVal pwd As String, ByVal cookie As String) As String
        Dim c As SmsStore.Customer = SmsStore.Authenticate(user, pwd)
        If c Is Nothing Then Return NoValidCustomer
        Return c.NotifyMsg
    End Function

    ''' <summary>
    ''' Queues a message and answers its id. Each message costs one credit (and one more for the delivery notice to
    ''' notifyPhone); without credit the answer is "no valid quote".
    ''' </summary>
    <WebMethod()>
    Public Function SendSMS(ByVal user As String, ByVal pwd As String, ByVal appId As String, ByVal countryCode As String,
                            ByVal phone As String, ByVal content As String, ByVal msgRef As String, ByVal hardwareId As String,
                            ByVal dateProgramed As String, ByVal notifyPhone As String, ByVal emailNotify As String,
                            ByVal notifyModelCode As String, ByVal cookie As String) As String
        SyncLock SmsStore.Lock
            Dim c As SmsStore.Customer = SmsStore.Authenticate(user, pwd)
            If c Is Nothing Then Return NoValidCustomer
            If String.IsNullOrEmpty(phone) Then Return "ko"
            Dim cost As Integer = If(String.IsNullOrEmpty(notifyPhone), 1, 2)
            If c.Credit < cost Then Return NoValidQuote
            c.Credit -= cost
            SmsStore.SaveCustomer(c)

            Dim m As New SmsStore.Message With {.Id = SmsStore.NextId(), .UserName = c.UserName, .Country = countryCode,
                                                .Phone = phone, .Content = content, .Reference = msgRef,
                                                .HardwareId = hardwareId, .Programmed = SmsStore.ParseDate(dateProgramed),
                                                .EMailNotify = emailNotify, .NotifyModel = notifyModelCode, .Status = SmsStore.Enqueued}
            If Not String.IsNullOrEmpty(notifyPhone) Then
                Dim n As New SmsStore.Message With {.Id = SmsStore.NextId(), .UserName = c.UserName, .Phone = notifyPhone,
                                                    .Content = SmsStore.FromHex(c.NotifyMsg), .Reference = msgRef,
                                                    .HardwareId = hardwareId, .Programmed = m.Programmed, .Status = SmsStore.Enqueued}
                SmsStore.SaveMessage(n)
                m.NotifyId = n.Id
            End If
            SmsStore.SaveMessage(m)
            Return m.Id.ToString()
        End SyncLock
    End Function

    ''' <summary>
    ''' "id,status,notify id,e-mail notice date,send date" for each of the customer's messages among the ids given
    ''' (separated by '.'), joined by ';'.
    ''' </summary>
    <WebMethod()>
    Public Function LoadSmsStatusCodeById(ByVal user As String, ByVal pwd As String, ByVal idsDotSeparated As String, ByVal cookieOrIds As String) As String
        SyncLock SmsStore.Lock
            Dim c As SmsStore.Customer = SmsStore.Authenticate(user, pwd)
            If c Is Nothing Then Return NoValidCustomer
            Dim parts As New List(Of String)
            For Each idText As String In If(idsDotSeparated, String.Empty).Split("."c)
                Dim id As Integer
                If Not Integer.TryParse(idText.Trim(), id) Then Continue For
                Dim m As SmsStore.Message = SmsStore.FindMessage(id)
                If m Is Nothing OrElse m.UserName <> c.UserName Then Continue For
                SmsStore.Deliver(m)
                parts.Add(String.Join(",", New String() {m.Id.ToString(), m.Status.ToString(), m.NotifyId.ToString(),
                                                        SmsStore.FormatDate(m.EMailNotified), SmsStore.FormatDate(m.Sent)}))
            Next
            Return String.Join(";", parts.ToArray())
        End SyncLock
    End Function

    ''' <summary>Cancels a message still queued and gives its credit back.</summary>
    <WebMethod()>
    Public Function CancelSMS(ByVal user As String, ByVal pwd As String, ByVal avisoId As String, ByVal cookie As String) As String
        SyncLock SmsStore.Lock
            Dim c As SmsStore.Customer = SmsStore.Authenticate(user, pwd)
            If c Is Nothing Then Return NoValidCustomer
            Dim smsId As Integer
            If Not Integer.TryParse(avisoId, smsId) Then Return "ko"
            Dim m As SmsStore.Message = SmsStore.FindMessage(smsId)
            If m Is Nothing OrElse m.UserName <> c.UserName Then Return "ko"
            SmsStore.Deliver(m)
            If m.Status <> SmsStore.Enqueued Then Return "ko"
            m.Status = SmsStore.Cancelled
            SmsStore.SaveMessage(m)
            c.Credit += 1
            If m.NotifyId > 0 Then
                Dim n As SmsStore.Message = SmsStore.FindMessage(m.NotifyId)
                If n IsNot Nothing AndAlso n.Status = SmsStore.Enqueued Then
                    n.Status = SmsStore.Cancelled
                    SmsStore.SaveMessage(n)
                    c.Credit += 1
                End If
            End If
            SmsStore.SaveCustomer(c)
        End SyncLock
        Return "ok"
    End Function

    <WebMethod()>
    Public Function MarkToDelete(ByVal user As String, ByVal pwd As String, ByVal smsId As String, ByVal cookie As String) As String
        SyncLock SmsStore.Lock
            Dim c As SmsStore.Customer = SmsStore.Authenticate(user, pwd)
            If c Is Nothing Then Return NoValidCustomer
            Dim id As Integer
            If Not Integer.TryParse(smsId, id) Then Return "ko"
            Dim m As SmsStore.Message = SmsStore.FindMessage(id)
            If m Is Nothing OrElse m.UserName <> c.UserName Then Return "ko"
            m.Deleted = True
            SmsStore.SaveMessage(m)
        End SyncLock
        Return "ok"
    End Function

    ''' <summary>The page where credit would be bought; here a page saying none can be.</summary>
    <WebMethod()>
    Public Function GetUrlPayPal(ByVal user As String, ByVal pwd As String, ByVal cookie As String) As String
        If SmsStore.Authenticate(user, pwd) Is Nothing Then Return NoValidCustomer
        Return "http://" & Context.Request.Url.Authority & "/Pay.htm"
    End Function

End Class
