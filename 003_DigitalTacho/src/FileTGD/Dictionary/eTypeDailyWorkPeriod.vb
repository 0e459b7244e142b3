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
    ' Names 002 uses: three kinds of begin and three kinds of end.
    InicioTrabajo = 0 : PrincipioTraslado = 2 : IniciodeDescansodiario = 4
    FinalTrabajo = 1 : FinalTraslado = 3 : FinalDiarioDescansoDiario = 5
End Enum
End Namespace
