' Kinds of file content that can be flagged dirty, General being zero.
Namespace FileTGD.Dictionary
Public Enum eAnalizeFileDirtyType As Byte
    General = 0
    Activity
    Place
    EventFault
End Enum
End Namespace
