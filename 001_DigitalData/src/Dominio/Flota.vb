' Maps rows of the DTFLOTA table to Flota objects and back. The shared CreateNew validates its
' arguments, inserts a row inside a transaction and reads it back through FindById; an instance's
' Save and Delete update or remove its own row by Id. Validation goes through pCheckDades, which
' chains the per-field Check functions, one of which queries the database to keep names unique.
' Two shared sentinel instances, TODAS and NINGUNA, carry ids -2 and -1 and never come from the
' database. The nested Collection returns NINGUNA for unknown ids, and Cache keeps one lazily
' loaded Collection of every row, which Refresh rebuilds.
Option Strict On
Option Explicit On

Imports DigitalData.Dictionary

Namespace Dominio

    Public Class Flota


#Region "Properties"

        ''' <summary>
        ''' Organisation id that CreateNew writes into every new row and that the sentinels receive;
        ''' Save writes whatever IdORG the instance currently holds instead.
        ''' </summary>
        Private Const DEFAULT_ORG_ID As Integer = 1


        ''' <summary>
        ''' Code given to the two sentinel instances only.
        ''' </summary>
        Private Const DIRTY_CODE As String = "0"
        ''' <summary>
        ''' Code written into every row inserted by CreateNew, and the default for m_Code.
        ''' </summary>
        Private Const DEFAULT_CODE As String = ""
        ''' <summary>
        ''' Sentinel ids. Both are below 1, so FindById refuses them, CanDelete returns False for
        ''' them and Collection.Add never stores them; Collection.FindById maps them straight to the
        ''' shared instances.
        ''' </summary>
        Public Const TODAS_ID As Int32 = -2
        Private Const NINGUNA_ID As Int32 = -1
        ''' <summary>
        ''' These initialisers run when the type is first used, so Engine.Current must already
        ''' supply its texts at that point. The fields are public and writable; ChargeDefault
        ''' rebuilds either one if it has been set to Nothing.
        ''' </summary>
        Public Shared TODAS As New Flota(TODAS_ID, DEFAULT_ORG_ID, Engine.Current.TodasText, DIRTY_CODE, Contacto.NINGUNO, True, String.Empty, String.Empty, String.Empty)
        Public Shared NINGUNA As New Flota(NINGUNA_ID, DEFAULT_ORG_ID, Engine.Current.SinFlotaText, DIRTY_CODE, Contacto.NINGUNO, True, String.Empty, String.Empty, String.Empty)

#End Region

