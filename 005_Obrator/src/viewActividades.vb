''' <summary>
''' Collects a driver, an activity type, a document date and a period, then previews a one-record
''' activity report built from them. The responsible combo feeds the fleet combo, which feeds the
''' driver combo; a driver can instead be found by the code typed in iExternalCodeD, and the two
''' inputs disable each other. Picking or typing a driver shows its data in labels and enables
''' Accept only when the driver is found. Accept copies the inputs into the m_ fields, turns them
''' into a dadesFormatades row of formatted strings and binds that row to repActividades. The six
''' activity checkboxes are kept to at most one ticked through the changingChecks guard.
''' </summary>
Public Class viewActividades
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' UNDEFINED (0) is what GetTipoActividad returns when no checkbox is ticked; preparaReport
    ''' refuses to build the report with it and printReport throws on it. The other members take the
    ''' values 1 to 6 in the order written.
    ''' </summary>
    Enum eTipoActividad
        UNDEFINED = 0
        ENFERMEDAD
        VACACIONES
        PERMISO_DESCANSO
        VEHICULO_EXCLUIDO
        TRABAJO_DISTINTO
        DISPONIBLE
    End Enum

    ''' <summary>
    ''' One report row of ready-formatted strings. The property names are the data members that
    ''' printReport passes to DataBindings.Add, so renaming a property breaks its label binding.
    ''' GetDadesFormatades assigns every property, so the field defaults only hold for a row built
    ''' some other way.
    ''' </summary>
    Private Class dadesFormatades
        Private m_NombreEmpresa As String = String.Empty
        Private m_Localizacion As String = String.Empty
        Private m_Telefono As String = String.Empty
        Private m_Fax As String = String.Empty
        Private m_CorreoElectronico As String = String.Empty
        Private m_ApellidosNombreEmpresa As String = String.Empty
        Private m_CargoEmpresa As String = String.Empty
        Private m_ApellidosNombreConductor As String = String.Empty
        Private m_FechaNacimiento As String = String.Empty
        Private m_Identificacion As String = String.Empty
        ''' <summary>
        ''' Unlike the other strings this one starts as Nothing, not String.Empty.
        ''' </summary>
        Private m_FechaContratacion As String
        Private m_InicioPeriodo As String = String.Empty
        Private m_FinalPeriodo As String = String.Empty
        Private m_TipoActividad As eTipoActividad
        Private m_Lugar As String = String.Empty
        Private m_Fecha As String = String.Empty
        Private m_Lugar2 As String = String.Empty
        Private m_Fecha2 As String = String.Empty


        Public Property NombreEmpresa() As String
            Get
                Return m_NombreEmpresa
            End Get
            Set(ByVal value As String)
                m_NombreEmpresa = value
            End Set
        End Property

        Public Property Localizacion() As String
            Get
                Return m_Localizacion
            End Get
            Set(ByVal value As String)
                m_Localizacion = value
            End Set
        End Property

        Public Property Telefono() As String
            Get
                Return m_Telefono
            End Get
            Set(ByVal value As String)
                m_Telefono = value
            End Set
        End Property

        Public Property Fax() As String
            Get
                Return m_Fax
            End Get
            Set(ByVal value As String)
                m_Fax = value
            End Set
        End Property

        Public Property CorreoElectronico() As String
            Get
                Return m_CorreoElectronico
            End Get
            Set(ByVal value As String)
                m_CorreoElectronico = value
            End Set
        End Property

        Public Property ApellidosNombreEmpresa() As String
            Get
                Return m_ApellidosNombreEmpresa
            End Get
            Set(ByVal value As String)
                m_ApellidosNombreEmpresa = value
            End Set
        End Property

        Public Property CargoEmpresa() As String
            Get
                Return m_CargoEmpresa
            End Get
            Set(ByVal value As String)
                m_CargoEmpresa = value
            End Set
        End Property

        Public Property ApellidosNombreConductor() As String
            Get
                Return m_ApellidosNombreConductor
            End Get
            Set(ByVal value As String)
                m_ApellidosNombreConductor = value
            End Set
        End Property

        Public Property FechaNacimiento() As String
            Get
                Return m_FechaNacimiento
            End Get
            Set(ByVal value As String)
                m_FechaNacimiento = value
            End Set
        End Property

        Public Property Identificacion() As String
            Get
                Return m_Identificacion
            End Get
            Set(ByVal value As String)
                m_Identificacion = value
            End Set
        End Property

        Public Property FechaContratacion() As String
            Get
                Return m_FechaContratacion
            End Get
            Set(ByVal value As String)
                m_FechaContratacion = value
            End Set
        End Property

        Public Property InicioPeriodo() As String
            Get
                Return m_InicioPeriodo
            End Get
            Set(ByVal value As String)
                m_InicioPeriodo = value
            End Set
        End Property

        Public Property FinalPeriodo() As String
            Get
                Return m_FinalPeriodo
            End Get
            Set(ByVal value As String)
                m_FinalPeriodo = value
            End Set
        End Property

        ''' <summary>
        ''' printReport picks the report checkbox from the form's m_TipoActividad, which
        ''' preparaReport has set to the same value that goes in here.
        ''' </summary>
        Public Property TipoActividad() As eTipoActividad
            Get
                Return m_TipoActividad
            End Get
            Set(ByVal value As eTipoActividad)
                m_TipoActividad = value
            End Set
        End Property

        Public Property Lugar() As String
            Get
                Return m_Lugar
            End Get
            Set(ByVal value As String)
                m_Lugar = value
            End Set
        End Property

        Public Property Fecha() As String
            Get
                Return m_Fecha
            End Get
            Set(ByVal value As String)
                m_Fecha = value
            End Set
        End Property


        ''' <summary>
        ''' Lugar2 and Fecha2 receive the same values as Lugar and Fecha in GetDadesFormatades; each
        ''' pair is bound to its own label on the report.
        ''' </summary>
        Public Property Lugar2() As String
            Get
                Return m_Lugar2
            End Get
            Set(ByVal value As String)
                m_Lugar2 = value
            End Set
        End Property


        Public Property Fecha2() As String
            Get
                Return m_Fecha2
            End Get
            Set(ByVal value As String)
                m_Fecha2 = value
            End Set
        End Property


    End Class

    ''' <summary>
    ''' Driver id, 0 meaning none. GetXofer sets it from the driver combo or from the external-code
    ''' lookup, and preparaReport reads the driver again by this id.
    ''' </summary>
    Private m_Conductor As Integer = 0
    ''' <summary>
    ''' The defaults are replaced by getParametersFromUser before any report is built.
    ''' </summary>
    Private m_DataInicial As Date = Date.MinValue
    Private m_DataFinal As Date = Date.MaxValue
    Private m_FechaDocumento As Date = Now
    Private m_TipoActividad As eTipoActividad = eTipoActividad.UNDEFINED

    ''' <summary>
    ''' Rows for the current report; each Accept clears it and adds exactly one row.
    ''' </summary>
    Private Dades As New ArrayList

    Private Const SHOW_NINGUNA As Boolean = True
    Private Const SHOW_TODAS As Boolean = True
    Private Const ONLY_ENABLE As Boolean = True

    Public Sub New()

        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        DefineScreen()
    End Sub

    ''' <summary>
    ''' New has already run DefineScreen, so Load fills the combos a second time and resets the
    ''' start and document dates.
    ''' </summary>
    Private Sub myForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        DefineScreen()
    End Sub

    ''' <summary>
    ''' The order matters: FillComboFlota reads iResponsable.EditValue, and FillComboConductor reads
    ''' both the responsible and the fleet values. The start date defaults to one month before
    ''' today; the end date and the two time editors are left for the user.
    ''' </summary>
    Private Sub DefineScreen()
        UI.Contacto.Fill(iResponsable, True, True)
        FillComboFlota()
        FillComboConductor()

        Estil.DateEdit(iDataInicial)
        Estil.DateEdit(iDataFinal)
        iDataInicial.EditValue = Today.AddMonths(-1)
        iDataDocumento.EditValue = Today

    End Sub

    ''' <summary>
    ''' The contact's IsTodos flag and the contact itself are passed to UI.Flota.Fill. There is no
    ''' Try block here, so any exception reaches the caller.
    ''' </summary>
    Private Sub FillComboFlota()
        Dim oContacto As DigitalData.Dominio.Contacto = DigitalData.Dominio.Contacto.Cache.All.FindById(iResponsable.EditValue)
        Dim SoloParaMi As Boolean = oContacto.IsTodos
        UI.Flota.Fill(iFlota, SoloParaMi, , oContacto)
    End Sub

    ''' <summary>
    ''' The driver list depends on the current responsible and fleet and on the negated
    ''' VerSoloConductoresEmpresa setting. Any exception is shown as the FlotaSenseXOF warning
    ''' instead of being raised.
    ''' </summary>
    Private Sub FillComboConductor()
        Try
            Xofer.FillComboName(iConductor, DigitalData.Dominio.Contacto.Cache.All.FindById(iResponsable.EditValue), DigitalData.Dominio.Flota.Cache.All.FindById(iFlota.EditValue), Not My.Settings.VerSoloConductoresEmpresa)
        Catch ex As Exception
            MsgBox(My.Resources.ObratorLocal.FlotaSenseXOF, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub iFlota_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iFlota.SelectedIndexChanged
        FillComboConductor()
    End Sub

    ''' <summary>
    ''' Fleets are refilled before drivers because the driver list reads the fleet selection.
    ''' </summary>
    Private Sub iResponsable_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iResponsable.SelectedIndexChanged
        FillComboFlota()
        FillComboConductor()
    End Sub

    ''' <summary>
    ''' Exceptions from reading the inputs or building the report, including the one printReport
    ''' throws for UNDEFINED, end here as a message box titled Obrator.
    ''' </summary>
    Private Sub bAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bAccept.Click
        Try
            getParametersFromUser()
            preparaReport()
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, "Obrator")

        End Try
    End Sub

    ''' <summary>
    ''' Reads the driver (through GetXofer), the activity, the document date and the period, each
    ''' date with the time of its time editor. An empty end date leaves m_DataFinal at Nothing, so
    ''' preparaReport asks for the form to be completed.
    ''' </summary>
    Private Sub getParametersFromUser()
        ' Called for its side effect of setting m_Conductor; the returned driver is dropped and
        ' preparaReport reads it again by id.
        GetXofer()
        m_TipoActividad = GetTipoActividad()
        m_FechaDocumento = CDate(iDataDocumento.EditValue)
        m_DataInicial = CDate(iDataInicial.EditValue)
        m_DataFinal = CDate(iDataFinal.EditValue)
        ' The clock time replaces the time part only when a time editor has a value and the date
        ' is not the Date default. For example, a start date plus an 08:30 time editor gives that
        ' day at 08:30. Without a time, the value keeps whatever time came from the date editor.
        If iTimeInicial.EditValue IsNot Nothing AndAlso m_DataInicial <> Nothing Then m_DataInicial = m_DataInicial.Date.Add(CDate(iTimeInicial.EditValue).TimeOfDay)
        If iTimeFinal.EditValue IsNot Nothing AndAlso m_DataFinal <> Nothing Then m_DataFinal = m_DataFinal.Date.Add(CDate(iTimeFinal.EditValue).TimeOfDay)
    End Sub

    ''' <summary>
    ''' The first ticked box in the order below wins. EnabledCheck keeps at most one ticked, so
    ''' normally only one can match.
    ''' </summary>
    Private Function GetTipoActividad() As eTipoActividad
        GetTipoActividad = eTipoActividad.UNDEFINED

        If checkEnfermedad.Checked Then
            GetTipoActividad = eTipoActividad.ENFERMEDAD
        ElseIf checkVacaciones.Checked Then
            GetTipoActividad = eTipoActividad.VACACIONES
        ElseIf checkPermisoDescanso.Checked Then
            GetTipoActividad = eTipoActividad.PERMISO_DESCANSO
        ElseIf checkVehiculoExcluido.Checked Then
            GetTipoActividad = eTipoActividad.VEHICULO_EXCLUIDO
        ElseIf checkTrabajoDistinto.Checked Then
            GetTipoActividad = eTipoActividad.TRABAJO_DISTINTO
        ElseIf checkDisponible.Checked Then
            GetTipoActividad = eTipoActividad.DISPONIBLE
        End If
    End Function

    ''' <summary>
    ''' A report is built only when the driver is read back by m_Conductor and the document date,
    ''' both period dates and the activity type are all set. If any is missing, the user is asked to
    ''' complete the form.
    ''' </summary>
    Private Sub preparaReport()

        Dim oConductor As DigitalData.Reports.Xofer
        Dim oFlota As DigitalData.Dominio.Flota = UI.Flota.SelectedItem(iFlota)

        oConductor = DigitalData.Reports.Xofer.DoRead(DigitalData.Engine.Current.User, m_Conductor)
        If Not oConductor Is Nothing AndAlso m_FechaDocumento <> Nothing AndAlso _
            m_TipoActividad <> eTipoActividad.UNDEFINED AndAlso m_DataInicial <> Nothing AndAlso _
            m_DataFinal <> Nothing Then

            Dades.Clear()
            Dades.Add(GetDadesFormatades(oConductor, m_TipoActividad, m_FechaDocumento, m_DataInicial, m_DataFinal))

            ' Dades holds exactly the one row just added, so index 0 is that row.
            printReport(CType(Dades(0), dadesFormatades))
            Exit Sub
        End If

        MsgBox(My.Resources.resviewActividades.CompletarFormularioParaPrevisualizarInforme, MsgBoxStyle.Exclamation)
    End Sub

    ''' <summary>
    ''' Wraps the single row in a list, because the report's data source and every binding use the
    ''' list.
    ''' </summary>
    Private Sub printReport(ByVal _dades As dadesFormatades)

        Dim ds As New ArrayList
        ds.Add(_dades)
        printReport(ds)

    End Sub

    ''' <summary>
    ''' Binds each report label's Text to the dadesFormatades property with the same name in ds. The
    ''' signature place and date labels are bound after the activity checkbox has been set.
    ''' </summary>
    Private Sub printReport(ByVal ds As ArrayList)

        Dim rep As New DigitalReports.repActividades

        rep.DataSource = ds
        rep.lblNombreEmpresa.DataBindings.Add("Text", ds, "NombreEmpresa")
        rep.lblLocalizacion.DataBindings.Add("Text", ds, "Localizacion")
        rep.lblTelefono.DataBindings.Add("Text", ds, "Telefono")
        rep.lblFax.DataBindings.Add("Text", ds, "Fax")
        rep.lblCorreoElectronico.DataBindings.Add("Text", ds, "CorreoElectronico")
        rep.lblApellidosNombreEmpresa.DataBindings.Add("Text", ds, "ApellidosNombreEmpresa")
        rep.lblCargoEmpresa.DataBindings.Add("Text", ds, "CargoEmpresa")
        rep.lblApellidosNombreConductor.DataBindings.Add("Text", ds, "ApellidosNombreConductor")
        rep.lblFechaNacimiento.DataBindings.Add("Text", ds, "FechaNacimiento")
        rep.lblIdentificacion.DataBindings.Add("Text", ds, "Identificacion")
        rep.lblFechaContratacion.DataBindings.Add("Text", ds, "FechaContratacion")
        rep.lblInicioPeriodo.DataBindings.Add("Text", ds, "InicioPeriodo")
        rep.lblFinalPeriodo.DataBindings.Add("Text", ds, "FinalPeriodo")

        ' Exactly one report checkbox is ticked for a defined type; UNDEFINED throws, and that
        ' exception is caught by bAccept_Click.
        Select Case m_TipoActividad
            Case eTipoActividad.UNDEFINED
                Throw New Exception(My.Resources.resviewActividades.TipoActividadInesperado)
            Case eTipoActividad.ENFERMEDAD
                rep.checkBajaEnfermedad.Checked = True
            Case eTipoActividad.VACACIONES
                rep.checkVacaciones.Checked = True
            Case eTipoActividad.PERMISO_DESCANSO
                rep.checkPermisoDescanso.Checked = True
            Case eTipoActividad.VEHICULO_EXCLUIDO
                rep.checkVehiculoReglamento.Checked = True
            Case eTipoActividad.TRABAJO_DISTINTO
                rep.checkTrabajoDistintoConduccion.Checked = True
            Case eTipoActividad.DISPONIBLE
                rep.checkDisponible.Checked = True
        End Select

        rep.lblLugar.DataBindings.Add("Text", ds, "Lugar")
        rep.lblFecha.DataBindings.Add("Text", ds, "Fecha")
        rep.lblLugar2.DataBindings.Add("Text", ds, "Lugar2")
        rep.lblFecha2.DataBindings.Add("Text", ds, "Fecha2")

        rep.ShowPreviewRibbon()
    End Sub

    ''' <summary>
    ''' Company data comes from the driver's own Flota, not from the fleet picked in the combo.
    ''' Birth and hiring dates become dd/MM/yyyy, or an empty string when they equal DateNull.
    ''' Period bounds put the 24-hour time first, so a start at 14:05 reads "14:05" followed by day,
    ''' month and four-digit year.
    ''' </summary>
    Private Function GetDadesFormatades(ByVal _conductor As DigitalData.Reports.Xofer, _
                                        ByVal _eTipoActividad As eTipoActividad, _
                                        ByVal _fechaDocumento As Date, _
                                        ByVal _inicioActividad As Date, _
                                        ByVal _finalActividad As Date) As dadesFormatades
        GetDadesFormatades = New dadesFormatades
        GetDadesFormatades.ApellidosNombreEmpresa = _conductor.Flota.NameResponsable
        GetDadesFormatades.CargoEmpresa = _conductor.Flota.CarrecResponsable
        GetDadesFormatades.CorreoElectronico = _conductor.Flota.Email
        GetDadesFormatades.Fax = _conductor.Flota.Fax
        GetDadesFormatades.Localizacion = _conductor.Flota.VisualLocation
        ' The fleet's Poblacio fills both signature places.
        GetDadesFormatades.Lugar = _conductor.Flota.Poblacio
        GetDadesFormatades.Lugar2 = _conductor.Flota.Poblacio
        GetDadesFormatades.NombreEmpresa = _conductor.Flota.Name
        GetDadesFormatades.Telefono = _conductor.Flota.Phone
        GetDadesFormatades.ApellidosNombreConductor = _conductor.LargeName

        If _conductor.CompanyInDate = DigitalData.Constants.DateNull Then
            GetDadesFormatades.FechaContratacion = String.Empty
        Else
            GetDadesFormatades.FechaContratacion = String.Format("{0:dd/MM/yyyy}", _conductor.CompanyInDate)
        End If

        If _conductor.BirthDate = DigitalData.Constants.DateNull Then
            GetDadesFormatades.FechaNacimiento = String.Empty
        Else
            GetDadesFormatades.FechaNacimiento = String.Format("{0:dd/MM/yyyy}", _conductor.BirthDate)
        End If

        GetDadesFormatades.Identificacion = _conductor.NIF
        GetDadesFormatades.InicioPeriodo = String.Format("{0:HH:mm dd/MM/yyyy}", _inicioActividad)
        GetDadesFormatades.FinalPeriodo = String.Format("{0:HH:mm dd/MM/yyyy}", _finalActividad)
        GetDadesFormatades.TipoActividad = _eTipoActividad

        ' The signature dates come from the document date, not from the period.
        GetDadesFormatades.Fecha = String.Format("{0:dd/MM/yyyy}", _fechaDocumento)
        GetDadesFormatades.Fecha2 = GetDadesFormatades.Fecha
    End Function

    ''' <summary>
    ''' Typing a code disables both combos and resets them to index 0. If the index actually
    ''' changes, the fleet reset refills the drivers and the driver reset runs
    ''' iConductor_SelectedIndexChanged, which clears the labels. Clearing the code enables the
    ''' combos again, and GetXofer then uses the driver combo.
    ''' </summary>
    Private Sub iExternalCodeD_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles iExternalCodeD.EditValueChanged
        Dim oXofer As DigitalData.Reports.Xofer

        iConductor.Enabled = String.IsNullOrEmpty(iExternalCodeD.Text)
        iFlota.Enabled = iConductor.Enabled
        If Not iConductor.Enabled Then
            iConductor.SelectedIndex = 0
            iFlota.SelectedIndex = 0
        End If

        ' Accept is enabled only when GetXofer finds a driver for the current inputs.
        If Me.iExternalCodeD.Enabled Then
            oXofer = GetXofer()
            If oXofer Is Nothing Then
                bAccept.Enabled = False
                SetDadesXofer(Nothing)
            Else
                SetDadesXofer(oXofer)
                bAccept.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Passing Nothing blanks the four driver labels. Dates are shown with their default ToString,
    ''' and a DateNull date is not blanked here as it is in the report.
    ''' </summary>
    Private Sub SetDadesXofer(ByVal _xofer As DigitalData.Reports.Xofer)
        If _xofer Is Nothing Then
            lblXoferAlta.Text = String.Empty
            lblXoferIdentificacio.Text = String.Empty
            lblXoferNaixement.Text = String.Empty
            lblXoferName.Text = String.Empty
        Else
            lblXoferAlta.Text = _xofer.CompanyInDate.ToString
            lblXoferIdentificacio.Text = _xofer.NIF
            lblXoferNaixement.Text = _xofer.BirthDate.ToString
            lblXoferName.Text = _xofer.LargeName
        End If
    End Sub

    ''' <summary>
    ''' The driver combo takes precedence. Only when its value is below 1 and a code has been typed
    ''' is the driver read by that code, and then its Id is stored in m_Conductor. It returns
    ''' Nothing when neither input identifies a driver or the code lookup finds none; in the last
    ''' case m_Conductor keeps the combo value below 1.
    ''' </summary>
    Private Function GetXofer() As DigitalData.Reports.Xofer
        m_Conductor = Convert.ToInt32(iConductor.EditValue)
        If m_Conductor < 1 AndAlso Not String.IsNullOrEmpty(CStr(iExternalCodeD.EditValue)) Then
            'cerca pel expedient
            GetXofer = DigitalData.Reports.Xofer.DoRead(DigitalData.Engine.Current.User, CStr(iExternalCodeD.EditValue))
            If GetXofer Is Nothing Then
                Return Nothing
            Else
                m_Conductor = GetXofer.Id
            End If
        ElseIf m_Conductor < 1 Then
            Return Nothing
        Else
            GetXofer = DigitalData.Reports.Xofer.DoRead(DigitalData.Engine.Current.User, m_Conductor)
        End If

    End Function

    Private Sub iConductor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iConductor.SelectedIndexChanged
        Dim oXofer As DigitalData.Reports.Xofer

        ' Index 0 re-enables typing an external code; any other index disables it, so only one
        ' input selects the driver at a time.
        iExternalCodeD.Enabled = iConductor.SelectedIndex = 0

        If iConductor.SelectedIndex > 0 Then
            oXofer = GetXofer()
            If oXofer Is Nothing Then
                bAccept.Enabled = False
                SetDadesXofer(Nothing)
            Else
                SetDadesXofer(oXofer)
                bAccept.Enabled = True
            End If
        Else
            bAccept.Enabled = False
            SetDadesXofer(Nothing)
        End If
    End Sub

    Private Sub bCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Re-entrancy guard: EnabledCheck sets Checked on every box, which raises CheckedChanged
    ''' again, and this flag makes those nested events do nothing.
    ''' </summary>
    Private changingChecks As Boolean = False

    Private Sub CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _
        checkEnfermedad.CheckedChanged, _
        checkDisponible.CheckedChanged, _
        checkTrabajoDistinto.CheckedChanged, _
        checkVehiculoExcluido.CheckedChanged, _
        checkPermisoDescanso.CheckedChanged, _
        checkVacaciones.CheckedChanged

        ' Only a box becoming ticked triggers the reset. Unticking the only ticked box leaves none
        ' ticked, which gives UNDEFINED.
        If Not changingChecks AndAlso CType(sender, CheckBox).Checked Then
            changingChecks = True
            EnabledCheck(CType(sender, CheckBox))
            changingChecks = False
        End If

    End Sub

    ''' <summary>
    ''' Clears all six boxes, including the one just ticked, then ticks it again. This leaves
    ''' exactly one ticked, and the CheckedChanged events raised along the way are ignored under the
    ''' guard.
    ''' </summary>
    Private Sub EnabledCheck(ByVal _check As CheckBox)
        checkEnfermedad.Checked = False
        checkVacaciones.Checked = False
        checkPermisoDescanso.Checked = False
        checkVehiculoExcluido.Checked = False
        checkTrabajoDistinto.Checked = False
        checkDisponible.Checked = False

        _check.Checked = True
    End Sub

End Class
