' Groups workday driving periods into weeks keyed by their rest-week string and tracks each
' group's overall start and end. GetPeriodos is the only way to build instances. It walks the
' input once, reuses a group with the same key or creates one through the private constructor, and
' widens that group's range with pAdd. Reading PeriodosConduccion triggers a once-only calculation
' that stores, on the group's first period, how much extended daily driving time the week still
' allows.
Namespace Analisis
Public Class PeriodoSemanaConduccion

    Private m_Inicio As Date
    Private m_Fin As Date
    ''' <summary>
    ''' Set before any work is done, so pCalculatePeriodoSemanal runs at most once per instance,
    ''' even when the list is empty.
    ''' </summary>
    Private m_CalculatePeriodoSemanal As Boolean = False
    Private m_PeriodosConduccion As New List(Of PeriodoJornadaConduccion)
    Private m_SemanaDescanso As String = String.Empty

    Public ReadOnly Property Inicio() As Date
        Get
            Return m_Inicio
        End Get
    End Property

    Public ReadOnly Property Fin() As Date
        Get
            Return m_Fin
        End Get
    End Property

    Private Sub pCalculatePeriodoSemanal()
        If m_CalculatePeriodoSemanal Then
            Exit Sub
        End If
        m_CalculatePeriodoSemanal = True
        Dim _NumeroExtendidas As Integer
        Dim _Periodo As PeriodoJornadaConduccion
        Dim _MinutosExcepcion, _ExcepcionesRestantes As Integer
        If m_PeriodosConduccion IsNot Nothing Then
            If m_PeriodosConduccion.Count = 0 Then
                Exit Sub
            End If
            _NumeroExtendidas = 0
            For Each _Periodo In m_PeriodosConduccion
                ' A period whose PeriodoConduccion is Nothing is not counted as extended.
                If _Periodo.PeriodoConduccion IsNot Nothing AndAlso _Periodo.PeriodoConduccion.TipoActividad = Util.TipoActividad.ConduccionDiariaExtendida Then
                    _NumeroExtendidas += 1
                End If
            Next
            ' Only the first period's limits are read, and the result is written back to that same
            ' period. Example: with a 600-minute exception limit, a 540-minute normal limit, 2
            ' exceptions allowed and 1 extended day found, 1 × 60 = 60 minutes are stored. When
            ' the allowance is already used up, nothing is written.
            If _NumeroExtendidas < m_PeriodosConduccion(0).NumeroExcepcionesConduccionTiempoDiario Then
                _MinutosExcepcion = m_PeriodosConduccion(0).ExcepcionConduccionTiempoDiarioMaximo - m_PeriodosConduccion(0).ConduccionTiempoDiarioMaximo
                _ExcepcionesRestantes = m_PeriodosConduccion(0).NumeroExcepcionesConduccionTiempoDiario - _NumeroExtendidas
                m_PeriodosConduccion(0).TiempoSemanalParaHacerConduccionExtendida = New TimeSpan(0, _ExcepcionesRestantes * _MinutosExcepcion, 0)
            End If
        End If
    End Sub

    Friend ReadOnly Property PeriodosConduccion() As List(Of PeriodoJornadaConduccion)
        Get
            pCalculatePeriodoSemanal()
            Return m_PeriodosConduccion
        End Get
    End Property

    Public ReadOnly Property SemanaDescanso() As String
        Get
            Return m_SemanaDescanso
        End Get
    End Property

    Public ReadOnly Property SemanaDescansoInt() As Integer
        Get
            ' CInt on a string throws when the key is empty or not numeric.
            Return CInt(m_SemanaDescanso)
        End Get
    End Property

    Private Sub New(ByVal _PeriodoConduccionJornada As PeriodoJornadaConduccion)
        m_SemanaDescanso = _PeriodoConduccionJornada.Periodo.SemanaDescanso
        m_Inicio = _PeriodoConduccionJornada.Inicio
        m_Fin = _PeriodoConduccionJornada.Fin
        m_PeriodosConduccion.Add(_PeriodoConduccionJornada)
    End Sub

    ''' <summary>
    ''' Widens the group's range to cover the new period. The list keeps insertion order, so the
    ''' period that seeded the group stays first and is the one the weekly calculation writes to.
    ''' </summary>
    Private Sub pAdd(ByVal _PeriodoJornadaConduccion As PeriodoJornadaConduccion)
        If _PeriodoJornadaConduccion.Inicio < m_Inicio Then
            m_Inicio = _PeriodoJornadaConduccion.Inicio
        End If
        If _PeriodoJornadaConduccion.Fin > m_Fin Then
            m_Fin = _PeriodoJornadaConduccion.Fin
        End If
        m_PeriodosConduccion.Add(_PeriodoJornadaConduccion)
    End Sub

    ''' <summary>
    ''' Linear search that compares rest-week strings exactly; it returns Nothing when no group
    ''' matches yet.
    ''' </summary>
    Private Shared Function pGetPeriodoUbicar(ByRef _Items As List(Of PeriodoSemanaConduccion), ByVal _PeriodoConduccion As PeriodoJornadaConduccion) As PeriodoSemanaConduccion
        For Each _Item As PeriodoSemanaConduccion In _Items
            If _Item.m_SemanaDescanso = _PeriodoConduccion.Periodo.SemanaDescanso Then
                Return _Item
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Groups keep the order in which each key first appears. For example, keys A, B, A give two
    ''' groups, and the first holds two periods. An empty list gives an empty result.
    ''' </summary>
    Public Shared Function GetPeriodos(ByVal _PeriodosConduccion As List(Of PeriodoJornadaConduccion)) As List(Of PeriodoSemanaConduccion)
        Dim _Items As New List(Of PeriodoSemanaConduccion)
        Dim _PeriodoConduccion As PeriodoJornadaConduccion
        Dim _PeriodoSemana As PeriodoSemanaConduccion
        For Each _PeriodoConduccion In _PeriodosConduccion
            _PeriodoSemana = pGetPeriodoUbicar(_Items, _PeriodoConduccion)
            If _PeriodoSemana Is Nothing Then
                _PeriodoSemana = New PeriodoSemanaConduccion(_PeriodoConduccion)
                _Items.Add(_PeriodoSemana)
            Else
                _PeriodoSemana.pAdd(_PeriodoConduccion)
            End If
        Next
        Return _Items
    End Function

End Class
End Namespace
