' Keeps the gestor and the date range, then builds the driver's workday driving periods from the
' productive activities, stopping early when the builder returns Nothing.
Namespace Analisis
Public Class TiempoPerdido

    Private m_PeriodosConduccion As New List(Of PeriodoJornadaConduccion)
    Private m_Gestor As GestorInfracciones = Nothing
    Private m_Inicio As Date
    Private m_Final As Date

    Public Sub New(ByVal _ConductorCodi As Integer, ByVal _ConductorNom As String, ByVal _CardNumber As String, ByVal _CountryName As String, _
                   ByVal _ActividadesProductivas As List(Of DigitalTacho.FileTGD.Dictionary.eActivitatInfo), ByVal _Gestor As GestorInfracciones, _
                   ByVal _Inicio As Date, ByVal _Final As Date)
        m_Gestor = _Gestor
        m_Inicio = _Inicio
        m_Final = _Final
        ' The driver code, name, card number and country are passed through unchanged to the
        ' period builder.
        Dim _Periodos As List(Of PeriodoJornadaConduccion) = PeriodoJornadaConduccion.GetPeriodosJornadaConduccion(_ConductorCodi, _ConductorNom, _CardNumber, _CountryName, _ActividadesProductivas, _Gestor)
        If _Periodos Is Nothing Then
            Exit Sub
        End If
    End Sub

End Class
End Namespace