#Region "Instance"

        ''' <summary>
        ''' Recreates a sentinel only when its field is Nothing, so repeated calls keep existing
        ''' instances and any references already handed out.
        ''' </summary>
        Public Shared Sub ChargeDefault()
            If TODAS Is Nothing Then
                TODAS = New Flota(TODAS_ID, DEFAULT_ORG_ID, Engine.Current.TodasText, DIRTY_CODE, Contacto.NINGUNO, True, String.Empty, String.Empty, String.Empty)
            End If
            If NINGUNA Is Nothing Then
                NINGUNA = New Flota(NINGUNA_ID, DEFAULT_ORG_ID, Engine.Current.SinFlotaText, DIRTY_CODE, Contacto.NINGUNO, True, String.Empty, String.Empty, String.Empty)
            End If
        End Sub

        ''' <summary>
        ''' Convenience overload: FTP is off, every other optional text is empty and Pais is 0, so
        ''' pCheckDades skips the three FTP checks.
        ''' </summary>
        Public Shared Function CreateNew(ByVal _name As String, ByVal _enable As Boolean, ByVal _contact As Contacto) As Flota
            Return CreateNew(_name, _enable, _contact, String.Empty, String.Empty, String.Empty, False, String.Empty, String.Empty, String.Empty, 0, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty)
        End Function

        ''' <summary>
        ''' Validates, inserts a row with a freshly computed Id, commits, then reads the row back so
        ''' the returned object reflects what the database stored.
        ''' </summary>
        Public Shared Function CreateNew(ByVal _name As String, ByVal _enable As Boolean, ByVal _contact As Contacto, _
                                         ByVal _serverftp As String, ByVal _userftp As String, ByVal _passwordftp As String, _
                                         ByVal _activeftp As Boolean, _
                                         ByVal _CIF As String, ByVal _Workplace As String, ByVal _CCC As String, _
                                         ByVal _Pais As Integer, ByVal _Direccion As String, ByVal _CP As String, ByVal _Poblacio As String, ByVal _Phone As String, ByVal _Fax As String, ByVal _Email As String, ByVal _NameResponsable As String, ByVal _CarrecResponsable As String) As Flota


            ' An id of -1 tells CheckName this is a new row, so any existing row with the same
            ' name fails. Invalid data throws here, before any transaction is opened.
            If Not pCheckDades(-1, _name, _contact, _serverftp, _userftp, _passwordftp, _activeftp, _CIF, _Workplace, _CCC, _Pais, _Direccion, _CP, _Poblacio, _Phone, _Fax, _Email, _NameResponsable, _CarrecResponsable) Then Throw New Exception("invalid data")

            Dim db As Ixtavex.DB.WorksDB = Engine.Current.User.WorksDB
            Dim cmd As Ixtavex.DB.EditSQL
            Dim result As Flota
            Dim iNewId As Int32

            Try
                db.TransBegin()
                cmd = New Ixtavex.DB.EditSQL(db)
                ' The new id is the current highest Id plus one, read inside the same transaction
                ' as the insert; a highest Id of 12 gives 13.
                iNewId = db.DoGetLastInt32(Flota.Fields.Table, Flota.Fields.Id) + 1
                cmd.Table = Flota.Fields.Table
                cmd.Add(Flota.Fields.Id, iNewId)
                cmd.Add(Flota.Fields.Name, _name)
                cmd.Add(Flota.Fields.Code, DEFAULT_CODE)
                ' Enable goes through ConvertBooleanToYN while ActiveFTP below is passed as a
                ' Boolean; each must stay consistent with how New(DataRow) reads it back (GetByte
                ' versus GetBoolean).
                cmd.Add(Flota.Fields.Enable, ConvertBooleanToYN(_enable))
                cmd.Add(Flota.Fields.IdContact, _contact.Id)
                cmd.Add(Flota.Fields.IdORG, DEFAULT_ORG_ID)
                cmd.Add(Flota.Fields.ServerFTP, _serverftp)
                cmd.Add(Flota.Fields.UserFTP, _userftp)
                cmd.Add(Flota.Fields.PasswordFTP, _passwordftp)
                cmd.Add(Flota.Fields.ActiveFTP, _activeftp)
                cmd.Add(Flota.Fields.CIF, _CIF)
                cmd.Add(Flota.Fields.Workplace, _Workplace)
                cmd.Add(Flota.Fields.CCC, _CCC)
                cmd.Add(Flota.Fields.Pais, _Pais)
                cmd.Add(Flota.Fields.CP, _CP)
                cmd.Add(Flota.Fields.Poblacio, _Poblacio)
                cmd.Add(Flota.Fields.Phone, _Phone)
                cmd.Add(Flota.Fields.Fax, _Fax)
                cmd.Add(Flota.Fields.Email, _Email)
                cmd.Add(Flota.Fields.NameResponsable, _NameResponsable)
                cmd.Add(Flota.Fields.CarrecResponsable, _CarrecResponsable)
                cmd.Add(Flota.Fields.Address, _Direccion)
                ' A False result is turned into an exception so that the Catch below rolls the
                ' transaction back.
                If Not cmd.DoInsert Then Throw New Exception("cmd.DoInsert")
                db.TransEnd(True)
                ' The reload happens after the commit; FindById swallows its own errors and yields
                ' Nothing, so a caller can receive Nothing even though the insert was committed.
                result = Flota.FindById(iNewId)
            Catch ex As Exception
                ' Any failure rolls back and is rethrown as ApplicationException carrying the
                ' table name and the original message only.
                db.TransEnd(False)
                Throw New ApplicationException("Insert failed at " & Flota.Fields.Table & ". " & ex.Message)
            End Try

            Return result

        End Function

        ''' <summary>
        ''' Reads one row by Id straight from the database, bypassing Cache. Ids below 1, the
        ''' sentinels included, throw ArgumentException; a missing row or failed query returns
        ''' Nothing, because ResultsRows(0) then fails inside the Try.
        ''' </summary>
        Friend Shared Function FindById(ByVal _value As Int32) As Flota
            If _value = -1 Then Throw New ArgumentException("value")
            If _value < 1 Then Throw New ArgumentException("value")

            Dim db As Ixtavex.DB.WorksDB = Engine.Current.User.WorksDB
            Dim cmd As New Ixtavex.DB.QuerySQL(db)
            cmd.Select = "*"
            cmd.RecTop = 0
            cmd.FromTable = Flota.Fields.Table
            cmd.Where.String = String.Format("{0}=@p{0}", Flota.Fields.Id)
            cmd.Where.AddParam("p" & Flota.Fields.Id, _value)

            Dim result As Flota
            Try
                If Not cmd.DoQuery Then Throw New Exception("DoQuery")
                result = New Flota(cmd.ResultsRows(0))
            Catch ex As Exception
                result = Nothing
            End Try

            Return result
        End Function

        ''' <summary>
        ''' Returns the first row whose Name equals the value exactly (RecTop 1), or Nothing when
        ''' there is none or the query fails. A blank or whitespace-only value throws
        ''' ArgumentException, and Nothing throws NullReferenceException at Trim.
        ''' </summary>
        Friend Shared Function FindByName(ByVal _value As String) As Flota
            If _value.Trim.Length < 1 Then Throw New ArgumentException("value")

            Dim db As Ixtavex.DB.WorksDB = Engine.Current.User.WorksDB
            Dim cmd As New Ixtavex.DB.QuerySQL(db)
            cmd.Select = "*"
            cmd.RecTop = 1
            cmd.FromTable = Flota.Fields.Table
            cmd.Where.String = String.Format("{0}=@p{0}", Flota.Fields.Name)
            cmd.Where.AddParam("p" & Flota.Fields.Name, _value)

            Dim result As Flota
            Try
                If Not cmd.DoQuery Then Throw New Exception("DoQuery")
                result = New Flota(cmd.ResultsRows(0))
            Catch ex As Exception
                result = Nothing
            End Try

            Return result
        End Function


        ''' <summary>
        ''' Counts the rows whose IdContact equals the contact's id; the id is written into the
        ''' WHERE text directly. A failed query throws instead of returning 0.
        ''' </summary>
        Public Shared Function CountByContact(ByVal _item As Contacto) As Int32

            Dim cmd As New Ixtavex.DB.QuerySQL(Engine.Current.User.WorksDB)
            cmd.Select = "count(*) as result"
            cmd.RecTop = 0
            cmd.FromTable = Flota.Fields.Table
            cmd.Where.String = Flota.Fields.IdContact & " = ( " & _item.Id & " )"

            If Not cmd.DoQuery Then
                Throw New Exception("CountByContact")
            End If

            Return fd.GetInt32(cmd.ResultsRows(0), "result")
        End Function


#End Region

