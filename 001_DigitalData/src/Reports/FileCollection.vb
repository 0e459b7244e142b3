' Holds DTFile records read from the database and offers ways to prune them. wf_GetQuery builds
' one query whose scope depends on the user type and whose date column depends on the chosen
' FileCriteria, and adds file-type, vehicle and fleet filters. DoRead wraps each result row in a
' DTFile, and DoCount counts the matches. EliminarRepetits drops repeated ids. EliminarInnecesaris
' sorts the collection twice by a key delegate: first by end date to trim files past the range
' end, then by start date to trim files before the range start. Each pruning pass relies on the
' order its preceding sort produced.
Imports ICSharpCode.SharpZipLib.Core
Imports ICSharpCode.SharpZipLib.Zip
Imports DigitalData.Dominio
Imports DigitalData.Components
Imports DigitalData.Dictionary
Imports DigitalData.UserInfo.eUserType
Imports DigitalTacho.Dictionary

Imports Ixtavex.DB
Imports Ixtavex.DB.Query

Imports System.Runtime.InteropServices

Namespace Reports
''' <summary>
''' Colecció de arxius filtrats segons diferents criteris
''' </summary>
''' <remarks></remarks>
Public Class FileCollection
    Inherits ArrayList

    Private m_File As DTFile

    ''' <summary>
    ''' Selects which file date wf_GetQuery tests against the begin/end range.
    ''' </summary>
    Public Enum FileCriteria
        Creation
        ''' <summary>
        ''' Matches files whose covered period overlaps the range, rather than a single date falling
        ''' inside it.
        ''' </summary>
        Data
        Integration
        Web
        Remote
        ' Names the program uses for the same criteria.
        INFO_DATE = Data
        TIME = Creation
    End Enum

    ''' <summary>
    ''' Retorna el nombre de arxius
    ''' </summary>
    Shared Function DoCount(ByVal userInfo As UserInfo, ByVal creationBeginDate As DateTime, ByVal creationEndDate As DateTime, ByVal _flota As Dominio.Flota, ByVal fileType As eTypeDV, ByVal idXofVeh As Integer) As Integer
        ' An idXofVeh of -1 leaves the list empty, which drops the vehicle filter. The count
        ' always uses the Creation criterion, and it is 0 when wf_GetQuery builds no query, as for
        ' a driver asking for non-card files.
        Dim idXofVehs As New List(Of Integer)

        If idXofVeh <> -1 Then
            idXofVehs.Add(idXofVeh)
        End If

        Dim oQuery As QuerySQL = wf_GetQuery(userInfo, FileCriteria.Creation, creationBeginDate, creationEndDate, _flota, fileType, idXofVehs)
        If oQuery Is Nothing Then Return 0
        Return DigitalData.DoCount(userInfo, oQuery.Where)
    End Function

    ''' <summary>
    ''' Llegeix de les tarjetes i vehícels segons cerca
    ''' </summary>
    Shared Function DoRead(ByVal userInfo As UserInfo, _
                               ByVal eCriteria As FileCriteria, _
                               ByVal beginDate As DateTime, _
                               ByVal endDate As DateTime, _
                               ByVal _flota As Dominio.Flota, _
                               ByVal fileType As eTypeDV, _
                               ByVal idXofVehs As List(Of Integer)) As FileCollection

        ' Rows are wrapped in DTFile in query order, which is transfer date then Id. Nothing comes
        ' back when DoQuery gives no result.
        Dim oQuery As QuerySQL = wf_GetQuery(userInfo, eCriteria, beginDate, endDate, _flota, fileType, idXofVehs)
        oQuery = DoQuery(userInfo, oQuery)
        If oQuery Is Nothing Then Return Nothing
        Dim itemTemp As DTFile
        Dim oFileCollection As New FileCollection
        For I As Integer = 0 To oQuery.ResultsRows.Count - 1
            itemTemp = New DTFile(oQuery.ResultsRows(I), userInfo)
            oFileCollection.Add(itemTemp)
        Next
        Return oFileCollection

    End Function

    Shared Function DoRead(ByVal userInfo As UserInfo, _
                               ByVal eCriteria As FileCriteria, _
                               ByVal beginDate As DateTime, _
                               ByVal endDate As DateTime, _
                               ByVal _flota As Dominio.Flota, _
                               ByVal fileType As eTypeDV, _
                               ByVal idXofVeh As Integer) As FileCollection

        ' A value of -1 means no vehicle filter, so the list is left empty.
        Dim idXofVehs As New List(Of Integer)

        If idXofVeh <> -1 Then
            idXofVehs.Add(idXofVeh)
        End If

        Return DoRead(userInfo, eCriteria, beginDate, endDate, _flota, fileType, idXofVehs)
    End Function

    ''' <summary>
    ''' Returns the query to execute to get files
    ''' </summary>
    Private Shared Function wf_GetQuery(ByVal userInfo As UserInfo, _
                                        ByVal eCriteria As FileCriteria, _
                                        ByVal beginDate As DateTime, _
                                        ByVal endDate As DateTime, _
                                        ByVal _flota As Dominio.Flota, _
                                        ByVal fileType As eTypeDV, _
                                        ByVal idXofVehs As List(Of Integer)) As QuerySQL

        ' The WHERE text refers to the card or vehicle table through %temp% and swaps it for
        ' %dtxof% or %dtveh% only at the end. Any clause that uses %temp%, including the fleet
        ' filter and joins, must therefore be appended before that replacement.
        Dim oQuery As New QuerySQL(userInfo.WorksDB)

        Select Case userInfo.Type
            Case UserInfo.eUserType.Driver
                ' Drivers are limited to card files matching their own country, equipment type and
                ' card number. For any other file type no query is built and callers get Nothing.
                If fileType <> eTypeDV.Card Then Return Nothing
                oQuery.Where.String = "%dtxof%.CountryCode=@pCountryCode"
                oQuery.Where.String &= " and %dtxof%.EquipmentType=@pEquipmentType"
                oQuery.Where.String &= " and %dtxof%.Cardnumber14=@pCardNumber14"
                oQuery.Where.AddParam("pCountryCode", userInfo.CountryCode)
                oQuery.Where.AddParam("pEquipmentType", CByte(userInfo.EquipmentType))
                oQuery.Where.AddParam("pCardnumber14", userInfo.CardNumber14)

            Case UserInfo.eUserType.WorkShop
                ' Workshop users are limited to files they uploaded, with no organisation filter.
                oQuery.Where.String = "%dtfile%.uploaduserId=@pUserId"
                oQuery.Where.AddParam("pUserId", userInfo.Id)

            Case Else
                ' Other users get files of their organisation whose card or vehicle has
                ' CreateByCompanyYN set to YES.
                oQuery.Where.String = "%temp%.IdOrg=@pIdOrg"
                oQuery.Where.String &= " and %temp%.CreateByCompanyYN=@pCreateByCompanyYN"
                oQuery.Where.AddParam("pIdOrg", userInfo.IdOrg)
                oQuery.Where.AddParam("pCreateByCompanyYN", Constants.YES)
        End Select

        Select Case eCriteria
            Case FileCriteria.Creation
                oQuery.Where.String &= " and " & DB_GetInterval("%dtfile%.TransferFileDate", "pBeginDate", "pEndDate")
            Case FileCriteria.Data
                ' This is an overlap test: a file covering 5 to 12 matches a range of 10 to 20,
                ' because 5 <= 20 and 12 >= 10.
                oQuery.Where.String &= " and %dtfile%.InfoFromDate <= @pEndDate and %dtfile%.InfoToDate >= @pBeginDate"
            Case FileCriteria.Integration
                oQuery.Where.String &= " and " & DB_GetInterval("%dtfile%.UpLoadDate", "pBeginDate", "pEndDate")
            Case FileCriteria.Web
                oQuery.Where.String &= " and " & DB_GetInterval("%dtfile%.DateSendFTP", "pBeginDate", "pEndDate")
            Case FileCriteria.Remote
                oQuery.Where.String &= " and " & DB_GetInterval("%dtfile%.DateSendFTPRemote", "pBeginDate", "pEndDate")
        End Select

        oQuery.Where.AddParam("pBeginDate", beginDate)
        ' The end is pushed to the last second of endDate's day, so an endDate at midnight still
        ' includes files from that whole day.
        oQuery.Where.AddParam("pEndDate", endDate.AddDays(1).AddSeconds(-1))

        oQuery.Where.String &= " and %dtfile%.TypeDV=@pTypeDV"
        oQuery.Where.AddParam("pTypeDV", CByte(fileType))

        ' Each id other than -1 becomes an OR term inside parentheses, with its parameter named
        ' after its list position. So [5, -1, 7] yields IdXofVeh=@pIdXofVeh0 or
        ' IdXofVeh=@pIdXofVeh2. If every entry is -1, no group is opened and the filter falls back
        ' to the last entry, giving IdXofVeh=-1.
        If (Not (idXofVehs Is Nothing)) AndAlso (idXofVehs.Count > 0) Then
            Dim blEsPrimerRegistre As Boolean
            blEsPrimerRegistre = True
            For I As Integer = 0 To idXofVehs.Count - 1
                If (idXofVehs.Item(I) <> -1) Then
                    If (blEsPrimerRegistre) Then
                        oQuery.Where.String &= " and (%dtfile%.IdXofVeh=@pIdXofVeh" & I.ToString
                        oQuery.Where.AddParam("pIdXofVeh" & I.ToString, idXofVehs.Item(I))
                        blEsPrimerRegistre = False
                    Else
                        oQuery.Where.String &= " or %dtfile%.IdXofVeh=@pIdXofVeh" & I.ToString
                        oQuery.Where.AddParam("pIdXofVeh" & I.ToString, idXofVehs.Item(I))
                    End If
                End If
            Next
            If (blEsPrimerRegistre) Then
                oQuery.Where.String &= " and %dtfile%.IdXofVeh=@pIdXofVeh"
                oQuery.Where.AddParam("pIdXofVeh", idXofVehs.Item(idXofVehs.Count - 1))
            Else
                oQuery.Where.String &= ")"
            End If
        End If

        'No origen de dades => si es 'todos' aquest valor es buit.
        If _flota.IsNinguna Then
            ' Ninguna selects records with no fleet (IdFlota below 1), and Todas adds no fleet
            ' filter. Any other fleet matches its Id, which is written into the SQL text rather
            ' than passed as a parameter. _flota must not be Nothing.
            oQuery.Where.String &= " and %temp%.IdFlota < 1 "
        ElseIf Not _flota.IsTodas Then
            oQuery.Where.String &= " and %temp%.IdFlota = " & _flota.Id
        End If

        ' These joins are always applied, so a file is returned only when its card or vehicle, its
        ' uploading user and that record's fleet all exist.
        oQuery.Where.String &= " and %temp%.Id=%dtfile%.IdXofVeh"
        oQuery.Where.String &= " and %dtusu%.Id=%dtfile%.uploaduserId"
        oQuery.Where.String &= " and %temp%.IdFlota=%dtflota%.Id"

        oQuery.Order = "%dtfile%.TransferFileDate, %dtfile%.Id"

        oQuery.Select = "%dtfile%.Id, %dtfile%.IdORG, %dtfile%.TransferFileDate, %dtfile%.InfoFromDate, %dtfile%.InfoToDate, %dtfile%.FileName, " & _
        "%dtfile%.Uploaddate, %dtfile%.TypeDV, %dtfile%.IdXofVeh, %dtusu%.name as NameUSU, " & _
        "%dtfile%.DateSendFTP, %dtfile%.DateSendFTPRemote, %dtfile%.StatusFTP, %dtfile%.StatusFTPRemote, %dtfile%.StatusCompanyLock, " & _
        "%dtfile%.UpLoadUserId, %dtflota%.Name as FlotaName"

        ' Card files add the holder's names and resolve %temp% to the card table. Every other type
        ' adds the vehicle's CountryCode and Matricula and resolves %temp% to the vehicle table.
        If fileType = eTypeDV.Card Then
            oQuery.Select &= ", %dtxof%.SurName, %dtxof%.FirstNames"
            oQuery.Where.String = oQuery.Where.String.Replace("%temp%", "%dtxof%")
        Else
            oQuery.Select &= ", %dtveh%.CountryCode, %dtveh%.Matricula"
            oQuery.Where.String = oQuery.Where.String.Replace("%temp%", "%dtveh%")
        End If
        oQuery.RecTop = 0
        Return oQuery

    End Function

    ''' <summary>
    ''' For each item, marks only the first later item that has the same Id or a TypeDV of 0, then
    ''' removes the marked items. Repeats are caught in a chain: with Ids [1, 1, 1], index 0 marks
    ''' index 1 and index 1 marks index 2, leaving one item. The first item is never marked,
    ''' whatever its TypeDV.
    ''' </summary>
    Public Sub EliminarRepetits()
        Dim _llistaEliminar As New List(Of Integer)
        Dim ITEMI As DTFile
        Dim itemX As DTFile
        Dim ixJ As Integer
        Dim iniJ As Integer
        For I As Integer = 0 To Me.Count - 1
            ITEMI = CType(Me.Item(I), DTFile)
            iniJ = I + 1
            For J As Integer = iniJ To Me.Count - 1
                itemX = CType(Me.Item(J), DTFile)
                If (ITEMI.Id = itemX.Id) OrElse itemX.TypeDV = 0 Then
                    If Not _llistaEliminar.Contains(J) Then _llistaEliminar.Add(J)
                    Exit For
                End If
            Next
        Next
        ' Marks are not collected in index order, so they are sorted and removed from the highest
        ' index down to keep earlier positions valid.
        _llistaEliminar.Sort()
        For ixJ = _llistaEliminar.Count - 1 To 0 Step -1
            RemoveAt(_llistaEliminar.Item(ixJ))
        Next
    End Sub

    ''' <summary>
    ''' Builds the text key that OrdenarPerData compares items by.
    ''' </summary>
    Private Delegate Function getStrOrder(ByVal item As DTFile) As String

    ''' <summary>
    ''' The key is file type, then description, then InfoFromDate to the minute. Because the
    ''' yyyyMMddHHmm part has a fixed width, files of the same type and description sort
    ''' chronologically.
    ''' </summary>
    Private Shared Function getStrOrderDataInici(ByVal item As DTFile) As String
        Return (item.TypeDV.ToString & item.Description & String.Format("{0:yyyyMMddHHmm}", item.InfoFromDate))
    End Function

    ''' <summary>
    ''' Same key built from InfoToDate, used before trimming files past the range end.
    ''' </summary>
    Private Shared Function getStrOrderDataFi(ByVal item As DTFile) As String
        Return (item.TypeDV.ToString & item.Description & String.Format("{0:yyyyMMddHHmm}", item.InfoToDate))
    End Function

    ''' <summary>
    ''' Selection sort: for each position, finds the smallest key in the rest of the list and swaps
    ''' it in. Only a strictly smaller key replaces the current minimum, so among equal keys the
    ''' first one found wins. The candidate's key is recomputed on every comparison.
    ''' </summary>
    Private Sub OrdenarPerData(ByVal _funcStrOrder As getStrOrder)
        Dim _iPosMin As Integer = -1
        Dim _itemBase As DTFile
        Dim _itmCas As DTFile
        Dim _itmCtrl1 As String
        Dim _itmCtrl2 As String

        For index As Integer = 0 To Me.Count - 2
            _itemBase = Me.Item(index)
            _itmCtrl1 = _funcStrOrder(_itemBase)
            For index2 As Integer = index + 1 To Me.Count - 1
                _itmCas = Me.Item(index2)
                _itmCtrl2 = _funcStrOrder(_itmCas)
                If (_itmCtrl2 < _itmCtrl1) Then
                    _iPosMin = index2
                    _itemBase = _itmCas
                    _itmCtrl1 = _itmCtrl2
                End If
            Next
            ' _iPosMin stays -1 when the item at index is already the smallest. It is then reset
            ' for the next position.
            If (_iPosMin <> -1) Then
                Me.Item(_iPosMin) = Me.Item(index)
                Me.Item(index) = _itemBase
            End If
            _iPosMin = -1
        Next
    End Sub

    ''' <summary>
    ''' Expects the list sorted by the start key, so each description forms a run ordered by
    ''' InfoFromDate. Within a run, among files that start before _dataInici, a file is dropped when
    ''' the next one ends no earlier than it does.
    ''' </summary>
    Private Sub EliminarInicisInnecesaris(ByVal _dataInici As Date, ByVal _dataFinal As Date)

        If (Me.Count < 1) Then Exit Sub

        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim _controlDesc As String = String.Empty
        Dim _llistaEliminar As New List(Of Integer)
        Dim dataFinal As Date
        Dim dataInici As Date
        For icas As Integer = 0 To Me.Count - 1
            _controlDesc = CType(Me.Item(icas), DTFile).Description
            ' Leaves j at the first index of another description, or at Count when the run reaches
            ' the end.
            For j = icas + 1 To Me.Count - 1
                If _controlDesc <> CType(Me.Item(j), DTFile).Description Then
                    Exit For
                End If
            Next

            Dim _enc As Boolean = False

            For ix As Integer = icas + 1 To j - 1
                dataInici = CType(Me.Item(ix), DTFile).InfoFromDate
                dataFinal = CType(Me.Item(ix), DTFile).InfoToDate
                ' Stops at the first file starting on or after _dataInici, so it and everything
                ' after it in the run are kept.
                If (CType(Me.Item(ix), DTFile).InfoFromDate >= _dataInici) Then
                    Exit For
                End If
                If _controlDesc = CType(Me.Item(ix), DTFile).Description Then
                    If (_controlDesc = CType(Me.Item(ix - 1), DTFile).Description) Then
                        If CType(Me.Item(ix - 1), DTFile).InfoToDate <= CType(Me.Item(ix), DTFile).InfoToDate Then
                            _llistaEliminar.Add(ix - 1)
                        End If
                    End If
                Else
                    Exit For
                End If
            Next
            ' Jumps to the end of the run; the For loop adds one, so the next pass starts at the
            ' next description.
            icas = j - 1
        Next

        ' Marks were collected in ascending order, so removing from the last one keeps the
        ' remaining indices valid.
        For index As Integer = _llistaEliminar.Count - 1 To 0 Step -1
            Me.RemoveAt(_llistaEliminar.Item(index))
        Next

        Dim _itemICas As DTFile
        Dim _itemIPlusUn As DTFile
        Dim _Ix As Integer
        ' Second pass over neighbours: when two adjacent files share description and TypeDV and
        ' both end before _dataInici, the first is removed and the same position is checked again.
        ' A run of such files shrinks to its last one, so files A, B and C that all end before the
        ' start leave only C.
        While (Me.Count > 1 AndAlso _Ix < Me.Count - 1)
            _itemICas = Me.Item(_Ix)
            _itemIPlusUn = Me.Item(_Ix + 1)
            If (_itemICas.Description = _itemIPlusUn.Description) Then
                If (_itemICas.TypeDV = _itemIPlusUn.TypeDV) Then
                    If (_itemICas.InfoToDate < _dataInici) AndAlso (_itemIPlusUn.InfoToDate < _dataInici) Then
                        Me.RemoveAt(_Ix)
                        Continue While
                    End If
                End If
            End If
            _Ix += 1
        End While
    End Sub

    ''' <summary>
    ''' Expects the list sorted by the end key, so each description forms a run ordered by
    ''' InfoToDate. Walking a run from its end, a file is dropped while its predecessor also ends
    ''' after _dataFi, which keeps only the first file ending past the range end. With ends [before,
    ''' after1, after2, after3], after3 and after2 are dropped. The walk stops at after1 because its
    ''' predecessor ends by _dataFi.
    ''' </summary>
    Private Sub EliminarFinalsInnecesaris(ByVal _dataInici As Date, ByVal _dataFi As Date)

        If (Me.Count < 1) Then Exit Sub

        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim _controlDesc As String = String.Empty
        Dim _llistaEliminar As New List(Of Integer)

        For iCas As Integer = 0 To Me.Count - 1
            _controlDesc = CType(Me.Item(iCas), DTFile).Description
            For j = iCas + 1 To Me.Count - 1
                If _controlDesc <> CType(Me.Item(j), DTFile).Description Then
                    Exit For
                End If
            Next
            ' Runs of one file are skipped, and the loop then advances by itself.
            If (j - 1 > iCas) Then
                For ix As Integer = j - 1 To iCas + 1 Step -1
                    If (CType(Me.Item(ix - 1), DTFile).InfoToDate <= _dataFi) OrElse _
                       (CType(Me.Item(ix - 1), DTFile).Description <> _controlDesc) Then
                        Exit For
                    End If
                    If (_controlDesc = CType(Me.Item(ix), DTFile).Description) Then
                        _llistaEliminar.Add(ix)
                    End If
                Next
                iCas = j - 1
            End If
        Next
        Dim _iPosMin As Integer = -1
        Dim itemBase As Integer = -1
        ' Indices were gathered highest first within each run, so they are selection-sorted
        ' ascending before being removed from the end.
        For index As Integer = 0 To _llistaEliminar.Count - 2
            itemBase = _llistaEliminar.Item(index)
            For index2 As Integer = index + 1 To _llistaEliminar.Count - 1
                If (_llistaEliminar.Item(index2) < itemBase) Then
                    _iPosMin = index2
                    itemBase = _llistaEliminar.Item(index2)
                End If
            Next
            If (_iPosMin <> -1) Then
                _llistaEliminar.Item(_iPosMin) = _llistaEliminar.Item(index)
                _llistaEliminar.Item(index) = itemBase
            End If
            _iPosMin = -1
        Next

        For index As Integer = _llistaEliminar.Count - 1 To 0 Step -1
            Me.RemoveAt(_llistaEliminar.Item(index))
        Next
    End Sub

    ''' <summary>
    ''' The order of steps matters: the end-key sort must come before EliminarFinalsInnecesaris and
    ''' the start-key sort before EliminarInicisInnecesaris, because each pass reads runs of
    ''' neighbours. Any exception is caught and dropped, so the collection can be left partly sorted
    ''' or pruned.
    ''' </summary>
    Public Sub EliminarInnecesaris(ByVal _dataInici As Date, ByVal _dataFi As Date)
        Try
            Dim _funcStrOrderDateFi As New getStrOrder(AddressOf getStrOrderDataFi)
            OrdenarPerData(_funcStrOrderDateFi)
            EliminarFinalsInnecesaris(_dataInici, _dataFi)
            _funcStrOrderDateFi = Nothing
            Dim _funcStrOrderDateInici As New getStrOrder(AddressOf getStrOrderDataInici)
            OrdenarPerData(_funcStrOrderDateInici)
            EliminarInicisInnecesaris(_dataInici, _dataFi)
        Catch ex As Exception

        End Try
    End Sub

End Class

End Namespace
