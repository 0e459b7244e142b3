' Loads and saves rows of the DTFLOTA table, each holding a name and FTP connection settings for
' an organisation. Lookups by Id, code or name build a filter and share wf_Find, which reads the
' first matching row and clears the change flag. Setters raise m_Changed, and DoSave writes only
' when it is set, either inserting with a new key or updating by Id. DoDelete removes a row by Id.
Imports Ixtavex.DB
Imports Ixtavex.Common

Namespace Dictionary
	Public Class DataFlota
		Private Const fTable As String = "DTFLOTA"

		Private m_Id As Integer = -1
		Private m_IdORG As Integer = -1
		Private m_Name As String = String.Empty
		''' <summary>
		''' Change flag read by DoSave. The IdORG and Name setters set it only on a real change,
		''' while the FTP setters set it on every assignment, even of the same value. Nothing resets
		''' it after a save, so saving again writes the row again.
		''' </summary>
		Private m_Changed As Boolean = False
		Private m_ServerFTP As String = String.Empty
		Private m_UserFTP As String = String.Empty
		Private m_PasswordFTP As String = String.Empty
		Private m_ActiveFTP As Boolean = False

		Public ReadOnly Property Id() As Integer
			Get
				Return Me.m_Id
			End Get
		End Property
		Public Property IdORG() As Integer
			Get
				Return Me.m_IdORG
			End Get
			Set(Value As Integer)
				If Me.m_IdORG <> Value Then
					Me.m_IdORG = Value
					Me.m_Changed = True
				End If
			End Set
		End Property
		Public Property Name() As String
			Get
				Return Me.m_Name
			End Get
			Set(Value As String)
				If Me.m_Name <> Value Then
					Me.m_Name = Value
					Me.m_Changed = True
				End If
			End Set
		End Property
		Public Property ServerFTP() As String
			Get
				Return Me.m_ServerFTP
			End Get
			Set(Value As String)
				Me.m_ServerFTP = Value
				Me.m_Changed = True
			End Set
		End Property
		Public Property PasswordFTP() As String
			Get
				Return Me.m_PasswordFTP
			End Get
			Set(Value As String)
				Me.m_PasswordFTP = Value
				Me.m_Changed = True
			End Set
		End Property
		Public Property UserFTP() As String
			Get
				Return Me.m_UserFTP
			End Get
			Set(Value As String)
				Me.m_UserFTP = Value
				Me.m_Changed = True
			End Set
		End Property
		Public Property ActiveFTP() As Boolean
			Get
				Return Me.m_ActiveFTP
			End Get
			Set(Value As Boolean)
				Me.m_ActiveFTP = Value
				Me.m_Changed = True
			End Set
		End Property
		Public ReadOnly Property IsChanged() As Boolean
			Get
				Return Me.m_Changed
			End Get
		End Property

		''' <summary>
		''' Lookup by key only, with no organisation filter; no match gives an instance with Id -1.
		''' </summary>
		Public Shared Function Find(ByVal userInfo As UserInfo, ByVal id As Integer) As DataFlota
			Dim v_Query As New Ixtavex.DB.QuerySQL(userInfo.WorksDB)
			v_Query.Where = wf_GetKeyWhere(id)
			Return DataFlota.wf_Find(userInfo, v_Query)
		End Function

		Private Shared Function wf_GetKeyWhere(ByVal nId As Integer) As Ixtavex.DB.WhereSQL
			Dim v_where As New Ixtavex.DB.WhereSQL

			v_where.String = "Id=@pId"
			v_where.AddParam("pId", nId)
			Return v_where
		End Function

		''' <summary>
		''' Returns -1 both when no row matches and when the query throws, so callers cannot tell
		''' the two cases apart.
		''' </summary>
		Public Shared Function GetIdByCode( _
		ByVal userInfo As UserInfo, ByVal idORG As Integer, ByVal code As String) As Integer
			Try
				Dim v_Query As New Ixtavex.DB.QuerySQL(userInfo.WorksDB)
				v_Query.Where = getWhereCode(idORG, code)
				Return DataFlota.wf_Find(userInfo, v_Query).Id
			Catch ex As Exception
				Return -1
			End Try
		End Function

		Public Shared Function GetIdByName( _
		ByVal userInfo As UserInfo, ByVal idORG As Integer, ByVal name As String) As Integer
			Try
				Dim v_Query As New Ixtavex.DB.QuerySQL(userInfo.WorksDB)
				v_Query.Where = getWhereName(idORG, name)
				Return DataFlota.wf_Find(userInfo, v_Query).Id
			Catch ex As Exception
				Return -1
			End Try
		End Function

		Private Shared Function getWhereCode(ByVal idORG As Integer, ByVal code As String) As Ixtavex.DB.WhereSQL
			Dim returnValue As New Ixtavex.DB.WhereSQL
			returnValue.String = "IdORG=@pIdORG"
			returnValue.String &= " and Code=@pCode"
			returnValue.AddParam("pIdORG", idORG)
			returnValue.AddParam("pCode", code)
			Return returnValue
		End Function

		Private Shared Function getWhereName(ByVal idORG As Integer, ByVal name As String) As Ixtavex.DB.WhereSQL
			Dim returnValue As New Ixtavex.DB.WhereSQL
			returnValue.String = "IdORG=@pIdORG"
			returnValue.String &= " and Name=@pName"
			returnValue.AddParam("pIdORG", idORG)
			returnValue.AddParam("pName", name)
			Return returnValue
		End Function

		''' <summary>
		''' Fills the instance from the first row only when DoQuery returns True, then clears
		''' m_Changed so a freshly loaded record is not rewritten by DoSave.
		''' </summary>
		Private Shared Function wf_Find(ByVal oUserInfo As UserInfo, ByVal oQuery As Ixtavex.DB.QuerySQL) As DataFlota
			Dim oRet As New DataFlota

			oQuery.Select = "*"
			oQuery.FromTable = DataFlota.fTable
			oQuery.RecTop = 1
			If oUserInfo.WorksDB.DoQuery(oQuery) Then
				With oQuery.ResultsRows(0)
					oRet.m_Id = fd.GetInt32(oQuery.ResultsRows(0), "Id")
					oRet.m_IdORG = fd.GetInt32(oQuery.ResultsRows(0), "IdORG")
					oRet.m_Name = fd.GetString(oQuery.ResultsRows(0), "Name")
					oRet.m_ServerFTP = fd.GetString(oQuery.ResultsRows(0), "ServerFTP")
					oRet.m_UserFTP = fd.GetString(oQuery.ResultsRows(0), "UserFTP")
					oRet.m_PasswordFTP = fd.GetString(oQuery.ResultsRows(0), "PasswordFTP")
					oRet.m_ActiveFTP = fd.GetBoolean(oQuery.ResultsRows(0), "ActiveFTPYN")
					oRet.m_Changed = False
				End With
			End If

			Return oRet
		End Function

		''' <summary>
		''' Returns True without writing when nothing has changed, which also holds for a new
		''' instance whose properties were never set, even with _Insert. The insert branch returns
		''' right after DoInsert; the update branch needs a stored Id.
		''' </summary>
		Public Shared Function DoSave( _
		ByVal userInfo As UserInfo, ByVal _Record As DataFlota, ByVal _Insert As Boolean) As Boolean
			If Not _Record.m_Changed Then Return True

			Dim newId As Integer
			Dim oSQL As New Ixtavex.DB.EditSQL(userInfo.WorksDB)

			oSQL.Table = DataFlota.fTable
			If _Insert Then
				' The new key is the value from DoGetLastInt32 plus one, so 12 gives 13; m_Id
				' keeps it only if the insert succeeds.
				newId = userInfo.WorksDB.DoGetLastInt32(DataFlota.fTable, "Id") + 1
				oSQL.Add("Id", newId)
			End If
			oSQL.Add("IdORG", _Record.m_IdORG)
			' Code is written as an empty string on both insert and update.
			oSQL.Add("Code", String.Empty)
			oSQL.Add("Name", _Record.m_Name)
			oSQL.Add("ServerFTP", _Record.m_ServerFTP)
			oSQL.Add("UserFTP", _Record.m_UserFTP)
			oSQL.Add("PasswordFTP", _Record.m_PasswordFTP)
			oSQL.Add("ActiveFTPYN", _Record.m_ActiveFTP)

			If _Insert Then
				If Not oSQL.DoInsert Then
					_Record.m_Id = -1
					Return False
				Else
					_Record.m_Id = newId
				End If
				Return True
			End If

			If _Record.Id = -1 Then Return False

			oSQL.Where = wf_GetKeyWhere(_Record.Id)
			Return oSQL.DoUpdate
		End Function

		''' <summary>
		''' A -1 Id returns False without a query; otherwise the result of the key-filtered delete
		''' is returned.
		''' </summary>
		Public Shared Function DoDelete(ByVal userInfo As UserInfo, ByVal _Id As Integer) As Boolean
			If _Id = -1 Then Return False
			Dim oSQL As New Ixtavex.DB.DeleteSQL(userInfo.WorksDB)

			oSQL.Table = DataFlota.fTable
			oSQL.Where = wf_GetKeyWhere(_Id)

			Return oSQL.DoDelete()
		End Function

	End Class
End Namespace
