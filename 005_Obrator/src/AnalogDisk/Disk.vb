' Holds one analog disc: its header values (start date, countries, regions, kilometres, driver and
' vehicle ids), the settings used to read its scanned image (file path, centre, outer radius,
' angle of 00:00) and its list of Activity entries. Each Activity turns a position and the 00:00
' angle into a minute of the day, and StartTime joins that minute to the entry's disc date. The
' Disk methods then sum minutes per activity type for one calendar day, read the first and last
' start times, and convert the inner entries into the digital Analize_ActivityRecordCollection.
' The activity list should be filled, with disc dates and start minutes set, before these queries
' run, because several of them index its first or last element.
Imports DigitalTacho.FileTGD
Imports DigitalTacho.FileTGD.Dictionary

Namespace AnalogDisk
''' <summary>
''' Clase que contiene los datos de un disco analógico
''' </summary>
Public Class Disk
    ''' <summary>
    ''' Starts at -1; only the IdDisco setter changes it, since none of the constructors assign it.
    ''' </summary>
    Private m_idDisco As Integer = -1
    Private m_fechaInicial As Date
    Private m_paisInicial As Integer
    Private m_paisFinal As Integer
    Private m_regionInicial As Integer
    Private m_regionFinal As Integer
    Private m_kmsIniciales As Integer
    Private m_kmsFinales As Integer
    Private m_idConductor As Integer
    Private m_idVehiculo As Integer
    Private m_PathFileNameBitmap As String = String.Empty
    Private m_CenterBmp As Point = Point.Empty
    Private m_DistanceExternalRadi As Integer = 0
    ''' <summary>
    ''' -1 marks the angle as not yet known; IsAngleValidate reads any negative value as invalid,
    ''' and a negative value passed to Activity.SetMinutesFromAngle gives start minute 0.
    ''' </summary>
    Private m_Angle00am As Double = -1
    ''' <summary>
    ''' Replaced rather than copied by the ten-argument constructor and the Actividades setter, so
    ''' the list passed there is the very list this disc reads, and later changes to it by the
    ''' caller show up here.
    ''' </summary>
    Private m_Activities As New List(Of Activity)

    Property IdDisco() As Integer
        Get
            Return m_idDisco
        End Get
        Set(ByVal value As Integer)
            m_idDisco = value
        End Set
    End Property

    Property FechaInicial() As Date
        Get
            Return m_fechaInicial
        End Get
        Set(ByVal value As Date)
            m_fechaInicial = value
        End Set
    End Property

    Property PaisInicial() As Integer
        Get
            Return m_paisInicial
        End Get
        Set(ByVal value As Integer)
            m_paisInicial = value
        End Set
    End Property

    Property PaisFinal() As Integer
        Get
            Return m_paisFinal
        End Get
        Set(ByVal value As Integer)
            m_paisFinal = value
        End Set
    End Property

    Property RegionInicial() As Integer
        Get
            Return m_regionInicial
        End Get
        Set(ByVal value As Integer)
            m_regionInicial = value
        End Set
    End Property

    Property RegionFinal() As Integer
        Get
            Return m_regionFinal
        End Get
        Set(ByVal value As Integer)
            m_regionFinal = value
        End Set
    End Property

    Property KmsIniciales() As Integer
        Get
            Return m_kmsIniciales
        End Get
        Set(ByVal value As Integer)
            m_kmsIniciales = value
        End Set
    End Property

    Property KmsFinales() As Integer
        Get
            Return m_kmsFinales
        End Get
        Set(ByVal value As Integer)
            m_kmsFinales = value
        End Set
    End Property

    Property IdConductor() As Integer
        Get
            Return m_idConductor
        End Get
        Set(ByVal value As Integer)
            m_idConductor = value
        End Set
    End Property

    Property IdVehiculo() As Integer
        Get
            Return m_idVehiculo
        End Get
        Set(ByVal value As Integer)
            m_idVehiculo = value
        End Set
    End Property

    Sub New(ByVal fechaInicial As Date, _
            ByVal paisInicial As Integer, _
            ByVal paisFinal As Integer, _
            ByVal regionInicial As Integer, _
            ByVal regionFinal As Integer, _
            ByVal kmsIniciales As Integer, _
            ByVal kmsFinales As Integer, _
            ByVal idConductor As Integer, _
            ByVal idVehiculo As Integer)
        ' Delegates with a fresh empty list, so a disc built this way has no activities until
        ' Actividades is set or filled.
        Me.New(fechaInicial, _
               paisInicial, _
               paisFinal, _
               regionInicial, _
               regionFinal, _
               kmsIniciales, _
               kmsFinales, _
               idConductor, _
               idVehiculo, _
               New List(Of Activity))
    End Sub

    Sub New(ByVal fechaInicial As Date, _
            ByVal paisInicial As Integer, _
            ByVal paisFinal As Integer, _
            ByVal regionInicial As Integer, _
            ByVal regionFinal As Integer, _
            ByVal kmsIniciales As Integer, _
            ByVal kmsFinales As Integer, _
            ByVal idConductor As Integer, _
            ByVal idVehiculo As Integer, _
            ByVal activities As List(Of Activity))
        m_fechaInicial = fechaInicial
        m_paisInicial = paisInicial
        m_paisFinal = paisFinal
        m_regionInicial = regionInicial
        m_regionFinal = regionFinal
        m_kmsIniciales = kmsIniciales
        m_kmsFinales = kmsFinales
        m_idConductor = idConductor
        m_idVehiculo = idVehiculo
        m_Activities = activities
    End Sub

    ''' <summary>
    ''' Only the image path is set; header fields keep their defaults and the activity list is the
    ''' empty one from the field initializer.
    ''' </summary>
    Sub New(ByVal pathFileNameBitmap As String)
        m_PathFileNameBitmap = pathFileNameBitmap
    End Sub


#Region " Construcciones para configurar el Bitmap "

    ''' <summary>Fichero de la imagen del disco de entrada</summary>
    ReadOnly Property PathFileNameBitmap() As String
        Get
            Return m_PathFileNameBitmap
        End Get
    End Property

    ''' <summary>Punto centrar de la imagen del disco de entrada</summary>
    Property Center() As Point
        Get
            Return m_CenterBmp
        End Get
        Set(ByVal value As Point)
            m_CenterBmp = value
        End Set
    End Property

    ''' <summary>Distancia entre el centro del Bitmap y la cara externa del disco, en pixels</summary>
    Property DistanceExternalRadi() As Integer
        Get
            Return m_DistanceExternalRadi
        End Get
        Set(ByVal value As Integer)
            m_DistanceExternalRadi = value
        End Set
    End Property

    ''' <summary>Ángulo de la Bitmap que corresponde con las 0 H</summary>
    Property Angle00am() As Double
        Get
            Return m_Angle00am
        End Get
        Set(ByVal value As Double)
            ' Stored rounded to four decimals, e.g. 12.345678 becomes 12.3457, so reading back may
            ' not equal the value written.
            m_Angle00am = Math.Round(value, 4)
        End Set
    End Property

    ''' <summary> Para saber si el ángulo es correcto </summary>
    Public ReadOnly Property IsAngleValidate() As Boolean
        Get
            Return m_Angle00am >= 0
        End Get
    End Property

    Public Function IsImageValidate() As Boolean
        ' An empty path gives False without touching the file system; otherwise the result is
        ' whether the file exists at the moment of the call.
        If m_PathFileNameBitmap.Length = 0 Then Return False
        Return IO.File.Exists(m_PathFileNameBitmap)
    End Function
