Option Strict On
Option Explicit On

Imports Ixtavex.Security
Imports DigitalReports

''' <summary>
''' Shared wrappers around the DTService web service. Each call builds a new proxy whose
''' SessionHeader carries the ID from Encryption.GetMagicWord1. The public methods mostly catch
''' exceptions and return a fallback such as "$COMMERR$", an empty string, Now, Date.MinValue or
''' False. The private p-prefixed methods let exceptions reach their wrapper.
''' </summary>
Public Class WebComm

    ''' <summary>
    ''' Values 0, 1 and 9, stored as a Byte.
    ''' </summary>
    Public Enum eWebResponse As Byte
        NO = 0
        YES
        ERROR_COMMUNICATIONS = 9
    End Enum

    ''' <summary>
    ''' Returned in place of a name or licence when the service call throws, so callers can compare
    ''' against it to detect a communication failure.
    ''' </summary>
    Public Const fRET_COMMERROR As String = "$COMMERR$"

    ''' <summary>
    ''' Sent as the first argument of most service methods; the settings upload and download calls
    ''' do not take it.
    ''' </summary>
    Private Const fPasswordWeb As String = "<WEB_SERVICE_PASSWORD>"
    ''' <summary>
    ''' Never throws: any failure becomes "$COMMERR$".
    ''' </summary>
    Public Shared Function getCustomerName(ByVal _hardwareId As String) As String
        Dim customerName As String = String.Empty
        Try
            customerName = WebComm.pGetCustomerName(_hardwareId)
        Catch ex As Exception
            customerName = WebComm.fRET_COMMERROR
        End Try
        Return customerName
    End Function

    ''' <summary>
    ''' Serialises Config with '=' and ';' as separators and uploads it under the computer ID from
    ''' GetComputerID("DPC"). There is no Try and no explicit Timeout, so errors reach the caller
    ''' and the proxy's default timeout applies.
    ''' </summary>
    Public Shared Sub UpdateServerSettingsContent()
        Dim toServer As New net.cyteza.dt.DTService

        Dim sessionHeader As New net.cyteza.dt.SessionHeader
        Dim computerId As String = HardwareID.GetComputerID("DPC")
        Dim content As String = Config.ToPlainText("="c, ";"c)
        sessionHeader.SessionID = Encryption.GetMagicWord1()
        toServer.SessionHeaderValue = sessionHeader
        toServer.UpdateSettings(computerId, content)
    End Sub

    ''' <summary>
    ''' The reverse of UpdateServerSettingsContent: it downloads the text for the same computer ID
    ''' and loads it into Config with the same separator pair, so both directions must keep '=' and
    ''' ';'.
    ''' </summary>
    Public Shared Sub UpdateLocalSettingsContent()
        Dim toServer As New net.cyteza.dt.DTService

        Dim sessionHeader As New net.cyteza.dt.SessionHeader

        Dim computerId As String = HardwareID.GetComputerID("DPC")
        sessionHeader.SessionID = Encryption.GetMagicWord1()
        toServer.SessionHeaderValue = sessionHeader
        Dim content As String = toServer.GetSettingsContent(computerId)
        Config.FromPlainText(content, "="c, ";"c)
    End Sub

    Private Shared Function pGetCustomerName(ByVal _hardwareId As String) As String
        Dim sessionHeader As New net.cyteza.dt.SessionHeader
        sessionHeader.SessionID = Encryption.GetMagicWord1()
        Dim dtService As New net.cyteza.dt.DTService
        ' A timeout of 3000 ms keeps the name lookup from stalling the caller; an exception on
        ' timeout becomes "$COMMERR$" in getCustomerName.
        dtService.Timeout = 3000
        dtService.SessionHeaderValue = sessionHeader

        Dim result As String = String.Empty

        result = dtService.GetCustomerName(fPasswordWeb, _hardwareId)
        Return result
    End Function

    ''' <summary>
    ''' Same pattern as getCustomerName: any failure returns "$COMMERR$".
    ''' </summary>
    Public Shared Function getHardwareName(ByVal _hardwareId As String) As String
        Dim hardwareName As String = String.Empty
        Try
            hardwareName = WebComm.pGetHardwareName(_hardwareId)
        Catch ex As Exception
            hardwareName = WebComm.fRET_COMMERROR
        End Try

        Return hardwareName
    End Function

    Private Shared Function pGetHardwareName(ByVal hardwareId As String) As String
        Dim sessionHeader As New net.cyteza.dt.SessionHeader
        sessionHeader.SessionID = Encryption.GetMagicWord1()
        Dim dtService As New net.cyteza.dt.DTService
        dtService.Timeout = 3000
        dtService.SessionHeaderValue = sessionHeader
        Return dtService.GetHardwareName(fPasswordWeb, hardwareId)
    End Function

    ''' <summary>
    ''' Stores the server's answer in option_BetaTester and saves the settings. On any failure, the
    ''' exception is swallowed and the saved setting keeps its previous value.
    ''' </summary>
    Public Shared Sub IsBetaTester(ByVal hardwareId As String)
        Try
            My.Settings.option_BetaTester = WebComm.pIsBetaTester(hardwareId)
            My.Settings.Save()
        Catch ex As Exception
        End Try
    End Sub

    Private Shared Function pIsBetaTester(ByVal hardwareId As String) As Boolean
        Dim sessionHeader As New net.cyteza.dt.SessionHeader
        sessionHeader.SessionID = Encryption.GetMagicWord1()
        Dim dtService As New net.cyteza.dt.DTService
        dtService.Timeout = 3000
        dtService.SessionHeaderValue = sessionHeader
        Return dtService.isBetaTester(fPasswordWeb, hardwareId)
    End Function

    ''' <summary>
    ''' Runs the server check at most once per month. The HardwareActiveCheck setting holds the
    ''' month number last confirmed. For example, with 5 stored and today in May, the method returns
    ''' True without a call. Only the month number is compared, not the year.
    ''' </summary>
    Public Shared Function HardwareActiveCheck(ByVal hardwareId As String, ByRef message As String) As Boolean
        Dim resultEnabled As Boolean = True

        Dim response As String = String.Empty
        If My.Settings.HardwareActiveCheck <> Date.Today.Month Then
            Try
                Dim sessionHeader As New net.cyteza.dt.SessionHeader
                sessionHeader.SessionID = Encryption.GetMagicWord1()
                Dim dtService As New net.cyteza.dt.DTService
                dtService.Timeout = 3000
                dtService.SessionHeaderValue = sessionHeader
                response = dtService.isHardwareActive(fPasswordWeb, hardwareId)

            Catch ex As Exception
                ' A communication failure counts as active and leaves the stored month unchanged,
                ' so the next call tries again.
                Return resultEnabled
            End Try
            ' An answer starting with "NO" carries its message after those two characters, so
            ' "NOxyz" yields "xyz". The licence setting is cleared and the month is not recorded,
            ' so the check repeats. Any other answer records the current month.
            If response.StartsWith("NO") Then
                message = response.Substring(2)
                My.Settings.FileLicense = String.Empty
                resultEnabled = False
            Else
                My.Settings.HardwareActiveCheck = CShort(Date.Today.Month)
            End If
            My.Settings.Save()
        End If

        Return resultEnabled
    End Function

    ''' <summary>
    ''' Reports the database type for this hardware ID; failures are ignored.
    ''' </summary>
    Public Shared Sub CommunicateDBConnection(ByVal connectionType As String)
        Try
            Dim sessionHeader As New net.cyteza.dt.SessionHeader
            sessionHeader.SessionID = Encryption.GetMagicWord1()
            Dim dtService As New net.cyteza.dt.DTService
            dtService.Timeout = 3000
            dtService.SessionHeaderValue = sessionHeader
            dtService.SaveDBType(fPasswordWeb, My.Settings.HardwareId, connectionType)

        Catch ex As Exception
        End Try
    End Sub

    Friend Shared Function GetCurrentDate() As Date
        Try
            Dim sessionHeader As New net.cyteza.dt.SessionHeader
            sessionHeader.SessionID = Encryption.GetMagicWord1()
            Dim dtService As New net.cyteza.dt.DTService
            dtService.Timeout = 3000
            dtService.SessionHeaderValue = sessionHeader
            Dim result As Date = dtService.GetCurrentDate()

            ' A default Date from the service, like any exception, falls back to the local clock.
            If result = Nothing Then
                Return Now
            Else
                Return result
            End If
        Catch ex As Exception
            Return Now
        End Try

    End Function

    Friend Shared Function GetMaximumVersion(ByVal hardwareId As String) As String
        Return String.Empty
    End Function

    ''' <summary>
    ''' Sends the four version parts as Short. A part above 32767 makes CShort throw
    ''' OverflowException, and since there is no Try, that exception reaches the caller.
    ''' </summary>
    Friend Shared Sub CommunicateVersion()
        Dim sessionHeader As New net.cyteza.dt.SessionHeader
        sessionHeader.SessionID = Encryption.GetMagicWord1()
        Dim dtService As New net.cyteza.dt.DTService
        dtService.Timeout = 3000
        dtService.SessionHeaderValue = sessionHeader
        With My.Application.Info.Version
            dtService.SaveVersion(fPasswordWeb, My.Settings.HardwareId, CShort(.Major), CShort(.Minor), CShort(.Build), CShort(.Revision))
        End With

    End Sub

    ''' <summary>
    ''' On failure returns "$COMMERR$", whereas GetLicenseNumberAuto below returns an empty string
    ''' on failure.
    ''' </summary>
    Public Shared Function GetLicenseNumber(ByVal hardwareID As String) As String
        Try
            Return pGetLicenseNumber(hardwareID)
        Catch ex As Exception
            Return fRET_COMMERROR
        End Try

    End Function

    ''' <summary>
    ''' Any exception yields an empty string, which is the same value as "no valid licence".
    ''' </summary>
    Public Shared Function GetLicenseNumberAuto(ByVal _HardwareOldID As String, ByVal _HardwareID As String) As String
        Dim result As String = String.Empty
        Try
            result = pGetLicenseNumberAuto(_HardwareOldID, _HardwareID)
        Catch ex As Exception
        End Try
        Return result
    End Function

    ''' <summary>
    ''' A non-empty server answer is checked locally against the hardware ID with
    ''' Ixtavex.Security.License. An invalid licence becomes empty, so a non-empty result is always
    ''' one that passed IsValidate.
    ''' </summary>
    Private Shared Function pGetLicenseNumber(ByVal hardwareID As String) As String
        Dim sessionHeader As New net.cyteza.dt.SessionHeader
        sessionHeader.SessionID = Encryption.GetMagicWord1()
        Dim dtService As New net.cyteza.dt.DTService
        dtService.Timeout = 3000
        dtService.SessionHeaderValue = sessionHeader

        Dim result As String = String.Empty

        result = dtService.GetLicense(fPasswordWeb, hardwareID)
        If result.Length > 0 Then
            Dim licenseNumber As New Ixtavex.Security.License(hardwareID, result)
            If Not licenseNumber.IsValidate Then
                result = String.Empty
            End If
            dtService.Dispose()
        End If
        Return result
    End Function

    ''' <summary>
    ''' Same as pGetLicenseNumber, but the server receives both the old and the new ID, and
    ''' validation uses the new ID.
    ''' </summary>
    Private Shared Function pGetLicenseNumberAuto(ByVal _HardwareOldID As String, ByVal _HardwareId As String) As String
        Dim sessionHeader As New net.cyteza.dt.SessionHeader
        sessionHeader.SessionID = Encryption.GetMagicWord1()
        Dim dtService As New net.cyteza.dt.DTService
        dtService.Timeout = 3000
        dtService.SessionHeaderValue = sessionHeader

        Dim result As String = String.Empty

        result = dtService.GetLicenseAuto(fPasswordWeb, _HardwareOldID, _HardwareId)
        If result.Length > 0 Then
            Dim licenseNumber As New Ixtavex.Security.License(_HardwareId, result)
            If Not licenseNumber.IsValidate Then
                result = String.Empty
            End If
            dtService.Dispose()
        End If
        Return result
    End Function

    ''' <summary>
    ''' Any exception yields False.
    ''' </summary>
    Public Shared Function SendTransferCard(ByVal country As String, ByVal cardNumber As String, ByVal nameHolder As String, ByVal fileName As String) As Boolean
        Try
            Return pSendTransferCard(country, cardNumber, nameHolder, fileName)
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Shared Function pSendTransferCard(ByVal country As String, ByVal cardNumber As String, ByVal nameHolder As String, ByVal fileName As String) As Boolean
        Dim sessionHeader As New net.cyteza.dt.SessionHeader
        sessionHeader.SessionID = Encryption.GetMagicWord1()
        Dim dtService As New net.cyteza.dt.DTService
        dtService.Timeout = 3000
        dtService.SessionHeaderValue = sessionHeader
        ' Sends the current hardware ID and licence from the settings together with the card data;
        ' success means SaveReg returned exactly 1.
        Dim res As Boolean = dtService.SaveReg(fPasswordWeb, My.Settings.HardwareId, _
                                   My.Settings.FileLicense, _
                                   country, cardNumber, nameHolder, fileName) = 1
        dtService.Dispose()
        Return res
    End Function

    ''' <summary>
    ''' Returns Date.MinValue on any failure, so callers can treat that value as "date unknown". No
    ''' explicit Timeout is set.
    ''' </summary>
    Public Shared Function GetLastFileSettingsDate() As Date
        Try
            Dim dtService As New net.cyteza.dt.DTService
            Dim sessionHeader As New net.cyteza.dt.SessionHeader
            Dim computerId As String = HardwareID.GetComputerID("DPC")
            sessionHeader.SessionID = Encryption.GetMagicWord1()
            dtService.SessionHeaderValue = sessionHeader
            Return dtService.GetSettingsDate(computerId)
        Catch ex As Exception
        End Try

        Return Date.MinValue
    End Function

End Class
