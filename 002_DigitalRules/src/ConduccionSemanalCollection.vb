''' <summary>
''' Sorts a time-ordered stream of tachograph activities into calendar weeks running Monday 00:00:00
''' to Sunday 23:59:59, and reports weeks whose driving exceeds the weekly maximum. add either
''' splits an activity that crosses the end of the last week or appends it to the last week, after
''' calling CrearPeriodo when the activity falls outside that week. Only the last week in the list
''' receives activities, so an activity earlier than that week is appended to it.
''' </summary>
Public Class ConduccionSemanalCollection

    Private _periodos As List(Of Periodo)
    Private _gestor As GestorInfraccionesBase

    Public ReadOnly Property Periodos As List(Of Periodo)
        Get
            Return GestorInfracciones.GetPeriodosFechaMaxima(Me._periodos, _gestor.FechaMaxima)
        End Get
    End Property

    Public Sub New(ByVal gestorInf As GestorInfraccionesBase)
        Me._gestor = gestorInf
        ' The list starts empty rather than Nothing, so the Count checks below need no Nothing
        ' test.
        Me._periodos = New List(Of Periodo)
    End Sub


    Public Sub add(ByVal _act As DigitalTacho.Dictionary.TimeActivity)
        ' An activity starting no later than the last week's Fin and ending at or after it is
        ' split in two. The first part ends at Fin. The second part starts one minute after Fin,
        ' on Monday at 00:00:59, and is kept only when it is neither AVAILABLE nor UNKNOWN.
        If ActividadRepartidaEnDosSemanas(_act) Then
            Dim actSemanaActual As DigitalTacho.Dictionary.TimeActivity = _
                 New DigitalTacho.Dictionary.TimeActivity(_act.DateStart, Me._periodos(Me._periodos.Count - 1).Fin, _act.Activity, _act.CardSlotNumber, _act.IdVEH, _act.DrivingMode, _act.IsManual)
            Me._periodos(Me._periodos.Count - 1).Actividades.Add(actSemanaActual)

            Dim actSemanaSiguiente As DigitalTacho.Dictionary.TimeActivity = _
                New DigitalTacho.Dictionary.TimeActivity(Me._periodos(Me._periodos.Count - 1).Fin.AddMinutes(1), _act.DateFinish, _act.Activity, _act.CardSlotNumber, _act.IdVEH, _act.DrivingMode, _act.IsManual)
            If actSemanaSiguiente.Activity <> DigitalTacho.FileTGD.Dictionary.eActivitatInfo.AVAILABLE AndAlso actSemanaSiguiente.Activity <> DigitalTacho.FileTGD.Dictionary.eActivitatInfo.UNKNOWN Then
                Me.CrearPeriodo(actSemanaSiguiente)
                Me._periodos(Me._periodos.Count - 1).Actividades.Add(actSemanaSiguiente)
            End If
        Else
            ' When there is no week yet, or the activity starts before or ends after the last
            ' week, its week is opened if it is new; the activity then goes to whichever week is
            ' last.
            If Not ActividadCorrespondeSemanaActual(_act) Then
                CrearPeriodo(_act)
            End If
            Me._periodos(Me._periodos.Count - 1).Actividades.Add(_act)
        End If

    End Sub

    ''' <summary>
    ''' Each week's driving is compared with its own MaximoConduccion. Infractions after fechaMaxima
    ''' are dropped, and an exception ends the loop, returning what was gathered.
    ''' </summary>
    Public Function getInfracciones(ByVal fechaMaxima As Date) As List(Of Infraccion)
        Dim infracciones As New List(Of Infraccion)
        Try
            Dim inf As Infraccion
            For Each periodo As Periodo In Me._periodos
                If periodo.TotalConduccion > periodo.MaximoConduccion Then
                    inf = New Infraccion(Infraccion.CategoriaInfraccion.GravementeSancionable, _
                                         Infraccion.TipoInfraccion.ExcesoDeConduccionSemanal, _
                                         My.Resources.DigitalRules.ExcesoDeConduccionSemanal, _
                                         Infraccion.DarFormatoDetalleInfraccion(My.Resources.DigitalRules.ExcesoDeConduccionSemanalDetalle, Util.HHmm(periodo.TotalConduccion.TotalMinutes), Util.HHmm(periodo.MaximoConduccion.TotalMinutes)), _
                                         periodo.TotalConduccion.TotalMinutes, _
                                         periodo.MaximoConduccion.TotalMinutes, _
                                         periodo.Inicio, _
                                         periodo.Fin, _
                                         String.Empty, Me._gestor.FechaInicialBaremo, periodo.TipoActividad)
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
    ''' Returns the latest week, or Nothing before any activity has been added.
    ''' </summary>
    Function getLast() As Periodo
        If Me._periodos.Count > 0 Then
            Return Me._periodos(Me._periodos.Count - 1)
        End If
        Return Nothing
    End Function

    Private Sub CrearPeriodo(ByVal act As DigitalTacho.Dictionary.TimeActivity)
        ' DayOfWeek counts Sunday as 0, so Sunday gives -1 and is moved to 6. A Wednesday gives 2
        ' and goes back two days to Monday.
        Dim difDiasLunes As Integer = act.DateStart.DayOfWeek - 1
        Dim lunes As Date
        Dim domingo As Date
        If difDiasLunes < 0 Then
            difDiasLunes = 6
        End If
        'Le descontamos los dias necesarios para ponerlo a lunes
        lunes = act.DateStart.Date.AddDays(-difDiasLunes)
        'le sumamos los días para poner el domingo y los horas y minutos sin añadirlos.
        domingo = lunes.AddDays(7).AddSeconds(-1)

        Dim pSemanal As New Periodo(Me._periodos.Count, _
                    lunes, _
                    domingo, _
                    TimeSpan.FromMinutes(Rules.getInstancia.ConduccionTiempoSemanalMaximo), _
                    TimeSpan.Zero, _
                    Util.TipoActividad.ConduccionSemanal, _
                    False)
        ' A week is added only when its Monday is later than the last week's, so no duplicate or
        ' earlier week is created, and weeks without activity never appear.
        If Me._periodos.Count = 0 _
                OrElse lunes > Me._periodos(Me._periodos.Count - 1).Inicio Then
            Me._periodos.Add(pSemanal)
        End If
    End Sub

    Private Function ActividadCorrespondeSemanaActual(ByVal act As DigitalTacho.Dictionary.TimeActivity) As Boolean
        If Me._periodos.Count = 0 Then
            Return False
        End If
        Return Not (act.DateStart < Me._periodos(Me._periodos.Count - 1).Inicio OrElse act.DateFinish > Me._periodos(Me._periodos.Count - 1).Fin)
    End Function

    Private Function ActividadRepartidaEnDosSemanas(ByVal act As DigitalTacho.Dictionary.TimeActivity) As Boolean
        If Me._periodos.Count = 0 Then
            Return False
        End If
        Return Not (act.DateStart > Me._periodos(Me._periodos.Count - 1).Fin OrElse act.DateFinish < Me._periodos(Me._periodos.Count - 1).Fin)
    End Function

    ''' <summary>
    ''' True when the activity starts at or after the last week's Fin; False when there are no
    ''' weeks.
    ''' </summary>
    Private Function ActividadCorrespondeSemanaSiguiente(ByVal act As DigitalTacho.Dictionary.TimeActivity) As Boolean
        If Me._periodos.Count = 0 Then
            Return False
        End If
        Return act.DateStart >= Me._periodos(Me._periodos.Count - 1).Fin
    End Function
End Class
