' Builds a lost-time report for tachograph drivers. The user picks a responsible contact, a fleet,
' a driver or an external driver code, a date range and the activities to count, and the print
' button turns those choices into a grouped preview. btnPrint_Click first copies the controls into
' the m_ fields through getParametersFromUser. pLoadDades then resolves one driver or every driver
' of the fleet, loads each driver's data over a widened window and runs the rules engine for each
' driver, and PrintReport binds the resulting periods to repAnalisisTiempos, grouped by driver and
' week. The combo handlers keep the responsible, fleet and driver lists consistent and keep the
' driver choice and the external code apart.
Option Compare Text

Imports DevExpress.XtraEditors
Imports Ixtavex.CommonTools
Imports DigitalData.Dominio.ExtensionMethods

Imports DigitalTacho
Imports DigitalRules
Public Class viewTiemposPerdidos

#Region "Members"
  ''' <summary>
  ''' Supplies the User passed to every data read in this form.
  ''' </summary>
  Private myApp As App = App.GetInstance
  ''' <summary>
  ''' The m_ fields hold the user's choices and only become meaningful once getParametersFromUser
  ''' has run; Retrieve_Xofer, the Retreive_ loaders, pLoadDades and PrintReport all read them.
  ''' </summary>
  Private m_Flota As DigitalData.Dominio.Flota = DigitalData.Dominio.Flota.TODAS
  Private m_ExternalCodeD As String = String.Empty
  Private m_Conductor As Integer = 0
  Private m_DataInicial As DateTime = Nothing
  Private m_DataFinal As DateTime = Nothing
  Private Const ItemPageBreak As Integer = 0

  Private Const SHOW_NINGUNA As Boolean = True
  Private Const SHOW_TODAS As Boolean = True
  Private Const ONLY_ENABLE As Boolean = True

#End Region ' Var Members


  ''' <summary>
  ''' DefineScreen runs here and again from the Load handler, so combos and default dates are set
  ''' twice; anything added to DefineScreen must tolerate being run more than once.
  ''' </summary>
  Public Sub New()

    ' Llamada necesaria para el Diseñador de Windows Forms.
    Me.InitializeComponent()

    'Add any initialization after the InitializeComponent() call.
    Me.DefineScreen()

  End Sub

  Private Sub viewHoresConductor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    ' Defineix la pantalla i les seves dades
    Me.DefineScreen()
  End Sub

  ''' <summary>
  ''' The responsible combo must be filled first, because FillComboFlota and FillComboConductor look
  ''' up the contact from iResponsable.EditValue; the fleet combo likewise comes before the driver
  ''' combo, which reads iFlota.EditValue. Any exception skips the remaining steps and is only shown
  ''' in a message box.
  ''' </summary>
  Private Sub DefineScreen()
    Try
      Estil.FormObsolete(Me, False, True)
      Estil.Look(DefaultLookAndFeel)

      Call Estil.DateEdit(iDataInicial)
      Call Estil.DateEdit(iDataFinal)
      Call UI.Contacto.Fill(iResponsable, ONLY_ENABLE, SHOW_TODAS) ' Recupera els Contactes del Resposable

      Me.FillComboFlota()
      Me.FillComboConductor()

      ' Valors per defecte
      iDataInicial.EditValue = Today.AddMonths(-1)
      ' With the line above, the default range spans one calendar month ending today; AddMonths
      ' clamps the day, so on 31 March the start is the last day of February.
      iDataFinal.EditValue = Today

    Catch ex As Exception
      MessageBox.Show(ex.Message, "Obrator")
    End Try

  End Sub

  ''' <summary>
  ''' Any exception from reading the controls, resolving the driver (including an unknown external
  ''' code) or loading data ends here as a message box, and no report is shown.
  ''' </summary>
  Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.Click
    Try
      ' Mostra el resultat
      getParametersFromUser() ' Comprova parametres entrats per l'usuari i els carrega a les variables privades
      Me.PrintReport()

    Catch ex As Exception
      MessageBox.Show(ex.Message, "Obrator")
      Exit Sub
    End Try
  End Sub

  ''' <summary>
  ''' Loads the fleet, driver, external code and dates into the private fields. The external code
  ''' is only checked by Retrieve_Xofer, when no driver is chosen in the combo.
  ''' </summary>
  Private Sub getParametersFromUser()
    m_Flota = DigitalData.Dominio.Flota.Cache.All.FindById(Convert.ToInt32(iFlota.EditValue))
    ' An empty driver value converts to 0, and Retrieve_Xofer then reads with that id.
    m_Conductor = Convert.ToInt32(iConductor.EditValue)
    m_ExternalCodeD = iExternalCodeD.Text
    m_DataInicial = CDate(iDataInicial.EditValue)
    m_DataFinal = CDate(iDataFinal.EditValue)
  End Sub

  ''' <summary>
  ''' addAmbTots comes from the selected contact, so whether the fleet list offers an all-fleets
  ''' entry depends on the responsible chosen; there is no Try here, so failures reach the caller's
  ''' handler.
  ''' </summary>
  Private Sub FillComboFlota()
    Dim contacto As DigitalData.Dominio.Contacto = DigitalData.Dominio.Contacto.Cache.All.FindById(iResponsable.EditValue)
    Dim addAmbTots As Boolean = contacto.IsTodos()

    UI.Flota.Fill(iFlota, addAmbTots, ONLY_ENABLE, contacto, SHOW_TODAS)

  End Sub

  ''' <summary>
  ''' The driver list depends on both the selected responsible and the selected fleet, and drivers
  ''' without a card are left out when VerSoloConductoresEmpresa is on. Every exception, whatever
  ''' its cause, shows the same FlotaSenseXOF warning.
  ''' </summary>
  Private Sub FillComboConductor()
    Try
      Dim contacto As DigitalData.Dominio.Contacto = DigitalData.Dominio.Contacto.Cache.All.FindById(iResponsable.EditValue)
      Dim flota As DigitalData.Dominio.Flota = DigitalData.Dominio.Flota.Cache.All.FindById(iFlota.EditValue)
      Dim IncluyeConductoresSinTarjeta As Boolean = Not My.Settings.VerSoloConductoresEmpresa
      Xofer.FillComboName(iConductor, contacto, flota, IncluyeConductoresSinTarjeta)

    Catch ex As Exception
      MsgBox(My.Resources.ObratorLocal.FlotaSenseXOF, MsgBoxStyle.Exclamation)
    End Try

  End Sub

#Region "SoftTach v2"

  ''' <summary>
  ''' Also bound to iResponsable; on a responsible change iResponsable_SelectedIndexChanged runs as
  ''' well and refills the fleets before the drivers, so the driver combo is filled more than once
  ''' per change.
  ''' </summary>
  Private Sub iFlota_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iFlota.SelectedIndexChanged, iResponsable.SelectedIndexChanged
    FillComboConductor()
  End Sub

  Private Sub iResponsable_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iResponsable.SelectedIndexChanged
    FillComboFlota()
    FillComboConductor()
  End Sub

  ''' <summary>
  ''' Tries the driver id first and the external code only when that read returns Nothing. Nothing
  ''' with an empty code means no single driver, which pLoadDades takes as every driver of m_Flota;
  ''' a non-empty code that matches nothing throws instead, so a mistyped code cannot widen the
  ''' report to the whole fleet.
  ''' </summary>
  Private Function Retrieve_Xofer() As DigitalData.Reports.Xofer
    Dim xofer As DigitalData.Reports.Xofer
    xofer = DigitalData.Reports.Xofer.DoRead(myApp.User, m_Conductor)
    If xofer Is Nothing AndAlso Not String.IsNullOrEmpty(m_ExternalCodeD) Then
      xofer = DigitalData.Reports.Xofer.DoRead(myApp.User, m_ExternalCodeD)
      If xofer Is Nothing Then
        Throw New ApplicationException(My.Resources.mensajesValidacion.ExternalCodeC_Incorrecte)
      End If
    End If
    Return xofer
  End Function

  ''' <summary>
  ''' Like the other Retreive_ loaders, it widens the user's range by _NumDiesExtra on both sides:
  ''' with 10 to 20 March and a span of 2 days, the read covers 8 to 22 March.
  ''' </summary>
  Private Function Retreive_PeriodosFueraDeAmbito(ByVal IdXofer As Integer, ByVal _NumDiesExtra As TimeSpan) As List(Of DigitalTacho.FileTGD.Dictionary.SpecificConditionPeriod)
    Dim _rtn As List(Of DigitalTacho.FileTGD.Dictionary.SpecificConditionPeriod)
    _rtn = DigitalData.Reports.Ferry.DoRead(Me.myApp.User, IdXofer, Me.m_DataInicial.Add(-_NumDiesExtra), Me.m_DataFinal.Add(_NumDiesExtra))
    Return _rtn
  End Function

  Private Function Retreive_Actividades(ByVal IdXofer As Integer, ByVal _NumDiesExtra As TimeSpan) As DigitalTacho.Dictionary.TimeActivityCollection
    Dim _rtn As DigitalTacho.Dictionary.TimeActivityCollection
    _rtn = DigitalData.CreateCommon.LoadTimeActivities(Me.myApp.User, Me.m_DataInicial.Add(-_NumDiesExtra), Me.m_DataFinal.Add(_NumDiesExtra), IdXofer)
    Return _rtn
  End Function

  ''' <summary>
  ''' pLoadDades reads discs first, because their count decides whether the other three loaders run
  ''' for that driver.
  ''' </summary>
  Private Function Retreive_Discs(ByVal IdXofer As Integer, ByVal _NumDiesExtra As TimeSpan) As DigitalTacho.Dictionary.DiscCollection
    Dim _rtn As DigitalTacho.Dictionary.DiscCollection
    _rtn = DigitalData.CreateCommon.LoadDiscos(Me.myApp.User, Me.m_DataInicial.Add(-_NumDiesExtra), Me.m_DataFinal.Add(_NumDiesExtra), IdXofer)
    Return _rtn
  End Function

  Private Function Retreive_Places(ByVal IdXofer As Integer, ByVal _NumDiesExtra As TimeSpan) As DigitalTacho.Dictionary.PlaceCollection
    Dim _rtn As DigitalTacho.Dictionary.PlaceCollection
    _rtn = DigitalData.CreateCommon.LoadPlaces(Me.myApp.User, Me.m_DataInicial.Add(-_NumDiesExtra), Me.m_DataFinal.Add(_NumDiesExtra), IdXofer)
    Return _rtn
  End Function

  ''' <summary>
  ''' Returns one flat list of periods for all analysed drivers. Data is gathered in a first pass
  ''' and analysed in a second, each with its own progress window; the four col_ lists are parallel
  ''' to lXofers, so entry j of each list belongs to driver j.
  ''' </summary>
  Private Function pLoadDades() As List(Of DigitalRules.Analisis.PeriodoJornadaConduccion)

    Dim i_rtn As New List(Of DigitalRules.Analisis.PeriodoJornadaConduccion)
    Dim lXofers As New List(Of DigitalData.Reports.Xofer)
    Dim col_Activities As New List(Of DigitalTacho.Dictionary.TimeActivityCollection)
    Dim col_Discs As New List(Of DigitalTacho.Dictionary.DiscCollection)
    Dim _col_PeriodosFueraDeAmbito As New List(Of List(Of DigitalTacho.FileTGD.Dictionary.SpecificConditionPeriod))
    Dim _col_Paces As New List(Of DigitalTacho.Dictionary.PlaceCollection)
    Dim xof As DigitalData.Reports.Xofer = Me.Retrieve_Xofer()
    ' When no single driver is resolved, every driver of the fleet is analysed; a Nothing
    ' collection leaves lXofers empty, so both passes do nothing and an empty list reaches
    ' PrintReport.
    If xof Is Nothing Then
      Dim _xofers As DigitalData.Reports.XoferCollection = Obrator.Xofer.getXofers(Me.m_Flota)
      If _xofers IsNot Nothing Then
        For Each _xof As DigitalData.Reports.Xofer In _xofers
          lXofers.Add(_xof)
        Next
      End If

    Else
      lXofers.Add(xof)
    End If

    ' One margin, taken from the rules for the IslaNoSuperior2300M2 setting, is applied to every
    ' loader, so the data read covers days just outside the chosen range.
    Dim _NumDiesExtra As TimeSpan = DigitalRules.Rules.GetDiesExtraAnalitzarInfraccions(My.Settings.IslaNoSuperior2300M2)

    'comença la lectura de dades de treball
    Dim frm As New frmProgressBar(lXofers.Count)
    frm.Show()

    frm.ChangeText(My.Resources.wCtlViewInfraccionesDetalladas.stepCargandoActividades + " ...")
    For i As Integer = 0 To lXofers.Count - 1

      xof = lXofers.Item(i)
      frm.MoveToStep(i + 1)
      col_Discs.Add(Me.Retreive_Discs(xof.Id, _NumDiesExtra))
      ' A driver with no discs still gets empty placeholders in the other three lists, which keeps
      ' every list the same length as lXofers and aligned with it.
      If col_Discs.Item(col_Discs.Count - 1).Count > 0 Then
        col_Activities.Add(Me.Retreive_Actividades(xof.Id, _NumDiesExtra))
        _col_PeriodosFueraDeAmbito.Add(Me.Retreive_PeriodosFueraDeAmbito(xof.Id, _NumDiesExtra))
        _col_Paces.Add(Me.Retreive_Places(xof.Id, _NumDiesExtra))
      Else
        col_Activities.Add(New DigitalTacho.Dictionary.TimeActivityCollection(0))
        _col_PeriodosFueraDeAmbito.Add(New List(Of DigitalTacho.FileTGD.Dictionary.SpecificConditionPeriod))
        _col_Paces.Add(New DigitalTacho.Dictionary.PlaceCollection)
      End If

    Next

    frm.Close()

    'comença la analisis de dades
    frm = New frmProgressBar(lXofers.Count)
    frm.Show()

    For j As Integer = 0 To lXofers.Count - 1
      ' Any error in one driver's analysis is swallowed, so that driver contributes no periods and
      ' the remaining drivers are still analysed.
      Try
        frm.ChangeText(My.Resources.wCtlViewInfraccionesDetalladas.stepAnalizandoActividades + " " + lXofers(j).LargeName + " ...")
        frm.MoveToStep(j + 1)
        ' Same no-disc test as the first pass, so the placeholders are never analysed.
        If col_Discs.Item(j).Count = 0 Then Continue For


        ' The infraction engine receives the widened end date, while GestorSemanaConduccion below
        ' receives the user's unwidened dates.
        Dim ges_infr As New DigitalRules.GestorInfracciones(col_Activities.Item(j), col_Discs.Item(j), My.Settings.UnificarDescansos, My.Settings.IslaNoSuperior2300M2, DigitalTacho.FileTGD.Country.GetCountry(My.Settings.CountryCodeCompany), _col_PeriodosFueraDeAmbito.Item(j), _col_Paces.Item(j), DigitalRules.eBaremoSancionador.DEFAULT_ReglamentoCEE, Me.m_DataFinal.Add(_NumDiesExtra))
        Dim lActivitats As New List(Of DigitalTacho.FileTGD.Dictionary.eActivitatInfo)
        ' The checklist position decides the activity: items 0 to 3 map to driving, availability,
        ' work and rest, and any further items are ignored, so reordering chkActivities changes
        ' the meaning. The list is rebuilt for every driver but always comes out the same.
        For i As Integer = 0 To Me.chkActivities.Items.Count - 1
          If Me.chkActivities.Items.Item(i).CheckState = CheckState.Checked Then
            Select Case i
              Case 0
                lActivitats.Add(DigitalTacho.FileTGD.Dictionary.eActivitatInfo.Conduciendo)
              Case 1
                lActivitats.Add(DigitalTacho.FileTGD.Dictionary.eActivitatInfo.Disponibilidad)
              Case 2
                lActivitats.Add(DigitalTacho.FileTGD.Dictionary.eActivitatInfo.Tiempo_Trabajo)
              Case 3
                lActivitats.Add(DigitalTacho.FileTGD.Dictionary.eActivitatInfo.Descanso)
            End Select
          End If
        Next

        Dim gestor As New DigitalRules.Analisis.GestorSemanaConduccion(lXofers(j).Id, lXofers(j).LargeName, lXofers(j).CardNumber14, Pais.GetNameCountryNum(lXofers(j).CountryCode), lActivitats, ges_infr, Me.m_DataInicial, Me.m_DataFinal)
        i_rtn.AddRange(gestor.GetPeriodos())

      Catch ex As Exception
        'super...continue
      End Try
    Next

    frm.Close()
    Return i_rtn

  End Function

#End Region

#Region "SheetUnified"

  ''' <summary>
  ''' The report is built before the data is loaded; when the load yields no periods, msgNoData is
  ''' shown and the method returns without a preview.
  ''' </summary>
  Private Sub PrintReport()

    ' Recuperem les dades a mostrar
    Dim lDades As List(Of DigitalRules.Analisis.PeriodoJornadaConduccion)
    Dim _GroupField As DevExpress.XtraReports.UI.GroupField

    ' Creem Report
    Dim myReport As New DigitalReports.repAnalisisTiempos()
    ' Each driver group starts on a new page.
    myReport.GroupConductor.PageBreak = DevExpress.XtraReports.UI.PageBreak.BeforeBand

    ' Carrega dades
    lDades = Me.pLoadDades()
    If lDades Is Nothing OrElse lDades.Count = 0 Then
      MsgBox(My.Resources.ObratorLocal.msgNoData, MsgBoxStyle.Exclamation)
      Exit Sub
    End If

    ' Propietats estandard
    myReport.DataSource = lDades

    ' Omplim els canvis
    myReport.dBeginTime.DataBindings.Add("Text", lDades, "VisualInicio")
    myReport.dEndTime.DataBindings.Add("Text", lDades, "VisualFin")
    myReport.dHoresPerPausa.DataBindings.Add("Text", lDades, "DescansoDiarioTiempoMaximoFinalizacionConduccionMinutos")
    myReport.dCond.DataBindings.Add("Text", lDades, "TiempoConduccionMinutos")
    myReport.dCondP.DataBindings.Add("Text", lDades, "VisualPorcentageTiempoConduccionJornada")
    ' Each Sem cell binds the same minutes field as its detail cell and sets its summary to Sum,
    ' so it shows the total of those minutes over its summary range. Cells without a Sem twin,
    ' such as dMaxC or the percentages, are shown only for each period.
    myReport.dCondSem.DataBindings.Add("Text", lDades, "TiempoConduccionMinutos")
    myReport.dCondSem.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum
    myReport.dDisp.DataBindings.Add("Text", lDades, "TiempoDisponibilidadMinutos")
    myReport.dDispP.DataBindings.Add("Text", lDades, "VisualPorcentageTiempoDisponibilidadJornada")
    myReport.dDispSem.DataBindings.Add("Text", lDades, "TiempoDisponibilidadMinutos")
    myReport.dDispSem.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum
    myReport.dTrab.DataBindings.Add("Text", lDades, "TiempoTrabajoMinutos")
    myReport.dTrabP.DataBindings.Add("Text", lDades, "VisualPorcentageTiempoTrabajoJornada")
    myReport.dTrabSem.DataBindings.Add("Text", lDades, "TiempoTrabajoMinutos")
    myReport.dTrabSem.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum
    myReport.dTPD.DataBindings.Add("Text", lDades, "TiempoNoAprovechadoJornadaMinutos")
    myReport.dTPDSem.DataBindings.Add("Text", lDades, "TiempoNoAprovechadoJornadaMinutos")
    myReport.dTPDSem.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum
    myReport.dTP.DataBindings.Add("Text", lDades, "TiempoProductividadMinutos")
    myReport.dTPSem.DataBindings.Add("Text", lDades, "TiempoProductividadMinutos")
    myReport.dTPSem.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum
    myReport.dHP.DataBindings.Add("Text", lDades, "TiempoJornadaMinutos")
    myReport.dHPSem.DataBindings.Add("Text", lDades, "TiempoJornadaMinutos")
    myReport.dHPSem.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum
    myReport.dHNP.DataBindings.Add("Text", lDades, "TiempoHorasMuertasJornadaMinutos")
    myReport.dHNPSem.DataBindings.Add("Text", lDades, "TiempoHorasMuertasJornadaMinutos")
    myReport.dHNPSem.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum
    myReport.dCondLost.DataBindings.Add("Text", lDades, "TiempoConduccionPerdidaMinutos")
    myReport.dCondLostSem.DataBindings.Add("Text", lDades, "TiempoConduccionPerdidaMinutos")
    myReport.dCondLostSem.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum
    myReport.dMaxC.DataBindings.Add("Text", lDades, "TiempoMaximoConduccionMinutos")
    myReport.dTPC.DataBindings.Add("Text", lDades, "TiempoHastaPrimeraConduccionMinutos")
    myReport.dTPCSem.DataBindings.Add("Text", lDades, "TiempoHastaPrimeraConduccionMinutos")
    myReport.dTPCSem.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum
    myReport.dTUC.DataBindings.Add("Text", lDades, "TiempoUltimaConduccionHastaFinalMinutos")
    myReport.dTUCSem.DataBindings.Add("Text", lDades, "TiempoUltimaConduccionHastaFinalMinutos")
    myReport.dTUCSem.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum
    myReport.dTNP.DataBindings.Add("Text", lDades, "TiempoNoProductivoMinutos")
    myReport.dTNPSem.DataBindings.Add("Text", lDades, "TiempoNoProductivoMinutos")
    myReport.dTNPSem.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum
    myReport.dFechaLimite.DataBindings.Add("Text", lDades, "VisualFinLimiteJornada")
    myReport.dTDD.DataBindings.Add("Text", lDades, "MinimoDescansoMinutos")
    myReport.dTiempoCondExtDiariaNoRealizada.DataBindings.Add("Text", lDades, "TiempoSemanalParaHacerConduccionExtendidaMinutos")
    myReport.dTNPTotal.DataBindings.Add("Text", lDades, "TiempoNoProductivoSemanaMinutos")


    ' These header labels bind to the same period list, so they show the week, driver name,
    ' country and card of the current rows.
    myReport.lblSetmana.DataBindings.Add("Text", lDades, "VisualSemana")
    myReport.lblConductor.DataBindings.Add("Text", lDades, "ConductorNom")
    myReport.lblCountryXof.DataBindings.Add("Text", lDades, "CountryName")
    myReport.lblCardNumber.DataBindings.Add("Text", lDades, "CardNumber")

    ' Titol
    myReport.lblTitulo.Text = myReport.lblTitulo.Text + " " + _
                            "[" + Me.m_DataInicial.Date.ToString("d") + " - " + _
                            Me.m_DataFinal.Date.ToString("d") + "]"

    ' Establim groupField per agrupar
    _GroupField = New DevExpress.XtraReports.UI.GroupField()
    ' The driver group is cleared and regrouped by ConductorCodi in ascending order, so the rows
    ' of one driver stay together and drivers print in code order.
    myReport.GroupConductor.GroupFields.Clear()
    _GroupField.FieldName = "ConductorCodi"
    _GroupField.SortOrder = DevExpress.XtraReports.UI.XRColumnSortOrder.Ascending
    myReport.GroupConductor.GroupFields.Add(_GroupField)

    _GroupField = New DevExpress.XtraReports.UI.GroupField()
    _GroupField.FieldName = "SemanaDescanso"
    _GroupField.SortOrder = DevExpress.XtraReports.UI.XRColumnSortOrder.Ascending
    ' The week group gets SemanaDescanso without being cleared first, so any group field already
    ' set in the report design stays ahead of it.
    myReport.GroupConductorSemana.GroupFields.Add(_GroupField)

    ' Anem a preview
    myReport.ShowPreviewRibbon()
  End Sub

#End Region

#Region "Solo Aceptar Fechas"

  ''' <summary>
  ''' Typing an external code disables the fleet and driver choices and resets both to their first
  ''' item. Setting iFlota.SelectedIndex fires the fleet handler, which refills the driver combo,
  ''' and the driver reset keeps iExternalCodeD enabled through iConductor_SelectedIndexChanged.
  ''' Clearing the code enables both combos again.
  ''' </summary>
  Private Sub iExternalCodeD_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iExternalCodeD.EditValueChanged
    Me.iConductor.Enabled = String.IsNullOrEmpty(Me.iExternalCodeD.Text)
    Me.iFlota.Enabled = iConductor.Enabled
    If Not Me.iConductor.Enabled Then
      Me.iConductor.SelectedIndex = 0
      Me.iFlota.SelectedIndex = 0
    End If
  End Sub

  ''' <summary>
  ''' The external code can only be typed while the driver combo is on its first item, keeping a
  ''' chosen driver and an external code apart.
  ''' </summary>
  Private Sub iConductor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iConductor.SelectedIndexChanged
    Me.iExternalCodeD.Enabled = Me.iConductor.SelectedIndex = 0
  End Sub

#End Region

#Region "Ayuda"

  ''' <summary>
  ''' Opens the help form modally, blocking this form until it is closed.
  ''' </summary>
  Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
    Call ayudaTiemposPerdidos.ShowDialog()
  End Sub

#End Region

End Class
