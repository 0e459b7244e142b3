' Replaces DevExpress (DevExpress.XtraScheduler) for this program: a month view of the storage's
' appointments, each a bar in its label's colour on its day; CustomDrawAppointment may change a bar's
' colours; double-clicking a bar raises EditAppointmentFormShowing; GoToDate and LimitInterval pick
' the month shown. MonthEdit picks a month (EditValue 1 to 12).
Imports System.ComponentModel
Imports System.Globalization
Imports DevExpress.Utils

Namespace DevExpress.XtraScheduler

    Public Enum UsedAppointmentType
        None
        NonRecurring
        Recurring
        Custom
        All
    End Enum

    Public Enum SchedulerViewType
        Day
        Week
        Month
        WorkWeek
        Timeline
    End Enum

    Public Enum RecurrentAppointmentAction
        Ask
        Cancel
        Series
        Occurrence
    End Enum

    Public Enum AllowDisplayAppointmentForm
        Auto
        Always
        Never
    End Enum

    Public Enum NavigationButtonVisibility
        Auto
        Always
        Never
    End Enum

    Public Class TimeInterval
        Public Sub New(ByVal start As DateTime, ByVal [end] As DateTime)
            Me.Start = start
            Me.End = [end]
        End Sub
        Public Property Start As DateTime
        Public Property [End] As DateTime
    End Class

    Public Class Appointment
        Public Property Subject As String = ""
        Public Property Description As String = ""
        Public Property Location As String = ""
        Public Property Start As DateTime
        Public Property [End] As DateTime
        Public Property AllDay As Boolean
        Public Property LabelId As Integer
        ''' <summary>
        ''' StatusId is stored but never drawn in this stub, while DevExpress shows an appointment's
        ''' status as a coloured strip on its bar.
        ''' </summary>
        Public Property StatusId As Integer

        ''' <summary>True when the appointment covers any part of the day.</summary>
        Friend Function OnDay(ByVal day As DateTime) As Boolean
            Dim last As DateTime = If([End] < Start, Start, [End])
            Return Start.Date <= day.Date AndAlso day.Date <= last.Date
        End Function
    End Class

    Public Class AppointmentLabel
        Public Sub New(ByVal color As Color, ByVal displayName As String)
            Me.Color = color
            Me.DisplayName = displayName
        End Sub
        Public Property Color As Color
        Public Property DisplayName As String
    End Class

    Public Class AppointmentLabelCollection
        Inherits List(Of AppointmentLabel)

        Friend Sub New()
            ' Each default label gets an empty display name in this stub, whereas DevExpress gives
            ' its default appointment labels names such as Important or Business.
            For Each c As Color In {Color.White, Color.FromArgb(255, 194, 190), Color.FromArgb(168, 213, 255), Color.FromArgb(193, 244, 156), Color.FromArgb(243, 228, 199), Color.FromArgb(244, 206, 147), Color.FromArgb(199, 244, 255), Color.FromArgb(207, 219, 152), Color.FromArgb(224, 207, 233), Color.FromArgb(141, 233, 223), Color.FromArgb(255, 247, 165)}
                Add(New AppointmentLabel(c, ""))
            Next
        End Sub
    End Class

    Public Class AppointmentCollection
        Inherits System.Collections.ObjectModel.Collection(Of Appointment)

        Friend Storage As SchedulerStorage

        Public ReadOnly Property Labels As New AppointmentLabelCollection

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Appointment)
            MyBase.InsertItem(index, item)
            Storage?.OnChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            Storage?.OnChanged()
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            Storage?.OnChanged()
        End Sub
    End Class

    Public Class SchedulerStorage
        Inherits Component
        Implements ISupportInitialize

        Friend Event Changed As EventHandler
        Private mLock As Integer

        Public Sub New()
            Appointments = New AppointmentCollection With {.Storage = Me}
        End Sub

        Public Sub New(ByVal container As IContainer)
            Me.New()
            container.Add(Me)
        End Sub

        Public ReadOnly Property Appointments As AppointmentCollection

        Public Sub BeginUpdate()
            mLock += 1
        End Sub

        Public Sub EndUpdate()
            mLock = Math.Max(0, mLock - 1)
            OnChanged()
        End Sub

        Friend Sub OnChanged()
            If mLock = 0 Then RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class TimeRuler
        Public Property Caption As String = ""
        Public Property Visible As Boolean = True
    End Class

    Public Class SchedulerViewBase
        Public Property Enabled As Boolean = True
    End Class

    Public Class DayView
        Inherits SchedulerViewBase
        Public ReadOnly Property TimeRulers As New List(Of TimeRuler)
    End Class

    Public Class MonthView
        Inherits SchedulerViewBase
        ''' <summary>
        ''' CompressWeekend is never read: the grid always gives Saturday and Sunday a column each,
        ''' while DevExpress merges the two weekend days into one cell when it is True.
        ''' </summary>
        Public Property CompressWeekend As Boolean = True
        Public Property DateTimeScrollbarVisible As Boolean = True
        Public Property NavigationButtonVisibility As NavigationButtonVisibility
    End Class

    Public Class SchedulerViewRepository
        Public ReadOnly Property DayView As New DayView
        Public ReadOnly Property WorkWeekView As New DayView
        Public ReadOnly Property WeekView As New SchedulerViewBase
        Public ReadOnly Property MonthView As New MonthView
        Public ReadOnly Property TimelineView As New SchedulerViewBase
    End Class

    Public Class SchedulerOptionsCustomization
        Public Property AllowAppointmentCopy As UsedAppointmentType = UsedAppointmentType.All
        Public Property AllowAppointmentCreate As UsedAppointmentType = UsedAppointmentType.All
        Public Property AllowAppointmentDelete As UsedAppointmentType = UsedAppointmentType.All
        Public Property AllowAppointmentDrag As UsedAppointmentType = UsedAppointmentType.All
        Public Property AllowAppointmentDragBetweenResources As UsedAppointmentType = UsedAppointmentType.All
        Public Property AllowAppointmentEdit As UsedAppointmentType = UsedAppointmentType.All
        Public Property AllowAppointmentResize As UsedAppointmentType = UsedAppointmentType.All
        Public Property AllowAppointmentMultiSelect As Boolean = True
        Public Property AllowDisplayAppointmentForm As AllowDisplayAppointmentForm
    End Class

    Public Class SchedulerOptionsBehavior
        Public Property RecurrentAppointmentDeleteAction As RecurrentAppointmentAction
        Public Property RecurrentAppointmentEditAction As RecurrentAppointmentAction
        Public Property ShowRemindersForm As Boolean = True
    End Class

    Public Class SchedulerOptionsView
        Public Property HideSelection As Boolean
    End Class

    Public Class CustomDrawObjectEventArgs
        Inherits EventArgs
        Public Sub New(ByVal objectInfo As Object, ByVal graphics As Graphics, ByVal bounds As Rectangle)
            Me.ObjectInfo = objectInfo
            Me.Graphics = graphics
            Me.Bounds = bounds
        End Sub
        Public ReadOnly Property ObjectInfo As Object
        Public ReadOnly Property Graphics As Graphics
        Public ReadOnly Property Bounds As Rectangle
        Public Property Handled As Boolean
    End Class

    Public Delegate Sub CustomDrawObjectEventHandler(ByVal sender As Object, ByVal e As CustomDrawObjectEventArgs)

    Public Class AppointmentFormEventArgs
        Inherits EventArgs
        Public Sub New(ByVal appointment As Appointment)
            Me.Appointment = appointment
        End Sub
        Public ReadOnly Property Appointment As Appointment
        Public Property Handled As Boolean
    End Class

    Public Delegate Sub AppointmentFormEventHandler(ByVal sender As Object, ByVal e As AppointmentFormEventArgs)

    ''' <summary>A month grid (six weeks from the Monday before the 1st) with each day's appointments as bars.</summary>
    Public Class SchedulerControl
        Inherits Control
        Implements ISupportInitialize

        Public Event CustomDrawAppointment As CustomDrawObjectEventHandler
        Public Event EditAppointmentFormShowing As AppointmentFormEventHandler

        Private mStorage As SchedulerStorage
        Private mStart As DateTime = DateTime.Today
        Private mLock As Integer
        Private ReadOnly mBars As New List(Of Tuple(Of Rectangle, Appointment))

        Public Sub New()
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
            BackColor = Color.White
        End Sub

        ''' <summary>
        ''' Of these options only AllowDisplayAppointmentForm is read, in OnDoubleClick. The stub
        ''' has no dragging, resizing, copying, creating or deleting of appointments, all of which
        ''' DevExpress offers and controls through these flags.
        ''' </summary>
        Public ReadOnly Property OptionsCustomization As New SchedulerOptionsCustomization
        ''' <summary>
        ''' OptionsBehavior is never read: this stub has no reminders form and no recurring
        ''' appointments, both of which DevExpress supports.
        ''' </summary>
        Public ReadOnly Property OptionsBehavior As New SchedulerOptionsBehavior
        Public ReadOnly Property OptionsView As New SchedulerOptionsView
        Public ReadOnly Property Views As New SchedulerViewRepository
        ''' <summary>
        ''' ActiveViewType is only stored: OnPaint always draws the month grid, unlike DevExpress,
        ''' which shows the day, week, work-week, timeline or month view chosen here.
        ''' </summary>
        Public Property ActiveViewType As SchedulerViewType = SchedulerViewType.Month
        Public Property BorderStyle As DevExpress.XtraEditors.Controls.BorderStyles
        ''' <summary>
        ''' LimitInterval only greys out days outside it in OnPaint, and GoToDate and Start still
        ''' move to any date, unlike DevExpress, which keeps navigation inside the interval.
        ''' </summary>
        Public Property LimitInterval As TimeInterval

        Public Property Storage As SchedulerStorage
            Get
                Return mStorage
            End Get
            Set(ByVal value As SchedulerStorage)
                If mStorage IsNot Nothing Then RemoveHandler mStorage.Changed, AddressOf StorageChanged
                mStorage = value
                If mStorage IsNot Nothing Then AddHandler mStorage.Changed, AddressOf StorageChanged
                Invalidate()
            End Set
        End Property

        Public Property Start As DateTime
            Get
                Return mStart
            End Get
            Set(ByVal value As DateTime)
                mStart = value.Date
                Invalidate()
            End Set
        End Property

        Private Sub StorageChanged(ByVal sender As Object, ByVal e As EventArgs)
            If mLock = 0 Then Invalidate()
        End Sub

        Public Sub BeginUpdate()
            mLock += 1
        End Sub

        Public Sub EndUpdate()
            mLock = Math.Max(0, mLock - 1)
            If mLock = 0 Then Invalidate()
        End Sub

        Public Sub GoToDate(ByVal value As DateTime)
            Start = value
        End Sub

        Public Sub GoToDate(ByVal value As DateTime, ByVal viewType As SchedulerViewType)
            ActiveViewType = viewType
            Start = value
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Private Function FirstShownDay() As DateTime
            Dim first As New DateTime(mStart.Year, mStart.Month, 1)
            Dim offset As Integer = (CInt(first.DayOfWeek) + 6) Mod 7
            Return first.AddDays(-offset)
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            mBars.Clear()
            Dim headH As Integer = Font.Height + 6
            Dim title As String = New DateTime(mStart.Year, mStart.Month, 1).ToString("MMMM yyyy")
            TextRenderer.DrawText(g, title, New Font(Font, FontStyle.Bold), New Rectangle(0, 0, Width, headH), ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            Dim colW As Single = CSng((Width - 1) / 7)
            Dim names As String() = CultureInfo.CurrentCulture.DateTimeFormat.AbbreviatedDayNames
            For c As Integer = 0 To 6
                TextRenderer.DrawText(g, names((c + 1) Mod 7), Font, New Rectangle(CInt(c * colW), headH, CInt(colW), headH), ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            Next
            Dim top As Integer = headH * 2
            Dim rowH As Single = CSng((Height - top - 1) / 6)
            Dim day As DateTime = FirstShownDay()
            Dim apps As List(Of Appointment) = If(mStorage Is Nothing, New List(Of Appointment), mStorage.Appointments.ToList())
            Dim inLimit As Func(Of DateTime, Boolean) = Function(d) LimitInterval Is Nothing OrElse (d >= LimitInterval.Start.Date AndAlso d <= LimitInterval.End)
            For r As Integer = 0 To 5
                For c As Integer = 0 To 6
                    Dim cell As New Rectangle(CInt(c * colW), CInt(top + r * rowH), CInt(colW), CInt(rowH))
                    Dim inMonth As Boolean = day.Month = mStart.Month AndAlso inLimit(day)
                    Using b As New SolidBrush(If(inMonth, BackColor, Color.FromArgb(238, 238, 238)))
                        g.FillRectangle(b, cell)
                    End Using
                    g.DrawRectangle(Pens.Silver, cell)
                    TextRenderer.DrawText(g, day.Day.ToString(), Font, New Rectangle(cell.X + 2, cell.Y + 1, cell.Width - 4, Font.Height), If(day = DateTime.Today, Color.Red, ForeColor), TextFormatFlags.Right)
                    If inMonth Then
                        Dim y As Integer = cell.Y + Font.Height + 2
                        Dim barH As Integer = Font.Height + 2
                        For Each a As Appointment In apps.Where(Function(x) x.OnDay(day))
                            If y + barH > cell.Bottom Then Exit For
                            DrawAppointment(g, a, New Rectangle(cell.X + 2, y, cell.Width - 4, barH))
                            y += barH + 1
                        Next
                    End If
                    day = day.AddDays(1)
                Next
            Next
        End Sub

        Private Sub DrawAppointment(ByVal g As Graphics, ByVal a As Appointment, ByVal bounds As Rectangle)
            Dim info As New Drawing.HorizontalAppointmentViewInfo(a, bounds)
            Dim labels As AppointmentLabelCollection = mStorage.Appointments.Labels
            info.Appearance.BackColor = If(a.LabelId >= 0 AndAlso a.LabelId < labels.Count, labels(a.LabelId).Color, Color.White)
            info.Appearance.ForeColor = Color.Black
            Dim args As New CustomDrawObjectEventArgs(info, g, bounds)
            RaiseEvent CustomDrawAppointment(Me, args)
            mBars.Add(Tuple.Create(bounds, a))
            If args.Handled Then Return
            Using b As New SolidBrush(info.Appearance.BackColor)
                g.FillRectangle(b, bounds)
            End Using
            g.DrawRectangle(Pens.Gray, bounds)
            TextRenderer.DrawText(g, a.Subject, Font, bounds, info.Appearance.ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis Or TextFormatFlags.SingleLine)
        End Sub

        Protected Overrides Sub OnDoubleClick(ByVal e As EventArgs)
            MyBase.OnDoubleClick(e)
            Dim p As Point = PointToClient(Control.MousePosition)
            Dim hit = mBars.FirstOrDefault(Function(t) t.Item1.Contains(p))
            If hit Is Nothing Then Return
            Dim args As New AppointmentFormEventArgs(hit.Item2)
            RaiseEvent EditAppointmentFormShowing(Me, args)
            If Not args.Handled AndAlso OptionsCustomization.AllowDisplayAppointmentForm <> AllowDisplayAppointmentForm.Never Then
                ' When no handler sets Handled, this stub shows a message box with the subject,
                ' start, end and description, and nothing can be edited there, whereas DevExpress
                ' opens its appointment editing form.
                MessageBox.Show(String.Format("{0}{1}{2:g} - {3:g}{1}{4}", hit.Item2.Subject, Environment.NewLine, hit.Item2.Start, hit.Item2.End, hit.Item2.Description), Text)
            End If
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraScheduler.Drawing

    Public Class AppointmentViewInfo
        Public Sub New(ByVal appointment As Appointment, ByVal bounds As Rectangle)
            Me.Appointment = appointment
            Me.Bounds = bounds
        End Sub
        Public ReadOnly Property Appointment As Appointment
        Public ReadOnly Property Bounds As Rectangle
        Public ReadOnly Property Appearance As New AppearanceObject
    End Class

    ''' <summary>An appointment bar of the month view.</summary>
    Public Class HorizontalAppointmentViewInfo
        Inherits AppointmentViewInfo
        Public Sub New(ByVal appointment As Appointment, ByVal bounds As Rectangle)
            MyBase.New(appointment, bounds)
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraScheduler.UI

    ''' <summary>A list of the month names; EditValue is the month number (1 to 12).</summary>
    Public Class MonthEdit
        Inherits DevExpress.XtraEditors.ComboBoxEdit

        Public Sub New()
            Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
            Properties.Items.BeginUpdate()
            For m As Integer = 1 To 12
                Properties.Items.Add(CultureInfo.CurrentCulture.DateTimeFormat.GetMonthName(m))
            Next
            Properties.Items.EndUpdate()
        End Sub

        Protected Overrides Function IndexOfValue(ByVal value As Object) As Integer
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return -1
            Dim m As Integer
            If TypeOf value Is DateTime Then Return CDate(value).Month - 1
            If Integer.TryParse(value.ToString(), m) AndAlso m >= 1 AndAlso m <= 12 Then Return m - 1
            Return -1
        End Function

        Protected Overrides Function ValueOfItem(ByVal item As Object) As Object
            Return Combo.Items.IndexOf(item) + 1
        End Function
    End Class

End Namespace
