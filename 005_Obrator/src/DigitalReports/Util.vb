Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting

Namespace DigitalReports

    ''' <summary>
    ''' The preview every print button of the program ends in: a report of this library or of the
    ''' program, or the printing system of a grid link whose document was already created.
    ''' </summary>
    Public NotInheritable Class Util

        Private Sub New()
        End Sub

        ''' <summary>
        ''' Shows the report's preview. With dialog True the call returns when the preview is
        ''' closed, so a caller may dispose the report right after (frmActivitatsMensuals does).
        ''' </summary>
        Public Shared Sub PreviewReport(ByVal report As XtraReport, Optional ByVal dialog As Boolean = False)
            If report Is Nothing Then Exit Sub
            If dialog Then
                report.ShowRibbonPreviewDialog()
            Else
                report.ShowPreviewRibbon()
            End If
        End Sub

        ''' <summary>
        ''' Shows the document of a printing system (a PrintableComponentLink's CreateDocument was
        ''' called before). With dialog True the call returns when the preview is closed.
        ''' </summary>
        Public Shared Sub PreviewReport(ByVal printingSystem As PrintingSystem, Optional ByVal dialog As Boolean = False)
            If printingSystem Is Nothing Then Exit Sub
            If dialog Then
                printingSystem.ShowPreviewDialog()
            Else
                printingSystem.ShowPreview()
            End If
        End Sub

    End Class

End Namespace
