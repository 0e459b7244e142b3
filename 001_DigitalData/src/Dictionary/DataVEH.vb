' Maps rows of the DTVEH vehicle table to DataVEH objects and writes them back. Setters raise the
' m_Changed flag, wf_Find fills the fields from one row and clears the flag, and DoSave writes
' only when the flag is set. Lookups by Id, license plate, chassis number or tachograph vehicle
' identification build a WhereSQL filter and run it through wf_Find or wf_getId; all but the Id
' filter are limited to the organization of Engine.Current.User. DoSaveLastUploadAndCompanyLock
' moves the transfer date, kilometres and last company lock forward after a file is integrated.
' Unify merges vehicle2 into vehicle1 in a fixed order: child tables are repointed, monthly
' folders are copied, the DTVEH rows are merged and vehicle2 is deleted last.
Imports DigitalTacho.FileTGD.Dictionary
Imports DigitalData.Dominio
Imports Ixtavex.DB
Imports Ixtavex.Common
Imports Ixtavex.Encrypt


Namespace Dictionary

  ''' <summary>
  ''' One vehicle record. An instance with Id -1 stands for a vehicle that is not stored; Find and
  ''' its variants return such a blank instance when no row matches.
  ''' </summary>
  Public Class DataVEH

#Region "Constructor"

    Public Sub New()

    End Sub

#End Region

#Region "Atributos base de datos "

    ''' <summary>
    ''' -1 means not yet stored. DoSave sets it after a successful insert, and DoSave (update) and
    ''' DoDelete refuse -1.
    ''' </summary>
    Private m_Id As Integer = -1
    Private m_IdORG As Integer = -1
    Private m_CountryCode As Byte = 0
    Private m_Matricula As String = String.Empty
    ''' <summary>
    ''' A new vehicle starts with CompanyInDate at Constants.DateNull and CompanyOutDate at
    ''' Constants.DateInfinite, so it has no end date in the company.
    ''' </summary>
    Private m_CompanyInDate As Date = Constants.DateNull
    Private m_CompanyOutDate As Date = Constants.DateInfinite
    Private m_ExternalCode As String = String.Empty
    Private m_IdFlota As Integer = -1
    Private m_CreateDate As Date = Constants.DateNull
    Private m_CreateIdUSU As Integer = -1
    Private m_LastTransferDate As Date = Constants.DateNull
    Private m_IsDigital As Boolean = True
    Private m_modeloId As Integer = 0
    ''' <summary>
    ''' No initializer, so a new object has 0 km and the default Date until wf_Find or a setter
    ''' assigns them.
    ''' </summary>
    Private m_lastKm As Integer
    Private m_updateLastKm As Date
    Private m_useFlotaContactYN As Boolean = False
    ''' <summary>
    ''' DoSave writes CountryPhone.Code, and wf_Find rebuilds the value with Country.FindByCode.
    ''' </summary>
    Private m_countryPhone As Country = Country.Ninguno
    Private m_phoneNumber As String = String.Empty
    Private m_eMail As String = String.Empty
    Private m_modelRId As Integer = -1
    Private m_comments As String = String.Empty

#End Region

#Region "Atributos no campos tabla "

    ''' <summary>
    ''' Friend fields can be assigned directly from elsewhere in the assembly, and that path skips
    ''' the m_Changed bookkeeping of the matching properties. m_IsCreatedByCompany has no public
    ''' setter; wf_Find loads it from CreateByCompanyYN and DoSave writes it back.
    ''' </summary>
    Friend m_IsCreatedByCompany As Boolean = True

    Friend m_Bastidor As String = String.Empty
    Friend m_ManufacturerName As String = String.Empty
    Friend m_ManufacturingDate As Date = Constants.DateNull
    Friend m_PartNumber As String = String.Empty
    Friend m_SoftwareVersion As String = String.Empty

    Friend m_SendAvisosWithJokerPhoneYN As Boolean = False

    ''' <summary>
    ''' Starts True so that a freshly built object is written by DoSave. Only wf_Find clears it,
    ''' after a row is loaded.
    ''' </summary>
    Friend m_Changed As Boolean = True

#End Region

