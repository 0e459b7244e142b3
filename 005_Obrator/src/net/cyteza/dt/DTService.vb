' Wraps a SOAP web service as a client proxy. Each remote operation appears in three forms: a
' blocking method that calls Invoke and casts the first result, an Async pair that queues the same
' call through InvokeAsync, and a private handler that turns InvokeCompletedEventArgs into typed
' event args and raises the matching Completed event. Every operation sends SessionHeaderValue as
' a SOAP header. The constructor loads the endpoint from application settings. The shadowing Url
' and UseDefaultCredentials properties share one flag, so default credentials switched on for a
' localhost endpoint are switched off again when the URL moves elsewhere, unless the caller chose
' them.
Option Compare Text
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace net.cyteza.dt
    
    ''' <summary>
    ''' Ties the proxy to the DTServiceSoap binding. The namespace given here is repeated in every
    ''' SoapDocumentMethod attribute below as action prefix, request namespace and response
    ''' namespace, and all of them must agree with the server's contract or requests will not be
    ''' matched. DebuggerStepThrough makes the debugger step over these members instead of into
    ''' them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="DTServiceSoap", [Namespace]:="http://tmp.net/")>  _
    Public Class DTService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Backing store for SessionHeaderValue. Every operation's SoapHeader attribute names that
        ''' property, so whatever object is held here when a call starts is what goes out as the
        ''' header. Set it before the first call; replacing it affects all later calls on this
        ''' instance, synchronous and async alike.
        ''' </summary>
        Private sessionHeaderValueField As SessionHeader
        
        ''' <summary>
        ''' One completion callback per operation. Each field stays Nothing until the first matching
        ''' ...Async call creates it, and it is then reused for the life of the proxy. InvokeAsync
        ''' calls it when the request finishes, and it forwards to the private
        ''' On...OperationCompleted handler.
        ''' </summary>
        Private GetLicenseOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetLicenseAutoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetCustomerNameOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetHardwareNameOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SaveRegOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SendMessageOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SaveVersionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SaveDBTypeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private isBetaTesterOperationCompleted As System.Threading.SendOrPostCallback
        
        Private isHardwareActiveOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetCurrentDateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetSettingsDateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateSettingsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetSettingsContentOperationCompleted As System.Threading.SendOrPostCallback
        
        Private isAdvertismentActiveOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SaveInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once the credential choice counts as made: by the caller through the shadowing
        ''' UseDefaultCredentials setter, or by the constructor for a non-local endpoint. While
        ''' False, the Url setter may switch default credentials off when the endpoint leaves
        ''' localhost.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' Goes through the shadowing Url property rather than MyBase.Url, so the credential
            ' rule in its setter is applied to the configured value. The endpoint therefore comes
            ' from the settings entry, not from a constant in this class.
            Me.Url = My.MySettings.Default.Obrator_net_cyteza_dt_DTService
            ' A local endpoint (host localhost, port 1024 or above) gets the current user's
            ' default credentials.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' Must come after the line above. The shadowing UseDefaultCredentials setter has
                ' just marked the choice explicit, and resetting the flag here keeps it automatic,
                ' so a later move to a remote URL can still turn credentials off.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a remote endpoint the flag is set at once, so the Url setter never touches
                ' credentials on its own; they stay as the base class has them until the caller
                ' sets them.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Session header attached to every operation; stored and returned as given, with no
        ''' checks.
        ''' </summary>
        Public Property SessionHeaderValue() As SessionHeader
            Get
                Return Me.sessionHeaderValueField
            End Get
            Set
                Me.sessionHeaderValueField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Hides the base Url so that changing the endpoint can undo the automatic credential
        ''' choice made for a local endpoint.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions are required: the current URL is local, the credentials
                ' were chosen automatically, and the new URL is not local. Example: constructed
                ' for localhost on port 8080 (credentials on, flag False), then Url is set to a
                ' remote host; the test is True and credentials go off. Moving between two local
                ' ports, or changing the URL after the caller set UseDefaultCredentials, leaves
                ' them as they are. When the first two conditions hold, a malformed non-empty
                ' value throws from the Uri constructor before MyBase.Url changes.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so the flag stays False; the shadowing
                    ' setter would mark the choice as explicit.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The base URL is replaced in every case; only the credential reset above is
                ' conditional.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Hides the base property so that any caller assignment, True or False, is recorded as
        ''' explicit, and the Url setter stops adjusting credentials from then on.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' One event per operation, raised by the matching private completion handler after an
        ''' ...Async call finishes. The base async machinery posts that completion to the
        ''' synchronization context captured when the call was started, so handlers of a call begun
        ''' on a UI thread run back on that thread.
        ''' </summary>
        Public Event GetLicenseCompleted As GetLicenseCompletedEventHandler
        
        Public Event GetLicenseAutoCompleted As GetLicenseAutoCompletedEventHandler
        
        Public Event GetCustomerNameCompleted As GetCustomerNameCompletedEventHandler
        
        Public Event GetHardwareNameCompleted As GetHardwareNameCompletedEventHandler
        
        Public Event SaveRegCompleted As SaveRegCompletedEventHandler
        
        Public Event SendMessageCompleted As SendMessageCompletedEventHandler
        
        Public Event SaveVersionCompleted As SaveVersionCompletedEventHandler
        
        Public Event SaveDBTypeCompleted As SaveDBTypeCompletedEventHandler
        
        Public Event isBetaTesterCompleted As isBetaTesterCompletedEventHandler
        
        Public Event isHardwareActiveCompleted As isHardwareActiveCompletedEventHandler
        
        Public Event GetCurrentDateCompleted As GetCurrentDateCompletedEventHandler
        
        Public Event GetSettingsDateCompleted As GetSettingsDateCompletedEventHandler
        
        Public Event UpdateSettingsCompleted As UpdateSettingsCompletedEventHandler
        
        Public Event GetSettingsContentCompleted As GetSettingsContentCompletedEventHandler
        
        Public Event isAdvertismentActiveCompleted As isAdvertismentActiveCompletedEventHandler
        
        ''' <summary>
        ''' Only UpdateSettingsCompleted is raised with plain AsyncCompletedEventArgs, since that
        ''' operation returns nothing; the rest carry their own result-bearing args.
        ''' </summary>
        Public Event SaveInfoCompleted As SaveInfoCompletedEventHandler
        
        ''' <summary>
        ''' Document/literal, wrapped: the arguments become child elements of one request element
        ''' named after the operation, each element named after its parameter, and the reply's
        ''' GetLicenseResult element comes back as the first results entry.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("SessionHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tmp.net/GetLicense", RequestNamespace:="http://tmp.net/", ResponseNamespace:="http://tmp.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLicense(ByVal strPwd As String, ByVal strHard As String) As <System.Xml.Serialization.XmlElementAttribute("GetLicenseResult")> String
            ' Blocks until the response arrives. The array order must match the parameter order
            ' above, because Invoke pairs values with the method's parameters by position. A SOAP
            ' fault or transport failure surfaces as an exception from here, not as a return
            ' value.
            Dim results() As Object = Me.Invoke("GetLicense", New Object() {strPwd, strHard})
            ' A wrapped response holds one return value, at index 0; the cast turns the
            ' deserialized object back into the declared String.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Overload for callers that need no state; the completion args then report Nothing as
        ''' UserState.
        ''' </summary>
        Public Overloads Sub GetLicenseAsync(ByVal strPwd As String, ByVal strHard As String)
            Me.GetLicenseAsync(strPwd, strHard, Nothing)
        End Sub
        
        Public Overloads Sub GetLicenseAsync(ByVal strPwd As String, ByVal strHard As String, ByVal userState As Object)
            ' Creating the delegate once and keeping it avoids a new allocation on every async
            ' call.
            If (Me.GetLicenseOperationCompleted Is Nothing) Then
                Me.GetLicenseOperationCompleted = AddressOf Me.OnGetLicenseOperationCompleted
            End If
            ' Returns immediately; the result arrives later through
            ' OnGetLicenseOperationCompleted. userState is copied into the completion args and
            ' also identifies the call for CancelAsync, so concurrent calls that must be told
            ' apart or cancelled one by one each need their own state object.
            Me.InvokeAsync("GetLicense", New Object() {strPwd, strHard}, Me.GetLicenseOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetLicenseOperationCompleted(ByVal arg As Object)
            ' GetLicenseCompletedEvent is the hidden delegate field VB generates behind the event.
            ' With no subscriber the completion, errors included, is dropped without notice.
            If (Not (Me.GetLicenseCompletedEvent) Is Nothing) Then
                ' The base class hands its callbacks an InvokeCompletedEventArgs; its Results is
                ' the same array the synchronous path indexes.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error and Cancelled are passed through untouched; when either is set, the result
                ' in Results should not be read.
                RaiseEvent GetLicenseCompleted(Me, New GetLicenseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same wrapped shape as GetLicense with a third argument; the parameter name _strHardNew,
        ''' leading underscore included, becomes the element name the server receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tmp.net/GetLicenseAuto", RequestNamespace:="http://tmp.net/", ResponseNamespace:="http://tmp.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("SessionHeaderValue")>  _
        Public Function GetLicenseAuto(ByVal strPwd As String, ByVal strHard As String, ByVal _strHardNew As String) As <System.Xml.Serialization.XmlElementAttribute("GetLicenseAutoResult")> String
            ' Three positions in signature order: strPwd, strHard, then _strHardNew.
            Dim results() As Object = Me.Invoke("GetLicenseAuto", New Object() {strPwd, strHard, _strHardNew})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub GetLicenseAutoAsync(ByVal strPwd As String, ByVal strHard As String, ByVal _strHardNew As String)
            Me.GetLicenseAutoAsync(strPwd, strHard, _strHardNew, Nothing)
        End Sub
        
        ''' <summary>
        ''' Queues the same three arguments as the blocking call, with the callback created on first
        ''' use.
        ''' </summary>
        Public Overloads Sub GetLicenseAutoAsync(ByVal strPwd As String, ByVal strHard As String, ByVal _strHardNew As String, ByVal userState As Object)
            If (Me.GetLicenseAutoOperationCompleted Is Nothing) Then
                Me.GetLicenseAutoOperationCompleted = AddressOf Me.OnGetLicenseAutoOperationCompleted
            End If
            Me.InvokeAsync("GetLicenseAuto", New Object() {strPwd, strHard, _strHardNew}, Me.GetLicenseAutoOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetLicenseAutoOperationCompleted(ByVal arg As Object)
            ' Same subscriber check as the other handlers; an unobserved failure of this call
            ' leaves no trace.
            If (Not (Me.GetLicenseAutoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetLicenseAutoCompleted(Me, New GetLicenseAutoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends the same two strings as GetLicense; the server distinguishes the two only by the
        ''' action and element names.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tmp.net/GetCustomerName", RequestNamespace:="http://tmp.net/", ResponseNamespace:="http://tmp.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("SessionHeaderValue")>  _
        Public Function GetCustomerName(ByVal strPwd As String, ByVal strHard As String) As <System.Xml.Serialization.XmlElementAttribute("GetCustomerNameResult")> String
            ' Two positions: strPwd, then strHard.
            Dim results() As Object = Me.Invoke("GetCustomerName", New Object() {strPwd, strHard})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub GetCustomerNameAsync(ByVal strPwd As String, ByVal strHard As String)
            Me.GetCustomerNameAsync(strPwd, strHard, Nothing)
        End Sub
        
        ''' <summary>
        ''' Each pending call keeps its own userState, so several lookups can be in flight at once
        ''' if their state objects differ.
        ''' </summary>
        Public Overloads Sub GetCustomerNameAsync(ByVal strPwd As String, ByVal strHard As String, ByVal userState As Object)
            If (Me.GetCustomerNameOperationCompleted Is Nothing) Then
                Me.GetCustomerNameOperationCompleted = AddressOf Me.OnGetCustomerNameOperationCompleted
            End If
            Me.InvokeAsync("GetCustomerName", New Object() {strPwd, strHard}, Me.GetCustomerNameOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Wraps the raw completion in GetCustomerNameCompletedEventArgs so subscribers get a typed
        ''' result.
        ''' </summary>
        Private Sub OnGetCustomerNameOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetCustomerNameCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetCustomerNameCompleted(Me, New GetCustomerNameCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Another two-string request with a String reply, built the same way as GetCustomerName.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tmp.net/GetHardwareName", RequestNamespace:="http://tmp.net/", ResponseNamespace:="http://tmp.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("SessionHeaderValue")>  _
        Public Function GetHardwareName(ByVal strPwd As String, ByVal strHard As String) As <System.Xml.Serialization.XmlElementAttribute("GetHardwareNameResult")> String
            ' Argument order matches the signature; both values are Strings, so a swap would
            ' compile and still be wrong on the wire.
            Dim results() As Object = Me.Invoke("GetHardwareName", New Object() {strPwd, strHard})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub GetHardwareNameAsync(ByVal strPwd As String, ByVal strHard As String)
            Me.GetHardwareNameAsync(strPwd, strHard, Nothing)
        End Sub
        
        Public Overloads Sub GetHardwareNameAsync(ByVal strPwd As String, ByVal strHard As String, ByVal userState As Object)
            If (Me.GetHardwareNameOperationCompleted Is Nothing) Then
                Me.GetHardwareNameOperationCompleted = AddressOf Me.OnGetHardwareNameOperationCompleted
            End If
            ' The element names in the queued request come from the parameters of GetHardwareName,
            ' not from this overload.
            Me.InvokeAsync("GetHardwareName", New Object() {strPwd, strHard}, Me.GetHardwareNameOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetHardwareNameOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetHardwareNameCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetHardwareNameCompleted(Me, New GetHardwareNameCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The only operation with an Integer result; its seven String arguments are sent in
        ''' signature order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("SessionHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tmp.net/SaveReg", RequestNamespace:="http://tmp.net/", ResponseNamespace:="http://tmp.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SaveReg(ByVal strPwd As String, ByVal strHard As String, ByVal strLicense As String, ByVal strCountry As String, ByVal strCard14 As String, ByVal strHolderName As String, ByVal strFile As String) As <System.Xml.Serialization.XmlElementAttribute("SaveRegResult")> Integer
            ' Seven positions: strPwd, strHard, strLicense, strCountry, strCard14, strHolderName,
            ' strFile. Every slot is a String, so reordering this array compiles cleanly but sends
            ' each value under the wrong element name.
            Dim results() As Object = Me.Invoke("SaveReg", New Object() {strPwd, strHard, strLicense, strCountry, strCard14, strHolderName, strFile})
            ' CType unboxes the Integer; with Option Strict Off a type mismatch would show up only
            ' at run time.
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub SaveRegAsync(ByVal strPwd As String, ByVal strHard As String, ByVal strLicense As String, ByVal strCountry As String, ByVal strCard14 As String, ByVal strHolderName As String, ByVal strFile As String)
            Me.SaveRegAsync(strPwd, strHard, strLicense, strCountry, strCard14, strHolderName, strFile, Nothing)
        End Sub
        
        Public Overloads Sub SaveRegAsync(ByVal strPwd As String, ByVal strHard As String, ByVal strLicense As String, ByVal strCountry As String, ByVal strCard14 As String, ByVal strHolderName As String, ByVal strFile As String, ByVal userState As Object)
            If (Me.SaveRegOperationCompleted Is Nothing) Then
                Me.SaveRegOperationCompleted = AddressOf Me.OnSaveRegOperationCompleted
            End If
            ' Must keep exactly the same seven-position order as the blocking call above.
            Me.InvokeAsync("SaveReg", New Object() {strPwd, strHard, strLicense, strCountry, strCard14, strHolderName, strFile}, Me.SaveRegOperationCompleted, userState)
        End Sub
        
        Private Sub OnSaveRegOperationCompleted(ByVal arg As Object)
            If (Not (Me.SaveRegCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' SaveRegCompletedEventArgs carries the Integer reply alongside Error and
                ' Cancelled.
                RaiseEvent SaveRegCompleted(Me, New SaveRegCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends a free-text message with the same two identifying strings and reads back a
        ''' Boolean.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("SessionHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tmp.net/SendMessage", RequestNamespace:="http://tmp.net/", ResponseNamespace:="http://tmp.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SendMessage(ByVal strPwd As String, ByVal strHard As String, ByVal strMessage As String) As <System.Xml.Serialization.XmlElementAttribute("SendMessageResult")> Boolean
            ' Order: strPwd, strHard, strMessage.
            Dim results() As Object = Me.Invoke("SendMessage", New Object() {strPwd, strHard, strMessage})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub SendMessageAsync(ByVal strPwd As String, ByVal strHard As String, ByVal strMessage As String)
            Me.SendMessageAsync(strPwd, strHard, strMessage, Nothing)
        End Sub
        
        Public Overloads Sub SendMessageAsync(ByVal strPwd As String, ByVal strHard As String, ByVal strMessage As String, ByVal userState As Object)
            If (Me.SendMessageOperationCompleted Is Nothing) Then
                Me.SendMessageOperationCompleted = AddressOf Me.OnSendMessageOperationCompleted
            End If
            ' The message text goes out as given; nothing here limits its length.
            Me.InvokeAsync("SendMessage", New Object() {strPwd, strHard, strMessage}, Me.SendMessageOperationCompleted, userState)
        End Sub
        
        Private Sub OnSendMessageOperationCompleted(ByVal arg As Object)
            If (Not (Me.SendMessageCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SendMessageCompleted(Me, New SendMessageCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The four version parts are declared Short, so each must lie between -32768 and 32767. An
        ''' Integer part such as a build number of 40000 fails its implicit narrowing with an
        ''' OverflowException in the caller before any request is built.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("SessionHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tmp.net/SaveVersion", RequestNamespace:="http://tmp.net/", ResponseNamespace:="http://tmp.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SaveVersion(ByVal strPwd As String, ByVal strHard As String, ByVal nMajor As Short, ByVal nMinor As Short, ByVal nBuild As Short, ByVal nRevision As Short) As <System.Xml.Serialization.XmlElementAttribute("SaveVersionResult")> Boolean
            ' The Shorts are boxed into the Object array and serialized as major, minor, build,
            ' revision, in that order.
            Dim results() As Object = Me.Invoke("SaveVersion", New Object() {strPwd, strHard, nMajor, nMinor, nBuild, nRevision})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub SaveVersionAsync(ByVal strPwd As String, ByVal strHard As String, ByVal nMajor As Short, ByVal nMinor As Short, ByVal nBuild As Short, ByVal nRevision As Short)
            Me.SaveVersionAsync(strPwd, strHard, nMajor, nMinor, nBuild, nRevision, Nothing)
        End Sub
        
        Public Overloads Sub SaveVersionAsync(ByVal strPwd As String, ByVal strHard As String, ByVal nMajor As Short, ByVal nMinor As Short, ByVal nBuild As Short, ByVal nRevision As Short, ByVal userState As Object)
            If (Me.SaveVersionOperationCompleted Is Nothing) Then
                Me.SaveVersionOperationCompleted = AddressOf Me.OnSaveVersionOperationCompleted
            End If
            ' The asynchronous form boxes the same four Shorts in the same order.
            Me.InvokeAsync("SaveVersion", New Object() {strPwd, strHard, nMajor, nMinor, nBuild, nRevision}, Me.SaveVersionOperationCompleted, userState)
        End Sub
        
        Private Sub OnSaveVersionOperationCompleted(ByVal arg As Object)
            If (Not (Me.SaveVersionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SaveVersionCompleted(Me, New SaveVersionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' cDBType is declared String, so any text can be sent; no check happens here.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("SessionHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tmp.net/SaveDBType", RequestNamespace:="http://tmp.net/", ResponseNamespace:="http://tmp.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SaveDBType(ByVal strPwd As String, ByVal strHard As String, ByVal cDBType As String) As <System.Xml.Serialization.XmlElementAttribute("SaveDBTypeResult")> Boolean
            ' Three positions: strPwd, strHard, cDBType; the Boolean reply is unboxed below.
            Dim results() As Object = Me.Invoke("SaveDBType", New Object() {strPwd, strHard, cDBType})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub SaveDBTypeAsync(ByVal strPwd As String, ByVal strHard As String, ByVal cDBType As String)
            Me.SaveDBTypeAsync(strPwd, strHard, cDBType, Nothing)
        End Sub
        
        Public Overloads Sub SaveDBTypeAsync(ByVal strPwd As String, ByVal strHard As String, ByVal cDBType As String, ByVal userState As Object)
            If (Me.SaveDBTypeOperationCompleted Is Nothing) Then
                Me.SaveDBTypeOperationCompleted = AddressOf Me.OnSaveDBTypeOperationCompleted
            End If
            Me.InvokeAsync("SaveDBType", New Object() {strPwd, strHard, cDBType}, Me.SaveDBTypeOperationCompleted, userState)
        End Sub
        
        Private Sub OnSaveDBTypeOperationCompleted(ByVal arg As Object)
            If (Not (Me.SaveDBTypeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SaveDBTypeCompleted(Me, New SaveDBTypeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Boolean result, read from isBetaTesterResult at index 0.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("SessionHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tmp.net/isBetaTester", RequestNamespace:="http://tmp.net/", ResponseNamespace:="http://tmp.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function isBetaTester(ByVal strPwd As String, ByVal strHard As String) As <System.Xml.Serialization.XmlElementAttribute("isBetaTesterResult")> Boolean
            ' Same two-string request as the lookups above.
            Dim results() As Object = Me.Invoke("isBetaTester", New Object() {strPwd, strHard})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub isBetaTesterAsync(ByVal strPwd As String, ByVal strHard As String)
            Me.isBetaTesterAsync(strPwd, strHard, Nothing)
        End Sub
        
        Public Overloads Sub isBetaTesterAsync(ByVal strPwd As String, ByVal strHard As String, ByVal userState As Object)
            If (Me.isBetaTesterOperationCompleted Is Nothing) Then
                Me.isBetaTesterOperationCompleted = AddressOf Me.OnisBetaTesterOperationCompleted
            End If
            Me.InvokeAsync("isBetaTester", New Object() {strPwd, strHard}, Me.isBetaTesterOperationCompleted, userState)
        End Sub
        
        Private Sub OnisBetaTesterOperationCompleted(ByVal arg As Object)
            If (Not (Me.isBetaTesterCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent isBetaTesterCompleted(Me, New isBetaTesterCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Despite the Boolean-sounding name, the declared result is String, so callers must
        ''' interpret the text rather than test it directly.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tmp.net/isHardwareActive", RequestNamespace:="http://tmp.net/", ResponseNamespace:="http://tmp.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("SessionHeaderValue")>  _
        Public Function isHardwareActive(ByVal strPwd As String, ByVal strHard As String) As <System.Xml.Serialization.XmlElementAttribute("isHardwareActiveResult")> String
            ' results(0) holds the isHardwareActiveResult text.
            Dim results() As Object = Me.Invoke("isHardwareActive", New Object() {strPwd, strHard})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub isHardwareActiveAsync(ByVal strPwd As String, ByVal strHard As String)
            Me.isHardwareActiveAsync(strPwd, strHard, Nothing)
        End Sub
        
        Public Overloads Sub isHardwareActiveAsync(ByVal strPwd As String, ByVal strHard As String, ByVal userState As Object)
            If (Me.isHardwareActiveOperationCompleted Is Nothing) Then
                Me.isHardwareActiveOperationCompleted = AddressOf Me.OnisHardwareActiveOperationCompleted
            End If
            Me.InvokeAsync("isHardwareActive", New Object() {strPwd, strHard}, Me.isHardwareActiveOperationCompleted, userState)
        End Sub
        
        Private Sub OnisHardwareActiveOperationCompleted(ByVal arg As Object)
            If (Not (Me.isHardwareActiveCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent isHardwareActiveCompleted(Me, New isHardwareActiveCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes no arguments, yet still carries the session header like every other operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("SessionHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tmp.net/GetCurrentDate", RequestNamespace:="http://tmp.net/", ResponseNamespace:="http://tmp.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCurrentDate() As <System.Xml.Serialization.XmlElementAttribute("GetCurrentDateResult")> Date
            ' New Object(-1) {} is an empty argument array: upper bound -1, zero elements,
            ' matching the parameterless signature.
            Dim results() As Object = Me.Invoke("GetCurrentDate", New Object(-1) {})
            ' The XML serializer has already parsed the reply's dateTime text into a Date; the
            ' cast only unboxes it.
            Return CType(results(0),Date)
        End Function
        
        Public Overloads Sub GetCurrentDateAsync()
            Me.GetCurrentDateAsync(Nothing)
        End Sub
        
        Public Overloads Sub GetCurrentDateAsync(ByVal userState As Object)
            If (Me.GetCurrentDateOperationCompleted Is Nothing) Then
                Me.GetCurrentDateOperationCompleted = AddressOf Me.OnGetCurrentDateOperationCompleted
            End If
            ' The same empty argument array is used for the asynchronous form.
            Me.InvokeAsync("GetCurrentDate", New Object(-1) {}, Me.GetCurrentDateOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCurrentDateOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetCurrentDateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetCurrentDateCompleted(Me, New GetCurrentDateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Identified by _hardwareNumber alone, with no strPwd or strHard, as are the other two
        ''' settings operations below.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tmp.net/GetSettingsDate", RequestNamespace:="http://tmp.net/", ResponseNamespace:="http://tmp.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("SessionHeaderValue")>  _
        Public Function GetSettingsDate(ByVal _hardwareNumber As String) As <System.Xml.Serialization.XmlElementAttribute("GetSettingsDateResult")> Date
            ' A single position holds _hardwareNumber.
            Dim results() As Object = Me.Invoke("GetSettingsDate", New Object() {_hardwareNumber})
            Return CType(results(0),Date)
        End Function
        
        Public Overloads Sub GetSettingsDateAsync(ByVal _hardwareNumber As String)
            Me.GetSettingsDateAsync(_hardwareNumber, Nothing)
        End Sub
        
        Public Overloads Sub GetSettingsDateAsync(ByVal _hardwareNumber As String, ByVal userState As Object)
            If (Me.GetSettingsDateOperationCompleted Is Nothing) Then
                Me.GetSettingsDateOperationCompleted = AddressOf Me.OnGetSettingsDateOperationCompleted
            End If
            Me.InvokeAsync("GetSettingsDate", New Object() {_hardwareNumber}, Me.GetSettingsDateOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSettingsDateOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetSettingsDateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSettingsDateCompleted(Me, New GetSettingsDateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' A Sub, so no result element is read back from the reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("SessionHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tmp.net/UpdateSettings", RequestNamespace:="http://tmp.net/", ResponseNamespace:="http://tmp.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub UpdateSettings(ByVal _hardwareNumber As String, ByVal _settingsContent As String)
            ' The results array is discarded; success shows only as the absence of an exception.
            Me.Invoke("UpdateSettings", New Object() {_hardwareNumber, _settingsContent})
        End Sub
        
        Public Overloads Sub UpdateSettingsAsync(ByVal _hardwareNumber As String, ByVal _settingsContent As String)
            Me.UpdateSettingsAsync(_hardwareNumber, _settingsContent, Nothing)
        End Sub
        
        Public Overloads Sub UpdateSettingsAsync(ByVal _hardwareNumber As String, ByVal _settingsContent As String, ByVal userState As Object)
            If (Me.UpdateSettingsOperationCompleted Is Nothing) Then
                Me.UpdateSettingsOperationCompleted = AddressOf Me.OnUpdateSettingsOperationCompleted
            End If
            ' Two positions: _hardwareNumber, then _settingsContent.
            Me.InvokeAsync("UpdateSettings", New Object() {_hardwareNumber, _settingsContent}, Me.UpdateSettingsOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateSettingsOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateSettingsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Plain AsyncCompletedEventArgs, because there is no result to expose; subscribers
                ' can only check Error and Cancelled.
                RaiseEvent UpdateSettingsCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Fetches the stored settings text for one hardware number; the counterpart of
        ''' UpdateSettings.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tmp.net/GetSettingsContent", RequestNamespace:="http://tmp.net/", ResponseNamespace:="http://tmp.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("SessionHeaderValue")>  _
        Public Function GetSettingsContent(ByVal _hardwareNumber As String) As <System.Xml.Serialization.XmlElementAttribute("GetSettingsContentResult")> String
            ' results(0) holds the GetSettingsContentResult text.
            Dim results() As Object = Me.Invoke("GetSettingsContent", New Object() {_hardwareNumber})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub GetSettingsContentAsync(ByVal _hardwareNumber As String)
            Me.GetSettingsContentAsync(_hardwareNumber, Nothing)
        End Sub
        
        Public Overloads Sub GetSettingsContentAsync(ByVal _hardwareNumber As String, ByVal userState As Object)
            If (Me.GetSettingsContentOperationCompleted Is Nothing) Then
                Me.GetSettingsContentOperationCompleted = AddressOf Me.OnGetSettingsContentOperationCompleted
            End If
            Me.InvokeAsync("GetSettingsContent", New Object() {_hardwareNumber}, Me.GetSettingsContentOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSettingsContentOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetSettingsContentCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSettingsContentCompleted(Me, New GetSettingsContentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Declared result is String, like isHardwareActive; the name does not make it a Boolean.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tmp.net/isAdvertismentActive", RequestNamespace:="http://tmp.net/", ResponseNamespace:="http://tmp.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("SessionHeaderValue")>  _
        Public Function isAdvertismentActive(ByVal strPwd As String, ByVal strHard As String) As <System.Xml.Serialization.XmlElementAttribute("isAdvertismentActiveResult")> String
            ' Two positions: strPwd, strHard.
            Dim results() As Object = Me.Invoke("isAdvertismentActive", New Object() {strPwd, strHard})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub isAdvertismentActiveAsync(ByVal strPwd As String, ByVal strHard As String)
            Me.isAdvertismentActiveAsync(strPwd, strHard, Nothing)
        End Sub
        
        Public Overloads Sub isAdvertismentActiveAsync(ByVal strPwd As String, ByVal strHard As String, ByVal userState As Object)
            If (Me.isAdvertismentActiveOperationCompleted Is Nothing) Then
                Me.isAdvertismentActiveOperationCompleted = AddressOf Me.OnisAdvertismentActiveOperationCompleted
            End If
            Me.InvokeAsync("isAdvertismentActive", New Object() {strPwd, strHard}, Me.isAdvertismentActiveOperationCompleted, userState)
        End Sub
        
        Private Sub OnisAdvertismentActiveOperationCompleted(ByVal arg As Object)
            If (Not (Me.isAdvertismentActiveCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent isAdvertismentActiveCompleted(Me, New isAdvertismentActiveCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Four String arguments and a Boolean reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("SessionHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tmp.net/SaveInfo", RequestNamespace:="http://tmp.net/", ResponseNamespace:="http://tmp.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SaveInfo(ByVal strPwd As String, ByVal strHard As String, ByVal strTargeta As String, ByVal strNomXOF As String) As <System.Xml.Serialization.XmlElementAttribute("SaveInfoResult")> Boolean
            ' Four positions: strPwd, strHard, strTargeta, strNomXOF; all are Strings, so the
            ' order is not checked by the compiler.
            Dim results() As Object = Me.Invoke("SaveInfo", New Object() {strPwd, strHard, strTargeta, strNomXOF})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub SaveInfoAsync(ByVal strPwd As String, ByVal strHard As String, ByVal strTargeta As String, ByVal strNomXOF As String)
            Me.SaveInfoAsync(strPwd, strHard, strTargeta, strNomXOF, Nothing)
        End Sub
        
        Public Overloads Sub SaveInfoAsync(ByVal strPwd As String, ByVal strHard As String, ByVal strTargeta As String, ByVal strNomXOF As String, ByVal userState As Object)
            If (Me.SaveInfoOperationCompleted Is Nothing) Then
                Me.SaveInfoOperationCompleted = AddressOf Me.OnSaveInfoOperationCompleted
            End If
            ' Queues the same four arguments in the same order as the blocking call.
            Me.InvokeAsync("SaveInfo", New Object() {strPwd, strHard, strTargeta, strNomXOF}, Me.SaveInfoOperationCompleted, userState)
        End Sub
        
        Private Sub OnSaveInfoOperationCompleted(ByVal arg As Object)
            If (Not (Me.SaveInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SaveInfoCompleted(Me, New SaveInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Exposes the base cancellation on this type. It stops the pending call started with this
        ''' same userState object, and that operation's completion event reports it as cancelled.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Decides whether a URL counts as a local development endpoint; both the constructor and
        ''' the Url setter rely on it.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing or an empty string is treated as not local, before any parsing is tried.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' Any other text must be an absolute URI; a relative path or malformed value makes the
            ' Uri constructor throw, and the exception leaves this method and the constructor or
            ' Url setter that called it.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
