' Represents one vehicle row of the DTVEH table and everything the program reads or writes about
' it. The row constructor copies each column into private fields, the properties expose them
' (resolving fleet, model and phone-country ids through their own caches), and Save writes most of
' them back with an UPDATE keyed on Id. The nested Cache keeps one shared list of all vehicles
' loaded through VehiculoRepository; it loads on first use and is dropped by Clear or Dispose.
' Cache.FindById and Cache.FindByMatricula search that list and return Ninguno on a miss, while
' the shared FindById, FindByMatricula and FindByExternalCodeV query the database and return
' Nothing; Parse tries the cache first and the database second. The Check functions hold the
' validation rules, and pCheckDades runs a subset of them before every Save.
Imports System.Data.SqlClient
Imports Ixtavex.DB
Imports DigitalData.Dictionary

Namespace Dominio
    Partial Public Class Vehiculo
        Implements IEquatable(Of Vehiculo)
        Implements IComparable


        ''' <summary>
        ''' Shared sentinel for "no vehicle": cache lookups and Parse return this instance instead
        ''' of Nothing, and IsEmpty detects it by comparing Ids, so any vehicle whose Id equals
        ''' Ninguno.Id counts as empty.
        ''' </summary>
        Public Shared Ninguno As New Vehiculo
        ''' <summary>
        ''' Id value that CheckMatricula treats as a vehicle not yet stored; it is the same value as
        ''' the -1 default of m_Id.
        ''' </summary>
        Public Const NUEVO_REGISTRO As Integer = -1

        ''' <summary>
        ''' Column names of DTVEH used by the row constructor, Save and the queries. Two constants
        ''' differ from their column text: IdModelVehiculo maps to IdModel and IdModelRefrijerado
        ''' maps to ModelRId, so a column rename means changing the string, not the constant name.
        ''' </summary>
        Friend Class Fields
            Public Const Table As String = "DTVEH"
            Public Const Id As String = "Id"
            Public Const IdORG As String = "IdORG"
            Public Const CountryCode As String = "CountryCode"
            Public Const Matricula As String = "Matricula"
            Public Const Bastidor As String = "Bastidor"
            Public Const ManufacturerName As String = "ManufacturerName"
            Public Const ManufacturingDate As String = "ManufacturingDate"
            Public Const PartNumber As String = "PartNumber"
            Public Const SoftwareVersion As String = "SoftwareVersion"
            Public Const CompanyInDate As String = "CompanyInDate"
            Public Const CompanyOutDate As String = "CompanyOutDate"
            Public Const IdFlota As String = "IdFlota"
            Public Const CreateByCompanyYN As String = "CreateByCompanyYN"
            Public Const CreateDate As String = "CreateDate"
            Public Const CreateIdUSU As String = "CreateIdUSU"
            Public Const LastTransferDate As String = "LastTransferDate"
            Public Const LastRevisionWorkedTime As String = "LastRevisionWorkedTime"
            Public Const ExternalCode As String = "ExternalCode"
            Public Const DigitalYN As String = "DigitalYN"
            Public Const IdModelVehiculo As String = "IdModel"
            Public Const LastKm As String = "LastKm"
            Public Const UpdateLastKm As String = "UpdateLastKm"
            Public Const Comments As String = "Comments"
            Public Const UseFlotaContactYN As String = "UseFlotaContactYN"
            Public Const CountryPhoneId As String = "CountryPhoneId"
            Public Const PhoneNumber As String = "PhoneNumber"
            Public Const EMail As String = "EMail"
            Public Const IdModelRefrijerado As String = "ModelRId"
            Public Const EnvioAvisosYN As String = "EnvioAvisosYN"
            Public Const SendAvisosWithJokerPhoneYN As String = "SendAvisosWithJokerPhoneYN"
            Public Const CompanyNameLastLock As String = "CompanyNameLastLock"
            Public Const CompanyNumber14LastLock As String = "CompanyNumber14LastLock"
            Public Const CompanyInTimeLastLock As String = "CompanyInTimeLastLock"
            Public Const CompanyOutTimeLastLock As String = "CompanyOutTimeLastLock"
        End Class

        ''' <summary>
        ''' Maximum lengths used by the validation functions: CheckMatricula passes Matricula to
        ''' Validate.Len and CheckEMail passes EMail to Validate.EMail.
        ''' </summary>
        Public Class Len
            Public Const EMail As Integer = 100
            Public Const PhoneNumber As Integer = 9
            Public Const Matricula As Integer = 13
        End Class

        ''' <summary>
        ''' Process-wide cache of every vehicle; all its state lives in the shared m_all, so every
        ''' instance, and its Dispose, acts on the same list.
        ''' </summary>
        Public Class Cache
            Implements IDisposable

            ''' <summary>
            ''' Nothing means not loaded yet; All and the cache lookups trigger a load in that
            ''' state, while GetIds does not.
            ''' </summary>
            Private Shared m_all As List(Of Vehiculo)

            ''' <summary>
            ''' Loads the list on first access or when _refresh is True, then returns the shared
            ''' list instance itself, so a caller that adds or removes items changes the cache for
            ''' everyone.
            ''' </summary>
            Public Shared ReadOnly Property All(Optional ByVal _refresh As Boolean = False) As List(Of Vehiculo)
                Get
                    If m_all Is Nothing OrElse _refresh Then
                        Refresh()
                    End If

                    Return m_all
                End Get
            End Property

            ''' <summary>
            ''' Filters the cached list with BelongsTo, but a null fleet or a fleet Id below 1
            ''' returns Nothing before any filtering, so callers must check for Nothing; a valid
            ''' fleet with no vehicles gives an empty list.
            ''' </summary>
            Public Shared Function ByFlota(ByVal _flota As Flota) As List(Of Vehiculo)
                If _flota Is Nothing Then Return Nothing
                If _flota.Id < 1 Then Return Nothing
                ' Calling All here loads the cache when needed; the list stays Nothing only if the
                ' repository returned Nothing.
                If All() Is Nothing Then Return Nothing

                Dim result As List(Of Vehiculo) = New List(Of Vehiculo)

                For Each v As Vehiculo In All()
                    If v.BelongsTo(_flota) Then result.Add(v)
                Next

                Return result
            End Function

            ''' <summary>
            ''' Joins the cached Ids with the separator followed by a space: with ',' and Ids 3, 7
            ''' and 9 the result is "3, 7, 9". It reads m_all directly, so before the cache is
            ''' loaded it returns an empty string instead of loading.
            ''' </summary>
            Public Shared Function GetIds(ByVal _sep As Char) As String

                Dim ids As String = String.Empty

                If m_all Is Nothing Then Return String.Empty

                For n As Integer = 0 To m_all.Count - 1
                    If n > 0 Then
                        ids = ids & _sep & " "
                    End If
                    ids = ids & m_all.Item(n).Id
                Next

                Return ids
            End Function

            ''' <summary>
            ''' Empties the list before dropping the reference, so any list a caller obtained
            ''' earlier from All becomes empty as well.
            ''' </summary>
            Public Shared Sub Clear()
                If m_all IsNot Nothing Then
                    m_all.Clear()
                End If

                m_all = Nothing
            End Sub

            ''' <summary>
            ''' Reloads under the current user. Clear runs first, so if RetrieveAll throws, the
            ''' cache is left as Nothing and the next All call tries to load again.
            ''' </summary>
            Public Shared Sub Refresh()
                Clear()
                Dim dao As Global.DigitalData.Repository.VehiculoRepository = New Global.DigitalData.Repository.VehiculoRepository(Engine.Current.User)
                m_all = dao.RetrieveAll(False)
            End Sub

            ''' <summary>
            ''' Linear search comparing the trimmed value with each cached plate, also trimmed, so "
            ''' AB123 " finds "AB123". A blank value or a miss returns Ninguno; a null value throws
            ''' on the Trim call.
            ''' </summary>
            Public Shared Function FindByMatricula(ByVal _value As String) As Vehiculo

                _value = _value.Trim

                If String.IsNullOrEmpty(_value) Then
                    Return Vehiculo.Ninguno
                End If

                If All() Is Nothing Then
                    Return Vehiculo.Ninguno
                End If

                For Each item In All()
                    If item.Matricula.Trim() = _value Then
                        Return item
                    End If
                Next
                Return Vehiculo.Ninguno
            End Function

            ''' <summary>
            ''' Linear search by Id in the cached list; an Id below 1 or a miss returns Ninguno,
            ''' never Nothing, unlike the database FindById of the outer class.
            ''' </summary>
            Public Shared Function FindById(ByVal _id As Integer) As Vehiculo
                If _id < 1 Then
                    Return Vehiculo.Ninguno
                End If

                If All() Is Nothing Then
                    Return Vehiculo.Ninguno
                End If

                For Each item In All()

                    If item.Id = _id Then
                        Return item
                    End If
                Next

                Return Vehiculo.Ninguno
            End Function