#End Region

    Property Actividades() As List(Of Activity)
        Get
            Return m_Activities
        End Get
        Set(ByVal value As List(Of Activity))
            m_Activities = value
        End Set
    End Property

    Public ReadOnly Property ActivityRecordCollection() As Analize_ActivityRecordCollection
        Get
            Dim i As Integer
            Dim ret As New Dictionary.Analize_ActivityRecordCollection

            ' Runs from the second to the next-to-last activity, so the first and last entries are
            ' left out; with fewer than three activities the loop does not run and an empty
            ' collection is returned.
            For i = 1 To Actividades.Count - 2
                ' Only the start time and the mapped activity type are filled; the other four
                ' record arguments are passed as Nothing.
                ret.Add(New Analize_ActivityRecord(Actividades(i).StartTime, getActDigital(Actividades(i).ai), Nothing, Nothing, Nothing, Nothing))
            Next

            Return ret
        End Get
    End Property

    ''' <summary>
    ''' Translates an analog activity type into the digital enumeration; Pause and any value not
    ''' listed, such as DiskStart or DiskEnd, both map to the same rest value.
    ''' </summary>
    Private Function getActDigital(ByVal activityType As Activity.eActivity) As eActivitatInfo
        Select Case activityType
            Case Activity.eActivity.Drive : Return eActivitatInfo.Conduccion
            Case Activity.eActivity.Pause : Return eActivitatInfo.Descans_fora_El_vehicle_abandonat
            Case Activity.eActivity.Availability : Return eActivitatInfo.Disponibilitat
            Case Activity.eActivity.Work : Return eActivitatInfo.Treballant_altres_feines
            Case Else
                Return eActivitatInfo.Descans_fora_El_vehicle_abandonat
        End Select
    End Function


