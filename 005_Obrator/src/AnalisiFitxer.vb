' Builds an HTML analysis page for the file at a given path, writes it to a temporary file and
' opens that file through the shell. DoInformeHTML chooses the output path and opens the result,
' and pDoWriteNameHTML produces the page. It fetches the page in the current UI language and gives
' each of the page's named styles a style string before writing. Any failure to build the page, or
' a missing input or output file, comes back as False.
Option Compare Text

Public Class AnalisiFitxer
    ''' <summary>
    ''' Returns True only after the report file exists; the browser is then started through the
    ''' shell's default handler for .html files.
    ''' </summary>
    Public Shared Function DoInformeHTML(ByVal _PathFileTGD As String) As Boolean
        ' GetTempFileName creates an empty temp file and returns its path. Adding ".html" gives a
        ' second path beside it, for example "...\tmp1A2B.tmp.html", whose extension lets the
        ' shell pick a browser.
        Dim mPathFileOutputHTML As String = System.IO.Path.GetTempFileName & ".html"
        If pDoWriteNameHTML(_PathFileTGD, mPathFileOutputHTML) Then
            System.Diagnostics.Process.Start(mPathFileOutputHTML)
            Return True
        End If
        '
        Return False
        '
    End Function
    Private Shared Function pDoWriteNameHTML(ByVal _PathFileTGD As String, ByVal _PathFileOutputHTML As String) As Boolean
        ' A missing input file ends the call with False before any page is built.
        If Not Ixtavex.Common.IO.File.Exists(_PathFileTGD) Then Return False
        Dim _App As App = App.GetInstance
        Dim mDocument As New Ixtavex.Common.PageHTML.Document
        Dim _Lenguaje As Ixtavex.Common.Idioma.eLanguage
        Try
            ' The UI culture's LCID is converted straight into the language enum.
            _Lenguaje = System.Threading.Thread.CurrentThread.CurrentUICulture.LCID
            ' Any exception while converting the language or building the page makes the whole
            ' report fail with False.
            mDocument = DigitalTacho.FileTGD.ViewFileAnalisis.GetPageHTML(_Lenguaje, _PathFileTGD)
        Catch ex As Exception
            Return False
        End Try
        '
        'cargar los estilos del XML que interesen
        Dim fnormalbarral As New System.Drawing.Font("Verdana", 12, FontStyle.Regular, GraphicsUnit.Point)
        Dim fnormal As New System.Drawing.Font("Verdana", 10, FontStyle.Regular, GraphicsUnit.Point)
        Dim fpetit As New System.Drawing.Font("Verdana", 8, FontStyle.Regular, GraphicsUnit.Point)
        Dim vColor As System.Drawing.Color
        Dim _StringStyle As String
        '
        Dim i As Integer
        'cargar los estilos XML de este HTML
        For i = 0 To mDocument.Styles.Count - 1
            'establzer el estilo que toca
            Select Case mDocument.Styles(i).KeyId
                Case "fileinfo_table"
                    _StringStyle = Ixtavex.Common.PageHTML.Document.GetStringStyle(System.Drawing.Color.Black, System.Drawing.Color.PowderBlue, fnormalbarral)
                    ' The border text is appended directly to whatever GetStringStyle returned.
                    _StringStyle &= "border: 1px solid black"
                Case "identification_table", "vehiclesused_table"
                    _StringStyle = Ixtavex.Common.PageHTML.Document.GetStringStyle(System.Drawing.Color.Black, System.Drawing.Color.WhiteSmoke, fnormalbarral)
                    _StringStyle &= "border: 1px solid black"
                Case "eventsfaults_table"
                    _StringStyle = Ixtavex.Common.PageHTML.Document.GetStringStyle(System.Drawing.Color.Black, System.Drawing.Color.WhiteSmoke, fnormalbarral)
                    _StringStyle &= "border: 1px solid black"
                Case "warningred"
                    _StringStyle = Ixtavex.Common.PageHTML.Document.GetStringStyle(vColor, System.Drawing.Color.Red, fpetit)
                Case "fileinfo_values", "identification_values", "vehiclesused_values"
                    _StringStyle = Ixtavex.Common.PageHTML.Document.GetStringStyle(vColor, System.Drawing.Color.WhiteSmoke, fnormal)
                Case "vehiclesused_labels", "identification_labels", "fileinfo_labels"
                    _StringStyle = Ixtavex.Common.PageHTML.Document.GetStringStyle(System.Drawing.Color.Black, System.Drawing.Color.AliceBlue, fnormalbarral)
                Case "identification_title"
                    ' Title styles get only a bottom border, with no colour or font.
                    _StringStyle = "border-bottom: 1px solid black"
                Case "vehiclesused_title"
                    _StringStyle = "border-bottom: 1px solid black"
                Case "eventsfaults_title"
                    _StringStyle = "border-bottom: 1px solid black"
                Case Else
                    _StringStyle = Ixtavex.Common.PageHTML.Document.GetStringStyle(vColor, vColor, fnormal)
            End Select
            '
            'ponemos el string del estilo en l'objecte Document.
            mDocument.Styles(i).StringStyle = _StringStyle
            '
        Next
        ' The fonts are disposed only after the loop, because each GetStringStyle call above takes
        ' them as arguments.
        fnormalbarral.Dispose()
        fnormal.Dispose()
        fpetit.Dispose()
        '
        mDocument.DoWriteHTML(_PathFileOutputHTML)

        ' Success is judged by whether the output file exists after writing, not by anything
        ' DoWriteHTML reports.
        Return Ixtavex.Common.IO.File.Exists(_PathFileOutputHTML)

    End Function
End Class
