Option Compare Text
Imports DigitalTacho
Imports DigitalTacho.FileTGD
Imports DevExpress.XtraEditors.Controls
Imports System.Diagnostics
Imports System.Collections.Generic
Imports DigitalData.Dominio
''' <summary>
''' Presenta las actividades desconocidas del conductor o flota
''' </summary>
''' <remarks></remarks>
Public Class frmActividadesDesconocidas

#Region "Private Members"
    Private myApp As App = App.GetInstance
    ''' <summary>
    ''' Defaults are all fleets, all managers and driver 0.
    ''' </summary>
    Private m_Flota As DigitalData.Dominio.Flota = DigitalData.Dominio.Flota.TODAS
    Private m_Responsable As DigitalData.Dominio.Contacto = DigitalData.Dominio.Contacto.TODOS
    Private m_Conductor As Integer = 0
    Private m_DataInicial As Date
    Private m_DataFinal As Date

#End Region

#Region "Constructors"

    ''' <summary>
    ''' Crea el formulario para elegir los datos y presentar el resultado
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Public Sub New()
        InitializeComponent()
        DefineScreen()
    End Sub

#End Region

    ''' <summary>
    ''' Define las variables y clases que serán necesarias durante la ejecución
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub myForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        DefineScreen()
    End Sub
    ''' <summary>
    ''' Iniciar los elementos de la pantalla y rellenar con los valores
    ''' </summary>
    ''' <remark></remark>
    Private Sub DefineScreen()
        Try
            Estil.FormObsolete(Me, True)
            Estil.Look(mDefaultLookAndFeel)
            Estil.GridObsolete(GridActividadesDesconocidas, GridViewActividadesDesconocidas)
            Estil.DateEdit(iDataInicial)
            Estil.DateEdit(iDataFinal)
            Estil.Combo(iFlota)
            Estil.Combo(iConductor)
            ' The start date defaults to one month before today.
            iDataInicial.EditValue = Today().AddMonths(-1)
            UI.Contacto.Fill(iResponsable, True, True)
            UI.Flota.Fill(iFlota, True, True, True)
            Xofer.FillComboName(iConductor, Not My.Settings.VerSoloConductoresEmpresa)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Botón aceptar
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Try
            getParametersFromUser()
            ReloadData()
            ' Runs after the data is bound, so grouped rows start expanded.
            GridViewActividadesDesconocidas.ExpandAllGroups()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Obrator")
        End Try

    End Sub
    ''' <summary>
    ''' Lee los filtros de la pantalla en los campos m_ que usa ReloadData. Un código externo
    ''' escrito sustituye al combo de conductor; si no encuentra conductor, lanza el error.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub getParametersFromUser()
        m_Responsable = Contacto.Cache.All.FindById(CType(iResponsable.EditValue, Integer))
        m_Flota = Flota.Cache.All.FindById(CType(iFlota.EditValue, Integer))
        m_Conductor = CType(iConductor.EditValue, Integer)
        If Not String.IsNullOrEmpty(iExternalCodeD.Text) Then
            Dim _xofer As DigitalData.Reports.Xofer = DigitalData.Reports.Xofer.DoRead(myApp.User, iExternalCodeD.Text)
            If _xofer Is Nothing Then Throw New ApplicationException(My.Resources.mensajesValidacion.ExternalCodeC_Incorrecte)
            m_Conductor = _xofer.Id
        End If
        m_DataInicial = CDate(iDataInicial.EditValue)
        m_DataFinal = CDate(iDataFinal.EditValue)
    End Sub
    ''' <summary>
    ''' Rellena el combo de flota tomando en cuenta el dato seleccionado en el combo de responsable
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub FillComboFlota()
        Dim i_Responsable As Contacto = Contacto.Cache.All.FindById(CType(iResponsable.EditValue, Integer))
        ' When the all-managers entry is chosen, every fleet is offered.
        Dim mostrarTodas As Boolean = i_Responsable.IsTodos
        UI.Flota.Fill(Me.iFlota, mostrarTodas, True, i_Responsable, True)
    End Sub
    ''' <summary>
    ''' Rellena los conductores al seleccionar una flota en el combo
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub iFlota_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iFlota.SelectedIndexChanged
        FillComboConductor()
    End Sub
    ''' <summary>
    ''' Rellena las flotas y los conductores al seleccionar un responsable en el combo
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub iResponsable_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iResponsable.SelectedIndexChanged
        FillComboFlota()
        FillComboConductor()
    End Sub
    ''' <summary>
    ''' Llena los conductores
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub FillComboConductor()
        Try
            Xofer.FillComboName( _
                iConductor, _
                Contacto.Cache.All.FindById(CType(iResponsable.EditValue, Integer)), _
                Flota.Cache.All.FindById(CType(iFlota.EditValue, Integer)), _
                Not My.Settings.VerSoloConductoresEmpresa _
            )
        Catch ex As Exception
            ' Any failure while filling drivers is shown as this warning instead of being raised.
            MsgBox(My.Resources.ObratorLocal.FlotaSenseXOF, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Imprimir el resultado del listado
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim estilReport As New EstilReportsGrid
        Dim s_titulo As String
        ' Both date boxes must hold text that CDate can parse, or building the title throws.
        s_titulo = String.Format( _
            My.Resources.resActividadesDesconocidas.ActividadesDesconocidasEntreFechas, _
            CDate(iDataInicial.Text).ToShortDateString, _
            CDate(iDataFinal.Text).ToShortDateString _
        )
        estilReport.EstandardFormat(s_titulo, localPrintableComponentLink, True)
        ' The document is built after the title and style are applied, and before the preview.
        localPrintableComponentLink.CreateDocument()
        DigitalReports.Util.PreviewReport(localPrintingSystem, True)
    End Sub
    ''' <summary>
    ''' Carga los datos en el grid
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ReloadData()

        Dim _Disks As DigitalData.Reports.DiskCollection
        Dim _ActivitatsTotals As DigitalData.Reports.ActivitatCollection
        Dim _itmActDes As ActividadConDisco
        Dim _ActividadesAMontrar As List(Of ActividadConDisco)
        Dim _ItmActivitat As DigitalData.Reports.Activitat
        Dim _ActAmostrar As DigitalData.Reports.ActivitatCollection
        Dim _ListPresentar As New List(Of ActividadConDisco)

        ' Reads a week either side of the chosen range. This catches unknown periods that start
        ' before the range or end after it, and pGetItemsRang trims the result back to the range.
        _Disks = DigitalData.Reports.DiskCollection.DoRead(myApp.User, False, _
                m_DataInicial.AddDays(-7), m_DataFinal.AddDays(7), _
                m_Responsable, m_Flota, m_Conductor, _
                DigitalData.Dominio.Flota.TODAS, -1, True)
        ' With no disks, printing is turned off and the grid is emptied.
        If _Disks Is Nothing OrElse _Disks.Count = 0 Then
            btnPrint.Enabled = False
            GridActividadesDesconocidas.DataSource = Nothing
            Exit Sub
        End If
        Dim _ItmDisk As DigitalData.Reports.Disk
        Dim i, j, k, m As Integer

        For i = 0 To _Disks.Count - 1
            _ItmDisk = DirectCast(_Disks.Item(i), DigitalData.Reports.Disk)
            _ActivitatsTotals = DigitalData.Reports.ActivitatCollection.DoRead(App.GetInstance.User, _ItmDisk.Id)
            _ActAmostrar = New DigitalData.Reports.ActivitatCollection
            ' Filtrar desconocidas
            For j = 0 To _ActivitatsTotals.Count - 1
                _ItmActivitat = DirectCast(_ActivitatsTotals.Item(j), DigitalData.Reports.Activitat)
                If _ItmActivitat.IdActivitat = Dictionary.eActivitatInfo.ActivitatDesconeguda Then
                    ' Asignamos esta actividad del disco al listado
                    _ActAmostrar.Add(_ItmActivitat)
                End If
            Next
            ' Actividades desconocidas del mismo disco deben
            '   mostrar la fecha de inicio y la de fin, dado que son diferentes disco
            '   pero comparten id pues pertenecen a una misma incidencia
            For k = 0 To _ActAmostrar.Count - 1
                _ItmActivitat = DirectCast(_ActAmostrar.Item(k), DigitalData.Reports.Activitat)
                ' Every unknown activity first takes the disk date and the disk's end seconds. The
                ' loop then trims the earlier ones.
                _ItmActivitat.SetDateDisk(_ItmDisk.DateDisk)
                _ItmActivitat.SetEndSeconds(_ItmDisk.EndSeconds)
                ' The first argument is the entry's 1-based position in the list at the moment it
                ' is added.
                _ListPresentar.Add(New ActividadConDisco(_ListPresentar.Count + 1, _ItmActivitat, _ItmDisk))
                ' Copiar fechafin a la fecha inicio de la anterior
                If k > 0 Then
                    ' Count-2 is the entry added for the previous unknown period of this same
                    ' disk, because the current one was just appended. Its end is cut to where
                    ' this one begins, so only the last unknown period of a disk keeps the disk's
                    ' end seconds set above.
                    _ListPresentar.Item(_ListPresentar.Count - 2).ActividadDesconocida.SetEndSeconds(_ItmActivitat.BeginSeconds)
                End If
            Next
        Next

        ' Consolidar las diferentes actividades si pertenecen a la misma opening
        ConsolidarActividades(_ListPresentar)

        ' Montar otras actividades
        For m = 0 To _ListPresentar.Count - 1
            _itmActDes = _ListPresentar(m)
            SetAdditionalActivities(_ListPresentar, _itmActDes)
        Next
        ' Ajustar finales
        SetFinActividades(_ListPresentar)

        ' Needs ActividadPosterior, so it runs after neighbours are filled.
        pAjustarFechaFinalDesconocida(_ListPresentar)
        _ActividadesAMontrar = pGetItemsRang(_ListPresentar, m_DataInicial, m_DataFinal)
        ' Printing is allowed only when at least one row falls in the range.
        btnPrint.Enabled = _ActividadesAMontrar.Count > 0
        GridActividadesDesconocidas.DataSource = _ActividadesAMontrar

    End Sub
    ''' <summary>
    ''' Devolver los items en el rango de fechas
    ''' </summary>
    ''' <param name="_Items"></param>
    ''' <param name="_DataInicial"></param>
    ''' <param name="_DataFinal"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function pGetItemsRang(ByVal _Items As List(Of ActividadConDisco), _
                                          ByVal _DataInicial As Date, _
                                          ByVal _DataFinal As Date) As List(Of ActividadConDisco)
        Dim _ItmActDes As ActividadConDisco
        Dim o_DataActDesconegut As Date

        Dim _Return As New List(Of ActividadConDisco)
        If _Items Is Nothing OrElse _Items.Count = 0 Then Return _Return

        For Each _ItmActDes In _Items
            o_DataActDesconegut = _ItmActDes.ActividadDesconocida.DateDisk
            ' Chequear principio
            If o_DataActDesconegut.Date >= _DataInicial AndAlso o_DataActDesconegut.Date <= _DataFinal Then
                _Return.Add(_ItmActDes)
                Continue For
            End If
            ' Chequear final
            If _ItmActDes.ActividadDesconocidaEndDate.Date >= _DataInicial AndAlso _ItmActDes.ActividadDesconocidaEndDate.Date <= _DataFinal Then
                _Return.Add(_ItmActDes)
                Continue For
            End If
            ' Chequear ha comenzado antes de la fecha y acaba despues
            If _ItmActDes.ActividadDesconocida.DateDisk.Date <= _DataInicial AndAlso _ItmActDes.ActividadDesconocidaEndDate.Date >= _DataFinal Then
                _Return.Add(_ItmActDes)
                Continue For
            End If
        Next

        Return _Return : Exit Function
    End Function
    ''' <summary>
    ''' Consolidar las actividades desconocidas que son continuación en el mismo día
    ''' </summary>
    ''' <param name="_actividades"></param>
    ''' <remarks></remarks>
    Private Shared Sub ConsolidarActividades(ByRef _actividades As List(Of ActividadConDisco))
        Dim i As Integer
        ' Walks backwards so RemoveAt(i) never shifts an index still to be visited. An entry
        ' absorbs the next one only when it ends at 86399 (23:59:59), the next begins at 0
        ' (midnight), and the next disk date is exactly one day later. Example: 5 Mar until 86399
        ' and 6 Mar from 0 to 7200 become one entry ending 6 Mar at 7200.
        For i = _actividades.Count - 1 To 1 Step -1
            If _actividades(i - 1).ActividadDesconocida.EndSeconds = 86399 _
                    AndAlso _actividades(i).ActividadDesconocida.BeginSeconds = 0 Then
                ' Chequear que la actividad desconocida del item actual se inicia en el cambio de fecha
                '   de la actividad desconocida inicial
                If _actividades(i).ActividadDesconocida.DateDisk = _actividades(i - 1).ActividadDesconocida.DateDisk.AddDays(1) Then
                    _actividades(i - 1).ActividadDesconocida.SetEndSeconds(_actividades(i).ActividadDesconocida.EndSeconds)
                    ' The merged entry ends where the absorbed entry ends, which is a later day when
                    ' that entry has already absorbed the one after it.
                    _actividades(i - 1).ActividadDesconocidaEndDate = _actividades(i).ActividadDesconocidaEndDate
                    _actividades.RemoveAt(i)
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Asigna la fecha de final a la que proporciona la actividad posterior, si existe
    ''' </summary>
    ''' <param name="_actividades"></param>
    ''' <remarks></remarks>
    Private Sub pAjustarFechaFinalDesconocida(ByRef _actividades As List(Of ActividadConDisco))
        Dim i As Integer
        For i = 0 To _actividades.Count - 1
            ' Si hay actividad posterior y la fecha final de la desconocida es anterior a la de la actividad posterior
            If Not _actividades.Item(i).ActividadPosterior Is Nothing AndAlso _
                _actividades.Item(i).ActividadDesconocidaEndDate < _actividades.Item(i).ActividadPosterior.DateDisk Then
                ' Se asigna como final de actividad desconocida el mismo día que la actividad posterior
                '  ( esto no es exacto del todo, pero dado que la actividad tiene fecha+tiempo
                '    podremos saber el momento en el que empieza y el que acaba y prevalecerá
                '    el tiempo )
                _actividades.Item(i).ActividadDesconocidaEndDate = _actividades.Item(i).ActividadPosterior.DateDisk
            End If
        Next
    End Sub
    ''' <summary>
    ''' Modificar los tiempos de las actividades anteriores a las desconocidas poniendo como final el momento previo al inicio de la desconocida
    ''' </summary>
    ''' <param name="_actividades"></param>
    ''' <remarks></remarks>
    Private Sub SetFinActividades(ByVal _actividades As List(Of ActividadConDisco))
        Dim i As Integer
        Dim lSegons As Integer
        ' Ajustar final de actividades anteriores
        For i = 0 To _actividades.Count - 1
            ' The previous activity ends one second before the unknown period starts. Example:
            ' begin 3600 gives 3599. Any result of zero or less becomes 86399, the last second of
            ' a day.
            lSegons = _actividades(i).ActividadDesconocida.BeginSeconds - 1
            If lSegons <= 0 Then lSegons = 86399
            If Not _actividades(i).ActividadAnterior Is Nothing Then
                _actividades(i).ActividadAnterior.SetEndSeconds(lSegons)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Rellena la info de actividades anteriores y posteriores
    ''' </summary>
    ''' <param name="_actividades"></param>
    ''' <param name="_itm"></param>
    ''' <remarks></remarks>
    Private Sub SetAdditionalActivities(ByVal _actividades As List(Of ActividadConDisco), _
                                        ByVal _itm As ActividadConDisco)

        '   Rellenar actividades anteriores y posteriores para que se obtengan las duraciones reales
        If _itm Is Nothing Then Exit Sub
        Dim _ItmAct As DigitalData.Reports.Activitat
        Dim _ActivitatsTotals As DigitalData.Reports.ActivitatCollection
        Dim _Disks As DigitalData.Reports.DiskCollection
        Dim _ItmDisk, _ItmDiskCerca, _ItmDiskPosterior As DigitalData.Reports.Disk

        ' Leer los discos comprendidos entre la anterior y la posterior actividad
        _Disks = DigitalData.Reports.DiskCollection.DoRead( _
            App.GetInstance.User, _
            False, _
            _itm.ActividadDesconocida.HoraInici.AddDays(-7), _
            _itm.ActividadDesconocida.HoraFi.AddDays(7), _
            Flota.TODAS, _
            _itm.DiscoDesconocido.IdXOF, _
            Flota.TODAS, _
            -1 _
        )
        ' With no disks the item keeps no previous or following activity. Later steps check for
        ' Nothing.
        If _Disks.Count = 0 Then Exit Sub

        _ItmDiskCerca = Nothing
        _ItmDiskPosterior = Nothing
        Dim i As Integer
        For i = 0 To _Disks.Count - 1
            _ItmDisk = DirectCast(_Disks.Item(i), DigitalData.Reports.Disk)
            ' Chequear si es actividad anterior
            If _ItmDisk.EndTime <= _itm.DiscoDesconocido.BeginTime Then
                If _ItmDiskCerca Is Nothing OrElse _ItmDisk.BeginTime > _ItmDiskCerca.EndTime Then
                    _ItmDiskCerca = _ItmDisk
                End If
            End If
            ' Chequear si es actividad posterior
            If _ItmDisk.BeginTime >= _itm.DiscoDesconocido.EndTime Then
                If _ItmDiskPosterior Is Nothing OrElse _ItmDisk.EndTime < _ItmDiskPosterior.BeginTime Then
                    ' Si varias actividades posteriores en diferentes días, tomar la más antigua
                    ' Para asignar actividad posterior debe existir alguna actividad no desconocida (p.e. descanso)
                    ' Leer las actividades de este disco posterior
                    _ActivitatsTotals = DigitalData.Reports.ActivitatCollection.DoRead(App.GetInstance.User, _ItmDisk.Id)
                    ' A following disk that holds only unknown activities is never chosen. This
                    ' also guarantees a known activity after item 0 when item 0 is unknown, so
                    ' Item(1) below exists.
                    If ExistsNonUnknownActivities(_ActivitatsTotals) Then
                        _ItmDiskPosterior = _ItmDisk
                    End If
                End If
            End If
        Next

        ' Rellenar la actividad anterior
        '  Rellena la última actividad siempre que ItmDisk no sea nothing
        If Not _ItmDiskCerca Is Nothing Then
            ' Leer las actividades de este disco anterior
            _ActivitatsTotals = DigitalData.Reports.ActivitatCollection.DoRead(App.GetInstance.User, _ItmDiskCerca.Id)
            ' Expects the previous disk to hold at least one activity. Its last one is taken.
            _ItmAct = DirectCast(_ActivitatsTotals.Item(_ActivitatsTotals.Count - 1), DigitalData.Reports.Activitat)
            _ItmAct.SetDateDisk(_ItmDiskCerca.DateDisk)
            Dim _ActitatDesconegutAnterior As ActividadConDisco = _
                    _actividades.Find( _
                            Function(x As ActividadConDisco) _
                                x.IdIncidencia = _itm.IdIncidencia)

            ' La actividad anterior es la última del disco anterior
            If Not _ActitatDesconegutAnterior Is Nothing Then
                _ActitatDesconegutAnterior.SetActividadAnterior( _
                    _ActivitatsTotals.Item(_ActivitatsTotals.Count - 1), _
                    _ItmDiskCerca _
                )
            End If
        End If
        ' Rellenar la actividad posterior
        If Not _ItmDiskPosterior Is Nothing Then
            ' Leer las actividades de este disco posterior
            _ActivitatsTotals = DigitalData.Reports.ActivitatCollection.DoRead(App.GetInstance.User, _ItmDiskPosterior.Id)
            ' The first activity of the following disk is used. If it is unknown, the second one
            ' is used.
            _ItmAct = DirectCast(_ActivitatsTotals.Item(0), DigitalData.Reports.Activitat)
            If _ItmAct.IdActivitat = Dictionary.eActivitatInfo.ActivitatDesconeguda Then
                _ItmAct = DirectCast(_ActivitatsTotals.Item(1), DigitalData.Reports.Activitat)
            End If
            _ItmAct.SetDateDisk(_ItmDiskPosterior.DateDisk)
            ' It ends where the disk's next activity begins, or with the disk.
            Dim _Seguent As Integer = _ActivitatsTotals.IndexOf(_ItmAct) + 1
            If _Seguent < _ActivitatsTotals.Count Then
                _ItmAct.SetEndSeconds(DirectCast(_ActivitatsTotals.Item(_Seguent), DigitalData.Reports.Activitat).BeginSeconds)
            Else
                _ItmAct.SetEndSeconds(_ItmDiskPosterior.EndSeconds)
            End If
            Dim _ActitatDesconegutPosterior As ActividadConDisco = _
                    _actividades.Find( _
                            Function(x As ActividadConDisco) _
                                x.IdIncidencia = _itm.IdIncidencia)

            ' La actividad posterior es la primera conocida del disco posterior
            If Not _ActitatDesconegutPosterior Is Nothing Then
                _ActitatDesconegutPosterior.SetActividadPosterior( _
                    _ItmAct, _
                    _ItmDiskPosterior _
                )
            End If
        End If
    End Sub
    ''' <summary>
    ''' Para poder identificar una actividad indicada como desconocida hay que comprobar que
    ''' existen otras actividades al margen de las desconocidas. El caso de contaminación
    ''' mal etiquetado en el día 01/04/2009 era uno de los que nos hacia caer en este bucle infinito.
    ''' </summary>
    ''' <param name="acts">Las actividades a mirar si existe alguna diferente de desconocida</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ExistsNonUnknownActivities(ByVal acts As DigitalData.Reports.ActivitatCollection) As Boolean
        Try
            For i As Integer = 0 To acts.Count - 1
                If DirectCast(acts.Item(i), DigitalData.Reports.Activitat).IdActivitat <> Dictionary.eActivitatInfo.ActivitatDesconeguda Then
                    Return True
                End If
            Next
        Catch ex As Exception
            Debugger.Break()
        End Try
        Return False
    End Function
    ''' <summary>
    ''' Deshabilita los otros id en caso de usarse el GID / OPID / VIN
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub iExternalCodeD_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iExternalCodeD.EditValueChanged
        ' Typing an external code disables the manager, fleet and driver filters. Clearing it
        ' enables them again.
        iConductor.Enabled = String.IsNullOrEmpty(iExternalCodeD.Text)
        iResponsable.Enabled = iConductor.Enabled
        iFlota.Enabled = iConductor.Enabled
        If Not iConductor.Enabled Then
            ' Resets to the first entry so the other filters are not applied together with the
            ' code.
            iConductor.SelectedIndex = 0
            iFlota.SelectedIndex = 0
            iResponsable.SelectedIndex = 0
        End If
    End Sub
    ''' <summary>
    ''' Habilita o deshabilita el GID / OPID / VIN
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub iConductor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iConductor.SelectedIndexChanged
        ' The external code can only be entered while the first driver entry is selected.
        iExternalCodeD.Enabled = iConductor.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Pintar de un color las actividades que se intuye que podrían ser consecuencia de parada
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub GridViewActividadesDesconocidas_CustomDrawCell(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles GridViewActividadesDesconocidas.CustomDrawCell
        ' Matches on column Name. Previous and following columns are tinted, except the following
        ' activity's end day and end time. Unknown period columns are pink.
        Select Case e.Column.Name
            Case colActividadAnterior.Name, colDiaIniciAnterior.Name, colHoraIniciAnterior.Name, colDiaFiAnterior.Name, colHoraFiAnterior.Name, _
                colDuracionActividadAnterior.Name, colVisualMatriculaAnterior.Name, _
                colActividadPosterior.Name, colDiaIniciPosterior.Name, colHoraIniciPosterior.Name, colVisualMatriculaPosterior.Name
                e.Appearance.BackColor = Color.AntiqueWhite
            Case colActividadDesconocida.Name, colDiaFiDesconocida.Name, colDiaIniciDesconocida.Name, colDuracionActividadDesconocida.Name, colHoraIniciDesconocida.Name, colHoraFiDesconocida.Name
                e.Appearance.BackColor = Color.LightPink
        End Select
    End Sub
End Class
