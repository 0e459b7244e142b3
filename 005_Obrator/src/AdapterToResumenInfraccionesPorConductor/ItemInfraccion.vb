' Converts one DigitalRules.Infraccion into the texts that the per-driver summary shows. The
' constructor copies the start and end dates and the name. It formats the limit and the actual
' value through DigitalTacho.Util.GethhmmFromMinutes with an "h" suffix, and shortens the penalty
' text with pGetImporteResumido. After construction, every property only returns what was stored.
Option Compare Text

Imports Obrator.DigitalReports.ResumenInfraccionesPorConductor
Imports Obrator.DigitalTacho

Namespace AdapterToResumenInfraccionesPorConductor

    Public Class ItemInfraccion
        Implements IInfraccion

#Region " Atributos "

        Private m_descripcionImporte As String
        Private m_descripcionLimite As String
        Private m_descripcionTiempo As String
        Private m_fechaFin As Date
        Private m_fechaInicio As Date
        Private m_infraccion As String

#End Region


        Public ReadOnly Property DescripcionImporte() As String Implements Obrator.DigitalReports.ResumenInfraccionesPorConductor.IInfraccion.DescripcionImporte
            Get
                Return Me.m_descripcionImporte
            End Get
        End Property

        Public ReadOnly Property DescripcionLimite() As String Implements Obrator.DigitalReports.ResumenInfraccionesPorConductor.IInfraccion.DescripcionLimite
            Get
                Return Me.m_descripcionLimite
            End Get
        End Property

        Public ReadOnly Property DescripcionTiempo() As String Implements Obrator.DigitalReports.ResumenInfraccionesPorConductor.IInfraccion.DescripcionTiempo
            Get
                Return Me.m_descripcionTiempo
            End Get
        End Property


        Public ReadOnly Property FechaFin() As Date Implements Obrator.DigitalReports.ResumenInfraccionesPorConductor.IInfraccion.FechaFin
            Get
                Return Me.m_fechaFin
            End Get
        End Property

        Public ReadOnly Property FechaInicio() As Date Implements Obrator.DigitalReports.ResumenInfraccionesPorConductor.IInfraccion.FechaInicio
            Get
                Return Me.m_fechaInicio
            End Get
        End Property

        Public ReadOnly Property Infraccion() As String Implements Obrator.DigitalReports.ResumenInfraccionesPorConductor.IInfraccion.Infraccion
            Get
                Return Me.m_infraccion
            End Get
        End Property


#Region " Constructores "

        Public Sub New(ByVal _infraccion As DigitalRules.Infraccion)
            m_fechaInicio = _infraccion.FechaInicio
            m_fechaFin = _infraccion.FechaFin
            m_infraccion = _infraccion.Nombre
            ' CInt turns ValorLimite and ValorActual into whole numbers before they reach the
            ' minutes converter; a value with a fractional part is rounded, not truncated.
            m_descripcionLimite = DigitalTacho.Util.GethhmmFromMinutes(CInt(_infraccion.ValorLimite)) & "h"
            m_descripcionTiempo = DigitalTacho.Util.GethhmmFromMinutes(CInt(_infraccion.ValorActual)) & "h"
            m_descripcionImporte = Me.pGetImporteResumido(_infraccion.ImporteSancion)
        End Sub

#End Region

        ''' <summary>
        ''' The penalty text is returned unchanged when it is empty, starts with a character
        ''' mUtils.IsNumeric accepts, or has no space; otherwise only the characters before the
        ''' first space are kept, e.g. "Abc 301-600" becomes "Abc". The argument must not be
        ''' Nothing, because .Length on Nothing throws.
        ''' </summary>
        Private Function pGetImporteResumido(ByVal importeOriginal As String) As String
            Dim importeOriginalEnCaracteres As String = importeOriginal
            If importeOriginal.Length > 0 Then
                Dim esNumerico As Boolean = mUtils.IsNumeric(importeOriginal(0))
                If Not esNumerico Then
                    Dim posicionPrimerEspacio As Integer = importeOriginal.IndexOf(" ")
                    If posicionPrimerEspacio > -1 Then
                        ' IndexOf is zero-based and Mid is one-based, so taking
                        ' posicionPrimerEspacio characters from position 1 ends just before the
                        ' space: for a space at index 3, Mid returns the first three characters.
                        importeOriginalEnCaracteres = Mid(importeOriginal, 1, posicionPrimerEspacio)
                    End If
                End If
            End If
            Return importeOriginalEnCaracteres
        End Function

    End Class

End Namespace
