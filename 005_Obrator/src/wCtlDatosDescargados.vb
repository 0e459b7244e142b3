' Builds a Gantt chart of data coverage and download dates for the active drivers (Xofer) or
' vehicles of a fleet, one page of entries at a time. LoadData fills and sorts the shared
' DatosDescarga list, ViewData draws one page of it into the supplied chart, and SerieHotTracked
' turns the hovered point into a coloured tooltip through ShowToolTip. LoadData must run before
' ViewData or GetName, because the collections are Nothing until then. The chart must use a
' GanttDiagram and have at least three series, where indices 0, 1 and 2 hold ConDatos, SinDatos
' and Descarga. Option Compare Text makes every string "=" here, including the series-name checks,
' case-insensitive.
Option Compare Text

Imports DevExpress.XtraCharts
Imports DigitalData
Imports DigitalData.Dictionary
Imports DigitalData.Dominio
Imports DigitalData.Reports
Imports DigitalTacho.Dictionary

Public Class wCtlDatosDescargados

    ''' <summary>
    ''' ViewData takes one of these values; any other value resets the view to the first page.
    ''' </summary>
    Enum ePage
        PageFirst
        PagePrevious
        PageNext
    End Enum

    ''' <summary>
    ''' Entries per chart page. PageNext uses it to find the last page, and ViewData uses it to find
    ''' the slice bounds.
    ''' </summary>
    Private Const REGISTROS_VISIBLES As Integer = 25
    Private m_user As UserInfo
    ''' <summary>
    ''' Stays Nothing until LoadData runs, and GetName walks these collections.
    ''' </summary>
    Private m_xoferCol As XoferCollection = Nothing
    Private m_vehCol As VehicleCollection = Nothing
    ''' <summary>
    ''' Filled by LoadData and read by ViewData. GraphDataSource hands out this same list instance,
    ''' not a copy.
    ''' </summary>
    Private m_graphDataSource As New List(Of DatosDescarga)
    ''' <summary>
    ''' Zero-based page index, which is kept between ViewData calls.
    ''' </summary>
    Private m_pageIdx As Integer = 0
    Private m_grafico As ChartControl
    Private WithEvents mToolTipController As New DevExpress.Utils.ToolTipController()
    ''' <summary>
    ''' Set by LoadData. ViewData uses these dates as the value-axis range.
    ''' </summary>
    Private m_beginDate, m_endDate As Date

    Public ReadOnly Property GraphDataSource() As List(Of DatosDescarga)
        Get
            Return m_graphDataSource
        End Get
    End Property

    Public Property User() As DigitalData.UserInfo
        Get
            Return m_user
        End Get
        Set(ByVal Value As DigitalData.UserInfo)
            m_user = Value
        End Set
    End Property

    Public Sub New(ByVal user As DigitalData.UserInfo, ByVal graf As ChartControl)
        m_user = user
        m_grafico = graf
        InitializeToolTipController()
    End Sub

    Private Sub InitializeToolTipController()
        mToolTipController.Appearance.BackColor = Color.LightYellow
        mToolTipController.Appearance.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        mToolTipController.Appearance.Options.UseBackColor = True
        mToolTipController.Appearance.Options.UseFont = True
        '
        mToolTipController.InitialDelay = 1
        mToolTipController.ReshowDelay = 5000
        mToolTipController.Rounded = True
    End Sub

    ''' <summary>
    ''' Does a linear search for the first item with a matching Id and returns its LargeName or
    ''' Matricula. It returns String.Empty when no item matches, which LoadData treats as "skip this
    ''' id".
    ''' </summary>
    Private Function GetName(ByVal id As Integer, ByVal typeFile As eTypeDV) As String
        Select Case typeFile
            Case eTypeDV.Xofer
                For k As Integer = 0 To m_xoferCol.Count - 1
                    Dim obj As DigitalData.Reports.Xofer = CType(m_xoferCol.Item(k), DigitalData.Reports.Xofer)
                    If obj.Id = id Then
                        Return obj.LargeName
                    End If
                Next

            Case eTypeDV.Vehicle
                For k As Integer = 0 To m_vehCol.Count - 1
                    Dim obj As DigitalData.Dominio.Vehiculo = CType(m_vehCol.Item(k), DigitalData.Dominio.Vehiculo)
                    If obj.Id = id Then
                        Return obj.Matricula
                    End If
                Next
        End Select

        Return String.Empty
    End Function

    Public Sub LoadData(ByVal dateBegin As Date, ByVal dateEnd As Date, ByVal _flota As Dominio.Flota, ByVal tipoDatos As eTypeDV)

        m_beginDate = dateBegin
        m_endDate = dateEnd

        m_xoferCol = XoferCollection.DoRead(m_user, eActualSituation.On, _flota, True)
        m_vehCol = VehicleCollection.DoRead(m_user, eActualSituation.On, _flota, DigitalData.Dominio.Vehiculo.eVehicleType.ConDigitalTacho, True, True)

        Dim filesWD As List(Of DataFile) = DataFile.RetrieveFilesWithData(m_user, m_beginDate, m_endDate, tipoDatos)

        ' Sorting puts all files of one IdXofVeh next to each other. The loop below depends on
        ' this, because it only opens a new entry when the id changes, so an unsorted list would
        ' give one id several entries.
        Dim comp As New Comparison(Of DataFile)(AddressOf DataFile.Compare.ByXofVehId_InfoDate)
        filesWD.Sort(comp)

        Dim cont As Integer = 0
        ' The value -1 forces the first file to open a new entry.
        Dim preXofVehId As Integer = -1
        Dim preName As String = String.Empty

        m_graphDataSource.Clear()

        For Each file As DataFile In filesWD
            If file.IdXofVeh <> preXofVehId Then
                preName = GetName(file.IdXofVeh, file.TypeDV)

                ' An unknown id leaves preXofVehId unchanged. Every later file with that id
                ' repeats the lookup and is skipped as well, so its periods never attach to the
                ' previous entry.
                If preName = String.Empty Then Continue For

                m_graphDataSource.Add(New DatosDescarga(file.IdXofVeh, preName, m_beginDate, m_endDate))
                preXofVehId = file.IdXofVeh
            End If

            ' Because of the sort, the last entry always belongs to the current file's id.
            m_graphDataSource.Item(m_graphDataSource.Count - 1).AddPeriodo(file.InfoFromDate, file.InfoToDate)
            m_graphDataSource.Item(m_graphDataSource.Count - 1).AddDescarga(file.TransferFileDate)
        Next file

        'AGREGO AQUELLOS ELEMENTOS DE LA FLOTA QUE NO TIENEN DESCARGAS
        If tipoDatos = eTypeDV.Xofer Then

            ' Adds fleet members that have no files, so they still get a chart row. Find with
            ' ByIdXofVeh stops duplicates. For example, with fleet ids 3, 5 and 8 and files only
            ' for 5, entry 5 is built from files and entries 3 and 8 are appended empty.
            For Each xof As DigitalData.Reports.Xofer In m_xoferCol
                Dim pX As DatosDescarga = New DatosDescarga(xof.Id, GetName(xof.Id, eTypeDV.Xofer), m_beginDate, m_endDate)
                Dim cX As New DatosDescarga.Compare(pX)

                If m_graphDataSource.Find(AddressOf cX.ByIdXofVeh) Is Nothing Then
                    m_graphDataSource.Add(pX)
                End If
            Next
        Else
            For Each veh As DigitalData.Dominio.Vehiculo In m_vehCol
                Dim pV As DatosDescarga = New DatosDescarga(veh.Id, GetName(veh.Id, eTypeDV.Vehicle), m_beginDate, m_endDate)
                Dim cV As New DatosDescarga.Compare(pV)

                If m_graphDataSource.Find(AddressOf cV.ByIdXofVeh) Is Nothing Then
                    m_graphDataSource.Add(pV)
                End If
            Next
        End If

        'Completo los datos de cada vehiculo
        For i As Integer = 0 To m_graphDataSource.Count - 1
            ' Runs only after all periods and downloads have been added to every entry, including
            ' the empty ones.
            m_graphDataSource.Item(i).CompletarDatos()
        Next

        ' Paging follows this ByName order, not the id order used while building.
        Dim comp1 As New Comparison(Of DatosDescarga)(AddressOf DatosDescarga.Compare.ByName)
        m_graphDataSource.Sort(comp1)
    End Sub

    Private Sub PageNext()
        ' This gives the last valid page index. With 60 entries, Ceiling(2.4) = 3, so the index is
        ' 2. With an empty list the result is -1, and the Max below clamps it to 0.
        Dim cantidadPaginas As Integer = CInt(Math.Ceiling(m_graphDataSource.Count / REGISTROS_VISIBLES)) - 1

        m_pageIdx = Math.Max(Math.Min(m_pageIdx + 1, cantidadPaginas), 0)
    End Sub

    Private Sub PagePrevious()
        ' Clamps at the first page. It has no upper check, because PageNext already keeps the
        ' index in range.
        m_pageIdx = Math.Max(m_pageIdx - 1, 0)
    End Sub

    Public Sub ViewData(ByVal pageDirection As ePage)

        Dim myPtValues() As Date = Nothing
        Dim myPoint As SeriesPoint

        Try
            Select Case pageDirection
                Case ePage.PageFirst
                    m_pageIdx = 0
                Case ePage.PageNext
                    PageNext()
                Case ePage.PagePrevious
                    PagePrevious()
                Case Else
                    m_pageIdx = 0
            End Select

            myPtValues = Nothing
            Dim posIni, posFin As Integer

            posIni = m_pageIdx * REGISTROS_VISIBLES
            ' posFin is inclusive. On page 2 with 60 entries, posIni = 50 and posFin = Min(75, 60)
            ' - 1 = 59. With an empty list the loop runs from 0 to -1 and draws nothing.
            posFin = Math.Min((m_pageIdx + 1) * REGISTROS_VISIBLES, Me.GraphDataSource.Count) - 1

            m_grafico.SuspendLayout()

            m_grafico.Series(0).Points.Clear()
            m_grafico.Series(1).Points.Clear()
            m_grafico.Series(2).Points.Clear()

            Dim d As GanttDiagram = CType(m_grafico.Diagram, GanttDiagram)
            ' Widening the range first means that setting MinValue to m_beginDate never happens
            ' while an older, lower MaxValue is still in place.
            d.AxisY.Range.MinValue = New Date(1900, 1, 1, 0, 0, 0)
            d.AxisY.Range.MaxValue = New Date(2100, 12, 31, 0, 0, 0)

            d.AxisY.Range.MinValue = m_beginDate
            d.AxisY.Range.MaxValue = m_endDate

            For i As Integer = posIni To posFin
                Dim item As DatosDescarga = Me.GraphDataSource(i)

                Dim ii As Integer
                For ii = 0 To item.Periodos.Count - 1
                    ' Entries with a blank name add no period bars, but their downloads are still
                    ' added below.
                    If item.NameXofVeh.Trim = "" Then Continue For
                    ' A Gantt point takes two dates: the start and the end of the bar.
                    myPtValues = New Date(1) {}
                    myPtValues(0) = item.Periodos(ii).BeginDate
                    myPtValues(1) = item.Periodos(ii).EndDate
                    myPoint = New SeriesPoint(item.NameXofVeh, myPtValues)
                    ' ConDatos periods go to series 0. Every other Serie value goes to series 1.
                    If item.Periodos(ii).Serie = DatosDescarga.eSerie.ConDatos Then
                        m_grafico.Series(0).Points.Add(myPoint)
                    Else
                        m_grafico.Series(1).Points.Add(myPoint)
                    End If
                Next

                ' Each download is drawn as a two-day bar centred on midnight of its date. For
                ' example, a download at 14:30 on 10 March spans 9 March 00:00 to 11 March 00:00.
                For Each fec As Date In item.Descargas
                    Dim tmp As Date = fec.Date
                    myPtValues = New Date(1) {}
                    myPtValues(0) = tmp.AddDays(-1)
                    myPtValues(1) = tmp.AddDays(1)
                    myPoint = New SeriesPoint(item.NameXofVeh, myPtValues)
                    m_grafico.Series(2).Points.Add(myPoint)
                Next
            Next

            m_grafico.ResumeLayout()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Finds the series by comparing the hit object's text with each series name. A hit on anything
    ''' else hides the hint.
    ''' </summary>
    Public Sub SerieHotTracked(ByVal hitInfo As DevExpress.XtraCharts.ChartHitInfo)
        Dim currentSerie As DatosDescarga.eSerie
        Dim fechaInicial, fechaFinal As Date

        Dim serieName As String = hitInfo.HitObject.ToString
        If serieName = m_grafico.Series(0).Name Then
            currentSerie = DatosDescarga.eSerie.ConDatos
        ElseIf serieName = m_grafico.Series(1).Name Then
            currentSerie = DatosDescarga.eSerie.SinDatos
        ElseIf serieName = m_grafico.Series(2).Name Then
            currentSerie = DatosDescarga.eSerie.Descarga
        Else
            currentSerie = DatosDescarga.eSerie.UNDEFINED
        End If

        If currentSerie <> DatosDescarga.eSerie.UNDEFINED Then
            Try
                ' Reads the bar's two dates. If reading them or showing the hint throws, no hint
                ' is shown.
                fechaInicial = hitInfo.SeriesPoint.DateTimeValues(0)
                fechaFinal = hitInfo.SeriesPoint.DateTimeValues(1)
                ShowToolTip(currentSerie, fechaInicial, fechaFinal)
            Catch ex As Exception
            End Try
        Else
            mToolTipController.HideHint()
        End If
    End Sub

    Private Sub ShowToolTip(ByVal serie As DatosDescarga.eSerie, ByVal fechaInicial As Date, ByVal fechaFinal As Date)

        Dim args As DevExpress.Utils.ToolTipControllerShowEventArgs = mToolTipController.CreateShowArgs()
        args.SelectedControl = m_grafico
        args.ToolTipType = DevExpress.Utils.ToolTipType.Default
        args.Title = String.Empty

        Select Case serie
            Case DatosDescarga.eSerie.ConDatos
                ' These colours are set on the shared controller, so they stay in place until the
                ' next hint sets them again.
                mToolTipController.Appearance.BackColor = Color.LightYellow
                mToolTipController.Appearance.ForeColor = Color.Black
                args.IconType = DevExpress.Utils.ToolTipIconType.Hand
                args.ToolTip = String.Format(My.Resources.resDatosDescargados.ConDatos, fechaInicial.ToString("d"), fechaFinal.ToString("d"))
            Case DatosDescarga.eSerie.SinDatos
                mToolTipController.Appearance.BackColor = Color.FromKnownColor(KnownColor.Firebrick)
                mToolTipController.Appearance.ForeColor = Color.FromKnownColor(KnownColor.WhiteSmoke)
                args.IconType = DevExpress.Utils.ToolTipIconType.Error
                args.ToolTip = String.Format(My.Resources.resDatosDescargados.SinDatos, fechaInicial.ToString("d"), fechaFinal.ToString("d"))
            Case DatosDescarga.eSerie.Descarga
                mToolTipController.Appearance.BackColor = Color.Gold
                mToolTipController.Appearance.ForeColor = Color.Black
                args.IconType = DevExpress.Utils.ToolTipIconType.Hand
                ' AddDays(1) turns the bar start back into the download date that ViewData used to
                ' centre the bar.
                args.ToolTip = String.Format(My.Resources.resDatosDescargados.Descarga, fechaInicial.AddDays(1).ToString("d"))
        End Select

        mToolTipController.ShowHint(args)
    End Sub

End Class
