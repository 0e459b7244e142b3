''' <summary>
''' A colour as hue, saturation and luminance (0 to 1), so it can be made lighter or paler.
''' Values past the range are kept at its ends.
''' </summary>
Public Class TrueColor

    Private m_Hue As Double
    Private m_Saturation As Double
    Private m_Luminance As Double
    Private m_Alpha As Integer

    Public Sub New(ByVal _color As Color)
        m_Alpha = _color.A
        ' GetHue gives degrees from 0 to 360, scaled here to the 0–1 turns HueToRgb expects.
        ' GetBrightness is the HSL lightness, which pairs with GetSaturation.
        m_Hue = _color.GetHue() / 360.0
        m_Saturation = _color.GetSaturation()
        m_Luminance = _color.GetBrightness()
    End Sub

    Public Property Saturation() As Double
        Get
            Return m_Saturation
        End Get
        Set(ByVal value As Double)
            m_Saturation = Math.Max(0, Math.Min(1, value))
        End Set
    End Property

    Public Property Luminance() As Double
        Get
            Return m_Luminance
        End Get
        Set(ByVal value As Double)
            m_Luminance = Math.Max(0, Math.Min(1, value))
        End Set
    End Property

    Public ReadOnly Property Color() As Color
        Get
            Dim r, g, b As Double
            If m_Saturation = 0 Then
                r = m_Luminance : g = m_Luminance : b = m_Luminance
            Else
                ' Example: pure red gives hue 0, saturation 1 and luminance 0.5. So q = 0.5 + 1 −
                ' 0.5 = 1 and p = 0, and HueToRgb returns 1, 0 and 0, giving (255, 0, 0).
                Dim q As Double = If(m_Luminance < 0.5, m_Luminance * (1 + m_Saturation), m_Luminance + m_Saturation - m_Luminance * m_Saturation)
                Dim p As Double = 2 * m_Luminance - q
                r = HueToRgb(p, q, m_Hue + 1 / 3)
                g = HueToRgb(p, q, m_Hue)
                b = HueToRgb(p, q, m_Hue - 1 / 3)
            End If
            Return Drawing.Color.FromArgb(m_Alpha, CInt(r * 255), CInt(g * 255), CInt(b * 255))
        End Get
    End Property

    Private Shared Function HueToRgb(ByVal p As Double, ByVal q As Double, ByVal t As Double) As Double
        ' The hue plus or minus 1/3 lies between −1/3 and 4/3, so a single wrap is enough to bring
        ' t into 0 to 1.
        If t < 0 Then t += 1
        If t > 1 Then t -= 1
        If t < 1 / 6 Then Return p + (q - p) * 6 * t
        If t < 1 / 2 Then Return q
        If t < 2 / 3 Then Return p + (q - p) * (2 / 3 - t) * 6
        Return p
    End Function

End Class
