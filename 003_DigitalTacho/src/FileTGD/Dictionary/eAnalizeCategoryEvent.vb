' Analysed event categories; EventList and FaultList alias Event and Fault.
Namespace FileTGD.Dictionary
Public Enum eAnalizeCategoryEvent As Byte
    [Event] = 1
    Fault
    OverSpeed
    EventList = 1 : FaultList = 2

    Undefined = 0
End Enum
End Namespace