#Region "Propiedades base de datos"

    Public ReadOnly Property Id() As Integer
        Get
            Return m_Id
        End Get
    End Property

    Public ReadOnly Property CreateDate() As Date
        Get
            Return m_CreateDate
        End Get
    End Property
    Public ReadOnly Property CreateIdUSU() As Integer
        Get
            Return m_CreateIdUSU
        End Get
    End Property

    Public ReadOnly Property IsCreatedByCompany() As Boolean
        Get
            Return m_IsCreatedByCompany
        End Get
    End Property
    Public ReadOnly Property LastTransferDate() As Date
        Get
            Return m_LastTransferDate
        End Get
    End Property

    Public ReadOnly Property IsChanged() As Boolean
        Get
            Return m_Changed
        End Get
    End Property
    ''' <summary>
    ''' Returns False when DTDSK holds any row whose IdVeh equals this vehicle's Id. When DoQuery
    ''' reports failure the result is True, the same as when no rows exist.
    ''' </summary>
    Public ReadOnly Property AllowDelete(ByVal userInfo As UserInfo) As Boolean
        Get
            Dim query As QuerySQL
            'Miramos si tiene descargas en DSK
            query = New QuerySQL(userInfo.WorksDB)
            query.Where.String = "IdVeh = @pId"
            query.Where.Parameters.Add("pId", Id)
            query.Select = "Id"
            query.FromTable = "DTDSK"
            query.RecTop = -1
            If userInfo.WorksDB.DoQuery(query) = True Then
                If query.ResultsRows.Count > 0 Then Return False
            End If

            Return True
        End Get
    End Property
    ''' <summary>
    ''' The setters from LastKm to ModelRId mark the object changed on every assignment, even when
    ''' the value is the same. The later setters, from IdORG on, do so only when the value differs.
    ''' </summary>
    Public Property LastKm() As Integer
        Get
            Return m_lastKm
        End Get
        Set(ByVal Value As Integer)
            m_lastKm = Value
            m_Changed = True
        End Set
    End Property
    ''' <summary>
    ''' This setter leaves m_Changed untouched. DoSave sends no UpdateLastKm column; only
    ''' UpdateDTVEH writes that column, copying it from the merged vehicle.
    ''' </summary>
    Public Property UpdateLastKm() As Date
        Get
            Return m_updateLastKm
        End Get
        Set(ByVal Value As Date)
            m_updateLastKm = Value
        End Set
    End Property
    Public Property Modelo() As Integer
        Get
            Return m_modeloId
        End Get
        Set(ByVal Value As Integer)
            m_modeloId = Value
            m_Changed = True
        End Set
    End Property
    Public Property UseFlotaContactYN() As Boolean
        Get
            Return m_useFlotaContactYN
        End Get
        Set(ByVal Value As Boolean)
            m_useFlotaContactYN = Value
            m_Changed = True
        End Set
    End Property
    Public Property CountryPhone() As Country
        Get
            Return m_countryPhone
        End Get
        Set(ByVal Value As Country)
            m_countryPhone = Value
            m_Changed = True
        End Set
    End Property
    Public Property PhoneNumber() As String
        Get
            Return m_phoneNumber
        End Get
        Set(ByVal Value As String)
            m_phoneNumber = Value
            m_Changed = True
        End Set
    End Property
    Public Property EMail() As String
        Get
            Return m_eMail
        End Get
        Set(ByVal Value As String)
            m_eMail = Value
            m_Changed = True
        End Set
    End Property
    Public Property Comments() As String
        Get
            Return m_comments
        End Get
        Set(ByVal Value As String)
            m_comments = Value
            m_Changed = True
        End Set
    End Property
    Public Property ModelRId() As Integer
        Get
            Return m_modelRId
        End Get
        Set(ByVal Value As Integer)
            m_modelRId = Value
            m_Changed = True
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
    ''' <summary>
    ''' Código del pais en el que se desea indicar la returencion (standard iso 3661)
    ''' </summary>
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
    ''' <summary>
    ''' The getter upper-cases and trims, but the setter compares and stores the raw text. If "ab1 "
    ''' is stored and "AB1" is assigned, the setter marks a change even though the getter returns
    ''' "AB1" both times. DoSave writes the getter's form.
    ''' </summary>
    Public Property Matricula() As String
        Get
            Return m_Matricula.ToUpper.Trim
        End Get
        Set(ByVal Value As String)
            If m_Matricula <> Value Then
                m_Matricula = Value
                m_Changed = True
            End If
        End Set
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
    ''' Looked up in the shared Flota cache by IdFlota on every read, so it follows the current
    ''' IdFlota.
    ''' </summary>
    Public ReadOnly Property Flota() As Global.DigitalData.Dominio.Flota
        Get
            Return Global.DigitalData.Dominio.Flota.Cache.All.FindById(IdFlota)
        End Get
    End Property

    ''' <summary>
    ''' Upper-cased but not trimmed, unlike Matricula.
    ''' </summary>
    Public Property Bastidor() As String
        Get
            Return m_Bastidor.ToUpper
        End Get
        Set(ByVal Value As String)
            If m_Bastidor <> Value Then
                m_Bastidor = Value
                m_Changed = True
            End If
        End Set
    End Property

    ''' <summary>
    ''' Trimmed but keeps its case; PartNumber and SoftwareVersion behave the same way.
    ''' </summary>
    Public Property ManufacturerName() As String
        Get
            Return m_ManufacturerName.Trim
        End Get
        Set(ByVal Value As String)
            If m_ManufacturerName <> Value Then
                m_ManufacturerName = Value
                m_Changed = True
            End If
        End Set
    End Property

    Public Property ManufacturingDate() As Date
        Get
            Return m_ManufacturingDate
        End Get
        Set(ByVal Value As Date)
            If m_ManufacturingDate <> Value Then
                m_ManufacturingDate = Value
                m_Changed = True
            End If
        End Set
    End Property

    Public Property PartNumber() As String
        Get
            Return m_PartNumber.Trim
        End Get
        Set(ByVal Value As String)
            If m_PartNumber <> Value Then
                m_PartNumber = Value
                m_Changed = True
            End If
        End Set
    End Property
    Public Property SoftwareVersion() As String
        Get
            Return m_SoftwareVersion.Trim
        End Get
        Set(ByVal Value As String)
            If m_SoftwareVersion <> Value Then
                m_SoftwareVersion = Value
                m_Changed = True
            End If
        End Set
    End Property

    ''' <summary>
    ''' Indicar si es Digital (Ver 3) o no (Ver 2) 
    ''' </summary>
    Public Property IsDigital() As Boolean
        Get
            Return m_IsDigital
        End Get
        Set(ByVal Value As Boolean)
            If m_IsDigital <> Value Then
                m_IsDigital = Value
                m_Changed = True
            End If
        End Set
    End Property

    Public Property SendAvisosWithJokerPhoneYN() As Boolean
        Get
            Return m_SendAvisosWithJokerPhoneYN
        End Get
        Set(ByVal Value As Boolean)
            If m_SendAvisosWithJokerPhoneYN <> Value Then
                m_SendAvisosWithJokerPhoneYN = Value
                m_Changed = True
            End If
        End Set
    End Property

#End Region

