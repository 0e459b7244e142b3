' Holds one tachograph disk or day in memory, together with its activity changes and GNSS
' positions, and writes them to the DTDSK, DTACT and DTGNSS tables. The activity and GNSS
' collections are filled first, with DataDSK_ActivityCollection.Add dropping repeated entries.
' DataDSK_Item.DoSave then writes the main row and passes its new or existing id to each
' collection's DoInsertAll. On update, child rows are deleted and reinserted only when
' m_ChangedActivities is set. Deletion removes activities and positions before the main row. Each
' collection is a growable array whose count is kept apart from its length.
Option Strict On
Option Explicit On

Namespace Dictionary


''' <summary>
''' Collects the GNSS positions of one disk and writes each one as a DTGNSS row keyed by the disk
''' id.
''' </summary>
Friend Class DataDSK_GNSSCollection

    ''' <summary>
    ''' One position sample: the constructor fills the fields once and DoInsertAll reads them.
    ''' </summary>
    Friend Class DataDSK_GNSS

        Friend m_DateHead As Date
        Friend m_Kms As Integer
        Friend m_Longitude As Integer ' En centesimas de grado
        Friend m_Latitude As Integer ' En centesimas de grado
        Friend m_Accuracy As Byte
        Friend m_DateGNSS As Date

        Public Sub New(ByVal _DateHead As Date, ByVal _Kms As Integer, _
                       ByVal _Longitude As Integer, ByVal _Latitude As Integer, _
                       ByVal _Accuracy As Byte, ByVal _DateGNSS As Date)
            m_DateHead = _DateHead
            m_Kms = _Kms
            m_Longitude = _Longitude
            m_Latitude = _Latitude
            m_Accuracy = _Accuracy
            m_DateGNSS = _DateGNSS
        End Sub

    End Class

    ''' <summary>
    ''' Always holds at least one slot; only indices below m_MaxItems are real items.
    ''' </summary>
    Private m_Item() As DataDSK_GNSS
    Private m_MaxItems As Integer = 0

    Friend Sub New()

        Me.pClear()
    End Sub

    Public ReadOnly Property Count() As Integer
        Get
            Return Me.m_MaxItems
        End Get
    End Property

    ''' <summary>
    ''' Valid indices run from 0 to Count-1; on an empty collection index 0 still exists and returns
    ''' Nothing.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal _Index As Integer) As DataDSK_GNSS
        Get
            Return Me.m_Item(_Index)
        End Get
    End Property

    Private Sub pClear()
        ReDim Me.m_Item(0)
        Me.m_MaxItems = 0
    End Sub

    Public Sub Add(ByVal _DateHead As Date, ByVal _Kms As Integer, _
                   ByVal _Longitude As Integer, ByVal _Latitude As Integer, _
                   ByVal _Accuracy As Byte, ByVal _DateGNSS As Date)

        Dim oItem As New DataDSK_GNSS(_DateHead, _Kms, _Longitude, _Latitude, _Accuracy, _DateGNSS)

        ' ReDim Preserve to the current count adds exactly one slot, e.g. a count of 3 grows
        ' indices 0..2 to 0..3, so every Add copies the array.
        ReDim Preserve Me.m_Item(Me.m_MaxItems)
        Me.m_Item(Me.m_MaxItems) = oItem
        Me.m_MaxItems += 1
    End Sub

    Public Sub Add(ByVal _GNSS As DigitalTacho.FileTGD.Dictionary.Analize_GNSSRecord)

        ' A missing record is ignored rather than added as an empty position.
        If _GNSS Is Nothing Then Return

        Me.Add(_GNSS.DateHead, _GNSS.Kms, _
               _GNSS.Longitude, _GNSS.Latitude, _GNSS.Accuracy, _
               _GNSS.DateGNSS)
    End Sub

    ''' <summary>
    ''' Inserts one row per item in order and returns False at the first failed insert; rows this
    ''' call already inserted stay in the table.
    ''' </summary>
    Public Function DoInsertAll(ByVal userInfo As UserInfo, ByVal idDSK As Integer) As Boolean
        Dim a As Integer

        For a = 0 To Me.m_MaxItems - 1
            With New Ixtavex.DB.EditSQL(userInfo.WorksDB)
                .Table = "DTGNSS"

                Dim iIdNew As Integer
                ' Each row's id is the highest existing DTGNSS id plus one, read again for every
                ' item, so ids go up by one per row.
                iIdNew = userInfo.WorksDB.DoGetLastInt32("DTGNSS", "id") + 1
                .Add("id", iIdNew)

                .Add("IdDSK", idDSK)
                .Add("Accuracy", Me.m_Item(a).m_Accuracy)
                .Add("DateGNSS", Me.m_Item(a).m_DateGNSS)
                .Add("DateHead", Me.m_Item(a).m_DateHead)
                .Add("Kms", Me.m_Item(a).m_Kms)
                .Add("Latitude", Me.m_Item(a).m_Latitude)
                .Add("Longitude", Me.m_Item(a).m_Longitude)
                If Not .DoInsert Then Return False
            End With
        Next a
        Return True
    End Function

    ' Deletes all the DTGNSS of a diskData
    Public Shared Function DoDeleteGNSSOfDisk(ByVal userInfo As UserInfo, ByVal idDsk As Integer) As Boolean

        ' DataDSK_Item.DoSave calls this before reinserting the positions of a disk whose
        ' activities changed.
        With New Ixtavex.DB.DeleteSQL(userInfo.WorksDB)
            .Table = "DTGNSS"
            .Where.String = "IdDSK=@pIdDSK"
            .Where.AddParam("pIdDSK", idDsk)
            Return .DoDelete
        End With
    End Function


End Class

Partial Friend Class DataDSK_ActivityCollection

    ''' <summary>
    ''' One activity change, stored as seconds from the disk's start date rather than as an absolute
    ''' time.
    ''' </summary>
    Friend Class DataDSK_Activity

        Friend m_Activity As DigitalTacho.FileTGD.Dictionary.eActivitatInfo = CType(1, DigitalTacho.FileTGD.Dictionary.eActivitatInfo) ' Activity (1 .. 5) (default 1)
        Friend m_BeginSeconds As Double = 0
        Friend m_CardSlotNumber As DigitalTacho.FileTGD.Dictionary.eCardSlotNumber
        Friend m_DrivingMode As DigitalTacho.FileTGD.Dictionary.eDrivingMode
        Friend m_CardState As DigitalTacho.FileTGD.Dictionary.eCardState
        Friend m_IsManual As Boolean
        Public Sub New( _
                ByVal m_Activity As DigitalTacho.FileTGD.Dictionary.eActivitatInfo, _
                ByVal m_BeginSeconds As Double, _
                ByVal m_CardSlotNumber As DigitalTacho.FileTGD.Dictionary.eCardSlotNumber, _
                ByVal m_DrivingMode As DigitalTacho.FileTGD.Dictionary.eDrivingMode, _
                ByVal m_CardState As DigitalTacho.FileTGD.Dictionary.eCardState, _
                ByVal _IsManual As Boolean _
            )
            Me.m_Activity = m_Activity
            Me.m_BeginSeconds = m_BeginSeconds
            Me.m_CardSlotNumber = m_CardSlotNumber
            Me.m_DrivingMode = m_DrivingMode
            Me.m_CardState = m_CardState
            Me.m_IsManual = _IsManual
        End Sub

    End Class

    Private m_Item() As DataDSK_Activity
    Private m_MaxItems As Integer = 0

    Friend Sub New()

        Me.pClear()
    End Sub

    Public ReadOnly Property Count() As Integer
        Get
            Return Me.m_MaxItems
        End Get
    End Property

    Default Public ReadOnly Property Item(ByVal _Index As Integer) As DataDSK_Activity
        Get
            Return Me.m_Item(_Index)
        End Get
    End Property

    ''' <summary>
    ''' Turns an analysed activity record into an offset from dateDisk and adds it through Add, so
    ''' the duplicate filters still apply. Non-manual records at or after subDiskEndDate are
    ''' dropped; manual ones always pass this test. Example: a dateDisk at midnight and a DateHour
    ''' of 08:15:30 give 29730 seconds.
    ''' </summary>
    Public Sub AddFromAnalize(ByVal dateDisk As Date, ByVal subDiskEndDate As Date, ByVal act As DigitalTacho.FileTGD.Dictionary.Analize_ActivityRecord)
        If act.DateHour >= subDiskEndDate AndAlso Not act.IsManual Then
            ' If IsManual the date is Date.MinValue ¡¡¡!!!.
            Return
        End If
        Dim secToAdd As Double
        secToAdd = (act.DateHour - dateDisk).TotalSeconds
        Me.Add(act.Activity, secToAdd, act.CardSlotNumber, act.DrivingMode, act.CardState, act.IsManual)
    End Sub

    Private Sub pClear()
        ReDim Me.m_Item(0)
        Me.m_MaxItems = 0
    End Sub

    ''' <summary>
    ''' Appends an activity unless it adds nothing new compared with the last stored one.
    ''' </summary>
    Public Sub Add(ByVal activityName As DigitalTacho.FileTGD.Dictionary.eActivitatInfo, ByVal beginSeconds As Double, _
              ByVal cardSlotNumber As DigitalTacho.FileTGD.Dictionary.eCardSlotNumber, _
              ByVal drivingMode As DigitalTacho.FileTGD.Dictionary.eDrivingMode, _
              ByVal cardState As DigitalTacho.FileTGD.Dictionary.eCardState, _
              ByVal _IsManual As Boolean _
          )
        Dim oItem As DataDSK_Activity
        If Me.m_MaxItems > 0 Then
            ' Example: non-manual Work in one driving mode followed by the same Work and mode
            ' keeps only the first; a change in card slot or card state alone does not count as
            ' new.
            If activityName = Me.m_Item(Me.m_MaxItems - 1).m_Activity AndAlso _
                    drivingMode = Me.m_Item(Me.m_MaxItems - 1).m_DrivingMode AndAlso _
                    _IsManual = Me.m_Item(Me.m_MaxItems - 1).m_IsManual Then
                ' No procede la inserccion de la actividad porque es la misma que la anterior.
                ' Esto sucede por que el bloque de la tarjeta se ha salido, y existe una entrada 
                ' con una actividad diferente, pero la ha insertado el cronotacografo
                ' de forma automática, generando una actividad repetida.
                ' Para optimizar, se verifica si es la misma que la anterior, en tal caso,
                ' no procede insertar.
                ' Pero si es la misma actividad, pero en un tramo de modo recording, no puede
                ' considerararse ya que esta guardando en la tarjeta el modo de conduccion.
                Return
            End If
            ' Reached only when activity, mode or manual flag differ; if both changes fall on the
            ' same second the earlier one stays, e.g. Drive at 3600 then Available at 3600 keeps
            ' Drive.
            If beginSeconds = Me.m_Item(Me.m_MaxItems - 1).m_BeginSeconds Then
                ' Estos cambios de actividades decimales, que habitualmente se producen
                ' al iniciarse la actividad Available, no deben de contemplarse.
                ' Segun los datos analizados los '.8' corresponden al mostrador de sesondos
                ' y siempre se inicia en el siguiente segundo completo
                Return
            End If
        End If

        oItem = New DataDSK_Activity(activityName, beginSeconds, cardSlotNumber, drivingMode, cardState, _IsManual)

        ' Grows the array by one slot, as in the GNSS collection.
        ReDim Preserve Me.m_Item(Me.m_MaxItems)
        Me.m_Item(Me.m_MaxItems) = oItem
        Me.m_MaxItems += 1
    End Sub

    ' Deletes all the DTACT of a diskData
    Public Shared Function DoDeleteActivitiesOfDisk(ByVal userInfo As UserInfo, ByVal idDsk As Integer) As Boolean

        ' DataDSK_Item.DoSave calls this first when it rewrites the activities of an existing
        ' disk.
        With New Ixtavex.DB.DeleteSQL(userInfo.WorksDB)
            .Table = "DTACT"
            .Where.String = "IdDSK=@pIdDSK"
            .Where.AddParam("pIdDSK", idDsk)
            Return .DoDelete
        End With
    End Function

