Namespace FileTGD.Dictionary
''' <summary>
''' Even values open a period and odd values close it. Undefined is 255.
''' </summary>
Public Enum eTypeDailyWorkPeriod As Byte
    Undefined = 255
    CardInsertionBegin = 0
    CardWithdrawalEnd = 1
    ManuallyEnteredBegin = 2
    ManuallyEnteredEnd = 3
    AssumedByVUBegin = 4
    AssumedByVUEnd = 5
    AssumedbyObratorBegin = 6
    AssumedbyObratorEnd = 7
End Enum
End Namespace
