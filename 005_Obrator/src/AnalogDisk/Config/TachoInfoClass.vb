' Holds a fixed set of numeric tuning values with built-in defaults and writes them as attributes
' on a single TachoInfo element for Manager's configuration file.
Option Compare Text

Namespace AnalogDisk.Config
Public Class TachoInfoClass

#Region "Constants"
    Private Const XML_GENERAL As String = "TachoInfo"
#End Region

#Region "Public Attributes"
    ''' <summary>
    ''' Declared as Byte, so the value stays within 0 to 255 and is written as a plain integer.
    ''' </summary>
    Public Threshold As Byte = 180
    Public TotalSizeRadio As Double = 61.5
    Public Horari1 As Double = 0.7
    Public Horari2 As Double = 3
    Public SizeLineDrive As Double = 1.7
    Public SizeLineOthers As Double = 0.8
    Public WorkLine As Double = 31
    Public WorkLineInf As Double = 2.8
    Public WorkLineSup As Double = 0.8
    Public DriveIsoStart As Double = 34
    Public DriveIsoEnd As Double = 39
#End Region

#Region "Constructors"
    Friend Sub New()
    End Sub

#End Region

#Region "XML"

    ''' <summary>
    ''' Each attribute is named after its field. Double values go through ToString with the current
    ''' culture, so the decimal separator written to the file depends on the machine's regional
    ''' settings.
    ''' </summary>
    Friend Function SaveXML(ByVal _DocXML As System.Xml.XmlDocument) As System.Xml.XmlElement
        Dim l_NodeEle As System.Xml.XmlElement = _DocXML.CreateElement(XML_GENERAL)
        Dim l_Attr As System.Xml.XmlAttribute

        l_Attr = _DocXML.CreateAttribute("Threshold")
        l_Attr.Value = Threshold.ToString()
        l_NodeEle.Attributes.Append(l_Attr)
        l_Attr = _DocXML.CreateAttribute("TotalSizeRadio")
        l_Attr.Value = TotalSizeRadio.ToString()
        l_NodeEle.Attributes.Append(l_Attr)
        l_Attr = _DocXML.CreateAttribute("Horari1")
        l_Attr.Value = Horari1.ToString()
        l_NodeEle.Attributes.Append(l_Attr)
        l_Attr = _DocXML.CreateAttribute("Horari2")
        l_Attr.Value = Horari2.ToString()
        l_NodeEle.Attributes.Append(l_Attr)
        l_Attr = _DocXML.CreateAttribute("SizeLineDrive")
        l_Attr.Value = SizeLineDrive.ToString()
        l_NodeEle.Attributes.Append(l_Attr)
        l_Attr = _DocXML.CreateAttribute("SizeLineOthers")
        l_Attr.Value = SizeLineOthers.ToString()
        l_NodeEle.Attributes.Append(l_Attr)
        l_Attr = _DocXML.CreateAttribute("WorkLine")
        l_Attr.Value = WorkLine.ToString()
        l_NodeEle.Attributes.Append(l_Attr)
        l_Attr = _DocXML.CreateAttribute("WorkLineInf")
        l_Attr.Value = WorkLineInf.ToString()
        l_NodeEle.Attributes.Append(l_Attr)
        l_Attr = _DocXML.CreateAttribute("WorkLineSup")
        l_Attr.Value = WorkLineSup.ToString()
        l_NodeEle.Attributes.Append(l_Attr)

        Return l_NodeEle
    End Function
    Friend Sub LoadXML(ByVal _Node As System.Xml.XmlNode)
        ' Returns on any element other than TachoInfo, so Manager can offer every child of the
        ' root here. Option Compare Text already makes this string comparison case-insensitive.
        If Not _Node.Name.ToLower() = XML_GENERAL.ToLower() Then Return

    End Sub

#End Region

End Class
End Namespace
