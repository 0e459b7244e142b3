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

        ''' <summary>
        ''' The base constructor leaves Url unset, so the address comes from the application
        ''' settings here. Changing the setting affects proxies created afterwards. Url can still be
        ''' changed on an existing instance.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.Url = Global.DigitalData.My.MySettings.Default.DigitalData_wsSMS_kProxy
        End Sub

        ''' <summary>
        ''' Every call below follows one pattern. With the wrapped style, the parameters become
        ''' child elements of one request element named after the operation, and the answer is read
        ''' from one response element. Parameter names are therefore part of the XML sent, and
        ''' renaming one changes the request.
        ''' </summary>
        <SoapDocumentMethod("http://tempuri.org/SendSMS", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)> _
        Public Function SendSMS(ByVal user As String, ByVal pwd As String, ByVal appId As String, ByVal countryCode As Integer, ByVal phone As String, ByVal content As String, ByVal msgRef As String, ByVal hardwareId As String, ByVal dateProgramed As Date, ByVal notifyPhone As String, ByVal emailNotify As String, ByVal notifyModelCode As Byte, ByVal cookie As String) As String
            ' Invoke matches the object array to the method's parameters by position, so the array
            ' must list all thirteen values in declaration order. Index 0 of the returned array is
            ' the single return value, converted with CStr. A SOAP fault or a transport failure
            ' comes back as an exception from Invoke.
            Return CStr(Me.Invoke("SendSMS", New Object() {user, pwd, appId, countryCode, phone, content, msgRef, hardwareId, dateProgramed, notifyPhone, emailNotify, notifyModelCode, cookie})(0))
        End Function

        <SoapDocumentMethod("http://tempuri.org/IsValidUser", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)> _
        Public Function IsValidUser(ByVal user As String, ByVal pwd As String, ByVal cookie As String) As String
            ' The answer is a status text, not a Boolean, so callers have to compare strings to
            ' decide whether the user is valid.
            Return CStr(Me.Invoke("IsValidUser", New Object() {user, pwd, cookie})(0))
        End Function

        <SoapDocumentMethod("http://tempuri.org/CustomerCredit", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)> _
        Public Function CustomerCredit(ByVal user As String, ByVal pwd As String, ByVal cookie As String) As String
            ' The credit comes back as text; this proxy does not convert it to a number.
            Return CStr(Me.Invoke("CustomerCredit", New Object() {user, pwd, cookie})(0))
        End Function

        <SoapDocumentMethod("http://tempuri.org/ChangeNotifyMsg", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)> _
        Public Function ChangeNotifyMsg(ByVal user As String, ByVal pwd As String, ByVal hexContent As String, ByVal cookie As String) As String
            ' hexContent is sent exactly as given; no hex encoding or checking happens on this
            ' side.
            Return CStr(Me.Invoke("ChangeNotifyMsg", New Object() {user, pwd, hexContent, cookie})(0))
        End Function

        <SoapDocumentMethod("http://tempuri.org/NotifyMsg", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)> _
        Public Function NotifyMsg(ByVal user As String, ByVal pwd As String, ByVal cookie As String) As String
            Return CStr(Me.Invoke("NotifyMsg", New Object() {user, pwd, cookie})(0))
        End Function

        <SoapDocumentMethod("http://tempuri.org/CancelSMS", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)> _
        Public Function CancelSMS(ByVal user As String, ByVal pwd As String, ByVal avisoId As Integer, ByVal cookie As String) As String
            ' avisoId is the only identifier this call sends, and the answer says only whether the
            ' service accepted the cancellation.
            Return CStr(Me.Invoke("CancelSMS", New Object() {user, pwd, avisoId, cookie})(0))
        End Function

        <SoapDocumentMethod("http://tempuri.org/MarkToDelete", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)> _
        Public Function MarkToDelete(ByVal user As String, ByVal pwd As String, ByVal smsId As Integer, ByVal cookie As String) As String
            ' This call and CancelSMS have the same shape, an integer id between the credentials
            ' and the cookie, but they call different operations.
            Return CStr(Me.Invoke("MarkToDelete", New Object() {user, pwd, smsId, cookie})(0))
        End Function

        <SoapDocumentMethod("http://tempuri.org/GetUrlPayPal", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)> _
        Public Function GetUrlPayPal(ByVal user As String, ByVal pwd As String, ByVal cookie As String) As String
            ' The address comes back as plain text in the return value.
            Return CStr(Me.Invoke("GetUrlPayPal", New Object() {user, pwd, cookie})(0))
        End Function

        <SoapDocumentMethod("http://tempuri.org/ExistUserValues", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)> _
        Public Function ExistUserValues(ByVal user As String, ByVal email As String, ByVal cookie As String) As String
            ' ExistUserValues and SendCredentials are the only calls here that send an email in
            ' place of the password.
            Return CStr(Me.Invoke("ExistUserValues", New Object() {user, email, cookie})(0))
        End Function

        <SoapDocumentMethod("http://tempuri.org/SendCredentials", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)> _
        Public Function SendCredentials(ByVal user As String, ByVal email As String, ByVal cookie As String) As String
            ' The answer is a status text; whatever the service sends to the email address never
            ' reaches this client.
            Return CStr(Me.Invoke("SendCredentials", New Object() {user, email, cookie})(0))
        End Function

        <SoapDocumentMethod("http://tempuri.org/CreateCustomer", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)> _
        Public Function CreateCustomer(ByVal user As String, ByVal pwd As String, ByVal email As String, ByVal phone As String, ByVal cookie As String) As String
            ' Of all the calls, only this one sends both the password and the email together with
            ' the phone.
            Return CStr(Me.Invoke("CreateCustomer", New Object() {user, pwd, email, phone, cookie})(0))
        End Function

        <SoapDocumentMethod("http://tempuri.org/LoadSmsStatusCodeById", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)> _
        Public Function LoadSmsStatusCodeById(ByVal user As String, ByVal pwd As String, ByVal idsDotSeparated As String, ByVal cookieOrIds As String) As String
            ' The ids string and the last argument are passed through unchanged. This proxy does
            ' not split or build the separated list.
            Return CStr(Me.Invoke("LoadSmsStatusCodeById", New Object() {user, pwd, idsDotSeparated, cookieOrIds})(0))
        End Function

    End Class

End Namespace
