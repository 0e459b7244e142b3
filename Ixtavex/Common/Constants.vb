' Replaces the maker's library Ixtavex (Ixtavex.Common.Constants) for this program, written from its callers.
Namespace Ixtavex.Common

    ''' <summary>
    ''' Values shared by the programs. DateNull stands for "no date" (the same value the tachograph
    ''' library gives a date it has not read).
    ''' </summary>
    Public Class Constants

        Public Shared ReadOnly Property DateNull() As DateTime
            Get
                Return New DateTime(2000, 1, 1, 0, 0, 0)
            End Get
        End Property

    End Class

End Namespace
