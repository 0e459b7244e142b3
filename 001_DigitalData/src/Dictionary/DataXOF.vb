' Keeps one row of the DTXOF table: a cardholder's card number, names, dates, fleet and contact
' settings, held in memory as a single object. Shared Find methods build a WhereSQL through the
' wf_GetWhere helpers and pass it to wf_Find, which copies the first matching row into a new
' instance and clears m_Changed. Property setters set m_Changed again, and DoSave writes only when
' it is set, after CheckDades has validated the object. Unify moves the references of a second
' record onto a first record in four tables, copies its monthly folders and then deletes it
' through DoDelete, which the default property AllowDelete guards. Lookups by card code, full card
' number or name always add the IdORG of Engine.Current.User, while lookups by Id or ExternalCode
' filter on that column alone.
Option Strict On
Imports DigitalTacho.FileTGD.Dictionary

Namespace Dictionary
Public Class DataXOF
    ''' <summary>
    ''' Column and table names shared by DoSave and DoDelete, so that both write to the same DTXOF
    ''' columns that wf_Find reads by literal name.
    ''' </summary>
    Private Class Fields
        Public Const Table As String = "DTXOF"
        Public Const Id As String = "Id"
        Public Const IdORG As String = "IdORG"
        Public Const CountryCode As String = "CountryCode"
        Public Const EquipmentType As String = "EquipmentType"
        Public Const CardNumber14 As String = "CardNumber14"
        Public Const Surname As String = "Surname"
        Public Const FirstNames As String = "FirstNames"
        Public Const ExpireDate As String = "ExpireDate"
        Public Const BirthDate As String = "BirthDate"
        Public Const CompanyInDate As String = "CompanyInDate"
        Public Const CompanyOutDate As String = "CompanyOutDate"
        Public Const ExternalCode As String = "ExternalCode"
        Public Const IdFlota As String = "IdFlota"
        Public Const CreateByCompanyYN As String = "CreateByCompanyYN"
        Public Const CreateDate As String = "CreateDate"
        Public Const CreateIdUSU As String = "CreateIdUSU"
        Public Const LastTransferDate As String = "LastTransferDate"
        Public Const Comments As String = "Comments"
        Public Const UseFlotaContactYN As String = "UseFlotaContactYN"
        Public Const CountryPhoneId As String = "CountryPhoneId"
        Public Const EMail As String = "EMail"
        Public Const PhoneNumber As String = "PhoneNumber"
        Public Const EnvioAvisosYN As String = "EnvioAvisosYN"
        Public Const DigitalYN As String = "DigitalYN"
		Public Const SendAvisosWithJokerPhoneYN As String = "SendAvisosWithJokerPhoneYN"
		Public Const AffiliationNumber As String = "AffiliationNumber"
	End Class
#Region "Data"
    ''' <summary>
    ''' Marks an unsaved record; m_Id starts at this value, and Find, DoSave, DoDelete and the
    ''' CardNumber14 setter all test for it.
    ''' </summary>
    Public Const NEW_RECORD As Integer = -1
    ' data
    Private m_Id As Integer = -1
    Private m_IdORG As Integer = -1
    ''' <summary>
    ''' The constructor replaces this initial equipment type, so it only holds in code that runs
    ''' before the constructor body.
    ''' </summary>
    Private m_EquipmentType As DigitalTacho.FileTGD.Dictionary.eEquipmentType = CType(&HFF, DigitalTacho.FileTGD.Dictionary.eEquipmentType)
    Private m_CountryCode As Byte = 0
    Private m_Cardnumber14 As String = String.Empty
    ''' <summary>
    ''' Unset dates use the DateNull and DateInfinite constants and not Date.MinValue. CheckDades
    ''' tests Date.MinValue, so a DateNull default passes its date checks unless the two values
    ''' happen to be equal.
    ''' </summary>
    Private m_CompanyInDate As Date = Constants.DateNull
    Private m_CompanyOutDate As Date = Constants.DateInfinite
    Private m_ExternalCode As String = String.Empty
    Private m_IdFlota As Integer = -1

    Private m_CreateDate As Date = Constants.DateNull
    Private m_CreateIdUSU As Integer = -1
    Private m_Comments As String = String.Empty
    Private m_UseFlotaContactYN As Boolean = False
    Private m_CountryPhone As Country = Country.Ninguno
    Private m_EMail As String = String.Empty
    Private m_PhoneNumber As String = String.Empty
    Private m_EnvioAvisos As Boolean = False
    Private m_DigitalYN As Boolean = False
    ''' <summary>
    ''' The Friend fields can be set by other code in the assembly without going through a property
    ''' setter, and so without setting m_Changed.
    ''' </summary>
    Friend m_CreateByCompany As Boolean = True
    Friend m_Surname As String = String.Empty
    Friend m_FirstNames As String = String.Empty
    Friend m_ExpireDate As Date = Constants.DateNull
    Friend m_BirthDate As Date = Constants.DateNull

    Friend m_LastTransferDate As Date = Constants.DateNull
	Friend m_SendAvisosWithJokerPhoneYN As Boolean = False
    Friend m_AffiliationNumber As String = String.Empty
    ''' <summary>
    ''' Starts True so that a new object is saved by DoSave even if no setter runs. wf_Find sets it
    ''' to False after it loads a row, and after that only the setters or Friend access set it
    ''' again.
    ''' </summary>
    Friend m_Changed As Boolean = True

    Public Sub New()
        m_EquipmentType = CType(&H1, DigitalTacho.FileTGD.Dictionary.eEquipmentType)
    End Sub
