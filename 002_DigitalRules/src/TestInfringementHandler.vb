''' <summary>
''' Declares an empty public class with no members, fields or behaviour.
''' </summary>
Public Class TestInfringementHandler

End Class
