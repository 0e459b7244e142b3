' Represents one activity interval and answers questions about it: its type, duration, display
' name, card slot, vehicle and driving mode. Entries are usually created with only a start time,
' leaving DateFinish at Date.MinValue until a collection fills it in. Origen is likewise set after
' construction. Two shared helpers scan a list for the first or last entry of a given activity,
' and Clone makes a field-by-field copy so a caller can change an interval without touching the
' one it came from.
Imports DigitalTacho.FileTGD.Common
Imports DigitalTacho.FileTGD
Imports DigitalTacho.FileTGD.Dictionary
Namespace Dictionary


    Public Class TimeActivity
        Implements ICloneable
        Private _dateStart As DateTime
        Private _dateFinish As DateTime
        Private _activity As eActivitatInfo
        Private m_ActivityRealOUT As eActivitatInfo = eActivitatInfo.Pausa_Descans '   Usado para grabar la ultima actividad de un dia con tarjetas de CONDUCTOR y si el conductor saca su tarjeta
        ''' <summary>
        ''' Set once by setActivityRealOUT, so that later calls can't replace the first recorded
        ''' activity.
        ''' </summary>
        Private m_ActivityChangeByOUT As Boolean = False
        Private _cardSlotNumber As eCardSlotNumber = eCardSlotNumber.Undefined
        Private _idVeh As Integer = -1
        Private m_drivingMode As eDrivingMode

        ''' <summary>
        ''' Not a constructor argument. TimeActivityCollection.Add assigns it right after creating
        ''' the entry; otherwise it keeps its type's default.
        ''' </summary>
        Private _origen As OrigenActividad

        Public Property Origen() As OrigenActividad
            Get
                Return _origen
            End Get
            Set(ByVal value As OrigenActividad)
                _origen = value
            End Set
        End Property

        Private m_IsManual As Boolean = False

        Public Property IsManual() As Boolean
            Get

                Return m_IsManual
            End Get
            Set(ByVal value As Boolean)
                m_IsManual = value
            End Set
        End Property

        ''' <summary>
        ''' Only the start and the activity appear; finish, slot and vehicle are left out.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim outPut As String
            outPut = _dateStart.ToString
            outPut += " ["
            outPut += _activity.ToString
            outPut += "]"
            Return outPut
        End Function
        ''' <summary>
        ''' The full constructor, to which the shorter ones chain.
        ''' </summary>
        Public Sub New(ByVal dateStart As DateTime, ByVal dateFinish As DateTime, ByVal activity As eActivitatInfo, ByVal cardSlotNumber As eCardSlotNumber, ByVal idVEH As Integer, ByVal drivingMode As eDrivingMode, ByVal _IsManual As Boolean)
            _dateStart = dateStart
            _dateFinish = dateFinish
            _activity = activity
            _cardSlotNumber = cardSlotNumber
            _idVeh = idVEH
            m_drivingMode = drivingMode
            m_IsManual = _IsManual
        End Sub
        ''' <summary>
        ''' DateFinish becomes Date.MinValue, so Duracion is negative until a finish is assigned.
        ''' </summary>
        Public Sub New(ByVal dateStart As DateTime, ByVal activity As eActivitatInfo, ByVal cardSlotNumber As eCardSlotNumber, ByVal idVEH As Integer, ByVal drivingMode As eDrivingMode, ByVal _IsManual As Boolean)
            Me.New(dateStart, Date.MinValue, activity, cardSlotNumber, idVEH, drivingMode, _IsManual)
        End Sub
        ''' <summary>
        ''' Defaults the driving mode to Solitario.
        ''' </summary>
        Public Sub New(ByVal dateStart As DateTime, ByVal activity As eActivitatInfo, ByVal cardSlotNumber As eCardSlotNumber, ByVal idVEH As Integer, ByVal _IsManual As Boolean)
            Me.New(dateStart, activity, cardSlotNumber, idVEH, eDrivingMode.Solitario, _IsManual)
        End Sub

        ''' <summary>
        ''' Walks back from the last element and stops at index 0, which is then tested as well, so
        ''' Nothing means no match anywhere. The list must hold at least one entry: an empty list
        ''' makes the first read use index -1 and throw.
        ''' </summary>
        Public Shared Function getUltimaActividad(ByVal actividades As List(Of TimeActivity), ByVal tipoActividad As eActivitatInfo) As TimeActivity
            Dim i As Integer = actividades.Count - 1
            Do While actividades(i).Activity <> tipoActividad And i > 0
                i = i - 1
            Loop
            If actividades(i).Activity = tipoActividad Then
                Return actividades(i)
            Else
                Return Nothing
            End If
        End Function

        ''' <summary>
        ''' The same search run from the front, stopping at the last index. An empty list throws on
        ''' the read of index 0.
        ''' </summary>
        Public Shared Function getPrimeraActividad(ByVal actividades As List(Of TimeActivity), ByVal tipoActividad As eActivitatInfo) As TimeActivity
            Dim i As Integer = 0
            Do While actividades(i).Activity <> tipoActividad And i < actividades.Count - 1
                i = i + 1
            Loop
            If actividades(i).Activity = tipoActividad Then
                Return actividades(i)
            Else
                Return Nothing
            End If
        End Function

        ''' <summary>
        ''' Whole minutes between DateStart and DateFinish as computed by DateDiff. Any exception in
        ''' the difference or in the Integer conversion returns 0 instead of propagating.
        ''' </summary>
        Public ReadOnly Property MinutesActivity() As Integer
            Get
                Try
                    Return CInt(DateDiff(DateInterval.Minute, Me.DateStart, Me.DateFinish))

                Catch ex As Exception
                    Return 0
                End Try
            End Get
        End Property

        ''' <summary>
        ''' Negative while DateFinish is still Date.MinValue.
        ''' </summary>
        Public ReadOnly Property Duracion() As TimeSpan
            Get
                Return (DateFinish - DateStart)
            End Get


        End Property

        Public ReadOnly Property DrivingMode() As eDrivingMode
            Get
                Return m_drivingMode
            End Get
        End Property

        ''' <summary>
        ''' Same value as DateStart; TimeActivityCollection sorts by this property.
        ''' </summary>
        Public ReadOnly Property DateHour() As DateTime
            Get
                Return DateStart
            End Get
        End Property
        Public Property DateStart() As DateTime
            Get
                Return _dateStart
            End Get
            Set(ByVal value As DateTime)
                _dateStart = value
            End Set
        End Property
        Public Property DateFinish() As DateTime
            Get
                Return _dateFinish
            End Get
            Set(ByVal value As DateTime)
                _dateFinish = value
            End Set
        End Property
        Public Property Activity() As eActivitatInfo
            Get
                Return _activity
            End Get
            Set(ByVal value As eActivitatInfo)
                _activity = value
            End Set
        End Property
        ''' <summary>
        ''' Returns the resource text for each activity; any other value gives an empty string.
        ''' </summary>
        Public ReadOnly Property ActividadNombreLargo() As String
            Get
                Select Case Activity
                    Case eActivitatInfo.Conduccio : Return My.Resources.DigitalTacho.Conduccion_Largo
                    Case eActivitatInfo.Disponibilitat : Return My.Resources.DigitalTacho.Disponibilidad_Largo
                    Case eActivitatInfo.Pausa_Descans : Return My.Resources.DigitalTacho.Descanso_Largo
                    Case eActivitatInfo.Treball : Return My.Resources.DigitalTacho.Trabajo_Largo
                    Case eActivitatInfo.Desconeguda : Return My.Resources.DigitalTacho.Desconocida_Largo
                    Case Else : Return String.Empty
                End Select

            End Get
        End Property
        ''' <summary>
        ''' Unlike the long form, Desconeguda has no short name here and falls through to the empty
        ''' string.
        ''' </summary>
        Public ReadOnly Property ActividadNombreCorto() As String
            Get
                Select Case Activity
                    Case eActivitatInfo.Conduccio : Return My.Resources.DigitalTacho.Conduccion_Corto
                    Case eActivitatInfo.Disponibilitat : Return My.Resources.DigitalTacho.Disponibilidad_Corto
                    Case eActivitatInfo.Pausa_Descans : Return My.Resources.DigitalTacho.Descanso_Corto
                    Case eActivitatInfo.Treball : Return My.Resources.DigitalTacho.Trabajo_Corto
                    Case Else : Return String.Empty
                End Select

            End Get
        End Property
        ''' <summary>
        ''' Same effect as the Activity setter; TimeActivityCollection.CorregirDatosIncoherentes
        ''' uses it to turn driving into a pause.
        ''' </summary>
        Public Sub setActivity(ByVal act As eActivitatInfo)
            _activity = act
        End Sub
        ' Se informa de la actividad pero solo se cogera la primera. 
        Public Sub setActivityRealOUT(ByVal _Act As eActivitatInfo)
            ' Until the first call, ActivityRealOUT reads Pausa_Descans and ActivityChangeByOUT is
            ' False.
            If Me.ActivityChangeByOUT = False Then
                Me.m_ActivityRealOUT = _Act
                Me.m_ActivityChangeByOUT = True
            End If
        End Sub
        Public ReadOnly Property ActivityChangeByOUT() As Boolean
            Get
                Return Me.m_ActivityChangeByOUT
            End Get
        End Property
        Public ReadOnly Property ActivityRealOUT() As eActivitatInfo
            Get
                Return Me.m_ActivityRealOUT
            End Get
        End Property
        Public ReadOnly Property CardSlotNumber() As eCardSlotNumber
            Get
                Return _cardSlotNumber
            End Get
        End Property


        Public Function IsActivityDrive() As Boolean
            Return (_activity = eActivitatInfo.Conduccio)
        End Function
        ''' <summary>
        ''' A drive period can start on driving from any slot, or on availability only when the
        ''' entry came from the codriver slot.
        ''' </summary>
        Public Function CanBeginPeriodDrive() As Boolean
            Return (_activity = eActivitatInfo.Conduccio OrElse (_activity = eActivitatInfo.Disponibilitat AndAlso _cardSlotNumber = eCardSlotNumber.Codriver))
        End Function
        Public Function IsActivityPause() As Boolean
            Return (_activity = eActivitatInfo.Pausa_Descans)
        End Function
        Public Function IsActivityUnknown() As Boolean
            Return (_activity = eActivitatInfo.Desconeguda)
        End Function
        ''' <summary>
        ''' Pauses always qualify. Unknown time qualifies only when it lasts p_minutes or more:
        ''' unknown from 10:00 to 10:45 with p_minutes = 30 counts, while 10:00 to 10:20 doesn't.
        ''' </summary>
        Public Function IsActivityPauseOrLongUnknown(ByVal p_minutes As Integer) As Boolean
            If IsActivityPause() Then Return True
            If IsActivityUnknown() AndAlso DateDiff("n", _dateStart, _dateFinish) >= p_minutes Then Return True
            Return False

        End Function
        Public Function IsActivityAvailable() As Boolean
            Return (_activity = eActivitatInfo.Disponibilitat)
        End Function
        Public ReadOnly Property IdVEH() As Integer
            Get
                Return _idVeh
            End Get
        End Property

        ''' <summary>
        ''' MemberwiseClone copies each field of this instance into a new object of the same type.
        ''' </summary>
        Private Function ICloneable_Clone() As Object Implements System.ICloneable.Clone
            Return Me.MemberwiseClone
        End Function
        ''' <summary>
        ''' Typed wrapper over the ICloneable implementation, so callers get a TimeActivity without
        ''' casting.
        ''' </summary>
        Public Function Clone() As TimeActivity
            Dim Output As TimeActivity
            Output = CType(Me.ICloneable_Clone, TimeActivity)
            Return Output
        End Function
    End Class
End Namespace
