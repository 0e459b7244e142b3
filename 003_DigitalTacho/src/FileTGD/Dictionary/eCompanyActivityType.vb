' Company activity codes: card download, VU download, VU lock in and lock out.
Namespace FileTGD.Dictionary
Public Enum eCompanyActivityType As Byte
    Undefined = 0
    CardDownloading = 1
    VUdownloading = 2
    VULockIN = 3
    VULockOUT = 4
End Enum
End Namespace
