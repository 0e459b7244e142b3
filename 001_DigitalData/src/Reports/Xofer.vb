' Represents one driver row from the DTXOF table as a mostly read-only object, with lookups by Id
' or external code, a sentinel Empty instance, a small collection type and a lazily filled shared
' cache. Rows become objects through the DataRow constructor, which resolves the fleet and the
' phone country through their own lookups. Parse asks Xofer.Cache first and falls back to a
' single-row database read. The cache is filled by XoferCollection.DoRead with enabled,
' company-created drivers of all fleets and no comments, so drivers outside that set reach Parse
' only through the fallback read. The contact properties choose between the fleet's contact, the
' organisation's joker phone and the driver's own details.
Imports Ixtavex.DB
Imports DigitalData.Dictionary

Namespace Reports

Public Class Xofer

	''' <summary>
	''' Sentinel returned instead of Nothing by Parse and the lookups. It keeps every field at its
	''' initializer, so its Id is -1, and IsEmpty compares against that.
	''' </summary>
	Public Shared ReadOnly Empty As New Xofer

#Region " Constructor & Factory Methods "

	Private Sub New()
		'Use for Xofer.Empty and Xofer.Cache item empty
	End Sub

    Friend Sub New(ByVal oDataRow As DataRow)
        Me.New(oDataRow, False)
    End Sub
    ''' <summary>
    ''' Reads each column through the fd helpers. Comments is read only when selectDetails is True,
    ''' so objects built through the one-argument overload, including those from DoRead, keep
    ''' Comments empty. Flota and CountryPhone are resolved to objects here rather than kept as ids.
    ''' </summary>
    Friend Sub New(ByVal oDataRow As DataRow, ByVal selectDetails As Boolean)
		m_Id = fd.GetInt32(oDataRow, Fields.Id)
		m_IdORG = fd.GetInt32(oDataRow, Fields.IdORG)
		m_CountryCode = fd.GetByte(oDataRow, Fields.CountryCode)
		m_EquipmentType = fd.GetEquipmentType(oDataRow, Fields.EquipmentType)
		m_CardNumber14 = fd.GetString(oDataRow, Fields.CardNumber14)
		m_FirstNames = fd.GetString(oDataRow, Fields.FirstNames)
		m_Surname = fd.GetString(oDataRow, Fields.Surname)
		m_BirthDate = fd.GetDate(oDataRow, Fields.BirthDate)
		m_ExpireDate = fd.GetDate(oDataRow, Fields.ExpireDate)
		m_CompanyInDate = fd.GetDate(oDataRow, Fields.CompanyInDate)
		m_CompanyOutDate = fd.GetDate(oDataRow, Fields.CompanyOutDate)
        m_flota = Dominio.Flota.Cache.All.FindById(fd.GetInt32(oDataRow, Fields.IdFlota))
		m_ExternalCode = fd.GetString(oDataRow, Fields.ExternalCode)
        m_UseFlotaContact = fd.GetBoolean(oDataRow, Fields.UseFlotaContactYN)
        m_CountryPhone = Dictionary.Country.FindByCode(fd.GetInt32(oDataRow, Fields.CountryPhoneId))
        m_PhoneNumber = fd.GetString(oDataRow, Fields.PhoneNumber)
        m_EMail = fd.GetString(oDataRow, Fields.EMail)
        m_EnvioAvisos = fd.GetBoolean(oDataRow, Fields.EnvioAvisosYN)
        m_SendAvisosWithJokerPhoneYN = fd.GetBoolean(oDataRow, Fields.SendAvisosWithJokerPhoneYN)
		m_AffiliationNumber = fd.GetString(oDataRow, Fields.AffiliationNumber)
		If selectDetails Then m_Comments = fd.GetString(oDataRow, Fields.Comments)
		m_LastTransferDate = fd.GetDate(oDataRow, Fields.LastTransferDate)
	End Sub

	''' <summary>
	''' Builds a query by Id and returns Nothing, not Empty, when DoQuery returns Nothing; Parse
	''' turns that into Empty. The row is read without comments.
	''' </summary>
	Public Shared Function DoRead(ByVal userInfo As UserInfo, ByVal idXofer As Integer) As Xofer
		Dim q As QuerySQL = wf_GetQuery(userInfo, idXofer)
		q = DigitalData.DoQuery(userInfo, q)
		If q Is Nothing Then Return Nothing
		Return New Xofer(q.ResultsRows(0))
	End Function
	''' <summary>
	''' Same as the Id lookup but matches ExternalCode; the first returned row becomes the object.
	''' </summary>
	Public Shared Function DoRead(ByVal userInfo As UserInfo, ByVal _ExternalCode As String) As Xofer
		Dim q As QuerySQL = wf_GetQuery(userInfo, _ExternalCode)
		q = DigitalData.DoQuery(userInfo, q)
		If q Is Nothing Then Return Nothing
		Return New Xofer(q.ResultsRows(0))
	End Function
	Private Shared Function wf_GetQuery(ByVal userInfo As UserInfo, ByVal _IdXofer As Integer) As QuerySQL
		Dim q As New QuerySQL(userInfo.WorksDB)
		q.Where.String = "%dtxof%.Id=@pIdXof"
		q.Where.AddParam("pIdXof", _IdXofer)
		q.RecTop = 1
		q.Select = "%dtxof%.*"
		Return q
    End Function
    Private Shared Function wf_GetQuery(ByVal userInfo As UserInfo, ByVal _ExternalCode As String) As QuerySQL
		Dim q As New QuerySQL(userInfo.WorksDB)
		q.Where.String = "%dtxof%.ExternalCode=@pExternalCode"
		q.Where.AddParam("pExternalCode", _ExternalCode)
		q.RecTop = 1
		q.Select = "%dtxof%.*"
		Return q
	End Function

