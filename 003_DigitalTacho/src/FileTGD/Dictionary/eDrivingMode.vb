Namespace FileTGD.Dictionary
''' <summary>
''' Equipo takes 1 by position, and the default value is Solitario.
''' </summary>
Public Enum eDrivingMode As Int32
    Solitario = 0
    Equipo
End Enum
End Namespace
