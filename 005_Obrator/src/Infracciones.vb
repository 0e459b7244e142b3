' Computes tachograph infractions over a date range for one driver or for every driver of a fleet,
' and turns each kept infraction into a GridLine row. The constructor resolves the driver or
' drivers, stores each driver's data in shared fields and calls CalculateInformation once per
' driver. That loads activities, discs, places and specific conditions, stops if there are no
' activities, and otherwise loads incidents and runs the rules manager. m_dataInicial sits one day
' before the requested start so the previous day's last activity is available, and the loads meant
' for the requested range add that day back. In fleet mode infractionsList accumulates rows for
' all drivers, while infractions, Activitats and Conductor only reflect the most recent driver or
' rules run.
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPrintingLinks
Imports DevExpress.XtraReports
Imports DevExpress.XtraTab
Imports DigitalData
Imports DigitalData.Dictionary
Imports DigitalData.Reports
Imports DigitalRules
Imports DigitalTacho.Dictionary
Imports DigitalTacho.FileTGD.Dictionary

Public Class Infracciones

#Region "Atributos"
    ''' <summary>
    ''' m_timeCol starts one day early and is what the rules run on. m_timeColMostrar starts at the
    ''' requested day and is what Activitats exposes for display.
    ''' </summary>
    Private m_timeCol As TimeActivityCollection
    Private m_Discs As DiscCollection
    Private m_Places As PlaceCollection
    Private m_timeColMostrar As TimeActivityCollection

    Private m_SpecificConditions As List(Of DigitalTacho.FileTGD.Dictionary.SpecificConditionPeriod) = New List(Of DigitalTacho.FileTGD.Dictionary.SpecificConditionPeriod)

    ''' <summary>
    ''' Set by CalculateActivities from m_timeCol; when it is False, incidents and infractions are
    ''' not computed for that driver.
    ''' </summary>
    Private m_ExistenActividades As Boolean = False
    Private m_userInfo As DigitalData.UserInfo = Nothing
    ''' <summary>
    ''' After construction this holds the requested start minus one day, so the dataInicial property
    ''' returns the shifted date, not the one passed in.
    ''' </summary>
    Private m_dataInicial As DateTime = New Date
    Private m_dataFinal As DateTime = New Date
    ''' <summary>
    ''' In fleet mode this is overwritten for each driver, so it ends up holding the last driver
    ''' processed.
    ''' </summary>
    Private m_Conductor As Integer = 0

    Private _RulesExist As Boolean = False
    ''' <summary>
    ''' Holds GridLine objects. Rows are added by every CalculateInfractions call and the list is
    ''' never cleared here, so in fleet mode it holds rows for all drivers.
    ''' </summary>
    Private m_infractionList As ArrayList = New ArrayList
    ''' <summary>
    ''' Replaced by each rules run. Clipping in CalculateInfractions changes these same objects, so
    ''' their end times can be shortened.
    ''' </summary>
    Private m_infractions As List(Of DigitalRules.Infraccion) = New List(Of DigitalRules.Infraccion)

    ''' <summary>
    ''' Rebuilt by CalculateIncidents before each rules run and handed to the manager as its
    ''' Eventos.
    ''' </summary>
    Private _incidenciesList As List(Of EventFaultRecord) = New List(Of EventFaultRecord)

    ''' <summary>
    ''' These are copied into every GridLine, so they must hold the current driver's data when
    ''' CalculateInformation runs.
    ''' </summary>
    Private m_LargeName As String = String.Empty
    Private m_CardNumber14 As String = String.Empty
    Private m_CountryXof As String = String.Empty
    Private m_Flota As String = String.Empty

#End Region

#Region "Propiedades"
    Public ReadOnly Property Activitats() As TimeActivityCollection
        Get
            Return Me.m_timeColMostrar
        End Get
    End Property
    Public ReadOnly Property userInfo() As UserInfo
        Get
            Return Me.m_userInfo
        End Get
    End Property
    Public ReadOnly Property dataInicial() As Date
        Get
            Return Me.m_dataInicial
        End Get
    End Property
    Public ReadOnly Property dataFinal() As Date
        Get
            Return Me.m_dataFinal
        End Get
    End Property
    Public ReadOnly Property Conductor() As Integer
        Get
            Return Me.m_Conductor
        End Get
    End Property

    Public ReadOnly Property infractionsList() As ArrayList
        Get
            Return Me.m_infractionList
        End Get
    End Property
    Public ReadOnly Property infractions() As List(Of DigitalRules.Infraccion)
        Get
            Return Me.m_infractions
        End Get
    End Property
