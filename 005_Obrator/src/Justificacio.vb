''' <summary>
''' Four alignment choices, Left, Center, Right and Cap, with implicit values zero through three.
''' </summary>
Public Enum Justificacio
    Left
    Center
    Right
    Cap
End Enum
