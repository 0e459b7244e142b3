' Converts one DigitalRules.Infraccion, together with the driver it belongs to, into an entry of
' the infractions-by-severity summary. The constructor does all the work: it copies the dates and
' name, formats the limit and actual values, shortens the penalty text and builds a driver label.
' It also turns the severity level into a numeric key and parses the largest and smallest amounts
' out of the penalty text. Every property afterwards just returns a stored field, so the entry
' does not change once built.
Option Compare Text

Imports Obrator.DigitalReports.ResumenInfraccionesPorGravedad
Imports Obrator.DigitalTacho


Namespace AdapterToResumenInfraccionesPorGravedad

    Public Class ItemInfraccion
        Implements IInfraccion

#Region " Atributos "

        Private m_descripcionImporte As String
        Private m_descripcionLimite As String
        Private m_descripcionTiempo As String
        Private m_fechaFin As Date
        Private m_fechaInicio As Date
        Private m_infraccion As String
        Private m_conductor As String
        Private m_externalcode As String
        Private m_gravedad As Integer
        ''' <summary>
        ''' These hold the largest and smallest amounts found in ImporteSancion; they are
        ''' Integer.MinValue and Integer.MaxValue respectively when no amount could be read.
        ''' </summary>
        Private m_importeMaximo As Integer
        Private m_importeMinimo As Integer

#End Region

        Public ReadOnly Property Conductor() As String Implements Obrator.DigitalReports.ResumenInfraccionesPorGravedad.IInfraccion.Conductor
            Get
                Return Me.m_conductor
            End Get
        End Property

        Public ReadOnly Property FechaFin() As Date Implements Obrator.DigitalReports.ResumenInfraccionesPorGravedad.IInfraccion.FechaFin
            Get
                Return Me.m_fechaFin
            End Get
        End Property

        Public ReadOnly Property FechaInicio() As Date Implements Obrator.DigitalReports.ResumenInfraccionesPorGravedad.IInfraccion.FechaInicio
            Get
                Return Me.m_fechaInicio
            End Get
        End Property

        Public ReadOnly Property Gravedad() As Integer Implements Obrator.DigitalReports.ResumenInfraccionesPorGravedad.IInfraccion.Gravedad
            Get
                Return Me.m_gravedad
            End Get
        End Property

        ''' <summary>
        ''' These two amounts are not part of IInfraccion, so only callers holding an ItemInfraccion
        ''' directly can read them.
        ''' </summary>
        Public ReadOnly Property ImporteAAvaluarMax() As Integer
            Get
                Return m_importeMaximo
            End Get
        End Property

        Public ReadOnly Property ImporteAAvaluarMin() As Integer
            Get
                Return m_importeMinimo
            End Get
        End Property


        Public ReadOnly Property Importe() As String Implements Obrator.DigitalReports.ResumenInfraccionesPorGravedad.IInfraccion.Importe
            Get
                Return Me.m_descripcionImporte
            End Get
        End Property

        Public ReadOnly Property Infraccion() As String Implements Obrator.DigitalReports.ResumenInfraccionesPorGravedad.IInfraccion.Infraccion
            Get
                Return Me.m_infraccion
            End Get
        End Property

        Public ReadOnly Property Limite() As String Implements Obrator.DigitalReports.ResumenInfraccionesPorGravedad.IInfraccion.Limite
            Get
                Return Me.m_descripcionLimite
            End Get
        End Property

        Public ReadOnly Property Tiempo() As String Implements Obrator.DigitalReports.ResumenInfraccionesPorGravedad.IInfraccion.Tiempo
            Get
                Return Me.m_descripcionTiempo
            End Get
        End Property

        Public ReadOnly Property ConductorAndExternalCode() As String Implements Obrator.DigitalReports.ResumenInfraccionesPorGravedad.IInfraccion.ConductorAndExternalCode
            Get
                If Me.HasExternalCode Then
                    Return Me.Conductor & " (" & Me.ExternalCode & ")"
                End If
                Return Me.Conductor
            End Get
        End Property

        Friend ReadOnly Property HasExternalCode() As Boolean
            Get
                Return Not (String.IsNullOrEmpty(Me.ExternalCode))
            End Get
        End Property


        Public ReadOnly Property ExternalCode() As String Implements Obrator.DigitalReports.ResumenInfraccionesPorGravedad.IInfraccion.ExternalCode
            Get
                Return Me.m_externalcode
            End Get
        End Property


