' Holds the settings for acquiring images and moves them to and from one XML element named
' Acquire. SaveXML builds that element on the caller's document and returns it without attaching
' it, so the caller must append it. LoadXML reads the same attributes back into the public fields.
' Option Compare Text makes the string comparisons in this file ignore case.
Option Compare Text

Imports System.Xml

Namespace AnalogDisk.Config
    ''' <summary>
    ''' Fields start at the defaults below. An attribute missing from a loaded element leaves its
    ''' field at the value it already held.
    ''' </summary>
    Public Class AcquireImageClass
        Public WIA As Boolean = True
        Public SelectedScannerDeviceID As String = String.Empty
        Public AutoFeed As Boolean = False
        Public ColorType As Obrator.Scanner.eColorType = Obrator.Scanner.eColorType.Gray
        Public Resolution As Integer = 100
        Public Brightness As Integer = 0
        Public Contrast As Integer = 0

        Private Const XML_GENERAL As String = "Acquire"

        Friend Sub New()

        End Sub

        ''' <summary>
        ''' Each field is written as an attribute holding its ToString text, so booleans become True
        ''' or False and ColorType becomes its member name. LoadXML reads exactly these forms back.
        ''' </summary>
        Friend Function SaveXML(ByVal _DocXML As XmlDocument) As XmlElement

            Dim oXmlElement As XmlElement
            Dim oXMLAttribute As XmlAttribute

            oXmlElement = _DocXML.CreateElement(XML_GENERAL)

            'WIA
            oXMLAttribute = _DocXML.CreateAttribute("WIA")
            oXMLAttribute.Value = WIA.ToString()
            oXmlElement.Attributes.Append(oXMLAttribute)

            'SelectedScannerDeviceID
            oXMLAttribute = _DocXML.CreateAttribute("SelectedScannerDeviceID")
            oXMLAttribute.Value = SelectedScannerDeviceID
            oXmlElement.Attributes.Append(oXMLAttribute)

            'AutoFeed
            oXMLAttribute = _DocXML.CreateAttribute("AutoFeed")
            oXMLAttribute.Value = AutoFeed.ToString
            oXmlElement.Attributes.Append(oXMLAttribute)

            'ColorType
            oXMLAttribute = _DocXML.CreateAttribute("ColorType")
            oXMLAttribute.Value = ColorType.ToString()
            oXmlElement.Attributes.Append(oXMLAttribute)

            'Resolution
            oXMLAttribute = _DocXML.CreateAttribute("Resolution")
            oXMLAttribute.Value = Resolution.ToString
            oXmlElement.Attributes.Append(oXMLAttribute)

            'Brightness
            oXMLAttribute = _DocXML.CreateAttribute("Brightness")
            oXMLAttribute.Value = Brightness.ToString
            oXmlElement.Attributes.Append(oXMLAttribute)

            'Contrast
            oXMLAttribute = _DocXML.CreateAttribute("Contrast")
            oXMLAttribute.Value = Contrast.ToString
            oXmlElement.Attributes.Append(oXMLAttribute)

            Return oXmlElement

        End Function

        ''' <summary>
        ''' Does nothing unless the node is named Acquire, in any letter case, and skips attributes
        ''' with other names. Values are converted without checks. A boolean text that CBool cannot
        ''' parse, or a non-numeric Resolution, Brightness or Contrast, raises an
        ''' InvalidCastException partway through, and attributes read before it stay applied.
        ''' </summary>
        Friend Sub LoadXML(ByVal _Node As XmlNode)

            Dim oTipoColorString As String


            If _Node.Name.ToLower() <> XML_GENERAL.ToLower() Then
                Exit Sub
            End If

            Dim oChildNode As XmlAttribute

            For Each oChildNode In _Node.Attributes

                Select Case oChildNode.Name.ToLower
                    Case "wia"
                        WIA = CBool(CType(oChildNode, XmlAttribute).Value)

                    Case "selectedscannerdeviceid"
                        SelectedScannerDeviceID = CType(oChildNode, XmlAttribute).Value


                    Case "autofeed"
                        AutoFeed = CBool(CType(oChildNode, XmlAttribute).Value)

                    Case "colortype"
                        ' Only the texts bw and colorrgb are recognised, ignoring case. Any other
                        ' value, including an empty one, falls back to Gray.
                        oTipoColorString = CType(oChildNode, XmlAttribute).Value.ToString.ToLower
                        If oTipoColorString = "bw" Then
                            ColorType = Obrator.Scanner.eColorType.BW
                        ElseIf oTipoColorString = "colorrgb" Then
                            ColorType = Obrator.Scanner.eColorType.ColorRGB
                        Else
                            ColorType = Obrator.Scanner.eColorType.Gray
                        End If

                    Case "resolution"
                        Resolution = CType(oChildNode, XmlAttribute).Value

                    Case "brightness"
                        Brightness = CType(oChildNode, XmlAttribute).Value

                    Case "contrast"
                        Contrast = CType(oChildNode, XmlAttribute).Value


                End Select

            Next

        End Sub

    End Class
End Namespace
