' Reads and writes vehicle models in DTMODEL and their links to revision types in DTREVMODEL. Each
' read maps a row to a ModeloVehiculo through GetClass. When details are asked for, the
' TipoRevision and Vehiculo repositories fill in revision types and vehicles. Save and Delete run
' inside a base-class transaction: the model row is written or removed, and all of the model's
' links are deleted. On Save, one link is then inserted for each revision type flagged IsSelected.
' New Ids are computed here as the last stored Id plus one rather than by the database.
Imports DigitalData.Dominio
Imports DigitalData.Dictionary
Imports DigitalData.Repository.BaseRepository

Namespace Repository
  Public Class ModeloVehiculoRepository : Inherits BaseRepository


    Public Sub New(ByVal user As UserInfo)
      MyBase.New(user)
    End Sub

    ''' <summary>
    ''' Reads every IdModel linked to the revision and loads each without details. An exception ends
    ''' the loop silently, and the models gathered so far are still returned.
    ''' </summary>
    Public Function RetrieveByRevision(ByVal p_revision As TipoRevision) As List(Of ModeloVehiculo)
      Dim oList As New List(Of ModeloVehiculo)
      Dim query As New QrySelect(User, QryBaseEdit.TableName.DTREVMODEL)

      query.Select = "IdModel"
      query.RecTop = 0
      query.Where = "IdRevision = @pRev"
      query.AddParam("pRev", p_revision.Id)

      Dim id As Integer
      Try
        query.Execute()
        For index As Integer = 0 To query.DataRows.Count - 1
          id = GetInt32(query.DataRows(index), "IdModel")
          ' A model missing from DTMODEL is not skipped; RetrieveById returns its placeholder with
          ' Id 0 in its place.
          oList.Add(RetrieveById(id, False))
        Next
      Catch ex As Exception
      End Try

      Return oList
    End Function

    ''' <summary>
    ''' Returns the rows with Id &gt;= 0, ordered by Brand and then Model. Each DataRow is passed
    ''' straight to the collection's Add, and errors are rethrown unchanged.
    ''' </summary>
    Public Function RetrieveAll() As ModeloVehiculo.Collection
      Dim oList As New ModeloVehiculo.Collection
      Dim query As New QrySelect(User, QryBaseEdit.TableName.DTMODEL)
      Dim dr As DataRow

      query.Select = "*"
      query.RecTop = 0
      query.Order = "Brand, Model"
      query.Where = "Id>=0"

      Try
        query.Execute()
        dr = Nothing
        For index As Integer = 0 To query.DataRows.Count - 1
          dr = query.DataRows(index)
          oList.Add(dr)
        Next
      Catch ex As Exception
        Throw
      End Try
      Return oList
    End Function
    Private Function RetrieveVehiculos(ByVal modelo As ModeloVehiculo) As List(Of Vehiculo)
      Dim rep As New VehiculoRepository(User)
      Return rep.RetrieveByModelo(modelo)
    End Function

    ''' <summary>
    ''' Any failure, including a missing row, returns a placeholder with Id 0 and empty brand and
    ''' model rather than Nothing, so callers should test the Id. With includeDetails,
    ''' RetrieveTiposRevisionSelected ends up queried twice, because RetrieveTiposRevision calls it
    ''' as well.
    ''' </summary>
    Public Function RetrieveById(ByVal id As Integer, ByVal includeDetails As Boolean) As ModeloVehiculo
      Dim query As New QrySelect(User, QryBaseEdit.TableName.DTMODEL)
      Dim dr As DataRow

      query.Select = "*"
      query.RecTop = 1
      query.Where = "Id = @pId"
      query.AddParam("pId", id)

      Try
        query.Execute()
        dr = query.DataRows(0)
        Dim m As ModeloVehiculo = GetClass(dr)
        If includeDetails Then
          m.TiposRevision = RetrieveTiposRevision(m)
          m.TiposRevisionSelected = RetrieveTiposRevisionSelected(m)
          m.Vehiculos = RetrieveVehiculos(m)
        End If
        Return m
      Catch ex As Exception
        Return New ModeloVehiculo(0, String.Empty, String.Empty)
      End Try
    End Function

    ''' <summary>
    ''' Returns every revision type, with IsSelected set on those linked to this model. Matching
    ''' uses TipoRevision.Equals as the predicate, and a linked type that is not in the full list is
    ''' ignored.
    ''' </summary>
    Public Function RetrieveTiposRevision(ByVal modelo As ModeloVehiculo) As List(Of TipoRevision)
      Dim rep As New TipoRevisionRepository(User)
      Dim oList As List(Of TipoRevision)
      Dim oRev As TipoRevision
      Dim oRevAux As TipoRevision
      Dim oRevSel As List(Of TipoRevision)

      oList = rep.RetrieveAll
      oRevSel = RetrieveTiposRevisionSelected(modelo)

      For Each oRevAux In oRevSel
        oRev = oList.Find(AddressOf oRevAux.Equals)
        If Not oRev Is Nothing Then
          oRev.IsSelected = True
        End If
      Next
      Return oList
    End Function

    Public Function RetrieveTiposRevisionSelected(ByVal modelo As ModeloVehiculo) As List(Of TipoRevision)
      Dim rep As New TipoRevisionRepository(User)
      Return rep.RetrieveByModelo(modelo)
    End Function

    Public Function RetrieveByNombre(ByVal p_nombre As String) As ModeloVehiculo
      Dim query As New QrySelect(User, QryBaseEdit.TableName.DTMODEL)
      Dim dr As DataRow

      query.Select = "*"
      query.RecTop = 1
      query.Where = "Name = @pName"
      query.AddParam("pName", p_nombre)

      Try
        query.Execute()
        dr = query.DataRows(0)
        Dim m As ModeloVehiculo = GetClass(dr)
        Return m
      Catch ex As Exception
        ' Unlike RetrieveById, a failed lookup here yields Nothing.
        Return Nothing
      End Try
    End Function

    Private Shared Function GetClass(ByVal dataRow As DataRow) As ModeloVehiculo
      Dim m As New ModeloVehiculo(GetInt32(dataRow, "Id"), GetString(dataRow, "Brand"), GetString(dataRow, "Model"))

      Return m
    End Function

    Private Sub DeleteModelo(ByVal modelo As ModeloVehiculo)
      Dim query As New QryDelete(User, QryBaseEdit.TableName.DTMODEL)

      query.Where = "Id = @pId"
      query.AddParam("pId", modelo.Id)
      query.Execute()
    End Sub

    ''' <summary>
    ''' Links are removed before the model row within one transaction. On failure it rolls back and
    ''' the exception is not rethrown, so the caller gets no sign that nothing was deleted.
    ''' </summary>
    Public Sub Delete(ByVal modelo As ModeloVehiculo)
      Try
        TransactionBegin()
        DeleteTipoRevisionModelo(modelo.Id)
        DeleteModelo(modelo)
        TransactionCommit()
      Catch ex As Exception
        TransactionRollback()
      End Try
    End Sub

    ''' <summary>
    ''' An Id of -1 marks a new model. Insert assigns the real Id before the links are rewritten, so
    ''' the new DTREVMODEL rows point at it. On failure the transaction is rolled back, a new
    ''' model's Id is reset to -1 so a retry inserts again, and the exception is rethrown.
    ''' </summary>
    Public Sub Save(ByVal modelo As ModeloVehiculo)
      Dim isNew As Boolean = (modelo.Id = -1)
      Try
        TransactionBegin()
        If modelo.Id = -1 Then
          Insert(modelo)
        Else
          Update(modelo)
        End If
        DeleteTipoRevisionModelo(modelo.Id)
        SaveTipoRevisionModelo(modelo)
        TransactionCommit()
      Catch ex As Exception
        TransactionRollback()
        If isNew Then
          modelo.Id = -1
        End If
        Throw
      End Try
    End Sub

    ''' <summary>
    ''' Links one revision type to each selected model in tipo.Modelos.Items. Ids continue from the
    ''' last stored value; for example, if the last Id is 40 and two models are selected, they get
    ''' 41 and 42.
    ''' </summary>
    Private Sub SaveTipoRevisionModelo(ByVal tipo As TipoRevision)
      Dim id As Integer
      Dim query As New QryInsert(User, QryBaseEdit.TableName.DTREVMODEL)

      id = GetLastValue(query.Table, "Id")

      For Each m As ModeloVehiculo In tipo.Modelos.Items
        If m.IsSelected Then
          ' The same QryInsert is reused for every row, so it is cleared before each row's fields
          ' are set.
          query.Clear()
          id = id + 1
          query.UpdateField("Id", id)
          query.UpdateField("IdRevision", tipo.Id)
          query.UpdateField("IdModel", m.Id)
          Try
            query.Execute()
          Catch ex As Exception
            Throw New ApplicationException("Insert failed at " & query.Table)
          End Try
        End If
      Next
    End Sub

    Private Sub Insert(ByVal modelo As ModeloVehiculo)
      Dim query As New QryInsert(User, QryBaseEdit.TableName.DTMODEL)

      ' The Id is the last stored Id plus one, so if the last Id is 17 the new model gets 18. It
      ' is written back onto modelo for the link inserts that follow.
      modelo.Id = GetLastValue(query.Table, "Id") + 1
      query.UpdateField("Id", modelo.Id)
      query.UpdateField("Brand", modelo.Marca)
      query.UpdateField("Model", modelo.Modelo)
      Try
        query.Execute()
      Catch ex As Exception
        Throw New ApplicationException("Insert failed at " & query.Table)
      End Try
    End Sub

    Private Sub Update(ByVal modelo As ModeloVehiculo)
      Dim query As New QryUpdate(User, QryBaseEdit.TableName.DTMODEL)

      Try
        query.Where = "Id = @pId"
        query.AddParam("pId", modelo.Id)
        query.UpdateField("Brand", modelo.Marca)
        query.UpdateField("Model", modelo.Modelo)

        query.ExecuteUpdate()
      Catch ex As Exception
        Throw New ApplicationException("Update failed at " & query.Table & "." & ex.Message)
      End Try
    End Sub

    ''' <summary>
    ''' Removes every link of the model regardless of revision, so that Save can re-create only the
    ''' selected ones.
    ''' </summary>
    Private Sub DeleteTipoRevisionModelo(ByVal idModelo As Integer)
      Dim query As New QryDelete(User, QryBaseEdit.TableName.DTREVMODEL)

      query.Where = "IdModel=@pIdModel"
      query.AddParam("pIdModel", idModelo)

      Try
        query.Execute()
      Catch ex As Exception
        Throw New ApplicationException("Error deleting from " & query.Table & "." & ex.Message)
      End Try
    End Sub

    ''' <summary>
    ''' The last Id is read once and then incremented locally; for example, a last Id of 40 with
    ''' three selected types yields 41, 42 and 43. Types whose IsSelected is false get no row.
    ''' </summary>
    Private Sub SaveTipoRevisionModelo(ByVal modelo As ModeloVehiculo)
      Dim id As Integer
      Dim query As New QryInsert(User, QryBaseEdit.TableName.DTREVMODEL)
      id = GetLastValue(query.Table, "Id")
      For Each t As TipoRevision In modelo.TiposRevision
        If t.IsSelected Then
          query.Clear()
          id = id + 1
          query.UpdateField("Id", id)
          query.UpdateField("IdRevision", t.Id)
          query.UpdateField("IdModel", modelo.Id)
          Try
            query.Execute()
          Catch ex As Exception
            Throw New ApplicationException("Insert failed at " & query.Table & ". " & ex.Message)
          End Try
        End If
      Next
    End Sub
  End Class
End Namespace
