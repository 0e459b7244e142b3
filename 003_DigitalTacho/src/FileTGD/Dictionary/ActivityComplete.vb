' Wraps one ActivityRecordInfo together with the day it belongs to and presents it for display.
' Each read-only property either passes a field through or turns an enum into localized text from
' My.Resources.DigitalTacho, returning "?" for values outside the handled cases. The clock time is
' rebuilt from the day's date plus the record's minute offset. The duration starts as the record's
' Durada but can be overwritten through DurationInMinutes.
Namespace FileTGD.Dictionary
Public Class ActivityComplete
    Private _act As ActivityRecordInfo
    Private _dateActivity As DateTime
    Private _durationInMinutes As Integer
    Public Sub New(ByVal dataActivitat As DateTime, ByVal activityRecord As ActivityRecordInfo)
        _dateActivity = dataActivitat
        _act = activityRecord
        ' Assigned through the property so the duration starts as the record's own length; callers
        ' may replace it later, and Duration formats whatever value is current at that moment.
        DurationInMinutes = _act.Durada
    End Sub
    Public Property DurationInMinutes() As Integer
        Get
            Return _durationInMinutes
        End Get
        Set(ByVal value As Integer)
            _durationInMinutes = value
        End Set
    End Property

    Public Property DateActivity() As DateTime
        Get
            Return _dateActivity
        End Get
        Set(ByVal value As DateTime)
            _dateActivity = value
        End Set
    End Property
    Public ReadOnly Property CardSlotNumber() As String
        Get
            ' Enum ToString, so this yields the member name rather than the localized text that
            ' CardSlotDescription gives.
            Return _act.CardSlotNumber.ToString()
        End Get
    End Property

    Public ReadOnly Property CardSlotDescription() As String
        Get
            Select Case _act.CardSlotNumber
                Case eCardSlotNumber.Driver
                    Return My.Resources.DigitalTacho.CardSlot_Driver
                Case eCardSlotNumber.Codriver
                    Return My.Resources.DigitalTacho.CardSlot_Codriver
                Case Else
                    Return "?"
            End Select
        End Get
    End Property

    Public ReadOnly Property DrivingMode() As eDrivingMode
        Get
            Return _act.DrivingMode
        End Get
    End Property
    Public ReadOnly Property NomRegimConduccio() As String
        Get
            ' A manual entry is labelled manual whatever its driving mode; otherwise every mode
            ' other than Solitario is shown as team driving.
            If _act.IsManual Then
                Return My.Resources.DigitalTacho.Manual
            Else
                If _act.DrivingMode = eDrivingMode.Solitario Then
                    Return My.Resources.DigitalTacho.RegimenConduccion_Solitario
                Else
                    Return My.Resources.DigitalTacho.RegimenConduccion_Equipo
                End If
            End If
        End Get
    End Property


    Public ReadOnly Property EstatTarjeta() As String
        Get
            Select Case _act.EstatTarjeta
                Case eCardState.Insertada
                    Return My.Resources.DigitalTacho.EstadoTarjeta_Insertada
                Case eCardState.NoInsertada
                    Return My.Resources.DigitalTacho.EstadoTarjeta_NoInsertada
                Case Else
                    Return "?"
            End Select
        End Get
    End Property

    Public ReadOnly Property Type() As eActivitatInfo
        Get
            Return _act.Activitat
        End Get
    End Property
    ''' <summary>
    ''' Start offset of the activity in minutes from midnight, unlike DurationInMinutes, which is
    ''' its length.
    ''' </summary>
    Public ReadOnly Property MinutosActividad() As Integer
        Get
            Return _act.Minuts
        End Get
    End Property
    Public ReadOnly Property Activitat() As String
        Get
            Select Case _act.Activitat
                Case eActivitatInfo.Conduccio
                    Return My.Resources.DigitalTacho.Conduccion_Largo
                Case eActivitatInfo.Disponibilitat
                    Return My.Resources.DigitalTacho.Disponibilidad_Largo
                Case eActivitatInfo.Pausa_Descans
                    Return My.Resources.DigitalTacho.Descanso_Largo
                Case eActivitatInfo.Treball
                    Return My.Resources.DigitalTacho.Trabajo_Largo
                Case eActivitatInfo.Desconeguda
                    Return My.Resources.DigitalTacho.Desconocida_Largo
                Case Else
                    Return "?"
            End Select
        End Get
    End Property
    Public ReadOnly Property HoraActividad() As String
        Get
            ' Only the date part of _dateActivity is kept and Minuts is added as minutes from
            ' midnight, so Minuts 510 gives 08:30 on that day; "g" is the current culture's short
            ' date plus short time.
            Return String.Format("{0:g}", _dateActivity.Date.AddMinutes(_act.Minuts))
        End Get
    End Property
    Public ReadOnly Property TimeActivity() As DateTime
        Get
            Return _dateActivity.Date.AddMinutes(_act.Minuts)
        End Get
    End Property
    Public ReadOnly Property Duration() As String
        Get
            Return FormatTime(DurationInMinutes)
        End Get
    End Property
    ''' <summary>
    ''' Splits the minutes with integer division and Mod, so 135 gives 02:15; each part is made
    ''' absolute, so -135 also gives 02:15, and "00" only sets a minimum width, so 6000 gives
    ''' 100:00.
    ''' </summary>
    Private Function FormatTime(ByVal _totalMinutes As Integer) As String
        Dim horas As Integer = Math.Abs(CInt(_totalMinutes \ 60))
        Dim minutos As Integer = Math.Abs(CInt(_totalMinutes Mod 60))
        Return Format(horas, "00") & ":" & Format(minutos, "00")
    End Function

End Class
End Namespace