#Region "Gestión base de datos "

    ''' <summary>
    ''' Id -1 gives a blank DataVEH without touching the database. Otherwise the filter is by Id
    ''' alone, so no organization check applies. wf_Find runs the query on Engine.Current.User's
    ''' WorksDB.
    ''' </summary>
    Public Shared Function Find(ByVal userInfo As UserInfo, ByVal vehId As Integer) As DataVEH
        If vehId = -1 Then Return New DataVEH()
        Dim query As QuerySQL
        query = New QuerySQL(userInfo.WorksDB)
        query.Where = wf_GetWhereId(vehId)
        Return wf_Find(query)
    End Function

    ''' <summary>
    ''' Null or empty gives a blank DataVEH. Otherwise the text is matched exactly, as passed,
    ''' within the organization of Engine.Current.User rather than that of userInfo.
    ''' </summary>
    Public Shared Function FindByMatricula(ByVal userInfo As UserInfo, ByVal _Matricula As String) As DataVEH
        If String.IsNullOrEmpty(_Matricula) Then Return New DataVEH()
        Dim query As QuerySQL
        query = New QuerySQL(userInfo.WorksDB)
        query.Where = wf_getWhereLicensePlate(_Matricula)
        Return wf_Find(query)
    End Function

    ''' <summary>
    ''' Counts the rows fetched with all columns for the model, not a SQL count. The %dtveh%
    ''' placeholders in FromTable, Select and the filter from wf_GetWhereModeloId must agree. If
    ''' DigitalData.DoQuery returns Nothing, the count is 0.
    ''' </summary>
    Public Shared Function Count(ByVal userInfo As UserInfo, ByVal modelo As Global.DigitalData.Dominio.ModeloVehiculo) As Integer

        Dim query As QuerySQL
        query = New QuerySQL(userInfo.WorksDB)
        query.Where = wf_GetWhereModeloId(modelo.Id)
        query.FromTable = "%dtveh%"
        query.Select = "%dtveh%.*"
        query.RecTop = 0
        query = DigitalData.DoQuery(userInfo, query)
        If query IsNot Nothing Then
            Return query.ResultsRows.Count
        Else
            Return 0
        End If

    End Function

#Region "Search"

    ''' <summary>
    ''' Matches only on the identification's Matricula within the current organization and returns
    ''' the first Id, or -1 when DoQuery reports false.
    ''' </summary>
    Public Shared Function GetIdByVehicle(ByVal vehicle As DigitalTacho.FileTGD.Dictionary.VehicleRegistrationIdentification) As Integer
        Dim where As WhereSQL
        where = wf_GetWhereVehicle(vehicle)
        Return wf_getId(where)
    End Function

    Public Shared Function GetIdByLicensePlate(ByVal license As String) As Integer
        Dim where As WhereSQL
        where = wf_getWhereLicensePlate(license)
        Return wf_getId(where)
    End Function

    ''' <summary>
    ''' Exact match on Bastidor within the current organization. Stored values pass through the
    ''' upper-casing Bastidor getter on save, so a lower-case argument will not match.
    ''' </summary>
    Public Shared Function GetIdByChassisNumber(ByVal chassisNumber As String) As Integer
        Dim where As WhereSQL
        where = wf_getWhereChassis(chassisNumber)
        Return wf_getId(where)
    End Function

    ''' <summary>
    ''' Same filter as GetIdByVehicle, but it loads the whole record through wf_Find.
    ''' </summary>
    Public Shared Function FindByVehicle(ByVal vehicle As VehicleRegistrationIdentification) As DataVEH
        Dim query As QuerySQL
        query = New QuerySQL(Engine.Current.User.WorksDB)
        query.Where = wf_GetWhereVehicle(vehicle)
        Return wf_Find(query)
    End Function

    ''' <summary>
    ''' Uses a SQL count(*) read back from the alias "result". A failed query raises an exception
    ''' instead of returning 0, unlike Count.
    ''' </summary>
    Public Shared Function CountByModeloR(ByVal _item As Global.DigitalData.Dominio.ModeloRefrijeracion) As Integer

        Dim query As QuerySQL
        query = New QuerySQL(Engine.Current.User.WorksDB)
        query.Select = "count(*) as result"
        query.RecTop = 0
        query.FromTable = "DTVEH"
        query.Where.String = "ModelRId = ( " & _item.Id & " )"
        If query.DoQuery = True Then
            Return fd.GetInt32(query.ResultsRows(0), "result")
        Else
            Throw New Exception("CountByContact")
        End If

    End Function

    ''' <summary>
    ''' Same pattern as CountByModeloR, filtering on IdFlota.
    ''' </summary>
    Public Shared Function CountByFlota(ByVal _item As Global.DigitalData.Dominio.Flota) As Integer

        Dim query As QuerySQL
        query = New QuerySQL(Engine.Current.User.WorksDB)
        query.Select = "count(*) as result"
        query.RecTop = 0
        query.FromTable = "DTVEH"
        query.Where.String = "IdFlota = ( " & _item.Id & " )"
        If query.DoQuery = True Then
            Return fd.GetInt32(query.ResultsRows(0), "result")
        Else
            Throw New Exception("CountByFlota")
        End If

    End Function

#End Region

