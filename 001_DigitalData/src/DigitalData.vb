' Registers the program's tables on a database connection, runs queries and row counts whose where
' text names tables through %name% placeholders, and formats values for display. DoStartDB
' registers every table constant on one connection and returns the WorksDB only when it validates.
' DoQuery and DoCount follow the same path. pGetUsedTables first collects the placeholders from
' the where text, then WorksDB.ReplaceTableName is called once per placeholder with its table
' constant, and finally the call runs on userInfo.WorksDB. The remaining members convert flags to
' and from bytes and format dates and minutes as text.
Option Strict On
Option Explicit On

Imports Ixtavex.DB
Imports System.Data.SqlTypes
Imports System.Windows.Forms
Imports System.Data

Public Class DigitalData

    'Nombres de tablas constantes
    '----------------------------
    Friend Const TableName_XOF As String = "DTXOF"
    Friend Const TableName_VEH As String = "DTVEH"
    Friend Const TableName_FILE As String = "DTFILE"
    Friend Const TableName_FAULT As String = "DTFAULT"
    Friend Const TableName_FERRY As String = "DTFERRY"
    Friend Const TableName_FLEET As String = "DTFLOTA"
    Friend Const TableName_DSK As String = "DTDSK"
    Friend Const TableName_ACT As String = "DTACT"
    Friend Const TableName_ACTIVITYXOF As String = "DTACTIVITYXOF"
    Friend Const TableName_USU As String = "DTUSU"
    Friend Const TableName_ORG As String = "DTORG"
    Friend Const TableName_AVISOS As String = "DTAVISOS"
    Friend Const TableName_MODEL As String = "DTMODEL"
    Friend Const TableName_REVISIONS As String = "DTREVISION"
    Friend Const TableName_REVISION_TYPES As String = "DTREVTYPE"
    Friend Const TableName_REVISION_MODEL As String = "DTREVMODEL"
    Friend Const TableName_REVISION_VEHICLE As String = "DTREVVEH"
    Friend Const TableName_CONTACT As String = "DTCONTACT"
    Friend Const TableName_MODELR As String = "DTMODELR"
    Friend Const TableName_GNSS As String = "DTGNSS"
    Friend Const TableName_PLACE As String = "dtplace"
    '----------------------------

    '----------------------------
    Friend Const ConstantsKmsBad As Integer = 17000000    'Limite por defecto para considerar un KM vale o no.

    ''' <summary>
    ''' Each table-name constant of the class is registered against conn.NameId, so every table
    ''' resolves through this one connection. When Validate fails the result is Nothing instead of
    ''' the WorksDB, so callers must check for Nothing before use.
    ''' </summary>
    Public Shared Function DoStartDB(ByVal conn As Ixtavex.DB.Connection) As Ixtavex.DB.WorksDB
        Dim wkdb As New Ixtavex.DB.WorksDB

        wkdb.Connections.Add(conn)

        wkdb.Tables.Add(TableName_USU, conn.NameId)
        wkdb.Tables.Add(TableName_ORG, conn.NameId)
        '---------------------------------------------
        wkdb.Tables.Add(TableName_XOF, conn.NameId)
        wkdb.Tables.Add(TableName_VEH, conn.NameId)
        wkdb.Tables.Add(TableName_FILE, conn.NameId)
        wkdb.Tables.Add(TableName_FLEET, conn.NameId)
        wkdb.Tables.Add(TableName_FERRY, conn.NameId)
        wkdb.Tables.Add(TableName_DSK, conn.NameId)
        wkdb.Tables.Add(TableName_ACT, conn.NameId)
        wkdb.Tables.Add(TableName_ACTIVITYXOF, conn.NameId)
        '---------------------------------------------
        wkdb.Tables.Add(TableName_FAULT, conn.NameId)
        wkdb.Tables.Add(TableName_MODEL, conn.NameId)
        wkdb.Tables.Add(TableName_AVISOS, conn.NameId)

        wkdb.Tables.Add(TableName_REVISIONS, conn.NameId)
        wkdb.Tables.Add(TableName_REVISION_TYPES, conn.NameId)

        wkdb.Tables.Add(TableName_REVISION_MODEL, conn.NameId)
        wkdb.Tables.Add(TableName_REVISION_VEHICLE, conn.NameId)
        '---------------------------------------------

        wkdb.Tables.Add(TableName_CONTACT, conn.NameId)
        wkdb.Tables.Add(TableName_MODELR, conn.NameId)
        wkdb.Tables.Add(TableName_GNSS, conn.NameId)
        wkdb.Tables.Add(TableName_PLACE, conn.NameId)

        If wkdb.Validate() Then
            Return wkdb
        End If

        Return Nothing
    End Function

    'Fichero WHERE.
    '--------------
    Private Shared Function pGetUsedTables(ByVal whereSQL As Ixtavex.DB.WhereSQL) As String
        ' Returns the distinct %name% tokens of the where text as a comma-separated lowercase
        ' list. The where text is expected to hold at least one token, because the final cut needs
        ' a non-empty list.
        Dim sResult As String = String.Empty

        sResult = pGetUsedTablesX(sResult, whereSQL.String)
        ' Every token was appended with a trailing comma, so one character is dropped:
        ' "%dtxof%,%dtveh%," becomes "%dtxof%,%dtveh%".
        sResult = sResult.Substring(0, sResult.Length - 1)

        Return sResult
    End Function

    ''' <summary>
    ''' Appends each pair's text, both percent signs included, lowercased and followed by a comma,
    ''' unless that exact text is already in the list. Example: "%DTXOF%.id = %dtveh%.id and
    ''' %dtxof%.x = 1" yields "%dtxof%,%dtveh%,", because the second %dtxof% is a duplicate.
    ''' </summary>
    Private Shared Function pGetUsedTablesX(ByVal sStrTables As String, ByVal sStrInput As String) As String
        Const cCharToCheck As String = "%"
        Dim sResult As String = sStrTables
        Dim nLevel As Integer = 0

        Dim pos1, pos2, offset As Integer
        offset = 0

        ' Each pass consumes one opening and one closing %, and the next search starts after the
        ' closing one. This is why text between two tokens, such as ".id = " in the example above,
        ' is never read as a token.
        While True
            'Miramos la primera de las posiciones donde aparezca.
            pos1 = sStrInput.IndexOf(cCharToCheck, offset)
            If (pos1 = -1) Then
                Exit While
            End If

            'Miramos la segunda posición.
            pos2 = sStrInput.IndexOf(cCharToCheck, pos1 + 1)
            ' pos2 is -1 when no closing % follows, which ends the scan, so a trailing unpaired %
            ' is ignored.
            If (pos1 >= pos2) Then
                Exit While
            End If

            'Parseamos el texto que hay entre ellas.
            Dim staux1 As String
            ' A length of pos2 - pos1 + 1 keeps both percent signs; pos1 0 and pos2 6 give the
            ' seven characters of "%dtxof%".
            staux1 = sStrInput.Substring(pos1, pos2 - pos1 + 1)
            staux1 = staux1.ToLower() + ","

            If (sStrTables.IndexOf(staux1) = -1) Then
                sStrTables = sStrTables + staux1
            End If

            'Saltamos hasta la siguiente posición..
            offset = pos2 + 1
        End While

        Return sStrTables
    End Function

    ''' <summary>
    ''' Returns the executed query, or Nothing in four cases: qry is Nothing, WorksDB.DoQuery
    ''' reports failure, it throws, or it yields no rows. Callers therefore cannot tell an empty
    ''' result from an error.
    ''' </summary>
    Friend Shared Function DoQuery(ByVal userInfo As UserInfo, ByVal qry As Ixtavex.DB.QuerySQL) As QuerySQL

        If (qry Is Nothing) Then
            Return Nothing
        End If

        Dim qryAux As QuerySQL = qry
        ' FromTable is set before any replacement runs, so at this point it holds the placeholder
        ' form, e.g. "%dtxof%,%dtveh%".
        qryAux.FromTable = pGetUsedTables(qry.Where)

        'Remplazos oportunos de tablas.
        '------------------------------------------------
        qryAux = WorksDB.ReplaceTableName(qryAux, "%dtxof%", TableName_XOF)
        qryAux = WorksDB.ReplaceTableName(qryAux, "%dtveh%", TableName_VEH)
        qryAux = WorksDB.ReplaceTableName(qryAux, "%dtfile%", TableName_FILE)
        qryAux = WorksDB.ReplaceTableName(qryAux, "%dtdsk%", TableName_DSK)
        qryAux = WorksDB.ReplaceTableName(qryAux, "%dtflota%", TableName_FLEET)

        qryAux = WorksDB.ReplaceTableName(qryAux, "%dtferry%", TableName_FERRY)
        qryAux = WorksDB.ReplaceTableName(qryAux, "%dtusu%", TableName_USU)
        qryAux = WorksDB.ReplaceTableName(qryAux, "%dtorg%", TableName_ORG)
        qryAux = WorksDB.ReplaceTableName(qryAux, "%dtact%", TableName_ACT)

        qryAux = WorksDB.ReplaceTableName(qryAux, "%dtfault%", TableName_FAULT)
        qryAux = WorksDB.ReplaceTableName(qryAux, "%dtmodel%", TableName_MODEL)

        qryAux = WorksDB.ReplaceTableName(qryAux, "%dtrevision%", TableName_REVISIONS)

        qryAux = WorksDB.ReplaceTableName(qryAux, "%dtgnss%", TableName_GNSS)
        qryAux = WorksDB.ReplaceTableName(qryAux, "%dtplace%", TableName_PLACE)

        Try
            ' An exception from the query is caught and reported the same way as a failed query,
            ' as Nothing.
            If (Not userInfo.WorksDB.DoQuery(qryAux)) Then
                Return Nothing
            End If
        Catch ex As Exception
            Return Nothing
        End Try

        If (qryAux.ResultsRows.Count = 0) Then
            Return Nothing
        End If

        Return qryAux
    End Function

    ''' <summary>
    ''' Returns 0 for a Nothing where; otherwise returns the count that WorksDB.DoCount gives for
    ''' the listed tables and the rewritten where.
    ''' </summary>
    Friend Shared Function DoCount(ByVal userInfo As UserInfo, ByVal where As Ixtavex.DB.WhereSQL) As Integer
        If (where Is Nothing) Then
            Return 0
        End If

        ' The %name% placeholders of the table list are the tables' own names (see DoStartDB).
        Dim sTables As String = pGetUsedTables(where).Replace("%", String.Empty)

        'Remplazos oportunos de tablas.
        '------------------------------------------------
        where = WorksDB.ReplaceTableName(where, "%dtxof%", TableName_XOF)
        where = WorksDB.ReplaceTableName(where, "%dtveh%", TableName_VEH)
        where = WorksDB.ReplaceTableName(where, "%dtfile%", TableName_FILE)
        where = WorksDB.ReplaceTableName(where, "%dtferry%", TableName_FERRY)
        where = WorksDB.ReplaceTableName(where, "%dtdsk%", TableName_DSK)
        where = WorksDB.ReplaceTableName(where, "%dtflota%", TableName_FLEET)
        where = WorksDB.ReplaceTableName(where, "%dtusu%", TableName_USU)
        where = WorksDB.ReplaceTableName(where, "%dtorg%", TableName_ORG)
        where = WorksDB.ReplaceTableName(where, "%dtact%", TableName_ACT)
        where = WorksDB.ReplaceTableName(where, "%dtfault%", TableName_FAULT)
        where = WorksDB.ReplaceTableName(where, "%dtmodel%", TableName_MODEL)

        where = WorksDB.ReplaceTableName(where, "%dtrevision%", TableName_REVISIONS)

        where = WorksDB.ReplaceTableName(where, "%dtgnss%", TableName_GNSS)
        where = WorksDB.ReplaceTableName(where, "%dtplace%", TableName_PLACE)

        ' sTables was built from the where text as received, before the rewrites above, for
        ' example "dtxof,dtveh". It is passed as the table list alongside the rewritten where.
        Return userInfo.WorksDB.DoCount(sTables, where)
    End Function

    ''' <summary>
    ''' Reads the clock of the machine running this code through Date.Now; no database is asked.
    ''' </summary>
    Friend Shared Function DB_GetServerDate() As Date
        Return Date.Now
    End Function

    Friend Shared Function DB_GetInterval(ByVal fieldName As String, ByVal param1 As String, ByVal param2 As String) As String
        Return String.Format("({0} between @{1} and @{2})", fieldName, param1, param2)
    End Function

    'EndSeconds de la base de datos es negativo si hay simulación.
    Friend Shared Sub ConvertSimulateEndDate(ByVal nEndSecondsDB As Integer, ByRef pEndSeconds As Integer, ByRef pSimulateEndDate As Boolean)
        ' The sign carries the simulation flag and the magnitude carries the seconds. -3600 gives
        ' 3600 and True, while 0 or 3600 give the same value and False.
        If (nEndSecondsDB < 0) Then
            pEndSeconds = -nEndSecondsDB
            pSimulateEndDate = True
        Else
            pEndSeconds = nEndSecondsDB
            pSimulateEndDate = False
        End If
    End Sub

    ''' <summary>
    ''' Shows a modal Yes/No question box and returns True only when the user picks Yes; any other
    ''' answer gives False.
    ''' </summary>
    Friend Shared Function MsgBoxPreguntaYN(ByVal sMessage As String) As Boolean    '20080828
        Return (vbYes = MsgBox(sMessage, MsgBoxStyle.YesNo Or MsgBoxStyle.Question))
    End Function

    'A mano...
    Friend Shared Function ConvertBooleanToYN(ByVal bValue As Boolean) As Byte
        ' Encodes True as 1 and False as 0, which ConvertBooleanFromYN decodes back.
        If (bValue) Then
            Return CType(1, System.Byte)
        End If
        Return CType(0, System.Byte)
    End Function

    Friend Shared Function ConvertBooleanFromYN(ByVal value As Byte) As Boolean
        ' Only 1 decodes to True; 0 and any other byte, such as 2, give False.
        Return (value = 1)
    End Function

    '----------------------------------------
    Friend Shared Function GetVisualHourMinutes(ByVal minutes As Integer) As String
        Dim hours As Integer
        Dim sResult As String

        ' Integer division gives the whole hours, and the remainder gives the minutes. So 135
        ' gives "2:15" and 6000 gives "100:00", since hours do not wrap at 24. The "##0" format
        ' still prints a 0, so 5 gives "0:05".
        hours = minutes \ 60
        sResult = String.Format("{0:##0}:{1:00}", hours, (minutes - (60 * hours)))

        Return sResult
    End Function

    Friend Shared Function GetVisualDateOptionalY2(ByVal oDate As Date) As String
        ' Dates for which Constants.IsObsoleteDate is true show as an empty string.
        If Constants.IsObsoleteDate(oDate) Then
            Return String.Empty
        End If

        ' Only an exact midnight shows as a date alone. Any other time, even 00:00:30, takes the
        ' HH:mm form, which drops the seconds and so reads 00:00.
        If ((oDate.Hour = 0) AndAlso (oDate.Minute = 0) AndAlso (oDate.Second = 0)) Then
            Return GetVisualDateY2(oDate)
        End If

        Return GetVisualDateHHMM(oDate)
    End Function

    Friend Shared Function GetVisualDateOptionalY4(ByVal oDate As Date) As String
        If Constants.IsObsoleteDate(oDate) Then
            Return String.Empty
        End If

        If ((oDate.Hour = 0) AndAlso (oDate.Minute = 0) AndAlso (oDate.Second = 0)) Then
            Return GetVisualDateY4(oDate)
        End If

        ' The time form always uses a two-digit year, so this variant shows four digits only for
        ' midnight values.
        Return GetVisualDateHHMM(oDate)
    End Function

    Friend Shared Function GetVisualDateY2(ByVal oDate As Date) As String
        ' In these custom formats "/" and ":" are replaced by the current culture's date and time
        ' separators, so the output may not use slashes and colons on every culture.
        Return String.Format("{0:dd/MM/yy}", oDate)
    End Function

    Friend Shared Function GetVisualDateY4(ByVal oDate As Date) As String
        Return String.Format("{0:dd/MM/yyyy}", oDate)
    End Function

    Friend Shared Function GetVisualDateHHMM(ByVal oDate As Date) As String
        Return String.Format("{0:dd/MM/yy HH:mm}", oDate)
    End Function
End Class
