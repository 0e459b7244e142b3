' Upgrades the schema of the database behind a UserInfo's WorksDB one numbered version at a time,
' and reports progress through two events. A caller reads the stored number with
' CurrentDatabaseVersion, puts it and the target into InitialVersion and FinalVersion, and calls
' ChangeDatabaseVersion. That method opens a transaction per version, lets MigrateToVersion run
' the matching MigrateToVersion_N step, and ends the transaction with that step's result. Most
' steps send DDL and UPDATE text through DoDirectExecute or EditSQL, usually dropping a column or
' table first and recreating it, so a repeated step rebuilds the object with default values. The
' pAdd helpers and ChangeFieldType hold that drop-add-fill pattern, and RaiseEventStep turns step
' counts into percentages. TestDatabaseRights is a separate probe that runs table DDL on a scratch
' table inside its own transaction.
Option Strict On

Imports System.Data
Imports DigitalTacho
Imports Ixtavex.DB
Imports Ixtavex.Common
Imports DigitalData.Dictionary

''' <summary>
''' Has no connection of its own: every query, statement and transaction goes through
''' m_userInfo.WorksDB, so the UserInfo given to a constructor must carry a usable WorksDB before
''' any public method runs.
''' </summary>
Public Class Migration

    ''' <summary>
    ''' Raised synchronously from RaiseEventStep with a whole percentage; within one version it
    ''' starts at 0 and reaches 100 once that version's step has succeeded.
    ''' </summary>
    Public Event UpdateProgressChanged(ByVal PercentDone As Integer)
    ''' <summary>
    ''' Raised once at the end of each ChangeDatabaseVersion call, carrying the same value that call
    ''' returns; TestDatabaseRights and CurrentDatabaseVersion do not raise it.
    ''' </summary>
    Public Event UpdateProgressCompleted(ByVal updateSuccessful As Boolean)

    ''' <summary>
    ''' Denominator for every progress report in the class. The sub-steps report at most 7 of these
    ''' 20 units, so a version's bar reaches at most 35 percent before MigrateToVersion reports 20
    ''' of 20, which is 100.
    ''' </summary>
    Private Const TOTAL_STEPS As Int32 = 20

#Region " Class attributes "

    ''' <summary>
    ''' Source of WorksDB, the connection wrapper behind every query, transaction and statement in
    ''' the class.
    ''' </summary>
    Private m_userInfo As UserInfo
    ''' <summary>
    ''' Version the database is at before migration; ChangeDatabaseVersion begins at the next
    ''' number, so this version itself is never run.
    ''' </summary>
    Private m_initialVersion As Int32
    ''' <summary>
    ''' Inclusive last version to apply. MigrateToVersion has steps for 2 through 23, so a higher
    ''' value makes the run fail when it reaches 24.
    ''' </summary>
    Private m_finalVersion As Int32

#End Region

