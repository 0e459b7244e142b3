''' <summary>
''' Classe que analitza els descansos efectuats en un dia.
''' </summary>
Public Class DescansoDiarioCollection
#Region "Dades membre"
    ''' <summary>
    ''' Ordered list of rest periods built by add. The last element is the open period that each new
    ''' activity extends, so the order must stay chronological.
    ''' </summary>
    Private m_periodos As New System.Collections.Generic.List(Of Periodo)
    ''' <summary>
    ''' When True, DebeCrearPeriodo also tries joining pauses split by short drives, through
    ''' ExisteixenDescansosAmbInterrupcions and ExisteDescansoFraccionadoAmbInterrupcions. Both of
    ''' these rewrite driving entries to pause when they succeed.
    ''' </summary>
    Private m_unificarDescansos As Boolean = True
    Private m_IslaInferior2300M2 As Boolean = False
    ''' <summary>
    ''' Supplies FechaMaxima, SpecificConditions, getSemana and FechaInicialBaremo. It is
    ''' dereferenced by the Periodos getter, EstablecerSemana, EstablecerDescansosReducidos and
    ''' getInfracciones, so it must be set before any of them runs.
    ''' </summary>
    Private m_gestor As GestorInfraccionesBase
    ''' <summary>
    ''' Starts True, so the first period may close on a reduced rest. Each time add opens a period,
    ''' it sets this to the negation of whether a split rest appears in the 24 hours from the
    ''' activity that opened the period. DebeCrearPeriodo uses it to allow or skip the reduced-rest
    ''' tests.
    ''' </summary>
    Private m_calcularDescansoReducido As Boolean = True
    Private m_totalAcumuladoEnInterrupciones As Integer = 0
#End Region
#Region "Propietats membre"
    ''' <summary>
    ''' Obte o estableix els periodes de descans
    ''' </summary>
    Property Periodos() As System.Collections.Generic.List(Of Periodo)
        Get
            ' Returns the internal list passed through GestorInfracciones.GetPeriodosFechaMaxima
            ' with the manager's FechaMaxima, so callers may see fewer periods than are stored.
            ' getInfracciones and the classification passes iterate the internal list instead.
            Return GestorInfracciones.GetPeriodosFechaMaxima(m_periodos, m_gestor.FechaMaxima)
        End Get
        Set(ByVal Value As System.Collections.Generic.List(Of Periodo))
            ' The assigned list becomes the working list, and later add calls extend its last
            ' element.
            m_periodos = Value
        End Set
    End Property
#End Region
#Region "Metodes constructors"
    ''' <summary>
    ''' Constructor a partir de la informació d'activitat d'un vehicle.
    ''' </summary>
    Public Sub New(ByVal gestorInf As GestorInfraccionesBase, ByVal unificarDescansos As Boolean, ByVal _IslaInferior2300M2 As Boolean)
        ' The manager must be given here, because the property getter and the later passes read
        ' from it without checking for Nothing.
        m_gestor = gestorInf
        m_unificarDescansos = unificarDescansos
        m_IslaInferior2300M2 = _IslaInferior2300M2
    End Sub
#End Region

#Region "Public methods"
    ''' <summary>
    ''' Must be called once per activity in chronological order. Each call appends to the last
    ''' period and moves that period's Fin to the activity's end. Steps: take a clone of the entry
    ''' at _idx, normalise unknown activity, compact the previous period, decide whether a new
    ''' period starts, then append.
    ''' </summary>
    Public Sub add(ByVal _idx As Integer, ByVal _actividades As DigitalTacho.Dictionary.TimeActivityCollection, ByVal _esIsla As Boolean)

        ' Later steps edit this working value: its Activity here, and its DateStart inside
        ' DebeCrearPeriodo when the activity is cut at a period boundary.
        Dim _act = _actividades.Item(_idx).Clone()

        ' Unknown entries are recoded to 0, one of the two Activity values that CompactarDescansos
        ' merges with its neighbours.
        If _act.Activity = DigitalTacho.FileTGD.Dictionary.eActivitatInfo.unknown Then _act.Activity = 0

        ' Compaction runs before the new-period decision, so DebeCrearPeriodo measures merged
        ' runs. For example, a 0 entry from 10:00 to 11:00 followed by a 4 entry from 11:00 to
        ' 12:30 becomes one 10:00–12:30 entry, which can reach a duration threshold that neither
        ' piece reached alone.
        If m_periodos.Count > 0 Then
            ' T'6. Unificar interinidades
            ' OE 3821/2009, Annexe I, Chapter III, article 8 (MFE)
            CompactarDescansos(m_periodos(m_periodos.Count - 1).Actividades)
        End If

        ' DebeCrearPeriodo may cut _act at the previous period's time limit and push its DateStart
        ' forward, so the new period starts at the cut point rather than at the original start.
        If DebeCrearPeriodo(_act, m_calcularDescansoReducido, _esIsla) Then
            ' The period's index is the current Count, which equals its position in the list. Its
            ' minimum starts at DescansoDiarioMinimo with type Normal until
            ' EstablecerDescansosReducidos reclassifies it.
            m_periodos.Add(New Periodo(m_periodos.Count, _act.DateStart, _act.DateFinish, TimeSpan.Zero, TimeSpan.FromMinutes(Rules.getInstancia.DescansoDiarioMinimo), Util.TipoActividad.DescansoDiarioNormal, _esIsla))

            ' Mirem si en el prmier dia existeix un descans fraccionat
            ' T'6. Unificar interinidades
            ' OE 3821/2009, Annexe I, Chapter III, article 8 (MFE)
            m_calcularDescansoReducido = Not ExisteDescansoFraccionado(_idx, _actividades)
        End If

        ' Until the first period exists, activities are dropped, because pause and unknown entries
        ' cannot open the first period. After that, every activity is appended to the last period.
        If m_periodos.Count > 0 Then
            ' Fin always tracks the end of the latest appended activity, which DebeCrearPeriodo
            ' compares against Inicio plus its hour window.
            m_periodos(m_periodos.Count - 1).Fin = _act.DateFinish
            m_periodos(m_periodos.Count - 1).Actividades.Add(_act)
        End If

    End Sub

''' <summary>
''' Merges each run of adjacent entries whose Activity is 0 or 4 into the first entry of the run,
''' which keeps its own type and takes the later entry's DateFinish. The scan runs backwards, so
''' RemoveAt(i+1) never shifts an entry not yet visited. Example with types [0,4,4,drive]: i=2 finds
''' nothing; i=1 gives [0,4,drive]; i=0 gives [0,drive].
''' </summary>
Private Sub CompactarDescansos(ByVal activitats As Periodo.ActividadesInnerClass)
For i As Integer = activitats.Count - 2 To 0 Step -1 ' Repasem totes les interinidats del descans diari
' Only entries with both neighbours in the set {0, 4} are joined. A drive or any other value
' breaks the run.
If activitats(i).Activity = 0 OrElse activitats(i).Activity = 4 Then
	If activitats(i+1).Activity = 0 OrElse activitats(i+1).Activity = 4 Then
		' Eliminem la primera interinitat
		activitats(i).DateFinish = activitats(i + 1).DateFinish
		' Removing at i+1 is safe during the backward loop because only indices at or below i are
		' visited next.
		activitats.RemoveAt(i+1)
	End If
End If
Next
End Sub

    ''' <summary>
    ''' Indica si dins de les 24 hores des de l'activitat inicial existeix un descans fraccionat.
    ''' </summary>
    Private Function ExisteDescansoFraccionado(ByVal idx As Integer, ByVal activities As DigitalTacho.Dictionary.TimeActivityCollection) As Boolean
        ' Looks ahead 1440 minutes (24 hours) from the activity at idx. The first pass builds
        ' working copies and relabels short drives between pauses as pauses, within the
        ' DescansoDiarioMaxMinutosInterrupcion budget. The second pass looks for a pause reaching
        ' PrimeraParte followed by a later pause reaching SegundaParte.
        Dim dataLimit As Date = activities(idx).DateStart.AddMinutes(1440)
        Dim activitats As New System.Collections.Generic.List(Of DigitalTacho.Dictionary.TimeActivity)
        Dim numActivitats As Integer = activities.Count
        Dim intMinAcumulatsInterrupcions As Integer = 0

        ' Assumes the collection is in chronological order, because the loop stops at the first
        ' entry starting after the limit.
        For intIdx As Integer = idx To numActivitats - 1
            ' Works on clones, so relabelling a drive does not change the caller's collection
            ' entries.
            Dim actividad As DigitalTacho.Dictionary.TimeActivity = activities(intIdx).Clone()
            If actividad.DateStart > dataLimit Then Exit For
            ' A drive can only be relabelled when a pause arrives and the budget is still open.
            ' The check looks back at the last two collected entries; the current pause is added
            ' only after the check.
            If Rules.getInstancia.DescansoDiarioMaxMinutosInterrupcion > intMinAcumulatsInterrupcions AndAlso actividad.IsActivityPause Then
                Dim intNumAnteriors As Integer = activitats.Count
                ' At least two earlier entries are needed to see the pause-then-drive pair.
                If intNumAnteriors > 1 Then
                    Dim actCond As DigitalTacho.Dictionary.TimeActivity = activitats(intNumAnteriors - 1)
                    Dim actPausa As DigitalTacho.Dictionary.TimeActivity = activitats(intNumAnteriors - 2)
                    If actCond.IsActivityDrive AndAlso actPausa.IsActivityPause Then
                        ' Minutes are floored, so a 4 min 59 s drive counts as 4 minutes against
                        ' the budget.
                        Dim intMinutsCond As Integer = CInt(Math.Floor(actCond.Duracion.TotalMinutes))
                        ' An overflow sets the counter to Integer.MaxValue, which closes the
                        ' budget for the rest of the scan. Example with a budget of 15:
                        ' accumulated 10 plus a 7-minute drive gives 17, so nothing more joins.
                        ' Accumulated 10 plus 5 gives 15, which is accepted, and then the check
                        ' "budget > accumulated" is false, so no further drives are relabelled.
                        If intMinutsCond + intMinAcumulatsInterrupcions > Rules.getInstancia.DescansoDiarioMaxMinutosInterrupcion Then
                            intMinAcumulatsInterrupcions = Integer.MaxValue
                        Else
                            ' The relabelled drive remains its own entry. In the second pass it is
                            ' measured as a separate pause; it does not lengthen the pauses around
                            ' it.
                            intMinAcumulatsInterrupcions += intMinutsCond
                            ' La conducció interrompuda es compta com a pausa
                            actCond.Activity = DigitalTacho.FileTGD.Dictionary.eActivitatInfo.pause
                        End If
                    End If
                End If
            End If
            ' Every entry within the window is kept, whether or not it was relabelled.
            activitats.Add(actividad)
        Next

        Dim primeraParte As Boolean = False
        Dim segundaParte As Boolean = False
        Dim intMinuts As Integer = 0
        ' Stops at the first entry starting after the limit. Only pauses matter.
        For Each act As DigitalTacho.Dictionary.TimeActivity In activitats
            If act.DateStart > dataLimit Then Exit For
            If act.IsActivityPause Then
                ' Clipping at the limit counts only the part of a pause inside the 24 hours.
                ' Example: window 08:00 to 08:00 next day, pause 05:00–10:00 next day; only
                ' 05:00–08:00 counts, which is 180 minutes.
                Dim tsDur As TimeSpan = Min(dataLimit, act.DateFinish) - act.DateStart
                intMinuts = CInt(Math.Floor(tsDur.TotalMinutes))
                ' Until a first part is found, each pause is tested against PrimeraParte. Shorter
                ' pauses before it are ignored, and the pause that satisfies the first part is not
                ' also tested as the second part.
                If Not primeraParte Then
                    primeraParte = intMinuts >= Rules.getInstancia.DescansoDiarioFraccionadoDiarioPrimeraParte
                Else
                    ' Any later pause reaching SegundaParte ends the search at once, so the last
                    ' value assigned is the one that matters.
                    segundaParte = intMinuts >= Rules.getInstancia.DescansoDiarioFraccionadoDiarioSegundaParte
                End If
                If segundaParte Then Exit For
            End If
        Next

        ' Both parts are required. A single long pause meeting only PrimeraParte returns False.
        If Not primeraParte OrElse Not segundaParte Then Return False
        Return True
    End Function

