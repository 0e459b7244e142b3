' Expands a list of activities into display rows of the local Activitat type, each with a
' localized description, a start rounded to the minute and a duration in hours and minutes. Each
' activity ends where the next one starts, and the last one ends at the given final time. Rows
' that last zero minutes are left out, and a closing Final row may be appended.
Option Compare Text
Imports DigitalData.Reports
Imports DigitalTacho
Imports DigitalTacho.FileTGD.Dictionary
Public Class completeActivitats

    ''' <summary>
    ''' Returns an array list of additional data activities
    ''' </summary>
    ''' <param name="Activitats"></param>
    ''' <param name="myIdDisk"></param>
    ''' <param name="dHoraFinal"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function getActivitats(ByVal Activitats As ActivitatCollection, ByVal myIdDisk As Integer, ByVal dHoraFinal As DateTime) As ArrayList
        Dim ArrayAct As New ArrayList
        Dim horaF As DateTime
        Dim ifin As Boolean = False

        ' Items must be DigitalData.Reports.Activitat, or the CType casts throw. The next item's
        ' start is taken as this item's end, so the list is expected in time order.
        For i As Integer = 0 To Activitats.Count - 1
            horaF = New DateTime
            If i <> Activitats.Count - 1 Then
                horaF = CType(Activitats(i + 1), DigitalData.Reports.Activitat).HoraInici
            Else
                ' The last activity is closed at dHoraFinal only when their HH:mm differ. When
                ' they match, horaF stays the default DateTime, which GetDadesAmpliades reads as
                ' having no end, so that row gets no duration and no Final row is added.
                If CType(Activitats(i), DigitalData.Reports.Activitat).HoraInici.ToString("HH:mm") <> dHoraFinal.ToString("HH:mm") Then
                    horaF = dHoraFinal
                    ifin = True
                End If
            End If
            Dim mes As Activitat = GetDadesAmpliades(CType(Activitats(i), DigitalData.Reports.Activitat), horaF)
            If mes IsNot Nothing Then
                ArrayAct.Add(mes)
            End If

        Next
        If ifin = True Then
            ' posarem una columna de final
            Dim ofin As New Activitat
            ' The Final row carries only a description and dHoraFinal, and its Temps stays empty.
            ofin.DescripcioActivitat = My.Resources.ObratorLocal.Final
            ofin.HoraInici = dHoraFinal
            ArrayAct.Add(ofin)
        End If
        Return ArrayAct
    End Function

    Private Shared Function GetDadesAmpliades(ByVal act As DigitalData.Reports.Activitat, ByVal m_proxHora As DateTime) As Activitat
        Dim ActAmpliada As New Activitat
        ' Rounds the start to the nearest minute: 08:14:45 becomes 08:15:15 and then 08:15:00,
        ' while 08:14:20 becomes 08:14:50 and then 08:14:00.
        Dim _horaInici As DateTime = act.HoraInici.AddSeconds(30)
        Dim ifi As Integer

        _horaInici = _horaInici.AddSeconds(-_horaInici.Second)

        ' An IdActivitat other than these five leaves DescripcioActivitat as Nothing.
        Select Case act.IdActivitat
            Case eActivitatInfo.Driving
                ActAmpliada.DescripcioActivitat = My.Resources.ObratorLocal.Activity_Drive
            Case eActivitatInfo.Available
                ActAmpliada.DescripcioActivitat = My.Resources.ObratorLocal.Activity_Available
            Case eActivitatInfo.Breaks
                ActAmpliada.DescripcioActivitat = My.Resources.ObratorLocal.Activity_Pause
            Case eActivitatInfo.Working
                ActAmpliada.DescripcioActivitat = My.Resources.ObratorLocal.Activity_Work
            Case eActivitatInfo.Unknown
                ActAmpliada.DescripcioActivitat = My.Resources.ObratorLocal.Activity_Unknown
        End Select
        ActAmpliada.HoraInici = _horaInici
        ActAmpliada.IdActivitat = act.IdActivitat
        ActAmpliada.IdDisk = act.IdDisk
        ActAmpliada.IdActivitat = act.IdActivitat
        If m_proxHora <> Nothing Then
            'calcularem el temps en miuts
            ifi = DateDiff(DateInterval.Minute, CDate(ActAmpliada.HoraInici.ToString("HH:mm:ss")), CDate(m_proxHora.ToString("HH:mm:ss")))
            ' Checked before the second-59 adjustment, so a start of 12:30 and an end of 12:30:59
            ' give 0, and the caller drops the row.
            If ifi = 0 Then
                Return Nothing
            End If


            ' An end at second 59 counts as the next whole minute. A start of 00:00 and an end of
            ' 23:59:59 give 1439 + 1 = 1440, which the next test writes as 24:00.
            If m_proxHora.Second = 59 Then
                ifi += 1
            End If

            If ifi = (24 * 60) Then
                ActAmpliada.Temps = "24:00"
            Else
                ActAmpliada.Temps = DigitalTacho.Util.GethhmmFromMinutes(ifi)
            End If
        End If

        Return ActAmpliada
    End Function

    
End Class
