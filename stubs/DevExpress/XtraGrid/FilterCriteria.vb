' Replaces DevExpress for this program: reads a view's ActiveFilterString ("[Field] op value"
' joined by AND / OR) and tests rows against it.
Imports System.Globalization
Imports System.Text.RegularExpressions

Namespace DevExpress.XtraGrid.Views.Base

    Friend Class FilterCriteria
        Private Class Term
            Public Field As String
            Public Op As String
            Public Value As Object
        End Class

        ' Terms of each OR alternative; a row passes when every term of some alternative holds.
        Private ReadOnly _alternatives As New List(Of List(Of Term))

        Private Shared ReadOnly TermRx As New Regex("^\s*\[(?<f>[^\]]+)\]\s*(?<op><>|<=|>=|=|<|>|!=)\s*(?<v>'(?:[^']|'')*'|#[^#]*#|[^\s)]+)\s*", RegexOptions.Compiled)

        ''' <summary>
        ''' Parse takes only "[Field] op value" terms joined by And and Or, with the brackets around
        ''' each term stripped rather than nested; unlike DevExpress, whose criteria language also
        ''' has Not, Like, In, Between, functions and grouped sub-expressions, any such filter here
        ''' throws FormatException.
        ''' </summary>
        Public Shared Function Parse(text As String) As FilterCriteria
            If String.IsNullOrWhiteSpace(text) Then Return Nothing
            Dim fc As New FilterCriteria
            For Each alt In Regex.Split(text, "\s+or\s+", RegexOptions.IgnoreCase)
                Dim terms As New List(Of Term)
                For Each part In Regex.Split(alt, "\s+and\s+", RegexOptions.IgnoreCase)
                    Dim p = part.Trim().TrimStart("("c).TrimEnd(")"c)
                    Dim m = TermRx.Match(p)
                    If Not m.Success Then Throw New FormatException("Filter not understood: " & part)
                    terms.Add(New Term With {.Field = m.Groups("f").Value, .Op = m.Groups("op").Value, .Value = ParseValue(m.Groups("v").Value)})
                Next
                fc._alternatives.Add(terms)
            Next
            Return fc
        End Function

        Private Shared Function ParseValue(s As String) As Object
            If s.StartsWith("'") Then Return s.Substring(1, s.Length - 2).Replace("''", "'")
            If s.StartsWith("#") Then Return Date.Parse(s.Trim("#"c), CultureInfo.InvariantCulture)
            If s.Equals("true", StringComparison.OrdinalIgnoreCase) Then Return True
            If s.Equals("false", StringComparison.OrdinalIgnoreCase) Then Return False
            If s.Equals("null", StringComparison.OrdinalIgnoreCase) Then Return Nothing
            Dim d As Decimal
            If Decimal.TryParse(s, NumberStyles.Any, CultureInfo.InvariantCulture, d) Then Return d
            Return s
        End Function

        Public Function Matches(getValue As Func(Of String, Object)) As Boolean
            For Each alt In _alternatives
                If alt.All(Function(t) Holds(t, getValue(t.Field))) Then Return True
            Next
            Return False
        End Function

        Private Shared Function Holds(t As Term, v As Object) As Boolean
            Dim a = v
            Dim b = t.Value
            If TypeOf b Is Decimal AndAlso a IsNot Nothing AndAlso a IsNot DBNull.Value AndAlso Not ColumnView.IsNumber(a) Then
                Dim d As Decimal
                If Decimal.TryParse(a.ToString(), d) Then a = d
            End If
            If TypeOf b Is Boolean AndAlso a IsNot Nothing AndAlso Not TypeOf a Is Boolean Then
                Dim bb As Boolean
                If Boolean.TryParse(a.ToString(), bb) Then a = bb
            End If
            Dim r As Integer
            If TypeOf b Is String AndAlso a IsNot Nothing Then
                r = String.Compare(a.ToString(), CStr(b), StringComparison.CurrentCultureIgnoreCase)
            Else
                r = ColumnView.CompareObjects(a, b)
            End If
            Select Case t.Op
                Case "=" : Return r = 0
                Case "<>", "!=" : Return r <> 0
                Case "<" : Return r < 0
                Case "<=" : Return r <= 0
                Case ">" : Return r > 0
                Case ">=" : Return r >= 0
            End Select
            Return False
        End Function
    End Class

End Namespace
