Namespace FileTGD.Dictionary
''' <summary>
''' Values match the ISO/IEC 8859 part number, and the KOI8 variants use 80 and 85. Parts 4, 6, 8,
''' 10 to 12 and 14 have no member.
''' </summary>
Public Enum eCodePage As Byte
    UNDEFINED = 0
    'ISO/CEI 8859-1. Latin 1. Europa occidental.
    ISO_CEI_8859_1_LatIn_1_Europa_Occidental = 1
    'ISO/CEI 8859-2. Latin 2. Europa central.
    ISO_CEI_8859_2_Latin_2_Europa_Central = 2
    'ISO/CEI 8859-3. Latin 3. Europa meridional.
    ISO_CEI_8859_3_Latin_3_Europa_Meridional = 3
    'ISO/CEI 8859-5. Latin/Cirílico
    ISO_CEI_8859_5_Latin_Cirílico = 5
    'ISO/CEI 8859-7. Latin/Griego
    ISO_CEI_8859_7_Latin_Griego = 7
    'ISO/CEI 8859-9. Latín 5. Turco.
    ISO_CEI_8859_9_Latin_Turco = 9
    'ISO/CEI 8859-13. Latín 7. Países bálticos.
    ISO_CEI_8859_13_Latín_7_Paises_Balticos = 13
    'ISO/CEI 8859-15. Latin 9.
    ISO_CEI_8859_15_Latin_9 = 15
    'ISO/CEI 8859-16. Latin 10. Europa sudoriental
    ISO_CEI_8859_16_Latin_10_Europa_Sudoriental = 16
    'KOI8-R. Latin/Cirilico
    KOI8_R_Latin_Cirilico = 80
    'KOI8-U. Latin/Cirilico
    KOI8_U_Latin_Cirilico = 85
End Enum
End Namespace
