' Renders one day of tachograph data from a Disco onto a GDI+ Graphics as a 24-hour round chart,
' and can also emit the same day as HTML table rows. Assigning Disco fixes the day window, from
' midnight to the next midnight, that every angle and gap row is measured against, so it must be
' set before Draw or GetActivitiesHTML. Draw lays out the area and rebuilds pens and fonts. It
' then paints work zones, the hour dial, activity arcs, centre text, the totals box and the
' activity list, in that order. The activity pass fills the shared per-activity seconds array that
' the totals box reads afterwards, and the HTML path fills the same array while it walks the same
' subdiscs and activities.
Imports DigitalTacho.FileTGD
Imports System.Drawing
Imports DigitalTacho.FileTGD.Dictionary

Namespace DrawDisk
Public Class DrawObject

#Region " Constants "
    ''' <summary>
    ''' Activity code used for gaps with no known activity: wf_DrawIcons shows it as "?", and
    ''' pHTML_DetailedHoursX adds such gaps to slot 4 of m_SumaSeconds.
    ''' </summary>
    Const fActivity_UnDefined As Byte = 4

#End Region

#Region " Enums "

    ''' <summary>
    ''' Tells wf_DrawText how to read its x: as the left edge, the centre or the right edge of the
    ''' string.
    ''' </summary>
    Private Enum eAlignText As Byte
        Left = 1
        Center = 2
        Right = 3
    End Enum

#End Region

#Region " Properties "
    ''' <summary>
    ''' The day being drawn. The setter, not the field initialiser, sets m_Date00 and m_Date59, so a
    ''' Disco must be assigned through the property before drawing or building HTML.
    ''' </summary>
    Private m_Disco As New Disco
    Public Property Disco() As Disco
        Get
            Return m_Disco
        End Get
        Set(ByVal Value As Disco)
            m_Disco = Value
            ' Keeps only the date part, so the window starts at 00:00:00; a disc dated 14:20 on
            ' some day is drawn from that day's midnight.
            m_Date00 = Value.FechaDisco.Date
            ' The following midnight, 86400 seconds later; wf_CalculAngles clamps arcs to it and
            ' the detailed list ends one second before it, at 23:59:59.
            m_Date59 = m_Date00.AddSeconds(fTotalSeconds)
        End Set
    End Property

    ''' <summary>
    ''' When True, Draw reserves fHeightSumatoryHours plus one margin (45 + 5 = 50 px) at the bottom
    ''' for the activity totals box.
    ''' </summary>
    Private m_ViewSumatoryHours As Boolean = True
    Public Property ViewSumatoryHours() As Boolean
        Get
            Return m_ViewSumatoryHours
        End Get
        Set(ByVal Value As Boolean)
            m_ViewSumatoryHours = Value
        End Set
    End Property

    ''' <summary>
    ''' When True, Draw reserves ANCHO_DETALLE plus one margin (135 + 5 = 140 px) on the right for
    ''' the activity list.
    ''' </summary>
    Private m_ViewDetailedHours As Boolean = True
    Public Property ViewDetailedHours() As Boolean
        Get
            Return m_ViewDetailedHours
        End Get
        Set(ByVal Value As Boolean)
            m_ViewDetailedHours = Value
        End Set
    End Property

    ''' <summary>
    ''' Only swaps the order of the start and finish km lines in the full centre text.
    ''' </summary>
    Private m_ViewKmsInvert As Boolean = False
    Public Property ViewKmsInvert() As Boolean
        Get
            Return m_ViewKmsInvert
        End Get
        Set(ByVal Value As Boolean)
            m_ViewKmsInvert = Value
        End Set
    End Property

    ''' <summary>
    ''' Stored for wf_GetIdi; the drawn labels themselves come from the resource strings.
    ''' </summary>
    Private m_Language As Ixtavex.Common.Idioma.eLanguage = Ixtavex.Common.Idioma.eLanguage.Castellano
    ''' <summary>
    ''' Degrees added to every angle. GDI+ measures clockwise from the positive x axis, so the
    ''' default -90 puts midnight at the top and 06:00 on the right. Only -90/270, 0, 90 and 180 get
    ''' the start-of-day arrow in wf_DrawCaratulaHours.
    ''' </summary>
    Private m_RotationAngle As Integer = -90
    Public Property RotationAngle() As Integer
        Get
            Return m_RotationAngle
        End Get
        Set(ByVal Value As Integer)
            m_RotationAngle = Value
        End Set
    End Property


#End Region

#Region " Methods "
    ''' <summary>
    ''' Drawing target supplied by the constructor; every wf_ drawing method paints onto it.
    ''' </summary>
    Private m_Graphics As System.Drawing.Graphics
    Private m_Path As System.Drawing.Drawing2D.GraphicsPath
    Private m_x0, m_y0 As Integer
    ''' <summary>
    ''' Whole drawing area from the last Draw; wf_DrawCenterText compares m_Width, the full width
    ''' and not the circle's, with fMinimSize_VisibleCenterText.
    ''' </summary>
    Private m_Width, m_Heigth As Integer
    ''' <summary>
    ''' Rebuilt in wf_CreatePens at each Draw: Font1 for small labels, Font2 for bold headings and
    ''' km values, Font3 and Font4 for small texts and times.
    ''' </summary>
    Private m_Font1, m_Font2, m_Font3, m_Font4 As Font
    Private m_Date00, m_Date59 As Date

    ''' <summary>
    ''' Accumulated seconds per activity slot, as wf_DrawActivityX assigns them: 0 driving, 1 work,
    ''' 2 availability, 3 rest, 4 unknown. wf_DrawActivityDisco clears and fills it before
    ''' wf_DrawSumatoryHours reads it. The HTML path clears slots 0 to 3 and indexes the array by
    ''' the raw activity code, which must be 0 to 5 to fit the six slots.
    ''' </summary>
    Private m_SumaSeconds(5) As Integer

    ''' <summary>
    ''' Keeps the language and the target Graphics; nothing is drawn until Draw is called.
    ''' </summary>
    Public Sub New(ByVal _Language As Ixtavex.Common.Idioma.eLanguage, ByVal _Graphics As System.Drawing.Graphics)
        m_Language = _Language
        m_Graphics = _Graphics

        m_Path = New System.Drawing.Drawing2D.GraphicsPath
    End Sub

    ''' <summary>
    ''' Draws the disc in the given area: the head line (plate and driver) when the area is wide enough,
    ''' the disc with its work zones, hours, activities and centre text, the activity totals below it
    ''' (ViewSumatoryHours) and the list of activities on its right (ViewDetailedHours).
    ''' </summary>
    Public Sub Draw(ByVal _x0 As Integer, ByVal _y0 As Integer, ByVal _Width As Integer, ByVal _Height As Integer)
        m_x0 = _x0
        m_y0 = _y0
        m_Width = _Width
        m_Heigth = _Height
        ' Pens and fonts are rebuilt on every call, so changes to the public colour fields take
        ' effect at the next Draw.
        wf_CreatePens()
        m_Graphics.FillRectangle(New System.Drawing.SolidBrush(ColorBackground), _x0, _y0, _Width, _Height)

        ' The circle gets what is left after the side list and the bottom box. For a 500x400 area
        ' with both views on, the width becomes 500-140=360 and the height 400-50=350. Since 360
        ' >= 280 a head line of font height plus 8 (say 24) is taken, leaving 326, and the
        ' diameter is 326-10=316.
        Dim nWidthCercle As Integer = _Width
        Dim nHeightCercle As Integer = _Height
        Dim yCercle As Integer = _y0
        If m_ViewDetailedHours Then nWidthCercle -= ANCHO_DETALLE + ESPACIO_SEPARACION
        If m_ViewSumatoryHours Then nHeightCercle -= fHeightSumatoryHours + ESPACIO_SEPARACION
        ' The head line is drawn only when the circle column is at least 280 px wide; it pushes
        ' the circle down by its own height.
        If nWidthCercle >= fMinimSize_VisibleCenterText Then
            Dim nHead As Integer = CInt(m_Graphics.MeasureString("X", m_Font2).Height) + 8
            wf_DrawHead(_x0, _y0, nWidthCercle, nHead)
            yCercle += nHead
            nHeightCercle -= nHead
        End If

        ' Square bound with a 5 px margin on each side, centred in the remaining space. It is
        ' clamped at zero so a tiny area yields an empty circle instead of a negative size.
        Dim nDiameter As Integer = Math.Max(0, Math.Min(nWidthCercle, nHeightCercle) - 2 * ESPACIO_SEPARACION)
        m_DrawCercle = New Rectangle(_x0 + (nWidthCercle - nDiameter) \ 2, yCercle + (nHeightCercle - nDiameter) \ 2, nDiameter, nDiameter)
        ' Centre point used by wf_CalculXYfromAngle for tick marks, labels and the start marker.
        m_DrawCercleCenterX = m_DrawCercle.X + nDiameter \ 2
        m_DrawCercleCenterY = m_DrawCercle.Y + nDiameter \ 2

        ' The order matters: each layer paints over the previous one, and wf_DrawActivityDisco
        ' must run before wf_DrawSumatoryHours because it fills m_SumaSeconds.
        wf_DrawWorkZones()
        wf_DrawCaratulaHours()
        wf_DrawActivityDisco()
        wf_DrawCenterText()
        ' The totals box occupies the last 45 px of the area under the circle column; the list
        ' fills the rightmost 135 px at full height.
        If m_ViewSumatoryHours Then wf_DrawSumatoryHours(_x0, _y0 + _Height - fHeightSumatoryHours, nWidthCercle, fHeightSumatoryHours - 1)
        If m_ViewDetailedHours Then wf_DrawDetailedHours(_x0 + _Width - ANCHO_DETALLE, _y0, ANCHO_DETALLE - 1, _Height - 1)
    End Sub


    ''' <summary>
    ''' Head line, 4 px down from the top: the plate left-aligned at the left edge, the driver name
    ''' right-aligned 4 px from the right, and a rule one font height below them.
    ''' </summary>
    Private Sub wf_DrawHead(ByVal _x0 As Integer, ByVal _y0 As Integer, ByVal _Width As Integer, ByVal _Height As Integer)
        Dim x, y As Integer

        y = _y0 + 4
        Dim nAltraFont As Integer = m_Graphics.MeasureString("X", m_Font2).Height

        x = _x0
        Dim sText As String = m_Disco.Matricula
        wf_DrawText(sText, m_Font2, Brushes.Black, eAlignText.Left, x, y)

        x = _x0 + _Width - 4
        sText = m_Disco.NombreConductor
        wf_DrawText(sText, m_Font2, Brushes.Black, eAlignText.Right, x, y)

        y += nAltraFont
        m_Graphics.DrawLine(New Pen(Color.Black), _x0 + 2, y, _x0 + _Width - 4, y)
    End Sub

