' Card slots: driver 0, co-driver 1, undefined 255; every other name aliases one of these three.
Namespace FileTGD.Dictionary
Public Enum eCardSlotNumber As Byte
    Driver = 0
    Codriver = 1
    Undefined = 255
    ' Names the callers in 001, 002 and 005 use.
    DriverSlot = 0 : Conductor = 0 : FirstSlot = 0
    CoDriverSlot = 1
    Unknown = 255 : NotValid = 255 : NONE = 255 : Desconocido = 255 : [Error] = 255 : NotDefined = 255
End Enum
End Namespace
