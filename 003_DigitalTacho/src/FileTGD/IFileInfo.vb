Namespace FileTGD
''' <summary>
''' Three file-name variants are exposed. eFormats numbers the same three conventions and uses
''' Undefined = 0 for none.
''' </summary>
Public Interface IFileInfo
    ReadOnly Property CreationDate() As Date
    ReadOnly Property EquipmentType() As Dictionary.eEquipmentType

    ReadOnly Property ContentVU() As FileVU
    ReadOnly Property ContentDC() As FileCard
    ReadOnly Property FileNameOfOriginalFormat() As String
    ReadOnly Property IsDriverCard() As Boolean
    ReadOnly Property IsVehicleUnit() As Boolean

    Function FileNameOfSpainFormat() As String
    Function FileNameOfFranceFormat() As String
    Function FileNameOfRestOfEuropeFormat() As String

    Enum eFormats As Byte
        Undefined = 0
        RestOfEurope = 1
        Spain = 2
        France = 3
        ' Extensions the callers search by: .DDD, .TGD and .V1B; 001 searches DDD, ESM_CTO_NI, V1B and 005 DDD, ESM, TGD,
        ' each covering the three formats.
        DDD = 1 : TGD = 2 : ESM_CTO_NI = 2 : V1B = 3 : ESM = 3
    End Enum

End Interface

End Namespace
