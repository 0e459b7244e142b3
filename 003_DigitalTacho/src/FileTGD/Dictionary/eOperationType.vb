' Operation codes for loading, unloading or both at once; 0 undefined.
Namespace FileTGD.Dictionary
Public Enum eOperationType As Byte
    UNDEFINED = 0
    CARGA = 1
    DESCARGA = 2
    CARGA_DESCARGA_SIMULTANEA = 3
End Enum
End Namespace
