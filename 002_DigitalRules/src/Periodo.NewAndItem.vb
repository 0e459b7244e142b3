Imports DigitalTacho

''' <summary>
''' The rest of Periodo: the full constructor the short one chains to, and the activity lookup by
''' date range used when recovering reduced weekly rests.
''' </summary>
Partial Public Class Periodo

    ''' <summary>
    ''' The activity list takes the period bounds, so only activities starting inside them are
    ''' added. The daily driving limits are those of the regulation applied on Rules when the
    ''' period is made.
    ''' </summary>
    Sub New(ByVal id As Integer _
            , ByVal inicio As DateTime _
            , ByVal fin As DateTime _
            , ByVal maximoConduccion As TimeSpan _
            , ByVal minimoDescanso As TimeSpan _
            , ByVal tipoActividad As Util.TipoActividad _
            , ByVal semanaDescanso As String _
            , ByVal _IslaInferior2300M2 As Boolean)
        m_id = id
        m_actividades = New ActividadesInnerClass(inicio, fin)
        m_inicio = inicio
        m_fin = fin
        m_maximoConduccion = maximoConduccion
        m_minimoDescanso = minimoDescanso
        m_tipoActividad = tipoActividad
        m_semanaDescanso = semanaDescanso
        m_IslaInferior2300M2 = _IslaInferior2300M2
        m_NumeroExcepcionesConduccionTiempoDiario = Rules.getInstancia.NumeroExcepcionesConduccionTiempoDiario
        m_ConduccionTiempoDiarioMaximo = Rules.getInstancia.ConduccionTiempoDiarioMaximo
        m_ExcepcionConduccionTiempoDiarioMaximo = Rules.getInstancia.ExcepcionConduccionTiempoDiarioMaximo
    End Sub

    ''' <summary>
    ''' The longest pause of the period, other than its longest one, that starts between desde and
    ''' hasta (both included); Nothing when there is none.
    ''' </summary>
    Public ReadOnly Property Item(ByVal desde As DateTime, ByVal hasta As DateTime) As Dictionary.TimeActivity
        Get
            Return Me.actSegundoDescansoMaximo(desde, hasta)
        End Get
    End Property

End Class