#Region "Constructor"
        ''' <summary>
        ''' Builds an instance from a query row. Contact is resolved through Contacto.Cache.All, so
        ''' loading a Flota can trigger the contact cache load, and Contact holds whatever its
        ''' FindById returns. IsSelected always starts False because it is not a column.
        ''' </summary>
        Friend Sub New(ByVal _item As DataRow)
            m_Id = fd.GetInt32(_item, Flota.Fields.Id)
            m_IdORG = fd.GetInt32(_item, Flota.Fields.IdORG)
            m_Name = fd.GetString(_item, Flota.Fields.Name)
            m_Code = fd.GetString(_item, Flota.Fields.Code)
            m_Contact = Contacto.Cache.All.FindById(fd.GetInt32(_item, Flota.Fields.IdContact))
            m_EnableYN = ConvertBooleanFromYN(fd.GetByte(_item, Flota.Fields.Enable))
            m_IsSelected = False
            m_ServerFTP = fd.GetString(_item, Flota.Fields.ServerFTP)
            m_UserFTP = fd.GetString(_item, Flota.Fields.UserFTP)
            m_PasswordFTP = fd.GetString(_item, Flota.Fields.PasswordFTP)
            m_ActiveFTP = fd.GetBoolean(_item, Flota.Fields.ActiveFTP)
            m_CIF = fd.GetString(_item, Flota.Fields.CIF)
            m_Workplace = fd.GetString(_item, Flota.Fields.Workplace)
            m_CCC = fd.GetString(_item, Flota.Fields.CCC)
            m_CP = fd.GetString(_item, Flota.Fields.CP)
            m_Poblacio = fd.GetString(_item, Flota.Fields.Poblacio)
            m_Phone = fd.GetString(_item, Flota.Fields.Phone)
            m_Fax = fd.GetString(_item, Flota.Fields.Fax)
            m_Email = fd.GetString(_item, Flota.Fields.Email)
            m_NameResponsable = fd.GetString(_item, Flota.Fields.NameResponsable)
            m_CarrecResponsable = fd.GetString(_item, Flota.Fields.CarrecResponsable)
            m_Pais = fd.GetInt32(_item, Flota.Fields.Pais)
            m_Address = fd.GetString(_item, Flota.Fields.Address)
        End Sub

        ''' <summary>
        ''' Copy constructor: every value, FTP settings included, is passed through the full
        ''' 22-argument overload.
        ''' </summary>
        Private Sub New(ByVal _item As Flota)
            Me.New(_item.Id, _item.IdORG, _item.Name, _item.Code, _item.Contact, _item.Enable, _item.ServerFTP, _item.UserFTP, _item.PasswordFTP, _
            _item.ActiveFTP, _item.CIF, _item.Workplace, _item.CCC, _item.Pais, _item.Address, _item.CP, _item.Poblacio, _item.Phone, _item.Fax, _
            _item.Email, _item.NameResponsable, _item.CarrecResponsable)
        End Sub

        ''' <summary>
        ''' Sets every field from its argument except the FTP settings, which always come out empty
        ''' with ActiveFTP False, since this overload takes no FTP arguments.
        ''' </summary>
        Private Sub New(ByVal _id As Int32, ByVal _idOrg As Int32, ByVal _name As String, ByVal _code As String, ByVal _contact As Contacto, ByVal _enableYN As Boolean, ByVal _CIF As String, ByVal _Workplace As String, ByVal _CCC As String, _
        ByVal _Pais As Integer, ByVal _Address As String, ByVal _CP As String, ByVal _Poblacio As String, ByVal _Phone As String, ByVal _Fax As String, ByVal _Email As String, _
        ByVal _NameResponsable As String, ByVal _CarrecResponsable As String)

            m_Id = _id
            m_IdORG = _idOrg
            m_Name = _name
            m_Code = _code
            m_Contact = _contact
            m_EnableYN = _enableYN
            m_IsSelected = False
            m_ServerFTP = String.Empty
            m_UserFTP = String.Empty
            m_PasswordFTP = String.Empty
            m_ActiveFTP = False
            m_CIF = _CIF
            m_Workplace = _Workplace
            m_CCC = _CCC
            m_CP = _CP
            m_Poblacio = _Poblacio
            m_Phone = _Phone
            m_Fax = _Fax
            m_Email = _Email
            m_NameResponsable = _NameResponsable
            m_CarrecResponsable = _CarrecResponsable
            m_Pais = _Pais
            m_Address = _Address
        End Sub

        ''' <summary>
        ''' Used by the sentinels: Pais 0 and the address and contact fields empty, delegating to
        ''' the overload above, so the FTP settings are blank as well.
        ''' </summary>
        Private Sub New(ByVal _id As Int32, ByVal _idOrg As Int32, ByVal _name As String, ByVal _code As String, ByVal _contact As Contacto, ByVal _enableYN As Boolean, ByVal _CIF As String, ByVal _Workplace As String, ByVal _CCC As String)
            Me.New(_id, _idOrg, _name, _code, _contact, _enableYN, _CIF, _Workplace, _CCC, 0, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty)
        End Sub

        ''' <summary>
        ''' Full overload; every field comes straight from its argument.
        ''' </summary>
        Private Sub New(ByVal _id As Int32, ByVal _idOrg As Int32, ByVal _name As String, ByVal _code As String, ByVal _contact As Contacto, ByVal _enableYN As Boolean, _
        ByVal _serverftp As String, ByVal _userftp As String, ByVal _passwordftp As String, ByVal _activeftp As Boolean, _
        ByVal _CIF As String, ByVal _Workplace As String, ByVal _CCC As String, _
        ByVal _Pais As Integer, ByVal _Address As String, ByVal _CP As String, ByVal _Poblacio As String, ByVal _Phone As String, ByVal _Fax As String, ByVal _Email As String, _
        ByVal _NameResponsable As String, ByVal _CarrecResponsable As String)

            m_Id = _id
            m_IdORG = _idOrg
            m_Name = _name
            m_Code = _code
            m_Contact = _contact
            m_EnableYN = _enableYN
            m_IsSelected = False
            m_ServerFTP = _serverftp
            m_UserFTP = _userftp
            m_PasswordFTP = _passwordftp
            m_ActiveFTP = _activeftp
            m_CIF = _CIF
            m_Workplace = _Workplace
            m_CCC = _CCC
            m_CP = _CP
            m_Poblacio = _Poblacio
            m_Phone = _Phone
            m_Fax = _Fax
            m_Email = _Email
            m_NameResponsable = _NameResponsable
            m_CarrecResponsable = _CarrecResponsable
            m_Pais = _Pais
            m_Address = _Address
        End Sub

