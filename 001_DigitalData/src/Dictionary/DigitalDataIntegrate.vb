' Merges a vehicle's tachograph day records ("disks") into the DTDSK table and provides record
' access for the DTFAULT and DTFERRY tables. DataDSK_Global groups incoming disks into DataDSK_Day
' buckets keyed by organisation, vehicle, driver, card slot and calendar day. SaveDisk then calls
' each bucket's DoSave in insertion order. Each bucket reads its stored disks, flags some for
' deletion, matches the new disks against them by start time, and writes the resulting Insert,
' Update and Delete operations. DataFault and DataFerry follow one pattern: a constructor with -1
' ids, a private row loader, an insert that allocates the next Id, a keyed update and a keyed
' delete.
Option Explicit On
Option Strict On

Imports Ixtavex.CfgCommonApplic.BD
Imports Ixtavex.DB
Imports DigitalTacho
Imports DigitalTacho.FileTGD
Imports DigitalTacho.FileTGD.Dictionary
Imports System.Math


Namespace Dictionary

    ''' <summary>
    ''' Holds the new disks for one organisation, vehicle, driver, card slot and day, and reconciles
    ''' them with the disks already stored for that same key. The key fields must be set before
    ''' DoSave, because pDoReadAll filters on all five of them.
    ''' </summary>
    Friend Class DataDSK_Day
        ''' <summary>
        ''' Tolerance of 180 seconds. Two disks whose start times differ by no more than this are
        ''' treated as the same disk, and an end time moves only when it differs by more than this.
        ''' </summary>
        Const fMargeSeconds As Integer = 3 * 60

        ''' <summary>
        ''' These five fields form the lookup key used by pDoReadAll and by DataDSK_Global.AddItem.
        ''' They stay at -1, DateNull or Unknown until AddItem fills them in.
        ''' </summary>
        Friend IdORG As Integer = -1
        Friend IdXOF As Integer = -1
        Friend IdVEH As Integer = -1
        Friend DateDisk As Date = DateNull
        Friend CardSlotNumber As eCardSlotNumber = eCardSlotNumber.Unknown


        ''' <summary>
        ''' The incoming disks for this day, in the order AddItem received them. DoSave's
        ''' equal-count branch pairs them by position with the stored disks, which are ordered by
        ''' BeginSeconds.
        ''' </summary>
        Property Items() As DataDSK_ItemCollection = New DataDSK_ItemCollection

        ''' <summary>
        ''' Marks operations on the stored disks, merges the new ones in, and then persists them.
        ''' _IsLast is True only for the final day bucket. _IsFileVeh says whether the data comes
        ''' from a vehicle file. It returns False as soon as any single write fails.
        ''' </summary>
        Function DoSave(ByVal userInfo As UserInfo, _
                     ByVal _IsLast As Boolean, ByVal _IsFileVeh As Boolean) As Boolean
            'capturar de la base de datos
            Dim colDiscosBD As DataDSK_ItemCollection = Me.pDoReadAll(userInfo)

            Dim j As Integer
            Dim i As Integer
            Dim k As Integer

            '1. Pasar a la colección de la base de datos los nuevos registros
            If colDiscosBD Is Nothing Then   'no tiene a discos
                ' When no disks are stored, or the read fails, every new disk is queued for
                ' insertion and no matching is done.
                colDiscosBD = New DataDSK_ItemCollection
                '2. Dar de alta los discos que no existen en la base de datos
                '2.1 si no existe en la de base de datos
                For j = 0 To Me.Items.Count - 1
                    Me.Items(j).m_Operation = DataDSK_Item.eOperation.Insert
                    colDiscosBD.Add(Me.Items(j))
                Next
            Else
                ' The first pass flags stored disks for deletion. pSetCheck may later turn a
                ' flagged disk back into an Update or Nothing when a new disk matches its start
                ' time. Analogic disks are never flagged.
                For j = 0 To colDiscosBD.Count - 1
                    If Not colDiscosBD.Item(j).IsAnalogic Then    'nunca borrar los analógicos
                        ' For a vehicle file on any day except the last, disks that came only from
                        ' driver data are left untouched.
                        If _IsFileVeh AndAlso Not _IsLast AndAlso colDiscosBD.Item(j).OnlyFileDriver Then
                            'los de los ficheros del autocar, o solo está el vehículo, 
                            'no borrar los que son sólo del conductor porque ya tengo 
                            'el registro VehTacho que abarca a todos los días.
                            'si es el último me sirve la BD de ConductorTacho del origen de datos
                            GoTo continue_for_i
                        End If

                        ' When there are more new disks than stored ones, every stored disk that
                        ' did not come only from driver data is flagged. Only those that pSetCheck
                        ' rematches survive.
                        If Me.Items.Count > colDiscosBD.Count Then
                            'Si el disco de la base de datos es de tipo FileDriver no borrar
                            'porque puede el caso de actividades día a día de origen de datos
                            If Not colDiscosBD.Item(j).OnlyFileDriver Then
                                'Si me vengo a tterminados la jornada o descaso
                                'El disco de la base de datos está de más, hay que borrarlo
                                'y ver si su novedad supone una actualización
                                colDiscosBD.Item(j).m_Operation = DataDSK_Item.eOperation.Delete
                            End If
                        ElseIf Me.Items.Count = colDiscosBD.Count Then
                            ' With equal counts, stored disk j is compared with new disk j. A
                            ' stored disk is flagged if it ends earlier than its new counterpart,
                            ' lacks kilometres the new disk has, or lacks a vehicle file id (below
                            ' 1) the new disk has.
                            If colDiscosBD.Item(j).EndSeconds < Me.Items(j).EndSeconds Then
                                colDiscosBD.Item(j).m_Operation = DataDSK_Item.eOperation.Delete
                            Else
                                If (colDiscosBD.Item(j).BeginKms = -1 OrElse colDiscosBD.Item(j).EndKms = -1) _
                                    AndAlso (Me.Items.Item(j).BeginKms > -1 AndAlso Me.Items.Item(j).EndKms > -1) Then
                                    colDiscosBD.Item(j).m_Operation = DataDSK_Item.eOperation.Delete
                                    ' Skips the vehicle-file check, because the disk is already
                                    ' flagged.
                                    GoTo continue_for_i
                                End If
                                If colDiscosBD.Item(j).IdFileV < 1 AndAlso Me.Items.Item(j).IdFileV > 0 Then
                                    colDiscosBD.Item(j).m_Operation = DataDSK_Item.eOperation.Delete
                                End If
                            End If
                        Else
                            ' With fewer new disks than stored ones, a stored disk is flagged if
                            ' it ends within 60 seconds after the last new disk ends. For example,
                            ' if the last new disk ends at 36000, a stored end of 36060 is flagged
                            ' and 36061 is kept.
                            If colDiscosBD.Item(j).EndSeconds <= Me.Items(Me.Items.Count - 1).EndSeconds + 60 Then
                                colDiscosBD.Item(j).m_Operation = DataDSK_Item.eOperation.Delete
                            End If
                        End If
                    End If
continue_for_i:
                Next

                '3. Capturar las novedades
                For i = 0 To Me.Items.Count - 1
                    ' Matches each new disk against the stored list. Any new disk that fails to
                    ' match is appended to that list, so a later new disk can match one appended
                    ' earlier.
                    Me.pSetCheck(colDiscosBD, Me.Items(i))
                Next
            End If

            '4. Grabar las novedades en la base de datos
            Return Me.pDoSave(userInfo, colDiscosBD)
        End Function

        ''' <summary>
        ''' Runs the operation recorded on each disk in list order, passing this day bucket as
        ''' context. Disks marked Nothing are skipped. It stops at the first failed write, so disks
        ''' earlier in the list stay written.
        ''' </summary>
        Private Function pDoSave(ByVal userInfo As UserInfo, ByVal colDiscos As DataDSK_ItemCollection) As Boolean
            Dim oDisk As DataDSK_Item
            For i As Integer = 0 To colDiscos.Count - 1
                oDisk = colDiscos(i)
                ' HasPlaces is set on every disk before it is saved or deleted.
                oDisk.HasPlaces = True
                Select Case oDisk.m_Operation
                    Case DataDSK_Item.eOperation.Insert
                        If Not oDisk.DoSave(userInfo, Me, True) Then
                            Return False
                        End If
                    Case DataDSK_Item.eOperation.Update
                        If Not oDisk.DoSave(userInfo, Me, False) Then
                            Return False
                        End If
                    Case DataDSK_Item.eOperation.Delete
                        If Not oDisk.DoDelete(userInfo) Then
                            Return False
                        End If
                End Select
            Next
            'recargar los DSK a ver si hay modificaciones en los datos de BD
            Me.pDoReadAll(userInfo)
            Return True
        End Function

        ''' <summary>
        ''' Finds the first stored disk whose start lies within 180 seconds of the new disk's start.
        ''' For example, 28800 matches a stored 28950 but not 29000. Without a match, the new disk
        ''' is appended with Insert. With a match, the new times, activities, kilometres and file id
        ''' are copied onto the stored disk.
        ''' </summary>
        Private Sub pSetCheck(ByVal oItemsDB As DataDSK_ItemCollection, ByVal oNewItem As DataDSK_Item)
            Dim idx As Integer = -1
            For i As Integer = 0 To oItemsDB.Count - 1
                Dim diskDB As DataDSK_Item = oItemsDB.Item(i)
                If Abs(diskDB.BeginSeconds - oNewItem.BeginSeconds) <= fMargeSeconds Then
                    idx = i
                    Exit For
                End If
            Next
            If idx = -1 Then
                oNewItem.m_Operation = DataDSK_Item.eOperation.Insert
                oNewItem.HasPlaces = True
                oItemsDB.Add(oNewItem)
            Else
                Dim oItemBD As DataDSK_Item = oItemsDB.Item(idx)
                Dim hasChanged As Boolean = False
                ' Times and activities are copied before kilometres. pMoveValuesTimes may reset
                ' EndKms to -1, which lets pMoveValuesKms then fill it from the new disk.
                Me.pMoveValuesTimes(oNewItem, oItemBD)
                hasChanged = True
                If Me.pMoveValuesKms(oNewItem, oItemBD) Then
                    hasChanged = True
                End If
                ' A disk from driver-card data updates only the driver file id (IdFileC). Any
                ' other disk updates only the vehicle file id (IdFileV).
                If oNewItem.IsFromDC Then
                    If oItemBD.IdFileC <> oNewItem.IdFileC Then
                        oItemBD.IdFileC = oNewItem.IdFileC
                        hasChanged = True
                    End If

                Else
                    If oItemBD.IdFileV <> oNewItem.IdFileV Then
                        oItemBD.IdFileV = oNewItem.IdFileV
                        hasChanged = True
                    End If
                End If

                ' Only a disk flagged for deletion in DoSave is revived here. A matched disk with
                ' any other operation keeps it unchanged.
                If oItemBD.m_Operation = DataDSK_Item.eOperation.Delete Then
                    If hasChanged Then
                        oItemBD.m_Operation = DataDSK_Item.eOperation.Update
                    Else
                        oItemBD.m_Operation = DataDSK_Item.eOperation.Nothing
                    End If
                End If
            End If
        End Sub

        ''' <summary>
        ''' Copies timing data from the new disk onto the stored one. Nothing is copied when the new
        ''' disk's end date is simulated.
        ''' </summary>
        Private Shared Sub pMoveValuesTimes(ByVal oFromDSK As DataDSK_Item, ByVal oToDskDB As DataDSK_Item)
            If Not oFromDSK.SimulateEndDate Then

                ' The end time moves only when it shifts by more than 180 seconds. For example,
                ' stored 36000 against new 36100 is kept, while new 36300 replaces it. In that
                ' case the end kilometres and end location are cleared, so pMoveValuesKms can take
                ' them from the new disk.
                If Abs(oFromDSK.EndSeconds - oToDskDB.EndSeconds) > fMargeSeconds Then
                    oToDskDB.EndSeconds = oFromDSK.EndSeconds
                    ' Verifico si en el nuevo no tiene kilómetros
                    ' luego los borra poruqe ya cambió de conductor  
                    oToDskDB.EndKms = -1
                    oToDskDB.EndNation = 0
                    oToDskDB.EndRegion = 0
                End If

                ' Activities are rebuilt from an empty collection, so the stored disk ends with
                ' exactly the new disk's activities.
                oToDskDB.Activities = New DataDSK_ActivityCollection
                For i As Integer = 0 To oFromDSK.Activities.Count - 1
                    oToDskDB.Activities.Add( _
                        oFromDSK.Activities(i).m_Activity, _
                        oFromDSK.Activities(i).m_BeginSeconds, _
                        oFromDSK.Activities(i).m_CardSlotNumber, _
                        oFromDSK.Activities(i).m_DrivingMode, _
                        oFromDSK.Activities(i).m_CardState, _
                        oFromDSK.Activities(i).m_IsManual)
                Next
                ' GNSS points are added to the stored disk's existing GNSS collection.
                For i As Integer = 0 To oFromDSK.GNSS.Count - 1
                    oToDskDB.GNSS.Add( _
                        oFromDSK.GNSS(i).m_DateHead, _
                        oFromDSK.GNSS(i).m_Kms, _
                        oFromDSK.GNSS(i).m_Longitude, _
                        oFromDSK.GNSS(i).m_Latitude, _
                        oFromDSK.GNSS(i).m_Accuracy, _
                        oFromDSK.GNSS(i).m_DateGNSS)
                Next
                ' Copies all five totals, indexes 0 to 4. Index 4 is assigned separately after the
                ' loop over 0 to 3.
                For i As Integer = 0 To 3
                    oToDskDB.m_TotalMinutes(i) = oFromDSK.m_TotalMinutes(i)
                Next
                oToDskDB.m_TotalMinutes(4) = oFromDSK.m_TotalMinutes(4)

                ' Marks the activities as changed on the stored disk.
                oToDskDB.m_ChangedActivities = True
            End If
        End Sub

        ''' <summary>
        ''' Pasa los valores del DSK de actualización al de BD
        ''' </summary>
        ''' <param name="oFromDSK">Disco actual (nuevo, de actualización)</param>
        ''' <param name="oToDSK">disco en BD</param>
        ''' <returns>Si ha habido alguna actualización</returns>
        Private Shared Function pMoveValuesKms(ByVal oFromDSK As DataDSK_Item, ByVal oToDSK As DataDSK_Item) As Boolean
            ' Only the begin and end fill-ins below set this flag. The driver-only to vehicle-only
            ' overwrite just after does not.
            Dim hasChanged As Boolean = False

            ' When the stored disk came only from driver data and the new one only from vehicle
            ' data, both kilometre values are overwritten. Because of this, the checks below then
            ' see positive stored values and do not count those kilometres as a change.
            If oToDSK.OnlyFileDriver AndAlso oFromDSK.OnlyFileVehicle Then
                oToDSK.BeginKms = oFromDSK.BeginKms
                oToDSK.EndKms = oFromDSK.EndKms
            End If
            ' A positive new value fills a stored begin kilometre of 0 or -1, together with its
            ' nation and region. Otherwise, a missing begin nation is filled alone, and region
            ' travels with nation. For example, stored -1 with new 120500 copies 120500.
            If oToDSK.BeginKms <= 0 AndAlso oFromDSK.BeginKms > 0 Then
                oToDSK.BeginKms = oFromDSK.BeginKms
                oToDSK.BeginNation = oFromDSK.BeginNation
                oToDSK.BeginRegion = oFromDSK.BeginRegion
                hasChanged = True
            ElseIf oToDSK.BeginNation = 0 AndAlso oFromDSK.BeginNation <> 0 Then
                oToDSK.BeginNation = oFromDSK.BeginNation
                oToDSK.BeginRegion = oFromDSK.BeginRegion
                hasChanged = True
            End If

            ' The end side follows the same rule: a missing kilometre brings its location along,
            ' and otherwise only a missing nation is filled.
            If oToDSK.EndKms <= 0 AndAlso oFromDSK.EndKms > 0 Then
                oToDSK.EndKms = oFromDSK.EndKms
                oToDSK.EndNation = oFromDSK.EndNation
                oToDSK.EndRegion = oFromDSK.EndRegion
                hasChanged = True
            ElseIf oToDSK.EndNation = 0 AndAlso oFromDSK.EndNation <> 0 Then
                oToDSK.EndNation = oFromDSK.EndNation
                oToDSK.EndRegion = oFromDSK.EndRegion
                hasChanged = True
            End If

            Return hasChanged
        End Function

        ''' <summary>
        ''' Deletes the DTDSK row with this Id, then the DTACT rows linked to it by IdDSK. The
        ''' activity rows are deleted only if the first delete succeeds. The result is that of the
        ''' last delete attempted.
        ''' </summary>
        Public Shared Function DeleteDisk(ByVal userInfo As UserInfo, ByVal idDisk As Integer) As Boolean
            Dim oDel As New DeleteSQL(userInfo.WorksDB)
            oDel.Table = "DTDSK"
            oDel.Where.String = "Id = @pidDisk"
            oDel.Where.Parameters.Add("pidDisk", idDisk)
            If oDel.DoDelete Then
                oDel = New DeleteSQL(userInfo.WorksDB)
                oDel.Table = "DTACT"
                oDel.Where.String = "IdDSK = @pidDisk"
                oDel.Where.Parameters.Add("pidDisk", idDisk)
                Return oDel.DoDelete
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' Queries the disks of a vehicle on one date whose second ranges overlap [beginSeconds,
        ''' endSeconds]. The endpoints count as overlap. A collection is returned only when two or
        ''' more rows match. No match, a single match or a failed query all return Nothing.
        ''' </summary>
        Public Shared Function GetDiscosEnEquipo(ByVal userInfo As UserInfo, _
                                        ByVal dateDisk As Date, _
                                        ByVal idVeh As Integer, _
                                        ByVal beginSeconds As Integer, _
                                        ByVal endSeconds As Integer) As DataDSK_ItemCollection
            Dim oQuery As New QuerySQL(userInfo.WorksDB)
            oQuery.Where.String = "dateDisk=@pDateDisk"
            oQuery.Where.String &= " And IdVEH=@pIdVEH"
            oQuery.Where.String &= " And endSeconds >= @pBeginSeconds"
            oQuery.Where.String &= " And beginSeconds <= @pEndSeconds"
            'Fecha de las 00:00:00
            oQuery.Where.AddParam("pDateDisk", dateDisk)
            oQuery.Where.AddParam("pIdVEH", idVeh)
            oQuery.Where.AddParam("pBeginSeconds", beginSeconds)
            oQuery.Where.AddParam("pEndSeconds", endSeconds)
            oQuery.Select = "*"
            oQuery.FromTable = "DTDSK"
            oQuery.RecTop = -1
            If userInfo.WorksDB.DoQuery(oQuery) Then
                If oQuery.ResultsRows.Count > 1 Then
                    Dim oItems As New DataDSK_ItemCollection
                    Dim oReg As DataRow
                    For i As Integer = 0 To oQuery.ResultsRows.Count - 1
                        oReg = oQuery.ResultsRows(i)
                        oItems.Add(New DataDSK_Item(oReg))
                    Next
                    Return oItems
                End If
            End If
            Return Nothing
        End Function

        ''' <summary>
        ''' Sets DrivingMode to 1 on every DTACT row of the given disk. The result is that of the
        ''' update call.
        ''' </summary>
        Public Shared Function SetConduccionEquipo(ByVal userInfo As UserInfo, _
                                        ByVal idDisk As Integer) As Boolean
            Dim oEdi As New EditSQL(userInfo.WorksDB)
            With oEdi
                .Table = "DTACT"
                .Where.String = "IdDSK = @pidDisk"
                .Where.AddParam("pidDisk", idDisk)
                .add("DrivingMode", 1)
                Return oEdi.DoUpdate
            End With
        End Function

        ''' <summary>
        ''' Returns the first DTDSK row with this Id as a disk, or Nothing when there is no row or
        ''' the query fails.
        ''' </summary>
        Public Shared Function GetDisk(ByVal userInfo As UserInfo, _
                                       ByVal idDisk As Integer) As DataDSK_Item
            Dim oQuery As New QuerySQL(userInfo.WorksDB)
            With oQuery
                .Where.String = "Id=@pIdDisk"
                .Where.AddParam("pIdDisk", idDisk)
                .Select = "*"
                .FromTable = "DTDSK"
                .RecTop = -1
            End With
            If userInfo.WorksDB.DoQuery(oQuery) Then
                If oQuery.ResultsRows.Count = 0 Then
                    Return Nothing
                Else
                    Return New DataDSK_Item(oQuery.ResultsRows(0))
                End If
            End If
            Return Nothing
        End Function
        ''' <summary>
        ''' Reads the stored disks for this bucket's five-part key. It returns Nothing when there
        ''' are none or the query fails, and DoSave treats either case as "no stored disks".
        ''' </summary>
        Private Function pDoReadAll(ByVal userInfo As UserInfo) As DataDSK_ItemCollection
            Dim oQuery As New QuerySQL(userInfo.WorksDB)
            oQuery.Where.String = "IdORG=@pIdORG"
            oQuery.Where.String &= " and IdVEH=@pIdVEH"
            oQuery.Where.String &= " and IdXOF=@pIdXOF"
            oQuery.Where.String &= " and CardSlotNumber=@pCardSlotNumber"
            oQuery.Where.String &= " and DateDisk=@pDate"
            oQuery.Where.AddParam("pIdORG", Me.IdORG)
            oQuery.Where.AddParam("pIdVEH", Me.IdVEH)
            oQuery.Where.AddParam("pIdXOF", Me.IdXOF)
            oQuery.Where.AddParam("pCardSlotNumber", CType(Me.CardSlotNumber, Byte))
            oQuery.Where.AddParam("pDate", Me.DateDisk)
            ' Sorting by start time fixes the order that DoSave's positional comparison relies on.
            oQuery.Order = "BeginSeconds"
            oQuery.Select = "*"
            oQuery.FromTable = "DTDSK"
            oQuery.RecTop = -1
            If userInfo.WorksDB.DoQuery(oQuery) Then
                If oQuery.ResultsRows.Count = 0 Then
                    Return Nothing
                End If
                Dim oItems As New DataDSK_ItemCollection
                Dim oReg As DataRow
                For i As Integer = 0 To oQuery.ResultsRows.Count - 1
                    oReg = oQuery.ResultsRows(i)
                    oItems.Add(New DataDSK_Item(oReg))
                Next
                Return oItems
            End If
            Return Nothing
        End Function
    End Class

    ''' <summary>
    ''' Collects incoming disks into one DataDSK_Day per distinct key, then saves the days in the
    ''' order they were first seen.
    ''' </summary>
    Friend Class DataDSK_Global
        ''' <summary>
        ''' Only slots 0 to MaxDays - 1 are in use. After ClearItems the array holds one empty slot
        ''' while MaxDays is 0.
        ''' </summary>
        Friend Days() As DataDSK_Day
        Friend MaxDays As Integer = 0

        Friend Sub New()
            Me.ClearItems()
        End Sub
        ''' <summary>
        ''' Resets the collection to one unused slot and a count of zero, so AddItem can fill slot 0
        ''' first.
        ''' </summary>
        Friend Sub ClearItems()
            Me.Days = New DataDSK_Day(0) {}
            Me.MaxDays = 0
        End Sub
        ''' <summary>
        ''' Adds a disk to the day with the same organisation, vehicle, driver, card slot and
        ''' calendar date, creating that day when none matches. The search is linear over the days
        ''' in use.
        ''' </summary>
        Friend Sub AddItem(ByVal idORG As Integer, ByVal idVeh As Integer, ByVal idXof As Integer, _
                            ByVal cardSlotNumber As eCardSlotNumber, ByVal dateDisk As Date, ByVal disk As DataDSK_Item)
            ' Truncating to midnight puts disks from any time on the same date into one day.
            Dim oDate As Date = dateDisk.Date 'al día
            Dim oDia As DataDSK_Day
            For i As Integer = 0 To Me.MaxDays - 1
                oDia = Me.Days(i)
                'buscar si existe
                If oDia.IdORG = idORG AndAlso oDia.IdVEH = idVeh AndAlso oDia.IdXOF = idXof AndAlso _
                    oDia.CardSlotNumber = cardSlotNumber AndAlso oDia.DateDisk = oDate Then
                    oDia.Items.Add(disk)
                    Return
                End If
            Next
            'no existe el dia, hay que crearlo
            oDia = New DataDSK_Day
            oDia.IdORG = idORG
            oDia.IdVEH = idVeh
            oDia.IdXOF = idXof
            oDia.CardSlotNumber = cardSlotNumber
            oDia.DateDisk = oDate
            oDia.Items.Add(disk)
            'redimensionar el conjunto de DSKs
            ReDim Preserve Me.Days(Me.MaxDays)
            Me.Days(Me.MaxDays) = oDia
            Me.MaxDays += 1
        End Sub

        ''' <summary>
        ''' Saves each day in insertion order and marks only the final one as the last. It stops at
        ''' the first day whose save fails, so the days before it remain written.
        ''' </summary>
        Friend Function SaveDisk(ByVal userInfo As UserInfo, ByVal _IsFileVeh As Boolean) As Boolean
            For i As Integer = 0 To Me.MaxDays - 1
                Dim oDay = Me.Days(i)
                If Not oDay.DoSave(userInfo, i = Me.MaxDays - 1, _IsFileVeh) Then
                    Return False
                End If
            Next
            Return True
        End Function
    End Class

    ''' <summary>
    ''' Record for a row of DTFAULT. An Id of -1 means the record has not been loaded or saved.
    ''' </summary>
    Public Class DataFault
        Private Const fTable As String = "DTFAULT"
        Friend m_Id As Integer
        Friend m_IdORG As Integer
        Friend m_IdXOF As Integer
        Friend m_IdVEH As Integer
        Friend m_Category As eAnalizeCategoryEvent
        Friend m_Type As Byte
        Friend m_BeginDate As Date
        Friend m_EndDate As Date
        Friend m_AverageSpeed As Byte
        Friend m_MaxSpeed As Byte
        Friend m_CardSlotNumber As eCardSlotNumber
        Friend m_IdFileC As Integer
        Friend m_IdFileV As Integer

        ''' <summary>
        ''' Defaults mark the record as empty: ids of -1, null dates, category 0 and zero file ids.
        ''' </summary>
        Sub New()
            Me.m_Id = -1
            Me.m_IdORG = -1
            Me.m_IdXOF = -1
            Me.m_IdVEH = -1
            Me.m_Category = CType(0, eAnalizeCategoryEvent)
            Me.m_Type = 0
            Me.m_BeginDate = Constants.DateNull
            Me.m_EndDate = Constants.DateNull
            Me.m_AverageSpeed = 0
            Me.m_MaxSpeed = 0
            Me.m_CardSlotNumber = eCardSlotNumber.Unknown
            Me.m_IdFileC = 0
            Me.m_IdFileV = 0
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
        Public ReadOnly Property IdXOF() As Integer
            Get
                Return Me.m_IdXOF
            End Get
        End Property
        Public ReadOnly Property IdVEH() As Integer
            Get
                Return Me.m_IdVEH
            End Get
        End Property
        Public ReadOnly Property Category() As eAnalizeCategoryEvent
            Get
                Return Me.m_Category
            End Get
        End Property
        Public ReadOnly Property Type() As Byte
            Get
                Return Me.m_Type
            End Get
        End Property
        Public ReadOnly Property BeginDate() As Date
            Get
                Return Me.m_BeginDate
            End Get
        End Property
        Public ReadOnly Property EndDate() As Date
            Get
                Return Me.m_EndDate
            End Get
        End Property
        Public ReadOnly Property AverageSpeed() As Byte
            Get
                Return Me.m_AverageSpeed
            End Get
        End Property
        Public ReadOnly Property MaxSpeed() As Byte
            Get
                Return Me.m_MaxSpeed
            End Get
        End Property
        Public ReadOnly Property CardSlotNumber() As eCardSlotNumber
            Get
                Return Me.m_CardSlotNumber
            End Get
        End Property
        Public ReadOnly Property IdFileC() As Integer
            Get
                Return Me.m_IdFileC
            End Get
        End Property
        Public ReadOnly Property IdFileV() As Integer
            Get
                Return Me.m_IdFileV
            End Get
        End Property

        ''' <summary>
        ''' Looks up a fault by primary key. A record is always returned, and its Id stays -1 when
        ''' the query does not succeed.
        ''' </summary>
        Public Shared Function Find( _
                        ByVal userInfo As UserInfo, _
                        ByVal _Id As Integer) As DataFault

            Dim oQuery As New QuerySQL(userInfo.WorksDB)
            oQuery.Where = wf_GetKeyWhere(_Id)
            Return wf_Find(userInfo, oQuery)
        End Function
        ''' <summary>
        ''' Looks up a fault whose organisation, driver, vehicle, exact begin date and type all
        ''' match.
        ''' </summary>
        Public Shared Function FindByCompose( _
                        ByVal userInfo As UserInfo, _
                        ByVal _IdORG As Integer, _
                        ByVal idXof As Integer, _
                        ByVal idVeh As Integer, _
                        ByVal _BeginDate As Date, _
                        ByVal _TypeFault As Byte) As DataFault

            Dim oQuery As New QuerySQL(userInfo.WorksDB)
            oQuery.Where.String = "IdORG=@pIdORG"
            oQuery.Where.String &= " and IdXOF=@pIdXOF"
            oQuery.Where.String &= " and IdVEH=@pIdVEH"
            oQuery.Where.String &= " and BeginDate=@pBeginDate"
            oQuery.Where.String &= " and Type=@pType"
            oQuery.Where.AddParam("pIdORG", _IdORG)
            oQuery.Where.AddParam("pIdXOF", idXof)
            oQuery.Where.AddParam("pIdVEH", idVeh)
            oQuery.Where.AddParam("pBeginDate", _BeginDate)
            oQuery.Where.AddParam("pType", _TypeFault)
            Return wf_Find(userInfo, oQuery)
        End Function
        ''' <summary>
        ''' Completes the query with table and row limit, then copies the first result row into a
        ''' new record. When the query fails, the record keeps its constructor defaults.
        ''' </summary>
        Private Shared Function wf_Find( _
                          ByVal oUserInfo As UserInfo, _
                          ByVal oQuery As QuerySQL) As DataFault

            Dim oRecord As New DataFault
            With oQuery
                ' En Select ponemos la relacion de campos que nos interesa
                .Select = "*"
                .FromTable = fTable
                ' Only the first matching row is requested, so only one record can ever be
                ' returned.
                .RecTop = 1
            End With
            'ejecutamos la consulta
            If oUserInfo.WorksDB.DoQuery(oQuery) Then
                ' Asignamos valores a cada propiedad de la clase DataFault
                Dim DtRow As DataRow = oQuery.ResultsRows(0)
                oRecord.m_Id = fd.GetInt32(DtRow, "Id")
                oRecord.m_IdORG = fd.GetInt32(DtRow, "IdORG")
                oRecord.m_IdXOF = fd.GetInt32(DtRow, "IdXOF")
                oRecord.m_IdVEH = fd.GetInt32(DtRow, "IdVEH")
                oRecord.m_Category = fd.GetCategoryEvent(DtRow, "Category")
                oRecord.m_Type = fd.GetByte(DtRow, "Type")
                oRecord.m_BeginDate = fd.GetDate(DtRow, "BeginDate")
                oRecord.m_EndDate = fd.GetDate(DtRow, "EndDate")
                oRecord.m_CardSlotNumber = fd.GetCardSlotNumber(DtRow, "CardSlotNumber")
                oRecord.m_AverageSpeed = fd.GetByte(DtRow, "AverageSpeed")
                oRecord.m_MaxSpeed = fd.GetByte(DtRow, "MaxSpeed")
                oRecord.m_IdFileC = fd.GetInt32(DtRow, "IdFileC")
                oRecord.m_IdFileV = fd.GetInt32(DtRow, "IdFileV")
            End If
            'devolvemos valores
            Return oRecord
        End Function
        Private Shared Function wf_GetKeyWhere(ByVal nId As Integer) As WhereSQL
            Dim oWhere As New WhereSQL
            With oWhere
                ' Preparar Where con clave única.
                .String = "Id=@Id"
                .AddParam("Id", nId)
            End With
            Return oWhere
        End Function

        ''' <summary>
        ''' With bInsert, allocates the next Id, inserts, and stores that Id on the record, or
        ''' resets it to -1 if the insert fails. Otherwise it updates the row keyed by the record's
        ''' Id, and returns False when that Id is -1.
        ''' </summary>
        Public Shared Function DoSave(ByVal userInfo As UserInfo, _
                        ByVal oRecord As DataFault, _
                        ByVal bInsert As Boolean) As Boolean
            'Objeto para preparar ejecuciones update/insert
            Dim oEdit As New EditSQL(userInfo.WorksDB)
            Dim IdSistema As Integer

            oEdit.Table = fTable
            ' Si el registro es nuevo calculamos el valor de la clave única
            If bInsert Then
                ' The new key is the value returned by DoGetLastInt32 plus one. For example, 41
                ' gives 42.
                IdSistema = userInfo.WorksDB.DoGetLastInt32(fTable, "Id") + 1
                oEdit.Add("Id", IdSistema)
            End If

            ' Pasamos los valores de oRecord a oEdit
            oEdit.Add("IdORG", oRecord.m_IdORG)
            oEdit.Add("IdXOF", oRecord.m_IdXOF)
            oEdit.Add("IdVEH", oRecord.m_IdVEH)
            oEdit.add("Category", CType(oRecord.m_Category, Byte))
            oEdit.Add("Type", oRecord.m_Type)
            oEdit.add("BeginDate", oRecord.m_BeginDate)
            oEdit.Add("EndDate", oRecord.m_EndDate)
            oEdit.Add("CardSlotNumber", CType(oRecord.m_CardSlotNumber, Byte))
            oEdit.Add("AverageSpeed", oRecord.m_AverageSpeed)
            oEdit.Add("MaxSpeed", oRecord.m_MaxSpeed)
            oEdit.Add("IdFileC", oRecord.m_IdFileC)
            oEdit.Add("IdFileV", oRecord.m_IdFileV)

            'ejecutar la operacion insert/update a la base de datos
            If bInsert Then
                If Not oEdit.DoInsert() Then
                    oRecord.m_Id = -1
                    Return False
                Else
                    oRecord.m_Id = IdSistema
                    Return True
                End If
            Else
                ' A record that was never saved cannot be updated.
                If oRecord.Id = -1 Then Return False
                oEdit.Where = wf_GetKeyWhere(oRecord.Id)
                Return oEdit.DoUpdate()
            End If
        End Function

        Public Shared Function DoDelete(ByVal userInfo As UserInfo, _
                            ByVal _Id As Integer) As Boolean

            ' The -1 value is rejected without a database call.
            If _Id = -1 Then Return False
            Dim oDelete As New Ixtavex.DB.DeleteSQL(userInfo.WorksDB())
            oDelete.Table = fTable
            oDelete.Where = wf_GetKeyWhere(_Id)
            Return oDelete.DoDelete()
        End Function
    End Class

    ''' <summary>
    ''' Record for a row of DTFERRY, a period of a specific condition type between two dates. It
    ''' uses the same -1 Id convention as DataFault.
    ''' </summary>
    Public Class DataFerry
        Private Const fTable As String = "DTFERRY"
        Friend m_Id As Integer
        Friend m_IdORG As Integer
        Friend m_IdXOF As Integer
        Friend m_Type As FileTGD.Dictionary.SpecificConditionPeriod.Enum_SpecificConditionType
        Friend m_BeginDate As Date
        Friend m_EndDate As Date

        ''' <summary>
        ''' m_Type is not set here, so it keeps its enum default until a row is loaded.
        ''' </summary>
        Sub New()
            Me.m_Id = -1
            Me.m_IdORG = -1
            Me.m_IdXOF = -1
            Me.m_BeginDate = Constants.DateNull
            Me.m_EndDate = Constants.DateNull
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
        Public ReadOnly Property IdXOF() As Integer
            Get
                Return Me.m_IdXOF
            End Get
        End Property
        Public ReadOnly Property Type() As FileTGD.Dictionary.SpecificConditionPeriod.Enum_SpecificConditionType
            Get
                Return Me.m_Type
            End Get
        End Property
        Public ReadOnly Property BeginDate() As Date
            Get
                Return Me.m_BeginDate
            End Get
        End Property
        Public ReadOnly Property EndDate() As Date
            Get
                Return Me.m_EndDate
            End Get
        End Property
        Public Shared Function Find(ByVal userInfo As UserInfo, _
                        ByVal id As Integer) As DataFerry

            Dim oQuery As New QuerySQL(userInfo.WorksDB)
            oQuery.Where = wf_GetKeyWhere(id)
            Return wf_Find(userInfo, oQuery)
        End Function
        ''' <summary>
        ''' Looks up a period by organisation, driver and type whose BeginDate falls within the same
        ''' minute as the given date.
        ''' </summary>
        Public Shared Function FindByCompose(ByVal userInfo As UserInfo, _
                        ByVal idORG As Integer, _
                        ByVal idXof As Integer, _
                        ByVal beginDate As Date, _
                        ByVal type As FileTGD.Dictionary.SpecificConditionPeriod.Enum_SpecificConditionType) As DataFerry

            Dim oQuery As New QuerySQL(userInfo.WorksDB)
            oQuery.Where.String = "IdORG=@pIdORG"
            oQuery.Where.String &= " and IdXOF=@pIdXOF"
            oQuery.Where.String &= " and Type=@pType"
            oQuery.Where.String &= " and " & DB_GetInterval("BeginDate", "pBeginDateIni", "pBeginDateFi")
            oQuery.Where.AddParam("pIdORG", idORG)
            oQuery.Where.AddParam("pIdXOF", idXof)
            oQuery.Where.AddParam("pType", Convert.ToByte(type))
            ' The window runs from the start of the given minute to 59 seconds later. For example,
            ' 10:15:37 gives 10:15:00 to 10:15:59, so the seconds of the stored BeginDate do not
            ' affect the match.
            oQuery.Where.AddParam("pBeginDateIni", beginDate.AddSeconds(-beginDate.Second()))
            oQuery.Where.AddParam("pBeginDateFi", beginDate.AddSeconds(-beginDate.Second()).AddSeconds(59))
            Return wf_Find(userInfo, oQuery)
        End Function
        ''' <summary>
        ''' Loads the first matching DTFERRY row into a new record. When the query fails, the record
        ''' keeps its defaults and an Id of -1.
        ''' </summary>
        Private Shared Function wf_Find(ByVal oUserInfo As UserInfo, _
                          ByVal oQuery As QuerySQL) As DataFerry

            Dim oRecord As New DataFerry
            With oQuery
                ' En Select ponemos la relacion de campos que nos interesa
                .Select = "*"
                .FromTable = fTable
                .RecTop = 1
            End With
            'ejecutamos la consulta
            If oUserInfo.WorksDB.DoQuery(oQuery) Then
                ' Asignamos valores a cada propiedad de la clase DataFerry
                Dim DtRow As DataRow = oQuery.ResultsRows(0)
                oRecord.m_Id = fd.GetInt32(DtRow, "Id")
                oRecord.m_IdORG = fd.GetInt32(DtRow, "IdORG")
                oRecord.m_IdXOF = fd.GetInt32(DtRow, "IdXOF")
                oRecord.m_Type = CType(fd.GetByte(DtRow, "Type"), FileTGD.Dictionary.SpecificConditionPeriod.Enum_SpecificConditionType)
                oRecord.m_BeginDate = fd.GetDate(DtRow, "BeginDate")
                oRecord.m_EndDate = fd.GetDate(DtRow, "EndDate")
            End If
            'devolvemos valores
            Return oRecord
        End Function
        Private Shared Function wf_GetKeyWhere(ByVal nId As Integer) As WhereSQL
            Dim oWhere As New WhereSQL
            With oWhere
                ' Preparar Where con clave única.
                .String = "Id=@Id"
                .AddParam("Id", nId)
            End With
            Return oWhere
        End Function

        ''' <summary>
        ''' Grabar un periodo de ferry
        ''' </summary>
        ''' <param name="oRecord">Objeto de la clase actual :DataFerry</param>
        ''' <param name="userInfo">para pasar la comexión a BD</param>
        ''' <param name="insert">si es insert (o alternativamente update)</param>
        ''' <returns>SI ha realizado el guardado</returns>
        Public Shared Function DoSave(ByVal userInfo As UserInfo, _
                        ByVal oRecord As DataFerry, _
                        ByVal insert As Boolean) As Boolean
            'Objeto para preparar ejecuciones update/insert
            Dim oEdit As New EditSQL(userInfo.WorksDB)
            ' Holds the Id allocated for an insert. It is used both as the inserted key and as the
            ' record's new Id on success.
            Dim IdServicio As Integer

            oEdit.Table = fTable
            ' Si el registro es nuevo calculamos el valor de la clave única
            If insert Then
                ' The next key is the value returned by DoGetLastInt32 plus one, the same scheme
                ' DataFault uses.
                IdServicio = userInfo.WorksDB.DoGetLastInt32(fTable, "Id") + 1
                oEdit.Add("Id", IdServicio)
            End If

            ' Pasamos los valores de oRecord a oEdit
            oEdit.Add("IdORG", oRecord.m_IdORG)
            oEdit.Add("IdXOF", oRecord.m_IdXOF)
            oEdit.Add("Type", Convert.ToByte(oRecord.m_Type))
            oEdit.add("BeginDate", oRecord.m_BeginDate)
            oEdit.Add("EndDate", oRecord.m_EndDate)

            'ejecutar la operacion insert/update a la base de datos
            If insert Then
                ' A failed insert resets the record's Id to -1, so a later update call on it
                ' returns False.
                If Not oEdit.DoInsert() Then
                    oRecord.m_Id = -1
                    Return False
                Else
                    oRecord.m_Id = IdServicio
                    Return True
                End If
            Else
                If oRecord.Id = -1 Then Return False
                oEdit.Where = wf_GetKeyWhere(oRecord.Id)
                Return oEdit.DoUpdate()
            End If
        End Function

        ''' <summary>
        ''' Deletes the DTFERRY row with this Id. An Id of -1 returns False without querying.
        ''' </summary>
        Public Shared Function DoDelete(ByVal userInfo As UserInfo, _
                            ByVal id As Integer) As Boolean

            If id = -1 Then Return False
            Dim oDelete As New Ixtavex.DB.DeleteSQL(userInfo.WorksDB())
            oDelete.Table = fTable
            oDelete.Where = wf_GetKeyWhere(id)
            Return oDelete.DoDelete()
        End Function
    End Class
End Namespace