#End Region
    ''' <summary>
    ''' Setters of this kind set the new value and m_Changed only when the value differs, so
    ''' assigning a value equal to the stored one does not trigger a write in DoSave.
    ''' </summary>
    Public Property Comments() As String
        Get
            Return m_Comments
        End Get
        Set(ByVal value As String)
            If m_Comments <> value Then
                m_Comments = value
                m_Changed = True
            End If
        End Set
    End Property

    Public Property UseFlotaContactYN() As Boolean
        Get
            Return m_UseFlotaContactYN
        End Get
        Set(ByVal value As Boolean)
            If m_UseFlotaContactYN <> value Then
                m_UseFlotaContactYN = value
                m_Changed = True
            End If
        End Set
    End Property

    Public Property AffiliationNumber() As String
        Get
            Return Me.m_AffiliationNumber
        End Get
        Set(ByVal value As String)
            If Me.m_AffiliationNumber <> value Then
                Me.m_AffiliationNumber = value
                m_Changed = True
            End If
        End Set
    End Property

    Public Property EnvioAvisos() As Boolean
        Get
            Return m_EnvioAvisos
        End Get
        Set(ByVal value As Boolean)
            If m_EnvioAvisos <> value Then
                m_EnvioAvisos = value
                m_Changed = True
            End If
        End Set
    End Property

	Property SendAvisosWithJokerPhoneYN As Boolean
		Get
			Return m_SendAvisosWithJokerPhoneYN
		End Get
		Set(value As Boolean)
			If m_SendAvisosWithJokerPhoneYN <> value Then
				m_SendAvisosWithJokerPhoneYN = value
				m_Changed = True
			End If
		End Set
	End Property

    ''' <summary>
    ''' Compares the Code of the two countries rather than the objects themselves, so assigning a
    ''' different Country instance with the same Code is ignored and m_Changed stays as it was.
    ''' </summary>
    Public Property CountryPhone() As Country
        Get
            Return m_CountryPhone
        End Get
        Set(ByVal value As Country)
            If m_CountryPhone.Code <> value.Code Then
                m_CountryPhone = value
                m_Changed = True
            End If
        End Set
    End Property

    Public Property EMail() As String
        Get
            Return m_EMail
        End Get
        Set(ByVal value As String)
            If m_EMail <> value Then
                m_EMail = value
                m_Changed = True
            End If
        End Set
    End Property

    Public Property PhoneNumber() As String
        Get
            Return m_PhoneNumber
        End Get
        Set(ByVal value As String)
            If m_PhoneNumber <> value Then
                m_PhoneNumber = value
                m_Changed = True
            End If
        End Set
    End Property

    Public ReadOnly Property Id() As Integer
        Get
            Return m_Id
        End Get
    End Property
    Public Property DigitalYN() As Boolean
        Get
            Return m_DigitalYN
        End Get
        Set(ByVal value As Boolean)
            If m_DigitalYN <> value Then
                m_DigitalYN = value
                m_Changed = True
            End If
        End Set
    End Property
    Public Property IdORG() As Integer
        Get
            Return m_IdORG
        End Get
        Set(ByVal Value As Integer)
            If m_IdORG <> Value Then
                m_IdORG = Value
                m_Changed = True
            End If
        End Set
    End Property
    Public Property CountryCode() As Byte
        Get
            Return m_CountryCode
        End Get
        Set(ByVal Value As Byte)
            If m_CountryCode <> Value Then
                m_CountryCode = Value
                m_Changed = True
            End If
        End Set
    End Property

    Public Property EquipmentType() As eEquipmentType
        Get
            Return m_EquipmentType
        End Get
        Set(ByVal Value As eEquipmentType)
            If m_EquipmentType <> Value Then
                m_EquipmentType = Value
                m_Changed = True
            End If
        End Set
    End Property
    ''' <summary>
    ''' The card number can be assigned only while the record is unsaved (Id = -1); after an insert
    ''' or a load, any assignment throws, even when the value is the same. Unlike the other setters,
    ''' it leaves m_Changed untouched.
    ''' </summary>
    Public Property CardNumber14() As String
        Get
            Return m_Cardnumber14
        End Get
        Set(ByVal Value As String)
            If Id <> -1 Then
                Throw New InvalidOperationException("CardNumber already has a value")
            End If
            m_Cardnumber14 = Value
        End Set
    End Property
    ''' <summary>
    ''' Returns characters 1 to 9 when the card number starts with "E" and has at least 10
    ''' characters, for example "E12345678X0000" gives "12345678X"; any other value, including an
    ''' empty string, is returned unchanged.
    ''' </summary>
    Public ReadOnly Property NIF() As String
        Get
            If Not String.IsNullOrEmpty(Me.CardNumber14) Then
                If Me.CardNumber14(0) = "E"c AndAlso Me.CardNumber14.Length >= 10 Then
                    Return Me.CardNumber14.Substring(1, 9)
                End If
            End If
            Return Me.CardNumber14
        End Get
    End Property
    Public Property CompanyInDate() As Date
        Get
            Return m_CompanyInDate
        End Get
        Set(ByVal Value As Date)
            If m_CompanyInDate <> Value Then
                m_CompanyInDate = Value
                m_Changed = True
            End If
        End Set
    End Property
    Public Property CompanyOutDate() As Date
        Get
            Return m_CompanyOutDate
        End Get
        Set(ByVal Value As Date)
            If m_CompanyOutDate <> Value Then
                m_CompanyOutDate = Value
                m_Changed = True
            End If
        End Set
    End Property
    Public Property ExternalCode() As String
        Get
            Return m_ExternalCode
        End Get
        Set(ByVal Value As String)
            If m_ExternalCode <> Value Then
                m_ExternalCode = Value
                m_Changed = True
            End If
        End Set
    End Property
    Public Property IdFlota() As Integer
        Get
            Return m_IdFlota
        End Get
        Set(ByVal Value As Integer)
            If m_IdFlota <> Value Then
                m_IdFlota = Value
                m_Changed = True
            End If
        End Set
    End Property
    ''' <summary>
    ''' Surname, FirstNames, ExpireDate and BirthDate set m_Changed on every assignment, even when
    ''' the value is the same.
    ''' </summary>
    Public Property Surname() As String
        Get
            Return m_Surname
        End Get
        Set(ByVal Value As String)
            m_Surname = Value
            m_Changed = True
        End Set
    End Property
    ''' <summary>
    ''' Built on each call from the current surname and first names, so it always reflects unsaved
    ''' edits.
    ''' </summary>
    Public ReadOnly Property LargeName() As String
        Get
            Return DigitalTacho.Util.GetVisualLargeName(m_Surname, m_FirstNames)
        End Get
    End Property
    Public Property FirstNames() As String
        Get
            Return m_FirstNames
        End Get
        Set(ByVal Value As String)
            m_FirstNames = Value
            m_Changed = True
        End Set
    End Property
    Public Property ExpireDate() As Date
        Get
            Return m_ExpireDate
        End Get
        Set(ByVal Value As Date)
            m_ExpireDate = Value
            m_Changed = True
        End Set
    End Property
    Public Property BirthDate() As Date
        Get
            Return m_BirthDate
        End Get
        Set(ByVal Value As Date)
            m_BirthDate = Value
            m_Changed = True
        End Set
    End Property
    Public ReadOnly Property CreateByCompany() As Boolean
        Get
            Return m_CreateByCompany
        End Get
    End Property
    Public ReadOnly Property CreateDate() As Date
        Get
            Return m_CreateDate
        End Get
    End Property
    ''' <summary>
    ''' Looked up in the fleet cache by IdFlota on every read. CheckPhone receives this value from
    ''' CheckDades and reads its Contact when the fleet contact is used.
    ''' </summary>
    Public ReadOnly Property Flota() As Dominio.Flota
        Get
            Return Dominio.Flota.Cache.All(False).FindById(IdFlota)
        End Get
    End Property
    Public ReadOnly Property CreateIdUSU() As Integer
        Get
            Return m_CreateIdUSU
        End Get
    End Property
    Public ReadOnly Property LastTransferDate() As Date
        Get
            Return m_LastTransferDate
        End Get
    End Property
    ''' <summary>
    ''' True for new objects and for loaded objects that have been edited since wf_Find. DoSave does
    ''' not reset it after writing.
    ''' </summary>
    Public ReadOnly Property IsChanged() As Boolean
        Get
            Return m_Changed
        End Get
    End Property
    ''' <summary>
    ''' Uses the foreground database; see the three-argument overload.
    ''' </summary>
    Public Shared Function Find(ByVal userInfo As UserInfo, ByVal id As Integer) As Global.DigitalData.Dictionary.DataXOF
        Return Find(userInfo, id, False)
    End Function
    ''' <summary>
    ''' Id -1 returns a blank new object without querying. Otherwise the lookup goes through
    ''' wf_Find, which also returns a blank object (Id -1) when no row matches, so callers tell the
    ''' two outcomes apart by Id.
    ''' </summary>
    Public Shared Function Find(ByVal userInfo As UserInfo, ByVal id As Integer, ByVal _ExecuteBackground As Boolean) As Global.DigitalData.Dictionary.DataXOF
        If id = -1 Then Return New Global.DigitalData.Dictionary.DataXOF

        Dim dbBase As Ixtavex.DB.WorksDB = Nothing
        If _ExecuteBackground Then
            ' The background database is only attached to the QuerySQL here, and wf_Find decides
            ' where the query actually runs.
            dbBase = userInfo.WorksDBBackground
        Else
            dbBase = userInfo.WorksDB
        End If

        Dim oQuery As Ixtavex.DB.QuerySQL = New Ixtavex.DB.QuerySQL(dbBase)

        oQuery.Where = wf_GetWhereId(id)
        Return wf_Find(oQuery)
    End Function

    ''' <summary>
    ''' A null or empty external code returns a blank object without a query. The filter is on
    ''' ExternalCode alone, so when several rows share a code, the first row the database returns
    ''' wins.
    ''' </summary>
    Public Shared Function Find(ByVal userInfo As UserInfo, ByVal _ExternalCode As String) As Global.DigitalData.Dictionary.DataXOF
        If String.IsNullOrEmpty(_ExternalCode) Then Return New Global.DigitalData.Dictionary.DataXOF

        Dim dBase As Ixtavex.DB.WorksDB = userInfo.WorksDB
        Dim oQuery As Ixtavex.DB.QuerySQL = New Ixtavex.DB.QuerySQL(dBase)

        oQuery.Where = wf_GetWhereExternalCode(_ExternalCode)
        Return wf_Find(oQuery)
    End Function

    ''' <summary>
    ''' Shared by the GetIdBy methods: it reads only the Id of the first matching row and returns -1
    ''' when DoQuery returns False. It always queries the current user's WorksDB.
    ''' </summary>
    Private Shared Function getId(ByVal where As Ixtavex.DB.WhereSQL) As Integer
        Dim oQuery As New Ixtavex.DB.QuerySQL(Engine.Current.User.WorksDB)
        oQuery.Where = where
        oQuery.Select = "Id"
        oQuery.FromTable = "DTXOF"
        oQuery.RecTop = 1
        If Engine.Current.User.WorksDB.DoQuery(oQuery) Then
            Return fd.GetInt32(oQuery.ResultsRows(0), "Id")
        Else
            Return -1
        End If
    End Function

    Public Shared Function GetIdByFullCardNumber(ByVal _FullCardNumber As DigitalTacho.FileTGD.Dictionary.FullCardNumber) As Integer
        Return getId(wf_GetWhere(_FullCardNumber))
    End Function

    Public Shared Function GetIdByCardCode(ByVal cardCode As String) As Integer
        Return getId(wf_GetWhere(cardCode))
    End Function

    ''' <summary>
    ''' Matching depends only on firstNames, surname and the current user's IdOrg that wf_GetWhere
    ''' adds; names are compared exactly as passed, while DoSave stores them in upper case.
    ''' </summary>
    Public Shared Function GetIdByName(ByVal userInfo As UserInfo, ByVal _IdORG As Integer, ByVal firstNames As String, ByVal surname As String) As Integer
        Return getId(wf_GetWhere(firstNames, surname))
    End Function

    ''' <summary>
    ''' Matches IdORG, country code, equipment type and card number, the same four columns that
    ''' CheckDades treats as a duplicate key.
    ''' </summary>
    Public Shared Function FindByCardNumber(ByVal _FullCardNumber As DigitalTacho.FileTGD.Dictionary.FullCardNumber) As Global.DigitalData.Dictionary.DataXOF
        Dim oQuery As Ixtavex.DB.QuerySQL = New Ixtavex.DB.QuerySQL(Engine.Current.User.WorksDB)
        oQuery.Where = wf_GetWhere(_FullCardNumber)
        Return wf_Find(oQuery)
    End Function

    ''' <summary>
    ''' Matches on the card number and the current user's IdOrg only, so cards of any country or
    ''' equipment type with the same number can match, and the first row returned wins.
    ''' </summary>
    Public Shared Function FindByCardCode(ByVal _UserInfo As UserInfo, ByVal _CardNumber14 As String) As Global.DigitalData.Dictionary.DataXOF
        Dim oQuery As Ixtavex.DB.QuerySQL = New Ixtavex.DB.QuerySQL(_UserInfo.WorksDB)
        oQuery.Where = wf_GetWhere(_CardNumber14)
        Return wf_Find(oQuery)
    End Function

    ''' <summary>
    ''' Counts the rows whose IdFlota equals the fleet's Id, which is concatenated into the SQL text
    ''' as a number. It throws when DoQuery returns False, rather than returning 0.
    ''' </summary>
    Public Shared Function CountByFlota(ByVal _item As Dominio.Flota) As Integer
        Dim oQuery As New Ixtavex.DB.QuerySQL(Engine.Current.User.WorksDB)

        oQuery.Select = "count(*) as result"
        oQuery.RecTop = 0
        oQuery.FromTable = "DTXOF"
        oQuery.Where.String = "IdFlota = ( " & _item.Id & " )"

        If oQuery.DoQuery Then
            Return fd.GetInt32(oQuery.ResultsRows(0), "result")
        Else
            Throw New Exception("CountByFlota")
        End If
    End Function

#Region "Finds "
    ''' <summary>
    ''' Each wf_GetWhere overload scopes the filter to Engine.Current.User.IdOrg, not to any IdORG
    ''' stored on an object, and passes values as parameters.
    ''' </summary>
    Private Shared Function wf_GetWhere(ByVal firstNames As String, ByVal surname As String) As Ixtavex.DB.WhereSQL
        Dim oWhere As New Ixtavex.DB.WhereSQL
        oWhere.String = "IdORG=@pIdORG"
        oWhere.String &= " and FirstNames=@pFirstNames"
        oWhere.String &= " and Surname=@pSurname"

        oWhere.AddParam("pIdORG", Engine.Current.User.IdOrg)
        oWhere.AddParam("pFirstNames", firstNames)
        oWhere.AddParam("pSurname", surname)

        Return oWhere
    End Function
    Private Shared Function wf_GetWhere(ByVal cardCode As String) As Ixtavex.DB.WhereSQL
        Dim oWhere As New Ixtavex.DB.WhereSQL
        oWhere.String = "IdORG=@pIdORG"
        oWhere.String &= " and CardNumber14=@pCardNumber14"

        oWhere.AddParam("pIdORG", Engine.Current.User.IdOrg)
        oWhere.AddParam("pCardNumber14", cardCode)

        Return oWhere
    End Function
    Private Shared Function wf_GetWhere(ByVal _FullCardNumber As DigitalTacho.FileTGD.Dictionary.FullCardNumber) As Ixtavex.DB.WhereSQL
        Dim idOrg As Integer = Engine.Current.User.IdOrg
        Dim oWhere As New Ixtavex.DB.WhereSQL
        oWhere.String = "IdORG=@pIdORG"
        oWhere.String &= " and CountryCode=@pCountryCode"
        oWhere.String &= " and EquipmentType=@pEquipmentType"
        oWhere.String &= " and CardNumber14=@pCardNumber14"

        oWhere.AddParam("pIdORG", idOrg)
        ' The member state's numeric code and the equipment type cast to a byte match the forms
        ' that DoSave writes into CountryCode and EquipmentType.
        oWhere.AddParam("pCountryCode", _FullCardNumber.CardNumber.IssuingMemberState.NumericCode)
        oWhere.AddParam("pEquipmentType", CByte(_FullCardNumber.EquipmentType))
        oWhere.AddParam("pCardNumber14", _FullCardNumber.CardNumber.Number14)

        Return oWhere
    End Function

    ' Aques mètode basic per a la càrrega d'un registre de la taula DTXOF
    Private Shared Function wf_Find(ByVal oQuery As Ixtavex.DB.QuerySQL) As Global.DigitalData.Dictionary.DataXOF
        ' Created before the query so that a failed or empty query still returns an object, with
        ' default fields, Id -1 and m_Changed still True.
        Dim oXO As New DataXOF
        With oQuery
            ' carreguem dades generals del fitxer
            .Select = "*"
            .FromTable = "DTXOF"
            .RecTop = 1
            ' The query always runs on Engine.Current.User.WorksDB, whichever database the
            ' QuerySQL was built with. This includes the background database chosen in Find.
            If Engine.Current.User.WorksDB.DoQuery(oQuery) Then
                ' Only the first result row is read; extra matches are ignored.
                Dim row As DataRow = .ResultsRows(0)
                oXO.m_Id = fd.GetInt32(row, "Id")
                oXO.m_IdORG = fd.GetInt32(row, "IdORG")
                oXO.m_CountryCode = fd.GetByte(row, "CountryCode")
                oXO.m_EquipmentType = fd.GetEquipmentType(row, "EquipmentType")

                oXO.m_Cardnumber14 = fd.GetString(row, "CardNumber14")
                oXO.m_Surname = fd.GetString(row, "Surname")
                oXO.m_FirstNames = fd.GetString(row, "FirstNames")
                oXO.m_ExpireDate = fd.GetDate(row, "ExpireDate")
                oXO.m_BirthDate = fd.GetDate(row, "BirthDate")
                oXO.m_CompanyInDate = fd.GetDate(row, "CompanyInDate")
                oXO.m_CompanyOutDate = fd.GetDate(row, "CompanyOutDate")
                oXO.m_ExternalCode = fd.GetString(row, "ExternalCode")
                oXO.m_IdFlota = fd.GetInt32(row, "IdFlota")

                ' Yes/no columns are read in two ways: CreateByCompanyYN and UseFlotaContactYN as
                ' bytes through ConvertBooleanFromYN, EnvioAvisosYN and SendAvisosWithJokerPhoneYN
                ' as booleans. This mirrors how DoSave writes each of them.
                oXO.m_CreateByCompany = ConvertBooleanFromYN(fd.GetByte(row, "CreateByCompanyYN"))
                oXO.m_CreateDate = fd.GetDate(row, "CreateDate")
                oXO.m_CreateIdUSU = fd.GetInt32(row, "CreateIdUSU")

                oXO.m_LastTransferDate = fd.GetDate(row, "LastTransferDate")

                oXO.m_Comments = fd.GetString(row, "Comments")
                oXO.m_UseFlotaContactYN = ConvertBooleanFromYN(fd.GetByte(row, "UseFlotaContactYN"))
                oXO.m_EMail = fd.GetString(row, "EMail")
                ' The phone country is looked up by its stored code, so CountryPhone holds
                ' whatever Country.FindByCode returns for that code.
                oXO.m_CountryPhone = Country.FindByCode(fd.GetInt32(row, "CountryPhoneId"))
                oXO.m_PhoneNumber = fd.GetString(row, "PhoneNumber")
                oXO.m_EnvioAvisos = fd.GetBoolean(row, "EnvioAvisosYN")
				oXO.m_SendAvisosWithJokerPhoneYN = fd.GetBoolean(row, "SendAvisosWithJokerPhoneYN")
				oXO.m_AffiliationNumber = fd.GetString(row, "AffiliationNumber")
                ' Cleared last, after every field is filled directly, so that a freshly loaded
                ' record counts as unchanged and DoSave skips it until a setter runs.
                oXO.m_Changed = False
            End If
        End With

        Return oXO
    End Function

    Private Shared Function wf_GetWhereId(ByVal nId As Integer) As Ixtavex.DB.WhereSQL
        Dim oWhere As New Ixtavex.DB.WhereSQL
        oWhere.String = "Id=@pId"
        oWhere.AddParam("pId", nId)
        Return oWhere
    End Function

    Private Shared Function wf_GetWhereExternalCode(ByVal _ExternalCode As String) As Ixtavex.DB.WhereSQL
        Dim oWhere As New Ixtavex.DB.WhereSQL
        oWhere.String = "ExternalCode=@pExternalCode"
        oWhere.AddParam("pExternalCode", _ExternalCode)
        Return oWhere
    End Function

    ''' <summary>
    ''' The column name is concatenated into the SQL text and only the Id is a parameter.
    ''' UpdateXofer relies on this to reuse one helper for IdXof and IdXofVeh.
    ''' </summary>
    Private Shared Function wf_GetWhereXofer(ByVal fieldName As String, ByVal value As Integer) As Ixtavex.DB.WhereSQL
        Dim oWhere As New Ixtavex.DB.WhereSQL
        oWhere.String = fieldName & "=@pXoferId"
        oWhere.AddParam("pXoferId", value)
        Return oWhere
    End Function

#End Region

#Region "CheckDades"
    ''' <summary>
    ''' Raises an ApplicationException at the first rule that fails, in this order: birth date, card
    ''' length, phone, e-mail, duplicate card, company dates, names, then e-mail and phone again.
    ''' DoSave calls it before writing.
    ''' </summary>
    Public Shared Sub CheckDades(ByVal userInfo As UserInfo, ByVal xof As DataXOF)

        ' Comprovacio dades de entrada.
        ' 1) Checkeig de la data de naiximent:
        If xof.BirthDate = Date.MinValue Then
            ' Only Date.MinValue counts as missing here; see the note on the DateNull defaults.
            Throw New ApplicationException(My.Resources.Errors.FechaIncorrectaFormat(My.Resources.Errors.FechaNacimiento))
        End If

        ' 2) Checkeig longitud del camp Cargnumber
        If xof.CardNumber14.Trim.Length <> 14 _
                AndAlso xof.CardNumber14.Trim.Length <> 13 Then
            ' Accepts 13 or 14 characters after trimming, for example "AUTO-000000001" has 14. The
            ' message always cites 14, even though 13 is also accepted.
            Throw New ApplicationException(My.Resources.Errors.LongitudIncorrectaFormat(My.Resources.Errors.NumeroTarjeta, 14))
        End If

        ' 3) Comprovar que el telefon es correcte en comptes de globalitzar el checkeig
        '    En cas d’avisos -canvis, expiració, etc-, permetre qualsevol número de telèfon
        '    En cas de targetes fora de cicle, validant tots els casos, comprovar que el número de telèfon sigui vàlid
        If Not CheckPhone(xof.EnvioAvisos, _
                          xof.CountryPhone, _
                          xof.PhoneNumber, _
                          xof.UseFlotaContactYN, _
                          xof.SendAvisosWithJokerPhoneYN, _
                          xof.Flota) Then

            ' The phone rule depends on the flags, the fleet and the joker phone; see CheckPhone
            ' for the order in which they are tried.
            Throw New ApplicationException("Teléfono no válido")
        End If
        If Not CheckEMail(xof.EMail) Then
            Throw New ApplicationException("Correo-e no válido")
        End If

        ' 4)  Que CardNumber14 sigui únic en DTXOF. Recordar que la ajuntada xof es un xofer
        Dim oQuery As New Ixtavex.DB.QuerySQL(userInfo.WorksDB)
        ' Looks for another row with the same IdORG, country, equipment type and card number.
        ' Excluding the record's own Id lets an update keep its card, while a new record (Id -1)
        ' is compared against all rows.
        Dim oWhere As New Ixtavex.DB.WhereSQL
        oWhere.String = "IdORG=@pIdORG"
        oWhere.String &= " and CountryCode=@pCountryCode"
        oWhere.String &= " and EquipmentType=@pEquipmentType"
        oWhere.String &= " and CardNumber14=@pCardNumber14"
        oWhere.String &= " and Id<>@pId"
        oWhere.AddParam("pIdORG", xof.IdORG)
        oWhere.AddParam("pCountryCode", xof.CountryCode)
        ' Only cards of the record's own type count as duplicates.
        oWhere.AddParam("pEquipmentType", xof.EquipmentType)
        oWhere.AddParam("pCardNumber14", xof.CardNumber14)
        oWhere.AddParam("pId", xof.Id)
        oQuery.Where = oWhere
        oQuery.Select = "CardNumber14"
        oQuery.FromTable = "DTXOF"
        oQuery.RecTop = -1
        ' When DoQuery returns False, the duplicate check is treated as passed and validation goes
        ' on.
        If userInfo.WorksDB.DoQuery(oQuery) Then
            If oQuery.ResultsRows.Count > 0 Then
                Throw New ApplicationException(My.Resources.Errors.NumeroTarjetaRepetido)
            End If
        End If

        ' The company in and out dates are both required to differ from Date.MinValue; no order
        ' between them is checked.
        If xof.CompanyInDate = Date.MinValue Then
            Throw New ApplicationException(My.Resources.Errors.FechaIncorrectaFormat(My.Resources.Errors.FechaEntrada))
        End If
        If xof.CompanyOutDate = Date.MinValue Then
            Throw New ApplicationException(My.Resources.Errors.FechaIncorrectaFormat(My.Resources.Errors.FechaSalida))
        End If

        ' 5) Checkeig longitud i màxim camp nom
        If xof.FirstNames.Length = 0 _
                AndAlso xof.EquipmentType = eEquipmentType.Driver Then

            ' Empty first names and surnames are rejected only for eEquipmentType.Driver; other
            ' types may leave them empty but still have the 35-character maximum.
            Throw New ApplicationException(My.Resources.Errors.CampoVacioFormat(My.Resources.Errors.Nombre))
        End If
        If xof.FirstNames.Length > DataXOF.MaxLen.FirstNames Then
            Throw New ApplicationException(My.Resources.Errors.LongitudIncorrectaFormat(My.Resources.Errors.Nombre, DataXOF.MaxLen.FirstNames))
        End If

        ' 6) Checkeig longitud i màxim camp cognom
        If xof.Surname.Length = 0 _
                AndAlso xof.EquipmentType = eEquipmentType.Driver Then

            Throw New ApplicationException(My.Resources.Errors.CampoVacioFormat(My.Resources.Errors.Apellidos))
        End If
        If xof.Surname.Length > DataXOF.MaxLen.LastName Then
            Throw New ApplicationException(My.Resources.Errors.LongitudIncorrectaFormat(My.Resources.Errors.Apellidos, DataXOF.MaxLen.LastName))
        End If

        ' Check EMail
        If Not mUtils.empty(xof.EMail) AndAlso Not Validate.EMail(xof.EMail, DataXOF.MaxLen.EMail) Then
            ' Repeats the CheckEMail test, with a message that cites the maximum length.
            Throw New ApplicationException(My.Resources.Errors.LongitudIncorrectaFormat(My.Resources.Errors.CorreoE, DataXOF.MaxLen.EMail))
        End If

        ' Check PhoneNumber
        If Not mUtils.empty(xof.PhoneNumber) AndAlso Not Validate.PhoneNumber(xof.CountryPhone, xof.PhoneNumber) Then
            ' Validates a non-empty own phone number even when CheckPhone validated the fleet or
            ' joker phone instead, so an invalid own number still fails here.
            Throw New ApplicationException(My.Resources.Errors.LongitudIncorrectaFormat(My.Resources.Errors.NumeroTelefono, DataXOF.MaxLen.PhoneNumber))
        End If
    End Sub
