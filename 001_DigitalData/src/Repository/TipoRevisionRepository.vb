' Loads and saves revision types held in DTREVTYPE, together with their links to vehicle models
' (DTREVMODEL) and to vehicles (DTREVVEH). The constructor caches every revision type. The link
' lookups turn stored IdRevision values into objects through that cache. Save runs in one
' transaction: it writes the type row first, so the type has an Id, and then deletes and reinserts
' both link sets. Inserting vehicle links also creates first revisions through RevisionRepository.
' DeleteById keeps the type row: it removes the links, then disables and renames the row.
Imports DigitalData.Dominio
Imports Ixtavex.DB
Imports System.Data
Imports System

Namespace Repository

  Public Class TipoRevisionRepository
    Inherits BaseRepository

    ''' <summary>
    ''' Every revision type, enabled or not, is loaded once by the constructor. FindItem searches
    ''' only this list, and neither Save nor DeleteById updates it.
    ''' </summary>
    Private allItems As New List(Of TipoRevision)

    Public Sub New(user As UserInfo)
      MyBase.New(user)
      ' onlyEnabled is False here, so link rows that point at disabled types still resolve in
      ' FindItem.
      Me.allItems = Me.RetrieveAll(False)
    End Sub
#Region " retrieve "
    ''' <summary>
    ''' The parameterless overload returns only enabled types, ordered by Name.
    ''' </summary>
    Public Function RetrieveAll() As List(Of TipoRevision)
      Return Me.RetrieveAll(True)
    End Function

    ''' <summary>
    ''' The base filter "Id &gt;= 0" lets the enabled condition be appended with "and". Any
    ''' exception from the query or the row mapping is swallowed, so the caller gets the rows mapped
    ''' so far, which may be none.
    ''' </summary>
    Public Function RetrieveAll(onlyEnabled As Boolean) As List(Of TipoRevision)

      Dim aux As New List(Of TipoRevision)
      Dim q As New QrySelect(Me.User, QryBaseEdit.TableName.DTREVTYPE)

      With q
        .Select = "*"
        .RecTop = 0
        .Order = "Name"
        .Where = "Id >= 0"
      End With
      If onlyEnabled Then
        q.Where &= " and EnabledYN = " & ConvertBooleanToYN(True)
      End If
      Try
        q.Execute()
        Dim obj As TipoRevision = Nothing
        For i As Integer = 0 To q.DataRows.Count - 1
          obj = GetClass(q.DataRows(i))
          aux.Add(GetClass(q.DataRows(i)))
        Next i
      Catch ex As Exception

      End Try
      Return aux
    End Function

    ''' <summary>
    ''' Each IdRevision from the model links is resolved against the cache, and ids missing from the
    ''' cache are dropped. The objects returned are the cached instances themselves. If DoQuery
    ''' returns False, the list is empty.
    ''' </summary>
    Public Function RetrieveByModelo(modelo As ModeloVehiculo) As List(Of TipoRevision)
      Dim aux As New List(Of TipoRevision)
      Dim q As New QuerySQL(Me.User.WorksDB)

      With q
        .Select = "IdRevision"
        .FromTable = "DTREVMODEL"
        .RecTop = 0
        .Where.String = "IdModel = @pIdModel"
        .Where.AddParam("pIdModel", modelo.Id)
      End With
      If Me.User.WorksDB.DoQuery(q) Then
        For i As Integer = 0 To q.ResultsRows.Count - 1
          Dim id As Integer = fd.GetInt32(q.ResultsRows(i), "IdRevision")
          Dim item As TipoRevision = Me.FindItem(id)
          If Not item Is Nothing Then
            aux.Add(item)
          End If
        Next i
      End If
      Return aux
    End Function

    ''' <summary>
    ''' This works like RetrieveByModelo but over DTREVVEH, and any query exception yields the list
    ''' built so far.
    ''' </summary>
    Public Function RetrieveByVehiculo(veh As Vehiculo) As List(Of TipoRevision)

      Dim aux As New List(Of TipoRevision)
      Dim q As New QrySelect(Me.User, QryBaseEdit.TableName.DTREVVEH)

      With q
        .Select = "IdRevision"
        .RecTop = 0
        .Where = "IdVehicle = @pIdVeh"
        .AddParam("pIdVeh", veh.Id)
      End With
      Try
        q.Execute()
        For i As Integer = 0 To q.DataRows.Count - 1
          Dim id As Integer = fd.GetInt32(q.DataRows(i), "IdRevision")
          Dim item As TipoRevision = Me.FindItem(id)
          If Not item Is Nothing Then
            aux.Add(item)
          End If
        Next i
      Catch ex As Exception

      End Try
      Return aux
    End Function

    Public Function RetrieveModelosSelected(ByVal tipoRevision As TipoRevision) As List(Of ModeloVehiculo)

      Dim aux As List(Of ModeloVehiculo)
      Dim repo As New ModeloVehiculoRepository(Me.User)
      aux = repo.RetrieveByRevision(tipoRevision)
      Return aux
    End Function

    Public Function RetrieveVehiculosSelected(p_revision As TipoRevision) As List(Of Vehiculo)
      Dim aux As List(Of Vehiculo)
      Dim repoVehic As New VehiculoRepository(Me.User)
      aux = repoVehic.RetrieveVehiculosByRevision(p_revision)
      Return aux
    End Function

    ''' <summary>
    ''' The two IsNextRev columns are stored as Y/N bytes and converted. EnviarAvisosYN is read
    ''' directly as a boolean, matching SaveTipoRevision, which writes it unconverted.
    ''' </summary>
    Private Shared Function GetClass(ByVal dataRow As DataRow) As TipoRevision

      Dim tipo As New TipoRevision(fd.GetInt32(dataRow, "Id"),
                                                      fd.GetString(dataRow, "Name"),
                                                      fd.GetString(dataRow, "Description"),
                                                      ConvertBooleanFromYN(fd.GetByte(dataRow, "IsNextRevByDistance")),
                                                      ConvertBooleanFromYN(fd.GetByte(dataRow, "IsNextRevByTime")),
                                                      fd.GetInt32(dataRow, "Distance"),
                                                      fd.GetInt32(dataRow, "UnitsOfTime"),
                                                      fd.GetInt32(dataRow, "TypeOfTime"),
                                                      fd.GetInt32(dataRow, "kmsWarning"),
                                                      fd.GetInt32(dataRow, "daysWarning"),
                                                      fd.GetBoolean(dataRow, "EnviarAvisosYN"))
      Return tipo
    End Function
#End Region

#Region " save "
    Public Sub Save(ByVal tipo As TipoRevision)
      ' An Id of -1 marks a new type. SaveTipoRevision must run first because it assigns the Id
      ' that the link rows use. For a new type, the two delete calls simply find no rows.
      Dim wasNew As Boolean = (tipo.Id = -1)
      Try
        MyBase.TransactionBegin()

        Me.SaveTipoRevision(tipo)

        Me.DeleteTipoRevisionModelo(tipo.Id)
        Me.SaveTipoRevisionModelo(tipo)

        Me.DeleteTipoRevisionVehiculo(tipo.Id)
        Me.SaveTipoRevisionVehiculo(tipo)

        MyBase.TransactionCommit()

      Catch ex As Exception
        MyBase.TransactionRollback()
        ' After a rollback the new row no longer exists, so the Id is reset to -1 and a retry
        ' inserts again instead of updating.
        If wasNew Then
          tipo.Id = -1
        End If
        Throw
      End Try
    End Sub

    ''' <summary>
    ''' Link ids continue from GetLastValue and increase by one per inserted row. For example, if
    ''' the last Id is 40 and two vehicles are selected, the new links get 41 and 42. Only vehicles
    ''' with IsSelected are linked.
    ''' </summary>
    Private Sub SaveTipoRevisionVehiculo(ByVal tipo As TipoRevision)
      Dim e As Integer
      Dim repoRevision As New RevisionRepository(Me.User)
      Dim q As New QryInsert(Me.User, QryBaseEdit.TableName.DTREVVEH)
      e = MyBase.GetLastValue(q.Table, "Id")
      Try
        For Each veh As Vehiculo In tipo.Vehiculos
          If veh.IsSelected Then

            q.Clear()
            e += 1
            q.UpdateField("Id", e)
            q.UpdateField("IdRevision", tipo.Id)
            q.UpdateField("IdVehicle", veh.Id)
            q.Execute()
            'Generar las primeras revisiones para los vehículos nuevos
            repoRevision.AddPrimerasRevisiones(veh, tipo)

          End If

        Next veh
      Catch ex As Exception
        ' A failure in either the insert or AddPrimerasRevisiones is rethrown with the table name
        ' and the original message. It reaches Save, which then rolls back.
        Throw New ApplicationException("Insert failed at " & q.Table & "." & ex.Message)
      End Try
    End Sub

    ''' <summary>
    ''' For a new type, the Id is the value DoGetLastInt32 returns plus one, so a last Id of 7 gives
    ''' 8. An existing type is updated by its Id.
    ''' </summary>
    Private Sub SaveTipoRevision(ByRef tipo As TipoRevision)

      Dim q As New EditSQL(Me.User.WorksDB)

      With q
        .Table = "DTREVTYPE"
      End With
      Dim bInsert As Boolean = False
      If tipo.Id = -1 Then
        Dim newId As Integer = Me.User.WorksDB.DoGetLastInt32("DTREVTYPE", "Id")
        newId += 1
        tipo.Id = newId
        bInsert = True
        q.Add("Id", tipo.Id)
      Else
        q.Where.String = "Id = @pId"
        q.Where.AddParam("pId", tipo.Id)
      End If

      q.Add("Name", tipo.Nombre)
      q.Add("Description", tipo.Descripcion)
      q.Add("IsNextRevByDistance", ConvertBooleanToYN(tipo.ActivarRevisionPorDistancia))
      q.Add("IsNextRevByTime", ConvertBooleanToYN(tipo.ActivarRevisionPorTiempo))
      q.Add("Distance", tipo.KmProximaRevision)
      q.Add("UnitsOfTime", tipo.PeriodosProximaRevision)
      q.Add("TypeOfTime", tipo.Periodo)
      q.Add("KmsWarning", tipo.KmsPreaviso)
      q.Add("DaysWarning", tipo.DiasPreaviso)
      ' Every save writes EnabledYN as Y, so saving a disabled type enables it again.
      q.Add("EnabledYN", ConvertBooleanToYN(True))
      q.Add("EnviarAvisosYN", tipo.EnviarAvisos)

      ' DoInsert and DoUpdate report failure as False. The exception turns that into a rollback in
      ' Save.
      If bInsert Then
        If Not q.DoInsert Then
          Throw New ApplicationException("Insert failed")
        End If
      Else
        If Not q.DoUpdate() Then
          Throw New ApplicationException("Update failed")
        End If
      End If

    End Sub

    ''' <summary>
    ''' Ids are numbered the same way as the vehicle links. Only Execute is wrapped, and its message
    ''' carries just the table name.
    ''' </summary>
    Private Sub SaveTipoRevisionModelo(ByVal tipo As TipoRevision)

      Dim e As Integer

      Dim q As New QryInsert(Me.User, QryBaseEdit.TableName.DTREVMODEL)
      e = MyBase.GetLastValue(q.Table, "Id")
      For Each model As ModeloVehiculo In tipo.Modelos.Items
        If model.IsSelected Then
          q.Clear()
          e += 1
          q.UpdateField("Id", e)
          q.UpdateField("IdRevision", tipo.Id)
          q.UpdateField("IdModel", model.Id)

          Try
            q.Execute()
          Catch ex As Exception
            Throw New ApplicationException("Insert failed at " & q.Table)
          End Try
        End If

      Next model
    End Sub
