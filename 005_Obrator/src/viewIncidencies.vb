' Collects report filters (responsible contact, fleet, driver, vehicle, incident type, date range
' and optional external codes), reads the matching incidents and previews them in a repIncidencies
' report. The combos cascade: the responsible contact limits the fleets, and the fleet limits the
' drivers and vehicles. On print, getParametersFromUser copies the filters into the m_ fields,
' preparaReport reads the incidents and turns each into a flat dadesFormatades row, and
' printReport binds those rows to report labels and picks the grouping. The external code boxes
' and their combos disable each other, so only one source picks a driver or a vehicle.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraReports.UI
Imports DigitalData.Dominio
Imports DigitalReports
Imports DigitalData.Reports

Public Class viewIncidencies

    ''' <summary>
    ''' Shared application instance; its User is passed to every data read on this form.
    ''' </summary>
    Dim myApp As App = App.GetInstance()
    ''' <summary>
    ''' The m_ filter fields are overwritten by getParametersFromUser before each report, so these
    ''' starting values only matter until the first print.
    ''' </summary>
    Dim m_Vehicle As Integer = 0
    Dim m_Conductor As Integer = 0
    ''' <summary>
    ''' Starts at -1, the value the constants below describe as "Todas".
    ''' </summary>
    Dim m_Incidencia As Integer = -1
    Dim m_DataInicial As Date = Nothing
    Dim m_DataFinal As Date = Nothing

    ''' <summary>
    ''' Row list kept on the form and reused between prints; preparaReport clears it before
    ''' refilling, and it becomes the report's DataSource.
    ''' </summary>
    Dim Dades As New ArrayList


#Region "Public Constructors"

    Public Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' DefineScreen runs here and again on Load, so everything it does must be safe to repeat.
        DefineScreen()

    End Sub

#End Region


#Region "Global Constants"

    'These constants are used to tell the callee whether the combo box should
    'show a special value that represents "Ninguna" (value=0)
    Private Const SHOW_NINGUNA As Boolean = True

    'These constants are used to tell the callee whether the combo box should
    'show a special value that represents "Todas" (value=-1)
    Private Const SHOW_TODAS As Boolean = True

    'These constants are used to tell the callee whether the combo box should
    'allow the filling of only enabled items
    Private Const ONLY_ENABLE As Boolean = True

#End Region

