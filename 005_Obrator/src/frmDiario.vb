Option Compare Text

Imports DigitalData
Imports DigitalData.Reports
Imports Obrator.Toolbox
Imports DevExpress.XtraEditors
Imports DevExpress.XtraScheduler

Partial Public Class frmDiario

#Region " Campos "

    ''' <summary>
    ''' Any day inside the displayed month. Loading uses only its year and month, so the day part
    ''' matters only to GoToDate and to AddMonths.
    ''' </summary>
    Private mCurrentDate As Date
    ''' <summary>
    ''' Stays True from the constructor until Load has filled the driver list and set the date, so
    ''' handlers fired during setup do not run CargarDatos early.
    ''' </summary>
    Private mIgnoreControlsEvents As Boolean

#End Region

#Region " Propiedades "

    Private ReadOnly Property CurrentDate() As Date
        Get
            Return Me.mCurrentDate
        End Get
    End Property

#End Region

#Region " Constructor "

    ''' <summary>
    ''' Load repeats DefineScreen and then clears mIgnoreControlsEvents.
    ''' </summary>
    Public Sub New()

        ' Carga de la configuracion conexion base de datos esta inicializada
        If Not App.GetInstance.IsDBConnected Then Exit Sub

        ' Puesto que la app no ha arrancado, este es el momento oportuno
        ' para activar ignorado eventos hasta no disponer de los datos de carga
        Me.mIgnoreControlsEvents = True

        ' Inicializa los controles
        InitializeComponent()

        ' Define el aspecto de la pantalla
        DefineScreen()

    End Sub

#End Region

#Region " Métodos privados "

    ''' <summary>
    ''' Carga inicial de la ventana
    ''' </summary>
    ''' <param name="sender">Elemento que produce el evento</param>
    ''' <param name="e">Argumentos del evento</param>
    Private Sub mantConductores_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Carga de la configuracion conexion base de datos esta inicializada
        If Not App.GetInstance.IsDBConnected Then Exit Sub

        ' Define nuevamente el aspecto de la pantalla
        DefineScreen()

        ' Carga visual drivers
        Xofer.FillComboName(Me.cboConductores, Not My.Settings.VerSoloConductoresEmpresa)

        ' Carga inicial de la ventana: fecha actual
        Me.mCurrentDate = Date.Now
        Me.year.Value = Me.mCurrentDate.Year
        Me.month.EditValue = Me.mCurrentDate.Month

        ' Activa los eventos
        Me.mIgnoreControlsEvents = False

        ' Carga de los datos
        CargarDatos()

    End Sub

    ''' <summary>
    ''' Ajusta la apariencia de las citas
    ''' </summary>
    ''' <param name="e">Argumentos del evento</param>
    ''' <remarks>
    ''' Todo se hace en una sola función ya que es super importante 
    ''' tanto la responsividad de este evento y tampoco se deben retardar
    ''' apreciumente los demás eventos como el click
    ''' </remarks>
    Private Sub schedulerControl_CustomDrawAppointment(ByVal sender As Object, ByVal e As DevExpress.XtraScheduler.CustomDrawObjectEventArgs) Handles schedulerControl.CustomDrawAppointment

        Try

            ' The same handler also receives objects that are not appointments, so a missing
            ' ObjectInfo is simply ignored.
            If e.ObjectInfo Is Nothing Then Exit Sub

            ' Formateo de las celdas MES
            If e.ObjectInfo.GetType.Equals(GetType(DevExpress.XtraScheduler.Drawing.HorizontalAppointmentViewInfo)) Then
                Dim vpm As CustomAppointment
                Dim ai As DevExpress.XtraScheduler.Drawing.HorizontalAppointmentViewInfo = DirectCast(e.ObjectInfo, DevExpress.XtraScheduler.Drawing.HorizontalAppointmentViewInfo)
                ' DirectCast assumes every appointment in the storage is a CustomAppointment,
                ' which holds while CargarDatos is the only code that adds them.
                vpm = DirectCast(ai.Appointment, CustomAppointment)
                With ai
                    .Appearance.BackColor = vpm.BackColor
                    .Appearance.ForeColor = vpm.ForeColor
                    .Appearance.ForeColor = Color.White
                End With
                Exit Sub
            End If

            ' Formateo de las celas DIA y SEMANAS
            If e.ObjectInfo.GetType.Equals(GetType(DevExpress.XtraScheduler.Drawing.AppointmentViewInfo)) Then
                Dim ai As DevExpress.XtraScheduler.Drawing.AppointmentViewInfo = DirectCast(e.ObjectInfo, DevExpress.XtraScheduler.Drawing.AppointmentViewInfo)
            End If

        Catch ex As Exception
            Debugger.Break()
        End Try

    End Sub

    ''' <summary>
    ''' Recarga los datos al cambiar de conductor
    ''' </summary>
    ''' <param name="sender">Elemento que produce el evento</param>
    ''' <param name="e">Argumentos del evento</param>
    Private Sub cboConductores_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboConductores.SelectedIndexChanged

        ' Si los eventos no los debe tratarse abandona el método
        If Me.mIgnoreControlsEvents Then Exit Sub

        ' Realiza la recarga de los datos
        CargarDatos()

        ' Permite modificar el código externo sólo si se ha escojido el primer elemento de la combo
        Me.iExternalCodeD.Enabled = (Me.cboConductores.SelectedIndex = 0)

    End Sub

    ''' <summary>
    ''' Bloquea el desplegable si hay código externo puesto y viceversa
    ''' </summary>
    ''' <param name="sender">Elemento que produce el evento</param>
    ''' <param name="e">Argumentos del evento</param>
    Private Sub iExternalCodeD_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles iExternalCodeD.EditValueChanged
        ' Typing an external code locks the driver list, and clearing the code unlocks it.
        Me.cboConductores.Enabled = String.IsNullOrEmpty(iExternalCodeD.Text)
        ' Resetting to index 0 raises SelectedIndexChanged, which reloads data and keeps the code
        ' box enabled, since index 0 is the only selection that allows it.
        If Not Me.cboConductores.Enabled Then Me.cboConductores.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Evento que se produce cuando cambia el año
    ''' </summary>
    ''' <param name="sender">Elemento que produce el evento</param>
    ''' <param name="e">Argumentos del evento</param>
    Private Sub year_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles year.EditValueChanged

        ' Si los eventos no los debe tratarse abandona el método
        If Me.mIgnoreControlsEvents Then Exit Sub

        ' Cambio de fecha
        Me.mCurrentDate = New Date(Convert.ToInt32(Me.year.Value), CInt(Me.month.EditValue), 1)

        ' Y realiza la recarga de los datos
        CargarDatos()

    End Sub

    ''' <summary>
    ''' Evento que se produce cuando cambia el mes
    ''' </summary>
    ''' <param name="sender">Elemento que produce el evento</param>
    ''' <param name="e">Argumentos del evento</param>
    Private Sub month_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles month.SelectedIndexChanged

        ' Si los eventos no los debe tratarse abandona el método
        If Me.mIgnoreControlsEvents Then Exit Sub

        ' Cambio de fecha
        Me.mCurrentDate = New Date(Convert.ToInt32(Me.year.Value), CInt(Me.month.EditValue), 1)

        ' Y realiza la recarga de los datos
        CargarDatos()

    End Sub

    ''' <summary>
    ''' Carga el mes siguiente
    ''' </summary>
    ''' <param name="sender">Elemento que produce el evento</param>
    ''' <param name="e">Argumentos del evento</param>
    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNext.Click

        ' AddMonths clamps the day. For example, 31 January becomes 28 or 29 February. This does
        ' not affect which month is loaded.
        Me.mCurrentDate = Me.CurrentDate.AddMonths(1)
        Me.mIgnoreControlsEvents = True
        Me.year.Value = Me.mCurrentDate.Year
        Me.month.EditValue = Me.mCurrentDate.Month
        Me.mIgnoreControlsEvents = False
        CargarDatos()

    End Sub

    ''' <summary>
    ''' Carga el mes previo
    ''' </summary>
    ''' <param name="sender">Elemento que produce el evento</param>
    ''' <param name="e">Argumentos del evento</param>
    Private Sub btnPrevius_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrevius.Click

        Me.mCurrentDate = Me.CurrentDate.AddMonths(-1)
        Me.mIgnoreControlsEvents = True
        Me.year.Value = Me.mCurrentDate.Year
        Me.month.EditValue = Me.mCurrentDate.Month
        Me.mIgnoreControlsEvents = False
        CargarDatos()

    End Sub

    ''' <summary>
    ''' Cierra la ventana
    ''' </summary>
    ''' <param name="sender">Elemento que produce el evento</param>
    ''' <param name="e">Argumentos del evento</param>
    Private Sub btnCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Mostramos la imagen de trabajo
    ''' </summary>
    ''' <param name="sender">Elemento que produce el evento</param>
    ''' <param name="e">Argumentos del evento</param>
    Private Sub schedulerControl_EditAppointmentFormShowing(ByVal sender As Object, ByVal e As DevExpress.XtraScheduler.AppointmentFormEventArgs) Handles schedulerControl.EditAppointmentFormShowing

        ' Inhibe llamada
        e.Handled = True

        ' Nos mostramos ocupados
        Me.Cursor = Cursors.WaitCursor

        ' Only CustomAppointment entries carry a disk to open.
        If Not e.Appointment.GetType.Equals(GetType(CustomAppointment)) Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ' Mostramos la imagen de trabajo
        Dim appointment As CustomAppointment = DirectCast(e.Appointment, CustomAppointment)
        ' The disk form is modal, so reloading happens only after it closes.
        Using f As New mantDiscos(appointment.Disk)
            f.ShowDialog()
        End Using

        ' Reloads so the month shows whatever the disk form left stored.
        CargarDatos()

        ' Dejamos de estar ocupados
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Define el aspecto de la pantalla
    ''' </summary>
    Private Sub DefineScreen()

        ' Aspecto
        Estil.FormObsolete(Me, True, False)
        Estil.Look(Me.mDefaultLookAndFeel)
        Estil.Combo(Me.cboConductores)

        ' Emule iCal
        Me.schedulerStorage.Appointments.Labels(1).Color = My.Settings.Color_Work
        ' Label index equals the Kinds value (Driving 0, Work 1, Available 2, Pause 3), because
        ' CustomAppointment sets LabelId to its Kind.
        Me.schedulerStorage.Appointments.Labels(0).Color = My.Settings.Color_Drive
        Me.schedulerStorage.Appointments.Labels(2).Color = My.Settings.Color_Available
        Me.schedulerStorage.Appointments.Labels(3).Color = My.Settings.Color_Pause

        ' Labels from Kinds count upward (4 to 7 with four kinds) are the pale variants used for
        ' zero totals. CustomAppointment adds the count to LabelId, so Work with no minutes uses
        ' label 1 + 4 = 5.
        Me.schedulerStorage.Appointments.Labels(1 + [Enum].GetValues(GetType(CustomAppointment.Kinds)).Length).Color = Color.LemonChiffon
        Me.schedulerStorage.Appointments.Labels(0 + [Enum].GetValues(GetType(CustomAppointment.Kinds)).Length).Color = Color.LemonChiffon
        Me.schedulerStorage.Appointments.Labels(2 + [Enum].GetValues(GetType(CustomAppointment.Kinds)).Length).Color = Color.LemonChiffon
        Me.schedulerStorage.Appointments.Labels(3 + [Enum].GetValues(GetType(CustomAppointment.Kinds)).Length).Color = Color.LemonChiffon

    End Sub

    ''' <summary>
    ''' Elabora el conjunto de datos CALENDARIO DIARIO
    ''' </summary>
    Private Sub CargarDatos()

        Try

            ' Nos mostramos ocupados
            Me.Cursor = Cursors.WaitCursor
            ' Both updates are ended in Finally, even on the Exit Sub after a failed external-code
            ' lookup.
            Me.schedulerControl.BeginUpdate()
            Me.schedulerStorage.BeginUpdate()

            ' Carga de los datos
            Dim idXofer As Integer = Convert.ToInt32(Me.cboConductores.EditValue)
            ' The external code is used only when the selected driver id is negative. With a
            ' non-negative id, any typed code is ignored.
            If idXofer < 0 AndAlso Not String.IsNullOrEmpty(CStr(Me.iExternalCodeD.EditValue)) Then

                ' Si se ha escogido id negativo y además se ha puesto un código
                ' de conductor externo, se busca el conductor por dicho código
                Dim xofers As DigitalData.Reports.Xofer = DigitalData.Reports.Xofer.DoRead(DigitalData.Engine.Current.User, CStr(Me.iExternalCodeD.EditValue))
                If Not xofers Is Nothing Then
                    idXofer = xofers.Id
                Else
                    MsgBox(My.Resources.mensajesValidacion.ExternalCodeC_Incorrecte, MsgBoxStyle.Information)
                    ' Leaves the calendar as it was; Finally still ends the updates and restores
                    ' the cursor.
                    Exit Sub
                End If

            End If


            ' Preparamos las fechas
            Dim fromDate As New Date(Me.CurrentDate.Year, Me.CurrentDate.Month, 1)
            ' Last millisecond of the month. For March that is 31 March 23:59:59.999, so the whole
            ' last day is included.
            Dim toDate As Date = New Date(Me.CurrentDate.Year, Me.CurrentDate.Month, 1).AddMonths(1).AddMilliseconds(-1)
            Dim disks As DiskSummary() = DiskSummary.DoRead(App.GetInstance.User, idXofer, False, fromDate, toDate).ToArray

            ' Ahora se listan los discos contra el calendario iCal
            Me.schedulerStorage.Appointments.Clear()
            For Each disk As DiskSummary In disks
                ' Each disk yields one appointment per Kind, four per day, all sharing that disk's
                ' date.
                For Each kind As CustomAppointment.Kinds In [Enum].GetValues(GetType(CustomAppointment.Kinds))
                    Me.schedulerStorage.Appointments.Add(New CustomAppointment(disk, kind))
                Next
            Next

            ' Dejamos el calendario en el mes d manera clara
            ' ya que la llamada a LimitInterval lo cargará por si sólo
            Me.schedulerControl.GoToDate(Me.CurrentDate, SchedulerViewType.Month)

            ' Carga del calendario
            Me.schedulerControl.LimitInterval = New DevExpress.XtraScheduler.TimeInterval(New Date(Me.CurrentDate.Year, Me.CurrentDate.Month, 1), New Date(Me.CurrentDate.Year, Me.CurrentDate.Month, 1).AddMonths(1).AddMilliseconds(-1))


        Catch ex As ApplicationException
            ' Only ApplicationException is reported here. Other exceptions propagate after Finally
            ' has run.
            MessageBoxes.ShowBusinessException(ex)
        Finally
            Me.schedulerStorage.EndUpdate()
            Me.schedulerControl.EndUpdate()
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Recarga los datos al abandonar el código externo
    ''' </summary>
    ''' <param name="sender">Elemento que produce el evento</param>
    ''' <param name="e">Argumentos del evento</param>
    Private Sub iExternalCodeD_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles iExternalCodeD.LostFocus

        ' Si los eventos no los debe tratarse abandona el método
        If Me.mIgnoreControlsEvents Then Exit Sub

        ' Realiza la recarga de los datos
        CargarDatos()

        ' Permite modificar el código externo sólo si se ha escojido el primer elemento de la combo
        Me.iExternalCodeD.Enabled = (Me.cboConductores.SelectedIndex = 0)

    End Sub

    ''' <summary>
    ''' Evento click del calendario
    ''' </summary>
    ''' <param name="sender">Elemento que produce el evento</param>
    ''' <param name="e">Argumentos del evento</param>
    ''' <remarks>Lo dejamos vacío para cancelar los evento del padre</remarks>
    Private Sub schedulerControl_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles schedulerControl.Click
    End Sub

