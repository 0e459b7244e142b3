Option Compare Text
Option Strict On
Option Explicit On


Namespace My.Resources

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Class ReportsLocal

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Sub New()
        End Sub

        '<summary>
        '  Retorna la instància de ResourceManager en memòria cau utilitzada per aquesta classe.
        '</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Obrator.ReportsLocal", GetType(ReportsLocal).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '<summary>
        '  Reemplaça la propietat CurrentUICulture del thread actual per a totes
        '  les cerques de recursos que utilitzen aquesta classe de recursos fortament tipats.
        '</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend Shared ReadOnly Property day() As String
            Get
                Return ResourceManager.GetString("day", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property fromTo() As String
            Get
                Return ResourceManager.GetString("fromTo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property fromToSmall() As String
            Get
                Return ResourceManager.GetString("fromToSmall", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property month() As String
            Get
                Return ResourceManager.GetString("month", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property noData() As String
            Get
                Return ResourceManager.GetString("noData", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property noDataRep() As String
            Get
                Return ResourceManager.GetString("noDataRep", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property noFlota() As String
            Get
                Return ResourceManager.GetString("noFlota", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property optCountPausesManuals() As String
            Get
                Return ResourceManager.GetString("optCountPausesManuals", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property optGroupFlotas() As String
            Get
                Return ResourceManager.GetString("optGroupFlotas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property optNewPageVEH() As String
            Get
                Return ResourceManager.GetString("optNewPageVEH", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property optNewPageXOF() As String
            Get
                Return ResourceManager.GetString("optNewPageXOF", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property optNightTime() As String
            Get
                Return ResourceManager.GetString("optNightTime", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property optShowActivi() As String
            Get
                Return ResourceManager.GetString("optShowActivi", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property optShowDetail() As String
            Get
                Return ResourceManager.GetString("optShowDetail", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFooter_fecha() As String
            Get
                Return ResourceManager.GetString("ReportFooter_fecha", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFooter_linia1() As String
            Get
                Return ResourceManager.GetString("ReportFooter_linia1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFooter_linia2() As String
            Get
                Return ResourceManager.GetString("ReportFooter_linia2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFooter_Pagina() As String
            Get
                Return ResourceManager.GetString("ReportFooter_Pagina", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFooter_PaginaFromToFormat() As String
            Get
                Return ResourceManager.GetString("ReportFooter_PaginaFromToFormat", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property week() As String
            Get
                Return ResourceManager.GetString("week", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property year() As String
            Get
                Return ResourceManager.GetString("year", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