#Region "Form Events and Basic Functionality"

    Private Sub myForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        DefineScreen()
    End Sub

    ''' <summary>
    ''' The fill order matters: FillComboFlota reads iResponsable, and the driver and vehicle fills
    ''' read both iResponsable and iFlota, so each combo must be filled before the ones that depend
    ''' on it.
    ''' </summary>
    Private Sub DefineScreen()
        Estil.Form(Me, Estil.eWindowState.Sizable)
        Estil.Look(mDefaultLookAndFeel)

        UI.Contacto.Fill(iResponsable, True, True)
        UI.TipoIncidencia.Fill(iTipoIncidencia)

        FillComboFlota()
        FillComboConductor()
        FillComboVehiculo()

        Estil.DateEdit(iDataInicial)
        Estil.DateEdit(iDataFinal)

        ' The start date defaults to one month back, for example 15 March gives 15 February;
        ' AddMonths clamps the day, so 31 March gives the last day of February.
        iDataInicial.EditValue = Today.AddMonths(-1)

    End Sub

    ''' <summary>
    ''' Lists vehicles for the selected contact and fleet, both looked up by the combos' current
    ''' values; the last argument is the inverse of the VerSoloConductoresEmpresa setting. On any
    ''' exception a warning is shown and the combo is left as it was.
    ''' </summary>
    Private Sub FillComboVehiculo()
        Try
            Vehiculo.FillCombo(iVehiculo, _
                     Contacto.Cache.All.FindById(iResponsable.EditValue), _
                     DigitalData.Dominio.Flota.Cache.All.FindById(iFlota.EditValue), _
                     DigitalData.Dominio.Vehiculo.eVehicleType.VEHICLE, _
                     Not My.Settings.VerSoloConductoresEmpresa _
                     )
        Catch ex As Exception
            MsgBox(My.Resources.ObratorLocal.FlotaSenseXOF, MsgBoxStyle.Exclamation)
            Return
        End Try
    End Sub

    Private Sub FillComboFlota()
        ' Unlike the driver and vehicle fills, this has no handler, so FindById must return a
        ' contact for the current responsible value before IsTodos is read.
        Dim myResponsable As Contacto = Contacto.Cache.All.FindById(iResponsable.EditValue)
        UI.Flota.Fill(iFlota, _
                   myResponsable.IsTodos, _
                   True, myResponsable, _
                   True _
                   )
    End Sub

    Private Sub FillComboConductor()
        Try
            Xofer.FillComboName(iConductor, _
                Contacto.Cache.All.FindById(iResponsable.EditValue), _
                DigitalData.Dominio.Flota.Cache.All.FindById(iFlota.EditValue), _
                Not My.Settings.VerSoloConductoresEmpresa _
                )
        Catch ex As Exception
            MsgBox(My.Resources.ObratorLocal.FlotaSenseXOF, MsgBoxStyle.Exclamation)
            Return
        End Try
    End Sub

    ''' <summary>
    ''' A new fleet reloads only the dependent driver and vehicle lists.
    ''' </summary>
    Private Sub iFlota_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles iFlota.SelectedIndexChanged
        FillComboConductor()
        FillComboVehiculo()
    End Sub

    ''' <summary>
    ''' A new responsible contact reloads the whole chain, fleet first so the driver and vehicle
    ''' fills see the new fleet.
    ''' </summary>
    Private Sub iResponsable_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles iResponsable.SelectedIndexChanged
        FillComboFlota()
        FillComboConductor()
        FillComboVehiculo()
    End Sub

    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPrint.Click

        ' Any exception, including the validation errors thrown for unknown external codes, is
        ' shown in a message box and no report is built.
        Try
            Me.getParametersFromUser()
            preparaReport()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Obrator")
        End Try

    End Sub

    ''' <summary>
    ''' Reads the filters into the m_ fields preparaReport uses. A typed external code stands for
    ''' its combo; a code that matches nobody throws.
    ''' </summary>
    Private Sub getParametersFromUser()
        ' Convert.ToInt32 turns an empty (Nothing) EditValue into 0.
        m_Conductor = Convert.ToInt32(iConductor.EditValue)
        m_Vehicle = Convert.ToInt32(iVehiculo.EditValue)
        m_Incidencia = Convert.ToInt32(iTipoIncidencia.EditValue)

        If Not String.IsNullOrEmpty(iExternalCodeD.Text) Then
            ' The driver code is resolved through Reports.Xofer with the current user, the vehicle
            ' code through Dominio.Vehiculo; both failures throw the same message resource.
            Dim myXofer As DigitalData.Reports.Xofer = DigitalData.Reports.Xofer.DoRead(myApp.User, iExternalCodeD.Text)
            If myXofer Is Nothing Then Throw New ApplicationException(My.Resources.mensajesValidacion.ExternalCodeC_Incorrecte)
            m_Conductor = myXofer.Id
        End If
        If Not String.IsNullOrEmpty(iExternalCodeV.Text) Then
            Dim myVehicle As DigitalData.Dominio.Vehiculo = DigitalData.Dominio.Vehiculo.FindByExternalCodeV(iExternalCodeV.Text)
            If myVehicle Is Nothing Then Throw New ApplicationException(My.Resources.mensajesValidacion.ExternalCodeC_Incorrecte)
            m_Vehicle = myVehicle.Id
        End If

        m_DataInicial = CDate(iDataInicial.EditValue)
        m_DataFinal = CDate(iDataFinal.EditValue)
    End Sub


#End Region

#Region "Report Generation Functions"


    ''' <summary>
    ''' The fleet comes straight from the combo's current selection, not from an m_ field, so it is
    ''' read at print time.
    ''' </summary>
    Private Sub preparaReport()

        'Recuperem dades
        Dim myFlota As DigitalData.Dominio.Flota = UI.Flota.SelectedItem(iFlota)

        Dim m_Dades As IncidenciaCollection = IncidenciaCollection.DoRead( _
                myApp.User, _
                myFlota, _
                m_Conductor, _
                m_Vehicle, _
                m_Incidencia, _
                m_DataInicial, _
                m_DataFinal)

        ' Only a Nothing result is treated as no data; an empty collection passes this check and
        ' produces a report with no rows.
        If m_Dades Is Nothing Then
            MsgBox(My.Resources.ReportsLocal.noData, MsgBoxStyle.Exclamation)
            Return
        End If

        ' Without this clear, rows from an earlier print would stay in the form-level list and
        ' appear again.
        Dades.Clear()

        Dim i As Integer = 0

        For i = 0 To m_Dades.Count - 1

            Dim myDada As dadesFormatades = GetDadesFormatades(m_Dades.Item(i))
            Dades.Add(myDada)
        Next

        Me.printReport(Dades)

    End Sub


    ''' <summary>
    ''' Bindings name dadesFormatades properties by string, including the computed
    ''' ConductorAndExternalCodeD and MatriculaAndExternalCodeV, so renaming a property breaks its
    ''' label without a compile error.
    ''' </summary>
    Private Sub printReport(ByVal ds As ArrayList)
        Dim report As New repIncidencies()
        report.DataSource = ds

        report.lblConductor.DataBindings.Add( _
            "Text", ds, "ConductorAndExternalCodeD")
        report.lblConductor2.DataBindings.Add( _
            "Text", ds, "ConductorAndExternalCodeD")
        report.lblMatricula.DataBindings.Add( _
            "Text", ds, "MatriculaAndExternalCodeV")
        report.lblMatricula2.DataBindings.Add( _
            "Text", ds, "MatriculaAndExternalCodeV")

        ' {0:d} and {0:t} give the short date and short time of the current culture.
        report.lblDataIncidencia.DataBindings.Add("Text", ds, "DataIncidencia", "{0:d}")

        report.lblHoraInici.DataBindings.Add("Text", ds, "HoraInici", "{0:t}")
        report.lblHoraFi.DataBindings.Add("Text", ds, "HoraFi", "{0:t}")

        report.lblDescripcio.DataBindings.Add("Text", ds, "Descripcio")

        report.lblVelocitatMaxima.DataBindings.Add("Text", ds, "VelocitatMaxima")
        report.lblVelocitatMitje.DataBindings.Add("Text", ds, "VelocitatMitja")

        report.XrLabel17.DataBindings.Add("Text", ds, "Month")

        ' Within each group, detail rows are ordered by start time.
        report.Detail.SortFields.Add(New GroupField("HoraInici", DevExpress.XtraReports.UI.XRColumnSortOrder.Ascending))

        ' A chosen driver (any value but Xofer.TODOS) makes the driver the outer group and the vehicle the inner one;
        ' otherwise the two swap. In XtraReports a group header with a higher Level sits farther
        ' from the detail band, so Level 2 is the outer group and Level 1 the inner.
        If m_Conductor <> Xofer.TODOS Then
            report.GroupHeaderConductorMain.Visible = True
            report.GroupHeaderConductorSub.Visible = False
            report.GroupHeaderVehiculoMain.Visible = False
            report.GroupHeaderVehiculoSub.Visible = True

            ' Only the two visible headers get their levels set here; the hidden ones keep
            ' whatever level the report defines.
            report.GroupHeaderConductorMain.Level = 2
            report.GroupHeaderVehiculoSub.Level = 1
        Else
            report.GroupHeaderVehiculoMain.Visible = True
            report.GroupHeaderVehiculoSub.Visible = False
            report.GroupHeaderConductorMain.Visible = False
            report.GroupHeaderConductorSub.Visible = True

            report.GroupHeaderVehiculoMain.Level = 2
            report.GroupHeaderConductorSub.Level = 1
        End If


        ' Each print builds a new report, so the date range is appended to the designer title once
        ' and never stacks up.
        report.lblTitulo.Text = report.lblTitulo.Text & " " & _
            String.Format(My.Resources.ReportsLocal.fromToSmall, m_DataInicial.ToString("d"), m_DataFinal.ToString("d"))

        report.ShowPreviewRibbon()
    End Sub

    ''' <summary>
    ''' Copies one incident into a bindable row and adds its month number, for example an incident
    ''' on 7 November gives Month 11.
    ''' </summary>
    Private Function GetDadesFormatades(ByVal myInci As Incidencia) As dadesFormatades
        Dim myMonth As Integer

        Dim myDades As New viewIncidencies.dadesFormatades

        myMonth = DatePart(DateInterval.Month, myInci.DataIncidencia)

        myDades.Conductor = myInci.Conductor
        myDades.ExternalCodeD = myInci.ExternalCodeD
        myDades.DataIncidencia = myInci.DataIncidencia
        myDades.Descripcio = myInci.Descripcio
        myDades.HoraFi = myInci.HoraFi
        myDades.HoraInici = myInci.HoraInici
        myDades.Matricula = myInci.Matricula
        myDades.ExternalCodeV = myInci.ExternalCodeV
        myDades.TipusIncidencia = myInci.TipusIncidencia
        myDades.VelocitatMaxima = myInci.VelocitatMaxima
        myDades.VelocitatMitja = myInci.VelocitatMitja
        myDades.Month = myMonth

        Return myDades

    End Function

