' Loads, looks up, saves and deletes vehicle records in the DTVEH table through the query objects
' of BaseRepository. It also keeps the DTREVVEH links between vehicles and revision types, and the
' DTREVISION rows, in step with each vehicle. The constructor can fill an in-memory list through
' RetrieveAll, and RetrieveVehiculosByRevision later uses that list to turn linked ids into
' vehicle objects. Save and Delete each run their steps in one transaction, rolling back and
' rethrowing on error. Most readers return an empty or partial list, or Nothing, when their query
' fails.
Imports System.Data
Imports DigitalData.Reports
Imports System.Collections.Generic
Imports DigitalData.Dominio
Imports DigitalData.Dictionary

Namespace Repository
Public Class VehiculoRepository
	Inherits BaseRepository

	''' <summary>
	''' Cache of vehicles read at construction. It stays empty when the constructor is told not to
	''' load, and then FindItem finds nothing and RetrieveVehiculosByRevision returns an empty list.
	''' </summary>
	Private allItems As New List(Of Vehiculo)

	Public Sub New(ByVal user As UserInfo)
		Me.New(user, True)
	End Sub

	Public Sub New(ByVal user As UserInfo, ByVal _InitialLoad As Boolean)
		MyBase.New(user)
		If _InitialLoad Then
			' Loads only the user's own vehicles (verSoloPropios True) into the cache.
			allItems = Me.RetrieveAll(True)
		End If
	End Sub

	Public Function RetrieveAll(ByVal verSoloPropios As Boolean) As List(Of Vehiculo)
		Return RetrieveAll(verSoloPropios, False)
	End Function

	''' <summary>
	''' Reads through VehicleCollection.DoRead with all situations, all fleets and all vehicle
	''' types, narrowing only by verSoloPropios and passing _WithWarningLock through. If reading or
	''' casting fails partway, the items added so far are returned.
	''' </summary>
	Public Function RetrieveAll(ByVal verSoloPropios As Boolean, ByVal _WithWarningLock As Boolean) As List(Of Vehiculo)
		Dim lista As New List(Of Vehiculo)

		Try
			Dim VehCol As VehicleCollection
			VehCol = VehicleCollection.DoRead(User, eActualSituation.All, Dominio.Flota.TODAS, _
											Vehiculo.eVehicleType.ALL, verSoloPropios, False, _WithWarningLock)

			For c As Integer = 0 To VehCol.Count - 1
				lista.Add(CType(VehCol.Item(c), Vehiculo))
			Next
		Catch ex As Exception

		End Try

		Return lista
	End Function

	Public Function RetrieveById(ByVal idVehiculo As Integer) As Vehiculo
		Return RetrieveById(idVehiculo, False)
	End Function

	''' <summary>
	''' Replaces the caller's reference with a freshly read copy that includes details. The argument
	''' becomes Nothing if the row is gone or the read fails.
	''' </summary>
	Public Sub Refresh(ByRef dataObject As Dominio.Vehiculo)
		dataObject = RetrieveById(dataObject.Id, True)
	End Sub

	''' <summary>
	''' Reads the DTVEH row by Id; with no row, DataRows(0) throws and the catch returns Nothing.
	''' With includeDetails it also fills three things: all revision types with this vehicle's ones
	''' flagged as selected, the selected types alone, and the vehicle's revisions, each from the
	''' other repositories.
	''' </summary>
	Public Function RetrieveById(ByVal idVehiculo As Integer, ByVal includeDetails As Boolean) As Vehiculo

		Dim qry As New QrySelect(User, QryBaseEdit.TableName.DTVEH)
		qry.Select = "*"
		qry.RecTop = 0
		qry.Where = "Id = @pId"
		qry.AddParam("pId", idVehiculo)
		Try
			qry.Execute()
			Dim veh As Vehiculo = GetFromDataRow(qry.DataRows(0))

			' Retrieve data if requested
			If includeDetails Then
				Dim tipoRepo As New TipoRevisionRepository(User)
				Dim revRepo As New RevisionRepository(User)
				veh.TiposRevision = RetrieveTiposRevision(veh)
				veh.TiposRevisionSelected = tipoRepo.RetrieveByVehiculo(veh)
				veh.Revisiones = revRepo.RetrieveByVehicle(veh)
			End If

			Return veh
		Catch ex As Exception
			Return Nothing
		End Try
	End Function

	''' <summary>
	''' RecTop 1 keeps the first row with the plate. A missing plate makes DataRows(0) throw, and
	''' the method returns Nothing.
	''' </summary>
	Public Function RetrieveByMatricula(ByVal matricula As String) As Vehiculo

		Dim qry As New QrySelect(User, QryBaseEdit.TableName.DTVEH)
		qry.Select = "*"
		qry.RecTop = 1
		qry.Where = "Matricula = @pMatricula"
		qry.AddParam("pMatricula", matricula)
		Try
			qry.Execute()
			Dim veh As Vehiculo = GetFromDataRow(qry.DataRows(0))

			Return veh
		Catch ex As Exception
			Return Nothing
		End Try
	End Function


	Public Function RetrieveByModelo(ByVal modelo As ModeloVehiculo) As List(Of Vehiculo)
		Dim models As New List(Of ModeloVehiculo)
		models.Add(modelo)
		Return RetrieveByModeloCollection(models)
	End Function

	''' <summary>
	''' Counts vehicles that use the given refrigeration model id. Unlike most readers here, errors
	''' are not caught and reach the caller.
	''' </summary>
	Public Function CountModeloR(ByVal _item As ModeloRefrijeracion) As Int32
		Dim qry As New QrySelect(User, QryBaseEdit.TableName.DTVEH)
		qry.Select = "count(*) as result"
		qry.RecTop = 0
		qry.Where = "ModelRId = ( " & _item.Id & " )"
		qry.Execute()
		Return fd.GetInt32(qry.DataRows(0), "result")
	End Function

	''' <summary>
	''' Builds a comma list of model ids; ids 3 and 7 give "3, 7, ", which is trimmed to "3, 7" by
	''' dropping the last two characters, so the filter becomes CreateByCompanyYN plus IdModel IN (
	''' 3, 7 ). An empty list leaves only the CreateByCompanyYN condition and returns every
	''' company-created vehicle.
	''' </summary>
	Public Function RetrieveByModeloCollection(ByVal modelos As List(Of ModeloVehiculo)) As List(Of Vehiculo)
		Dim vehiculos As New List(Of Vehiculo)

		Dim parModelos As String = String.Empty
		For Each modelo As ModeloVehiculo In modelos
			parModelos = parModelos & modelo.Id & ", "
		Next

		Dim qry As New QrySelect(User, QryBaseEdit.TableName.DTVEH)
		qry.Select = "*"
		qry.RecTop = 0
		qry.Where = "CreateByCompanyYN = " & ConvertBooleanToYN(True)
		If parModelos.Length > 0 Then
			parModelos = parModelos.Substring(0, parModelos.Length - 2)
			qry.Where &= " AND IdModel IN ( " & parModelos & " )"
		End If
		Try
			qry.Execute()
			For i As Integer = 0 To qry.DataRows.Count - 1
				vehiculos.Add(New Vehiculo(qry.DataRows(i)))
			Next
		Catch ex As Exception

		End Try
		Return vehiculos
	End Function

	''' <summary>
	''' The vehicle is written first so a new one has its Id before its links are deleted and
	''' rewritten from TiposRevision and before first revisions are added. Any failure rolls back
	''' every step and rethrows.
	''' </summary>
	Public Sub Save(ByVal veh As Vehiculo)
		Try
			TransactionBegin()
			SaveVehiculo(veh)
			DeleteTipoRevision(veh.Id)
			SaveTipoRevisionVehiculo(veh)

			Dim revRepo As New RevisionRepository(User)
			revRepo.AddPrimerasRevisiones(veh)

			TransactionCommit()
		Catch ex As Exception
			TransactionRollback()
			Throw
		End Try

	End Sub

	''' <summary>
	''' Child rows go first, revisions then revision-type links, and the DTVEH row last, all inside
	''' one transaction.
	''' </summary>
	Public Sub Delete(ByVal veh As Vehiculo)
		Try
			TransactionBegin()
			DeleteRevisiones(veh.Id)
			DeleteTipoRevision(veh.Id)
			DeleteVehiculo(veh.Id)
			TransactionCommit()
		Catch ex As Exception
			TransactionRollback()
			Throw
		End Try
	End Sub
	Private Sub DeleteVehiculo(ByVal idVehiculo As Integer)
		Dim qry As New QryDelete(User, QryBaseEdit.TableName.DTVEH)
		Try
			qry.Where = "Id=@pIdVeh"
			qry.AddParam("pIdVeh", idVehiculo)
			qry.Execute()
		Catch ex As Exception
			Throw New ApplicationException("Error deleting from " & qry.Table)
		End Try
	End Sub
	''' <summary>
	''' Id -1 marks an unsaved vehicle. Deletion is allowed only when no DTDSK row references the
	''' vehicle; a failed query also gives False.
	''' </summary>
	Public Function AllowDelete(ByVal dataObject As Dominio.Vehiculo) As Boolean
		Try
			If dataObject.Id = -1 Then
				Return False
			End If

			Dim qry As New QrySelect(User, QryBaseEdit.TableName.DTDSK)
			qry.Where = "IdVeh = @pId"
			qry.AddParam("pId", dataObject.Id)
			qry.Select = "Id"
			qry.Execute()

			Return qry.DataRows.Count = 0
		Catch ex As Exception
			Return False
		End Try
	End Function

	Private Sub AddCommonFields(ByVal qry As QryBaseEdit, ByVal veh As Vehiculo)
		qry.UpdateField("IdORG", veh.IdORG)
		qry.UpdateField("IdModel", veh.IdModeloVehiculo)
		qry.UpdateField("CountryCode", veh.CountryCode)
		qry.UpdateField("Matricula", veh.Matricula)
		qry.UpdateField("Bastidor", veh.Bastidor)
		qry.UpdateField("ManufacturerName", veh.ManufacturerName)
		qry.UpdateField("ManufacturingDate", veh.ManufacturingDate)
		qry.UpdateField("CompanyInDate", veh.CompanyInDate)
		qry.UpdateField("CompanyOutDate", veh.CompanyOutDate)
		qry.UpdateField("IdFlota", veh.Flota.Id)
		qry.UpdateField("ExternalCode", veh.ExternalCode)
		qry.UpdateField("DigitalYN", ConvertBooleanToYN(veh.IsDigital))
		qry.UpdateField("LastKm", veh.LastKm)
		qry.UpdateField("Comments", veh.Comments)
		qry.UpdateField("EnvioAvisosYN", veh.EnvioDeAvisos)
		qry.UpdateField("UseFlotaContactYN", veh.UseFlotaContact)
		qry.UpdateField("CountryPhoneId", veh.CountryPhone.Code)
		qry.UpdateField("PhoneNumber", veh.PhoneNumber)
		qry.UpdateField("EMail", veh.EMail)
		qry.UpdateField("ModelRId", veh.ModeloRefrijeracion.Id)
		qry.UpdateField("SendAvisosWithJokerPhoneYN", veh.SendAvisosWithJokerPhone)

		' Unset dates, or dates before 2000-01-01, are stored as this date.
		Dim minDate As New DateTime(2000, 1, 1)

		Try
			' LastTransferDate is written in every case, as either the vehicle's value or minDate.
			If veh.LastTransferDate = Nothing Or veh.LastTransferDate < minDate Then
				qry.UpdateField("LastTransferDate", minDate)
			Else
				qry.UpdateField("LastTransferDate", veh.LastTransferDate)
			End If
		Catch ex As Exception
			qry.UpdateField("LastTransferDate", minDate)
		End Try

		Try
			' UpdateLastKm is written here only when it is unset or earlier than minDate. A later
			' date adds no column here, because Insert writes the field itself.
			If veh.UpdateLastKm = Nothing Or veh.UpdateLastKm < minDate Then
				qry.UpdateField("UpdateLastKm", minDate)
			End If
		Catch ex As Exception
			qry.UpdateField("UpdateLastKm", minDate)
		End Try

	End Sub

	Private Sub SaveVehiculo(ByVal veh As Vehiculo)
		' Id -1 means the vehicle is new and is inserted here. Existing vehicles are saved through
		' the vehicle's own Save.
		If veh.Id = -1 Then
			Insert(veh)
		Else
			veh.Save()
		End If
	End Sub

	Private Sub Insert(ByVal veh As Vehiculo)

		Dim qry As New QryInsert(User, QryBaseEdit.TableName.DTVEH)
		' The new Id is the value GetLastValue returns plus one, read inside Save's transaction.
		veh.Id = GetLastValue(qry.Table, "Id") + 1

		qry.UpdateField("Id", veh.Id)
		' Set on the vehicle so that AddCommonFields writes the user's organisation id.
		veh.IdORG = User.IdOrg
		qry.UpdateField("CreateByCompanyYN", ConvertBooleanToYN(True))
		qry.UpdateField("CreateDate", Today())
		qry.UpdateField("CreateIdUSU", 1)
		' Set on the vehicle too, so AddCommonFields does not add the column a second time.
		veh.UpdateLastKm = Today()
		qry.UpdateField("UpdateLastKm", Today())
		qry.UpdateField("PartNumber", String.Empty)
		qry.UpdateField("SoftwareVersion", String.Empty)

		AddCommonFields(qry, veh)

		Try
			qry.Execute()
		Catch ex As Exception
			Throw New ApplicationException("Insert failed at " & qry.Table & ". " & ex.Message)
		End Try
	End Sub

	''' <summary>
	''' Writes the common fields to the DTVEH row whose Id matches the vehicle.
	''' </summary>
	Private Sub Update(ByVal veh As Vehiculo)
		Dim qry As New QryUpdate(User, QryBaseEdit.TableName.DTVEH)
		qry.Where = "Id = @pId"
		qry.AddParam("pId", veh.Id)

		AddCommonFields(qry, veh)

		Try
			qry.ExecuteUpdate()
		Catch ex As Exception
			Throw New ApplicationException("Update failed at " & qry.Table & ". " & ex.Message)
		End Try
	End Sub

	Private Sub SaveTipoRevisionVehiculo(ByVal vehiculo As Vehiculo)
		Dim qry As New QryInsert(User, QryBaseEdit.TableName.DTREVVEH)
		' Ids continue from the last value in DTREVVEH, so a last value of 40 and two selected
		' types give 41 and 42. Only types flagged IsSelected get a link, and qry.Clear resets
		' fields between rows.
		Dim Id As Integer = GetLastValue(qry.Table, "Id")

		For Each tp As TipoRevision In vehiculo.TiposRevision
			If tp.IsSelected Then
				qry.Clear()
				Id += 1
				qry.UpdateField("Id", Id)
				qry.UpdateField("IdRevision", tp.Id)
				qry.UpdateField("IdVehicle", vehiculo.Id)
				Try
					qry.Execute()
				Catch ex As Exception
					Throw New ApplicationException("Insert failed at " & qry.Table & ". " & ex.Message)
				End Try
			End If
		Next
	End Sub

	Private Sub DeleteTipoRevision(ByVal idVehiculo As Integer)
		Dim qry As New QryDelete(User, QryBaseEdit.TableName.DTREVVEH)
		qry.Where = "IdVehicle=@pIdVeh"
		qry.AddParam("pIdVeh", idVehiculo)
		Try
			qry.Execute()
		Catch ex As Exception
			Throw New ApplicationException("Error deleting from " & qry.Table)
		End Try
	End Sub
	Private Sub DeleteRevisiones(ByVal idVehiculo As Integer)
		Dim qry As New QryDelete(User, QryBaseEdit.TableName.DTREVISION)
		qry.Where = "IdVehicle=@pIdVeh"
		qry.AddParam("pIdVeh", idVehiculo)
		Try
			qry.Execute()
		Catch ex As Exception
			Throw New ApplicationException("Error deleting from " & qry.Table)
		End Try
	End Sub

	Public Function GetFromDataRow(ByVal oDataRow As DataRow) As Vehiculo
		Return New Vehiculo(oDataRow)
	End Function

	''' <summary>
	''' Reads the vehicle ids linked to the revision type and resolves each one against the cached
	''' list, so vehicles missing from the cache are left out.
	''' </summary>
	Public Function RetrieveVehiculosByRevision(ByVal tipo As TipoRevision) As List(Of Vehiculo)
		Dim vehiculos As New List(Of Vehiculo)
		Dim qry As New QrySelect(User, QryBaseEdit.TableName.DTREVVEH)
		qry.Select = "IdVehicle"
		qry.RecTop = 0
		qry.Where = "IdRevision = @pRev"
		qry.AddParam("pRev", tipo.Id)
		Try
			qry.Execute()
			For i As Integer = 0 To qry.DataRows.Count - 1
				Dim idVeh As Integer = fd.GetInt32(qry.DataRows(i), "IdVehicle")
				Dim vehi As Vehiculo = FindItem(idVeh)
				If Not vehi Is Nothing Then
					vehiculos.Add(vehi)
				End If
			Next
		Catch ex As Exception

		End Try

		Return vehiculos
	End Function

	Public Sub UpdateVehiculoComment(ByVal IdVeh As Integer, ByVal comments As String)
		Dim qry As New QryUpdate(User, QryBaseEdit.TableName.DTVEH)
		qry.Clear()
		qry.Where = "Id = @pId"
		qry.AddParam("pId", IdVeh)
		qry.UpdateField("Comments", comments)
		qry.ExecuteUpdate()
	End Sub

	''' <summary>
	''' Hashtable keys are vehicle ids and values are kilometres, both converted via ToString and
	''' CInt. Readings of 16000000 or more are skipped; the rest set LastKm and stamp UpdateLastKm
	''' with the current time. Errors are not caught here.
	''' </summary>
	Public Sub UpdateVehiculoKm(ByVal vehiculosKm As Hashtable)
		Dim iEnumerator As System.Collections.IDictionaryEnumerator = vehiculosKm.GetEnumerator()
		Dim idVeh As Integer
		Dim newKm As Integer
		Dim qry As New QryUpdate(User, QryBaseEdit.TableName.DTVEH)
		While iEnumerator.MoveNext()
			idVeh = CInt(iEnumerator.Key.ToString())
			newKm = CInt(iEnumerator.Value.ToString())
			If (newKm < 16000000) Then
				qry.Clear()
				qry.Where = "Id = @pId"
				qry.AddParam("pId", idVeh)
				qry.UpdateField("LastKm", newKm)
				qry.UpdateField("UpdateLastKm", DateTime.Now)
				qry.ExecuteUpdate()
			End If
		End While
	End Sub

	''' <summary>
	''' Finds each selected type in the full list through item.Equals and flags it. Selected types
	''' missing from the full list are ignored.
	''' </summary>
	Private Function RetrieveTiposRevision(ByVal veh As Vehiculo) As List(Of TipoRevision)
		Dim tiposRev As New List(Of TipoRevision)
		Dim oRepo As New TipoRevisionRepository(User)
		tiposRev = oRepo.RetrieveAll()

		' Set selected
		Dim selected As List(Of TipoRevision) = oRepo.RetrieveByVehiculo(veh)
		Dim tipo As TipoRevision
		For Each item As TipoRevision In selected
			tipo = tiposRev.Find(AddressOf item.Equals)
			If Not tipo Is Nothing Then tipo.IsSelected = True
		Next

		Return tiposRev
	End Function

	''' <summary>
	''' Linear search of the cache by Id; returns Nothing when no item matches.
	''' </summary>
	Private Function FindItem(ByVal idVeh As Integer) As Vehiculo
		For Each item As Vehiculo In allItems
			If item.Id = idVeh Then
				Return item
			End If
		Next
		Return Nothing
	End Function
End Class
End Namespace