''' <summary>
''' Indica sl període comprés entre dues unitats de temps (el mínim es mïnim, es a dir, el primer).
''' </summary>
Private Function Min(ByVal date1 As Date, ByVal date2 As Date) As Date
' Returns the earlier date. On equal dates it returns date1.
If date1 > date2 Then Return date2
Return date1
End Function

#Region "GetInfracciones"

    ''' <summary>
    ''' Returns True when dateStart lies inside any Ferry-type specific condition from the manager.
    ''' Both ends are inclusive; other condition types are ignored.
    ''' </summary>
    Private Function xActividadDentroDeFerry(ByVal dateStart As Date) As Boolean
        For Each ferry As DigitalTacho.FileTGD.Dictionary.SpecificConditionPeriod In m_gestor.SpecificConditions

            If dateStart >= ferry.BeginDate AndAlso dateStart <= ferry.EndDate AndAlso ferry.Type = DigitalTacho.FileTGD.Dictionary.SpecificConditionPeriod.Enum_SpecificConditionType.Ferry Then
                Return True
            End If

        Next

        Return False
    End Function

    ''' <summary>
    ''' Emits one infraction for each period whose TotalDescanso is below MinimoDescanso. It
    ''' therefore depends on MinimoDescanso having been set by EstablecerDescansosReducidos first.
    ''' It iterates the internal list, not the filtered Periodos property, and applies the date cut
    ''' per infraction.
    ''' </summary>
    Public Function getInfracciones(ByVal fechaMaxima As Date) As Generic.List(Of Infraccion)
        Dim infracciones As New System.Collections.Generic.List(Of Infraccion)
        Try
            For Each per As Periodo In m_periodos
                ' A strict comparison: a period whose rest exactly equals its minimum produces no
                ' infraction.
                If per.TotalDescanso < per.MinimoDescanso Then
                    ' The detail text carries the period's totals, every configured rest
                    ' threshold, and Inicio plus one day in the general "g" short date and time
                    ' format.
                    Dim infraccion As Infraccion = New Infraccion(Infraccion.CategoriaInfraccion.Se, _
                                                       Infraccion.TipoInfraccion.DescansoDiarioInsuficiente, _
                                                       My.Resources.DigitalRules.DescansoDiarioInsuficiente, _
                                                       Infraccion.DarFormatoDetalleInfraccion( _
                                                              My.Resources.DigitalRules.DescansoDiarioInsuficienteDetalle, _
                                                              Util.HHmm(per.TotalDescanso.TotalMinutes), _
                                                              Util.HHmm(per.MinimoDescanso.TotalMinutes), _
                                                              Util.HHmm(Rules.getInstancia.DescansoDiarioMinimo), _
                                                              Util.HHmm(Rules.getInstancia.DescansoDiarioReducidoMinimo), _
                                                              Util.HHmm(Rules.getInstancia.DescansoDiarioFraccionadoDiarioPrimeraParte), _
                                                              Util.HHmm(Rules.getInstancia.DescansoDiarioFraccionadoDiarioSegundaParte), _
                                                              per.Inicio.AddDays(1).ToString("g")), _
                                                            per.TotalDescanso.TotalMinutes, _
                                                            per.MinimoDescanso.TotalMinutes, _
                                                            per.Inicio, _
                                                            per.Fin, _
                                                            String.Empty, _
                                                            m_gestor.FechaInicialBaremo, _
                                                            per.TipoActividad)

                    ' Keeps only infractions whose FechaFin is at or before fechaMaxima plus one
                    ' day. Example: fechaMaxima on the 10th at 00:00 keeps those ending by the
                    ' 11th at 00:00. InfraccionDetalle is set only on periods whose infraction is
                    ' kept.
                    If infraccion.FechaFin <= fechaMaxima.AddDays(1) Then
                        infracciones.Add(infraccion)
                        per.InfraccionDetalle = infraccion
                    End If

                End If
            Next
        Catch ex As Exception
        End Try
        ' When any exception is raised inside the loop, the handler is empty, so the infractions
        ' collected before that point are returned.
        Return infracciones
    End Function

#End Region

    ''' <summary>
    ''' Tags each period with the week key the manager computes from its Inicio.
    ''' EstablecerDescansosReducidos recomputes the same key itself.
    ''' </summary>
    Public Sub EstablecerSemana()
        For Each per As Periodo In m_periodos
            per.SemanaDescanso = m_gestor.getSemana(per.Inicio)
        Next
    End Sub

    ''' <summary>
    ''' Si existen descansos anteriores y tamos dentro de la forquilla de 13 a 15 suponemos descansos normales. Si no suponemos descanso reducido.
    ''' </summary>
    Public Sub EstablecerDescansosReducidos()
        ' Classifies periods in list order. The reduced-day count and the swap look at types
        ' already set in the same week, so the outcome depends on this order. Team periods go
        ' first. The rest are tested in order for normal, split, island and then reduced within
        ' the weekly limit.
        For Each dia As Periodo In m_periodos
            dia.SemanaDescanso = m_gestor.getSemana(dia.Inicio)
            ' The solo driving-end limit is set first and replaced only for team periods.
            dia.DescansoDiarioTiempoMaximoFinalizacionConduccion = TimeSpan.FromMinutes(Rules.getInstancia.DescansoDiarioTiempoMaximoFinalizacionConduccionSolitario)
            ' Team periods always get the reduced minimum and the team driving-end limit, whatever
            ' their rest total.
            If dia.TipoActividad = Util.TipoActividad.DescansoDiarioEnEquipo Then
                dia.MinimoDescanso = TimeSpan.FromMinutes(Rules.getInstancia.DescansoDiarioReducidoMinimo)
                dia.DescansoDiarioTiempoMaximoFinalizacionConduccion = TimeSpan.FromMinutes(Rules.getInstancia.DescansoDiarioTiempoMaximoFinalizacionConduccionEquipo)
            Else
                ' Periods already marked Fraccionado by DebeCrearPeriodo skip this test even with
                ' enough total rest, and go on to the split-rest check.
                If dia.TotalDescanso >= TimeSpan.FromMinutes(Rules.getInstancia.DescansoDiarioMinimo) AndAlso dia.TipoActividad <> Util.TipoActividad.DescansoDiarioFraccionado Then
                    dia.TipoActividad = Util.TipoActividad.DescansoDiarioNormal
                    dia.MinimoDescanso = TimeSpan.FromMinutes(Rules.getInstancia.DescansoDiarioMinimo)
                ElseIf ExisteDescansoFraccionado(dia) Then
                    ' se establece aquí para determinar después si hay otro único descanso reducido en la semana.
                    dia.TipoActividad = Util.TipoActividad.DescansoDiarioFraccionado
                    ' The minimum for a split rest is the sum of both parts. For example, parts of
                    ' 100 and 200 minutes give a minimum of 300 minutes.
                    dia.MinimoDescanso = TimeSpan.FromMinutes(Rules.getInstancia.DescansoDiarioFraccionadoDiarioPrimeraParte) + TimeSpan.FromMinutes(Rules.getInstancia.DescansoDiarioFraccionadoDiarioSegundaParte)
                    dia.MinutoDescansoSegundaParte = TimeSpan.FromMinutes(Rules.getInstancia.DescansoDiarioFraccionadoDiarioSegundaParte)
                ElseIf dia.IslaInferior2300M2 AndAlso ExisteDescansoNormalFraccionado_IslaInferior2300M2(dia) Then
                    ' Comprobación de isla
                    dia.TipoActividad = Util.TipoActividad.DescansoDiarioNormal
                    ' An island split rest counts as normal, with DescansoDiarioMinimo as its
                    ' minimum.
                    dia.MinimoDescanso = TimeSpan.FromMinutes(Rules.getInstancia.DescansoDiarioMinimo)
                    ' The second-part minimum is also set to the full DescansoDiarioMinimo for
                    ' this case.
                    dia.MinutoDescansoSegundaParte = TimeSpan.FromMinutes(Rules.getInstancia.DescansoDiarioMinimo)
                Else
                    ' Collects every period whose Inicio falls in the same week key, including
                    ' this one.
                    Dim periodosSemana As System.Collections.Generic.List(Of Periodo)= getPeriodosSemana(dia.SemanaDescanso)
                    ' Weekly reduced-rest limit. While fewer than NumeroExcepcionesDescansoDiario
                    ' periods of the week are typed Reducido, this one becomes Reducido. Example
                    ' with a limit of 3: two already reduced means this becomes the third, and a
                    ' fourth goes to the swap branch.
                    If diasReducidos(periodosSemana) < Rules.getInstancia.NumeroExcepcionesDescansoDiario Then
                        dia.TipoActividad = Util.TipoActividad.DescansoDiarioReducido
                        dia.MinimoDescanso = TimeSpan.FromMinutes(Rules.getInstancia.DescansoDiarioReducidoMinimo)
                    Else
                        ' Once the limit is used, the earlier reduced period of the week with the
                        ' largest rest is found. If it rested more than this one, the two swap
                        ' labels: this one becomes Reducido and that one Normal. The count stays
                        ' the same, and the reduced label goes to the shorter rest.
                        Dim maximoDiaReducido As Periodo = getMaximoDiaReducido(periodosSemana, dia)
                        ' Example: limit 1, an earlier period reduced with 600 minutes, this one
                        ' with 570. This one becomes reduced, and the earlier one now needs the
                        ' full minimum.
                        If Not maximoDiaReducido Is Nothing AndAlso maximoDiaReducido.TotalDescanso > dia.TotalDescanso Then
                            dia.TipoActividad = Util.TipoActividad.DescansoDiarioReducido
                            dia.MinimoDescanso = TimeSpan.FromMinutes(Rules.getInstancia.DescansoDiarioReducidoMinimo)
                            maximoDiaReducido.TipoActividad = Util.TipoActividad.DescansoDiarioNormal
                            maximoDiaReducido.MinimoDescanso = TimeSpan.FromMinutes(Rules.getInstancia.DescansoDiarioMinimo)
                        Else
                            ' With no earlier reduced period, or none resting longer than this
                            ' one, the period must meet the full minimum.
                            dia.TipoActividad = Util.TipoActividad.DescansoDiarioNormal
                            dia.MinimoDescanso = TimeSpan.FromMinutes(Rules.getInstancia.DescansoDiarioMinimo)
                        End If
                    End If
                End If
            End If ' Descanso en equipo
        Next
    End Sub

    ''' <summary>
    ''' Counts periods in the list typed DescansoDiarioReducido at the time of the call.
    ''' </summary>
    Private Function diasReducidos(ByVal periodosSemana As System.Collections.Generic.List(Of Periodo)) As Integer
        Dim dias As Integer = 0
        For Each per As Periodo In periodosSemana
            If per.TipoActividad = Util.TipoActividad.DescansoDiarioReducido Then
                dias += 1
            End If
        Next
        Return dias
    End Function

    ''' <summary>
    ''' Matches by recomputing getSemana on each Inicio, not by reading SemanaDescanso.
    ''' </summary>
    Private Function getPeriodosSemana(ByVal semana As String) As System.Collections.Generic.List(Of Periodo)
        Dim periodosSemana As New System.Collections.Generic.List(Of Periodo)
        For Each per As Periodo In m_periodos
            If m_gestor.getSemana(per.Inicio) = semana Then
                periodosSemana.Add(per)
            End If
        Next
        Return periodosSemana
    End Function

    ''' <summary>
    ''' Only periods starting strictly before diaActual are candidates. On equal rest totals the
    ''' first one found is kept.
    ''' </summary>
    Private Function getMaximoDiaReducido(ByVal periodosSemana As System.Collections.Generic.List(Of Periodo), ByVal diaActual As Periodo) As Periodo
        Dim maximoDiaReducido As Periodo = Nothing
        For Each per As Periodo In periodosSemana
            If per.Inicio < diaActual.Inicio AndAlso per.TipoActividad = Util.TipoActividad.DescansoDiarioReducido Then
                If maximoDiaReducido Is Nothing Then
                    maximoDiaReducido = per
                ElseIf per.TotalDescanso > maximoDiaReducido.TotalDescanso Then
                    maximoDiaReducido = per
                End If
            End If
        Next
        Return maximoDiaReducido
    End Function

