Option Compare Text
Option Strict On
Option Explicit On
Imports DevExpress.XtraEditors

Public Class Util

    ''' <summary>
    ''' The values are NEW = 0, EDIT = 1 and READONLY = 2.
    ''' </summary>
    Public Enum FormOperation
        [NEW] = 0
        EDIT
        [READONLY]
    End Enum

    ''' <summary>
    ''' The form argument is used only for its type name: a fresh instance of that type is created
    ''' by reflection, shown modally and then disposed. Any failure not handled inside ends up in
    ''' the outer Catch as a critical status message.
    ''' </summary>
    Friend Shared Sub carregaOpcio(ByVal form As Object)
        Try
            Dim ci As System.Reflection.ConstructorInfo
            Dim obj As Object
            Dim tp As Type

            ' Without a database connection, only the four forms listed below may open. Any other
            ' form prompts the user to configure the database, behind the parameters password, and
            ' then returns without opening the form that was asked for. Because of Option Compare
            ' Text, these name comparisons ignore case.
            If Not App.GetInstance().IsDBConnected Then
                'compruebo si es alguno de estos formularios
                If form.GetType().ToString = "Obrator.frmParametrosGenerales" Then
                ElseIf form.GetType().ToString = "Obrator.frmGestorLicencias" Then
                ElseIf form.GetType().ToString = "Obrator.frmEnviarIncidencia" Then
                ElseIf form.GetType().ToString = "Obrator.frmHistorialVersiones" Then
                Else
                    If MessageBox.Show(My.Resources.IniciLocal.DBnotConnected_linia1 & ControlChars.CrLf & My.Resources.IniciLocal.DBnotConnected_linia2, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        If IsPasswordParOK() Then
                            Dim frm As New frmParametrosGenerales
                            frm.LinkToBasedeDades()
                            frm.ShowDialog()
                            ' After the settings dialog closes, the status bar is refreshed with
                            ' the new connection state and the SMS credit.
                            Util.comprobarBDiSmsSaldo()
                        End If
                    End If
                    Exit Sub
                End If
            End If

            ' Automatic integration is paused while the modal form is open. The Finally restarts
            ' it even on the Exit Sub paths inside. The early return above happens before Parar,
            ' so it needs no restart.
            autoIntegrar.Parar()
            Try
                statusInfo.Clear()
                tp = getFormType(form.GetType().ToString)
                If tp Is Nothing Then
                    statusInfo.doRefresh(statusInfo.typeMessage.Critical, My.Resources.IniciLocal.FormGoError & " " & form.GetType().ToString())
                    Exit Sub
                Else
                    ' Get the constructor of the dynamically loaded object and invoke it.
                    Dim types(-1) As Type
                    ' An empty Type array selects the public parameterless constructor. If the
                    ' type has none, ci is Nothing and Invoke throws, which the outer Catch
                    ' reports as FormGoError after Finally has run.
                    ci = tp.GetConstructor(types)
                    obj = ci.Invoke(Nothing)
                    If obj Is Nothing Then
                        statusInfo.doRefresh(statusInfo.typeMessage.Critical, My.Resources.IniciLocal.FormGoError & " " & form.GetType().ToString())
                        Exit Sub
                    Else
                        Try
                            ' A failed cast to XtraForm, or any exception raised while the form
                            ' runs, lands in the inner Catch. It is reported as FormDoError and
                            ' offered as an incident email.
                            Dim frm As XtraForm = CType(obj, XtraForm)
                            frm.ShowDialog()
                            frm.Dispose()
                        Catch ex As Exception
                            statusInfo.doRefresh(statusInfo.typeMessage.Critical, My.Resources.IniciLocal.FormDoError & " " & form.GetType().ToString() & " (" & ex.Message & ")")
                            ' The customer and hardware names come from the web service and can be
                            ' the "$COMMERR$" marker when the service is unreachable.
                            Dim fEmail As New SupportEmailNotification(My.Settings.Incidencia_To, My.Settings.Incidencia_From, WebComm.getCustomerName(My.Settings.HardwareId), WebComm.getHardwareName(My.Settings.HardwareId), My.Settings.HardwareId, Application.ProductVersion, ex.Message & " <br><br> " & ex.StackTrace, "Program Error")
                            Dim fEmailErrorAplicacion As New frmMailErrorAplicacion(fEmail.msg.BodyHTML)
                            ' The preview's DialogResult is cast to MsgBoxResult, which works
                            ' because DialogResult.OK and MsgBoxResult.Ok share the value 1. The
                            ' mail is sent only on OK.
                            Dim result As MsgBoxResult = CType(fEmailErrorAplicacion.ShowDialog(), MsgBoxResult)
                            If result = MsgBoxResult.Ok Then
                                fEmail.Send(My.Settings.Incidencia_SMTP, My.Settings.Incidencia_Port, My.Settings.Incidencia_EnableSSL, My.Resources.ObratorLocal.MensajeExcepcion, My.Resources.ObratorLocal.MensajeExcepcionIncorrecto)
                            End If
                        End Try
                    End If
                End If
            Finally
                autoIntegrar.Iniciar()
            End Try

        Catch ex As Exception
            statusInfo.doRefresh(statusInfo.typeMessage.Critical, My.Resources.IniciLocal.FormGoError & " (" & ex.Message & ")")
        End Try
    End Sub

#Region "METODOS STATIC CONTROLS"

    ''' <summary>
    ''' Expects an item to be selected, since SelectedIndex is used directly as the index into
    ''' Items.
    ''' </summary>
    Public Shared Function GetValueFromRadioGroup(ByVal _radioGroup As RadioGroup) As Object
        Return _radioGroup.Properties.Items(_radioGroup.SelectedIndex).Value
    End Function

    ''' <summary>
    ''' CInt throws InvalidCastException if the item's Value cannot be converted to a number.
    ''' </summary>
    Public Shared Function GetIntegerValueFromRadioGroup(ByVal _radioGroup As RadioGroup) As Integer
        Return CInt(GetValueFromRadioGroup(_radioGroup))
    End Function

#End Region

    ''' <summary>
    ''' Returns True without prompting when the Option_PasswordPar setting is off. Otherwise the
    ''' user must confirm the dialog with OK and enter a matching password; a cancelled dialog gives
    ''' False.
    ''' </summary>
    Public Shared Function IsPasswordParOK() As Boolean
        Dim result As Boolean = False
        If Not My.Settings.Option_PasswordPar Then Return True
        Dim frm As New frmLogin(My.Resources.IniciLocal.ParametersPassword)
        frm.ShowDialog()
        If frm.DialogResult = Windows.Forms.DialogResult.OK AndAlso _
            String.CompareOrdinal(My.Settings.PasswordPar, frm.LoginPassword) = 0 Then
            result = True
        End If
        Return result
    End Function

    ''' <summary>
    ''' Resolves a full type name such as "Obrator.frmParametrosGenerales" in the assembly loaded by
    ''' the simple name "Obrator". A load failure or an unknown name returns Nothing, because
    ''' GetType is called with throwOnError False, and the caller reports that as FormGoError.
    ''' </summary>
    Private Shared Function getFormType(ByVal typeString As String) As Type
        ' Load assembly, and check for errors.
        Dim a As System.Reflection.Assembly = Nothing
        Try
            a = System.Reflection.Assembly.Load("Obrator")

        Catch
            Return Nothing
        End Try

        ' Get the type to use.
        Dim typeName As String = typeString
        Return a.GetType(typeName, False, False)
    End Function

    ''' <summary>
    ''' Writes one status line: the connection text followed by the SMS part. For example, when
    ''' connected with SMS active and a credit of 150, the line is ConexioOK &amp; "  |  Su saldo es
    ''' de 150 sms" with type OK. Only a missing database connection sets Critical; a failed credit
    ''' check keeps the type.
    ''' </summary>
    Public Shared Sub comprobarBDiSmsSaldo()
        Dim tipoMsg As statusInfo.typeMessage = statusInfo.typeMessage.OK
        Dim mensaje As String
        Dim conectado As Boolean
        If App.GetInstance().IsDBConnected Then
            conectado = True
        Else
            conectado = False
        End If
        Dim smsActivo As Boolean = My.Settings.AvisoSMSActivo
        Dim m_creditSMS As Integer
        Dim errorGettingCredit As Boolean
        If smsActivo Then
            Try
                ' The stored password is decrypted before the call. An exception from either the
                ' decryption or the service marks the credit as unknown.
                m_creditSMS = DigitalData.Dominio.SMS.GetCredit(My.Settings.AvisoSMSUsuario, Ixtavex.Security.Encryption.Base64_Decrypt("ENCRYPTION_KEY_PLACEHOLDER", My.Settings.AvisoSMSContrasena))
                errorGettingCredit = False
            Catch ex As Exception
                errorGettingCredit = True
            End Try
        End If

        If conectado Then
            mensaje = My.Resources.IniciLocal.ConexioOK
        Else
            tipoMsg = statusInfo.typeMessage.Critical
            mensaje = My.Resources.IniciLocal.ConexioFault
        End If
        If smsActivo Then
            If errorGettingCredit Then
                mensaje &= "  |  No se ha podido comprobar su saldo"
            End If
        End If
        If smsActivo AndAlso Not errorGettingCredit Then
            mensaje &= "  |  Su saldo es de " & CStr(m_creditSMS) & " sms"
        End If
        statusInfo.doRefresh(tipoMsg, mensaje)
    End Sub

    ''' <summary>
    ''' The image is copied into a new Bitmap because an Image from FromStream needs its stream to
    ''' stay open, and the Using blocks close it. The file must exist, since FileMode.Open does not
    ''' create it.
    ''' </summary>
    Shared Function GetImage(ByVal fileName As String) As System.Drawing.Image
        Using f As New System.IO.FileStream(fileName, IO.FileMode.Open)
            Using photo As System.Drawing.Image = System.Drawing.Image.FromStream(f)
                Return New System.Drawing.Bitmap(photo)
            End Using
        End Using
    End Function

End Class
