' Runs SQL reads and writes against named database connections, choosing for each table which
' connection reads it and which writes it. The definition of connections and tables is loaded from
' XML or set through the properties, and Validate then links every table to its Connection objects
' and sets the flag that each Do* method checks first. Each operation resolves the connection from
' the table name, builds SQL text in a wf_GetStrSQL_ function, binds or inlines parameters, and
' opens the connection if needed. A connection is closed again only when no Bucle level and no
' transaction still needs it. Writes require TransBegin first, failed checks raise an exception
' through wf_DisplayError, and a trace line is appended to DebugFileName when it is set.
Imports System
Imports System.text
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlTypes
Imports System.Data.SqlClient
Imports System.Xml

Imports MySql.Data
Imports MySql.Data.MySqlClient

<Serializable()> _
Public Class WorksDB
	''' <summary>
	''' Named connections, searched by position and NameId in the lookup helpers; XML_Read clears
	''' and refills it.
	''' </summary>
	Private m_Connections As Connections = New Connections()
	''' <summary>
	''' Table definitions, each holding the names of its read and write connections and, after
	''' Validate, the linked Connection objects.
	''' </summary>
	Private m_Tables As Tables = New Tables()
	''' <summary>
	''' Set only by Validate; fsGetStrSQL, DoQuery, DoCount, DoHasExist, DoGetLastInt32, DoDelete,
	''' DoInsert, DoUpdate, DoDirectExecute and DoDirectQuery refuse to run while it is False.
	''' </summary>
	Private m_IsValid As Boolean = False
	Private m_DebugFileName As String = String.Empty
	''' <summary>
	''' True between TransBegin and TransEnd; while set, newly opened connections join the
	''' transaction and wf_CloseDBX refuses to close anything.
	''' </summary>
	Private m_TransOpen As Boolean = False
	''' <summary>
	''' Current Bucle depth: Bucle_Start raises it, Bucle_Finish lowers it, and wf_OpenDB passes it
	''' to Connection.Open.
	''' </summary>
	Private m_BucleNumber As Integer = 0
	Private m_ConnectOpen As Integer()
	Friend Const CHARUSERPARAMETER As String = "@"

	Private Const fMsgNoValid As String = "Definición DB no inicializada."

	Private fChr_Tab As String = Convert.ToChar(9)
	Private fChr_crlf As String = Convert.ToChar(13) & Convert.ToChar(10)
	Private Const fDebug_Main As String = ""
	Private Const fDebug_Bucle As String = ""
	Private Const fDebug_Opera As String = " "
	Private Const fDebug_Trans As String = "  _"
	Private Const fDebug_DB As String = "  _"
	Private Const fDebug_DSet As String = "   "

	Private Const fArrelUserP_Update As String = "f_"

	'----------------------------------------------------------------------------
	'InicializeGrupo de trabajo BD
	'----------------------------------------------------------------------------
	Public Sub New()
		' Starts with empty collections, so Validate throws until connections and tables are
		' filled by XML_Read or through the properties.
		m_Connections = New Connections()
		m_Tables = New Tables()
	End Sub

#Region " Properties "
	''' <summary>
	''' Replacing a collection here does not change IsValid; run Validate again so the new tables
	''' get their Connection objects linked.
	''' </summary>
	Public Property Tables() As Tables
		Get
			Return m_Tables
		End Get
		Set(ByVal Value As Tables)
			m_Tables = Value
		End Set
	End Property
	Public Property Connections() As Connections
		Get
			Return m_Connections
		End Get
		Set(ByVal Value As Connections)
			m_connections = Value
		End Set
	End Property

	Public Property DebugFileName() As String
		Get
			Return m_DebugFileName
		End Get
		Set(ByVal Value As String)
			m_debugFileName = Value
		End Set
	End Property