#End Region

#Region "Private Methods"

    ''' <summary>
    ''' Determina si la actividad puede ser o incluido al periodo actual, o si debe generar un periodo de descanso nuevo.
    ''' </summary>
    ''' <param name="_act"></param>
    ''' <param name="_calcularDescansoReducido"></param>
    Private Function DebeCrearPeriodo(ByVal _act As DigitalTacho.Dictionary.TimeActivity, ByVal _calcularDescansoReducido As Boolean, ByVal _esIsla As Boolean) As Boolean
        ' The first period can be opened only by an activity that is neither pause nor unknown.
        ' Until then add drops entries.
        If m_periodos.Count = 0 Then
            ' El primer periodo solo lo pueden iniciar actividades que no sean ni pausa ni desconocido
            If _act.IsActivityPause OrElse _act.IsActivityUnknown Then Return False
            Return True
        End If

        ' numHoras is the window after the last period's Inicio at which the period is cut: 24
        ' hours for solo driving and 30 for dual.
        Dim numHoras As Integer = 0
        Dim horaMinima, condMinimaMFE As Boolean
        Dim ultimoPeriodo As Periodo = m_periodos(m_periodos.Count - 1)

        ' Taken when a non-pause solo activity follows a solo period. The rest tests run in a
        ' fixed order: full pause, joined full pause, split, joined split, island, and then the
        ' reduced variants. The first test that passes sets the type and returns True, so this
        ' activity opens the next period.
        If ultimoPeriodo.DrivingMode = DigitalTacho.FileTGD.Dictionary.eDrivingMode.Solo AndAlso Not _act.IsActivityPause AndAlso _act.DrivingMode = DigitalTacho.FileTGD.Dictionary.eDrivingMode.Solo Then

            ' No se crea nuevo periodo si la actividad es pausa y anterior a esta existe actividad conducción
            ' Si durante este periodo existe un descanso que permita el cambio, no se debe contar en el siguiente
            For Each actividad As DigitalTacho.Dictionary.TimeActivity In ultimoPeriodo.Actividades
                ' Any single pause of at least DescansoDiarioMinimo closes the period as Normal.
                If actividad.IsActivityPause AndAlso actividad.Duracion >= TimeSpan.FromMinutes(Rules.getInstancia.DescansoDiarioMinimo) Then
                    ultimoPeriodo.TipoActividad = Util.TipoActividad.DescansoDiarioNormal
                    Return True
                End If
            Next

            ' T'6. Unificar interinidades
            ' OE 3821/2009, Annexe I, Chapter III, article 8 (MFE)
            If m_unificarDescansos AndAlso ExisteixenDescansosAmbInterrupcions(ultimoPeriodo, Rules.getInstancia.DescansoDiarioMinimo) Then
                ' On success, ExisteixenDescansosAmbInterrupcions has already rewritten the joined
                ' drive entries of ultimoPeriodo to pause.
                ultimoPeriodo.TipoActividad = Util.TipoActividad.DescansoDiarioNormal
                Return True
            End If

            ' The split test uses the period's stored entries without interruption joining.
            If ExisteDescansoFraccionado(ultimoPeriodo) Then
                ultimoPeriodo.TipoActividad = Util.TipoActividad.DescansoDiarioFraccionado
                Return True
            End If

            ' T'6. Unificar interinidades
            ' OE 3821/2009, Annexe I, Chapter III, article 8 (MFE)
            If m_unificarDescansos AndAlso ExisteDescansoFraccionadoAmbInterrupcions(ultimoPeriodo) Then
                ' On success, drive entries of both parts have been rewritten to pause and
                ' UnioDePausesPerInterrupcions is set on the period.
                ultimoPeriodo.TipoActividad = Util.TipoActividad.DescansoDiarioFraccionado
                Return True
            End If

            ' Uses the _esIsla argument of this call, not the period's own island flag.
            If _esIsla AndAlso ExisteDescansoNormalFraccionado_IslaInferior2300M2(ultimoPeriodo) Then
                ultimoPeriodo.TipoActividad = Util.TipoActividad.DescansoDiarioNormal
                Return True
            End If

            ' Reduced options are tried only when no split rest was found in the first 24 hours
            ' after the last period opened.
            If _calcularDescansoReducido Then

                For Each actividad As DigitalTacho.Dictionary.TimeActivity In ultimoPeriodo.Actividades
                    ' A pause reaching only the reduced minimum still closes the period with type
                    ' Normal. EstablecerDescansosReducidos later decides between reduced and
                    ' normal from the totals.
                    If actividad.IsActivityPause AndAlso actividad.Duracion >= TimeSpan.FromMinutes(Rules.getInstancia.DescansoDiarioReducidoMinimo) Then
                        ultimoPeriodo.TipoActividad = Util.TipoActividad.DescansoDiarioNormal
                        Return True
                    End If
                Next

                ' T'6. Unificar interinidades
                ' OE 3821/2009, Annexe I, Chapter III, article 8 (MFE)
                If m_unificarDescansos AndAlso ExisteixenDescansosAmbInterrupcions(ultimoPeriodo, Rules.getInstancia.DescansoDiarioReducidoMinimo) Then
                    ultimoPeriodo.TipoActividad = Util.TipoActividad.DescansoDiarioNormal
                    Return True
                End If


                ' Island reduced split, tested only when reduced rests are allowed for this
                ' period.
                If _esIsla AndAlso ExisteDescansoReducidoFraccionado_IslaInferior2300M2(ultimoPeriodo) Then
                    ultimoPeriodo.TipoActividad = Util.TipoActividad.DescansoDiarioNormal
                    Return True
                End If

            End If

            ' No qualifying rest was found, so the period can only close on the 24-hour limit
            ' below.
            ultimoPeriodo.TipoActividad = Util.TipoActividad.DescansoDiarioNormal
            numHoras = 24
        Else
            ' Reached when the last period is Dual, the new activity is a pause, or either side is
            ' not solo. A Dual period gets the team type and a 30-hour window.
            If ultimoPeriodo.DrivingMode = DigitalTacho.FileTGD.Dictionary.eDrivingMode.Dual Then
                ultimoPeriodo.TipoActividad = Util.TipoActividad.DescansoDiarioEnEquipo
                numHoras = 30
            Else
                ultimoPeriodo.TipoActividad = Util.TipoActividad.DescansoDiarioNormal
                numHoras = 24
            End If

            ' A pause following a pause skips the scan, so a run of pauses does not close the
            ' period partway through a rest. Otherwise any stored pause reaching the reduced
            ' minimum closes it, even when the new activity is itself a pause.
            If _act.IsActivityPause AndAlso ultimoPeriodo.Actividades.Count > 0 AndAlso ultimoPeriodo.Actividades(ultimoPeriodo.Actividades.Count - 1).IsActivityPause Then
                ' Pausa sucesiva, no debe contarse.
            Else

                For Each actividad As DigitalTacho.Dictionary.TimeActivity In ultimoPeriodo.Actividades
                    If actividad.IsActivityPause AndAlso actividad.Duracion >= TimeSpan.FromMinutes(Rules.getInstancia.DescansoDiarioReducidoMinimo) Then
                        Return True
                    End If
                Next
            End If
        End If

        ' True when the new activity ends at least numHoras after the period started.
        horaMinima = _act.DateFinish - ultimoPeriodo.Inicio >= TimeSpan.FromHours(numHoras)

        ' True when the period's last entry alone lasts at least numHoras.
        condMinimaMFE = ultimoPeriodo.Actividades.Count > 0 AndAlso ultimoPeriodo.Actividades(ultimoPeriodo.Actividades.Count - 1).Duracion >= TimeSpan.FromHours(numHoras)

        ' When a limit is hit, a pause never opens a period. An activity starting at or after the
        ' limit opens one directly. Otherwise the activity is cut at the limit. Example: period
        ' from Mon 06:00 with 24 hours, and driving Tue 05:00–07:00. The head, 05:00–06:00, closes
        ' the old period, and the new period opens at Tue 06:00 with the remainder.
        If horaMinima OrElse condMinimaMFE Then
            Dim dateEnd As DateTime = ultimoPeriodo.Inicio.AddHours(numHoras)
            If _act.IsActivityPause Then Return False
            If _act.DateStart >= dateEnd Then Return True
            ' The head piece copies every field of _act except the end time.
            Dim act As New DigitalTacho.Dictionary.TimeActivity(_act.DateStart, dateEnd, _act.Activity, _act.CardSlotNumber, _act.IdVEH, _act.DrivingMode, _act.IsManual)
            ultimoPeriodo.Fin = dateEnd
            ultimoPeriodo.Actividades.Add(act)
            ' Moving DateStart lets add build the new period and append the remainder from the cut
            ' point.
            _act.DateStart = dateEnd
            Return True
        End If

        ' Si se pide un periodo con la misma fecha de fin es porque la condición MFE no se cumple.
        If ultimoPeriodo.Inicio.AddHours(numHoras) = ultimoPeriodo.Fin Then Return True

        ' Reached when neither limit is met and Fin is not exactly Inicio plus numHoras.
        Return False

    End Function

    ''' <summary>
    ''' Determina si la actividad puede ser o incluido al periodo actual, o si debe generar un periodo de descanso nuevo.
    ''' </summary> 
    ''' <param name="_act"></param>
    ''' <param name="_calcularDescansoReducido"></param>
    Private Function DebeCrearPeriodoMFE(ByVal _act As DigitalTacho.Dictionary.TimeActivity, ByVal _calcularDescansoReducido As Boolean, ByVal _esIsla As Boolean) As Boolean

        ' Same decision as DebeCrearPeriodo, except that pause tests use
        ' IsActivityPauseOrLongUnknown, so unknown entries above the threshold also count as rest.
        ' The second branch also lacks the consecutive-pause guard.
        Dim numHoras As Integer = 0
