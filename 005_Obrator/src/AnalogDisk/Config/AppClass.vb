' Keeps two folder paths for incoming images and persists them as attributes of an XML element
' named App. The defaults come from the application settings with a backslash added. LoadXML may
' replace them and then makes each non-empty path end in a backslash. PathInboxAcquire picks which
' of the two is used for acquisition.
Option Compare Text

Imports System.Xml

Namespace AnalogDisk.Config
    Public Class AppClass

        Public PathInboxDivider As String = My.Settings.PathIMGTemp & "\"
        Public PathInboxDefinitive As String = My.Settings.PathIMGDef & "\"

        Private Const XML_GENERAL As String = "App"

        Friend Sub New()

        End Sub

        Friend Function SaveXML(ByVal _DocXML As XmlDocument) As XmlElement

            Dim oXmlElement As XmlElement
            Dim oXMLAttribute As XmlAttribute

            oXmlElement = _DocXML.CreateElement(XML_GENERAL)

            'PathInboxDivider
            oXMLAttribute = _DocXML.CreateAttribute("PathInboxDivider")
            oXMLAttribute.Value = PathInboxDivider.ToString()
            oXmlElement.Attributes.Append(oXMLAttribute)

            'PathInboxDefinitive
            oXMLAttribute = _DocXML.CreateAttribute("PathInboxDefinitive")
            oXMLAttribute.Value = PathInboxDefinitive.ToString()
            oXmlElement.Attributes.Append(oXMLAttribute)


            Return oXmlElement

        End Function

        ''' <summary>
        ''' Attributes are matched by name ignoring case, and unknown ones are skipped. A missing
        ''' attribute keeps the current value, while an empty one leaves the path empty.
        ''' </summary>
        Friend Sub LoadXML(ByVal _Node As XmlNode)

            If _Node.Name.ToLower() <> XML_GENERAL.ToLower() Then
                Exit Sub
            End If

            Dim oChildNode As XmlAttribute

            For Each oChildNode In _Node.Attributes

                Select Case oChildNode.Name.ToLower

                    Case "pathinboxdivider"
                        PathInboxDivider = CType(oChildNode, XmlAttribute).Value


                    Case "pathinboxdefinitive"
                        PathInboxDefinitive = CType(oChildNode, XmlAttribute).Value

                End Select

            Next


            ' Normalising after the loop lets callers append a file name directly, e.g. C:\Img
            ' becomes C:\Img\. An empty path stays empty so PathInboxAcquire can still tell it is
            ' unset.
            If PathInboxDivider.Length > 0 Then
                If Not PathInboxDivider.EndsWith("\") Then
                    PathInboxDivider &= "\"
                End If
            End If

            If PathInboxDefinitive.Length > 0 Then
                If Not PathInboxDefinitive.EndsWith("\") Then
                    PathInboxDefinitive &= "\"
                End If
            End If
        End Sub


        ''' <summary>
        ''' Returns the divider path when it has any text and otherwise the definitive path.
        ''' </summary>
        Public ReadOnly Property PathInboxAcquire() As String
            Get
                If PathInboxDivider.Length > 0 Then
                    Return PathInboxDivider
                Else
                    Return PathInboxDefinitive
                End If
            End Get
        End Property
    End Class
End Namespace