#End Region

#Region "Properties"


        ''' <summary>
        ''' The -1 default equals NINGUNA_ID, but every constructor overwrites it.
        ''' </summary>
        Private m_Id As Int32 = -1

        ''' <summary>
        ''' Read-only: Save and Delete use it as the WHERE key and never write it, so this class
        ''' cannot change which row an object refers to.
        ''' </summary>
        Public ReadOnly Property Id() As Int32
            Get
                Return m_Id
            End Get
        End Property


        Private m_IdORG As Int32 = DEFAULT_ORG_ID

        Public Property IdORG() As Int32
            Get
                Return m_IdORG
            End Get
            Set(ByVal value As Int32)
                m_IdORG = value
            End Set
        End Property


        Private m_Name As String = String.Empty

        Public Property Name() As String
            Get
                Return m_Name
            End Get
            Set(ByVal Value As String)
                m_Name = Value
            End Set
        End Property

        Private m_Code As String = DEFAULT_CODE

        Public Property Code() As String
            Get
                Return m_Code
            End Get
            Set(ByVal value As String)
                m_Code = value
            End Set
        End Property

        ''' <summary>
        ''' Defaults to Contacto.NINGUNO, which passes CheckContact because only Nothing fails it.
        ''' </summary>
        Private m_Contact As Contacto = Contacto.NINGUNO

        Public Property Contact() As Contacto
            Get
                Return m_Contact
            End Get
            Set(ByVal Value As Contacto)
                m_Contact = Value
            End Set
        End Property

        Private m_EnableYN As Boolean = True

        Public Property Enable() As Boolean
            Get
                Return m_EnableYN
            End Get
            Set(ByVal Value As Boolean)
                m_EnableYN = Value
            End Set
        End Property


        ''' <summary>
        ''' Screen-side flag only: it is not loaded, saved or validated.
        ''' </summary>
        Private m_IsSelected As Boolean = False
        Public Property IsSelected() As Boolean
            Get
                Return m_IsSelected
            End Get
            Set(ByVal value As Boolean)
                m_IsSelected = value
            End Set
        End Property


        ''' <summary>
        ''' ServerFTP, UserFTP and PasswordFTP are checked only when ActiveFTP is True; otherwise
        ''' any text is saved as it is.
        ''' </summary>
        Private m_ServerFTP As String = String.Empty

        Public Property ServerFTP() As String
            Get
                Return m_ServerFTP
            End Get
            Set(ByVal value As String)
                m_ServerFTP = value
            End Set
        End Property

        Private m_UserFTP As String = String.Empty

        Public Property UserFTP() As String
            Get
                Return m_UserFTP
            End Get
            Set(ByVal value As String)
                m_UserFTP = value
            End Set
        End Property

        Private m_PasswordFTP As String = String.Empty

        Public Property PasswordFTP() As String
            Get
                Return m_PasswordFTP
            End Get
            Set(ByVal value As String)
                m_PasswordFTP = value
            End Set
        End Property

        ''' <summary>
        ''' When True, pCheckDades requires ServerFTP to parse as an IP address and UserFTP and
        ''' PasswordFTP to be non-empty and within MaxLen.
        ''' </summary>
        Private m_ActiveFTP As Boolean = False

        Public Property ActiveFTP() As Boolean
            Get
                Return m_ActiveFTP
            End Get
            Set(ByVal value As Boolean)
                m_ActiveFTP = value
            End Set
        End Property

        Private m_CIF As String = String.Empty

        Public Property CIF() As String
            Get
                Return m_CIF
            End Get
            Set(ByVal value As String)
                m_CIF = value
            End Set
        End Property

        Private m_CCC As String = String.Empty

        Public Property CCC() As String
            Get
                Return m_CCC
            End Get
            Set(ByVal value As String)
                m_CCC = value
            End Set
        End Property

        Private m_Workplace As String = String.Empty

        Public Property Workplace() As String
            Get
                Return m_Workplace
            End Get
            Set(ByVal value As String)
                m_Workplace = value
            End Set
        End Property

        Private m_CP As String = String.Empty

        Public Property CP() As String
            Get
                Return m_CP
            End Get
            Set(ByVal value As String)
                m_CP = value
            End Set
        End Property

        Private m_Poblacio As String = String.Empty

        Public Property Poblacio() As String
            Get
                Return m_Poblacio
            End Get
            Set(ByVal value As String)
                m_Poblacio = value
            End Set
        End Property


        Private m_Address As String = String.Empty
        Public Property Address() As String
            Get
                Return m_Address
            End Get
            Set(ByVal value As String)
                m_Address = value
            End Set
        End Property


        Private m_Phone As String = String.Empty

        Public Property Phone() As String
            Get
                Return m_Phone
            End Get
            Set(ByVal value As String)
                m_Phone = value
            End Set
        End Property

        Private m_Fax As String = String.Empty

        Public Property Fax() As String
            Get
                Return m_Fax
            End Get
            Set(ByVal value As String)
                m_Fax = value
            End Set
        End Property

        Private m_Email As String = String.Empty

        Public Property Email() As String
            Get
                Return m_Email
            End Get
            Set(ByVal value As String)
                m_Email = value
            End Set
        End Property


        Private m_NameResponsable As String = String.Empty

        Public Property NameResponsable() As String
            Get
                Return m_NameResponsable
            End Get
            Set(ByVal value As String)
                m_NameResponsable = value
            End Set
        End Property

        Private m_CarrecResponsable As String = String.Empty

        Public Property CarrecResponsable() As String
            Get
                Return m_CarrecResponsable
            End Get
            Set(ByVal value As String)
                m_CarrecResponsable = value
            End Set
        End Property

        ''' <summary>
        ''' Compared with Country codes in PaisNom; CheckPais accepts every value.
        ''' </summary>
        Private m_Pais As Integer = 0

        Public Property Pais() As Integer
            Get
                Return m_Pais
            End Get
            Set(ByVal value As Integer)
                m_Pais = value
            End Set
        End Property


        ''' <summary>
        ''' Poblacio followed by CP when CP is set, e.g. Poblacio "Vic" and CP "08500" give "Vic
        ''' 08500"; without CP it returns Poblacio alone, which may be empty.
        ''' </summary>
        Public ReadOnly Property VisualLugar() As String
            Get
                If Not String.IsNullOrEmpty(Me.CP) Then
                    Return String.Format("{0} {1}", Me.Poblacio, Me.CP)
                Else
                    Return Me.Poblacio
                End If
            End Get
        End Property

        ''' <summary>
        ''' A linear search of Country.All by code; Country.Ninguno's code or a code with no match
        ''' gives an empty string.
        ''' </summary>
        Public ReadOnly Property PaisNom() As String
            Get
                If Me.Pais = Country.Ninguno.Code Then Return String.Empty
                For Each item As Country In Country.All
                    If item.Code = Me.Pais Then Return item.Name
                Next
                Return String.Empty
            End Get
        End Property