#Region " Métodos "

#Region " Pág 1 "

    ''' <summary>
    ''' Each public minute counter comes in two forms: with a date it counts that calendar day,
    ''' without one it counts the FechaInicial day, both through the private getMinutos overloads.
    ''' </summary>
    Function getMinutosDisponibilidad(ByVal fecha As Date) As Integer
        Return getMinutos(Activity.eActivity.Availability, fecha)
    End Function

    Function getMinutosDisponibilidad() As Integer
        Return getMinutos(Activity.eActivity.Availability)
    End Function

    Function getMinutosTrabajo(ByVal fecha As Date) As Integer
        Return getMinutos(Activity.eActivity.Work, fecha)
    End Function

    Function getMinutosTrabajo() As Integer
        Return getMinutos(Activity.eActivity.Work)
    End Function

    Function getMinutosConduccion(ByVal fecha As Date) As Integer
        Return getMinutos(Activity.eActivity.Drive, fecha)
    End Function

    Function getMinutosConduccion() As Integer
        Return getMinutos(Activity.eActivity.Drive)
    End Function

    Function getMinutosPausa(ByVal fecha As Date) As Integer
        Return getMinutos(Activity.eActivity.Pause, fecha)
    End Function

    Function getMinutosPausa() As Integer
        Return getMinutos(Activity.eActivity.Pause)
    End Function

    Private Function getMinutos(ByVal tipoActividad As Activity.eActivity) As Integer
        Return getMinutos(tipoActividad, FechaInicial)
    End Function

    ''' <summary>
    ''' Sums the minutes of one activity type that fall on the day fechaDisco. Start dates are
    ''' compared with fechaDisco directly, so fechaDisco must carry no time of day or nothing will
    ''' match. An activity that starts before that day and ends after it adds nothing.
    ''' </summary>
    Private Function getMinutos(ByVal tipoActividad As Activity.eActivity, ByVal fechaDisco As Date) As Integer
        Dim act As Activity
        Dim duracion As Double = 0

        For Each act In Actividades
            If act.ai = tipoActividad Then
                ' Starts on the requested day and counts in full if it also ends that day. An
                ' activity ending exactly at 24:00 has an end date of the next day, so it takes
                ' the midnight branch and still adds its whole length, e.g. 23:00 plus 60 minutes
                ' adds 60.
                If act.StartTime.Date = fechaDisco Then
                    If act.StartTime.AddMinutes(act.DurationMinutes).Date = fechaDisco Then
                        duracion += act.DurationMinutes
                    Else
                        ' Crossing midnight counts up to 00:00 of the following day. Example: a start
                        ' at 23:00 lasting 120 minutes adds 60.
                        duracion += (act.StartTime.Date.AddDays(1) - act.StartTime).TotalMinutes
                    End If
                ElseIf act.StartTime.Date < fechaDisco Then
                    ' Started on an earlier day and ends on this one, so only the part after
                    ' midnight counts. Example: start 22:00 the day before, 180 minutes, ends
                    ' 01:00, adds 60.
                    If act.StartTime.AddMinutes(act.DurationMinutes).Date = fechaDisco Then
                        duracion += (act.StartTime.AddMinutes(act.DurationMinutes) - fechaDisco).TotalMinutes
                    End If
                End If
            End If
        Next

        ' With fechaDisco a plain date the total is already whole minutes; Math.Round then only
        ' converts the Double for the Integer return.
        Return Math.Round(duracion)
    End Function

    Function getSegundosIniciales() As Integer
        ' Seconds after midnight of the first activity's start; the list must not be empty, or
        ' indexing element 0 throws.
        Return getSegundos(Actividades(0))
    End Function

    Function getSegundosFinales() As Integer
        Return getSegundos(Actividades(Actividades.Count - 1))
    End Function

    ''' <summary>
    ''' Time of day as seconds, e.g. a start at 06:30 gives 23400; the date part is dropped, so the
    ''' same time on the next day gives the same number.
    ''' </summary>
    Private Function getSegundos(ByVal act As Activity) As Integer
        Return (act.StartTime - act.StartTime.Date).TotalSeconds
    End Function


#Region " Activity "

    ''' <summary> Calcular el número de días que ocupan las actividades de este disco(1 ó 2)   </summary>
    Function getDiasConActividades() As Integer
        ' Only start dates are compared with the first activity's start date, so an activity that
        ' starts on the first day and runs past midnight still leaves the result at 1. The result
        ' is 2 as soon as any start date differs, even if it is several days later. An empty list
        ' throws on element 0.
        Dim fechaPrimera As Date = Actividades(0).StartTime.Date
        Dim i As Integer

        For i = 1 To Actividades.Count - 1
            If Not Actividades(i).StartTime.Date = fechaPrimera Then Return 2
        Next
        Return 1
    End Function

