' Keeps an ordered list of divider rectangles that starts with two defaults and can be written to
' or rebuilt from XML. Manager calls SaveXML to emit a DividerCutImages element with one Divider
' child per rectangle, and LoadXML to rebuild the list from such an element. Callers read and
' replace entries through the default indexer, or rebuild the list with ClearItems and AddItem.
Option Compare Text

Namespace AnalogDisk.Config
Public Class DividerCutImageClass

#Region "Constants"
    Private Const XML_GENERAL As String = "DividerCutImages"
    Private Const XML_DIVIDER As String = "Divider"
#End Region

#Region "Internal Attributes"

    ''' <summary>
    ''' Indexer positions and the order of the Divider elements written by SaveXML both follow this
    ''' list's order.
    ''' </summary>
    Private m_Items As List(Of Rectangle)

#End Region

#Region "Constructors"

    Friend Sub New()
        m_Items = New List(Of Rectangle)

        ' Valors per defecte
        Dim w, h As Integer
        Dim y As Integer
        y = 0
        w = 150
        h = 150
        ' Two default 150 by 150 squares are stacked vertically with a 25 gap: the first at (0,0),
        ' the second at y = 0 + 150 + 25 = 175.
        For i As Integer = 0 To 1
            m_Items.Add(New Rectangle(0, y, w, h))
            y = y + h + 25
        Next
    End Sub

#End Region

#Region "Internal Methods"

    Friend Sub ClearItems()
        m_Items = New List(Of Rectangle)
    End Sub
    Friend Sub AddItem(ByVal _Rect As Rectangle)
        m_Items.Add(_Rect)
    End Sub


#End Region

#Region "Public Properties"

    Public ReadOnly Property NumberOfImages() As Integer
        Get
            Return m_Items.Count
        End Get
    End Property

    ''' <summary>
    ''' Rectangle is a structure, so the getter returns a copy. Changing that copy's fields leaves
    ''' the list unchanged, and the whole value must be assigned back through the setter.
    ''' </summary>
    Default Public Property Item(ByVal _Index As Integer) As Rectangle
        Get
            Return m_Items.Item(_Index)
        End Get
        Set(ByVal value As Rectangle)
            m_Items.Item(_Index) = value
        End Set
    End Property

#End Region

#Region "XML"

    Friend Function SaveXML(ByVal _DocXML As System.Xml.XmlDocument) As System.Xml.XmlElement
        Dim l_NodeEle As System.Xml.XmlElement = _DocXML.CreateElement(XML_GENERAL)
        Dim l_node As System.Xml.XmlElement
        Dim l_attr As System.Xml.XmlAttribute

        For i As Integer = 0 To m_Items.Count - 1
            l_node = _DocXML.CreateElement(XML_DIVIDER)
            l_attr = _DocXML.CreateAttribute("x")
            l_attr.Value = m_Items(i).X.ToString()
            l_node.Attributes.Append(l_attr)
            l_attr = _DocXML.CreateAttribute("y")
            l_attr.Value = m_Items(i).Y.ToString()
            l_node.Attributes.Append(l_attr)
            l_attr = _DocXML.CreateAttribute("Width")
            l_attr.Value = m_Items(i).Width.ToString()
            l_node.Attributes.Append(l_attr)
            l_attr = _DocXML.CreateAttribute("Height")
            l_attr.Value = m_Items(i).Height.ToString()
            l_node.Attributes.Append(l_attr)
            l_NodeEle.AppendChild(l_node)
        Next


        Return l_NodeEle
    End Function
    Friend Sub LoadXML(ByVal _Node As System.Xml.XmlNode)
        ' Any other element leaves the current list untouched, so Manager can offer every section
        ' node here. A matching element replaces the list, so one with no children leaves zero
        ' images.
        If Not _Node.Name.ToLower() = XML_GENERAL.ToLower() Then Exit Sub
        m_Items = New List(Of Rectangle)
        For Each l_Node As System.Xml.XmlNode In _Node.SelectNodes("*")
            Dim x As Integer = 0
            Dim y As Integer = 0
            Dim width As Integer = 0
            Dim height As Integer = 0
            If l_Node.Name.ToLower() = XML_DIVIDER.ToLower() Then
                For Each l_Attr As System.Xml.XmlAttribute In l_Node.Attributes
                    Select Case l_Attr.Name.ToLower()
                        Case "x"
                            ' CType throws on non-numeric text, which stops the load partway with
                            ' the list holding only the rectangles added so far.
                            x = CType(l_Attr.Value, Integer)
                        Case "y"
                            y = CType(l_Attr.Value, Integer)
                        Case "width"
                            width = CType(l_Attr.Value, Integer)
                        Case "height"
                            height = CType(l_Attr.Value, Integer)
                    End Select
                Next
            End If
            ' Clamping runs for every child, so a child not named Divider still adds a 10 by 10
            ' rectangle at the origin. For example, width -5 becomes 10 and x -3 becomes 0.
            If x < 0 Then x = 0
            If y < 0 Then y = 0
            If width < 10 Then width = 10
            If height < 10 Then height = 10

            m_Items.Add(New Rectangle(x, y, width, height))
        Next
    End Sub

#End Region

End Class
End Namespace