#End Region
#Region " Properties METODOS "

    ''' <summary>
    ''' Defaults to -1, the value Empty keeps and IsEmpty tests for; objects built from a row
    ''' overwrite it from the Id column.
    ''' </summary>
    Private m_Id As Integer = -1
	Public ReadOnly Property Id() As Integer
		Get
			Return m_Id
		End Get
	End Property

	Private m_IdORG As Integer = -1
	Public ReadOnly Property IdORG() As Integer
        Get
            Return m_IdORG
        End Get
    End Property

    Private m_CountryCode As Byte = 0
    Public ReadOnly Property CountryCode() As Byte
        Get
            Return m_CountryCode
        End Get
    End Property

    Private m_EquipmentType As DigitalTacho.FileTGD.Dictionary.eEquipmentType = DigitalTacho.FileTGD.Dictionary.eEquipmentType.Empty
    Public ReadOnly Property EquipmentType() As DigitalTacho.FileTGD.Dictionary.eEquipmentType
        Get
            Return m_EquipmentType
        End Get
    End Property

    Private m_CardNumber14 As String = String.Empty
    Public ReadOnly Property CardNumber14() As String
        Get
            Return m_CardNumber14
        End Get
    End Property

    ''' <summary>
    ''' Derives the tax id from the card number. An empty value, one not starting with E, or one
    ''' shorter than 10 characters comes back unchanged; otherwise the 9 characters after the E are
    ''' returned, e.g. E12345678Z0000 gives 12345678Z.
    ''' </summary>
    Public ReadOnly Property NIF() As String
        Get
            If String.IsNullOrEmpty(Me.CardNumber14) Then Return Me.CardNumber14
            If Me.CardNumber14.Chars(0) <> "E"c Then Return Me.CardNumber14
            If Me.CardNumber14.Length < 10 Then Return Me.CardNumber14
            Return Me.CardNumber14.Substring(1, 9)
        End Get
    End Property

    ''' <summary>
    ''' Default property, so callers can write item(userInfo). The viewing user's country code, the
    ''' card's own country code and the raw number are all passed to GetVisualCardNumber.
    ''' </summary>
    Default Public ReadOnly Property VisualCardNumber(ByVal m_UserInfo As UserInfo) As String
        Get
            Return DigitalTacho.Util.GetVisualCardNumber(m_UserInfo.CountryCode, m_CountryCode, m_CardNumber14)
        End Get
    End Property

    Private m_Surname As String = String.Empty
    Public ReadOnly Property Surname() As String
        Get
            Return m_Surname
        End Get
    End Property

    Private m_FirstNames As String = String.Empty
    Public ReadOnly Property FirstNames() As String
        Get
            Return m_FirstNames
        End Get
    End Property

    Public ReadOnly Property LargeName() As String
        Get
            Return DigitalTacho.Util.GetVisualLargeName(m_Surname, m_FirstNames)
        End Get
    End Property

    Private m_BirthDate As Date = Constants.DateNull
    Public ReadOnly Property BirthDate() As Date
        Get
            Return m_BirthDate
        End Get
    End Property

    Private m_ExpireDate As Date = Constants.DateNull
    Public ReadOnly Property ExpireDate() As Date
        Get
            Return m_ExpireDate
        End Get
    End Property
    ''' <summary>
    ''' CompanyInDate and CompanyOutDate bound the employment window that XoferCollection uses to
    ''' tell enabled drivers from disabled ones. The setters change only this object; nothing in
    ''' this class saves them.
    ''' </summary>
    Private m_CompanyInDate As Date = Constants.DateNull
    Public Property CompanyInDate() As Date
        Get
            Return m_CompanyInDate
        End Get
        Set(ByVal value As Date)
            m_CompanyInDate = Value
        End Set
    End Property
    Private m_CompanyOutDate As Date = Constants.DateNull
    Public Property CompanyOutDate() As Date
        Get
            Return m_CompanyOutDate
        End Get
        Set(ByVal value As Date)
            m_CompanyOutDate = Value
        End Set
    End Property

	Private m_ExternalCode As String = String.Empty
	Public Property ExternalCode() As String
		Get
			Return m_ExternalCode
		End Get
		Set(ByVal Value As String)
            m_ExternalCode = Value
		End Set
    End Property
	Private m_AffiliationNumber As String = String.Empty
	Public Property AffiliationNumber() As String
		Get
			Return m_AffiliationNumber
		End Get
		Set(ByVal Value As String)
            m_AffiliationNumber = Value
		End Set
    End Property

    ''' <summary>
    ''' Starts as NINGUNA when the object is not built from a row; NameFlota reads Name from it
    ''' directly.
    ''' </summary>
    Private m_flota As Dominio.Flota = Dominio.Flota.NINGUNA
    Public Property Flota() As Dominio.Flota
        Get
            Return m_flota
        End Get
        Set(ByVal Value As Dominio.Flota)
            m_flota = Value
        End Set
    End Property

    Public ReadOnly Property NameFlota() As String
        Get
            Return m_flota.Name
        End Get
    End Property

    Private m_LastTransferDate As Date = Constants.DateNull
    Public ReadOnly Property LastTransferDate() As Date
        Get
            Return m_LastTransferDate
        End Get
    End Property

    Private m_Comments As String = String.Empty
    Public ReadOnly Property Comments() As String
        Get
            Return m_Comments
        End Get
    End Property

    ''' <summary>
    ''' Compares ids rather than references, so any instance whose Id is -1 counts as empty.
    ''' </summary>
    Public ReadOnly Property IsEmpty() As Boolean
        Get
            Return (Me.Id = Empty.Id)
        End Get
    End Property

    Private m_UseFlotaContact As Boolean = False
    Public Property UseFlotaContact() As Boolean
        Get
            Return m_UseFlotaContact
        End Get
        Set(ByVal Value As Boolean)
            m_UseFlotaContact = Value
        End Set
    End Property
    Private m_EnvioAvisos As Boolean
    Public Property EnvioDeAvisos() As Boolean
        Get
            Return m_EnvioAvisos
        End Get
        Set(ByVal Value As Boolean)
            m_EnvioAvisos = Value
        End Set
    End Property
    Private m_SendAvisosWithJokerPhoneYN As Boolean
    Public Property SendAvisosWithJokerPhone() As Boolean
        Get
            Return m_SendAvisosWithJokerPhoneYN
        End Get
        Set(ByVal Value As Boolean)
            m_SendAvisosWithJokerPhoneYN = Value
        End Set
    End Property
    Private m_CountryPhone As Dictionary.Country = Dictionary.Country.Ninguno
    Public Property CountryPhone() As Dictionary.Country
        Get
            Return m_CountryPhone
        End Get
        Set(ByVal Value As Dictionary.Country)
            m_CountryPhone = Value
        End Set
    End Property
    Private m_PhoneNumber As String = String.Empty
    Public Property PhoneNumber() As String
        Get
            Return m_PhoneNumber
        End Get
        Set(ByVal Value As String)
            m_PhoneNumber = Value
        End Set
    End Property
    Private m_EMail As String = String.Empty
    Public Property EMail() As String
        Get
            Return m_EMail
        End Get
        Set(ByVal Value As String)
            m_EMail = Value
        End Set
    End Property
    ''' <summary>
    ''' Picks the source in a fixed order: the fleet contact when UseFlotaContact is set, else the
    ''' organisation joker phone when SendAvisosWithJokerPhone is set, else the driver's own number.
    ''' It reports only whether the chosen source is non-empty and never falls through to the next
    ''' one.
    ''' </summary>
    Public ReadOnly Property HasPhoneContact() As Boolean
        Get
            If Me.UseFlotaContact Then Return (Me.Flota.Contact.PhoneNumber.Length > 0)
            If Me.SendAvisosWithJokerPhone Then Return (Dominio.Org.PhoneJokerNumber.Length > 0)
            Return (Me.PhoneNumber.Length > 0)
        End Get
    End Property
    ''' <summary>
    ''' Like HasPhoneContact but with no joker option: the fleet contact's email when
    ''' UseFlotaContact is set, otherwise the driver's own.
    ''' </summary>
    Public ReadOnly Property HasEMailContact() As Boolean
        Get
            If Me.UseFlotaContact Then Return (Me.Flota.Contact.EMail.Length > 0)
            Return (Me.EMail.Length > 0)
        End Get
    End Property
    Public ReadOnly Property VisualContactEMail() As String
        Get
            If Not Me.HasEMailContact Then Return String.Empty
            If Me.UseFlotaContact Then Return Me.Flota.Contact.EMail
            Return Me.EMail
        End Get
    End Property
    ''' <summary>
    ''' Follows the same precedence as HasPhoneContact and returns an empty string when that is
    ''' False. Prefix and number always come from the same source, e.g. prefix 34 with number
    ''' 600111222 gives (+34) 600111222.
    ''' </summary>
    Public ReadOnly Property VisualContactPhoneNumber() As String
        Get
            If Not Me.HasPhoneContact Then Return String.Empty
            Dim country As Dictionary.Country
            Dim phoneNum As String
            If Me.UseFlotaContact Then
                phoneNum = Me.Flota.Contact.PhoneNumber
                country = Me.Flota.Contact.CountryPhone
            ElseIf Me.SendAvisosWithJokerPhone Then
                phoneNum = Dominio.Org.PhoneJokerNumber
                country = Dominio.Org.PhoneJokerCountry
            Else
                phoneNum = Me.PhoneNumber
                country = Me.CountryPhone
            End If
            Return String.Format("(+{0}) {1}", country.Prefix, phoneNum)
        End Get
    End Property

    Friend PageNumber As Integer = 0

