''' <summary>
''' Values follow declaration order; None is 0, the default value.
''' </summary>
Public Enum eConnectionType
    None
    SqlServer
    MySQL50
    MySQL351
    MsAcces
    Oracle
    ''' <summary>
    ''' Add new kinds last so existing numeric values stay unchanged.
    ''' </summary>
    MySQL8
End Enum