#End Region

	'--------------------------------------------------------
	'Validate
	'--------------------------------------------------------
	Public Function Validate() As Boolean
		' Keeps the result so later calls only read the flag instead of repeating the checks.
		m_IsValid = wf_Validate()
		Return m_IsValid
	End Function

	Public ReadOnly Property IsValid() As Boolean
		Get
			Return m_IsValid
		End Get
	End Property

	'--------------------------------------------------------
	'Validate
	'--------------------------------------------------------
	Private Function wf_Validate() As Boolean
		' Checks run in this order: at least one connection, at least one table, a ConnectionType
		' on every connection, then per table a name and resolvable read and write connection
		' names. Tables checked before a failing one keep the connections already linked to them.
		Dim nCount, nPosConn As Integer

		'-----------------------------------
		'Trace writing
		wf_WriteDebug(fDebug_Main, "****VALIDATE**** (Start Operation)", String.Empty)

		'Validate 1: Existen conexiones?
		If m_Connections.Count <= 0 Then
			wf_DisplayError(25001, "No se han definido conexiones", String.Empty)
			Return False
		End If
		'Validate 2: Existen Tablas?
		If m_Tables.Count <= 0 Then
			wf_DisplayError(25002, "No se han definido tablas", String.Empty)
			Return False
		End If
		'Validate 3: Todas las conexiones definidas tienen asignado el ConnectionType
		For nCount = 0 To m_Connections.Count - 1
			If m_Connections.Item(nCount).ConnectionType = eConnectionType.None Then
				wf_DisplayError(25003, "La conexión %1 no tiene assignado el tipo.", m_Connections.Item(nCount).NameId)
				Return False
			End If
		Next
		'Validate 4: Existe el nombre de tabla
		For nCount = 0 To m_Tables.Count - 1
			'Validate 4.1
			If m_Tables.Item(nCount).NameId.Length = 0 Then
				wf_DisplayError(25004, "Nombre de tabla en blanco.", String.Empty)
				Return False
			End If

			'Validate 4.2
			nPosConn = wf_GetIndexOfConnection(m_Tables.Item(nCount).ReadConnNameId)
			If nPosConn = -1 Then
				wf_DisplayError(25004, "No se ha definido Read-conexión '%1' en tabla '" & m_Tables.Item(nCount).NameId & "'", m_Tables.Item(nCount).ReadConnNameId)
				Return False
			Else
				' The table keeps the Connection object itself, so later operations use it
				' directly instead of looking the name up again.
				m_Tables.Item(nCount).ReadConn = m_Connections.Item(nPosConn)
			End If

			'Validate 4.3
			nPosConn = wf_GetIndexOfConnection(m_Tables.Item(nCount).WriteConnNameId)
			If nPosConn = -1 Then
				wf_DisplayError(25005, "No se ha definido Write-conexión '%1' en tabla '" & m_Tables.Item(nCount).NameId & "'", m_Tables.Item(nCount).WriteConnNameId)
				Return False
			Else
				m_Tables.Item(nCount).WriteConn = m_Connections.Item(nPosConn)
			End If
		Next
		Return True
	End Function

	''' <summary>
	''' Opens the file, appends one line and closes it on every call; the line is short time,
	''' separator prefix, operation, tab, value and CRLF. Nothing is written while DebugFileName is
	''' empty.
	''' </summary>
	Private Sub wf_WriteDebug(ByVal sSep As String, ByVal sOperation As String, ByVal sValue As String)
		Dim oStreamFile As IO.StreamWriter

		If m_DebugFileName.Length > 0 Then
			Dim sStrDebug As String
			' {0:t} is the culture's short time pattern, so each trace line carries hours and
			' minutes only.
			sStrDebug = String.Format("{0:t}", DateTime.Now) & " "
			sStrDebug &= sSep & sOperation & fChr_Tab
			sStrDebug &= sValue & fChr_crlf
			oStreamFile = IO.File.AppendText(m_DebugFileName)
			oStreamFile.Write(sStrDebug)
			oStreamFile.Flush()
			oStreamFile.Close()
		End If
	End Sub
	''' <summary>
	''' Trims and upper-cases the requested name, then compares it exactly with each NameId, so it
	''' matches only names held in upper case; -1 means no match.
	''' </summary>
	Private Function wf_GetIndexOfConnection(ByVal sNameId As String) As Integer
		Dim nCount As Integer

		sNameId = sNameId.Trim.ToUpper
		For nCount = 0 To m_Connections.Count - 1
			If m_Connections.Item(nCount).NameId = sNameId Then
				Return nCount
			End If
		Next
		Return -1
	End Function

	Private Function wf_GetConnectionDbFromTable(ByVal sTable As String, ByVal nSwReadConn As Boolean) As Connection
		' Only the text before the first comma names the table, so a FromTable of 'CLIENTS,
		' ORDERS' is routed through the connections of CLIENTS.
		Dim nPos As Integer = sTable.IndexOf(",")
		Dim sTableName As String

		If nPos = -1 Then
			sTableName = sTable.Trim.ToUpper
		Else
			sTableName = sTable.Substring(0, nPos).Trim.ToUpper
		End If

		If sTableName.Length = 0 Then
			wf_DisplayError(25101, "No se ha definido el valor de la tabla.", String.Empty)
			Return Nothing
		End If

		nPos = -1
		For nCount As Integer = 0 To m_Tables.Count - 1
			If m_Tables.Item(nCount).NameId = sTableName Then
				nPos = nCount
				Exit For
			End If
		Next

		If nPos = -1 Then
			wf_DisplayError(25102, "No se ha definido tabla '%1'.", sTableName)
			Return Nothing
		End If

		' Read operations (queries, counts, direct queries) pass True and get ReadConn; deletes,
		' inserts, updates and direct executes pass False and get WriteConn.
		If nSwReadConn Then
			If m_Tables.Item(nPos).ReadConn Is Nothing Then
				wf_DisplayError(25103, "La tabla '%1' no tiene assignado 'ReadConn'.", sTableName)
				Return Nothing
			Else
				Return m_Tables.Item(nPos).ReadConn
			End If
		Else
			If m_Tables.Item(nPos).WriteConn Is Nothing Then
				wf_DisplayError(25104, "La tabla '%1' no tiene assignado 'WriteConn'.", sTableName)
				Return Nothing
			Else
				Return m_Tables.Item(nPos).WriteConn
			End If
		End If
	End Function

	''' <summary>
	''' Replaces %1, traces the message and throws an Exception whose text includes the error
	''' number, so every check that calls it ends the current operation by exception.
	''' </summary>
	Private Sub wf_DisplayError(ByVal nNumberError As Integer, ByVal sMessage As String, ByVal sValue As String)
		Dim sMessageError As String

		' Only %1 is substituted, e.g. "No se ha definido tabla '%1'." with ORDERS names that
		' table inside the quotes.
		sMessage = sMessage.Replace("%1", sValue)

		wf_WriteDebug(fDebug_Main, "***ERROR***", sMessage)
		sMessageError = "ERROR: " & sMessage & fChr_crlf
		sMessageError &= "OperationNumber: ixtavex.db.works(" & nNumberError & ")"
		Throw New Exception("ERROR: " & sMessageError)
	End Sub

	''' <summary>
	''' Each call opens one more level and returns its number; while any level is open,
	''' wf_CloseDB_Check leaves connections open for the matching Bucle_Finish.
	''' </summary>
	Public Function Bucle_Start() As Long
		m_BucleNumber += 1
		wf_WriteDebug(fDebug_Bucle, "BUCLE.START(Id." & m_BucleNumber.ToString & ")", String.Empty)
		Return m_BucleNumber
	End Function
	Public Sub Bucle_Finish(ByVal nNumberBucle As Integer)
		' Levels must finish in reverse order: after starts that returned 1 and 2, Bucle_Finish(1)
		' throws until Bucle_Finish(2) has run.
		If m_BucleNumber <> nNumberBucle Then
			wf_DisplayError(25050, "Número de bucle incorrecto.", String.Empty)
			Return
		End If
		For nCount As Integer = 0 To m_Connections.Count - 1
			' Only connections whose NumberBucleOpen equals this level are closed, and AlwaysOpen
			' ones are skipped. wf_CloseDBX throws inside a transaction, so TransEnd must come
			' first if this level opened a connection during one.
			If m_Connections.Item(nCount).NumberBucleOpen = m_BucleNumber Then
				If m_Connections.Item(nCount).AlwaysOpen = False Then
					wf_CloseDBX(m_Connections.Item(nCount))
				End If
			End If
		Next
		wf_WriteDebug(fDebug_Bucle, "BUCLE.FINISH(Id." & m_BucleNumber.ToString & ")", String.Empty)
		' Lowered only after the closing loop and trace, so both still refer to the level being
		' finished.
		m_BucleNumber -= 1
	End Sub

	''' <summary>
	''' Closes AlwaysOpen connections too; it throws through wf_CloseDBX while a transaction is
	''' open, so it belongs after TransEnd.
	''' </summary>
	Public Sub CloseAllConnections()
		For nCount As Integer = 0 To m_Connections.Count - 1
			If m_Connections.Item(nCount).IsOpened Then
				wf_CloseDBX(m_Connections.Item(nCount))
			End If
		Next
	End Sub
#Region " Transaction "
	''' <summary>
	''' True from TransBegin until TransEnd.
	''' </summary>
	Public ReadOnly Property IsTransOpen() As Boolean
		Get
			Return m_TransOpen
		End Get
	End Property
	Public Sub TransBegin()
		' Only one transaction at a time; a second TransBegin throws instead of nesting.
		If m_TransOpen Then
			wf_DisplayError(25050, "La transacción ya está abierta.", String.Empty)
			Return
		End If

		' Only connections already open start a transaction here; any opened later join it in
		' wf_OpenDB, so every connection used before TransEnd takes part.
		For nCount As Integer = 0 To m_Connections.Count - 1
			If m_Connections.Item(nCount).IsOpened Then
				wf_TransBegin(m_Connections.Item(nCount))
			End If
		Next

		m_TransOpen = True
	End Sub
	Public Sub TransEnd(ByVal nSwCommit As Boolean)
		If m_TransOpen = False Then
			wf_DisplayError(25051, "La transacción no estaba abierta.", String.Empty)
			Return
		End If

		' The same commit or rollback choice is applied to every open connection, one after
		' another.
		For nCount As Integer = 0 To m_Connections.Count - 1
			If m_Connections.Item(nCount).IsOpened Then
				wf_TransEnd(m_Connections.Item(nCount), nSwCommit)
			End If
		Next

		' Cleared before the closing loop because wf_CloseDBX refuses to close any connection
		' while this flag is set.
		m_TransOpen = False

		' With no nesting level open, the connections kept open for the transaction are closed
		' now, except those marked AlwaysOpen.
		If m_BucleNumber = 0 Then
			For nCount As Integer = 0 To m_Connections.Count - 1
				If m_Connections.Item(nCount).IsOpened AndAlso m_Connections.Item(nCount).AlwaysOpen = False Then
					wf_CloseDBX(m_Connections.Item(nCount))
				End If
			Next
		End If
	End Sub
	Private Sub wf_TransBegin(ByVal oConnectionDB As Connection)
		wf_WriteDebug(fDebug_Trans, "TransBegin", oConnectionDB.DataBaseName)
		oConnectionDB.TransBegin()
	End Sub
	Private Sub wf_TransEnd(ByVal oConnectionDB As Connection, ByVal bCommit As Boolean)
		' True commits through Connection.TransEnd; False rolls back through TransBreak.
		If bCommit Then
			oConnectionDB.TransEnd()
			wf_WriteDebug(fDebug_Trans, "TransEnd", oConnectionDB.DataBaseName)
		Else
			oConnectionDB.TransBreak()
			wf_WriteDebug(fDebug_Trans, "TransBreak", oConnectionDB.DataBaseName)
		End If
	End Sub