#End Region

#Region "Unificacio Xofer"
    ''' <summary>
    ''' Maximum lengths used by CheckDades and CheckEMail; the other constants here are not read by
    ''' these methods.
    ''' </summary>
    Public Class MaxLen
        Public Const CardNumber As Integer = 14
        Public Const CardNumberOtherType As Integer = 13
        Public Const FirstNames As Integer = 35
        Public Const LastName As Integer = 35
        Public Const EMail As Integer = 100
        Public Const PhoneNumber As Integer = 9
        Public Const ExternalCode As Integer = 10
        Public Const AffiliationNumber As Integer = 20
    End Class

    ''' <summary>
    ''' Merges record xoferId2 into xoferId1 and returns False on any invalid Id pair, including
    ''' equal Ids, or on the first failed step. Steps already done are not undone.
    ''' </summary>
    Public Shared Function Unify(ByVal pathXOF As String, ByVal userInfo As UserInfo, ByVal xoferId1 As Integer, ByVal xoferId2 As Integer) As Boolean
        If xoferId1 = -1 Then Return False
        If xoferId2 = -1 Then Return False
        If xoferId1 = xoferId2 Then Return False

        ' The references are moved before the delete. DoDelete refuses while any DTDSK row still
        ' points at xoferId2, so moving the DTDSK rows first is what allows it.
        If Not UpdateXofer(userInfo, "DTDSK", "IdXof", xoferId1, xoferId2) Then Return False
        If Not UpdateXofer(userInfo, "DTFAULT", "IdXof", xoferId1, xoferId2) Then Return False
        If Not UpdateXofer(userInfo, "DTFERRY", "IdXof", xoferId1, xoferId2) Then Return False
        ' The extra clause is appended directly to "IdXofVeh=@pXoferId", so it needs its leading
        ' space; it limits the move to rows whose TypeDV is the driver value.
        If Not UpdateXofer(userInfo, "DTFILE", "IdXofVeh", " AND TypeDV = " & CByte(DigitalTacho.Dictionary.eTypeDV.Driver), xoferId1, xoferId2) Then Return False
        ' Runs before the delete because it loads xoferId2 to read its card number. Passing False
        ' copies the files and leaves the source folders in place.
        wf_MoveConductorFiles(userInfo, pathXOF, xoferId1, xoferId2, False)
        Dim xo As DataXOF = DataXOF.Find(userInfo, xoferId2)
        If Not DataXOF.DoDelete(userInfo, xo) Then Return False

        Return True
    End Function

    ''' <summary>
    ''' Goes month by month from the start date, taking the first day of each month while it is
    ''' before Today. Each month's folder is worked out from the card numbers of the two records,
    ''' and files from the second record's folder are placed into the first one's folder.
    ''' </summary>
    Private Shared Sub wf_MoveConductorFiles(ByVal userInfo As UserInfo, _
                               ByVal pathXOF As String, _
                               ByVal xoferId1 As Integer, _
                               ByVal xoferId2 As Integer, _
                               ByVal deleteOrigin As Boolean)
        ' recorrer desde 1-1-2000 fins al final de l’ultim mes
        Dim _StartDate As New Date(2000, 1, 1)
        Dim _SourceDir As String
        Dim _TargetDir As String
        ' Both records are loaded once, so a record that does not exist gives an empty card number
        ' to GestorPaths for every month.
        Dim _Xof1 As DataXOF = DataXOF.Find(userInfo, xoferId1)
        Dim _Xof2 As DataXOF = DataXOF.Find(userInfo, xoferId2)

        Do While _StartDate < Today

            'Conductor1
            _TargetDir = GestorPaths.GetDestinationPathXOF(pathXOF, _StartDate, _Xof1.CardNumber14)

            'Conductor2
            _SourceDir = GestorPaths.GetDestinationPathXOF(pathXOF, _StartDate, _Xof2.CardNumber14)

            ' min les activitats del conductor origen
            If IO.Directory.Exists(_SourceDir) Then

                ' traslladar els fitxers del directori origen al destinatari
                ' per a cada fitxer, copiar si no existeix en desti, i finalment esborrar el de l’origen
                If Not IO.Directory.Exists(_TargetDir) Then
                    ' Created only when the source folder exists, so months with no files for the
                    ' second record leave no empty folders behind.
                    IO.Directory.CreateDirectory(_TargetDir)
                End If

                Dim _TargetFileName As String
                For Each _SourceFileName As String In IO.Directory.GetFiles(_SourceDir)

                    ' Avoids a double separator when the destination path already ends in a
                    ' backslash.
                    If _TargetDir.EndsWith("\") Then
                        _TargetFileName = _TargetDir & IO.Path.GetFileName(_SourceFileName)
                    Else
                        _TargetFileName = _TargetDir & "\" & IO.Path.GetFileName(_SourceFileName)
                    End If
                    ' A file whose name already exists at the destination is skipped, so the first
                    ' record's copy wins and nothing is overwritten.
                    If Not IO.File.Exists(_TargetFileName) Then
                        Try
                            ' 661 - EL fitxer de _SourceFileName comença/finalitza per punt.
                            '       Aquest fitxer queda amagat de la llista de fitxers.
                            '       Cal moure el fitxer ... en aquest cas ... fer la còpia
                            If deleteOrigin Then
                                IO.File.Move(_SourceFileName, _TargetFileName)
                            Else
                                IO.File.Copy(_SourceFileName, _TargetFileName, True)
                            End If
                        Catch ex As Exception
                            ' If the move or copy throws, a single copy with overwrite is tried.
                            ' An exception from this fallback is not caught and leaves the loop.
                            IO.File.Copy(_SourceFileName, _TargetFileName, True)
                        End Try
                    End If
                Next
            End If
            _StartDate = _StartDate.AddMonths(1)
        Loop
    End Sub

    Private Shared Function UpdateXofer(ByVal userInfo As UserInfo, _
                                        ByVal tableName As String, _
                                        ByVal fieldName As String, _
                                        ByVal xoferId1 As Integer, _
                                        ByVal xoferId2 As Integer) As Boolean
        Return UpdateXofer(userInfo, tableName, fieldName, "", xoferId1, xoferId2)
    End Function
    ''' <summary>
    ''' Selects the rows whose fieldName equals xoferId2, plus any extra clause, and when DoQuery
    ''' returns True, updates those same rows to xoferId1 using the same Where. Returns False only
    ''' when that update fails.
    ''' </summary>
    Private Shared Function UpdateXofer(ByVal userInfo As UserInfo, _
                                        ByVal tableName As String, _
                                        ByVal fieldName As String, _
                                        ByVal whereClause As String, _
                                        ByVal xoferId1 As Integer, _
                                        ByVal xoferId2 As Integer) As Boolean
        Dim query As New Ixtavex.DB.QuerySQL(userInfo.WorksDB)
        query.FromTable = tableName
        query.Where = wf_GetWhereXofer(fieldName, xoferId2)
        If whereClause <> String.Empty Then
            query.Where.String &= whereClause
        End If
        query.Select = fieldName
        query.Order = String.Empty
        If userInfo.WorksDB.DoQuery(query) Then
            Dim edit As New Ixtavex.DB.EditSQL(userInfo.WorksDB)
            edit.Table = query.FromTable
            edit.Where = query.Where
            edit.Add(fieldName, xoferId1)
            If Not edit.DoUpdate() Then Return False
        End If
        Return True
    End Function