#End Region

#Region " delete "
    ''' <summary>
    ''' The transaction is opened on WorksDB directly rather than through the base class helpers.
    ''' The type row stays: only its links are removed, and it is then disabled.
    ''' </summary>
    Public Sub DeleteById(ByVal tipo As TipoRevision)
      Try
        Me.User.WorksDB.TransBegin()

        Me.DeleteTipoRevisionModelo(tipo.Id)
        Me.DeleteTipoRevisionVehiculo(tipo.Id)

        Me.DisableTipoRevision(tipo)

        Me.User.WorksDB.TransEnd(True)
      Catch ex As Exception
        Me.User.WorksDB.TransEnd(False)
        Throw
      End Try
    End Sub

    ''' <summary>
    ''' The prefix is 11 characters and the result is cut to 45. A 40-character name gives 51
    ''' characters, which keeps the prefix plus the first 34 characters of the name. Disabling the
    ''' same type again adds the prefix again.
    ''' </summary>
    Private Sub DisableTipoRevision(tipo As TipoRevision)

      Dim newName As String = "[inactiva] " & tipo.Nombre
      If newName.Length > 45 Then
        newName = newName.Substring(0, 45)
      End If

      Dim q As New EditSQL(Me.User.WorksDB)
      With q
        .Table = "DTREVTYPE"
        .Where.String = "Id = @pId"
        .Where.AddParam("pId", tipo.Id)
        .Add("EnabledYN", ConvertBooleanToYN(False))
        .Add("Name", newName)
      End With

      If Not q.DoUpdate Then
        Throw New ApplicationException("Error updating DTREVTYPE")
      End If
    End Sub

    Private Sub DeleteTipoRevisionModelo(idRevision As Integer)

      Dim q As New DeleteSQL(Me.User.WorksDB)
      q.Table = "DTREVMODEL"
      q.Where.String = "IdRevision=@pIdRevision"
      q.Where.AddParam("pIdRevision", idRevision)

      If Not q.DoDelete Then
        Throw New ApplicationException("Error deleting from " & q.Table)
      End If
    End Sub

    Private Sub DeleteTipoRevisionVehiculo(idRevision As Integer)
      Dim q As New DeleteSQL(Me.User.WorksDB)
      q.Table = "DTREVVEH"
      q.Where.String = "IdRevision=@pIdRevision"
      q.Where.AddParam("pIdRevision", idRevision)

      If Not q.DoDelete Then
        Throw New ApplicationException("Error deleting from " & q.Table)
      End If
    End Sub
#End Region

    Public Function RetrieveById(ByVal id As Integer) As TipoRevision
      ' This overload loads only the type row, without models or vehicles.
      Return Me.RetrieveById(id, False)
    End Function

    ''' <summary>
    ''' If no row matches, DataRows(0) throws, and like any other error this returns Nothing. With
    ''' includeDetails, the type gets both the linked lists and the full lists whose linked entries
    ''' have IsSelected set.
    ''' </summary>
    Public Function RetrieveById(ByVal id As Integer, includeDetails As Boolean) As TipoRevision

      Dim q As New QrySelect(Me.User, QryBaseEdit.TableName.DTREVTYPE)
      With q
        .Select = "*"
        .RecTop = 1
        .Where = "Id = @pId"
        .AddParam("pId", id)
      End With
      Try
        q.Execute()
        Dim tipo As TipoRevision = GetClass(q.DataRows(0))
        If includeDetails Then
          tipo.ModelosSelected = Me.RetrieveModelosSelected(tipo)
          tipo.VehiculosSelected = Me.RetrieveVehiculosSelected(tipo)
          tipo.Modelos = Me.RetrieveModelos(tipo)
          tipo.Vehiculos = Me.RetrieveVehiculos(tipo)
        End If
        Return tipo
      Catch ex As Exception
        Return Nothing
      End Try
    End Function

    ''' <summary>
    ''' Name must match exactly, and disabled rows are included; their stored names carry the
    ''' "[inactiva] " prefix. If DoQuery returns False, the result is Nothing.
    ''' </summary>
    Public Function RetrieveByNombre(ByVal nombre As String) As TipoRevision

      Dim q As New QuerySQL(Me.User.WorksDB)
      With q
        .Select = "*"
        .FromTable = "DTREVTYPE"
        .RecTop = 1
        .Where.String = "Name = @pName"
        .Where.Parameters.Add("pName", nombre)
      End With

      If Me.User.WorksDB.DoQuery(q) Then
        Dim revision As TipoRevision
        revision = GetClass(q.ResultsRows(0))
        Return revision
      End If

      Return Nothing
    End Function

    ''' <summary>
    ''' This starts from all enabled vehicles and flags the ones linked to the type. Matching uses
    ''' the linked vehicle's Equals as the predicate. A linked vehicle that is not enabled is absent
    ''' from the result.
    ''' </summary>
    Private Function RetrieveVehiculos(tipoRevision As TipoRevision) As List(Of Vehiculo)
      Dim aux As New List(Of Vehiculo)
      Dim vehs As List(Of Vehiculo)
      Dim repo As New VehiculoRepository(Me.User)

      aux = repo.RetrieveAll(True)

      vehs = Me.RetrieveVehiculosSelected(tipoRevision)

      Dim foundVeh As Vehiculo
      For Each veh As Vehiculo In vehs
        foundVeh = aux.Find(AddressOf veh.Equals)
        If Not foundVeh Is Nothing Then
          foundVeh.IsSelected = True
        End If
      Next veh

      Return aux
    End Function

    ''' <summary>
    ''' Each linked model must be present in the collection from RetrieveAll, because the object
    ''' FindById returns has IsSelected set on it without a check.
    ''' </summary>
    Private Function RetrieveModelos(tipoRev As TipoRevision) As ModeloVehiculo.Collection
      Dim aux As New ModeloVehiculo.Collection
      Dim repo As New ModeloVehiculoRepository(Me.User)
      Dim models As List(Of ModeloVehiculo)

      aux = repo.RetrieveAll

      models = Me.RetrieveModelosSelected(tipoRev)
      Dim foundModel As ModeloVehiculo
      For Each model As ModeloVehiculo In models
        foundModel = aux.FindById(model.Id)
        foundModel.IsSelected = True
      Next model

      Return aux
    End Function


    ''' <summary>
    ''' This is a linear search over the cache that returns the first type with that Id, or Nothing.
    ''' </summary>
    Private Function FindItem(idRev As Integer) As TipoRevision

      For Each rev As TipoRevision In Me.allItems
        If rev.Id = idRev Then
          Return rev
        End If
      Next rev

      Return Nothing
    End Function

  End Class

End Namespace
