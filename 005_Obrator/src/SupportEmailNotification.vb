Option Strict On
Option Explicit On 
Imports Ixtavex.Common.Mail

''' <summary>
''' Builds one mail message in the constructor and sends it through the shared SMTP instance. There
''' are two layouts: an integration log with normal priority and a recipient list that can hold
''' several addresses, and an incident report with high priority, a fixed copy address and optional
''' attachments.
''' </summary>
Public Class SupportEmailNotification
    ''' <summary>
    ''' Kept public so that a caller can read BodyHTML before sending; Util shows it in a preview
    ''' dialog and sends only if the user accepts.
    ''' </summary>
    Public msg As Message
    ''' <summary>
    ''' Stays empty until Send manages to connect, and is then overwritten with the SMTP instance's
    ''' LastErrorString from that attempt; a failed connect leaves the previous value in place.
    ''' </summary>
    Private m_LastError As String = String.Empty
    Private toAdress As Address
    Private fromAdress As Address
    Private customerName As String = String.Empty
    Private hardwareName As String = String.Empty
    Private text As String = String.Empty

    Public ReadOnly Property LastError() As String
        Get
            Return Me.m_LastError
        End Get
    End Property

    ''' <summary>
    ''' Builds the integration-log message. Recipients are split on ';' with empty entries dropped,
    ''' so "a@x;b@y;" yields a@x as the main address and b@y as an extra one.
    ''' </summary>
    Public Sub New(ByVal p_toAdress As String, ByVal p_fromAdress As String, ByVal p_customerName As String, ByVal p_bodyText As String)
        Me.msg = New Message()

        'Separamos por punto y coma y hacemos copia a esas direcciones
        Dim str() As String = p_toAdress.Split(New Char() {";"c}, StringSplitOptions.RemoveEmptyEntries)
        Dim toAdressAdditional As List(Of Address)
        toAdressAdditional = New List(Of Address)
        ' With one entry, that entry is used. With none the raw argument is used as it is, so ";"
        ' or "" becomes a single Address built from that text.
        If (str Is Nothing OrElse str.Length <= 1) Then
            Me.toAdress = New Address(If(str IsNot Nothing AndAlso str.Length = 1, str(0), p_toAdress))
        Else
            Me.toAdress = New Address(str(0))
            'primera posicion a toAdress resto a toAdressAdditional
            If str.Length > 1 Then
                For x As Integer = 1 To str.Length - 1
                    toAdressAdditional.Add(New Address(str(x)))
                Next
            End If
        End If


        Me.fromAdress = New Address(p_fromAdress)
        Me.customerName = p_customerName
        ' Carriage returns become <br> so line breaks survive in HTML. A CRLF pair becomes "<br>"
        ' followed by a line feed. The body is not escaped, so a caller can embed markup, as Util
        ' does with " <br><br> ".
        Me.text = p_bodyText.Replace(vbCr, "<br>")

        'Añadimos las direcciones
        Me.msg.To.Add(Me.toAdress)

        Dim additionalAddress As Address
        For Each additionalAddress In toAdressAdditional
            Me.msg.To.Add(additionalAddress)
        Next

        Me.msg.From = Me.fromAdress
        Me.msg.Subject = "Log Integración Automática: " & Now.ToString("dd/MM/yyyy HH:mm")
        Me.msg.BodyHTML = "<font face='Courier New'><b>Datos Empresa:</b><br>"
        ' The customer name goes through HtmlText so characters such as & and < appear literally
        ' in the mail.
        Me.msg.BodyHTML &= "Empresa: " & HtmlText(Me.customerName) & "<br><br>"
        Me.msg.BodyHTML &= "<b>Detalle de la integración:</b><br>"
        Me.msg.BodyHTML &= Me.text & "</font>"
        Me.msg.Priority = Message.ePriorityType.Normal
    End Sub


    ''' <summary>
    ''' Delegates with an empty ArrayList, so the attachment loop adds nothing.
    ''' </summary>
    Public Sub New(ByVal p_toAdress As String, ByVal p_fromAdress As String, ByVal p_customerName As String, ByVal p_hardwareName As String, ByVal p_hardwareId As String, ByVal p_productVersion As String, ByVal p_bodyText As String, ByVal p_subjectText As String)
        Me.New(p_toAdress, p_fromAdress, p_customerName, p_hardwareName, p_hardwareId, p_productVersion, p_bodyText, p_subjectText, New ArrayList)
    End Sub

    ''' <summary>
    ''' Builds the incident-report message. Unlike the first constructor, the recipient string is
    ''' used as a single Address without splitting. The date line uses Now's default conversion to
    ''' string, so its format follows the current culture.
    ''' </summary>
    Public Sub New(ByVal p_toAdress As String, ByVal p_fromAdress As String, ByVal p_customerName As String, ByVal p_hardwareName As String, ByVal p_hardwareId As String, ByVal p_productVersion As String, ByVal p_bodyText As String, ByVal p_subjectText As String, ByVal p_archivosAdjuntos As ArrayList)
        Me.msg = New Message()
        Me.toAdress = New Address(p_toAdress)
        Me.fromAdress = New Address(p_fromAdress)
        Me.customerName = p_customerName
        Me.hardwareName = p_hardwareName
        Me.text = p_bodyText.Replace(vbCr, "<br>")

        'Añadimos las direcciones
        Me.msg.To.Add(Me.toAdress)
        ' Every incident report is also copied to this fixed support mailbox.
        Me.msg.CC.Add("support@helpdesk.example")
        Me.msg.From = Me.fromAdress
        Me.msg.Subject = "Incidencia: " & p_subjectText
        Me.msg.BodyHTML = "<font face='Courier New'><b>Datos Empresa:</b><br>"
        Me.msg.BodyHTML &= "Empresa: " & HtmlText(Me.customerName) & "<br>"
        Me.msg.BodyHTML &= "Ordenador: " & Me.hardwareName & "<br>"
        Me.msg.BodyHTML &= "Hardware Id: " & p_hardwareId & "<br>"
        Me.msg.BodyHTML &= "Versión programa: " & p_productVersion & "<br><br>"

        Me.msg.BodyHTML &= "<b>Fecha Envío:</b><br>"
        Me.msg.BodyHTML &= Now & "<br><br>"

        Me.msg.BodyHTML &= "<b>Descripción Incidencia:</b><br>"
        Me.msg.BodyHTML &= Me.text & "</font>"

        'cargar archivos adjuntos
        Dim n As Integer = 0
        ' Each list entry is converted with CStr and handed to AttachAdd as a file name. A Nothing
        ' list fails here on Count.
        For n = 0 To p_archivosAdjuntos.Count - 1
            Me.msg.AttachAdd(CStr(p_archivosAdjuntos.Item(n)))
        Next

        Me.msg.Priority = Message.ePriorityType.High
    End Sub

    ''' <summary>
    ''' Passes two empty texts, so the overload below shows no dialog.
    ''' </summary>
    Public Function Send(ByVal Incidencia_SMTP As String, ByVal Incidencia_Port As Integer, ByVal Incidencia_EnableSSL As Boolean) As Boolean
        Return Me.Send(Incidencia_SMTP, Incidencia_Port, Incidencia_EnableSSL, String.Empty, String.Empty)
    End Function

    ''' <summary>
    ''' Connect, Send, reading LastErrorString and DisConnect all go through the same GetInstance
    ''' singleton. The error is read before disconnecting. If Connect returns False, nothing is sent
    ''' and the result is False.
    ''' </summary>
    Public Function Send(ByVal Incidencia_SMTP As String, ByVal Incidencia_Port As Integer, ByVal Incidencia_EnableSSL As Boolean, ByVal messageOk As String, ByVal messageNotOk As String) As Boolean
        Dim res As Boolean = False
        If Ixtavex.Common.Mail.SMTP.GetInstance().Connect(Incidencia_SMTP, Incidencia_Port, "<SMTP_USER>", "<SMTP_PASSWORD>", Incidencia_EnableSSL) Then
            res = Ixtavex.Common.Mail.SMTP.GetInstance().Send(Me.msg)
            Me.m_LastError = Ixtavex.Common.Mail.SMTP.GetInstance().LastErrorString
            Ixtavex.Common.Mail.SMTP.GetInstance().DisConnect()
        End If
        ' A dialog appears when at least one text is given. If only messageOk is set and sending
        ' fails, an empty message box is shown.
        If Not String.IsNullOrEmpty(messageOk) OrElse Not String.IsNullOrEmpty(messageNotOk) Then
            If res Then
                MsgBox(messageOk, MsgBoxStyle.Information)
            Else
                MsgBox(messageNotOk, MsgBoxStyle.Information)
            End If
        End If
        Return res
    End Function

    ''' <summary>
    ''' '&amp;' is replaced first so the entities added by the later replacements are not encoded
    ''' twice: "a&lt;b&amp;c" becomes "a&amp;lt;b&amp;amp;c". Nothing yields an empty string.
    ''' </summary>
    Private Shared Function HtmlText(ByVal s As String) As String
        If s Is Nothing Then Return String.Empty
        Return s.Replace("&", "&amp;").Replace("<", "&lt;").Replace(">", "&gt;").Replace("""", "&quot;")
    End Function

End Class