#End Region

#Region "Save"
    ''' <summary>
    ''' Writes one DTXOF row. It exits without validating or writing when m_Changed is False.
    ''' Otherwise it calls CheckDades, which may throw, and then inserts or updates depending on
    ''' isInsert, not on the Id.
    ''' </summary>
    Public Shared Sub DoSave(ByVal userInfo As UserInfo, ByVal xof As DataXOF, ByVal isInsert As Boolean)
        ' Nothing is written unless m_Changed is set. The setter of CardNumber14 does not set it,
        ' as it only takes a value on a record not yet stored, which starts changed.
        If Not xof.m_Changed Then Exit Sub

        CheckDades(userInfo, xof)

        Dim nId As Integer
        Dim oEdit As New Ixtavex.DB.EditSQL(userInfo.WorksDB)
        oEdit.Table = DataXOF.Fields.Table


        If isInsert Then
            ' The new Id is one more than the value DoGetLastInt32 returns for the Id column, for
            ' example 41 gives 42. It is only copied into the object after the insert succeeds.
            nId = userInfo.WorksDB.DoGetLastInt32(DataXOF.Fields.Table, DataXOF.Fields.Id) + 1
            oEdit.Add(DataXOF.Fields.Id, nId)
            ' CreateDate, CreateIdUSU and LastTransferDate are written only on insert. Updates
            ' leave the stored values, and DoSaveLastUpload maintains LastTransferDate afterwards.
            oEdit.Add(DataXOF.Fields.CreateDate, Date.Now)
            oEdit.Add(DataXOF.Fields.CreateIdUSU, userInfo.Id)
            oEdit.Add(DataXOF.Fields.LastTransferDate, xof.LastTransferDate)
        End If

        oEdit.Add(DataXOF.Fields.IdORG, xof.IdORG)

        oEdit.Add(DataXOF.Fields.CountryCode, xof.CountryCode)
        oEdit.Add(DataXOF.Fields.EquipmentType, CByte(xof.EquipmentType))
        ' The card number and both names are stored in upper case, while the object keeps the case
        ' it was given.
        oEdit.Add(DataXOF.Fields.CardNumber14, xof.CardNumber14.ToUpper)

        oEdit.Add(DataXOF.Fields.Surname, xof.Surname.ToUpper)
        oEdit.Add(DataXOF.Fields.FirstNames, xof.FirstNames.ToUpper)
        oEdit.Add(DataXOF.Fields.ExpireDate, xof.ExpireDate)
        oEdit.Add(DataXOF.Fields.BirthDate, xof.BirthDate)
        oEdit.Add(DataXOF.Fields.CompanyInDate, xof.CompanyInDate)
        oEdit.Add(DataXOF.Fields.CompanyOutDate, xof.CompanyOutDate)
        oEdit.Add(DataXOF.Fields.IdFlota, xof.IdFlota)
        oEdit.Add(DataXOF.Fields.ExternalCode, xof.ExternalCode)
        oEdit.Add(DataXOF.Fields.CreateByCompanyYN, ConvertBooleanToYN(xof.CreateByCompany))

        oEdit.Add(DataXOF.Fields.Comments, xof.Comments)
        oEdit.Add(DataXOF.Fields.UseFlotaContactYN, ConvertBooleanToYN(xof.UseFlotaContactYN))
        oEdit.Add(DataXOF.Fields.EMail, xof.EMail)
        oEdit.Add(DataXOF.Fields.CountryPhoneId, xof.CountryPhone.Code)
        oEdit.Add(DataXOF.Fields.PhoneNumber, xof.PhoneNumber)
        oEdit.Add(DataXOF.Fields.EnvioAvisosYN, xof.EnvioAvisos)
        oEdit.Add(DataXOF.Fields.DigitalYN, xof.DigitalYN)
        oEdit.Add(DataXOF.Fields.SendAvisosWithJokerPhoneYN, xof.SendAvisosWithJokerPhoneYN)
        oEdit.Add(DataXOF.Fields.AffiliationNumber, xof.AffiliationNumber)

        If isInsert Then
            If oEdit.DoInsert() Then
                xof.m_Id = nId
            Else
                xof.m_Id = -1
                ' Id is reset to -1 before the throw, so the object still counts as unsaved and a
                ' retry can insert it again.
                Throw New Exception("SQL Operation Exception while processing Insert")
            End If
        Else
            ' An update needs a stored Id. The Where comes from that Id, so one row at most is
            ' changed.
            If xof.Id = -1 Then Throw New Exception("SQL Operation Exception NULL Id not allowed on Update")
            oEdit.Where = wf_GetWhereId(xof.Id)
            If Not oEdit.DoUpdate() Then Throw New Exception("SQL Operation Exception while processing Update")
        End If
    End Sub

    ''' <summary>
    ''' Reads every card number starting with "AUTO-" in descending text order and takes the first
    ''' one whose text from index 6 onwards is numeric. For "AUTO-000000041" that text is
    ''' "00000041", which gives 42 and then "AUTO-000000042".
    ''' </summary>
    Public Shared Function GetNextAutomaticCardNumber(ByVal userInfo As UserInfo) As String

        Dim Query As New Ixtavex.DB.QuerySQL(userInfo.WorksDB)

        Query.Where.String = "LEFT(CardNumber14,5) ='AUTO-'"
        Query.Select = "CardNumber14"
        Query.FromTable = "DTXOF"
        Query.RecTop = -1
        Query.Order = "CardNumber14 DESC"

        ' With no matching rows, this "1" becomes "AUTO-000000001". If no row gives a numeric
        ' text, the last row's text is left here and the result falls back to the same value.
        Dim nextAutomaticCardNumber As String = "1"
        If userInfo.WorksDB.DoQuery(Query) Then
            For i As Integer = 0 To Query.ResultsRows.Count - 1
                nextAutomaticCardNumber = fd.GetString(Query.ResultsRows(i), "CardNumber14").Substring(6)
                If IsNumeric(nextAutomaticCardNumber) Then
                    nextAutomaticCardNumber = CStr(Integer.Parse(nextAutomaticCardNumber) + 1)
                    Exit For
                End If
            Next
        End If
        If IsNumeric(nextAutomaticCardNumber) Then
            ' Pads to 9 digits so that, up to 999999999, the result is 14 characters long and
            ' sorts correctly in the descending text order used above.
            nextAutomaticCardNumber = "AUTO-" & nextAutomaticCardNumber.PadLeft(9, "0"c)
        Else
            nextAutomaticCardNumber = "AUTO-000000001"
        End If

        Return nextAutomaticCardNumber
    End Function