#End Region

    ''' <summary>
    ''' A Conductor of -1 selects every driver of _flota. Any other value selects one driver, found
    ''' by _ExternalCode when it is given and otherwise by the Conductor id.
    ''' </summary>
    Public Sub New(ByVal userInfo As DigitalData.UserInfo, ByVal dataInicial As Date, ByVal dataFinal As Date, ByVal Conductor As Integer, ByVal _ExternalCode As String, ByVal _flota As DigitalData.Dominio.Flota)
        MyBase.New()

        Me.m_userInfo = userInfo

        '' el dataInicial se pone a AddDays(-1)para coger la ultima actividad del dia anterior
        m_dataInicial = dataInicial.AddDays(-1)
        ' Only the start is widened; the end date is kept as passed.
        Me.m_dataFinal = dataFinal

        '--Actividades por conductor 
        '-----------------------------------------------------------------------
        Dim _xof As DigitalData.Dictionary.DataXOF

        '-----------------------------------------------------------------------

        If Conductor <> -1 Then
            If Not String.IsNullOrEmpty(_ExternalCode) Then
                _xof = DigitalData.Dictionary.DataXOF.Find(Me.m_userInfo, _ExternalCode)
                ' A lookup by external code that finds no driver aborts construction with an
                ' ApplicationException carrying the resource message.
                If _xof Is Nothing Then
                    Throw New System.ApplicationException(My.Resources.infraccionesDetalladas.SinConductorSeleccionado)
                End If
            Else
                _xof = DigitalData.Dictionary.DataXOF.Find(Me.m_userInfo, Conductor)
            End If
            Me.m_LargeName = _xof.LargeName
            Me.m_CardNumber14 = _xof.CardNumber14
            ' Resolves the driver's numeric country code to a display name; the result is blank
            ' when the code is unknown.
            Me.m_CountryXof = Pais.GetNameCountryNum(_xof.CountryCode)
            Me.m_Conductor = Conductor

            CalculateInformation()
        Else
            ' If the read returns Nothing, no driver is processed and both infraction lists stay
            ' empty.
            Dim xofers As DigitalData.Reports.XoferCollection = DigitalData.Reports.XoferCollection.DoRead(Me.m_userInfo, eActualSituation.Todos, _flota, False)
            If xofers IsNot Nothing Then
                For Each tmpXof As DigitalData.Reports.Xofer In xofers
                    ' The fleet name comes from the cached fleet list, looked up by this driver's
                    ' fleet id. The driver fields are set before CalculateInformation so each row
                    ' built in that call carries this driver's data.
                    Me.m_Flota = DigitalData.Dominio.Flota.Cache.All(False).FindById(tmpXof.Flota.Id).Name
                    Me.m_Conductor = tmpXof.Id
                    Me.m_LargeName = tmpXof.LargeName
                    Me.m_CardNumber14 = tmpXof.CardNumber14
                    Me.m_CountryXof = Pais.GetNameCountryNum(tmpXof.CountryCode)
                    CalculateInformation()
                Next
            End If
        End If
    End Sub