#Region "Save"
    ''' <summary>
    ''' Writes the object to DTVEH as an insert or an update, depending on the flag the caller
    ''' passes. Columns are read through the getters, so the normalized forms are stored (for
    ''' example, Matricula upper-cased and trimmed).
    ''' </summary>
    Public Shared Function DoSave( _
        ByVal _userInfo As UserInfo, _
        ByVal _item As DataVEH, _
        ByVal _isInsertOperation As Boolean _
    ) As Boolean
        Dim nId As Integer
        Dim edit As EditSQL

        ' Nothing to write counts as success. m_Changed is not reset after a successful save, so
        ' saving the same object again writes again.
        If _item.m_Changed = False Then Return True


        edit = New EditSQL(_userInfo.WorksDB)
        edit.Table = "DTVEH"
        If _isInsertOperation Then
            ' The new Id is the value DoGetLastInt32 returns for DTVEH.Id plus one; if it returns
            ' 41, the row gets Id 42. Creation stamps and an empty LastTransferDate are set only
            ' on insert, so updates keep them.
            nId = _userInfo.WorksDB.DoGetLastInt32("DTVEH", "Id") + 1
            edit.Add("Id", nId)
            edit.Add("CreateDate", Date.Now)
            edit.Add("CreateIdUSU", _userInfo.Id)
            edit.Add("LastTransferDate", Constants.DateNull)
        End If
        edit.Add("IdORG", _item.IdORG)
        edit.Add("CountryCode", _item.m_CountryCode)
        edit.Add("Matricula", _item.Matricula)
        edit.Add("Bastidor", _item.Bastidor)
        edit.Add("ManufacturerName", _item.ManufacturerName)
        edit.Add("ManufacturingDate", _item.ManufacturingDate)
        edit.Add("PartNumber", _item.PartNumber)
        edit.Add("SoftwareVersion", _item.SoftwareVersion)
        edit.Add("CompanyInDate", _item.CompanyInDate)
        edit.Add("CompanyOutDate", _item.CompanyOutDate)
        edit.Add("IdFlota", _item.IdFlota)
        edit.Add("ExternalCode", _item.ExternalCode)
        ' DigitalYN and CreateByCompanyYN go through ConvertBooleanToYN, while UseFlotaContactYN
        ' and SendAvisosWithJokerPhoneYN are passed as Boolean values.
        edit.Add("DigitalYN", DigitalData.ConvertBooleanToYN(_item.IsDigital))
        edit.Add("CreateByCompanyYN", DigitalData.ConvertBooleanToYN(_item.IsCreatedByCompany))
        edit.Add("IdModel", _item.Modelo)
        edit.Add("LastKm", _item.LastKm)
        edit.Add("UseFlotaContactYN", _item.UseFlotaContactYN)
        edit.Add("CountryPhoneId", _item.CountryPhone.Code)
        edit.Add("PhoneNumber", _item.PhoneNumber)
        edit.Add("EMail", _item.EMail)
        edit.Add("ModelRId", _item.ModelRId)
        edit.Add("Comments", _item.Comments)
        edit.Add("SendAvisosWithJokerPhoneYN", _item.SendAvisosWithJokerPhoneYN)

        If _isInsertOperation Then
            ' The object receives its Id only after the insert succeeds; a failed insert leaves it
            ' at -1.
            If edit.DoInsert() = False Then
                _item.m_Id = -1
                Return False
            Else
                _item.m_Id = nId
            End If
        Else
            ' An update needs a stored Id; the filter is by Id only.
            If _item.Id = -1 Then Return False
            edit.Where = wf_GetWhereId(_item.Id)
            If edit.DoUpdate() = False Then Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Foreground overload: runs on userInfo.WorksDB with background execution off.
    ''' </summary>
    Public Shared Function DoSaveLastUploadAndCompanyLock( _
        ByVal userInfo As UserInfo, _
        ByVal _IntegrateFile As FileInfoIntegrated, _
        ByVal id As Integer, _
        ByVal saveDate As Date, _
        ByVal _LastKms As Integer _
    ) As Boolean
        Return DoSaveLastUploadAndCompanyLock(userInfo, _IntegrateFile, id, saveDate, _LastKms, False)
    End Function

    ''' <summary>
    ''' Modifica la fecha de última trasnferencia.
    ''' </summary>
    ''' <remarks>Se marca la fecha "2100-01-01" como fecha de última transferencia, se 
    ''' entiende que es para un equipo que entró con documentación (utilizando un maletín de
    ''' producción), es decir, un equipo que ya sabe que pertenece a la empresa, y por este motivo ya no 
    ''' se verifica el último enganche. A diferencia de <b>flotas normales</b>, que internet no está disponible,
    ''' y cuando se realiza la primera descarga desde puesto o pc, se realiza la verificación online.</remarks>
    Public Shared Function DoSaveLastUploadAndCompanyLock( _
        ByVal userInfo As UserInfo, _
        ByVal _IntegrateFile As FileInfoIntegrated, _
        ByVal id As Integer, _
        ByVal saveDate As Date, _
        ByVal _LastKms As Integer, _
        ByVal _ExecuteBackground As Boolean _
    ) As Boolean
        ' Reads the stored transfer date and lock times, then queues new values into one EditSQL.
        ' Part one moves LastTransferDate and LastKm forward; part two replaces the last company
        ' lock. A single update runs at the end, and only if either part queued something.
        Dim executeUpdate As Boolean
        Dim prevCompanyIn As Date
        Dim prevCompanyOut As Date
        Dim row As DataRow
        Dim query As QuerySQL
        Dim edit As EditSQL
        Dim work As WorksDB = Nothing

        ' The background flag chooses WorksDBBackground, so both the read and the write run on the
        ' same connection.
        If id = -1 Then Return False
        If _ExecuteBackground Then
            work = userInfo.WorksDBBackground
        Else
            work = userInfo.WorksDB
        End If

        query = New QuerySQL(work)
        query.FromTable = "DTVEH"
        query.Where = wf_GetWhereId(id)
        query.RecTop = 1
        query.Select = "LastTransferDate,CompanyInTimeLastLock,CompanyOutTimeLastLock"
        query.Order = String.Empty
        ' A failed read returns False before anything is queued.
        If work.DoQuery(query) = False Then Return False

        executeUpdate = False
        ' Table and filter are copied from the read query, so the update targets the same Id.
        edit = New EditSQL(work)
        edit.Table = query.FromTable
        edit.Where = query.Where

        row = query.ResultsRows(0)
        ' Skips the transfer date and km only when saveDate is not later than the stored date and
        ' the stored date is on or before 2100-01-01. With stored day D, a saveDate of D-1 is
        ' skipped and D+1 is written. A stored date after 2100-01-01 is always overwritten.
        If saveDate <= fd.GetDate(row, "LastTransferDate") AndAlso fd.GetDate(row, "LastTransferDate") <= New Date(2100, 1, 1) Then GoTo nextAction

        edit.Add("LastTransferDate", saveDate)
        ' -1 means no kilometre reading was supplied, so LastKm is left as stored.
        If Not _LastKms = -1 Then edit.Add("LastKm", _LastKms)
        executeUpdate = True

