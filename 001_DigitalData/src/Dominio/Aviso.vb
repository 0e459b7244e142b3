' Holds the warning record itself: an SMS and optional emails about a download or revision reason,
' with a send state and an optional delivery notification by email or SMS. Records are read from
' the warnings table with the loaders and changed with Save, UpdateStatus, the Register methods
' and UpdateSmsId, each running in its own transaction on the current user's WorksDB. CreateAvisos
' builds candidate avisos from revisions and due downloads, drops those already sent too recently,
' can merge a card warning with a tacho warning that shares the same contact, and returns them
' unsaved; DoInsert then validates them, gives them ids and stores them. Dates use DateNull to
' mean "not set", and Id -1 marks an aviso that has no database row.
Imports DigitalData.Dictionary
Imports DigitalData.Dictionary.fd
Imports Ixtavex.Common
Imports Ixtavex.DB
Imports System.Math

Namespace Dominio
    Partial Public Class Aviso

#Region " CONSTANTS "

    ''' <summary>
    ''' Separator used to join the email list into a single column on write and to split it on read,
    ''' so addresses must not contain commas.
    ''' </summary>
    Private Const SEP_EMAIL As Char = ","c

#End Region

#Region " MEMBERS "

        ''' <summary>
        ''' Id is -1 until DoInsert assigns one, and IsEmpty compares it to Empty.Id, so every
        ''' unsaved aviso reports IsEmpty as true.
        ''' </summary>
        Private m_id As Integer
        Private m_smsCountry As Country
        Private m_smsPhoneNumber As String
        Private m_eMails() As String
        Private m_motivoAviso As MotivoAviso
        Private m_content As String

        ''' <summary>
        ''' Each date field holds DateNull while the event hasn't happened; DateSmsSendProgramed
        ''' left at DateNull means the SMS goes out immediately.
        ''' </summary>
        Private m_dateCreated As Date
        Private m_dateSmsSended As Date
        Private m_dateEMailSended As Date
        Private m_dateSmsSendProgramed As Date
        Private m_dateSendSmsNotify As Date
        Private m_dateSendEMailNotify As Date

        Private m_smsId As Integer
        ''' <summary>
        ''' Status of the main SMS; m_SMSNotifyStatus further down tracks the delivery-notification
        ''' SMS on its own.
        ''' </summary>
        Private m_smsStatus As SmsStatus

        Private m_eMailNotify As String
        Private m_SMSNotifyStatus As SmsStatus
        Private m_SMSNotifyCountry As Country
        Private m_SMSNotifyPhoneNumber As String

        Private m_useFlotaContactToNotify As Boolean
        Private m_notifyModel As NotifyModel

        ''' <summary>
        ''' Selection, first-creation and result values are runtime-only flags; no write or load
        ''' method reads or stores them.
        ''' </summary>
        Private m_isFirstCreation As Boolean
        Private m_isSelected As Boolean
        Private m_result As String

#End Region

#Region " CONSTRUCTORS "

        ''' <summary>
        ''' Builds the Empty instance only: Id and SmsId at -1, with every other field left at its
        ''' default.
        ''' </summary>
        Private Sub New()
            m_id = -1
            m_smsId = -1
        End Sub

        ''' <summary>
        ''' Full constructor used when loading a row, when building new avisos in CreateAvisos and
        ''' when merging in pFusionaDescargaCiV; the arrays and objects passed in are stored as they
        ''' are.
        ''' </summary>
        Private Sub New(ByVal _id As Integer, ByVal _smsCountry As Country, ByVal _smsPhoneNumber As String, _
                        ByVal _eMails() As String, ByVal _motivoAviso As MotivoAviso, ByVal _content As String, _
                        ByVal _dateCreated As Date, ByVal _dateSmsSended As Date, ByVal _dateEMailSended As Date, _
                        ByVal _dateSmsSendProgramed As Date, ByVal _dateSendSmsNotify As Date, ByVal _dateSendEMailNotify As Date, _
                        ByVal _smsId As Integer, ByVal _smsStatus As SmsStatus, ByVal _eMailNotify As String, _
                        ByVal _SMSNotifyStatus As SmsStatus, ByVal _SMSNotifyCountry As Country, ByVal _SMSNotifyPhoneNumber As String, ByVal _useFlotaContactToNotify As Boolean, ByVal _notifyModel As NotifyModel)

            m_id = _id
            m_smsCountry = _smsCountry
            m_smsPhoneNumber = _smsPhoneNumber
            m_eMails = _eMails
            m_motivoAviso = _motivoAviso
            m_content = _content

            m_dateCreated = _dateCreated
            m_dateSmsSended = _dateSmsSended
            m_dateEMailSended = _dateEMailSended
            m_dateSmsSendProgramed = _dateSmsSendProgramed
            m_dateSendSmsNotify = _dateSendSmsNotify
            m_dateSendEMailNotify = _dateSendEMailNotify

            m_smsStatus = _smsStatus
            m_smsId = _smsId

            m_eMailNotify = _eMailNotify
            m_SMSNotifyCountry = _SMSNotifyCountry
            m_SMSNotifyPhoneNumber = _SMSNotifyPhoneNumber
            m_useFlotaContactToNotify = _useFlotaContactToNotify
            m_notifyModel = _notifyModel
            m_SMSNotifyStatus = _SMSNotifyStatus
        End Sub

        ''' <summary>
        ''' Reads each column through the imported row helpers in the order the full constructor
        ''' expects; EMails is split on SEP_EMAIL.
        ''' </summary>
        Friend Sub New(ByVal _item As DataRow)
            Me.New(GetInt32(_item, Fields.Id), GetCountryPhone(_item, Fields.SmsCountryCode), GetString(_item, Fields.SmsPhoneNumber), _
                    GetStringArray(_item, Fields.EMails, SEP_EMAIL), GetMotivoAviso(_item, Fields.MotivoAvisoCode), GetString(_item, Fields.Content), _
                    GetDate(_item, Fields.DateCreated), GetDate(_item, Fields.DateSmsSended), GetDate(_item, Fields.DateEMailSended), _
                    GetDate(_item, Fields.DateSmsSendProgramed), GetDate(_item, Fields.DateSendSMSNotify), GetDate(_item, Fields.DateSendEMailNotify), _
                    GetInt32(_item, Fields.SmsId), GetSmsStatus(_item, Fields.SmsStatusCode), GetString(_item, Fields.EmailNotify), _
                    GetSmsStatus(_item, Fields.SMSNotifyStatusCode), GetCountryPhone(_item, Fields.SmsNotifyCountryCode), GetString(_item, Fields.SmsNotifyPhoneNumber), GetBoolean(_item, Fields.UseFlotaContactToNotify), GetNotifyModel(_item, Fields.NotifyModelCode))
        End Sub

#End Region

#Region " PROPERTIES "

        Public ReadOnly Property Id() As Integer
            Get
                Return m_id
            End Get
        End Property

        ''' <summary>
        ''' Maps the reason details type to a category; a worked-time revision falls through to
        ''' avisoCathegory.Empty.
        ''' </summary>
        Public ReadOnly Property Cathegory() As avisoCathegory
            Get
                If TypeOf m_motivoAviso.Details Is MotivoAviso.AvisoPorDescargaTacografo Then
                    Return avisoCathegory.DescargaVehiculo
                ElseIf TypeOf m_motivoAviso.Details Is MotivoAviso.AvisoPorDescargaTarjeta Then
                    Return avisoCathegory.DescargaConductor
                ElseIf TypeOf m_motivoAviso.Details Is MotivoAviso.AvisoPorDescargas Then
                    Return avisoCathegory.Descargas
                ElseIf TypeOf m_motivoAviso.Details Is MotivoAviso.AvisoPorRevisionKmtrs Then
                    Return avisoCathegory.RevisionKms
                ElseIf TypeOf m_motivoAviso.Details Is MotivoAviso.AvisoPorRevisionTemporal Then
                    Return avisoCathegory.RevisionPeriodica
                Else
                    Return avisoCathegory.Empty
                End If
            End Get
        End Property

        Public Property SmsCountry() As Country
            Get
                Return m_smsCountry
            End Get
            Set(ByVal value As Country)
                m_smsCountry = value
            End Set
        End Property

        Public ReadOnly Property SmsPhoneNumber() As String
            Get
                Return m_smsPhoneNumber
            End Get
        End Property

        Public Property EMails() As String()
            Get
                Return m_eMails
            End Get
            Set(ByVal value As String())
                m_eMails = value
            End Set
        End Property

        Public ReadOnly Property Content() As String
            Get
                Return m_content
            End Get
        End Property

        Public ReadOnly Property Motivo() As MotivoAviso
            Get
                Return m_motivoAviso
            End Get
        End Property

        Public ReadOnly Property SmsStatusCode() As Integer
            Get
                Return m_smsStatus.Code
            End Get
        End Property

        Public ReadOnly Property SmsStatus() As SmsStatus
            Get
                Return m_smsStatus
            End Get
        End Property

        Public ReadOnly Property SmsNotifyStatus() As SmsStatus
            Get
                Return m_SMSNotifyStatus
            End Get
        End Property

        Public ReadOnly Property DateCreated() As Date
            Get
                Return m_dateCreated
            End Get
        End Property

        Public ReadOnly Property DateEmailSended() As Date
            Get
                Return m_dateEMailSended
            End Get
        End Property

        Public ReadOnly Property DateSmsSended() As Date
            Get
                Return m_dateSmsSended
            End Get
        End Property

        Public ReadOnly Property DateSmsSendProgramed() As Date
            Get
                Return m_dateSmsSendProgramed
            End Get
        End Property

        Public ReadOnly Property DateSendSmsNotify() As Date
            Get
                Return m_dateSendSmsNotify
            End Get
        End Property

        Public ReadOnly Property DateSendEMailNotify() As Date
            Get
                Return m_dateSendEMailNotify
            End Get
        End Property

        Public ReadOnly Property NotifyModel() As NotifyModel
            Get
                Return m_notifyModel
            End Get
        End Property

        Public ReadOnly Property EmailNotify() As String
            Get
                Return m_eMailNotify
            End Get
        End Property

        Public Property SmsId() As Integer
            Get
                Return m_smsId
            End Get
            Set(ByVal value As Integer)
                m_smsId = value
            End Set
        End Property

        Public ReadOnly Property SmsNotifyCountry() As Country
            Get
                Return m_SMSNotifyCountry
            End Get
        End Property

        Public ReadOnly Property SmsNotifyPhoneNumber() As String
            Get
                Return m_SMSNotifyPhoneNumber
            End Get
        End Property

        Public ReadOnly Property UseFlotaContactToNotify() As Boolean
            Get
                Return m_useFlotaContactToNotify
            End Get
        End Property

        ''' <summary>
        ''' True for Aviso.Empty and also for any aviso that has not been inserted yet, because both
        ''' have Id -1.
        ''' </summary>
        Public ReadOnly Property IsEmpty() As Boolean
            Get
                Return (m_id = Empty.Id)
            End Get
        End Property

        ''' <summary>
        ''' Email counts as pending only when there is a list, its first entry is not empty, no
        ''' email has been sent and no programmed date is set; a programmed aviso never reports
        ''' email as pending.
        ''' </summary>
        Public ReadOnly Property IsEMailPendingToSend() As Boolean
            Get
                If m_eMails Is Nothing Then
                    Return False
                ElseIf m_eMails.Length > 0 AndAlso String.IsNullOrEmpty(m_eMails(0)) Then
                    Return False
                ElseIf Date.Compare(m_dateEMailSended, DateNull) <> 0 Then
                    Return False
                ElseIf Date.Compare(m_dateSmsSendProgramed, DateNull) <> 0 Then
                    Return False
                End If

                ' With the earlier checks passed, any non-empty address makes the email pending.
                For Each eMail As String In EMails
                    If Not String.IsNullOrEmpty(eMail) Then
                        Return True
                    End If
                Next

                Return False
            End Get
        End Property

        ''' <summary>
        ''' Pending while a target phone exists and no SMS send date has been recorded.
        ''' </summary>
        Public ReadOnly Property IsSmsPendingToSend() As Boolean
            Get
                If String.IsNullOrEmpty(m_smsPhoneNumber) Then
                    Return False
                ElseIf Date.Compare(m_dateSmsSended, DateNull) <> 0 Then
                    Return False
                End If

                Return True
            End Get
        End Property

        ''' <summary>
        ''' Mirrors IsSmsPendingToSend alone; email state plays no part, so ExcludePendingSend keeps
        ''' avisos whose email is still unsent.
        ''' </summary>
        Public ReadOnly Property IsPendingToSend() As Boolean
            Get
                If IsSmsPendingToSend Then
                    Return True
                Else
                    Return False
                End If
            End Get
        End Property

        ''' <summary>
        ''' True unless a configured notification channel still has no send date; an aviso with no
        ''' notification channel at all counts as notified.
        ''' </summary>
        Public ReadOnly Property IsNotified() As Boolean
            Get
                If HasEMailNotify Then
                    If Date.Compare(DateSendEMailNotify, DateNull) = 0 Then
                        Return False
                    End If
                End If

                If HasSmsNotify Then
                    If Date.Compare(DateSendSmsNotify, DateNull) = 0 Then
                        Return False
                    End If
                End If

                Return True
            End Get
        End Property

        ''' <summary>
        ''' True when either the notification email or the notification phone is set.
        ''' </summary>
        Public ReadOnly Property HasNotify() As Boolean
            Get
                If HasEMailNotify Then
                    Return True
                ElseIf HasSmsNotify Then
                    Return True
                Else
                    Return False
                End If
            End Get
        End Property

        Public ReadOnly Property HasEMailNotify() As Boolean
            Get
                Return Not String.IsNullOrEmpty(EmailNotify)
            End Get
        End Property

        Public ReadOnly Property HasSmsNotify() As Boolean
            Get
                Return Not String.IsNullOrEmpty(SmsNotifyPhoneNumber)
            End Get
        End Property

        Public ReadOnly Property HasSms() As Boolean
            Get
                Return Not String.IsNullOrEmpty(SmsPhoneNumber)
            End Get
        End Property

        Public Property IsSelected() As Boolean
            Get
                Return m_isSelected
            End Get
            Set(ByVal value As Boolean)
                m_isSelected = value
            End Set
        End Property

        Public Property IsFirstCreation() As Boolean
            Get
                Return m_isFirstCreation
            End Get
            Set(ByVal value As Boolean)
                m_isFirstCreation = value
            End Set
        End Property

        Public Property Result() As String
            Get
                Return m_result
            End Get
            Set(ByVal value As String)
                m_result = value
            End Set
        End Property