#End Region

	Private Sub wf_OpenDB(ByVal oConnectionDB As Connection)
		wf_WriteDebug(fDebug_DB, "OpenDB", oConnectionDB.GetConnectionString(False))
		' The depth passed here is what Bucle_Finish later compares with NumberBucleOpen to decide
		' which connections that level closes.
		oConnectionDB.Open(m_BucleNumber)
		' A connection opened in the middle of a transaction must join it, otherwise its writes
		' would fall outside the later commit or rollback.
		If m_TransOpen Then wf_TransBegin(oConnectionDB)
	End Sub

	Private Sub wf_CloseDB_Check(ByVal oConnectionDB As Connection)
		' Closing is deferred while any Bucle level or a transaction is open; Bucle_Finish or
		' TransEnd closes the connection later.
		If m_BucleNumber > 0 Then Return
		If m_TransOpen Then Return
		wf_CloseDBX(oConnectionDB)
	End Sub

	Private Sub wf_CloseDBX(ByVal oConnectionDB As Connection)
		If m_TransOpen Then
			wf_DisplayError(25052, "Transacción abierta en conexión '%1'.", oConnectionDB.ServerName)
			Return
		End If
		wf_WriteDebug(fDebug_DB, "CloseDB", oConnectionDB.GetConnectionString(False))
		oConnectionDB.Close()
	End Sub

	Public Sub DebugFileWriteTag(ByVal sTag As String)
		wf_WriteDebug(fDebug_Opera, "Tag()", sTag)
	End Sub

