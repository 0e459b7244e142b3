' Declares a class with no members; Option Compare Text makes string comparisons in this file
' case-insensitive.
Option Compare Text

Public Class ayudaTiemposPerdidos

End Class