#Region "IDisposable Support"
            Private disposedValue As Boolean ' Para detectar llamadas redundantes

            ' IDisposable
            Protected Overridable Sub Dispose(ByVal disposing As Boolean)
                ' Only the first Dispose clears; because m_all is shared, disposing any Cache
                ' instance empties the list for the whole program.
                If Not Me.disposedValue Then
                    Clear()
                End If
                Me.disposedValue = True
            End Sub

            ' Este código se agrega para implementar correctamente el patrón descartable de Visual Basic.
            Public Sub Dispose() Implements IDisposable.Dispose
                ' No cambie este código. Coloque el código de limpieza en Dispose(ByVal disposing As Boolean) arriba.
                Dispose(True)
                GC.SuppressFinalize(Me)
            End Sub

#End Region
        End Class

        ''' <summary>
        ''' Vehicle-kind filter with three distinct values, ALL = 0, Digital = 1 and Analogic = 2.
        ''' Every later name is an alias with the same value as its target, so Camion, Truck or
        ''' Todas compare equal to ALL, and converting a value back to a name may yield any of its
        ''' aliases.
        ''' </summary>
        Public Enum eVehicleType
            ALL
            Digital
            Analogic
            ' Names the program uses for the same kinds.
            Todos = ALL
            Null = ALL
            Truck = ALL
            TRACTOR = ALL
            Camion = ALL
            VEHICLE = ALL
            ConDigitalTacho = Digital
            Analogico = Analogic
        End Enum

        ''' <summary>
        ''' Builds a vehicle from one DTVEH row, reading each column through the fd helpers. The
        ''' fleet and both models are resolved through fd helpers and the phone country through
        ''' Dictionary.Country.FindByCode while the row is read. The revision lists and PageNumber
        ''' are not read from the row and keep their field initializers.
        ''' </summary>
        Friend Sub New(ByVal _item As DataRow)

            m_Id = fd.GetInt32(_item, Fields.Id)
            m_IdORG = fd.GetInt32(_item, Fields.IdORG)
            m_CountryCode = fd.GetByte(_item, Fields.CountryCode)
            m_Matricula = fd.GetString(_item, Fields.Matricula)
            m_ModeloVehiculo = fd.GetModeloVehiculo(_item, Fields.IdModelVehiculo)
            m_Bastidor = fd.GetString(_item, Fields.Bastidor)
            m_ManufacturerName = fd.GetString(_item, Fields.ManufacturerName)
            m_ManufacturingDate = fd.GetDate(_item, Fields.ManufacturingDate)
            m_CompanyInDate = fd.GetDate(_item, Fields.CompanyInDate)
            m_CompanyOutDate = fd.GetDate(_item, Fields.CompanyOutDate)
            m_Flota = fd.GetFlota(_item, Fields.IdFlota)
            m_ExternalCode = fd.GetString(_item, Fields.ExternalCode)
            m_LastTransferDate = fd.GetDate(_item, Fields.LastTransferDate)
            ' Read here as a Boolean by fd.GetBoolean; Save writes it back through
            ' ConvertBooleanToYN.
            m_IsDigital = fd.GetBoolean(_item, Fields.DigitalYN)
            m_LastKm = fd.GetInt32(_item, Fields.LastKm)
            m_UpdateLastKm = fd.GetDate(_item, Fields.UpdateLastKm)
            m_LastRevisionWorkedTime = fd.GetDate(_item, Fields.LastRevisionWorkedTime)
            m_Comments = fd.GetString(_item, Fields.Comments)
            m_ModeloRefrijeracion = fd.GetModeloRefrijeracion(_item, Fields.IdModelRefrijerado)
            m_useFlotaContact = fd.GetBoolean(_item, Fields.UseFlotaContactYN)
            ' The row stores the phone country as an integer code; it is turned into the Country
            ' object here, and IdCountryPhone exposes the code again.
            m_countryPhone = Dictionary.Country.FindByCode(fd.GetInt32(_item, Fields.CountryPhoneId))
            m_phoneNumber = fd.GetString(_item, Fields.PhoneNumber)
            m_eMail = fd.GetString(_item, Fields.EMail)
            m_PartNumber = fd.GetString(_item, Fields.PartNumber)
            m_SoftwareVersion = fd.GetString(_item, Fields.SoftwareVersion)
            m_IsCreatedByCompany = fd.GetBoolean(_item, Fields.CreateByCompanyYN)
            m_EnvioAvisos = fd.GetBoolean(_item, Fields.EnvioAvisosYN)
            m_SendAvisosWithJokerPhoneYN = fd.GetBoolean(_item, Fields.SendAvisosWithJokerPhoneYN)
            m_CompanyNameLastLock = fd.GetString(_item, Fields.CompanyNameLastLock)
            m_CompanyNumber14LastLock = fd.GetString(_item, Fields.CompanyNumber14LastLock)
            m_CompanyInTimeLastLock = fd.GetDate(_item, Fields.CompanyInTimeLastLock)
            m_CompanyOutTimeLastLock = fd.GetDate(_item, Fields.CompanyOutTimeLastLock)
            ' A freshly loaded vehicle always starts unselected.
            m_IsSelected = False

        End Sub

        ''' <summary>
        ''' Initial values for any instance; the row constructor overwrites every mapped one. The -1
        ''' here is the same value as NUEVO_REGISTRO.
        ''' </summary>
        Private m_Id As Integer = -1
        Private m_IdORG As Integer = -1
        Private m_CountryCode As Byte = 0
        Private m_Matricula As String = String.Empty
        Private m_ModeloVehiculo As ModeloVehiculo = ModeloVehiculo.Ninguno
        Private m_Bastidor As String = String.Empty
        Private m_ManufacturerName As String = String.Empty
        Private m_ManufacturingDate As Date = Constants.DateNull
        Private m_CompanyInDate As Date = Constants.DateNull
        Private m_CompanyOutDate As Date = Constants.DateNull
        ''' <summary>
        ''' Starts as Flota.NINGUNA. IdFlota, VisualFlota, BelongsTo and Save all dereference this
        ''' field, so a Nothing fleet would make them throw.
        ''' </summary>
        Private m_Flota As Flota = Flota.NINGUNA
        Private m_ExternalCode As String = String.Empty
        Private m_LastTransferDate As Date = Constants.DateNull
        Private m_LastRevisionWorkedTime As Date = Constants.DateNull
        ''' <summary>
        ''' New instances default to digital, and m_IsCreatedByCompany also defaults to True, while
        ''' the other flags default to False.
        ''' </summary>
        Private m_IsDigital As Boolean = True
        Private m_LastKm As Integer = 0
        ''' <summary>
        ''' Unlike the other dates, this field has no initializer, so it starts at the default Date
        ''' value rather than Constants.DateNull.
        ''' </summary>
        Private m_UpdateLastKm As Date
        Private m_Comments As String = String.Empty

        ''' <summary>
        ''' The row constructor does not load revision data. These lists start empty and change only
        ''' through their property setters or by mutating the lists the getters return.
        ''' </summary>
        Private m_tiposRevision As List(Of TipoRevision) = New List(Of TipoRevision)
        Private m_tiposRevisionSelected As List(Of TipoRevision) = New List(Of TipoRevision)
        Private m_revisiones As List(Of Revision) = New List(Of Revision)

        Private m_ModeloRefrijeracion As ModeloRefrijeracion = ModeloRefrijeracion.Ninguno
        Private m_useFlotaContact As Boolean = False
        Private m_countryPhone As Dictionary.Country = Dictionary.Country.Ninguno
        Private m_phoneNumber As String = String.Empty
        Private m_eMail As String = String.Empty
        Private m_PartNumber As String = String.Empty
        Private m_SoftwareVersion As String = String.Empty
        Private m_IsCreatedByCompany As Boolean = True
        Private m_EnvioAvisos As Boolean = False
        Private m_SendAvisosWithJokerPhoneYN As Boolean = False

        Private m_CompanyNameLastLock As String = String.Empty
        Private m_CompanyNumber14LastLock As String = String.Empty
        Private m_CompanyInTimeLastLock As Date = Constants.DateNull
        Private m_CompanyOutTimeLastLock As Date = Constants.DateNull

        ''' <summary>
        ''' Not read from the row and not written by Save.
        ''' </summary>
        Friend PageNumber As Integer = 0
        Private m_IsSelected As Boolean


        Public Property Id() As Integer
            Get
                Return m_Id
            End Get
            Set(ByVal value As Integer)
                m_Id = value
            End Set
        End Property

        Public Property IdORG() As Integer
            Get
                Return m_IdORG
            End Get
            Set(ByVal value As Integer)
                m_IdORG = value
            End Set
        End Property

        Public Property CountryCode() As Byte
            Get
                Return m_CountryCode
            End Get
            Set(ByVal value As Byte)
                m_CountryCode = value
            End Set
        End Property

        ''' <summary>
        ''' Maps the numeric CountryCode byte through GetCountryFromNumericCode and returns that
        ''' result's ToString text.
        ''' </summary>
        Public ReadOnly Property CountryName() As String
            Get
                Return DigitalTacho.FileTGD.Common.GetCountryFromNumericCode(m_CountryCode).ToString
            End Get
        End Property

        Public Property Matricula() As String
            Get
                Return m_Matricula
            End Get
            Set(ByVal value As String)
                m_Matricula = value
            End Set
        End Property

        Public Property Bastidor() As String
            Get
                Return m_Bastidor
            End Get
            Set(ByVal value As String)
                m_Bastidor = value
            End Set
        End Property

        Public Property ManufacturerName() As String
            Get
                Return m_ManufacturerName
            End Get
            Set(ByVal value As String)
                m_ManufacturerName = value
            End Set
        End Property

        Public Property ManufacturingDate() As Date
            Get
                Return m_ManufacturingDate
            End Get
            Set(ByVal value As Date)
                m_ManufacturingDate = value
            End Set
        End Property

        Public Property Comments() As String
            Get
                Return m_Comments
            End Get
            Set(ByVal value As String)
                m_Comments = value
            End Set
        End Property

        Public Property CompanyInDate() As Date
            Get
                Return m_CompanyInDate
            End Get
            Set(ByVal value As Date)
                m_CompanyInDate = value
            End Set
        End Property

        Public Property CompanyOutDate() As Date
            Get
                Return m_CompanyOutDate
            End Get
            Set(ByVal value As Date)
                m_CompanyOutDate = value
            End Set
        End Property

        Public Property ExternalCode() As String
            Get
                Return m_ExternalCode
            End Get
            Set(ByVal value As String)
                m_ExternalCode = value
            End Set
        End Property

        Public Property LastRevisionWorkedTime() As Date
            Get
                Return m_LastRevisionWorkedTime
            End Get
            Set(ByVal value As Date)
                m_LastRevisionWorkedTime = value
            End Set
        End Property

        ''' <summary>
        ''' Only the fleet object is stored. Setting an id looks it up in the Flota cache, so the
        ''' getter returns the Id of whatever that lookup produced.
        ''' </summary>
        Public Property IdFlota() As Integer
            Get
                Return m_Flota.Id
            End Get
            Set(ByVal value As Integer)
                m_Flota = Flota.Cache.All.FindById(value)
            End Set
        End Property

        Public Property Flota() As Flota
            Get
                Return m_Flota
            End Get
            Set(ByVal value As Flota)
                m_Flota = value
            End Set
        End Property

        ''' <summary>
        ''' Display text: the current fleet's Name.
        ''' </summary>
        Public ReadOnly Property VisualFlota() As String
            Get
                Return m_Flota.Name
            End Get
        End Property

        Public Property LastTransferDate() As Date
            Get
                Return m_LastTransferDate
            End Get
            Set(ByVal value As Date)
                m_LastTransferDate = value
            End Set
        End Property

        Public Property IsDigital() As Boolean
            Get
                Return m_IsDigital
            End Get
            Set(ByVal value As Boolean)
                m_IsDigital = value
            End Set
        End Property

        Public Property LastKm() As Integer
            Get
                Return m_LastKm
            End Get
            Set(ByVal value As Integer)
                m_LastKm = value
            End Set
        End Property

        Public Property UpdateLastKm() As Date
            Get
                Return m_UpdateLastKm
            End Get
            Set(ByVal value As Date)
                m_UpdateLastKm = value
            End Set
        End Property

        Public Property TiposRevision() As List(Of TipoRevision)
            Get
                Return m_tiposRevision
            End Get
            Set(ByVal value As List(Of TipoRevision))
                m_tiposRevision = value
            End Set
        End Property

        Public Property TiposRevisionSelected() As List(Of TipoRevision)
            Get
                Return m_tiposRevisionSelected
            End Get
            Set(ByVal value As List(Of TipoRevision))
                m_tiposRevisionSelected = value
            End Set
        End Property

        Public Property Revisiones() As List(Of Revision)
            Get
                Return m_revisiones
            End Get
            Set(ByVal value As List(Of Revision))
                m_revisiones = value
            End Set
        End Property

        Public Property UseFlotaContact() As Boolean
            Get
                Return m_useFlotaContact
            End Get
            Set(ByVal value As Boolean)
                m_useFlotaContact = value
            End Set
        End Property

        Public Property PhoneNumber() As String
            Get
                Return m_phoneNumber
            End Get
            Set(ByVal value As String)
                m_phoneNumber = value
            End Set
        End Property

        Public Property EMail() As String
            Get
                Return m_eMail
            End Get
            Set(ByVal value As String)
                m_eMail = value
            End Set
        End Property

        ''' <summary>
        ''' The getter trims but the setter stores the raw text, so Save, which reads through this
        ''' property, writes the trimmed value.
        ''' </summary>
        Public Property PartNumber As String
            Get
                Return m_PartNumber.Trim
            End Get
            Set(value As String)
                m_PartNumber = value
            End Set
        End Property

        ''' <summary>
        ''' Trimmed on read, like PartNumber, so Save also writes it trimmed.
        ''' </summary>
        Public Property SoftwareVersion As String
            Get
                Return m_SoftwareVersion.Trim
            End Get
            Set(value As String)
                m_SoftwareVersion = value
            End Set
        End Property

        Public Property IsCreatedByCompany As Boolean
            Get
                Return m_IsCreatedByCompany
            End Get
            Set(value As Boolean)
                m_IsCreatedByCompany = value
            End Set
        End Property

        Public Property EnvioDeAvisos() As Boolean
            Get
                Return m_EnvioAvisos
            End Get
            Set(ByVal value As Boolean)
                m_EnvioAvisos = value
            End Set
        End Property

        Public Property SendAvisosWithJokerPhone() As Boolean
            Get
                Return m_SendAvisosWithJokerPhoneYN
            End Get
            Set(value As Boolean)
                m_SendAvisosWithJokerPhoneYN = value
            End Set
        End Property

        Public Property IsSelected() As Boolean
            Get
                Return m_IsSelected
            End Get
            Set(ByVal value As Boolean)
                m_IsSelected = value
            End Set
        End Property

        ''' <summary>
        ''' Picks the phone in priority order: the fleet contact when UseFlotaContact is set,
        ''' otherwise Org.PhoneJokerNumber when SendAvisosWithJokerPhone is set, otherwise the
        ''' vehicle's own number. It reports whether the chosen number is non-empty.
        ''' VisualContactPhoneNumber follows the same order.
        ''' </summary>
        Public ReadOnly Property HasPhoneContact() As Boolean
            Get
                If UseFlotaContact Then
                    Return Flota.Contact.PhoneNumber.Length > 0
                Else
                    If SendAvisosWithJokerPhone Then
                        Return Org.PhoneJokerNumber.Length > 0
                    Else
                        Return PhoneNumber.Length > 0
                    End If
                End If
            End Get
        End Property

        ''' <summary>
        ''' E-mail has two sources only: the fleet contact when UseFlotaContact is set, otherwise
        ''' the vehicle's own EMail; there is no joker branch here.
        ''' </summary>
        Public ReadOnly Property HasEMailContact() As Boolean
            Get
                If UseFlotaContact Then
                    Return Flota.Contact.EMail.Length > 0
                Else
                    Return EMail.Length > 0
                End If
            End Get
        End Property

        ''' <summary>
        ''' Formats the number chosen by the HasPhoneContact priority as "(+prefix) number"; a
        ''' prefix of 44 and number 123456789 give "(+44) 123456789". When HasPhoneContact is False,
        ''' it returns an empty string before touching any Country object.
        ''' </summary>
        Public ReadOnly Property VisualContactPhoneNumber() As String
            Get

                If HasPhoneContact = False Then Return String.Empty

                Dim mycountry As Dictionary.Country
                Dim myPhonenumber As String

                If UseFlotaContact Then

                    myPhonenumber = Flota.Contact.PhoneNumber
                    mycountry = Flota.Contact.CountryPhone

                Else

                    If SendAvisosWithJokerPhone Then

                        myPhonenumber = Org.PhoneJokerNumber
                        mycountry = Org.PhoneJokerCountry

                    Else

                        myPhonenumber = PhoneNumber
                        mycountry = CountryPhone

                    End If

                End If

                Return String.Format("(+{0}) {1}",
                                               mycountry.Prefix,
                                               myPhonenumber)

            End Get
        End Property

        ''' <summary>
        ''' Returns the same address that HasEMailContact tested, or an empty string when that test
        ''' fails.
        ''' </summary>
        Public ReadOnly Property VisualContactEMail() As String
            Get

                If HasEMailContact = False Then Return String.Empty

                If UseFlotaContact Then
                    Return Flota.Contact.EMail
                Else
                    Return EMail
                End If

            End Get
        End Property

        ''' <summary>
        ''' Setting the id stores whatever ModeloRefrijeracion.Cache.All.FindById returns for it;
        ''' Save writes back that object's Id.
        ''' </summary>
        Public Property IdModeloRefrijeracion() As Integer
            Get
                Return m_ModeloRefrijeracion.Id
            End Get
            Set(ByVal value As Integer)
                m_ModeloRefrijeracion = ModeloRefrijeracion.Cache.All.FindById(value)
            End Set
        End Property

        Public Property ModeloRefrijeracion() As ModeloRefrijeracion
            Get
                Return m_ModeloRefrijeracion
            End Get
            Set(ByVal value As ModeloRefrijeracion)
                m_ModeloRefrijeracion = value
            End Set
        End Property

        ''' <summary>
        ''' Same id-to-object resolution as IdModeloRefrijeracion, through ModeloVehiculo.Cache.
        ''' </summary>
        Public Property IdModeloVehiculo() As Integer
            Get
                Return m_ModeloVehiculo.Id
            End Get
            Set(ByVal value As Integer)
                m_ModeloVehiculo = ModeloVehiculo.Cache.All.FindById(value)
            End Set
        End Property

        Public Property ModeloVehiculo() As ModeloVehiculo
            Get
                Return m_ModeloVehiculo
            End Get
            Set(ByVal value As ModeloVehiculo)
                m_ModeloVehiculo = value
            End Set
        End Property

        ''' <summary>
        ''' Reads and writes the phone country by its numeric code, converting through
        ''' Dictionary.Country.FindByCode, the same conversion the row constructor uses.
        ''' </summary>
        Public Property IdCountryPhone() As Integer
            Get
                Return m_countryPhone.Code
            End Get
            Set(ByVal value As Integer)
                m_countryPhone = Dictionary.Country.FindByCode(value)
            End Set
        End Property

        Public Property CountryPhone() As Dictionary.Country
            Get
                Return m_countryPhone
            End Get
            Set(ByVal value As Dictionary.Country)
                m_countryPhone = value
            End Set
        End Property

        ''' <summary>
        ''' The last-lock values are read-only: only the row constructor sets them, and Save does
        ''' not write them.
        ''' </summary>
        Public ReadOnly Property VisualCompanyNameLastLock() As String
            Get
                Return CompanyNameLastLock
            End Get
        End Property

        Public ReadOnly Property CompanyNameLastLock() As String
            Get
                Return m_CompanyNameLastLock
            End Get
        End Property

        Public ReadOnly Property CompanyNumber14LastLock() As String
            Get
                Return m_CompanyNumber14LastLock
            End Get
        End Property

        ''' <summary>
        ''' Returns an empty string for Constants.DateNull or any date after Constants.DateInfinite,
        ''' so both markers show blank. Other dates are formatted with two-digit day and month,
        ''' four-digit year and 24-hour time.
        ''' </summary>
        Private Shared Function VisualDateTimeLastLock(ByVal _Date As Date) As String
            If _Date = Constants.DateNull OrElse _Date > Constants.DateInfinite Then
                Return String.Empty
            End If
            Return String.Format("{0:dd/MM/yyyy HH:mm:ss}", _Date)
        End Function

        Public ReadOnly Property VisualCompanyInTimeLastLock() As String
            Get
                Return VisualDateTimeLastLock(CompanyInTimeLastLock)
            End Get
        End Property

        Public ReadOnly Property VisualCompanyOutTimeLastLock() As String
            Get
                Return VisualDateTimeLastLock(CompanyOutTimeLastLock)
            End Get
        End Property

        Public ReadOnly Property CompanyInTimeLastLock() As Date
            Get
                Return m_CompanyInTimeLastLock
            End Get
        End Property

        Public ReadOnly Property CompanyOutTimeLastLock() As Date
            Get
                Return m_CompanyOutTimeLastLock
            End Get
        End Property

        ''' <summary>
        ''' A missing company name or number gives True before any date is looked at. Otherwise the
        ''' result is True only when CompanyOutTimeLastLock is after Constants.DateInfinite;
        ''' DateNull or any ordinary date gives False.
        ''' </summary>
        Public ReadOnly Property HasCompanyLockData() As Boolean
            Get
                If String.IsNullOrEmpty(CompanyNameLastLock) OrElse _
                   String.IsNullOrEmpty(CompanyNumber14LastLock) Then
                    Return True
                End If
                If CompanyOutTimeLastLock = Constants.DateNull Then
                    Return False
                End If
                If CompanyOutTimeLastLock > Constants.DateInfinite Then
                    Return True
                End If
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Fleet membership rules: the Todas fleet contains every vehicle, the Ninguna fleet
        ''' contains only vehicles whose own fleet is Ninguna, and any other fleet matches by Id. A
        ''' null _item throws.
        ''' </summary>
        Public Function BelongsTo(ByVal _item As Flota) As Boolean
            If _item.IsTodas Then
                Return True
            End If
            If _item.IsNinguna Then
                Return Me.Flota.IsNinguna
            End If
            If _item.Id = Me.Flota.Id Then
                Return True
            End If
            Return False
        End Function

        ''' <summary>
        ''' IEquatable equality compares only Id, so generic collections that use
        ''' EqualityComparer(Of Vehiculo).Default match vehicles by Id, while the Object override
        ''' below compares plates.
        ''' </summary>
        Public Overloads Function Equals1(ByVal other As Vehiculo) As Boolean _
         Implements IEquatable(Of Vehiculo).Equals
            ' Tests whether this instance is equal to a specified object.

            Return (Me.Id = other.Id)
        End Function

        ''' <summary>
        ''' Requires the exact same runtime type and compares plates trimmed and lowercased, so "
        ''' ab123" equals "AB123 "; Id plays no part.
        ''' </summary>
        Public Overrides Function Equals(obj As Object) As Boolean
            If obj Is Nothing OrElse Not Me.GetType Is obj.GetType Then
                Return False
            End If

            Return Me.Matricula.Trim.ToLower = DirectCast(obj, Vehiculo).Matricula.Trim.ToLower
        End Function

        Public Overrides Function ToString() As String
            Return Matricula
        End Function

        ''' <summary>
        ''' Sorts by plate using String.CompareTo, which is culture-sensitive; an argument that is
        ''' not a Vehiculo throws InvalidCastException from DirectCast.
        ''' </summary>
        Public Function CompareTo(obj As Object) As Integer Implements IComparable.CompareTo
            Return Matricula.CompareTo(DirectCast(obj, Vehiculo).Matricula)
        End Function

        ''' <summary>
        ''' Detects the Ninguno sentinel by Id; Parse relies on this to tell a cache miss.
        ''' </summary>
        Public Function IsEmpty() As Boolean
            Return Me.Id = Ninguno.Id
        End Function

        ''' <summary>
        ''' Writes the editable columns back to the existing DTVEH row with the same Id and never
        ''' inserts. pCheckDades runs first and throws ArgumentException before the database is
        ''' touched. Columns not listed, such as the last-lock values, LastTransferDate,
        ''' LastRevisionWorkedTime and UpdateLastKm, keep their stored values.
        ''' </summary>
        Public Sub Save()

            If pCheckDades(Me) = False Then
                Throw New ArgumentException("item")
            End If

            Dim sql As Ixtavex.DB.EditSQL = New Ixtavex.DB.EditSQL(Engine.Current.User.WorksDB)
            sql.Table = Fields.Table

            sql.Add(Fields.IdORG, IdORG)
            sql.Add(Fields.CountryCode, m_CountryCode)
            sql.Add(Fields.Matricula, Matricula)
            sql.Add(Fields.Bastidor, Bastidor)
            sql.Add(Fields.ManufacturerName, ManufacturerName)
            sql.Add(Fields.ManufacturingDate, ManufacturingDate)
            sql.Add(Fields.PartNumber, PartNumber)
            sql.Add(Fields.SoftwareVersion, SoftwareVersion)
            sql.Add(Fields.CompanyInDate, CompanyInDate)
            sql.Add(Fields.CompanyOutDate, CompanyOutDate)
            sql.Add(Fields.IdFlota, Flota.Id)
            sql.Add(Fields.ExternalCode, ExternalCode)
            ' DigitalYN and CreateByCompanyYN go through ConvertBooleanToYN, while
            ' UseFlotaContactYN, EnvioAvisosYN and SendAvisosWithJokerPhoneYN receive the Boolean
            ' values directly.
            sql.Add(Fields.DigitalYN, ConvertBooleanToYN(IsDigital))
            sql.Add(Fields.CreateByCompanyYN, ConvertBooleanToYN(IsCreatedByCompany))
            sql.Add(Fields.IdModelVehiculo, ModeloVehiculo.Id)
            sql.Add(Fields.LastKm, LastKm)
            sql.Add(Fields.UseFlotaContactYN, UseFlotaContact)
            sql.Add(Fields.CountryPhoneId, CountryPhone.Code)
            sql.Add(Fields.PhoneNumber, PhoneNumber)
            sql.Add(Fields.EMail, EMail)
            sql.Add(Fields.EnvioAvisosYN, EnvioDeAvisos)
            sql.Add(Fields.IdModelRefrijerado, ModeloRefrijeracion.Id)
            sql.Add(Fields.Comments, Comments)
            sql.Add(Fields.SendAvisosWithJokerPhoneYN, SendAvisosWithJokerPhone)
            ' The WHERE text becomes "Id=@pId", with the Id bound as parameter pId rather than
            ' placed in the SQL text.
            sql.Where.String = String.Format("{0}=@p{0}", Fields.Id)
            sql.Where.AddParam("p" & Fields.Id, Id)
            Try

                ' A False result and any exception raised inside are both rethrown as
                ' ApplicationException, whose message holds the table name and the inner message;
                ' the caught exception is not attached as InnerException.
                If sql.DoUpdate() = False Then Throw New Exception("cmd.DoUpdate()")

            Catch ex As Exception
                Throw New ApplicationException("Update failed at " & sql.Table & ". " & ex.Message)
            End Try

        End Sub

        ''' <summary>
        ''' In VB, comparing a Date with Nothing compares it with the default Date value, so only a
        ''' never-set date fails; Constants.DateNull passes unless it equals that default.
        ''' </summary>
        Public Shared Function CheckCompanyInDate(ByVal _value As Date) As Boolean
            Return _value <> Nothing
        End Function

        ''' <summary>
        ''' Same rule as CheckCompanyInDate.
        ''' </summary>
        Public Shared Function CheckCompanyOutDate(ByVal _value As Date) As Boolean
            Return _value <> Nothing
        End Function

        ''' <summary>
        ''' Checks the length with Validate.Len against the 13-character limit, then looks the plate
        ''' up in the database, not the cache. A new vehicle fails if any row has the plate; an
        ''' existing one fails only if the row found has another Id. Editing Id 5 with a plate
        ''' stored on Id 8 gives False; the same plate stored on Id 5 gives True.
        ''' </summary>
        Public Shared Function CheckMatricula(ByVal _id As Integer, _matricula As String) As Boolean
            If Validate.Len(_matricula, Len.Matricula) = False Then Return False
            ' Without a qualifier this calls the shared database FindByMatricula, which returns
            ' Nothing when no row matches and throws ArgumentException for a blank plate.
            Dim vehiculo As Vehiculo = FindByMatricula(_matricula)
            If _id = NUEVO_REGISTRO AndAlso vehiculo IsNot Nothing Then Return False 'la matricula ya existe
            If _id <> NUEVO_REGISTRO AndAlso vehiculo IsNot Nothing AndAlso vehiculo.Id <> _id Then Return False 'la matricula ya existe

            Return True
        End Function

        ''' <summary>
        ''' A value that mUtils.empty accepts as empty passes; anything else is checked by
        ''' Validate.EMail with the 100-character limit.
        ''' </summary>
        Public Shared Function CheckEMail(ByVal _value As String) As Boolean
            If mUtils.empty(_value) Then Return True
            Return Validate.EMail(_value, Len.EMail)
        End Function

        ''' <summary>
        ''' With _useJockerPhone, the Org joker phone is validated and the other arguments are
        ''' ignored. With _useFlotaContact and _enviarAvisos both set, the fleet contact's phone is
        ''' validated. Every other case checks the given country and number: required when
        ''' _enviarAvisos is True, optional otherwise. Example: avisos off with a Ninguno country
        ''' and an empty number gives True, but a filled number with a Ninguno country still goes to
        ''' Validate.PhoneNumber.
        ''' </summary>
        Public Shared Function CheckPhone(ByVal _enviarAvisos As Boolean, ByVal _countryPhone As Dictionary.Country, ByVal _phoneNumber As String, ByVal _useFlotaContact As Boolean, ByVal _useJockerPhone As Boolean, ByVal _flota As Flota) As Boolean

            If _useJockerPhone Then
                Return Validate.PhoneNumber(Org.PhoneJokerCountry, Org.PhoneJokerNumber)
            Else
                If _useFlotaContact Then
                    If _enviarAvisos Then
                        Return Validate.PhoneNumber(_flota.Contact.CountryPhone, _flota.Contact.PhoneNumber)
                    End If
                End If
            End If

            ' Reached when the joker phone is off and either the fleet contact or avisos is off;
            ' the fleet contact is then ignored and the vehicle's own number decides.
            If _enviarAvisos Then
                Return Validate.PhoneNumber(_countryPhone, _phoneNumber)
            Else
                If _countryPhone.IsNinguno AndAlso String.IsNullOrEmpty(_phoneNumber) Then
                    Return True
                Else
                    Return Validate.PhoneNumber(_countryPhone, _phoneNumber)
                End If
            End If

        End Function

        ''' <summary>
        ''' Runs the checks Save depends on and stops at the first failure: entry date, exit date,
        ''' plate uniqueness, e-mail. CheckPhone is not among them, so phone rules hold only where
        ''' callers invoke it.
        ''' </summary>
        Private Shared Function pCheckDades(ByVal _item As Vehiculo) As Boolean

            If CheckCompanyInDate(_item.CompanyInDate) = False Then Return False
            If CheckCompanyOutDate(_item.CompanyOutDate) = False Then Return False
            If CheckMatricula(_item.Id, _item.Matricula) = False Then Return False
            If CheckEMail(_item.EMail) = False Then Return False

            Return True

        End Function

        ''' <summary>
        ''' Database lookup on the foreground connection, delegating to the two-argument overload.
        ''' </summary>
        Public Shared Function FindById(ByVal _value As Integer) As Vehiculo

            Return FindById(_value, False)
        End Function

        ''' <summary>
        ''' Reads one DTVEH row by Id on the current user's background or foreground WorksDB. An Id
        ''' below 1 throws ArgumentException before any query. A failed query, a missing row or any
        ''' error while building the vehicle is caught and yields Nothing, not Ninguno.
        ''' </summary>
        Public Shared Function FindById(ByVal _value As Integer,
                                        ByVal _ExecuteBackground As Boolean) As Vehiculo

            If _value < 1 Then Throw New ArgumentException("value")
            Dim objEur As WorksDB
            If _ExecuteBackground Then
                objEur = Engine.Current.User.WorksDBBackground
            Else
                objEur = Engine.Current.User.WorksDB
            End If

            Dim objSql As QuerySQL = New QuerySQL(objEur)
            objSql.Select = "*"
            objSql.RecTop = 1
            objSql.FromTable = Fields.Table
            objSql.Where.String = String.Format("{0}=@p{0}", Fields.Id)
            objSql.Where.AddParam("p" & Fields.Id, _value)
            Dim Resultado As Vehiculo
            Try
                If objSql.DoQuery = False Then
                    Throw New Exception("DoQuery")
                End If
                Resultado = New Vehiculo(objSql.ResultsRows(0))
            Catch ex As Exception
                Resultado = Nothing
            End Try

            Return Resultado

        End Function

        ''' <summary>
        ''' Same pattern keyed on the plate exactly as given. The value is trimmed only for the
        ''' blank check, so surrounding spaces reach the query. A blank value throws; a failed
        ''' query, a missing row or a construction error returns Nothing.
        ''' </summary>
        Friend Shared Function FindByMatricula(ByVal _value As String) As Vehiculo

            If _value.Trim.Length < 1 Then Throw New ArgumentException("value")
            Dim objEur As WorksDB = Engine.Current.User.WorksDB
            Dim objSql As QuerySQL = New QuerySQL(objEur)
            objSql.Select = "*"
            objSql.RecTop = 1
            objSql.FromTable = Fields.Table
            objSql.Where.String = String.Format("{0}=@p{0}", Fields.Matricula)
            objSql.Where.AddParam("p" & Fields.Matricula, _value)
            Dim Resultado As Vehiculo
            If objSql.DoQuery = False Then
                Return Nothing
            End If
            Try
                Resultado = New Vehiculo(objSql.ResultsRows(0))
            Catch ex As Exception
                Resultado = Nothing
            End Try

            Return Resultado

        End Function

        ''' <summary>
        ''' Same query pattern keyed on ExternalCode: blank input throws ArgumentException, and a
        ''' failed query or missing row returns Nothing.
        ''' </summary>
        Public Shared Function FindByExternalCodeV(ByVal _value As String) As Vehiculo

            If _value.Trim.Length < 1 Then Throw New ArgumentException("value")
            Dim objEur As WorksDB = Engine.Current.User.WorksDB
            Dim objSql As QuerySQL = New QuerySQL(objEur)
            objSql.Select = "*"
            objSql.RecTop = 1
            objSql.FromTable = Fields.Table
            objSql.Where.String = String.Format("{0}=@p{0}", Fields.ExternalCode)
            objSql.Where.AddParam("p" & Fields.ExternalCode, _value)
            Dim Resultado As Vehiculo
            Try
                If objSql.DoQuery = False Then
                    Throw New Exception("DoQuery")
                End If
                Resultado = New Vehiculo(objSql.ResultsRows(0))
            Catch ex As Exception
                Resultado = Nothing
            End Try

            Return Resultado

        End Function

        ''' <summary>
        ''' Moves one vehicle to another fleet inside its own transaction. It commits on success,
        ''' and rolls back and rethrows the original exception on failure, including when DoUpdate
        ''' returns False. Cache is not touched, so cached vehicles keep their previous Flota.
        ''' </summary>
        Public Shared Sub UpdateFlota(ByVal _vehicleId As Integer, _flotaId As Integer)
            Dim objBBDD As WorksDB = Engine.Current.User.WorksDB
            objBBDD.TransBegin()

            Try
                Dim cmd As EditSQL = New EditSQL(objBBDD)
                cmd.Table = Fields.Table
                cmd.Fields.Add(Fields.IdFlota, _flotaId)
                cmd.Where.String = Fields.Id & " = " & _vehicleId
                If cmd.DoUpdate() = False Then
                    Throw New Exception("DoUpdate")
                End If
                objBBDD.TransEnd(True)
            Catch
                objBBDD.TransEnd(False)
                Throw
            End Try

        End Sub

        ''' <summary>
        ''' Turns an id into a vehicle and never returns Nothing. Ninguno's id maps straight to
        ''' Ninguno; otherwise the cache is tried, then the database, and a database miss becomes
        ''' Ninguno. An id below 1 that differs from Ninguno.Id misses the cache and reaches
        ''' FindById, which throws ArgumentException.
        ''' </summary>
        Public Shared Function Parse(ByVal _id As Integer) As Vehiculo
            If _id = Ninguno.Id Then Return Ninguno

            Dim _item As Vehiculo = Ninguno
            _item = Vehiculo.Cache.FindById(_id)

            ' A vehicle stored after the cache was loaded is found here by a single database read,
            ' without reloading the whole list.
            If _item.IsEmpty Then
                _item = FindById(_id)

                If _item Is Nothing Then
                    _item = Ninguno
                End If
            End If

            Return _item

        End Function

    End Class
End Namespace