#Region " Work Zones "
    ''' <summary>
    ''' Paints the disc background, then one pie wedge per subdisc over its time span, coloured by
    ''' card slot: the driver slot gets one colour and any other slot the second. The inner disc is
    ''' painted on top, so the zones show only as an outer ring.
    ''' </summary>
    Private Sub wf_DrawWorkZones()
        Dim nStartAngle As Integer
        Dim nSweepAngle As Integer
        Dim objBrush As New System.Drawing.SolidBrush(ColorBackgroundCercleExt)

        Dim rect As New Rectangle(m_DrawCercle.X, m_DrawCercle.Y, m_DrawCercle.Width, m_DrawCercle.Height)
        m_Graphics.FillPie(objBrush, m_DrawCercle, 0, 360)

        'Draw Work Zones
        For i As Integer = 0 To m_Disco.Subdiscos.Count - 1
            Dim oSubDisco As SubDisco = m_Disco.Subdiscos(i)
            wf_CalculAngles(oSubDisco.BeginDate, oSubDisco.EndDate, nStartAngle, nSweepAngle)

            If (oSubDisco.CardSlotNumber = eCardSlotNumber.Driver) Then
                objBrush.Color = ColorBackgroundWorkZoneCardSlot1
            Else
                objBrush.Color = ColorBackgroundWorkZoneCardSlot2
            End If
            m_Graphics.FillPie(objBrush, rect, nStartAngle, nSweepAngle)
        Next


        'Draw Solid Cercle centre
        rect.X = m_DrawCercle.X + 50
        rect.Y = m_DrawCercle.Y + 50
        rect.Width = m_DrawCercle.Width - 100
        rect.Height = m_DrawCercle.Height - 100
        objBrush.Color = ColorBackgroundCercleInt
        m_Graphics.FillPie(objBrush, rect, 0, 360)

    End Sub
#End Region

#Region " Cercle Center Text "
    ''' <summary>
    ''' Two layouts. When the whole area is narrower than 280 px, only the date and a km line are
    ''' drawn around the circle centre. Otherwise a 120 by 78 px block (six 13 px lines) centred in
    ''' the circle holds the weekday and date, the card slot, the start, finish and total kms, and
    ''' an analogue marker.
    ''' </summary>
    Private Sub wf_DrawCenterText()
        Dim nHeigth As Integer
        Dim sText As String
        Dim oBrushFD As New System.Drawing.SolidBrush(ColorText)
        Dim oBrushVL As New System.Drawing.SolidBrush(ColorTextValues)
        Dim nKM As Integer = m_Disco.GetVisualKms()
        nHeigth = 13
        Dim nIntar_CercleCenter_Width As Integer = 120
        Dim nIntar_CercleCenter_Heigth As Integer = nHeigth * 6
        ' The block's origin. The circle is square, so using Width for the vertical centring gives
        ' the same result as Height.
        Dim xc As Integer = m_DrawCercle.X + (m_DrawCercle.Width - nIntar_CercleCenter_Width) / 2
        Dim yc As Integer = m_DrawCercle.Y + (m_DrawCercle.Width - nIntar_CercleCenter_Heigth) / 2
        Dim x, y As Integer


        ' x is the block's horizontal centre; lines here are centred on it or aligned to x-30 and
        ' x+30.
        x = xc + nIntar_CercleCenter_Width / 2
        If (m_Width < fMinimSize_VisibleCenterText) Then
            y = m_DrawCercle.Y + CInt(m_DrawCercle.Height / 2) - nHeigth
            sText = Util.GetVisualDateY2(m_Date00)
            wf_DrawText(sText, m_Font1, oBrushVL, eAlignText.Center, x, y)
            y += nHeigth
            ' A provisional disc always shows "(*) 0 kms" in red. Otherwise the km value is shown
            ' only when it is non-negative, and in red when it is zero.
            If (m_Disco.IsProvisional) Then
                sText = "(*) 0 kms"
                oBrushVL.Color = Color.Red
                wf_DrawText(sText, m_Font1, oBrushVL, eAlignText.Center, x, y)
            Else
                If (nKM >= 0) Then
                    If (nKM = 0) Then oBrushVL.Color = Color.Red
                    sText = nKM.ToString("N00") & " kms"
                    wf_DrawText(sText, m_Font1, oBrushVL, eAlignText.Center, x, y)
                End If
            End If
            Exit Sub
        End If

        y = yc + 4
        sText = Me.m_Date00.ToString("dddd")
        ' Capitalises the first letter of the current culture's weekday name and lowercases the
        ' rest, so "monday" becomes "Monday", before appending the date.
        sText = sText.Substring(0, 1).ToUpper & sText.Substring(1).ToLower & ", " & Util.GetVisualDateY2(m_Date00)
        wf_DrawText(sText, m_Font2, oBrushVL, eAlignText.Center, x, y)

        y += nHeigth
        sText = My.Resources.DigitalTacho.DrawDiskSlot
        ' Slot text: the driver slot gives "1", the codriver slot "2" with the codriver label in
        ' braces, and any other value "1/2".
        Select Case m_Disco.GetCardSlotNumber()
            Case eCardSlotNumber.Driver
                sText = sText & "1"
            Case eCardSlotNumber.Codriver
                sText = sText & "2 {" & My.Resources.DigitalTacho.CardSlot_Codriver & "}"
            Case Else
                sText = sText & "1/2"
        End Select
        wf_DrawText(sText, m_Font2, oBrushVL, eAlignText.Center, x, y)

        y += nHeigth * 2
        ' Km lines appear only when GetVisualKms is non-negative. They index Subdiscos(0) and the
        ' last subdisc, so at least one subdisc is needed. Titles end at x-30 and values end at
        ' x+30.
        If (nKM >= 0) Then
            Dim x0, x1 As Integer
            x0 = x - 30
            x1 = x0 + 60

            ' ViewKmsInvert puts the finish line above the start line; the total always comes
            ' last, 13 px below.
            If (m_ViewKmsInvert) Then
                wf_DrawCenterTextKm(1, oBrushFD, oBrushVL, x0, x1, y)
                y += nHeigth
                wf_DrawCenterTextKm(0, oBrushFD, oBrushVL, x0, x1, y)
            Else
                wf_DrawCenterTextKm(0, oBrushFD, oBrushVL, x0, x1, y)
                y += nHeigth
                wf_DrawCenterTextKm(1, oBrushFD, oBrushVL, x0, x1, y)
            End If

            y += nHeigth
            wf_DrawCenterTextKm(2, oBrushFD, oBrushVL, x0, x1, y)

            y += nHeigth * 2
        End If


        ' The analogue label is placed two line heights below the kms, or straight after the slot
        ' line when kms are hidden.
        If (m_Disco.IsAnalogic()) Then
            wf_DrawText(My.Resources.DigitalTacho.Analogico, m_Font2, oBrushVL, eAlignText.Center, x, y)
        End If

    End Sub
    ''' <summary>
    ''' Draws one km line. nTipus 0 is the first subdisc's start km and place, 1 is the last
    ''' subdisc's end km and place, and anything else is the distance between them. The title ends
    ''' at nPosKm and the value ends at nKmX; "Km" and the place follow to the right of nKmX.
    ''' </summary>
    Private Sub wf_DrawCenterTextKm(ByVal nTipus As Byte, ByVal oBrushFD As System.Drawing.Brush, ByVal oBrushVL As System.Drawing.Brush, ByVal nPosKm As Integer, ByVal nKmX As Integer, ByVal yc As Integer)
        Dim ny As Integer = 0
        Dim nKm As Integer
        Dim sTitle As String
        Dim sWhere As String
        Dim sKm As String
        Dim oFontKm As Font
        Dim oBrushKM As System.Drawing.Brush
        Dim oBrushRED As New System.Drawing.SolidBrush(Color.Red)
        Dim oSubDisco As SubDisco

        Select Case nTipus
            Case 0
                oSubDisco = m_Disco.Subdiscos(0)
                sTitle = My.Resources.DigitalTacho.DrawDiskStart & ":"
                sKm = oSubDisco.BeginKms.ToString("N00")
                sWhere = oSubDisco.BeginVisualNation
                oFontKm = m_Font2
                oBrushKM = oBrushVL
            Case 1
                oSubDisco = m_Disco.Subdiscos(m_Disco.Subdiscos.Count - 1)
                sTitle = My.Resources.DigitalTacho.DrawDiskFinish & ":"
                sKm = oSubDisco.EndKms.ToString("N00")
                sWhere = oSubDisco.EndVisualNation
                oFontKm = m_Font2
                ' For a provisional disc the end km is drawn in red.
                If (m_Disco.IsProvisional) Then
                    oBrushKM = oBrushRED
                Else
                    oBrushKM = oBrushVL
                End If
                oSubDisco = m_Disco.Subdiscos(m_Disco.Subdiscos.Count - 1)
            Case Else
                sTitle = My.Resources.DigitalTacho.DrawDiskTotal & ":"
                sWhere = String.Empty
                ' Provisional discs show the temporary text in the smaller font, 3 px lower and in
                ' red, instead of a distance.
                If (m_Disco.IsProvisional) Then
                    sKm = "(*) " & My.Resources.DigitalTacho.DrawDiskTemporary
                    oFontKm = m_Font3
                    oBrushKM = oBrushRED
                    ny = 3
                Else
                    Dim nKmRecorreguts As Integer
                    Dim oSubDiscoFirst, oSubDiscoLast As SubDisco
                    oSubDiscoFirst = m_Disco.Subdiscos(0)
                    oSubDiscoLast = m_Disco.Subdiscos(m_Disco.Subdiscos.Count - 1)
                    ' The distance is the last end km minus the first start km, so 125400 - 125080
                    ' = 320. Zero or a negative result is shown in red.
                    nKmRecorreguts = oSubDiscoLast.EndKms - oSubDiscoFirst.BeginKms
                    sKm = nKmRecorreguts.ToString("N00")
                    oFontKm = m_Font2
                    If (nKmRecorreguts > 0) Then
                        oBrushKM = oBrushVL
                    Else
                        oBrushKM = oBrushRED
                    End If
                End If
        End Select
        wf_DrawText(sTitle, m_Font1, oBrushFD, eAlignText.Right, nPosKm, yc + 2)
        wf_DrawText(sKm, oFontKm, oBrushKM, eAlignText.Right, nKmX, yc + ny)
        wf_DrawText("Km", m_Font1, oBrushFD, eAlignText.Left, nKmX + 1, yc + 2)
        ' The place starts 22 px right of nKmX, leaving room for the "Km" unit.
        wf_DrawText(sWhere, m_Font1, oBrushFD, eAlignText.Left, nKmX + 22, yc + 2)
    End Sub