#End Region

#Region " Utilities "

    ''' <summary>
    ''' A fleet flagged IsTodas matches every driver; otherwise membership is decided by equal fleet
    ''' Id.
    ''' </summary>
    Public Function BelongsTo(ByVal _item As Dominio.Flota) As Boolean
		If _item.IsTodas Then Return True
		Return (Me.Flota.Id = _item.Id)
	End Function

#End Region

#Region " Parse "

    ''' <summary>
    ''' Id -1 returns Empty without touching the cache. Other ids try the shared cache first and
    ''' then a database read with the current engine user, so drivers the cache leaves out, such as
    ''' disabled ones, still resolve. A failed read yields Empty, never Nothing.
    ''' </summary>
    Public Shared Function Parse(ByVal _id As Integer) As Xofer
		If _id = Xofer.Empty.Id Then Return Xofer.Empty
		Dim item As Xofer = Xofer.Empty
        item = Cache.FindById(_id)
		If item.IsEmpty Then
            item = DoRead(Engine.Current.User, _id)
            If item Is Nothing Then item = Xofer.Empty
		End If
		Return item
	End Function

#End Region

    ''' <summary>
    ''' Column names used by the constructor when it reads DataRow values.
    ''' </summary>
    Friend Class Fields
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
        Public Const SendAvisosWithJokerPhoneYN As String = "SendAvisosWithJokerPhoneYN"
        Public Const AffiliationNumber As String = "AffiliationNumber"
    End Class

    ''' <summary>
    ''' Keeps drivers in insertion order. It rejects ids of 0 or less, which excludes Empty, and any
    ''' id already present.
    ''' </summary>
    Public Class Collection
        Private m_items As New List(Of Xofer)
        Public Sub New()
        End Sub
        Public Sub Add(ByVal _item As Xofer)
            If _item.Id <= 0 Then Exit Sub
            ' FindById returns Empty when the id is absent, so this is the duplicate check; it
            ' scans the whole list on every Add.
            If Not Me.FindById(_item.Id).IsEmpty Then Exit Sub
            m_items.Add(_item)
        End Sub
        Public Function Items() As Xofer()
            Return m_items.ToArray
        End Function
        ''' <summary>
        ''' Returns the internal list itself, not a copy, so items added through it skip Add's id
        ''' checks; Items returns a copied array instead.
        ''' </summary>
        Public Function ToListOf() As List(Of Xofer)
            Return m_items
        End Function
        Public Function FindById(ByVal _value As Integer) As Xofer
            For Each item As Xofer In m_items
                If item.Id = _value Then Return item
            Next
            Return Xofer.Empty
        End Function
    End Class

    Public Class Len
        Public Const CardNumber14 As Integer = 14
    End Class

    ''' <summary>
    ''' Holds one shared, lazily loaded list for the whole process; instances exist only for
    ''' Dispose.
    ''' </summary>
    Public Class Cache
        Implements IDisposable

