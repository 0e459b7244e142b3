' Turns a .NET value into SQL literal text using the connection's separators and date formats. The
' default Item property classifies the value with wf_GetTypeOfValue, then formats it by kind.
' Dates fill the tokens of the configured pattern and are wrapped in m_Char_DateSep. Numbers get a
' dot as decimal separator. Strings are wrapped in m_Char_AlfaSep, with embedded separators
' replaced by m_CharAlfaSubOther.
Partial Public Class Connection

    ''  ToString ==> Para que poner en String SQL

    Private Enum eTypeValueParam
        fNothing ' Tipo desconocido
        fString  ' Tipo alfamumerico
        fNumber  ' Tipo Número
        fDate    ' Tipo Fecha
    End Enum

    Default Friend ReadOnly Property Item(ByVal oValue As Object) As String
        Get
            Dim sTextValue As String
            Dim nAño As Integer
            Dim dFecha As DateTime
            Dim nHora As Integer, nMinutos As Integer, nSegundos As Integer

            ' wf_DisplayError always throws, so for Nothing or an unsupported type the empty
            ' string is never returned.
            Select Case wf_GetTypeOfValue(oValue)

                Case eTypeValueParam.fNothing
                    wf_DisplayError("Tipo no reconocido en valores", String.Empty)
                    sTextValue = String.Empty
                Case eTypeValueParam.fDate
                    dFecha = Convert.ToDateTime(oValue)
                    nHora = Convert.ToInt32(dFecha.Hour)
                    nMinutos = Convert.ToInt32(dFecha.Minute)
                    nSegundos = Convert.ToInt32(dFecha.Second)

                    ' Values at midnight use the short format, which normally has no time tokens.
                    ' Minutes use "nn", so they cannot clash with the month token "mm". Example: a
                    ' time of 14:07:09 fills hh, nn and ss with "14", "07" and "09".
                    If (nHora = 0 AndAlso nMinutos = 0 AndAlso nSegundos = 0) Then
                        sTextValue = m_Char_FormatDateShort
                    Else
                        sTextValue = Me.m_Char_FormatDateLarge
                        sTextValue = sTextValue.Replace("hh", Format(nHora, "00"))
                        sTextValue = sTextValue.Replace("nn", Format(nMinutos, "00"))
                        sTextValue = sTextValue.Replace("ss", Format(nSegundos, "00"))
                    End If

                    nAño = Convert.ToInt32(dFecha.Year)
                    ' A four-digit token is preferred; with only "yy" present, the year is
                    ' formatted with the "00" pattern.
                    If sTextValue.IndexOf("yyyy") >= 0 Then
                        nAño = Convert.ToInt32(dFecha.Year)
                        sTextValue = sTextValue.Replace("yyyy", Format(nAño, "0000"))
                    Else
                        sTextValue = sTextValue.Replace("yy", Format(nAño, "00"))
                    End If

                    nAño = Convert.ToInt32(dFecha.Month)
                    sTextValue = sTextValue.Replace("mm", Format(nAño, "00"))

                    nAño = Convert.ToInt32(dFecha.Day)
                    sTextValue = sTextValue.Replace("dd", Format(nAño, "00"))

                    sTextValue = m_Char_DateSep & sTextValue & m_Char_DateSep
                Case eTypeValueParam.fNumber
                    ' ToString follows the current culture, so 3.5 under a comma-decimal culture
                    ' gives "3,5" and is turned into "3.5".
                    sTextValue = oValue.ToString
                    sTextValue = sTextValue.Replace(",", ".")
                Case Else 'eTypeValueParam.fString
                    sTextValue = oValue.ToString
                    ' Example with separator "'": O'Brien becomes 'O''Brien'.
                    sTextValue = sTextValue.Replace(m_Char_AlfaSep, m_CharAlfaSubOther)
                    sTextValue = m_Char_AlfaSep & sTextValue & m_Char_AlfaSep
            End Select

            Return sTextValue

        End Get

    End Property

    ''
    ''  --- AUXILIAR
    ''

    Private Function wf_GetTypeOfValue(ByVal oValue As Object) As eTypeValueParam

        ' Only Nothing, DateTime, String and the listed numeric types are recognised. Others, such
        ' as Boolean, Int16 or DBNull, fall through to fNothing.
        If oValue Is Nothing Then Return eTypeValueParam.fNothing
        If TypeOf oValue Is DateTime Then Return eTypeValueParam.fDate

        If TypeOf oValue Is DateTime Then Return eTypeValueParam.fDate
        If TypeOf oValue Is String Then Return eTypeValueParam.fString
        If TypeOf oValue Is Int32 Then Return eTypeValueParam.fNumber
        If TypeOf oValue Is Single Then Return eTypeValueParam.fNumber
        If TypeOf oValue Is Double Then Return eTypeValueParam.fNumber
        If TypeOf oValue Is Decimal Then Return eTypeValueParam.fNumber
        If TypeOf oValue Is Byte Then Return eTypeValueParam.fNumber
        If TypeOf oValue Is Int64 Then Return eTypeValueParam.fNumber

        Return eTypeValueParam.fNothing

    End Function

End Class