nextAction:

        prevCompanyOut = fd.GetDate(row, "CompanyOutTimeLastLock")
        prevCompanyIn = fd.GetDate(row, "CompanyInTimeLastLock")

        ' With no integration data or an empty company name, the lock part is skipped, but a
        ' transfer update already queued is still executed.
        If _IntegrateFile Is Nothing OrElse String.IsNullOrEmpty(_IntegrateFile.m_CompanyNameLastLock) Then GoTo executeLastUpdate

        ' A later lock-in time replaces all four lock columns. An earlier one matches neither
        ' branch and changes nothing.
        If _IntegrateFile.m_CompanyInTimeLastLock > prevCompanyIn Then

            edit.Add("CompanyInTimeLastLock", _IntegrateFile.m_CompanyInTimeLastLock)
            edit.Add("CompanyOutTimeLastLock", _IntegrateFile.m_CompanyOutTimeLastLock)
            edit.Add("CompanyNameLastLock", _IntegrateFile.m_CompanyNameLastLock)
            edit.Add("CompanyNumber14LastLock", _IntegrateFile.m_CompanyNumber14LastLock)
            executeUpdate = True

        ElseIf _IntegrateFile.m_CompanyInTimeLastLock = prevCompanyIn Then

            ' Same lock-in time: the out time is written when it is later than the stored one, or
            ' when the stored one is after 2100-01-01 and the new one is not. Every other case
            ' jumps past the lock columns.
            If _IntegrateFile.m_CompanyOutTimeLastLock <= prevCompanyOut AndAlso _
               (prevCompanyOut <= New Date(2100, 1, 1) OrElse _
               Not (_IntegrateFile.m_CompanyOutTimeLastLock <= New Date(2100, 1, 1) AndAlso prevCompanyOut <> _IntegrateFile.m_CompanyOutTimeLastLock)) _
            Then GoTo executeLastUpdate
            edit.Add("CompanyOutTimeLastLock", _IntegrateFile.m_CompanyOutTimeLastLock)
            edit.Add("CompanyNameLastLock", _IntegrateFile.m_CompanyNameLastLock)
            edit.Add("CompanyNumber14LastLock", _IntegrateFile.m_CompanyNumber14LastLock)
            executeUpdate = True

        End If