#End Region

#End Region

#End Region

    ''' <summary>Actividad del disco </summary>
    Public Class Activity
        Implements IComparable(Of Activity)

        ''' <summary>
        ''' Numeric values do not follow declaration order: DiskStart is 0 and DiskEnd is 5, with
        ''' the four recorded activities numbered 1 to 4.
        ''' </summary>
        Public Enum eActivity
            DiskStart = 0
            DiskEnd = 5
            Drive = 1
            Pause = 2
            Work = 3
            Availability = 4
        End Enum

#Region " Propiedades "
        Private m_y As Integer = 0
        Private m_x0 As Integer = 0
        Private m_DurationMinutes As Integer = 0
        ''' <summary>
        ''' A new Activity is a Pause unless the three-argument constructor or the ai setter changes
        ''' it.
        ''' </summary>
        Private m_Activity As eActivity = eActivity.Pause
        Private m_FechaDisco As Date
        Private m_StartMinute As Integer = 0

        ''' <summary> Fecha del disco. La hora de esta variable será 00:00 para obtener StartTime(Inicio de la actividad) real </summary>
        Property FechaDisco() As Date
            Get
                Return m_FechaDisco
            End Get
            Set(ByVal value As Date)
                ' The time of day is dropped on assignment, so StartTime is always this date plus
                ' StartMinute.
                m_FechaDisco = value.Date
            End Set
        End Property

        ''' <summary> Dimensión y en la imagen del bitmap de inicio de la actividad. Eje Y</summary>
        Property y() As Integer
            Get
                Return m_y
            End Get
            Set(ByVal value As Integer)
                m_y = value
            End Set
        End Property

        ''' <summary> Dimensión x0 en la imagen del bitmap que está más cerca del centro. Eje X </summary>
        Property x0() As Integer
            Get
                Return m_x0
            End Get
            Set(ByVal value As Integer)
                m_x0 = value
            End Set
        End Property

        ''' <summary> Duración en minutos de la actividad </summary>
        Property DurationMinutes() As Integer
            Get
                Return m_DurationMinutes
            End Get
            Set(ByVal value As Integer)
                m_DurationMinutes = value
            End Set
        End Property

        ''' <summary> Identificador de la actividad </summary>
        Property ai() As eActivity
            Get
                Return m_Activity
            End Get
            Set(ByVal value As eActivity)
                m_Activity = value
            End Set
        End Property

        ''' <summary>
        ''' Maps each enumeration value to a localized resource string; a value outside the
        ''' enumeration, e.g. a cast integer, gives the literal {Undefined}.
        ''' </summary>
        ReadOnly Property LocalizedActivityName() As String
            Get
                Select Case ai
                    Case Activity.eActivity.Drive : Return Global.DigitalTacho.My.Resources.DigitalTacho.Conduccion_Largo
                    Case Activity.eActivity.Pause : Return Global.DigitalTacho.My.Resources.DigitalTacho.Descanso_Largo
                    Case Activity.eActivity.Work : Return Global.DigitalTacho.My.Resources.DigitalTacho.Trabajo_Largo
                    Case Activity.eActivity.Availability : Return Global.DigitalTacho.My.Resources.DigitalTacho.Disponibilidad_Largo
                    Case Activity.eActivity.DiskStart : Return Global.DigitalTacho.My.Resources.DigitalTacho.InicioDisco_Largo
                    Case Activity.eActivity.DiskEnd : Return Global.DigitalTacho.My.Resources.DigitalTacho.FinDisco_Largo
                    Case Else
                        Return "{Undefined}"
                End Select
            End Get
        End Property

        ''' <summary>
        ''' Converts the 00:00 angle into minutes at 1440/360 = 4 minutes per degree and subtracts
        ''' that from x0, adding 1440 once if the result is negative. Example: angle 90 gives 360;
        ''' with x0 100 the result is -260, plus 1440 gives 1180 (19:40). CInt rounds to the nearest
        ''' integer. A negative angle sets the start minute to 0.
        ''' </summary>
        Sub SetMinutesFromAngle(ByVal _Angle00h As Double)
            If _Angle00h >= 0 Then
                Dim min As Integer = CInt(_Angle00h * 1440 / 360)
                m_StartMinute = m_x0 - min
                If m_StartMinute < 0 Then
                    m_StartMinute += 1440
                End If
            Else
                m_StartMinute = 0
            End If
        End Sub

        ''' <summary>
        ''' Works the other way from SetMinutesFromAngle: each minute takes 15/60 = 0.25 degrees off
        ''' the 00:00 angle, with one wrap of 360. Example: angle 90 and 480 minutes gives 90 - 120
        ''' = -30, returned as 330.
        ''' </summary>
        Private Shared Function pGetAngleFromTime(ByVal angle00h As Double, ByVal minutesFrom00 As Integer) As Double
            Dim ret As Double

            ret = angle00h - minutesFrom00 * 15 / 60
            If ret < 0 Then ret += 360
            Return ret
        End Function

        Public ReadOnly Property StartMinute() As Integer
            Get
                Return m_StartMinute
            End Get
        End Property

        Public ReadOnly Property StartTime() As Date
            Get
                ' FechaDisco defaults to Date.MinValue, so an activity whose disc date was never
                ' set reports a start on that date.
                Return m_FechaDisco.AddMinutes(StartMinute)
            End Get
        End Property

        Public ReadOnly Property EndTime() As Date
            Get
                Return StartTime.AddMinutes(DurationMinutes)
            End Get
        End Property
#End Region



#Region " Métodos "
        Friend Sub New()
        End Sub

        ''' <summary>
        ''' Sets type, start minute and duration directly but leaves FechaDisco unset, so StartTime
        ''' is only meaningful once FechaDisco is assigned.
        ''' </summary>
        Sub New(ByVal activ As eActivity, ByVal startMinute As Integer, ByVal durationMinutes As Integer)
            m_StartMinute = startMinute
            m_DurationMinutes = durationMinutes
            m_Activity = activ
        End Sub

        Public ReadOnly Property SizeMinutsAngle() As Double
            Get
                ' Duration as degrees on the 24-hour circle at 0.25 degrees per minute: 120
                ' minutes gives 30. VB / is floating-point division, so odd minute counts keep
                ' their fraction.
                Return m_DurationMinutes * 360 / 1440
            End Get
        End Property

        ''' <summary>
        ''' Orders by the full StartTime, so sorting a list of activities puts them in chronological
        ''' order across days; the other argument must not be Nothing.
        ''' </summary>
        Function CompareTo(ByVal other As Activity) As Integer Implements IComparable(Of Activity).CompareTo
            Return Me.StartTime.CompareTo(other.StartTime)
        End Function

#End Region

    End Class

End Class
End Namespace