#End Region

#Region " Caratula Horaria "
    ''' <summary>
    ''' Draws the hour dial: the outer and inner circles, the start-of-day marker, then for each
    ''' hour a label and two tick marks, plus quarter-hour ticks on larger discs.
    ''' </summary>
    Private Sub wf_DrawCaratulaHours()
        '--Draw Cercles
        m_PenHoursLines.Width = 1
        ' wf_DrawCurveSec shrinks the bounding square by nSubsSize, so inset 0 is the disc edge
        ' and inset 100 is a circle whose radius is the disc radius minus 50.
        wf_DrawCurveSec(m_PenHoursLines, m_PenHoursLines, 0, 0, 360, False)

        m_PenHoursLines.Width = 2
        wf_DrawCurveSec(m_PenHoursLines, m_PenHoursLines, 100, 0, 360, False)


        '--Draw Lines Hours    
        Dim oBrushTX As New System.Drawing.SolidBrush(ColorHoursText)
        Dim bShowText15Minuts, bShowTextMinuts1, bShowTextMinuts2 As Boolean
        Dim oFecha As Date
        Dim oFecha2 As Date
        Dim oPoint As Point
        Dim oPoint2 As Point
        Dim sText As String
        Dim nH As Integer
        Dim nLoopM As Integer

        ' Thresholds on the circle diameter: at 200 px or more every hour label and the quarter
        ' ticks are shown. From 180 to 199 px labels appear only at 00, 06, 12 and 18. Below 180
        ' no labels are drawn.
        bShowText15Minuts = m_DrawCercle.Width >= 200
        bShowTextMinuts1 = m_DrawCercle.Width >= 200
        bShowTextMinuts2 = m_DrawCercle.Width >= 180


        '--Draw Cercle - XX:00
        Dim oPen As New System.Drawing.Pen(ColorHoursText)
        ' Start-of-day marker: a 6 px dot 17 px inside the edge at midnight, with a short arrow
        ' drawn from it.
        Dim nPointX As Integer = 6
        Dim nPointY As Single = nPointX / 2
        oFecha = m_Date00
        oPoint = wf_CalculXYfromAngle(17, oFecha)
        m_Graphics.FillPie(oBrushTX, oPoint.X - nPointY, oPoint.Y - nPointY, nPointX, nPointX, 0, 360)

        Dim x2, y2 As Single
        ' The arrow direction is chosen per rotation so it points the way time runs at midnight
        ' (rightwards when midnight is at the top). Other rotation values get the dot only.
        Select Case m_RotationAngle
            Case -90, 270
                x2 = oPoint.X + nPointX + 2
                y2 = oPoint.Y

                m_Graphics.DrawLine(oPen, oPoint.X, oPoint.Y, x2, y2)
                m_Graphics.DrawLine(oPen, x2, y2, x2 - 2, y2 - 2)
                m_Graphics.DrawLine(oPen, x2, y2, x2 - 2, y2 + 2)
            Case 0
                x2 = oPoint.X
                y2 = oPoint.Y + nPointX + 2

                m_Graphics.DrawLine(oPen, oPoint.X, oPoint.Y, x2, y2)
                m_Graphics.DrawLine(oPen, x2, y2, x2 - 2, y2 - 2)
                m_Graphics.DrawLine(oPen, x2, y2, x2 + 2, y2 - 2)
            Case 90
                x2 = oPoint.X - nPointX - 2
                y2 = oPoint.Y

                m_Graphics.DrawLine(oPen, oPoint.X, oPoint.Y, x2, y2)
                m_Graphics.DrawLine(oPen, x2, y2, x2 + 2, y2 - 2)
                m_Graphics.DrawLine(oPen, x2, y2, x2 + 2, y2 + 2)
            Case 180
                x2 = oPoint.X
                y2 = oPoint.Y - nPointX - 2

                m_Graphics.DrawLine(oPen, oPoint.X, oPoint.Y, x2, y2)
                m_Graphics.DrawLine(oPen, x2, y2, x2 - 2, y2 + 2)
                m_Graphics.DrawLine(oPen, x2, y2, x2 + 2, y2 + 2)
        End Select

        '--By Hour
        For nH = 0 To 23
            oFecha = m_Date00.AddHours(nH)
            If (bShowTextMinuts1) Or ((nH Mod 6 = 0) And (bShowTextMinuts2)) Then
                ' Hour labels sit 59 px in, just inside the inner circle, and are raised 3 px.
                oPoint = wf_CalculXYfromAngle(59, oFecha)
                sText = String.Format("{0:HH}", oFecha)
                wf_DrawText(sText, m_Font3, oBrushTX, eAlignText.Center, oPoint.X, oPoint.Y - 3)
            End If

            '-- (XX:00)
            m_PenHoursLines.Width = 2
            ' Each hour gets an outer tick from the edge to 12 px in, and an inner tick from 38 to
            ' 50 px in that ends on the inner circle.
            oPoint = wf_CalculXYfromAngle(0, oFecha)
            oPoint2 = wf_CalculXYfromAngle(12, oFecha)
            m_Graphics.DrawLine(m_PenHoursLines, oPoint2.X, oPoint2.Y, oPoint.X, oPoint.Y)

            oPoint = wf_CalculXYfromAngle(50, oFecha)
            oPoint2 = wf_CalculXYfromAngle(38, oFecha)
            m_Graphics.DrawLine(m_PenHoursLines, oPoint2.X, oPoint2.Y, oPoint.X, oPoint.Y)


            '-- (XX:15, XX:30, XX:45)
            If (bShowText15Minuts) Then
                m_PenHoursLines.Width = 1
                ' Quarter ticks are 6 px long at both rings and use the thinner pen.
                For nLoopM = 1 To 3
                    oFecha2 = oFecha.AddMinutes(nLoopM * 15)
                    oPoint = wf_CalculXYfromAngle(0, oFecha2)
                    oPoint2 = wf_CalculXYfromAngle(6, oFecha2)
                    m_Graphics.DrawLine(m_PenHoursLines, oPoint2.X, oPoint2.Y, oPoint.X, oPoint.Y)

                    oPoint = wf_CalculXYfromAngle(50, oFecha2)
                    oPoint2 = wf_CalculXYfromAngle(44, oFecha2)
                    m_Graphics.DrawLine(m_PenHoursLines, oPoint2.X, oPoint2.Y, oPoint.X, oPoint.Y)
                Next
            End If
        Next
    End Sub
    ''' <summary>
    ''' Maps a time of day to a point at distance (disc radius minus nSubsSize) from the centre.
    ''' Adding 270 with x = cx - r·sin and y = cy + r·cos equals x = cx + r·cos θ and y = cy + r·sin
    ''' θ, where θ is the rotation plus the day fraction times 360. DrawArc uses the same angle, so
    ''' ticks line up with arcs. At rotation -90 and 06:00, 21600 s gives 90°, θ = 0, and the point
    ''' lies on the right.
    ''' </summary>
    Private Function wf_CalculXYfromAngle(ByVal nSubsSize As Single, ByVal nData As Date) As Point
        Dim nSeconds As Integer
        Dim nAngle As Double
        Dim nCercleDiameter As Integer
        Dim nX, nY As Integer

        nSeconds = (nData - m_Date00).TotalSeconds
        ' The day fraction is rounded to whole degrees, so positions move in steps of 240 seconds
        ' (4 minutes).
        nAngle = m_RotationAngle + CInt(360 * nSeconds / fTotalSeconds) + 270

        ' Despite its name this value is a radius: half the disc width less the inset.
        nCercleDiameter = m_DrawCercle.Width / 2 - nSubsSize
        nX = CInt((m_DrawCercleCenterX) - (nCercleDiameter * (Math.Sin(nAngle * (Math.PI / 180)))))
        nY = CInt((m_DrawCercleCenterY) + nCercleDiameter * Math.Cos(nAngle * (Math.PI / 180)))

        Dim oPoint As New Point
        oPoint.X = nX
        oPoint.Y = nY

        Return oPoint
    End Function
#End Region

#Region " Activity "
    ''' <summary>
    ''' Clears totals 0 to 4, then draws each subdisc's activities as consecutive arcs. Each
    ''' activity runs from its own time to the next activity's time, and the last one runs to the
    ''' subdisc's EndDate. A subdisc without activities is drawn as unknown from BeginDate to
    ''' EndDate. With activities, the span from BeginDate to the first activity is not drawn here.
    ''' </summary>
    Private Sub wf_DrawActivityDisco()
        Dim oActivitat As eActivitatInfo
        Dim dData1 As Date
        Dim bManual As Boolean

        Dim oSubDisco As SubDisco
        For i As Integer = 0 To 4
            m_SumaSeconds(i) = 0
        Next

        For i As Integer = 0 To m_Disco.Subdiscos.Count - 1
            oSubDisco = m_Disco.Subdiscos(i)

            If (oSubDisco.Activities.Count = 0) Then
                dData1 = oSubDisco.BeginDate
                oActivitat = eActivitatInfo.Desconeguda
                bManual = False
            Else
                dData1 = oSubDisco.Activities(0).DateHour
                oActivitat = oSubDisco.Activities(0).Activity
                bManual = oSubDisco.Activities(0).IsManual
                For Ind As Integer = 1 To oSubDisco.Activities.Count - 1
                    wf_DrawActivityX(oActivitat, dData1, oSubDisco.Activities(Ind).DateHour, bManual)
                    oActivitat = oSubDisco.Activities(Ind).Activity
                    dData1 = oSubDisco.Activities(Ind).DateHour
                    bManual = oSubDisco.Activities(Ind).IsManual
                Next

            End If
            wf_DrawActivityX(oActivitat, dData1, oSubDisco.EndDate, bManual)
        Next

    End Sub
    ''' <summary>
    ''' Picks the pen pair and the totals slot for an activity. Every activity uses the ring at
    ''' inset 60, whose radius is the disc radius minus 30. Zero-length spans are skipped entirely.
    ''' </summary>
    Private Sub wf_DrawActivityX(ByVal _Activity As eActivitatInfo, ByVal _Data1 As Date, ByVal _Data2 As Date, ByVal _IsManual As Boolean)
        If (_Data1 = _Data2) Then Exit Sub
        Dim nSubsSize As Integer
        Dim tPen As System.Drawing.Pen
        Dim tPenManual As System.Drawing.Pen
        Dim nInd As Integer
        Dim nSeconds As Integer

        Select Case _Activity
            Case eActivitatInfo.Conduccio
                nSubsSize = 60
                tPen = m_PenActDriver
                tPenManual = m_PenActDriverManual
                nInd = 0
            Case eActivitatInfo.Treball
                nSubsSize = 60
                tPen = m_PenActWork
                tPenManual = m_PenActWorkManual
                nInd = 1
            Case eActivitatInfo.Disponibilitat
                nSubsSize = 60
                tPen = m_PenActDispone
                tPenManual = m_PenActDisponeManual
                nInd = 2
            Case eActivitatInfo.Pausa_Descans
                nSubsSize = 60
                tPen = m_PenActPause
                tPenManual = m_PenActPauseManual
                nInd = 3
            Case Else
                nSubsSize = 60
                tPen = m_PenActUnknown
                tPenManual = m_PenActUnknownManual
                nInd = 4
        End Select
        ' Arc drawing clamps the span to the day window, but the total below adds the full
        ' unclamped span.
        wf_DrawCurve(tPen, tPenManual, nSubsSize, _Data1, _Data2, _IsManual)

        'Calcul Time in Minuts
        nSeconds = (_Data2 - _Data1).TotalSeconds
        If (nSeconds > 0) Then
            m_SumaSeconds(nInd) += CInt((_Data2 - _Data1).TotalSeconds)
        End If

    End Sub
    ''' <summary>
    ''' Totals box: driving and work in a left column 10 px in, availability and rest in a right
    ''' column starting 125 px from the right edge, and unknown below them. Rows are 14 px apart.
    ''' </summary>
    Private Sub wf_DrawSumatoryHours(ByVal _x0 As Integer, ByVal _y0 As Integer, ByVal _Width As Integer, ByVal _Height As Integer)
        Dim x0, y0 As Integer

        m_Graphics.DrawRectangle(Pens.Black, _x0, _y0, _Width, _Height)

        'Draw Conduccio
        x0 = _x0 + 10
        y0 = _y0 + 10
        Dim sText As String
        sText = My.Resources.DigitalTacho.Conduccion_Largo & ":"
        wf_DrawSumatoryHoursX(eActivitatInfo.Conduccio, ColorActivityDriver, sText, 0, x0, y0)

        'Draw Treball
        y0 = y0 + 14
        sText = My.Resources.DigitalTacho.Trabajo_Largo & ":"
        wf_DrawSumatoryHoursX(eActivitatInfo.Treball, ColorActivityWork, sText, 1, x0, y0)

        'Draw Disponibilitat
        x0 = _x0 + _Width - 125
        y0 = _y0 + 10
        sText = My.Resources.DigitalTacho.Disponibilidad_Largo & ":"
        wf_DrawSumatoryHoursX(eActivitatInfo.Disponibilitat, ColorActivityDispone, sText, 2, x0, y0)

        'Draw Pausa Descans
        y0 = y0 + 14
        sText = My.Resources.DigitalTacho.Descanso_Largo & ":"
        wf_DrawSumatoryHoursX(eActivitatInfo.Pausa_Descans, ColorActivityPause, sText, 3, x0, y0)

        'Draw Desconeguda
        x0 = _x0 + _Width - 125
        y0 = y0 + 14
        sText = My.Resources.DigitalTacho.Desconocida_Largo & ":"
        wf_DrawSumatoryHoursX(eActivitatInfo.Desconeguda, Color.Black, sText, 4, x0, y0)

    End Sub
    ''' <summary>
    ''' One totals row: the icon centred at (x0, y0), the label 10 px to its right, and the time
    ''' right-aligned at x0+120. Text is raised 4 px to sit level with the icon.
    ''' </summary>
    Private Sub wf_DrawSumatoryHoursX(ByVal oActivitat As eActivitatInfo, ByVal nColor As Color, ByVal sText As String, ByVal nInd As Integer, ByVal x0 As Integer, ByVal y0 As Integer)
        Dim tPen As New System.Drawing.Pen(nColor)
        Dim oBrush As New System.Drawing.SolidBrush(Color.Black)

        ' wf_DrawIcons takes a Byte, so the enum value is passed as its number.
        wf_DrawIcons(oActivitat, tPen, x0, y0)
        wf_DrawText(sText, m_Font3, oBrush, eAlignText.Left, x0 + 10, y0 - 4)

        Dim sHora As String = wf_GetVisualTime(m_SumaSeconds(nInd))
        wf_DrawText(sHora, m_Font4, oBrush, eAlignText.Right, x0 + 120, y0 - 4)
    End Sub
#End Region

#Region " Detailed Activity Hours "
    ''' <summary>
    ''' Lists time ranges from top to bottom, 10 px per row. Each subdisc gets a gap row from the
    ''' previous end (midnight at first) to its start, then a rule, the card slot number, and its
    ''' begin-&gt;end dates, with (*) when the end is simulated. Activity interval rows follow, then
    ''' the last activity to EndDate, and a closing rule. A final row runs from the last end to
    ''' 23:59:59.
    ''' </summary>
    Private Sub wf_DrawDetailedHours(ByVal _x0 As Integer, ByVal _y0 As Integer, ByVal _Width As Integer, ByVal _Height As Integer)
        m_Graphics.DrawRectangle(Pens.Black, _x0, _y0, _Width, _Height)

        Dim nSeparacioAct As Integer = 10
        Dim oActivitat As Byte
        Dim dData1 As Date
        Dim oActivity As Activity

        'Draw Title
        Dim x, y As Integer
        x = _x0 + 12
        y = _y0 + 3
        Dim sText As String = My.Resources.DigitalTacho.Actividades & " " + Util.GetVisualDateY2(m_Disco.FechaDisco)
        wf_DrawText(sText, m_Font1, New System.Drawing.SolidBrush(Color.Black), eAlignText.Left, x - 5, y)


        'Draw Horari
        y += 16
        dData1 = m_Date00
        ' Gaps start as undefined and are listed with "?".
        oActivitat = fActivity_UnDefined
        For i As Integer = 0 To m_Disco.Subdiscos.Count - 1
            ' wf_DrawDetailedHoursX returns False for zero-length intervals, which then take no
            ' vertical space.
            If (wf_DrawDetailedHoursX(x, y, oActivitat, dData1, m_Disco.Subdiscos(i).BeginDate)) Then
                y = y + nSeparacioAct
            End If
            dData1 = m_Disco.Subdiscos(i).BeginDate

            m_Graphics.DrawLine(Pens.Black, _x0 + 2, y, _x0 + _Width - 4, y)
            y = y + 5


            If (m_Disco.Subdiscos(i).CardSlotNumber = eCardSlotNumber.Codriver) Then
                sText = "2"
            Else
                sText = "1"
            End If
            sText = sText
            wf_DrawText(sText, m_Font4, Brushes.Black, eAlignText.Left, x - 5, y)
            y = y + 14

            sText = m_Disco.Subdiscos(i).BeginDate & "->" & m_Disco.Subdiscos(i).EndDate
            If (m_Disco.Subdiscos(i).SimulatedEndDate) Then sText += " (*)"
            wf_DrawText(sText, m_Font4, Brushes.Black, eAlignText.Left, x - 5, y)
            y = y + 14

            For Ind As Integer = 0 To m_Disco.Subdiscos(i).Activities.Count - 1
                oActivity = m_Disco.Subdiscos(i).Activities(Ind)
                ' Each row shows the previous activity, from the previous time to this activity's
                ' time. For the first activity the previous one is undefined, so the span from
                ' BeginDate to the first activity is listed with "?".
                If (wf_DrawDetailedHoursX(x, y, oActivitat, dData1, oActivity.DateHour)) Then
                    y = y + nSeparacioAct
                End If
                dData1 = oActivity.DateHour
                oActivitat = oActivity.Activity
                sText = String.Empty
            Next

            If (wf_DrawDetailedHoursX(x, y, oActivitat, dData1, m_Disco.Subdiscos(i).EndDate)) Then
                y = y + nSeparacioAct
            End If
            dData1 = m_Disco.Subdiscos(i).EndDate
            ' Reset so that the gap after this subdisc is listed as undefined.
            oActivitat = fActivity_UnDefined
            m_Graphics.DrawLine(Pens.Black, _x0 + 2, y, _x0 + _Width - 4, y)
            y = y + 5
        Next

        ' Reads the last subdisc, so Subdiscos must hold at least one entry.
        If (m_Disco.Subdiscos(m_Disco.Subdiscos.Count - 1).EndDate < m_Date59.AddSeconds(-1)) Then
            oActivitat = fActivity_UnDefined
        End If
        ' The trailing row ends at 23:59:59 rather than at midnight, so its end shows as 23:59 and
        ' not 00:00.
        wf_DrawDetailedHoursX(x, y, oActivitat, dData1, m_Date59.AddSeconds(-1))

    End Sub
    ''' <summary>
    ''' Draws one row: the icon at (_x0, _y0), start and end as HH:mm at +12 and +50, and the
    ''' duration at +88, with text 5 px above the icon centre. Returns False and draws nothing when
    ''' both dates are equal.
    ''' </summary>
    Private Function wf_DrawDetailedHoursX(ByVal _x0 As Integer, ByVal _y0 As Integer, ByVal _Activitat As Byte, ByVal _Date1 As Date, ByVal _Date2 As Date) As Boolean
        If (_Date1 = _Date2) Then Return False

        Dim tPen As New System.Drawing.Pen(Color.Black)
        Dim oBrush As New System.Drawing.SolidBrush(tPen.Color)
        Dim oFont As Font = m_Font3
        Dim sText As String

        wf_DrawIcons(_Activitat, tPen, _x0, _y0)

        'Draw Date1
        sText = String.Format("{0:HH:mm}", _Date1)
        wf_DrawText(sText, oFont, oBrush, eAlignText.Left, _x0 + 12, _y0 - 5)

        'Draw Date2
        sText = String.Format("{0:HH:mm}", _Date2)
        wf_DrawText(sText, oFont, oBrush, eAlignText.Left, _x0 + 50, _y0 - 5)

        'Draw SubHorari
        sText = wf_GetVisualTime((_Date2 - _Date1).TotalSeconds)
        wf_DrawText(sText, oFont, oBrush, eAlignText.Left, _x0 + 88, _y0 - 5)

        Return True
    End Function
    ''' <summary>
    ''' Formats seconds as hours and minutes and drops leftover seconds; zero or negative gives
    ''' "00h00". For 5430 s: 1 h, 1830 s left, 30 min, giving "01h30". Hours above 99 print all
    ''' their digits.
    ''' </summary>
    Private Function wf_GetVisualTime(ByVal nTotalOfSeconds As Double) As String
        If (nTotalOfSeconds <= 0) Then Return "00h00"
        Dim nHour, nMinut As Integer
        Dim nSeconds As Integer

        nSeconds = nTotalOfSeconds
        nHour = nSeconds \ 3600
        nSeconds = nSeconds - nHour * 3600
        nMinut = nSeconds \ 60
        Return String.Format("{0:00}h{1:00}", nHour, nMinut)
    End Function
