' Shows one infraction's details in a read-only form. The constructor stores the infraction,
' styles the controls, and then fills the form. getData chooses label captions and values by
' category, and a colour by severity. FillTableActivitats turns the related tachograph activities
' into grid rows, where each row ends when the next one starts. Two grid event handlers then total
' the durations and colour each activity row. Option Compare Text makes this file's string
' comparisons case-insensitive, including the empty-norm check and the column-name matches.
Option Compare Text
Imports DigitalRules
Imports DigitalTacho
''' <summary>
''' Formulário que sera el detalle de la infraccion 
''' se pasará la infraccion por parametro y la fecha que se está visualizando
''' </summary>
''' <remarks>No estoy utilizando el IdXOF y la fecha, solo es para futura referencia
''' por si fuese necesario,lo dejo de momento</remarks>
Partial Public Class frmInfraccionesDetail
    Inherits DevExpress.XtraEditors.XtraForm
    Private _infraccio As Infraccion
    Private _idXOF As Integer = 0
    Private _actualDayDisplayed As Date = Nothing

    ''' <summary>
    ''' Running total of activity minutes for the grid footer. The summary handler resets it at
    ''' Start, adds to it on each Calculate and formats it at Finalize.
    ''' </summary>
    Private SummaryMinutesActivitat As Integer

    Public Sub New(ByVal infraccio As Infraccion, ByVal IdXOF As Integer)
        MyBase.New()

        'Llamada necesaria para el diseñador.
        InitializeComponent()

        'Agregue cualquier inicialización después de la llamada a InitializeComponent().
        _infraccio = infraccio
        _idXOF = IdXOF
        ' Converting the short-date string back into a Date keeps only the day of FechaFin, at
        ' midnight. The conversion uses the current culture.
        _actualDayDisplayed = _infraccio.FechaFin.ToShortDateString

        ' Styling runs before getData, so the grid options are already set when the data source is
        ' bound.
        Me.defineScreen()

        Me.getData()
    End Sub
    Private Sub defineScreen()
        ' Any exception from the styling calls is discarded. The form still opens, keeping
        ' whatever settings were applied before the failure.
        Try
            Estil.FormObsolete(Me, False, False)
            Estil.Look(Me.mDefaultLookAndFeel)
            Estil.GridObsolete(Me.gridActividades, Me.gvActividades)
            gridActividades.UseEmbeddedNavigator = False
            gvActividades.OptionsView.ShowGroupPanel = False

            Me.StartPosition = FormStartPosition.CenterScreen
            ' Makes the grid read-only, so the Activitat rows cannot be edited.
            gvActividades.OptionsBehavior.Editable = False
        Catch ex As Exception

        End Try
        
    End Sub
    Private Sub getData()

        xNombre.Text = _infraccio.Nombre
        xDescripcio.Text = _infraccio.Descripcion
        xFechaIni.Text = _infraccio.FechaInicio.ToString("g")
        xFechaFin.Text = _infraccio.FechaFin.ToString("g")

        ' The category decides what the "current" and "limit" lines mean. For the two time
        ' categories, both values are shown in hh:mm. The percentage is multiplied by 100 before
        ' formatting, and the % sign is literal text, so 0.125 shows as "12.50%".
        Select Case _infraccio.Categoria
            Case Infraccion.CategoriaInfraccion.REAL_WORK_TIME
                layLimite.Text = My.Resources.frmInfraccionesLocal.sancioConduccioLinia2
                layActual.Text = My.Resources.frmInfraccionesLocal.sancioConduccioLinia1
                xLinia1.Text = String.Format(My.Resources.frmInfraccionesLocal.sancioHores, Common.Format_hhmm(_infraccio.ValorActual))
                xLinia2.Text = String.Format(My.Resources.frmInfraccionesLocal.sancioHores, Common.Format_hhmm(_infraccio.ValorLimite))
                xLinia3.Text = String.Format("{0:##0.00}%", _infraccio.Porcentaje * 100)
            Case Infraccion.CategoriaInfraccion.CONTINUOUS_DRIVING
                layLimite.Text = My.Resources.frmInfraccionesLocal.sancioDescansLinia2
                layActual.Text = My.Resources.frmInfraccionesLocal.sancioDescansLinia1
                xLinia1.Text = String.Format(My.Resources.frmInfraccionesLocal.sancioHores, Common.Format_hhmm(_infraccio.ValorActual))
                xLinia2.Text = String.Format(My.Resources.frmInfraccionesLocal.sancioHores, Common.Format_hhmm(_infraccio.ValorLimite))
                xLinia3.Text = String.Format("{0:##0.00}%", _infraccio.Porcentaje * 100)
            Case Infraccion.CategoriaInfraccion.SPEED
                ' Only SPEED_NOSTOP fills these labels. Other speed types, and categories not
                ' listed here, keep the designer's default texts.
                If _infraccio.Tipo = Infraccion.TipoInfraccion.SPEED_NOSTOP Then
                    layActual.Text = My.Resources.frmInfraccionesLocal.sancioVelocitatLinia1
                    layLimite.Text = My.Resources.ObratorLocal.VEH
                    ' For this type the second line shows the vehicle plate instead of a limit
                    ' value.
                    xLinia1.Text = String.Format(My.Resources.frmInfraccionesLocal.sancioKms, _infraccio.ValorActual)
                    xLinia2.Text = _infraccio.Matricula
                    xLinia3.Text = String.Format("{0:##0.00}%", _infraccio.Porcentaje * 100)
                End If

        End Select

        Select Case _infraccio.Nivel
            Case Infraccion.NivelInfraccion.MUY_GRAVE
                xNivel.BackColor = My.Settings.Color_InfraMGrave
                xNivel.Text = My.Resources.frmInfraccionesLocal.Infraccion_Muy_Grave
            Case Infraccion.NivelInfraccion.GRAVE
                xNivel.BackColor = My.Settings.Color_InfraGrave
                xNivel.Text = My.Resources.frmInfraccionesLocal.Infraccion_Grave
            Case Infraccion.NivelInfraccion.LEVE
                xNivel.BackColor = My.Settings.Color_InfraLeve
                xNivel.Text = My.Resources.frmInfraccionesLocal.Infraccion_Leve
            Case Infraccion.NivelInfraccion.INCIDENCIA
                xNivel.BackColor = My.Settings.Color_InfraIncidencia
                xNivel.Text = My.Resources.frmInfraccionesLocal.Infraccion_Incidencia
            ' An unrecognised level gets a white background and the enum's own name as its text.
            Case Else
                xNivel.BackColor = Color.White
                xNivel.Text = _infraccio.Nivel.ToString
        End Select

        Me.FillTableActivitats(_infraccio.ActividadesRelacionadas, _infraccio.FechaFin)

        xLegislacio.Text = _infraccio.ArticuloInfraccion
        xImporte.Text = _infraccio.ImporteSancion
        xReglamento.Text = _infraccio.Reglamento
        xNorma.Text = _infraccio.NormaSancionadora
        xSancion.Text = _infraccio.ArticuloSancionador
        ' The sanctioning-norm section is shown only when a norm is present.
        If xNorma.Text = String.Empty Then
            LayoutBaremo.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        Else
            LayoutBaremo.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
        End If
    End Sub
    ''' <summary>
    ''' Función que se encargará de añadir a la tabla virtual las columnas necesarias para la visualización
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub FillTableActivitats(ByVal activitats As System.Collections.Generic.List(Of DigitalTacho.Dictionary.TimeActivity), ByVal fechaFin As Date)
        Dim _lista As New ArrayList()
        Dim blnEsElUltimoRegistroDelDia As Boolean = False

        ' Each activity ends where the next one starts, and the last one ends at fechaFin. With an
        ' empty list, the grid is bound to an empty list.
        For i As Integer = 0 To activitats.Count - 1
            Dim _dProxHora As Date = Nothing
            If Not i = activitats.Count - 1 Then
                _dProxHora = activitats.Item(i + 1).DateHour
            Else
                _dProxHora = fechaFin
            End If

            Dim _newdr As Activitat = GetDadesAmpliades(activitats.Item(i), _dProxHora)
            If _newdr IsNot Nothing Then
                _lista.Add(_newdr)
            End If

        Next
        gridActividades.DataSource = _lista

    End Sub
    ''' <summary>
    ''' Builds one grid row from a tachograph activity and its end time. Both times are rounded to
    ''' the nearest minute: 30 seconds are added, then the seconds are dropped. So 10:14:30 becomes
    ''' 10:15 and 10:14:29 becomes 10:14.
    ''' </summary>
    Private Function GetDadesAmpliades(ByVal datasource As DigitalTacho.Dictionary.TimeActivity, ByVal _dProxHora As Date) As Activitat
        Dim acti As New Activitat
        Dim _dateini As Date = datasource.DateHour.AddSeconds(30)
        _dateini = _dateini.AddSeconds(-(_dateini.Second))
        Dim _datefin As Date = _dProxHora.AddSeconds(30)
        _datefin = _datefin.AddSeconds(-(_datefin.Second))
        acti.DescripcioActivitat = descripcioActivitat(datasource.Activity)
        acti.HoraInici = _dateini
        acti.HoraFi = _datefin
        acti.IdActivitat = datasource.Activity
        ' CDate(Nothing) is Date.MinValue. An end time left at its default stays MinValue after
        ' rounding, and in that case Temps is not set.
        If acti.HoraFi <> CDate(Nothing) Then
            ' Both ends are whole minutes, so DateDiff gives the exact gap. For example, 10:15 to
            ' 11:40 gives 85 minutes.
            Dim minut As Integer = DateDiff(DateInterval.Minute, acti.HoraInici, acti.HoraFi)
            acti.Temps = DigitalTacho.Util.GethhmmFromMinutes(minut)
        End If
        Return acti
    End Function
    ''' <summary>
    ''' funció que fa la traducció de les diferents activitats
    ''' </summary>
    ''' <param name="idActivitat"></param>
    ''' <returns>cadena amb la traducció</returns>
    ''' <remarks></remarks>
    Private Function descripcioActivitat(ByVal idActivitat As FileTGD.Dictionary.eActivitatInfo) As String
        Dim _s As String = String.Empty
        Select Case idActivitat
            Case FileTGD.Dictionary.eActivitatInfo.Driving
                _s = My.Resources.ObratorLocal.Activity_Drive
            Case FileTGD.Dictionary.eActivitatInfo.Available
                _s = My.Resources.ObratorLocal.Activity_Available
            Case FileTGD.Dictionary.eActivitatInfo.Rest
                _s = My.Resources.ObratorLocal.Activity_Pause
            Case FileTGD.Dictionary.eActivitatInfo.Work
                _s = My.Resources.ObratorLocal.Activity_Work
            Case Else
        End Select
        Return _s
    End Function

    ''' <summary>
    ''' Evento del calculo de totales 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub GridView1_CustomSummaryCalculate(ByVal sender As Object, ByVal e As DevExpress.Data.CustomSummaryEventArgs) Handles gvActividades.CustomSummaryCalculate

        ' Only the summary on the Temps field is handled. Other summary items get no TotalValue
        ' from this handler.
        Dim strCol As String = CType(e.Item, DevExpress.XtraGrid.GridSummaryItem).FieldName

        Dim grid As DevExpress.XtraGrid.Views.Grid.GridView = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)

        ' Initialization
        If e.SummaryProcess = DevExpress.Data.CustomSummaryProcess.Start Then
            SummaryMinutesActivitat = 0
        End If

        ' Calculation
        If e.SummaryProcess = DevExpress.Data.CustomSummaryProcess.Calculate Then
            Select Case strCol
                Case colTemps.FieldName
                    ' Temps holds hh:mm text, so each value is parsed back into minutes before
                    ' being added.
                    SummaryMinutesActivitat += Common.getMinutesFromHHMM(e.FieldValue.ToString)
            End Select
        End If

        ' Finalization - total value calculation
        If e.SummaryProcess = DevExpress.Data.CustomSummaryProcess.Finalize Then
            Select Case strCol
                Case colTemps.FieldName
                    ' The footer shows the summed minutes in the same hh:mm form as the rows.
                    e.TotalValue = Common.Format_hhmm(SummaryMinutesActivitat)
            End Select
        End If

    End Sub

    Private Sub GridView1_RowCellStyle(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles gvActividades.RowCellStyle

        ' RowCellStyleEventArgs is cast to CustomRowCellEventArgs to read the column's name.
        Dim _CellColumnName As String = CType(e, DevExpress.XtraGrid.Views.Base.CustomRowCellEventArgs).Column.Name
        Select Case _CellColumnName

            Case colDescripcioActivitat.Name
                ' The activity id is read from the same row's colIdActivitat cell. It is converted
                ' to Byte to compare with the eActivitatInfo values.
                Dim rowVal As Byte = CByte(gvActividades.GetRowCellValue(e.RowHandle, colIdActivitat))
                Select Case rowVal
                    Case FileTGD.Dictionary.eActivitatInfo.Driving
                        ' Each activity's configured colour is passed through Common.getLowColor
                        ' before use as the cell background.
                        e.Appearance.BackColor = Common.getLowColor(0, My.Settings.Color_Drive)
                    Case FileTGD.Dictionary.eActivitatInfo.Available
                        e.Appearance.BackColor = Common.getLowColor(0, My.Settings.Color_Available)
                    Case FileTGD.Dictionary.eActivitatInfo.Rest
                        e.Appearance.BackColor = Common.getLowColor(0, My.Settings.Color_Pause)
                    Case FileTGD.Dictionary.eActivitatInfo.Work
                        e.Appearance.BackColor = Common.getLowColor(0, My.Settings.Color_Work)
                End Select
                ' Every description cell gets a white second colour and black text. An id outside
                ' the four cases keeps its default background.
                e.Appearance.BackColor2 = Color.White
                e.Appearance.ForeColor = Color.Black
            Case Else
        End Select
    End Sub

End Class
