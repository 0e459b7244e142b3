' Owns the program's AnalogDisk configuration: a single shared instance holds four section objects
' and reads or writes them together as one XML file in the application's base directory. DoLoad
' must run first, because it creates the sections with defaults and lets each one pick its own
' element out of the file. DoSave then serializes all sections under a root element and rewrites
' the file only when the content differs.
Option Compare Text

Imports System.Drawing

Namespace AnalogDisk
Public Class Manager

#Region "Attributes"

    Private m_App As Obrator.AnalogDisk.Config.AppClass = Nothing
    Private m_TachoInfo As Obrator.AnalogDisk.Config.TachoInfoClass = Nothing
    Private m_AcquireImage As Obrator.AnalogDisk.Config.AcquireImageClass = Nothing
    Private m_DividerImage As Obrator.AnalogDisk.Config.DividerCutImageClass = Nothing

    ' The configuration that ships beside the program.
    Private m_PathFileName As String = System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "AnalogDisk.xml")
#End Region

#Region "Constants"
    Private Const fXml_Version As String = "version=""1.0"""
    Private Const fXml_Root As String = "root"
#End Region

#Region "Singleton"

    ''' <summary>
    ''' Created lazily on first access to Current. The private constructor leaves every section
    ''' Nothing until DoLoad runs, so DoSave before DoLoad fails on a null section.
    ''' </summary>
    Private Shared m_Current As Manager = Nothing

    Private Sub New()
    End Sub
    Public Shared ReadOnly Property Current() As Manager
        Get
            If (m_Current Is Nothing) Then
                m_Current = New Manager()
            End If
            Return m_Current
        End Get
    End Property


#End Region

#Region "Public Properties"

    Public ReadOnly Property App() As Obrator.AnalogDisk.Config.AppClass
        Get
            Return m_App
        End Get
    End Property

    Public ReadOnly Property TachoInfo() As Obrator.AnalogDisk.Config.TachoInfoClass
        Get
            Return m_TachoInfo
        End Get
    End Property
    Public ReadOnly Property AcquireImage() As Obrator.AnalogDisk.Config.AcquireImageClass
        Get
            Return m_AcquireImage
        End Get
    End Property

    Public ReadOnly Property DividerImage() As Obrator.AnalogDisk.Config.DividerCutImageClass
        Get
            Return m_DividerImage
        End Get
    End Property
#End Region

#Region "Public Methods"

    Public Sub DoSave()
        If m_PathFileName.Length = 0 Then
            Exit Sub
        End If
        Dim l_DocXML As System.Xml.XmlDocument = pCreateDocXML()
        If System.IO.File.Exists(m_PathFileName) Then
            Dim l_XmlActual As New System.Xml.XmlDocument
            l_XmlActual.Load(m_PathFileName)
            ' Compares the whole serialized markup ordinally. An unchanged configuration leaves
            ' the file alone, while any difference in values, attribute order or section order
            ' causes a rewrite. If the existing file is not well-formed XML, Load throws and
            ' nothing is written.
            If String.CompareOrdinal(l_DocXML.InnerXml, l_XmlActual.InnerXml) <> 0 Then
                System.IO.File.Delete(m_PathFileName)
                l_DocXML.Save(m_PathFileName)
            End If
        Else
            l_DocXML.Save(m_PathFileName)
        End If

    End Sub

#End Region

#Region "Private Methods"
    ''' <summary>
    ''' Sections are appended under root in a fixed order. Each section's SaveXML builds its element
    ''' in this same document, which AppendChild requires.
    ''' </summary>
    Private Function pCreateDocXML() As System.Xml.XmlDocument
        Dim l_DocXml As System.Xml.XmlDocument
        Dim l_PI As System.Xml.XmlProcessingInstruction
        Dim l_RootEle As System.Xml.XmlElement

        l_DocXml = New System.Xml.XmlDocument
        l_PI = l_DocXml.CreateProcessingInstruction("xml", fXml_Version)
        l_DocXml.AppendChild(l_PI)

        l_RootEle = l_DocXml.CreateElement(fXml_Root)
        l_DocXml.AppendChild(l_RootEle)

        ' Afegim els atributs
        l_RootEle.AppendChild(m_AcquireImage.SaveXML(l_DocXml))
        l_RootEle.AppendChild(m_TachoInfo.SaveXML(l_DocXml))
        l_RootEle.AppendChild(m_DividerImage.SaveXML(l_DocXml))
        l_RootEle.AppendChild(m_App.SaveXML(l_DocXml))
        Return l_DocXml

    End Function

    Public Sub DoLoad()
        ' Fresh section objects replace any earlier ones, so references taken from the properties
        ' before a reload no longer reflect the manager's state. When the file is missing, these
        ' defaults are kept.
        m_App = New Obrator.AnalogDisk.Config.AppClass
        m_TachoInfo = New Obrator.AnalogDisk.Config.TachoInfoClass
        m_AcquireImage = New Obrator.AnalogDisk.Config.AcquireImageClass
        m_DividerImage = New Obrator.AnalogDisk.Config.DividerCutImageClass
        If m_PathFileName.Length > 0 AndAlso System.IO.File.Exists(m_PathFileName) Then
            pLoadDadesXML()
        End If
    End Sub

    Private Sub pLoadDadesXML()
        Dim l_DocXML As New System.Xml.XmlDocument()
        l_DocXML.Load(m_PathFileName)

        ' XPath element names are case-sensitive, so only a root element named exactly root yields
        ' nodes. Each child is offered to all four sections, each section acts only on its own
        ' element name, and sections absent from the file keep their defaults.
        Dim l_Nodes As System.Xml.XmlNodeList = l_DocXML.SelectNodes(fXml_Root & "/*")
        For Each l_Node As System.Xml.XmlNode In l_Nodes
            m_AcquireImage.LoadXML(l_Node)
            m_TachoInfo.LoadXML(l_Node)
            m_DividerImage.LoadXML(l_Node)
            m_App.LoadXML(l_Node)
        Next
    End Sub

#End Region

End Class
End Namespace
