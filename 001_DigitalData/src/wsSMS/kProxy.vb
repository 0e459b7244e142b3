Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace wsSMS

    ''' <summary>
    ''' Client of the SMS gateway web service kProxy (SOAP 1.1, document/literal, namespace
    ''' http://tempuri.org/). The address is the setting DigitalData_wsSMS_kProxy. Every method
    ''' answers a string: a status text (see Dictionary.SmsResponseStatus) or the value asked for.
    ''' </summary>
    <WebServiceBinding(Name:="kProxySoap", [Namespace]:="http://tempuri.org/")> _
    Partial Public Class kProxy
        Inherits SoapHttpClientProtocol

        Public Sub New()
            MyBase.New()
            Me.Url = Global.DigitalData.My.MySettings.Default.DigitalData_wsSMS_kProxy
        End Sub

        <SoapDocumentMethod("http://tempuri.org/SendSMS", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)> _
        Public Function SendSMS(ByVal userName As String, ByVal password As String, ByVal appClientId As String, ByVal countryId As Integer, ByVal phoneNumber As String, ByVal content As String, ByVal messageReference As String, ByVal hardwareId As String, ByVal dateSendProgramed As Date, ByVal notifyPhoneNumber As String, ByVal emailNotify As String, ByVal notifyModel As Byte, ByVal cookie As String) As String
            Return CStr(Me.Invoke("SendSMS", New Object() {userName, password, appClientId, countryId, phoneNumber, content, messageReference, hardwareId, dateSendProgramed, notifyPhoneNumber, emailNotify, notifyModel, cookie})(0))
        End Function

        <SoapDocumentMethod("http://tempuri.org/IsValidUser", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)> _
        Public Function IsValidUser(ByVal userName As String, ByVal password As String, ByVal cookie As String) As String
            Return CStr(Me.Invoke("IsValidUser", New Object() {userName, password, cookie})(0))
        End Function

        <SoapDocumentMethod("http://tempuri.org/CustomerCredit", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)> _
        Public Function CustomerCredit(ByVal userName As String, ByVal password As String, ByVal cookie As String) As String
            Return CStr(Me.Invoke("CustomerCredit", New Object() {userName, password, cookie})(0))
        End Function

        <SoapDocumentMethod("http://tempuri.org/ChangeNotifyMsg", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)> _
        Public Function ChangeNotifyMsg(ByVal userName As String, ByVal password As String, ByVal content As String, ByVal cookie As String) As String
            Return CStr(Me.Invoke("ChangeNotifyMsg", New Object() {userName, password, content, cookie})(0))
        End Function

        <SoapDocumentMethod("http://tempuri.org/NotifyMsg", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)> _
        Public Function NotifyMsg(ByVal userName As String, ByVal password As String, ByVal cookie As String) As String
            Return CStr(Me.Invoke("NotifyMsg", New Object() {userName, password, cookie})(0))
        End Function

        <SoapDocumentMethod("http://tempuri.org/CancelSMS", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)> _
        Public Function CancelSMS(ByVal userName As String, ByVal password As String, ByVal id As Integer, ByVal cookie As String) As String
            Return CStr(Me.Invoke("CancelSMS", New Object() {userName, password, id, cookie})(0))
        End Function

        <SoapDocumentMethod("http://tempuri.org/MarkToDelete", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)> _
        Public Function MarkToDelete(ByVal userName As String, ByVal password As String, ByVal smsId As Integer, ByVal cookie As String) As String
            Return CStr(Me.Invoke("MarkToDelete", New Object() {userName, password, smsId, cookie})(0))
        End Function

        <SoapDocumentMethod("http://tempuri.org/GetUrlPayPal", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)> _
        Public Function GetUrlPayPal(ByVal userName As String, ByVal password As String, ByVal cookie As String) As String
            Return CStr(Me.Invoke("GetUrlPayPal", New Object() {userName, password, cookie})(0))
        End Function

        <SoapDocumentMethod("http://tempuri.org/ExistUserValues", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)> _
        Public Function ExistUserValues(ByVal userName As String, ByVal eMail As String, ByVal cookie As String) As String
            Return CStr(Me.Invoke("ExistUserValues", New Object() {userName, eMail, cookie})(0))
        End Function

        <SoapDocumentMethod("http://tempuri.org/SendCredentials", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)> _
        Public Function SendCredentials(ByVal userName As String, ByVal eMail As String, ByVal cookie As String) As String
            Return CStr(Me.Invoke("SendCredentials", New Object() {userName, eMail, cookie})(0))
        End Function

        <SoapDocumentMethod("http://tempuri.org/CreateCustomer", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)> _
        Public Function CreateCustomer(ByVal userName As String, ByVal password As String, ByVal eMail As String, ByVal phoneNumber As String, ByVal cookie As String) As String
            Return CStr(Me.Invoke("CreateCustomer", New Object() {userName, password, eMail, phoneNumber, cookie})(0))
        End Function

        <SoapDocumentMethod("http://tempuri.org/LoadSmsStatusCodeById", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)> _
        Public Function LoadSmsStatusCodeById(ByVal userName As String, ByVal password As String, ByVal smsIds As String, ByVal cookie As String) As String
            Return CStr(Me.Invoke("LoadSmsStatusCodeById", New Object() {userName, password, smsIds, cookie})(0))
        End Function

    End Class

End Namespace