#End Region

#Region " Dibuixar Corbes "
    Private m_PenActDriver, m_PenActDispone, m_PenActPause, m_PenActWork, m_PenActUnknown, m_PenActDriverManual, m_PenActDisponeManual, m_PenActPauseManual, m_PenActWorkManual, m_PenActUnknownManual As System.Drawing.Pen
    Private m_PenHoursLines As System.Drawing.Pen
    Private Sub wf_CreatePens()
        ' Activity pens: driving is 12 px wide and the other activities 6 px. The manual pens are
        ' 20 px gray and are drawn underneath, so a manual entry shows a gray band around its
        ' coloured arc.
        m_PenActDriver = New System.Drawing.Pen(ColorActivityDriver, 12)
        m_PenActDispone = New System.Drawing.Pen(ColorActivityDispone, 6)
        m_PenActPause = New System.Drawing.Pen(ColorActivityPause, 6)
        m_PenActWork = New System.Drawing.Pen(ColorActivityWork, 6)
        m_PenActUnknown = New System.Drawing.Pen(ColorActivityUnknown, 6)

        m_PenActDriverManual = New System.Drawing.Pen(Color.Gray, 20)
        m_PenActDisponeManual = New System.Drawing.Pen(Color.Gray, 20)
        m_PenActPauseManual = New System.Drawing.Pen(Color.Gray, 20)
        m_PenActWorkManual = New System.Drawing.Pen(Color.Gray, 20)
        m_PenActUnknownManual = New System.Drawing.Pen(Color.Gray, 20)

        m_PenHoursLines = New System.Drawing.Pen(ColorHoursLines)

        Dim sFontName As String = "Courier"
        ' Four Courier fonts, rebuilt at each Draw along with the pens.
        m_Font1 = New System.Drawing.Font(sFontName, 8, FontStyle.Regular)
        m_Font2 = New System.Drawing.Font(sFontName, 10, FontStyle.Bold)
        m_Font3 = New System.Drawing.Font(sFontName, 7, FontStyle.Regular)
        m_Font4 = New System.Drawing.Font(sFontName, 7, FontStyle.Bold)

    End Sub
    ''' <summary>
    ''' Converts a time span to arc angles and skips spans that round to zero degrees or less. This
    ''' drops anything of two minutes or less, since 360×120/86400 = 0.5 rounds to 0. It also drops
    ''' spans that end before they start once clamped.
    ''' </summary>
    Private Sub wf_DrawCurve(ByVal tPen As System.Drawing.Pen, ByVal tPenManual As System.Drawing.Pen, ByVal nSubsSize As Single, ByVal nStartDate As Date, ByVal nFinishDate As Date, ByVal _IsManual As Boolean)
        Dim nAngleStart, nAngleLen As Integer
        wf_CalculAngles(nStartDate, nFinishDate, nAngleStart, nAngleLen)
        If (nAngleLen > 0) Then
            wf_DrawCurveSec(tPen, tPenManual, nSubsSize, nAngleStart, nAngleLen, _IsManual)
        End If
    End Sub

    ''' <summary>
    ''' Draws an arc on a circle whose bounding square is nSubsSize smaller than the disc, so its
    ''' radius is the disc radius minus nSubsSize/2; 60 gives the radius minus 30. The manual pen
    ''' goes first so the normal pen stays on top.
    ''' </summary>
    Private Sub wf_DrawCurveSec(ByVal tPen As System.Drawing.Pen, ByVal tPenManual As Pen, ByVal nSubsSize As Single, ByVal nAngle1 As Integer, ByVal nAngle2 As Integer, ByVal _IsManual As Boolean)
        Dim x1, y1 As Single
        Dim w1 As Single

        x1 = m_DrawCercle.X + nSubsSize / 2
        y1 = m_DrawCercle.Y + nSubsSize / 2
        w1 = m_DrawCercle.Width - nSubsSize
        If (_IsManual) Then
            m_Graphics.DrawArc(tPenManual, x1, y1, w1, w1, nAngle1, nAngle2)
        End If
        m_Graphics.DrawArc(tPen, x1, y1, w1, w1, nAngle1, nAngle2)
    End Sub

    ''' <summary>
    ''' Clamps the span to the day window and turns it into a start angle (rotation included) and a
    ''' sweep, both in whole degrees. At rotation -90, 08:00 to 10:00 gives 28800 s, which is 120°,
    ''' so the start is 30; the 7200 s span gives a 30° sweep.
    ''' </summary>
    Private Sub wf_CalculAngles(ByVal nStartDate As Date, ByVal nFinishDate As Date, ByRef pAngleStart As Integer, ByRef pAngleLen As Integer)

        If (nStartDate < m_Date00) Then nStartDate = m_Date00
        If (nFinishDate > m_Date59) Then nFinishDate = m_Date59

        Dim nSegundos1, nSegundos2 As Integer

        nSegundos1 = (nStartDate - m_Date00).TotalSeconds
        nSegundos2 = (nFinishDate - m_Date00).TotalSeconds

        pAngleStart = m_RotationAngle + CInt(360 * nSegundos1 / fTotalSeconds)
        pAngleLen = CInt(360 * (nSegundos2 - nSegundos1) / fTotalSeconds)
    End Sub

#End Region

    ''' <summary>
    ''' x is the left edge, centre or right edge depending on nAlign; the width is measured with the
    ''' same font. Empty text draws nothing.
    ''' </summary>
    Private Sub wf_DrawText(ByVal sText As String, ByVal m_Font As Drawing.Font, ByVal oBrush As System.Drawing.Brush, ByVal nAlign As eAlignText, ByVal x As Integer, ByVal y As Integer)
        If (sText.Length = 0) Then Exit Sub
        Select Case nAlign
            Case eAlignText.Right
                x -= CInt(m_Graphics.MeasureString(sText, m_Font).Width)
            Case eAlignText.Center
                x -= CInt(m_Graphics.MeasureString(sText, m_Font).Width / 2)
        End Select
        m_Graphics.DrawString(sText, m_Font, oBrush, x, y)
    End Sub

    ''' <summary>
    ''' Draws an 8 px activity symbol centred on (xc, yc) for codes 0 to 3, and "?" for
    ''' fActivity_UnDefined; other codes draw nothing.
    ''' </summary>
    Private Sub wf_DrawIcons(ByVal oActivitat As Byte, ByVal tPen As Pen, ByVal xc As Integer, ByVal yc As Integer)
        Dim nDiameter, nWidth As Integer
        nDiameter = 8
        nWidth = 2


        'Draw Circle X=2, Y=1
        nDiameter \= 2
        Dim x1, y1, x2, y2 As Integer
        x1 = xc - nDiameter
        y1 = yc - nDiameter
        x2 = xc + nDiameter
        y2 = yc + nDiameter


        If (oActivitat = fActivity_UnDefined) Then
            wf_DrawText("?", m_Font4, New System.Drawing.SolidBrush(Color.Black), eAlignText.Left, x1, y1 - 1)

        Else
            Select Case oActivitat
                Case 3  'Descans
                    m_Graphics.DrawArc(tPen, x1, y1, nDiameter * 2, nDiameter * 2, 0, 360)

                    ' This sets the width of the caller's pen to 2, and the change stays on that
                    ' pen after the call.
                    tPen.Width = 2
                    x1 = xc - tPen.Width / 2
                    y1 = yc - tPen.Width / 2
                    m_Graphics.DrawArc(tPen, x1, y1, tPen.Width, tPen.Width, 0, 360)
                Case 0  'Conduccio            
                    m_Graphics.DrawLine(tPen, x1, y1, x1, y2)
                    m_Graphics.DrawLine(tPen, x1, yc, x2, yc)
                    m_Graphics.DrawLine(tPen, x2, yc, x2, y2)
                Case 1  'Treball                
                    m_Graphics.DrawRectangle(tPen, x1, y1, nDiameter * 2, nDiameter * 2)
                    m_Graphics.DrawLine(tPen, x2, y1, x1, y2)
                    For Ind As Integer = 1 To 2
                        m_Graphics.DrawLine(tPen, x2 - Ind, y1, x2 - Ind, y1 + 2)
                        m_Graphics.DrawLine(tPen, x1 + Ind, y2, x1 + Ind, y2 - 2)
                    Next
                Case 2  'Disponibilitat                
                    m_Graphics.DrawLine(tPen, x1 + 2, y1 + 2, x2, y2)
                    m_Graphics.DrawLine(tPen, x2 - 2, y1 + 2, x1, y2)
                    m_Graphics.DrawLine(tPen, x1, y1 + 2, x1 + 2, y1 + 2)
                    m_Graphics.DrawLine(tPen, x1 + 2, y1 + 2, x1 + 2, y1)
                    m_Graphics.DrawLine(tPen, x2, y1 + 2, x2 - 2, y1 + 2)
                    m_Graphics.DrawLine(tPen, x2 - 2, y1 + 2, x2 - 2, y1)

            End Select
        End If
    End Sub

    Private Function wf_GetIdi(ByVal sTextCAS As String, ByVal sTextCAT As String, ByVal sTextENG As String) As String
        Return Util.GetText3(m_Language, sTextCAS, sTextCAT, sTextENG)
    End Function

    ''' <summary>
    ''' Returns the enum member name, which does not depend on the chosen language.
    ''' </summary>
    Private Function wf_GetDayOfWeek(ByVal oDayOfWeek As System.DayOfWeek) As String
        Return oDayOfWeek.ToString
    End Function

