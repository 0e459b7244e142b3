' Builds and queries a list of per-file records that say whether each transferred tachograph file
' already exists in its destination folder, and where. FileStore.Carrega must run first: it
' resolves each file's reference (card number for Xof files, plate for VEH files) and checks the
' configured folders. getDadesArxiu then looks records up by name or position. Option Compare Text
' makes every string comparison here case-insensitive, including the lookup by file name.
' RowCellStyleEventArgsForceDraw carries a grid cell style event plus a force flag.
Option Compare Text
Imports Obrator.App
Imports DigitalData.GestorPaths
Imports DigitalData.Reports
Imports DigitalData.Dictionary
Imports DigitalData
Imports DigitalTacho.Dictionary
Imports DevExpress.XtraGrid.Views.Grid

Public Class ExisteixArxiu
    Private m_nomArxiu As String
    ''' <summary>
    ''' Always overwritten by the constructor, so the initial value only matters before construction
    ''' completes.
    ''' </summary>
    Private m_StatusCompanyLockData As ImportFileTGD.eErrorText = ImportFileTGD.eErrorText.IsInOk
    Private m_path As String     'path del ficheri on es pot desar
    Private m_referencia As String
    Private m_existeix As Boolean    'Ens indica si existeix o no al .csv i per tant ens indica si posem o no el botó de processar
    Public ReadOnly Property NomArxiu() As String
        Get
            Return m_nomArxiu
        End Get
    End Property
    Public ReadOnly Property StatusCompanyLockData() As ImportFileTGD.eErrorText
        Get
            Return m_StatusCompanyLockData
        End Get
    End Property
    ''' <summary>
    ''' The record is immutable after construction; path is empty whenever existeix is False.
    ''' </summary>
    Public Sub New(ByVal arxiu As String, ByVal path As String, ByVal existeix As Boolean, ByVal ref As String, ByVal _StatusCompanyLockData As ImportFileTGD.eErrorText)
        m_nomArxiu = arxiu
        m_path = path
        m_existeix = existeix
        m_referencia = ref
        m_StatusCompanyLockData = _StatusCompanyLockData
    End Sub
    Public ReadOnly Property PathFileName() As String
        Get
            Return m_path
        End Get
    End Property
    Public ReadOnly Property FileExist() As Boolean      'si finalement es podrà o no desar
        Get
            Return m_existeix
        End Get
    End Property
    Public ReadOnly Property Referencia() As String
        Get
            Return m_referencia
        End Get
    End Property
End Class

Public Class FileStore
    ''' <summary>
    ''' Stays Nothing until Carrega runs; NumAxius reports 0 in that state, but both getDadesArxiu
    ''' overloads would throw.
    ''' </summary>
    Private llistaArxius As List(Of ExisteixArxiu)

    Public ReadOnly Property NumAxius() As Integer
        Get
            If llistaArxius Is Nothing Then
                Return 0
            Else
                Return llistaArxius.Count
            End If
        End Get
    End Property

    ''' <summary>
    ''' Replaces any previous list, so calling it again discards earlier records rather than
    ''' appending.
    ''' </summary>
    Public Sub Carrega(ByVal ds As FileCollection)
        Dim Ref As String
        Dim _file As DTFile
        Dim _xof As DataXOF
        Dim _veh As DataVEH
        Dim PathFileName As String
        llistaArxius = New List(Of ExisteixArxiu)

        For Each _file In ds
            Select Case _file.TypeDV
                Case eTypeDV.Xof
                    _xof = New DataXOF
                    _xof = DataXOF.Find(GetInstance.User, _file.IdXofVeh)
                    If _xof IsNot Nothing Then
                        Ref = _xof.CardNumber14
                    Else
                        Ref = String.Empty
                    End If
                Case eTypeDV.VEH
                    _veh = New DataVEH
                    _veh = DataVEH.Find(GetInstance.User, _file.IdXofVeh)
                    If _veh IsNot Nothing Then
                        Ref = _veh.Matricula
                    Else
                        Ref = String.Empty
                    End If
                Case Else
                    Ref = ""
            End Select

            ' Reached when the type is neither Xof nor VEH, the lookup found nothing, or the found
            ' value is empty or Nothing, since VB treats Nothing = "" as True. The record then has
            ' no path and no reference.
            If Ref = "" Then
                llistaArxius.Add(New ExisteixArxiu(_file.FileName, "", False, "", _file.StatusCompanyLock))
            ElseIf FileExists(_file.TransferFileDate, _
                                     Ref, _
                                     _file.FileName, _
                                     My.Settings.path_XOF, My.Settings.path_VEH, _file.TypeDV) Then
                ' Only Xof or VEH can reach here, because other types always get an empty Ref
                ' above, so one of the two cases always fills the path.
                PathFileName = ""
                Select Case _file.TypeDV
                    Case eTypeDV.Xof
                        PathFileName = GetDestinationPathXOF(My.Settings.path_XOF, _file.TransferFileDate, Ref) + "\" + _file.FileName
                    Case eTypeDV.VEH
                        PathFileName = GetDestinationPathVEH(My.Settings.path_VEH, _file.TransferFileDate, Ref) + "\" + _file.FileName
                End Select

                llistaArxius.Add(New ExisteixArxiu(_file.FileName, PathFileName, True, Ref, _file.StatusCompanyLock))

            Else  'Si el fichero no existe
                ' The reference is kept even though the file was not found, unlike the
                ' empty-reference case.
                llistaArxius.Add(New ExisteixArxiu(_file.FileName, "", False, Ref, _file.StatusCompanyLock))
            End If

        Next
    End Sub

    ''' <summary>
    ''' Returns the first record whose name matches ignoring case, or Nothing when none does.
    ''' </summary>
    Public Function getDadesArxiu(ByVal NomArxiu As String) As ExisteixArxiu
        For Each arxiu As ExisteixArxiu In llistaArxius
            If arxiu.NomArxiu = NomArxiu Then
                Return arxiu
            End If
        Next
        Return Nothing
    End Function
    Public Function getDadesArxiu(ByVal Index As Integer) As ExisteixArxiu
        ' With three records, indexes 0 to 2 return a record; -1 or 3 return Nothing instead of
        ' throwing.
        If Index >= 0 And Index <= llistaArxius.Count - 1 Then
            Return llistaArxius.Item(Index)
        Else
            Return Nothing
        End If
    End Function


    Public Sub Ordena()
        Dim ord As New Ordenacions
        ord.ordenar(llistaArxius)
    End Sub
End Class
#Region "clase RowCellStyleEventArgsForceDraw "
Public Class RowCellStyleEventArgsForceDraw
    Inherits RowCellStyleEventArgs
    Private _force As Boolean
    Public ReadOnly Property Force() As Boolean
        Get
            Return _force
        End Get
    End Property
    Public Sub New(ByVal rowHandle As Integer, ByVal Columna As DevExpress.XtraGrid.Columns.GridColumn, ByVal ForceDraw As Boolean)
        ' The base event is always built with the Selected state and the column's own cell
        ' appearance.
        MyBase.New(rowHandle, Columna, DevExpress.XtraGrid.Views.Base.GridRowCellState.Selected, Columna.AppearanceCell)

        _force = ForceDraw
    End Sub
End Class
#End Region