Dim horaMinima, condMinimaMFE As Boolean
' Minute threshold passed to IsActivityPauseOrLongUnknown on every rest test in this method.
Dim minutesMFE As Integer = Rules.getInstancia.ConduccionDiariaDescansoMinimoCambioPeriodo
        ' Computed once and used for the first-period rule, the solo branch condition and the
        ' time-limit cut.
        Dim esPausaODesconocidoLargo As Boolean = _act.IsActivityPauseOrLongUnknown(minutesMFE)

        If m_periodos.Count = 0 Then
            ' El primer periodo solo lo pueden iniciar actividades que no sean ni pausa ni desconocido
            If esPausaODesconocidoLargo = True Then Return False
            Return True
        End If

' Window length is chosen in the branches below: 24 hours solo, 30 hours dual.
numHoras = 0
        Dim ultimoPeriodo As Periodo = m_periodos(m_periodos.Count - 1)

        ' A long unknown entry counts like a pause here, so it sends the decision to the second
        ' branch.
        If ultimoPeriodo.DrivingMode = DigitalTacho.FileTGD.Dictionary.eDrivingMode.Solo AndAlso esPausaODesconocidoLargo = False AndAlso _act.DrivingMode = DigitalTacho.FileTGD.Dictionary.eDrivingMode.Solo Then


            ' No se crea nuevo periodo si la actividad es pausa y anterior a esta existe actividad conducción
            ' Si durante este periodo existe un descanso que permita el cambio, no se debe contar en el siguiente
            For Each actividad As DigitalTacho.Dictionary.TimeActivity In ultimoPeriodo.Actividades
                ' A long unknown entry of at least DescansoDiarioMinimo closes the period as
                ' Normal, the same as a pause would.
                If actividad.IsActivityPauseOrLongUnknown(minutesMFE) AndAlso actividad.Duracion >= TimeSpan.FromMinutes(Rules.getInstancia.DescansoDiarioMinimo) Then
                    ultimoPeriodo.TipoActividad = Util.TipoActividad.DescansoDiarioNormal
                    Return True
                End If
            Next

            ' T'6. Unificar interinidades
            ' OE 3821/2009, Annexe I, Chapter III, article 8 (MFE)
            If m_unificarDescansos AndAlso ExisteixenDescansosAmbInterrupcions(ultimoPeriodo, Rules.getInstancia.DescansoDiarioMinimo) Then
                ultimoPeriodo.TipoActividad = Util.TipoActividad.DescansoDiarioNormal
                Return True
            End If

            If ExisteDescansoFraccionado(ultimoPeriodo) Then

                ultimoPeriodo.TipoActividad = Util.TipoActividad.DescansoDiarioFraccionado
                Return True
            End If

            ' T'6. Unificar interinidades
            ' OE 3821/2009, Annexe I, Chapter III, article 8 (MFE)
            If m_unificarDescansos AndAlso ExisteDescansoFraccionadoAmbInterrupcions(ultimoPeriodo) Then
                ultimoPeriodo.TipoActividad = Util.TipoActividad.DescansoDiarioFraccionado
                Return True
            End If

            If _esIsla AndAlso ExisteDescansoNormalFraccionado_IslaInferior2300M2(ultimoPeriodo) Then
                ultimoPeriodo.TipoActividad = Util.TipoActividad.DescansoDiarioNormal
                Return True
            End If

            If _calcularDescansoReducido Then

                For Each actividad As DigitalTacho.Dictionary.TimeActivity In ultimoPeriodo.Actividades
                    If actividad.IsActivityPauseOrLongUnknown(minutesMFE) AndAlso actividad.Duracion >= TimeSpan.FromMinutes(Rules.getInstancia.DescansoDiarioReducidoMinimo) Then
                        ultimoPeriodo.TipoActividad = Util.TipoActividad.DescansoDiarioNormal
                        Return True
                    End If
                Next

                ' T'6. Unificar interinidades
                ' OE 3821/2009, Annexe I, Chapter III, article 8 (MFE)
                If m_unificarDescansos AndAlso ExisteixenDescansosAmbInterrupcions(ultimoPeriodo, Rules.getInstancia.DescansoDiarioReducidoMinimo) Then
                    ultimoPeriodo.TipoActividad = Util.TipoActividad.DescansoDiarioNormal
                    Return True
                End If

                If _esIsla AndAlso ExisteDescansoReducidoFraccionado_IslaInferior2300M2(ultimoPeriodo) Then
                    ultimoPeriodo.TipoActividad = Util.TipoActividad.DescansoDiarioNormal
                    Return True
                End If

            End If

            ultimoPeriodo.TipoActividad = Util.TipoActividad.DescansoDiarioNormal
            numHoras = 24
        Else
            If ultimoPeriodo.DrivingMode = DigitalTacho.FileTGD.Dictionary.eDrivingMode.Dual Then
                ultimoPeriodo.TipoActividad = Util.TipoActividad.DescansoDiarioEnEquipo
                numHoras = 30
            Else
                ultimoPeriodo.TipoActividad = Util.TipoActividad.DescansoDiarioNormal
                numHoras = 24
            End If

