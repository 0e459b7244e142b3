''' <summary>
''' Lists two named options, which default to Integer values zero and one.
''' </summary>
Public Enum eBaremoSancionador
    DEFAULT_ReglamentoCEE
    ES_MinisterioFomento_2007_04_03
End Enum
