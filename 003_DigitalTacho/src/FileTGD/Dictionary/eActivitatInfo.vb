Namespace FileTGD.Dictionary
''' <summary>
''' Values 0 to 4 are explicit, and the underlying type is Byte.
''' </summary>
Public Enum eActivitatInfo As Byte
    Pausa_Descans = 0
    Disponibilitat = 1
    Treball = 2
    Conduccio = 3
    Desconeguda = 4
End Enum
End Namespace