#Region " Implementación según la definición del signature pattern recomendado "

        Private disposedValue As Boolean = False

        ''' <summary>
        ''' Clear is shared, so disposing any instance empties the cache for every caller; the next
        ''' All access reloads it.
        ''' </summary>
        Protected Overridable Sub Dispose(ByVal disposing As Boolean)
            If Not Me.disposedValue Then
                Clear()
            End If
            Me.disposedValue = True
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
            Dispose(True)
            GC.SuppressFinalize(Me)
        End Sub

#End Region

        Private Shared m_all As XoferCollection
        ''' <summary>
        ''' Loads on first access or when _refresh is True; otherwise every caller gets the same
        ''' collection object.
        ''' </summary>
        Public Shared ReadOnly Property All(Optional ByVal _refresh As Boolean = False) As XoferCollection
            Get
                If m_all Is Nothing OrElse _refresh Then Refresh()
                Return m_all
            End Get
        End Property
        ''' <summary>
        ''' Returns Nothing for a missing fleet or one whose Id is below 1. Otherwise it filters the
        ''' cached drivers with BelongsTo, and Collection.Add drops duplicate ids.
        ''' </summary>
        Public Shared Function ByFlota(ByVal _flota As Dominio.Flota) As Xofer.Collection
            If _flota Is Nothing Then Return Nothing
            If _flota.Id < 1 Then Return Nothing
            If All Is Nothing Then Return Nothing

            Dim result As New Xofer.Collection
            Dim item As Xofer
            For Each item In All
                If item.BelongsTo(_flota) Then result.Add(item)
            Next
            Return result
        End Function
        Public Shared Sub Clear()
            If Not m_all Is Nothing Then m_all.Clear()
            m_all = Nothing
        End Sub
        ''' <summary>
        ''' Reloads from the database with the current engine user: enabled, company-created drivers
        ''' of all fleets, without comments. Property-card users get only their own card.
        ''' </summary>
        Public Shared Sub Refresh()
            Clear()

            Dim rep As New Repository.ConductorRepository(Engine.Current.User)
            m_all = XoferCollection.DoRead(Engine.Current.User, eActualSituation.Enabled, Dominio.Flota.TODAS, True)
        End Sub
        ''' <summary>
        ''' Rejects ids below 1 before loading anything, then scans the cached list. A miss returns
        ''' Empty so that Parse can fall back to the database.
        ''' </summary>
        Public Shared Function FindById(ByVal _id As Integer) As Xofer
            If _id < 1 Then Return Xofer.Empty
            If All Is Nothing Then Return Xofer.Empty

            For Each item As Xofer In All
                If item.Id = _id Then Return item
            Next
            Return Xofer.Empty
        End Function
    End Class

End Class
End Namespace