End Class

''' <summary>
''' One DTDSK row: the start and end time, odometer readings, places and per-activity minute totals
''' of a disk or day, plus its activities and positions.
''' </summary>
Friend Class DataDSK_Item

    Private Const TABLE_DTDSK As String = "DTDSK"

    Public Enum eOperation As Integer
        [Nothing] = 0
        Insert = 1
        Update = 2
        Delete = 3
    End Enum

    Friend m_Operation As eOperation = eOperation.Nothing
    ''' <summary>
    ''' -1 means not yet saved; DoSave refuses to update and DoDelete refuses to delete while it
    ''' holds that value.
    ''' </summary>
    Friend Id As Integer = -1 ' EM el IdDSK de la tabla DTDSK
    Friend DateDisk As Date
    Friend BeginSeconds As Integer = 0 ' Segundos de inicio del work
    Friend EndSeconds As Integer = 0 ' Segundos de final del work
    Friend BeginKms As Integer = 0 ' Cuenta-kilometros
    Friend EndKms As Integer = 0 ' Cuenta-kilometros
    Friend BeginNation As Byte = 0 ' Pais del cuenta-kilometros
    Friend BeginRegion As Byte = 0 ' Region del pais .
    Friend EndNation As Byte = 0 ' Pais del cuenta-kilometros
    Friend EndRegion As Byte = 0 ' Region del pais.
    Friend HasPlaces As Boolean = False ' Indica que el day guarda antetiores o futuras posiciones. Es un day que unifica mas de un disco 
    Friend SimulateEndDate As Boolean = False ' Indica que la fecha de cierre del disco/day no esta disponible y la simula 

    ''' <summary>
    ''' Indices 0 to 4 of m_TotalMinutes are read as pause, available, work, drive and manual pause;
    ''' these properties are the only named access to them.
    ''' </summary>
    Public ReadOnly Property TotalMinutesPause() As Integer
        Get
            Return Me.m_TotalMinutes(0)
        End Get
    End Property

    Public ReadOnly Property TotalMinutesPauseManual() As Integer
        Get
            Return Me.m_TotalMinutes(4)
        End Get
    End Property

    Public ReadOnly Property TotalMinutesAvailable() As Integer
        Get
            Return Me.m_TotalMinutes(1)
        End Get
    End Property

    Public ReadOnly Property TotalMinutesWork() As Integer
        Get
            Return Me.m_TotalMinutes(2)
        End Get
    End Property

    Public ReadOnly Property TotalMinutesDrive() As Integer
        Get
            Return Me.m_TotalMinutes(3)
        End Get
    End Property

    ''' <summary>
    ''' True when neither a driver file id nor a vehicle file id is set, both still holding the -1
    ''' default.
    ''' </summary>
    Public ReadOnly Property IsAnalogic() As Boolean
        Get
            If Me.IdFileC = -1 AndAlso Me.IdFileV = -1 Then
                Return True
            End If
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Here any id below 1 counts as absent, while IsAnalogic and IsFromDC test for exactly -1;
    ''' with IdFileC 0 and IdFileV 5 this returns True and IsFromDC also returns True.
    ''' </summary>
    Public ReadOnly Property OnlyFileVehicle() As Boolean
        Get
            If Me.IdFileV > 0 AndAlso Me.IdFileC < 1 Then Return True
            Return False
        End Get
    End Property
    Public ReadOnly Property OnlyFileDriver() As Boolean
        Get
            If IdFileC > 0 AndAlso Me.IdFileV < 1 Then Return True
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Formats the start and end as hours:minutes with the odometer readings, truncating seconds
    ''' and not wrapping hours at 24, e.g. BeginSeconds 27000 gives "7:30" and EndSeconds 95400
    ''' gives "26:30".
    ''' </summary>
    Public Overrides Function ToString() As String
        Dim secNow As Integer
        Dim hNow As Integer
        Dim mNow As Integer
        Dim coment As String

        secNow = Me.BeginSeconds
        hNow = secNow \ 3600
        mNow = (secNow - (hNow * 3600)) \ 60
        coment = String.Format("{0:##0}:{1:00}", hNow, mNow)
        coment &= " " & Me.BeginKms.ToString & " kms"
        coment &= " ->"
        secNow = Me.EndSeconds
        hNow = secNow \ 3600
        mNow = (secNow - (hNow * 3600)) \ 60
        coment &= " " & String.Format("{0:##0}:{1:00}", hNow, mNow)
        coment &= " " & Me.EndKms.ToString & " kms"
        If Me.SimulateEndDate Then coment &= " [SIMULATED]"
        Return coment
    End Function

    ''' <summary>
    ''' Five slots, indices 0 to 4, one per total exposed by the TotalMinutes properties.
    ''' </summary>
    Friend m_TotalMinutes(4) As Integer ' Array que almacena los tiempos de cada actividad 
    Friend IdFileC As Integer = -1
    Friend IdFileV As Integer = -1

    ' Activities tienen los siguientes significados:
    ' 1 Activity 1 = Activity_Pause 
    '           2 = Activity_Available
    '           3 = Activity_Work
    '           4 = Activity_Drive
    Friend Activities As New DataDSK_ActivityCollection

    Friend GNSS As New DataDSK_GNSSCollection

    ''' <summary>
    ''' True for items built in memory, so their first update rewrites the children. The row
    ''' constructor clears it, so saving a loaded item whose activities were left untouched keeps
    ''' the stored DTACT and DTGNSS rows.
    ''' </summary>
    Friend m_ChangedActivities As Boolean = True

    ''' <summary>
    ''' Zeroes all five totals, the same values the array already starts with.
    ''' </summary>
    Public Sub New()
        Dim a As Integer

        a = 0
        Do
            Me.m_TotalMinutes(a) = 0
            a += 1
        Loop While a <= 4
    End Sub

    ''' <summary>
    ''' Builds an item from a DTDSK row; activities and positions are not loaded, only fresh empty
    ''' collections are created.
    ''' </summary>
    Friend Sub New(ByVal oDataRow As DataRow)

        Me.Id = fd.GetInt32(oDataRow, "Id")
        Me.BeginSeconds = fd.GetInt32(oDataRow, "BeginSeconds")
        Me.DateDisk = fd.GetDate(oDataRow, "DateDisk")
        ' DoSave stores EndSeconds negated when the end is simulated; the raw column goes to
        ' DigitalData.ConvertSimulateEndDate together with the two fields it fills.
        DigitalData.ConvertSimulateEndDate(fd.GetInt32(oDataRow, "EndSeconds"), Me.EndSeconds, Me.SimulateEndDate)
        Me.BeginKms = fd.GetInt32(oDataRow, "BeginKms")
        Me.EndKms = fd.GetInt32(oDataRow, "EndKms")
        Me.BeginNation = fd.GetByte(oDataRow, "BeginNation")
        Me.BeginRegion = fd.GetByte(oDataRow, "BeginRegion")
        Me.EndNation = fd.GetByte(oDataRow, "EndNation")
        Me.EndRegion = fd.GetByte(oDataRow, "EndRegion")
        Me.HasPlaces = fd.GetBoolean(oDataRow, "HasPlaces")
        Me.m_TotalMinutes(0) = fd.GetInt32(oDataRow, "TotalMinutesPause")
        Me.m_TotalMinutes(1) = fd.GetInt32(oDataRow, "TotalMinutesAvailable")
        Me.m_TotalMinutes(2) = fd.GetInt32(oDataRow, "TotalMinutesWork")
        Me.m_TotalMinutes(3) = fd.GetInt32(oDataRow, "TotalMinutesDrive")
        Me.m_TotalMinutes(4) = fd.GetInt32(oDataRow, "TotalMinutesPauseManual")
        Me.IdFileC = fd.GetInt32(oDataRow, "IdFileC")
        Me.IdFileV = fd.GetInt32(oDataRow, "IdFileV")

        Me.Activities = New DataDSK_ActivityCollection
        Me.GNSS = New DataDSK_GNSSCollection

        Me.m_ChangedActivities = False
    End Sub

    Public Function IsFromDC() As Boolean
        If Me.IdFileC = -1 Then Return False Else Return True
    End Function

    ''' <summary>
    ''' Same value as the m_TotalMinutes index read by TotalMinutesPauseManual.
    ''' </summary>
    Friend Const ActivityPauseManual As Byte = 4

    ''' <summary>
    ''' With insert True it writes a new DTDSK row using the owning day's keys, then the activities
    ''' and positions under the new id, and only then sets Id. With insert False it updates the row
    ''' found by Id and rewrites the children when m_ChangedActivities is set. A failure partway
    ''' returns False without undoing earlier writes.
    ''' </summary>
    Public Function DoSave(ByVal userInfo As UserInfo, _
            ByVal parentDay As DataDSK_Day, ByVal insert As Boolean) As Boolean

        Dim EndSeconds As Integer
        Dim iIdNew As Integer
        Dim sql As Ixtavex.DB.EditSQL

        ' An update needs a saved Id; with -1 a message box is shown and the save fails.
        If Not insert Then
            If Me.Id = -1 Then
                MsgBox("Error: No se puede modificar el registro 'DataDSK' con fecha " & parentDay.DateDisk)
                Return False
            End If
        End If

        sql = New Ixtavex.DB.EditSQL(userInfo.WorksDB)
        sql.Table = DataDSK_Item.TABLE_DTDSK
        If insert Then
            ' The new id is the highest stored Id plus one.
            iIdNew = userInfo.WorksDB.DoGetLastInt32(DataDSK_Item.TABLE_DTDSK, "Id") + 1
            sql.Add("Id", iIdNew)
            ' The parent-day keys IdORG, IdVEH, IdXOF, CardSlotNumber and DateDisk are written
            ' only on insert, so an update never changes them.
            sql.Add("IdORG", parentDay.IdORG)
            sql.Add("IdVEH", parentDay.IdVEH)
            sql.Add("IdXOF", parentDay.IdXOF)
            sql.Add("CardSlotNumber", CByte(parentDay.CardSlotNumber))
            sql.Add("DateDisk", parentDay.DateDisk)
        End If
        sql.Add("BeginSeconds", Me.BeginSeconds)
        ' A negative value marks a simulated end, e.g. 64800 with SimulateEndDate set is stored as
        ' -64800.
        If SimulateEndDate Then EndSeconds = -Me.EndSeconds Else EndSeconds = Me.EndSeconds
        sql.Add("EndSeconds", EndSeconds)
        sql.Add("BeginKms", Me.BeginKms)
        sql.Add("EndKms", Me.EndKms)
        sql.Add("BeginNation", Me.BeginNation)
        sql.Add("BeginRegion", Me.BeginRegion)
        sql.Add("EndNation", Me.EndNation)
        sql.Add("EndRegion", Me.EndRegion)
        sql.Add("HasPlaces", Me.HasPlaces)
        sql.Add("TotalMinutesPause", Me.m_TotalMinutes(0))
        sql.Add("TotalMinutesAvailable", Me.m_TotalMinutes(1))
        sql.Add("TotalMinutesWork", Me.m_TotalMinutes(2))
        sql.Add("TotalMinutesDrive", Me.m_TotalMinutes(3))
        sql.Add("TotalMinutesPauseManual", Me.m_TotalMinutes(4))
        sql.Add("IdFileC", Me.IdFileC)
        sql.Add("IdFileV", Me.IdFileV)


        If insert Then
            If Not sql.DoInsert Then
                Me.Id = -1
                Return False
            End If
            ' If a child insert fails, the DTDSK row already exists but Id keeps its earlier
            ' value.
            If Not Me.Activities.DoInsertAll(userInfo, iIdNew) Then
                Return False
            End If
            If Not Me.GNSS.DoInsertAll(userInfo, iIdNew) Then
                Return False
            End If
            ' Id is set only after all three inserts succeed.
            Me.Id = iIdNew
        Else
            sql.Where = wf_GetKeyWhere(Me.Id)
            If Not sql.DoUpdate Then
                Return False
            End If
            '
            ' Al actualizar, en primer lugar se borran las
            '   actividades y coordenadas anteriores, y despues se actualizan las nuevas,
            '   que pueden aportarse nuevas y seguro que han cambiado.
            '
            If Me.m_ChangedActivities Then
                ' Old children are removed before the new ones are inserted, so rows for this disk
                ' are not doubled; a failure after the deletes leaves the disk with only the
                ' children written so far.
                If Not DataDSK_ActivityCollection.DoDeleteActivitiesOfDisk(userInfo, Me.Id) Then Return False
                If Not DataDSK_GNSSCollection.DoDeleteGNSSOfDisk(userInfo, Me.Id) Then Return False
                If Not Me.Activities.DoInsertAll(userInfo, Me.Id) Then Return False
                If Not Me.GNSS.DoInsertAll(userInfo, Me.Id) Then Return False
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Refuses unsaved items; otherwise the shared overload removes the activities, the positions
    ''' and the row itself.
    ''' </summary>
    Friend Function DoDelete(ByVal userInfo As UserInfo) As Boolean

        If Me.Id = -1 Then
            MsgBox(My.Resources.Messages.NoSePuedeEliminarRegDataDSK)
            Return False
        End If
        Return DataDSK_Item.DoDelete(userInfo, Me.Id)
    End Function

    ''' <summary>
    ''' Builds the WHERE clause that DoSave uses to target one DTDSK row by Id.
    ''' </summary>
    Private Shared Function wf_GetKeyWhere(
                          ByVal Id As Integer) As Ixtavex.DB.WhereSQL

        Dim oWhere As New Ixtavex.DB.WhereSQL
        With oWhere
            .String = "Id=@pId"
            .AddParam("pId", Id)
        End With
        Return oWhere
    End Function

    ''' <summary>
    ''' Deletes the children before the main row and stops at the first failed delete, so a failure
    ''' can leave the DTDSK row in place with some children already gone.
    ''' </summary>
    Public Shared Function DoDelete(ByVal userInfo As UserInfo, ByVal _IdDSK As Integer) As Boolean

        '
        ' Proceso de borrar Actividades
        '
        With New Ixtavex.DB.DeleteSQL(userInfo.WorksDB)
            .Table = "DTACT"
            .Where.String = "IdDSK=@p1"
            .Where.AddParam("p1", CInt(_IdDSK))
            If Not .DoDelete Then Return False
        End With

        '
        ' Proceso de borrar coordenadas
        '
        With New Ixtavex.DB.DeleteSQL(userInfo.WorksDB)
            .Table = "DTGNSS"
            .Where.String = "IdDSK=@p1"
            .Where.AddParam("p1", CInt(_IdDSK))
            If Not .DoDelete Then Return False
        End With

        '
        ' Proceso de borrar el DSK
        '
        With New Ixtavex.DB.DeleteSQL(userInfo.WorksDB)
            .Table = DataDSK_Item.TABLE_DTDSK
            .Where.String = "Id=@p1"
            .Where.AddParam("p1", CInt(_IdDSK))
            If Not .DoDelete Then Return False
        End With
        Return True
    End Function

End Class

''' <summary>
''' Growable list of DataDSK_Item that keeps the same one-slot minimum array as the other
''' collections.
''' </summary>
Friend Class DataDSK_ItemCollection

    Private m_Item() As DataDSK_Item
    Private m_MaxItems As Integer = 0

    Public Sub New()

        MyBase.New()
        ReDim Me.m_Item(0)
        Me.m_MaxItems = 0
    End Sub

    Public ReadOnly Property Count() As Integer
        Get
            Return Me.m_MaxItems
        End Get
    End Property

    Default Public ReadOnly Property Item(ByVal _Index As Integer) As DataDSK_Item
        Get
            ' On an empty collection index 0 returns Nothing instead of throwing.
            Return Me.m_Item(_Index)
        End Get
    End Property


    Public Sub Add(ByVal _New As DataDSK_Item)

        ' Grows by one slot per call, with no check for duplicates or Nothing.
        ReDim Preserve Me.m_Item(Me.m_MaxItems)
        Me.m_Item(Me.m_MaxItems) = _New
        Me.m_MaxItems += 1
    End Sub
End Class
End Namespace
