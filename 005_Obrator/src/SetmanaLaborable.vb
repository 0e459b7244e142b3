''' <summary>
''' Maps three FirstWeekOfYear rules to list positions 0 to 2, back again, and to localized display
''' names taken from the resources. getIndexSetmana and getSetmanaPerIndex use the same order (Jan1,
''' FirstFourDays, FirstFullWeek), so those three values survive a round trip.
''' </summary>
Public Class SetmanaLaborable
    Public Function getNomSetmana(ByVal Setmana As Microsoft.VisualBasic.FirstWeekOfYear) As String
        Return _getNomSetmana(Setmana)
    End Function

    ''' <summary>
    ''' Any other value, including FirstWeekOfYear.System, gives -1.
    ''' </summary>
    Public Function getIndexSetmana(ByVal Setmana As Microsoft.VisualBasic.FirstWeekOfYear) As Integer
        Select Case Setmana
            Case FirstWeekOfYear.Jan1
                Return 0
            Case FirstWeekOfYear.FirstFourDays
                Return 1
            Case FirstWeekOfYear.FirstFullWeek
                Return 2
            Case Else
                Return -1
        End Select
    End Function

    ''' <summary>
    ''' An index outside 0 to 2 matches no case and returns the enum's default value 0, which is
    ''' FirstWeekOfYear.System.
    ''' </summary>
    Public Function getSetmanaPerIndex(ByVal iSetmana As Integer) As Microsoft.VisualBasic.FirstWeekOfYear
        Select Case iSetmana
            Case 0
                Return FirstWeekOfYear.Jan1
            Case 1
                Return FirstWeekOfYear.FirstFourDays
            Case 2
                Return FirstWeekOfYear.FirstFullWeek
        End Select

    End Function


    ''' <summary>
    ''' Unlisted rules get an empty name instead of a resource lookup.
    ''' </summary>
    Private Function _getNomSetmana(ByVal Setmana As Microsoft.VisualBasic.FirstWeekOfYear) As String

        Select Case Setmana
            Case FirstWeekOfYear.Jan1
                Return My.Resources.ObratorLocal.Week_Jan1
            Case FirstWeekOfYear.FirstFourDays
                Return My.Resources.ObratorLocal.Week_FirstFourDays
            Case FirstWeekOfYear.FirstFullWeek
                Return My.Resources.ObratorLocal.Week_FirstFullWeek
            Case Else
                Return ""
        End Select
    End Function

End Class
