' Card state: inserted is 0, not inserted is 1.
Namespace FileTGD.Dictionary
Public Enum eCardState As Int32
    Insertada = 0
    NoInsertada
End Enum
End Namespace