#End Region

#Region "Accessors"


        ''' <summary>
        ''' Two-line form: Address, a line break, then Workplace, CP and Poblacio joined by spaces,
        ''' then a space and PaisNom.
        ''' </summary>
        Public ReadOnly Property VisualLocation() As String

            Get
                Dim lugar As String = String.Empty
                ' When Workplace is set, lugar starts with a space and is no longer empty, so CP
                ' and Poblacio are each appended after a space; Workplace "Nau 3", CP "08500" and
                ' Poblacio "Vic" give " Nau 3 08500 Vic".
                If Not String.IsNullOrEmpty(Me.Workplace) Then lugar &= " " & Me.Workplace
                If Not String.IsNullOrEmpty(Me.CP) Then If String.IsNullOrEmpty(lugar) Then lugar &= Me.CP Else lugar &= " " & Me.CP
                ' Without Workplace, whichever of CP and Poblacio comes first is added without a
                ' space: CP "08500" and Poblacio "Vic" give "08500 Vic".
                If Not String.IsNullOrEmpty(Me.Poblacio) Then If String.IsNullOrEmpty(lugar) Then lugar &= Me.Poblacio Else lugar &= " " & Me.Poblacio
                ' The separator before PaisNom is added even when PaisNom is empty, so such a
                ' result ends with a space.
                Return Me.Address & vbCrLf & lugar & " " & Me.PaisNom
            End Get

        End Property


#End Region

#Region "Public"

        ''' <summary>
        ''' Validates the current values, passing its own Id so that keeping its own name is
        ''' allowed, then updates every column except Id in one transaction. Invalid data throws
        ''' ArgumentException before the database is touched.
        ''' </summary>
        Public Sub Save()

            If Not pCheckDades() Then Throw New ArgumentException("No valid data")

            Dim db As Ixtavex.DB.WorksDB = Engine.Current.User.WorksDB
            Dim cmd As New Ixtavex.DB.EditSQL(db)
            cmd.Table = Flota.Fields.Table
            cmd.Add(Flota.Fields.Code, Code)
            cmd.Add(Flota.Fields.Enable, ConvertBooleanToYN(Enable))
            cmd.Add(Flota.Fields.IdContact, Contact.Id)
            cmd.Add(Flota.Fields.IdORG, IdORG)
            cmd.Add(Flota.Fields.Name, Name)
            cmd.Add(Flota.Fields.ServerFTP, ServerFTP)
            cmd.Add(Flota.Fields.UserFTP, UserFTP)
            cmd.Add(Flota.Fields.PasswordFTP, PasswordFTP)
            cmd.Add(Flota.Fields.ActiveFTP, ActiveFTP)
            cmd.Add(Flota.Fields.CIF, CIF)
            cmd.Add(Flota.Fields.Workplace, Workplace)
            cmd.Add(Flota.Fields.CCC, CCC)
            cmd.Add(Flota.Fields.CP, CP)
            cmd.Add(Flota.Fields.Poblacio, Poblacio)
            cmd.Add(Flota.Fields.Phone, Phone)
            cmd.Add(Flota.Fields.Address, Address)
            cmd.Add(Flota.Fields.Fax, Fax)
            cmd.Add(Flota.Fields.Email, Email)
            cmd.Add(Flota.Fields.NameResponsable, NameResponsable)
            cmd.Add(Flota.Fields.CarrecResponsable, CarrecResponsable)
            cmd.Add(Flota.Fields.Pais, Pais)
            ' The row is selected by Id; whether an Id with no row counts as failure rests on what
            ' DoUpdate returns.
            cmd.Where.String = String.Format("{0}=@p{0}", Flota.Fields.Id)
            cmd.Where.AddParam("p" & Flota.Fields.Id, Id)
            Try
                db.TransBegin()
                ' As in CreateNew, a False result becomes an exception so the Catch rolls back.
                If Not cmd.DoUpdate Then Throw New Exception("cmd.DoUpdate()")
                db.TransEnd(True)
            Catch ex As Exception
                db.TransEnd(False)
                Throw New ApplicationException("Update failed at " & cmd.Table & ". " & ex.Message)
            End Try

        End Sub

        ''' <summary>
        ''' Throws ApplicationException when CanDelete is False, otherwise deletes the row by Id in
        ''' a transaction. Like Save and CreateNew, it leaves Cache untouched, so callers must
        ''' refresh it to see the change.
        ''' </summary>
        Public Sub Delete()

            If Not Me.CanDelete() Then
                Throw New ApplicationException("Is not possible to delete")
            End If

            Dim db As Ixtavex.DB.WorksDB = Engine.Current.User.WorksDB
            Dim cmd As New Ixtavex.DB.DeleteSQL(db)
            cmd.Table = Flota.Fields.Table
            cmd.Where.String = String.Format("{0}=@p{0}", Flota.Fields.Id)
            cmd.Where.AddParam("p" & Flota.Fields.Id, Id)
            Try
                db.TransBegin()
                If Not cmd.DoDelete Then Throw New Exception("cmd.DoDelete()")
                db.TransEnd(True)
            Catch ex As Exception
                db.TransEnd(False)
                Throw New ApplicationException("Delete failed at " & cmd.Table & ". " & ex.Message)
            End Try

        End Sub

        ''' <summary>
        ''' Compares ids, so any instance with id -1 counts, not only the shared object.
        ''' </summary>
        Public Function IsNinguna() As Boolean
            Return Me.m_Id = Flota.NINGUNA.Id
        End Function

        Public Function IsTodas() As Boolean
            Return Me.m_Id = Flota.TODAS.Id
        End Function

        ''' <summary>
        ''' True for every id other than -1 and -2, including 0 and other negative values.
        ''' </summary>
        Public Function IsAlguna() As Boolean
            If Me.m_Id = Flota.NINGUNA.Id Then Return False '' ninguna
            If Me.m_Id = Flota.TODAS.Id Then Return False '' todas
            Return True
        End Function

        ''' <summary>
        ''' False for the sentinels and any id below 1, then for any dependent record found by the
        ''' DataXOF and DataVEH counts; each count is a separate query.
        ''' </summary>
        Public Function CanDelete() As Boolean

            If Me.Id < 1 Then Return False '' sin id de base de datos

            If DataXOF.CountByFlota(Me) > 0 Then Return False

            '' vehiculos
            If DataVEH.CountByFlota(Me) > 0 Then Return False

            Return True
        End Function