#End Region

    Public Shared Function DoSaveLastUpload(ByVal userInfo As UserInfo, ByVal id As Integer, ByVal saveDate As Date) As Boolean
        Return DoSaveLastUpload(userInfo, id, saveDate, False)
    End Function
    ''' <summary>
    ''' Advances LastTransferDate only when saveDate is later than the stored date, or when the
    ''' stored date is after the cut-off in the code; that lets the far-future DateInfinite-style
    ''' value be replaced. Returns False for Id -1, for a failed query or for a failed update.
    ''' </summary>
    Public Shared Function DoSaveLastUpload(ByVal userInfo As UserInfo, ByVal id As Integer, ByVal saveDate As Date, ByVal _ExecuteBackground As Boolean) As Boolean
        If id = -1 Then Return False

        Dim dbBase As Ixtavex.DB.WorksDB = Nothing
        If _ExecuteBackground Then
            dbBase = userInfo.WorksDBBackground
        Else
            dbBase = userInfo.WorksDB
        End If

        Dim dr As Data.DataRow
        Dim oQuery As New Ixtavex.DB.QuerySQL(dbBase)
        oQuery.FromTable = "DTXOF"
        oQuery.Where = wf_GetWhereId(id)
        oQuery.RecTop = 1
        oQuery.Select = "LastTransferDate"
        oQuery.Order = String.Empty
        If Not dbBase.DoQuery(oQuery) Then Return False
        dr = oQuery.ResultsRows(0)
        ' Example: stored last month and saveDate today, so the stored date is earlier and the
        ' update runs; stored today and saveDate last month returns True without writing.
        If saveDate <= fd.GetDate(dr, "LastTransferDate") AndAlso fd.GetDate(dr, "LastTransferDate") <= New Date(2100, 1, 1) Then Return True
        Dim edit As New Ixtavex.DB.EditSQL(dbBase)
        edit.Table = oQuery.FromTable
        edit.Where = oQuery.Where
        edit.Add("LastTransferDate", saveDate)
        If Not edit.DoUpdate() Then Return False

        Return True
    End Function

    ''' <summary>
    ''' Writes straight to the row by Id, bypassing DoSave and CheckDades; any object already loaded
    ''' for that Id keeps its old Comments.
    ''' </summary>
    Public Shared Function ClearComments(ByVal userInfo As UserInfo, ByVal idXof As Integer) As Boolean
        Dim edit As New Ixtavex.DB.EditSQL(userInfo.WorksDB)
        edit.Table = "DTXOF"
        edit.Where = wf_GetWhereId(idXof)
        edit.Add("Comments", String.Empty)
        Return edit.DoUpdate()
    End Function

    ''' <summary>
    ''' Refuses unsaved records. The expression xof(userInfo) calls the default property
    ''' AllowDelete, so the delete also stops while DTDSK still references the record.
    ''' </summary>
    Public Shared Function DoDelete(ByVal userInfo As UserInfo, ByVal xof As DataXOF) As Boolean
        If xof.Id = -1 Then Return False
        If Not xof(userInfo) Then Return False

        Dim Query As New Ixtavex.DB.DeleteSQL(userInfo.WorksDB)
        Query.Table = DataXOF.Fields.Table
        Query.Where = wf_GetWhereId(xof.Id)

        Return Query.DoDelete
    End Function

#Region "Allow"
    ''' <summary>
    ''' Declared Default, so an instance indexed with a UserInfo returns this value. It returns
    ''' False when at least one DTDSK row has IdXof equal to this record's Id, and True when there
    ''' are none or DoQuery returns False.
    ''' </summary>
    Default Public ReadOnly Property AllowDelete(ByVal userInfo As UserInfo) As Boolean
        Get
            Dim oQuery As Ixtavex.DB.QuerySQL = New Ixtavex.DB.QuerySQL(userInfo.WorksDB)

            oQuery.Where.String = "IdXof = @pId"
            oQuery.Where.Parameters.Add("pId", Id)
            oQuery.Select = "Id"
            oQuery.FromTable = "DTDSK"
            oQuery.RecTop = -1
            If userInfo.WorksDB.DoQuery(oQuery) Then
                If oQuery.ResultsRows.Count > 0 Then Return False
            End If

            Return True
        End Get
    End Property
