Imports Ixtavex.Common
Imports System.Collections.Generic

Namespace Dominio
Public Class SMS

    Public Class ValidCharsCollection

        Private Shared m_singles As Char()
        Public Shared ReadOnly Property Singles() As Char()
            Get
                If m_singles Is Nothing Then
                    m_singles = New Char() {Chr(13), Chr(10), " ", _
                                                  "!", "¡", "?", "¿", Chr(34), "#", "$", "%", "&", _
                                                  Chr(39), "(", ")", "*", "+", "-", ",", ".", "/", _
                                                  ":", ";", "<", ">", "=", _
                                                  "@", _
                                                  "0", "1", "2", "3", "4", "5", "6", "7", "8", "9", _
                                                  "A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", _
                                                      "L", "M", "N", "Ñ", "O", "P", "Q", "R", "S", "T", "U", _
                                                      "V", "W", "X", "Y", "Z", _
                                                  "a", "b", "c", "d", "e", "f", "g", "h", "i", "j", "k", _
                                                      "l", "m", "n", "ñ", "o", "p", "q", "r", "s", "t", "u", _
                                                      "v", "w", "x", "y", "z"}

                End If

                Return m_singles
            End Get
        End Property
        Public Shared Function FindSingleIdx(ByVal _value As Char) As Integer
            For index As Integer = 0 To Singles.Length - 1
                If Singles(index) = _value Then Return index
            Next
            Return -1
        End Function


        Private Shared m_doubles As Char()
        Public Shared ReadOnly Property Doubles() As Char()
            Get
                If m_doubles Is Nothing Then

                    '[,],\,€,|,^,{,},~
                    m_doubles = New Char() {"[", "]", "\", "€", "|", "^", "{", "}", "~"}

                End If

                Return m_doubles
            End Get
        End Property
        Public Shared Function FindDoubleIdx(ByVal _value As Char) As Integer
            For index As Integer = 0 To Doubles.Length - 1
                If Doubles(index) = _value Then Return index
            Next
            Return -1
        End Function

    End Class

    Private Class SmsIdxStatus
        Public Shared Empty As SmsIdxStatus = New SmsIdxStatus
        Private Sub New()
            SmsId = -1
            SmsStatus = Dictionary.SmsStatus.Empty
            IdSmsNotify = -1
            SmsSendDate = Constants.DateNull
            EMailNotifyDateSend = Constants.DateNull
            m_smsNotifySendDate = Constants.DateNull
            m_smsNotifyStatus = Dictionary.SmsStatus.Empty
        End Sub
        Public Sub New(ByVal _valuesComaSep As String)
            Dim values As String() = _valuesComaSep.Split(",")
            If values.Length <> 5 Then Throw New ArgumentException("_valuesComaSep")
            SmsId = Integer.Parse(values(0))
            SmsStatus = Dictionary.SmsStatus.All.FindByCode(Byte.Parse(values(1)))
            IdSmsNotify = Integer.Parse(values(2))
            EMailNotifyDateSend = DateTime.Parse(values(3))
            SmsSendDate = DateTime.Parse(values(4))
            m_smsNotifySendDate = Constants.DateNull
            m_smsNotifyStatus = Dictionary.SmsStatus.Empty
        End Sub

        Public ReadOnly SmsId As Integer
        Public ReadOnly SmsStatus As Dictionary.SmsStatus
        Public ReadOnly IdSmsNotify As Integer
        Public ReadOnly SmsSendDate As Date
        Public ReadOnly EMailNotifyDateSend As Date

        Private m_smsNotifySendDate As Date
        Public ReadOnly Property SMSNotifySendDate() As DateTime
            Get
                Return m_smsNotifySendDate
            End Get
        End Property

        Private m_smsNotifyStatus As Dictionary.SmsStatus
        Public ReadOnly Property SMSNotifyStatus() As Dictionary.SmsStatus
            Get
                Return m_smsNotifyStatus
            End Get
        End Property

        Public ReadOnly Property IsEmpty() As Boolean
            Get
                Return SmsId = Empty.SmsId
            End Get
        End Property

        Public Class Collection
            Implements IDisposable

            Private m_items As List(Of SmsIdxStatus)

            Public Sub New()
                m_items = New List(Of SmsIdxStatus)
            End Sub

            Public Sub [Add](ByVal _valuesSemicolonSep As String)
                If _valuesSemicolonSep.Trim.Length = 0 Then Return

                Dim values As String() = _valuesSemicolonSep.Split(";")
                For Each value As String In values
                    If value.Trim.Length = 0 Then Continue For
                    Dim reg As SmsIdxStatus = New SmsIdxStatus(value)
                    If reg.SmsId < 1 Then Continue For
                    If FindBySmsId(reg.SmsId).IsEmpty = False Then Continue For
                    m_items.Add(reg)
                Next
            End Sub

            Public Function FindBySmsId(ByVal _value As Integer) As SmsIdxStatus
                For Each item As SmsIdxStatus In m_items
                    If item.SmsId = _value Then Return item
                Next

                Return SmsIdxStatus.Empty
            End Function

            Public Function Items() As SmsIdxStatus()
                Return m_items.ToArray
            End Function

            Public Sub LoadNotifyStatus()
                Dim IdsSmsNotify As List(Of String) = New List(Of String)
                Dim SmsIdsNotificados As String = String.Empty

                For Each item As SmsIdxStatus In m_items
                    If item.IdSmsNotify = -1 Then Continue For
                    If IdsSmsNotify.Contains(item.IdSmsNotify.ToString) = False Then IdsSmsNotify.Add(item.IdSmsNotify.ToString)
                Next

                If IdsSmsNotify.Count = 0 Then Return

                Dim result As String = smsService.LoadSmsStatusCodeById _
                            (Engine.Current.SMSUserName, Engine.Current.SMSPassword, String.Join(".", IdsSmsNotify.ToArray), SmsIdsNotificados)

                Dim resultStatus As Dictionary.SmsResponseStatus = Dictionary.SmsResponseStatus.All.FindByMsg(result)
                If resultStatus.IsUndefined = False Then
                    Throw New Exception(resultStatus.Description)
                End If

                Dim notifyResults As SmsIdxStatus.Collection = New SmsIdxStatus.Collection
                notifyResults.Add(result)

                Dim notifyResult As SmsIdxStatus
                For Each item As SmsIdxStatus In m_items
                    notifyResult = notifyResults.FindBySmsId(item.IdSmsNotify)
                    If notifyResult.IsEmpty Then Continue For
                    item.m_smsNotifySendDate = notifyResult.SmsSendDate
                    item.m_smsNotifyStatus = notifyResult.SmsStatus
                Next
            End Sub

#Region "Dispose"

            Private disposedValue As Boolean = False        'To detect redundant calls
            Protected Overridable Sub Dispose(ByVal disposing As Boolean)
                If Not Me.disposedValue Then
                    If Not m_items Is Nothing Then
                        m_items.Clear()
                        m_items = Nothing
                    End If
                End If
                Me.disposedValue = True
            End Sub
            Public Sub Dispose() Implements IDisposable.Dispose
                ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
                Dispose(True)
                GC.SuppressFinalize(Me)
            End Sub

#End Region


        End Class
    End Class

    Friend Shared Sub DoUpdateStatus(ByVal _collection As Aviso.Collection)
        Dim userName As String = Engine.Current.SMSUserName
        Dim password As String = Engine.Current.SMSPassword
        Dim cookie As String = String.Empty
        Dim SmsIdsLoad As String = String.Empty

        For Each reg As Aviso In _collection.Items
            If reg.SmsId = -1 Then Continue For
            SmsIdsLoad &= reg.SmsId & "."
        Next
        If SmsIdsLoad.Trim.Length = 0 Then Exit Sub
        Dim results As String = smsService.LoadSmsStatusCodeById _
                        (userName, password, SmsIdsLoad, cookie)

        Dim resultStatus As Dictionary.SmsResponseStatus = Dictionary.SmsResponseStatus.All.FindByMsg(results)
        If resultStatus.IsUndefined = False Then
            Throw New Exception(resultStatus.Description)
        End If

        Dim smsResults As SmsIdxStatus.Collection = New SmsIdxStatus.Collection
        smsResults.Add(results)
        smsResults.LoadNotifyStatus()

        Dim itemStatus As SmsIdxStatus
        For Each reg As Aviso In _collection.Items
            itemStatus = smsResults.FindBySmsId(reg.SmsId)
            If itemStatus.IsEmpty Then Continue For
            reg.UpdateStatus(itemStatus.SmsStatus, _
                itemStatus.EMailNotifyDateSend, _
                itemStatus.SMSNotifyStatus, _
                itemStatus.SMSNotifySendDate)
        Next
    End Sub

    Public Shared Sub Send(ByRef _item As Aviso)
        Dim appClientId As String = Engine.Current.AppId
        Dim userName As String = Engine.Current.SMSUserName
        Dim password As String = Engine.Current.SMSPassword
        Dim countryId As Integer = _item.SmsCountry.Code
        Dim phoneNumber As String = _item.SmsPhoneNumber
        Dim content As String = _item.Content
        Dim messageReference As String = "DPC"
        Dim hardwareId As String = Engine.Current.HardwareId
        Dim cookieNew As String = _
            Ixtavex.Encrypt.SHA1.GetEncriptedValue(userName & _
                                                password & _
                                                appClientId & _
                                                countryId & _
                                                phoneNumber & _
                                                messageReference & _
                                                hardwareId)

        Dim resultQuery As String = _
            smsService.SendSMS(userName, _
                               password, _
                               appClientId, _
                               _item.SmsCountry.Code, _
                               phoneNumber, _
                               content, _
                               messageReference, _
                               hardwareId, _
                               _item.DateSmsSendProgramed, _
                               pToNotityPhoneNumber(_item), _
                               _item.EmailNotify, _
                               _item.NotifyModel.Code, _
                               cookieNew)

        Dim resultStatus As Dictionary.SmsResponseStatus = Dictionary.SmsResponseStatus.All.FindByMsg(resultQuery)
        If resultStatus.IsUndefined Then
            Try
                Aviso.UpdateSmsId(_item, Integer.Parse(resultQuery))
            Catch ex As Exception
                Throw New Exception("Send > Sms server: " & resultQuery & ". Update: " & ex.Message)
            End Try

        Else
            Throw New Exception(resultStatus.Description)
        End If

    End Sub

    Public Shared Function CheckUser(ByVal _userName As String, ByVal _password As String) As Boolean
        Dim cookieNew As String = Ixtavex.Encrypt.SHA1.GetEncriptedValue(_userName & _password)
        Dim result As String = smsService.IsValidUser(_userName, _password, cookieNew)
        Dim status As Dictionary.SmsResponseStatus = Dictionary.SmsResponseStatus.All.FindByMsg(result)
        If status.IsOk Then Return True
        If status.IsInvalidCustomer Then Return False
        Throw New Exception(status.Description)
    End Function

    Public Shared Function GetCredit() As Integer
        Return GetCredit(Engine.Current.SMSUserName, Engine.Current.SMSPassword)
    End Function
    Public Shared Function GetCredit(ByVal _userName As String, ByVal _password As String) As Integer
        Dim cookieNew As String = Ixtavex.Encrypt.SHA1.GetEncriptedValue(_userName & _password)
        Dim result As String = smsService.CustomerCredit(_userName, _password, cookieNew)
        If IsNumeric(result) Then Return Math.Max(Integer.Parse(result), 0)
        Throw New Exception(result)
    End Function

    Public Shared Function SumaContentLen(ByVal _value As String) As Integer
        Dim validCharIdx As Integer
        Dim Len As Integer = 0
        For Each _c As Char In _value
            validCharIdx = ValidCharsCollection.FindDoubleIdx(_c)
            If validCharIdx > -1 Then
                Len += 2
            Else
                validCharIdx = ValidCharsCollection.FindSingleIdx(_c)
                If validCharIdx > -1 Then Len += 1
            End If
        Next
        Return Len
    End Function

    Public Shared Function CheckContent(ByVal _content As String) As Boolean
        For index As Integer = 0 To _content.Length - 1
            If IsValidChar(_content.Chars(index)) = False Then Return False
        Next
        Return True
    End Function
    Public Shared Function CheckNotifyContent(ByVal _content As String) As Boolean
        _content = _content.Trim
        Dim Len As Integer = _content.Length
        If Len = 0 Then Return False
        If Len > SMS.Len.Content Then Return False

        For index As Integer = 0 To _content.Length - 1
            If IsValidChar(_content.Chars(index)) = False Then Return False
        Next
        Return True
    End Function
    '<documentation> Return True if Char is valid </documentation>
    Public Shared Function IsValidChar(ByVal _value As Char) As Boolean
        Dim Len As Integer
        Try
            Len = SumaContentLen(_value)
            Return Len > 0
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Shared Sub UpdateNotifyTemplate(ByVal _content As String)
        If CheckNotifyContent(_content) = False Then Throw New ArgumentException("content")

        Dim userName As String = Engine.Current.SMSUserName
        Dim password As String = Engine.Current.SMSPassword

        _content = _content.Trim
        _content = ConvHex.Manager.ConvertirTextHexadecimal(_content)
        Dim cookieNew As String = Ixtavex.Encrypt.SHA1.GetEncriptedValue(userName & password)
        'userName, password, content, cookie
        Dim result As String = smsService.ChangeNotifyMsg _
                                (Engine.Current.SMSUserName, Engine.Current.SMSPassword, _content, cookieNew)

        Dim status As Dictionary.SmsResponseStatus = Dictionary.SmsResponseStatus.All.FindByMsg(result)
        If status.IsOk Then
            Exit Sub
        End If
        If status.IsUndefined Then Throw New Exception(result)
        Throw New Exception(status.Description)
    End Sub

    Public Shared Function LoadNotifyTemplate() As String
        Dim userName As String = Engine.Current.SMSUserName
        Dim password As String = Engine.Current.SMSPassword

        Dim cookieNew As String = Ixtavex.Encrypt.SHA1.GetEncriptedValue(userName & password)
        Dim result As String = smsService.NotifyMsg _
                                (Engine.Current.SMSUserName, Engine.Current.SMSPassword, cookieNew)

        Dim status As Dictionary.SmsResponseStatus = Dictionary.SmsResponseStatus.All.FindByMsg(result)
        If status.IsUndefined = False Then Throw New Exception(status.Description)

        Return ConvHex.Manager.TornarHexAText(result)
    End Function

    Public Shared Sub Cancel(ByVal _aviso As Aviso)
        If CanCancel(_aviso.SmsStatus) = False Then Throw New Exception("Is not possible to cancel")
        Dim userName As String = Engine.Current.SMSUserName
        Dim password As String = Engine.Current.SMSPassword

        Dim cookieNew As String = Ixtavex.Encrypt.SHA1.GetEncriptedValue(userName & password & _aviso.Id)
        Dim result As String = smsService.CancelSMS _
                        (userName, password, _aviso.Id, cookieNew)
        Dim status As Dictionary.SmsResponseStatus = Dictionary.SmsResponseStatus.All.FindByMsg(result)
        If status.IsOk Then Exit Sub
        If status.IsUndefined Then Throw New Exception(result)
        Throw New Exception(status.Description)
    End Sub
    Public Shared Sub Delete(ByVal _aviso As Aviso)
        If CanDelete(_aviso) = False Then Throw New Exception("Is not possible to delete")

        Dim userName As String = Engine.Current.SMSUserName
        Dim password As String = Engine.Current.SMSPassword

        Dim cookieNew As String = Ixtavex.Encrypt.SHA1.GetEncriptedValue(userName & password & _aviso.SmsId)
        Dim result As String = smsService.MarkToDelete _
                        (userName, password, _aviso.SmsId, cookieNew)
        Dim status As Dictionary.SmsResponseStatus = Dictionary.SmsResponseStatus.All.FindByMsg(result)
        If status.IsOk Then Exit Sub
        If status.IsUndefined OrElse status.IsFail Then Throw New Exception(result)
        Throw New Exception(status.Description)
    End Sub

    Public Shared Function CanCancel(ByVal _value As Dictionary.SmsStatus) As Boolean
        Return _value.IsEnqueued
    End Function
    Public Shared Function CanDelete(ByVal _value As Aviso) As Boolean
        If _value.IsPendingToSend Then Return True
        If _value.IsStatusPendingToUpdate Then Return False
        Return True
    End Function

    Public Shared Function GetUrlPayPal() As String
        Dim userName As String = Engine.Current.SMSUserName
        Dim password As String = Engine.Current.SMSPassword

        Dim cookieNew As String = Ixtavex.Encrypt.SHA1.GetEncriptedValue(userName & password)
        Dim result As String = smsService.GetUrlPayPal _
                        (Engine.Current.SMSUserName, Engine.Current.SMSPassword, cookieNew)

        Dim status As Dictionary.SmsResponseStatus = Dictionary.SmsResponseStatus.All.FindByMsg(result)
        If status.IsUndefined = False Then Throw New Exception(status.Description)

        If result.StartsWith("http://") Then Return result
        Throw New Exception(result)
    End Function

    Public Shared Function ExistUserValues(ByVal _userName As String, ByVal _eMail As String) As Boolean
        Dim cookieNew As String = Ixtavex.Encrypt.SHA1.GetEncriptedValue(_userName & _eMail)
        Dim result As String = smsService.ExistUserValues(_userName, _eMail, cookieNew)
        Dim resultStatus As Dictionary.SmsResponseStatus = Dictionary.SmsResponseStatus.All.FindByMsg(result)
        If resultStatus.IsUndefined Then Return Boolean.Parse(result)

        Throw New Exception(resultStatus.Description)
    End Function
    Public Shared Function RecoverCredentials(ByVal _userName As String, ByVal _eMail As String) As Dictionary.SmsResponseStatus
        Dim cookieNew As String = Ixtavex.Encrypt.SHA1.GetEncriptedValue(_userName & _eMail)
        Dim result As String = smsService.SendCredentials(_userName, _eMail, cookieNew)
        Return Dictionary.SmsResponseStatus.All.FindByMsg(result)
    End Function

    Public Shared Sub RegisterNewCustomer(ByVal _userName As String, ByVal _password As String, _
                                          ByVal _eMail As String, ByVal _phoneNumber As String)
        Dim cookieNew As String = Ixtavex.Encrypt.SHA1.GetEncriptedValue(_userName & _password & _eMail & _phoneNumber)
        Dim result As String
        result = smsService.CreateCustomer(_userName, _password, _eMail, _phoneNumber, cookieNew)
        Dim resultStatus As Dictionary.SmsResponseStatus = Dictionary.SmsResponseStatus.All.FindByMsg(result)
        If resultStatus.IsOk = False Then
            If resultStatus.IsUndefined Then Throw New Exception(result)
            Throw New Exception(resultStatus.Description)
        End If
    End Sub

    Private Shared ReadOnly Property smsService() As wsSMS.kProxy
        Get
            Dim retVal As wsSMS.kProxy = New Global.DigitalData.wsSMS.kProxy
            retVal.Timeout = 20000
            Return retVal
        End Get
    End Property
    Private Shared Function pToNotityPhoneNumber(ByVal _item As Contacto) As String
        Return pToNotityPhoneNumber(_item.CountryPhone, _item.PhoneNumber)
    End Function
    Private Shared Function pToNotityPhoneNumber(ByVal _item As Dominio.Aviso) As String
        Return pToNotityPhoneNumber(_item.SmsNotifyCountry, _item.SmsNotifyPhoneNumber)
    End Function
    Private Shared Function pToNotityPhoneNumber(ByVal _country As Dictionary.Country, ByVal _phoneNumber As String) As String
        If String.IsNullOrEmpty(_phoneNumber) Then Return String.Empty
        Return String.Format("{0:0000}{1:000000000}", CLng(_country.Prefix), CLng(_phoneNumber))
    End Function

    Public Class Len
        Public Const Content As Integer = 135
    End Class
End Class
End Namespace
