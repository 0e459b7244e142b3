#Region "Options"
Option Compare Text
Option Strict On
Option Explicit On
Option Infer Off
#End Region

#Region "Imports"

Imports System.IO.Ports

#End Region
''' <summary>
''' Esta clase implementa la logica para leer del puerto serial las disco análogicos del Tacho 
''' </summary>
''' <remarks></remarks>
Public Class AnalogReader

#Region "PRIVATE STATES"

#Region "ENUMs"


    ''' <summary>
    ''' Que revisión o tipo de dispositivo es el análogicos
    ''' </summary>
    ''' <remarks></remarks>
    Private Enum Revision
        Unknown
        NewDevice
        rev00_05_0f
    End Enum

#End Region

#Region "Constantes"


#End Region

#Region "Variables de instancia"

    ''' <summary>
    ''' SerialPort raises DataReceived on a secondary thread, so ActivityReceived handlers and the
    ''' m_initialized update also run off the UI thread.
    ''' </summary>
    Private WithEvents sp As SerialPort


    ''' <summary>
    ''' Que hora se está revisando
    ''' </summary>
    ''' <remarks></remarks>
    Private m_actualTime As DateTime
    ''' <summary>
    ''' Si el puerto ya fue inicializado con los valores correctos
    ''' </summary>
    ''' <remarks></remarks>
    Private m_initialized As Boolean

#End Region

#End Region

#Region "METHODS"
    ''' <summary>
    ''' Crea una nueva instancia de <see cref="AnalogReader"/> 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub New()
        sp = New SerialPort
        ' ReadLine splits on CR, and after ReadTimeout (1 s) with no CR it throws
        ' TimeoutException.
        sp.NewLine = vbCr
        sp.ReadTimeout = 1000
        sp.PortName = My.Settings.Serial_PortName
        sp.BaudRate = My.Settings.Serial_BaudRate
        sp.Parity = My.Settings.Serial_Parity
        sp.StopBits = CType(My.Settings.Serial_StopBits, IO.Ports.StopBits)
        sp.DataBits = My.Settings.Serial_DataBits
        m_initialized = False
    End Sub

    Public Sub New(ByVal fechaDisco As DateTime)
        Me.New()
        ' Taking .Date drops the time of day but keeps the Kind, so START offsets count from
        ' midnight.
        m_actualTime = fechaDisco.[Date]
    End Sub

    ''' <summary>
    ''' Empieza a leer el puerto serial por datos del disco analogico
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub StartListening()
        OpenChannel()
        ' This wait gives the reader's identification line time to arrive and set Initialized, so
        ' that AutoConfigure runs only when nothing answered on the saved settings.
        Threading.Thread.Sleep(500)
        If Not Initialized Then
            'El puerto serial aun no ha sido iniciado
            AutoConfigure()
        End If
    End Sub

    Public Sub StopListening()
        CloseChannel()
    End Sub

#Region "EVENTOS"
    ''' <summary>
    ''' El evento invocado cuando se ha leido una actividad del plato y puede ser leida por las clases superiores
    ''' </summary>
    ''' <remarks></remarks>
    Public Event ActivityReceived As ActivityReceivedEventHandler
#End Region

    Private ReadOnly Property Initialized() As Boolean
        Get
            Return m_initialized
        End Get
    End Property

    ''' <summary>
    ''' Guarda la configuracion actual del puerto serial en el archivo de configuraciones personales
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SaveNewPortSettings()
        'Se guarda para que la proxima vez se use esta configuración
        My.Settings.Serial_PortName = sp.PortName
        ' These assignments change My.Settings only in memory; they persist when the settings are
        ' saved.
        My.Settings.Serial_BaudRate = sp.BaudRate
        My.Settings.Serial_Parity = sp.Parity
        ' CStr on an enum gives its numeric value, so StopBits.Two is stored as 2 and the
        ' constructor casts it back.
        My.Settings.Serial_StopBits = Integer.Parse(CStr(sp.StopBits))
        My.Settings.Serial_DataBits = sp.DataBits
    End Sub

    Private Sub AutoConfigure()
        'Monta diversos configuraciones de puertos para intentar
        ' leer de nuevo el disco analogico
        Dim idConfig As Integer = 0
        ' The bound is 2*5*2*4*64 = 5120 port settings, one per stop bits, parity, data bits, baud
        ' rate and port. The loop ends early only when a reply on the DataReceived thread sets
        ' m_initialized, so a reader that never answers costs a full scan.
        While idConfig < (2 * 5 * 2 * 4 * 64) AndAlso Not Initialized
            setNewPortConfiguration(idConfig)
            OpenChannel()
            idConfig += 1
        End While
    End Sub