#End Region

#Region " HTML "

    ''' <summary>
    ''' Builds an HTML table of the day's activities from the rows of pHTML_DetailedHours; Disco
    ''' must have been assigned so the day window is set.
    ''' </summary>
    Public Function GetActivitiesHTML() As String
        Dim sContent As String = String.Empty

        sContent &= "<table>"

        sContent &= pHTML_DetailedHours()

        sContent &= "</table>"

        Return sContent
    End Function

    ''' <summary>
    ''' Walks the same data as wf_DrawDetailedHours, producing rows: the driver name, then per
    ''' subdisc a gap row, a start km/place row with a top border, activity rows, and an end
    ''' km/place row with a bottom border. A trailing row runs to 23:59:59, followed by an image
    ''' cell spanning six rows and four totals rows.
    ''' </summary>
    Private Function pHTML_DetailedHours() As String
        Dim oActivitat As Byte
        Dim dData1 As Date
        Dim oSubDisco As SubDisco
        Dim oActivity As Activity
        Dim sHTML, sStyle, sStyleT1, sStyleT2, sText, sCrLf As String

        ' Only slots 0 to 3 are cleared and later printed; each interval row adds to the slot
        ' matching its activity code.
        For i As Integer = 0 To 3
            m_SumaSeconds(i) = 0
        Next

        'Draw Horari
        sHTML = String.Empty
        dData1 = m_Date00
        oActivitat = fActivity_UnDefined
        sCrLf = Chr(13) & Chr(10)

        sHTML += "<tr>"
        sHTML += "<td colspan=4><b>" & m_Disco.NombreConductor & "</b></td>"
        sHTML += "</tr>" & sCrLf

        sStyleT1 = "style=" & Chr(34) & "border-top: 1px solid black;border-spacing:0px;" & Chr(34)
        sStyleT2 = "style=" & Chr(34) & "border-bottom: 1px solid black;border-spacing:0px;" & Chr(34)
        sStyle = "style=" & Chr(34) & "border-bottom: 1px solid black;border-spacing:0px;" & Chr(34)

        For i As Integer = 0 To m_Disco.Subdiscos.Count - 1
            oSubDisco = m_Disco.Subdiscos(i)

            sHTML += pHTML_DetailedHoursX(oActivitat, dData1, oSubDisco.BeginDate)
            dData1 = oSubDisco.BeginDate

            ' Reset so that the first interval of this subdisc, from BeginDate to its first
            ' activity, is labelled undefined.
            oActivitat = fActivity_UnDefined

            sText = oSubDisco.BeginKms & "km"
            If (oSubDisco.BeginVisualNation.Length > 0) Then sText &= "; " & oSubDisco.BeginVisualNation

            sHTML += "<tr>"
            sHTML += "<td colspan=4 " & sStyleT1 & "><b>" & sText & "</b></td>"
            sHTML += "</tr>" & sCrLf

            For Ind As Integer = 0 To oSubDisco.Activities.Count - 1
                oActivity = oSubDisco.Activities(Ind)
                sHTML += pHTML_DetailedHoursX(oActivitat, dData1, oActivity.DateHour)
                dData1 = oActivity.DateHour
                oActivitat = oActivity.Activity
                sText = String.Empty
            Next

            sHTML += pHTML_DetailedHoursX(oActivitat, dData1, oSubDisco.EndDate)
            dData1 = m_Disco.Subdiscos(i).EndDate
            oActivitat = fActivity_UnDefined
            sText = oSubDisco.EndKms & " km"
            If (oSubDisco.EndVisualNation <> "") Then sText &= "; " & oSubDisco.EndVisualNation

            sHTML += "<tr>"
            sHTML += "<td colspan=4 " & sStyleT2 & "><b>" & sText & "</b></td>"
            sHTML += "</tr>" & sCrLf
        Next

        sHTML += pHTML_DetailedHoursX(oActivitat, dData1, m_Date59.AddSeconds(-1))


        sHTML += "<tr>"
        sHTML += "<td rowspan=6 valign='top'>"
        sHTML += "<a><img border=0 src=" + Chr(34) & "images\sumatory.png" + Chr(34) & "></a>"
        sHTML += "</td></tr>" & sCrLf

        ' The totals rows use activity images 0 to 3 with the seconds gathered while the interval
        ' rows above were built.
        For i As Integer = 0 To 3
            sHTML += "<tr>"
            sHTML += "<td>" & pHTML_GetImage(i) & "</td>"
            sHTML += "<td>" & pGetVisualTime(m_SumaSeconds(i)) & "</td>"
            sHTML += "</tr>"
        Next


        Return sHTML
    End Function
    ''' <summary>
    ''' One row: the activity image, start and end as HH:mm, and the duration; the result is empty
    ''' for zero-length intervals. It also adds the interval's seconds to m_SumaSeconds at the
    ''' activity code, so the code must be 0 to 5.
    ''' </summary>
    Private Function pHTML_DetailedHoursX(ByVal _Activitat As Byte, ByVal _Date1 As Date, ByVal _Date2 As Date) As String
        Dim sText As String = String.Empty
        If (_Date1 = _Date2) Then Return sText


        sText += "<tr>"

        Dim sTextX As String = "<a>" & pHTML_GetImage(_Activitat) & "</a>"
        sText += "<td>" & sTextX & "</td>"

        sTextX = String.Format("{0:HH:mm}", _Date1)
        sText += "<td>" & sTextX & "</td>"

        sTextX = String.Format("{0:HH:mm}", _Date2)
        sText += "<td>" & sTextX & "</td>"

        sTextX = pGetVisualTime((_Date2 - _Date1).TotalSeconds)
        sText += "<td>" & sTextX & "</td>"

        sText += "</tr>" & Chr(13) & Chr(10)

        m_SumaSeconds(_Activitat) += CInt((_Date2 - _Date1).TotalSeconds)

        Return sText
    End Function
    ''' <summary>
    ''' The image path is relative to wherever the HTML is shown; code 2 gives images\activity2.png.
    ''' </summary>
    Private Function pHTML_GetImage(ByVal _Activitat As Byte) As String
        Dim nComilla As String = Chr(34)
        Dim nPath As String = "images\activity" & _Activitat & ".png"
        Dim sText As String
        sText = "<img border=0 src=" & nComilla & nPath & nComilla & ">"
        Return sText
    End Function
    ''' <summary>
    ''' Same formatting as wf_GetVisualTime: 5430 s gives "01h30", and zero or negative gives
    ''' "00h00".
    ''' </summary>
    Private Function pGetVisualTime(ByVal nTotalOfSeconds As Double) As String
        If (nTotalOfSeconds <= 0) Then Return "00h00"
        Dim nHour, nMinut As Integer
        Dim nSeconds As Integer

        nSeconds = nTotalOfSeconds
        nHour = nSeconds \ 3600
        nSeconds = nSeconds - nHour * 3600
        nMinut = nSeconds \ 60
        Return String.Format("{0:00}h{1:00}", nHour, nMinut)
    End Function

