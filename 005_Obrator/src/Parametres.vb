' Validates the general settings: night-time schedules per country, output folder paths that may
' hold %...% placeholders, file existence and warning thresholds. Each failing check stores a
' numeric code in nError and a resource message in sError for the caller to show, then returns
' False. Most checks leave these fields as they were when they pass, so they only mean something
' after a False result. Option Compare Text makes string comparisons here ignore case, so the
' country codes "es" and "ES" count as the same.
Option Compare Text

Imports DigitalTacho.FileTGD

Public Class Parametres
    Public nError As Integer
    Public sError As String

    ''' <summary>
    ''' Walks the rows in order and stops at the first failure, checking in this order: empty
    ''' country (9), zero start (1), zero end (2), repeated country (9), start before noon (10), end
    ''' after noon (11), start earlier than end (3). For example, a start of 22:00 and an end of
    ''' 06:00 passes: 22:00 is not in the morning, 06:00 is not in the afternoon, and 79200 s is not
    ''' less than 21600 s.
    ''' </summary>
    Public Function IsHorarioNocturnoOk(ByVal horarios As BindingSource, ByRef liniainfractora As Integer, ByRef paisInfractor As String) As Boolean
        Dim hora1 As TimeSpan
        Dim hora2 As TimeSpan

        For i As Integer = 0 To horarios.Count - 1
            Dim horarioActual As Horario

            horarioActual = DirectCast(horarios.Item(i), Horario)
            ' An empty country reports this row, with no country name.
            If (String.IsNullOrEmpty(horarioActual.CodiPais)) Then
                liniainfractora = i
                paisInfractor = String.Empty
                Me.nError = 9
                Me.sError = My.Resources.resParametrosGenerales.msgPaisEmp
                Return False
            Else
                ' The row index and country name are set before the time checks, so any later
                ' failure reports this row and its country.
                liniainfractora = i
                paisInfractor = Pais.GetCountryName(horarioActual.CodiPais)
            End If

            ' Only the time of day is kept and the date part is dropped.
            hora1 = New TimeSpan(horarioActual.HoraInici.Hour, horarioActual.HoraInici.Minute, horarioActual.HoraInici.Second)
            hora2 = New TimeSpan(horarioActual.HoraFinal.Hour, horarioActual.HoraFinal.Minute, horarioActual.HoraFinal.Second)

            ' A start of exactly 00:00:00 gives 0 seconds and is treated as empty.
            If hora1.TotalSeconds = 0 Then
                Me.nError = 1
                Me.sError = My.Resources.resParametrosGenerales.msgHoraIniEmp
                Return False
            End If

            If hora2.TotalSeconds = 0 Then
                Me.nError = 2
                Me.sError = My.Resources.resParametrosGenerales.msgHoraFiEmp
                Return False
            End If

            'comprobem que el país no este repetido
            Dim horarioLocal As Horario

            ' Each row is compared with every row by reference, and IsNot skips the row itself. Of
            ' two rows with the same code, the first one checked is reported.
            For Each horarioLocal In horarios
                If horarioActual IsNot horarioLocal AndAlso horarioActual.CodiPais = horarioLocal.CodiPais Then
                    Me.nError = 9
                    Me.sError = My.Resources.resParametrosGenerales.msgPaisRepetido
                    Return False
                End If
            Next

            ' EsAM covers 00:00:00 to 11:59:59, so a start must be 12:00:00 or later.
            If EsAM(horarioActual.HoraInici) Then
                Me.nError = 10
                Me.sError = My.Resources.resParametrosGenerales.msgHoraIniError
                Return False
            End If

            ' EsPM covers 12:00:00 to 23:59:59, so an end must fall before noon.
            If EsPM(horarioActual.HoraFinal) Then
                Me.nError = 11
                Me.sError = My.Resources.resParametrosGenerales.msgHoraFiError
                Return False
            End If

            If hora1.TotalSeconds < hora2.TotalSeconds Then
                IsHorarioNocturnoOk = False
                Me.nError = 3
                Me.sError = My.Resources.resParametrosGenerales.msgHoraError
                Return False
            End If
        Next


        ' On success the output arguments are reset, so the caller sees no offending row.
        liniainfractora = 0
        paisInfractor = String.Empty
        Return True

    End Function


    'Path correcta Funcion que comprueba que el path saliente sea corrercto, directorio existente
    Public Function PathCorrecte(ByVal path As String) As Boolean
        Dim positionParameter As Integer

        ' The cut part holds no "%", so the recursive call takes this first branch and ends there
        ' after one level.
        positionParameter = path.IndexOf("%")

        If positionParameter = -1 Then
            ' Code 4 is stored before the existence test whatever its result.
            Me.nError = 4
            Me.sError = My.Resources.resParametrosGenerales.msgFolderNot
            Return System.IO.Directory.Exists(path)
        Else
            'locate where is the character "%"
            'return the substring until positionParameter-1
            Dim SubPath As String

            ' The cut also drops the character before "%", the separator: "C:\Out\%year%" gives
            ' "C:\Out". A path that starts with "%" gives an empty folder, which does not exist.
            SubPath = path.Substring(0, Math.Max(positionParameter - 1, 0))
            Return Me.PathCorrecte(SubPath)

        End If

    End Function

    ''' <summary>
    ''' Uses the same cut as PathCorrecte but does not check that the folder exists:
    ''' "D:\Tacho\%drivercard%\%year%" gives "D:\Tacho".
    ''' </summary>
    Public Function GetFolderWithoutParams(ByVal path As String) As String
        Dim positionParameter As Integer

        positionParameter = path.IndexOf("%")

        If positionParameter = -1 Then
            Return path
        Else
            Dim SubPath As String

            SubPath = path.Substring(0, Math.Max(positionParameter - 1, 0))
            Return SubPath

        End If
    End Function

    'Comprueba si el archivo existe
    Public Function ArxiuExisteix(ByVal path As String) As Boolean
        ' Sets code 5 only when the file is missing; an existing file leaves the fields untouched.
        If System.IO.File.Exists(path) = False Then
            Me.nError = 5
            Me.sError = My.Resources.resParametrosGenerales.msgFileNot
        End If
        Return System.IO.File.Exists(path)
    End Function

    ''' <summary>
    ''' All comparisons are strict. Values 30, 15, 5 pass; 10, 15, 5 fail with code 6 because Low is
    ''' not above Middle; 30, 5, 15 fail with code 7.
    ''' </summary>
    Public Function TramsAvisosCorrectes(ByVal Low As Integer, ByVal Middle As Integer, ByVal Hight As Integer) As Boolean
        If Not (Low > Middle And Low > Hight) Then
            Me.nError = 6
            Me.sError = My.Resources.resParametrosGenerales.msgNextDGreenError
            Return False
        Else
            If Not (Middle > Hight) Then
                Me.nError = 7
                Me.sError = My.Resources.resParametrosGenerales.msgNextDOrangeError
                Return False
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' New DateTime() is midnight, so the range checked is 0 to 43199 seconds into the day.
    ''' </summary>
    Private Function EsAM(ByVal fecha As DateTime) As Boolean
        Dim horaAm1 As DateTime
        Dim horaAm2 As DateTime = #11:59:59 AM#
        Dim time1 As TimeSpan
        Dim time2 As TimeSpan
        Dim hora As TimeSpan
        horaAm1 = New DateTime()
        time1 = New TimeSpan(horaAm1.Hour, horaAm1.Minute, horaAm1.Second)
        time2 = New TimeSpan(horaAm2.Hour, horaAm2.Minute, horaAm2.Second)
        hora = New TimeSpan(fecha.Hour, fecha.Minute, fecha.Second)

        If (hora.TotalSeconds >= time1.TotalSeconds) And (hora.TotalSeconds <= time2.TotalSeconds) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' The range checked is 43200 to 86399 seconds into the day.
    ''' </summary>
    Private Function EsPM(ByVal fecha As DateTime) As Boolean
        Dim horaPM1 As DateTime = #12:00:00 PM#
        Dim horaPM2 As DateTime = #11:59:59 PM#
        Dim time1 As TimeSpan
        Dim time2 As TimeSpan
        Dim hora As TimeSpan
        time1 = New TimeSpan(horaPM1.Hour, horaPM1.Minute, horaPM1.Second)
        time2 = New TimeSpan(horaPM2.Hour, horaPM2.Minute, horaPM2.Second)
        hora = New TimeSpan(fecha.Hour, fecha.Minute, fecha.Second)

        If (hora.TotalSeconds >= time1.TotalSeconds) And (hora.TotalSeconds <= time2.TotalSeconds) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' A trailing backslash is rejected. A path that passes clears both error fields.
    ''' </summary>
    Public Function BadPathEnds(ByVal path As String) As Boolean
        If path.EndsWith("\") = True Then
            Me.nError = 13
            Me.sError = My.Resources.resParametrosGenerales.ErrorFormatoRutasDirectorio
            Return True
        Else
            Me.nError = 0
            Me.sError = ""
            Return False
        End If

    End Function

    ''' <summary>
    ''' The "%" signs are read in pairs, and each pair together with the text between them must be
    ''' an allowed name. For "C:\Out\%year%\%month%" the positions are 7, 12, 14 and 20, giving
    ''' "%year%" and "%month%". The text between one pair and the next is not checked.
    ''' </summary>
    Public Function ParametresCorrectes(ByVal path As String) As Boolean
        'si no hi ha parametres, torna true
        Dim longitud As Integer
        Dim divisio As Integer
        Dim positions() As Integer = Nothing
        Dim contInici As Integer
        Dim Final As Integer
        Dim Inici As Integer
        Dim parametre As String

        If path.IndexOf("%") = -1 Then
            Me.nError = 0
            Me.sError = ""
            Return True
        End If

        'comprobem quants parametres hi ha (%)
        positions = getAllIndexOf("%"c, path)
        longitud = positions.Length

        'si es inpar hi ha un error
        divisio = longitud Mod 2
        ' An odd number of "%" signs cannot form pairs, so it fails with code 14.
        If divisio <> 0 Then
            Me.nError = 14
            Me.sError = My.Resources.resParametrosGenerales.msgParameterNotValid
            Return False
        End If

        ' a traves del %i% ens recorrem el bucle

        contInici = 0
        Inici = 0
        Final = 0
        ' The count is even at this point, so dividing by 2 is exact.
        While contInici < CInt(longitud / 2)
            Inici = positions(contInici * 2)
            Final = positions(contInici * 2 + 1)

            ' The length Final - Inici + 1 keeps both "%" signs, matching the forms listed in
            ' ParametreCorrecte.
            parametre = path.Substring(Inici, Final - Inici + 1)
            If Not Me.ParametreCorrecte(parametre) Then
                Me.nError = 15
                Me.sError = String.Format(My.Resources.resParametrosGenerales.msgParameterError, parametre)
                Return False
            End If

            contInici += 1
        End While

        Return True
    End Function

    ''' <summary>
    ''' Collects the index of every "%" in ascending order. It is called only after a "%" has been
    ''' found, so the array is never empty.
    ''' </summary>
    Private Function getAllIndexOf(ByVal caracter As Char, ByVal path As String) As Integer()
        Dim result As New ArrayList
        Dim c As Integer
        Dim Positions As Integer()

        For c = 0 To path.Length - 1
            If CStr(path.Chars(c)) = "%" Then
                result.Add(c)
            End If
        Next

        ReDim Positions(result.Count - 1)
        c = 0
        For Each element As Integer In result
            Positions(c) = element
            c += 1
        Next

        Return Positions
    End Function

    Private Function ParametreCorrecte(ByVal param As String) As Boolean
        ' ToLower together with Option Compare Text makes "%YEAR%" match as well.
        Select Case param.ToLower
            Case "%year%", "%month%", "%drivercard%", "%vehicle%"
                Return True
        End Select

        Return False
    End Function
End Class
