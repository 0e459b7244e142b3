' Stand-in for the maker's web service DTService (the SOAP contract 005_Obrator/src/net/cyteza/dt/DTService.vb calls),
' hosted by xsp4 on localhost (scripts/servers.sh). It keeps what it is sent in a folder
' ($OBRATOR_DATA/dtservice, default ~/.obrator/dtservice): the settings of each hardware id as sent, and a record per
' hardware id (version, database type, registrations, messages, names). It is a licence server: GetLicense and
' GetLicenseAuto always refuse (empty answer).
Imports System.IO
Imports System.Web.Services
Imports System.Web.Services.Protocols

<WebService(Namespace:="http://tmp.net/")>
<WebServiceBinding(Name:="DTServiceSoap", [Namespace]:="http://tmp.net/")>
Public Class DTService
    Inherits WebService

    Public SessionHeaderValue As SessionHeader

    <WebMethod(), SoapHeader("SessionHeaderValue")>
    Public Function GetLicense(ByVal strPwd As String, ByVal strHard As String) As String
        Store.Append(strHard, "GetLicense", "refused")
        Return String.Empty
    End Function

    <WebMethod(), SoapHeader("SessionHeaderValue")>
    Public Function GetLicenseAuto(ByVal strPwd As String, ByVal strHard As String, ByVal _strHardNew As String) As String
        Store.Append(_strHardNew, "GetLicenseAuto", strHard & " refused")
        Return String.Empty
    End Function

    <WebMethod(), SoapHeader("SessionHeaderValue")>
    Public Function GetCustomerName(ByVal strPwd As String, ByVal strHard As String) As String
        Return Store.Read(strHard, "CustomerName")
    End Function

    <WebMethod(), SoapHeader("SessionHeaderValue")>
    Public Function GetHardwareName(ByVal strPwd As String, ByVal strHard As String) As String
        Return Store.Read(strHard, "HardwareName")
    End Function

    <WebMethod(), SoapHeader("SessionHeaderValue")>
    Public Function SaveReg(ByVal strPwd As String, ByVal strHard As String, ByVal strLicense As String, ByVal strCountry As String, ByVal strCard14 As String, ByVal strHolderName As String, ByVal strFile As String) As Integer
        Store.Append(strHard, "SaveReg", String.Join(vbTab, New String() {strLicense, strCountry, strCard14, strHolderName, strFile}))
        Return 1
    End Function

    <WebMethod(), SoapHeader("SessionHeaderValue")>
    Public Function SendMessage(ByVal strPwd As String, ByVal strHard As String, ByVal strMessage As String) As Boolean
        Store.Append(strHard, "SendMessage", strMessage)
        Return True
    End Function

    <WebMethod(), SoapHeader("SessionHeaderValue")>
    Public Function SaveVersion(ByVal strPwd As String, ByVal strHard As String, ByVal nMajor As Short, ByVal nMinor As Short, ByVal nBuild As Short, ByVal nRevision As Short) As Boolean
        Store.Write(strHard, "Version", String.Format("{0}.{1}.{2}.{3}", nMajor, nMinor, nBuild, nRevision))
        Return True
    End Function

    <WebMethod(), SoapHeader("SessionHeaderValue")>
    Public Function SaveDBType(ByVal strPwd As String, ByVal strHard As String, ByVal cDBType As String) As Boolean
        Store.Write(strHard, "DBType", cDBType)
        Return True
    End Function

    <WebMethod(), SoapHeader("SessionHeaderValue")>
    Public Function isBetaTester(ByVal strPwd As String, ByVal strHard As String) As Boolean
        Return Store.Read(strHard, "BetaTester").ToUpperInvariant() = "YES"
    End Function

    ''' <summary>"YES" unless the record of the hardware id holds Active=NO...; then "NO" and the reason kept after it.</summary>
    <WebMethod(), SoapHeader("SessionHeaderValue")>
    Public Function isHardwareActive(ByVal strPwd As String, ByVal strHard As String) As String
        Store.Append(strHard, "isHardwareActive", String.Empty)
        Dim active As String = Store.Read(strHard, "Active")
        If active.StartsWith("NO") Then Return active
        Return "YES"
    End Function

    <WebMethod(), SoapHeader("SessionHeaderValue")>
    Public Function GetCurrentDate() As Date
        Return Date.Now
    End Function

    ''' <summary>When the settings of the hardware id were last stored; Date.MinValue when never.</summary>
    <WebMethod(), SoapHeader("SessionHeaderValue")>
    Public Function GetSettingsDate(ByVal _hardwareNumber As String) As Date
        Dim path As String = Store.SettingsFile(_hardwareNumber)
        If Not File.Exists(path) Then Return Date.MinValue
        Return File.GetLastWriteTime(path)
    End Function

    <WebMethod(), SoapHeader("SessionHeaderValue")>
    Public Sub UpdateSettings(ByVal _hardwareNumber As String, ByVal _settingsContent As String)
        File.WriteAllText(Store.SettingsFile(_hardwareNumber), If(_settingsContent, String.Empty))
    End Sub

    <WebMethod(), SoapHeader("SessionHeaderValue")>
    Public Function GetSettingsContent(ByVal _hardwareNumber As String) As String
        Dim path As String = Store.SettingsFile(_hardwareNumber)
        If Not File.Exists(path) Then Return String.Empty
        Return File.ReadAllText(path)
    End Function

    <WebMethod(), SoapHeader("SessionHeaderValue")>
    Public Function isAdvertismentActive(ByVal strPwd As String, ByVal strHard As String) As String
        Return Store.Read(strHard, "Advertisment")
    End Function

    <WebMethod(), SoapHeader("SessionHeaderValue")>
    Public Function SaveInfo(ByVal strPwd As String, ByVal strHard As String, ByVal strTargeta As String, ByVal strNomXOF As String) As Boolean
        Store.Append(strHard, "SaveInfo", strTargeta & vbTab & strNomXOF)
        Return True
    End Function

End Class

''' <summary>The SOAP header the client sends with each call (SessionID).</summary>
<System.Xml.Serialization.XmlRoot([Namespace]:="http://tmp.net/")>
Public Class SessionHeader
    Inherits SoapHeader
    Public SessionID As String
End Class