#End Region

#Region " Constants "
    ''' <summary>
    ''' Margin around the circle and between the panels, in pixels.
    ''' </summary>
    Const ESPACIO_SEPARACION As Integer = 5

    ''' <summary>
    ''' Height of the totals box in pixels.
    ''' </summary>
    Const fHeightSumatoryHours As Integer = 45

    ''' <summary>
    ''' Width of the activity list panel in pixels.
    ''' </summary>
    Const ANCHO_DETALLE As Integer = 135
    Const fSub_CercleExt As Integer = 0
    Const fSub_CercleInt As Integer = 100
    Const fSub_Hour As Integer = 24
    Const fSub_Hour2 As Integer = 12
    Const fSub_Work As Integer = 40
    Const fSub_ActivityDriver As Integer = 60
    Const fSub_ActivityPause As Integer = 60
    Const fSub_ActivityDispone As Integer = 60
    Const fSub_ActivityWork As Integer = 60
    Const fSub_ActivityUnknown As Integer = 60
    Const fSub_Fault As Integer = 20
    Const fSub_Event As Integer = 22
    ''' <summary>
    ''' Seconds in a day, which is one full turn of the disc.
    ''' </summary>
    Const fTotalSeconds As Integer = 86400
    Const fMinimSize_VisibleGeneral As Integer = 160

    ''' <summary>
    ''' Minimum width for the head line (measured on the circle column) and for the full centre text
    ''' (measured on the whole area).
    ''' </summary>
    Const fMinimSize_VisibleCenterText As Integer = 280
    Const fMinimSize_VisibleHours4 As Integer = 180
    Const fMinimSize_VisibleHours As Integer = 200
    Const fMinimSize_VisibleQuarts As Integer = 200