#Region "PORTS"

    ''' <summary>
    ''' Asegura que el canal serial esté en el estado deseado para ser leido
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub OpenChannel()
        ' The port is closed first because SerialPort rejects a change of PortName while it is
        ' open, and the other settings from setNewPortConfiguration take effect on the next Open.
        CloseChannel()
        Try
            ' A port that is missing or busy makes Open throw; the error is swallowed so the scan
            ' moves on to the next setting.
            sp.Open()
            sp.DtrEnable = True
            ' Mono's SerialPort raises no DataReceived: there this thread reads the data until the port closes.
            Dim reading As New Threading.Thread(Sub()
                                                    Try
                                                        While sp.IsOpen
                                                            ReadData()
                                                            Threading.Thread.Sleep(20)
                                                        End While
                                                    Catch ex As Exception When Not sp.IsOpen
                                                    End Try
                                                End Sub)
            reading.IsBackground = True
            If Type.GetType("Mono.Runtime") IsNot Nothing Then reading.Start()
            ' This wait gives the reader time to answer before AutoConfigure checks Initialized
            ' again.
            Threading.Thread.Sleep(100)
        Catch ex As Exception
        End Try

    End Sub

    Private Sub CloseChannel()
        If sp.IsOpen Then
            sp.DtrEnable = False
            sp.Close()
        End If
    End Sub

    ''' <summary>
    ''' idConfig is read digit by digit: stop bits change fastest, then parity, data bits, baud rate
    ''' and port. For example, 25 gives two stop bits ((25 Mod 2) = 1), no parity ((12 Mod 5) = 2),
    ''' 8 data bits ((2 Mod 2) = 0), 7200 baud ((1 Mod 4) = 1) and COM2 (25 \ 80 = 0).
    ''' </summary>
    Private Sub setNewPortConfiguration(ByVal idConfig As Integer)
        sp.NewLine = vbCr
        sp.ReadTimeout = 1000
        Select Case idConfig Mod 2
            Case 0
                sp.StopBits = IO.Ports.StopBits.One
            Case 1
                sp.StopBits = IO.Ports.StopBits.Two
        End Select
        Select Case (idConfig \ 2) Mod 5
            Case 0
                sp.Parity = Parity.Even
            Case 1
                sp.Parity = Parity.Mark
            Case 2
                sp.Parity = Parity.None
            Case 3
                sp.Parity = Parity.Odd
            Case 4
                sp.Parity = Parity.Space
        End Select
        Select Case (idConfig \ (2 * 5)) Mod 2
            Case 0
                sp.DataBits = 8
            Case 1
                sp.DataBits = 7
        End Select
        Select Case (idConfig \ (2 * 5 * 2)) Mod 4
            Case 0
                sp.BaudRate = 9600
            Case 1
                sp.BaudRate = 7200
            Case 2
                sp.BaudRate = 4800
            Case 3
                sp.BaudRate = 2400
        End Select
        Dim portNumber As Integer = 2
        ' Port numbers run from COM2 to COM65, so COM1 is never tried.
        portNumber += ((idConfig \ (2 * 5 * 2 * 4)) Mod 64)
        sp.PortName = "COM" & CStr(portNumber)

    End Sub

    ''' <summary>
    ''' Hubo datos nuevos en el puerto serial 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub _port_DataReceived(ByVal sender As Object, ByVal e As SerialDataReceivedEventArgs) Handles sp.DataReceived
        ReadData()
    End Sub

#End Region


#Region "ANALOG DEVICE"

    ''' <summary>
    ''' The exact revision text maps to rev00_05_0f, and any other text containing "SMARTREADER USB
    ''' REV." maps to NewDevice. Anything else is Unknown and does not initialize the port.
    ''' </summary>
    Private Function getRevision(ByVal revisionName As String) As Revision
        Select Case revisionName
            Case "SMARTREADER USB REV. 00.05.0F"
                Return Revision.rev00_05_0f
            Case Else
                If revisionName.Contains("SMARTREADER USB REV.") Then
                    Return Revision.NewDevice
                End If
                Return Revision.Unknown
        End Select
    End Function

    ''' <summary>
    ''' Lectura de un dato en el formato HH:MM
    ''' </summary>
    ''' <param name="strHora"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function GetDuracion(ByVal strHora As String) As System.TimeSpan
        ' Only hours and minutes are kept, so a duration must be written as a valid time of day,
        ' from 00:00 to 23:59.
        Dim fecha As DateTime = DateTime.Parse(strHora)
        Dim time As New TimeSpan(fecha.Hour, fecha.Minute, 0)
        Return time
    End Function

    Private Function getUTCTime(ByVal pDate As Date) As Date
        'convierte desde la fecha del disco analogico a UTC en GMT
        Dim myDate As Date = pDate.ToUniversalTime
        Return Date.SpecifyKind(myDate, DateTimeKind.Utc)
    End Function

    ''' <summary>
    ''' Torna un comando leido en mayusculas y sin caracteres sobrantes
    ''' </summary>
    ''' <param name="lectura"></param>
    ''' <remarks></remarks>
    Private Sub ProcessMessage(ByVal lectura As String)

        'Saco los simbolos, saco espacios, hago mayusculas
        Dim laLectura As String = lectura.Replace("?", "").Trim.ToUpper
        'primera palabra:
        Dim keyWord As String = laLectura.PadRight(6).Substring(0, 6).Trim
        'resto:
        Dim datos As String = laLectura.PadRight(6).Substring(6).Trim

        Dim timedif As TimeSpan
        Select Case keyWord
            Case "SMARTR"
                'Pude ser una verificación
                Dim deviceRevision As Revision = getRevision(laLectura)
                If deviceRevision <> Revision.Unknown Then
                    'La revision leida es parte de la base datos nuestra
                    m_initialized = True
                    SaveNewPortSettings()
                End If
            Case "START"
                timedif = GetDuracion(datos)
                'Toca sumar la duración al principio del disco
                'Adicionar toda la duración del disco a la hora de este activity
                m_actualTime = Me.getUTCTime(m_actualTime.Add(timedif))

                timedif = New TimeSpan(0)
                ' DiskStart carries zero duration and shares its start time with the first
                ' activity.
                RaiseEvent ActivityReceived(New ActivityReceivedEventArgs(AnalogDisk.Disk.Activity.eActivity.DiskStart, m_actualTime, timedif))
            Case "{R ="
                'Pause
                timedif = GetDuracion(datos)
                ' The event is raised before the clock advances, so each activity starts where the
                ' previous one ended. For example, start 06:30 and drive 02:15 give a Drive at
                ' 06:30, and the next activity starts at 08:45.
                RaiseEvent ActivityReceived( _
                    New ActivityReceivedEventArgs(AnalogDisk.Disk.Activity.eActivity.Pause, m_actualTime, timedif))
                m_actualTime = m_actualTime.Add(timedif)
            Case "}D ="
                'Drive
                timedif = GetDuracion(datos)
                RaiseEvent ActivityReceived( _
                    New ActivityReceivedEventArgs(AnalogDisk.Disk.Activity.eActivity.Drive, m_actualTime, timedif))
                m_actualTime = m_actualTime.Add(timedif)
            Case "|A ="
                'Availability
                timedif = GetDuracion(datos)
                RaiseEvent ActivityReceived( _
                    New ActivityReceivedEventArgs(AnalogDisk.Disk.Activity.eActivity.Availability, m_actualTime, timedif))
                m_actualTime = m_actualTime.Add(timedif)
            Case "~W ="
                'Work
                timedif = GetDuracion(datos)
                RaiseEvent ActivityReceived( _
                    New ActivityReceivedEventArgs(AnalogDisk.Disk.Activity.eActivity.Work, m_actualTime, timedif))
                m_actualTime = m_actualTime.Add(timedif)
            Case "FINISH"
                ' The port is closed directly here, so a later StopListening finds it already
                ' closed.
                sp.DtrEnable = False
                sp.Close()
                ' timedif is declared in each call, so here it is still zero and DiskEnd is placed
                ' one minute after the last activity.
                If timedif.TotalMinutes = 0 Then
                    'Toca agregar un minuto al final del disco debido
                    ' a la verificacion que se hace al leer el disco
                    timedif = New TimeSpan(0, 1, 0)
                Else
                    timedif = New TimeSpan(0)
                End If
                m_actualTime = m_actualTime.Add(timedif)
                RaiseEvent ActivityReceived(New ActivityReceivedEventArgs(AnalogDisk.Disk.Activity.eActivity.DiskEnd, m_actualTime, timedif))
        End Select
    End Sub

    Private Sub ReadData()
        While sp.IsOpen AndAlso sp.BytesToRead > 0
            Try
                ' Each DataReceived event reads every CR-terminated line waiting in the buffer, and
                ' a line that takes longer than ReadTimeout to arrive is dropped.
                Me.ProcessMessage(sp.ReadLine())
            Catch ex As System.Reflection.TargetInvocationException
            Catch ex As FormatException
            Catch ex As TimeoutException
                Exit While
            End Try
        End While
    End Sub

