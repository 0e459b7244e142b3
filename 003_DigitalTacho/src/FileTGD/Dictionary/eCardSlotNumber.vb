Namespace FileTGD.Dictionary
''' <summary>
''' Undefined is 255, so the default value 0 means Driver.
''' </summary>
Public Enum eCardSlotNumber As Byte
    Driver = 0
    Codriver = 1
    Undefined = 255
End Enum
End Namespace
