Namespace FileTGD.Dictionary
''' <summary>
''' Values 0 to 4 are explicit, and the underlying type is Byte.
''' </summary>
Public Enum eActivitatInfo As Byte
    Pausa_Descans = 0
    Disponibilitat = 1
    Treball = 2
    Conduccio = 3
    Desconeguda = 4
    ' Names the callers in 001, 002 and 005 use for the same values.
    Pausa = 0 : Pause = 0 : Break = 0 : Breaks = 0 : Descans = 0 : Descanso = 0 : Rest = 0 : BREAK_REST = 0 : Descans_fora_El_vehicle_abandonat = 0
    Opcional = 0 ' a rest added by the rules (ferry/train, fictitious), counted as rest
    Available = 1 : Disponible = 1 : Disponibilidad = 1
    Work = 2 : Working = 2 : Trabajo = 2 : Tiempo_Trabajo = 2 : Treballant_altres_feines = 2 : OTHER_WORK = 2
    Drive = 3 : Driving = 3 : Conduccion = 3 : Conduciendo = 3
    Unknown = 4 : Desconegut = 4 : Desconocido = 4 : Desconocida = 4 : ActivitatDesconeguda = 4 : SinActividad = 4 : Undefined = 4
    N = 4 : [Error] = 4 : Accident = 4 ' no recorded activity
End Enum
End Namespace
