' A designer-built component that holds two embedded image collections and helpers for setting the
' page header, footer, margins and paper of a DevExpress PrintableComponentLink. EstandardFormat
' is the usual entry point: it applies the predefined header, then the footer, then the margins,
' A4 paper and orientation. Header and footer live together in one PageHeaderFooter, so each
' create method reads the other half from the link and rebuilds the pair; that lets them be set in
' either order without losing each other. Placeholders such as [Image 0] point by index into
' link.Images, which both header and footer builders clear and refill.
Option Strict On
Option Explicit On 

Imports DevExpress.XtraPrinting
Public Class EstilReportsGrid
    Inherits System.ComponentModel.Component

#Region " Component Designer generated code "

    ''' <summary>
    ''' Adding itself to the container ties this component's disposal to the owner's container.
    ''' </summary>
    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        MyClass.New()

        'Required for Windows.Forms Class Composition Designer support
        If (Not container Is Nothing) Then
            container.Add(Me)
        End If

    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()

    End Sub

    'Component overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  Do not modify it
    'using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EstilReportsGrid))
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ImageCollection2 = New DevExpress.Utils.ImageCollection(Me.components)
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection2, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'ImageCollection1
        '
        resources.ApplyResources(Me.ImageCollection1, "ImageCollection1")
        Me.ImageCollection1.ImageStream = CType(resources.GetObject("ImageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        '
        'ImageCollection2
        '
        resources.ApplyResources(Me.ImageCollection2, "ImageCollection2")
        Me.ImageCollection2.ImageStream = CType(resources.GetObject("ImageCollection2.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection2, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

#End Region

#Region " Pif dels formats de les pàgines dels Reports"
    ''' <summary>
    ''' ImageCollection1's first image becomes link image 0, the one the header's [Image 0] shows;
    ''' ImageCollection2's first image is appended at index 1 by PreDefinedFooter.
    ''' </summary>
    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents ImageCollection2 As DevExpress.Utils.ImageCollection
#End Region

    Public Sub createHeader(ByVal text As String, ByVal tipusLletra As Font, ByVal alineacio As BrickAlignment, ByVal justificacio As Justificacio, ByRef printableLink As PrintableComponentLink)
        ' Public entry that always uses the first image of ImageCollection1.
        createHeader(text, tipusLletra, alineacio, justificacio, Me.ImageCollection1.Images.Item(0), printableLink)
    End Sub

    Private Sub createHeader(ByVal text As String, ByVal tipusLletra As Font, ByVal alineacio As BrickAlignment, ByVal justificacio As Justificacio, ByVal imatge As Drawing.Image, ByRef link As PrintableComponentLink)
        link.Images.Clear()
        link.Images.Add(imatge)

        ' The current footer is read before PageHeaderFooter is replaced, so it survives; the
        ' CType requires the link's PageHeaderFooter to be a PageHeaderFooter.
        Dim footerArea As PageFooterArea = CType(link.PageHeaderFooter, PageHeaderFooter).Footer
        Dim headerArea As PageHeaderArea

        ' Three columns: text on the left, an empty middle, and on the right the image that [Image
        ' 0] resolves to, which is why the image list is reset just above.
        headerArea = New PageHeaderArea(New String() {text, "", "[Image 0]"}, tipusLletra, alineacio)
        link.PageHeaderFooter = New PageHeaderFooter(headerArea, footerArea)

    End Sub

    Public Sub PreDefinedHeader(ByVal text As String, ByRef link As PrintableComponentLink)
        Dim tipusLletra As New Font("Verdana", 10, FontStyle.Bold, GraphicsUnit.Point, 0)
        createHeader(text, tipusLletra, BrickAlignment.Center, Justificacio.Left, Me.ImageCollection1.Images.Item(0), link)
    End Sub

    Public Sub createFooter(ByVal text As String, _
                            ByVal TipusLletra As Font, _
                            ByVal Alineacio As BrickAlignment, _
                            ByVal justificacio As Justificacio, _
                            ByVal PosarNumeroPagina As Boolean, _
                            ByVal PosarData As Boolean, _
                            ByRef PrintableLink As PrintableComponentLink, _
                            Optional ByVal NumeroPaginaEn As Justificacio = Justificacio.Cap, _
                            Optional ByVal PosarDataEn As Justificacio = Justificacio.Cap)
        ' The current header is kept in the same way createHeader keeps the footer.
        Dim headerArea As PageHeaderArea = CType(PrintableLink.PageHeaderFooter, PageHeaderFooter).Header
        Dim footerArea As PageFooterArea
        footerArea = New PageFooterArea(New String() {text, "v." + My.Application.Info.Version.ToString, My.Resources.ReportsLocal.ReportFooter_Pagina & "[Page # of Pages #]"}, TipusLletra, Alineacio)
        PrintableLink.PageHeaderFooter = New PageHeaderFooter(headerArea, footerArea)
    End Sub

    Public Sub PreDefinedFooter(ByRef PrintableLink As PrintableComponentLink)
        ' The ImageCollection1 image is added again first so it stays at index 0 and the header's
        ' [Image 0] still shows it.
        PrintableLink.Images.Clear()
        PrintableLink.Images.Add(Me.ImageCollection1.Images.Item(0))
        PrintableLink.Images.Add(Me.ImageCollection2.Images.Item(0))

        Dim v As Version = My.Application.Info.Version
        Dim TextPeu As String

        ' The date and time are taken when this runs, in the culture's general short pattern "g",
        ' not when the pages print.
        TextPeu = String.Format(My.Resources.ReportsLocal.ReportFooter_fecha, Now.ToString("g"))

        Dim TipusLletra As New Font("Verdana", 8, GraphicsUnit.Point)
        Me.createFooter(TextPeu, TipusLletra, BrickAlignment.Near, Justificacio.Left, True, False, PrintableLink, Justificacio.Right, Justificacio.Cap)
    End Sub

    Public Sub Marges(ByVal top As Integer, ByVal bottom As Integer, ByVal left As Integer, ByVal right As Integer, ByRef PrintableLink As PrintableComponentLink)
        ' Margins use hundredths of an inch, so PreDefinedMarges gives 0.75 in at the top and 0.5
        ' in on the other sides.
        PrintableLink.Margins.Top = top
        PrintableLink.Margins.Bottom = bottom
        PrintableLink.Margins.Left = left
        PrintableLink.Margins.Right = right
    End Sub


    Public Sub PreDefinedMarges(ByRef PrintableLink As PrintableComponentLink)
        Me.Marges(75, 50, 50, 50, PrintableLink)
    End Sub

    Public Sub EstandardFormat(ByVal HeaderText As String, ByVal PrintableLink As PrintableComponentLink)
        ' Defaults to portrait.
        Me.EstandardFormat(HeaderText, PrintableLink, False)
    End Sub
    Public Sub EstandardFormat(ByVal HeaderText As String, ByVal PrintableLink As PrintableComponentLink, ByVal _Landscape As Boolean)
        ' The header runs before the footer, and the footer clears and refills the images while
        ' keeping the header's logo at index 0.
        Me.PreDefinedHeader(HeaderText, PrintableLink)
        Me.PreDefinedFooter(PrintableLink)
        Me.PreDefinedMarges(PrintableLink)
        PrintableLink.PaperKind = Drawing.Printing.PaperKind.A4
        PrintableLink.Landscape = _Landscape
    End Sub

End Class
