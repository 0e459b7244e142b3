' Position authentication: 0 not authenticated, 1 authenticated, 255 undefined.
Namespace FileTGD.Dictionary
Public Enum ePositionAuthenticationStatus As Byte
    UNDEFINED = 255
    NO_AUTENTICADO = 0
    AUTENTICADO = 1
End Enum
End Namespace