#Region " Constructores "

        Public Sub New(ByVal _infraccion As DigitalRules.Infraccion, ByVal _conductor As DigitalData.Reports.Xofer)
            m_fechaInicio = _infraccion.FechaInicio
            m_fechaFin = _infraccion.FechaFin
            m_infraccion = _infraccion.Nombre
            ' The formatting matches the per-driver adapter: CInt makes the values whole numbers,
            ' GethhmmFromMinutes produces the text and "h" is appended.
            m_descripcionLimite = DigitalTacho.Util.GethhmmFromMinutes(CInt(_infraccion.ValorLimite)) & "h"
            m_descripcionTiempo = DigitalTacho.Util.GethhmmFromMinutes(CInt(_infraccion.ValorActual)) & "h"
            m_descripcionImporte = Me.pGetImporteResumido(_infraccion.ImporteSancion)
            ' The label is LargeName, a space and CardNumber14, with ExternalCode in parentheses
            ' only when it is neither Nothing nor empty, e.g. "LARGE C1 (77)" or "LARGE C1".
            m_conductor = _conductor.LargeName & " " & _conductor.CardNumber14
            If Not String.IsNullOrEmpty(_conductor.ExternalCode) Then
                m_conductor = m_conductor & " (" & _conductor.ExternalCode & ")"
            End If
            ' Both amount parsers read the same ImporteSancion text, so for a range such as
            ' "301-600" the entry keeps 600 as maximum and 301 as minimum.
            m_gravedad = Me.pGetNivelGravedadParaOrdenar(_infraccion.Nivel)
            m_importeMaximo = Me.pGetImporteMaximo(_infraccion.ImporteSancion)
            m_importeMinimo = Me.pGetImporteMinimo(_infraccion.ImporteSancion)
        End Sub

