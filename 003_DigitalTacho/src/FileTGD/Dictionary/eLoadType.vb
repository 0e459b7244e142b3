' Load type codes: 0 undefined, 1 goods, 2 passengers.
Namespace FileTGD.Dictionary
Public Enum eLoadType As Int32
    Carga_indefinida = 0
    Mercancias = 1
    Pasajeros = 2
End Enum
End Namespace
