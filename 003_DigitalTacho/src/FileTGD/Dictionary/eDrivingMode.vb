Namespace FileTGD.Dictionary
''' <summary>
''' Equipo takes 1 by position, and the default value is Solitario.
''' </summary>
Public Enum eDrivingMode As Int32
    Solitario = 0
    Equipo
    ' Names the callers in 001, 002 and 005 use.
    Solo = 0 : INDIVIDUAL = 0 : Owner = 0
    Dual = 1 : EN_EQUIPO = 1
    Undefined = 255 : [Nothing] = 255 : Desconocido = 255 : NotDefined = 255
End Enum
End Namespace
