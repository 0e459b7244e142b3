Imports DigitalTacho.FileTGD.Dictionary
Imports DigitalTacho.Dictionary

''' <summary>
''' Merges runs of unknown activity into single stretches and reports each stretch as one
''' breach.
''' </summary>
Public Class ActividadDesconocidaCollection

    Private m_gestor As GestorInfraccionesBase

    'INFRACCIONS MENYS GRAUS
    '(39)-> Actividades sin identificar: cada tiempo ininterrumpido de actividades desconocidas durante más de dos minutos	                                        2 horas	                            Art. 6.2 Reglamento / Art. 6.1	Art. 18.2 Reglamento / Art. 9.1 / 9.2	    RGU.ActividadesDesconocidas	RGU.TiempodeActDesconocidas
    Private m_actividades_desconocidas As New List(Of TimeActivity)

    Public Sub New(ByVal gestorInf As GestorInfraccionesBase)
        m_gestor = gestorInf
    End Sub

    ''' <summary>
    ''' Reports one breach per merged stretch, valued in minutes. For example, 10:00 to 10:45
    ''' gives 45. Stretches starting after fechaMaxima are dropped and get no period.
    ''' </summary>
    Public Function getInfracciones(ByVal fechaMaxima As Date) As List(Of Infraccion)
        Dim Infraccions As New List(Of Infraccion)
        'mirar actividades desconocidas
        For Each ActDesconocida As TimeActivity In m_actividades_desconocidas 'activitats desconegudes agrupades
            Dim sDetall As String = Infraccion.DarFormatoDetalleInfraccion(My.Resources.DigitalRules.ActividadDesconocidaDetalle, String.Format("{0:dd/MM/yyyy HH:mm}", ActDesconocida.DateStart), String.Format("{0:dd/MM/yyyy HH:mm}", ActDesconocida.DateFinish))
            Dim InfAct As New Infraccion(Infraccion.CategoriaInfraccion.NO_IMPLANTADA, Infraccion.TipoInfraccion.ActividadDesconocida, My.Resources.DigitalRules.ActividadDesconocida, sDetall, (ActDesconocida.DateFinish - ActDesconocida.DateStart).TotalMinutes, 0, ActDesconocida.DateStart, ActDesconocida.DateFinish, My.Resources.DigitalRules.ExistenInfraccionesDeActividadDesconocida, m_gestor.FechaInicialBaremo, Util.TipoActividad.ActividadDesconocida)
            If InfAct.FechaInicio <= fechaMaxima Then
                Infraccions.Add(InfAct)
                'afegir infraccio detall al periode
                Dim periode As Periodo = pGetPeriodo(ActDesconocida)
                If periode IsNot Nothing Then periode.InfraccionDetalle = InfAct
            End If
        Next
        Return Infraccions
    End Function

    ''' <summary>
    ''' Only unknown activities are stored. Any other activity returns at once, although it
    ''' still reaches the next call as _ActAnterior.
    ''' </summary>
    Sub add(ByVal _ActAnterior As TimeActivity, ByVal _act As TimeActivity)

        If _act.Activity <> eActivitatInfo.Desconeguda Then 'activitats que no son desconocides (eActivitatInfo.Desconeguda)
            Exit Sub
        End If

        If m_actividades_desconocidas.Count = 0 Then 'primera actividad ignota
            'añado la actividad desconocida a la colección
            m_actividades_desconocidas.Add(_act)
        Else 'si ya hay dentro de la coleccion
            Dim ultimaActividad As TimeActivity = m_actividades_desconocidas(m_actividades_desconocidas.Count - 1) 'ultima actividad en la coleccion (para comparar fechas)

            ' A negative gap means overlap. Math.Abs treats overlap and gap alike, so a
            ' stretch starting at 10:01 after one ending at 10:00 (1 minute) is merged.
            Dim TempsEntreDemsAct As TimeSpan = _act.DateStart - ultimaActividad.DateFinish 'cuanto tiempo hay entre las dos actividades
            'si la _ActAnterior es desconocida o hay menos de 2 minutos entre actividades, se agrupan
            If (Not _ActAnterior Is Nothing AndAlso _ActAnterior.IsActivityUnknown()) OrElse Math.Abs(TempsEntreDemsAct.TotalMinutes) < 2 Then
                'consecutivas
                'actualizo ultima actividad en la coleccion
                m_actividades_desconocidas(m_actividades_desconocidas.Count - 1).DateFinish = _act.DateFinish
                ' Merging only moves the stored end forward to this activity's end. The stored
                ' start is kept.
                Exit Sub
            End If
            'no consecutivas
            'añado la actividad desconocida a la colección
            m_actividades_desconocidas.Add(_act)
        End If
    End Sub


    'Esto es un provisional hasta que nos den detalle como calcular los periodos de la actividad
    'Inicio Provisional
    Private m_Periodos As New List(Of Periodo)
    ''' <summary>
    ''' Every read trims the list to FechaMaxima and stores the trimmed list back, so reading
    ''' changes m_Periodos.
    ''' </summary>
    Public Property Periodos() As List(Of Periodo)
        Get
            m_Periodos = GestorInfracciones.GetPeriodosFechaMaxima(m_Periodos, m_gestor.FechaMaxima)
            Return m_Periodos
        End Get
        Private Set(ByVal value As List(Of Periodo))
            ' The setter renumbers from 1 and copies each source period's activities into the
            ' new entry.
            m_Periodos.Clear()
            For Each periodo As Periodo In value
                m_Periodos.Add(New Periodo(m_Periodos.Count + 1, periodo.Inicio, periodo.Fin, New TimeSpan(), New TimeSpan(), Util.TipoActividad.ConduccionIninterrumpida, periodo.IslaInferior2300M2))
                m_Periodos(m_Periodos.Count - 1).Actividades.AddRange(periodo.Actividades)
            Next
        End Set
    End Property
    'Fin Provisional

    'Funcio especial pel periode d'actividades desconocidas degut a que el tema de l'agrupacio fa que necessiti 
    'una funcionalitat diferent
    Private Function pGetPeriodo(ByVal _act As TimeActivity) As Periodo
        ' Always appends a new period numbered by position. It never reuses one, so each call
        ' adds an entry.
        m_Periodos.Add(New Periodo(m_Periodos.Count + 1, _act.DateStart, _act.DateFinish, New TimeSpan(), New TimeSpan(), Util.TipoActividad.ActividadDesconocida, False))
        Return m_Periodos(m_Periodos.Count - 1)
    End Function

End Class
