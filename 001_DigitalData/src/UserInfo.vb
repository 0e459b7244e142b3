' Holds the logged-in user's identity, organisation and permissions, read from the DTUSU and DTORG
' tables. It also holds the database handles that other code reaches through WorksDB and
' WorksDBBackground. DoRead stores the handles and language, then pDoReadUSU reads the active user
' row; for users tied to an organisation, pDoReadORG reads that organisation's name. IsOpened
' reports success by checking the Id, which is set last.
Option Explicit On 

Imports Ixtavex.Common

<Serializable> Public Class UserInfo

    Public Enum eUserType As Byte
        Undefined = 0
        Master = 1
        WorkShop = 2
        Customer = 3
        Driver = 4
    End Enum
    '
    ' IDENTIFICADORES Y ATRIBUTOS DEL USUARIO LOGADO .
    '
    Private m_Id As Integer = -1
    Private m_LoginName As String = String.Empty
    Private m_Name As String = String.Empty

    Private m_IdOrg As Integer = -1
    Private m_NameORG As String = String.Empty
    Private m_Type As eUserType = eUserType.Undefined
    Private m_CountryCode As Byte = 0
    Private m_EquipmentType As DigitalTacho.FileTGD.Dictionary.eEquipmentType = CType(255, DigitalTacho.FileTGD.Dictionary.eEquipmentType)
    Private m_CardNumber14 As String = String.Empty

    Private m_CreateDriverAutomatic As Boolean = False
    Private m_CreateVehicleAutomatic As Boolean = False

    Private m_PathFileDriver As String = String.Empty
    Private m_PathFileVehicle As String = String.Empty
    '
    ' MANEJADORES PARA ACCEDER A LOS CANALES DE DATOS.
    '
    Friend m_WorksDB As Ixtavex.DB.WorksDB = Nothing
    Friend m_WorksDBBackground As Ixtavex.DB.WorksDB = Nothing

    Private m_Language As Ixtavex.Common.Idioma.eLanguage
    '
    ' PROPERTIES
    '
    Public ReadOnly Property Id() As Integer
        Get
            Return Me.m_Id
        End Get
    End Property
    Public ReadOnly Property Name() As String
        Get
            Return Me.m_Name
        End Get
    End Property
    Public ReadOnly Property LoginName() As String
        Get
            Return Me.m_LoginName
        End Get
    End Property
    Public ReadOnly Property WorksDB() As Ixtavex.DB.WorksDB
        Get
            Return Me.m_WorksDB
        End Get
    End Property
    Public ReadOnly Property WorksDBBackground() As Ixtavex.DB.WorksDB
        Get
            Return m_WorksDBBackground
        End Get
    End Property
    Public ReadOnly Property Language() As Ixtavex.Common.Idioma.eLanguage
        Get
            Return Me.m_Language
        End Get
    End Property
    Public ReadOnly Property IdOrg() As Integer
        Get
            Return Me.m_IdOrg
        End Get
    End Property
    Public ReadOnly Property NameORG() As String
        Get
            Return Me.m_NameORG
        End Get
    End Property
    Public ReadOnly Property Type() As eUserType
        Get
            Return Me.m_Type
        End Get
    End Property
    Public ReadOnly Property CountryCode() As Byte
        Get
            Return Me.m_CountryCode
        End Get
    End Property
    Public ReadOnly Property EquipmentType() As DigitalTacho.FileTGD.Dictionary.eEquipmentType
        Get
            Return Me.m_EquipmentType
        End Get
    End Property
    Public ReadOnly Property CardNumber14() As String
        Get
            Return Me.m_CardNumber14
        End Get
    End Property
    Public ReadOnly Property PathFileDriver() As String
        Get
            Return Me.m_PathFileDriver
        End Get
    End Property
    Public ReadOnly Property PathFileVehicle() As String
        Get
            Return Me.m_PathFileVehicle
        End Get
    End Property

    ''' <summary>
    ''' Id stays -1 until pDoReadUSU has finished every step.
    ''' </summary>
    Public Function IsOpened() As Boolean
        If m_Id = -1 Then Return False
        Return True
    End Function
    ''' <summary>
    ''' Only an open Customer or WorkShop user gets True; Master, Driver and Undefined users get
    ''' False.
    ''' </summary>
    Public Function IsDownloadable() As Boolean
        Dim ret As Boolean = False
        If Not Me.IsOpened Then
            Return False
        ElseIf m_Type = eUserType.Customer Or m_Type = eUserType.WorkShop Then
            Return True
        End If
        Return ret
    End Function

    Public Function IsPossibleCreateDriverAutomaticly() As Boolean
        Return Me.m_CreateDriverAutomatic
    End Function
    Public Function IsPossibleCreateVehicleAutomaticly() As Boolean
        Return Me.m_CreateVehicleAutomatic
    End Function

    Public Function IsPropertyCard() As Boolean
        ' Es propietario de la info de la unica tarjeta que usa.
        Return Me.m_Type = eUserType.Driver
    End Function
    '
    ' Methods
    '
    Public Function DoRead(ByVal _WorksDB As Ixtavex.DB.WorksDB, ByVal _WorksDBBackground As Ixtavex.DB.WorksDB, ByVal _Language As Ixtavex.Common.Idioma.eLanguage, ByVal _LoginName As String) As Boolean
        ' Reset first, so a failed re-read leaves the object closed even if it was open before.
        m_Id = -1
        m_IdOrg = -1

        Me.m_WorksDB = _WorksDB
        Me.m_WorksDBBackground = _WorksDBBackground
        Me.m_Language = _Language

        ' A blank login name or an invalid database fails before any query runs.
        If _LoginName.Trim.Length = 0 Then Return False
        If Not Me.m_WorksDB.IsValid Then Return False

        If Not pDoReadUSU(_LoginName) Then Return False
       
        Return True
    End Function

    ''' <summary>
    ''' Reads the first active DTUSU row that matches the login name; a failed query returns False
    ''' with Id still -1.
    ''' </summary>
    Private Function pDoReadUSU(ByVal _LoginName As String) As Boolean

        Dim oDataRow As DataRow
        Dim oQuery As New Ixtavex.DB.QuerySQL(Me.m_WorksDB)
        With oQuery
            .Where.String = "LoginName=@p1"
            .Where.String &= " and ActiveYN=@p2"
            .Where.AddParam("p1", _LoginName)
            .Where.AddParam("p2", CByte(1))
            .RecTop = 1
            .Select = "*"
            .FromTable = "DTUSU"
            If Not Me.m_WorksDB.DoQuery(oQuery) Then Return False
            ' Row 0 is the single row requested through RecTop 1.
            oDataRow = .ResultsRows(0)
        End With

        Me.m_LoginName = Global.DigitalData.Dictionary.fd.GetString(oDataRow, "Loginname")
        Me.m_Name = Global.DigitalData.Dictionary.fd.GetString(oDataRow, "Name")
        Me.m_Type = Global.DigitalData.Dictionary.fd.GetByte(oDataRow, "Type")
        Me.m_CountryCode = Global.DigitalData.Dictionary.fd.GetByte(oDataRow, "CountryCode")

        ' WorkShop and Driver users have no organisation: IdOrg is -1, the organisation name is
        ' the user's own name, and automatic creation is off.
        If Me.m_Type = eUserType.WorkShop Or Me.m_Type = eUserType.Driver Then
            Me.m_IdOrg = -1
            Me.m_NameORG = Me.m_Name
            Me.m_CreateDriverAutomatic = False
            Me.m_CreateVehicleAutomatic = False
        Else
            Me.m_IdOrg = Global.DigitalData.Dictionary.fd.GetInt32(oDataRow, "IdORG")
            ' A missing or unnamed organisation fails the whole login.
            If Not Me.pDoReadORG(Me.m_IdOrg) Then Return False
            Me.m_CreateDriverAutomatic = DigitalData.ConvertBooleanFromYN(Global.DigitalData.Dictionary.fd.GetByte(oDataRow, "CreateDriverAutomaticYN"))
            Me.m_CreateVehicleAutomatic = DigitalData.ConvertBooleanFromYN(Global.DigitalData.Dictionary.fd.GetByte(oDataRow, "CreateDriverAutomaticYN"))
        End If
        ' Only drivers carry an equipment type and a card number; every other type gets the field
        ' defaults back.
        If Me.m_Type = eUserType.Driver Then
            Me.m_EquipmentType = Global.DigitalData.Dictionary.fd.GetEquipmentType(oDataRow, "EquipmentType")
            Me.m_CardNumber14 = Global.DigitalData.Dictionary.fd.GetString(oDataRow, "CardNumber14")
        Else
            Me.m_EquipmentType = CType(255, DigitalTacho.FileTGD.Dictionary.eEquipmentType)
            Me.m_CardNumber14 = String.Empty
        End If
        ' Both paths get the same fixed folder, whatever the user row holds.
        Me.m_PathFileDriver = "c:\siemensVDO\download\"
        Me.m_PathFileVehicle = "c:\siemensVDO\download\"

        ' Id is assigned last, so IsOpened turns True only after all reads succeed.
        Me.m_Id = Global.DigitalData.Dictionary.fd.GetInt32(oDataRow, "Id")

        Return True
    End Function

    ''' <summary>
    ''' Returns True only when the organisation row is found and its name is not empty; a failed
    ''' query sets the name to empty.
    ''' </summary>
    Private Function pDoReadORG(ByVal _IdORG As Integer) As Boolean

        Dim oQuery As New Ixtavex.DB.QuerySQL(Me.m_WorksDB)
        With oQuery
            .Where.String = "Id=@p1"
            .Where.AddParam("p1", CInt(Me.m_IdOrg))
            .RecTop = 1
            .Select = "*"
            .FromTable = "DTORG"
            If Not Me.m_WorksDB.DoQuery(oQuery) Then
                Me.m_NameORG = String.Empty
            Else
                Me.m_NameORG = Global.DigitalData.Dictionary.fd.GetString(.ResultsRows(0), "Name")
            End If
            Return Me.m_NameORG.Length > 0
        End With
    End Function


End Class
