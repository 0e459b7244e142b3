' Builds the object tree that implements the DigitalReports IReport interfaces: fleets hold driver
' or vehicle entries, each entry holds categories keyed by a notice reason code, and each category
' holds notices. CreateReport first seeds the tree from drivers, vehicles and both kinds of
' revision, and every new category gets a "Sin avisos" placeholder. Only then does it route each
' notice into it. A notice lands only in a fleet that already exists and only under a category
' whose code is already there. An optional Clean pass removes placeholders and prunes, bottom-up,
' every category, entry and fleet left empty. Each level returns a shared Empty sentinel instead
' of Nothing when a lookup fails, and Option Compare Text makes every name, code and status
' comparison here case-insensitive.
Option Compare Text

Namespace AdapterToAvisosProximasDescargasRevisiones

    ''' <summary>
    ''' Root of the tree; its constructors are private, so instances come only from CreateReport.
    ''' </summary>
    Public Class Report
        Implements DigitalReports.AvisosProximasRevisionesDescargas.IReport

        Private m_title As String
        Private m_subTitle As String
        Private m_breakAfterFleet As Boolean
        ''' <summary>
        ''' Fleets in first-seen order; find-or-create through pFindByName keeps one fleet per name,
        ''' ignoring case, so "Norte" and "NORTE" share the first-seen fleet.
        ''' </summary>
        Private m_flotas As New List(Of Flota)

        ''' <summary>
        ''' Defaults used before the public-facing constructor overwrites all three fields.
        ''' </summary>
        Private Sub New()
            m_title = String.Empty
            m_subTitle = String.Empty
            m_breakAfterFleet = True
        End Sub

        Private Sub New(ByVal _title As String, ByVal _subTitle As String, ByVal _breakAfterFleet As Boolean)
            Me.New()
            m_title = _title
            m_subTitle = _subTitle
            m_breakAfterFleet = _breakAfterFleet
        End Sub

        Public ReadOnly Property Title() As String Implements DigitalReports.AvisosProximasRevisionesDescargas.IReport.Title
            Get
                Return m_title
            End Get
        End Property

        Public ReadOnly Property SubTitle() As String Implements DigitalReports.AvisosProximasRevisionesDescargas.IReport.SubTitle
            Get
                Return m_subTitle
            End Get
        End Property

        Public ReadOnly Property BreakAfterFleet() As Boolean Implements DigitalReports.AvisosProximasRevisionesDescargas.IReport.BreakAfterFleet
            Get
                Return m_breakAfterFleet
            End Get
        End Property

        ''' <summary>
        ''' ToArray builds a new array on each read, but the Flota objects in it are the same ones
        ''' the report holds.
        ''' </summary>
        Public ReadOnly Property Flotas() As DigitalReports.AvisosProximasRevisionesDescargas.IFlota() Implements DigitalReports.AvisosProximasRevisionesDescargas.IReport.Flotas
            Get
                Return m_flotas.ToArray
            End Get
        End Property

        ''' <summary>
        ''' Routes a km revision to its vehicle's fleet, creating the fleet on first sight; the
        ''' other three seeders follow the same find-or-create pattern.
        ''' </summary>
        Private Sub AddRevisionPorKmtrs(ByVal _item As DigitalData.Dominio.Revision)
            Dim l_flotaName As String = _item.Vehiculo.Flota.Name
            Dim l_flota As Flota = pFindByName(l_flotaName)

            ' pFindByName never returns Nothing, so a missing fleet is detected through the
            ' sentinel's IsEmpty.
            If l_flota.IsEmpty Then
                l_flota = New Flota(l_flotaName)
                l_flota.AddRevisionPorKmtrs(_item)
                m_flotas.Add(l_flota)
            Else
                l_flota.AddRevisionPorKmtrs(_item)
            End If
        End Sub

        ''' <summary>
        ''' Unlike the seeders, this never creates a fleet; a notice whose fleet was not seeded is
        ''' dropped. Flota.AddAviso repeats the fleet-name check, so each fleet takes only the
        ''' halves of the notice that belong to it.
        ''' </summary>
        Private Sub AddAviso(ByVal _item As DigitalData.Dominio.Aviso)
            Dim l_flotaName As String
            Dim l_flota As Flota

            ' A download notice names both a vehicle and a driver, and each may belong to a
            ' different fleet.
            If TypeOf (_item.Motivo.Details) Is DigitalData.Dominio.MotivoAviso.AvisoPorDescargas Then
                Dim l_detailsMotivoDescargaVehiculoXofer As DigitalData.Dominio.MotivoAviso.AvisoPorDescargas = _
                    DirectCast(_item.Motivo.Details, DigitalData.Dominio.MotivoAviso.AvisoPorDescargas)
                Dim l_vehiculo As DigitalData.Dominio.Vehiculo = l_detailsMotivoDescargaVehiculoXofer.Vehiculo
                Dim l_xofer As DigitalData.Reports.Xofer = l_detailsMotivoDescargaVehiculoXofer.Xofer

                'descarga vehiculo
                l_flotaName = l_vehiculo.Flota.Name
                l_flota = pFindByName(l_flotaName)

                ' When the driver shares this fleet, this one call records both the vehicle half
                ' and the driver half, which is why the second call below runs only when the fleet
                ' names differ.
                If Not l_flota.IsEmpty Then
                    l_flota.AddAviso(_item)
                End If

                'descarga tarjeta
                'Mirar si el conductor cambio de flota, para no mostrarle en la actual flota
                If l_xofer.Flota.Name <> l_flotaName Then
                    ' When the fleets differ, the driver's fleet also gets the notice, but only if
                    ' the SMS was never sent or went out after the driver's last transfer. In that fleet,
                    ' Flota.AddAviso skips the vehicle half because the vehicle's fleet name does
                    ' not match.
                    l_flotaName = l_xofer.Flota.Name
                    l_flota = pFindByName(l_flotaName)

                    If (DigitalData.Constants.DateNull = _item.DateSmsSended OrElse _item.DateSmsSended > l_xofer.LastTransferDate) AndAlso Not l_flota.IsEmpty Then
                        l_flota.AddAviso(_item)
                    End If
                End If
            Else
                ' Every other reason refers to one fleet, read from the details object itself.
                l_flotaName = _item.Motivo.Details.Flota.Name
                l_flota = pFindByName(l_flotaName)

                If Not l_flota.IsEmpty Then
                    l_flota.AddAviso(_item)
                End If
            End If
        End Sub

        Private Sub AddRevisionPorTiempo(ByVal _item As DigitalData.Dominio.Revision)
            Dim l_flotaName As String = _item.Vehiculo.Flota.Name
            Dim l_flota As Flota = pFindByName(l_flotaName)

            If l_flota.IsEmpty Then
                l_flota = New Flota(l_flotaName)
                l_flota.AddRevisionPorTiempo(_item)
                m_flotas.Add(l_flota)
            Else
                l_flota.AddRevisionPorTiempo(_item)
            End If
        End Sub

        Private Sub AddDescargaVehiculo(ByVal _item As DigitalData.Dominio.Vehiculo)
            Dim l_flotaName As String = _item.Flota.Name
            Dim l_flota As Flota = pFindByName(l_flotaName)

            If l_flota.IsEmpty Then
                l_flota = New Flota(l_flotaName)
                l_flota.AddDescargaVehiculo(_item)
                m_flotas.Add(l_flota)
            Else
                l_flota.AddDescargaVehiculo(_item)
            End If
        End Sub

        Private Sub AddDescargaConductor(ByVal _item As DigitalData.Reports.Xofer)
            Dim l_flotaName As String = _item.Flota.Name
            Dim l_flota As Flota = pFindByName(l_flotaName)

            If l_flota.IsEmpty Then
                l_flota = New Flota(l_flotaName)
                l_flota.AddDescargaConductor(_item)
                m_flotas.Add(l_flota)
            Else
                l_flota.AddDescargaConductor(_item)
            End If
        End Sub

        ''' <summary>
        ''' Linear, case-insensitive search by fleet name; on no match it returns Flota.Empty so
        ''' callers can test IsEmpty instead of Nothing.
        ''' </summary>
        Private Function pFindByName(ByVal _value As String) As Flota
            For Each lc_flota As Flota In m_flotas
                If lc_flota.Nombre = _value Then
                    Return lc_flota
                End If
            Next

            Return Flota.Empty
        End Function

        ''' <summary>
        ''' Cleans each fleet first and then drops fleets left with no entries. The index advances
        ''' only when a fleet is kept, because RemoveAt shifts the next fleet into the current slot:
        ''' with [A empty, B], A is removed at 0 and B, now at 0, is checked next.
        ''' </summary>
        Private Sub Clean()
            Dim l_index As Integer

            l_index = 0

            While l_index < m_flotas.Count
                m_flotas(l_index).Clean()

                If m_flotas(l_index).ConductorVehiculo.Length = 0 Then
                    m_flotas.RemoveAt(l_index)
                Else
                    l_index += 1
                End If
            End While
        End Sub

        ''' <summary>
        ''' The order of the loops matters: drivers, vehicles and revisions create the fleets,
        ''' entries and placeholder categories that the notices, added last, need in order to be
        ''' recorded.
        ''' </summary>
        Public Shared Function CreateReport( _
                ByVal _title As String, _
                ByVal _subtitle As String, _
                ByVal _breakAfterFleet As Boolean, _
                ByVal _conductores As DigitalData.Reports.Xofer(), _
                ByVal _vehiculos As DigitalData.Dominio.Vehiculo(), _
                ByVal _revisionesPorkmtrs As DigitalData.Dominio.Revision(), _
                ByVal _revisionesPorTiempo As DigitalData.Dominio.Revision(), _
                ByVal _avisosRealizados As DigitalData.Dominio.Aviso.Collection, _
                ByVal _cleanSinAvisos As Boolean _
            ) As Report

            'NOTA: No usar el ExceptionEngine ya que se usa desde hilo de ejecución periódica
            Dim l_report As New Report(_title, _subtitle, _breakAfterFleet)

            For Each l_item As DigitalData.Reports.Xofer In _conductores
                l_report.AddDescargaConductor(l_item)
            Next
            For Each l_item As DigitalData.Dominio.Vehiculo In _vehiculos
                l_report.AddDescargaVehiculo(l_item)
            Next
            For Each l_item As DigitalData.Dominio.Revision In _revisionesPorkmtrs
                l_report.AddRevisionPorKmtrs(l_item)
            Next
            For Each l_item As DigitalData.Dominio.Revision In _revisionesPorTiempo
                l_report.AddRevisionPorTiempo(l_item)
            Next
            ' Notices go in after all seeding; run before it, Report.AddAviso would find no fleets
            ' and record nothing.
            For Each l_item As DigitalData.Dominio.Aviso In _avisosRealizados.Items
                l_report.AddAviso(l_item)
            Next

            ' Without Clean every seeded item stays in the report, with a "Sin avisos" row for
            ' each category that received no notice.
            If _cleanSinAvisos Then
                l_report.Clean()
            End If

            Return l_report
        End Function

    End Class

    ''' <summary>
    ''' One fleet of the report, holding driver and vehicle entries in one list.
    ''' </summary>
    Public Class Flota
        Implements DigitalReports.AvisosProximasRevisionesDescargas.IFlota

        Private m_nombre As String
        Private m_items As List(Of ConductorVehiculo)
        ''' <summary>
        ''' Sentinel for "not found": its name is "&lt;Ninguna&gt;" and its list is Nothing, so
        ''' calling an Add method on it would raise NullReferenceException; callers test IsEmpty
        ''' first.
        ''' </summary>
        Public Shared Empty As Flota = New Flota()

        Private Sub New()
            m_nombre = "<Ninguna>"
            m_items = Nothing
        End Sub

        Public Sub New(ByVal _nombre As String)
            ' A blank fleet name raises ArgumentException, so any seeded driver, vehicle or
            ' revision with a blank fleet name makes CreateReport throw.
            If _nombre.Trim.Length = 0 Then Throw New ArgumentException("El nombre de la flota esta vacío")

            m_nombre = _nombre
            m_items = New List(Of ConductorVehiculo)
        End Sub

        ''' <summary>
        ''' Drivers are keyed by LargeName in the same list where vehicles are keyed by plate.
        ''' </summary>
        Public Sub AddDescargaConductor(ByVal _item As DigitalData.Reports.Xofer)
            Dim l_nombreConductor As String = _item.LargeName
            Dim l_obj As ConductorVehiculo = pFindByNombreConductorMatricula(l_nombreConductor)

            If l_obj.IsEmpty Then
                l_obj = New ConductorVehiculo(l_nombreConductor)
                l_obj.AddDescargaConductor(_item)
                m_items.Add(l_obj)
            Else
                l_obj.AddDescargaConductor(_item)
            End If
        End Sub

        ''' <summary>
        ''' Each branch records its half of a notice only when three checks pass: the party belongs
        ''' to this fleet, the SMS was never sent or was sent after the reference date, and the
        ''' party's company leaving date is today or later. A missing entry is created through the
        ''' matching download seeder, which also adds that download category.
        ''' </summary>
        Public Sub AddAviso(ByVal _item As DigitalData.Dominio.Aviso)
            Dim l_obj As ConductorVehiculo
            Dim l_flotaName As String
            Dim l_nombreConductorMatricula As String
            Dim l_vehiculo As DigitalData.Dominio.Vehiculo
            Dim l_xofer As DigitalData.Reports.Xofer
            Dim l_detailsMotivoRevisionKmtrs As DigitalData.Dominio.MotivoAviso.AvisoPorRevisionKmtrs
            Dim l_detailsMotivoRevisionClock As DigitalData.Dominio.MotivoAviso.AvisoPorRevisionTemporal
            Dim l_detailsMotivoRevisionTiempoTrabajado As DigitalData.Dominio.MotivoAviso.AvisoPorRevisionTiempoTrabajado

            If TypeOf (_item.Motivo.Details) Is DigitalData.Dominio.MotivoAviso.AvisoPorDescargas Then
                l_vehiculo = DirectCast(_item.Motivo.Details, DigitalData.Dominio.MotivoAviso.AvisoPorDescargas).Vehiculo
                l_flotaName = l_vehiculo.Flota.Name
                ' For downloads the reference date is the last transfer: an SMS sent before the
                ' most recent transfer belongs to the previous fleet and is skipped. Comparing
                ' CompanyOutDate.Date drops the time, so a party leaving today still counts.
                If l_flotaName = Me.Nombre AndAlso _
                   (DigitalData.Constants.DateNull = _item.DateSmsSended OrElse _item.DateSmsSended > l_vehiculo.LastTransferDate) AndAlso _
                   l_vehiculo.CompanyOutDate.Date >= Today Then
                    'el vehículo forma parte de la flota y aún no ha realizado ningún aviso o el último realizado es anterior al último traspaso
                    l_nombreConductorMatricula = l_vehiculo.Matricula
                    l_obj = pFindByNombreConductorMatricula(l_nombreConductorMatricula)

                    ' AddDescargaVehiculo does not return the entry it creates, so the entry is
                    ' looked up again after creation.
                    If l_obj.IsEmpty Then
                        AddDescargaVehiculo(l_vehiculo)
                        l_obj = pFindByNombreConductorMatricula(l_nombreConductorMatricula)
                    End If

                    ' The combined reason code is turned into a tacho-download code, the same kind
                    ' of code ConductorVehiculo.AddDescargaVehiculo gives its category, so the
                    ' lookup can match it.
                    Dim l_motivoCode As String = DigitalData.Dominio.MotivoAviso.Factory.GetDownloadTachoCodeFromFusionCode(_item.Motivo.Code)
                    l_obj.AddAviso(_item, l_motivoCode, Categoria.Nombres.DescargaVehiculo)
                End If

                ' The driver half is checked on its own, independently of the vehicle half, so one
                ' notice can add a row to both the vehicle and the driver in the same fleet.
                l_xofer = DirectCast(_item.Motivo.Details, DigitalData.Dominio.MotivoAviso.AvisoPorDescargas).Xofer
                l_flotaName = l_xofer.Flota.Name

                If l_flotaName = Me.Nombre AndAlso _
                (DigitalData.Constants.DateNull = _item.DateSmsSended OrElse _item.DateSmsSended > l_xofer.LastTransferDate) AndAlso _
                l_xofer.CompanyOutDate.Date >= Today Then
                    'el conductor forma parte de la flota y aún no ha realizado ningún aviso o el último realizado es anterior al último traspaso
                    l_nombreConductorMatricula = l_xofer.LargeName
                    l_obj = pFindByNombreConductorMatricula(l_nombreConductorMatricula)

                    If l_obj.IsEmpty Then
                        AddDescargaConductor(l_xofer)
                        l_obj = pFindByNombreConductorMatricula(l_nombreConductorMatricula)
                    End If

                    ' Converted to a card-download code to match the category that
                    ' ConductorVehiculo.AddDescargaConductor creates.
                    Dim l_motivoCode As String = DigitalData.Dominio.MotivoAviso.Factory.GetDownloadCardCodeFromFusionCode(_item.Motivo.Code)
                    l_obj.AddAviso(_item, l_motivoCode, Categoria.Nombres.DescargaTarjeta)
                End If
            ElseIf TypeOf (_item.Motivo.Details) Is DigitalData.Dominio.MotivoAviso.AvisoPorDescargaTacografo Then
                l_vehiculo = DirectCast(_item.Motivo.Details, DigitalData.Dominio.MotivoAviso.AvisoPorDescargaTacografo).Vehiculo
                l_flotaName = l_vehiculo.Flota.Name

                If l_flotaName = Me.Nombre AndAlso _
                (DigitalData.Constants.DateNull = _item.DateSmsSended OrElse _item.DateSmsSended > l_vehiculo.LastTransferDate) AndAlso _
                l_vehiculo.CompanyOutDate.Date >= Today Then
                    l_nombreConductorMatricula = l_vehiculo.Matricula
                    l_obj = pFindByNombreConductorMatricula(l_nombreConductorMatricula)

                    If l_obj.IsEmpty Then
                        AddDescargaVehiculo(l_vehiculo)
                        l_obj = pFindByNombreConductorMatricula(l_nombreConductorMatricula)
                    End If

                    l_obj.AddAviso(_item, Categoria.Nombres.DescargaVehiculo)
                End If
            ElseIf TypeOf (_item.Motivo.Details) Is DigitalData.Dominio.MotivoAviso.AvisoPorDescargaTarjeta Then
                l_xofer = DirectCast(_item.Motivo.Details, DigitalData.Dominio.MotivoAviso.AvisoPorDescargaTarjeta).Xofer
                l_flotaName = l_xofer.Flota.Name

                If l_flotaName = Me.Nombre AndAlso _
                (DigitalData.Constants.DateNull = _item.DateSmsSended OrElse _item.DateSmsSended > l_xofer.LastTransferDate) AndAlso _
                l_xofer.CompanyOutDate.Date >= Today Then
                    l_nombreConductorMatricula = l_xofer.LargeName
                    l_obj = pFindByNombreConductorMatricula(l_nombreConductorMatricula)

                    If l_obj.IsEmpty Then
                        AddDescargaConductor(l_xofer)
                        l_obj = pFindByNombreConductorMatricula(l_nombreConductorMatricula)
                    End If

                    l_obj.AddAviso(_item, Categoria.Nombres.DescargaTarjeta)
                End If
            ElseIf TypeOf (_item.Motivo.Details) Is DigitalData.Dominio.MotivoAviso.AvisoPorRevisionKmtrs Then
                l_detailsMotivoRevisionKmtrs = DirectCast(_item.Motivo.Details, DigitalData.Dominio.MotivoAviso.AvisoPorRevisionKmtrs)
                l_vehiculo = l_detailsMotivoRevisionKmtrs.Vehiculo
                l_flotaName = l_vehiculo.Flota.Name
                If l_flotaName = Me.Nombre AndAlso _
                (DigitalData.Constants.DateNull = _item.DateSmsSended OrElse _item.DateSmsSended > l_detailsMotivoRevisionKmtrs.FechaUltimoControl) AndAlso _
                l_vehiculo.CompanyOutDate.Date >= Today Then
                    l_nombreConductorMatricula = l_vehiculo.Matricula
                    l_obj = pFindByNombreConductorMatricula(l_nombreConductorMatricula)

                    If l_obj.IsEmpty Then
                        AddDescargaVehiculo(l_vehiculo)
                        l_obj = pFindByNombreConductorMatricula(l_nombreConductorMatricula)
                    End If

                    l_obj.AddAviso(_item, Categoria.Nombres.RevisionKmtrs(l_detailsMotivoRevisionKmtrs.RevisionName))
                End If
            ElseIf TypeOf (_item.Motivo.Details) Is DigitalData.Dominio.MotivoAviso.AvisoPorRevisionTemporal Then
                l_detailsMotivoRevisionClock = DirectCast(_item.Motivo.Details, DigitalData.Dominio.MotivoAviso.AvisoPorRevisionTemporal)
                l_vehiculo = l_detailsMotivoRevisionClock.Vehiculo
                l_flotaName = l_vehiculo.Flota.Name

                If l_flotaName = Me.Nombre AndAlso _
                (DigitalData.Constants.DateNull = _item.DateSmsSended OrElse _item.DateSmsSended > l_detailsMotivoRevisionClock.FechaUltimoControl) AndAlso _
                l_vehiculo.CompanyOutDate.Date >= Today Then
                    l_nombreConductorMatricula = l_vehiculo.Matricula
                    l_obj = pFindByNombreConductorMatricula(l_nombreConductorMatricula)

                    If l_obj.IsEmpty Then
                        AddDescargaVehiculo(l_vehiculo)
                        l_obj = pFindByNombreConductorMatricula(l_nombreConductorMatricula)
                    End If

                    l_obj.AddAviso(_item, Categoria.Nombres.RevisionPeriodica(l_detailsMotivoRevisionClock.RevisionName))
                End If
            ElseIf TypeOf (_item.Motivo.Details) Is DigitalData.Dominio.MotivoAviso.AvisoPorRevisionTiempoTrabajado Then
                l_detailsMotivoRevisionTiempoTrabajado = DirectCast(_item.Motivo.Details, DigitalData.Dominio.MotivoAviso.AvisoPorRevisionTiempoTrabajado)
                l_vehiculo = l_detailsMotivoRevisionTiempoTrabajado.Vehiculo
                l_flotaName = l_vehiculo.Flota.Name

                If l_flotaName = Me.Nombre AndAlso _
                (DigitalData.Constants.DateNull = _item.DateSmsSended OrElse _item.DateSmsSended > l_detailsMotivoRevisionTiempoTrabajado.FechaUltimoControl) AndAlso _
                l_vehiculo.CompanyOutDate.Date >= Today Then
                    l_nombreConductorMatricula = l_vehiculo.Matricula
                    l_obj = pFindByNombreConductorMatricula(l_nombreConductorMatricula)

                    If l_obj.IsEmpty Then
                        AddDescargaVehiculo(l_vehiculo)
                        l_obj = pFindByNombreConductorMatricula(l_nombreConductorMatricula)
                    End If

                    l_obj.AddAviso(_item, Categoria.Nombres.RevisionPeriodica("Revisión por horas de funcionamiento"))
                End If
            End If
        End Sub

        ''' <summary>
        ''' Creates the entry first and then adds the revision; the result is the same as the
        ''' add-then-append order in the km variant.
        ''' </summary>
        Public Sub AddRevisionPorTiempo(ByVal _item As DigitalData.Dominio.Revision)
            Dim l_nombreConductorMatricula As String = _item.Vehiculo.Matricula
            Dim l_obj As ConductorVehiculo = pFindByNombreConductorMatricula(l_nombreConductorMatricula)

            If l_obj.IsEmpty Then
                l_obj = New ConductorVehiculo(l_nombreConductorMatricula)
                m_items.Add(l_obj)
            End If

            l_obj.AddRevisionPorTiempo(_item)
        End Sub

        Public Sub AddRevisionPorKmtrs(ByVal _item As DigitalData.Dominio.Revision)
            Dim l_nombreConductorMatricula As String = _item.Vehiculo.Matricula
            Dim l_obj As ConductorVehiculo = pFindByNombreConductorMatricula(l_nombreConductorMatricula)

            If l_obj.IsEmpty Then
                l_obj = New ConductorVehiculo(l_nombreConductorMatricula)
                l_obj.AddRevisionPorKmtrs(_item)
                m_items.Add(l_obj)
            Else
                l_obj.AddRevisionPorKmtrs(_item)
            End If
        End Sub

        Public Sub AddDescargaVehiculo(ByVal _item As DigitalData.Dominio.Vehiculo)
            Dim l_nombreConductorMatricula As String = _item.Matricula
            Dim l_obj As ConductorVehiculo = pFindByNombreConductorMatricula(l_nombreConductorMatricula)

            If l_obj.IsEmpty Then
                l_obj = New ConductorVehiculo(l_nombreConductorMatricula)
                l_obj.AddDescargaVehiculo(_item)
                m_items.Add(l_obj)
            Else
                l_obj.AddDescargaVehiculo(_item)
            End If
        End Sub

        ''' <summary>
        ''' Case-insensitive match on Descripcion, which is a plate for vehicles and a LargeName for
        ''' drivers, so both kinds share one lookup; on no match it returns the Empty sentinel.
        ''' </summary>
        Private Function pFindByNombreConductorMatricula(ByVal _nombreConductorMatricula As String) As ConductorVehiculo
            For Each lc_conductorVehiculo As ConductorVehiculo In m_items
                If _nombreConductorMatricula = lc_conductorVehiculo.Descripcion Then
                    Return lc_conductorVehiculo
                End If
            Next

            Return Obrator.AdapterToAvisosProximasDescargasRevisiones.ConductorVehiculo.Empty
        End Function

        Public ReadOnly Property ConductorVehiculo() As DigitalReports.AvisosProximasRevisionesDescargas.IConductorVehiculo() Implements DigitalReports.AvisosProximasRevisionesDescargas.IFlota.ConductorVehiculo
            Get
                Return m_items.ToArray
            End Get
        End Property

        Public ReadOnly Property Nombre() As String Implements DigitalReports.AvisosProximasRevisionesDescargas.IFlota.Nombre
            Get
                Return m_nombre
            End Get
        End Property

        ''' <summary>
        ''' True only for an object whose name matches the sentinel's "&lt;Ninguna&gt;", ignoring
        ''' case.
        ''' </summary>
        Public ReadOnly Property IsEmpty() As Boolean
            Get
                Return m_nombre = Empty.Nombre
            End Get
        End Property

        ''' <summary>
        ''' Same remove-or-advance loop as Report.Clean: each entry is cleaned first, and entries
        ''' left with no categories are dropped.
        ''' </summary>
        Public Sub Clean()
            Dim l_index As Integer

            l_index = 0

            While l_index < m_items.Count
                m_items(l_index).Clean()

                If m_items(l_index).Categorias.Length = 0 Then
                    m_items.RemoveAt(l_index)
                Else
                    l_index += 1
                End If
            End While
        End Sub

    End Class

    ''' <summary>
    ''' A driver or vehicle row, holding categories that are each identified by a reason code.
    ''' </summary>
    Public Class ConductorVehiculo
        Implements DigitalReports.AvisosProximasRevisionesDescargas.IConductorVehiculo

        Private m_items As List(Of Categoria)
        Private m_description As String
        ''' <summary>
        ''' Not-found sentinel with a Nothing list; the two constructors give the same
        ''' "&lt;Ninguna&gt;" and blank checks as Flota.
        ''' </summary>
        Public Shared Empty As ConductorVehiculo = New ConductorVehiculo()

        Private Sub New()
            m_items = Nothing
            m_description = "<Ninguna>"
        End Sub

        Public Sub New(ByVal _description As String)
            If _description.Trim.Length = 0 Then Throw New ArgumentException("Descripción vacía")

            m_items = New List(Of Categoria)
            m_description = _description
        End Sub

        Public ReadOnly Property Descripcion() As String Implements DigitalReports.AvisosProximasRevisionesDescargas.IConductorVehiculo.Descripcion
            Get
                Return m_description
            End Get
        End Property

        Public ReadOnly Property Categorias() As DigitalReports.AvisosProximasRevisionesDescargas.ICategoria() Implements DigitalReports.AvisosProximasRevisionesDescargas.IConductorVehiculo.Categorias
            Get
                Return m_items.ToArray
            End Get
        End Property

        Public ReadOnly Property IsEmpty() As Boolean
            Get
                Return m_description = Empty.Descripcion
            End Get
        End Property

        ''' <summary>
        ''' Looks up the category by the notice's own code. Neither overload creates a category or
        ''' uses the category name, so a notice with no matching category is silently dropped.
        ''' </summary>
        Public Sub AddAviso(ByVal _item As DigitalData.Dominio.Aviso, ByVal _nombreCategoria As String)
            Dim l_motivoCode As String = _item.Motivo.Code
            Dim l_obj As Categoria = pFindByMotivoCode(l_motivoCode)

            If Not l_obj.IsEmpty Then
                l_obj.Add(_item.VisualStatus, _item.DateSmsSended, _item.SmsPhoneNumber)
            End If
        End Sub

        ''' <summary>
        ''' Used when the caller has converted the code first, as Flota.AddAviso does for combined
        ''' download notices.
        ''' </summary>
        Public Sub AddAviso(ByVal _item As DigitalData.Dominio.Aviso, ByVal _motivoCode As String, ByVal _nombreCategoria As String)
            Dim l_obj As Categoria = pFindByMotivoCode(_motivoCode)

            If Not l_obj.IsEmpty Then
                l_obj.Add(_item.VisualStatus, _item.DateSmsSended, _item.SmsPhoneNumber)
            End If
        End Sub

        ''' <summary>
        ''' The reason is built only to get its code, using the driver's last transfer date. There
        ''' is at most one category per code, so seeding the same driver twice adds nothing.
        ''' </summary>
        Public Sub AddDescargaConductor(ByVal _item As DigitalData.Reports.Xofer)
            Dim l_motivo As DigitalData.Dominio.MotivoAviso = _
                DigitalData.Dominio.MotivoAviso.Factory.CreateFromDownloadCard(_item, _item.LastTransferDate)
            Dim l_motivoCode As String = l_motivo.Code
            Dim l_obj As Categoria = pFindByMotivoCode(l_motivoCode)

            If l_obj.IsEmpty Then
                l_obj = New Categoria(Categoria.Nombres.DescargaTarjeta, l_motivoCode)
                ' The placeholder keeps the category visible with a "Sin avisos" row until a real
                ' notice replaces it or Clean removes it.
                l_obj.AddSinAvisos()
                m_items.Add(l_obj)
            End If
        End Sub


        ''' <summary>
        ''' Km revision category, labelled through Nombres.RevisionKmtrs with the revision type's
        ''' name and keyed by the code built from the last revision date.
        ''' </summary>
        Public Sub AddRevisionPorKmtrs(ByVal _item As DigitalData.Dominio.Revision)
            Dim l_motivoRevision As DigitalData.Dominio.MotivoAviso = _
                DigitalData.Dominio.MotivoAviso.Factory.CreateFromKmRevision(_item.Vehiculo, _item, _item.FechaUltimaRevision)
            Dim l_motivoCode As String = l_motivoRevision.Code
            Dim l_obj As Categoria = pFindByMotivoCode(l_motivoCode)

            If l_obj.IsEmpty Then
                l_obj = New Categoria(Categoria.Nombres.RevisionKmtrs(_item.TipoRevision.Nombre), l_motivoCode)
                l_obj.AddSinAvisos()
                m_items.Add(l_obj)
            End If
        End Sub

        Public Sub AddRevisionPorTiempo(ByVal _item As DigitalData.Dominio.Revision)
            Dim l_motivoRevision As DigitalData.Dominio.MotivoAviso = _
                DigitalData.Dominio.MotivoAviso.Factory.CreateFromTimeRevision(_item.Vehiculo, _item, _item.FechaUltimaRevision)
            Dim l_motivoCode As String = l_motivoRevision.Code
            Dim l_obj As Categoria = pFindByMotivoCode(l_motivoCode)

            If l_obj.IsEmpty Then
                l_obj = New Categoria(Categoria.Nombres.RevisionPeriodica(_item.TipoRevision.Nombre), l_motivoCode)
                l_obj.AddSinAvisos()
                m_items.Add(l_obj)
            End If
        End Sub

        Public Sub AddDescargaVehiculo(ByVal _item As DigitalData.Dominio.Vehiculo)
            Dim l_motivo As DigitalData.Dominio.MotivoAviso = _
                DigitalData.Dominio.MotivoAviso.Factory.CreateFromDownloadTacho(_item, _item.LastTransferDate)
            Dim l_motivoCode As String = l_motivo.Code
            Dim l_obj As Categoria = pFindByMotivoCode(l_motivoCode)

            If l_obj.IsEmpty Then
                l_obj = New Categoria(Categoria.Nombres.DescargaVehiculo, l_motivoCode)
                l_obj.AddSinAvisos()
                m_items.Add(l_obj)
            End If
        End Sub

        ''' <summary>
        ''' Case-insensitive, linear search by reason code; on no match it returns Categoria.Empty.
        ''' </summary>
        Private Function pFindByMotivoCode(ByVal _value As String) As Categoria
            For Each lc_motivoCode As Categoria In m_items
                If _value = lc_motivoCode.MotivoCode Then Return lc_motivoCode
            Next

            Return Categoria.Empty
        End Function

        ''' <summary>
        ''' Drops categories that have no notices left once their placeholders are removed.
        ''' </summary>
        Public Sub Clean()
            Dim l_index As Integer

            l_index = 0

            While l_index < m_items.Count
                m_items(l_index).Clean()

                If m_items(l_index).Avisos.Length = 0 Then
                    m_items.RemoveAt(l_index)
                Else
                    l_index += 1
                End If
            End While
        End Sub

    End Class

    ''' <summary>
    ''' One reason code under a driver or vehicle, with its notices in the order they were added.
    ''' </summary>
    Public Class Categoria
        Implements DigitalReports.AvisosProximasRevisionesDescargas.ICategoria

        Private m_avisos As List(Of Aviso)
        Private m_nombreCategoria As String
        Private m_motivoCode As String
        ''' <summary>
        ''' The sentinel has an empty code; the constructor rejects blank codes, so IsEmpty is true
        ''' only for this object.
        ''' </summary>
        Public Shared Empty As Categoria = New Categoria()

        Private Sub New()
            m_avisos = Nothing
            m_nombreCategoria = "<Ninguna>"
            m_motivoCode = String.Empty
        End Sub

        Public Sub New(ByVal _nombreCategoria As String, ByVal _motivoCode As String)
            If _motivoCode.Trim.Length = 0 Then Throw New ArgumentException("Motivo de aviso vacío")
            If _nombreCategoria.Trim.Length = 0 Then Throw New ArgumentException("Nombre de la categoría vacío")

            m_avisos = New List(Of Aviso)
            m_nombreCategoria = _nombreCategoria
            m_motivoCode = _motivoCode
        End Sub

        Public ReadOnly Property MotivoCode() As String
            Get
                Return m_motivoCode
            End Get
        End Property

        Public ReadOnly Property NombreCategoria() As String Implements DigitalReports.AvisosProximasRevisionesDescargas.ICategoria.NombreCategoria
            Get
                Return m_nombreCategoria
            End Get
        End Property

        ''' <summary>
        ''' With a new category holding [SinAviso], the first Add replaces the placeholder, giving
        ''' [A1]; the second appends, giving [A1, A2].
        ''' </summary>
        Public Sub Add(ByVal _estadoAviso As String, _
                       ByVal _fechaEnvio As DateTime, _
                       ByVal _telefono As String)
            ' A never-sent date is stored as DateInfinite, so a real notice never carries DateNull
            ' like the placeholder.
            If _fechaEnvio = DigitalData.Constants.DateNull Then
                _fechaEnvio = DigitalData.Constants.DateInfinite
            End If
            ' The placeholder can only sit at index 0, because AddSinAvisos is called just once,
            ' right after construction, in each seeder.
            If Me.m_avisos.Count > 0 AndAlso Me.m_avisos(0).IsSinAvisos Then
                Me.m_avisos(0) = New Aviso(_estadoAviso, _fechaEnvio, _telefono)
            Else
                Me.m_avisos.Add(New Aviso(_estadoAviso, _fechaEnvio, _telefono))
            End If
        End Sub


        Public Sub AddSinAvisos()
            Me.m_avisos.Add(Aviso.SinAviso)
        End Sub

        Public ReadOnly Property Avisos() As DigitalReports.AvisosProximasRevisionesDescargas.IAviso() Implements DigitalReports.AvisosProximasRevisionesDescargas.ICategoria.Avisos
            Get
                Return m_avisos.ToArray
            End Get
        End Property

        Public ReadOnly Property IsEmpty() As Boolean
            Get
                Return Me.MotivoCode = Empty.MotivoCode
            End Get
        End Property

        ''' <summary>
        ''' Removes every placeholder; a category with only a placeholder ends up empty and is then
        ''' dropped by ConductorVehiculo.Clean.
        ''' </summary>
        Public Sub Clean()
            Dim l_index As Integer

            l_index = 0

            While l_index < Me.m_avisos.Count
                If Me.m_avisos(l_index).IsSinAvisos Then
                    Me.m_avisos.RemoveAt(l_index)
                Else
                    l_index += 1
                End If
            End While
        End Sub

        ''' <summary>
        ''' Display labels for categories; RevisionKmtrs("X") gives "Revisión por kms: X", and
        ''' RevisionPeriodica does the same with its own prefix.
        ''' </summary>
        Public Class Nombres
            Public Shared ReadOnly DescargaTarjeta As String = "Descarga de tarjeta"
            Public Shared ReadOnly DescargaVehiculo As String = "Descarga de vehículo"

            Public Shared Function RevisionKmtrs(ByVal _nombreRevision As String) As String
                Return String.Format("Revisión por kms: {0}", _nombreRevision)
            End Function

            Public Shared Function RevisionPeriodica(ByVal _nombreRevision As String) As String
                Return String.Format("Revisión periódica: {0}", _nombreRevision)
            End Function
        End Class
    End Class

    ''' <summary>
    ''' One sent or pending notice: its status text, send date and phone number.
    ''' </summary>
    Public Class Aviso
        Implements DigitalReports.AvisosProximasRevisionesDescargas.IAviso

        Private m_estadoAviso As String
        Private m_fechaEnvio As DateTime
        Private m_telefono As String
        ''' <summary>
        ''' A single shared placeholder instance; none of the members here can change it, so every
        ''' category can hold the same object.
        ''' </summary>
        Public Shared SinAviso As Aviso = New Aviso()

        Private Sub New()
            m_estadoAviso = "Sin avisos"
            m_fechaEnvio = DigitalData.Constants.DateNull
            m_telefono = String.Empty
        End Sub

        Public Sub New(ByVal _estadoAviso As String, ByVal _fechaEnvio As DateTime, _
                       ByVal _telefono As String)
            m_estadoAviso = _estadoAviso
            m_fechaEnvio = _fechaEnvio
            m_telefono = _telefono
        End Sub

        Public ReadOnly Property EstadoAviso() As String Implements DigitalReports.AvisosProximasRevisionesDescargas.IAviso.EstadoAviso
            Get
                Return m_estadoAviso
            End Get
        End Property

        Public ReadOnly Property FechaEnvio() As DateTime Implements DigitalReports.AvisosProximasRevisionesDescargas.IAviso.FechaEnvio
            Get
                Return m_fechaEnvio
            End Get
        End Property

        Public ReadOnly Property Telefono() As String Implements DigitalReports.AvisosProximasRevisionesDescargas.IAviso.Telefono
            Get
                Return m_telefono
            End Get
        End Property

        ''' <summary>
        ''' Decided by status text alone, ignoring case, so any notice whose status reads "Sin
        ''' avisos" is treated as a placeholder by Categoria.Add and Categoria.Clean.
        ''' </summary>
        Public ReadOnly Property IsSinAvisos() As Boolean
            Get
                Return EstadoAviso = SinAviso.EstadoAviso
            End Get
        End Property

    End Class

End Namespace
