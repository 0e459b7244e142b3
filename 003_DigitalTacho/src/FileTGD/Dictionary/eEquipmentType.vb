Namespace FileTGD.Dictionary
''' <summary>
''' The default value 0 is Reserved, not Undefined, which is 255.
''' </summary>
Public Enum eEquipmentType As Byte
    Reserved = 0
    DriverCard = 1
    WorkshopCard = 2
    ControlCard = 3
    CompanyCard = 4
    ManufacturingCard = 5
    VehicleUnit = 6
    MotionSensor = 7
    GNSSFacitiliy = 8
    RemoteCommunicationModule = 9
    ITSInterfaceModule = 10
    Plaque = 11
    M1_N1_Adapter = 12
    EuropeanRootCA_ERCA = 13
    MemberStateCA_MSCA = 14
    ExternalGNSSConnection = 15
    Unused = 16
    Driver_Card_Sign = 17
    Workshop_Card_Sign = 18
    Vehicle_Unit_Sign = 19

    Undefined = 255
    ' Names the callers in 001 and 005 use (005 searches "Truck" and "VuTruck" files: cards and vehicle units).
    Driver = 1 : Card = 1 : Truck = 1
    Vehicle = 6 : VuTruck = 6
    Empty = 255
End Enum
End Namespace
