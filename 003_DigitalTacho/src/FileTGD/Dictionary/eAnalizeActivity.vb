' Analysed activity kinds: card insertion, card withdrawal, and driving.
Namespace FileTGD.Dictionary
Public Enum eAnalizeActivity As Byte
    InsertarTarjeta = 1
    TreureTarjeta = 2
    Conduccio = 3
End Enum
End Namespace