#End Region

#Region " PROPERTIES VISUALS "

        ''' <summary>
        ''' The category name is used as a format string, and for revision categories the revision
        ''' name fills its {0}.
        ''' </summary>
        Public ReadOnly Property VisualCathegory() As String
            Get
                Select Case True
                    Case Cathegory.IsRevisionKms
                        ' The cast relies on a kilometre revision category always carrying
                        ' AvisoPorRevisionKmtrs details.
                        Return String.Format(Cathegory.Name, CType(Motivo.Details, MotivoAviso.AvisoPorRevisionKmtrs).RevisionName)
                    Case Cathegory.IsRevisionPeriodica
                        Return String.Format(Cathegory.Name, CType(Motivo.Details, MotivoAviso.AvisoPorRevisionTemporal).RevisionName)
                    Case Else
                        Return Cathegory.Name
                End Select
            End Get
        End Property

        ''' <summary>
        ''' Shows the phone as "(+prefix) number" using the SMS country prefix.
        ''' </summary>
        Public ReadOnly Property VisualPhone() As String
            Get
                Return String.Format("(+{0}) {1}", m_smsCountry.Prefix, m_smsPhoneNumber)
            End Get
        End Property

        Public ReadOnly Property VisualEMails() As String
            Get
                If m_eMails Is Nothing Then Return String.Empty
                Return String.Join(", ", m_eMails)
            End Get
        End Property

        ''' <summary>
        ''' Short label for the subject: plate and driver name for a combined download, the driver
        ''' name for a card download, otherwise the plate, with spaces removed from plates.
        ''' </summary>
        Public ReadOnly Property VisualReason() As String
            Get
                Dim idaVueltaDescarga As MotivoAviso.AvisoPorDescargas
                Dim descargaTacho As MotivoAviso.AvisoPorDescargaTacografo
                Dim descargaTarjeta As MotivoAviso.AvisoPorDescargaTarjeta
                Dim revisionKms As MotivoAviso.AvisoPorRevisionKmtrs
                Dim revisionTemporal As MotivoAviso.AvisoPorRevisionTemporal
                Dim tiempoTrabajado As MotivoAviso.AvisoPorRevisionTiempoTrabajado

                ' The combined type is tested first, so its label wins should its details also
                ' match a later test.
                If TypeOf m_motivoAviso.Details Is MotivoAviso.AvisoPorDescargas Then
                    idaVueltaDescarga = CType(m_motivoAviso.Details, MotivoAviso.AvisoPorDescargas)
                    Return idaVueltaDescarga.Vehiculo.Matricula.Replace(" ", "") & " / " & idaVueltaDescarga.Xofer.LargeName
                ElseIf TypeOf m_motivoAviso.Details Is MotivoAviso.AvisoPorDescargaTacografo Then
                    descargaTacho = CType(m_motivoAviso.Details, MotivoAviso.AvisoPorDescargaTacografo)
                    Return descargaTacho.Vehiculo.Matricula.Replace(" ", "")
                ElseIf TypeOf m_motivoAviso.Details Is MotivoAviso.AvisoPorDescargaTarjeta Then
                    descargaTarjeta = CType(m_motivoAviso.Details, MotivoAviso.AvisoPorDescargaTarjeta)
                    Return descargaTarjeta.Xofer.LargeName
                ElseIf TypeOf m_motivoAviso.Details Is MotivoAviso.AvisoPorRevisionKmtrs Then
                    revisionKms = CType(m_motivoAviso.Details, MotivoAviso.AvisoPorRevisionKmtrs)
                    Return revisionKms.Vehiculo.Matricula.Replace(" ", "")
                ElseIf TypeOf m_motivoAviso.Details Is MotivoAviso.AvisoPorRevisionTemporal Then
                    revisionTemporal = CType(m_motivoAviso.Details, MotivoAviso.AvisoPorRevisionTemporal)
                    Return revisionTemporal.Vehiculo.Matricula.Replace(" ", "")
                ElseIf TypeOf m_motivoAviso.Details Is MotivoAviso.AvisoPorRevisionTiempoTrabajado Then
                    tiempoTrabajado = CType(m_motivoAviso.Details, MotivoAviso.AvisoPorRevisionTiempoTrabajado)
                    Return tiempoTrabajado.Vehiculo.Matricula.Replace(" ", "")
                Else
                    Return String.Empty
                End If
            End Get
        End Property

        Public ReadOnly Property VisualSmsStatus() As String
            Get
                Return SmsStatus.Description
            End Get
        End Property

        ''' <summary>
        ''' Pending comes first, then sent when a send date exists; otherwise the aviso had no email
        ''' to send.
        ''' </summary>
        Public ReadOnly Property VisualEMailStatus() As String
            Get
                If IsEMailPendingToSend Then
                    Return My.Resources.Dominio.PendienteEnvio
                ElseIf Date.Compare(DateEmailSended, DateNull) <> 0 Then
                    Return My.Resources.Dominio.Enviado
                Else
                    Return My.Resources.Dominio.SinEnvioPorCorreoE
                End If
            End Get
        End Property

        ''' <summary>
        ''' Describes the email delivery notification; when the main SMS was cancelled or failed,
        ''' the notification is reported as not going out, whatever its date says.
        ''' </summary>
        Public ReadOnly Property VisualEMailNotify() As String
            Get
                If Not HasEMailNotify Then
                    Return My.Resources.Dominio.SinNotificacion
                ElseIf SmsStatus.IsCancelledByUser OrElse SmsStatus.IsError OrElse SmsStatus.IsVerificationError Then
                    Return My.Resources.Dominio.MensajeNotifNoSeEnvia
                ElseIf Date.Compare(DateSendEMailNotify, DateNull) = 0 Then
                    Return String.Format(My.Resources.Dominio.PendienteNotificarAFormat, m_eMailNotify)
                Else
                    Return String.Format(My.Resources.Dominio.NotificadoAFechaFormat, m_eMailNotify, DateSendEMailNotify.ToString("dd/MM/yyyy"))
                End If
            End Get
        End Property

        ''' <summary>
        ''' Describes the SMS delivery notification from its own status, once the notification phone
        ''' exists and the main SMS has not failed or been cancelled.
        ''' </summary>
        Public ReadOnly Property VisualSmsNotify() As String
            Get
                If Not HasSmsNotify Then
                    Return My.Resources.Dominio.SinNotificacion
                ElseIf SmsStatus.IsCancelledByUser OrElse SmsStatus.IsError OrElse SmsStatus.IsVerificationError Then
                    Return My.Resources.Dominio.MensajeNotifNoSeEnvia
                Else
                    Select Case True
                        Case SmsNotifyStatus.IsVerified
                            Return String.Format(My.Resources.Dominio.NotificadoAFechaFormat, SmsNotifyPhoneNumber, DateSendSmsNotify.ToString("dd/MM/yyyy"))
                        Case SmsNotifyStatus.IsVerificationError
                            Return String.Format(My.Resources.Dominio.EnvioNotifAFechaFormat, SmsNotifyPhoneNumber, DateSendSmsNotify.ToString("dd/MM/yyyy"))
                        Case SmsNotifyStatus.IsCancelledByUser
                            Return My.Resources.Dominio.EnvioNotifCancel
                        ' Empty, enqueued, sent and sending notification states all show as
                        ' pending, since none of them confirms delivery.
                        Case SmsNotifyStatus.IsEmpty, SmsNotifyStatus.IsEnqueued, SmsNotifyStatus.IsSended, SmsNotifyStatus.IsSending
                            Return String.Format(My.Resources.Dominio.PendienteNotificarAFormat, SmsNotifyPhoneNumber)
                        Case SmsNotifyStatus.IsError
                            Return My.Resources.Dominio.SinEnvioNotif
                        Case Else
                            Return My.Resources.Dominio.SinNotificacion
                    End Select
                End If
            End Get
        End Property

        ''' <summary>
        ''' Turns the main SMS status code into one of the localized labels; any code not listed,
        ''' such as Error, shows as having errors.
        ''' </summary>
        Public ReadOnly Property VisualStatus() As String
            Get
                Select Case SmsStatus.Code
                    Case SmsStatus.CancelledByUser.Code
                        Return CanceladoText
                    Case SmsStatus.Empty.Code
                        Return PendienteText
                    Case SmsStatus.Enqueued.Code, SmsStatus.Sending.Code
                        Return EnColaText
                    ' A verification error still counts as sent for display, since the message did
                    ' leave.
                    Case SmsStatus.Sended.Code, SmsStatus.ErrorVerificacion.Code
                        Return EnviadoText
                    Case SmsStatus.Verified.Code
                        Return VerificadoText
                    Case Else
                        Return ConErroresText
                End Select
            End Get
        End Property

        Public ReadOnly Property VisualDateSmsSendProgramed() As String
            Get
                If DateSmsSendProgramed <> DateNull Then
                    Return String.Format(My.Resources.Dominio.EnvioProgramadoParaFechaFormat, DateSmsSendProgramed.ToString("dd/MM/yyyy"))
                Else
                    Return My.Resources.Dominio.EnvioSMSInmediato
                End If
            End Get
        End Property

        ''' <summary>
        ''' Tells whether the SMS or its notifications may still change and so need a status
        ''' refresh; an aviso with no SMS phone never does.
        ''' </summary>
        Public ReadOnly Property IsStatusPendingToUpdate() As Boolean
            Get
                If Not HasSms Then
                    Return False
                End If

                Dim dateNow As Date = Engine.Current.Date

                Select Case SmsStatus.Code
                    ' Cancelled and failed states are final.
                    Case SmsStatus.CancelledByUser.Code, SmsStatus.Error.Code, SmsStatus.ErrorVerificacion.Code
                        Return False
                    Case SmsStatus.Empty.Code
                        ' An Empty status with a recorded send date means the send happened but
                        ' the status has not caught up.
                        If Date.Compare(DateSmsSended, DateNull) <> 0 Then
                            Return True
                        Else
                            Return False
                        End If
                    Case SmsStatus.Verified.Code
                        ' A verified SMS still needs refreshing while its SMS notification hasn't
                        ' reached a final state or its email notification hasn't been sent.
                        If HasSmsNotify AndAlso (SmsNotifyStatus.IsEmpty OrElse SmsNotifyStatus.IsEnqueued OrElse SmsNotifyStatus.IsSended OrElse SmsNotifyStatus.IsSending) Then
                            Return True
                        End If

                        If HasEMailNotify AndAlso Date.Compare(DateSendEMailNotify, DateNull) = 0 Then
                            Return True
                        End If
                        Return False
                    Case SmsStatus.Enqueued.Code
                        ' An enqueued SMS programmed for later than the engine's current date is
                        ' left alone; once that date has passed, or with no programmed date, it
                        ' needs a refresh.
                        If Date.Compare(DateSmsSendProgramed, DateNull) > 0 AndAlso Date.Compare(DateSmsSendProgramed, dateNow) > 0 Then
                            Return False
                        Else
                            Return True
                        End If
                    ' Sent, sending and any other status still wait for confirmation.
                    Case Else
                        Return True
                End Select
            End Get
        End Property

        ''' <summary>
        ''' True when either the reason details or the aviso's own notify flag asks for the fleet
        ''' contact.
        ''' </summary>
        Public ReadOnly Property UseFlotaContact() As Boolean
            Get
                If Motivo.Details.UseFlotaContact Then Return True
                If UseFlotaContactToNotify Then Return True
                Return False
            End Get
        End Property

#End Region

#Region " METODES "

        ''' <summary>
        ''' Deletes this aviso's row by Id; unsaved avisos and those still waiting for a status
        ''' refresh are refused with an ArgumentException.
        ''' </summary>
        Public Sub Delete()
            Const cmdDeleteLabel As String = "cmd.DoDelete"

            ' Deleting an aviso that is still in flight would lose the status that
            ' UpdateItemsStatus is about to collect.
            If Id < 1 OrElse IsStatusPendingToUpdate Then
                Throw New ArgumentException(My.Resources.Dominio.NoPuedeEliminar)
            End If

            Dim db As WorksDB = Engine.Current.User.WorksDB
            db.TransBegin()

            Try
                Dim cmd As New DeleteSQL(db)

                cmd.Table = Fields.Table
                cmd.Where.String = Fields.Id & " = " & Id

                ' A false result from DoDelete is turned into an exception so that the catch block
                ' rolls back and reports it in one place.
                If Not cmd.DoDelete Then Throw New Exception(cmdDeleteLabel)

                db.TransEnd(True)
            Catch ex As Exception
                db.TransEnd(False)
                Throw New ApplicationException("Delete failed at " & Fields.Table & ". " & ex.Message)
            End Try
        End Sub

        ''' <summary> 
        ''' Indica si el estado puede modificarse.
        ''' </summary>
        Private Function pCanChangeStatus() As Boolean
            ' Error and Verified are treated as final, so this returns False for them and True for
            ' every other status.
            If SmsStatus.IsError OrElse SmsStatus.IsVerified Then Return False

            Return True
        End Function

        ''' <summary>
        ''' Actualizamos el estado de los avisos, v.g. cuando se envian por SMS.
        ''' </summary>
        ''' <param name="_status">Nuevo estado del aviso</param>
        ''' <param name="_eMailNotifySendDate">Fecha en la que se ha enviado la notificación por correo-e</param>
        ''' <param name="_smsNotifyStatus">Estado de la notificación al móvil</param>
        ''' <param name="_smsNotifySendDate">Fecha en la que se ha enviado la notificación al móvil</param>
        Public Sub UpdateStatus(ByVal _status As SmsStatus, ByVal _eMailNotifySendDate As Date, ByVal _smsNotifyStatus As SmsStatus, ByVal _smsNotifySendDate As Date)
            ' Comprobamos si es realmente un cambio
            If SmsStatus.Code = _status.Code AndAlso Date.Compare(DateSendEMailNotify, _eMailNotifySendDate) = 0 AndAlso Date.Compare(DateSendSmsNotify, _smsNotifySendDate) = 0 AndAlso SmsNotifyStatus.Code = _smsNotifyStatus.Code Then
                ' Returns without touching the database when the SMS status, both notification
                ' dates and the notification status are all equal to the current values.
                Return
            End If

            ' Valores anteriores, restaurados si falla la escritura
            Dim oldStatus As SmsStatus = m_smsStatus
            Dim oldEMailNotifyDate As Date = m_dateSendEMailNotify
            Dim oldSmsNotifyDate As Date = m_dateSendSmsNotify
            Dim oldNotifyStatus As SmsStatus = m_SMSNotifyStatus

            ' Asignamos el nuevo status
            m_smsStatus = _status

            ' Fecha última vez notificado por correo-e
            m_dateSendEMailNotify = _eMailNotifySendDate

            ' Fecha última vez notificado por mensaje
            m_dateSendSmsNotify = _smsNotifySendDate

            ' Estado de la notificación
            m_SMSNotifyStatus = _smsNotifyStatus

            ' Creamos el comando editando el aviso en base de datos
            Dim cmd As EditSQL
            ' The fields are changed before the write so the command reads the new values; the
            ' catch block puts the saved ones back.
            Dim db As WorksDB = Engine.Current.User.WorksDB
            db.TransBegin()

            Try
                cmd = New EditSQL(db)

                cmd.Table = Fields.Table
                cmd.Where.String = Fields.Id & " = " & CStr(Id)
                cmd.Add(Fields.DateSendEMailNotify, m_dateSendEMailNotify)
                cmd.Add(Fields.DateSendSMSNotify, m_dateSendSmsNotify)
                cmd.Add(Fields.SmsStatusCode, m_smsStatus.Code)
                cmd.Add(Fields.SMSNotifyStatusCode, m_SMSNotifyStatus.Code)

                If Not cmd.DoUpdate Then Throw New Exception("cmd.DoUpdate")

                db.TransEnd(True)
            Catch ex As Exception
                db.TransEnd(False)
                ' Restoring the old values keeps the object in step with the rolled-back row, so a
                ' caller can retry.
                m_smsStatus = oldStatus
                m_dateSendEMailNotify = oldEMailNotifyDate
                m_dateSendSmsNotify = oldSmsNotifyDate
                m_SMSNotifyStatus = oldNotifyStatus
                Throw New ApplicationException("UpdateStatus failed at " & Fields.Table & ". " & ex.Message)
            End Try
        End Sub

        ''' <summary> Actualiza los datos del aviso </summary>
        Public Sub Save()
            ' Creamos el comando editando el aviso en base de datos
            Dim cmd As EditSQL
            ' Rewrites every stored field of this aviso by Id in one transaction; the notification
            ' status and notify model are not part of this statement, and UpdateStatus writes the
            ' notification status.
            Dim db As WorksDB = Engine.Current.User.WorksDB
            db.TransBegin()

            Try
                cmd = New EditSQL(db)

                cmd.Table = Fields.Table
                cmd.Where.String = Fields.Id & " = " & CStr(Id)
                cmd.Add(Fields.Content, Content)
                cmd.Add(Fields.DateCreated, DateCreated)
                cmd.Add(Fields.DateEMailSended, DateEmailSended)
                cmd.Add(Fields.DateSendEMailNotify, DateSendEMailNotify)
                cmd.Add(Fields.DateSendSMSNotify, DateSendSmsNotify)
                cmd.Add(Fields.DateSmsSended, DateSmsSended)
                cmd.Add(Fields.SmsId, SmsId)
                cmd.Add(Fields.DateSmsSendProgramed, DateSmsSendProgramed)
                cmd.Add(Fields.EmailNotify, EmailNotify)
                ' A missing email list is stored as an empty string, which the loader reads back
                ' through the same SEP_EMAIL split.
                If EMails Is Nothing Then
                    cmd.Add(Fields.EMails, String.Empty)
                Else
                    cmd.Add(Fields.EMails, String.Join(SEP_EMAIL, EMails))
                End If
                cmd.Add(Fields.MotivoAvisoCode, Motivo.Code)
                cmd.Add(Fields.SmsCountryCode, SmsCountry.Code)
                cmd.Add(Fields.SmsNotifyCountryCode, SmsNotifyCountry.Code)
                cmd.Add(Fields.SmsNotifyPhoneNumber, SmsNotifyPhoneNumber)
                cmd.Add(Fields.SmsPhoneNumber, SmsPhoneNumber)
                cmd.Add(Fields.SmsStatusCode, SmsStatus.Code)
                cmd.Add(Fields.UseFlotaContactToNotify, ConvertBooleanToYN(UseFlotaContactToNotify))

                If Not cmd.DoUpdate Then Throw New Exception("cmd.DoUpdate")

                db.TransEnd(True)
            Catch ex As Exception
                db.TransEnd(False)
                Throw New ApplicationException("Udpate failed at " & Fields.Table & ". " & ex.Message)
            End Try
        End Sub

        ''' <summary>
        ''' Records the email send date in the database only; the in-memory aviso keeps its old
        ''' DateEmailSended, so callers wanting the new value must reload it.
        ''' </summary>
        Public Shared Sub Register_EmailSended(ByVal _item As Aviso, ByVal _date As Date)
            If _item.IsEmpty OrElse _item.Id < 1 Then Throw New ArgumentException("no valid item")

            Const ErrorUpdateText As String = "cmd.DoUpdate"
            Const UpdateErrorLabel As String = "Update failed at DTAVISOS. "

            Dim cmd As EditSQL
            Dim db As WorksDB = Engine.Current.User.WorksDB
            db.TransBegin()

            Try
                cmd = New EditSQL(db)

                cmd.Table = Fields.Table
                ' Fields are added through cmd.Fields here, while Save and UpdateStatus call
                ' cmd.Add directly.
                cmd.Fields.Add(Fields.DateEMailSended, _date)
                cmd.Where.String = Fields.Id & " = " & _item.Id

                If Not cmd.DoUpdate Then Throw New Exception(ErrorUpdateText)
                db.TransEnd(True)
            Catch ex As Exception
                db.TransEnd(False)
                Throw New ApplicationException(UpdateErrorLabel & ex.Message)
            End Try
        End Sub

        ''' <summary>
        ''' Records the SMS send date and status in the database only; as with Register_EmailSended,
        ''' the object passed in is not changed.
        ''' </summary>
        Public Shared Sub Register_SmsSended(ByVal _item As Aviso, ByVal _status As SmsStatus, ByVal _date As Date)
            If _item.IsEmpty OrElse _item.Id < 1 Then Throw New ArgumentException("no valid item")

            Const ErrorUpdateText As String = "cmd.DoUpdate"
            Const UpdateErrorLabel As String = "Update failed at DTAVISOS. "

            Dim cmd As EditSQL
            Dim db As WorksDB = Engine.Current.User.WorksDB
            db.TransBegin()

            Try
                cmd = New EditSQL(db)

                cmd.Table = Fields.Table
                cmd.Fields.Add(Fields.DateSmsSended, _date)
                cmd.Fields.Add(Fields.SmsStatusCode, _status.Code)
                cmd.Where.String = Fields.Id & " = " & _item.Id

                If Not cmd.DoUpdate Then Throw New Exception(ErrorUpdateText)
                db.TransEnd(True)
            Catch ex As Exception
                db.TransEnd(False)
                Throw New ApplicationException(UpdateErrorLabel & ex.Message)
            End Try
        End Sub

