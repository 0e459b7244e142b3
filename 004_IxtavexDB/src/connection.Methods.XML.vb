' Loads connection settings from the attributes of an XML element and writes them back as a
' "Connection" element. The constructor passes each attribute to wf_AssignXML, which matches names
' case-insensitively. It then derives provider details from the connection type. ToXML rebuilds an
' element from the current fields, and every attribute name it writes is one that wf_AssignXML
' accepts when read back.
Imports System.Xml

Partial Public Class Connection

    ''      *** XML ***

    Friend Sub New(ByVal oElement As XmlElement)
        ' Attributes are applied in document order. Afterwards, wf_SetValuesConnection overwrites
        ' character settings read here for every type it handles.
        Dim oAttrib As XmlAttribute

        For Each oAttrib In oElement.Attributes
            wf_AssignXML(oAttrib)
        Next

        If m_ConnectionType <> eConnectionType.None Then
            wf_SetValuesConnection()
            ' Sets the "$PWD$" marker, which pGetPasswordInternal resolves by user id when the
            ' connection string is built. This only happens when a type was given.
            m_UserPassword = "$PWD$"
        End If
    End Sub

    ''' <summary>
    ''' Unknown attribute names are ignored. Enum.Parse is case-sensitive and throws on a name not
    ''' in eConnectionType, and the numeric and boolean conversions throw on unparsable text, so one
    ''' bad attribute aborts construction.
    ''' </summary>
    Private Sub wf_AssignXML(ByVal oAttribute As XmlAttribute)
        Dim sName As String
        Dim oType As Type

        sName = oAttribute.Name.ToUpper

        Select Case sName
            Case "ID"
                m_NameId = oAttribute.Value
            Case "SERVERNAME"
                m_ServerName = oAttribute.Value
            Case "DATABASENAME"
                m_DataBaseName = oAttribute.Value
            Case "CONNECTIONTYPE"
                oType = GetType(eConnectionType)
                m_ConnectionType = CType(System.Enum.Parse(oType, oAttribute.Value), eConnectionType)
            Case "USERID"
                m_UserId = oAttribute.Value
            Case "PORTNUMBER"
                m_PortNumber = Convert.ToInt32(oAttribute.Value)
            Case "USEPARAMETERS", "USERPARAMETERS"
                m_UseParameters = CBool(oAttribute.Value)
            Case "ALWAYSOPEN"
                m_AlwaysOpen = CBool(oAttribute.Value)
            Case "CONNECTIONSTRING"
                m_ConnectionString = oAttribute.Value
            Case "SECURITYSSPI"
                m_SecuritySSPI = Convert.ToBoolean(oAttribute.Value)
            Case "MULTIPLEACTIVERESULTSETS"
                m_MultipleActiveResultSets = Convert.ToBoolean(oAttribute.Value)
            Case "CHARALFASEP"
                ' The character settings are trimmed, so a value made only of spaces becomes
                ' empty.
                m_Char_AlfaSep = oAttribute.Value.Trim
            Case "CHARDATESEP"
                m_Char_DateSep = oAttribute.Value.Trim
            Case "FORMATDATELARGE"
                m_Char_FormatDateLarge = oAttribute.Value.Trim
            Case "CHARLIKE"
                m_Char_Like = oAttribute.Value.Trim
            Case "CHARPARAMETERS"
                m_Char_Parameters = oAttribute.Value.Trim
        End Select
    End Sub

    ''' <summary>
    ''' Creates the element in the parent's document but does not append it; the caller attaches the
    ''' returned element. Neither password field is written.
    ''' </summary>
    Friend Function ToXML(ByVal oElementParent As XmlElement) As XmlElement
        Dim oDocXML As XmlDocument = oElementParent.OwnerDocument

        Dim oElement As XmlElement = oDocXML.CreateElement("Connection")

        oElement.Attributes.Append(wf_SaveXML(oDocXML, "Id", m_NameId))
        oElement.Attributes.Append(wf_SaveXML(oDocXML, "Servername", m_ServerName))
        oElement.Attributes.Append(wf_SaveXML(oDocXML, "DataBaseName", m_DataBaseName))
        oElement.Attributes.Append(wf_SaveXML(oDocXML, "ConnectionType", m_ConnectionType.ToString))
        oElement.Attributes.Append(wf_SaveXML(oDocXML, "UserId", m_UserId))

        ' The port is written only when positive, so a zero port reads back as the field's default
        ' of 0.
        If m_PortNumber > 0 Then oElement.Attributes.Append(wf_SaveXML(oDocXML, "Portnumber", m_PortNumber.ToString))

        oElement.Attributes.Append(wf_SaveXML(oDocXML, "UserParameters", m_UseParameters.ToString))
        oElement.Attributes.Append(wf_SaveXML(oDocXML, "AlwaysOpen", m_AlwaysOpen.ToString))
        oElement.Attributes.Append(wf_SaveXML(oDocXML, "ConnectionString", m_ConnectionString))
        oElement.Attributes.Append(wf_SaveXML(oDocXML, "SecuritySSPI", m_SecuritySSPI.ToString))
        oElement.Attributes.Append(wf_SaveXML(oDocXML, "MultipleActiveResultSets", m_MultipleActiveResultSets.ToString))
        oElement.Attributes.Append(wf_SaveXML(oDocXML, "CharAlfaSep", m_Char_AlfaSep))
        oElement.Attributes.Append(wf_SaveXML(oDocXML, "CharDateSep", m_Char_DateSep))
        oElement.Attributes.Append(wf_SaveXML(oDocXML, "CharLike", m_Char_Like))
        oElement.Attributes.Append(wf_SaveXML(oDocXML, "CharParameters", m_Char_Parameters))
        oElement.Attributes.Append(wf_SaveXML(oDocXML, "FormatDateLarge", m_Char_FormatDateLarge))

        Return oElement
    End Function

    Private Function wf_SaveXML(ByVal oDocXML As XmlDocument, ByVal sName As String, ByVal sValue As String) As XmlAttribute
        Dim oAtrib As XmlAttribute = oDocXML.CreateAttribute(sName)
        oAtrib.Value = sValue
        Return oAtrib
    End Function

End Class
