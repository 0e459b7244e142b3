' Enumerations for scanner code: the driver family to use, error codes where NONE is zero, and a
' color mode stored in one Byte.
Namespace Scanner
    Public Enum eTypeScanner
        NONE = 0
        WIA = 1
        Twain32 = 2
    End Enum

    Public Enum eErrorCode
        NONE = 0
        NoDevices = 1
        Paperjam = 2
        WithoutPaper = 3
        InternalError = 4
        ScannerNotDefined = 5
        NotSetAnyProperty = 6
        NotOpened = 7
        BadProperties = 8
    End Enum

    Public Enum eColorType As Byte
        BW = 0
        Gray = 1
        ColorRGB = 2
    End Enum

End Namespace
