''' <summary>
''' Groups a time-ordered stream of tachograph activities into daily driving periods, decides which
''' days may use the extended daily limit, and reports days that drive past their limit. Each add
''' first asks DebeCrearPeriodo whether the rests already stored in the last period close it, and
''' opens a new Periodo if so. It then asks DebeAñadirActividad whether the activity joins the last
''' period. EstablecerConduccionesExtendidas rewrites each period's type and MaximoConduccion week
''' by week, and getInfracciones compares against MaximoConduccion, so the extended limits only
''' count if the first runs before the second.
''' </summary>
Public Class ConduccionDiariaCollection

    ''' <summary>
    ''' Stays Nothing until the first activity able to open a period arrives.
    ''' </summary>
    Private _periodos As List(Of Periodo)
    Private _gestor As GestorInfraccionesBase

    Public ReadOnly Property Periodos As List(Of Periodo)
        Get
            ' Passes the stored list and the manager's FechaMaxima to
            ' GestorInfracciones.GetPeriodosFechaMaxima; the other members here read the field
            ' directly, not this property.
            Return GestorInfracciones.GetPeriodosFechaMaxima(_periodos, _gestor.FechaMaxima)
        End Get
    End Property

    Public Sub New(ByVal gestorInf As GestorInfraccionesBase)
        Me._gestor = gestorInf
    End Sub

    Public Sub add(ByVal _act As DigitalTacho.Dictionary.TimeActivity)
        ' A new period gets the activity's own start and finish and the normal daily maximum. It
        ' can stay empty when DebeAñadirActividad refuses the activity, and then waits for an
        ' activity that can begin a driving period.
        If DebeCrearPeriodo(_act) Then
            If _periodos Is Nothing Then
                _periodos = New List(Of Periodo)
            End If
            Me._periodos.Add( _
                New Periodo(Me._periodos.Count, _
                            _act.DateStart, _
                            _act.DateFinish, _
                            TimeSpan.FromMinutes(Rules.getInstancia.ConduccionTiempoDiarioMaximo), _
                            TimeSpan.Zero, _
                            Util.TipoActividad.ConduccionDiariaNormal, _
                            False))
        End If

        If DebeAñadirActividad(_act) Then
            ' An empty period takes its Inicio from its first accepted activity, and the 24-hour
            ' checks in DebeCrearPeriodo measure from that Inicio.
            If _periodos(_periodos.Count - 1).Actividades.Count = 0 Then
                Me._periodos(Me._periodos.Count - 1).Inicio = _act.DateStart
            End If
            Me._periodos(Me._periodos.Count - 1).Fin = _act.DateFinish
            Me._periodos(_periodos.Count - 1).Actividades.Add(_act)
        End If
    End Sub

    ''' <summary>
    ''' Periods whose infraction starts after fechaMaxima are skipped and get no InfraccionDetalle.
    ''' If the field is still Nothing, or anything throws, the catch returns whatever was gathered
    ''' so far, possibly an empty list.
    ''' </summary>
    Public Function getInfracciones(ByVal fechaMaxima As Date) As List(Of Infraccion)
        Dim infracciones As New List(Of Infraccion)
        Try
            Dim inf As Infraccion
            For Each periodo As Periodo In Me._periodos
                If periodo.TotalConduccion > periodo.MaximoConduccion Then
                    inf = New Infraccion(Infraccion.CategoriaInfraccion.GravementeSancionable, _
                                        Infraccion.TipoInfraccion.ExcesoDeConduccionDiaria, _
                                        My.Resources.DigitalRules.ExcesoDeConduccionDiaria, _
                                        Infraccion.DarFormatoDetalleInfraccion(My.Resources.DigitalRules.ExcesoDeConduccionDiariaDetalle, Util.HHmm(periodo.TotalConduccion.TotalMinutes), Util.HHmm(periodo.MaximoConduccion.TotalMinutes)), _
                                        periodo.TotalConduccion.TotalMinutes, _
                                        periodo.MaximoConduccion.TotalMinutes, _
                                        periodo.Inicio, _
                                        periodo.Fin, _
                                        String.Empty, _
                                        Me._gestor.FechaInicialBaremo, periodo.TipoActividad)
                    If inf.FechaInicio <= fechaMaxima Then
                        infracciones.Add(inf)
                        periodo.InfraccionDetalle = inf
                    End If
                End If
            Next
        Catch ex As Exception

        End Try

        Return infracciones
    End Function

    ''' <summary>
    ''' Works in two passes. First every period gets its week key. Then each period over the normal
    ''' limit becomes extended while its week still has free exceptions; otherwise it takes the
    ''' exception from the week's shortest extended day if it drove longer. For example, with two
    ''' exceptions allowed and Monday 9:40 and Tuesday 9:20 already extended, a Wednesday of 10:00
    ''' becomes extended and Tuesday returns to the normal limit, while a Wednesday of 9:10 stays
    ''' normal. Periods are visited in stored order.
    ''' </summary>
    Public Sub EstablecerConduccionesExtendidas()
        If Me._periodos Is Nothing Then
            Exit Sub
        End If
        'Establecer semana descanso
        For Each periodo As Periodo In Me._periodos
            periodo.SemanaDescanso = Me._gestor.getSemanaConduccio(periodo.Inicio)
        Next
        For Each periodo As Periodo In Me._periodos
            'Las que son extendidas pueden entre 9 y 10:30 minutos diarios y días 2 excepciones semanales
            periodo.NumeroExcepcionesConduccionTiempoDiario = Rules.getInstancia.NumeroExcepcionesConduccionTiempoDiario
            periodo.ConduccionTiempoDiarioMaximo = Rules.getInstancia.ConduccionTiempoDiarioMaximo
            periodo.ExcepcionConduccionTiempoDiarioMaximo = Rules.getInstancia.ExcepcionConduccionTiempoDiarioMaximo
            'miramos si tenemos que mirar si es extendida (si supera las 9 horas, comprobamos si es extendida o no)
            If periodo.TotalConduccion > TimeSpan.FromMinutes(Rules.getInstancia.ConduccionTiempoDiarioMaximo) Then
                'Obtamos las actividades de la semana del periodo
                Dim periodosSemana As List(Of Periodo) = Me.getPeriodosSemana(periodo.SemanaDescanso)
                'vemos si hay disponibles dias extendidos
                If ConduccionDiariaCollection.diasExtendidos(periodosSemana) < Rules.getInstancia.NumeroExcepcionesConduccionTiempoDiario Then
                    'tengo dia extendido disponible, estableceré el periodo como extendido
                    periodo.TipoActividad = Util.TipoActividad.ConduccionDiariaExtendida
                    periodo.MaximoConduccion = TimeSpan.FromMinutes(Rules.getInstancia.ExcepcionConduccionTiempoDiarioMaximo)
                Else
                    'Procesaremos cuál en los periodos menos largo de la semana extendido y si el periodo es más largo lo cambiaremos.
                    Dim minimoDiaExtendido As Periodo = ConduccionDiariaCollection.getMinimoDiaExtendido(periodosSemana)
                    ' Strict comparison: on an equal total, the day already extended keeps its
                    ' exception.
                    If periodo.TotalConduccion > minimoDiaExtendido.TotalConduccion Then
                        periodo.TipoActividad = Util.TipoActividad.ConduccionDiariaExtendida
                        periodo.MaximoConduccion = TimeSpan.FromMinutes(Rules.getInstancia.ExcepcionConduccionTiempoDiarioMaximo)
                        minimoDiaExtendido.TipoActividad = Util.TipoActividad.ConduccionDiariaNormal
                        minimoDiaExtendido.MaximoConduccion = TimeSpan.FromMinutes(Rules.getInstancia.ConduccionTiempoDiarioMaximo)
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns the extended period with the least driving, keeping the earlier one on ties. Returns
    ''' Nothing when the list is Nothing or holds no extended period.
    ''' </summary>
    Private Shared Function getMinimoDiaExtendido(ByVal periodosSemana As List(Of Periodo)) As Periodo
        Dim minimo As Periodo = Nothing
        If periodosSemana Is Nothing Then
            Return minimo
        End If
        For Each p As Periodo In periodosSemana
            If p.TipoActividad = Util.TipoActividad.ConduccionDiariaExtendida Then
                If minimo Is Nothing Then
                    minimo = p
                Else
                    If p.TotalConduccion < minimo.TotalConduccion Then
                        minimo = p
                    End If
                End If
            End If
        Next
        Return minimo
    End Function

    ''' <summary>
    ''' Counts the periods already marked extended; a Nothing list counts as zero.
    ''' </summary>
    Private Shared Function diasExtendidos(ByVal periodosSemana As List(Of Periodo)) As Integer
        Dim diasExt As Integer = 0
        If periodosSemana Is Nothing Then
            Return diasExt
        End If
        For Each p As Periodo In periodosSemana
            If p.TipoActividad = Util.TipoActividad.ConduccionDiariaExtendida Then
                diasExt += 1
            End If
        Next
        Return diasExt
    End Function

    ''' <summary>
    ''' An empty key gives an empty list, and an exception stops collecting and returns what was
    ''' found so far.
    ''' </summary>
    Private Function getPeriodosSemana(ByVal semana As String) As List(Of Periodo)
        Dim periodosSemana As New List(Of Periodo)
        If semana = String.Empty Then
            Return periodosSemana
        End If
        Try
            For Each periodo As Periodo In Me._gestor.ConduccionesDiarias.Periodos
                If Me._gestor.getSemanaConduccio(periodo.Inicio) = semana Then
                    periodosSemana.Add(periodo)
                End If
            Next
        Catch ex As Exception

        End Try
        Return periodosSemana
    End Function

    ''' <summary>
    ''' Returns the later of the activity's start and the period's Inicio plus 24 hours, which is
    ''' where the part of a rest lying outside the first 24 hours begins. With Inicio Monday 06:00,
    ''' a rest starting Tuesday 03:00 gives Tuesday 06:00, and one starting Tuesday 08:00 gives
    ''' Tuesday 08:00.
    ''' </summary>
    Private Shared Function GetNuevoInicioActividad(ByVal ultimoPeriodo As Periodo, ByVal actividad As DigitalTacho.Dictionary.TimeActivity) As DateTime
        If actividad.DateStart < ultimoPeriodo.Inicio.AddHours(24) Then
            Return ultimoPeriodo.Inicio.AddHours(24)
        End If
        Return actividad.DateStart
    End Function

    ''' <summary>
    ''' Decides from the rests already stored in the last period, not from the incoming activity.
    ''' The closing rest therefore stays in the old period, and the new period opens with the
    ''' activity after it. The first period opens only on an activity that can begin a driving
    ''' period or on OUT-flagged other work.
    ''' </summary>
    Private Function DebeCrearPeriodo(ByVal act As DigitalTacho.Dictionary.TimeActivity) As Boolean
        If Me._periodos Is Nothing Then
            If Not act.CanBeginPeriodDrive Then
                If Not act.ActivityChangeByOUT OrElse act.ActivityRealOUT <> DigitalTacho.FileTGD.Dictionary.eActivitatInfo.OTHER_WORK Then
                    Return False
                End If
            End If

            Return True
        End If

        Dim ultimoPeriodo As Periodo = Me._periodos(Me._periodos.Count - 1)
        ' When this setting is positive, only a driving activity or OUT other work may open a new
        ' day, and one rest of at least that length is the only trigger. The 24-hour check further
        ' down is never reached in this branch.
        If Rules.getInstancia.ConduccionDiariaDescansoMinimoCambioPeriodo > 0 Then
            If Not act.IsActivityDrive Then
                If Not act.ActivityChangeByOUT OrElse act.ActivityRealOUT <> DigitalTacho.FileTGD.Dictionary.eActivitatInfo.OTHER_WORK Then
                    Return False
                End If
            End If
            'Comprobar si hay que recalcular alguna actividad
            pCompartarDescansos(ultimoPeriodo.Actividades)
            'miramos si tenemos un descanso largo
            For Each actPeriodo As DigitalTacho.Dictionary.TimeActivity In ultimoPeriodo.Actividades
                If actPeriodo.IsActivityPause AndAlso actPeriodo.Duracion >= TimeSpan.FromMinutes(Rules.getInstancia.ConduccionDiariaDescansoMinimoCambioPeriodo) Then
                    Return True
                ElseIf actPeriodo.ActivityChangeByOUT AndAlso actPeriodo.ActivityRealOUT = DigitalTacho.FileTGD.Dictionary.eActivitatInfo.AVAILABLE AndAlso _
                    actPeriodo.Duracion >= TimeSpan.FromMinutes(Rules.getInstancia.ConduccionDiariaDescansoMinimoCambioPeriodo) Then
                    Return True
                End If
            Next
            Return False
        Else
            'miramos si tienen un descanso reducido
            For Each actPeriodo As DigitalTacho.Dictionary.TimeActivity In ultimoPeriodo.Actividades
                ' Without that setting, a pause or OUT-available activity of at least
                ' DescansoDiarioReducidoMinimo that starts within 24 hours of Inicio closes the
                ' day, whatever the incoming activity is.
                If actPeriodo.IsActivityPause AndAlso _
                    actPeriodo.Duracion >= TimeSpan.FromMinutes(Rules.getInstancia.DescansoDiarioReducidoMinimo) _
                    AndAlso actPeriodo.DateStart - ultimoPeriodo.Inicio <= TimeSpan.FromHours(24) Then
                    Return True
                ElseIf actPeriodo.ActivityChangeByOUT AndAlso actPeriodo.ActivityRealOUT = DigitalTacho.FileTGD.Dictionary.eActivitatInfo.AVAILABLE AndAlso _
                    actPeriodo.Duracion >= TimeSpan.FromMinutes(Rules.getInstancia.DescansoDiarioReducidoMinimo) _
                    AndAlso actPeriodo.DateStart - ultimoPeriodo.Inicio <= TimeSpan.FromHours(24) Then
                    Return True
                End If
            Next
        End If

        'vemos si la actividad es un descanso que nos partiría el periodo actual
        For Each actPeriodo As DigitalTacho.Dictionary.TimeActivity In ultimoPeriodo.Actividades
            ' Otherwise, a rest reaching past Inicio plus 24 hours closes the day when at least 60
            ' minutes of it lie beyond that point. With Inicio Monday 06:00, a rest from Tuesday
            ' 05:00 to 07:30 has 90 minutes after 06:00 and starts a new period; one ending at
            ' 06:45 does not.
            If actPeriodo.IsActivityPause OrElse (actPeriodo.ActivityChangeByOUT AndAlso actPeriodo.ActivityRealOUT = DigitalTacho.FileTGD.Dictionary.eActivitatInfo.AVAILABLE) Then
                If actPeriodo.DateFinish > ultimoPeriodo.Inicio.AddHours(24) Then
                    If (actPeriodo.DateFinish - GetNuevoInicioActividad(ultimoPeriodo, actPeriodo)).TotalMinutes >= 60 Then
                        Return True
                    End If
                ElseIf actPeriodo.DateStart - ultimoPeriodo.Inicio < TimeSpan.FromHours(24) AndAlso actPeriodo.DateFinish - ultimoPeriodo.Inicio > TimeSpan.FromHours(24) Then
                    If ((actPeriodo.DateFinish) - ultimoPeriodo.Inicio.AddHours(24)) >= TimeSpan.FromHours(1) Then
                        Return True
                    End If
                End If
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Merges runs of consecutive AVAILABLE activities with the same OUT flag and OUT activity into
    ''' the first one of the run. Walking from the end means RemoveAt(i + 1) only drops an element
    ''' already visited, and a run of three collapses in two steps. Lists with fewer than two items
    ''' are left alone.
    ''' </summary>
    Private Sub pCompartarDescansos(ByVal activitats As Periodo.ActividadesInnerClass)
        For i As Integer = activitats.Count - 2 To 0 Step -1
            If activitats(i).Activity = DigitalTacho.FileTGD.Dictionary.eActivitatInfo.AVAILABLE AndAlso activitats(i + 1).Activity = DigitalTacho.FileTGD.Dictionary.eActivitatInfo.AVAILABLE AndAlso _
                activitats(i).ActivityChangeByOUT = activitats(i + 1).ActivityChangeByOUT AndAlso activitats(i).ActivityRealOUT = activitats(i + 1).ActivityRealOUT Then
                activitats(i).DateFinish = activitats(i + 1).DateFinish
                activitats.RemoveAt(i + 1)
            End If
        Next
    End Sub

    ''' <summary>
    ''' An empty last period accepts only an activity that can begin a driving period or OUT other
    ''' work. Right after add opens a period, that branch decides. Otherwise the activity joins the
    ''' last period unless DebeCrearPeriodo now says a new one should start.
    ''' </summary>
    Private Function DebeAñadirActividad(ByVal act As DigitalTacho.Dictionary.TimeActivity) As Boolean
        If Me._periodos Is Nothing Then
            Return False
        End If
        If Me._periodos(Me._periodos.Count - 1).Actividades.Count = 0 Then
            If Not act.CanBeginPeriodDrive Then
                If Not act.ActivityChangeByOUT OrElse act.ActivityRealOUT <> DigitalTacho.FileTGD.Dictionary.eActivitatInfo.OTHER_WORK Then
                    Return False
                End If
            End If

            Return True
        End If
        Return Not DebeCrearPeriodo(act)
    End Function
End Class