#End Region

#Region " Clases "

    ''' <summary>
    ''' Muestra de los tiempos
    ''' </summary>
    Public Class CustomAppointment
        Inherits Appointment

#Region " Enumeraciones "

        ''' <summary>
        ''' The order and count of these values fix the label indices set in DefineScreen. Adding or
        ''' reordering a value shifts every label.
        ''' </summary>
        Public Enum Kinds
            Driving
            Work
            Available
            Pause
        End Enum

#End Region

#Region " Campos "

        Private ReadOnly mDisk As DiskSummary
        Private ReadOnly mKind As Kinds
        ''' <summary>
        ''' Chosen in the constructor and read by CustomDrawAppointment when the month view is
        ''' painted.
        ''' </summary>
        Public ReadOnly BackColor As Color
        Public ReadOnly ForeColor As Color

#End Region

#Region " Propiedades "

        Public ReadOnly Property Disk() As DiskSummary
            Get
                Return Me.mDisk
            End Get
        End Property

        Public ReadOnly Property Kind() As Kinds
            Get
                Return Me.mKind
            End Get
        End Property

#End Region

#Region " Constructor "

        Public Sub New(ByVal disk As DiskSummary, ByVal kind As Kinds)

            Me.mDisk = disk
            Me.mKind = kind

            Me.End = disk.DiskDate.Date.AddDays(1).AddMilliseconds(-1)
            Me.AllDay = False
            ' Relies on the Kinds value doubling as the label index.
            Me.LabelId = Me.mKind
            Me.StatusId = Me.mKind

            Select Case Me.mKind
                Case Kinds.Driving
                    ' A zero total still produces an appointment, with an empty subject,
                    ' WhiteSmoke colours and the pale label, so every day keeps four rows.
                    If Not disk.TotalMinutesDrive = 0 Then
                        Me.Subject = String.Format(My.Resources.resDiario.FormatTotalMinutesDrive, Me.Format(disk.TotalMinutesDrive))
                        Me.BackColor = Color.Red
                        Me.ForeColor = Color.Red
                    Else
                        Me.Subject = String.Empty
                        Me.BackColor = Color.WhiteSmoke
                        Me.ForeColor = Color.WhiteSmoke
                        ' Moves to the pale label for this Kind. For example, Driving goes from 0
                        ' to 4.
                        Me.LabelId += [Enum].GetValues(GetType(Kinds)).Length
                    End If
                    Me.Description = String.Empty
                    Me.AllDay = True
                    ' Start and End on the same date with AllDay gives a single all-day entry on
                    ' the disk's day.
                    Me.Start = disk.DiskDate.Date
                    Me.End = disk.DiskDate.Date
                Case Kinds.Work
                    If Not disk.TotalMinutesWork = 0 Then
                        Me.Subject = String.Format(My.Resources.resDiario.FormatTotalMinutesWork, Me.Format(disk.TotalMinutesWork))
                        Me.BackColor = Color.Yellow
                        Me.ForeColor = Color.Yellow
                    Else
                        Me.Subject = String.Empty
                        Me.BackColor = Color.WhiteSmoke
                        Me.ForeColor = Color.WhiteSmoke
                        Me.LabelId += [Enum].GetValues(GetType(Kinds)).Length
                    End If
                    Me.Description = "Work"
                    Me.AllDay = True
                    Me.Start = disk.DiskDate.Date
                    Me.End = disk.DiskDate.Date
                Case Kinds.Available
                    If Not disk.TotalMinutesAvailable = 0 Then
                        Me.Subject = String.Format(My.Resources.resDiario.FormatTotalMinutesAvailable, Me.Format(disk.TotalMinutesAvailable))
                        Me.BackColor = Color.Beige
                        Me.ForeColor = Color.Beige
                    Else
                        Me.Subject = String.Empty
                        Me.BackColor = Color.WhiteSmoke
                        Me.ForeColor = Color.WhiteSmoke
                        Me.LabelId += [Enum].GetValues(GetType(Kinds)).Length
                    End If
                    Me.Description = "Available"
                    Me.AllDay = True
                    Me.Start = disk.DiskDate.Date
                    Me.End = disk.DiskDate.Date
                Case Kinds.Pause
                    If Not disk.TotalMinutesPause = 0 Then
                        Me.Subject = String.Format(My.Resources.resDiario.FormatTotalMinutesPause, Me.Format(disk.TotalMinutesPause))
                        Me.BackColor = Color.Green
                        Me.ForeColor = Color.Green
                    Else
                        Me.Subject = String.Empty
                        Me.BackColor = Color.WhiteSmoke
                        Me.ForeColor = Color.WhiteSmoke
                        Me.LabelId += [Enum].GetValues(GetType(Kinds)).Length
                    End If
                    Me.Description = "Pause"
                    Me.AllDay = True
                    Me.Start = disk.DiskDate.Date
                    Me.End = disk.DiskDate.Date
            End Select

        End Sub

        ''' <summary>
        ''' Formatea la salida a partir de una lista de minutos
        ''' </summary>
        ''' <param name="minutes">Lista de minutos</param>
        ''' <returns>Salida formateada</returns>
        Private Function Format(ByVal minutes As Double) As String
            ' Minutes are added to midnight and shown as hours:minutes, so 545 gives 9:05. A total
            ' of 1440 or more wraps past midnight, so 1500 shows 1:00.
            Return Date.Now.Date.AddMinutes(minutes).ToString("H:mm")
        End Function

#End Region

    End Class

#End Region

End Class