#End Region

#Region " LOADERS "

        ''' <summary>
        ''' Loads one aviso by Id with a parameterized query; ids below 1 are rejected, and a
        ''' missing row gives Aviso.Empty.
        ''' </summary>
        Public Shared Function pLoadById(ByVal _value As Integer) As Aviso
            If _value = Empty.Id OrElse _value < 1 Then Throw New ArgumentException("no valid item")

            Dim cmd As QuerySQL

            ' Starts as Empty so a query that returns no row yields the not-found value.
            Dim item As Aviso = Empty

            Dim currentDB As WorksDB = Engine.Current.User.WorksDB

            cmd = New QuerySQL(currentDB)

            ' Campos
            cmd.Select = "*"

            ' Número de registros
            cmd.RecTop = 1

            ' Filtro
            cmd.Where.String = Fields.Id & " = @pId"
            ' The Id is passed as a parameter, unlike the update and delete commands, which build
            ' it into the SQL text.
            cmd.Where.AddParam("pId", _value)

            ' Tabla
            cmd.FromTable = Fields.Table

            ' Only the first row is used, and RecTop = 1 asks for no more.
            If cmd.DoQuery Then
                item = New Aviso(cmd.ResultsRows(0))
            End If

            Return item
        End Function

        ''' <summary>
        ''' Loads avisos created within one year either side of the engine's current date that have
        ''' a phone and no SMS send date, newest first.
        ''' </summary>
        Public Shared Function LoadByPendingToSend() As Collection
            Dim cmd As QuerySQL

            Dim dateNow As Date = Engine.Current.Date
            Dim coleccion As New Collection

            Dim currentDB As WorksDB = Engine.Current.User.WorksDB

            cmd = New QuerySQL(currentDB)
            ' Campos
            cmd.Select = "*"

            ' Número de registros
            cmd.RecTop = 0

            ' Tablas
            cmd.FromTable = Fields.Table

            ' Filtros
            cmd.Where.String = "" & Fields.DateCreated & " between @pBeginDate and @pEndDate and "
            ' Unsent rows store DateNull in DateSmsSended, so an equality test against that value
            ' picks them out.
            cmd.Where.String &= Fields.DateSmsSended & " = @pDateSmsSended and "
            cmd.Where.String &= Fields.SmsPhoneNumber & " <> @pSmsPhoneNumber"
            cmd.Where.AddParam("pBeginDate", dateNow.AddYears(-1))
            cmd.Where.AddParam("pEndDate", dateNow.AddYears(+1))
            cmd.Where.AddParam("pDateSmsSended", DateNull)
            cmd.Where.AddParam("pSmsPhoneNumber", String.Empty)

            ' Orden de los datos
            cmd.Order = Fields.DateCreated & " desc "

            ' Realizamos el comando
            If cmd.DoQuery Then
                For Each item As DataRow In cmd.ResultsRows
                    coleccion.Add(item)
                Next
            End If

            Return coleccion
        End Function

        ''' <summary>
        ''' Loads every aviso created within one year either side of the engine's current date,
        ''' newest first; CreateAvisos uses it as the history for its duplicate and resend checks,
        ''' so older avisos no longer block a new one.
        ''' </summary>
        Public Shared Function LoadAll() As Collection
            Dim cmd As QuerySQL

            Dim dateNow As Date = Engine.Current.Date
            Dim coleccion As New Collection

            Dim currentDB As WorksDB = Engine.Current.User.WorksDB

            cmd = New QuerySQL(currentDB)

            ' Campos
            cmd.Select = "*"

            ' Número de registros
            cmd.RecTop = 0

            ' Tablas
            cmd.FromTable = Fields.Table

            ' Filtros
            cmd.Where.String = "" & Fields.DateCreated & " between @pBeginDate and @pEndDate"
            cmd.Where.AddParam("pBeginDate", dateNow.AddYears(-1))
            cmd.Where.AddParam("pEndDate", dateNow.AddYears(+1))

            ' Orden de los datos
            cmd.Order = Fields.DateCreated & " desc "

            ' Realizamos el comando
            If cmd.DoQuery Then
                For Each item As DataRow In cmd.ResultsRows
                    coleccion.Add(item)
                Next
            End If

            Return coleccion
        End Function

#End Region

#Region " CREADOR DE AVISOS "

        ''' <summary>
        ''' Builds the candidate avisos for time revisions, kilometre revisions, due card downloads
        ''' and due tacho downloads, fills _warnings with the reasons for any skipped item, drops
        ''' those already recorded unless a resend is due, and, when merging is on, joins card and
        ''' tacho pairs and prunes downloads that are not yet due. The result is unsaved and goes to
        ''' DoInsert.
        ''' </summary>
        Public Shared Function CreateAvisos(ByRef _warnings As List(Of String), ByVal _limitDate As Date, ByVal _dateProgramedToSend As Date, _
                                            ByVal _notifyModel As NotifyModel, ByVal _notifyMode As NotifyMode, ByVal _notifyToFleetContactByEmail As Boolean, ByVal _notifyToFleetContactBySms As Boolean, ByVal _notifySendToMail As String, ByVal _notifySendToPhoneCountry As Country, ByVal _notifySendToPhoneNumber As String) As NoSavedCollection

            ' Send-to mode needs an email address or a valid phone for the notification, otherwise
            ' there is nowhere to send it.
            If _notifyMode.IsSendTo AndAlso _notifySendToMail.Trim.Length = 0 Then
                If _notifySendToPhoneCountry.IsNinguno OrElse _notifySendToPhoneNumber.Trim.Length = 0 Then
                    Throw New ArgumentException("notifyMode vs notifyEmail and notifySms")
                End If
            End If

            ' The caller's list is emptied first so it holds only this run's warnings.
            _warnings.Clear()

            Dim vueltaDescarga, nextVueltaDescarga, nextVueltaDescargaCiV As Aviso
            Dim coleccionCreada As List(Of Aviso)
            Dim coleccionFiltrada As NoSavedCollection
            Dim coleccion As Collection
            Dim avisosRevision As Revision.Collection

            Dim ccoCorreoEnvio As String
            Dim hayCcoCorreoEnvio As Boolean
            Dim crearReenvios As Boolean
            Dim diasMargenReEnvio As Integer
            Dim correos As String
            Dim notifyCountry As Country
            Dim notifyPhoneNumber As String
            Dim buscarReenvio As Boolean

            ' Both the SMS status and the notification status of every new aviso start as Empty.
            Dim status As SmsStatus = SmsStatus.Empty

            Dim dateNow As Date = Engine.Current.Date
            Dim dateLastSending As Date

            Dim needToSend As Boolean

            ' A programmed date earlier than the engine's current date is rejected; DateNull means
            ' immediate sending.
            If _dateProgramedToSend <> DateNull AndAlso _dateProgramedToSend < dateNow Then Throw New ArgumentException("dateProgramedToSend")

            coleccionCreada = New List(Of Aviso)
            coleccionFiltrada = New NoSavedCollection

            ' All stored avisos of the two-year window are loaded once and used for every
            ' duplicate test below.
            coleccion = LoadAll()
            avisosRevision = Revision.LoadAll()

            ' Email recipients are filled only when email sending is active and the send is
            ' immediate, which matches IsEMailPendingToSend ignoring programmed avisos.
            needToSend = Engine.Current.SendEMailActivate AndAlso _dateProgramedToSend = DateNull

            ' Si es toca enviar correos electrónicos nos preparamos:
            ccoCorreoEnvio = Engine.Current.EMailOfAvisosCopy
            hayCcoCorreoEnvio = Not String.IsNullOrEmpty(ccoCorreoEnvio)

            ' Obtenemos los datos de si se crean reenvíos y cuál es el mínimo de días de diferencia
            crearReenvios = Engine.Current.CrearReenvios
            ' The resend margin is at least two days: a configured 0 or 1 becomes 2, and 5 stays
            ' 5.
            diasMargenReEnvio = Max(Engine.Current.DiasReenvio, 2)

            ' Obtenemos los datos conforme se enviará las notificaciones
            Dim notifyFlotaContact As Boolean = _notifyMode.IsSendFleetContact()
            ' With no notification requested, the model is cleared so the new avisos store no
            ' notification model.
            If _notifyMode.IsNoSend Then
                _notifyModel = NotifyModel.Empty
            End If

            ' These notification targets are shared by all four loops; in fleet-contact mode each
            ' item overwrites the channels it uses, and a channel it does not use keeps what the
            ' previous item or this default left.
            If _notifyMode.IsSendTo Then
                correos = _notifySendToMail.Trim
                notifyCountry = _notifySendToPhoneCountry
                notifyPhoneNumber = _notifySendToPhoneNumber
            Else
                correos = String.Empty
                notifyPhoneNumber = String.Empty
                notifyCountry = Country.Ninguno
            End If

            ' Only time revisions due by the limit date are read; kilometre revisions take no
            ' date.
            Dim timeRevisions As Revision.Collection = avisosRevision.GetTimeRevisions(Flota.TODAS, _limitDate)
            Dim kmtrsRevisions As Revision.Collection = avisosRevision.GetKmtrsRevisions(Flota.TODAS)
            Dim revisionVehicles As List(Of Vehiculo)
            Dim nextDowns As ProximasDescargas
            Dim driversWithCardDownload As List(Of Reports.Xofer)

            ' Load next downs
            If Engine.Current.CheckDownloadCards OrElse Engine.Current.CheckDownloadVehicles Then
                ' Next downloads are computed only if card or tacho checks are on, and each
                ' lead-time setting is passed for its own kind of download.
                nextDowns = New ProximasDescargas(Engine.Current.CardDownload_PreviousDays, Engine.Current.TachoDownload_PreviousDays)
            Else
                nextDowns = Nothing
            End If

            ' Conductores con descarga de tarjeta o usuarios pendientes de revisar
            If Engine.Current.CheckDownloadCards Then
                If Engine.Current.FusionarAvisosPorDescarga Then
                    ' With merging on, the window reaches DiasMargenFusionAvisosDescarga days
                    ' beyond the limit so that a download due soon after can pair with one already
                    ' due; those not yet due are removed at the end.
                    driversWithCardDownload = nextDowns.GetDrivers(Flota.TODAS, _limitDate.AddDays(Engine.Current.DiasMargenFusionAvisosDescarga))
                Else
                    driversWithCardDownload = nextDowns.GetDrivers(Flota.TODAS, _limitDate)
                End If
            Else
                driversWithCardDownload = Nothing
            End If

            ' Crear avisos para la revisión de la antigüedad de las descargas
            If Engine.Current.CheckDownloadVehicles Then
                If Engine.Current.FusionarAvisosPorDescarga Then
                    revisionVehicles = nextDowns.GetVehicles(Flota.TODAS, _limitDate.AddDays(Engine.Current.DiasMargenFusionAvisosDescarga))
                Else
                    revisionVehicles = nextDowns.GetVehicles(Flota.TODAS, _limitDate)
                End If
            Else
                revisionVehicles = Nothing
            End If

            ' Crear avisos para la revisión temporal
            If Not timeRevisions Is Nothing Then
                ' For each time revision: skip it when warnings are disabled for the revision
                ' type, the vehicle or an active fleet, warn and skip when there is no phone
                ' contact, resolve the fleet-contact notification targets, then build the content,
                ' the reason and the recipients.
                For Each revisionRow As Revision In timeRevisions.Items()

                    ' Descartamos el caso en el que esté deshabilitada la generación de avisos
                    If Not revisionRow.TipoRevision.EnviarAvisos Then Continue For

                    '  Descartamos el caso en el que no esté habilitado envío de avisos en el vehículo
                    If Not revisionRow.Vehiculo.EnvioDeAvisos Then Continue For

                    ' Si tiene flota, descartamos el caso en el que dicha flota no esté habilitada el envío de avisos
                    If revisionRow.Vehiculo.Flota IsNot Nothing AndAlso revisionRow.Vehiculo.Flota.IsAlguna AndAlso Not revisionRow.Vehiculo.Flota.Enable Then Continue For

                    'adaptació per no posar el número de tèlefon per defecte en genera avisos massius
                    If Not revisionRow.Vehiculo.HasEMailContact AndAlso Not revisionRow.Vehiculo.HasPhoneContact Then
                        ' A vehicle with neither phone nor email gets its own warning, distinct
                        ' from the phone-only one below, and creates no aviso.
                        _warnings.Add(String.Format(My.Resources.Dominio.WarningErrorGenerarAvisoFormat, My.Resources.Dominio.RevisionTexto, revisionRow.TipoRevision.Nombre, String.Format(My.Resources.Dominio.VehiculoConMatriculaFormat, revisionRow.Vehiculo.Matricula), My.Resources.Dominio.ContactoSinTelefonoNiCorreoE))
                        Continue For
                    ElseIf Not revisionRow.Vehiculo.HasPhoneContact Then
                        _warnings.Add(String.Format(My.Resources.Dominio.WarningErrorGenerarAvisoFormat, My.Resources.Dominio.RevisionTexto, revisionRow.TipoRevision.Nombre, String.Format(My.Resources.Dominio.VehiculoConMatriculaFormat, revisionRow.Vehiculo.Matricula), My.Resources.Dominio.ContactoSinTelefono))
                        Continue For
                    Else
                        ' Chequear el tipo de notificacion: contacto de flota
                        If _notifyMode.IsSendFleetContact Then
                            ' In fleet-contact mode the notification email or phone comes from the
                            ' vehicle's fleet contact, and a missing value skips the aviso with a
                            ' warning.
                            Dim fleetContact As Contacto = revisionRow.Vehiculo.Flota.Contact

                            ' Tratar el email
                            If _notifyToFleetContactByEmail Then
                                If fleetContact.EMail.Trim.Length = 0 Then
                                    _warnings.Add(String.Format(My.Resources.Dominio.WarningErrorGenerarAvisoFormat, My.Resources.Dominio.RevisionTexto, revisionRow.TipoRevision.Nombre, String.Format(My.Resources.Dominio.VehiculoConMatriculaFormat, revisionRow.Vehiculo.Matricula), My.Resources.Dominio.ContactoFlotaSinCorreoEEnvioNotifEntrega))
                                    Continue For
                                Else
                                    ' Overwrites the shared notification email, so later items
                                    ' reuse it unless they overwrite it in turn.
                                    correos = fleetContact.EMail
                                End If
                            End If

                            ' Tratar el phone
                            If _notifyToFleetContactBySms Then
                                If fleetContact.CountryPhone.IsNinguno OrElse fleetContact.PhoneNumber.Trim.Length = 0 Then
                                    _warnings.Add(String.Format(My.Resources.Dominio.WarningErrorGenerarAvisoFormat, My.Resources.Dominio.RevisionTexto, revisionRow.TipoRevision.Nombre, String.Format(My.Resources.Dominio.VehiculoConMatriculaFormat, revisionRow.Vehiculo.Matricula), My.Resources.Dominio.ContactoFlotaSinTelefonoValidoNotifEntrega))
                                    Continue For
                                Else
                                    notifyCountry = fleetContact.CountryPhone
                                    notifyPhoneNumber = fleetContact.PhoneNumber
                                End If
                            End If
                        End If

                        ' Vamos acumulando, primeramente, los avisos con su contenido 
                        ' Aunque no los guardemos todavía, los colecionamos y filtramos.
                        Dim correoDestino() As String
                        Dim countryEnviar As Country
                        Dim phoneEnviar As String
                        Dim avisoContent As String
                        Dim motivoNuevo As MotivoAviso

                        ' Email stays Nothing unless the rules below fill it, and country and
                        ' phone are always set by the branch that follows.
                        correoDestino = Nothing
                        countryEnviar = Country.Ninguno
                        phoneEnviar = String.Empty
                        avisoContent = Aviso.ContentBuilder.FromDateRevision(revisionRow.Vehiculo, revisionRow.FechaProximaRevision, revisionRow.TipoRevision)
                        motivoNuevo = MotivoAviso.Factory.CreateFromTimeRevision(revisionRow.Vehiculo, revisionRow, revisionRow.FechaUltimaRevision)

                        ' Phone priority: fleet contact, then the organization's joker phone, then
                        ' the vehicle's own phone.
                        If revisionRow.Vehiculo.UseFlotaContact Then
                            countryEnviar = revisionRow.Vehiculo.Flota.Contact.CountryPhone
                            phoneEnviar = revisionRow.Vehiculo.Flota.Contact.PhoneNumber
                        ElseIf revisionRow.Vehiculo.SendAvisosWithJokerPhone Then
                            countryEnviar = Org.PhoneJokerCountry
                            phoneEnviar = Org.PhoneJokerNumber
                        Else
                            countryEnviar = revisionRow.Vehiculo.CountryPhone
                            phoneEnviar = revisionRow.Vehiculo.PhoneNumber
                        End If

                        ' Chequeamos si realmente hay que enviar un correo.
                        If needToSend Then
                            ' The first recipient follows the same fleet-or-own rule as the phone;
                            ' the copy address, when configured, is always the second entry.
                            If revisionRow.Vehiculo.HasEMailContact Then
                                If revisionRow.Vehiculo.UseFlotaContact Then
                                    If hayCcoCorreoEnvio Then
                                        correoDestino = {revisionRow.Vehiculo.Flota.Contact.EMail, ccoCorreoEnvio}
                                    Else
                                        correoDestino = {revisionRow.Vehiculo.Flota.Contact.EMail}
                                    End If
                                Else
                                    If hayCcoCorreoEnvio Then
                                        correoDestino = {revisionRow.Vehiculo.EMail, ccoCorreoEnvio}
                                    Else
                                        correoDestino = {revisionRow.Vehiculo.EMail}
                                    End If
                                End If
                            End If
                        End If

                        ' Id and SmsId are -1 and the send dates DateNull until DoInsert stores
                        ' the aviso; the programmed date and the notification settings are taken
                        ' from the arguments.
                        coleccionCreada.Add(New Aviso(-1, _
                                                  countryEnviar, phoneEnviar, correoDestino, motivoNuevo, avisoContent, dateNow, _
                                                  DateNull, DateNull, _dateProgramedToSend, DateNull, DateNull, _
                                                  -1, status, correos, _
                                                  status, notifyCountry, notifyPhoneNumber, notifyFlotaContact, _notifyModel))
                    End If
                Next
            End If

            ' Crear avisos para la revisión de kilómetros
            If Not kmtrsRevisions Is Nothing Then
                ' Same steps as the time revisions, except that vehicles without a phone are
                ' skipped without adding a warning, and the next-revision kilometres go into the
                ' content.
                For Each revisionKmtrs As Revision In kmtrsRevisions.Items()

                    ' Descartamos el caso en el que esté deshabilitada la generación de avisos
                    If Not revisionKmtrs.TipoRevision.EnviarAvisos Then Continue For

                    '  Descartamos el caso en el que no esté habilitado envío de avisos en el vehículo
                    If Not revisionKmtrs.Vehiculo.EnvioDeAvisos Then Continue For

                    ' Comprobamos si tiene direcciones de correo
                    If Not revisionKmtrs.Vehiculo.HasEMailContact AndAlso Not revisionKmtrs.Vehiculo.HasPhoneContact Then Continue For

                    ' adaptació per no posar el número de tèlefon per defecte en genera avisos massius
                    If Not revisionKmtrs.Vehiculo.HasPhoneContact Then Continue For

                    ' Si tiene flota, descartamos el caso en el que dicha flota no esté habilitada el envío de avisos
                    If revisionKmtrs.Vehiculo.Flota IsNot Nothing AndAlso revisionKmtrs.Vehiculo.Flota.IsAlguna AndAlso Not revisionKmtrs.Vehiculo.Flota.Enable Then Continue For

                    ' Chequear el tipo de notificacion: contacto de flota
                    If _notifyMode.IsSendFleetContact Then
                        ' The fleet-contact warnings in this loop are built from inline Spanish
                        ' text rather than the resource strings.
                        Dim fleetContact As Contacto = revisionKmtrs.Vehiculo.Flota.Contact

                        ' Tratar el email
                        If _notifyToFleetContactByEmail Then
                            If fleetContact.EMail.Trim.Length = 0 Then
                                _warnings.Add(String.Format("No se ha podido generar el aviso {0} de {1} del {2}: {3}", "revisión", revisionKmtrs.TipoRevision.Nombre, "vehículo " & revisionKmtrs.Vehiculo.Matricula, "El contacto de flota no tiene correo-e donde enviar la notificación de entrega."))
                                Continue For
                            Else
                                correos = fleetContact.EMail
                            End If
                        End If

                        ' Tratar el phone
                        If _notifyToFleetContactBySms Then
                            If fleetContact.CountryPhone.IsNinguno OrElse fleetContact.PhoneNumber.Trim.Length = 0 Then
                                _warnings.Add(String.Format("No se ha podido generar el aviso {0} de {1} del {2}: {3}", "revisión", revisionKmtrs.TipoRevision.Nombre, "vehículo " & revisionKmtrs.Vehiculo.Matricula, "El contacto de flota no tiene teléfono válido donde enviar la notificación de entrega."))
                                Continue For
                            Else
                                notifyCountry = fleetContact.CountryPhone
                                notifyPhoneNumber = fleetContact.PhoneNumber
                            End If
                        End If
                    End If

                    ' Vamos acumulando, primeramente, los avisos con su contenido 
                    ' Aunque no los guardemos todavía, los colecionamos y filtramos.
                    Dim correoDestino() As String
                    Dim countryEnviar As Country
                    Dim phoneEnviar As String
                    Dim avisoContent As String
                    Dim motivoNuevo As MotivoAviso
                    Dim kmtrs As Integer

                    correoDestino = Nothing
                    ' The revision's next-revision kilometre value is both the number shown in the
                    ' message and the limit written into it.
                    kmtrs = revisionKmtrs.KmsProximaRevision
                    countryEnviar = Country.Ninguno
                    phoneEnviar = String.Empty
                    avisoContent = Aviso.ContentBuilder.FromKmtrsRevision(kmtrs, revisionKmtrs.Vehiculo, revisionKmtrs.TipoRevision)
                    motivoNuevo = MotivoAviso.Factory.CreateFromKmRevision(revisionKmtrs.Vehiculo, revisionKmtrs, revisionKmtrs.FechaUltimaRevision)

                    If revisionKmtrs.Vehiculo.UseFlotaContact Then
                        countryEnviar = revisionKmtrs.Vehiculo.Flota.Contact.CountryPhone
                        phoneEnviar = revisionKmtrs.Vehiculo.Flota.Contact.PhoneNumber
                    ElseIf revisionKmtrs.Vehiculo.SendAvisosWithJokerPhone Then
                        countryEnviar = Org.PhoneJokerCountry
                        phoneEnviar = Org.PhoneJokerNumber
                    Else
                        countryEnviar = revisionKmtrs.Vehiculo.CountryPhone
                        phoneEnviar = revisionKmtrs.Vehiculo.PhoneNumber
                    End If

                    ' Chequeamos si realmente hay que enviar un correo.
                    If needToSend Then
                        If revisionKmtrs.Vehiculo.HasEMailContact Then
                            If revisionKmtrs.Vehiculo.UseFlotaContact Then
                                If hayCcoCorreoEnvio Then
                                    correoDestino = {revisionKmtrs.Vehiculo.Flota.Contact.EMail, ccoCorreoEnvio}
                                Else
                                    correoDestino = {revisionKmtrs.Vehiculo.Flota.Contact.EMail}
                                End If
                            Else
                                If hayCcoCorreoEnvio Then
                                    correoDestino = {revisionKmtrs.Vehiculo.EMail, ccoCorreoEnvio}
                                Else
                                    correoDestino = {revisionKmtrs.Vehiculo.EMail}
                                End If
                            End If
                        End If
                    End If

                    coleccionCreada.Add(New Aviso(-1, _
                                                    countryEnviar, phoneEnviar, correoDestino, motivoNuevo, avisoContent, dateNow, _
                                                    DateNull, DateNull, _dateProgramedToSend, DateNull, DateNull, _
                                                    -1, status, correos, _
                                                    status, notifyCountry, notifyPhoneNumber, notifyFlotaContact, _notifyModel))
                Next
            End If

            ' Crear avisos para la descarga de conductores
            If Not driversWithCardDownload Is Nothing Then
                ' Drivers with a card download due within the window; drivers with warnings
                ' disabled, no phone or an inactive fleet are skipped without a warning.
                For Each driver As Reports.Xofer In driversWithCardDownload

                    ' The checks are the same as for vehicles, applied to the driver's own
                    ' settings.
                    If Not driver.EnvioDeAvisos Then Continue For
                    If Not driver.HasPhoneContact Then Continue For
                    If driver.Flota IsNot Nothing AndAlso driver.Flota.IsAlguna AndAlso Not driver.Flota.Enable Then Continue For

                    ' Chequear el tipo de notificacion: contacto de flota
                    If _notifyMode.IsSendFleetContact Then
                        Dim fleetContact As Contacto = driver.Flota.Contact

                        ' Tratar el email
                        If _notifyToFleetContactByEmail Then
                            If fleetContact.EMail.Trim.Length = 0 Then
                                _warnings.Add(String.Format("No se ha podido generar el aviso {0} del {1} {2}: {3}", "descarga de tarjeta", "conductor", driver.LargeName, "El contacto de flota no tiene correo-e donde enviar la notificación de entrega."))
                                Continue For
                            Else
                                correos = fleetContact.EMail
                            End If
                        End If

                        ' Tratar el phone
                        If _notifyToFleetContactBySms Then
                            If fleetContact.CountryPhone.IsNinguno OrElse fleetContact.PhoneNumber.Trim.Length = 0 Then
                                _warnings.Add(String.Format("No se ha podido generar el aviso {0} del {1} {2}: {3}", "descarga de tarjeta", "conductor", driver.LargeName, "El contacto de flota no tiene teléfono válido donde enviar la notificación de entrega."))
                                Continue For
                            Else
                                notifyCountry = fleetContact.CountryPhone
                                notifyPhoneNumber = fleetContact.PhoneNumber
                            End If
                        End If
                    End If

                    ' Vamos acumulando, primeramente, los avisos con su contenido 
                    ' Aunque no los guardemos todavía, los colecionamos y filtramos.
                    Dim correoDestino() As String
                    Dim countryEnviar As Country
                    Dim phoneEnviar As String
                    Dim avisoContent As String
                    Dim motivoNuevo As MotivoAviso
                    Dim needDownload, nextDownload As Date

                    correoDestino = Nothing
                    countryEnviar = Country.Ninguno
                    phoneEnviar = String.Empty
                    ' The last card transfer is the base for the due date and also the control
                    ' date stored in the reason, which the FilterByMotivo matching compares by
                    ' day.
                    needDownload = driver.LastTransferDate
                    ' Due date equals last transfer plus the periodic days, e.g. a transfer on day
                    ' 0 with 28 periodic days gives day 28 in the message.
                    nextDownload = needDownload.AddDays(Engine.Current.CardDownload_PeriodicDays)
                    avisoContent = Aviso.ContentBuilder.FromDescargaConductor(driver, nextDownload)
                    motivoNuevo = MotivoAviso.Factory.CreateFromDownloadCard(driver, driver.LastTransferDate)

                    If driver.UseFlotaContact Then
                        countryEnviar = driver.Flota.Contact.CountryPhone
                        phoneEnviar = driver.Flota.Contact.PhoneNumber
                    ElseIf driver.SendAvisosWithJokerPhone Then
                        countryEnviar = Org.PhoneJokerCountry
                        phoneEnviar = Org.PhoneJokerNumber
                    Else
                        countryEnviar = driver.CountryPhone
                        phoneEnviar = driver.PhoneNumber
                    End If

                    ' Chequeamos si realmente hay que enviar un correo.
                    If needToSend Then
                        If driver.HasEMailContact Then
                            If driver.UseFlotaContact Then
                                If hayCcoCorreoEnvio Then
                                    correoDestino = {driver.Flota.Contact.EMail, ccoCorreoEnvio}
                                Else
                                    correoDestino = {driver.Flota.Contact.EMail}
                                End If
                            Else
                                If hayCcoCorreoEnvio Then
                                    correoDestino = {driver.EMail, ccoCorreoEnvio}
                                Else
                                    correoDestino = {driver.EMail}
                                End If
                            End If
                        End If
                    End If

                    coleccionCreada.Add(New Aviso(-1, _
                                                    countryEnviar, phoneEnviar, correoDestino, motivoNuevo, avisoContent, dateNow, _
                                                    DateNull, DateNull, _dateProgramedToSend, DateNull, DateNull, _
                                                    -1, status, correos, _
                                                    status, notifyCountry, notifyPhoneNumber, notifyFlotaContact, _notifyModel))
                Next
            End If

            ' Crear avisos para la descarga de tacógrafos
            If Not revisionVehicles Is Nothing Then
                ' Vehicles with a tacho download due within the window, handled like the drivers
                ' but with the tacho settings.
                For Each vehicle As Vehiculo In revisionVehicles

                    If Not vehicle.EnvioDeAvisos Then Continue For
                    If Not vehicle.HasPhoneContact Then Continue For
                    If vehicle.Flota IsNot Nothing AndAlso vehicle.Flota.IsAlguna AndAlso Not vehicle.Flota.Enable Then Continue For

                    ' Si debemos notificarlo a flota
                    If _notifyMode.IsSendFleetContact Then
                        Dim fleetContact As Contacto = vehicle.Flota.Contact

                        ' Chequear el tipo de notificacion: contacto de flota
                        ' Tratar el email
                        If _notifyToFleetContactByEmail Then
                            If fleetContact.EMail.Trim.Length = 0 Then
                                _warnings.Add(String.Format("No se ha podido generar el aviso {0} del {1} {2}: {3}", "descarga", "vehículo", vehicle.Matricula, "El contacto de flota no tiene correo-e donde enviar la notificación de entrega."))
                                Continue For
                            Else
                                correos = fleetContact.EMail
                            End If
                        End If

                        ' Tratar el phone
                        If _notifyToFleetContactBySms Then
                            If fleetContact.CountryPhone.IsNinguno OrElse fleetContact.PhoneNumber.Trim.Length = 0 Then
                                _warnings.Add(String.Format("No se ha podido generar el aviso {0} del {1} {2}: {3}", "descarga", "vehículo", vehicle.Matricula, "El contacto de flota no tiene teléfono válido donde enviar la notificación de entrega."))
                                Continue For
                            Else
                                notifyCountry = fleetContact.CountryPhone
                                notifyPhoneNumber = fleetContact.PhoneNumber
                            End If
                        End If
                    End If

                    ' Vamos acumulando, primeramente, los avisos con su contenido 
                    ' Aunque no los guardemos todavía, los colecionamos y filtramos.
                    Dim correoDestino() As String
                    Dim countryEnviar As Country
                    Dim phoneEnviar As String
                    Dim avisoContent As String
                    Dim motivoNuevo As MotivoAviso
                    Dim needDownload, nextDownload As Date

                    correoDestino = Nothing
                    countryEnviar = Country.Ninguno
                    phoneEnviar = String.Empty
                    ' Due date equals last tacho transfer plus TachoDownload_PeriodicDays; the
                    ' reason stores the transfer date as its control date.
                    needDownload = vehicle.LastTransferDate
                    nextDownload = needDownload.AddDays(Engine.Current.TachoDownload_PeriodicDays)
                    avisoContent = Aviso.ContentBuilder.FromDescargaVehicle(vehicle, nextDownload)
                    motivoNuevo = MotivoAviso.Factory.CreateFromDownloadTacho(vehicle, vehicle.LastTransferDate)

                    If vehicle.UseFlotaContact Then
                        countryEnviar = vehicle.Flota.Contact.CountryPhone
                        phoneEnviar = vehicle.Flota.Contact.PhoneNumber
                    ElseIf vehicle.SendAvisosWithJokerPhone Then
                        countryEnviar = Org.PhoneJokerCountry
                        phoneEnviar = Org.PhoneJokerNumber
                    Else
                        countryEnviar = vehicle.CountryPhone
                        phoneEnviar = vehicle.PhoneNumber
                    End If

                    ' Chequeamos si realmente hay que enviar un correo.
                    If needToSend Then
                        If vehicle.HasEMailContact Then
                            If vehicle.UseFlotaContact Then
                                If hayCcoCorreoEnvio Then
                                    correoDestino = {vehicle.Flota.Contact.EMail, ccoCorreoEnvio}
                                Else
                                    correoDestino = {vehicle.Flota.Contact.EMail}
                                End If
                            Else
                                If hayCcoCorreoEnvio Then
                                    correoDestino = {vehicle.EMail, ccoCorreoEnvio}
                                Else
                                    correoDestino = {vehicle.EMail}
                                End If
                            End If
                        End If
                    End If

                    coleccionCreada.Add(New Aviso(-1, _
                                                   countryEnviar, phoneEnviar, correoDestino, motivoNuevo, avisoContent, dateNow, _
                                                   DateNull, DateNull, _dateProgramedToSend, DateNull, DateNull, _
                                                   -1, status, correos, _
                                                   status, notifyCountry, notifyPhoneNumber, notifyFlotaContact, _notifyModel))
                Next
            End If

            ' Analizamos los avisos generados.
            '  - No damos de alta avisos que ya se han enviado y no se han cumplido las condiciones de reenvío, lo volcamos en la colección
            For Each nuevoAviso As Aviso In coleccionCreada
                ' Keeps a new aviso only when no stored aviso has its reason or, with resends
                ' enabled, when the last send plus the margin falls before the limit date.
                buscarReenvio = False

                ' Matches through the reason rules of FindFirstByMotivo, so a stored combined
                ' download blocks a new single card or tacho warning for the same control day.
                vueltaDescarga = coleccion.FindFirstByMotivo(nuevoAviso.Motivo)
                If crearReenvios Then
                    dateLastSending = coleccion.FindLastSendDateByMotivo(nuevoAviso.Motivo)

                    ' Example: last send on day 10 with a 2-day margin gives day 12, so a limit of
                    ' day 15 allows a resend and a limit of day 12 does not. A DateNull result,
                    ' meaning a copy is still unsent, never allows one.
                    If Not vueltaDescarga.IsEmpty AndAlso dateLastSending <> DateNull AndAlso dateLastSending.AddDays(diasMargenReEnvio) < _limitDate Then
                        buscarReenvio = True
                    ElseIf vueltaDescarga.IsEmpty Then
                        buscarReenvio = True
                    End If
                Else
                    If vueltaDescarga.IsEmpty Then
                        buscarReenvio = True
                    End If
                End If

                ' Candidates that fail the test are dropped without a warning.
                If buscarReenvio Then
                    coleccionFiltrada.Add(nuevoAviso)
                End If
            Next

            ' Si no debemos fusionarlos no es necesario continuar.
            If Not Engine.Current.FusionarAvisosPorDescarga Then Return coleccionFiltrada

            ' - Si hay un aviso de tacógrafo y otro de tarjeta con los mismos datos de contacto
            '   los fusionamos creando un nuevo aviso e insertamos ese nuevo aviso en la coleccion.
            Dim index1 As Integer = 0

            ' The length is read again on each pass, since a merge shrinks the list.
            Do While index1 < coleccionFiltrada.Items.Length
                vueltaDescarga = coleccionFiltrada.Items(index1)

                ' Looks for the first later aviso that can merge with the current one; each aviso
                ' merges with at most one partner.
                For index2 As Integer = index1 + 1 To coleccionFiltrada.Items.Length - 1

                    Try
                        nextVueltaDescarga = coleccionFiltrada.Items(index2)
                        ' pFusionaDescargaCiV signals "not mergeable" by throwing, so the catch
                        ' below just tries the next candidate.
                        nextVueltaDescargaCiV = pFusionaDescargaCiV(vueltaDescarga, nextVueltaDescarga, _limitDate)
                        coleccionFiltrada.SetItem(index1, nextVueltaDescargaCiV)
                        coleccionFiltrada.RemoveAt(index2)
                    Catch ex As Exception
                        ' Any exception from the merge, including a contact mismatch or an invalid
                        ' type pair, moves on to the next index2.
                        Continue For
                    End Try

                    ' Reached only after a successful merge: the merged aviso replaces index1 and
                    ' the partner is removed, so the scan stops there.
                    Exit For
                Next

                index1 += 1
            Loop

            ' Una vez fusionados los que son fusionables descartamos aquellos cuya descarga todavía no corresponde.
            For index As Integer = coleccionFiltrada.Items.Length - 1 To 0 Step -1

                ' Walks from the end so that RemoveAt never shifts an index not yet visited; only
                ' single tacho and single card avisos are tested here.
                If TypeOf coleccionFiltrada.Items(index).Motivo.Details Is MotivoAviso.AvisoPorDescargaTacografo Then
                    Dim detailsTMP As MotivoAviso.AvisoPorDescargaTacografo = CType(coleccionFiltrada.Items(index).Motivo.Details, MotivoAviso.AvisoPorDescargaTacografo)
                    ' Drops avisos that entered only through the widened merge window and found no
                    ' partner.
                    If pIsFutureDownload(detailsTMP.Vehiculo, _limitDate) Then
                        coleccionFiltrada.RemoveAt(index)
                    End If
                ElseIf TypeOf coleccionFiltrada.Items(index).Motivo.Details Is MotivoAviso.AvisoPorDescargaTarjeta Then
                    Dim detailsTMP As MotivoAviso.AvisoPorDescargaTarjeta = CType(coleccionFiltrada.Items(index).Motivo.Details, MotivoAviso.AvisoPorDescargaTarjeta)
                    If pIsFutureDownload(detailsTMP.Xofer, _limitDate) Then
                        coleccionFiltrada.RemoveAt(index)
                    End If
                End If
            Next

            Return coleccionFiltrada
        End Function

        ''' <summary>
        ''' Tells whether a vehicle's tacho download is not yet inside its lead time at the limit
        ''' date.
        ''' </summary>
        Private Shared Function pIsFutureDownload(ByVal _item As Vehiculo, ByVal _limitDate As Date) As Boolean
            ' Moves the limit to 23:59 of its day, so a download due at any time up to the end of
            ' the limit day counts as due.
            _limitDate = _limitDate.Date.AddDays(1).AddMinutes(-1)

            ' Lead start = last transfer + periodic days − previous days; e.g. a transfer on day 0
            ' with 28 periodic and 7 previous days gives day 21, which is future for a limit of
            ' day 20 and due for a limit of day 21.
            Return _item.LastTransferDate.AddDays(Engine.Current.TachoDownload_PeriodicDays).AddDays(-1 * Engine.Current.TachoDownload_PreviousDays) > _limitDate
        End Function

        ''' <summary>
        ''' Same test for a driver card, using the card periodic and previous-day settings.
        ''' </summary>
        Private Shared Function pIsFutureDownload(ByVal _item As Reports.Xofer, ByVal _limitDate As Date) As Boolean
            _limitDate = _limitDate.Date.AddDays(1).AddMinutes(-1)

            Return _item.LastTransferDate.AddDays(Engine.Current.CardDownload_PeriodicDays).AddDays(-1 * Engine.Current.CardDownload_PreviousDays) > _limitDate
        End Function

        ''' <summary>
        ''' Inserts every aviso of the list in one transaction after validating them all first, so a
        ''' single invalid aviso stops the insert before anything is written; with _updateDate it
        ''' then calls Org.UpdateAvisosDate.
        ''' </summary>
        Public Shared Sub DoInsert(ByVal _collection As NoSavedCollection, ByVal _updateDate As Boolean)
            Const UpdateErrorLabel As String = "Insert failed at DTAVISOS. "

            For Each item As Aviso In _collection.Items
                ' Runs the same checks as pCheckDades for each item; the first failure throws
                ' without reporting which item failed.
                If Not pCheckDades(item.SmsCountry, item.SmsPhoneNumber, item.EMails, item.Content, _dateSendProgramed:=item.DateSmsSendProgramed, _smsNotifyCountry:=item.SmsNotifyCountry, _smsNotifyPhoneNumber:=item.SmsNotifyPhoneNumber, _eMailNotify:=item.EmailNotify) Then
                    Throw New ArgumentException("collection")
                End If
            Next

            Dim cmd As EditSQL
            Dim newId As Integer
            Dim db As WorksDB = Engine.Current.User.WorksDB
            ' One transaction covers the whole batch, so either every row is inserted or none is.
            db.TransBegin()

            Try
                For Each item As Aviso In _collection.Items
                    cmd = New EditSQL(db)
                    ' Each new Id is the value from DoGetLastInt32 plus one, read again for every
                    ' item so that consecutive inserts in the batch get consecutive ids.
                    newId = db.DoGetLastInt32(Fields.Table, Fields.Id) + 1
                    ' The Id is written to the object before the insert and is not reset on
                    ' rollback, so after a failure the objects hold ids that were never stored.
                    item.m_id = newId

                    cmd.Table = Fields.Table
                    cmd.Add(Fields.Id, item.Id)
                    cmd.Add(Fields.Content, item.Content)
                    cmd.Add(Fields.DateCreated, item.DateCreated)
                    cmd.Add(Fields.DateEMailSended, item.DateEmailSended)
                    cmd.Add(Fields.DateSendEMailNotify, item.DateSendEMailNotify)
                    cmd.Add(Fields.DateSendSMSNotify, item.DateSendSmsNotify)
                    cmd.Add(Fields.DateSmsSended, item.DateSmsSended)
                    cmd.Add(Fields.DateSmsSendProgramed, item.DateSmsSendProgramed)
                    cmd.Add(Fields.EmailNotify, item.EmailNotify)
                    If item.EMails Is Nothing Then
                        cmd.Add(Fields.EMails, String.Empty)
                    Else
                        cmd.Add(Fields.EMails, String.Join(SEP_EMAIL, item.EMails))
                    End If
                    cmd.Add(Fields.MotivoAvisoCode, item.Motivo.Code)
                    cmd.Add(Fields.SmsId, item.SmsId)
                    cmd.Add(Fields.SmsCountryCode, item.SmsCountry.Code)
                    cmd.Add(Fields.SmsNotifyCountryCode, item.SmsNotifyCountry.Code)
                    cmd.Add(Fields.SMSNotifyStatusCode, item.SmsNotifyStatus.Code)
                    cmd.Add(Fields.SmsNotifyPhoneNumber, item.SmsNotifyPhoneNumber)
                    cmd.Add(Fields.SmsPhoneNumber, item.SmsPhoneNumber)
                    cmd.Add(Fields.SmsStatusCode, item.SmsStatus.Code)
                    cmd.Add(Fields.UseFlotaContactToNotify, ConvertBooleanToYN(item.UseFlotaContactToNotify))
                    cmd.Add(Fields.NotifyModelCode, item.NotifyModel.Code)

                    ' A false result becomes an exception so the whole batch rolls back.
                    If Not cmd.DoInsert Then Throw New Exception("cmd.DoInsert")
                Next

                ' Committed before Org.UpdateAvisosDate runs, so a failure there does not undo the
                ' inserted avisos.
                db.TransEnd(True)
            Catch ex As Exception
                db.TransEnd(False)
                Throw New ApplicationException(UpdateErrorLabel & ex.Message)
            End Try

            If _updateDate Then
                Org.UpdateAvisosDate()
            End If
        End Sub

        'Proceso de fusión por vuelta o descarga
        '- Si el conductor del aviso de descarga de tarjeta y el vehículo del aviso de descarga de tacógrfo estan en la flota del transportista, calculamos el motivo y el contingut.
        'El motivo es para cada aviso por separado y ya esta calculado, el contenido mezclaremos los dos con una regla: ante la posibilidad de que se haga la descarga
        'de la tarjeta y no del tacógrafo o viceversa, escogemos siempre la fecha más pequeña de las dos.
        Private Shared Function pFusionaDescargaCiV(ByVal _aviso1 As Aviso, ByVal _aviso2 As Aviso, ByVal _limitDate As Date) As Aviso

            Dim detailsTacho As MotivoAviso.AvisoPorDescargaTacografo = Nothing
            Dim detailsCard As MotivoAviso.AvisoPorDescargaTarjeta = Nothing
            Dim isFusionable As Boolean = False

            ' Avisos with different contact data are never merged; the exception tells the
            ' caller's loop to try the next partner.
            If Not pIsSameDataContact(_aviso1, _aviso2) Then Throw New ArgumentException("Fusion is not possible. Different data contact.")

            ' Only a tacho warning and a card warning, in either order, can merge; the details are
            ' assigned so that detailsTacho and detailsCard are right whichever comes first.
            If TypeOf _aviso1.Motivo.Details Is MotivoAviso.AvisoPorDescargaTacografo Then
                If TypeOf _aviso2.Motivo.Details Is MotivoAviso.AvisoPorDescargaTarjeta Then
                    isFusionable = True
                    detailsTacho = CType(_aviso1.Motivo.Details, MotivoAviso.AvisoPorDescargaTacografo)
                    detailsCard = CType(_aviso2.Motivo.Details, MotivoAviso.AvisoPorDescargaTarjeta)
                End If

            ElseIf TypeOf _aviso1.Motivo.Details Is MotivoAviso.AvisoPorDescargaTarjeta Then
                If TypeOf _aviso2.Motivo.Details Is MotivoAviso.AvisoPorDescargaTacografo Then
                    isFusionable = True
                    detailsCard = CType(_aviso1.Motivo.Details, MotivoAviso.AvisoPorDescargaTarjeta)
                    detailsTacho = CType(_aviso2.Motivo.Details, MotivoAviso.AvisoPorDescargaTacografo)
                End If
            End If

            If Not isFusionable Then Throw New ArgumentException("Fusion is not possible. Invalid combination.")
            ' When both downloads are still in the future the pair is refused, so a pair is merged
            ' only if at least one of them is due.
            If pIsFutureDownload(detailsTacho.Vehiculo, _limitDate) AndAlso pIsFutureDownload(detailsCard.Xofer, _limitDate) Then Throw New ArgumentException("Fusion is not possible. Are future downloads.")

            ' Una vez creadas las condiciones de fusión procedemos a la fusión:

            ' Calculamos el motivo
            Dim avisoX As Aviso
            Dim motivoFusion As MotivoAviso
            Dim nextDownloadCard, nextDownloadTacho As Date

            ' Each next-download date is the last transfer plus its periodic days; the message
            ' shows the earlier one, e.g. card on day 30 and tacho on day 25 give day 25.
            nextDownloadCard = detailsCard.Xofer.LastTransferDate.AddDays(Engine.Current.CardDownload_PeriodicDays)
            nextDownloadTacho = detailsTacho.Vehiculo.LastTransferDate.AddDays(Engine.Current.TachoDownload_PeriodicDays)

            ' The merged reason keeps both control dates, which lets FilterByMotivo later match it
            ' against either single warning.
            motivoFusion = MotivoAviso.Factory.CreateFromDownloads(detailsTacho.Vehiculo, detailsCard.Xofer, detailsTacho.FechaUltimoControl, detailsCard.FechaUltimoControl)

            ' Calculamos el contenido
            Dim contentFusion As String = Aviso.ContentBuilder.FromDescargas(detailsCard.Xofer, detailsTacho.Vehiculo, New Date(Min(nextDownloadCard.Ticks, nextDownloadTacho.Ticks)))

            ' Calculamos los correos
            Dim correosFusion() As String
            Dim correoNotify As String
            Dim countryNotify As Country
            Dim phoneNotify As String
            Dim useFlotaNotify As Boolean
            Dim modelNotify As NotifyModel

            ' Email recipients come from the first aviso when it has any, otherwise from the
            ' second.
            If _aviso1.EMails IsNot Nothing AndAlso _aviso1.EMails.Length > 0 Then
                correosFusion = _aviso1.EMails
            Else
                correosFusion = _aviso2.EMails
            End If

            ' The notification email follows the same first-non-empty rule.
            If _aviso1.EmailNotify IsNot Nothing AndAlso _aviso1.EmailNotify.Length > 0 Then
                correoNotify = _aviso1.EmailNotify
            Else
                correoNotify = _aviso2.EmailNotify
            End If

            'Si aviso 1 tiene guardado un SMSnotify nos quedamos con los datos, si no, los del aviso 2
            If Not _aviso1.SmsNotifyCountry.IsNinguno AndAlso _aviso1.SmsNotifyPhoneNumber.Length > 0 Then
                countryNotify = _aviso1.SmsNotifyCountry
                phoneNotify = _aviso1.SmsNotifyPhoneNumber
                useFlotaNotify = _aviso1.UseFlotaContactToNotify
            Else
                countryNotify = _aviso2.SmsNotifyCountry
                phoneNotify = _aviso2.SmsNotifyPhoneNumber
                useFlotaNotify = _aviso2.UseFlotaContactToNotify
            End If

            ' An Individual model on either side wins, then Group, otherwise Empty.
            If _aviso1.NotifyModel.IsIndividual OrElse _aviso2.NotifyModel.IsIndividual Then
                modelNotify = NotifyModel.Individual
            ElseIf _aviso1.NotifyModel.IsGroup OrElse _aviso2.NotifyModel.IsGroup Then
                modelNotify = NotifyModel.Group
            Else
                modelNotify = NotifyModel.Empty
            End If

            ' The merged aviso keeps the first one's SMS phone, creation date and programmed date,
            ' resets both statuses to Empty, and has Id -1 like the rest of the candidates.
            avisoX = New Aviso(-1, _
                               _aviso1.SmsCountry, _aviso1.SmsPhoneNumber, correosFusion, motivoFusion, contentFusion, _aviso1.DateCreated, _
                               DateNull, DateNull, _aviso1.DateSmsSendProgramed, DateNull, DateNull, _
                               -1, SmsStatus.Empty, correoNotify, _
                               SmsStatus.Empty, countryNotify, phoneNotify, useFlotaNotify, modelNotify)

            Return avisoX
        End Function

        ''' <summary>
        ''' Two avisos share contact data only when neither uses the joker phone, both belong to the
        ''' same real fleet, and they target the same SMS country and number.
        ''' </summary>
        Private Shared Function pIsSameDataContact(ByVal _aviso1 As Aviso, ByVal _aviso2 As Aviso) As Boolean
            ' Avisos sent to the joker phone are never paired.
            If _aviso1.Motivo.Details.UseJokerPhone OrElse _aviso2.Motivo.Details.UseJokerPhone Then Return False

            ' Si son diferentes flotas, no, fuera:
            If _aviso1.Motivo.Details.Flota.IsNinguna Then Return False
            ' An aviso without a fleet can't be merged with anything.
            If _aviso2.Motivo.Details.Flota.IsNinguna Then Return False
            If _aviso1.Motivo.Details.Flota.Id <> _aviso2.Motivo.Details.Flota.Id Then Return False

            ' Si son diferente numero de movil, no las alimos fuera:
            If _aviso1.SmsCountry.Code <> _aviso2.SmsCountry.Code Then Return False
            ' A plain string comparison, so numbers that differ only in spacing count as
            ' different.
            If _aviso1.SmsPhoneNumber <> _aviso2.SmsPhoneNumber Then Return False

            Return True
        End Function

        ''' <summary>
        ''' Deletes the rows with the given ids in one statement inside a transaction; the ids come
        ''' from Integer.ToString, so the IN list holds only numbers.
        ''' </summary>
        Private Shared Sub pDoDelete(ByVal _ids() As String)
            Const cmdDoDeleteLabel As String = "cmd.DoDelete"
            Const deleteErrorLabel As String = "DoDelete failed at DTAVISOS. "

            Dim cmd As DeleteSQL
            Dim db As WorksDB = Engine.Current.User.WorksDB
            db.TransBegin()

            Try
                cmd = New DeleteSQL(db)
                cmd.Table = Fields.Table
                ' Builds the IN list by joining the ids with commas, e.g. 3, 7 and 9 give "Id in
                ' (3,7,9)".
                cmd.Where.String = Fields.Id & " in (" & String.Join(",", _ids) & ")"

                If Not cmd.DoDelete Then Throw New Exception(cmdDoDeleteLabel)

                db.TransEnd(True)
            Catch ex As Exception
                db.TransEnd(False)
                Throw New ApplicationException(deleteErrorLabel & ex.Message)
            End Try
        End Sub

        ''' <summary>
        ''' Stores the gateway SMS id for the aviso, but only if the row still has SmsId -1; the
        ''' object's SmsId is updated only after DoUpdate reports success.
        ''' </summary>
        Public Shared Sub UpdateSmsId(ByRef _item As Aviso, ByVal _smsId As Integer)
            If _smsId < 1 Then Throw New ArgumentException("smsId")

            Const cmdUpdateLabel As String = "cmd.DoUpdate"
            Const updateErrorLabel As String = "Update failed at DTAVISOS. "

            Dim cmd As EditSQL
            Dim db As WorksDB = Engine.Current.User.WorksDB
            db.TransBegin()

            Try
                cmd = New EditSQL(db)
                cmd.Table = Fields.Table
                cmd.Add(Fields.SmsId, _smsId)
                ' The extra SmsId = -1 condition makes the update apply only while no SMS id has
                ' been stored, so one already there is never overwritten.
                cmd.Where.String = Fields.Id & " = " & _item.Id & " and " & Fields.SmsId & " = " & -1

                If Not cmd.DoUpdate Then Throw New Exception(cmdUpdateLabel)
                ' Set before the commit, so a failing TransEnd would leave the object ahead of the
                ' database.
                _item.m_smsId = _smsId

                db.TransEnd(True)
            Catch ex As Exception
                db.TransEnd(False)
                Throw New ApplicationException(updateErrorLabel & ex.Message)
            End Try
        End Sub