#End Region

#Region "Privados"

        ''' <summary>
        ''' Instance form: forwards every property together with its own Id.
        ''' </summary>
        Private Function pCheckDades() As Boolean
            Return pCheckDades(Me.Id, Me.Name, Me.Contact, Me.ServerFTP, Me.UserFTP, Me.PasswordFTP, Me.ActiveFTP, _
            Me.CIF, Me.Workplace, Me.CCC, Me.Pais, Me.Address, Me.CP, Me.Poblacio, Me.Phone, Me.Fax, Me.Email, Me.NameResponsable, Me.CarrecResponsable)
        End Function


        ''' <summary>
        ''' Runs the checks in a fixed order and stops at the first failure without saying which
        ''' field failed. CheckName queries the database, so validation needs a working connection.
        ''' String arguments must not be Nothing: CheckAddress and the later length checks read
        ''' Length directly.
        ''' </summary>
        Public Shared Function pCheckDades(ByVal _id As Integer, ByVal _name As String, ByVal _contact As Contacto, _
                                           ByVal _serverftp As String, ByVal _userftp As String, ByVal _passwordftp As String, ByVal _activeftp As Boolean, _
                                           ByVal _CIF As String, ByVal _Workplace As String, ByVal _CCC As String, _
                                           ByVal _Pais As Integer, ByVal _Address As String, ByVal _CP As String, ByVal _Poblacio As String, ByVal _Phone As String, ByVal _Fax As String, ByVal _Email As String, _
                                           ByVal _NameResponsable As String, ByVal _CarrecResponsable As String) As Boolean

            If Not CheckContact(_contact) Then Return False
            If Not CheckName(_id, _name) Then Return False
            ' The three FTP checks apply only when FTP is active; otherwise those values are not
            ' looked at.
            If _activeftp Then If Not CheckServerFTP(_serverftp) Then Return False
            If _activeftp Then If Not CheckUserFTP(_userftp) Then Return False
            If _activeftp Then If Not CheckPasswordFTP(_passwordftp) Then Return False
            If Not CheckCIF(_CIF) Then Return False
            If Not CheckWorkplace(_Workplace) Then Return False
            If Not CheckCCC(_CCC) Then Return False
            If Not CheckCP(_CP) Then Return False
            If Not CheckAddress(_Address) Then Return False
            If Not CheckPoblacio(_Poblacio) Then Return False
            If Not CheckPhone(_Phone) Then Return False
            If Not CheckFax(_Fax) Then Return False
            If Not CheckEmail(_Email) Then Return False
            If Not CheckNameResponsable(_NameResponsable) Then Return False
            If Not CheckCarrecResponsable(_CarrecResponsable) Then Return False
            If Not CheckPais(_Pais) Then Return False

            Return True
        End Function


        ''' <summary>
        ''' Empty or Nothing passes; otherwise Validate.Len against MaxLen.CIF decides.
        ''' CheckWorkplace and CheckCCC follow the same pattern.
        ''' </summary>
        Public Shared Function CheckCIF(ByVal _CIF As String) As Boolean
            If Not String.IsNullOrEmpty(_CIF) Then
                If Not Validate.Len(_CIF, MaxLen.CIF) Then Return False
                If _CIF.Length <= 0 Then Return False
            End If
            Return True

        End Function

        Public Shared Function CheckWorkplace(ByVal _Workplace As String) As Boolean
            If Not String.IsNullOrEmpty(_Workplace) Then
                If Not Validate.Len(_Workplace, MaxLen.Workplace) Then Return False
                If _Workplace.Length <= 0 Then Return False
            End If
            Return True
        End Function

        Public Shared Function CheckCCC(ByVal _CCC As String) As Boolean
            If Not String.IsNullOrEmpty(_CCC) Then
                If Not Validate.Len(_CCC, MaxLen.CCC) Then Return False
                If _CCC.Length <= 0 Then Return False
            End If
            Return True
        End Function


        ''' <summary>
        ''' Must be non-empty and accepted by Validate.Len; reached only when FTP is active.
        ''' CheckPasswordFTP below works the same way.
        ''' </summary>
        Public Shared Function CheckUserFTP(ByVal _userftp As String) As Boolean
            If Not Validate.Len(_userftp, MaxLen.UserFTP) Then Return False
            If _userftp.Length <= 0 Then Return False
            Return True
        End Function


        Public Shared Function CheckPasswordFTP(ByVal _passwordftp As String) As Boolean
            If Not Validate.Len(_passwordftp, MaxLen.PasswordFTP) Then Return False
            If _passwordftp.Length <= 0 Then Return False
            Return True
        End Function


        Public Shared Function CheckServerFTP(ByVal _serverftp As String) As Boolean
            Try
                Dim dummy As System.Net.IPAddress = System.Net.IPAddress.Parse(_serverftp)
            Catch
                Return False
            End Try
            Return True
        End Function


        ''' <summary>
        ''' Only Nothing fails; Contacto.NINGUNO passes.
        ''' </summary>
        Public Shared Function CheckContact(ByVal _contact As Contacto) As Boolean
            If _contact Is Nothing Then
                Return False
            End If
            Return True
        End Function


        ''' <summary>
        ''' Name uniqueness: an _id of -1 means a new row, so any existing row with the name fails;
        ''' for an existing row it fails only when another Id holds the name. Renaming row 5 to a
        ''' name held by row 7 fails, while saving row 5 under its own name passes.
        ''' </summary>
        Public Shared Function CheckName(ByVal _id As Integer, ByVal _name As String) As Boolean

            If Not Validate.Len(_name, MaxLen.Name) Then Return False

            ' FindByName throws for a blank name, so a blank name that gets this far raises an
            ' exception instead of returning False.
            Dim item As Flota = Flota.FindByName(_name)
            If _id = -1 AndAlso item IsNot Nothing Then Return False
            If _id <> -1 AndAlso item IsNot Nothing AndAlso item.Id <> _id Then Return False

            Return True
        End Function

        ''' <summary>
        ''' Empty or Nothing passes; otherwise the length may be at most MaxLen.CP, which is 10.
        ''' </summary>
        Public Shared Function CheckCP(ByVal _CP As String) As Boolean
            If Not String.IsNullOrEmpty(_CP) Then
                If _CP.Length > MaxLen.CP Then Return False
            End If
            Return True
        End Function

        Public Shared Function CheckPais(ByVal _Pais As Integer) As Boolean
            Return True
        End Function


        ''' <summary>
        ''' This and the following length checks compare Length directly, so Nothing raises
        ''' NullReferenceException instead of returning False; empty text passes.
        ''' </summary>
        Public Shared Function CheckAddress(ByVal _Address As String) As Boolean
            Return _Address.Length <= MaxLen.Address
        End Function


        Public Shared Function CheckPoblacio(ByVal _Poblacio As String) As Boolean
            Return _Poblacio.Length <= MaxLen.Poblacio
        End Function


        Public Shared Function CheckPhone(ByVal _Phone As String) As Boolean
            Return _Phone.Length <= MaxLen.Phone
        End Function


        Public Shared Function CheckFax(ByVal _Fax As String) As Boolean
            Return _Fax.Length <= MaxLen.Fax
        End Function


        Public Shared Function CheckEmail(ByVal _Email As String) As Boolean
            Return _Email.Length <= MaxLen.Email
        End Function


        Public Shared Function CheckNameResponsable(ByVal _NameResponsable As String) As Boolean
            Return _NameResponsable.Length <= MaxLen.NameResponsable
        End Function


        Public Shared Function CheckCarrecResponsable(ByVal _CarrecResponsable As String) As Boolean
            Return _CarrecResponsable.Length <= MaxLen.CarrecResponsable
        End Function