#End Region

#Region "UI Functionality"

    Private Sub iExternalCodeD_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles iExternalCodeD.EditValueChanged
        ' Typing a driver code disables the driver combo, and the fleet combo stays enabled only
        ' while both the driver and vehicle combos are.
        Me.iConductor.Enabled = String.IsNullOrEmpty(Me.iExternalCodeD.Text)
        Me.iFlota.Enabled = (Me.iConductor.Enabled AndAlso Me.iVehiculo.Enabled)

        If Not Me.iConductor.Enabled Then
            ' Setting index 0 fires iConductor_SelectedIndexChanged, and resetting the fleet fires
            ' iFlota_SelectedIndexChanged, which refills the driver and vehicle lists.
            Me.iConductor.SelectedIndex = 0
            Me.iFlota.SelectedIndex = 0
        End If
    End Sub

    Private Sub iConductor_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles iConductor.SelectedIndexChanged
        ' The driver code box is usable only while the combo is on its first item, so a chosen
        ' driver and a typed code cannot both apply.
        Me.iExternalCodeD.Enabled = (Me.iConductor.SelectedIndex = 0)
    End Sub

    Private Sub iExternalCodeV_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles iExternalCodeV.EditValueChanged
        Me.iVehiculo.Enabled = String.IsNullOrEmpty(Me.iExternalCodeV.Text)
        Me.iFlota.Enabled = (Me.iConductor.Enabled AndAlso Me.iVehiculo.Enabled)

        If Not Me.iVehiculo.Enabled Then
            Me.iVehiculo.SelectedIndex = 0
            Me.iFlota.SelectedIndex = 0
        End If
    End Sub

    Private Sub iVehiculo_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles iVehiculo.SelectedIndexChanged
        ' Mirrors the driver rule: the vehicle code box opens only when the vehicle combo is on
        ' its first item.
        Me.iExternalCodeV.Enabled = (Me.iVehiculo.SelectedIndex = 0)
    End Sub
