''' <summary>
''' Status kinds with explicit values zero to seven, plus NONE as -1.
''' </summary>
Public Enum TipusAccio
    ERRORS = 0
    OK = 1
    PROCESSING = 2
    WARNING = 3
    ALERT = 4
    INFORMACIO = 5
    DOWNLOADING_FTP = 6
    DOWNLOADED_FTP = 7
    NONE = -1
End Enum
