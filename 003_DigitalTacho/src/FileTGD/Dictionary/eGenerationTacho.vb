' Tachograph generation codes; zero is undefined and G2V2 is 3.
Namespace FileTGD.Dictionary
Public Enum eGenerationTacho As Byte
    UNDEFINED = 0
    'G1
    G1 = 1
    'G2
    G2 = 2
    G2V2 = 3
End Enum
End Namespace