#End Region



    ''' <summary>
    ''' Flat row type whose public properties are the binding targets that printReport names by
    ''' string.
    ''' </summary>
    Private Class dadesFormatades

        Public Sub New()
            MyBase.New()
        End Sub

        Public Property Conductor As String = String.Empty

        Private m_ExternalCodeD As String = String.Empty
        Public Property ExternalCodeD As String
            Get
                Return m_ExternalCodeD
            End Get
            Set(ByVal value As String)
                m_ExternalCodeD = value
            End Set
        End Property

        Friend ReadOnly Property HasExternalCodeD As Boolean
            Get
                Return Not String.IsNullOrEmpty(Me.ExternalCodeD)
            End Get
        End Property

        ''' <summary>
        ''' Appends the external code in parentheses when one is present, for example "Driver A"
        ''' with code "D17" gives "Driver A (D17)"; with no code the name alone is returned.
        ''' </summary>
        Public ReadOnly Property ConductorAndExternalCodeD As String
            Get
                If Me.HasExternalCodeD Then
                    Return Me.Conductor & " (" & Me.ExternalCodeD & ")"
                End If
                Return Me.Conductor
            End Get
        End Property

        ''' <summary>
        ''' CDate(Nothing) is the default Date, midnight of 1 January of year 1.
        ''' </summary>
        Public Property DataIncidencia As Date = CDate(Nothing)
        Public Property Descripcio As String = String.Empty
        Public Property HoraFi As Date = Nothing
        Public Property HoraInici As Date = Nothing
        Public Property Matricula As String = String.Empty

        Private m_ExternalCodeV As String = String.Empty
        Public Property ExternalCodeV As String
            Get
                Return m_ExternalCodeV
            End Get
            Set(ByVal value As String)
                m_ExternalCodeV = value
            End Set
        End Property

        Friend ReadOnly Property HasExternalCodeV As Boolean
            Get
                Return Not String.IsNullOrEmpty(Me.ExternalCodeV)
            End Get
        End Property

        ''' <summary>
        ''' Same rule for the plate, for example "1234ABC" with code "V9" gives "1234ABC (V9)".
        ''' </summary>
        Public ReadOnly Property MatriculaAndExternalCodeV As String
            Get
                If Me.HasExternalCodeV Then
                    Return Me.Matricula & " (" & Me.ExternalCodeV & ")"
                End If
                Return Me.Matricula

            End Get
        End Property

        Public Property TipusIncidencia As Integer = 0
        Public Property VelocitatMaxima As Integer = 0
        Public Property VelocitatMitja As Integer = 0
        Public Property Month As Integer = 0
    End Class

End Class