#Region " DoQuery "
	''' <summary>
	''' Builds the SELECT text for the table's read connection without running it; with
	''' _ShowValuesParameters True the parameter values are written into the where text in place of
	''' their tokens.
	''' </summary>
	Public Function fsGetStrSQL(ByVal _QuerySQL As QuerySQL, ByVal _ShowValuesParameters As Boolean) As String
		Dim oConnectionDB As Connection

		If m_IsValid Then
			oConnectionDB = wf_GetConnectionDbFromTable(_QuerySQL.FromTable, True)
			If oConnectionDB Is Nothing Then
				Return String.Empty
			End If
			Return wf_GetStrSQL_Query(oConnectionDB, _QuerySQL, _ShowValuesParameters)
		Else
			wf_DisplayError(24001, fMsgNoValid, String.Empty)
			Return String.Empty
		End If
	End Function

	''' <summary>
	''' Builds a parenthesised match condition that ignores accents. E.g. on MySQL with field NAME,
	''' _Arrel "Jo" and _LenBefore 3: "Jo" is shorter than 3, so "^" is put first, pGetLikeStr gives
	''' j[o,ó,ò,ö,ô], and the result is (NAME REGEXP, the separator, ^j[o,ó,ò,ö,ô], the separator
	''' and ")".
	''' </summary>
	Public Function GetStringLike(ByVal _Table As String, ByVal _FieldName As String, ByVal _Arrel As String, ByVal _LenBefore As Integer) As String
		Dim oConnectionDB As Connection
		Dim sChrLikeBefore As String
		Dim sChrLikeAfter As String
		Dim sParameters As String
		Dim _Operator As String

		If _FieldName.Trim.Length = 0 Then
			wf_DisplayError(20010, "Campo '%1' en blanco.", _FieldName)
			Return String.Empty
		End If

		oConnectionDB = wf_GetConnectionDbFromTable(_Table, True)
		If oConnectionDB Is Nothing Then
			Return String.Empty
		End If

		Select Case oConnectionDB.ConnectionType
			Case eConnectionType.MySQL50, eConnectionType.MySQL351, eConnectionType.MySQL8
				_Operator = "REGEXP"
				sChrLikeAfter = String.Empty
				' _Arrel shorter than _LenBefore matches only at the start: MySQL adds "^", other
				' engines leave out the leading StringCharLike.
				If _Arrel.Length >= _LenBefore Then
					sChrLikeBefore = String.Empty
				Else
					sChrLikeBefore = "^"
				End If
			Case Else
				_Operator = "LIKE"
				If _Arrel.Length >= _LenBefore Then
					sChrLikeBefore = oConnectionDB.StringCharLike
				Else
					sChrLikeBefore = String.Empty
				End If
				sChrLikeAfter = oConnectionDB.StringCharLike
				' Oracle gets LOWER on the field because pGetLikeStr lower-cases the search text,
				' so both sides compare in lower case.
				If oConnectionDB.ConnectionType = eConnectionType.Oracle Then _FieldName = "LOWER(" & _FieldName & ")"
		End Select

		sParameters = String.Empty
		sParameters &= "(" & _FieldName & " " & _Operator
		sParameters &= " " & oConnectionDB.StringSepFieldAlfa
		sParameters &= sChrLikeBefore & pGetLikeStr(oConnectionDB, _Arrel) & sChrLikeAfter
		sParameters &= oConnectionDB.StringSepFieldAlfa & ")"

		Return sParameters
	End Function
	''' <summary>
	''' Rewrites the search text character by character for the pattern: vowels and y become a class
	''' of their accented forms, or "_" on Oracle, and characters with a meaning in the pattern are
	''' neutralised.
	''' </summary>
	Private Function pGetLikeStr(ByVal _Conn As Connection, ByVal _String As String) As String
		Dim sChr, sChrStringR, sChrString As String
		Dim sChrLike(5) As String
		Select Case _Conn.ConnectionType
			Case eConnectionType.Oracle
				sChrLike(0) = "_" 'Cualquier caràcter
				sChrLike(1) = "_" 'Cualquier caràcter
				sChrLike(2) = "_" 'Cualquier caràcter
				sChrLike(3) = "_" 'Cualquier caràcter
				sChrLike(4) = "_" 'Cualquier caràcter
				sChrLike(5) = "_" 'Cualquier caràcter
			Case eConnectionType.MySQL50, eConnectionType.MySQL351, eConnectionType.MySQL8
				sChrLike(0) = "[a,á,à,ä,â]" 'Cualquier caràcter
				sChrLike(1) = "[e,é,è,ë,ê]" 'Cualquier caràcter
				sChrLike(2) = "[i,í,ì,ï,î]" 'Cualquier caràcter
				sChrLike(3) = "[o,ó,ò,ö,ô]" 'Cualquier caràcter
				sChrLike(4) = "[u,ú,ù,ü,û]" 'Cualquier caràcter
				sChrLike(5) = "[y,ý,ÿ]" 'Cualquier caràcter
			Case Else
				sChrLike(0) = "[aáàäâ]" 'Cualquier caràcter
				sChrLike(1) = "[eéèëê]" 'Cualquier caràcter
				sChrLike(2) = "[iíìïî]" 'Cualquier caràcter
				sChrLike(3) = "[oóòöô]" 'Cualquier caràcter
				sChrLike(4) = "[uúùüû]" 'Cualquier caràcter
				sChrLike(5) = "[yýÿ]" 'Cualquier caràcter
		End Select

		' Lower-cased first, so the Case lists only need lower-case letters; e.g. "José" becomes
		' j, the o class, s, then the e class.
		sChrStringR = _String.ToLower.Trim
		sChrString = String.Empty
		For nPosChr As Integer = 0 To sChrStringR.Length - 1
			sChr = sChrStringR.Substring(nPosChr, 1)
			Select Case sChr
				Case "a", "á", "à", "ä", "â" : sChr = sChrLike(0)
				Case "e", "é", "è", "ë", "ê" : sChr = sChrLike(1)
				Case "i", "í", "ì", "ï", "î" : sChr = sChrLike(2)
				Case "o", "ó", "ò", "ö", "ô" : sChr = sChrLike(3)
				Case "u", "ú", "ù", "ü", "û" : sChr = sChrLike(4)
				Case "y", "ý", "ÿ" : sChr = sChrLike(5)
				' Brackets and % become spaces, so the search text cannot open a character class
				' or add a wildcard of its own.
				Case "[" : sChr = " "
				Case "]" : sChr = " "
				Case "%" : sChr = " "
				' On MySQL a backslash becomes the four-character sequence written here; other
				' engines keep it unchanged.
				Case "\"
					Select Case _Conn.ConnectionType
						Case eConnectionType.MySQL50, eConnectionType.MySQL351, eConnectionType.MySQL8
							sChr = "\\\\"
					End Select
				' The connection's string separator is swapped for m_CharAlfaSubOther, so it is
				' not read as the end of the literal GetStringLike puts around the pattern.
				Case _Conn.StringSepFieldAlfa : sChr = _Conn.m_CharAlfaSubOther
			End Select
			sChrString &= sChr
		Next
		Return sChrString
	End Function

	Public Function GetStringBetween(ByVal _Table As String, ByVal _FieldName As String, _
	ByVal _Parameter1 As String, ByVal _Parameter2 As String) As String
		' Joins the texts as given, so the caller must supply parameters already quoted or as
		' parameter tokens.
		Return _FieldName & " between " & _Parameter1 & " and " & _Parameter2
	End Function

	''' <summary>
	''' Plain substring replacement in where, order, select and from, not whole-word: renaming T1 to
	''' T2 also turns T10 into T20.
	''' </summary>
	Public Shared Function ReplaceTableName(ByVal _QuerySQL As QuerySQL, ByVal _OldName As String, ByVal _NewName As String) As QuerySQL
		_QuerySQL.Where.String = _QuerySQL.Where.String.Replace(_OldName, _NewName)
		_QuerySQL.Order = _QuerySQL.Order.Replace(_OldName, _NewName)
		_QuerySQL.[Select] = _QuerySQL.[Select].Replace(_OldName, _NewName)
		_QuerySQL.FromTable = _QuerySQL.FromTable.Replace(_OldName, _NewName)
		Return _QuerySQL
	End Function

	Public Shared Function ReplaceTableName(ByVal _WhereSQL As WhereSQL, ByVal _OldName As String, ByVal _NewName As String) As WhereSQL
		_WhereSQL.String = _WhereSQL.String.Replace(_OldName, _NewName)
		Return _WhereSQL
	End Function

	Public Function DoQuery(ByVal _QuerySQL As QuerySQL) As Boolean
		' Results are reset before any check, so a failed or empty call never leaves the previous
		' query's rows behind.
		_QuerySQL.m_ResultsDS = New DataSet()
		wf_WriteDebug(fDebug_Opera, "DoQuery()", String.Empty)
		If m_IsValid Then
			Return wf_DoQuery(_QuerySQL)
		Else
			wf_DisplayError(24001, fMsgNoValid, String.Empty)
			Return False
		End If
	End Function

	Private Function wf_DoQuery(ByVal oQuerySQL As QuerySQL) As Boolean
		Dim sStrSQL As String
		Dim oConnectionDB As Connection
		Dim oDbCommand As IDbCommand
		Dim bConnOpen As Boolean
		Dim nNumRows As Integer

		oConnectionDB = wf_GetConnectionDbFromTable(oQuerySQL.FromTable, True)
		If oConnectionDB Is Nothing Then
			Return False
		End If
		sStrSQL = wf_GetStrSQL_Query(oConnectionDB, oQuerySQL, False)
		If sStrSQL.Length = 0 Then
			Return False
		End If

		' The command and its parameters are prepared before opening, so the connection is opened
		' only once the SQL text exists.
		oDbCommand = oConnectionDB.CreateNewCommand(sStrSQL)
		oConnectionDB.SetParametersToCommand(oDbCommand, oQuerySQL.Where.Parameters)

		' Remembers whether the connection was already open, so only a connection this call opened
		' is handed to wf_CloseDB_Check.
		bConnOpen = oConnectionDB.IsOpened
		If bConnOpen = False Then wf_OpenDB(oConnectionDB)

		Try
			wf_WriteDebug(fDebug_DSet, "Execute", sStrSQL)
			oQuerySQL.m_ResultsDS = oConnectionDB.CreateNewDataSet(oDbCommand)
			If oQuerySQL.m_ResultsDS Is Nothing Then
				nNumRows = 0
			Else
				' Only the first table of the DataSet is counted.
				nNumRows = oQuerySQL.m_ResultsDS.Tables(0).Rows.Count
			End If
			wf_WriteDebug(fDebug_DSet, "Results:", nNumRows.ToString & " row(s)")
		Finally
			' In Finally so a failing read still closes what it opened, unless a Bucle level or
			' transaction defers it.
			If bConnOpen = False Then wf_CloseDB_Check(oConnectionDB)
		End Try

		' True only when at least one row came back; zero rows and a Nothing DataSet both give
		' False.
		Return (nNumRows > 0)
	End Function
