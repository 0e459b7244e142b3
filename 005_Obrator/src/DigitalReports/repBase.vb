Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting

Namespace DigitalReports

    ''' <summary>
    ''' Common ground of this library's reports: A4 pages, the fonts and colours they share, and
    ''' the small builders their designer parts use to place labels, bound fields and totals.
    ''' Positions and sizes are in hundredths of an inch (A4 portrait leaves 627 across, landscape
    ''' 969).
    ''' </summary>
    Public MustInherit Class repBase
        Inherits XtraReport

        Protected Shared ReadOnly FuenteTitulo As New Font("Arial", 14.0!, FontStyle.Bold)
        Protected Shared ReadOnly FuenteSubtitulo As New Font("Arial", 10.0!, FontStyle.Bold)
        Protected Shared ReadOnly FuenteCabecera As New Font("Arial", 8.0!, FontStyle.Bold)
        Protected Shared ReadOnly FuenteNormal As New Font("Arial", 8.0!)
        Protected Shared ReadOnly FuentePequena As New Font("Arial", 7.0!)
        Protected Shared ReadOnly ColorCabecera As Color = Color.LightSteelBlue
        Protected Shared ReadOnly ColorGrupo As Color = Color.FromArgb(230, 236, 245)

        Protected Sub New()
            MyBase.New()
            Me.PaperKind = System.Drawing.Printing.PaperKind.A4
            Me.Margins = New System.Drawing.Printing.Margins(60, 60, 60, 60)
        End Sub

        ''' <summary>The width between the margins.</summary>
        Protected ReadOnly Property AnchoUtil() As Integer
            Get
                Return If(Me.Landscape, 1169, 827) - 120
            End Get
        End Property

        ''' <summary>Opens the report's preview (the reports the factories give).</summary>
        Public Sub DisplayPreview()
            Util.PreviewReport(Me)
        End Sub

        ''' <summary>A fixed text.</summary>
        Protected Shared Function Etiqueta(ByVal name As String, ByVal text As String, ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, Optional ByVal height As Integer = 18, Optional ByVal font As Font = Nothing) As XRLabel
            Dim lbl As New XRLabel
            lbl.Name = name
            lbl.Text = text
            lbl.Location = New Point(x, y)
            lbl.Size = New Size(width, height)
            lbl.Font = If(font, FuenteNormal)
            lbl.CanGrow = False
            Return lbl
        End Function

        ''' <summary>A column title: bold on the header colour.</summary>
        Protected Shared Function Titulo(ByVal name As String, ByVal text As String, ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, Optional ByVal height As Integer = 18) As XRLabel
            Dim lbl As XRLabel = Etiqueta(name, text, x, y, width, height, FuenteCabecera)
            lbl.BackColor = ColorCabecera
            lbl.Borders = BorderSide.Bottom
            Return lbl
        End Function

        ''' <summary>
        ''' A field: the caller binds it (DataBindings.Add), or, with field given, it is bound here to
        ''' that member of the report's rows.
        ''' </summary>
        Protected Shared Function Campo(ByVal name As String, ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, Optional ByVal field As String = Nothing, Optional ByVal format As String = Nothing, Optional ByVal font As Font = Nothing) As XRLabel
            Dim lbl As XRLabel = Etiqueta(name, String.Empty, x, y, width, 18, font)
            If field IsNot Nothing Then
                If format Is Nothing Then
                    lbl.DataBindings.Add(New XRBinding("Text", Nothing, field))
                Else
                    lbl.DataBindings.Add(New XRBinding("Text", Nothing, field, format))
                End If
            End If
            Return lbl
        End Function

        ''' <summary>
        ''' A total over its group (or over the whole report): the caller binds the field and sets
        ''' Summary.Func; Sum is the default.
        ''' </summary>
        Protected Shared Function Sumario(ByVal name As String, ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, ByVal running As SummaryRunning, Optional ByVal font As Font = Nothing) As XRLabel
            Dim lbl As XRLabel = Etiqueta(name, String.Empty, x, y, width, 18, If(font, FuenteCabecera))
            lbl.Summary.Running = running
            lbl.Summary.Func = SummaryFunc.Sum
            lbl.TextAlignment = TextAlignment.MiddleRight
            Return lbl
        End Function

        ''' <summary>Totals of minutes that show as h:mm, as the lines' times beside them.</summary>
        Protected Shared Sub EnHorasMinutos(ByVal ParamArray labels() As XRLabel)
            For Each lbl As XRLabel In labels
                AddHandler lbl.SummaryCalculated, Sub(sender As Object, e As TextFormatEventArgs) If e.Value IsNot Nothing Then e.Text = Common.Format_hhmm(CDbl(e.Value))
            Next
        End Sub

        ''' <summary>A box holding other controls, so that the caller can hide them together.</summary>
        Protected Shared Function Panel(ByVal name As String, ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, ByVal height As Integer, ByVal ParamArray controls() As XRControl) As XRPanel
            Dim pan As New XRPanel
            pan.Name = name
            pan.Location = New Point(x, y)
            pan.Size = New Size(width, height)
            pan.Controls.AddRange(controls)
            Return pan
        End Function

        ''' <summary>A tick box with its caption.</summary>
        Protected Shared Function Casilla(ByVal name As String, ByVal text As String, ByVal x As Integer, ByVal y As Integer, ByVal width As Integer) As XRCheckBox
            Dim chk As New XRCheckBox
            chk.Name = name
            chk.Text = text
            chk.Location = New Point(x, y)
            chk.Size = New Size(width, 18)
            chk.Font = FuenteNormal
            Return chk
        End Function

        ''' <summary>The page header: the title across the page, on the header colour.</summary>
        Protected Sub Cabecera(ByVal band As PageHeaderBand, ByVal lblTitulo As XRLabel, ByVal titulo As String)
            lblTitulo.Name = "lblTitulo"
            lblTitulo.Text = titulo
            lblTitulo.Location = New Point(0, 0)
            lblTitulo.Size = New Size(AnchoUtil, 30)
            lblTitulo.Font = FuenteTitulo
            lblTitulo.BackColor = ColorCabecera
            lblTitulo.TextAlignment = TextAlignment.MiddleLeft
            band.Name = "PageHeader"
            band.Height = 40
            band.Controls.Add(lblTitulo)
        End Sub

        ''' <summary>The page footer: print date on the left, page number of total on the right.</summary>
        Protected Sub Pie(ByVal band As PageFooterBand)
            Dim fecha As New XRPageInfo
            fecha.Name = "pageInfoFecha"
            fecha.PageInfo = PageInfo.DateTime
            fecha.Location = New Point(0, 4)
            fecha.Size = New Size(200, 18)
            fecha.Font = FuenteNormal
            Dim pagina As New XRPageInfo
            pagina.Name = "pageInfoPagina"
            pagina.PageInfo = PageInfo.NumberOfTotal
            pagina.Format = resReports.PaginaDe
            pagina.Location = New Point(AnchoUtil - 200, 4)
            pagina.Size = New Size(200, 18)
            pagina.Font = FuenteNormal
            pagina.TextAlignment = TextAlignment.MiddleRight
            band.Name = "PageFooter"
            band.Height = 26
            band.Controls.AddRange(New XRControl() {fecha, pagina})
        End Sub

    End Class

End Namespace