#Region "funciones privadas"

    ''' <summary>
    ''' Activities must load first because m_ExistenActividades gates the rest. Incidents must load
    ''' before infractions because CalculateInfractions hands _incidenciesList to the rules manager.
    ''' </summary>
    Private Sub CalculateInformation()
        CalculateActivities()
        If Not Me.m_ExistenActividades Then
            Exit Sub
        End If

        CalculateIncidents()
        CalculateInfractions()
    End Sub

    Private Sub CalculateActivities()
        'agrego un dia mas para poder ver actividades del día inicial en el visualizador de actividades
        m_timeColMostrar = DigitalData.CreateCommon.LoadTimeActivities(Me.m_userInfo, m_dataInicial.AddDays(1), Me.m_dataFinal, Me.m_Conductor)
        '-------------------------------------------------------------------------------------------------------------------------

        m_timeCol = DigitalData.CreateCommon.LoadTimeActivities(Me.m_userInfo, Me.m_dataInicial, Me.m_dataFinal, Me.m_Conductor)
        ' Discs, places and specific conditions use the same widened window as m_timeCol, so the
        ' rules also see the previous day.
        Me.m_Discs = DigitalData.CreateCommon.LoadDiscos(Me.m_userInfo, Me.m_dataInicial, Me.m_dataFinal, Me.m_Conductor)
        Me.m_Places = DigitalData.CreateCommon.LoadPlaces(Me.m_userInfo, Me.m_dataInicial, Me.m_dataFinal, Me.m_Conductor)
        Me.m_SpecificConditions = DigitalData.Reports.Ferry.DoRead(Me.m_userInfo, Me.m_Conductor, Me.m_dataInicial, Me.m_dataFinal)

        ' The check uses the widened collection, so an activity on the previous day alone is
        ' enough to continue.
        If Me.m_timeCol.Count > 0 Then
            Me.m_ExistenActividades = True
        Else
            Me.m_ExistenActividades = False
        End If
    End Sub


    Private Sub CalculateInfractions()
        Dim LastActivity As TimeActivity

        ' The manager is built from the widened data plus application settings, with the requested
        ' final date as its end.
        Dim myGestorInfracciones As New DigitalRules.GestorInfracciones(Me.m_timeCol,
                                                                        Me.m_Discs,
                                                                        My.Settings.UnificarDescansos,
                                                                        My.Settings.IslaNoSuperior2300M2,
                                                                        DigitalTacho.FileTGD.Country.GetCountry(My.Settings.CountryCodeCompany),
                                                                        Me.m_SpecificConditions,
                                                                        Me.m_Places,
                                                                        My.Settings.BaremoSancionador,
                                                                        Me.m_dataFinal)
        myGestorInfracciones.Eventos = _incidenciesList
        ' Infractions are requested from the requested start, which is m_dataInicial plus the one
        ' day removed in the constructor.
        Me.m_infractions = myGestorInfracciones.getInfracciones(Me.m_dataInicial.AddDays(1))

        'si hay actividades: ultima actividad -1 (último dia del intervalo de fechas seleccionado)        
        If Me.m_timeCol.Count > 1 Then
            ' Uses the second-to-last activity as the cutoff. For example, with 5 activities this
            ' is index 3. With fewer than two activities, no row is added even though
            ' m_infractions was filled.
            LastActivity = Me.m_timeCol(Me.m_timeCol.Count - 2)
            ' An unset finish compares equal to Nothing, the Date default; the start is then used
            ' as the cutoff.
            If LastActivity.DateFinish = Nothing Then
                LastActivity.DateFinish = LastActivity.DateStart  'quitamos las infracciones que empiezan despues del segundo tiempo del último día
            End If

            For index As Integer = 0 To m_infractions.Count - 1
                ' An infraction starting at or after the cutoff is dropped from the grid, and one
                ' straddling it is clipped. For example, with a cutoff of 18:00, 16:00–20:00
                ' becomes 16:00–18:00, while 18:00–19:00 is skipped because the comparison is
                ' strict.
                If m_infractions(index).FechaInicio < LastActivity.DateFinish Then
                    If m_infractions(index).FechaFin > LastActivity.DateFinish Then
                        'modificamos aquellas infracciones cuyo fin es posterior a la ultima actividad, para que solo cuente la parte menor o igual a la ultima actividad
                        m_infractions(index).FechaFin = LastActivity.DateFinish
                    End If
                    Dim myGridLine As GridLine = GetGridLineInfractions(m_infractions(index))
                    m_infractionList.Add(myGridLine)
                End If
            Next
        End If

    End Sub
    ''' <summary>
    ''' Combines the infraction with the current driver fields, so it must run while those fields
    ''' still hold the driver whose rules produced the infraction.
    ''' </summary>
    Private Function GetGridLineInfractions(ByVal myInfraction As Infraccion) As GridLine
        Dim myGridLine As GridLine = New GridLine

        myGridLine.CodiXOF = Me.m_Conductor
        myGridLine.StartTime = myInfraction.FechaInicio

        myGridLine.FinishTime = myInfraction.FechaFin
        myGridLine.InfractionTypeCode = myInfraction.Tipo.ToString()
        myGridLine.InfractionType = myInfraction.Nombre
        myGridLine.Descripcio = myInfraction.Descripcion
        myGridLine.InfractionLevel = Me.pNormalizeInfractionLevel(myInfraction.Nivel)
        myGridLine.RuleDescription = myInfraction.Reglamento
        myGridLine.Import = myInfraction.ImporteSancion

        'pASAR TMB los datos del conductor

        myGridLine.CardNumber14 = m_CardNumber14
        myGridLine.LargeName = m_LargeName
        myGridLine.CountryXof = m_CountryXof
        myGridLine.Flota = m_Flota

        pGetVisualInfraction(myInfraction, myGridLine)

        Return myGridLine

    End Function
    ''' <summary>
    ''' Maps the level enum to its Spanish label; any value outside the four cases yields an empty
    ''' string.
    ''' </summary>
    Private Function pNormalizeInfractionLevel(ByVal _InfractionLevel As Infraccion.NivelInfraccion) As String
        Select Case _InfractionLevel
            Case Infraccion.NivelInfraccion.Muy_grave
                Return "Muy grave"
            Case Infraccion.NivelInfraccion.Grave
                Return "Grave"
            Case Infraccion.NivelInfraccion.Leve
                Return "Leve"
            Case Infraccion.NivelInfraccion.Incidencia
                Return "Incidencia"
            Case Else
                Return String.Empty
        End Select
    End Function
    Private Sub pGetVisualInfraction(ByVal myInfraction As Infraccion, ByRef myLine As GridLine)
        myLine.DPeriode = "Periodo: " + myInfraction.FechaInicio.ToString("dd/MM/yy HH:mm") + "->" + myInfraction.FechaFin.ToString("dd/MM/yy HH:mm")

        ' When both limit and actual value are zero there is no measurement to show, so all three
        ' detail lines are cleared.
        If ((myInfraction.ValorLimite = 0) And (myInfraction.ValorActual = 0)) Then
            'Infracción grave''
            myLine.DLin1 = String.Empty
            myLine.DLin2 = String.Empty
            myLine.DLin3 = String.Empty
            Exit Sub
        End If

        If myInfraction.Categoria = Infraccion.CategoriaInfraccion.EnExceso Then
            'Infracción de tiempo de conduccion en exceso
            myLine.DLin1 = "Máximo permitido: " + Common.Format_hhmm(myInfraction.ValorLimite) + " h."
            myLine.DLin2 = "Tiempo conducido: " + Common.Format_hhmm(myInfraction.ValorActual) + " h."
            ' Porcentaje is treated as a fraction. For example, 0.125 becomes "12.50%", and at
            ' least one integer digit is always shown.
            myLine.DLin3 = "Excedido: " + String.Format("{0:##0.00}%", myInfraction.Porcentaje * 100)
        ElseIf myInfraction.Categoria = Infraccion.CategoriaInfraccion.Minoracion Then
            'Infracción de tiempo de descanso insuficiente
            myLine.DLin1 = "Mínimo permitido: " + Common.Format_hhmm(myInfraction.ValorLimite) + " h."
            myLine.DLin2 = "Tiempo descansado: " + Common.Format_hhmm(myInfraction.ValorActual) + " h."
            myLine.DLin3 = "Minorizado: " + String.Format("{0:##0.00}%", myInfraction.Porcentaje * 100)

        ElseIf myInfraction.Categoria = Infraccion.CategoriaInfraccion.Velocidad Then
            'Infracción de tiempo de velocidad. Solo sale la velocidad actual
            If myInfraction.Tipo = Infraccion.TipoInfraccion.Velocidad_Infringida Then
                ' Speed infractions of any other type leave the detail lines untouched, so they
                ' keep the GridLine defaults.
                myLine.DLin1 = "Velocidad Alcanzada: " + CStr(myInfraction.ValorActual) + " Kms/h."
                myLine.DLin2 = "Vehículo: " + myInfraction.Matricula
                myLine.DLin3 = String.Empty
            End If
        Else

            myLine.DLin1 = String.Empty
            myLine.DLin2 = String.Empty
            myLine.DLin3 = String.Empty
        End If

    End Sub

    ''' <summary>
    ''' The list is replaced for every driver, so incidents never carry over between drivers.
    ''' Incidents are read for all fleets, filtered by driver, from the requested start, not the
    ''' widened one, up to the final date.
    ''' </summary>
    Private Sub CalculateIncidents()
        _incidenciesList = New List(Of EventFaultRecord)
        Dim tmpIncidencies As IncidenciaCollection = DigitalData.Reports.IncidenciaCollection.DoRead(Me.m_userInfo, DigitalData.Dominio.Flota.TODAS, Me.m_Conductor, -1, -1, Me.m_dataInicial.AddDays(1), Me.m_dataFinal)
        pAddIncidencies(tmpIncidencies)
    End Sub

    ''' <summary>
    ''' Converts each Incidencia into an EventFaultRecord for the rules manager; a Nothing
    ''' collection leaves the list empty.
    ''' </summary>
    Private Sub pAddIncidencies(ByVal tmpIncidencies As IncidenciaCollection)
        If tmpIncidencies Is Nothing Then
            Exit Sub
        End If

        For i As Integer = 0 To tmpIncidencies.Count - 1
            Dim cur As Incidencia = CType(tmpIncidencies(i), Incidencia)

            Dim tmpIncidencia As EventFaultRecord = New EventFaultRecord
            ' CByte throws an OverflowException if the incident type falls outside 0 to 255.
            tmpIncidencia.Type = CByte(cur.TipusIncidencia)
            tmpIncidencia.BeginTime = cur.HoraInici
            tmpIncidencia.EndTime = cur.HoraFi
            tmpIncidencia.AverageSpeed = cur.VelocitatMitja
            tmpIncidencia.MaximumSpeed = cur.VelocitatMaxima
            ' Only the plate is supplied; the constructor's other argument is Nothing.
            tmpIncidencia.Vehicle = New DigitalTacho.FileTGD.Dictionary.VehicleRegistrationIdentification(Nothing, cur.Matricula)

            _incidenciesList.Add(tmpIncidencia)
        Next

    End Sub
#End Region


End Class
