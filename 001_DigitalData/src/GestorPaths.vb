' Builds storage folders and file paths for downloaded driver-card and vehicle files by filling
' year, month, driver-card and vehicle placeholders in a configured path template.
' GetDestinationPathXOF and GetDestinationPathVEH both feed pGetDestinationPath and leave empty
' the placeholder they do not own. FileExists and GetDestinationImageDisc build on those folder
' results.
Imports System.IO
Imports DigitalData.Dominio
Imports DigitalTacho
Imports Ixtavex.Common

Public Class GestorPaths

#Region " Const "

    ''' <summary>
    ''' Placeholders are lowercase because the template is lowercased before substitution.
    ''' </summary>
    Public Const YEAR As String = "%year%"

    Public Const MONTH As String = "%month%"

    Public Const DRIVER As String = "%drivercard%"

    Public Const VEHICLE As String = "%vehicle%"

#End Region

#Region " Constructors "


#End Region

#Region " Public SharedMethods "

    ''' <summary>
    ''' Example: matricula " ab12 " gives a file named AB12_, then the card number, an underscore,
    ''' the disk date as yyyyMMdd and .jpg, inside the driver folder.
    ''' </summary>
    Public Shared Function GetDestinationImageDisc(ByVal pathXof As String, ByVal diskDate As Date, ByVal matricula As String, ByVal cardNumber14 As String) As String
        Return GetDestinationPathXOF(pathXof, diskDate, cardNumber14) & "\" & matricula.Trim.ToUpper & "_" & cardNumber14 & "_" & diskDate.ToString("yyyyMMdd") & ".jpg"
    End Function

    Private Shared Function pGetDestinationPath(ByVal path As String, ByVal creationDate As Date, ByVal driverCard As String, ByVal vehicleIdentification As String) As String
        Dim _path As String

        ' The whole template is trimmed and lowercased, so any uppercase in the configured path is
        ' lost, while substituted values keep their own case.
        path = path.Trim.ToLower
        If path <> String.Empty Then

            path = path.Replace(GestorPaths.YEAR, creationDate.Year.ToString)

            ' Month is not zero-padded: March yields 3, not 03.
            path = path.Replace(GestorPaths.MONTH, creationDate.Month.ToString)

            path = path.Replace(GestorPaths.DRIVER, driverCard.Trim)

            path = path.Replace(GestorPaths.VEHICLE, vehicleIdentification.Trim)

        End If

        _path = path.Trim

        Return _path

    End Function

    Public Shared Function GetDestinationPathXOF(ByVal pathXof As String, ByVal createDate As Date, ByVal driverCard14 As String) As String
        Return GestorPaths.pGetDestinationPath(pathXof, createDate, driverCard14, String.Empty)
    End Function

    Public Shared Function GetDestinationPathVEH(ByVal vehiclePath As String, ByVal creationDate As Date, ByVal matricula As String) As String
        Return GestorPaths.pGetDestinationPath(vehiclePath, creationDate, String.Empty, matricula)
    End Function

    Public Shared Function FileExists(ByVal createDate As Date, ByVal referencia As String, ByVal fileName As String, ByVal pathXof As String, ByVal pathVeh As String, ByVal fileType As DigitalTacho.Dictionary.eTypeDV) As Boolean
        Dim _fullPath As String

        _fullPath = ""
        ' Any other file type leaves the folder empty, so the check runs on a backslash followed
        ' by the file name.
        If fileType = DigitalTacho.Dictionary.eTypeDV.Xofer Then _fullPath = GetDestinationPathXOF(pathXof, createDate, referencia)
        If fileType = DigitalTacho.Dictionary.eTypeDV.Vehicle Then _fullPath = GetDestinationPathVEH(pathVeh, createDate, referencia)
        _fullPath = _fullPath & "\" & fileName
        FileExists = Ixtavex.Common.IO.File.Exists(_fullPath)
    End Function

    Public Shared Function RemoveLastBackSlash(ByVal path As String) As String
        Dim _path As String

        _path = path
        ' Strips every trailing backslash, one per pass: a path ending in two backslashes loses
        ' both, and a path with none comes back unchanged.
        While _path.EndsWith(Chr(92))
            _path = _path.Substring(0, _path.LastIndexOf(Chr(92)))
        End While
        Return _path
    End Function

#End Region

End Class
