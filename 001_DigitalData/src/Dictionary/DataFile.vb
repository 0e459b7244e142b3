' Maps rows of the DTFILE table, each describing one uploaded file of a driver or a vehicle, to
' DataFile objects and writes them back. Every read passes its result rows through f_SetValues,
' either via the shared single-row helper wf_Find or via the list queries. Every lookup except
' Find by Id filters on the IdORG of the user. Writes go through the DoSave overloads, which also
' refresh the last-upload data of the matching DataXOF or DataVEH record; the FTP result methods
' change a status field in memory and then call DoSave inside a transaction. Deletion clears
' dependent DSK, FAULT and place rows before the DTFILE row itself, all in one transaction on
' WorksDB.
Imports Ixtavex.DB
Imports Ixtavex.Common
Imports DigitalTacho.Dictionary

Namespace Dictionary
	Public Class DataFile
		''' <summary>
		''' Id and IdORG stay -1 until a row is loaded or an insert succeeds; -1 is what Find,
		''' wf_Find and DoSave treat as no stored row.
		''' </summary>
		Friend m_Id As Integer = -1
		Friend m_IdORG As Integer = -1
		Friend m_TypeDV As eTypeDV = eTypeDV.UNDEFINED
		''' <summary>
		''' Holds a DataXOF key when m_TypeDV is TachoDriver and a DataVEH key otherwise, which is
		''' how DoSave picks the record whose last-upload data it refreshes.
		''' </summary>
		Friend m_IdXofVeh As Integer = -1
		''' <summary>
		''' DateNull marks an unset date; on updates DoSave uses it to decide whether each of the
		''' two FTP send dates is written.
		''' </summary>
		Friend m_TransferFileDate As Date = DateNull
		Friend m_UploadDate As Date = DateNull
		Friend m_UpLoadUserId As Integer = 0
		Friend m_InfoFromDate As Date = DateNull
		Friend m_InfoToDate As Date = DateNull
		Friend m_FileName As String = String.Empty
		Friend m_DateSendFTP As Date = DateNull
		Friend m_StatusFTP As eStatusFTP = eStatusFTP.NoEnviat
		Friend m_DateSendFTPRemote As Date = DateNull
		Friend m_StatusFTPRemote As eStatusFTPProfessionalToServerRemotas = eStatusFTPProfessionalToServerRemotas.NoEnviat
		Friend m_StatusCompanyLock As ImportFileTGD.eErrorText = ImportFileTGD.eErrorText.UNDEFINED

		''' <summary>
		''' Only code in this assembly can create instances; other callers get them from the Find
		''' methods, which hand back an unloaded instance with Id -1 when nothing is read.
		''' </summary>
		Friend Sub New()
		End Sub

		Public ReadOnly Property Id() As Integer
			Get
				Return Me.m_Id
			End Get
		End Property
		Public ReadOnly Property IdORG() As Integer
			Get
				Return Me.m_IdORG
			End Get
		End Property
		Public ReadOnly Property TypeDV() As eTypeDV
			Get
				Return Me.m_TypeDV
			End Get
		End Property
		Public ReadOnly Property IdXofVeh() As Integer
			Get
				Return Me.m_IdXofVeh
			End Get
		End Property
		Public ReadOnly Property TransferFileDate() As Date
			Get
				Return Me.m_TransferFileDate
			End Get
		End Property
		Public ReadOnly Property UploadDate() As Date
			Get
				Return Me.m_UploadDate
			End Get
		End Property
		Public ReadOnly Property UpLoadUserId() As Integer
			Get
				Return Me.m_UpLoadUserId
			End Get
		End Property
		Public ReadOnly Property InfoFromDate() As Date
			Get
				Return Me.m_InfoFromDate
			End Get
		End Property
		Public ReadOnly Property InfoToDate() As Date
			Get
				Return Me.m_InfoToDate
			End Get
		End Property
		Public ReadOnly Property FileName() As String
			Get
				Return Me.m_FileName
			End Get
		End Property
		Public ReadOnly Property DateSendFTP() As Date
			Get
				Return Me.m_DateSendFTP
			End Get
		End Property
		Public ReadOnly Property StatusFTP() As eStatusFTP
			Get
				Return Me.m_StatusFTP
			End Get
		End Property
		Public ReadOnly Property DateSendFTPRemote() As Date
			Get
				Return Me.m_DateSendFTPRemote
			End Get
		End Property
		Public ReadOnly Property StatusFTPRemote() As eStatusFTPProfessionalToServerRemotas
			Get
				Return Me.m_StatusFTPRemote
			End Get
		End Property
		Public ReadOnly Property StatusCompanyLock() As ImportFileTGD.eErrorText
			Get
				Return Me.m_StatusCompanyLock
			End Get
		End Property

		''' <summary>
		''' Default indexed property keyed by a UserInfo: driver files sit under PathFileDriver and
		''' every other type under PathFileVehicle. Folder and file name are concatenated as they
		''' are, so any separator must already end the folder value.
		''' </summary>
		Default Public ReadOnly Property PathFileName(ByVal userInfo As UserInfo) As String
			Get
				Dim path As String = String.Empty
				If Me.m_TypeDV = eTypeDV.TachoDriver Then
					path = userInfo.PathFileDriver
				Else
					path = userInfo.PathFileVehicle
				End If
				Return path & Me.m_FileName
			End Get
		End Property

		Public class Compare
			''' <summary>
			''' Ordering that matches the Comparison(Of DataFile) signature: first IdXofVeh, then
			''' InfoFromDate, then InfoToDate. Two files of the same key with equal start dates are
			''' ordered by end date, the one ending earlier first.
			''' </summary>
			Public Shared Function ByXofVehId_InfoDate(ByVal x As DataFile, ByVal y As DataFile) As Integer
				Dim ret As Integer
				ret = x.IdXofVeh.CompareTo(y.IdXofVeh)
				If ret <> 0 Then Return ret
				ret = x.InfoFromDate.CompareTo(y.InfoFromDate)
				If ret <> 0 Then Return ret
				Return x.InfoToDate.CompareTo(y.InfoToDate)
			End Function
		End Class


		''' <summary>
		''' Only changes the in-memory status; nothing reaches the database until DoSave runs, as
		''' DoSaveResultSendFTP does right after.
		''' </summary>
		Private Shared Sub SetStatusFTP(ByVal _datafile As DataFile, ByVal _StatusFTP As eStatusFTP)
			_datafile.m_StatusFTP = _StatusFTP
		End Sub
		Private Shared Sub SetStatusFTPRemote(ByVal _datafile As DataFile, ByVal _StatusFTPRemote As eStatusFTPProfessionalToServerRemotas)
			_datafile.m_StatusFTPRemote = _StatusFTPRemote
		End Sub

		''' <summary>
		''' Copies every DTFILE column into the fields through the fd readers, overwriting all
		''' previous values; callers fill one new instance per result row.
		''' </summary>
		Friend Sub f_SetValues(ByVal oDataRow As System.Data.DataRow)
			Me.m_Id = fd.GetInt32(oDataRow, "Id")
			Me.m_IdORG = fd.GetInt32(oDataRow, "IdORG")
			Me.m_TypeDV = fd.GetTypeDV(oDataRow, "TypeDV")
			Me.m_IdXofVeh = fd.GetInt32(oDataRow, "IdXofVEH")
			Me.m_TransferFileDate = fd.GetDate(oDataRow, "TransferFileDate")
			Me.m_UploadDate = fd.GetDate(oDataRow, "UploadDate")
			Me.m_UpLoadUserId = fd.GetInt32(oDataRow, "UpLoadUserId")
			Me.m_InfoFromDate = fd.GetDate(oDataRow, "InfoFromDate")
			Me.m_InfoToDate = fd.GetDate(oDataRow, "InfoToDate")
			Me.m_FileName = fd.GetString(oDataRow, "FileName")
			Me.m_DateSendFTP = fd.GetDate(oDataRow, "DateSendFTP")
			Me.m_StatusFTP = fd.GetStatusFTP(oDataRow, "StatusFTP")
			Me.m_DateSendFTPRemote = fd.GetDate(oDataRow, "DateSendFTPRemote")
			Me.m_StatusFTPRemote = fd.GetStatusFTPRemote(oDataRow, "StatusFTPRemote")
			Me.m_StatusCompanyLock = fd.GetStatusCompanyLock(oDataRow, "StatusCompanyLock")
		End Sub

		''' <summary>
		''' An Id of -1 returns a blank instance without querying. Otherwise the lookup is by
		''' primary key only, with no organisation filter, and a False DoQuery also yields an
		''' instance whose Id is -1.
		''' </summary>
		Public Shared Function Find(ByVal userInfo As UserInfo, ByVal _Id As Integer) As DataFile
			If _Id = -1 Then
				Return New DataFile
			End If
			Dim v_Query As New Ixtavex.DB.QuerySQL(userInfo.WorksDB)
			v_Query.Where = wf_GetKeyWhere(_Id)
			Return DataFile.wf_Find(userInfo, v_Query)
		End Function

		''' <summary>
		''' Returns -1 when no row matches, because FindByCompose then returns an unloaded instance.
		''' </summary>
		Friend Shared Function GetIdByCompose(ByVal _TypeDV As eTypeDV, ByVal _idXofVeh As Integer, ByVal _TransferFileDate As Date) As Integer
			Dim oDataFile As DataFile

			oDataFile = DataFile.FindByCompose(_TypeDV, _idXofVeh, _TransferFileDate)
			Return oDataFile.Id
		End Function
		''' <summary>
		''' Looks the file up by type, driver or vehicle key and transfer date inside the current
		''' user's organisation. TypeDV is sent as a byte, the same form DoSave writes, and wf_Find
		''' keeps only the first matching row.
		''' </summary>
		Public Shared Function FindByCompose(ByVal _TypeDV As eTypeDV, ByVal _IdXofVeh As Integer, ByVal _TransferFileDate As Date) As DataFile
			Dim v_Query As Ixtavex.DB.QuerySQL
			Dim userInfo As UserInfo = Engine.Current.User

			v_Query = New Ixtavex.DB.QuerySQL(userInfo.WorksDB)

			v_Query.Where.String = "IdORG=@pIdORG"
			v_Query.Where.String &= " and TypeDV=@pTypeDV"
			v_Query.Where.String &= " and IdXofVEH=@pIdXofVEH"
			v_Query.Where.String &= " and TransferFileDate=@pTransferFileDate"
			v_Query.Where.AddParam("pIdORG", userInfo.IdOrg)
			v_Query.Where.AddParam("pTypeDV", CByte(_TypeDV))
			v_Query.Where.AddParam("pIdXofVEH", _IdXofVeh)
			v_Query.Where.AddParam("pTransferFileDate", _TransferFileDate)

			Return wf_Find(userInfo, v_Query)
		End Function

		''' <summary>
		''' Matches the exact stored FileName inside the current user's organisation; no match gives
		''' an instance with Id -1.
		''' </summary>
		Public Shared Function FindByFileName(ByVal _fileName As String) As DataFile
			Dim v_Query As Ixtavex.DB.QuerySQL
			Dim userInfo As UserInfo = Engine.Current.User

			v_Query = New Ixtavex.DB.QuerySQL(userInfo.WorksDB)

			v_Query.Where.String = "IdORG=@pIdORG"
			v_Query.Where.String &= " and FileName=@pFileName"
			v_Query.Where.AddParam("pIdORG", userInfo.IdOrg)
			v_Query.Where.AddParam("pFileName", _fileName)

			Return wf_Find(userInfo, v_Query)
		End Function

		Public Shared Function FindByPendingSendFTP() As List(Of DataFile)
			Return FindByPendingSendFTP(False)
		End Function
		''' <summary>
		''' Lists every file of the organisation whose StatusFTP equals CuaEnviament. The flag
		''' selects WorksDBBackground instead of WorksDB; when DoQuery returns False the result is
		''' an empty list, never Nothing.
		''' </summary>
		Public Shared Function FindByPendingSendFTP(ByVal _ExecuteBackground As Boolean) As List(Of DataFile)
			Dim v_Query As Ixtavex.DB.QuerySQL
			Dim userInfo As UserInfo = Engine.Current.User
			Dim v_WorksDB As Ixtavex.DB.WorksDB = Nothing

			If _ExecuteBackground Then
				v_WorksDB = userInfo.WorksDBBackground
			Else
				v_WorksDB = userInfo.WorksDB
			End If

			v_Query = New Ixtavex.DB.QuerySQL(v_WorksDB)

			v_Query.Where.String = "IdORG=@pIdORG"
			v_Query.Where.String &= " and StatusFTP=@pStatusFTP"
			v_Query.Where.AddParam("pIdORG", userInfo.IdOrg)
			v_Query.Where.AddParam("pStatusFTP", eStatusFTP.CuaEnviament)

			v_Query.Select = "*"
			v_Query.FromTable = "DTFILE"

			Dim oRet As New List(Of DataFile)
			If v_WorksDB.DoQuery(v_Query) Then
				Dim v_File As DataFile
				For cont As Integer = 0 To v_Query.ResultsRows.Count - 1
					v_File = New DataFile
					v_File.f_SetValues(v_Query.ResultsRows(cont))
					oRet.Add(v_File)
				Next
			End If
			Return oRet
		End Function

		Public Shared Function FindByPendingSendFTP_ProfessionalToServerRemotas() As List(Of DataFile)
			Return FindByPendingSendFTP_ProfessionalToServerRemotas(False)
		End Function
		''' <summary>
		''' Same shape as FindByPendingSendFTP, but filters on StatusFTPRemote with the CuaEnviament
		''' value of the remote status enum.
		''' </summary>
		Public Shared Function FindByPendingSendFTP_ProfessionalToServerRemotas(ByVal _ExecuteBackground As Boolean) As List(Of DataFile)
			Dim v_Query As Ixtavex.DB.QuerySQL
			Dim userInfo As UserInfo = Engine.Current.User
			Dim v_WorksDB As Ixtavex.DB.WorksDB = Nothing

			If _ExecuteBackground Then
				v_WorksDB = userInfo.WorksDBBackground
			Else
				v_WorksDB = userInfo.WorksDB
			End If

			v_Query = New Ixtavex.DB.QuerySQL(v_WorksDB)

			v_Query.Where.String = "IdORG=@pIdORG"
			v_Query.Where.String &= " and StatusFTPRemote=@pStatusFTPRemote"
			v_Query.Where.AddParam("pIdORG", userInfo.IdOrg)
			v_Query.Where.AddParam("pStatusFTPRemote", eStatusFTPProfessionalToServerRemotas.CuaEnviament)

			v_Query.Select = "*"
			v_Query.FromTable = "DTFILE"

			Dim oRet As New List(Of DataFile)
			If v_WorksDB.DoQuery(v_Query) Then
				Dim v_File As DataFile
				For cont As Integer = 0 To v_Query.ResultsRows.Count - 1
					v_File = New DataFile
					v_File.f_SetValues(v_Query.ResultsRows(cont))
					oRet.Add(v_File)
				Next
			End If
			Return oRet
		End Function

		''' <summary>
		''' Returns a list containing all the files that have data between the supplied dates
		''' </summary>
		''' <param name="userInfo">The user info object to determine the database to query against</param>
		''' <param name="beginDate">First date, inclusive</param>
		''' <param name="endDate">Last date, inclusive</param>
		''' <param name="typeDV">File type to retrieve</param>
		''' <returns>The result list, possibly empty but not null</returns>
		Public Shared Function RetrieveFilesWithData(
		ByVal userInfo As UserInfo, ByVal beginDate As Date, ByVal endDate As Date,
		ByVal typeDV As DigitalTacho.Dictionary.eTypeDV) As List(Of DataFile)
			' Widens the range to whole days: the start is cut to midnight and the end becomes
			' 23:59 of its own day, so an end of 15:30 on day D becomes D at 23:59.
			Dim date1 As Date = beginDate.Date
			Dim date2 As Date = endDate.Date.AddDays(1).AddMinutes(-1)

			Dim query As New Ixtavex.DB.QuerySQL(userInfo.WorksDB)
			Dim whereText As String = String.Empty
			whereText &= "(IdORG=@pIdORG) AND "
			query.Where.AddParam("pIdORG", userInfo.IdOrg)
			' The filter includes a variable number of search terms
			If typeDV <> eTypeDV.UNDEFINED Then
				' Reached only for a defined type; passing UNDEFINED leaves this term out and
				' returns files of every type.
				whereText &= "(TypeDV=@fileType) AND "
				query.Where.AddParam("fileType", CByte(typeDV))
			End If
			' Overlap test: a file is returned when its span touches the range at all. A file
			' covering 22:00 on the evening before beginDate until 06:00 on beginDate passes,
			' since InfoToDate is after the start and InfoFromDate is before the end.
			whereText &= "(InfoToDate >= @beginDate AND InfoFromDate <= @endDate)"
			query.Where.AddParam("beginDate", date1)
			query.Where.AddParam("endDate", date2)
			query.Where.String = whereText
			query.Select = "*"
			query.FromTable = "DTFILE"

			Dim oRet As New List(Of DataFile)
			If userInfo.WorksDB.DoQuery(query) Then
				Dim dataFile As DataFile
				For cont As Integer = 0 To query.ResultsRows.Count - 1
					dataFile = New DataFile
					dataFile.f_SetValues(query.ResultsRows(cont))
					oRet.Add(dataFile)
				Next
			End If
			Return oRet
		End Function

		''' <summary>
		''' Forces SELECT * from DTFILE with RecTop 1 and runs the query on WorksDB whatever
		''' connection it was built with. It fills the instance from the first row only when DoQuery
		''' returns True.
		''' </summary>
		Private Shared Function wf_Find(ByVal oUserInfo As UserInfo, ByVal oQuery As Ixtavex.DB.QuerySQL) As DataFile
			Dim oRet As New DataFile

			oQuery.Select = "*"
			oQuery.FromTable = "DTFILE"
			oQuery.RecTop = 1
			If oUserInfo.WorksDB.DoQuery(oQuery) Then
				oRet.f_SetValues(oQuery.ResultsRows(0))
			End If

			Return oRet
		End Function

		''' <summary>
		''' Primary-key filter shared by Find, the update branch of DoSave and the final delete in
		''' pDoDelete.
		''' </summary>
		Private Shared Function wf_GetKeyWhere(ByVal nId As Integer) As Ixtavex.DB.WhereSQL
			Dim v_where As New Ixtavex.DB.WhereSQL

			v_where.String = "Id=@pId"
			v_where.AddParam("pId", nId)
			Return v_where
		End Function

		Public Shared Function DoSaveResultSendFTP(ByVal _datafile As DataFile, ByVal _statusFTP As eStatusFTP) As Boolean
			Return DoSaveResultSendFTP(_datafile, _statusFTP, False)
		End Function
		''' <summary>
		''' Sets StatusFTP, then saves inside a transaction on the chosen connection, with
		''' DateSendFTP set to now and the remote date passed as DateNull, so an update leaves the
		''' remote send date column untouched. TransEnd receives DoSave's result, which includes the
		''' DataXOF or DataVEH step.
		''' </summary>
		Public Shared Function DoSaveResultSendFTP(ByVal _datafile As DataFile, ByVal _statusFTP As eStatusFTP, ByVal _ExecuteBackground As Boolean) As Boolean
			Dim blnOK As Boolean = False
			Dim v_WorksDB As Ixtavex.DB.WorksDB

			SetStatusFTP(_datafile, _statusFTP)

			v_WorksDB = Nothing
			If _ExecuteBackground Then
				v_WorksDB = Engine.Current.User.WorksDBBackground
			Else
				v_WorksDB = Engine.Current.User.WorksDB
			End If
			v_WorksDB.TransBegin()
			blnOK = DataFile.DoSave( _
				Engine.Current.User, Nothing, _datafile, False, Date.Now, Constants.DateNull, _ExecuteBackground)
			v_WorksDB.TransEnd(blnOK)
			Return blnOK
		End Function

		Public Shared Function DoSaveResultSendFTPRemote(ByVal _datafile As DataFile, ByVal _statusFTPRemote As eStatusFTPProfessionalToServerRemotas) As Boolean
			Return DoSaveResultSendFTPRemote(_datafile, _statusFTPRemote, False)
		End Function
		''' <summary>
		''' Mirror of DoSaveResultSendFTP: stamps DateSendFTPRemote with now and passes DateNull for
		''' the local date, so an update does not rewrite DateSendFTP.
		''' </summary>
		Public Shared Function DoSaveResultSendFTPRemote(ByVal _datafile As DataFile, ByVal _statusFTPRemote As eStatusFTPProfessionalToServerRemotas, ByVal _ExecuteBackground As Boolean) As Boolean
			Dim blnOK As Boolean = False
			Dim v_WorksDB As Ixtavex.DB.WorksDB

			SetStatusFTPRemote(_datafile, _statusFTPRemote)

			v_WorksDB = Nothing
			If _ExecuteBackground Then
				v_WorksDB = Engine.Current.User.WorksDBBackground
			Else
				v_WorksDB = Engine.Current.User.WorksDB
			End If
			v_WorksDB.TransBegin()
			blnOK = DataFile.DoSave( _
				Engine.Current.User, Nothing, _datafile, False, Constants.DateNull, Date.Now, _ExecuteBackground)
			v_WorksDB.TransEnd(blnOK)
			Return blnOK
		End Function

		''' <summary>
		''' Passes the record's own send dates, so an update writes them back unless they are
		''' DateNull.
		''' </summary>
		Public Shared Function DoSave(ByVal userInfo As UserInfo, ByVal _IntegrateFile As FileInfoIntegrated, ByVal record As DataFile, ByVal insert As Boolean) As Boolean
			Return DoSave(userInfo, _IntegrateFile, record, insert, record.DateSendFTP, record.DateSendFTPRemote)
		End Function
		Public Shared Function DoSave(ByVal userInfo As UserInfo, ByVal _IntegrateFile As FileInfoIntegrated, ByVal record As DataFile, ByVal insert As Boolean, ByVal datesendftp As Date, ByVal _datesendftpremote As Date) As Boolean
			Return DoSave(userInfo, _IntegrateFile, record, insert, datesendftp, _datesendftpremote, False)
		End Function
		''' <summary>
		''' Writes the record to DTFILE and then refreshes the driver or vehicle record. Descriptive
		''' and status columns are written every time; the two send dates are written on insert, and
		''' on update only when they are not DateNull. No transaction is opened here; callers such
		''' as DoSaveResultSendFTP wrap it.
		''' </summary>
		Public Shared Function DoSave(ByVal userInfo As UserInfo, ByVal _IntegrateFile As FileInfoIntegrated, ByVal record As DataFile, ByVal insert As Boolean, ByVal datesendftp As Date, ByVal _datesendftpremote As Date, ByVal _ExecuteBackground As Boolean) As Boolean
			Dim newId As Integer
			Dim v_WorksDB As Ixtavex.DB.WorksDB = Nothing
			If _ExecuteBackground Then
				v_WorksDB = userInfo.WorksDBBackground
			Else
				v_WorksDB = userInfo.WorksDB
			End If
			Dim v_SQL As New Ixtavex.DB.EditSQL(v_WorksDB)

			v_SQL.Table = "DTFILE"
			If insert Then
				' The new key is the value from DoGetLastInt32 plus one, so 41 gives 42. m_Id
				' takes it only after DoInsert succeeds and is reset to -1 if the insert fails.
				newId = v_WorksDB.DoGetLastInt32("DTFILE", "Id") + 1
				v_SQL.Add("Id", newId)
			End If
			v_SQL.Add("IdORG", record.m_IdORG)
			v_SQL.Add("TypeDV", CByte(record.m_TypeDV))
			v_SQL.Add("IdXofVeh", record.m_IdXofVeh)
			v_SQL.Add("TransferFileDate", record.m_TransferFileDate)
			v_SQL.Add("UploadDate", record.m_UploadDate)
			v_SQL.Add("UpLoadUserId", record.m_UpLoadUserId)
			v_SQL.Add("InfoFromDate", record.m_InfoFromDate)
			v_SQL.Add("InfoToDate", record.m_InfoToDate)
			v_SQL.Add("FileName", record.m_FileName)
			If insert OrElse datesendftp <> DateNull Then
				v_SQL.Add("DateSendFTP", datesendftp)
			End If
			v_SQL.Add("StatusFTP", record.m_StatusFTP)
			If insert OrElse _datesendftpremote <> DateNull Then
				v_SQL.Add("DateSendFTPRemote", _datesendftpremote)
			End If
			v_SQL.Add("StatusFTPRemote", record.m_StatusFTPRemote)
			v_SQL.Add("StatusCompanyLock", record.m_StatusCompanyLock)

			If insert Then
				If Not v_SQL.DoInsert Then
					record.m_Id = -1
					Return False
				Else
					record.m_Id = newId
				End If
			Else
				' A record with no stored Id cannot be updated, so the method returns False before
				' touching the table.
				If record.Id = -1 Then Return False

				v_SQL.Where = wf_GetKeyWhere(record.Id)
				If Not v_SQL.DoUpdate Then Return False
			End If

			' Update tables DataXOF/DataVEH
			If record.TypeDV = eTypeDV.TachoDriver Then
				' A False here is returned after the DTFILE write has already run; callers that
				' wrap DoSave pass that result to TransEnd.
				If Not DataXOF.DoSaveLastUpload(userInfo, record.m_IdXofVeh, record.m_TransferFileDate, _ExecuteBackground) Then Return False
			Else
				If Not DataVEH.DoSaveLastUploadAndCompanyLock(userInfo, _IntegrateFile, record.m_IdXofVeh, record.m_TransferFileDate, -1, _ExecuteBackground) Then Return False
			End If

			Return True
		End Function

		''' <summary>
		''' Rejects a -1 Id or an UNDEFINED type without touching the database. Otherwise all
		''' dependent changes and the DTFILE delete run between TransBegin and TransEnd on WorksDB,
		''' and TransEnd is given the combined result.
		''' </summary>
		Public Shared Function DoDelete(ByVal _IdFile As Integer, ByVal _TypeDV As eTypeDV) As Boolean
			Dim oRet As Boolean
			Dim userInfo As UserInfo = Engine.Current.User

			If _IdFile = -1 OrElse _TypeDV = eTypeDV.UNDEFINED Then
				oRet = False
				Exit Function
			End If

			userInfo.WorksDB.TransBegin()
			oRet = pDoDelete(_IdFile, _TypeDV)
			userInfo.WorksDB.TransEnd(oRet)

			Return oRet
		End Function
		''' <summary>
		''' Dependent DSK, FAULT and place data are cleared first and the DTFILE row last. The first
		''' step that fails stops the chain and returns False.
		''' </summary>
		Private Shared Function pDoDelete(ByVal _IdFile As Integer, ByVal _TypeDV As eTypeDV) As Boolean
			Dim oSQL As Ixtavex.DB.DeleteSQL
			Dim userInfo As UserInfo = Engine.Current.User

			If Not pDoDelete_DeleteDSK(userInfo, userInfo.IdOrg, _IdFile, _TypeDV) Then Return False
			If Not pDoDelete_DeleteFAULT(userInfo, userInfo.IdOrg, _IdFile, _TypeDV) Then Return False
			If Not pDoDelete_DeletePLACE(userInfo, userInfo.IdOrg, _IdFile) Then Return False
			' delete DataFile
			oSQL = New Ixtavex.DB.DeleteSQL(userInfo.WorksDB)
			oSQL.Table = "DTFILE"
			oSQL.Where = wf_GetKeyWhere(_IdFile)
			If Not oSQL.DoDelete Then Return False

			Return True
		End Function
		''' <summary>
		''' Driver files link through IdFileC and vehicle files through IdFileV, with -1 in the
		''' unused column. DSK rows tied only to this file have their items deleted first; every
		''' DTDSK row still pointing at the file then gets that column set to -1 rather than being
		''' removed.
		''' </summary>
		Private Shared Function pDoDelete_DeleteDSK(ByVal userInfo As UserInfo, ByVal _IdORG As Integer, ByVal _IdFile As Integer, ByVal _TypeDV As eTypeDV) As Boolean
			Dim xIdFileC As Integer
			Dim xIdFileV As Integer
			Dim oSQL As Ixtavex.DB.EditSQL
			Dim FldWhere As String

			If _TypeDV = eTypeDV.TachoDriver Then
				xIdFileC = _IdFile
				xIdFileV = -1
			Else
				xIdFileC = -1
				xIdFileV = _IdFile
			End If
            ' delete DataDSK, DataDSK_ITEM
			If Not pDoDelete_DeleteDSK2(userInfo, _IdORG, xIdFileC, xIdFileV) Then Return False

			If _TypeDV = eTypeDV.TachoDriver Then
				FldWhere = "IdFileC"
			Else
				FldWhere = "IdFileV"
			End If
			oSQL = New Ixtavex.DB.EditSQL(userInfo.WorksDB)
			oSQL.Table = "DTDSK"
			oSQL.Add(FldWhere, -1)
			oSQL.Where.String = FldWhere & "=@p1"
			oSQL.Where.AddParam("p1", _IdFile)

			If _IdORG <> -1 Then
				oSQL.Where.String &= " and IdORG=@pIdORG"
				oSQL.Where.AddParam("pIdORG", _IdORG)
			End If
			If Not oSQL.DoUpdate() Then Return False

			Return True
		End Function
		''' <summary>
		''' Finds DTDSK rows whose IdFileC and IdFileV both match exactly, such as file 7 with -1
		''' for a driver file. It calls DataDSK_Item.DoDelete for each Id in ascending order and
		''' stops at the first failure; a False DoQuery counts as nothing to delete.
		''' </summary>
		Private Shared Function pDoDelete_DeleteDSK2(ByVal userInfo As UserInfo, ByVal _IdORG As Integer, ByVal _IdFileC As Integer, ByVal _IdFileV As Integer) As Boolean
			Dim oSQL As Ixtavex.DB.QuerySQL = New Ixtavex.DB.QuerySQL(userInfo.WorksDB)
			oSQL.FromTable = "DTDSK"
			oSQL.Where.String = "IdFileC=@p1 and IdFileV=@p2"
			oSQL.Where.AddParam("p1", _IdFileC)
			oSQL.Where.AddParam("p2", _IdFileV)
			If _IdORG <> -1 Then
				oSQL.Where.String &= " and IdORG=@pIdORG"
				oSQL.Where.AddParam("pIdORG", _IdORG)
			End If
			oSQL.Select = "Id"
			oSQL.Order = "Id"
			If oSQL.DoQuery Then
				Dim xId As Integer

				For cont As Integer = 0 To oSQL.ResultsRows.Count - 1
					xId = oSQL.RowGetInt32(cont, "Id")
					' delete DataDSK_Item
					If Not DataDSK_Item.DoDelete(userInfo, xId) Then Return False
				Next
			End If
			Return True
		End Function
		Private Shared Function pDoDelete_DeleteFAULT(ByVal userInfo As UserInfo, ByVal _IdORG As Integer, ByVal _IdFile As Integer, ByVal _TypeDV As eTypeDV) As Boolean
			' Here 0 is the empty link value, unlike the -1 that DTDSK uses.
			Dim invalid As Integer = 0	' NULL
			Dim oSQL As Ixtavex.DB.DeleteSQL
			Dim ofSQL As Ixtavex.DB.EditSQL
			Dim FldWhere As String
			Dim FldOver As String

			If _TypeDV = eTypeDV.TachoDriver Then
				FldWhere = "IdFileC"
				FldOver = "IdFileV"	' Others
			Else
				FldWhere = "IdFileV"
				FldOver = "IdFileC"	' Others
			End If
			' Faults linked to this file and to no file of the other kind are deleted outright.
			oSQL = New Ixtavex.DB.DeleteSQL(userInfo.WorksDB)
			oSQL.Table = "DTFAULT"
			oSQL.Where.String = FldWhere & "=@pIdFile"
			oSQL.Where.String &= " and " & FldOver & "=@pInvalid"
			oSQL.Where.AddParam("pIdFile", _IdFile)
			oSQL.Where.AddParam("pInvalid", invalid)
			' delete DataFAULT
			If _IdORG <> -1 Then
				oSQL.Where.String &= " and IdORG=@pIdORG"
				oSQL.Where.AddParam("pIdORG", _IdORG)
			End If
			If Not oSQL.DoDelete() Then Return False

			' update DataFAULT
			ofSQL = New Ixtavex.DB.EditSQL(userInfo.WorksDB)
			' Faults shared with a file of the other kind are kept, and only this file's link is
			' set to 0. For driver file 7, a fault with IdFileC 7 and IdFileV 3 ends with IdFileC
			' 0 and IdFileV 3.
			ofSQL.Table = "DTFAULT"
			ofSQL.Add(FldWhere, invalid)
			ofSQL.Where.String = FldWhere & "=@pIdFile"
			ofSQL.Where.String &= " and not " & FldOver & "=@pInvalid"
			ofSQL.Where.AddParam("pIdFile", _IdFile)
			ofSQL.Where.AddParam("pInvalid", invalid)
			If _IdORG <> -1 Then
				ofSQL.Where.String &= " and IdORG=@pIdORG"
				ofSQL.Where.AddParam("pIdORG", _IdORG)
			End If
			If Not ofSQL.DoUpdate() Then Return False

			Return True
		End Function
		''' <summary>
		''' Deletes every dtplace row of the file whatever its type. An _IdORG of -1 would drop the
		''' organisation filter, but pDoDelete always passes the user's organisation.
		''' </summary>
		Private Shared Function pDoDelete_DeletePLACE(ByVal userInfo As UserInfo, ByVal _IdORG As Integer, ByVal _IdFile As Integer) As Boolean
			Dim oSQL As Ixtavex.DB.DeleteSQL
			Dim FldWhere As String

			FldWhere = "IdFile"
			oSQL = New Ixtavex.DB.DeleteSQL(userInfo.WorksDB)
			oSQL.Table = "dtplace"
			oSQL.Where.String = FldWhere & "=@pIdFile"
			oSQL.Where.AddParam("pIdFile", _IdFile)
			If _IdORG <> -1 Then
				oSQL.Where.String &= " and IdORG=@pIdORG"
				oSQL.Where.AddParam("pIdORG", _IdORG)
			End If
			If Not oSQL.DoDelete() Then Return False

			Return True
		End Function

	End Class
End Namespace