executeLastUpdate:
        ' Returns False only when an update was needed and failed. With nothing queued, the result
        ' is True without a database write.
        If executeUpdate = True AndAlso edit.DoUpdate() = False Then Return False
        Return True
    End Function
    ''' <summary>
    ''' Deletes by Id without consulting AllowDelete. Id -1 returns False without a database call.
    ''' </summary>
    Public Shared Function DoDelete(ByVal userInfo As UserInfo, ByVal _Id As Integer) As Boolean
        Dim edit As DeleteSQL
        If _Id = -1 Then Return False

        edit = New DeleteSQL(userInfo.WorksDB)
        edit.Table = "DTVEH"
        edit.Where = wf_GetWhereId(_Id)
        Return edit.DoDelete
    End Function

#End Region

#Region "Unify"
    ''' <summary>
    ''' Merges vehicle2's values into vehicle1's DTVEH row column by column. Because Id is always
    ''' added, the update never has an empty column list.
    ''' </summary>
    Public Shared Function UpdateDTVEH(ByVal userInfo As UserInfo, ByVal vehicle1 As Global.DigitalData.Dominio.Vehiculo, ByVal vehicle2 As Global.DigitalData.Dominio.Vehiculo) As Boolean
        If vehicle1.Id = -1 Then Return False

        Dim edit As EditSQL
        edit = New EditSQL(userInfo.WorksDB)
        edit.Table = "DTVEH"
        edit.Where = wf_GetWhereId(vehicle1.Id)
        edit.Add("Id", vehicle1.Id)

        ' AndAlso binds before OrElse. vehicle2's date is taken when it is later and before
        ' 2100-12-31, or whenever vehicle1's date is after 2100-12-31.
        If vehicle2.LastTransferDate > vehicle1.LastTransferDate AndAlso vehicle2.LastTransferDate < New Date(2100, 12, 31) OrElse vehicle1.LastTransferDate > New Date(2100, 12, 31) Then edit.Add("LastTransferDate", vehicle2.LastTransferDate)
        ' Same pattern with the km threshold. With vehicle1 at 100 and vehicle2 at 250, 250 and
        ' its UpdateLastKm are taken. If vehicle1 is above 16777000, vehicle2's reading replaces
        ' it whatever it is.
        If vehicle2.LastKm > vehicle1.LastKm AndAlso vehicle2.LastKm < 16777000 OrElse vehicle1.LastKm > 16777000 Then
            edit.Add("LastKm", vehicle2.LastKm)
            edit.Add("UpdateLastKm", vehicle2.UpdateLastKm)
        End If
        ' The longer text wins and is stored upper-cased; equal lengths keep vehicle1's value.
        If vehicle2.Bastidor.Length > vehicle1.Bastidor.Length Then edit.Add("Bastidor", vehicle2.Bastidor.ToUpper)
        If vehicle2.ManufacturerName.Length > vehicle1.ManufacturerName.Length Then edit.Add("ManufacturerName", vehicle2.ManufacturerName.ToUpper)
        If vehicle2.ManufacturingDate > vehicle1.ManufacturingDate Then edit.Add("ManufacturingDate", vehicle2.ManufacturingDate)
        ' A model that IsNinguno or a fleet that IsNinguna leaves vehicle1's value unchanged.
        If Not vehicle2.ModeloVehiculo.IsNinguno Then edit.Add("IdModel", vehicle2.IdModeloVehiculo)
        If Not vehicle2.Flota.IsNinguna Then edit.Add("IdFlota", vehicle2.Flota.Id)
        ' The merged stay in the company runs from the later in-date to the earlier out-date.
        If vehicle2.CompanyInDate > vehicle1.CompanyInDate Then edit.Add("CompanyInDate", vehicle2.CompanyInDate)
        If vehicle2.CompanyOutDate < vehicle1.CompanyOutDate Then edit.Add("CompanyOutDate", vehicle2.CompanyOutDate)
        If vehicle2.ExternalCode.Length > vehicle1.ExternalCode.Length Then edit.Add("ExternalCode", vehicle2.ExternalCode.ToUpper)

        Return edit.DoUpdate
    End Function

    ''' <summary>
    ''' Une los datos de un vehículo en otro.
    ''' </summary>
    Public Shared Function Unify(ByVal pathVEH As String, ByVal userInfo As UserInfo, ByVal vehicle1 As Global.DigitalData.Dominio.Vehiculo, ByVal vehicle2 As Global.DigitalData.Dominio.Vehiculo) As Boolean

        ' Compruebo que se puedan hacer los cambios
        If vehicle1.Id = -1 Then Return False
        ' Both vehicles must be stored and distinct; otherwise nothing is touched.
        If vehicle2.Id = -1 Then Return False
        If vehicle1.Id = vehicle2.Id Then Return False

        ' Each child table is repointed from vehicle2 to vehicle1 in its own update. A failure
        ' part way returns False with the earlier tables already pointing to vehicle1. In DTFILE
        ' only rows with TypeDV = 2 are moved.
        If wf_UpdateVehicle(userInfo, "DTDSK", "IdVeh", vehicle1.Id, vehicle2.Id) = False Then Return False
        If wf_UpdateVehicle(userInfo, "DTFAULT", "IdVeh", vehicle1.Id, vehicle2.Id) = False Then Return False
        If wf_UpdateVehicle(userInfo, "DTFILE", "IdXofVeh", " AND TypeDV = " & CByte(2), vehicle1.Id, vehicle2.Id) = False Then Return False
        If wf_UpdateVehicle(userInfo, "DTREVVEH", "IdVehicle", vehicle1.Id, vehicle2.Id) = False Then Return False
        If wf_UpdateVehicle(userInfo, "DTREVISION", "IdVehicle", vehicle1.Id, vehicle2.Id) = False Then Return False


        ' Files are copied, not moved, and the result is not checked. This runs while vehicle2's
        ' row still exists, because wf_MoveVehicleFiles looks up both license plates with Find.
        wf_MoveVehicleFiles(userInfo, pathVEH, vehicle1.Id, vehicle2.Id, False)

        ' A failed update stops the merge before vehicle2 is deleted.
        If DataVEH.UpdateDTVEH(userInfo, vehicle1, vehicle2) = False Then Return False

        ' vehicle2 is deleted only after its references and data have been moved to vehicle1.
        If DataVEH.DoDelete(userInfo, vehicle2.Id) = False Then Return False

        Return True

    End Function