#End Region

#End Region

    ''' <summary>
    ''' Se lanza cuando el puerto analogico lee un cambio de estado de la aguja y debe ser grabado en un disco
    ''' </summary>
    ''' <remarks></remarks> 
    Public Delegate Sub ActivityReceivedEventHandler(ByVal e As ActivityReceivedEventArgs)

    ''' <summary>
    ''' Argumentos pasados con la nueva actividad leida del disco
    ''' </summary>
    ''' <remarks></remarks>
    Public Class ActivityReceivedEventArgs
        Implements IComparable(Of ActivityReceivedEventArgs)
        Public Sub New(ByVal activityType As AnalogDisk.Disk.Activity.eActivity, ByVal startTime As DateTime, ByVal duration As TimeSpan)
            m_activityType = activityType
            m_startTime = startTime
            m_duration = duration
        End Sub
        Public Sub New()
        End Sub

        Public Overrides Function ToString() As String
            ' The cast to System.Enum makes ToString print the activity name instead of its
            ' number.
            Return CType(ActivityType, System.Enum).ToString & ", " & _
            "Inicio: " & StartTime.ToString("HH:mm") & ", " & _
            "Duración: " & Duration.ToString()
        End Function

        Private m_activityType As AnalogDisk.Disk.Activity.eActivity
        Public Property ActivityType() As AnalogDisk.Disk.Activity.eActivity
            Get
                Return m_activityType
            End Get
            Set(ByVal value As AnalogDisk.Disk.Activity.eActivity)
                m_activityType = value
            End Set
        End Property

        Private m_startTime As DateTime
        ''' <summary>
        ''' Inicio de la actividad
        ''' </summary>
        ''' <remarks></remarks>
        Public Property StartTime() As DateTime
            Get
                Return Me.m_startTime
            End Get
            Set(ByVal value As DateTime)
                Me.m_startTime = value
            End Set
        End Property

        Private m_duration As TimeSpan
        ''' <summary>
        ''' <see cref="TimeSpan"/> que indica la duración de la actividad  
        ''' </summary>
        ''' <remarks></remarks>
        Public Property Duration() As TimeSpan
            Get
                Return Me.m_duration
            End Get
            Set(ByVal value As TimeSpan)
                Me.m_duration = value
            End Set
        End Property

        Public Function CompareTo(ByVal other As ActivityReceivedEventArgs) As Integer Implements System.IComparable(Of ActivityReceivedEventArgs).CompareTo
            ' Activities are ordered by start time. At equal times DiskStart sorts first, and any
            ' other pair compares equal.
            If Not m_startTime.Equals(other.StartTime) Then
                Return m_startTime.CompareTo(other.m_startTime)
            Else
                If m_activityType.Equals(other.ActivityType) Then
                    Return 0
                Else
                    If m_activityType = AnalogDisk.Disk.Activity.eActivity.DiskStart Then
                        Return -1
                    Else
                        If other.ActivityType = AnalogDisk.Disk.Activity.eActivity.DiskStart Then
                            Return 1
                        Else
                            Return 0
                        End If
                    End If
                End If
            End If
        End Function
    End Class

End Class
