' Holds one record of the dtplace table (date, kilometres, type, nation and region codes, GNSS
' date, accuracy, latitude, longitude and the IdFile, IdXof and IdOrg ids) and reads and writes it
' through the WorksDB of a UserInfo. Instances come from the parameterless constructor, from a
' DataRow, or from FindByCompose, which matches IdORG, IdXOF, Date and Type. DoSave either inserts
' with a newly computed Id or updates the row with the current Id, and both DoDelete overloads
' remove by Id. m_Id is the shared marker: -1 means no stored row, and while it holds -1, updating
' through DoSave and deleting through the instance are refused with a message box.
Imports DigitalTacho.FileTGD.Dictionary
Imports Ixtavex.DB

Namespace Dictionary
    Friend Class DataPlace

        Private Const TABLE_DTPLACE As String = "dtplace"
        ''' <summary>
        ''' Starts at -1, meaning no stored row. wf_Find leaves -1 when its query fails, and a
        ''' failed insert sets it back to -1, so callers can test Id to tell whether a row was found
        ''' or saved.
        ''' </summary>
        Friend m_Id As Integer = -1
        Friend m_Date As DateTime = DateNull
        Friend m_Kms As Integer = 0
        ''' <summary>
        ''' The value is assigned by a cast, and it stays in place until a row is loaded or a caller
        ''' sets the field.
        ''' </summary>
        Friend m_Type As eTypeDailyWorkPeriod = CType(255, eTypeDailyWorkPeriod)
        Friend m_Nation As Byte = 0
        Friend m_Region As Byte = 0
        Friend m_DateGNSS As DateTime = DateNull
        Friend m_Accuracy As Byte = 0
        Friend m_Latitude As Integer = 0
        Friend m_Longitude As Integer = 0
        Friend m_IdFile As Integer = 0
        Friend m_IdXof As Integer = 0
        Friend m_IdOrg As Integer = 0

#Region "Properties"

        Public ReadOnly Property Id() As Integer
            Get
                Return m_Id
            End Get
        End Property
        Public ReadOnly Property [Date]() As DateTime
            Get
                Return m_Date
            End Get
        End Property
        Public ReadOnly Property Kms() As Integer
            Get
                Return m_Kms
            End Get
        End Property
        Public ReadOnly Property Type() As eTypeDailyWorkPeriod
            Get
                Return m_Type
            End Get
        End Property
        Public ReadOnly Property Nation() As Byte
            Get
                Return m_Nation
            End Get
        End Property
        Public ReadOnly Property Region() As Byte
            Get
                Return m_Region
            End Get
        End Property
        Public ReadOnly Property DateGNSS() As DateTime
            Get
                Return m_DateGNSS
            End Get
        End Property
        Public ReadOnly Property Accuracy() As Byte
            Get
                Return m_Accuracy
            End Get
        End Property
        Public ReadOnly Property Latitude() As Integer
            Get
                Return m_Latitude
            End Get
        End Property
        Public ReadOnly Property Longitude() As Integer
            Get
                Return m_Longitude
            End Get
        End Property
        Public ReadOnly Property IdFile() As Integer
            Get
                Return m_IdFile
            End Get
        End Property
        Public ReadOnly Property IdXof() As Integer
            Get
                Return m_IdXof
            End Get
        End Property
        Public ReadOnly Property IdOrg() As Integer
            Get
                Return m_IdOrg
            End Get
        End Property

#End Region

        ''' <summary>
        ''' Every field keeps its declared default, so Id is -1 and the first DoSave for such an
        ''' instance must use insert = True.
        ''' </summary>
        Public Sub New()
        End Sub
        ''' <summary>
        ''' Copies each column of the row into the matching field. wf_Find reads the same set of
        ''' columns on its own, so a new column has to be added in both places.
        ''' </summary>
        Friend Sub New(ByVal oDataRow As DataRow)
            Me.m_Id = fd.GetInt32(oDataRow, "Id")
            Me.m_Date = fd.GetDate(oDataRow, "Date")
            Me.m_Kms = fd.GetInt32(oDataRow, "Kms")
            Me.m_Type = CType(fd.GetByte(oDataRow, "Type"), eTypeDailyWorkPeriod)
            Me.m_Nation = fd.GetByte(oDataRow, "Nation")
            Me.m_Region = fd.GetByte(oDataRow, "Region")
            Me.m_DateGNSS = fd.GetDate(oDataRow, "DateGNSS")
            Me.m_Accuracy = fd.GetByte(oDataRow, "Accuracy")
            Me.m_Latitude = fd.GetInt32(oDataRow, "Latitude")
            Me.m_Longitude = fd.GetInt32(oDataRow, "Longitude")
            Me.m_IdFile = fd.GetInt32(oDataRow, "IdFile")
            Me.m_IdXof = fd.GetInt32(oDataRow, "IdXof")
            Me.m_IdOrg = fd.GetInt32(oDataRow, "IdOrg")
        End Sub


#Region "DoSave"
        ''' <summary>
        ''' With insert = True, an Id is computed and every column is written. With insert = False,
        ''' only the row whose Id matches is updated. Returns False when the insert or update fails.
        ''' </summary>
        Public Shared Function DoSave(ByVal userInfo As UserInfo, ByVal _Place As DataPlace, ByVal insert As Boolean) As Boolean
            ' An update needs a real key, because the WHERE clause built from Id -1 would not
            ' point at a stored row.
            If Not insert AndAlso _Place.Id = -1 Then
                MsgBox(String.Format(My.Resources.Messages.NoSePuedeModificarDataPlaceConFechaFormat, _Place.Date))
                Return False
            End If

            Dim oSQL As New EditSQL(userInfo.WorksDB)
            oSQL.Table = TABLE_DTPLACE
            Dim newId As Integer
            If insert Then
                ' The new key is one more than the current highest Id. For example, if the largest
                ' stored Id is 41, the new row gets 42. The key is computed before the insert
                ' runs.
                newId = userInfo.WorksDB.DoGetLastInt32(TABLE_DTPLACE, "Id") + 1
                oSQL.Add("Id", newId)
                ' IdOrg, IdXof and Type are written only on insert, so an update never changes
                ' them. Three of the four columns used by FindByCompose stay fixed after creation.
                oSQL.Add("IdOrg", _Place.IdOrg)
                oSQL.Add("IdXof", _Place.IdXof)
                oSQL.Add("Type", _Place.Type)
            End If
            oSQL.Add("IdFile", _Place.IdFile)
            oSQL.Add("Date", _Place.Date)
            oSQL.Add("Kms", _Place.Kms)
            oSQL.Add("Nation", _Place.Nation)
            oSQL.Add("Region", _Place.Region)
            oSQL.Add("DateGNSS", _Place.DateGNSS)
            oSQL.Add("Accuracy", _Place.Accuracy)
            oSQL.Add("Latitude", _Place.Latitude)
            oSQL.Add("Longitude", _Place.Longitude)

            If insert Then
                If Not oSQL.DoInsert Then
                    ' Resetting to -1 makes a later DoSave with insert = False, or the instance
                    ' DoDelete, refuse this object.
                    _Place.m_Id = -1
                    Return False
                Else
                    ' The object takes its key only after the insert succeeds.
                    _Place.m_Id = newId
                End If
            Else
                oSQL.Where = wf_GetKeyWhere(_Place.Id)
                If Not oSQL.DoUpdate Then Return False
            End If

            Return True
        End Function
        Public Enum eOperation
            [Nothing]
            Insert
            Update
            Delete
        End Enum
#End Region

        ''' <summary>
        ''' Refuses an object with no stored row, then hands the key to the shared overload. m_Id is
        ''' left as it was after the delete.
        ''' </summary>
        Friend Function DoDelete(ByVal userInfo As UserInfo) As Boolean
            If Me.Id = -1 Then
                MsgBox(My.Resources.Messages.NoSePuedeEliminarRegDataPlace)
                Return False
            End If
            Return DataPlace.DoDelete(userInfo, Me.Id)
        End Function
        ''' <summary>
        ''' Builds the Id filter as a parameter rather than putting the value into the SQL text.
        ''' </summary>
        Private Shared Function wf_GetKeyWhere(ByVal Id As Integer) As WhereSQL
            Dim oWhere As New WhereSQL
            oWhere.String = "Id=@pId"
            oWhere.AddParam("pId", Id)
            Return oWhere
        End Function
        ''' <summary>
        ''' Deletes by key with no check on the Id, and returns whatever the delete call reports.
        ''' </summary>
        Public Shared Function DoDelete(ByVal userInfo As UserInfo, ByVal _IdPlace As Integer) As Boolean
            Dim oDB As WorksDB = userInfo.WorksDB

            Dim oSQL As New DeleteSQL(oDB)
            oSQL.Table = TABLE_DTPLACE
            oSQL.Where.String = "Id=@p1"
            oSQL.Where.AddParam("p1", _IdPlace)

            If Not oSQL.DoDelete Then Return False

            Return True
        End Function

        ''' <summary>
        ''' Looks up one place by IdORG, IdXOF, Date and Type. Date must match exactly, including
        ''' its time part, for a row to be found.
        ''' </summary>
        Public Shared Function FindByCompose(ByVal userInfo As UserInfo, ByVal _IdORG As Integer, ByVal idXof As Integer, ByVal _Date As DateTime, ByVal _Type As Byte) As DataPlace
            Dim oSQL As New QuerySQL(userInfo.WorksDB)
            oSQL.Where.String = "IdORG=@pIdORG"
            oSQL.Where.String &= " and IdXOF=@pIdXOF"
            oSQL.Where.String &= " and Date=@pDate"
            oSQL.Where.String &= " and Type=@pType"

            oSQL.Where.AddParam("pIdORG", _IdORG)
            oSQL.Where.AddParam("pIdXOF", idXof)
            oSQL.Where.AddParam("pDate", _Date)
            oSQL.Where.AddParam("pType", _Type)

            Return wf_Find(userInfo, oSQL)
        End Function
        ''' <summary>
        ''' Asks for at most one row from dtplace. When the query does not succeed, the new instance
        ''' comes back unchanged with Id -1 instead of Nothing, so callers must check Id.
        ''' </summary>
        Private Shared Function wf_Find(ByVal oUserInfo As UserInfo, ByVal oQuery As QuerySQL) As DataPlace
            Dim place As New DataPlace
            Dim oDB As WorksDB = oUserInfo.WorksDB

            oQuery.Select = "*"
            oQuery.FromTable = TABLE_DTPLACE
            oQuery.RecTop = 1
            If oDB.DoQuery(oQuery) Then
                ' Only the first row is read. If several rows match the filter, which one comes
                ' first depends on the database, because no order is set.
                Dim oDataRow As DataRow = oQuery.ResultsRows(0)
                place.m_Id = fd.GetInt32(oDataRow, "Id")
                place.m_IdOrg = fd.GetInt32(oDataRow, "IdORG")
                place.m_Accuracy = fd.GetByte(oDataRow, "Accuracy")
                place.m_Date = fd.GetDate(oDataRow, "Date")
                place.m_DateGNSS = fd.GetDate(oDataRow, "DateGNSS")
                place.m_IdFile = fd.GetInt32(oDataRow, "IdFile")
                place.m_IdXof = fd.GetInt32(oDataRow, "IdXof")
                place.m_Kms = fd.GetInt32(oDataRow, "Kms")
                place.m_Latitude = fd.GetInt32(oDataRow, "Latitude")
                place.m_Longitude = fd.GetInt32(oDataRow, "Longitude")
                place.m_Nation = fd.GetByte(oDataRow, "Nation")
                place.m_Region = fd.GetByte(oDataRow, "Region")
                place.m_Type = CType(fd.GetByte(oDataRow, "Type"), eTypeDailyWorkPeriod)
            End If
            Return place
        End Function
    End Class
End Namespace