#End Region

#Region " SHARED: CheckDades "

        ''' <summary>
        ''' Validates one aviso's data before insert: the SMS phone is required, email addresses
        ''' only when a list exists, content length, and a programmed date only when set, plus the
        ''' notification phone and email when present.
        ''' </summary>
        Private Shared Function pCheckDades(ByVal _smsCountry As Country, ByVal _smsPhoneNumber As String, _
            ByVal _eMails() As String, ByVal _content As String, ByVal _dateSendProgramed As Date, _
            ByVal _smsNotifyCountry As Country, ByVal _smsNotifyPhoneNumber As String, _
            ByVal _eMailNotify As String) As Boolean

            ' The main SMS phone is always validated, so an aviso without a valid phone can't be
            ' inserted.
            If Not CheckPhoneNumber(_smsCountry, _smsPhoneNumber) Then Return False
            If _eMails IsNot Nothing AndAlso Not CheckEMails(_eMails) Then Return False
            If Not CheckContent(_content) Then Return False
            ' DateNull means immediate send and is not checked. Any other date must not be
            ' earlier than the current date.
            If _dateSendProgramed <> DateNull AndAlso Not CheckDateSendProgramed(_dateSendProgramed) Then Return False

            ' The notification phone is validated as soon as either its country or its number is
            ' set, so a half-filled pair fails.
            If Not _smsNotifyCountry.IsNinguno OrElse _smsNotifyPhoneNumber.Trim.Length > 0 Then
                If Not CheckPhoneNumber(_smsNotifyCountry, _smsNotifyPhoneNumber) Then Return False
            End If

            ' A blank notification email is allowed; a non-blank one must pass CheckEMail.
            If _eMailNotify.Trim.Length > 0 Then
                If Not CheckEMail(_eMailNotify) Then Return False
            End If

            Return True
        End Function

        ''' <summary>
        ''' Verifica si el contingut del avis és correcte.
        ''' </summary>
        ''' <param name="_value">Contingut del missatge.</param>
        ''' <remarks></remarks>
        Public Shared Function CheckContent(ByVal _value As String) As Boolean
            ' 160 is the same limit as MaxLen.Content.
            Return Validate.Len(_value, 160)
        End Function

        ''' <summary>
        ''' Verifica si la data de programació d'enviament és correcte.
        ''' </summary>
        ''' <param name="_value">Data a verificar.</param>
        ''' <remarks></remarks>
        Public Shared Function CheckDateSendProgramed(ByVal _value As Date) As Boolean
            ' The comparison includes the time of day, so a programmed time earlier today than the
            ' engine's current time fails.
            Return _value >= Engine.Current.Date
        End Function

        ''' <summary>
        ''' Verifica si els correus és correcte.
        ''' </summary>
        ''' <param name="_values">Correus electrònics a verificar.</param>
        ''' <remarks></remarks>
        Public Shared Function CheckEMails(ByVal _values() As String) As Boolean
            ' An empty array fails, while pCheckDades skips this check entirely when the list is
            ' Nothing.
            If _values.Length = 0 Then Return False

            For i As Integer = 0 To _values.Length - 1
                ' Each address must pass Validate.EMail with a limit of 49, and the first failure
                ' ends the check.
                If Not Validate.EMail(_values(i), 49) Then Return False
            Next

            Return True
        End Function

        ''' <summary>
        ''' Verifica si el correu és correcte.
        ''' </summary>
        ''' <param name="_value">Correu electrònic a verificar.</param>
        ''' <remarks></remarks>
        Public Shared Function CheckEMail(ByVal _value As String) As Boolean
            ' A blank or whitespace-only address counts as valid, meaning no notification email.
            If _value.Trim().Length = 0 Then Return True

            Return Validate.EMail(_value, Aviso.MaxLen.EmailNotify)
        End Function

        ''' <summary>
        ''' Indica si el número dado es correcto.
        ''' </summary>
        ''' <param name="_phoneNumber">Número de teléfono del destinatario.</param>
        ''' <param name="_country">Prefijo del teléfono del destinatario.</param>
        ''' <remarks></remarks>
        Public Shared Function CheckPhoneNumber(ByVal _country As Country, ByVal _phoneNumber As String) As Boolean
            ' Argument order is country first, then number, the reverse of the documented
            ' parameter order.
            Return Validate.PhoneNumber(_country, _phoneNumber)
        End Function

#End Region

    End Class
End Namespace
