' Converts between the FirstDayOfWeek enumeration and a Monday-first index from 0 to 6, and gives
' each day's localized name. The index is not the enumeration's own number: FirstDayOfWeek counts
' Sunday as 1 and Monday as 2, while here Monday is 0 and Sunday is 6. getIndexDia and
' getDiaPerIndex undo each other for the seven real days.
Imports DigitalData
Imports DigitalTacho
Imports DigitalTacho.FileTGD.Dictionary
Public Class DiasSemana

    ''' <summary>
    ''' Return name of a day of the week
    ''' </summary>
    ''' <param name="Dia">Microsoft.VisualBasic.FirstDayOfWeek</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function getNomDiaSetmana(ByVal Dia As Microsoft.VisualBasic.FirstDayOfWeek) As String
        ' Delegates to the private lookup, so FirstDayOfWeek.System or any value outside the seven
        ' days yields an empty string.
        Return _getNomDiaSetmana(Dia)
    End Function

    ''' <summary>
    ''' Return index of a day of the week
    ''' </summary>
    ''' <param name="Dia">Microsoft.VisualBasic.FirstDayOfWeek</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function getIndexDia(ByVal Dia As Microsoft.VisualBasic.FirstDayOfWeek) As Integer
        ' For example, Wednesday, whose enum value is 4, gives 2. FirstDayOfWeek.System stands for
        ' the system default rather than a real day, so it gives -1.
        Select Case Dia
            Case Microsoft.VisualBasic.FirstDayOfWeek.Monday
                Return 0
            Case Microsoft.VisualBasic.FirstDayOfWeek.Tuesday
                Return 1
            Case Microsoft.VisualBasic.FirstDayOfWeek.Wednesday
                Return 2
            Case Microsoft.VisualBasic.FirstDayOfWeek.Thursday
                Return 3
            Case Microsoft.VisualBasic.FirstDayOfWeek.Friday
                Return 4
            Case Microsoft.VisualBasic.FirstDayOfWeek.Saturday
                Return 5
            Case Microsoft.VisualBasic.FirstDayOfWeek.Sunday
                Return 6
            Case Else
                Return -1
        End Select
    End Function

    ''' <summary>
    ''' Return a Microsoft.VisualBasic.FirstDayOfWeek day of the week by index
    ''' </summary>
    ''' <param name="iDia">Index of the day of the week</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function getDiaPerIndex(ByVal iDia As Integer) As Microsoft.VisualBasic.FirstDayOfWeek
        ' An index outside 0–6 matches no case, and the function then returns the enum default 0,
        ' which is FirstDayOfWeek.System. A bad index therefore raises no error, and the -1 that
        ' getIndexDia returns maps back to System.
        Select Case iDia
            Case 0
                Return Microsoft.VisualBasic.FirstDayOfWeek.Monday
            Case 1
                Return Microsoft.VisualBasic.FirstDayOfWeek.Tuesday
            Case 2
                Return Microsoft.VisualBasic.FirstDayOfWeek.Wednesday
            Case 3
                Return Microsoft.VisualBasic.FirstDayOfWeek.Thursday
            Case 4
                Return Microsoft.VisualBasic.FirstDayOfWeek.Friday
            Case 5
                Return Microsoft.VisualBasic.FirstDayOfWeek.Saturday
            Case 6
                Return Microsoft.VisualBasic.FirstDayOfWeek.Sunday
        End Select
    End Function

    Private Function _getNomDiaSetmana(ByVal dia As Microsoft.VisualBasic.FirstDayOfWeek) As String

        ' The names come from the ObratorLocal resources, so they follow the current UI culture.
        Select Case dia
            Case Microsoft.VisualBasic.FirstDayOfWeek.Monday
                Return My.Resources.ObratorLocal.Day_Mon
            Case Microsoft.VisualBasic.FirstDayOfWeek.Tuesday
                Return My.Resources.ObratorLocal.Day_Tue
            Case Microsoft.VisualBasic.FirstDayOfWeek.Wednesday
                Return My.Resources.ObratorLocal.Day_Wed
            Case Microsoft.VisualBasic.FirstDayOfWeek.Thursday
                Return My.Resources.ObratorLocal.Day_Thu
            Case Microsoft.VisualBasic.FirstDayOfWeek.Friday
                Return My.Resources.ObratorLocal.Day_Fri
            Case Microsoft.VisualBasic.FirstDayOfWeek.Saturday
                Return My.Resources.ObratorLocal.Day_Sat
            Case Microsoft.VisualBasic.FirstDayOfWeek.Sunday
                Return My.Resources.ObratorLocal.Day_Sun
            Case Else
                Return ""
        End Select
    End Function

End Class
