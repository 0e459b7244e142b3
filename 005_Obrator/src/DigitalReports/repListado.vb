Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting

Namespace DigitalReports

    ''' <summary>
    ''' A listing laid out from its description: up to three nested groups (each with a header
    ''' line, optionally starting a new page) and a row of columns. The factories of this library
    ''' describe their reports with it (notices, infringement summaries, infringement detail, file
    ''' contents and analysis). Its rows are FilaListado.
    ''' </summary>
    Public Class repListado
        Inherits repBase

        Private Class Columna
            Public Titulo As String
            Public Peso As Double
            Public Formato As String
            Public Derecha As Boolean
        End Class

        Private Class Grupo
            Public Salto As Boolean
            Public Contar As Boolean
        End Class

        Friend WithEvents Detail As DetailBand
        Friend WithEvents PageHeader As PageHeaderBand
        Friend WithEvents PageFooter As PageFooterBand
        Friend lblTitulo As XRLabel
        Friend lblSubtitulo As XRLabel
        Private m_Columnas As New List(Of Columna)
        Private m_Grupos As New List(Of Grupo)
        Private m_Celdas As New List(Of XRLabel)
        Private m_Filas As New List(Of FilaListado)

        Friend Sub New(ByVal titulo As String, ByVal subtitulo As String, ByVal apaisado As Boolean)
            MyBase.New()
            Me.Landscape = apaisado
            Me.Name = "repListado"
            Me.Detail = New DetailBand
            Me.PageHeader = New PageHeaderBand
            Me.PageFooter = New PageFooterBand
            Me.lblTitulo = New XRLabel
            Cabecera(Me.PageHeader, Me.lblTitulo, titulo)
            If Not String.IsNullOrEmpty(subtitulo) Then
                Me.lblSubtitulo = Etiqueta("lblSubtitulo", subtitulo, 0, 32, AnchoUtil, 20, FuenteSubtitulo)
                Me.PageHeader.Controls.Add(Me.lblSubtitulo)
                Me.PageHeader.Height = 58
            End If
            Pie(Me.PageFooter)
        End Sub

        ''' <summary>The rows listed, in the order they print within their groups.</summary>
        Friend ReadOnly Property Filas() As List(Of FilaListado)
            Get
                Return m_Filas
            End Get
        End Property

        ''' <summary>A new row, placed after the rows added before it.</summary>
        Friend Function NuevaFila() As FilaListado
            Dim fila As New FilaListado
            fila.Orden = m_Filas.Count
            m_Filas.Add(fila)
            Return fila
        End Function

        ''' <summary>
        ''' Adds a group level (the first added is the outermost); rows are grouped on their key
        ''' of that level and the group's header shows their text of that level. With contar, a
        ''' footer totals the group's rows (their Cuenta).
        ''' </summary>
        Friend Sub AgregarGrupo(ByVal saltoDePagina As Boolean, Optional ByVal contar As Boolean = False)
            m_Grupos.Add(New Grupo With {.Salto = saltoDePagina, .Contar = contar})
        End Sub

        ''' <summary>
        ''' Adds a column; its width is its weight's share of the page width. A column titled
        ''' Nothing shows the title its rows carry (FilaListado.Titulos).
        ''' </summary>
        Friend Sub AgregarColumna(ByVal titulo As String, ByVal peso As Double, Optional ByVal formato As String = Nothing, Optional ByVal derecha As Boolean = False)
            m_Columnas.Add(New Columna With {.Titulo = titulo, .Peso = peso, .Formato = formato, .Derecha = derecha})
        End Sub

        ''' <summary>Lays the bands out from the groups and columns and binds the rows.</summary>
        Friend Sub Construir()
            Dim pesos As Double = 0
            For Each c As Columna In m_Columnas
                pesos += c.Peso
            Next
            Dim titulos As New List(Of XRControl)
            Dim x As Integer = 0
            For i As Integer = 0 To m_Columnas.Count - 1
                Dim c As Columna = m_Columnas(i)
                Dim ancho As Integer = CInt(Math.Floor(AnchoUtil * c.Peso / pesos))
                If i = m_Columnas.Count - 1 Then ancho = AnchoUtil - x
                Dim t As XRLabel = Titulo("lblColumna" & i, c.Titulo, x, 0, ancho)
                ' A column without a title takes it from its rows (each group its own titles).
                If c.Titulo Is Nothing Then t.DataBindings.Add(New XRBinding("Text", Nothing, "H" & i))
                Dim celda As XRLabel = Campo("lblCelda" & i, x, 0, ancho, "C" & i, c.Formato)
                celda.CanGrow = True
                celda.WordWrap = True
                If c.Derecha Then
                    t.TextAlignment = TextAlignment.MiddleRight
                    celda.TextAlignment = TextAlignment.MiddleRight
                End If
                titulos.Add(t)
                m_Celdas.Add(celda)
                x += ancho
            Next
            Me.Detail.Name = "Detail"
            Me.Detail.Height = 18
            Me.Detail.Controls.AddRange(m_Celdas.ToArray)
            Me.Detail.SortFields.Add(New GroupField("Orden", XRColumnSortOrder.Ascending))
            Me.Bands.AddRange(New Band() {Me.PageHeader, Me.Detail, Me.PageFooter})

            ' Levels count from the detail outwards: the innermost group is level 0.
            For nivel As Integer = 0 To m_Grupos.Count - 1
                Dim g As Grupo = m_Grupos(nivel)
                Dim n As Integer = nivel + 1
                Dim header As New GroupHeaderBand
                header.Name = "GroupHeader" & n
                header.Level = m_Grupos.Count - 1 - nivel
                header.GroupFields.Add(New GroupField("G" & n, XRColumnSortOrder.Ascending))
                If g.Salto Then header.PageBreak = PageBreak.BeforeBand
                Dim texto As XRLabel = Campo("lblGrupo" & n, nivel * 15, 2, AnchoUtil - nivel * 15, "T" & n, Nothing, If(nivel = 0, FuenteSubtitulo, FuenteCabecera))
                texto.Size = New Size(texto.Size.Width, 20)
                texto.BackColor = If(nivel = 0, ColorCabecera, ColorGrupo)
                header.Controls.Add(texto)
                header.Height = 24
                If nivel = m_Grupos.Count - 1 Then
                    ' The innermost header also repeats the column titles.
                    For Each t As XRControl In titulos
                        t.Location = New Point(t.Location.X, 26)
                    Next
                    header.Controls.AddRange(titulos.ToArray)
                    header.Height = 46
                End If
                Me.Bands.Add(header)
                If g.Contar Then
                    Dim footer As New GroupFooterBand
                    footer.Name = "GroupFooter" & n
                    footer.Level = header.Level
                    Dim lbl As XRLabel = Etiqueta("lblTotalGrupo" & n, resReports.Total, 0, 2, 150, 18, FuenteCabecera)
                    Dim cuenta As XRLabel = Sumario("lblCuentaGrupo" & n, 150, 2, 80, SummaryRunning.Group)
                    cuenta.TextAlignment = TextAlignment.MiddleLeft
                    cuenta.DataBindings.Add(New XRBinding("Text", Nothing, "Cuenta"))
                    footer.Controls.AddRange(New XRControl() {lbl, cuenta})
                    footer.Height = 24
                    Me.Bands.Add(footer)
                End If
            Next
            If m_Grupos.Count = 0 Then
                For Each t As XRControl In titulos
                    t.Location = New Point(t.Location.X, Me.PageHeader.Height)
                Next
                Me.PageHeader.Controls.AddRange(titulos.ToArray)
                Me.PageHeader.Height += 22
            End If
            Me.DataSource = m_Filas
        End Sub

        ''' <summary>Rows carrying a colour paint their cells with it.</summary>
        Private Sub Detail_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles Detail.BeforePrint
            Dim fila As FilaListado = TryCast(GetCurrentRow(), FilaListado)
            If fila Is Nothing Then Exit Sub
            For Each celda As XRLabel In m_Celdas
                celda.BackColor = If(fila.Color.IsEmpty, Color.Transparent, fila.Color)
            Next
        End Sub

    End Class

    ''' <summary>
    ''' A row of repListado: its group keys and texts (G/T 1 to 3, outermost first), up to ten
    ''' column values, the column titles it carries (H0 to H9, for columns without one) and its
    ''' place in the listing.
    ''' </summary>
    Public Class FilaListado
        Public Property Orden As Integer
        Public Property G1 As String = String.Empty
        Public Property T1 As String = String.Empty
        Public Property G2 As String = String.Empty
        Public Property T2 As String = String.Empty
        Public Property G3 As String = String.Empty
        Public Property T3 As String = String.Empty
        Public Property C0 As Object
        Public Property C1 As Object
        Public Property C2 As Object
        Public Property C3 As Object
        Public Property C4 As Object
        Public Property C5 As Object
        Public Property C6 As Object
        Public Property C7 As Object
        Public Property C8 As Object
        Public Property C9 As Object
        Public Property H0 As String
        Public Property H1 As String
        Public Property H2 As String
        Public Property H3 As String
        Public Property H4 As String
        Public Property H5 As String
        Public Property H6 As String
        Public Property H7 As String
        Public Property H8 As String
        Public Property H9 As String
        ''' <summary>What the row adds to its group's total (1; 0 for a line of detail).</summary>
        Public Property Cuenta As Integer = 1
        ''' <summary>Background of the row's cells; Empty leaves them clear.</summary>
        Public Property Color As Color = Color.Empty

        ''' <summary>
        ''' Sets the group of a level: the key keeps the groups in the order they were first met
        ''' (a running number before the text), the text is what the header shows.
        ''' </summary>
        Friend Sub Agrupar(ByVal nivel As Integer, ByVal numero As Integer, ByVal texto As String)
            Dim clave As String = numero.ToString("000000") & "|" & texto
            Select Case nivel
                Case 1
                    G1 = clave : T1 = texto
                Case 2
                    G2 = clave : T2 = texto
                Case 3
                    G3 = clave : T3 = texto
            End Select
        End Sub

        Friend Sub Titulos(ByVal ParamArray titulos() As String)
            For i As Integer = 0 To Math.Min(titulos.Length, 10) - 1
                Select Case i
                    Case 0 : H0 = titulos(i)
                    Case 1 : H1 = titulos(i)
                    Case 2 : H2 = titulos(i)
                    Case 3 : H3 = titulos(i)
                    Case 4 : H4 = titulos(i)
                    Case 5 : H5 = titulos(i)
                    Case 6 : H6 = titulos(i)
                    Case 7 : H7 = titulos(i)
                    Case 8 : H8 = titulos(i)
                    Case 9 : H9 = titulos(i)
                End Select
            Next
        End Sub

        Friend Sub Valores(ByVal ParamArray valores() As Object)
            For i As Integer = 0 To Math.Min(valores.Length, 10) - 1
                Select Case i
                    Case 0 : C0 = valores(i)
                    Case 1 : C1 = valores(i)
                    Case 2 : C2 = valores(i)
                    Case 3 : C3 = valores(i)
                    Case 4 : C4 = valores(i)
                    Case 5 : C5 = valores(i)
                    Case 6 : C6 = valores(i)
                    Case 7 : C7 = valores(i)
                    Case 8 : C8 = valores(i)
                    Case 9 : C9 = valores(i)
                End Select
            Next
        End Sub
    End Class

End Namespace