#End Region

#Region " Colors "
    ''' <summary>
    ''' Public colours read at each Draw; set them before calling Draw for them to apply.
    ''' </summary>
    Public ColorBackground As Color = Color.White
    Public ColorBackgroundCercleExt As Color = Color.White
    Public ColorBackgroundCercleInt As Color = Color.LightCyan
    Public ColorBackgroundWorkZoneCardSlot1 As Color = Color.Gainsboro
    Public ColorBackgroundWorkZoneCardSlot2 As Color = Color.WhiteSmoke

    Public ColorHoursText As Color = Color.Black
    Public ColorHoursLines As Color = Color.Black
    Public ColorText As Color = Color.Blue

    Public ColorTextValues As Color = Color.Black

    Public ColorActivityDriver As Color = Color.LimeGreen
    Public ColorActivityPause As Color = Color.Tomato
    Public ColorActivityDispone As Color = Color.Blue
    Public ColorActivityWork As Color = Color.Yellow
    Public ColorActivityUnknown As Color = Color.Yellow


    Public ColorEvents As Color = Color.CornflowerBlue
    Public ColorFaults As Color = Color.Red

#End Region
    ''' <summary>
    ''' Bounding square of the disc, set by Draw; every ring, arc, tick and label position derives
    ''' from it.
    ''' </summary>
    Private m_DrawCercle As Rectangle
    Private m_DrawCercleCenterX As Integer = 0
    Private m_DrawCercleCenterY As Integer = 0

End Class
End Namespace