#End Region

#Region "Checks"
    ''' <summary>
    ''' An empty or null address is allowed; any other value must pass Validate.EMail within
    ''' MaxLen.EMail.
    ''' </summary>
    Public Shared Function CheckEMail(ByVal _value As String) As Boolean
        If String.IsNullOrEmpty(_value) Then Return True

        Return Validate.EMail(_value, DataXOF.MaxLen.EMail)
    End Function
    ''' <summary>
    ''' The first rule that applies decides the result. With the joker phone, the organisation's
    ''' joker number is validated. With the fleet contact and alerts on, the fleet contact phone is
    ''' validated. With alerts on, the record's own phone is validated.
    ''' </summary>
    Public Shared Function CheckPhone(ByVal _enviarAvisos As Boolean, ByVal _countryPhone As Country, ByVal _phoneNumber As String, ByVal _useFlotaContact As Boolean, ByVal _useJockerPhone As Boolean, ByVal _flota As Dominio.Flota) As Boolean
        If _useJockerPhone Then Return Validate.PhoneNumber(Dominio.Org.PhoneJokerCountry, Dominio.Org.PhoneJokerNumber)
        If _useFlotaContact Then
            If _enviarAvisos Then Return Validate.PhoneNumber(_flota.Contact.CountryPhone, _flota.Contact.PhoneNumber)
        End If

        If _enviarAvisos Then Return Validate.PhoneNumber(_countryPhone, _phoneNumber)
        ' With alerts off, a record may have no phone at all, meaning the country is Ninguno and
        ' the number is empty; any other combination must pass validation. For example, a country
        ' with an empty number still goes to Validate.PhoneNumber.
        Return (_countryPhone.IsNinguno AndAlso String.IsNullOrEmpty(_phoneNumber)) OrElse Validate.PhoneNumber(_countryPhone, _phoneNumber)
    End Function

#End Region
End Class
End Namespace
