' Drives a form that searches disks by contact, fleet, driver and date range, lists them in a
' grid, and shows the focused one as a round disc image, an activity table or a totals graph.
' Criteria go from the combos and date editors into the m_ fields through getParametersFromUser.
' ReloadData then reads and sorts the collection, and SelectRowAndDraw turns the focused row into
' m_IdDisk and redraws the tab that can take focus. The combos cascade: a contact change refills
' fleets and then drivers. Opened from a calendar summary, the form locks its criteria, preselects
' driver and date, and runs the search once by itself.
Option Compare Text

Partial Public Class mantDiscos
    Inherits DevExpress.XtraEditors.XtraForm

    Private myApp As App = App.GetInstance()

    Private mode As Modes = Modes.Other
    ''' <summary>
    ''' Search criteria start as the "all" values and are overwritten by getParametersFromUser on
    ''' each search.
    ''' </summary>
    Private m_Flota As DigitalData.Dominio.Flota = DigitalData.Dominio.Flota.TODAS
    Private m_Responsable As DigitalData.Dominio.Contacto = DigitalData.Dominio.Contacto.TODOS
    Private m_Conductor As Integer = 0
    ''' <summary>
    ''' Passed to Xofer.FillComboName whenever the driver list is rebuilt, so driver lists differ
    ''' when the form was opened from a disk summary.
    ''' </summary>
    Private m_OrigenCalendari As Boolean = False


    Public Sub New()

        ' Crida necessària pel Dissenyador de Windows Forms.
        InitializeComponent()

        ' Agregue el codi d'inicialització després de la crida a InitializeComponent

        DefineScreen()

    End Sub

    ''' <summary>
    ''' Calendar entry point: the form shows only the disks of the summary's driver on the summary's
    ''' date.
    ''' </summary>
    Public Sub New(ByVal diskSummary As DigitalData.Reports.DiskSummary)

        ' Crides provinents de la pàgina de control del programa 

        'Work Mode
        mode = Modes.Diary
        ' Set before DefineScreen fills the combos, so any driver list built from then on already
        ' receives the flag.
        m_OrigenCalendari = True

        InitializeComponent()

        DefineScreen()

        'The screen shows for XOF and date selected 
        Me.iFlota.Enabled = False
        Me.iResponsable.Enabled = False
        Me.iConductor.Enabled = False
        Me.iDataInicial.Enabled = False
        Me.iDataFinal.Enabled = False
        ' Disabling OK does not stop the automatic search below, because the handler is called
        ' directly rather than through a click.
        Me.btnOk.Enabled = False
        Me.LayoutControlGroup4.Enabled = False
        ' End of the screen definition 

        'obtain parameters from the object        
        Dim myIdxof = diskSummary.IdXof
        ' The same date goes into both editors, so the search range covers that one day.
        Dim mydisk_date = diskSummary.DiskDate

        'load data into screen
        Me.iDataInicial.EditValue = mydisk_date
        Me.iDataFinal.EditValue = mydisk_date

        'Set the XOF inthe Combobox
        For Each item As DevExpress.XtraEditors.Controls.ImageComboBoxItem In Me.iConductor.Properties.Items
            ' Items are matched by their value as an integer. If no item matches, the combo keeps
            ' its current selection and the search runs with that driver.
            If CInt(item.Value) = myIdxof Then
                Me.iConductor.SelectedItem = item
                Exit For
            End If
        Next

        'Execute the click of the OK button

        Me.btnOk_Click(Me, EventArgs.Empty)

    End Sub

    ''' <summary>
    ''' Applies styling, grid display options, default dates, combo contents and captions. It is
    ''' called by both constructors right after InitializeComponent.
    ''' </summary>
    Private Sub DefineScreen()

        Try

            ' ALLOW to redefine icons and backgrops for each customer (i.e.DigitalData)
            Estil.FormObsolete(Me, True)
            Estil.Look(Me.mDefaultLookAndFeel)
            Estil.GridObsolete(Me.gridDies, Me.GridViewDies)
            Estil.GridObsolete(Me.gridActividades, Me.GridViewActividades)
            Estil.DateEdit(Me.iDataInicial)
            Estil.DateEdit(Me.iDataFinal)

            'Properties display 
            Me.GridViewDies.OptionsView.AutoCalcPreviewLineCount = True
            Me.GridViewDies.OptionsView.ShowPreview = True
            Me.GridViewDies.OptionsView.ShowVertLines = False
            ' The default range starts one month before today.
            Me.iDataInicial.EditValue = Today.AddMonths(-1)

            Me.GridViewActividades.OptionsView.ShowIndicator = False

            'Fill Combos 
            UI.Contacto.Fill(iResponsable, True, True)
            UI.Flota.Fill(iFlota, True, True, True)

            'Collapse the search criteria 
            Me.LayoutControlGroup4.Expanded = False

            'def. Group by each day ...etc
            With Me.RadioGroup
                ' The five radio items are, in order: no grouping, week, month, driver, vehicle.
                ' RadioGroup_EditValueChanged passes the index of the chosen item to
                ' SetGroupInterval.
                .Properties.Items(0).Description = My.Resources.ObratorLocal.Nada
                .Properties.Items(1).Description = My.Resources.ReportsLocal.week
                .Properties.Items(2).Description = My.Resources.ReportsLocal.month
                .Properties.Items(3).Description = My.Resources.ObratorLocal.XOF
                .Properties.Items(4).Description = My.Resources.ObratorLocal.VEH
            End With

            ' hide unused tabs
            Me.TabControl.TabPages(3).Hide()

            ' Map
            Me.WebBrowserMap.ScrollBarsEnabled = False
            ' Stops the browser control from raising script error dialogs while the map page
            ' loads.
            Me.WebBrowserMap.ScriptErrorsSuppressed = True

        Catch ex As Exception

        End Try

    End Sub

    Private Sub ckMergeCells_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckMergeCells.CheckStateChanged

        If Me.ckMergeCells.Checked Then
            Me.GridViewDies.OptionsView.AllowCellMerge = True
        Else
            Me.GridViewDies.OptionsView.AllowCellMerge = False
        End If

    End Sub

    Private Sub ReloadData()

        ' Reset first: if the new result is empty, SelectRowAndDraw exits before assigning an id,
        ' so no id from the previous result survives.
        m_IdDisk = -1

        Dim myDiskCollection = DigitalData.Reports.DiskCollection.DoRead(myApp.User, False, m_DataInicial, m_DataFinal, m_Responsable, m_Flota, m_Conductor, DigitalData.Dominio.Flota.TODAS, -1)
        Me.gridDies.DataSource = myDiskCollection

        'Sort by date and begin seconds, ascending
        Dim pView = CType(gridDies.FocusedView, DevExpress.XtraGrid.Views.Grid.GridView)

        With Me.GridViewDies.SortInfo
            ' Sorts by disk date and then by begin seconds, so several disks on the same day
            ' appear in the order they started.
            .ClearAndAddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(pView.Columns("DateDisk"), DevExpress.Data.ColumnSortOrder.Ascending), _
                                                           New DevExpress.XtraGrid.Columns.GridColumnSortInfo(pView.Columns("BeginSeconds"), DevExpress.Data.ColumnSortOrder.Ascending)})
        End With

        SelectRowAndDraw(Me.GridViewDies)

    End Sub

    ' Acciones en la pestaña de DISCOS ============================================================
    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOk.Click

        ' The wait cursor is restored on the early exit as well as at the end.
        Me.Cursor = Cursors.WaitCursor

        If Not getParametersFromUser() Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ReloadData()

        'Select row in tables and draw disc.
        SelectRowAndDraw(Me.GridViewDies)

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Reads the search criteria into the m_ fields ReloadData uses. A typed external code stands
    ''' for the driver combo. When it matches no driver the message is shown here and False
    ''' returned, so btnOk_Click stops without reading.
    ''' </summary>
    Private Function getParametersFromUser() As Boolean

        ' Combo values are converted to integers and looked up in the cached lists. The driver
        ' combo value is kept as a plain id.
        m_Responsable = DigitalData.Dominio.Contacto.Cache.All.FindById(Convert.ToInt32(Me.iResponsable.EditValue))
        m_Flota = DigitalData.Dominio.Flota.Cache.All.FindById(Convert.ToInt32(Me.iFlota.EditValue))
        m_Conductor = Convert.ToInt32(Me.iConductor.EditValue)

        ' Only non-empty text triggers the lookup. An empty box leaves the combo's driver in
        ' m_Conductor.
        If Not String.IsNullOrEmpty(Me.iExternalCodeD.Text) Then
            Dim myXofer As DigitalData.Reports.Xofer = DigitalData.Reports.Xofer.DoRead(myApp.User, Me.iExternalCodeD.Text)
            If myXofer Is Nothing Then
                MsgBox(My.Resources.mensajesValidacion.ExternalCodeC_Incorrecte, MsgBoxStyle.Exclamation)
                Return False
            End If
            m_Conductor = myXofer.Id
        End If

        ' The dates are read last, so a rejected external code leaves them unchanged.
        m_DataInicial = CDate(Me.iDataInicial.EditValue)
        m_DataFinal = CDate(Me.iDataFinal.EditValue)
        Return True

    End Function

    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPrint.Click

        Dim myReporting As New EstilReportsGrid

        ' The title formats the editors' text, parsed as dates and printed as short dates, into
        ' the resource pattern. With an unparsable text, CDate throws before anything is printed.
        Dim mytitle As String = String.Format(My.Resources.FormsLocal.resumDiscs, CDate(Me.iDataInicial.Text).ToShortDateString(),
                                 CDate(Me.iDataFinal.Text).ToShortDateString())

        myReporting.EstandardFormat(mytitle, Me.PrintableComponentLink1)

        ' The document has to be built from the link before the printing system can preview it.
        Me.PrintableComponentLink1.CreateDocument()

        DigitalReports.Util.PreviewReport(Me.PrintingSystem1)

    End Sub

  
    ''' <summary>
    ''' Rebuilds the fleet list for the chosen contact. When that contact is the "all" entry,
    ''' IsTodos is passed as the second argument to Flota.Fill.
    ''' </summary>
    Private Sub FillComboFlota()

        Dim myContacto As DigitalData.Dominio.Contacto = DigitalData.Dominio.Contacto.Cache.All.FindById(Me.iResponsable.EditValue)
        Dim mOnlyTodos As Boolean = myContacto.IsTodos

        UI.Flota.Fill(Me.iFlota, mOnlyTodos, True, myContacto, True)

    End Sub
   
    ''' <summary>
    ''' Rebuilds the driver list from the current contact and fleet values. Any exception during the
    ''' fill is reported to the user as a warning instead of being raised.
    ''' </summary>
    Private Sub FillComboConductor()

        Try
            Xofer.FillComboName(Me.iConductor, DigitalData.Dominio.Contacto.Cache.All.FindById(Me.iResponsable.EditValue), DigitalData.Dominio.Flota.Cache.All.FindById(Me.iFlota.EditValue), m_OrigenCalendari)

        Catch ex As Exception
            MsgBox(My.Resources.ObratorLocal.FlotaSenseXOF, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub iFlota_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles iFlota.SelectedIndexChanged

        FillComboConductor()

    End Sub

    Private Sub iResponsable_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles iResponsable.SelectedIndexChanged

        ' Fleets are refilled before drivers, because the driver list reads the fleet combo's
        ' value.
        FillComboFlota()
        FillComboConductor()

    End Sub


    ''' <summary>
    ''' Fires when the tab control gains or loses mouse capture, which also happens while the user
    ''' clicks tabs. The newly reachable tab is then redrawn for the focused row.
    ''' </summary>
    Private Sub XtraTabControl1_MouseCaptureChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TabControl.MouseCaptureChanged

        SelectRowAndDraw(Me.GridViewDies)

    End Sub

    Private Sub ckShowDriver_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckShowDriver.CheckedChanged

        If Me.ckShowDriver.CheckState = CheckState.Checked Then
            Me.Conductor.Visible = True
        Else
            Me.Conductor.Visible = False
        End If

    End Sub

    Private Sub ckShowVehicle_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckShowVehicle.CheckedChanged

        If Me.ckShowVehicle.CheckState = CheckState.Checked Then
            Me.Matricula.Visible = True
        Else
            Me.Matricula.Visible = False
        End If

    End Sub

    Private Sub RadioGroup_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadioGroup.EditValueChanged

        SetGroupInterval(Me.RadioGroup.SelectedIndex)

    End Sub

    ' if clicked a row or focused for arrow
    Private Sub SelectRowAndDraw(ByVal sender As Object)

        ' showAll False means width and color are ignored: the disc tab uses the picture box size
        ' and the form's back color.
        SelectRowAndDraw(sender, False, 0, Color.Black)

    End Sub
    ' obtain the disk reference for the header argument and draw disk 
    'Version to render the image in a new size 
    Private Sub RedrawDisc(ByVal dsk As DigitalTacho.DrawDisk.Disco, ByVal width As Integer, ByVal height As Integer, ByVal graphicColor As Color)

        m_imgAnalogDisk = DigitalData.GestorPaths.GetDestinationImageDisc(My.Settings.path_XOF, dsk.FechaDisco, dsk.Matricula, dsk.CardNumber14)

        If System.IO.File.Exists(m_imgAnalogDisk) Then
            Me.imgDisc.Image = Util.GetImage(m_imgAnalogDisk)
            Me.imgDisc.SizeMode = PictureBoxSizeMode.Zoom
        Else
            Me.imgDisc.Image = Me.GetDrawnDisk(width, height, m_IdDisk, dsk.FechaDisco, dsk.IdConductor, graphicColor)
            Me.imgDisc.SizeMode = PictureBoxSizeMode.Zoom
        End If

    End Sub

    ''' <summary>
    ''' Refills the activity table for m_IdDisk up to the end time of the focused row. It moves the
    ''' grid's focused column as a side effect.
    ''' </summary>
    Private Sub RefillTable(ByVal view As DevExpress.XtraGrid.Views.Base.ColumnView, ByVal dsk As DigitalTacho.DrawDisk.Disco)

        view.FocusedColumn = view.Columns("HoraFinal")

        Dim sHoraFinal As String = view.FocusedValue

        ' CDate cannot parse "24:00", so midnight at the end of the day is replaced by the last
        ' second of the same day. "13:45" is used as read and becomes 13:45:00 on the disk's date.
        If sHoraFinal = "24:00" Then
            sHoraFinal = "23:59:59"
        End If

        Dim dAuxFheure As Date = dsk.FechaDisco.Date.Add(CDate(sHoraFinal).TimeOfDay)

        'Fill the table with activities corresponding to the disc displayed 
        FillTable(m_IdDisk, dAuxFheure)

    End Sub

    ''' <summary>
    ''' Sums the activity minutes of every disk of the focused row's driver on that row's date and
    ''' draws the graph from those totals.
    ''' </summary>
    Private Sub RedrawGraphic(ByVal view As DevExpress.XtraGrid.Views.Base.ColumnView)

        ' FocusedValue returns the focused row's cell in the focused column, so each column is
        ' focused just before its value is read.
        view.FocusedColumn = view.Columns("IdXOF")
        Dim myXOF As Integer = view.FocusedValue

        view.FocusedColumn = view.Columns("DateDisk")
        Dim myDate As Date = view.FocusedValue

        Dim totals As sumActivities = New sumActivities
        totals = getTotalActivitiesDay(myXOF, myDate)

        DrawGraphic(totals)

    End Sub
    'If the parameter is true, results show the disk as selected be disk in hours, tab2 in table and tab3 in the graph.
    Private Sub SelectRowAndDraw(ByVal sender As Object, ByVal showAll As Boolean, ByVal width As Integer, ByVal graphicColor As Color)

        'clear the image when there is no row to show
        If TypeOf sender Is DevExpress.XtraGrid.Views.Grid.GridView Then
            Dim myview As DevExpress.XtraGrid.Views.Grid.GridView = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)

            ' An empty grid or a lost focus clears the image and returns before m_IdDisk is
            ' touched.
            If myview Is Nothing OrElse myview.RowCount = 0 OrElse myview.FocusedRowHandle = -1 Then
                imgDisc.Image = Nothing
                Exit Sub
            End If
        End If


        Try
            ' A sender that is not a ColumnView raises InvalidCastException here. That exception
            ' is caught at the end, so nothing is drawn.
            Dim view As DevExpress.XtraGrid.Views.Base.ColumnView = CType(sender, DevExpress.XtraGrid.Views.Base.ColumnView)

            'Obtain the disk reference in header
            view.FocusedColumn = Me.colId
            m_IdDisk = Convert.ToInt32(view.FocusedValue)

            ' A non-positive id leaves the image and the edit and delete buttons as they were.
            If m_IdDisk <= 0 Then Exit Sub

            Dim dsk As DigitalTacho.DrawDisk.Disco
            dsk = DigitalData.CreateCommon.LoadDrawDisk(myApp.User, m_IdDisk)

            'Edit and delete buttons are shown only for analog disks
            If (DigitalData.ImportFileTGD.IsDiskAnalogic(App.GetInstance().User, m_IdDisk)) Then
                Me.btnEditDisk.Visible = True
                Me.btnDeleteDisk.Visible = True
            Else
                Me.btnEditDisk.Visible = False
                Me.btnDeleteDisk.Visible = False
            End If

            '-------------------------------------------------------
            'Update the ALL disk image information hours table graph.
            If showAll Then
                RedrawDisc(dsk, width, Me.Height, graphicColor)
                RefillTable(view, dsk)
                RedrawGraphic(view)
                Exit Sub
            End If

            'Update only the label currently selected tab.
            If Me.tabDisc.CanFocus Then
                RedrawDisc(dsk, Me.imgDisc.Width, Me.imgDisc.Height, Me.BackColor)
                Exit Sub
            End If

            If Me.tabDades.CanFocus Then
                RefillTable(view, dsk)
                Exit Sub
            End If

            If Me.tabGrafic.CanFocus Then
                RedrawGraphic(view)
                Exit Sub
            End If

        Catch ex As System.InvalidCastException

        End Try

    End Sub

    'Sub to return the total activities day.
    Private Function getTotalActivitiesDay(ByVal IdXOF As Integer, ByVal DateDisk As Date) As sumActivities

        ' Reads every disk of one driver for a single day and adds each disk's drive, pause, work
        ' and available minutes into one totals object.
        Dim totals As sumActivities = New sumActivities

        ' The date is passed as both the start and the end of the range, so only that day is read.
        Dim mydiscCollection = DigitalData.Reports.DiskCollection.DoRead(myApp.User, False, DateDisk, DateDisk, DigitalData.Dominio.Flota.TODAS, IdXOF, DigitalData.Dominio.Flota.TODAS, -1)
        For i As Integer = 0 To mydiscCollection.Count - 1
            Dim myDisk = CType(mydiscCollection(i), DigitalData.Reports.Disk)

            totals.addMinutes(myDisk.TotalMinutesDrive, myDisk.TotalMinutesPause, myDisk.TotalMinutesWork, myDisk.TotalMinutesAvailable)
        Next

        Return totals

    End Function

    ' Return the disc image according to the specification parameters. 
    Private Function GetDrawnDisk(ByVal width As Integer, ByVal height As Integer, ByVal pIdDisk As Integer, ByVal dDate As Date, ByVal nIdXOF As Integer, ByVal graphicColor As Color) As Image

        ' The bitmap is square, with its side equal to the smaller dimension: 400 by 300 gives 300
        ' by 300. Both dimensions must be positive, because Bitmap rejects a zero size.
        Dim mySize As Integer = IIf(width < height, width, height)
        Dim myBitmap As New System.Drawing.Bitmap(mySize, mySize, Imaging.PixelFormat.Format24bppRgb)
        Dim myGraphics As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(myBitmap)

        Dim myDrawObject As New DigitalTacho.DrawDisk.DrawObject(Ixtavex.Common.Idioma.eLanguage.ES, myGraphics)
        Dim myDisk As New DigitalTacho.DrawDisk.Disco()

        ' When the join box is checked, the disk is loaded by date and driver instead of by id. A
        ' date of Date.MinValue then leaves the empty Disco created above to be drawn.
        If Me.ckJoinDisk.Checked Then
            If dDate > Date.MinValue Then
                myDisk = DigitalData.CreateCommon.LoadDrawDisk(myApp.User, dDate, nIdXOF)
            End If
        Else
            myDisk = DigitalData.CreateCommon.LoadDrawDisk(myApp.User, pIdDisk)
        End If

        ' Both the outer and inner background take the given color, so the disc blends into the
        ' form when BackColor is passed.
        myDrawObject.ColorBackground = graphicColor
        myDrawObject.ColorBackgroundCercleInt = graphicColor
        myDrawObject.ViewDetailedHours = False
        myDrawObject.ViewSumatoryHours = False
        myDrawObject.Disco = myDisk

        ' setting colours

        myDrawObject.ColorActivityDriver = My.Settings.Color_Drive
        myDrawObject.ColorActivityDispone = My.Settings.Color_Available
        myDrawObject.ColorActivityPause = My.Settings.Color_Pause
        myDrawObject.ColorActivityWork = My.Settings.Color_Work
        myDrawObject.ColorActivityUnknown = My.Settings.Color_Unknown

        Try
            ' On success the caller owns the bitmap. On a drawing failure the bitmap is disposed
            ' and Nothing is returned, and the Graphics is disposed in either case.
            myDrawObject.Draw(0, 0, mySize, mySize)
            Return myBitmap
        Catch ex As Exception
            ' Drawing exception returns no image
            myBitmap.Dispose()
            Return Nothing
        Finally
            myGraphics.Dispose()
        End Try

    End Function

End Class