#End Region

#Region "Collection"

        ''' <summary>
        ''' A list of Flota with no repeated ids and no ids below 1; lookups return NINGUNA when
        ''' nothing matches. Disposing it empties the list.
        ''' </summary>
        Public Class Collection
            Implements System.IDisposable

#Region "Constructor"


            Public Sub New()
            End Sub

            Private m_items As New System.Collections.Generic.List(Of Flota)

            ''' <summary>
            ''' Returns a new array on each call, so changing the array does not change the
            ''' collection, though the Flota objects in it are shared.
            ''' </summary>
            Public Function Items() As Flota()
                Return m_items.ToArray
            End Function


#End Region

#Region "Public"

            ''' <summary>
            ''' Adds the row only when its id is positive and not already present: FindById returns
            ''' NINGUNA for unknown ids, so IsNinguna here means "not found". Adding id 3 twice
            ''' keeps the first instance.
            ''' </summary>
            Friend Sub Add(ByVal _item As DataRow)
                Dim found As New Flota(_item)
                If found.Id > 0 AndAlso FindById(found.Id).IsNinguna() Then Me.m_items.Add(found)
            End Sub

            Public Sub Add(ByVal _item As Flota)
                If _item.Id > 0 AndAlso FindById(_item.Id).IsNinguna() Then Me.m_items.Add(_item)
            End Sub


            ''' <summary>
            ''' Sentinel ids resolve to the shared instances without searching; other ids are found
            ''' by a linear scan, and an unknown id gives NINGUNA, never Nothing.
            ''' </summary>
            Public Function FindById(ByVal _id As Int32) As Flota

                If _id = Flota.NINGUNA_ID Then Return Flota.NINGUNA
                If _id = Flota.TODAS_ID Then Return Flota.TODAS

                For Each item As Flota In Me.m_items
                    If item.Id = _id Then
                        Return item
                    End If
                Next

                Return Flota.NINGUNA
            End Function

            ''' <summary>
            ''' A new collection holding the same Flota objects, so edits made through either one
            ''' show in both.
            ''' </summary>
            Public Function GetByActiveFTP(ByVal _value As Boolean) As Flota.Collection
                Dim result As New Flota.Collection
                For Each item As Flota In Me.m_items
                    If item.ActiveFTP = _value Then
                        result.Add(item)
                    End If
                Next
                Return result
            End Function


            ''' <summary>
            ''' Return the collection filter by _contact
            ''' </summary>
            ''' <param name="_contact"></param>
            ''' <returns>The filtered collection</returns>
            Public Function FilterByContact(ByVal _contact As Contacto) As Flota.Collection
                ' Matches by contact Id; an item whose Contact is Nothing, or a Nothing _contact,
                ' throws NullReferenceException.
                Dim result As New Flota.Collection
                For Each item As Flota In Me.m_items
                    If item.Contact.Id = _contact.Id Then
                        result.Add(item)
                    End If
                Next
                Return result
            End Function


            ''' <summary>
            ''' Bubble sort in place, repeating full passes until one makes no swap. It uses the VB
            ''' &gt; operator on strings, so the order follows the project's Option Compare setting.
            ''' C, A, B becomes A, B, C in the first pass and the second pass confirms it; with
            ''' fewer than two items the inner loop never runs.
            ''' </summary>
            Public Sub SortByName()
                Dim needSwap As Boolean
                Do
                    needSwap = False
                    For i As Integer = 0 To m_items.Count - 2
                        If m_items(i).Name > m_items(i + 1).Name Then
                            Collection.pSwap(m_items, i, i + 1)
                            needSwap = True
                        End If
                    Next i
                Loop While needSwap
            End Sub
