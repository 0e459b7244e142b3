' Summarises one working day: its date, its minutes of driving, work, availability and pause, and
' its vehicle and driven kilometres. One constructor copies totals from a disc analysis record,
' GetWorkingDayOmplir builds a day made entirely of pause, and CompareTo orders days by date for
' sorting. Each numeric getter clamps negatives to 0, so stored values may be negative but reads
' never are.
Namespace FileTGD
    ''' <summary>
    ''' Dia laboral
    ''' </summary>
    Public Class WorkingDay
        Implements IComparable

#Region "Constructeurs "

        Public Sub New(unDisc As Dictionary.Analize_DiscoRecord)


            ' Only the date part is kept, so days compare by calendar date.
            Me._beginDateOfFirstDisk = unDisc.BeginDateOfFirstDisk.Date
            Me._minutesWork = unDisc.GetMinutesWork
            Me._minutesDrive = unDisc.GetMinutesDrive
            Me._minutesPause = unDisc.GetMinutesPause
            Me._minutesAvailable = unDisc.GetMinutesAvailable

            Me._kmsVehicle = unDisc.GetKmsVehicle
            Me._kmsDriven = unDisc.GetKmsDriven


            ' Kilometres are first clamped at 0, then driven is capped at vehicle. So vehicle 120
            ' and driven 150 gives driven 120, and vehicle −5 gives 0 for both.
            Me._kmsVehicle = Math.Max(Me._kmsVehicle, 0)
            Me._kmsDriven = Math.Max(Me._kmsDriven, 0)

            If Me._kmsDriven > Me._kmsVehicle Then
                Me._kmsDriven = Me._kmsVehicle
            End If


        End Sub

        ''' <summary>
        ''' Only GetWorkingDayOmplir uses this private constructor, so filler days bypass the
        ''' disc-based one.
        ''' </summary>
        Private Sub New()

        End Sub

#End Region

#Region "Metodos estaticos"
        Friend Shared Function GetWorkingDayOmplir(_Data As Date) As WorkingDay
            Dim retorn As WorkingDay = New WorkingDay

            ' Unlike the main constructor, this stores the date as given, time of day included.
            retorn._beginDateOfFirstDisk = _Data

            ' Fills the whole day with pause, while work, drive, availability and kilometres stay
            ' 0.
            retorn.MinutesPause = Constants.MINUTES_DAY

            Return retorn

        End Function
#End Region

#Region "Propiedades"

        Private _beginDateOfFirstDisk As Date
        Private _minutesDrive As Integer
        Private _minutesPause As Integer
        Private _minutesAvailable As Integer
        Private _minutesWork As Integer

        Private _kmsVehicle As Integer
        Private _kmsDriven As Integer

        Public Property BeginDateOfFirstDisk() As Date
            Get
                Return _beginDateOfFirstDisk
            End Get
            Set(ByVal Value As Date)
                _beginDateOfFirstDisk = Value
            End Set
        End Property

        Public Property MinutesDrive() As Integer
            Get
                Return Math.Max(_minutesDrive, 0)
            End Get
            Set(ByVal Value As Integer)
                _minutesDrive = Value
            End Set
        End Property

        Public Property MinutesPause() As Integer
            Get
                Return Math.Max(_minutesPause, 0)
            End Get
            Set(ByVal Value As Integer)
                _minutesPause = Value
            End Set
        End Property

        Public Property MinutesAvailable() As Integer
            Get
                Return Math.Max(_minutesAvailable, 0)
            End Get
            Set(ByVal Value As Integer)
                _minutesAvailable = Value
            End Set
        End Property

        Public Property MinutesWork() As Integer
            Get
                Return Math.Max(_minutesWork, 0)
            End Get
            Set(ByVal Value As Integer)
                _minutesWork = Value
            End Set
        End Property

        Public ReadOnly Property MinutesCDT() As Integer
            Get
                ' Pause is left out and each term is already clamped, so work 120, drive 300 and
                ' available 30 give 450.
                Return MinutesWork + MinutesDrive + MinutesAvailable
            End Get
        End Property

        Public Property KmsVehicle() As Integer
            Get
                Return Math.Max(_kmsVehicle, 0)
            End Get
            Set(ByVal Value As Integer)
                _kmsVehicle = Value
            End Set
        End Property

        Public Property KmsDriven() As Integer
            Get
                Return Math.Max(_kmsDriven, 0)
            End Get
            Set(ByVal Value As Integer)
                _kmsDriven = Value
            End Set
        End Property

#End Region

#Region "Metodos"
        Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
            ' Compares by date only. An obj that is not a WorkingDay throws InvalidCastException,
            ' and Nothing leads to a NullReferenceException.
            Return Me.BeginDateOfFirstDisk.CompareTo(CType(obj, WorkingDay).BeginDateOfFirstDisk)
        End Function
#End Region

    End Class
End Namespace
