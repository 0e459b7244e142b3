' Validates the driver, external-code and date inputs, loads tachograph data for each selected
' driver and turns it into one of three infringement reports, or, through GetHorasTrabajoEfectivo,
' into per-day effective work periods. ValidateAndShow clears the errors, runs ValidateAll, and
' only if no control has an error calls ShowReport. ShowReport fills five lists through
' Retrieve_Data, and the three report builders read those lists by the same index i, so position i
' in every list must belong to the same driver. Each report builder creates a GestorInfracciones
' per driver, optionally filters the result, and hands it to a report adapter or manager. The
' nested IntentNovaSetmana class copies one driver's data, appends a fictitious week of rest and
' re-runs the analysis to see whether new weekly-rest infringements appear. Option Compare Text
' makes every string comparison in this file case-insensitive.
Option Compare Text

Imports Obrator.Contoller
Imports Obrator.Filtros

Imports Obrator.ReportesTGD
Imports DigitalRules
Imports DigitalTacho
Imports DigitalTacho.Dictionary
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DigitalData.Reports
Imports DigitalTacho.FileTGD.Dictionary
Public Class wCtlViewInfraccionesDetalladas
    Inherits ctlViewInfraccionesDetalladas


    ''' <summary>
    ''' Holds one error message per validated control. ValidateAndShow clears it before each run and
    ''' reads HasErrors afterwards to choose between showing the report and focusing the first
    ''' control that has an error.
    ''' </summary>
    Private myErrorProvider As New DXErrorProvider

    ''' <summary>
    ''' Signature of the parameterless checks passed to Validate. A check reports failure only by
    ''' throwing; returning normally counts as success.
    ''' </summary>
    Public Delegate Sub FuncionDelegada()
    ''' <summary>
    ''' The four control fields stay Nothing until SetValidationControls is called. The Validate_*
    ''' methods read them, so that call has to come first.
    ''' </summary>
    Private ctlXofer As DevExpress.XtraEditors.BaseControl
    Private ctlFechaInicio As DevExpress.XtraEditors.BaseControl
    Private ctlFechaFin As DevExpress.XtraEditors.BaseControl
    Private m_ctlExternalCode As DevExpress.XtraEditors.BaseControl

    Public Sub New(ByVal user As DigitalData.UserInfo)
        MyBase.New(user)
    End Sub

    ''' <summary>
    ''' The second argument is the negation of the VerSoloConductoresEmpresa setting, so when that
    ''' setting is True the combo is filled with the flag set to False.
    ''' </summary>
    Public Sub FillComboXofers(ByVal _control As DevExpress.XtraEditors.ImageComboBoxEdit)
        Xofer.FillComboName(_control, Not My.Settings.VerSoloConductoresEmpresa)
    End Sub
    ''' <summary>
    ''' Same as the overload above, but the fleet is passed on to Xofer.FillComboName along with the
    ''' negated setting.
    ''' </summary>
    Public Sub FillComboXofers(ByVal _control As DevExpress.XtraEditors.ImageComboBoxEdit, ByVal _flota As DigitalData.Dominio.Flota)
        Xofer.FillComboName(_control, _flota, Not My.Settings.VerSoloConductoresEmpresa)
    End Sub

    Public Sub FillComboFlota(ByVal _control As DevExpress.XtraEditors.ImageComboBoxEdit)
        UI.Flota.Fill(_control, True, True, True)
    End Sub

    ''' <summary>
    ''' Registers the controls that the validators mark with errors. Validate_ExternalCode casts the
    ''' driver control to ImageComboBoxEdit with DirectCast, so the control passed here as the
    ''' driver must be of that type or the cast throws.
    ''' </summary>
    Public Sub SetValidationControls(ByVal xofer As DevExpress.XtraEditors.BaseControl, ByVal _ExternalCode As DevExpress.XtraEditors.BaseControl, ByVal fechaInicio As DevExpress.XtraEditors.BaseControl, ByVal fechaFin As DevExpress.XtraEditors.BaseControl)
        ctlXofer = xofer
        ctlFechaInicio = fechaInicio
        ctlFechaFin = fechaFin
        m_ctlExternalCode = _ExternalCode
    End Sub

    ''' <summary>
    ''' Runs one check and then updates every control in args. On success each control's error is
    ''' cleared with String.Empty; on any exception the exception message is set on each control
    ''' instead, and the exception does not escape. For example, a date check that throws sets the
    ''' same message on both date editors. When args is Nothing the check still runs, but no control
    ''' is touched.
    ''' </summary>
    Private Sub Validate(ByVal fun As FuncionDelegada, ByVal ParamArray args As DevExpress.XtraEditors.BaseControl())
        Try
            fun()
            If Not args Is Nothing Then
                For i As Integer = 0 To args.Length - 1
                    myErrorProvider.SetError(args(i), String.Empty)
                Next
            End If
        Catch ex As Exception
            If Not args Is Nothing Then
                For i As Integer = 0 To args.Length - 1
                    myErrorProvider.SetError(args(i), ex.Message)
                Next
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Marks only the driver control; the check itself is Validator.ValidateConductor.
    ''' </summary>
    Public Sub Validate_Xofer()
        Me.Validate(AddressOf Validator.ValidateConductor _
                , Me.ctlXofer)
    End Sub
    ''' <summary>
    ''' Both date editors get the same result, because a date-range error concerns the pair.
    ''' </summary>
    Public Sub Validate_Fechas()
        Me.Validate(AddressOf Validator.ValidateFechas _
                , Me.ctlFechaInicio, Me.ctlFechaFin)
    End Sub


    ''' <summary>
    ''' Throws when a driver is selected (EditValue converted by CInt is above 0) and the
    ''' external-code box also holds non-blank text, so the two ways of choosing a driver cannot be
    ''' used together. CInt of a Nothing EditValue gives 0, so an empty combo passes. This check is
    ''' not wrapped by Validate, so its exception reaches the caller of ValidateAll instead of
    ''' ending up in the error provider.
    ''' </summary>
    Public Sub Validate_ExternalCode()
        If Not Me.ctlXofer Is Nothing AndAlso _
            CInt(DirectCast(Me.ctlXofer, DevExpress.XtraEditors.ImageComboBoxEdit).EditValue) > 0 Then
            If Me.m_ctlExternalCode.Text.Trim.Length > 0 Then
                Throw New ApplicationException(My.Resources.mensajesValidacion.conductoroExternalCode)
            End If

        End If
    End Sub

    ''' <summary>
    ''' The order matters: if Validate_ExternalCode throws, the driver and date checks never run and
    ''' no error marks are set by them.
    ''' </summary>
    Private Sub ValidateAll()
        Validate_ExternalCode()
        Validate_Xofer()
        Validate_Fechas()
    End Sub

    ''' <summary>
    ''' Exceptions thrown by Validate_ExternalCode or by ShowReport (for example when no activities
    ''' are found) propagate to the caller. HasDataObjectChanged is reset only after a report has
    ''' been shown.
    ''' </summary>
    Public Sub ValidateAndShow()
        Me.myErrorProvider.ClearErrors()
        ValidateAll()
        If Not myErrorProvider.HasErrors Then
            ShowReport()
            Me.HasDataObjectChanged = False
        Else
            ' When HasErrors is True at least one control has an error, so index 0 exists.
            myErrorProvider.GetControlsWithError(0).Focus()
        End If

    End Sub

#Region " EjecutarReporte "

    ''' <summary>
    ''' A driver is analysed only if its activity collection exists and is not empty and its
    ''' out-of-scope period list exists; an empty out-of-scope list is allowed. This test is
    ''' stricter than the skip condition used in the per-driver and detailed reports, which still
    ''' analyse a driver whose activity collection is Nothing.
    ''' </summary>
    Private Function CanAnalizeXofer(ByVal _actividades As List(Of TimeActivityCollection), ByVal _periodosFueraDeAmbito As List(Of List(Of SpecificConditionPeriod)), ByVal i As Integer) As Boolean
        If _actividades(i) Is Nothing Then Return False

        If _actividades(i).Count = 0 Then Return False

        If _periodosFueraDeAmbito(i) Is Nothing Then Return False

        Return True
    End Function

    ''' <summary>
    ''' Builds the summary grouped by severity. The argument lists are indexed in parallel with
    ''' _xofers. The progress bar has one step per driver plus one final step. Drivers that fail
    ''' CanAnalizeXofer add nothing to the adapter, and if no fleet was added at all an
    ''' ApplicationException is raised instead of a preview.
    ''' </summary>
    Private Sub ShowReport_ResumenInfraccionesPorGravedad(ByVal _xofers As List(Of DigitalData.Reports.Xofer), ByVal _actividades As List(Of TimeActivityCollection), ByVal _discos As List(Of DiscCollection), ByVal _periodosFueraDeAmbito As List(Of List(Of SpecificConditionPeriod)), ByVal _places As List(Of PlaceCollection))
        Dim adapter As AdapterToResumenInfraccionesPorGravedad.ItemReport
        Dim progres As New frmProgressBar(_xofers.Count + 1)
        progres.Show()
        Dim _gestorInfraccionesAux As List(Of Infraccion)
        Dim flota As DigitalData.Dominio.Flota
        Dim i As Integer

        ' The report range uses only the date part of the selected start and end, so the times in
        ' DataObject do not shorten the range.
        adapter = New AdapterToResumenInfraccionesPorGravedad.ItemReport(Me.DataObject.FechaInicio.Date, Me.DataObject.FechaFinal.Date)


        For i = 0 To _xofers.Count - 1

            progres.ChangeText(My.Resources.wCtlViewInfraccionesDetalladas.stepAnalizandoActividades + " " + _xofers(i).LargeName + " ...")
            progres.MoveToStep(i)

            If CanAnalizeXofer(_actividades, _periodosFueraDeAmbito, i) Then


                flota = _xofers(i).Flota
                ' The analysis reads its options from application settings (rest unification, the
                ' island flag, the company country) together with the driver's out-of-scope
                ' periods and places. The resulting list is then narrowed by the category and type
                ' filters in pFiltrarInfraccions.
                _gestorInfraccionesAux = New GestorInfracciones(_actividades(i), _discos(i), My.Settings.UnificarDescansos, My.Settings.IslaNoSuperior2300M2, DigitalTacho.FileTGD.Country.GetCountry(My.Settings.CountryCodeCompany), _periodosFueraDeAmbito(i), _places(i), eBaremoSancionador.DEFAULT_ReglamentoCEE, Me.m_validator.FechaMaxima).getInfracciones()
                _gestorInfraccionesAux = pFiltrarInfraccions(_gestorInfraccionesAux)

                ' Each driver is added under the fleet it belongs to. The adapter's Flotas count
                ' is what the empty check below relies on.
                adapter.Add(flota, _xofers(i), _gestorInfraccionesAux)
            End If
        Next

        progres.ChangeText(My.Resources.wCtlViewInfraccionesDetalladas.stepVisualizandoDatos + " ...")
        ' Moves to the last step just before closing, so the bar is full while the preview is
        ' being prepared.
        progres.MoveToStep(_xofers.Count + 1)
        progres.Close()

        ' An ApplicationException carrying a resource message goes up through ShowReport to
        ' ValidateAndShow's caller.
        If adapter.Flotas.Count = 0 Then
            Throw New ApplicationException(My.Resources.infraccionesDetalladas.SinActividades)
        Else
            DigitalReports.factoryReport.getReport(adapter).DisplayPreview()
        End If


    End Sub

    ''' <summary>
    ''' A filter list that is Nothing or empty means no filtering, so every type passes. Otherwise
    ''' the method is a plain membership test, e.g. a list holding DescansoDiario and
    ''' ConduccionSemanal accepts ConduccionSemanal and rejects DescansoSemanal.
    ''' </summary>
    Private Shared Function pHasFiltroTipoInfraccion(ByVal _TiposInfraccionFiltro As List(Of Filtros.InfraccionesDetalladas.eTipoPeriodoActividad), ByVal _TipoInfraccionFiltro As Filtros.InfraccionesDetalladas.eTipoPeriodoActividad) As Boolean


        If _TiposInfraccionFiltro Is Nothing Then Return True
        If _TiposInfraccionFiltro.Count = 0 Then Return True

        For Each TipoInfraccionFiltro As Filtros.InfraccionesDetalladas.eTipoPeriodoActividad In _TiposInfraccionFiltro
            If TipoInfraccionFiltro = _TipoInfraccionFiltro Then Return True
        Next

        Return False
    End Function
    ''' <summary>
    ''' Same rule for categories: Nothing or empty accepts everything; otherwise the category must
    ''' appear in the list.
    ''' </summary>
    Private Shared Function pHasFiltroCategoriaInfraccion(ByVal _CategoriasInfraccionFiltro As List(Of Infraccion.CategoriaInfraccion), ByVal _CategoriaInfraccionFiltro As Infraccion.CategoriaInfraccion) As Boolean


        If _CategoriasInfraccionFiltro Is Nothing Then Return True
        If _CategoriasInfraccionFiltro.Count = 0 Then Return True

        For Each CategoriaInfraccionFiltro As Infraccion.CategoriaInfraccion In _CategoriasInfraccionFiltro
            If CategoriaInfraccionFiltro = _CategoriaInfraccionFiltro Then Return True
        Next

        Return False
    End Function

    ''' <summary>
    ''' Maps the rules-engine activity type of an infringement onto the coarser filter enum and
    ''' tests it. Several source types fall into one filter value: daytime and night driving both
    ''' count as ConduccionDiaria, and the four fractioned and reduced daily-rest variants all count
    ''' as DescansoDiario. Example: with a filter holding only DescansoSemanal, an infringement
    ''' whose TipoPeriodo is ConduccionNocturna is checked as ConduccionDiaria, is not found, and
    ''' returns False. Any TipoPeriodo not listed in the Select Case falls through and returns True.
    ''' </summary>
    Private Shared Function EqualTipoInfraccion(ByVal _Infraccion As Infraccion, ByVal _TiposInfraccioFiltro As List(Of Filtros.InfraccionesDetalladas.eTipoPeriodoActividad)) As Boolean
        If _TiposInfraccioFiltro Is Nothing Then Return True
        If _TiposInfraccioFiltro.Count = 0 Then Return True

        Select Case _Infraccion.TipoPeriodo
            Case DigitalRules.Util.TipoActividad.ActividadDesconocida
                If Not pHasFiltroTipoInfraccion(_TiposInfraccioFiltro, Filtros.InfraccionesDetalladas.eTipoPeriodoActividad.ActividadDesconocida) Then Return False
            Case DigitalRules.Util.TipoActividad.ConduccionBisemanal
                If Not pHasFiltroTipoInfraccion(_TiposInfraccioFiltro, Filtros.InfraccionesDetalladas.eTipoPeriodoActividad.ConduccionBisemanal) Then Return False
            Case DigitalRules.Util.TipoActividad.ConduccionDiurna, DigitalRules.Util.TipoActividad.ConduccionNocturna
                If Not pHasFiltroTipoInfraccion(_TiposInfraccioFiltro, Filtros.InfraccionesDetalladas.eTipoPeriodoActividad.ConduccionDiaria) Then Return False
            Case DigitalRules.Util.TipoActividad.ConduccionIninterrumpida
                If Not pHasFiltroTipoInfraccion(_TiposInfraccioFiltro, Filtros.InfraccionesDetalladas.eTipoPeriodoActividad.ConduccionIninterrumpida) Then Return False
            Case DigitalRules.Util.TipoActividad.ConduccionSemanal
                If Not pHasFiltroTipoInfraccion(_TiposInfraccioFiltro, Filtros.InfraccionesDetalladas.eTipoPeriodoActividad.ConduccionSemanal) Then Return False
            Case DigitalRules.Util.TipoActividad.DescansoDiarioFractionadoDiurno, DigitalRules.Util.TipoActividad.DescansoDiarioFractionadoNocturno, DigitalRules.Util.TipoActividad.DescansoDiarioReducidoDiurno, DigitalRules.Util.TipoActividad.DescansoDiarioReducidoNocturno
                If Not pHasFiltroTipoInfraccion(_TiposInfraccioFiltro, Filtros.InfraccionesDetalladas.eTipoPeriodoActividad.DescansoDiario) Then Return False
            Case DigitalRules.Util.TipoActividad.DescansoSemanalCompleto, DigitalRules.Util.TipoActividad.DescansoSemanalReducido
                If Not pHasFiltroTipoInfraccion(_TiposInfraccioFiltro, Filtros.InfraccionesDetalladas.eTipoPeriodoActividad.DescansoSemanal) Then Return False
            ' Under InvalidActivity only the two missing start-of-day and end-of-day annotation
            ' types are checked against the filter; any other infringement type under
            ' InvalidActivity passes.
            Case DigitalRules.Util.TipoActividad.InvalidActivity
                If _Infraccion.Tipo = Infraccion.TipoInfraccion.FaltaAnotacionInicioDeJornada Then
                    If Not pHasFiltroTipoInfraccion(_TiposInfraccioFiltro, Filtros.InfraccionesDetalladas.eTipoPeriodoActividad.AusensiaAnotacionInicioJornada) Then Return False
                End If
                If _Infraccion.Tipo = Infraccion.TipoInfraccion.FaltaAnotacionFinalDeJornada Then
                    If Not pHasFiltroTipoInfraccion(_TiposInfraccioFiltro, Filtros.InfraccionesDetalladas.eTipoPeriodoActividad.AusensiaAnotacionFinalJornada) Then Return False
                End If
        End Select

        Return True
    End Function
    ''' <summary>
    ''' When both the category filter and the period-type filter are Nothing or empty, the same list
    ''' instance is returned unchanged. Otherwise a new list keeps only the infringements that pass
    ''' both tests, in their original order. If just one filter is set, the other still passes
    ''' everything, because its helper returns True for an empty list.
    ''' </summary>
    Private Function pFiltrarInfraccions(ByVal _Infracciones As List(Of Infraccion)) As List(Of Infraccion)
        If Me.CategoriasInfraccion Is Nothing OrElse Me.CategoriasInfraccion.Count = 0 Then
            If Me.TiposPeriodoInfraccion Is Nothing OrElse Me.TiposPeriodoInfraccion.Count = 0 Then
                Return _Infracciones
            End If
        End If

        Dim InfraccionesFiltered As New List(Of Infraccion)
        For Each Infraccion As Infraccion In _Infracciones
            If Not pHasFiltroCategoriaInfraccion(Me.CategoriasInfraccion, Infraccion.Categoria) Then
                Continue For
            End If
            If Not EqualTipoInfraccion(Infraccion, Me.TiposPeriodoInfraccion) Then Continue For

            InfraccionesFiltered.Add(Infraccion)
        Next

        Return InfraccionesFiltered
    End Function
    ''' <summary>
    ''' Builds the summary ordered by driver, with an optional page break per driver passed to the
    ''' adapter. The flow mirrors the severity summary, but which drivers are skipped is decided by
    ''' a different test.
    ''' </summary>
    Private Sub ShowReport_ResumenInfraccionesPorConductor(ByVal xofers As List(Of DigitalData.Reports.Xofer), ByVal actividades As List(Of TimeActivityCollection), ByVal discs As List(Of DiscCollection), ByVal periodosFueraDeAmbito As List(Of List(Of SpecificConditionPeriod)), ByVal _Places As List(Of PlaceCollection), ByVal _saltoDePaginaPorConductor As Boolean)
        Dim adapter As AdapterToResumenInfraccionesPorConductor.ItemReport
        Dim progres As New frmProgressBar(xofers.Count + 1)
        progres.Show()
        Dim _gestorInfraccionesAux As List(Of Infraccion)
        Dim flota As DigitalData.Dominio.Flota
        Dim i As Integer

        adapter = New AdapterToResumenInfraccionesPorConductor.ItemReport(Me.DataObject.FechaInicio.Date, Me.DataObject.FechaFinal.Date, _saltoDePaginaPorConductor)


        For i = 0 To xofers.Count - 1

            progres.ChangeText(My.Resources.wCtlViewInfraccionesDetalladas.stepAnalizandoActividades + " " + xofers(i).LargeName + " ...")
            progres.MoveToStep(i)

            ' The empty Then branch is the skip case. A driver is skipped only when its activity
            ' collection exists and is empty and it has no out-of-scope periods. A driver whose
            ' collection is Nothing, or who has out-of-scope periods but no activities, is still
            ' analysed.
            If Not actividades(i) Is Nothing AndAlso actividades(i).Count = 0 AndAlso (periodosFueraDeAmbito(i) Is Nothing OrElse periodosFueraDeAmbito(i).Count = 0) Then

            Else
                flota = xofers(i).Flota
                _gestorInfraccionesAux = New GestorInfracciones(actividades(i), discs(i), My.Settings.UnificarDescansos, My.Settings.IslaNoSuperior2300M2, DigitalTacho.FileTGD.Country.GetCountry(My.Settings.CountryCodeCompany), periodosFueraDeAmbito(i), _Places(i), eBaremoSancionador.DEFAULT_ReglamentoCEE, Me.m_validator.FechaMaxima).getInfracciones()
                _gestorInfraccionesAux = pFiltrarInfraccions(_gestorInfraccionesAux)
                adapter.Add(flota, xofers(i), _gestorInfraccionesAux)
            End If
        Next

        progres.ChangeText(My.Resources.wCtlViewInfraccionesDetalladas.stepVisualizandoDatos + " ...")
        progres.MoveToStep(xofers.Count + 1)
        progres.Close()

        If adapter.Flotas.Count = 0 Then
            Throw New ApplicationException(My.Resources.infraccionesDetalladas.SinActividades)
        Else
            DigitalReports.factoryReport.getReport(adapter).DisplayPreview()
        End If


    End Sub

    ''' <summary>
    ''' Produces working copies for IntentNovaSetmana. Every disc is rebuilt from new Subdisc
    ''' objects carrying the same dates, nations, regions, kilometres and place flag, and every
    ''' place is rebuilt as a new Place, so later changes to the destination discs and places do not
    ''' reach the source collections. The destination disc and place collections are always new, and
    ''' stay empty when the source is Nothing. Activities are taken through getRange, either for the
    ''' whole range or only up to the latest subdisc end.
    ''' </summary>
    Private Shared Sub CloneDiscAndActivities(ByVal _SourceDisc As DiscCollection, ByVal _SourceActivities As TimeActivityCollection, ByVal _SourcePlaces As PlaceCollection, ByRef _DestDisc As DiscCollection, ByRef _DestActivities As TimeActivityCollection, ByRef _DestPlaces As PlaceCollection)
        Dim DiscConf As Disc
        ' Nothing for a DateTime is DateTime.MinValue. DateEndDisc ends up as the latest EndDate
        ' of any subdisc on any disc, and stays MinValue when there are no subdiscs.
        Dim DateEndDisc As DateTime = Nothing
        _DestDisc = New DiscCollection
        _DestPlaces = New PlaceCollection

        If Not _SourceDisc Is Nothing Then
            For i As Integer = 0 To _SourceDisc.Count - 1
                DiscConf = New Disc
                Dim OldSubDisc As Subdisc = Nothing

                For j As Integer = 0 To _SourceDisc(i).CountSubdiscos - 1
                    OldSubDisc = _SourceDisc(i).Item(j)
                    DiscConf.AddSubdisc(New Subdisc(OldSubDisc.BeginDate, OldSubDisc.BeginNation, OldSubDisc.BeginRegion, OldSubDisc.EndDate, OldSubDisc.EndNation, OldSubDisc.EndRegion, OldSubDisc.Kmsrecorridos, OldSubDisc.HasPlaces))
                    If OldSubDisc.EndDate > DateEndDisc Then DateEndDisc = OldSubDisc.EndDate
                Next

                _DestDisc.Add(DiscConf)
            Next
        End If

        If _SourceActivities Is Nothing Then
            _DestActivities = Nothing
        Else
            ' When the last activity is Desconocido, the activities are cut at the latest disc
            ' end, which leaves out the trailing unknown part that lies beyond the discs. With no
            ' subdiscs the range is MinValue to MinValue.
            If _SourceActivities.Count > 0 AndAlso _SourceActivities(_SourceActivities.Count - 1).Activity = eActivitatInfo.Desconocido Then

                _DestActivities = _SourceActivities.getRange(DateTime.MinValue, DateEndDisc)
            Else
                _DestActivities = _SourceActivities.getRange(DateTime.MinValue, DateTime.MaxValue)
            End If
        End If

        If Not _SourcePlaces Is Nothing Then
            For i As Integer = 0 To _SourcePlaces.Count - 1
                _DestPlaces.Add(New Place(_SourcePlaces.Items(i).Date, _SourcePlaces.Items(i).Kms, _SourcePlaces.Items(i).Type, _SourcePlaces.Items(i).Nation, _SourcePlaces.Items(i).Region, _SourcePlaces.Items(i).DateGNSS, _SourcePlaces.Items(i).Accuracy, _SourcePlaces.Items(i).Latitude, _SourcePlaces.Items(i).Longitude, _SourcePlaces.Items(i).IdFile, _SourcePlaces.Items(i).IdXof))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Builds the detailed report. One ItemInfraccionAdapter is made per analysed driver around its
    ''' GestorInfracciones. The category and type filters used by the two summaries are not applied
    ''' here. The progress bar has one step per driver plus two more, for building the report and
    ''' for display.
    ''' </summary>
    Private Sub ShowReport_InfraccionesDetalladas(ByVal xofers As List(Of DigitalData.Reports.Xofer), ByVal actividades As List(Of TimeActivityCollection), ByVal discs As List(Of DiscCollection), ByVal periodosFueraDeAmbito As List(Of List(Of SpecificConditionPeriod)), ByVal _Places As List(Of PlaceCollection))
        Dim manager As DigitalReports.ManagerRepInfracciones
        Dim progres As New frmProgressBar(xofers.Count + 2)
        progres.Show()
        Dim gestor As DigitalRules.GestorInfracciones
        Dim flota As DigitalData.Dominio.Flota
        Dim _CollGestor As New List(Of DigitalReports.ItemInfraccionAdapter)
        Dim i As Integer
        Dim iotemResum As DigitalReports.ItemInfraccionAdapter

        For i = 0 To xofers.Count - 1

            progres.ChangeText(My.Resources.wCtlViewInfraccionesDetalladas.stepAnalizandoActividades + " " + xofers(i).LargeName + " ...")
            progres.MoveToStep(i)

            ' Same skip test as the per-driver summary: only an existing but empty activity
            ' collection with no out-of-scope periods is skipped.
            If Not actividades(i) Is Nothing AndAlso actividades(i).Count = 0 AndAlso (periodosFueraDeAmbito(i) Is Nothing OrElse periodosFueraDeAmbito(i).Count = 0) Then

            Else
                flota = xofers(i).Flota

                gestor = New GestorInfracciones(actividades(i), discs(i), My.Settings.UnificarDescansos, My.Settings.IslaNoSuperior2300M2, DigitalTacho.FileTGD.Country.GetCountry(My.Settings.CountryCodeCompany), periodosFueraDeAmbito(i), _Places(i), eBaremoSancionador.DEFAULT_ReglamentoCEE, Me.m_validator.FechaMaxima)

                iotemResum = New DigitalReports.ItemInfraccionAdapter(xofers(i).Flota.Id, flota.Name, xofers(i).LargeName, xofers(i).ExternalCode, xofers(i).CardNumber14, gestor)
                ' A driver with an empty infringement summary is still listed unless
                ' NoShowReportInfraccionsEmpty is True.
                If (iotemResum.ResumenDeInfracciones.Count > 0) OrElse (Not My.Settings.NoShowReportInfraccionsEmpty) Then
                    _CollGestor.Add(iotemResum)
                End If

            End If
        Next

        progres.ChangeText(My.Resources.wCtlViewInfraccionesDetalladas.stepGenerandoInforme + " ...")
        progres.MoveToStep(xofers.Count + 1)
        ' Whether activity detail and infringement detail sections are included comes from the two
        ' Retrieve_Detalle* flags. The setting colours for available, driving, pause and work time
        ' are passed to the manager.
        manager = New DigitalReports.ManagerRepInfracciones(Retrieve_DetalleActividades(), Retrieve_DetalleInfracciones(), My.Settings.UnificarDescansos, Me.DataObject.FechaInicio.Date, Me.DataObject.FechaFinal.Date, _
                                                            _CollGestor, _
                                                            My.Settings.Color_Available, _
                                                            My.Settings.Color_Drive, _
                                                            My.Settings.Color_Pause, _
                                                            My.Settings.Color_Work, _
                                                            My.Settings.NoShowReportInfraccionsEmpty)
        progres.ChangeText(My.Resources.wCtlViewInfraccionesDetalladas.stepVisualizandoDatos + " ...")
        progres.MoveToStep(xofers.Count + 2)
        progres.Close()

        ' With NoShowReportInfraccionsEmpty False every analysed driver is added, so this
        ' exception is raised only when no driver was analysed, or when the setting removed all of
        ' them.
        If _CollGestor.Count = 0 Then
            Throw New ApplicationException("No existen infracciones")
        Else
            DigitalReports.Util.PreviewReport(manager.GetReport)
        End If


    End Sub

    ''' <summary>
    ''' Appends each activity of _Periode to the end of _NewPeriode, in order. The first activity
    ''' goes through addFirst when the destination is empty, the rest through Add. Nothing for
    ''' either period, or for the source activities, leaves the destination untouched. The ByRef
    ''' parameter is never reassigned, so only the existing period object is changed.
    ''' </summary>
    Private Shared Sub pAfegirActivitats(ByRef _NewPeriode As Periodo, ByVal _Periode As Periodo)
        If _NewPeriode Is Nothing Then Exit Sub
        If _Periode Is Nothing Then Exit Sub
        If _Periode.Actividades Is Nothing Then Exit Sub
        For nAct As Integer = 0 To _Periode.Actividades().Count - 1
            If _NewPeriode.Actividades.Count = 0 Then
                _NewPeriode.Actividades.addFirst(_Periode.Actividades(nAct))
            Else
                _NewPeriode.Actividades.Add(_Periode.Actividades(nAct))
            End If
        Next

    End Sub


    ''' <summary>
    ''' Convenience overload that forwards every argument and passes False for _HoraLocal.
    ''' </summary>
    Public Function GetHorasTrabajoEfectivo(ByVal _DataInici As DateTime, ByVal _DataFinal As DateTime, ByVal xofers As List(Of DigitalData.Reports.Xofer), ByVal actividades As List(Of TimeActivityCollection), ByVal discs As List(Of DiscCollection), ByVal periodosFueraDeAmbito As List(Of List(Of SpecificConditionPeriod)), ByVal _Places As List(Of PlaceCollection), ByVal _UnificarPeriodesMateixDia As Boolean, _
                                            ByVal _SumarConduccio As Boolean, ByVal _SumarTreball As Boolean, ByVal _SumarDisponibilitat As Boolean, ByVal _SumarPausa As Boolean) As List(Of List(Of Periodo))


        Return GetHorasTrabajoEfectivo(_DataInici, _DataFinal, xofers, actividades, discs, periodosFueraDeAmbito, _Places, _UnificarPeriodesMateixDia, _SumarConduccio, _SumarTreball, _SumarDisponibilitat, _SumarPausa, False)
    End Function

    ''' <summary>
    ''' Sums the minutes of one activity type over all disks whose DateDisk falls on the same
    ''' calendar day as _Data, whatever the time of day. For example, two disks on that day with 120
    ''' and 45 driving minutes give 2:45 for Conduciendo. An activity type outside the four cases,
    ''' or a day without disks, gives zero.
    ''' </summary>
    Private Shared Function CalculateTempsActivity(ByVal _Data As DateTime, ByVal _Discos As List(Of Disk), ByVal _Activity As eActivitatInfo) As TimeSpan
        Dim discList As List(Of Disk) = _Discos.FindAll(Function(x As Disk) x.DateDisk.Date = _Data.Date)
        Dim result As New TimeSpan(0)
        If discList Is Nothing OrElse discList.Count = 0 Then
            Return New TimeSpan(0)
        End If
        For Each d As Disk In discList
            Select Case _Activity
                Case eActivitatInfo.Conduciendo
                    result += New TimeSpan(0, d.TotalMinutesDrive, 0)
                Case eActivitatInfo.Disponibilidad
                    result += New TimeSpan(0, d.TotalMinutesAvailable, 0)
                Case eActivitatInfo.Pausa
                    result += New TimeSpan(0, d.TotalMinutesPause, 0)
                Case eActivitatInfo.Trabajo
                    result += New TimeSpan(0, d.TotalMinutesWork, 0)
            End Select
        Next
        Return result
    End Function

    ''' <summary>
    ''' Returns one list of day-periods per driver, in the same order as xofers; a driver that
    ''' cannot be processed gets an empty list, so positions still match. The first pass collects
    ''' each driver's daily rest periods from the rules engine. The second pass reads the driver's
    ''' disks, removes the last daily rest period, splits the rest into calendar-day entries with
    ''' zero-length placeholders for uncovered days of every month touched, stretches boundaries
    ''' over nearby automatic pauses, clips overlaps, merges entries that share a start date, drops
    ''' days outside the requested range and sets TotalTempsDia. The Periodo objects returned by the
    ''' adapter are changed in place.
    ''' </summary>
    Public Function GetHorasTrabajoEfectivo(ByVal _DataInici As DateTime, ByVal _DataFinal As DateTime, ByVal xofers As List(Of DigitalData.Reports.Xofer), ByVal actividades As List(Of TimeActivityCollection), ByVal discs As List(Of DiscCollection), ByVal periodosFueraDeAmbito As List(Of List(Of SpecificConditionPeriod)), ByVal _Places As List(Of PlaceCollection), ByVal _UnificarPeriodesMateixDia As Boolean, _
                                            ByVal _SumarConduccio As Boolean, ByVal _SumarTreball As Boolean, ByVal _SumarDisponibilitat As Boolean, ByVal _SumarPausa As Boolean, ByVal _HoraLocal As Boolean) As List(Of List(Of Periodo))


        Dim _HorasTrabajoEfectivoSinExceso As New List(Of List(Of Periodo))
        Dim _HorasTrabajoEfectivoMenosLogs As New List(Of List(Of Periodo))

        ' The bar only moves through the first-pass steps and is closed once, after the second
        ' pass.
        Dim progres As New frmProgressBar(xofers.Count + 2)
        progres.Show()
        Dim gestor As DigitalRules.GestorInfracciones
        Dim flota As DigitalData.Dominio.Flota
        Dim _CollGestor As New List(Of DigitalReports.ItemInfraccionAdapter)
        Dim i As Integer
        Dim iotemResum As DigitalReports.ItemInfraccionAdapter


        '1a PPAS: Recuperar los Periodos de Descanso Diarios
        For i = 0 To xofers.Count - 1

            progres.ChangeText(My.Resources.wCtlViewInfraccionesDetalladas.stepAnalizandoActividades + " " + xofers(i).LargeName + " ...")
            progres.MoveToStep(i)

            ' Unlike the report builders, a driver is skipped here when its activities are Nothing
            ' or empty and it has no out-of-scope periods. The empty list added for it keeps later
            ' index i aligned with xofers.
            If (actividades(i) Is Nothing OrElse actividades(i).Count = 0) AndAlso (periodosFueraDeAmbito(i) Is Nothing OrElse periodosFueraDeAmbito(i).Count = 0) Then
                _HorasTrabajoEfectivoSinExceso.Add(New List(Of Periodo))
            Else
                flota = xofers(i).Flota

                gestor = New GestorInfracciones(actividades(i), discs(i), My.Settings.UnificarDescansos, My.Settings.IslaNoSuperior2300M2, DigitalTacho.FileTGD.Country.GetCountry(My.Settings.CountryCodeCompany), periodosFueraDeAmbito(i), _Places(i), eBaremoSancionador.DEFAULT_ReglamentoCEE, Validator.FechaMaxima)
                iotemResum = New DigitalReports.ItemInfraccionAdapter(xofers(i).Flota.Id, flota.Name, xofers(i).LargeName, xofers(i).ExternalCode, xofers(i).CardNumber14, gestor)
                ' Only the daily rest periods are kept from each analysis; the second pass works
                ' on these lists by the same index.
                _HorasTrabajoEfectivoSinExceso.Add(iotemResum.PeriodosDescansoDiario)

            End If
        Next

        For i = 0 To _HorasTrabajoEfectivoSinExceso.Count - 1
            ' Any exception while building one driver's days is discarded and an empty list is
            ' added for that driver, so result positions keep matching xofers.
            Try
                Dim discList As New List(Of Disk)
                ' Reads this driver's disks for the requested dates across all fleets. The list
                ' built from them is only used to compute per-activity day totals when not every
                ' activity type is summed.
                Dim discs2 As DiskCollection = DiskCollection.DoRead(App.GetInstance.User, False, _DataInici, _DataFinal, _
                                                                      DigitalData.Dominio.Flota.TODAS, xofers(i).Id, DigitalData.Dominio.Flota.TODAS, True)
                If Not discs2 Is Nothing AndAlso discs2.Count > 0 Then
                    For j As Integer = 0 To discs2.Count - 1
                        discList.Add(DirectCast(discs2(j), Disk))
                    Next
                End If
                '2a PPAS: Ordenación de las actividades (por si las moscas)
                actividades(i).SortingItems()
                '3a PPAS: Se recuperan las actividades del conductor para la búsqueda de los periodos
                Dim periodosDescansoDiario As List(Of Periodo) = _HorasTrabajoEfectivoSinExceso(i)
                ' A driver without daily rest periods gets an empty result. Continue For still
                ' runs inside the Try, so the list count stays in step with the drivers.
                If periodosDescansoDiario.Count = 0 Then
                    _HorasTrabajoEfectivoMenosLogs.Add(New List(Of Periodo))
                    Continue For
                Else
                    ' The last daily rest period is always dropped before processing, so a driver
                    ' with exactly one period also ends with an empty result below.
                    periodosDescansoDiario.RemoveAt(periodosDescansoDiario.Count - 1)
                End If

                If periodosDescansoDiario.Count = 0 Then
                    _HorasTrabajoEfectivoMenosLogs.Add(New List(Of Periodo))
                    Continue For
                Else
                    ' Periods with a single activity keep their Fin; only periods with more than
                    ' one activity lose their last activity and get a new Fin.
                    For Each _periode As Periodo In periodosDescansoDiario
                        '4a PPAS: Los cambios de fechas no se deben tener en cuenta en la generación del informe. Es 
                        'independiente que tenga varias fechas o solo una. En los periodos con varias activdades se ha 
                        'de poner como final la última. Lo que se elimina es la última actividad de los periodos con 
                        'varias actividades.
                        If _periode.Actividades.Count > 1 Then
                            _periode.Actividades.RemoveAt(_periode.Actividades.Count - 1)
                            _periode.Fin = _periode.Actividades(_periode.Actividades.Count - 1).DateFinish
                        End If
                    Next
                End If
                Dim fechaActualSeparacion As DateTime

                ' The cursor starts on the first day of the month of the first period. Because
                ' Inicio keeps its time, the time survives: a start on day 17 at 08:10 becomes day
                ' 1 of that month at 08:10. Later resets use the date part only.
                fechaActualSeparacion = periodosDescansoDiario(0).Inicio
                fechaActualSeparacion = fechaActualSeparacion.AddDays(0 - fechaActualSeparacion.Day).AddDays(1)
                ' Holds the calendar-day entries being built for this driver. FechaRealSeparacion
                ' is the last day of the month before the month being filled, or MinValue when no
                ' month is open; fechaActualSeparacion is the first day not yet covered.
                Dim periodosSeparadoBimensual As New List(Of Periodo)
                Dim FechaRealSeparacion As DateTime = DateTime.MinValue
                Dim periodoDescansoDiarioAnterior As Periodo = Nothing
                For nn As Integer = 0 To periodosDescansoDiario.Count - 1

                    Dim _periodoDescansoDiario As Periodo = periodosDescansoDiario(nn)
                    If periodosSeparadoBimensual.Count > 0 Then
                        periodoDescansoDiarioAnterior = periodosSeparadoBimensual(periodosSeparadoBimensual.Count - 1)
                    End If
                    ' A rest period that starts before the end of the last entry added overlaps it
                    ' and is skipped entirely.
                    If Not periodoDescansoDiarioAnterior Is Nothing AndAlso _periodoDescansoDiario.Inicio < periodoDescansoDiarioAnterior.Fin Then
                        Continue For
                    End If

                    If FechaRealSeparacion <> DateTime.MinValue Then
                        ' The day after FechaRealSeparacion is the first day of the open month. If
                        ' the next period starts in another month or year, the remaining days of
                        ' the open month are padded up to its last day (first day plus one month
                        ' minus one day, e.g. day 30 in a 30-day month) and the month is closed.
                        If (FechaRealSeparacion.AddDays(1).Month <> _periodoDescansoDiario.Inicio.Month) OrElse _
                                     (FechaRealSeparacion.AddDays(1).Year <> _periodoDescansoDiario.Inicio.Year) Then
                            While fechaActualSeparacion <= FechaRealSeparacion.AddDays(1).AddMonths(1).AddDays(-1)
                                ' Placeholder days have start and end at the same instant, zero
                                ' totals, type DisponibilidadSinConductor and no activities.
                                periodosSeparadoBimensual.Add(New Periodo(0, fechaActualSeparacion, fechaActualSeparacion, New TimeSpan(0), New TimeSpan(0), DigitalRules.Util.TipoActividad.DisponibilidadSinConductor, String.Empty, False))
                                fechaActualSeparacion = fechaActualSeparacion.AddDays(1)
                            End While
                            FechaRealSeparacion = DateTime.MinValue
                        End If
                    End If

                    ' Opens the month of this period: FechaRealSeparacion becomes the last day of
                    ' the previous month at midnight and the cursor becomes day 1.
                    If FechaRealSeparacion = DateTime.MinValue Then
                        FechaRealSeparacion = _periodoDescansoDiario.Inicio.Date
                        FechaRealSeparacion = FechaRealSeparacion.AddDays(0 - FechaRealSeparacion.Day)
                        fechaActualSeparacion = FechaRealSeparacion.AddDays(1)
                    End If

                    ' Fills every day between the cursor and the day before this period's start
                    ' with placeholders, so the list has one entry per calendar day.
                    If _periodoDescansoDiario.Inicio > fechaActualSeparacion Then
                        While fechaActualSeparacion <= _periodoDescansoDiario.Inicio.AddDays(-1)
                            periodosSeparadoBimensual.Add(New Periodo(0, fechaActualSeparacion, fechaActualSeparacion, New TimeSpan(0), New TimeSpan(0), DigitalRules.Util.TipoActividad.DisponibilidadSinConductor, String.Empty, False))
                            fechaActualSeparacion = fechaActualSeparacion.AddDays(1)
                        End While
                    End If

                    ' A period that stays within one day is added as it is. Otherwise it is split
                    ' into day pieces: the first runs from Inicio to 23:59:00 and the last from
                    ' midnight to Fin, and both receive all of the period's activities. The full
                    ' days in between run from 00:00:00 to 23:59:59 and receive none. Example:
                    ' from day 5 22:00 to day 8 06:00, (Fin - Inicio).Days is 2, and the pieces
                    ' are day 5 22:00–23:59, day 6 full, day 7 full, and day 8 00:00–06:00.
                    If _periodoDescansoDiario.Inicio.Date = _periodoDescansoDiario.Fin.Date Then
                        periodosSeparadoBimensual.Add(_periodoDescansoDiario)
                    Else
                        periodosSeparadoBimensual.Add(New Periodo(0, _periodoDescansoDiario.Inicio, (_periodoDescansoDiario.Inicio.Date.AddDays(1).AddMinutes(-1)), New TimeSpan(0), New TimeSpan(0), DigitalRules.Util.TipoActividad.DisponibilidadSinConductor, String.Empty, False))
                        Dim periodoBiMensualAnterior As Periodo = periodosSeparadoBimensual(periodosSeparadoBimensual.Count - 1)
                        pAfegirActivitats(periodoBiMensualAnterior, _periodoDescansoDiario)
                        For diaDif As Integer = 0 To (_periodoDescansoDiario.Fin - _periodoDescansoDiario.Inicio).Days
                            ' The final piece is added once the previous piece ended on the day
                            ' before Fin's date; Exit For then stops the split.
                            If periodosSeparadoBimensual(periodosSeparadoBimensual.Count - 1).Fin.Date = _periodoDescansoDiario.Fin.Date.AddDays(-1) Then
                                periodosSeparadoBimensual.Add(New Periodo(0, _periodoDescansoDiario.Inicio.Date.AddDays(diaDif + 1), _periodoDescansoDiario.Fin, New TimeSpan(0), New TimeSpan(0), DigitalRules.Util.TipoActividad.DisponibilidadSinConductor, String.Empty, False))
                                periodoBiMensualAnterior = periodosSeparadoBimensual(periodosSeparadoBimensual.Count - 1)
                                pAfegirActivitats(periodoBiMensualAnterior, _periodoDescansoDiario)
                                Exit For
                            Else
                                periodosSeparadoBimensual.Add(New Periodo(0, _periodoDescansoDiario.Inicio.Date.AddDays(diaDif + 1), _periodoDescansoDiario.Inicio.Date.AddDays(diaDif + 2).AddSeconds(-1), New TimeSpan(0), New TimeSpan(0), DigitalRules.Util.TipoActividad.DisponibilidadSinConductor, String.Empty, False))
                            End If
                        Next
                    End If

                    ' Moves the cursor to the day after the last entry's end. If that entry ends
                    ' more than a day before the cursor, the month and the cursor are reset from
                    ' the date of this period's Fin instead.
                    If periodosSeparadoBimensual(periodosSeparadoBimensual.Count - 1).Fin.AddDays(1) < fechaActualSeparacion Then
                        FechaRealSeparacion = _periodoDescansoDiario.Fin.Date
                        FechaRealSeparacion = FechaRealSeparacion.AddDays(0 - FechaRealSeparacion.Day)
                        fechaActualSeparacion = FechaRealSeparacion.AddDays(1)
                    Else
                        fechaActualSeparacion = periodosSeparadoBimensual(periodosSeparadoBimensual.Count - 1).Fin.Date.AddDays(1)
                    End If

                Next
                ' After the last period, pads the rest of the open month, so the final month is
                ' complete up to its last day.
                While fechaActualSeparacion <= FechaRealSeparacion.AddDays(1).AddMonths(1).AddDays(-1)
                    periodosSeparadoBimensual.Add(New Periodo(0, fechaActualSeparacion, fechaActualSeparacion, New TimeSpan(0), New TimeSpan(0), DigitalRules.Util.TipoActividad.DisponibilidadSinConductor, String.Empty, False))
                    fechaActualSeparacion = fechaActualSeparacion.AddDays(1)
                End While
                FechaRealSeparacion = DateTime.MinValue

                '2a PPAS: Posar aquelles activitats que es consideren que són conduint quan passen totes aquestes condicions:
                '			1. La Data-Hora Final del periode es superior o igual a les 23:59:00
                '			2. La següent activitat de l'activitat final en el DIGITACH es 23:59:00
                '			3. La segona següent activitat de l'activitat final en el DIGITACH es 00:00:00
                For periodiBimens As Integer = 0 To periodosSeparadoBimensual.Count - 1
                    Dim _periodo As Periodo = periodosSeparadoBimensual(periodiBimens)
                    Dim finPeriodo As DateTime = _periodo.Fin
                    ' 86340 seconds is 23:59:00. Only entries ending at or before that time are
                    ' considered for stretching forward. The loop walks consecutive activity
                    ' pairs; when the next activity starts after the original end within the
                    ' rules' minimum gap, and the current one is an automatic (non-manual) pause,
                    ' the end moves to that next start and the pause is added to the entry.
                    ' finPeriodo is captured once, so every comparison uses the end before any
                    ' stretching.
                    If _periodo.Fin.TimeOfDay.TotalSeconds <= 86340 Then
                        If actividades(i).Count > 1 Then
                            For _act As Integer = 0 To actividades(i).Count - 2 'Recorro de la última actividad real a la ante-última perquè si és la última no té sentit.
                                ' A pair whose next activity starts at 23:59:00 and is itself
                                ' followed by one at 00:00:00 is skipped, so that midnight split
                                ' point does not stretch the entry.
                                If actividades(i)(_act + 1).DateStart.TimeOfDay.TotalSeconds = 86340 Then
                                    If actividades(i)(_act + 1).DateStart.TimeOfDay.TotalSeconds = 86340 Then
                                        If (_act + 2) < actividades(i).Count Then
                                            '3. La segona següent activitat de l'activitat final en el DIGITACH es 00:00:00
                                            If actividades(i)(_act + 2).DateStart.TimeOfDay.TotalSeconds = 0 Then
                                                Continue For
                                            End If
                                        End If
                                    End If
                                End If
                                '2.b POSAR LA HORA PER DEFECTE DE FIN: LA EMPRESA DEMANA QUE SI LA SEGÜENT ACTIVITAT ÉS a 00:00:00 NO CONSIDERE AQUELLA ACTIVITAT PER TAL D'AMPLIAR
                                If actividades(i)(_act + 1).DateStart.TimeOfDay.TotalSeconds = 0 Then
                                    If actividades(i)(_act + 1).DateStart.TimeOfDay.TotalSeconds = 0 Then
                                        If _act > 0 Then
                                            If actividades(i)(_act).DateStart.TimeOfDay.TotalSeconds = 86340 Then
                                                Continue For
                                            End If
                                        End If
                                    End If
                                End If
                                If actividades(i)(_act + 1).DateStart > finPeriodo Then
                                    If (actividades(i)(_act + 1).DateStart - finPeriodo).TotalMinutes < Rules.getInstancia.ConduccionDiariaDescansoMinimoCambioPeriodo Then
                                        ' Inside the gap window, a driving, work, availability or
                                        ' manually entered activity ends the forward scan for this
                                        ' entry; only automatic pauses extend it.
                                        If actividades(i)(_act).Activity <> eActivitatInfo.Pausa OrElse actividades(i)(_act).IsManual Then
                                            Exit For
                                        End If
                                        ' When the next activity is the second to last in the
                                        ' collection and starts at 23:59:00, that last midnight
                                        ' marker does not extend the entry.
                                        If _act + 1 = actividades(i).Count - 2 Then
                                            If actividades(i)(_act + 1).DateStart.TimeOfDay.TotalSeconds = 86340 Then
                                                Continue For
                                            End If
                                        End If
                                        _periodo.Fin = actividades(i)(_act + 1).DateStart
                                        _periodo.Actividades.Add(actividades(i)(_act))
                                    End If

                                End If
                            Next
                        End If
                    End If
                Next

                '2bPPAS: Aquelles activitats que no tinguin activitats, e iniciant-se a les 00:00:00, juntament amb el periode anterior
                For Each _periodo As Periodo In periodosSeparadoBimensual
                    ' Stretches the start of entries that do not begin at midnight backwards over
                    ' automatic pauses that start within the rules' minimum gap before the
                    ' original start and on the same date. The scan goes from the latest activity
                    ' backwards; it stops and clears trobat at the first in-window activity that
                    ' is not an automatic pause, or at an automatic pause on another day or
                    ' exactly at midnight.
                    Dim inicioPeriodo As DateTime = _periodo.Inicio
                    If _periodo.Inicio.TimeOfDay.TotalMinutes <> 0 Then
                        If actividades(i).Count > 1 Then
                            Dim trobat As Boolean = True
                            For _act As Integer = actividades(i).Count - 2 To 0 Step -1
                                If actividades(i)(_act + 1).DateStart < inicioPeriodo Then
                                    If (inicioPeriodo - actividades(i)(_act + 1).DateStart).TotalMinutes < Rules.getInstancia.ConduccionDiariaDescansoMinimoCambioPeriodo Then
                                        If actividades(i)(_act + 1).Activity <> eActivitatInfo.Pausa OrElse actividades(i)(_act + 1).IsManual Then
                                            trobat = False
                                            Exit For
                                        Else
                                            If _periodo.Inicio.Date = actividades(i)(_act + 1).DateStart.Date AndAlso actividades(i)(_act + 1).DateStart.TimeOfDay.TotalMinutes <> 0 Then
                                                ' The start moves to the pause's start, the activity
                                                ' collection's period start is moved to match, and
                                                ' the pause is put first in the entry.
                                                _periodo.Inicio = actividades(i)(_act + 1).DateStart
                                                _periodo.Actividades.InicioPeriodo = _periodo.Inicio
                                                _periodo.Actividades.addFirst(actividades(i)(_act + 1))
                                                Continue For
                                            End If
                                            trobat = False
                                            Exit For
                                        End If
                                    End If
                                End If
                            Next
                            ' The pair loop never looks at activity 0 on its own, so when nothing
                            ' stopped the scan, the first activity gets the same same-day,
                            ' in-window, automatic-pause test. Here only Inicio and the activity
                            ' list change; InicioPeriodo is not updated.
                            If trobat AndAlso actividades(i).Count > 0 AndAlso actividades(i)(0).DateStart < inicioPeriodo Then
                                If _periodo.Inicio.Date = actividades(i)(0).DateStart.Date Then
                                    If (inicioPeriodo - actividades(i)(0).DateStart).TotalMinutes < Rules.getInstancia.ConduccionDiariaDescansoMinimoCambioPeriodo _
                                        AndAlso actividades(i)(0).Activity = eActivitatInfo.Pausa AndAlso Not actividades(i)(0).IsManual Then
                                        If actividades(i)(0).DateStart.TimeOfDay.TotalMinutes <> 0 Then
                                            _periodo.Inicio = actividades(i)(0).DateStart
                                            _periodo.Actividades.addFirst(actividades(i)(0))
                                        End If
                                    End If
                                End If
                            End If


                        End If
                    End If

                Next

                ' Clips overlaps: when a later entry starts inside an earlier one (earlier start
                ' not after it, earlier end after it), the earlier entry now ends where the later
                ' one begins. Example: an entry 22:00–23:59 followed by one starting 23:30 is cut
                ' to 22:00–23:30.
                For j As Integer = 0 To periodosSeparadoBimensual.Count - 1
                    For k As Integer = j + 1 To periodosSeparadoBimensual.Count - 1
                        If periodosSeparadoBimensual(j).Fin > periodosSeparadoBimensual(k).Inicio AndAlso periodosSeparadoBimensual(j).Inicio <= periodosSeparadoBimensual(k).Inicio Then
                            periodosSeparadoBimensual(j).Fin = periodosSeparadoBimensual(k).Inicio
                        End If
                    Next
                Next

                ' Walks backwards so RemoveAt does not shift entries not yet visited. An earlier
                ' entry ending after 23:59:00 gets one extra minute in TotalTempsDia, counting the
                ' last minute of the day. Two neighbours starting on the same date merge: their
                ' totals are added, capped at 23:59 when they reach 24 hours, the earlier entry
                ' takes the later Fin, and the later entry is removed.
                For periodiBimens As Integer = periodosSeparadoBimensual.Count - 1 To 1 Step -1
                    Dim _periodoAnterior As Periodo = periodosSeparadoBimensual(periodiBimens - 1)
                    If _periodoAnterior.Fin.TimeOfDay.TotalSeconds > 86340 Then
                        _periodoAnterior.TotalTempsDia += New TimeSpan(0, 1, 0)
                    End If
                    Dim _periodoPosterior As Periodo = periodosSeparadoBimensual(periodiBimens)
                    If _periodoAnterior.Inicio.Date = _periodoPosterior.Inicio.Date Then
                        _periodoAnterior.TotalTempsDia += _periodoPosterior.TotalTempsDia
                        If _periodoAnterior.TotalTempsDia >= New TimeSpan(24, 0, 0) Then _periodoAnterior.TotalTempsDia = New TimeSpan(23, 59, 0)
                        _periodoAnterior.Fin = _periodoPosterior.Fin
                        periodosSeparadoBimensual.RemoveAt(periodiBimens)
                    End If
                Next

                For j As Integer = periodosSeparadoBimensual.Count - 1 To 0 Step -1
                    ' Drops entries wholly outside the requested days: starting after 23:59:59 of
                    ' the final date, or ending before midnight of the start date. Walking
                    ' backwards keeps RemoveAt safe.
                    If periodosSeparadoBimensual(j).Inicio > _DataFinal.Date.AddDays(1).AddSeconds(-1) OrElse periodosSeparadoBimensual(j).Fin < _DataInici.Date Then
                        periodosSeparadoBimensual.RemoveAt(j)
                    End If
                Next
                For j As Integer = 0 To periodosSeparadoBimensual.Count - 1
                    Dim _periodoAdaptado As Periodo = periodosSeparadoBimensual(j)
                    ' With every activity type selected, the day total is simply TotalTemps.
                    ' Otherwise it is rebuilt from the disk minutes of the selected types on the
                    ' entry's start date, replacing any total set while merging, and capped at
                    ' TotalTemps. Example: driving 5:00 plus work 1:00 with TotalTemps 5:30 gives
                    ' 5:30.
                    If _SumarConduccio AndAlso _SumarDisponibilitat AndAlso _SumarPausa AndAlso _SumarTreball Then
                        _periodoAdaptado.TotalTempsDia = _periodoAdaptado.TotalTemps
                    Else
                        _periodoAdaptado.TotalTempsDia = New TimeSpan(0)
                        If _SumarConduccio Then
                            _periodoAdaptado.TotalTempsDia += CalculateTempsActivity(_periodoAdaptado.Inicio, discList, eActivitatInfo.Conduciendo)
                        End If
                        If _SumarTreball Then
                            _periodoAdaptado.TotalTempsDia += CalculateTempsActivity(_periodoAdaptado.Inicio, discList, eActivitatInfo.Trabajo)
                        End If
                        If _SumarDisponibilitat Then
                            _periodoAdaptado.TotalTempsDia += CalculateTempsActivity(_periodoAdaptado.Inicio, discList, eActivitatInfo.Disponibilidad)
                        End If
                        If _SumarPausa Then
                            _periodoAdaptado.TotalTempsDia += CalculateTempsActivity(_periodoAdaptado.Inicio, discList, eActivitatInfo.Pausa)
                        End If
                        If _periodoAdaptado.TotalTempsDia > _periodoAdaptado.TotalTemps Then
                            _periodoAdaptado.TotalTempsDia = _periodoAdaptado.TotalTemps
                        End If
                    End If


                Next
                ' Added only when the whole driver was processed; any exception above is replaced
                ' by an empty list in the Catch.
                _HorasTrabajoEfectivoMenosLogs.Add(periodosSeparadoBimensual)
            Catch ex As Exception
                _HorasTrabajoEfectivoMenosLogs.Add(New List(Of Periodo))
            End Try
        Next
        progres.Close()

        Return _HorasTrabajoEfectivoMenosLogs
    End Function

#Region " Intent Nova de Setmana "
    ''' <summary>
    ''' Represents one attempt to add a fictitious week to a driver's data. It keeps its own copies
    ''' of the discs and places, appends a pause of the accumulated weekly-rest minutes plus a
    ''' fictitious week, and re-runs the rules engine. Attempts form a chain through Parent: the
    ''' root records the real weekly-rest infringement starts, each child records its parent's, and
    ''' IsProvocaInfraccio compares the new result against both lists.
    ''' </summary>
    Public Class IntentNovaSetmana
        ''' <summary>
        ''' Weekly rest type used by the last AfegirSetmana call; it starts as the full weekly rest.
        ''' </summary>
        Private m_Tipus As DigitalRules.Util.TipoActividad = DigitalRules.Util.TipoActividad.DescansoSemanalCompleto
        ''' <summary>
        ''' Minutes of pause appended at the end of the copied activities. It grows by a weekly-rest
        ''' minimum on each AfegirSetmana call and, when a week is being recovered, also by that
        ''' week's shortfall.
        ''' </summary>
        Private m_MinutsDescansSetmanal As Integer = 0
        Private m_IntentsSeguentSetmana As New List(Of IntentNovaSetmana)
        Private m_Discs As DiscCollection
        Private m_Activities As TimeActivityCollection
        Private m_SpecificConditionPeriod As List(Of SpecificConditionPeriod)
        Private m_Places As PlaceCollection
        ''' <summary>
        ''' Set only when appending both the pause and the fictitious week succeeded, so a Nothing
        ''' value means the attempt could not be evaluated.
        ''' </summary>
        Private m_GestorInfracciones As GestorInfracciones

        Private m_SetmanaARecuperar As Byte
        Private m_Parent As IntentNovaSetmana
        ''' <summary>
        ''' Start times of weekly rest periods that already had an infringement before any
        ''' fictitious week; filled only on the root attempt.
        ''' </summary>
        Private m_DatesRealInfraccioInici As New List(Of DateTime)
        ''' <summary>
        ''' Start times of weekly rest infringements found by the parent attempt; filled only on
        ''' child attempts.
        ''' </summary>
        Private m_DatesFicticiesInfraccioInici As New List(Of DateTime)

        ''' <summary>
        ''' Chain depth, 1 for the root and parent's value plus one for each child.
        ''' </summary>
        Private m_NumSetmanaFicticia As Integer = 1
        Public ReadOnly Property NumSetmanaFicticia() As Integer
            Get
                Return m_NumSetmanaFicticia
            End Get
        End Property
        Public ReadOnly Property Tipus() As DigitalRules.Util.TipoActividad
            Get
                Return m_Tipus
            End Get
        End Property
        Public ReadOnly Property MinutsDescansSetmanal() As Integer
            Get
                Return m_MinutsDescansSetmanal
            End Get
        End Property

        Public ReadOnly Property IntentsSeguentSetmana() As List(Of IntentNovaSetmana)
            Get
                Return m_IntentsSeguentSetmana
            End Get
        End Property

        ''' <summary>
        ''' An attempt counts as valid only when its rules engine exists and found at least one
        ''' weekly rest period.
        ''' </summary>
        Public ReadOnly Property IsValid() As Boolean
            Get
                If Me.m_GestorInfracciones Is Nothing Then Return False
                If Me.m_GestorInfracciones.PeriodosDescansoSemanal Is Nothing Then Return False
                If Me.m_GestorInfracciones.PeriodosDescansoSemanal.Count = 0 Then Return False

                Return True
            End Get
        End Property

        ''' <summary>
        ''' An invalid attempt is treated as causing an infringement. Otherwise the attempt causes
        ''' one when any weekly rest period with an infringement detail starts at a time that is in
        ''' neither the root's real list nor this attempt's inherited list. Example: the root
        ''' recorded day 3; the new analysis finds infringements starting day 3 and day 10; day 10
        ''' is in neither list, so the result is True.
        ''' </summary>
        Public ReadOnly Property IsProvocaInfraccio() As Boolean
            Get
                If Not Me.IsValid Then Return True

                Dim hasNewInfraccio As Boolean = False

                For Each periode As Periodo In Me.GestorInfracciones.PeriodosDescansoSemanal
                    If periode.InfraccionDetalle IsNot Nothing Then
                        Dim dataInici As DateTime = periode.Inicio
                        Dim find As Boolean = False
                        For Each _data As DateTime In Me.LastParent.m_DatesRealInfraccioInici
                            If _data = dataInici Then
                                find = True
                                Exit For
                            End If
                        Next
                        If Not find Then
                            For Each _data As DateTime In Me.m_DatesFicticiesInfraccioInici
                                If _data = dataInici Then
                                    find = True
                                    Exit For
                                End If
                            Next
                        End If

                        If Not find Then
                            hasNewInfraccio = True
                            Exit For
                        End If
                    End If
                Next

                Return hasNewInfraccio
            End Get
        End Property


        Public ReadOnly Property DatesRealInfraccioInici() As List(Of DateTime)
            Get
                Return m_DatesRealInfraccioInici
            End Get
        End Property

        Public ReadOnly Property DatesFicticiesInfraccioInici() As List(Of DateTime)
            Get
                Return m_DatesFicticiesInfraccioInici
            End Get
        End Property

        Public ReadOnly Property Discs() As DiscCollection
            Get
                Return m_Discs
            End Get
        End Property

        Public ReadOnly Property Places() As PlaceCollection
            Get
                Return m_Places
            End Get
        End Property

        Public ReadOnly Property Activities() As TimeActivityCollection
            Get
                Return m_Activities
            End Get
        End Property

        Public ReadOnly Property SetmanaARecuperar() As Byte
            Get
                Return m_SetmanaARecuperar
            End Get
        End Property

        Public ReadOnly Property GestorInfracciones() As GestorInfracciones
            Get
                Return m_GestorInfracciones
            End Get
        End Property

        Public ReadOnly Property Parent() As IntentNovaSetmana
            Get
                Return m_Parent
            End Get
        End Property

        ''' <summary>
        ''' Walks Parent links up to the attempt that has no parent; the root returns itself.
        ''' </summary>
        Public ReadOnly Property LastParent() As IntentNovaSetmana
            Get
                If Me.Parent Is Nothing Then Return Me

                Dim parent As IntentNovaSetmana = Me.Parent
                While (Not parent.Parent Is Nothing)
                    parent = parent.Parent
                End While

                Return parent
            End Get
        End Property
        ''' <summary>
        ''' Creates a root attempt, with no parent and depth 1.
        ''' </summary>
        Public Sub New(ByVal _Discs As DiscCollection, ByVal _Activities As TimeActivityCollection, _
                        ByVal _SpecificConditionPeriod As List(Of SpecificConditionPeriod), _
                        ByVal _Places As PlaceCollection)
            Me.New(_Discs, _Activities, _SpecificConditionPeriod, _Places, Nothing)
        End Sub

        ''' <summary>
        ''' Copies the discs, activities and places into this attempt's own fields through
        ''' CloneDiscAndActivities, so appending the fictitious week changes this attempt's disc and
        ''' place collections and not the caller's. The out-of-scope period list is kept by
        ''' reference.
        ''' </summary>
        Public Sub New(ByVal _Discs As DiscCollection, ByVal _Activities As TimeActivityCollection, _
                        ByVal _SpecificConditionPeriod As List(Of SpecificConditionPeriod), _
                        ByVal _Places As PlaceCollection, _
                        ByVal _Parent As IntentNovaSetmana)
            MyBase.New()

            wCtlViewInfraccionesDetalladas.CloneDiscAndActivities(_Discs, _Activities, _Places, Me.m_Discs, Me.m_Activities, Me.m_Places)
            Me.m_SpecificConditionPeriod = _SpecificConditionPeriod
            Me.m_Parent = _Parent
            If Me.Parent Is Nothing Then
                Me.m_NumSetmanaFicticia = 1
            Else
                Me.m_NumSetmanaFicticia = Me.Parent.NumSetmanaFicticia + 1
            End If
        End Sub


        ''' <summary>
        ''' Unpacks a NovaSetmana parameter set into its weekly rest type and the week to recover.
        ''' </summary>
        Public Sub AfegirSetmana(ByVal _IntentNovaSetmana As NovaSetmana, ByVal _UnificarDescansos As Boolean, ByVal _IslaNoSuperior2300M2 As Boolean, ByVal _FechaMaxima As DateTime)
            Me.AfegirSetmana(_IntentNovaSetmana.TipusSetmanal, _IntentNovaSetmana.SetmanaARecuperar, _UnificarDescansos, _IslaNoSuperior2300M2, _FechaMaxima)
        End Sub

        ''' <summary>
        ''' First analyses the copied data as it is, to record infringement starts: the root from
        ''' this result, a child from its parent's engine. When a full week is to be recovered, it
        ''' looks at the weekly rest period that many places before the last and adds its shortfall
        ''' to the minimum. Finally it appends the pause and a fictitious week and analyses again.
        ''' Each early exit leaves m_GestorInfracciones as it was, which stays Nothing on a fresh
        ''' attempt, so IsValid is False.
        ''' </summary>
        Private Sub AfegirSetmana(ByVal _TipusDescansSetmanal As DigitalRules.Util.TipoActividad, ByVal _SetmanaARecuperar As Byte, ByVal _UnificarDescansos As Boolean, ByVal _IslaNoSuperior2300M2 As Boolean, ByVal _FechaMaxima As DateTime)
            Me.m_Tipus = _TipusDescansSetmanal
            Me.m_SetmanaARecuperar = _SetmanaARecuperar

            If _TipusDescansSetmanal = DigitalRules.Util.TipoActividad.DescansoSemanalReducido Then
                ' Uses += so a second call on the same attempt adds another minimum on top of the
                ' first.
                Me.m_MinutsDescansSetmanal += Rules.getInstancia.DescansoSemanalReducidoMinimo
            Else
                Me.m_MinutsDescansSetmanal += Rules.getInstancia.DescansoSemanalMinimo
            End If
            Dim _Gestor As New GestorInfracciones(Me.m_Activities, Me.m_Discs, _UnificarDescansos, _IslaNoSuperior2300M2, DigitalTacho.FileTGD.Country.GetCountry(My.Settings.CountryCodeCompany), Me.m_SpecificConditionPeriod, Me.m_Places, eBaremoSancionador.DEFAULT_ReglamentoCEE, _FechaMaxima)
            If _Gestor.PeriodosDescansoSemanal Is Nothing Then Exit Sub

            If Me.Parent Is Nothing Then
                For Each periode As Periodo In _Gestor.PeriodosDescansoSemanal
                    If Not periode.InfraccionDetalle Is Nothing Then
                        Me.m_DatesRealInfraccioInici.Add(periode.Inicio)
                    End If
                Next
            Else
                If Not Me.Parent.GestorInfracciones Is Nothing AndAlso Not Me.Parent.GestorInfracciones.PeriodosDescansoSemanal Is Nothing Then
                    For Each periode As Periodo In Me.Parent.GestorInfracciones.PeriodosDescansoSemanal
                        If Not periode.InfraccionDetalle Is Nothing Then
                            Me.m_DatesFicticiesInfraccioInici.Add(periode.Inicio)
                        End If
                    Next
                End If
            End If


            If _SetmanaARecuperar > 0 AndAlso _TipusDescansSetmanal = DigitalRules.Util.TipoActividad.DescansoSemanalCompleto Then
                ' The target index is Count - 1 - N. Example: 5 weekly periods with N = 2 picks
                ' index 2, two before the last; with 2 periods and N = 2, 1 < 2, so there is
                ' nothing to recover and the method returns.
                If _Gestor.PeriodosDescansoSemanal.Count - 1 < _SetmanaARecuperar Then
                    Exit Sub
                Else
                    Dim _Periode As Periodo = _Gestor.PeriodosDescansoSemanal(_Gestor.PeriodosDescansoSemanal.Count - 1 - _SetmanaARecuperar)
                    ' Nothing to recover when the target week already had a full weekly rest,
                    ' already carries an infringement, or had its reduction recovered before the
                    ' last weekly rest began.
                    If _Periode.TipoActividad = DigitalRules.Util.TipoActividad.DescansoSemanalCompleto Then
                        Exit Sub
                    End If
                    If Not _Periode.InfraccionDetalle Is Nothing Then
                        Exit Sub
                    End If
                    If _Periode.RecuperacionDescansoSemanalReducido <> DateTime.MinValue Then
                        If _Periode.RecuperacionDescansoSemanalReducido < _Gestor.PeriodosDescansoSemanal(_Gestor.PeriodosDescansoSemanal.Count - 1).Inicio Then
                            Exit Sub
                        End If
                    End If

                    ' Byte minus Integer is evaluated as Integer, so this is a plain comparison:
                    ' recovery stops when the target week number is smaller than this attempt's
                    ' depth.
                    If _SetmanaARecuperar - Me.NumSetmanaFicticia < 0 Then
                        Exit Sub
                    End If

                    Dim totalDescansoMinutes As Integer = _Periode.TotalDescanso.TotalMinutes
                    ' Adds the difference between the full weekly minimum and the rest actually
                    ' taken in the target week; a target rest longer than the minimum would make
                    ' this negative and reduce the pause.
                    Me.m_MinutsDescansSetmanal += (Rules.getInstancia.DescansoSemanalMinimo - totalDescansoMinutes)
                End If
            End If

            ' The pause must be appended before the fictitious week. A new engine is built only
            ' when both steps report success, and it analyses the changed copies.
            If GestorInfraccionesBase.AfegirActivitatAlFinal(Me.m_Discs, Me.m_Activities, eActivitatInfo.Pausa, Me.m_MinutsDescansSetmanal) Then
                If GestorInfraccionesBase.AfegirSetmanaFicticia(Me.m_Discs, Me.m_Activities) Then
                    Me.m_GestorInfracciones = New GestorInfracciones(Me.m_Activities, Me.m_Discs, _UnificarDescansos, _IslaNoSuperior2300M2, DigitalTacho.FileTGD.Country.GetCountry(My.Settings.CountryCodeCompany), Me.m_SpecificConditionPeriod, Me.m_Places, eBaremoSancionador.DEFAULT_ReglamentoCEE, _FechaMaxima)
                End If
            End If
        End Sub

        ''' <summary>
        ''' One parameter set for a fictitious week: which weekly rest to assume and which earlier
        ''' week, counted back from the last, to recover (0 for none). The constructor is private,
        ''' so sets come only from GetParamsNovaSetmana.
        ''' </summary>
        Public Class NovaSetmana
            Private m_TipusSetmanal As DigitalRules.Util.TipoActividad
            Private m_SetmanaARecuperar As Byte

            Public ReadOnly Property TipusSetmanal() As DigitalRules.Util.TipoActividad
                Get
                    Return m_TipusSetmanal
                End Get
            End Property
            Public ReadOnly Property SetmanaARecuperar() As Byte
                Get
                    Return m_SetmanaARecuperar
                End Get
            End Property

            Private Sub New(ByVal _TipusSetmanal As DigitalRules.Util.TipoActividad, ByVal _SetmanaARecuperar As Byte)
                Me.m_TipusSetmanal = _TipusSetmanal
                Me.m_SetmanaARecuperar = _SetmanaARecuperar
            End Sub

            ''' <summary>
            ''' Always returns a full and a reduced weekly rest with nothing to recover, followed by
            ''' one full-rest entry for each recovery week from 1 to
            ''' DescansoSemanalReducidoSemanasRecuperacion; with 3 recovery weeks the list holds 5
            ''' entries. When that rule value is 0, the Rules instance first applies its regulation
            ''' values, which changes shared rules state for every later caller.
            ''' </summary>
            Public Shared Function GetParamsNovaSetmana() As List(Of NovaSetmana)
                If Rules.getInstancia.DescansoSemanalReducidoSemanasRecuperacion = 0 Then
                    Rules.getInstancia.AplicarValoresReglamento561_CIRCULAR_2020_08_20()
                End If
                Dim result As New List(Of NovaSetmana)
                result.Add(New NovaSetmana(DigitalRules.Util.TipoActividad.DescansoSemanalCompleto, 0))
                result.Add(New NovaSetmana(DigitalRules.Util.TipoActividad.DescansoSemanalReducido, 0))

                For i As Byte = 1 To Rules.getInstancia.DescansoSemanalReducidoSemanasRecuperacion
                    result.Add(New NovaSetmana(DigitalRules.Util.TipoActividad.DescansoSemanalCompleto, i))
                Next

                Return result
            End Function
        End Class

    End Class
#End Region

    ''' <summary>
    ''' Loads the data for all selected drivers into five parallel lists, then picks exactly one
    ''' report. The small progress bar is closed and disposed on both the success and the failure
    ''' path before an exception is passed on. An empty driver list becomes an ApplicationException,
    ''' so the report builders always receive at least one driver.
    ''' </summary>
    Private Sub ShowReport()

        Dim xofers As New List(Of DigitalData.Reports.Xofer)
        Dim timeActivities As New List(Of TimeActivityCollection)
        Dim discs As New List(Of DiscCollection)
        Dim specificConditionPeriod As New List(Of List(Of SpecificConditionPeriod))
        Dim Places As New List(Of PlaceCollection)
        Dim _prgBar As New frmProgressBar(2)

        Try
            _prgBar.Show()

            _prgBar.MoveToStep(1)
            _prgBar.ChangeText(My.Resources.wCtlViewInfraccionesDetalladas.stepCargandoActividades + " ...")
            Retrieve_Data(xofers, timeActivities, discs, specificConditionPeriod, Places)

            If xofers.Count = 0 Then
                Throw New ApplicationException(My.Resources.infraccionesDetalladas.SinActividades)
            End If
            _prgBar.MoveToStep(2)
            _prgBar.Close()
            _prgBar.Dispose()

        Catch ex As Exception
            _prgBar.Close()
            _prgBar.Dispose()
            Throw ex
        End Try

        ' Precedence: any detail option selects the detailed report; otherwise ordering by driver
        ' selects the per-driver summary; with neither, the summary by severity is shown.
        If Retrieve_DetalleActividades() OrElse Retrieve_DetalleInfracciones() Then
            ShowReport_InfraccionesDetalladas(xofers, timeActivities, discs, specificConditionPeriod, Places)
        ElseIf Retrieve_OrdenPorConductor() Then
            ShowReport_ResumenInfraccionesPorConductor(xofers, timeActivities, discs, specificConditionPeriod, Places, Retrieve_SaltoDePaginaPorConductor)
        Else
            ShowReport_ResumenInfraccionesPorGravedad(xofers, timeActivities, discs, specificConditionPeriod, Places)
        End If

    End Sub


#End Region

End Class