#Region "Travelling files"

    ''' <summary>
    ''' Walks one folder per month, from January 2000 up to the month before today's date, and
    ''' copies vehicle2's files into vehicle1's folder for the same month, creating that folder when
    ''' needed. Since i is always the first of a month and the loop needs i &lt; Today, the current
    ''' month is included except on its first day.
    ''' </summary>
    Private Shared Sub wf_MoveVehicleFiles( _
        ByVal userInfo As UserInfo, _
        ByVal pathVEH As String, _
        ByVal vehicleId1 As Integer, _
        ByVal vehicleId2 As Integer, _
        ByVal deleteOrigin As Boolean _
    )

        Dim i As Date
        Dim dest1 As String
        Dim dest2 As String
        Dim vehicle1 As DataVEH
        Dim vehicle2 As DataVEH
        Dim destFile As String
        Dim originFile As String

        vehicle1 = Find(userInfo, vehicleId1)
        vehicle2 = Find(userInfo, vehicleId2)

        i = New Date(2000, 1, 1)
        Do While i < Date.Today
            dest1 = GestorPaths.GetDestinationPathVEH(pathVEH, i, vehicle1.Matricula)
            dest2 = GestorPaths.GetDestinationPathVEH(pathVEH, i, vehicle2.Matricula)

            ' Months in which vehicle2 has no folder are skipped, and no empty folder is created
            ' for vehicle1.
            If System.IO.Directory.Exists(dest2) = True Then

                If System.IO.Directory.Exists(dest1) = False Then
                    System.IO.Directory.CreateDirectory(dest1)
                End If

                ' Copiar los archivos al destino correspondiente
                For Each originFile In System.IO.Directory.GetFiles(dest2)
                    ' Adds the separator only when the path does not already end with one.
                    If dest1.EndsWith("\") Then
                        destFile = dest1 & System.IO.Path.GetFileName(originFile)
                    Else
                        destFile = dest1 & "\" & System.IO.Path.GetFileName(originFile)
                    End If
                    ' A file that already exists under vehicle1 is kept as it is; vehicle2's copy
                    ' is ignored.
                    If Not System.IO.File.Exists(destFile) Then
                        Try
                            If deleteOrigin Then
                                System.IO.File.Move(originFile, destFile)
                            Else
                                System.IO.File.Copy(originFile, destFile, True)
                            End If
                        Catch ex As Exception
                            ' When the move or copy throws, a copy with overwrite is tried once
                            ' more; an exception from that copy leaves the method.
                            System.IO.File.Copy(originFile, destFile, True)
                        End Try
                    End If
                Next

            End If
            i = i.AddMonths(1)
        Loop
    End Sub
#End Region

#End Region

#Region "Private"

    ''' <summary>
    ''' The organization comes from Engine.Current.User, not from any caller's UserInfo.
    ''' </summary>
    Private Shared Function wf_getWhereChassis(ByVal chassisNumber As String) As WhereSQL
        Dim idOrg As Integer = Engine.Current.User.IdOrg
        Dim where As New WhereSQL
        where.String = KEY_IDORG & "=@pIdORG"
        where.String &= " and " & VEH_BASTIDOR & "=@pBastidor"
        where.AddParam("pIdORG", idOrg)
        where.AddParam("pBastidor", chassisNumber)
        Return where
    End Function

    Private Shared Function wf_getWhereLicensePlate(ByVal license As String) As WhereSQL
        Dim idOrg As Integer = Engine.Current.User.IdOrg
        Dim where As New WhereSQL
        where.String = KEY_IDORG & "=@pIdORG"
        where.String &= " and " & VEH_MATRICULA & "=@pMatricula"
        where.AddParam("pIdORG", idOrg)
        where.AddParam("pMatricula", license)
        Return where
    End Function

    ''' <summary>
    ''' Returns the Id column of the first row when DoQuery reports success, otherwise -1.
    ''' </summary>
    Private Shared Function wf_getId(ByVal where As WhereSQL) As Integer
        Dim userInfo As UserInfo
        Dim query As QuerySQL
        Dim idOrg As Integer

        userInfo = Engine.Current.User
        idOrg = Engine.Current.User.IdOrg

        query = New QuerySQL(userInfo.WorksDB)
        query.Where = where
        query.Select = KEY_ID
        query.FromTable = VEH_FROMTABLE
        query.RecTop = 1
        If userInfo.WorksDB.DoQuery(query) = True Then Return fd.GetInt32(query.ResultsRows(0), KEY_ID)
        Return -1
    End Function

    ''' <summary>
    ''' Only the license plate and organization are compared; other fields of the identification are
    ''' not used.
    ''' </summary>
    Private Shared Function wf_GetWhereVehicle(ByVal _Vehicle As DigitalTacho.FileTGD.Dictionary.VehicleRegistrationIdentification) As WhereSQL
        Dim nIdOrg As Integer = Engine.Current.User.IdOrg

        Dim where As New WhereSQL
        where.String = KEY_IDORG & "=@pIdORG"
        where.String &= " and " & VEH_MATRICULA & "=@pMatricula"
        where.AddParam("pIdORG", nIdOrg)
        where.AddParam("pMatricula", _Vehicle.Matricula)
        Return where
    End Function
    ''' <summary>
    ''' Filters by Id alone. Used for reads, updates and deletes of a single row.
    ''' </summary>
    Private Shared Function wf_GetWhereId(ByVal nId As Integer) As WhereSQL
        Dim where As New WhereSQL
        where.String = KEY_ID & "=@Id"
        where.AddParam("Id", nId)
        Return where
    End Function

    ''' <summary>
    ''' Prefixes the column with the %dtveh% placeholder that Count also uses as its table name.
    ''' </summary>
    Private Shared Function wf_GetWhereModeloId(ByVal Id As Integer) As WhereSQL
        Dim where As New WhereSQL
        where.String = "%dtveh%." & VEH_MODELO & "=@pId"
        where.AddParam("pId", Id)
        Return where
    End Function

    ''' <summary>
    ''' Sets Select, FromTable and RecTop itself, so callers only supply the filter. The query runs
    ''' on Engine.Current.User's WorksDB. When DoQuery reports false, the returned object is blank,
    ''' with Id -1 and m_Changed still True.
    ''' </summary>
    Private Shared Function wf_Find(ByVal oQuery As QuerySQL) As DataVEH
        Dim userInfo As UserInfo = Engine.Current.User
        Dim vehiculo As New DataVEH

        oQuery.Select = "*"
        oQuery.FromTable = VEH_FROMTABLE
        oQuery.RecTop = 1
        If userInfo.WorksDB.DoQuery(oQuery) = True Then
            With vehiculo
                Dim row As DataRow = oQuery.ResultsRows(0)
                .m_Id = fd.GetInt32(row, KEY_ID)
                .m_IdORG = fd.GetInt32(row, KEY_IDORG)
                .m_CountryCode = fd.GetByte(row, VEH_COUNTRY)
                .m_Matricula = fd.GetString(row, VEH_MATRICULA)
                .m_Bastidor = fd.GetString(row, VEH_BASTIDOR)
                .m_ManufacturerName = fd.GetString(row, VEH_MANUFACTURERNAME)
                .m_ManufacturingDate = fd.GetDate(row, VEH_MANUFACTURINGDATE)
                .m_PartNumber = fd.GetString(row, VEH_PARTNUMBER)
                .m_SoftwareVersion = fd.GetString(row, VEH_SOFTWAREVERSION)
                .m_CompanyInDate = fd.GetDate(row, VEH_COMPANYDATE)
                .m_CompanyOutDate = fd.GetDate(row, VEH_COMPANYOUTDATE)
                .m_ExternalCode = fd.GetString(row, VEH_EXTERNAL_CODE)
                .m_IdFlota = fd.GetInt32(row, VEH_FLOTA)
                .m_IsCreatedByCompany = fd.GetBoolean(row, VEH_COMPANY_CREATE)

                .m_CreateDate = fd.GetDate(row, KEY_CREATEDATE)
                .m_CreateIdUSU = fd.GetInt32(row, KEY_CREATE_IDUSU)
                .m_LastTransferDate = fd.GetDate(row, KEY_LAST_TRANSFER_DATE)
                .m_IsDigital = fd.GetBoolean(row, VEH_ISDIGITAL)
                .m_modeloId = fd.GetInt32(row, VEH_MODELO)
                .m_SendAvisosWithJokerPhoneYN = fd.GetBoolean(row, VEH_AVISOS_JOKER_PHONE_YN)
                ' These columns use literal names instead of constants; they must match the names
                ' DoSave writes.
                .m_lastKm = fd.GetInt32(row, "LastKm")
                .m_updateLastKm = fd.GetDate(row, "UpdateLastKm")
                .m_useFlotaContactYN = fd.GetBoolean(row, "UseFlotaContactYN")
                .m_countryPhone = Country.FindByCode(fd.GetInt32(row, "CountryPhoneId"))
                .m_phoneNumber = fd.GetString(row, "PhoneNumber")
                .m_eMail = fd.GetString(row, "EMail")
                .m_modelRId = fd.GetInt32(row, "ModelRId")
                .m_comments = fd.GetString(row, "Comments")
                ' Only a loaded record starts as unchanged.
                .m_Changed = False
            End With
        End If
        Return vehiculo
    End Function

#Region "UpdateDTTABLE"
    ''' <summary>
    ''' Overload with no extra filter text.
    ''' </summary>
    Private Shared Function wf_UpdateVehicle( _
        ByVal userInfo As UserInfo, ByVal tableName As String, _
        ByVal fieldName As String, _
        ByVal vehicleId1 As Integer, _
        ByVal vehicleId2 As Integer _
    ) As Boolean
        Return wf_UpdateVehicle(userInfo, tableName, fieldName, "", vehicleId1, vehicleId2)
    End Function
    ''' <summary>
    ''' Rewrites fieldName from vehicleId2 to vehicleId1 in tableName, using the same filter for the
    ''' check and the update. When DoQuery reports false, no update runs and the result is still
    ''' True.
    ''' </summary>
    Private Shared Function wf_UpdateVehicle( _
        ByVal userInfo As UserInfo, _
        ByVal tableName As String, _
        ByVal fieldName As String, _
        ByVal whereClause As String, _
        ByVal vehicleId1 As Integer, _
        ByVal vehicleId2 As Integer _
    ) As Boolean
        Dim query As QuerySQL
        Dim edit As EditSQL

        query = New QuerySQL(userInfo.WorksDB)
        query.FromTable = tableName
        query.Where = wf_GetWhereVehicle(fieldName, vehicleId2)
        ' The extra clause is appended verbatim, so it must begin with its own " AND".
        If whereClause <> String.Empty Then query.Where.String &= whereClause
        query.Select = fieldName
        query.Order = String.Empty

        If userInfo.WorksDB.DoQuery(query) = True Then
            edit = New EditSQL(userInfo.WorksDB)
            edit.Table = query.FromTable
            edit.Where = query.Where
            edit.Add(fieldName, vehicleId1)
            If edit.DoUpdate = False Then Return False
        End If

        Return True
    End Function
    ''' <summary>
    ''' Overload keyed by a column name, used for the child tables in Unify.
    ''' </summary>
    Private Shared Function wf_GetWhereVehicle(ByVal fieldName As String, ByVal value As Integer) As WhereSQL
        Dim where As New WhereSQL
        where.String = fieldName & "=@pVehicleId"
        where.AddParam("pVehicleId", value)
        Return where
    End Function
#End Region

#End Region

#End Region

#Region "Constants"
    ''' <summary>
    ''' Column and table names shared by wf_Find, the filter builders and DoSave. They are
    ''' Protected, so derived classes can use them.
    ''' </summary>
    Protected Const KEY_ID As String = "Id"
    Protected Const KEY_CREATEDATE As String = "CreateDate"
    Protected Const KEY_CREATE_IDUSU As String = "CreateIdUSU"
    Protected Const KEY_LAST_TRANSFER_DATE As String = "LastTransferDate"

    Protected Const VEH_FROMTABLE As String = "DTVEH"

    Protected Const KEY_IDORG As String = "IdORG"
    Protected Const VEH_BASTIDOR As String = "Bastidor"
    Protected Const VEH_MANUFACTURERNAME As String = "ManufacturerName"
    Protected Const VEH_MANUFACTURINGDATE As String = "ManufacturingDate"
    Protected Const VEH_PARTNUMBER As String = "PartNumber"
    Protected Const VEH_SOFTWAREVERSION As String = "SoftwareVersion"
    Protected Const VEH_COUNTRY As String = "CountryCode"
    Protected Const VEH_MATRICULA As String = "Matricula"
    Protected Const VEH_COMPANYDATE As String = "CompanyInDate"
    Protected Const VEH_COMPANYOUTDATE As String = "CompanyOutDate"
    Protected Const VEH_FLOTA As String = "IdFlota"
    Protected Const VEH_EXTERNAL_CODE As String = "ExternalCode"
    Protected Const VEH_COMPANY_CREATE As String = "CreateByCompanyYN"
    Protected Const VEH_ISDIGITAL As String = "DigitalYN"
    Protected Const VEH_MODELO As String = "IdModel"
    Protected Const VEH_AVISOS_JOKER_PHONE_YN As String = "SendAvisosWithJokerPhoneYN"

#End Region


  End Class

End Namespace
