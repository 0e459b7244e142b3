Imports DigitalData.Repository
Imports DigitalData.Dominio
Imports DigitalData.Dictionary
Imports Ixtavex.DB
Namespace Repository
''' <summary>
''' Repository for DTREVISION rows. Vehicles and inspection types are loaded once in the
''' constructor, so rows that point at vehicles or types added later are skipped until a new
''' repository is created.
''' </summary>
Public Class RevisionRepository
    Inherits BaseRepository
#Region "Members"
    Private vehiculos As List(Of Vehiculo)
    Private tipos As List(Of TipoRevision)
    Dim vehRep As New VehiculoRepository(User)
#End Region
    Public Sub New(ByVal user As UserInfo)
        MyBase.New(user)
        vehRep = New VehiculoRepository(User)
        vehiculos = vehRep.RetrieveAll(False)
        tipos = New TipoRevisionRepository(User).RetrieveAll(False)
    End Sub
    Public Function UpdateRevision(ByVal rev As Revision) As Boolean
        Dim edit As New EditSQL(User.WorksDB)
        User.WorksDB.TransBegin()
        Try
            edit.Table = "DTREVISION"
            edit.Where.String = "Id = " & rev.Id
            edit.Add("IdRevision", rev.TipoRevision.Id)
            edit.Add("DateRevision", rev.FechaUltimaRevision)
            edit.Add("KmRevision", rev.KmsUltimaRevision)
            edit.Add("Comments", rev.Observaciones)
            UpdateRevision = edit.DoUpdate()
        Catch
            User.WorksDB.TransEnd(False)
            Throw
        End Try
        User.WorksDB.TransEnd(UpdateRevision)
    End Function
    Public Function AddNewRevision(ByVal revision As Revision, ByVal fechaRevision As Date, ByVal kmRevision As Integer, ByVal observaciones As String) As Boolean
        Dim edit As New EditSQL(User.WorksDB)
        User.WorksDB.TransBegin()
        Try
            edit.Table = "DTREVISION"
            ' The new Id is the last Id plus one, so a last Id of 57 gives 58. It is read inside the
            ' transaction opened above.
            Dim id As Integer = User.WorksDB.DoGetLastInt32("DTREVISION", "Id") + 1
            edit.Add("Id", id)
            edit.Add("IdVehicle", revision.Vehiculo.Id)
            edit.Add("IdRevision", revision.TipoRevision.Id)
            edit.Add("DateRevision", fechaRevision)
            edit.Add("KmRevision", kmRevision)
            ' Comments are cut to 1024 characters. A Nothing observaciones throws here.
            edit.Add("Comments", observaciones.Substring(0, Math.Min(observaciones.Length, 1024)))
            AddNewRevision = edit.DoInsert()
        Catch
            User.WorksDB.TransEnd(False)
            Throw
        End Try
        User.WorksDB.TransEnd(AddNewRevision)
    End Function
    Public Sub AddPrimerasRevisiones(ByVal vehiculo As Vehiculo, ByVal tipo As TipoRevision)
        'Antes de meter la primera revisión, veo si ya existe.
        Dim qry As New QrySelect(User, QryBaseEdit.TableName.DTREVISION)
        qry.Where = "IdVehicle = @pIdVehicle AND IdRevision = @pIdRevision"
        qry.AddParam("pIdVehicle", vehiculo.Id)
        qry.AddParam("pIdRevision", tipo.Id)
        qry.Select = "Id"
        qry.Execute()
        ' Inserts only when this vehicle has no row yet for this type.
        If qry.DataRows.Count = 0 Then
            Dim htVehKm As New Hashtable
            htVehKm.Add(vehiculo.Id, vehiculo.LastKm)
            Dim revisiones As New List(Of String)
            revisiones.Add(vehiculo.Id & "-" & tipo.Id)
            InsertPrimeraRevision(htVehKm, revisiones)
        End If
    End Sub
    Public Sub AddPrimerasRevisiones(ByVal vehiculo As Vehiculo)
        ' A vehicle without inspection types gets nothing inserted.
        If vehiculo.TiposRevision.Count = 0 Then
            Return
        End If
        'Recuperamos las revisiones iniciales que pueda haber para el vehículo.
        Dim htVehKm As New Hashtable
        htVehKm.Add(vehiculo.Id, vehiculo.LastKm)
        Dim revisiones As New List(Of String)

        Dim yaExiste As Boolean
        Dim tipoRevisionRep As New TipoRevisionRepository(User)
        Dim revisionRep As New RevisionRepository(User)
        Dim revCol As List(Of Revision) = revisionRep.RetrieveByVehicle(vehiculo)

        'Recorremos los tipos de revisión del Vehículo, y veremos cuales faltan por meter.
        For Each tipo As TipoRevision In vehiculo.TiposRevision
            ' Only selected types count. A type is taken as present when any existing row's type
            ' Equals it.
            If tipo.IsSelected Then
                yaExiste = False
                For Each rev As Revision In revCol
                    If rev.TipoRevision.Equals(tipo) Then
                        'Si ya tiene el de esta revisión, ya no lo metemos.
                        yaExiste = True
                        Exit For
                    End If
                Next
                If Not yaExiste Then
                    revisiones.Add(vehiculo.Id & "-" & tipo.Id)
                End If
            End If
        Next
        If revisiones.Count > 0 Then
            InsertPrimeraRevision(htVehKm, revisiones)
        End If
    End Sub
    Public Sub InsertPrimeraRevision(ByVal vehiculosKm As Hashtable, ByVal revisiones As List(Of String))
        'Insertamos la primera vez las revisiones de los diferentes vehículos.
        Dim qry As New QryInsert(User, QryBaseEdit.TableName.DTREVISION)
        ' Ids continue from the current last value, one per entry. With a last Id of 40 and three
        ' entries, the new Ids are 41, 42 and 43. Each row is inserted by its own Execute.
        Dim id As Integer = GetLastValue("DTREVISION", "Id")
        Dim pos As Integer, idTipoRev As Integer, idVehiculo As Integer, km As Integer
        For j = 0 To revisiones.Count - 1
            ' Entries have the form "vehicleId-typeId", such as "12-3", and are split at the first
            ' dash.
            pos = revisiones(j).IndexOf("-")
            idVehiculo = CInt(revisiones(j).Substring(0, pos))
            idTipoRev = CInt(revisiones(j).Substring(pos + 1))
            ' A vehicle id missing from vehiculosKm gives Nothing, which CInt turns into 0 km.
            km = CInt(vehiculosKm(idVehiculo))

            id += 1
            qry.Clear()
            qry.UpdateField("Id", id)
            qry.UpdateField("IdVehicle", idVehiculo)
            qry.UpdateField("IdRevision", idTipoRev)
            qry.UpdateField("DateRevision", Today)
            qry.UpdateField("KmRevision", km)
            qry.UpdateField("Comments", "** Revisión inicial **")
            qry.Execute()
        Next
    End Sub
    ''' <summary>
    ''' Returns "vehicleId-typeId" pairs that are assigned in DTREVVEH but have no DTREVISION row
    ''' yet. For example, assigned 7-1 and 7-2 with 7-1 recorded gives 7-2. If the first query fails,
    ''' the list is returned as it stood; if the second fails, an empty list is returned.
    ''' </summary>
    Public Function GetRevisionesVehiculos(ByVal vehiculosKm As Hashtable) As List(Of String)
        'Nos devuelve una lista de Strings con los vehículos, y las revisiones que no tiene ya.
        Dim coll As New List(Of String)
        Dim qry As New QrySelect(User, QryBaseEdit.TableName.DTREVVEH)
        'Seleccionamos de la tabla las relaciones de revisiones con vehículos.
        qry.Select = "IdVehicle, IdRevision"
        qry.Where = "IdVehicle In " & GetWhere(vehiculosKm)
        qry.Order = "IdVehicle, IdRevision"
        Try
            qry.Execute()
            Dim actual As String = String.Empty
            For j As Integer = 0 To qry.DataRows.Count - 1
                actual = fd.GetInt32(qry.DataRows(j), "IdVehicle") & "-" & fd.GetInt32(qry.DataRows(j), "IdRevision")
                coll.Add(actual)
            Next
        Catch ex As Exception

        End Try
        'Eliminamos de la tabla las relaciones que tiene la tabla revisiones (si es que tiene alguna anterior que ya le haya puesto el gestor de flotas)
        ' y que no pertenezcan a revisiones nuevas que aún no se hayan metido.
        qry = New QrySelect(User, QryBaseEdit.TableName.DTREVISION)
        qry.Select = "IdVehicle, IdRevision"
        ' GROUP BY is appended to the filter so each recorded pair comes back once.
        qry.Where = "IdVehicle In " & GetWhere(vehiculosKm) & " GROUP BY IdVehicle, IdRevision"
        Try
            qry.Execute()
            Dim actual As String = String.Empty
            For j As Integer = 0 To qry.DataRows.Count - 1
                actual = fd.GetInt32(qry.DataRows(j), "IdVehicle") & "-" & fd.GetInt32(qry.DataRows(j), "IdRevision")
                If coll.Contains(actual) Then
                    coll.Remove(actual)
                End If
            Next
        Catch ex As Exception
            coll.Clear()
        End Try
        Return coll
    End Function
    Private Shared Function GetWhere(ByVal vehiculosKm As Hashtable) As String
        Dim _in As String = String.Empty
        Dim etn As IDictionaryEnumerator = vehiculosKm.GetEnumerator
        While etn.MoveNext
            _in &= CInt(etn.Key.ToString) & ", "
        End While
        ' Builds " (12, 15)" from the keys. An empty hashtable makes the Substring length negative
        ' and throws. CInt lets only integers into the SQL text.
        _in = " (" & _in.Substring(0, _in.Length - 2) & ")"
        Return _in
    End Function
    Public Function RetrieveByVehicle(ByVal veh As Vehiculo) As List(Of Revision)
        ' Inspections dated before 1 Jan 2000 are not returned, so AddPrimerasRevisiones does not
        ' see them.
        Return RetrieveByDateAndVehicle(#1/1/2000#, Date.MaxValue, veh.Id)
    End Function
    Public Function RetrieveByTipoyModelo(ByVal tipoCol As List(Of TipoRevision),
                                          ByVal modeloCol As List(Of ModeloVehiculo),
                                          ByVal _flota As Flota,
                                          ByVal verSoloProximasRevisiones As Boolean) As List(Of Revision)
        Dim col As New List(Of Revision)
        'Recuperamos los vehículos
        Try

            Dim rev As Revision
            Dim qry As QrySelect
            'Recuperamos los vehículos que cumplen con una determinada selección de modelos
            'y eliminamos los que su fecha de salida es anterior a hoy.
            Dim vehCol As List(Of Vehiculo) = vehRep.RetrieveByModeloCollection(modeloCol)
            If Not vehCol Is Nothing Then
                ' The loop runs backwards so that RemoveAt does not shift the items still to be
                ' checked.
                For j = vehCol.Count - 1 To 0 Step -1
                    If vehCol(j).CompanyOutDate < Now.Date Then
                        vehCol.RemoveAt(j)
                    End If
                Next
            End If

            Dim filtroTipoRevision As String
            Dim filtroVehiculos As String

            'Recuperamos todas las revisiones de los vehículos anteriores, con sus datos justos.
            Dim dic As New Dictionary(Of String, Revision)
            Dim where As String = String.Empty
            ' When no vehicle is left, an empty list is returned.
            If Not vehCol Is Nothing AndAlso vehCol.Count > 0 Then
                filtroVehiculos = GetVehicleColIDs(vehCol)
                If Not String.IsNullOrEmpty(filtroVehiculos) = True Then
                    If where.Length > 0 Then
                        where &= " AND "
                    End If
                    where = "IdVehicle In (" & filtroVehiculos & ")"
                End If
            Else
                Return col
            End If
            ' A Nothing tipoCol fails here, and the outer Catch then returns an empty list.
            If tipoCol.Count > 0 Then
                filtroTipoRevision = GetTipoRevisionIDs(tipoCol)
                If Not String.IsNullOrEmpty(filtroTipoRevision) = True Then
                    If where.Length > 0 Then
                        where &= " AND "
                    End If
                    where &= "IdRevision In (" & filtroTipoRevision & ")"
                End If
            End If

            qry = New QrySelect(User, QryBaseEdit.TableName.DTREVISION)
            qry.Select = "*"
            qry.Where = where
            qry.Order = "IdVehicle, IdRevision, DateRevision DESC, KmRevision DESC"

            Try

                qry.Execute()
                Dim idRevisionAnterior As Integer = -1, idVehiculoAnterior As Integer = -1
                For j As Integer = 0 To qry.DataRows.Count - 1
                    rev = GetClass(qry.DataRows(j), vehiculos, tipos)
                    ' Rows whose vehicle or type is missing from the cached lists come back as
                    ' Nothing. Those rows, and vehicles outside the fleet, are dropped.
                    If Not rev Is Nothing AndAlso rev.Vehiculo.BelongsTo(_flota) Then
                        'Si es la primera vez que añado la revisión o por el contrario, 
                        '    no tengo añadida la revisión aún (añadirá la que tenga la última)
                        '** siempre que sea diferente la fecha de la revisión a la que había.
                        If idRevisionAnterior <> rev.TipoRevision.Id OrElse idVehiculoAnterior <> rev.Vehiculo.Id Then
                            idRevisionAnterior = rev.TipoRevision.Id
                            idVehiculoAnterior = rev.Vehiculo.Id
                            If verSoloProximasRevisiones Then
                                'Sólo añadimos las que estén cercanas a su revisión... o las que ya deberían estar.
                                'Si no está informado, será porque hay que ponerle km directamente.
                                If rev.FechaPreaviso <> #12:00:00 AM# AndAlso rev.FechaPreaviso <= Today Then
                                ElseIf rev.KmsProximaRevision <> 0 AndAlso rev.KmsPreaviso <= rev.Vehiculo.LastKm Then
                                Else
                                    'Si no está informada la fecha ni el Km del preaviso (elseif y else anteriores), 
                                    '   no sé si llegará a estar en el estado aviso o incorrecto...
                                    Continue For
                                End If
                                col.Add(rev)
                            Else
                                'Añadimos todas.
                                col.Add(rev)
                            End If
                        End If
                    End If
                Next
            Catch ex As Exception

            End Try

        Catch ex As Exception

        End Try
        Return col
    End Function
    Public Function RetrieveByDateAndVehicle(ByVal fechaInicial As Date, ByVal fechaFinal As Date, ByVal idVehiculo As Integer) As List(Of Revision)
        Dim col As New List(Of Revision)
        Dim qry As New QrySelect(User, QryBaseEdit.TableName.DTREVISION)
        qry.Select = "*"
        qry.RecTop = 0
        qry.Where = DB_GetInterval("DateRevision", "pDate1", "pDate2")
        qry.AddParam("pDate1", fechaInicial)
        qry.AddParam("pDate2", fechaFinal)
        ' An idVehiculo of -1 or lower returns every vehicle's inspections within the date range.
        If idVehiculo > -1 Then
            qry.Where &= " And IdVehicle = @pIdVehiculo"
            qry.AddParam("pIdVehiculo", idVehiculo)
        End If
        Try
            qry.Execute()
            Dim rev As Revision
            For j As Integer = 0 To qry.DataRows.Count - 1
                rev = GetClass(qry.DataRows(j), vehiculos, tipos)
                If Not rev Is Nothing Then
                    col.Add(rev)
                End If
            Next
        Catch ex As Exception
            Throw
        End Try
        Return col
    End Function

    Private Function GetTipoRevisionIDs(ByVal p_tipoCol As List(Of TipoRevision)) As String
        Dim i As Integer
        Dim result As String = String.Empty
        If Not p_tipoCol Is Nothing _
            AndAlso p_tipoCol.Count > 0 Then
            For i = 0 To p_tipoCol.Count - 1
                result &= p_tipoCol.Item(i).Id & ", "
            Next
            If result <> String.Empty Then result = result.Substring(0, result.Length - 2)
        End If
        Return result.Trim
    End Function
    Private Function GetVehicleColIDs(ByVal p_vehCol As List(Of Vehiculo)) As String
        Dim i As Integer
        Dim result As String = String.Empty
        If Not p_vehCol Is Nothing _
            AndAlso p_vehCol.Count > 0 Then
            For i = 0 To p_vehCol.Count - 1
                result &= p_vehCol.Item(i).Id & ", "
            Next
            If result <> String.Empty Then result = result.Substring(0, result.Length - 2)
        End If
        Return result.Trim
    End Function

    ''' <summary>
    ''' Returns Nothing unless both the vehicle id and the type id are in the cached lists.
    ''' </summary>
    Private Function GetClass(ByVal dataRow As DataRow, ByVal vehiculos As List(Of Vehiculo), ByVal tipos As List(Of TipoRevision)) As Revision
        Dim veh As Vehiculo = getVehiculo(vehiculos, fd.GetInt32(dataRow, "IdVehicle"))
        Dim tipo As TipoRevision = getTipo(tipos, fd.GetInt32(dataRow, "IdRevision"))
        If Not veh Is Nothing AndAlso Not tipo Is Nothing Then
            Dim rev As New Revision(fd.GetInt32(dataRow, "Id"),
                                    veh,
                                    tipo,
                                    fd.GetDate(dataRow, "DateRevision"),
                                    fd.GetInt32(dataRow, "KmRevision"),
                                    fd.GetString(dataRow, "Comments"))
            Return rev
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Linear search that returns the first match, or Nothing.
    ''' </summary>
    Private Function getTipo(ByVal tipos As List(Of TipoRevision), ByVal idTipo As Integer) As TipoRevision
        For j As Integer = 0 To tipos.Count - 1
            If tipos(j).Id = idTipo Then
                Return tipos(j)
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Linear search that returns the first match, or Nothing.
    ''' </summary>
    Private Function getVehiculo(ByVal vehiculos As List(Of Vehiculo), ByVal idVehiculo As Integer) As Vehiculo
        For j As Integer = 0 To vehiculos.Count - 1
            If vehiculos(j).Id = idVehiculo Then
                Return vehiculos(j)
            End If
        Next
        Return Nothing
    End Function

End Class
End Namespace
