Public Enum eBaremoSancionador
    ''' <summary>
    ''' Holds value 0, so an unassigned eBaremoSancionador selects this scale.
    ''' </summary>
    DEFAULT_ReglamentoCEE
    ES_MinisterioFomento_2007_04_03
    ' Other names the callers use: the export and the detailed and lost-time views take the
    ' default scale.
    GetBaremoSancionadorByIdeonet = DEFAULT_ReglamentoCEE
    Grave = DEFAULT_ReglamentoCEE
    Presencia = DEFAULT_ReglamentoCEE
End Enum