#End Region

#Region " Counters "
	Public Function DoCount(ByVal _FromTable As String, ByVal _WhereSQL As WhereSQL) As Integer
		wf_WriteDebug(fDebug_Opera, "DoCount()", String.Empty)
		If m_IsValid Then
			Return wf_ExecuteCountSQL(_FromTable, _WhereSQL)
		Else
			wf_DisplayError(24001, fMsgNoValid, String.Empty)
			Return 0
		End If
	End Function

	''' <summary>
	''' Counts every matching row and compares with zero; True for one or more.
	''' </summary>
	Public Function DoHasExist(ByVal _FromTable As String, ByVal _WhereSQL As WhereSQL) As Boolean
		wf_WriteDebug(fDebug_Opera, "DoHasExist()", String.Empty)
		If m_IsValid Then
			Dim nNumRecords As Integer
			nNumRecords = wf_ExecuteCountSQL(_FromTable, _WhereSQL)
			Return (nNumRecords > 0)
		Else
			wf_DisplayError(24001, fMsgNoValid, String.Empty)
			Return False
		End If
	End Function

	Private Function wf_ExecuteCountSQL(ByVal sFromTable As String, ByVal oWhereSQL As WhereSQL) As Integer
		If sFromTable.Trim.Length = 0 Then
			wf_DisplayError(24101, "El valor '%1' está en blanco.", "FromTable")
			Return 0
		End If

		Dim nReturn As Integer
		Dim oDs As DataSet
		Dim sStrSQL As String
		Dim oConnectionDB As Connection
		Dim oDbCommand As IDbCommand
		Dim bConnOpen As Boolean

		oConnectionDB = wf_GetConnectionDbFromTable(sFromTable, True)
		If oConnectionDB Is Nothing Then
			Return 0
		End If

		sStrSQL = wf_GetStrSQL_Count(oConnectionDB, sFromTable, oWhereSQL)
		oDbCommand = oConnectionDB.CreateNewCommand(sStrSQL)
		oConnectionDB.SetParametersToCommand(oDbCommand, oWhereSQL.Parameters)
		bConnOpen = oConnectionDB.IsOpened
		If bConnOpen = False Then wf_OpenDB(oConnectionDB)
		oDs = New DataSet()
		Try
			wf_WriteDebug(fDebug_DSet, "Execute", sStrSQL)
			oDs = oConnectionDB.CreateNewDataSet(oDbCommand)
			If oDs Is Nothing Then
				nReturn = 0
			Else
				' The single cell of a count query; Convert.ToInt32 accepts whatever numeric type
				' the provider returns for count(*).
				Dim nCampo As Object = oDs.Tables(0).Rows(0)(0)
				nReturn = Convert.ToInt32(nCampo)
			End If
			wf_WriteDebug(fDebug_DSet, "Results:", "Count " & nReturn.ToString & " row(s)")
		Finally
			If bConnOpen = False Then wf_CloseDB_Check(oConnectionDB)
		End Try
		Return nReturn
	End Function

	Public Function DoGetLastInt32(ByVal _FromTable As String, ByVal _FieldName As String) As Integer
		Return wf_GetLastInt32(_FromTable, _FieldName, New WhereSQL)
	End Function
	Public Function DoGetLastInt32(ByVal _FromTable As String, ByVal _FieldName As String, ByVal _WhereSQL As WhereSQL) As Integer
		Return wf_GetLastInt32(_FromTable, _FieldName, _WhereSQL)
	End Function
	''' <summary>
	''' Reads the highest value of a field through DoQuery with descending order and RecTop 1. E.g.
	''' values 3, 9 and 5 give 9; no matching row gives 0, the same as a stored 0.
	''' </summary>
	Private Function wf_GetLastInt32(ByVal sFromTable As String, ByVal sFieldName As String, ByVal oWhereSQL As WhereSQL) As Integer
		Dim oQuerySQL As QuerySQL

		wf_WriteDebug(fDebug_Opera, "DoGetLastInt32()", String.Empty)
		If m_IsValid = False Then
			wf_DisplayError(24001, fMsgNoValid, String.Empty)
			Return 0
		End If

		oQuerySQL = New QuerySQL(Me)
		oQuerySQL.Select = sFieldName
		oQuerySQL.Order = sFieldName & " DESC"
		oQuerySQL.FromTable = sFromTable
		oQuerySQL.Where = oWhereSQL
		' RecTop 1 selects the top, limit or ROWNUM template in wf_GetStrSQL_Query for the
		' connection type.
		oQuerySQL.RecTop = 1
		If DoQuery(oQuerySQL) Then
			Return oQuerySQL.RowGetInt32(0, sFieldName)
		Else
			Return 0
		End If
	End Function
#End Region

#Region " Delete "
	Public Function DoDelete(ByVal _DeleteSQL As DeleteSQL) As Boolean
		wf_WriteDebug(fDebug_Opera, "DoDelete()", String.Empty)
		If m_IsValid Then
			Return wf_ExecuteDelete(_DeleteSQL)
		Else
			wf_DisplayError(24001, fMsgNoValid, String.Empty)
			Return False
		End If
	End Function


	''' <summary>
	''' Checks run in order: table name, write connection, non-empty where, open transaction; then
	''' the statement is built, bound and executed.
	''' </summary>
	Private Function wf_ExecuteDelete(ByVal oDeleteSQL As DeleteSQL) As Boolean
		If oDeleteSQL.Table.Trim.Length = 0 Then
			wf_DisplayError(24101, "El valor '%1' está en blanco.", "FromTable")
			Return False
		End If

		Dim nResult As Integer
		Dim sStrSQL As String
		Dim oConnectionDB As Connection
		Dim oDbCommand As IDbCommand
		Dim bConnOpen As Boolean

		oConnectionDB = wf_GetConnectionDbFromTable(oDeleteSQL.Table, False)
		If oConnectionDB Is Nothing Then
			Return False
		End If
		' A DELETE without a where condition would remove every row, so it is refused.
		If oDeleteSQL.Where.String.Length = 0 Then
			wf_DisplayError(24105, "No se puede realizar una acción (DELETE) sin assignar valor a Where.", String.Empty)
			Return False
		End If

		' Writes run only inside TransBegin/TransEnd, so they can be committed or rolled back
		' together.
		If m_TransOpen = False Then
			wf_DisplayError(24111, "No se ha inicializado 'TransBegin'", String.Empty)
			Return False
		End If

		sStrSQL = wf_GetStrSQL_Delete(oConnectionDB, oDeleteSQL)
		oDbCommand = oConnectionDB.CreateNewCommand(sStrSQL)
		oConnectionDB.SetParametersToCommand(oDbCommand, oDeleteSQL.Where.Parameters)

		bConnOpen = oConnectionDB.IsOpened
		If bConnOpen = False Then wf_OpenDB(oConnectionDB)

		wf_WriteDebug(fDebug_DSet, "Execute", sStrSQL)
		' The affected row count is stored on the DeleteSQL for the caller to read.
		nResult = oConnectionDB.ExecuteDirectSQL(oDbCommand)
		oDeleteSQL.SetRowsAffected(nResult)
		wf_WriteDebug(fDebug_DSet, "Results:", nResult.ToString & " record(s) deleted")

		' A transaction is always open at this point, so wf_CloseDB_Check leaves the connection
		' open and TransEnd closes it when no Bucle level is active.
		If bConnOpen = False Then wf_CloseDB_Check(oConnectionDB)

		Return True
	End Function
#End Region

#Region " Insert/Update"
	Public Function DoInsert(ByVal _EditSQL As EditSQL) As Boolean
		wf_WriteDebug(fDebug_Opera, "DoInsert()", String.Empty)
		' Reset first so a failing call never leaves an earlier call's row count on the object.
		_EditSQL.SetRowsAffected(0)
		If m_IsValid Then
			Return wf_ExecuteWriteSQL(_EditSQL, True)
		Else
			wf_DisplayError(24001, fMsgNoValid, String.Empty)
			Return False
		End If
	End Function

	Public Function DoUpdate(ByVal _EditSQL As EditSQL) As Boolean
		wf_WriteDebug(fDebug_Opera, "DoUpdate()", String.Empty)
		_EditSQL.SetRowsAffected(0)
		If m_IsValid Then
			Return wf_ExecuteWriteSQL(_EditSQL, False)
		Else
			wf_DisplayError(24001, fMsgNoValid, String.Empty)
			Return False
		End If
	End Function

	Private Function wf_ExecuteWriteSQL(ByVal oEditSQL As EditSQL, ByVal bInsert As Boolean) As Boolean
		If oEditSQL.Table.Trim.Length = 0 Then
			wf_DisplayError(24101, "El valor '%1' está en blanco.", "FromTable")
			Return False
		End If

		If oEditSQL.Fields.Count = 0 Then
			wf_DisplayError(24102, "No se han especificado valores para cambiar.", String.Empty)
			Return False
		End If

		Dim nResult As Integer
		Dim sStrSQL As String
		Dim oConnectionDB As Connection
		Dim oDbCommand As IDbCommand
		Dim bConnOpen As Boolean

		oConnectionDB = wf_GetConnectionDbFromTable(oEditSQL.Table, False)
		If oConnectionDB Is Nothing Then
			Return False
		End If

		' wf_GetStrSQL_Write chooses INSERT or UPDATE from the where text alone, so this check
		' makes that choice agree with the method called: no where for insert, a where for update.
		If bInsert Then
			If oEditSQL.Where.String.Length > 0 Then
				wf_DisplayError(24105, "Coherencia incorrecta: Se está realizando una inserción (INSERT) con valor en Where.", String.Empty)
				Return False
			End If
		Else
			If oEditSQL.Where.String.Length = 0 Then
				wf_DisplayError(24106, "No se puede realizar una edición (UPDATE) sin valor en Where.", String.Empty)
				Return False
			End If
		End If

		If m_TransOpen = False Then
			wf_DisplayError(24111, "No se ha inicializado 'TransBegin'", String.Empty)
			Return False
		End If

		sStrSQL = wf_GetStrSQL_Write(oConnectionDB, oEditSQL)
		oDbCommand = oConnectionDB.CreateNewCommand(sStrSQL)

		' Where parameters are bound only for UPDATE; field values are then bound under the f_
		' prefix used in wf_GetStrSQL_Write.
		If bInsert = False Then
			oConnectionDB.SetParametersToCommand(oDbCommand, oEditSQL.Where.Parameters)
		End If
		oConnectionDB.SetParametersToCommand(oDbCommand, oEditSQL.Fields, fArrelUserP_Update)

		bConnOpen = oConnectionDB.IsOpened
		If bConnOpen = False Then wf_OpenDB(oConnectionDB)

		wf_WriteDebug(fDebug_DSet, "Execute", sStrSQL)
		nResult = oConnectionDB.ExecuteDirectSQL(oDbCommand)
		oEditSQL.SetRowsAffected(nResult)
		wf_WriteDebug(fDebug_DSet, "Results:", nResult.ToString & " record(s) affected")

		If bConnOpen = False Then wf_CloseDB_Check(oConnectionDB)

		Return True
	End Function

#End Region

#Region " Direct Executes "
	''' <summary>
	''' Runs the given SQL unchanged on the table's write connection, with no parameters and a
	''' command timeout of 1000; the table only picks the connection.
	''' </summary>
	Public Function DoDirectExecute(ByVal _Table As String, ByVal _StrSQL As String) As Boolean
		wf_WriteDebug(fDebug_Opera, "DoDirectExecute()", String.Empty)
		If m_IsValid = False Then
			wf_DisplayError(24001, fMsgNoValid, String.Empty)
			Return False
		End If

		Dim nResult As Integer
		Dim oConnectionDB As Connection
		Dim oDbCommand As IDbCommand
		Dim bConnOpen As Boolean

		oConnectionDB = wf_GetConnectionDbFromTable(_Table, False)
		If oConnectionDB Is Nothing Then
			Return False
		End If

		If m_TransOpen = False Then
			wf_DisplayError(24111, "No se ha inicializado 'TransBegin'", String.Empty)
			Return False
		End If

		oDbCommand = oConnectionDB.CreateNewCommand(_StrSQL)
		' IDbCommand.CommandTimeout is in seconds.
		oDbCommand.CommandTimeout = 1000
		bConnOpen = oConnectionDB.IsOpened
		If bConnOpen = False Then wf_OpenDB(oConnectionDB)

		wf_WriteDebug(fDebug_DSet, "Execute", _StrSQL)
		nResult = oConnectionDB.ExecuteDirectSQL(oDbCommand)
		wf_WriteDebug(fDebug_DSet, "Results:", nResult.ToString & " record(s) affected")

		If bConnOpen = False Then wf_CloseDB_Check(oConnectionDB)

		Return True
	End Function
	''' <summary>
	''' Runs the given SQL on the table's read connection and returns the DataSet, or Nothing if the
	''' connection lookup or CreateNewDataSet gives none; no transaction is needed.
	''' </summary>
	Public Function DoDirectQuery(ByVal _Table As String, ByVal _StrSQL As String) As DataSet
		wf_WriteDebug(fDebug_Opera, "DoDirectQuery()", String.Empty)
		If m_IsValid = False Then
			wf_DisplayError(24001, fMsgNoValid, String.Empty)
			Return Nothing
		End If

		Dim nNumRows As Integer
		Dim oConnectionDB As Connection
		Dim oDbCommand As IDbCommand
		Dim bConnOpen As Boolean

		oConnectionDB = wf_GetConnectionDbFromTable(_Table, True)
		If oConnectionDB Is Nothing Then
			Return Nothing
		End If
		oDbCommand = oConnectionDB.CreateNewCommand(_StrSQL)

		bConnOpen = oConnectionDB.IsOpened
		If bConnOpen = False Then wf_OpenDB(oConnectionDB)

		Dim _DataSetResults As DataSet = Nothing
		Try
			wf_WriteDebug(fDebug_DSet, "Execute", _StrSQL)
			_DataSetResults = oConnectionDB.CreateNewDataSet(oDbCommand)
			If _DataSetResults Is Nothing Then
				nNumRows = 0
			Else
				nNumRows = _DataSetResults.Tables(0).Rows.Count
			End If
			wf_WriteDebug(fDebug_DSet, "Results:", nNumRows.ToString & " row(s)")
		Finally
			If bConnOpen = False Then wf_CloseDB_Check(oConnectionDB)
		End Try

		Return _DataSetResults
	End Function
#End Region

	Private Function wf_GetStrSQL_Count(ByVal oConnectionDB As Connection, ByVal sFromTable As String, ByVal oWhereSQL As WhereSQL) As String
		Dim sStrWhere As String
		Dim sStrSelect As String

		'Genera las condiciones
		sStrWhere = wf_GetStrSQL_Where(oConnectionDB, oWhereSQL, False)

		' E.g. table ORDERS with where "STATE=@STATE" gives "select count(*) from ORDERS where
		' STATE=@STATE".
		sStrSelect = "select count(*) from " & sFromTable
		If sStrWhere.Length > 0 Then
			sStrSelect &= " where " & sStrWhere
		End If

		Return sStrSelect
	End Function

	Private Function wf_GetStrSQL_Query(ByVal oConnectionDB As Connection, ByVal oQuerySQL As QuerySQL, ByVal bShowValuesParameters As Boolean) As String
		Dim sStrSelect, sStrOrder, sStrWhere As String

		If oQuerySQL.Select.Trim.Length = 0 Then
			wf_DisplayError(24101, "El valor '%1' está en blanco.", "Select")
			Return String.Empty
		End If

		' With RecTop above 0 the row limit is written in each engine's own form. E.g. MySQL,
		' RecTop 1, select ID, table T, order "ID DESC": "select ID from T  order by ID DESC limit
		' 0,1". Oracle wraps the ordered query so ROWNUM limits the sorted rows.
		If oQuerySQL.RecTop > 0 Then
			Select Case oConnectionDB.ConnectionType
				Case eConnectionType.Oracle
					sStrSelect = "select %select% from (select %select% from %table% %where% %order%)" & _
									" where ROWNUM<=%nrec%"
				Case eConnectionType.MySQL50, eConnectionType.MySQL351, eConnectionType.MySQL8
					sStrSelect = "select %select% from %table% %where% %order% limit 0,%nrec%"
				Case Else
					sStrSelect = "select top %nrec% %select% from %table% %where% %order%"
			End Select
			sStrSelect = sStrSelect.Replace("%nrec%", oQuerySQL.RecTop.ToString)
		Else
			sStrSelect = "select %select% from %table% %where% %order%"
		End If

		sStrSelect = sStrSelect.Replace("%select%", oQuerySQL.Select)
		sStrSelect = sStrSelect.Replace("%table%", oQuerySQL.FromTable)

		' An empty Order or where leaves its placeholder as an empty string, giving only extra
		' spaces in the SQL.
		If oQuerySQL.Order.Length > 0 Then
			sStrOrder = "order by " & oQuerySQL.Order
		Else
			sStrOrder = String.Empty
		End If
		sStrSelect = sStrSelect.Replace("%order%", sStrOrder)

		sStrWhere = wf_GetStrSQL_Where(oConnectionDB, oQuerySQL.Where, bShowValuesParameters)
		If sStrWhere.Length > 0 Then sStrWhere = "where " & sStrWhere
		sStrSelect = sStrSelect.Replace("%where%", sStrWhere)

		Return sStrSelect
	End Function

	Private Function wf_GetStrSQL_Where(ByVal oConnectionDB As Connection, ByVal oWhereSQL As WhereSQL, ByVal bShowValues As Boolean _
	) As String
		Dim sStrWhere, sStrValue, sStrParamId As String

		sStrWhere = oWhereSQL.String
		If sStrWhere.Length > 0 Then
			If oWhereSQL.Parameters.Count > 0 AndAlso (bShowValues Or oConnectionDB.UseParameters = False) Then
				For nCount As Integer = 0 To oWhereSQL.Parameters.Count - 1
					sStrParamId = CHARUSERPARAMETER & oWhereSQL.Parameters(nCount).FieldNameU
					sStrValue = oConnectionDB.Item(oWhereSQL.Parameters(nCount).Value)
					sStrWhere = pRatUcase(sStrWhere, sStrParamId, sStrValue)
				Next
			End If
		End If

		Return sStrWhere
	End Function

	Private Function pRatUcase(ByVal _Texte As String, ByVal _OldValue As String, ByVal _NewValue As String) As String
		_OldValue = _OldValue.ToUpper
		' When the new value equals the token ignoring case, the text is returned unchanged.
		If _OldValue = _NewValue.ToUpper Then Return _Texte
		Dim sTextMayus As String = _Texte.ToUpper
		Dim PosValue As Integer = sTextMayus.IndexOf(_OldValue)
		If PosValue = -1 Then Return _Texte
		Dim sCadResult As String = String.Empty
		Dim LastPos As Integer = 0
		Do
			If PosValue = -1 Then
				sCadResult &= _Texte.Substring(LastPos)
				Exit Do
			Else
				Dim nEndPos As Integer = PosValue + _OldValue.Length
				' Only the character after the match is checked; the search resumes one position
				' further on.
				If nEndPos < sTextMayus.Length AndAlso (Char.IsLetterOrDigit(sTextMayus(nEndPos)) OrElse sTextMayus(nEndPos) = "_"c) Then
					PosValue = sTextMayus.IndexOf(_OldValue, PosValue + 1)
					Continue Do
				End If
				sCadResult &= _Texte.Substring(LastPos, PosValue - LastPos) & _NewValue
				LastPos = PosValue + _OldValue.Length
				PosValue = sTextMayus.IndexOf(_OldValue, LastPos)
			End If
		Loop
		Return sCadResult
	End Function


	''' <summary>
	''' Builds INSERT when the where text is empty, otherwise UPDATE. E.g. fields NAME and AGE with
	''' parameters: "insert into T (NAME,AGE) values (" then StringCharParameters and f_NAME, a
	''' comma, the same with f_AGE, then ")".
	''' </summary>
	Private Function wf_GetStrSQL_Write(ByVal oConnectionDB As Connection, ByVal oEditSQL As EditSQL) As String
		Dim sFieldName As String
		Dim sStrSQL As String
		Dim sEditField As String
		Dim sStrInsertFields As String
		Dim sStrInsertValues As String
		Dim sStrUpdate As String

		If oEditSQL.Fields Is Nothing Then Return String.Empty
		If oEditSQL.Fields.Count = 0 Then Return String.Empty

		If oEditSQL.Where.String.Length = 0 Then
			sStrInsertFields = String.Empty
			sStrInsertValues = String.Empty
			For nCount As Integer = 0 To oEditSQL.Fields.Count - 1
				sFieldName = oEditSQL.Fields.Item(nCount).FieldNameU
				' With parameters, each value is a token matching the f_ names bound in
				' wf_ExecuteWriteSQL; without, the connection's Item text for the value is written
				' straight in.
				If oConnectionDB.UseParameters Then
					sEditField = oConnectionDB.StringCharParameters & fArrelUserP_Update & sFieldName
				Else
					sEditField = oConnectionDB.Item(oEditSQL.Fields.Item(nCount).Value)
				End If
				sStrInsertFields &= sFieldName & ","
				sStrInsertValues &= sEditField & ","
			Next
			sStrSQL = "insert into " & oEditSQL.Table
			' Every field appends a trailing comma, so the last character is cut off; Fields.Count
			' is above zero here, so the text is never empty.
			sStrSQL &= " (" & sStrInsertFields.Substring(0, sStrInsertFields.Length - 1) & ")"
			sStrSQL &= " values (" & sStrInsertValues.Substring(0, sStrInsertValues.Length - 1) & ")"
		Else
			sStrUpdate = String.Empty
			For nCount As Integer = 0 To oEditSQL.Fields.Count - 1
				sFieldName = oEditSQL.Fields.Item(nCount).FieldNameU
				If oConnectionDB.UseParameters Then
					sEditField = oConnectionDB.StringCharParameters & fArrelUserP_Update & sFieldName
				Else
					sEditField = oConnectionDB.Item(oEditSQL.Fields.Item(nCount).Value)
				End If
				sStrUpdate &= sFieldName & "=" & sEditField & ","
			Next
			sStrSQL = "update " & oEditSQL.Table
			sStrSQL &= " set " & sStrUpdate.Substring(0, sStrUpdate.Length - 1)
			' Where values are inlined only when the connection does not use parameters; otherwise
			' wf_ExecuteWriteSQL binds them.
			sStrSQL &= " where " & wf_GetStrSQL_Where(oConnectionDB, oEditSQL.Where, False)
		End If

		Return sStrSQL
	End Function

	'----------------------------------------------
	'Crea frase SQL para borrar registros
	Private Function wf_GetStrSQL_Delete(ByVal oConnectionDB As Connection, ByVal oDeleteSQL As DeleteSQL) As String
		Dim sStrWhere, sStrSQL As String

		sStrSQL = "delete"
		' MsAcces gets "delete * from"; every other type gets "delete from".
		If oConnectionDB.ConnectionType = eConnectionType.MsAcces Then
			sStrSQL &= " *"
		End If
		sStrSQL &= " from " & oDeleteSQL.Table
		sStrWhere = wf_GetStrSQL_Where(oConnectionDB, oDeleteSQL.Where, False)
		sStrSQL &= " where " & sStrWhere

		Return sStrSQL
	End Function

	''' <summary>
	''' Replaces the whole definition from an XML file: both collections are cleared first, so a
	''' file that fails to load leaves them empty. Call Validate afterwards to link tables to
	''' connections.
	''' </summary>
	Public Sub XML_Read(ByVal sFileName As String)
		Dim oXmlDoc As XmlDocument
		Dim oColXmlNodes As XmlNodeList
		Dim oNodeItem As XmlElement
		Dim oConnectBd As Connection
		Dim oTable As Table

		'-----------------------------
		'Esborra el Grup actual
		m_Connections.Clear()
		m_Tables.Clear()

		'-----------------------------
		'Obre l'XML
		oXmlDoc = New XmlDocument()
		' With no resolver, external resources referenced by the file are not fetched while
		' loading.
		oXmlDoc.XmlResolver = Nothing
		oXmlDoc.Load(sFileName)
		' Only Connection elements under Definition/Connections and Table elements under
		' Definition/Tables are read, each built by its own constructor from the element.
		oColXmlNodes = oXmlDoc.SelectNodes("Definition/Connections/Connection")
		For Each oNodeItem In oColXmlNodes
			If oNodeItem.Name = "Connection" Then
				oConnectBd = New Connection(oNodeItem)
				m_Connections.Add(oConnectBd)
			End If
		Next

		oColXmlNodes = oXmlDoc.SelectNodes("Definition/Tables/Table")
		For Each oNodeItem In oColXmlNodes
			If oNodeItem.Name = "Table" Then
				oTable = New Table(oNodeItem)
				m_Tables.Add(oTable)
			End If
		Next

	End Sub

	''' <summary>
	''' Writes the current definition as UTF-8 XML in the layout XML_Read expects: a comment with
	''' the title, then Definition holding Connections and Tables, one element per object from its
	''' ToXML.
	''' </summary>
	Public Sub XML_Write(ByVal sFileName As String, ByVal sTitolADO As String)
		Dim oXmlDoc As XmlDocument
		Dim oNodeItem As XmlElement
		Dim oNodeTmp As XmlElement
		Dim oNodeRoot As XmlElement

		'-----------------------------------------------------
		'Crea l'xml amb els objectes de dades
		oXmlDoc = New xmlDocument()
		oXmlDoc.AppendChild(oXmlDoc.CreateXmlDeclaration("1.0", "UTF-8", String.Empty))
		'<!-- Titulo de la definicion -->
		Dim oNodeComment As XmlNode = oXmlDoc.CreateComment("Arxiu de definició de bases de dades '" & sTitolADO & "'")
		oXmlDoc.AppendChild(oNodeComment)
		'<Definition>
		oNodeRoot = oXmlDoc.CreateElement("Definition")
		oXmlDoc.AppendChild(oNodeRoot)

		'	<Connections>
		oNodeTmp = oXmlDoc.CreateElement("Connections")
		oNodeRoot.AppendChild(oNodeTmp)
		For nCount As Integer = 0 To m_Connections.Count - 1
			oNodeItem = m_Connections(nCount).ToXML(oNodeTmp)
			oNodeTmp.AppendChild(oNodeItem)
		Next
		'	</Connections>

		'	<Tables>
		oNodeTmp = oXmlDoc.CreateElement("Tables")
		oNodeRoot.AppendChild(oNodeTmp)
		For nCount As Integer = 0 To m_Tables.Count - 1
			oNodeItem = m_Tables(nCount).ToXML(oNodeTmp)
			oNodeTmp.AppendChild(oNodeItem)
		Next
		'	</Tables>
		'</Definition>

		'-----------------------------
		'Escriu l'XML
		oXmlDoc.Save(sFileName)
	End Sub

End Class