#End Region

        ''' <summary>
        ''' Maps the level to the stored Gravedad key: Grave 1, Media 2, Leve 3, Muygrave 10, None
        ''' 11, and any value not listed 0. Callers sorting on Gravedad get these numbers, not the
        ''' enum's own values.
        ''' </summary>
        Private Function pGetNivelGravedadParaOrdenar(ByVal value As DigitalRules.Infraccion.NivelInfraccion) As Integer
            Select Case value
                Case DigitalRules.Infraccion.NivelInfraccion.Grave
                    Return 1
                Case DigitalRules.Infraccion.NivelInfraccion.Media
                    Return 2
                Case DigitalRules.Infraccion.NivelInfraccion.Leve
                    Return 3
                Case DigitalRules.Infraccion.NivelInfraccion.Muygrave
                    Return 10
                Case DigitalRules.Infraccion.NivelInfraccion.None
                    Return 11
                Case Else
                    Return 0
            End Select
        End Function


        ''' <summary>
        ''' Devuelve el numero maximo encontrado en un string, si no hay numero devuelve el maximo negativo
        ''' </summary>
        ''' <remarks>El string puede llegar a contener un rango de importes, por eso habra que quedarse con el maximo 
        ''' para saber asi que nivel de gravedad es
        ''' Colocamos como valor por defecto el importe mas pequeño para que en caso de no haber ningun importe
        ''' siempre quede el nivel de gravedad mas bajo
        ''' </remarks>
        Private Function pGetImporteMaximo(ByVal importeOriginal As String) As Integer
            ' Both early exits return the minimum as "no amount": an empty text, or one whose
            ' first character mUtils.IsNumeric rejects, such as a text starting with a letter, is
            ' never scanned. A Nothing argument throws on .Length.
            If importeOriginal.Length < 1 Then
                Return Integer.MinValue
            End If
            If Not (mUtils.IsNumeric(importeOriginal(0))) Then
                Return Integer.MinValue
            End If
            Dim resultado As Integer = Integer.MinValue
            Dim numero As String = String.Empty
            ' The scan runs left to right, collecting digit runs. A "." is skipped, so thousands
            ' groups join ("2.000" reads as 2000). Any other character ends the current run, which
            ' is parsed and kept if larger. Trace for "301 - 2.000": the space after 301 sets
            ' resultado to 301, the "-" and second space find an empty run, the digits and skipped
            ' dot build "2000", and the check after the loop raises the result to 2000.
            For i As Integer = 0 To importeOriginal.Length - 1
                If mUtils.IsNumeric(importeOriginal(i)) Then
                    numero &= importeOriginal(i)
                ElseIf importeOriginal(i) = "." Then
                    Continue For
                Else
                    ' Parsing an empty run, as happens with two separators in a row, throws
                    ' FormatException, and a run too long for Int32 throws OverflowException.
                    ' Either way resultado is untouched, the run is dropped and scanning
                    ' continues.
                    Try
                        If Int32.Parse(numero) > resultado Then
                            resultado = Int32.Parse(numero)
                        End If
                        numero = String.Empty
                    Catch ex As Exception
                        numero = String.Empty
                    End Try
                End If
            Next
            Try
                ' A number that ends the text has no separator after it, so it is only compared
                ' here.
                If numero.Length > 0 AndAlso Int32.Parse(numero) > resultado Then
                    resultado = Int32.Parse(numero)
                End If
            Catch ex As Exception

            End Try
            Return resultado
        End Function


        ''' <summary>
        ''' Devuelve el numero minimo encontrado en un string, si no hay numero devuelve el maximo positivo
        ''' </summary>
        ''' <remarks>El string puede llegar a contener un rango de importes, por eso habra que quedarse con el minimo
        ''' Colocamos como valor por defecto el importe mas grande para que en caso de no haber ningun importe
        ''' no se tome ningun importe como minimo
        ''' </remarks>
        Private Function pGetImporteMinimo(ByVal importeOriginal As String) As Integer
            ' This mirrors pGetImporteMaximo, with Integer.MaxValue as "no amount" and the smaller
            ' value kept; "301 - 2.000" yields 301.
            If importeOriginal.Length < 1 Then
                Return Integer.MaxValue
            End If
            If Not (mUtils.IsNumeric(importeOriginal(0))) Then
                Return Integer.MaxValue
            End If
            Dim resultado As Integer = Integer.MaxValue
            Dim numero As String = String.Empty
            For i As Integer = 0 To importeOriginal.Length - 1
                If mUtils.IsNumeric(importeOriginal(i)) Then
                    numero &= importeOriginal(i)
                ElseIf importeOriginal(i) = "." Then
                    Continue For
                Else
                    ' Empty or overflowing runs are discarded the same way as in the maximum
                    ' search.
                    Try
                        If Int32.Parse(numero) < resultado Then
                            resultado = Int32.Parse(numero)
                        End If
                        numero = String.Empty
                    Catch ex As Exception
                        numero = String.Empty
                    End Try
                End If
            Next
            Try
                ' This catches the trailing number, which no separator follows; for "600" alone it
                ' is the only comparison made and the result is 600.
                If numero.Length > 0 AndAlso Int32.Parse(numero) < resultado Then
                    resultado = Int32.Parse(numero)
                End If
            Catch ex As Exception

            End Try
            Return resultado
        End Function

        ''' <summary>
        ''' The rule is the same as in the per-driver adapter: text that starts with a non-numeric
        ''' character is cut before its first space, e.g. "Abc 301" gives "Abc"; anything else is
        ''' returned as is.
        ''' </summary>
        Private Function pGetImporteResumido(ByVal importeOriginal As String) As String
            Dim importeOriginalEnCaracteres As String = importeOriginal
            If importeOriginal.Length > 0 Then
                Dim esNumerico As Boolean = mUtils.IsNumeric(importeOriginal(0))
                If Not esNumerico Then
                    Dim posicionPrimerEspacio As Integer = importeOriginal.IndexOf(" ")
                    If posicionPrimerEspacio > -1 Then
                        importeOriginalEnCaracteres = Mid(importeOriginal, 1, posicionPrimerEspacio)
                    End If
                End If
            End If
            Return importeOriginalEnCaracteres
        End Function

    End Class

End Namespace
