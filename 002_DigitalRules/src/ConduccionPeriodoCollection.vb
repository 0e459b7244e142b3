' Keeps only the driving activities it is given and reports how many it holds; other activity
' types are ignored.
Imports DigitalTacho.Dictionary

Public Class ConduccionPeriodoCollection

    Private _actividades As New List(Of TimeActivity)

    Public Sub add(ByVal act As DigitalTacho.Dictionary.TimeActivity)
        If act.IsActivityDrive Then
            Me._actividades.Add(act)
        End If
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return Me._actividades.Count
        End Get
    End Property

End Class