#End Region

#Region "Privados"

            Private Shared Sub pSwap(ByVal items As List(Of Flota), ByVal pos1 As Int32, ByVal pos2 As Int32)
                Dim temp As Flota = items(pos1)
                items(pos1) = items(pos2)
                items(pos2) = temp
            End Sub

#End Region

#Region "Dispose"

            ''' <summary>
            ''' Ensures the list is cleared only once; later calls just set the flag again.
            ''' </summary>
            Dim disposedValue As Boolean = False
            Protected Overridable Sub Dispose(ByVal disposing As Boolean)
                If Not Me.disposedValue Then
                    Me.m_items.Clear()
                End If
                Me.disposedValue = True
            End Sub

            Public Sub Dispose() Implements System.IDisposable.Dispose
                Dispose(True)
                GC.SuppressFinalize(Me)
            End Sub

#End Region

        End Class

#End Region

#Region "Cache"

        ''' <summary>
        ''' One shared Collection for the whole process, loaded on first use. CreateNew, Save and
        ''' Delete do not update it.
        ''' </summary>
        Public Class Cache
            Private Shared m_collection As Flota.Collection

            ''' <summary>
            ''' Passing True reloads from the database on that access.
            ''' </summary>
            Public Shared ReadOnly Property All(Optional ByVal _refresh As Boolean = False) As Flota.Collection
                Get
                    If m_collection Is Nothing OrElse _refresh Then Refresh()
                    Return Flota.Cache.m_collection
                End Get
            End Property


            ''' <summary>
            ''' Disposing empties the old collection, so a caller still holding the collection it
            ''' got from All sees it become empty after Clear or Refresh.
            ''' </summary>
            Public Shared Sub Clear()
                If m_collection IsNot Nothing Then
                    m_collection.Dispose()
                    m_collection = Nothing
                End If
            End Sub

            ''' <summary>
            ''' Rebuilds from every row of the table. A failed query leaves an empty collection
            ''' rather than Nothing, so All does not retry until a refresh is requested.
            ''' </summary>
            Public Shared Sub Refresh()

                Flota.Cache.Clear()

                Dim db As Ixtavex.DB.WorksDB = Engine.Current.User.WorksDB
                Dim cmd As New Ixtavex.DB.QuerySQL(db)
                cmd.Select = "*"
                cmd.RecTop = 0
                cmd.FromTable = Flota.Fields.Table

                m_collection = New Flota.Collection
                If cmd.DoQuery Then
                    Dim item As DataRow
                    For Each item In cmd.ResultsRows
                        ' Add(DataRow) drops rows with ids below 1 and rows whose id is already
                        ' present.
                        m_collection.Add(item)
                    Next
                End If


            End Sub
        End Class

#End Region

#Region "Fields"

        ''' <summary>
        ''' Column names of DTFLOTA; Enable and ActiveFTP map to columns whose names end in YN.
        ''' </summary>
        Friend Class Fields
            Public Const Table As String = "DTFLOTA"
            Public Const Id As String = "Id"
            Public Const IdORG As String = "IdORG"
            Public Const Code As String = "Code"
            Public Const Name As String = "Name"
            Public Const Enable As String = "EnableYN"
            Public Const IdContact As String = "IdContact"
            Public Const ServerFTP As String = "ServerFTP"
            Public Const UserFTP As String = "UserFTP"
            Public Const PasswordFTP As String = "PasswordFTP"
            Public Const ActiveFTP As String = "ActiveFTPYN"
            Public Const CIF As String = "CIF"
            Public Const Workplace As String = "Workplace"
            Public Const CCC As String = "CCC"
            Public Const CP As String = "CP"
            Public Const Poblacio As String = "Poblacio"
            Public Const Phone As String = "Phone"
            Public Const Fax As String = "Fax"
            Public Const Email As String = "Email"
            Public Const NameResponsable As String = "NameResponsable"
            Public Const CarrecResponsable As String = "CarrecResponsable"
            Public Const Pais As String = "Pais"
            Public Const Address As String = "Address"
        End Class

#End Region

#Region "MaxLen"

        ''' <summary>
        ''' Length limits used by the Check functions: Name, CIF, Workplace, CCC and the FTP
        ''' credentials go through Validate.Len, while CP and the remaining fields are compared with
        ''' Length directly.
        ''' </summary>
        Friend Class MaxLen
            Public Const Name As Integer = 40
            Public Const PhoneNumber As Integer = 25
            Public Const UserFTP As Integer = 30
            Public Const PasswordFTP As Integer = 30
            Public Const CIF As Integer = 15
            Public Const Workplace As Integer = 50
            Public Const CCC As Integer = 30
            Public Const CP As Integer = 10
            Public Const Poblacio As Integer = 50
            Public Const Phone As Integer = 25
            Public Const Fax As Integer = 25
            Public Const Email As Integer = 50
            Public Const NameResponsable As Integer = 50
            Public Const CarrecResponsable As Integer = 50
            Public Const Address As Integer = 50
        End Class

#End Region

    End Class


End Namespace
