''' <summary>
''' Form that lists the notices pending to send and lets the user send the selected ones by SMS,
''' with a follow-up email, or delete them. pRefresh loads the collection and the sync process id,
''' and pLoadDades binds it to the grid. Both send and delete walk the selection one item at a time,
''' write a result text on each item and disable every action. Only Update reloads the data and
''' enables them again. Before each SMS, the stored sync id is compared with the database to detect
''' outside changes made since the last load.
''' </summary>
Public Class frmEnviosPendientes


    '-- Private
    Private m_synkProcessId As Long = System.Int64.MinValue
    ''' <summary>
    ''' When True, the form closes without telling the user that nothing is pending.
    ''' </summary>
    Private m_automaticProcess As Boolean = False
    Private m_avisosCollection As DigitalData.Dominio.Aviso.Collection

    '-- Public
    Public Sub New(ByVal _automaticProcess As Boolean)

        ' Llamada necesaria para el Diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Estil.Form(Me, Estil.eWindowState.AlmostFullScreen)
        m_automaticProcess = _automaticProcess

    End Sub

    '-- Private
    Private Sub pRefresh()

        ' This snapshot is the baseline that pSendSelectedItems compares against before each SMS.
        m_synkProcessId = DigitalData.Dominio.Org.GetSynkProcessId
        m_avisosCollection = DigitalData.Dominio.Aviso.LoadByPendingToSend
        ' An empty collection disables send, delete and editing of the selection column.
        Dim bEnableButtons As Boolean = (m_avisosCollection.Items.Length > 0)
        Me.btnSend.Enabled = bEnableButtons
        Me.btnDelete.Enabled = bEnableButtons
        Me.colSelected.OptionsColumn.AllowEdit = bEnableButtons

    End Sub
    Private Sub pLoadDades()

        ' pRefresh must run first, or m_avisosCollection is still Nothing.
        Me.gridEnvios.DataSource = m_avisosCollection.Items

    End Sub
    Private Sub pSendSelectedItems()

        If My.Settings.AvisoSMSActivo = False Then
            MsgBox(My.Resources.resEnviosPendientes.SistemaAvisoSMSDesactivado)
            Exit Sub
        End If

        ' Both counts are taken before the credit check, so the selection is validated only after
        ' the credit query succeeds.
        Dim iSelectedItems As Integer = m_avisosCollection.CountSelectedItems
        Dim iSmsToSend As Integer = m_avisosCollection.CountSmsToSend
        Try
            Dim iSmsDisponibles As Integer = DigitalData.Dominio.SMS.GetCredit
            ' With 5 credits and 8 SMS to send, the message shows 5 and 8 and nothing is sent.
            If iSmsDisponibles < iSmsToSend Then
                MsgBox(String.Format(My.Resources.resEnviosPendientes.SaldoInsuficienteEnvioSMSFormat, iSmsDisponibles, iSmsToSend))
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(My.Resources.resEnviosPendientes.ComrpobacionSaldoError)
            Exit Sub
        End Try
        If iSelectedItems = 0 Then
            MsgBox(My.Resources.resEnviosPendientes.SeleccionAvisosParaEnviar)
            Exit Sub
        End If

        pDesactivateActions()

        ' One timestamp is shared by every item sent in this batch.
        Dim dtSended As Date = WebComm.GetCurrentDate
        ' The loop ends only because each pass clears IsSelected on its item. GetFirstSelectedItem
        ' then returns an empty item once none remain.
        While True
            Dim avItem As DigitalData.Dominio.Aviso = m_avisosCollection.GetFirstSelectedItem
            If avItem.IsEmpty Then Exit While
            Dim sResult As String = String.Empty

            If avItem.IsSmsPendingToSend = False Then
                sResult = My.Resources.resEnviosPendientes.MensajeNoPendienteEnvio
            Else
                '-- Gestionar envio SMS
                Try
                    ' If another process changed the sync id, sending stops here. Items already
                    ' processed keep their results, and only Update is re-enabled.
                    If m_synkProcessId <> DigitalData.Dominio.Org.GetSynkProcessId() Then
                        MsgBox(My.Resources.resEnviosPendientes.CambioBDActualizaInfoFormulario)
                        Me.btnUpdate.Enabled = True
                        Exit Sub
                    End If

                    DigitalData.Dominio.SMS.Send(avItem)
                    ' Each database write bumps the shared id, and the local copy follows it so
                    ' the next comparison matches. Starting from 10, one sent SMS leaves both at
                    ' 12.
                    DigitalData.Dominio.Org.IncrSynkProcessId()
                    m_synkProcessId += 1
                    DigitalData.Dominio.Aviso.Register_SmsSended(avItem, DigitalData.Dictionary.SmsStatus.Empty, dtSended)
                    DigitalData.Dominio.Org.IncrSynkProcessId()
                    m_synkProcessId += 1
                Catch ex As Exception
                    ' A failed SMS skips the email and stores the error as the item's result.
                    sResult = " " & My.Resources.resEnviosPendientes.ErrorEnvioSMS & " " & ex.Message
                End Try

                ' Email is attempted only after the SMS succeeded.
                If String.IsNullOrEmpty(sResult) Then
                    '-- Gestionar envio EMail
                    If avItem.IsEMailPendingToSend Then
                        ' With email disabled, the result says the SMS went out but the email was
                        ' not sent.
                        If My.Settings.AvisoEMailActivo = False Then
                            sResult = My.Resources.resEnviosPendientes.SMSEnviadoCorrectoDesactivado
                        Else
                            Try
                                mUtils.mail(avItem)
                                DigitalData.Dominio.Aviso.Register_EmailSended(avItem, dtSended)
                            Catch ex As Exception
                                sResult = My.Resources.resEnviosPendientes.SMSEnviadoCorreoNoEnviado & " " & ex.Message
                            End Try
                        End If
                    End If
                End If

            End If


            ' An empty result means every step succeeded.
            If String.IsNullOrEmpty(sResult) Then sResult = My.Resources.resEnviosPendientes.MensajeEnviadoOK
            avItem.Result = sResult
            avItem.IsSelected = False

            Me.gridEnvios.RefreshDataSource()
            ' DoEvents lets the grid repaint between items during a long batch.
            Application.DoEvents()

        End While
        Me.btnUpdate.Enabled = True

    End Sub

    '-- Events
    Private Sub frmEnviosPendientes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        pRefresh()
        pLoadDades()

        '-- Calcular si hay alertas
        If m_avisosCollection.Items.Length = 0 Then
            ' In automatic mode the empty case closes silently.
            If m_automaticProcess = False Then
                MsgBox(My.Resources.resEnviosPendientes.SinMensajesPendientesEnvio, , Me.Text)
            End If
            ' Closing from Load keeps an empty form from staying open.
            Me.Close()
        End If

    End Sub
    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click

        pSendSelectedItems()

    End Sub
    Private Sub pDesactivateActions()
        '-- Desactivar botons
        Me.colSelected.OptionsColumn.AllowEdit = False
        Me.btnDelete.Enabled = False
        Me.btnSend.Enabled = False
        Me.btnUpdate.Enabled = False

    End Sub
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click

        Dim iSelectedItems As Integer = m_avisosCollection.CountSelectedItems
        If iSelectedItems = 0 Then
            MsgBox(My.Resources.resEnviosPendientes.SeleccionAvisosParaEliminar)
            Exit Sub
        End If

        Dim sMessage As String = String.Format(My.Resources.resEnviosPendientes.ConfirmacionEliminacionEnviosFormat, iSelectedItems)
        ' Any answer other than Yes cancels without changing anything.
        If MsgBox(sMessage, MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub

        pDesactivateActions()

        While True
            Dim avItem As DigitalData.Dominio.Aviso = m_avisosCollection.GetFirstSelectedItem
            If avItem.IsEmpty Then Exit While

            Dim sResult As String = String.Empty
            Try
                avItem.Delete()
                sResult = My.Resources.resEnviosPendientes.AvisoEliminado
            Catch ex As Exception
                ' A failed deletion records the exception text and the loop moves on to the next
                ' item.
                sResult = ex.Message
            End Try

            avItem.Result = sResult
            avItem.IsSelected = False

            Me.gridEnvios.RefreshDataSource()
            Application.DoEvents()

        End While
        Me.btnUpdate.Enabled = True

    End Sub
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        pRefresh()
        pLoadDades()
        ' After reloading, send and delete are enabled only when items exist.
        Me.gridEnvios.Enabled = True
        If m_avisosCollection.Items.Length > 0 Then
            Me.btnSend.Enabled = True
            Me.btnDelete.Enabled = True
            Me.gridEnvios.Enabled = True
        Else
            Me.btnSend.Enabled = False
            Me.btnDelete.Enabled = False
        End If
    End Sub


End Class
