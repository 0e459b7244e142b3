' Collects a support incident (description, contact person, email, phone, optional subject and
' attached files) and emails it through SupportEmailNotification. Picked file paths are kept in
' m_archivosAdjuntos and shown in listFiles, and the two are added to and cleared together. On
' send, pCheckDades validates the required fields first; only then is the body assembled, the
' customer and hardware names looked up, the mail sent with the SMTP settings, and the form
' closed.
Option Compare Text
Public Class frmEnviarIncidencia

    ''' <summary>
    ''' Holds full paths from every add; repeated picks of the same file are kept as duplicates, and
    ''' removal is all-or-nothing.
    ''' </summary>
    Private m_archivosAdjuntos As New ArrayList

    Public Sub New()
        InitializeComponent()
        DefineScreen()
    End Sub

    Private Sub frmEnviarIncidencia_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Runs DefineScreen again after the constructor did; the list is still empty here, so
        ' disabling the erase button stays consistent.
        DefineScreen()
    End Sub

#Region " Screen Methods "

    Private Sub DefineScreen()
        Estil.Form(Me, Estil.eWindowState.Sizable)
        Estil.Look(DefaultLookAndFeel1)

        btnEraseFiles.Enabled = False
        ' Gives the file list the form's background colour.
        listFiles.BackColor = BackColor

    End Sub

#End Region

    Private Sub btnAddFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddFiles.Click

        OpenFileDialog.Filter = My.Resources.ObratorLocal.FilesAll + " (*.*)|*.*"
        OpenFileDialog.Multiselect = True

        If OpenFileDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            ' Paths go into the attachment list and the visible list in the same order, so both
            ' show the same files.
            m_archivosAdjuntos.AddRange(OpenFileDialog.FileNames)

            For i As Integer = 0 To OpenFileDialog.FileNames.GetLength(0) - 1
                Dim lvItem As New ListViewItem()
                lvItem.Text = OpenFileDialog.FileNames(i)

                listFiles.Items.Add(OpenFileDialog.FileNames(i))
                ' Erasing becomes possible once at least one file is listed.
                btnEraseFiles.Enabled = True
            Next

        End If

    End Sub

    Private Sub btnEraseFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEraseFiles.Click
        listFiles.Items.Clear()
        m_archivosAdjuntos.Clear()
        btnEraseFiles.Enabled = False
    End Sub

    ''' <summary>
    ''' Checks description, then contact person, then email, and stops at the first empty one; the
    ''' ByRef outputs are set only on failure. Only emptiness is tested, so a single space passes.
    ''' </summary>
    Private Function pCheckDades(ByRef _cmpError As Control, ByRef _msgError As String) As Boolean

        ' Check Description
        If String.IsNullOrEmpty(xBody.Text) Then
            _cmpError = xBody
            _msgError = My.Resources.resEnviarIncidencia.badInputDescription
            Return False
        End If

        ' Check Contact Person
        If String.IsNullOrEmpty(xPerson.Text) Then
            _cmpError = xPerson
            _msgError = My.Resources.resEnviarIncidencia.badInputContactPerson
            Return False
        End If

        ' Check Contact Email
        If String.IsNullOrEmpty(xEmail.Text) Then
            _cmpError = xEmail
            _msgError = My.Resources.resEnviarIncidencia.badInputContactEmail
            Return False
        End If

        Return True
    End Function

    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click

        Dim _msgError As String = String.Empty
        Dim _cmpError As Control = Nothing

        ' Check data
        If Not pCheckDades(_cmpError, _msgError) Then
            ' _cmpError is always set when pCheckDades returns False, so Focus has a target.
            _cmpError.Focus()                            'Focus al camp en error
            MsgBox(_msgError, vbCritical Or vbOKOnly)    'Error
            Exit Sub
        End If

        ' Proceed with sending the email
        Me.Cursor = Cursors.WaitCursor

        ' Merging the fields, together in a multiline
        Dim mensaje As String = ""
        ' Builds the body as the description, a blank line, then person, email and phone on
        ' separate lines. Validation guarantees the first three are filled, so in practice only an
        ' empty phone gets its resource placeholder.
        mensaje &= IIf(String.IsNullOrEmpty(xBody.Text.ToString), My.Resources.resEnviarIncidencia.SinCuerpoMensaje, xBody.Text.ToString)
        mensaje += vbNewLine + vbNewLine
        mensaje &= IIf(String.IsNullOrEmpty(xPerson.Text.ToString), My.Resources.resEnviarIncidencia.SinContactoEspecifico, xPerson.Text.ToString)
        mensaje += vbNewLine
        mensaje &= IIf(String.IsNullOrEmpty(xEmail.Text.ToString), My.Resources.resEnviarIncidencia.SinEmailContacto, xEmail.Text.ToString)
        mensaje += vbNewLine
        mensaje &= IIf(String.IsNullOrEmpty(xPhone.Text.ToString), My.Resources.resEnviarIncidencia.SinTelefonoContacto, xPhone.Text.ToString)

        'Send the email Notification
        Dim _mailTo As String = My.Settings.Incidencia_To
        Dim _mailFrom As String = My.Settings.Incidencia_From
        ' Both names are looked up by the stored hardware id before the mail is built.
        Dim _customerName As String = WebComm.getCustomerName(My.Settings.HardwareId)
        Dim _hardwareName As String = WebComm.getHardwareName(My.Settings.HardwareId)
        Dim _hardwareId As String = My.Settings.HardwareId
        Dim _softwareVersion As String = System.Windows.Forms.Application.ProductVersion
        Dim _body As String = mensaje
        ' An empty subject falls back to a resource default.
        Dim _subject As String = IIf(String.IsNullOrEmpty(xSubject.Text.ToString), My.Resources.resEnviarIncidencia.IncidenciaObrator, xSubject.Text.ToString)

        Dim sen As New SupportEmailNotification(_mailTo, _mailFrom, _customerName, _hardwareName, _hardwareId, _softwareVersion, _body, _subject, m_archivosAdjuntos)

        sen.Send(My.Settings.Incidencia_SMTP, My.Settings.Incidencia_Port, My.Settings.Incidencia_EnableSSL, My.Resources.resEnviarIncidencia.mailSent, My.Resources.ObratorLocal.MensajeExcepcionIncorrecto)

        ' Runs only after Send returns.
        Me.Cursor = Cursors.Default
        Me.Close()

    End Sub

End Class
