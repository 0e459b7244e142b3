' Loads, checks and saves an analog disc for a driver and a vehicle, whose activities are edited
' in a grid bound to the ds list. The parameterless constructor prepares an empty form for a new
' disc. The other constructor chains to it, then loads a stored disc into the controls and fills
' ds, framing the activities with DiskStart and DiskEnd markers. Saving recalculates durations,
' runs the field validators and the order, date and overlap checks, then deletes and re-imports
' the disc inside one database transaction. A disc whose activities cross midnight is imported as
' two days, with per-day minutes, seconds and prorated kilometres taken from helper functions over
' ds.
Imports Obrator.AnalogDisk

Partial Public Class mantDiscosAnalogicos
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Declarations "
    ''' <summary>
    ''' Activity rows shown in the grid through the binding source, including the DiskStart and
    ''' DiskEnd markers. Every calculation in this file reads from this list.
    ''' </summary>
    Private ds As New List(Of AnalogReader.ActivityReceivedEventArgs)
    ''' <summary>
    ''' -1 marks a new disc. Any other value is the stored disc being edited; it changes the
    ''' last-date rule in IsValidToSave and keeps the overlap check from matching the disc against
    ''' itself.
    ''' </summary>
    Private m_idDisco As Integer = -1
#End Region

#Region " Initialize and Load Form"

    Private Sub DefineScreen()

        ' An exception in any step skips the remaining setup and is reported to the user.
        Try

            Estil.FormObsolete(Me, True)
            imgDisc.BackColor = Me.BackColor
            ' A new disc defaults to today's date, with the time part dropped.
            iFechaDisco.EditValue = Date.Now.Date
            Estil.Look(DefaultLookAndFeel1)
            GridViewActividades.OptionsView.ShowGroupPanel = False

            'EstilCombos
            Estil.Combo(iXofer)
            Estil.Combo(iVehiculo)

            'CrearCombos
            Xofer.FillComboName(iXofer, False)
            Vehiculo.FillCombo(iVehiculo, DigitalData.Dominio.Flota.TODAS, DigitalData.Dominio.Vehiculo.eVehicleType.TODOS, False)
            Pais.FillCombo(iPaisInicial)
            Pais.FillCombo(iPaisFinal)
            Obrator.Region.FillCombo(iRegionInicial)
            Obrator.Region.FillCombo(iRegionFinal)

            ' Listado de actividades "virtuales". No dan error "New" :)
            ActivityReceivedEventArgsBindingSource.DataSource = ds

            'Actividades
            DefineComboActivitats()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub

    Public Sub New()
        ' Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()
        ' Set before DefineScreen, so the form always begins in new-disc mode; the idDisco
        ' constructor overwrites this afterwards.
        m_idDisco = -1
        DefineScreen()

        'Mostrar los datos
        LayoutContinuar.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
        LayoutLimpiar.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
    End Sub

    Public Sub New(ByVal idDisco As Integer)
        ' Chaining runs the full screen setup first, so the combos are filled before DisplayData
        ' assigns their values.
        Me.New()

        Me.WindowState = FormWindowState.Maximized

        ' Stored before the layouts are hidden and before saving, because IsValidToSave and the
        ' delete in btnGrabarClick use this id.
        m_idDisco = idDisco
        DisplayData(idDisco)

        'Ocultar la posibilidad de importar más actividades o de cerrar.
        LayoutContinuar.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        LayoutLimpiar.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
    End Sub

    Private Sub DisplayData(ByVal idDisco As Integer)
        ' A negative id loads nothing and leaves the form empty.
        If idDisco >= 0 Then
            'Si viene de actualizar, obtener el disco y actualizar los datos

            Dim dk As DigitalData.Reports.Disk = _
                DirectCast(DigitalData.Reports.DiskCollection.DoRead(App.GetInstance().User, idDisco)(0), _
                DigitalData.Reports.Disk)

            iXofer.EditValue = dk.IdXOF
            iVehiculo.EditValue = dk.IdVEH
            iFechaDisco.EditValue = dk.DateDisk

            iKmsIniciales.EditValue = dk.BeginKms
            iKmsFinales.EditValue = dk.EndKms
            ' Country and region ids are cast to Byte so they match the type the combos hold.
            iPaisInicial.EditValue = CByte(dk.BeginNation)
            iPaisFinal.EditValue = CByte(dk.EndNation)
            iRegionInicial.EditValue = CByte(dk.BeginRegion)
            iRegionFinal.EditValue = CByte(dk.EndRegion)


            'Generar las actividades
            Dim acts As DigitalData.Reports.ActivitatCollection = DigitalData.Reports.ActivitatCollection.DoRead(App.GetInstance().User, idDisco)
            ' Emptied first so a reload does not add to the rows already present.
            ds.Clear()

            If acts.Count > 0 Then

                For Each act As DigitalData.Reports.Activitat In acts
                    ' Each stored activity keeps only the hour and minute of its start, placed on
                    ' the disc date. For example, disc date D and start 07:15 give D 07:15.
                    ' Durations start at zero here.
                    ds.Add(New AnalogReader.ActivityReceivedEventArgs( _
                            convertirActDigital(act.IdActivitat), _
                            dk.DateDisk.AddHours(act.HoraInici.Hour). _
                            AddMinutes(act.HoraInici.Minute), _
                            TimeSpan.Zero))

                Next

                ' The start marker copies the first stored activity's time, not a stored
                ' begin-seconds value. IsValidToSave later requires the first two sorted rows to
                ' share the same time.
                ds.Add(New AnalogReader.ActivityReceivedEventArgs( _
                       Disk.Activity.eActivity.DiskStart, _
                       ds(0).StartTime, _
                       TimeSpan.Zero))

                ' End marker at the disc date plus EndSeconds. For example, 79200 seconds gives
                ' 22:00 on the disc date.
                ds.Add(New AnalogReader.ActivityReceivedEventArgs( _
                       Disk.Activity.eActivity.DiskEnd, _
                       dk.DateDisk.AddSeconds(dk.EndSeconds), _
                       TimeSpan.Zero))

                ' Called only after both markers are in ds, so it sees the complete list.
                RecalcularDuracion()

            End If
        End If
    End Sub

#End Region

#Region " Calcular atributos de disco a partir de las actividades "
    ''' <summary>
    ''' Returns the seconds after midnight of the first item of the given type. For example, a
    ''' DiskStart at 06:30 gives 23400. It returns 0 when no item matches or when the loop throws.
    ''' </summary>
    Private Function getSegundos(ByVal actividades As List(Of AnalogReader.ActivityReceivedEventArgs), _
                                 ByVal tipoActividad As Disk.Activity.eActivity) As Integer
        Try
            For Each item As AnalogReader.ActivityReceivedEventArgs In actividades
                If item.ActivityType = tipoActividad Then
                    Return (item.StartTime - item.StartTime.Date).TotalSeconds
                End If
            Next
        Catch exc As Exception

        End Try
        Return 0
    End Function
    Private Function getSegundosUltimaActividad(ByVal actividades As List(Of AnalogReader.ActivityReceivedEventArgs)) As Integer
        ' End of the last list item, meaning its start plus its duration, as seconds after that
        ' moment's own midnight. An empty list throws here.
        Dim fechaHoraUltima As Date = actividades(actividades.Count - 1).StartTime + actividades(actividades.Count - 1).Duration
        Return (fechaHoraUltima - fechaHoraUltima.Date).TotalSeconds
    End Function
    Private Function getSegundosIniciales(ByVal actividades As List(Of AnalogReader.ActivityReceivedEventArgs)) As Integer
        Return getSegundos(actividades, Disk.Activity.eActivity.DiskStart)
    End Function
    Private Function getSegundosFinales(ByVal actividades As List(Of AnalogReader.ActivityReceivedEventArgs)) As Integer
        Return getSegundos(actividades, Disk.Activity.eActivity.DiskEnd)
    End Function
    ''' <summary>
    ''' Counts the minutes of one activity type that fall on fechaDisco. Fractional minutes are
    ''' rounded when the Double is added to the Integer total.
    ''' </summary>
    Private Function getMinutos(ByVal actividades As List(Of AnalogReader.ActivityReceivedEventArgs), _
                                          ByVal fechaDisco As Date, _
                                          ByVal tipoActividad As Disk.Activity.eActivity) As Integer

        'Contar los minutos de la actividad que hay en el disco

        Dim totalMinutos As Integer = 0

        For Each item As AnalogReader.ActivityReceivedEventArgs In actividades
            If item.ActivityType = tipoActividad Then

                ' Starts on the disc day. If the activity runs past midnight, only the part up to
                ' 23:59 counts: a 23:00 start with 2 hours adds 59 minutes.
                If item.StartTime.Date = fechaDisco Then 'el mismo día del disco

                    If (item.StartTime + item.Duration).Date = fechaDisco Then 'termina el mismo día
                        totalMinutos += item.Duration.TotalMinutes
                    Else 'el día siguiente
                        ' The end point is one minute before midnight, so the count is one minute
                        ' less than the time left in the day.
                        totalMinutos += (item.StartTime.Date.AddDays(1).AddMinutes(-1) - item.StartTime).TotalMinutes
                    End If

                ElseIf item.StartTime.Date < fechaDisco Then 'el día anterior al disco

                    ' Started the previous day and ended on the disc day: only the part after
                    ' midnight counts. A 23:30 start with 1 hour adds 30 minutes. Activities that
                    ' start earlier and end later than the disc day add nothing.
                    If (item.StartTime + item.Duration).Date = fechaDisco Then 'termina el día del disco
                        totalMinutos += ((item.StartTime + item.Duration) - fechaDisco).TotalMinutes
                    End If

                End If

            End If
        Next

        Return totalMinutos

    End Function

    ''' <summary>
    ''' Returns 2 as soon as any ds item falls on a different date than ds(0), and 1 otherwise. The
    ''' result reads the form's ds list, not the argument.
    ''' </summary>
    Private Function getDiasConActividades(ByVal actividades As List(Of AnalogReader.ActivityReceivedEventArgs)) As Integer
        Dim ultimoDia As Date = ds(0).StartTime.Date
        For i As Integer = 1 To ds.Count - 1
            Dim diaActividadI As Date = ds(i).StartTime.Date
            If diaActividadI <> ultimoDia Then Return 2
        Next
        Return 1
    End Function

    Private Function getMinutosDisponibilidad(ByVal actividades As List(Of AnalogReader.ActivityReceivedEventArgs), ByVal fechaDisco As Date) As Integer
        Return getMinutos(actividades, fechaDisco, Disk.Activity.eActivity.Availability)
    End Function
    Private Function getMinutosTrabajo(ByVal actividades As List(Of AnalogReader.ActivityReceivedEventArgs), ByVal fechaDisco As Date) As Integer
        Return getMinutos(actividades, fechaDisco, Disk.Activity.eActivity.Work)
    End Function
    Private Function getMinutosConduccion(ByVal actividades As List(Of AnalogReader.ActivityReceivedEventArgs), ByVal fechaDisco As Date) As Integer
        Return getMinutos(actividades, fechaDisco, Disk.Activity.eActivity.Drive)
    End Function
    Private Function getMinutosPausa(ByVal actividades As List(Of AnalogReader.ActivityReceivedEventArgs), ByVal fechaDisco As Date) As Integer
        Return getMinutos(actividades, fechaDisco, Disk.Activity.eActivity.Pause)
    End Function

#End Region

#Region " Guardar "


    ''' <summary>
    ''' Uses And rather than AndAlso, so all seven validators run even after one of them fails.
    ''' </summary>
    Private Function IsDataOk() As Boolean

        Dim ok As Boolean = True

        ok = ok And Validate_FechaDisco()
        ok = ok And Validate_Xofer()
        ok = ok And Validate_Vehiculo()
        ok = ok And Validate_KmsIniciales()
        ok = ok And Validate_KmsFinales()
        ok = ok And Validate_PaisInicial()
        ok = ok And Validate_PaisFinal()

        Return ok

    End Function

    ''' <summary>
    ''' Resets the controls to empty or zero values, then clears the activity data through
    ''' ClearData.
    ''' </summary>
    Private Sub ClearForm()
        'Ojo: Hay un bug en el DateEdit con la clearData

        'Controls
        iFechaDisco.EditValue = Nothing
        iKmsFinales.EditValue = 0
        iKmsIniciales.EditValue = 0
        imgDisc.Image = Nothing
        iPaisFinal.EditValue = 0
        iPaisInicial.EditValue = 0
        iRegionFinal.EditValue = 0
        iRegionInicial.EditValue = 0
        iVehiculo.EditValue = 0
        iXofer.EditValue = 0
        ClearData()
    End Sub

    ''' <summary>
    ''' Sorts the grid view by StartTime ascending. IsValidToSave then reads rows by their position
    ''' in the view, so it relies on this sort order.
    ''' </summary>
    Private Sub OrdenarGrid()
        Dim vista As DevExpress.XtraGrid.Views.Grid.GridView = Me.gridActividades.FocusedView
        Me.GridViewActividades.SortInfo.Clear()
        Me.GridViewActividades.SortInfo.Add(New DevExpress.XtraGrid.Columns.GridColumnSortInfo(vista.Columns("StartTime"), DevExpress.Data.ColumnSortOrder.Ascending))
    End Sub

    ''' <summary>
    ''' Shows a message and returns False at the first rule that fails. Passing can also move
    ''' iFechaDisco back one day, and the save reads the date after this check, so it picks up the
    ''' change.
    ''' </summary>
    Private Function IsValidToSave() As Boolean
        'Ordenar los datos del grid por fecha
        'Comprobar que el primer elemento sea un inicio de disco
        'Que el último elemento sea un fin de disco
        'Que no haya actividades seguidas iguales
        'Que la actividad final de disco sea del día del disco
        'Que la actividad final de disco no sea de un día superior al día del disco+1
        'Que el día de la última actividad comience al día siguiente a la fecha del disco

        Dim com As Integer = Me.GridViewActividades.RowCount - 2
        Dim acti As Disk.Activity.eActivity
        Dim actj As Disk.Activity.eActivity
        Dim tempFecha As Date
        Dim fechaDeActividad As Date
        Dim fechaFin As Date

        ' At least three rows are needed: the start marker, one activity and the end marker.
        If ds.Count < 3 Then
            MsgBox(My.Resources.resDiscosAnalogicos.Error_SinActividades, MsgBoxStyle.Exclamation)
            Return False
        End If

        ' Must run before any GetRowCellValue call below, because those reads assume rows ordered
        ' by time.
        OrdenarGrid()

        'Si las actividades no se ordenan bien.
        If CInt(GridViewActividades.GetRowCellValue(0, "ActivityType")) <> Disk.Activity.eActivity.DiskStart Then
            MsgBox(My.Resources.resDiscosAnalogicos.Error_InicioDisco, MsgBoxStyle.Exclamation)
            Return False
        End If

        ' The first real activity must begin exactly at the disc start, as DisplayData sets it up.
        If CDate(GridViewActividades.GetRowCellValue(0, "StartTime")) <> _
            CDate(GridViewActividades.GetRowCellValue(1, "StartTime")) Then
            MsgBox(My.Resources.resDiscosAnalogicos.Error_InicioDiscoActividad, MsgBoxStyle.Exclamation)
            Return False
        End If

        ' The end marker is expected at row com, which is two below the view's RowCount; the loop
        ' further down stops at the same row.
        If CInt(GridViewActividades.GetRowCellValue(com, "ActivityType")) <> Disk.Activity.eActivity.DiskEnd Then
            MsgBox(My.Resources.resDiscosAnalogicos.Error_FinDisco, MsgBoxStyle.Exclamation)
            Return False
        End If

        ' Despite its name, fechaFin holds the date of the first (start) row.
        fechaFin = CDate(GridViewActividades.GetRowCellValue(0, "StartTime")).Date
        fechaDeActividad = CDate(GridViewActividades.GetRowCellValue(com, "StartTime")).Date
        tempFecha = CDate(iFechaDisco.EditValue).Date

        If fechaFin <> tempFecha Then
            ' Accepted only when the disc ends on the entered date and starts the day before. For
            ' example, entered date 10th, start 9th 22:00, end 10th 06:00: the disc date becomes
            ' the 9th.
            If fechaDeActividad = tempFecha AndAlso fechaFin = tempFecha.AddDays(-1) Then
                'Existe esto: desplazar la fecha al día anterior.
                iFechaDisco.EditValue = tempFecha.AddDays(-1)
            Else
                MsgBox(My.Resources.resDiscosAnalogicos.Error_FechaIncorrectaPrimeraActividad, MsgBoxStyle.Exclamation)
                Return False
            End If
        End If

        ' The last row may not be dated before the disc date.
        If fechaDeActividad < CDate(iFechaDisco.EditValue).Date Then
            MsgBox(My.Resources.resDiscosAnalogicos.Error_FechaIncorrectaUltimaActividad, MsgBoxStyle.Exclamation)
            Return False
        Else
            ' When editing a stored disc, the last row must fall on or before the disc date. A new
            ' disc may end up to one day after the disc date.
            If m_idDisco <> -1 Then
                If CDate(GridViewActividades.GetRowCellValue(com, "StartTime")).Date <= CDate(iFechaDisco.EditValue).Date Then

                Else
                    MsgBox(My.Resources.resDiscosAnalogicos.Error_FechaIncorrectaUltimaActividadEdicion, MsgBoxStyle.Exclamation)
                    Return False
                End If
            ElseIf CDate(GridViewActividades.GetRowCellValue(com, "StartTime")).Date <= CDate(iFechaDisco.EditValue).Date.AddDays(1) Then

            Else
                MsgBox(My.Resources.resDiscosAnalogicos.Error_FechaIncorrectaUltimaActividad, MsgBoxStyle.Exclamation)
                Return False
            End If
        End If

        ' The last row must also start less than 24 hours after the first row. For example, a
        ' start at 9th 22:00 allows an end before 10th 22:00.
        If CDate(GridViewActividades.GetRowCellValue(com, "StartTime")) < _
            CDate(GridViewActividades.GetRowCellValue(0, "StartTime")).AddDays(1) Then

        Else
            MsgBox(My.Resources.resDiscosAnalogicos.Error_FechaIncorrectaUltimaActividad, MsgBoxStyle.Exclamation)
            Return False
        End If

        'Actividades consecutivas iguales
        For i As Integer = 1 To com
            ' Every adjacent pair from rows 0..com is compared, so two consecutive rows of the
            ' same type, markers included, are rejected.
            actj = CInt(GridViewActividades.GetRowCellValue(i - 1, "ActivityType"))
            acti = CInt(GridViewActividades.GetRowCellValue(i, "ActivityType"))
            If actj = acti Then
                MsgBox(My.Resources.resDiscosAnalogicos.Error_MultiplesActividadesIguales, MsgBoxStyle.Exclamation)
                Return False
            End If
        Next

        'Solape entre discos analógicos
        Try

            'Rango a comparar
            Dim fechaInicioDisco As Date = ds(0).StartTime
            ' The overlap range runs from the first to the last ds item, whichever items sit at
            ' those positions in the list.
            Dim fechaFinalDisco As Date = ds(ds.Count - 1).StartTime
            ' The stored discs searched are the selected driver's discs from two days before to
            ' two days after the disc date.
            Dim dos As Date = Convert.ToDateTime(iFechaDisco.EditValue).AddDays(-2)
            Dim tres As Date = Convert.ToDateTime(iFechaDisco.EditValue).AddDays(2)

            'Discos del conductor (que estén en el rango 2 días menos o 2 mas de la fecha del disco)
            Dim discosCandidatos As DigitalData.Reports.DiskCollection = _
                DigitalData.Reports.DiskCollection.DoRead( _
                    App.GetInstance.User, _
                    False, _
                    dos, _
                    tres, _
                    DigitalData.Dominio.Flota.TODAS, _
                    CInt(iXofer.EditValue), _
                   DigitalData.Dominio.Flota.TODAS, _
                    -1)

            ' DoRead gives Nothing when the driver has no disc in the range.
            If discosCandidatos Is Nothing Then Return True

            For Each disco As DigitalData.Reports.Disk In discosCandidatos

                ' Each stored disc's span is its date plus its begin and end seconds.
                Dim fecIn As Date = disco.DateDisk.AddSeconds(disco.BeginSeconds)
                Dim fecInFin As Date = disco.DateDisk.AddSeconds(disco.EndSeconds)

                ' This is an inclusive interval test, so spans that only touch at one instant also
                ' count as overlapping. A stored disc from 05:00 to 08:00 clashes with a new one
                ' from 08:00 to 14:00.
                If fecInFin >= fechaInicioDisco Then
                    If fecIn <= fechaFinalDisco Then
                        'El disco de la BBDD solapa por delante
                        If disco.Id <> Me.m_idDisco Then
                            MsgBox(My.Resources.resDiscosAnalogicos.Error_ActividadesSolapadas, MsgBoxStyle.Exclamation)
                            Return False
                        End If
                    End If

                End If
            Next

        Catch ex As Exception
            ' Any failure while reading or comparing discs blocks the save.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Sum of all Drive durations in ds, across every day.
    ''' </summary>
    Private Function getTotalTiempoConduccion() As TimeSpan
        Dim retorno As TimeSpan = New TimeSpan(0)

        For i As Integer = 0 To ds.Count - 1
            If ds(i).ActivityType = Disk.Activity.eActivity.Drive Then
                retorno += ds(i).Duration
            End If
        Next

        Return retorno
    End Function

    ''' <summary>
    ''' Drive time on one day: full durations for the items before the day's last item, and for the
    ''' last item only the time up to midnight.
    ''' </summary>
    Private Function getTotalTiempoConduccion(ByVal dia As Date) As TimeSpan
        Dim retorno As TimeSpan = New TimeSpan(0)
        ' For example, with ds dates D, D, D+1 and dia D, the index returned is 1.
        Dim ultimaActividad As Integer = getUltimaActividadDelDia(dia)

        For i As Integer = 0 To ultimaActividad - 1
            If ds(i).ActivityType = Disk.Activity.eActivity.Drive Then
                retorno += ds(i).Duration
            End If
        Next

        If ds(ultimaActividad).ActivityType = Disk.Activity.eActivity.Drive Then
            ' A Drive item that crosses midnight counts only until 00:00. For example, a 22:30
            ' start adds 1.5 hours, whatever its real duration.
            retorno += DuracionHastalas24(ds(ultimaActividad))
        End If

        Return retorno
    End Function

    Private Function DuracionHastalas24(ByVal act As AnalogReader.ActivityReceivedEventArgs) As TimeSpan
        Return act.StartTime.Date.AddDays(1) - act.StartTime
    End Function

    ''' <summary>
    ''' Advances while items keep dia's date, but stops at the last index, then steps back one. If
    ''' every item shares that date, the result is Count-2. The And evaluates both sides, so
    ''' ds(cont) is read even at the bound. It expects ds to hold at least one item.
    ''' </summary>
    Private Function getUltimaActividadDelDia(ByVal dia As Date) As Integer
        Dim cont As Integer = 0
        While ds(cont).StartTime.Date = dia And cont < ds.Count - 1
            cont += 1
        End While
        Return cont - 1
    End Function

    ''' <summary>
    ''' Splits the distance driven in proportion to drive time. For example, 1000 to 1300 km with
    ''' 100 of 300 drive minutes on the first day gives 1100.
    ''' </summary>
    Private Function getPromedioKmsFinalesPrimerDia() As Integer
        Dim total As TimeSpan = getTotalTiempoConduccion()
        Dim primerDia As TimeSpan = getTotalTiempoConduccion(CDate(iFechaDisco.EditValue))

        Dim acumKms As Integer = CInt(iKmsFinales.EditValue) - CInt(iKmsIniciales.EditValue)
        Dim retorno As Integer = CInt(iKmsIniciales.EditValue)

        ' With no drive time at all, the first day ends at the starting kilometres, which also
        ' avoids dividing by zero.
        If total.TotalMinutes = 0 Then
            Return retorno
        Else
            Return CInt(primerDia.TotalMinutes / total.TotalMinutes * acumKms + retorno)
        End If

    End Function

    ''' <summary>
    ''' Saves the disc. Every step that writes to the database runs inside a single transaction.
    ''' </summary>
    Protected Sub btnGrabarClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGrabar.Click

        'Comprobar que la fecha, xofer, país inicial, país final, regiones estén bien.
        'Comprobar que el sistema de actividades es válido

        RecalcularDuracion()

        ' AndAlso means the ordering and overlap checks, with their possible date shift, run only
        ' when the field validators pass.
        If IsDataOk() AndAlso IsValidToSave() Then

            If MsgBox(My.Resources.resDiscosAnalogicos.Question_GrabarDisco, _
                      MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

            ' The delete and the imports share one transaction, so a failed import leaves the stored
            ' disc as it was.
            App.GetInstance().User.WorksDB.TransBegin()
            ' On any failure the transaction is rolled back and the exception is rethrown, so
            ' m_isDataSaved stays unchanged and the success message is not shown.
            Try
                'Borramos el disco analógico y sus actividades
                DigitalData.ImportFileTGD.DeleteAnalogDisc(App.GetInstance().User, m_idDisco)

                'Grabamos el disco analógico y sus actividades
                'Importar a la BBDD las actividades analógicas.

                'Obtener las actividades analógicas reales
                Dim actividades As DigitalTacho.FileTGD.Dictionary.Analize_ActivityRecordCollection

                ' Seconds after midnight of the start and end markers. segFin is measured from the
                ' end marker's own date, which is the second day when the disc crosses midnight.
                Dim segIni As Integer = getSegundosIniciales(ds)
                Dim segFin As Integer = getSegundosFinales(ds)

                ' Read after IsValidToSave, so any one-day shift made there is already applied.
                Dim fechaDisco As Date = Convert.ToDateTime(iFechaDisco.EditValue)

                Dim dipos As Integer = getMinutosDisponibilidad(ds, fechaDisco)
                Dim trabajo As Integer = getMinutosTrabajo(ds, fechaDisco)
                Dim conduccion As Integer = getMinutosConduccion(ds, fechaDisco)
                Dim pausa As Integer = getMinutosPausa(ds, fechaDisco)

                ' The minute counts and the activity set are worked out for the disc date. The
                ' single-day import uses them as they are.
                actividades = getActividades(ds, fechaDisco)

                'Esta variable solo se usa para comprobar el intento de solape.
                Dim cardSlot As DigitalTacho.FileTGD.Dictionary.eCardSlotNumber = DigitalTacho.FileTGD.Dictionary.eCardSlotNumber.DriverSlot

                ' A single-day disc is imported once, with the real start and end seconds and both
                ' kilometre readings.
                If getDiasConActividades(ds) = 1 Then
                    DigitalData.ImportFileTGD.ImportAnalogDisc( _
                        App.GetInstance().User, _
                        App.GetInstance().User.IdOrg, _
                        CDate(iFechaDisco.EditValue), _
                        CInt(iVehiculo.EditValue), _
                        CInt(iXofer.EditValue), _
                        cardSlot, _
                        segIni, segFin, _
                        CInt(iKmsIniciales.EditValue), CInt(iKmsFinales.EditValue), _
                        CByte(iPaisInicial.EditValue), CByte(iRegionInicial.EditValue), _
                        CByte(iPaisFinal.EditValue), CByte(iRegionFinal.EditValue), _
                        dipos, trabajo, pausa, conduccion, actividades)

                Else
                    'Gestión del paso de días

                    'Primer día
                    fechaDisco = Convert.ToDateTime(iFechaDisco.EditValue)
                    ' Recomputed for the first day before the split import, so the values match
                    ' the date passed with them.
                    dipos = getMinutosDisponibilidad(ds, fechaDisco)
                    trabajo = getMinutosTrabajo(ds, fechaDisco)
                    conduccion = getMinutosConduccion(ds, fechaDisco)
                    pausa = getMinutosPausa(ds, fechaDisco)
                    actividades = getActividades(ds, fechaDisco)
                    ' Kilometres at the end of the first day, prorated by drive time, also become
                    ' the starting reading of the second day.
                    Dim kmsPrimerDia As Integer = getPromedioKmsFinalesPrimerDia()

                    ' The first day ends at ULTIMO_SEGUNDO_DEL_DIA instead of the real end
                    ' seconds.
                    DigitalData.ImportFileTGD.ImportAnalogDisc( _
                        App.GetInstance().User, _
                        App.GetInstance().User.IdOrg, _
                        CDate(iFechaDisco.EditValue), _
                        CInt(iVehiculo.EditValue), _
                        CInt(iXofer.EditValue), _
                        cardSlot, _
                        segIni, ULTIMO_SEGUNDO_DEL_DIA, _
                        CInt(iKmsIniciales.EditValue), kmsPrimerDia, _
                        CByte(iPaisInicial.EditValue), CByte(iRegionInicial.EditValue), _
                        CByte(iPaisFinal.EditValue), CByte(iRegionFinal.EditValue), _
                        dipos, trabajo, pausa, conduccion, actividades)

                    'Segundo día
                    If segFin > 0 Then

                        ' The second day's minutes use the next date, so getMinutos counts the
                        ' parts of activities after midnight.
                        fechaDisco = Convert.ToDateTime(iFechaDisco.EditValue).AddDays(1)
                        dipos = getMinutosDisponibilidad(ds, fechaDisco)
                        trabajo = getMinutosTrabajo(ds, fechaDisco)
                        conduccion = getMinutosConduccion(ds, fechaDisco)
                        pausa = getMinutosPausa(ds, fechaDisco)
                        actividades = getActividades(ds, fechaDisco)

                        ' The second day runs from second 0 to segFin and covers the remaining
                        ' kilometres.
                        DigitalData.ImportFileTGD.ImportAnalogDisc( _
                            App.GetInstance().User, _
                            App.GetInstance().User.IdOrg, _
                            Convert.ToDateTime(iFechaDisco.EditValue).AddDays(1), _
                            CInt(iVehiculo.EditValue), _
                            CInt(iXofer.EditValue), _
                            cardSlot, _
                            0, segFin, kmsPrimerDia, CInt(iKmsFinales.EditValue), _
                             CByte(iPaisInicial.EditValue), CByte(iRegionInicial.EditValue), _
                             CByte(iPaisFinal.EditValue), CByte(iRegionFinal.EditValue), _
                             dipos, trabajo, pausa, conduccion, actividades)
                    End If
                End If
                ' Commits the delete and all imports together.
                App.GetInstance().User.WorksDB.TransEnd(True)
            Catch ex As Exception
                App.GetInstance().User.WorksDB.TransEnd(False)
                Throw
            End Try
            ' Set only after a successful commit.
            m_isDataSaved = True
            MsgBox(My.Resources.resDiscosAnalogicos.Message_DiscoGrabado, MsgBoxStyle.Information)

        End If
    End Sub
#End Region

End Class
