' Shared helpers for the application: fixed palette colors, conversion between Date.MinValue (no
' date) and the stored start and end sentinel dates, minutes to and from "h:mm" text, a lighter
' variant of a color, and environment variable lookup through an enum. checkdateSave and
' checkDateGet are inverses. checkdateSave replaces MinValue with the sentinel before storing, and
' checkDateGet turns the sentinel back into MinValue. The environment variables are read once into
' a shared dictionary when the class is first used, so later changes to the process environment
' are not seen.
Imports Microsoft.VisualBasic
Imports System
Imports System.Collections.Generic
Imports System.Data.SqlClient
Imports System.Collections
Imports System.IO
Imports Microsoft.SqlServer.Management.Smo
Imports Microsoft.SqlServer.Management.Common
Imports ICSharpCode
Public Class Common
    Public Enum MSSQLAuthentificationType
        Windows
        SQLServer
    End Enum

    ''' <summary>
    ''' Each palette property builds its Color on every call; Color is a structure, so each caller
    ''' gets its own value.
    ''' </summary>
    Shared ReadOnly Property ColorBase() As System.Drawing.Color
        Get
            Return Color.FromArgb(214, 223, 247)
        End Get
    End Property
    Shared ReadOnly Property ColorBaseLight() As System.Drawing.Color
        Get
            Return Color.FromArgb(254, 254, 255)
        End Get
    End Property
    Shared ReadOnly Property ColorHigh() As System.Drawing.Color
        Get
            Return Color.Firebrick
        End Get
    End Property
    Shared ReadOnly Property ColorMedium() As System.Drawing.Color
        Get
            Return Color.Orange
        End Get
    End Property

    Shared ReadOnly Property ColorLow() As System.Drawing.Color
        Get
            Return Color.GreenYellow
        End Get
    End Property

    Shared ReadOnly Property ColorBlueHigh() As System.Drawing.Color
        Get
            Return Color.FromArgb(85, 126, 180)
        End Get
    End Property

    Shared ReadOnly Property ColorBlueMiddle() As System.Drawing.Color
        Get
            Return Color.FromArgb(136, 166, 206)
        End Get
    End Property

    Shared ReadOnly Property ColorBlueLow() As System.Drawing.Color
        Get
            Return Color.FromArgb(197, 212, 233)
        End Get
    End Property
    ''' <summary>
    ''' Selects which sentinel checkDateGet and checkdateSave use: DataINI pairs with dDateIni and
    ''' DataOUT with dDateOut.
    ''' </summary>
    Enum eDateOptions
        DataINI
        DataOUT
    End Enum

    ''' <summary>
    ''' The start text is converted to Date with the current culture's date order. These two dates mark an
    ''' open start and an open end when stored.
    ''' </summary>
    Shared ReadOnly Property dDateIni() As Date
        Get
            Return "1/1/1899"
        End Get
    End Property
    Shared ReadOnly Property dDateOut() As Date
        Get
            Return New Date(2100, 12, 31)
        End Get
    End Property

    ''' <summary>
    ''' Turns a stored sentinel back into Date.MinValue: DataINI compares against dDateIni and
    ''' DataOUT against dDateOut, and any other date passes through unchanged. For example, MinValue
    ''' saved as DataOUT is stored as dDateOut and reads back as MinValue. Any option outside the
    ''' two members yields MinValue.
    ''' </summary>
    Public Shared Function checkDateGet(ByVal _checkDateOption As eDateOptions, ByVal _Date As System.DateTime) As System.DateTime
        Select Case _checkDateOption
            Case eDateOptions.DataINI
                If _Date = dDateIni Then
                    Return Date.MinValue
                Else
                    Return _Date
                End If
            Case eDateOptions.DataOUT
                If _Date = dDateOut Then
                    Return Date.MinValue
                Else
                    Return _Date
                End If
            Case Else
                Return Date.MinValue
        End Select
    End Function

    ''' <summary>
    ''' Inverse of checkDateGet: MinValue becomes the matching sentinel so storage always holds a
    ''' real date, and other dates pass through. Any option outside the two members yields Today.
    ''' </summary>
    Public Shared Function checkdateSave(ByVal _checkDateOption As eDateOptions, ByVal _date As System.DateTime) As System.DateTime
        Select Case _checkDateOption
            Case eDateOptions.DataINI
                If _date = Date.MinValue Then
                    Return dDateIni
                Else
                    Return _date
                End If
            Case eDateOptions.DataOUT
                If _date = Date.MinValue Then
                    Return dDateOut
                Else
                    Return _date
                End If
            Case Else
                Return Today
        End Select
    End Function

    ''' <summary>
    ''' CInt rounds to the nearest whole minute, with halves going to the even number: 90.5 becomes
    ''' 90 and 91.5 becomes 92. The rounded value is then handed to the formatter.
    ''' </summary>
    Shared Function Format_hhmm(ByVal minutes As Double) As String
        Return DigitalTacho.Util.GethhmmFromMinutes(CInt(minutes))
    End Function

    ''' <summary>
    ''' The text before the first colon is hours and the text after it is minutes, each converted
    ''' implicitly to Integer: "2:15" gives 2*60+15 = 135. Text with no colon, or with the colon
    ''' first as in ":30", returns 0.
    ''' </summary>
    Public Shared Function getMinutesFromHHMM(ByVal _HHmm As String) As Integer
        Dim iPosSep As Integer = 0, _Minutes As Integer = 0
        iPosSep = _HHmm.IndexOf(":")
        If iPosSep <= 0 Then
            Return 0
        Else
            Dim _Hores As Integer = 0, _Min As Integer = 0
            _Hores = _HHmm.Substring(0, iPosSep)
            _Min = _HHmm.Substring(iPosSep + 1)

            _Minutes = (_Hores * 60) + _Min
        End If
        Return _Minutes
    End Function


    ''' <summary>
    ''' TrueColor adjusts luminance and saturation separately. Type 0 raises luminance by 0.4 and
    ''' lowers saturation by 0.1, while any other type only raises luminance by 0.3.
    ''' </summary>
    Shared Function getLowColor(ByVal _Type As Integer, ByVal _Color As Color) As Color
        Dim _tColor As New TrueColor(_Color)
        If _Type = 0 Then
            ' Bandes
            _tColor.Luminance += 0.4
            _tColor.Saturation -= 0.1
        Else
            _tColor.Luminance += 0.3
        End If

        Return _tColor.Color

    End Function

    ''' <summary>
    ''' getVariableEntorn looks up each member by its name through ToString, so renaming a member
    ''' changes which variable is read.
    ''' </summary>
    Enum VariableEntorn
        USERPROFILE = 0
        APPDATA = 1
        Path = 2
        TEMP = 3
        WINDIR = 4
        TMP = 5
        USERDNSDOMAIN = 6
        ProgramFiles = 7
        HOMEPATH = 8
        USERNAME = 9
        SystemRoot = 10
        ALLUSERSPROFILE = 11
        OS = 12
        USERDOMAIN = 13
    End Enum

    ''' <summary>
    ''' Filled once by the shared initializer, before any use of the class's shared members.
    ''' </summary>
    Private Shared vars As IDictionary = Environment.GetEnvironmentVariables()
    Public Shared Function getVariableEntorn(ByVal var As VariableEntorn) As String
        Return vars.Item(var.ToString).ToString
    End Function
End Class
