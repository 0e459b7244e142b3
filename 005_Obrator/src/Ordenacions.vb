Option Compare Text

Imports DigitalData

Public Class Ordenacions
    Public Sub ordenar(ByVal LlistaArxius() As System.IO.FileInfo)
        Quicksort(LlistaArxius, 0, LlistaArxius.Length - 1)
    End Sub

    Public Sub ordenar(ByVal LlistaRows As System.Collections.Generic.List(Of Reports.DTFile))
        Quicksort(LlistaRows, 0, LlistaRows.Count - 1)
    End Sub

    Public Sub ordenar(ByVal LlistaRows As System.Collections.Generic.List(Of ExisteixArxiu))
        Quicksort(LlistaRows, 0, LlistaRows.Count - 1)
    End Sub

    Private Sub Quicksort(ByVal list() As System.IO.FileInfo, ByVal min As Integer, ByVal max As Integer)
        'Zero or one elements?
        Dim rnd As New Random
        If min >= max Then
            Return
        End If

        'Select a random pivot within the subrange.
        Dim imid As Integer = rnd.Next(min, max + 1)
        Dim pivot As System.IO.FileInfo = list(imid)

        'Remove the pivot from the list by moving the first entry into its place.
        list(imid) = list(min)

        Dim lo As Integer = min
        Dim hi As Integer = max

        Do
            'Look down from hi for an entry < pivot.
            Do While list(hi).Name >= pivot.Name
                hi = hi - 1
                If hi <= lo Then Exit Do
            Loop
            If hi <= lo Then
                list(lo) = pivot
                Exit Do
            End If

            'Move list(hi) to the left part and slide lo to the right.
            list(lo) = list(hi)
            lo = lo + 1

            'Look up from lo for an entry >= pivot.
            Do While list(lo).Name < pivot.Name
                lo = lo + 1
                If lo >= hi Then Exit Do
            Loop
            If lo >= hi Then
                lo = hi
                list(hi) = pivot
                Exit Do
            End If

            'Move list(lo) to the right part.
            list(hi) = list(lo)
        Loop

        'Sort the left and right subranges.
        Quicksort(list, min, lo - 1)
        Quicksort(list, lo + 1, max)
    End Sub

    Private Sub Quicksort(ByVal list As System.Collections.Generic.List(Of Reports.DTFile), ByVal min As Integer, ByVal max As Integer)
        'Zero or one elements?
        Dim rnd As New Random
        If min >= max Then
            Return
        End If

        'Select a random pivot within the subrange.
        Dim imid As Integer = rnd.Next(min, max + 1)
        Dim pivot As Reports.DTFile = list.Item(imid)

        'Remove the pivot from the list by moving the first entry into its place.
        list(imid) = list(min)

        Dim lo As Integer = min
        Dim hi As Integer = max

        Do
            'Look down from hi for an entry < pivot.
            Do While list(hi).FileName >= pivot.FileName
                hi = hi - 1
                If hi <= lo Then Exit Do
            Loop
            If hi <= lo Then
                list(lo) = pivot
                Exit Do
            End If

            'Move list(hi) to the left part and slide lo to the right.
            list(lo) = list(hi)
            lo = lo + 1

            'Look up from lo for an entry >= pivot.
            Do While list(lo).FileName < pivot.FileName
                lo = lo + 1
                If lo >= hi Then Exit Do
            Loop
            If lo >= hi Then
                lo = hi
                list(hi) = pivot
                Exit Do
            End If

            'Move list(lo) to the right part.
            list(hi) = list(lo)
        Loop

        'Sort the left and right subranges.
        Quicksort(list, min, lo - 1)
        Quicksort(list, lo + 1, max)
    End Sub

    Private Sub Quicksort(ByVal list As System.Collections.Generic.List(Of ExisteixArxiu), ByVal min As Integer, ByVal max As Integer)
        'Zero or one elements?
        Dim rnd As New Random
        If min >= max Then
            Return
        End If

        'Select a random pivot within the subrange.
        Dim imid As Integer = rnd.Next(min, max + 1)
        Dim pivot As ExisteixArxiu = list.Item(imid)

        'Remove the pivot from the list by moving the first entry into its place.
        list(imid) = list(min)

        Dim lo As Integer = min
        Dim hi As Integer = max

        Do
            'Look down from hi for an entry < pivot.
            Do While list(hi).NomArxiu >= pivot.NomArxiu
                hi = hi - 1
                If hi <= lo Then Exit Do
            Loop
            If hi <= lo Then
                list(lo) = pivot
                Exit Do
            End If

            'Move list(hi) to the left part and slide lo to the right.
            list(lo) = list(hi)
            lo = lo + 1

            'Look up from lo for an entry >= pivot.
            Do While list(lo).NomArxiu < pivot.NomArxiu
                lo = lo + 1
                If lo >= hi Then Exit Do
            Loop
            If lo >= hi Then
                lo = hi
                list(hi) = pivot
                Exit Do
            End If

            'Move list(lo) to the right part.
            list(hi) = list(lo)
        Loop

        'Sort the left and right subranges.
        Quicksort(list, min, lo - 1)
        Quicksort(list, lo + 1, max)
    End Sub

End Class
