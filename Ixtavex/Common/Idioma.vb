' Replaces the maker's library Ixtavex (Ixtavex.Common.Idioma) for this program, written from its callers.
Namespace Ixtavex.Common.Idioma

    ''' <summary>
    ''' Languages of the program. Each value is the culture identifier (LCID) of the language, so a value
    ''' converts to and from CultureInfo.LCID. The several names of one language are aliases of one value.
    ''' SinAsignar means no language chosen: the calling thread's UI culture is used.
    ''' </summary>
    Public Enum eLanguage As Integer
        SinAsignar = 0

        ' Spanish (Spain), es-ES.
        Castellano = 3082
        CastellanoSpain = Castellano
        CAS = Castellano
        ES = Castellano
        ES_ES = Castellano
        Spanish = Castellano
        spEs = Castellano

        ' Catalan, ca-ES.
        Catala = 1027
        Cataln = Catala
        CAT = Catala

        ' English, en-US.
        Ingls = 1033
    End Enum

    Public Class Languages

        ''' <summary>
        ''' The culture of a language; SinAsignar gives the calling thread's UI culture.
        ''' </summary>
        Private Shared Function GetCulture(ByVal _Language As eLanguage) As System.Globalization.CultureInfo
            If _Language = eLanguage.SinAsignar Then Return System.Threading.Thread.CurrentThread.CurrentUICulture
            Return System.Globalization.CultureInfo.GetCultureInfo(CInt(_Language))
        End Function

        ''' <summary>
        ''' Name of the day of the week in the given language, with a capital first letter ("Lunes",
        ''' "Dilluns", "Monday").
        ''' </summary>
        Public Shared Function GetStringDay(ByVal _Day As DayOfWeek, ByVal _Language As eLanguage) As String
            Dim oCulture As System.Globalization.CultureInfo = GetCulture(_Language)
            Dim sDay As String = oCulture.DateTimeFormat.GetDayName(_Day)
            If sDay.Length = 0 Then Return sDay
            Return oCulture.TextInfo.ToUpper(sDay.Chars(0)) & sDay.Substring(1)
        End Function

    End Class

End Namespace
