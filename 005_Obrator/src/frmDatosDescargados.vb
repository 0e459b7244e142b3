''' <summary>
''' Collects a responsible contact, a fleet, a date range and a type, and hands them to a
''' wCtlDatosDescargados object that loads the data and shows it page by page on the chart grafico.
''' DefineScreen runs in the constructor and again on Load, but the wCtlDatosDescargados object is
''' only created on Load. The chart hot-tracking, load, paging and print handlers all depend on that
''' object. Picking a contact refills the fleet combo, and changing the end date moves the start
''' date. Printing previews a report bound to the object's GraphDataSource.
''' </summary>
Public Class frmDatosDescargados

    ''' <summary>
    ''' Assigned in the Load handler. Each handler that calls it assumes Load has already run.
    ''' </summary>
    Dim wctl As wCtlDatosDescargados

    Const SHOW_NINGUNA As Boolean = True
    Const SHOW_TODAS As Boolean = True
    Const ONLY_ENABLE As Boolean = True

    Public Sub New()
        InitializeComponent()

        DefineScreen()
    End Sub

    Private Sub frmDescargas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DefineScreen()
        wctl = New wCtlDatosDescargados(App.GetInstance.User, grafico)
    End Sub

#Region " Pantalla "

    Private Sub DefineScreen()
        Estil.Form(Me, Estil.eWindowState.FullScreen) : Estil.Look(mDefaultLookAndFeel)
        Estil.Combo(iFlota)
        UI.Contacto.Fill(iResponsable, SHOW_TODAS, ONLY_ENABLE)
        FillComboFlota()
        DefineFechas()
        DefineCombo()
    End Sub

    Private Sub DefineFechas()
        Estil.DateEdit(iFechaInicial)
        Estil.DateEdit(iFechaFinal)

        setFechaInicial()
    End Sub

    Private Sub DefineCombo()
        iTipo.Properties.Items(0).Description = My.Resources.ObratorLocal.XOF
        iTipo.Properties.Items(1).Description = My.Resources.ObratorLocal.VEH
        iTipo.SelectedIndex = 0
    End Sub


#End Region

    Private Sub grafico_ObjectHotTracked(ByVal sender As Object, ByVal e As DevExpress.XtraCharts.HotTrackEventArgs) Handles grafico.ObjectHotTracked
        wctl.SerieHotTracked(e.HitInfo)
    End Sub

    Private Sub iResponsable_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iResponsable.SelectedIndexChanged
        FillComboFlota()
    End Sub

    Private Sub FillComboFlota()
        ' The fleet list depends on the selected contact, so this also runs whenever iResponsable
        ' changes. The contact's IsTodos flag is passed as the second argument of UI.Flota.Fill.
        Dim oCont As DigitalData.Dominio.Contacto = DigitalData.Dominio.Contacto.Cache.All(False).FindById(CInt(iResponsable.EditValue))

        Dim bAdd As Boolean = oCont.IsTodos

        UI.Flota.Fill(iFlota, bAdd, ONLY_ENABLE, oCont, True)
    End Sub

    Private Sub LoadData()
        Try
            ' The fleet is looked up in the cache by the combo's id, and the type value is
            ' converted through a Byte into eTypeDV. Any conversion or load failure is rethrown to
            ' btnOk_Click.
            wctl.LoadData(CDate(iFechaInicial.EditValue), _
                          CDate(iFechaFinal.EditValue), _
                          DigitalData.Dominio.Flota.Cache.All(False).FindById(CInt(iFlota.EditValue)), _
                          CType(CByte(iTipo.EditValue), DigitalTacho.Dictionary.eTypeDV))
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Try
            LoadData()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        End Try
        wctl.ViewData(wCtlDatosDescargados.ePage.PageFirst)

        btnUp.Enabled = True
        btnDown.Enabled = True
        btnPrint.Enabled = True

    End Sub

    Private Sub iFechaFinal_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iFechaFinal.EditValueChanged
        Dim dtF As Date = iFechaFinal.EditValue
        ' A Date variable equals Nothing when it holds Date.MinValue, so a cleared end date leaves
        ' the start date unchanged.
        If Not dtF = Nothing Then
            setFechaInicial()
        End If
    End Sub

    Private Sub setFechaInicial()
        Dim dtF As Date = iFechaFinal.EditValue
        ' This gives the first day of the month six months before the end date. For an end date on
        ' the 20th, AddMonths(-6) keeps day 20, and subtracting 19 days lands on the 1st.
        ' AddMonths clamps the day to the length of the target month, such as 31 to 28, before the
        ' subtraction.
        dtF = dtF.AddMonths(-6).Date
        dtF = dtF.AddDays(-(dtF.Day - 1))
        iFechaInicial.EditValue = dtF
    End Sub

    Private Sub btnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDown.Click
        wctl.ViewData(wCtlDatosDescargados.ePage.PageNext)
    End Sub

    Private Sub btnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUp.Click
        wctl.ViewData(wCtlDatosDescargados.ePage.PagePrevious)
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim oRep As New repDatosDescargados
        oRep.DataSource = wctl.GraphDataSource
        DigitalReports.Util.PreviewReport(oRep)
    End Sub

 End Class