' With no consecutive-pause guard, any stored rest entry reaching the reduced minimum closes the
' period, even when the new activity continues a rest.
For Each actividad As DigitalTacho.Dictionary.TimeActivity In ultimoPeriodo.Actividades
	If actividad.IsActivityPauseOrLongUnknown(minutesMFE) AndAlso actividad.Duracion >= TimeSpan.FromMinutes(Rules.getInstancia.DescansoDiarioReducidoMinimo) Then
		Return True
	End If
Next

        End If

        ' The limit checks and the cut below work as in DebeCrearPeriodo.
        horaMinima = _act.DateFinish - ultimoPeriodo.Inicio >= TimeSpan.FromHours(numHoras)

        condMinimaMFE = ultimoPeriodo.Actividades.Count > 0 AndAlso ultimoPeriodo.Actividades(ultimoPeriodo.Actividades.Count - 1).Duracion >= TimeSpan.FromHours(numHoras)

        If horaMinima OrElse condMinimaMFE Then
            Dim dateEnd As DateTime = ultimoPeriodo.Inicio.AddHours(numHoras)
If esPausaODesconocidoLargo = True Then 'Android: Només seria una pausa de creiem que és de descans
	Return False
End If
            If _act.DateStart >= dateEnd Then Return True
            ' The head piece up to the limit stays in the old period, and _act is moved to start
            ' at the limit.
            Dim act As New DigitalTacho.Dictionary.TimeActivity(_act.DateStart, dateEnd, _act.Activity, _act.CardSlotNumber, _act.IdVEH, _act.DrivingMode, _act.IsManual)
            ultimoPeriodo.Fin = dateEnd
            ultimoPeriodo.Actividades.Add(act)
            _act.DateStart = dateEnd
            Return True
        End If

        ' Si se pide un periodo con la misma fecha de fin es porque la condición MFE no se cumple.
        If ultimoPeriodo.Inicio.AddHours(numHoras) = ultimoPeriodo.Fin Then Return True

        Return False

    End Function

    ''' <summary>
    ''' Walks backwards from the last entry over pause–drive–pause triples. Drive minutes add to a
    ''' budget of DescansoDiarioMaxMinutosInterrupcion, and the joined pause and drive minutes add
    ''' to a running rest total. When the total plus the earliest pause reaches _MinMinutsDescans,
    ''' the recorded drives are rewritten to pause in the period itself and the period is flagged.
    ''' </summary>
    Private Function ExisteixenDescansosAmbInterrupcions(ByVal periodoDescanso As Periodo, ByVal _MinMinutsDescans As Integer) As Boolean

        Dim intMinMinutsAcumulatsPermesos As Integer = Rules.getInstancia.DescansoDiarioMaxMinutosInterrupcion
        If intMinMinutsAcumulatsPermesos <= 0 Then Return False ' No s'han de comptabilitzar interinidats amb interrupcions
        ' A triple needs at least three entries.
        If periodoDescanso.Actividades.Count <= 2 Then Return False ' Si només hi ha una interinitat, no es dona el cas.
        If periodoDescanso.Actividades.Item(periodoDescanso.Actividades.Count - 1).Activity <> DigitalTacho.FileTGD.Dictionary.eActivitatInfo.pause Then Return False ' Ha de acabar amb una actiitat de pausa
        Dim llIdxs As New List(Of Integer) ' Index a transformar a pausa,per a poder enunciar un periode comprès entre dos successius
        Dim intMinAcumulatsConds As Integer = 0 ' Minuts acumulats de conducció per al desente acumulat de pausa
        Dim intMinAcumulatsPausesInterromp As Integer = 0 ' Minuts acumulats de pausa per al desente acumulat de pausa
        ' The lower bound of 2 keeps intIdx - 2 inside the list.
        For intIdx As Integer = periodoDescanso.Actividades.Count - 1 To 2 Step -1
            Dim _activitat As DigitalTacho.Dictionary.TimeActivity = periodoDescanso.Actividades(intIdx)
            Dim _activitatCond As DigitalTacho.Dictionary.TimeActivity = periodoDescanso.Actividades(intIdx - 1)
            Dim _activitatPausa As DigitalTacho.Dictionary.TimeActivity = periodoDescanso.Actividades(intIdx - 2)
            ' A drive at the current position also adds to the drive total, and the scan stops
            ' once the joined interruption minutes exceed the budget.
            If _activitat.IsActivityDrive Then
                intMinAcumulatsConds += _activitat.MinutesActivity
                If intMinAcumulatsPausesInterromp > intMinMinutsAcumulatsPermesos Then Exit For ' Si ya tenemos más intervalo de tiempo en interrupción no hay que seguir
            End If
            ' Joins only a pause preceded by a drive that is itself preceded by a pause.
            If _activitat.IsActivityPause AndAlso _activitatCond.IsActivityDrive AndAlso _activitatPausa.IsActivityPause Then
                ' Hi ha un periode mínim de pausa
                If intMinAcumulatsConds + _activitatCond.MinutesActivity >= intMinMinutsAcumulatsPermesos Then Exit For ' No pleguen els minuts
                ' The budget test just above uses ">=", so a drive that brings the total exactly
                ' to the budget stops the join.
                intMinAcumulatsConds += _activitatCond.MinutesActivity
                intMinAcumulatsPausesInterromp += _activitat.MinutesActivity
                ' Interrupted rest counts both the later pause and the drive between the pauses.
                intMinAcumulatsPausesInterromp += _activitatCond.MinutesActivity
                ' Together with the loop's Step -1, this moves the next iteration to the earlier
                ' pause. That pause then becomes the current entry, so chains like
                ' pause-drive-pause-drive-pause can join.
                intIdx -= 1
                llIdxs.Add(intIdx) ' Annotem la actividat de conducció amb interrupcions
                ' Example with a budget of 20 and a target of 240, entries [P60,D10,P60,D5,P120].
                ' First triple: 125 minutes, plus 60 gives 185. Second triple: 195 minutes, plus
                ' 60 gives 255, which reaches 240, so entries 3 and 1 become pause.
                If intMinAcumulatsPausesInterromp + _activitatPausa.MinutesActivity >= _MinMinutsDescans Then
                    ' Marquem tots els índex candidats como a pausa
                    For Each mIdx As Integer In llIdxs
                        periodoDescanso.Actividades.Item(mIdx).Activity = DigitalTacho.FileTGD.Dictionary.eActivitatInfo.pause
                    Next
                    llIdxs.Clear() : llIdxs = Nothing
                    periodoDescanso.UnioDePausesPerInterrupcions = True
                    ' Returning True tells DebeCrearPeriodo that the rewritten period qualifies.
                    Return True
                End If
            End If
        Next
        Return False

    End Function

    ''' <summary>
    ''' A reduced split rest needs a large part, at least ParteGrande, and a second part, at least
    ''' PartePequeño or a second large one. It also needs the total counted pauses to reach
    ''' DescansoDiarioReducidoMinimo, with no more than the allowed number of parts. The final part
    ''' must end within 24 hours of Inicio, or leave at least its own base length before that mark.
    ''' </summary>
    Private Function ExisteDescansoReducidoFraccionado_IslaInferior2300M2(ByVal diaDescanso As Periodo) As Boolean
        Dim primeraParteGrande As Boolean = False
        Dim segundaParte As Boolean = False
        Dim descansoAcumulado As TimeSpan = TimeSpan.FromHours(0)
        Dim numPartes As Integer = 0
        Dim esParteGrande As Boolean = False
        Dim minimoDescansoReducido As TimeSpan = TimeSpan.FromMinutes(Rules.getInstancia.DescansoDiarioReducidoMinimo)

        For intAct = 0 To diaDescanso.Actividades.Count - 1
            Dim actividad As DigitalTacho.Dictionary.TimeActivity = diaDescanso.Actividades(intAct)
            If actividad.IsActivityPause Then
                Dim tsDur As TimeSpan = actividad.Duracion

                ' Pauses shorter than PartePequeño are not counted and do not change the flags.
                If tsDur >= TimeSpan.FromMinutes(Rules.getInstancia.DescansoDiarioReducidoFraccionadoParteGrande_IslaInferior2300M2) Then
                    esParteGrande = True
                    numPartes += 1
                    descansoAcumulado = descansoAcumulado + tsDur
                    If primeraParteGrande Then
                        segundaParte = True
                    Else
                        primeraParteGrande = True
                    End If

                ElseIf tsDur >= TimeSpan.FromMinutes(Rules.getInstancia.DescansoDiarioReducidoFraccionadoPartePequeño_IslaInferior2300M2) Then
                    esParteGrande = False
                    numPartes += 1
                    descansoAcumulado = descansoAcumulado + tsDur

                    segundaParte = True
                End If

                ' The count is checked after counting, so the pause that exceeds the limit is
                ' never evaluated.
                If numPartes > Rules.getInstancia.DescansoDiarioReducidoFraccionadoNumeroPartes_IslaInferior2300M2 Then
                    Exit For
                End If

                If primeraParteGrande Then
                    If segundaParte AndAlso descansoAcumulado >= minimoDescansoReducido Then


                        ' Success is judged at the pause that completes the conditions, not at the
                        ' end of the period.
                        If actividad.DateFinish - diaDescanso.Inicio <= TimeSpan.FromHours(24) Then
                            Return True
                        End If

                        ' Otherwise, the part of this pause before the 24-hour mark must reach the
                        ' base length for its kind. Example: Inicio 06:00 and a pause starting at
                        ' 04:00 the next day leaves 120 minutes, which qualifies if the base is
                        ' 120 minutes or less.
                        Dim ts As TimeSpan = diaDescanso.Inicio.AddHours(24) - actividad.DateStart
                        ' Nothing gives TimeSpan.Zero, which is replaced in both branches below.
                        Dim tsBase As TimeSpan = Nothing
                        If esParteGrande Then
                            tsBase = TimeSpan.FromMinutes(Rules.getInstancia.DescansoDiarioReducidoFraccionadoParteGrande_IslaInferior2300M2)
                        Else
                            tsBase = TimeSpan.FromMinutes(Rules.getInstancia.DescansoDiarioReducidoFraccionadoPartePequeño_IslaInferior2300M2)
                        End If

                        If ts >= tsBase Then
                            Return True
                        End If

                    End If
                End If

            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' A normal island split rest needs three counted parts: a large one, then two more of either
    ''' size. The total must reach DescansoDiarioMinimo within the parts limit, and the tail rule
    ''' applies to the pause that completes it.
    ''' </summary>
    Private Function ExisteDescansoNormalFraccionado_IslaInferior2300M2(ByVal diaDescanso As Periodo) As Boolean
        Dim primeraParteGrande As Boolean = False
        Dim segundaParte As Boolean = False
        Dim terceraParte As Boolean = False

        Dim descansoAcumulado As TimeSpan = TimeSpan.FromHours(0)
        Dim numPartes As Integer = 0
        Dim esParteGrande As Boolean = False
        ' Holds DescansoDiarioMinimo, the normal minimum used for the total.
        Dim minimoDescansoReducido As TimeSpan = TimeSpan.FromMinutes(Rules.getInstancia.DescansoDiarioMinimo)

        For intAct = 0 To diaDescanso.Actividades.Count - 1
            Dim actividad As DigitalTacho.Dictionary.TimeActivity = diaDescanso.Actividades(intAct)
            If actividad.IsActivityPause Then
                Dim tsDur As TimeSpan = actividad.Duracion

                If tsDur >= TimeSpan.FromMinutes(Rules.getInstancia.DescansoDiarioReducidoFraccionadoParteGrande_IslaInferior2300M2) Then
                    esParteGrande = True
                    numPartes += 1
                    descansoAcumulado = descansoAcumulado + tsDur
                    If primeraParteGrande Then
                        If segundaParte Then
                            terceraParte = True
                        Else
                            segundaParte = True
                        End If
                    Else
                        primeraParteGrande = True
                    End If

                ElseIf tsDur >= TimeSpan.FromMinutes(Rules.getInstancia.DescansoDiarioNormalFraccionadoPartesPequeño_IslaInferior2300M2) Then
                    esParteGrande = False
                    numPartes += 1
                    descansoAcumulado = descansoAcumulado + tsDur

                    ' A small part fills the second slot, or the third when the second is taken.
                    ' This includes a second slot filled before any large part.
                    If segundaParte Then
                        terceraParte = True
                    Else
                        segundaParte = True
                    End If

                End If

                ' The part limit uses the normal-split rule, checked after counting the current
                ' pause.
                If numPartes > Rules.getInstancia.DescansoDiarioNormalFraccionadoNumeroPartes_IslaInferior2300M2 Then
                    Exit For
                End If

                If primeraParteGrande Then
                    If segundaParte Then
                        If terceraParte AndAlso descansoAcumulado >= minimoDescansoReducido Then


                            If actividad.DateFinish - diaDescanso.Inicio <= TimeSpan.FromHours(24) Then
                                Return True
                            End If

                            ' Same tail rule as the reduced version, with bases from the
                            ' normal-split settings.
                            Dim ts As TimeSpan = diaDescanso.Inicio.AddHours(24) - actividad.DateStart
                            Dim tsBase As TimeSpan = Nothing
                            If esParteGrande Then
                                tsBase = TimeSpan.FromMinutes(Rules.getInstancia.DescansoDiarioNormalFraccionadoParteGrande_IslaInferior2300M2)
                            Else
                                tsBase = TimeSpan.FromMinutes(Rules.getInstancia.DescansoDiarioNormalFraccionadoPartesPequeño_IslaInferior2300M2)
                            End If

                            If ts >= tsBase Then
                                Return True
                            End If

                        End If
                    End If
                End If

            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Finds a pause of at least PrimeraParte and any later pause of at least SegundaParte among
    ''' the period's stored entries. Unlike the index-based overload, it does no clipping and no
    ''' interruption joining.
    ''' </summary>
    Private Function ExisteDescansoFraccionado(ByVal diaDescanso As Periodo) As Boolean
        For intAct As Integer = 0 To diaDescanso.Actividades.Count - 1
            Dim act As DigitalTacho.Dictionary.TimeActivity = diaDescanso.Actividades(intAct)
            If act.IsActivityPause AndAlso act.Duracion >= TimeSpan.FromMinutes(Rules.getInstancia.DescansoDiarioFraccionadoDiarioPrimeraParte) Then
                ' Primera parte superada.
                For intAct2 As Integer = intAct + 1 To diaDescanso.Actividades.Count - 1
                    Dim act2 As DigitalTacho.Dictionary.TimeActivity = diaDescanso.Actividades(intAct2)
                    If act2.IsActivityPause AndAlso act2.Duracion >= TimeSpan.FromMinutes(Rules.getInstancia.DescansoDiarioFraccionadoDiarioSegundaParte) Then
                        'Si la segunda parte finaliza dentro del mismo dia que arranca el periodo de cómputo la condición se cumple.
                        If act2.DateFinish - diaDescanso.Inicio <= TimeSpan.FromHours(24) Then
                            Return True
                        End If
                        ' Segunda parte superada. Veamoss la final respecto al fin de día.
                        Dim ts As TimeSpan = diaDescanso.Inicio.AddHours(24) - act2.DateStart
                        If ts >= TimeSpan.FromMinutes(Rules.getInstancia.DescansoDiarioFraccionadoDiarioSegundaParte) Then
                            Return True
                        End If
                    End If
                Next
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Searches backwards from the last entry. It first finds a second-part rest, either single or
    ''' joined across short drives, and then continues before it for a first-part rest. Both
    ''' searches share one drive-minute budget through the ByRef counters. Only when the second part
    ''' starts early enough before the 24-hour mark are the collected drives rewritten to pause.
    ''' </summary>
    Private Function ExisteDescansoFraccionadoAmbInterrupcions(ByVal _Periodo As Periodo) As Boolean

        Dim llIdxActivitatConduccio As New List(Of Integer)
        Dim intMinAcumulats As Integer = 0
        Dim intMinAcumulatsInterrupcions As Integer = 0

        ' Mirem si existeixen dos descansos sense conduccions entremig
        Dim _idx As Integer = _Periodo.Actividades.Count - 1
        ' On success, _idx points at the found pause, or at the earliest pause of a joined run.
        ' The entry at that position is taken as the start of the second part.
        If ExisteixenDescansosAmboSenseInterrupcions(_Periodo.Actividades, _idx, Rules.getInstancia.DescansoDiarioFraccionadoDiarioSegundaParte, llIdxActivitatConduccio, intMinAcumulats) Then
            ' Activitat parcial
            Dim _actParcial = _Periodo.Actividades.Item(_idx)
            ' Comprobem que pertany a la primera part
            _idx -= 1
            ' The first-part search starts one entry before the second part. It carries the drive
            ' minutes and indices already used, so both parts together stay under the budget.
            If ExisteixenDescansosAmboSenseInterrupcions(_Periodo.Actividades, _idx, Rules.getInstancia.DescansoDiarioFraccionadoDiarioPrimeraParte, llIdxActivitatConduccio, intMinAcumulats) Then
                ' Comprovem que la primera part no trascendeix del dia actual
                Dim ts As TimeSpan = _Periodo.Inicio.AddHours(24) - _actParcial.DateStart
                ' The second part must start at least SegundaParte before Inicio plus 24 hours.
                If ts >= TimeSpan.FromMinutes(Rules.getInstancia.DescansoDiarioFraccionadoDiarioSegundaParte) Then
                    ' Activem les pauses per a computar
                    For Each pos As Integer In llIdxActivitatConduccio
                        ' Drives from both searches are rewritten only here, after every condition
                        ' has passed, so a failed attempt leaves the period unchanged.
                        _Periodo.Actividades.Item(pos).Activity = DigitalTacho.FileTGD.Dictionary.eActivitatInfo.pause
                    Next
                    llIdxActivitatConduccio.Clear() : llIdxActivitatConduccio = Nothing
                    _Periodo.UnioDePausesPerInterrupcions = True
                    Return True
                End If
            End If
        End If

        Return False

    End Function

    ''' <summary>
    ''' Scans from _Idx down to 2. It succeeds on a single pause of at least _MinutsDescansos, or on
    ''' a chain of pause–drive–pause joins that reaches that length while the drive minutes stay
    ''' under the budget. On success it appends the joined drive indices, updates the shared drive
    ''' total and moves _Idx to the rest's earliest pause.
    ''' </summary>
    Private Function ExisteixenDescansosAmboSenseInterrupcions(ByVal _Activitats As Periodo.ActividadesInnerClass, ByRef _Idx As Integer, ByVal _MinutsDescansos As Integer, _
                                                                    ByRef _IdxAcumulatsConduccions As List(Of Integer), ByRef _MinutsAcumulatsConduccions As Integer) As Boolean

        Dim llIdxsPausesObtingudes As New List(Of Integer)
        Dim intMinAcumsConds As Integer = _MinutsAcumulatsConduccions
        Dim intMinAcumsPausesInterrumpudes As Integer = 0
        ' Returns False at once when the budget is not positive, is already used up by earlier
        ' calls, or when _Idx is outside 2 to Count - 1.
        Dim intMinPermesosDiferencia As Integer = Rules.getInstancia.DescansoDiarioMaxMinutosInterrupcion
        ' Si es màxim de difrència és 0, el límit de descànsos en ple...
        If intMinPermesosDiferencia <= _MinutsAcumulatsConduccions OrElse intMinPermesosDiferencia <= 0 OrElse _
            _Idx > _Activitats.Count - 1 OrElse _Idx < 2 Then Return False
        For intIdx As Integer = _Idx To 2 Step -1
            Dim actPausa As DigitalTacho.Dictionary.TimeActivity = _Activitats.Item(intIdx)
            ' A single pause long enough ends the search without using any budget.
            If actPausa.IsActivityPause AndAlso actPausa.MinutesActivity >= _MinutsDescansos Then
                _Idx = intIdx
                Return True
            End If
            Dim actCond As DigitalTacho.Dictionary.TimeActivity = _Activitats.Item(intIdx - 1)
            Dim actPausaParcial As DigitalTacho.Dictionary.TimeActivity = _Activitats.Item(intIdx - 2)
            If actPausa.IsActivityPause AndAlso actCond.IsActivityDrive AndAlso actPausaParcial.IsActivityPause Then
                ' Reaching the budget exactly also stops the join, as in
                ' ExisteixenDescansosAmbInterrupcions.
                If intMinAcumsConds + actCond.MinutesActivity >= intMinPermesosDiferencia Then
                    Exit For ' No pleguen els minuts
                End If
                intMinAcumsConds += actCond.MinutesActivity
                intMinAcumsPausesInterrumpudes += actPausa.MinutesActivity
                intMinAcumsPausesInterrumpudes += actCond.MinutesActivity
                ' With the loop's Step -1, the next iteration starts at the earlier pause, so
                ' joins can chain.
                intIdx -= 1
                llIdxsPausesObtingudes.Add(intIdx)
                ' The earlier pause's own minutes complete the joined rest.
                If actPausaParcial.MinutesActivity + intMinAcumsPausesInterrumpudes >= _MinutsDescansos Then
                    For Each pos As Integer In llIdxsPausesObtingudes
                        _IdxAcumulatsConduccions.Add(pos)
                    Next
                    llIdxsPausesObtingudes.Clear() : llIdxsPausesObtingudes = Nothing
                    _MinutsAcumulatsConduccions = intMinAcumsConds
                    ' Points at the earliest pause of the joined rest, which the caller reads as
                    ' the rest's start.
                    _Idx = intIdx - 1
                    Return True
                End If
            Else
                ' When the pause-drive-pause pattern breaks, the partial join is discarded,
                ' the counters return to their starting values, and, when the current entry
                ' is a pause, the scan moves back two entries.
                intMinAcumsConds = _MinutsAcumulatsConduccions
                intMinAcumsPausesInterrumpudes = 0
                llIdxsPausesObtingudes.Clear()
                If actPausa.IsActivityPause Then intIdx -= 1
            End If
        Next
        Return False

    End Function
#End Region


End Class