#Region " Public properties "

    Public Property UserInfo() As UserInfo
        Get
            Return m_userInfo
        End Get
        Set(ByVal Value As UserInfo)
            m_userInfo = Value
        End Set
    End Property

    ''' <summary>
    ''' Must be set, here or through the three-argument constructor, before ChangeDatabaseVersion;
    ''' left at 0 the loop starts at version 1, which MigrateToVersion rejects, so the run returns
    ''' False at once.
    ''' </summary>
    Public Property InitialVersion() As Int32
        Get
            Return m_initialVersion
        End Get
        Set(ByVal Value As Int32)
            m_initialVersion = Value
        End Set
    End Property

    Public Property FinalVersion() As Int32
        Get
            Return m_finalVersion
        End Get
        Set(ByVal Value As Int32)
            m_finalVersion = Value
        End Set
    End Property

#End Region

#Region " Public methods "

    ' ******************************
    ' Constructor with initial and final versions
    ' ******************************
    Public Sub New(ByVal userInfo As UserInfo, _
                   ByVal initialVersion As Int32, _
                   ByVal finalVersion As Int32)

        ' Delegates the UserInfo assignment to the single-argument constructor; VB requires this
        ' chained call to be the first statement.
        Me.New(userInfo)
        m_initialVersion = initialVersion
        m_finalVersion = finalVersion

    End Sub

    ' ******************************
    ' Constuctor for set the worksdb
    ' ******************************
    Public Sub New(ByVal userInfo As UserInfo)

        ' With this constructor both version fields stay 0 until the properties are set.
        m_userInfo = userInfo

    End Sub

    ''' <summary>
    ''' Checks that the connection may create, alter and drop tables by running that sequence on a
    ''' scratch table named Test inside one transaction. Success ends the transaction with True; any
    ''' exception ends it with False and is rethrown, so the caller sees the database's own error.
    ''' </summary>
    Public Sub TestDatabaseRights()
        Try
            Dim strExec As String
            Dim esql As New EditSQL(m_userInfo.WorksDB)

            m_userInfo.WorksDB.TransBegin()

            'Drop table (if exists) 
            Try
                ' A table named Test that already exists is dropped first, losing its rows, so the
                ' CREATE cannot collide; the error raised when no such table exists is swallowed.
                strExec = "DROP TABLE Test"
                m_userInfo.WorksDB.DoDirectExecute("DTFILE", strExec)
            Catch ex As Exception
                ' ignore
            End Try

            'Create table 
            strExec = "CREATE TABLE Test(First_Name nvarchar(50), Last_Name nvarchar(50), CustomerNumber int)"
            ' The probe uses nvarchar, int and, in the next statement, datetime columns, the same
            ' types the migration steps add.
            m_userInfo.WorksDB.DoDirectExecute("DTFILE", strExec)

            'Add a column 
            strExec = "ALTER TABLE Test ADD deliveryDate datetime"
            ' Adding and then dropping a column exercises both ALTER TABLE forms that the
            ' migration steps depend on.
            m_userInfo.WorksDB.DoDirectExecute("DTFILE", strExec)

            'Drop column 
            strExec = "ALTER TABLE Test DROP COLUMN Last_Name"
            m_userInfo.WorksDB.DoDirectExecute("DTFILE", strExec)

            'Drop table (remove) 
            strExec = "DROP TABLE Test"
            m_userInfo.WorksDB.DoDirectExecute("DTFILE", strExec)

            m_userInfo.WorksDB.TransEnd(True)
        Catch ex As Exception
            m_userInfo.WorksDB.TransEnd(False)
            ' Throw with no argument rethrows the caught exception with its original stack trace.
            Throw

        End Try

    End Sub

    ''' <summary>
    ''' Returns the stored schema version, or 1 for a database that has no readable DatabaseVersion
    ''' value.
    ''' </summary>
    Public Function CurrentDatabaseVersion() As Int32

        Dim qsql As New QuerySQL(m_userInfo.WorksDB)

        ' Both queries read the DTORG row with Id 1; the first selects only Id, so an error there
        ' is blamed on the connection rather than on a missing column.
        qsql.Where.String = "Id=@pId"
        qsql.Where.AddParam("pId", 1)
        qsql.Select = "Id"
        qsql.FromTable = "DTORG"
        qsql.RecTop = 1

        Try
            m_userInfo.WorksDB.DoQuery(qsql)
        Catch ex As Exception
            ' The original exception is replaced by one with the fixed message
            ' InvalidDatabaseConnection, so its type and text are not passed on.
            Throw New Exception("InvalidDatabaseConnection")
        End Try

        ' Look for version
        Try
            qsql.Select = "DatabaseVersion"
            m_userInfo.WorksDB.DoQuery(qsql)
            ' If the query or this row lookup throws, for a missing DatabaseVersion column or a
            ' missing row, the catch returns 1; ChangeDatabaseVersion then starts at version 2,
            ' the step that creates the column.
            Dim rwOrg As DataRow = qsql.ResultsRows(0)
            Return fd.GetInt32(rwOrg, "DatabaseVersion")
        Catch ex As Exception
            ' Version field doesn't exists, initial version is 1
            Return 1
        End Try

    End Function

    ''' <summary>
    ''' Applies each version from InitialVersion + 1 to FinalVersion in order, one transaction per
    ''' version, and stops at the first failure. Example: InitialVersion 4 and FinalVersion 7 run 5,
    ''' 6 and 7; if 6 fails, its transaction ends with False, 7 is skipped and False is returned.
    ''' When FinalVersion is not above InitialVersion the loop body never runs and True is reported
    ''' and returned.
    ''' </summary>
    Public Function ChangeDatabaseVersion() As Boolean

        ' Starts True so an empty range counts as success.
        Dim blnOK As Boolean = True

        ' Loops from initial version to final version
        For i As Int32 = Me.InitialVersion + 1 To Me.FinalVersion
            ' An error starting or ending the transaction fails the run, as a failed
            ' MigrateToVersion does.
            Try
                m_userInfo.WorksDB.TransBegin()
            Catch ex As Exception
                blnOK = False
                ' Leaving here, before MigrateToVersion, means TransEnd is not called for a
                ' transaction that never began.
                Exit For
            End Try

            ' The step's result decides how its transaction ends; the DatabaseVersion write done
            ' inside MigrateToVersion belongs to the same transaction as the step's changes.
            blnOK = MigrateToVersion(i)

            Try
                ' Passed True after a successful step and False after a failed one, the same way
                ' TestDatabaseRights ends its transaction.
                m_userInfo.WorksDB.TransEnd(blnOK)
            Catch ex As Exception
                ' A failure while ending the transaction turns even a successful step into a
                ' failed run, and the loop stops below.
                blnOK = False
            End Try

            If Not blnOK Then
                Exit For
            End If
        Next

        ' Reached after the loop ends normally or through either Exit For, so each call that
        ' returns raises exactly one completion event.
        RaiseEvent UpdateProgressCompleted(blnOK)

        Return blnOK

    End Function

#End Region

#Region " Private methods "

    ' ******************************
    ' update the database to the next version
    ' ******************************
    Private Function MigrateToVersion(ByVal currentVersion As Int32) As Boolean

        ' Runs the single step that brings the database to currentVersion and, only if it
        ' succeeds, records currentVersion in DTORG.DatabaseVersion. Any exception, from a step or
        ' from the version write, becomes False, so ChangeDatabaseVersion sees failure only as a
        ' return value.
        Try
            ' Resets the listener's bar to 0 at the start of each version.
            RaiseEventStep(0, TOTAL_STEPS)

            ' The step for version N expects the schema left by N-1; later steps use columns and
            ' tables made earlier, for example MigrateToVersion_22 indexes HasPlaces, which
            ' MigrateToVersion_21 adds.
            Select Case currentVersion

                Case 2
                    ' Version 1.1
                    If Not MigrateToVersion_2() Then Return False

                Case 3
                    ' Version 1.2
                    If Not MigrateToVersion_3() Then Return False

                Case 4
                    ' Version 1.3
                    If Not MigrateToVersion_4() Then Return False

                Case 5
                    ' Version 1.3c 1.3d
                    If Not MigrateToVersion_5() Then Return False

                Case 6
                    ' Version 1.3e
                    If Not MigrateToVersion_6() Then Return False

                Case 7
                    ' Version 1.3e intermig 08
                    If Not MigrateToVersion_7() Then Return False

                Case 8
                    ' Version 1.3e intermig 13
                    If Not MigrateToVersion_8() Then Return False

                Case 9
                    ' Version 1.3e intermig 20
                    If Not MigrateToVersion_9() Then Return False

                Case 10
                    ' Version 1.3e intermig 22
                    If Not MigrateToVersion_10() Then Return False

                Case 11
                    ' Version 1.3e intermig 23
                    If Not MigrateToVersion_11() Then Return False

                Case 12
                    ' Version 1.3e intermig 24
                    If Not MigrateToVersion_12() Then Return False

                Case 13
                    ' Version 1.3e intermig 25
                    If Not MigrateToVersion_13() Then Return False

                Case 14
                    ' Version 1.5
                    If Not MigrateToVersion_14() Then Return False

                Case 15
                    ' Version 1.5
                    If Not MigrateToVersion_15() Then Return False

                Case 16
                    ' Version 1.5
                    If Not MigrateToVersion_16() Then Return False

                Case 17
                    ' Version 1.5.10.x
                    If Not MigrateToVersion_17() Then Return False

                Case 18
                    ' Version 1.5.13.2
                    If Not MigrateToVersion_18() Then Return False

                Case 19
                    ' Version 1.6.0.x
                    If Not MigrateToVersion_19() Then Return False

                Case 20
                    ' Version 1.6.1.x
                    If Not MigrateToVersion_20() Then Return False

                Case 21
                    ' Version 1.6.1.18
                    If Not MigrateToVersion_21() Then Return False

                Case 22
                    ' Version 1.6.3.x
                    If Not MigrateToVersion_22() Then Return False

                Case 23
                    ' Version 1.6.3.25
                    If Not MigrateToVersion_23() Then Return False

                Case Else
                    ' Versions below 2 or above 23 have no step; returning here also skips the
                    ' version write.
                    Return False

            End Select

            ' update database version
            RaiseEventStep(TOTAL_STEPS, TOTAL_STEPS)
            ' Runs only after the step and the 100 percent report. The UPDATE has no WHERE, so
            ' every DTORG row gets the number, and CurrentDatabaseVersion reads it back from the
            ' row with Id 1.
            Dim strExec As String = "UPDATE DTORG SET DatabaseVersion = " & currentVersion
            m_userInfo.WorksDB.DoDirectExecute("DTORG", strExec)

            Return True

        Catch ex As Exception
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Recreates CardSlotNumber and DrivingMode on DTACT as byte columns filled with 0, then
    ''' recreates DTORG.DatabaseVersion, the column that CurrentDatabaseVersion reads and
    ''' MigrateToVersion writes. Drops tolerate absent columns, while each ADD and UPDATE must
    ''' return True. Any exception is shown in a message box and gives False.
    ''' </summary>
    Private Function MigrateToVersion_2() As Boolean

        Try
            Dim strExec As String

            ' Elimina el camp CardSlotNumber de les activitats
            Try
                strExec = "ALTER TABLE DTACT DROP COLUMN CardSlotNumber"
                ' The DROP's Boolean result is not checked and its exception is swallowed, so a
                ' table without the column passes this point.
                m_userInfo.WorksDB.DoDirectExecute("DTACT", strExec)
            Catch ex As Exception
                ' No existia
            End Try
            ' Progress in this step rises one unit per statement, from 1 of 20 (5 percent) to 7 of
            ' 20 (35 percent).
            RaiseEventStep(1, TOTAL_STEPS)

            ' Elimina el camp DrivingMode de les activitats
            Try
                strExec = "ALTER TABLE DTACT DROP COLUMN DrivingMode"
                m_userInfo.WorksDB.DoDirectExecute("DTACT", strExec)
            Catch ex As Exception
                ' No existia
            End Try
            RaiseEventStep(2, TOTAL_STEPS)

            ' Both columns hold 255 (undefined). On MySQL-type servers tinyint is signed (up to 127).
            Dim byteType As String = If(m_userInfo.WorksDB.Connections(0).ConnectionType = eConnectionType.MySQL50 OrElse m_userInfo.WorksDB.Connections(0).ConnectionType = eConnectionType.MySQL8 OrElse m_userInfo.WorksDB.Connections(0).ConnectionType = eConnectionType.MySQL351, "tinyint unsigned", "tinyint")
            strExec = "ALTER TABLE DTACT ADD CardSlotNumber " & byteType
            If Not m_userInfo.WorksDB.DoDirectExecute("DTACT", strExec) Then Return False
            RaiseEventStep(3, TOTAL_STEPS)

            strExec = "ALTER TABLE DTACT ADD DrivingMode " & byteType
            If Not m_userInfo.WorksDB.DoDirectExecute("DTACT", strExec) Then Return False
            RaiseEventStep(4, TOTAL_STEPS)

            ' CByte(0) concatenates as the text 0, so this UPDATE and the next one set every row
            ' of both columns to 0.
            strExec = "UPDATE DTACT SET CardSlotNumber = " & CByte(0)
            If Not m_userInfo.WorksDB.DoDirectExecute("DTACT", strExec) Then Return False
            RaiseEventStep(5, TOTAL_STEPS)

            strExec = "UPDATE DTACT SET DrivingMode = " & 0
            If Not m_userInfo.WorksDB.DoDirectExecute("DTACT", strExec) Then Return False
            RaiseEventStep(6, TOTAL_STEPS)

            ' * Insert new field into DTORG to mark database version (for future migration features)
            ' Drop (if exists) column 
            Try
                ' Dropping first lets a repeated run recreate DatabaseVersion; the new column
                ' stays empty until MigrateToVersion writes 2 into it after this step returns
                ' True.
                strExec = "ALTER TABLE DTORG DROP COLUMN DatabaseVersion"
                m_userInfo.WorksDB.DoDirectExecute("DTORG", strExec)
            Catch ex As Exception
                ' No existia
            End Try

            ' Create 
            strExec = "ALTER TABLE DTORG ADD DatabaseVersion int"
            If Not m_userInfo.WorksDB.DoDirectExecute("DTORG", strExec) Then Return False
            RaiseEventStep(7, TOTAL_STEPS)
            ' *

        Catch ex As Exception
            ' Chr(13) & Chr(10) puts the database message on its own line; the dialog blocks while
            ' the transaction opened by ChangeDatabaseVersion is still open.
            MsgBox("Error updating database: " & Chr(13) & Chr(10) & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Replaces DTFERRY with a new, empty table of the listed columns; the old table's rows are not
    ''' carried over. A failed drop is ignored, but an exception from the CREATE makes the step
    ''' return False.
    ''' </summary>
    Private Function MigrateToVersion_3() As Boolean

        Dim strExec As String

        ' *
        ' Change structure of Ferries table:
        '   from: IdVehicle
        '   to: IdXof, Type, BeginDate, EndDate
        ' *
        ' Drop (if exists) table 
        Try
            strExec = "DROP TABLE DTFERRY"
            m_userInfo.WorksDB.DoDirectExecute("DTORG", strExec)
        Catch ex As Exception
            ' No existia
        End Try
        ' Progress jumps straight to 4 and then 7 of 20, that is 20 and 35 percent.
        RaiseEventStep(4, TOTAL_STEPS)

        ' Create 
        Try
            strExec = "CREATE TABLE DTFERRY (Id int NOT NULL ,IdORG tinyint NOT NULL , IdXof int NOT NULL , Type tinyint NOT NULL , BeginDate datetime NOT NULL , EndDate datetime NOT NULL)"
            m_userInfo.WorksDB.DoDirectExecute("DTORG", strExec)
        Catch ex As Exception
            Return False
        End Try
        RaiseEventStep(7, TOTAL_STEPS)
        ' *

        Return True

    End Function

    ''' <summary>
    ''' Widens ExternalCode on DTXOF and DTVEH to nvarchar(15) through ChangeFieldType, then
    ''' rebuilds the DTFLOTA rows with id -1 and 0.
    ''' </summary>
    Private Function MigrateToVersion_4() As Boolean

        ' * CAMP TEXT DTVEH I DTXOF CANVI TIPUS CAMP externCode
        If Not ChangeFieldType("DTXOF", "ExternalCode", "nvarchar(15)") Then Return False
        ' ChangeFieldType shows its own message box for failures during the copy and the column
        ' swap; here its False is just passed on.
        RaiseEventStep(3, TOTAL_STEPS)

        If Not ChangeFieldType("DTVEH", "ExternalCode", "nvarchar(15)") Then Return False
        RaiseEventStep(6, TOTAL_STEPS)
        ' *

        ' Fleet

        Try
            Dim strExec As String

            ' Deleting every row with id 0 or below first lets both INSERTs run on a table that
            ' already holds those ids, so the step can be repeated without duplicate ids.
            strExec = "DELETE FROM DTFLOTA WHERE id <= 0"
            m_userInfo.WorksDB.DoDirectExecute("DTFLOTA", strExec)
            strExec = "INSERT INTO DTFLOTA (id, idORG, Code, Name) VALUES (-1,1,'0','(sin flota)')"
            m_userInfo.WorksDB.DoDirectExecute("DTFLOTA", strExec)
            strExec = "INSERT INTO DTFLOTA (id, idORG, Code, Name) VALUES (0,1,'0','(sin flota)')"
            m_userInfo.WorksDB.DoDirectExecute("DTFLOTA", strExec)

        Catch ex As Exception
            ' Reached when one of the three statements throws; the step then returns False and its
            ' transaction ends with False.
            MsgBox("Error updating table DTFLOTA")
            Return False
        End Try
        RaiseEventStep(7, TOTAL_STEPS)

        Return True

    End Function

    ''' <summary>
    ''' Adds vehicle columns, the one-row DTMODEL table, DTORG.LastVehicleFile, the id 0 fleet and
    ''' the four revision tables. Each group sits in its own Try, so a failure returns False at once
    ''' but leaves earlier groups applied until ChangeDatabaseVersion ends the transaction.
    ''' </summary>
    Private Function MigrateToVersion_5() As Boolean

        Dim strExec As String

        Dim esql As New EditSQL(m_userInfo.WorksDB)

        ' Important note: When DTVEH.IdModel was added we just consider there is only one model called "Standard"

        Try

            ' * DROPS
            ' *

            Try
                ' The four drops run separately so a missing column does not stop the others.
                strExec = "ALTER TABLE DTVEH DROP COLUMN DigitalYN"
                m_userInfo.WorksDB.DoDirectExecute("DTVEH", strExec)
            Catch ex As Exception
            End Try
            Try
                strExec = "ALTER TABLE DTVEH DROP COLUMN IdModel"
                m_userInfo.WorksDB.DoDirectExecute("DTVEH", strExec)
            Catch ex As Exception
            End Try
            Try
                strExec = "ALTER TABLE DTVEH DROP COLUMN LastKm"
                m_userInfo.WorksDB.DoDirectExecute("DTVEH", strExec)
            Catch ex As Exception
            End Try
            Try
                strExec = "ALTER TABLE DTVEH DROP COLUMN UpdateLastKm"
                m_userInfo.WorksDB.DoDirectExecute("DTVEH", strExec)
            Catch ex As Exception
            End Try

            ' * ADDS
            ' *

            If m_userInfo.WorksDB.Connections(0).ConnectionType = eConnectionType.SQLServer Then
                ' SQL Server takes several column definitions after one ADD; the other branch
                ' repeats ADD before each column.
                strExec = "ALTER TABLE DTVEH ADD DigitalYN tinyint NOT NULL DEFAULT " & ConvertBooleanToYN(True) _
                              & ", IdModel int NOT NULL DEFAULT 0, LastKm int NOT NULL DEFAULT 0, UpdateLastKm datetime"
            Else
                ' Access
                strExec = "ALTER TABLE DTVEH ADD DigitalYN tinyint NOT NULL DEFAULT " & ConvertBooleanToYN(True) _
                              & ", ADD IdModel int NOT NULL DEFAULT 0, ADD LastKm int NOT NULL DEFAULT 0, ADD UpdateLastKm datetime"
            End If
            m_userInfo.WorksDB.DoDirectExecute("DTVEH", strExec)
            ' A fresh EditSQL for each update keeps fields and WHERE text from an earlier update
            ' out of this one.
            esql = New EditSQL(m_userInfo.WorksDB)
            esql.Clear()
            esql.Table = "DTVEH"
            ' The fill touches rows with Id of 0 or more; it also gives UpdateLastKm, which has no
            ' column default, a fixed date on those rows.
            esql.Where.String = "Id>=0"
            esql.Fields.Add("DigitalYN", ConvertBooleanToYN(True))
            esql.Fields.Add("IdModel", 0)
            esql.Fields.Add("LastKm", 0)
            esql.Fields.Add("UpdateLastKm", New Date(2000, 1, 1))
            If Not esql.DoUpdate() Then Return False
            RaiseEventStep(2, TOTAL_STEPS)

        Catch ex As Exception
            Return False
        End Try

        Try
            ' * DROPS
            ' *

            Try
                strExec = "ALTER TABLE DTXOF DROP COLUMN DigitalYN"
                m_userInfo.WorksDB.DoDirectExecute("DTXOF", strExec)
            Catch ex As Exception
            End Try

            ' * ADDS
            ' *
            strExec = "ALTER TABLE DTXOF ADD DigitalYN tinyint NOT NULL DEFAULT " & ConvertBooleanToYN(True)
            m_userInfo.WorksDB.DoDirectExecute("DTXOF", strExec)

            esql = New EditSQL(m_userInfo.WorksDB)
            esql.Clear()
            esql.Table = "DTXOF"
            esql.Where.String = "Id>=0"
            esql.Fields.Add("DigitalYN", ConvertBooleanToYN(True))
            If Not esql.DoUpdate() Then Return False

            esql = New EditSQL(m_userInfo.WorksDB)
            esql.Clear()
            esql.Table = "DTVEH"
            esql.Where.String = "Id>=0"
            esql.Fields.Add("DigitalYN", ConvertBooleanToYN(True))
            If Not esql.DoUpdate() Then Return False
            RaiseEventStep(3, TOTAL_STEPS)

        Catch ex As Exception
            Return False
        End Try

        Try
            ' * DROPS
            ' *

            Try
                strExec = "DROP TABLE DTMODEL"
                m_userInfo.WorksDB.DoDirectExecute("DTORG", strExec)
            Catch ex As Exception
            End Try

            ' * ADDS
            ' *
            If m_userInfo.WorksDB.Connections(0).ConnectionType = eConnectionType.SQLServer Then
                ' nvarchar on SQL Server, varchar on the other connection types.
                strExec = "CREATE TABLE DTMODEL (Id int NOT NULL, Brand nvarchar(50), Model nvarchar(50)) "
            Else
                strExec = "CREATE TABLE DTMODEL (Id int NOT NULL, Brand varchar(50), Model varchar(50)) "
            End If

            If Not m_userInfo.WorksDB.DoDirectExecute("DTMODEL", strExec) Then Return False

            strExec = "ALTER TABLE DTMODEL ADD PRIMARY KEY (Id)"
            If Not m_userInfo.WorksDB.DoDirectExecute("DTMODEL", strExec) Then Return False

            ' The seeded Id 0 matches the IdModel default of 0 given to DTVEH above, so existing
            ' vehicles refer to a model that exists.
            strExec = "INSERT INTO DTMODEL (Id, Brand, Model) VALUES (0,'Modelo','standard')"
            If Not m_userInfo.WorksDB.DoDirectExecute("DTMODEL", strExec) Then Return False

        Catch ex As Exception
            Return False
        End Try

        Try
            ' * DROPS
            ' *
            Try
                strExec = "ALTER TABLE DTORG DROP COLUMN LastVehicleFile"
                m_userInfo.WorksDB.DoDirectExecute("DTORG", strExec)
            Catch ex As Exception
            End Try

            ' Created NOT NULL DEFAULT 0, then set to 0 again through EditSQL for rows with Id of
            ' 0 or more.
            strExec = "ALTER TABLE DTORG ADD LastVehicleFile int NOT NULL DEFAULT 0"
            m_userInfo.WorksDB.DoDirectExecute("DTORG", strExec)
            esql = New EditSQL(m_userInfo.WorksDB)
            esql.Table = "DTORG"
            esql.Where.String = "Id>=0"
            esql.Fields.Add("LastVehicleFile", 0)
            If Not esql.DoUpdate() Then Return False
            ' Reports 4 of 20 (20 percent), after the 2 and 3 reported by the earlier groups.
            RaiseEventStep(4, TOTAL_STEPS)

        Catch ex As Exception
            Return False
        End Try

        Try
            ' Add standard fleeet 
            strExec = "INSERT INTO DTFLOTA (id, idORG, Code, Name) VALUES (0,1,'0','(sin flota)')"
            ' A row with id 0 may already exist, for example from MigrateToVersion_4, so any error
            ' from this INSERT is swallowed and the step continues.
            m_userInfo.WorksDB.DoDirectExecute("DTFLOTA", strExec)
        Catch ex As Exception
            ' Already exists
        End Try

        Try
            ' * DROPS
            ' *

            Try
                strExec = "DROP TABLE DTREVISION"
                m_userInfo.WorksDB.DoDirectExecute("DTORG", strExec)
            Catch ex As Exception
            End Try

            ' * ADDS
            ' *
            strExec = "CREATE TABLE DTREVISION (Id int NOT NULL, IdVehicle int NOT NULL DEFAULT 0, IdRevision int NOT NULL DEFAULT 0, DateRevision datetime, KmRevision int NOT NULL DEFAULT 0, Comments nvarchar(1024) NOT NULL DEFAULT '')"
            ' DTREVISION, DTREVMODEL, DTREVVEH and DTREVTYPE follow one pattern: drop if present,
            ' create, then add a primary key on Id, with both results checked.
            If Not m_userInfo.WorksDB.DoDirectExecute("DTREVISION", strExec) Then Return False

            strExec = "ALTER TABLE DTREVISION ADD PRIMARY KEY (Id)"
            If Not m_userInfo.WorksDB.DoDirectExecute("DTREVISION", strExec) Then Return False
            RaiseEventStep(5, TOTAL_STEPS)

        Catch ex As Exception
            Return False
        End Try

        Try
            ' * DROPS
            ' *

            Try
                strExec = "DROP TABLE DTREVMODEL"
                m_userInfo.WorksDB.DoDirectExecute("DTORG", strExec)
            Catch ex As Exception
            End Try

            ' * ADDS
            ' *
            strExec = "CREATE TABLE DTREVMODEL (Id int NOT NULL, IdModel int NOT NULL DEFAULT 0, IdRevision int NOT NULL DEFAULT 0)"
            If Not m_userInfo.WorksDB.DoDirectExecute("DTREVMODEL", strExec) Then Return False

            strExec = "ALTER TABLE DTREVMODEL ADD PRIMARY KEY (Id)"
            If Not m_userInfo.WorksDB.DoDirectExecute("DTREVMODEL", strExec) Then Return False
            RaiseEventStep(6, TOTAL_STEPS)

        Catch ex As Exception
            Return False
        End Try

        Try
            ' * DROPS
            ' *

            Try
                strExec = "DROP TABLE DTREVVEH"
                m_userInfo.WorksDB.DoDirectExecute("DTORG", strExec)
            Catch ex As Exception
            End Try

            ' * ADDS
            ' *
            strExec = "CREATE TABLE DTREVVEH (Id int NOT NULL, IdVehicle int NOT NULL DEFAULT 0, IdRevision int NOT NULL DEFAULT 0)"
            If Not m_userInfo.WorksDB.DoDirectExecute("DTREVVEH", strExec) Then Return False

            strExec = "ALTER TABLE DTREVVEH ADD PRIMARY KEY (Id)"
            If Not m_userInfo.WorksDB.DoDirectExecute("DTREVVEH", strExec) Then Return False

        Catch ex As Exception
            Return False
        End Try

        Try
            ' * DROPS
            ' *

            Try
                strExec = "DROP TABLE DTREVTYPE"
                m_userInfo.WorksDB.DoDirectExecute("DTORG", strExec)
            Catch ex As Exception
            End Try

            ' * ADDS
            ' *
            strExec = "CREATE TABLE DTREVTYPE (Id int NOT NULL, Name nvarchar(45) NOT NULL DEFAULT '', Description nvarchar(1024) NOT NULL DEFAULT '', IsNextRevByDistance tinyint NOT NULL DEFAULT 0, IsNextRevByTime tinyint NOT NULL DEFAULT 0, " _
                    & "Distance int NOT NULL DEFAULT 0, UnitsOfTime int NOT NULL DEFAULT 0, TypeOfTime tinyint NOT NULL DEFAULT 0, KmsWarning int NOT NULL DEFAULT 0, DaysWarning int NOT NULL DEFAULT 0, EnabledYN tinyint NOT NULL DEFAULT 0)"
            If Not m_userInfo.WorksDB.DoDirectExecute("DTREVTYPE", strExec) Then Return False

            strExec = "ALTER TABLE DTREVTYPE ADD PRIMARY KEY (Id)"
            If Not m_userInfo.WorksDB.DoDirectExecute("DTREVTYPE", strExec) Then Return False
            RaiseEventStep(7, TOTAL_STEPS)

        Catch ex As Exception
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Recreates Comments on DTXOF and DTVEH as a 200-character NOT NULL column defaulting to an
    ''' empty string; existing comment text goes away with the dropped column.
    ''' </summary>
    Private Function MigrateToVersion_6() As Boolean

        Try
            Dim strExec As String

            ' Elimina el camp Comentaris del Xofer
            Try
                strExec = "ALTER TABLE DTXOF DROP COLUMN Comments"
                m_userInfo.WorksDB.DoDirectExecute("DTXOF", strExec)
            Catch ex As Exception
                ' No existia
            End Try
            RaiseEventStep(1, TOTAL_STEPS)

            ' Torna a inserir el camp Comentaris del Xofer, amb el tipus correcte
            strExec = "ALTER TABLE DTXOF ADD Comments NVARCHAR(200) NOT NULL DEFAULT ''"
            Try
                ' The VARCHAR retry below runs when this NVARCHAR attempt throws.
                m_userInfo.WorksDB.DoDirectExecute("DTXOF", strExec)
            Catch ex As Exception
                ' Possibly this difference is because VARCHAR,  IN ACCESS mdb. In this case try the other (alguna previa instal.lació no la va crear be)
                Try
                    strExec = "ALTER TABLE DTXOF ADD Comments VARCHAR(200) NOT NULL DEFAULT ''"
                    m_userInfo.WorksDB.DoDirectExecute("DTXOF", strExec)
                Catch ex2 As Exception
                    ' Wrapping the second error sends it to the outer catch, which shows it and
                    ' returns False; the first error's text is not included.
                    Throw New Exception("Cannot insert column Comments, " & ex2.Message)
                End Try
            End Try
            RaiseEventStep(3, TOTAL_STEPS)

            ' Elimina el camp Comentaris del Vehicle
            Try
                strExec = "ALTER TABLE DTVEH DROP COLUMN Comments"
                m_userInfo.WorksDB.DoDirectExecute("DTVEH", strExec)
            Catch ex As Exception
                ' No existia
            End Try
            RaiseEventStep(5, TOTAL_STEPS)

            ' Torna a inserir el camp Comentaris del Vehicle, amb el tipus correcte
            strExec = "ALTER TABLE DTVEH ADD Comments NVARCHAR(200) NOT NULL DEFAULT ''"
            Try
                m_userInfo.WorksDB.DoDirectExecute("DTVEH", strExec)
            Catch ex As Exception
                ' Possibly this difference is because VARCHAR, but IN ACCESS mdb. In this case change, try the other (alguna previa instal.lació no la va crear be)
                Try
                    strExec = "ALTER TABLE DTVEH ADD Comments VARCHAR(200) NOT NULL DEFAULT ''"
                    m_userInfo.WorksDB.DoDirectExecute("DTVEH", strExec)
                Catch ex2 As Exception
                    Throw New Exception("Cannot insert column Comments, " & ex2.Message)
                End Try
            End Try
            RaiseEventStep(7, TOTAL_STEPS)

        Catch ex As Exception
            MsgBox("Error updating database: " & Chr(13) & Chr(10) & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Rebuilds dtcontact as an empty table with a primary key on id; both the CREATE and the key
    ''' result are checked.
    ''' </summary>
    Private Function MigrateToVersion_7() As Boolean

        ' DtContact

        Try

            Dim strExec As String

            ' Drop (if exists) table 
            strExec = "DROP TABLE dtcontact"

            Try
                m_userInfo.WorksDB.DoDirectExecute("DTFILE", strExec)
            Catch ex As Exception
                ' no existia
            End Try

            ' Create 
            strExec = "CREATE TABLE dtcontact (Id int NOT NULL, Name nvarchar(100) NOT NULL DEFAULT 0, EMail nvarchar(100) NOT NULL DEFAULT '' , PhoneNumber nvarchar(9) NOT NULL DEFAULT '' , PhoneCountryId int NOT NULL DEFAULT 0)"
            If Not m_userInfo.WorksDB.DoDirectExecute("DTFILE", strExec) Then Return False

            strExec = "ALTER TABLE dtcontact ADD PRIMARY KEY (id)"
            If Not m_userInfo.WorksDB.DoDirectExecute("DTFILE", strExec) Then Return False

            Return True

        Catch ex As Exception
            MsgBox("Error updating database: " & Chr(13) & Chr(10) & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Same drop, create and key sequence for dtmodelr, with four columns.
    ''' </summary>
    Private Function MigrateToVersion_8() As Boolean

        ' DtModelR

        Try

            Dim strExec As String

            ' Drop (if exists) table 
            strExec = "DROP TABLE dtmodelr"

            Try
                m_userInfo.WorksDB.DoDirectExecute("DTFILE", strExec)
            Catch ex As Exception
                ' no existia
            End Try

            ' Create 
            strExec = "CREATE TABLE dtmodelr (Id int NOT NULL, Name nvarchar(35) NOT NULL DEFAULT 0, Enable tinyint NOT NULL DEFAULT 0, WorkHours int NOT NULL DEFAULT 0)"
            If Not m_userInfo.WorksDB.DoDirectExecute("DTFILE", strExec) Then Return False
            ' Reported before the key is added: 2 of 20 is 10 percent.
            RaiseEventStep(2, TOTAL_STEPS)

            strExec = "ALTER TABLE dtmodelr ADD PRIMARY KEY (id)"
            If Not m_userInfo.WorksDB.DoDirectExecute("DTFILE", strExec) Then Return False

            Return True

        Catch ex As Exception
            MsgBox("Error updating database: " & Chr(13) & Chr(10) & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Rebuilds dtavisos with twenty columns, of which only Id is declared NOT NULL, then adds the
    ''' primary key on id.
    ''' </summary>
    Private Function MigrateToVersion_9() As Boolean

        ' DTAvisos

        Try

            Dim strExec As String

            ' Drop (if exists) table 
            strExec = "DROP TABLE dtavisos"

            Try
                m_userInfo.WorksDB.DoDirectExecute("DTFILE", strExec)
            Catch ex As Exception
                ' no existia
            End Try

            ' Create 
            strExec = "CREATE TABLE dtavisos (Id int NOT NULL, SmsId int, SmsStatusCode int, SmsNotifyStatusCode int, Content nvarchar(160), SmsPhoneNumber nvarchar(9), EMails nvarchar(100), SmsCountryCode int, " & _
                      "DateCreated datetime, DateSmsSended datetime, DateEMailSended datetime, DateSmsSendProgramed datetime, DateSendSMSNotify datetime, DateSendEMailNotify datetime, EmailNotify nvarchar(50), " & _
                      "SMSNotifyCountryCode int, SMSNotifyPhoneNumber nvarchar(9), MotivoAvisoCode nvarchar(100), UseFlotaContactToNotify int, NotifyModelCode int)"
            If Not m_userInfo.WorksDB.DoDirectExecute("DTFILE", strExec) Then Return False

            strExec = "ALTER TABLE dtavisos ADD PRIMARY KEY (id)"
            If Not m_userInfo.WorksDB.DoDirectExecute("DTFILE", strExec) Then Return False

            Return True

        Catch ex As Exception
            MsgBox("Error updating database: " & Chr(13) & Chr(10) & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Adds notice and contact columns to five tables through the pAdd helpers; the first helper to
    ''' return False stops the step, leaving earlier columns in place until the transaction ends.
    ''' </summary>
    Private Function MigrateToVersion_10() As Boolean

        Try
            ' atences en camps de la flota
            If Not pAddBoolean("dtflota", "EnableYN", True) Then Return False
            If Not pAddInteger("dtflota", "IdContact", 0) Then Return False

            ' avisos en els vehicles i xofers
            If Not pAddBoolean("dtveh", "EnvioAvisosYN", False) Then Return False
            If Not pAddBoolean("dtveh", "UseFlotaContactYN", False) Then Return False
            If Not pAddInteger("dtveh", "CountryPhoneId", 0) Then Return False
            If Not pAddString("dtveh", "PhoneNumber", 9, "") Then Return False
            If Not pAddString("dtveh", "EMail", 100, "") Then Return False
            If Not pAddInteger("dtveh", "ModelRId", 0) Then Return False
            ' DateNull is written by pAddDateTime as a quoted date literal, in the same way as any
            ' other date.
            If Not pAddDateTime("dtveh", "LastRevisionWorkedTime", DateNull) Then Return False

            If Not pAddBoolean("dtxof", "EnvioAvisosYN", False) Then Return False
            If Not pAddBoolean("dtxof", "UseFlotaContactYN", False) Then Return False
            If Not pAddInteger("dtxof", "CountryPhoneId", 0) Then Return False
            If Not pAddString("dtxof", "PhoneNumber", 9, "") Then Return False
            If Not pAddString("dtxof", "EMail", 100, "") Then Return False

            If Not pAddBoolean("dtrevtype", "EnviarAvisosYN", True) Then Return False

            If Not pAddDateTime("dtorg", "AvisosDate", DateNull) Then Return False
            If Not pAddInteger("dtorg", "SynkProcessId", 0) Then Return False

        Catch ex As Exception
            MsgBox("Error updating database: " & Chr(13) & Chr(10) & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Four columns for the joker phone: a country id and a number on DTORG, and a yes/no flag each
    ''' on DTXOF and DTVEH.
    ''' </summary>
    Private Function MigrateToVersion_11() As Boolean

        Try
            ' Phonejoker
            If Not pAddInteger("DTORG", "PhoneJokerCountryId", 0) Then Return False
            If Not pAddString("DTORG", "PhoneJokerNumber", 9, "") Then Return False
            If Not pAddBoolean("DTXOF", "SendAvisosWithJokerPhoneYN", False) Then Return False
            If Not pAddBoolean("DTVEH", "SendAvisosWithJokerPhoneYN", False) Then Return False

        Catch ex As Exception
            MsgBox("Error updating database: " & Chr(13) & Chr(10) & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Adds FTP settings to DTFLOTA and FTP status columns to DTFILE; each length is the nvarchar
    ''' size passed to pAddString, for example 15 for ServerFTP.
    ''' </summary>
    Private Function MigrateToVersion_12() As Boolean

        Try
            ' conexio FTP  
            If Not pAddString("DTFLOTA", "ServerFTP", 15, String.Empty) Then Return False
            If Not pAddString("DTFLOTA", "UserFTP", 30, String.Empty) Then Return False
            If Not pAddString("DTFLOTA", "PasswordFTP", 60, String.Empty) Then Return False
            If Not pAddBoolean("DTFLOTA", "ActiveFTPYN", False) Then Return False
            If Not pAddDateTime("DTFILE", "DateSendFTP", DateNull) Then Return False
            If Not pAddInteger("DTFILE", "StatusFTP", 0) Then Return False

        Catch ex As Exception
            MsgBox("Error updating database: " & Chr(13) & Chr(10) & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Identification columns on DTFLOTA and DTXOF plus an IsManual flag on DTACT, with
    ''' empty-string or False defaults.
    ''' </summary>
    Private Function MigrateToVersion_13() As Boolean

        Try
            If Not pAddString("DTFLOTA", "CIF", 15, String.Empty) Then Return False
            If Not pAddString("DTFLOTA", "Workplace", 50, String.Empty) Then Return False
            If Not pAddString("DTFLOTA", "CCC", 30, String.Empty) Then Return False

            If Not pAddString("DTXOF", "AffiliationNumber", 20, String.Empty) Then Return False
            If Not pAddBoolean("DTACT", "IsManual", False) Then Return False

        Catch ex As Exception
            MsgBox("Error updating database: " & Chr(13) & Chr(10) & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' A single integer column on DTDSK, set to 0 in every row; MigrateToVersion_22 later includes
    ''' it in a dtdsk index.
    ''' </summary>
    Private Function MigrateToVersion_14() As Boolean

        Try
            ' time pause manual  
            If Not pAddInteger("DTDSK", "TotalMinutesPauseManual", 0) Then Return False

        Catch ex As Exception
            MsgBox("Error updating database: " & Chr(13) & Chr(10) & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Nine address and contact columns on DTFLOTA; Pais is an integer and the rest are nvarchar of
    ''' the sizes shown.
    ''' </summary>
    Private Function MigrateToVersion_15() As Boolean

        Try
            ' addresses  
            If Not pAddString("DTFLOTA", "CP", 10, String.Empty) Then Return False
            If Not pAddString("DTFLOTA", "Poblacio", 50, String.Empty) Then Return False
            If Not pAddString("DTFLOTA", "Phone", 25, String.Empty) Then Return False
            If Not pAddString("DTFLOTA", "Fax", 25, String.Empty) Then Return False
            If Not pAddString("DTFLOTA", "Email", 50, String.Empty) Then Return False
            If Not pAddString("DTFLOTA", "NameResponsable", 50, String.Empty) Then Return False
            If Not pAddString("DTFLOTA", "CarrecResponsable", 50, String.Empty) Then Return False
            If Not pAddInteger("DTFLOTA", "Pais", 0) Then Return False
            If Not pAddString("DTFLOTA", "Address", 50, String.Empty) Then Return False

        Catch ex As Exception
            MsgBox("Error updating database: " & Chr(13) & Chr(10) & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
        Return True

    End Function

    ''' <summary>
    ''' Creates DTGNSS with a primary key on id. No DROP comes first, so the table must not exist
    ''' yet: an existing one makes the CREATE fail, and a False result or an exception both yield
    ''' False.
    ''' </summary>
    Private Function MigrateToVersion_16() As Boolean

        Try
            ' GNSS Table

            Dim strExec As String

            ' Create 
            strExec = "CREATE TABLE DTGNSS (" & _
                      "id int NOT NULL," & _
                      "DateHead datetime NOT NULL," & _
                      "Kms int NOT NULL," & _
                      "Longitude int NOT NULL," & _
                      "Latitude int NOT NULL," & _
                      "Accuracy tinyint NOT NULL," & _
                      "DateGNSS datetime NOT NULL," & _
                      "IdDSK int NOT NULL)"
            If Not m_userInfo.WorksDB.DoDirectExecute("DTFILE", strExec) Then Return False

            strExec = "ALTER TABLE DTGNSS ADD PRIMARY KEY (id)"
            If Not m_userInfo.WorksDB.DoDirectExecute("DTFILE", strExec) Then Return False


        Catch ex As Exception
            MsgBox("Error updating database: " & Chr(13) & Chr(10) & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Adds the remote FTP date and status pair to DTFILE, parallel to the pair added by
    ''' MigrateToVersion_12.
    ''' </summary>
    Private Function MigrateToVersion_17() As Boolean

        Try
            ' FTP Remote  
            If Not pAddDateTime("DTFILE", "DateSendFTPRemote", DateNull) Then Return False
            If Not pAddInteger("DTFILE", "StatusFTPRemote", 0) Then Return False

        Catch ex As Exception
            MsgBox("Error updating database: " & Chr(13) & Chr(10) & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Adds a byte status to dtfile and four columns on dtveh for the company of the last lock;
    ''' StatusCompanyLock goes through pAddByte with a numeric 0 rather than through pAddBoolean.
    ''' </summary>
    Private Function MigrateToVersion_18() As Boolean

        Try
            ' Collisions with Company  
            If Not pAddByte("dtfile", "StatusCompanyLock", 0) Then Return False
            If Not pAddString("dtveh", "CompanyNameLastLock", 50, "") Then Return False
            If Not pAddString("dtveh", "CompanyNumber14LastLock", 14, "") Then Return False
            If Not pAddDateTime("dtveh", "CompanyInTimeLastLock", DateNull) Then Return False
            If Not pAddDateTime("dtveh", "CompanyOutTimeLastLock", DateNull) Then Return False

        Catch ex As Exception
            MsgBox("Error updating database: " & Chr(13) & Chr(10) & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Deletes duplicate DTFERRY rows and adds three indexes; each statement's error is swallowed,
    ''' so this step returns True in all cases.
    ''' </summary>
    Private Function MigrateToVersion_19() As Boolean

        ' Remove duplicate rows from DTFERRY and set a primary key and others indexes
        Dim strExec As String

        ' The inner query groups rows by every column except Id and keeps the lowest Id of each
        ' group with more than one row; the other rows of that group are deleted. Example: Ids 5,
        ' 9 and 12 with identical values give MinId 5, so 9 and 12 are removed.
        Try
            ' remove duplicates
            strExec = "delete from dtferry where Id in ( " & _
                              "select dtferry.Id " & _
                              "FROM dtferry " & _
                              "inner join ( " & _
                                "SELECT min(Id) as MinId, IdORG, IdXof, Type, BeginDate, EndDate " & _
                                "FROM dtferry " & _
                                "GROUP BY IdORG, IdXof, Type, BeginDate, EndDate " & _
                                "HAVING (COUNT(1) > 1) " & _
                              ") as ferrydup " & _
                              "on dtferry.IdORG=ferrydup.IdORG and dtferry.IdXof=ferrydup.IdXof and dtferry.Type=ferrydup.Type and dtferry.BeginDate=ferrydup.BeginDate and dtferry.EndDate=ferrydup.EndDate and dtferry.Id<>ferrydup.MinId)"
            m_userInfo.WorksDB.DoDirectExecute("DTORG", strExec)
        Catch ex As Exception
        End Try

        Try
            ' Bracketed names, the dbo schema and NONCLUSTERED are SQL Server syntax; where the
            ' server rejects them the error is swallowed and the index is not created.
            strExec = "CREATE NONCLUSTERED INDEX dtfault_IdORG_IdFileC_IdFileV ON [dbo].[dtfault] ([IdORG],[IdFileC],[IdFileV])"
            m_userInfo.WorksDB.DoDirectExecute("DTORG", strExec)
        Catch ex As Exception
        End Try

        Try
            ' INCLUDE stores Id at the leaf level of the index, so lookups by IdORG and IdFileC
            ' can return Id without reading the table.
            strExec = "CREATE NONCLUSTERED INDEX dtdsk_IdORG_IdFileC ON [dbo].[dtdsk] ([IdORG],[IdFileC]) INCLUDE ([Id])"
            m_userInfo.WorksDB.DoDirectExecute("DTORG", strExec)
        Catch ex As Exception
        End Try

        Try
            strExec = "CREATE NONCLUSTERED INDEX dtfault_IdORG_IdXOF_IdVEH_Type_BeginDate ON [dbo].[dtfault] ([IdORG],[IdXOF],[IdVEH],[Type],[BeginDate])"
            m_userInfo.WorksDB.DoDirectExecute("DTORG", strExec)
        Catch ex As Exception
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Creates dtplace with thirteen NOT NULL columns and a primary key on id; as with DTGNSS, no
    ''' DROP comes first, so an existing table makes the step return False.
    ''' </summary>
    Private Function MigrateToVersion_20() As Boolean

        Try

            Dim strExec As String

            ' Create 
            strExec = "CREATE TABLE dtplace(" & _
                      "id int NOT NULL," & _
                      "Date datetime NOT NULL," & _
                      "Kms int NOT NULL," & _
                      "Type tinyint NOT NULL," & _
                      "Nation tinyint NOT NULL," & _
                      "Region tinyint NOT NULL," & _
                      "DateGNSS datetime NOT NULL," & _
                      "Accuracy tinyint NOT NULL," & _
                      "IdOrg int NOT NULL," & _
                      "IdXof int NOT NULL," & _
                      "IdFile int NOT NULL," & _
                      "Latitude int NOT NULL," & _
                      "Longitude int NOT NULL)"
            If Not m_userInfo.WorksDB.DoDirectExecute("DTFILE", strExec) Then Return False

            strExec = "ALTER TABLE dtplace ADD PRIMARY KEY (id)"
            If Not m_userInfo.WorksDB.DoDirectExecute("DTFILE", strExec) Then Return False


        Catch ex As Exception
            MsgBox("Error updating database: " & Chr(13) & Chr(10) & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Adds the HasPlaces flag to dtdsk with a False default; the dtdsk index built in
    ''' MigrateToVersion_22 includes it.
    ''' </summary>
    Private Function MigrateToVersion_21() As Boolean

        Try
            ' HasPlaces  
            If Not pAddBoolean("dtdsk", "HasPlaces", False) Then Return False

        Catch ex As Exception
            MsgBox("Error updating database: " & Chr(13) & Chr(10) & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Adds SQL Server indexes and a primary key on dtferry, swallowing each statement's error and
    ''' returning True in all cases.
    ''' </summary>
    Private Function MigrateToVersion_22() As Boolean

        Dim strExec As String

        'Create indexes
        Try
            strExec = "CREATE NONCLUSTERED INDEX dtdsk_IdORG_IdVEH_CardSlotNumber_DateDisk_IdXOF ON [dbo].[dtdsk] ([IdORG],[IdVEH],[CardSlotNumber],[DateDisk],[IdXOF])"
            m_userInfo.WorksDB.DoDirectExecute("DTORG", strExec)
        Catch ex As Exception
        End Try

        Try
            ' Depends on dtplace from MigrateToVersion_20; without that table this CREATE fails
            ' and is skipped.
            strExec = "CREATE NONCLUSTERED INDEX dtplace_IdOrg_IdXof_Date ON [dtplace] ([IdOrg],[IdXof],[Date]) INCLUDE ([id],[Kms],[Type],[Nation],[Region],[DateGNSS],[Accuracy],[IdFile],[Latitude],[Longitude])"
            m_userInfo.WorksDB.DoDirectExecute("DTORG", strExec)
        Catch ex As Exception
        End Try

        Try
            strExec = "CREATE NONCLUSTERED INDEX dtfault_IdXOF_BeginDate ON [dtfault] ([IdXOF],[BeginDate])"
            m_userInfo.WorksDB.DoDirectExecute("DTORG", strExec)
        Catch ex As Exception
        End Try

        Try
            strExec = "CREATE NONCLUSTERED INDEX dtdsk_IdORG_IdFileV ON [dtdsk] ([IdORG],[IdFileV]) INCLUDE ([Id])"
            m_userInfo.WorksDB.DoDirectExecute("DTORG", strExec)
        Catch ex As Exception
        End Try

        Try
            strExec = "CREATE NONCLUSTERED INDEX dtdsk_IdORG_IdFileC_IdFileV ON [dtdsk] ([IdORG],[IdFileC],[IdFileV]) INCLUDE ([Id])"
            m_userInfo.WorksDB.DoDirectExecute("DTORG", strExec)
        Catch ex As Exception
        End Try

        Try
            strExec = "CREATE NONCLUSTERED INDEX dtxof_IdORG_CountryCode_EquipmentType_CardNumber14_Id ON [dtxof] ([IdORG],[CountryCode],[EquipmentType],[CardNumber14],[Id])"
            m_userInfo.WorksDB.DoDirectExecute("DTORG", strExec)
        Catch ex As Exception
        End Try

        Try
            ' This covering index lists TotalMinutesPauseManual and HasPlaces, added by
            ' MigrateToVersion_14 and _21, so it can be built only once those columns exist.
            strExec = "CREATE NONCLUSTERED INDEX dtdsk_IdXOF_DateDisk ON [dbo].[dtdsk] ([IdXOF],[DateDisk]) INCLUDE([Id], [IdORG], [IdVEH], [CardSlotNumber], [BeginSeconds], [EndSeconds], [BeginKms], [EndKms], [BeginNation], [BeginRegion], [EndNation], [EndRegion], [TotalMinutesPause], [TotalMinutesAvailable], [TotalMinutesDrive], [TotalMinutesWork], [IdFileC], [IdFileV], [TotalMinutesPauseManual], [HasPlaces])"
            m_userInfo.WorksDB.DoDirectExecute("DTORG", strExec)
        Catch ex As Exception
        End Try

        Try
            strExec = "CREATE NONCLUSTERED INDEX dtact_Activity ON [dbo].[dtact] ([Activity]) INCLUDE ([IdDSK])"
            m_userInfo.WorksDB.DoDirectExecute("DTORG", strExec)
        Catch ex As Exception
        End Try

        ' Add primary keys to existing tables
        Try
            ' Both spellings of the table name are tried; if the first ALTER adds the key, the
            ' second fails because the table already has one, and that error is swallowed like the
            ' rest here.
            strExec = "ALTER TABLE dtferry ADD PRIMARY KEY (Id)"
            m_userInfo.WorksDB.DoDirectExecute("DTORG", strExec)
        Catch ex As Exception
        End Try
        Try
            strExec = "ALTER TABLE DTFERRY ADD PRIMARY KEY (Id)"
            m_userInfo.WorksDB.DoDirectExecute("DTORG", strExec)
        Catch ex As Exception
        End Try

        Return True
    End Function

    ''' <summary>
    ''' One covering index on dtfile whose INCLUDE list names columns from MigrateToVersion_12, _17
    ''' and _18; errors are swallowed and the step returns True in all cases.
    ''' </summary>
    Private Function MigrateToVersion_23() As Boolean

        Try
            Dim strExec As String

            ' Create indexes
            strExec = "CREATE NONCLUSTERED INDEX dtfile_TypeDV_UpLoadDate ON [dbo].[dtfile] ([TypeDV],[UpLoadDate]) INCLUDE ([Id],[IdOrg],[IdXofVeh],[TransferFileDate],[UpLoadUserId],[InfoFromDate],[InfoToDate],[FileName],[DateSendFTP],[StatusFTP],[DateSendFTPRemote],[StatusFTPRemote],[StatusCompanyLock])"

            m_userInfo.WorksDB.DoDirectExecute("DTORG", strExec)

        Catch ex As Exception
        End Try

        Return True
    End Function

    ' *****************************
    ' aux methods for add/addColumn in multiple databases
    ' *****************************
    Private Function pAddDateTime(ByVal _table As String, ByVal _field As String, ByVal _defaultValue As Date) As Boolean

        ' Drops _field if present, adds it as datetime and fills every row with _defaultValue; a
        ' failed drop is ignored, but the ADD must return True.
        Dim strExecDrop As String = String.Format("ALTER TABLE {0} DROP COLUMN {1}", _table, _field)
        Dim strExecAdd As String = String.Format("ALTER TABLE {0} ADD {1} datetime", _table, _field)

        ' The same date is formatted two ways, day first and year first; both are quoted text
        ' literals that the server must parse as dates.
        Dim strExecUpdateEU As String = String.Format("UPDATE {0} SET {1} = '{2:dd/MM/yyyy}'", _table, _field, _defaultValue)

        Dim strExecUpdateUS As String = String.Format("UPDATE {0} SET {1} = '{2:yyyy/MM/dd}'", _table, _field, _defaultValue)

        Try
            m_userInfo.WorksDB.DoDirectExecute("DTFILE", strExecDrop)
        Catch ex As Exception
        End Try

        ' always make the UPDATE with US because if not the driver give error (and it's not time to change the driver)
        If Not m_userInfo.WorksDB.DoDirectExecute("DTFILE", strExecAdd) Then Return False
        ' AndAlso tries the day-first text only when the year-first UPDATE returns False; if the
        ' first one throws, the exception goes to the caller's catch instead. The helper fails
        ' when both return False.
        If Not m_userInfo.WorksDB.DoDirectExecute("DTFILE", strExecUpdateUS) AndAlso Not m_userInfo.WorksDB.DoDirectExecute("DTFILE", strExecUpdateEU) Then Return False

        Return True

    End Function

    Private Function pAddString(ByVal _table As String, ByVal _field As String, ByVal _len As Int32, ByVal _defaultValue As String) As Boolean

        ' Same drop-add-fill sequence for an nvarchar(_len) column. Example: ("dtveh",
        ' "PhoneNumber", 9, "") runs ALTER TABLE dtveh ADD PhoneNumber nvarchar(9), then UPDATE
        ' dtveh SET PhoneNumber = ''.
        Dim strExecDrop As String = String.Format("ALTER TABLE {0} DROP COLUMN {1}", _table, _field)
        Dim strExecAdd As String = String.Format("ALTER TABLE {0} ADD {1} nvarchar({2})", _table, _field, _len)
        Dim strExecUpdate As String = String.Format("UPDATE {0} SET {1} = '{2}'", _table, _field, _defaultValue)
        Try
            m_userInfo.WorksDB.DoDirectExecute("DTFILE", strExecDrop)
        Catch ex As Exception
        End Try

        If Not m_userInfo.WorksDB.DoDirectExecute("DTFILE", strExecAdd) Then Return False
        If Not m_userInfo.WorksDB.DoDirectExecute("DTFILE", strExecUpdate) Then Return False

        Return True

    End Function

    Private Function pAddBoolean(ByVal _table As String, ByVal _field As String, ByVal _defaultValue As Boolean) As Boolean

        ' ConvertBooleanToYN's result is narrowed with CByte, which throws OverflowException for a
        ' value outside 0 to 255; the byte then becomes the fill value in pAddByte.
        Return pAddByte(_table, _field, CByte(ConvertBooleanToYN(_defaultValue)))

    End Function

    Private Function pAddByte(ByVal _table As String, ByVal _field As String, ByVal _defaultValue As Byte) As Boolean

        ' Adds _field as tinyint and sets every row to _defaultValue, written as a bare number: 0
        ' gives UPDATE table SET field = 0.
        Dim strExecDrop As String = String.Format("ALTER TABLE {0} DROP COLUMN {1}", _table, _field)
        Dim strExecAdd As String = String.Format("ALTER TABLE {0} ADD {1} tinyint", _table, _field)
        Dim strExecUpdate As String = String.Format("UPDATE {0} SET {1} = {2}", _table, _field, _defaultValue)
        Try
            m_userInfo.WorksDB.DoDirectExecute("DTFILE", strExecDrop)
        Catch ex As Exception
        End Try

        If Not m_userInfo.WorksDB.DoDirectExecute("DTFILE", strExecAdd) Then Return False
        If Not m_userInfo.WorksDB.DoDirectExecute("DTFILE", strExecUpdate) Then Return False

        Return True

    End Function

    Private Function pAddInteger(ByVal _table As String, ByVal _field As String, ByVal _defaultValue As Int32) As Boolean

        ' Drop-add-fill for an int column; unlike pAddDateTime and pAddString, the fill value is
        ' written without quotes.
        Dim strExecDrop As String = String.Format("ALTER TABLE {0} DROP COLUMN {1}", _table, _field)
        Dim strExecAdd As String = String.Format("ALTER TABLE {0} ADD {1} int", _table, _field)
        Dim strExecUpdate As String = String.Format("UPDATE {0} SET {1} = {2}", _table, _field, _defaultValue)

        Try
            m_userInfo.WorksDB.DoDirectExecute("DTFILE", strExecDrop)
        Catch ex As Exception
        End Try

        If Not m_userInfo.WorksDB.DoDirectExecute("DTFILE", strExecAdd) Then Return False
        If Not m_userInfo.WorksDB.DoDirectExecute("DTFILE", strExecUpdate) Then Return False

        Return True

    End Function

    Private Function pAddLong(ByVal _table As String, ByVal _field As String, ByVal _defaultValue As Int64) As Boolean

        ' Same sequence with a bigint column, which holds values beyond the Int32 range of
        ' pAddInteger.
        Dim strExecDrop As String = String.Format("ALTER TABLE {0} DROP COLUMN {1}", _table, _field)
        Dim strExecAdd As String = String.Format("ALTER TABLE {0} ADD {1} bigint", _table, _field)
        Dim strExecUpdate As String = String.Format("UPDATE {0} SET {1} = {2}", _table, _field, _defaultValue)

        Try
            m_userInfo.WorksDB.DoDirectExecute("DTFILE", strExecDrop)
        Catch ex As Exception
        End Try

        If Not m_userInfo.WorksDB.DoDirectExecute("DTFILE", strExecAdd) Then Return False
        If Not m_userInfo.WorksDB.DoDirectExecute("DTFILE", strExecUpdate) Then Return False

        Return True

    End Function

    Private Function ChangeFieldType(ByVal table As String, ByVal field As String, ByVal newType As String) As Boolean

        Dim strExec As String
        Try
            ' Changes a column's type by copying through a scratch column: tempValue is created
            ' with the new type and loaded from the field, the field is dropped and re-added with
            ' the new type, loaded back, and tempValue is dropped. At each point the values sit in
            ' at least one of the two columns, so a failure midway leaves them in tempValue.
            strExec = "ALTER TABLE " & table & " DROP COLUMN tempValue "
            m_userInfo.WorksDB.DoDirectExecute(table, strExec)
        Catch ex As Exception
        End Try

        ' drop "tempValue" column to be sure we have not problem with this column name
        ' add "tempValue" column to save the original field values
        Try
            ' tempValue is nullable so rows whose field is NULL can be copied; the copy converts
            ' each value to newType on the server, and a value that does not convert makes the
            ' UPDATE fail.
            strExec = "ALTER TABLE " & table & " ADD tempValue " & newType & " NULL"
            If Not m_userInfo.WorksDB.DoDirectExecute(table, strExec) Then Return False
        Catch ex As Exception
            Return False
        End Try

        ' copy data to column  "tempValue"
        Try
            strExec = "UPDATE " & table & " SET tempValue = " & field
            If Not m_userInfo.WorksDB.DoDirectExecute(table, strExec) Then
                MsgBox("Error updating table " & table & " during update of field " & field)
                Return False
            End If
        Catch ex As Exception
            MsgBox("Error updating table " & table & " during update of field " & field)
            Return False
        End Try

        ' delete original column
        Try
            strExec = "ALTER TABLE " & table & " DROP COLUMN " & field
            m_userInfo.WorksDB.DoDirectExecute(table, strExec)
        Catch ex As Exception
            MsgBox("Error updating table " & table & " cannot drop field " & field)
            Return False
        End Try

        ' Add column (new type)
        Try
            ' Re-added without NULL or NOT NULL, so the server's default nullability applies to
            ' the new column.
            strExec = "ALTER TABLE " & table & " ADD " & field & " " & newType
            m_userInfo.WorksDB.DoDirectExecute(table, strExec)
        Catch ex As Exception
            MsgBox("Error updating table " & table & " cannot add field " & field)
            Return False
        End Try

        ' copy data from "tempValue"
        Try
            strExec = "UPDATE " & table & " SET " & field & " = tempValue"
            m_userInfo.WorksDB.DoDirectExecute(table, strExec)
        Catch ex As Exception
            MsgBox("Error updating table " & table & " during update of field " & field)
            Return False
        End Try

        ' drop "tempValue" column
        Try
            strExec = "ALTER TABLE " & table & " DROP COLUMN tempValue"
            m_userInfo.WorksDB.DoDirectExecute(table, strExec)
        Catch ex As Exception
            ' A leftover tempValue counts as failure even though the data is already back in the
            ' field.
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Turns a step count into a whole percentage and raises UpdateProgressChanged with it; every
    ''' caller in the class passes TOTAL_STEPS as totalSteps.
    ''' </summary>
    Private Sub RaiseEventStep(ByVal actualStep As Int32, ByVal totalSteps As Int32)
        ' A step of 0 reports 0 here and again at the end of the method, so listeners receive 0
        ' twice.
        If actualStep = 0 Then
            RaiseEvent UpdateProgressChanged(0)
        End If

        If totalSteps = 0 Then
            RaiseEvent UpdateProgressChanged(100)
        End If

        ' The / operator yields a Double and CInt rounds half to even: 7 of 20 gives 35, 3 of 20
        ' gives 15, and 1 of 8 gives 12.5, which becomes 12.
        Dim percentDone As Int32 = CInt(actualStep / totalSteps * 100)

        RaiseEvent UpdateProgressChanged(percentDone)
    End Sub

#End Region

End Class
