' Supplies the fixed set of eight cultures the program offers, built once on the first request.
Option Compare Text
Option Explicit On
Option Strict On

Public Class Idioma

    Private Shared m_idiomes As List(Of Globalization.CultureInfo) = Nothing

    ''' <summary>
    ''' On the first call it builds and caches the list; each later call returns the same List
    ''' instance, so changes made by one caller are seen by all.
    ''' </summary>
    Public Shared Function GetDisponibles() As List(Of Globalization.CultureInfo)
        If m_idiomes Is Nothing Then
            m_idiomes = New List(Of Globalization.CultureInfo)
            m_idiomes.Add(New System.Globalization.CultureInfo("es-es"))
            m_idiomes.Add(New System.Globalization.CultureInfo("ca-es"))
            m_idiomes.Add(New System.Globalization.CultureInfo("eu-es"))
            m_idiomes.Add(New System.Globalization.CultureInfo("en-gb"))
            m_idiomes.Add(New System.Globalization.CultureInfo("fr-fr"))
            m_idiomes.Add(New System.Globalization.CultureInfo("pt-pt"))
            m_idiomes.Add(New System.Globalization.CultureInfo("de-de"))
            m_idiomes.Add(New System.Globalization.CultureInfo("gl-es"))
        End If
        Return m_idiomes
    End Function

End Class
