' Wraps the reasons that can trigger a revision or download notice behind one interface, with one
' implementation per kind: kilometre revision, periodic revision, worked-hours revision, card
' download, tachograph download, combined vehicle/driver download, and an empty placeholder. Each
' implementation turns its subject and last-control date into a dotted Code string. The nested
' Factory reads such a string back: it tests the prefix and part count, parses the ids and date
' parts, reloads the subject objects and builds the matching MotivoAviso. So each layout written
' by a Code property must match what CreateFromCode parses.
Imports DigitalData.Dictionary
Imports DigitalData.Reports

Namespace Dominio

    ''' <summary>
    ''' Callers use this class without knowing which kind of notice it holds. Kind-specific data
    ''' such as RevisionName or the two download dates is reached by casting Details to the concrete
    ''' class.
    ''' </summary>
    Public Class MotivoAviso

#Region "Interfaz Base"

        ''' <summary>
        ''' Representa un objeto único, que debe provocar al menos un proceso de revisión, gestión o aviso.
        ''' </summary>
        Public Interface IDetalleMotivoAviso
            ''' <summary>
            ''' A dotted key whose first parts name the notice kind and whose remaining parts hold
            ''' ids and the year, month and day of the last control. Factory.CreateFromCode turns it
            ''' back into a MotivoAviso.
            ''' </summary>
            ReadOnly Property Code() As String
            ''' <summary>
            ''' Text for display, built from a resource format string and the plate or card number
            ''' with its spaces removed.
            ''' </summary>
            ReadOnly Property ToVisualString() As String
            ''' <summary>
            ''' The fleet the notice belongs to; Flota.NINGUNA when there is none, or when the
            ''' combined download mixes two fleets.
            ''' </summary>
            ReadOnly Property Flota() As Flota
            ''' <summary>
            ''' The last control date the notice was built from; only year, month and day go into
            ''' Code, so a value rebuilt from a code has a zero time of day.
            ''' </summary>
            ReadOnly Property FechaUltimoControl() As Date
            ''' <summary>
            ''' Whether the fleet contact should be used; the combined download needs both vehicle
            ''' and driver to allow it, while the other kinds copy the flag of their one subject.
            ''' </summary>
            ReadOnly Property UseFlotaContact() As Boolean
            ReadOnly Property UseJokerPhone() As Boolean
            ''' <summary>
            ''' The three overloads let a caller test whether the notice concerns a given driver or
            ''' vehicle; each implementation compares Ids and returns False for a subject type it
            ''' does not hold.
            ''' </summary>
            Function IsFromThis(_xofer As Xofer) As Boolean
            Function IsFromThis(_vehicle As Vehiculo) As Boolean
            Function IsFromThis(_xofer As DataXOF) As Boolean

        End Interface

#End Region

        ''' <summary>
        ''' Set once by the Friend constructor and never replaced, so a MotivoAviso keeps the same
        ''' kind and data for its whole life.
        ''' </summary>
        Private m_detail As IDetalleMotivoAviso

#Region " Empty "

        ''' <summary>
        ''' Shared instance returned by CreateFromCode when no pattern matches, so callers get an
        ''' object with neutral values instead of Nothing.
        ''' </summary>
        Public Shared ReadOnly Empty As New MotivoAviso(New AvisoEmpty())
        ''' <summary>
        ''' Neutral detail: the "none" text for Code and display, Flota.NINGUNA, Constants.DateNull,
        ''' and False for every flag and every IsFromThis overload.
        ''' </summary>
        Public Class AvisoEmpty
            Implements IDetalleMotivoAviso
            Public Shadows ReadOnly Property Code() As String Implements IDetalleMotivoAviso.Code
                Get
                    Return Engine.Current.NingunoText
                End Get
            End Property
            Public Shadows ReadOnly Property ToVisualString() As String Implements IDetalleMotivoAviso.ToVisualString
                Get
                    Return Engine.Current.NingunoText
                End Get
            End Property
            Public ReadOnly Property Flota() As Flota Implements IDetalleMotivoAviso.Flota
                Get
                    Return Dominio.Flota.NINGUNA
                End Get
            End Property
            Public ReadOnly Property FechaUltimoControl() As Date Implements IDetalleMotivoAviso.FechaUltimoControl
                Get
                    Return Constants.DateNull
                End Get
            End Property
            Public ReadOnly Property UseFlotaContact As Boolean Implements IDetalleMotivoAviso.UseFlotaContact
                Get
                    Return False
                End Get
            End Property
            Public Function IsFromThis(_vehicle As Vehiculo) As Boolean Implements IDetalleMotivoAviso.IsFromThis
                ' Return Nothing in a Boolean function gives the default value False.
                Return Nothing
            End Function
            Public Function IsFromThis(_xofer As Xofer) As Boolean Implements IDetalleMotivoAviso.IsFromThis
                Return Nothing
            End Function
            Public Function IsFromThis(_xofer As DataXOF) As Boolean Implements IDetalleMotivoAviso.IsFromThis
                Return False
            End Function

            Public ReadOnly Property UseJokerPhone As Boolean Implements IDetalleMotivoAviso.UseJokerPhone
                Get
                    ' Nothing converts to False here, the same as the other flags of this class.
                    Return Nothing
                End Get
            End Property

        End Class

#End Region

        ''' <summary>
        ''' Gives access to the concrete detail; cast it to AvisoPorDescargas and similar types to
        ''' reach members outside the interface.
        ''' </summary>
        Public ReadOnly Property Details As IDetalleMotivoAviso
            Get
                Return m_detail
            End Get
        End Property

        ''' <summary>
        ''' Passes the call to the detail, so its value is the dotted layout of that kind, or the
        ''' "none" text for Empty.
        ''' </summary>
        Public ReadOnly Property Code As String
            Get
                Return m_detail.Code
            End Get
        End Property


        ''' <summary>
        ''' Recognises and builds notices from their codes. Each Is* test splits on dots, checks the
        ''' part count and compares the leading parts in lower case, so "REV.KM" and "rev.km" both
        ''' match. The part count and prefix pair of each kind differ from every other, so at most
        ''' one test passes for a given string.
        ''' </summary>
        Public Class Factory

            Const NO_VER_SOLO_CONDUCTORES_PROPIOS As Boolean = False

            ''' <summary>
            ''' Matches the combined layout DOWNLOADS.vehicleId.driverId.yyyy.MM.dd.yyyy.MM.dd,
            ''' which is nine parts; only the first part is checked here.
            ''' </summary>
            Public Shared Function IsDownloads(_code As String) As Boolean
                Try
                    Dim x = _code.Split("."c)
                    ' Return Nothing in a Boolean function returns False, so a wrong part count or
                    ' prefix means "no match".
                    If x.Length <> 9 Then Return Nothing
                    If x(0).ToLower <> "downloads" Then Return Nothing
                    Return True
                Catch ex As Exception
                    ' Catches the failure of Split when the code is Nothing, so a null code counts
                    ' as "no match" instead of throwing.
                    Return False
                End Try
            End Function

            ''' <summary>
            ''' Matches DOWNLOAD.TACHO.vehicleId.yyyy.MM.dd, six parts; the id and date parts are
            ''' not checked here, so CreateFromCode can still throw when it parses them.
            ''' </summary>
            Public Shared Function IsDownloadTacho(_code As String) As Boolean
                Try
                    Dim x = _code.Split("."c)
                    If x.Length <> 6 Then Return Nothing
                    If x(0).ToLower <> "download" Then Return Nothing
                    If x(1).ToLower <> "tacho" Then Return Nothing
                    Return True
                Catch ex As Exception
                    Return False
                End Try
            End Function

            ''' <summary>
            ''' Matches DOWNLOAD.CARD.driverId.yyyy.MM.dd, six parts with the same first word as the
            ''' tachograph layout, so the second part alone tells the two apart.
            ''' </summary>
            Public Shared Function IsDownloadCard(_code As String) As Boolean
                Try
                    Dim x = _code.Split("."c)
                    If x.Length <> 6 Then Return Nothing
                    If x(0).ToLower <> "download" Then Return Nothing
                    If x(1).ToLower <> "card" Then Return Nothing
                    Return True
                Catch ex As Exception
                    Return False
                End Try
            End Function


            ''' <summary>
            ''' Matches REV.WORKTIME.vehicleId.yyyy.MM.dd, six parts with no revision id, unlike the
            ''' other two revision layouts.
            ''' </summary>
            Public Shared Function IsWorkTimeRevision(_code As String) As Boolean
                Try
                    Dim x = _code.Split("."c)
                    If x.Length <> 6 Then Return Nothing
                    If x(0).ToLower <> "rev" Then Return Nothing
                    If x(1).ToLower <> "worktime" Then Return Nothing
                    Return True
                Catch ex As Exception
                    Return False
                End Try
            End Function

            ''' <summary>
            ''' Matches REV.KM.vehicleId.yyyy.MM.dd.revisionId, seven parts; the last part is the Id
            ''' of the revision to reload.
            ''' </summary>
            Public Shared Function IsKmsRevision(_code As String) As Boolean
                Try
                    Dim x = _code.Split("."c)
                    If x.Length <> 7 Then Return Nothing
                    If x(0).ToLower <> "rev" Then Return Nothing
                    If x(1).ToLower <> "km" Then Return Nothing
                    Return True
                Catch ex As Exception
                    Return False
                End Try
            End Function

            ''' <summary>
            ''' necesitamos poder diferenciarla de un KM-REV.
            ''' </summary>
            Public Shared Function IsTimeRevision(_code As String) As Boolean
                ' Same seven-part layout as the kilometre revision, so the second part, "time" or
                ' "km", is the only difference between the two.
                Try
                    Dim x = _code.Split("."c)
                    If x.Length <> 7 Then Return Nothing
                    If x(0).ToLower <> "rev" Then Return Nothing
                    If x(1).ToLower <> "time" Then Return Nothing
                    Return True
                Catch ex As Exception
                    Return False
                End Try
            End Function


            ''' <summary>
            ''' Builds the tachograph half of a combined code: vehicle id and vehicle date. For
            ''' "DOWNLOADS.12.34.Y1.M1.D1.Y2.M2.D2" it returns "DOWNLOAD.TACHO.12.Y1.M1.D1". Throws
            ''' ArgumentException for anything IsDownloads rejects.
            ''' </summary>
            Public Shared Function GetDownloadTachoCodeFromFusionCode(_value As String) As String
                If Not IsDownloads(_value) Then
                    Throw New ArgumentException("value is not a downloads code")
                End If
                ' Parts 1 and 3 to 5 hold the vehicle side; part 2 and parts 6 to 8 hold the
                ' driver side.
                Dim x = _value.Split("."c)
                Return String.Format("DOWNLOAD.TACHO.{0}.{1}.{2}.{3}", _
                    x(1), _
                    x(3), _
                    x(4), _
                    x(5) _
                )
            End Function

            ''' <summary>
            ''' Builds the card half of a combined code: driver id and driver date. For
            ''' "DOWNLOADS.12.34.Y1.M1.D1.Y2.M2.D2" it returns "DOWNLOAD.CARD.34.Y2.M2.D2", which
            ''' IsDownloadCard then accepts as six parts.
            ''' </summary>
            Public Shared Function GetDownloadCardCodeFromFusionCode(_value As String) As String
                If Not IsDownloads(_value) Then
                    Throw New ArgumentException("value is not a downloads code")
                End If
                Dim x = _value.Split("."c)
                Return String.Format("DOWNLOAD.CARD.{0}.{1}.{2}.{3}", _
                    x(2), _
                    x(6), _
                    x(7), _
                    x(8) _
                )
            End Function

            ''' <summary>
            ''' Rebuilds a notice from a Code string. Id and date parts go through Integer.Parse and
            ''' New Date, so a code with the right shape but a non-numeric part or an impossible
            ''' date throws instead of returning Empty. A string that matches no pattern returns
            ''' Empty.
            ''' </summary>
            Public Shared Function CreateFromCode(_value As String) As MotivoAviso
                ' Split happens before any test, so a Nothing code fails here, before the Is*
                ' tests can catch it.
                Dim x = _value.Split("."c)
                Dim fecha As Date
                ' For every single-subject layout, part 2 is the subject Id and parts 3 to 5 are
                ' year, month and day, which is why each branch builds the date the same way.
                If True = IsKmsRevision(_value) Then
                    ' kms rev
                    fecha = New Date(Integer.Parse(x(3)), Integer.Parse(x(4)), Integer.Parse(x(5)))
                    ' Revision codes carry the vehicle Id as an integer, and the object is
                    ' reloaded through Vehiculo.Parse rather than rebuilt from the string.
                    Dim v = Vehiculo.Parse(Integer.Parse(x(2)))
                    ' Part 6 is the revision Id written by AvisoPorRevisionKmtrs.Code; the
                    ' revision is reloaded by that Id.
                    Dim r = Revision.LoadById(Integer.Parse(x(6)))
                    Return CreateFromKmRevision(v, r, fecha)

                ElseIf True = IsTimeRevision(_value) Then
                    ' Time rev
                    fecha = New Date(Integer.Parse(x(3)), Integer.Parse(x(4)), Integer.Parse(x(5)))
                    Dim v = Vehiculo.Parse(Integer.Parse(x(2)))
                    Dim r = Revision.LoadById(Integer.Parse(x(6)))
                    Return CreateFromTimeRevision(v, r, fecha)

                ElseIf True = IsWorkTimeRevision(_value) Then
                    ' worktime rev
                    fecha = New Date(Integer.Parse(x(3)), Integer.Parse(x(4)), Integer.Parse(x(5)))
                    Dim v = Vehiculo.Parse(Integer.Parse(x(2)))
                    Return CreateFromWorkedTime(v, fecha)

                ElseIf True = IsDownloadCard(_value) Then
                    ' DOWNLOAD CARD
                    fecha = New Date(Integer.Parse(x(3)), Integer.Parse(x(4)), Integer.Parse(x(5)))
                    Dim x1 = Reports.Xofer.Parse(Integer.Parse(x(2)))
                    Return CreateFromDownloadCard(x1, fecha)

                ElseIf True = IsDownloadTacho(_value) Then
                    ' DOWNLOAD TACHO
                    fecha = New Date(Integer.Parse(x(3)), Integer.Parse(x(4)), Integer.Parse(x(5)))
                    Dim v = Vehiculo.Parse(Integer.Parse(x(2)))
                    Return CreateFromDownloadTacho(v, fecha)

                ElseIf True = IsDownloads(_value) Then
                    ' DOWNLOADS
                    Dim _fechaUltimoAvisoPorTacho As Date
                    Dim _fechaUltimoAvisoPorXofer As Date
                    ' The combined layout shifts the parts: vehicle Id in part 1, driver Id in
                    ' part 2, then two dates of three parts each.
                    Dim _itemVehiculo = Vehiculo.Parse(Integer.Parse(x(1)))
                    Dim _itemXofer = Reports.Xofer.Parse(Integer.Parse(x(2)))

                    ' The vehicle's date comes first and the driver's second, matching the order
                    ' AvisoPorDescargas.Code writes them.
                    _fechaUltimoAvisoPorTacho = New Date(Integer.Parse(x(3)), Integer.Parse(x(4)), Integer.Parse(x(5)))
                    _fechaUltimoAvisoPorXofer = New Date(Integer.Parse(x(6)), Integer.Parse(x(7)), Integer.Parse(x(8)))
                    Return CreateFromDownloads(_itemVehiculo, _itemXofer, _fechaUltimoAvisoPorTacho, _fechaUltimoAvisoPorXofer)

                End If
                ' Reached only when no Is* test matched, including a null or unknown code, because
                ' every matching branch returns.
                Return MotivoAviso.Empty
            End Function

            ''' <summary>
            ''' These Create methods just wrap a new detail in a MotivoAviso; they are the only
            ''' route, apart from Empty, to the Friend constructor from inside this class.
            ''' </summary>
            Public Shared Function CreateFromKmRevision(_vehiculo As Vehiculo, _revision As Revision, _lastRevisionDate As Date) As MotivoAviso
                Dim x1 As New AvisoPorRevisionKmtrs(_vehiculo, _revision, _lastRevisionDate)
                Return New MotivoAviso(x1)
            End Function

            Public Shared Function CreateFromTimeRevision(_vehiculo As Vehiculo, _revision As Revision, _fechaUltimaRevision As Date) As MotivoAviso
                Dim x1 As New AvisoPorRevisionTemporal(_vehiculo, _revision, _fechaUltimaRevision)
                Return New MotivoAviso(x1)
            End Function

            ''' <summary>
            ''' Unlike the other revision factories this one takes no Revision, matching the
            ''' six-part worked-hours code that has no revision Id.
            ''' </summary>
            Public Shared Function CreateFromWorkedTime(_item As Vehiculo, _fechaUltimaRevision As Date) As MotivoAviso
                Dim x1 As New AvisoPorRevisionTiempoTrabajado(_item, _fechaUltimaRevision)
                Return New MotivoAviso(x1)
            End Function

            Public Shared Function CreateFromDownloadCard(_item As Reports.Xofer, _fechaUltimaDescarga As Date) As MotivoAviso
                Dim x1 As New AvisoPorDescargaTarjeta(_item, _fechaUltimaDescarga)
                Return New MotivoAviso(x1)
            End Function

            Public Shared Function CreateFromDownloadTacho(_item As Vehiculo, _fechaUltimaDescarga As Date) As MotivoAviso
                Dim x1 As New AvisoPorDescargaTacografo(_item, _fechaUltimaDescarga)
                Return New MotivoAviso(x1)
            End Function

            ''' <summary>
            ''' The vehicle date and the driver date are kept apart so each half can later be split
            ''' out with the Get*FromFusionCode methods.
            ''' </summary>
            Public Shared Function CreateFromDownloads(_itemVehiculo As Vehiculo, _itemXofer As Reports.Xofer, _fechaUltimaDescargaVehiculo As Date, _
                _fechaUltimaDescargaXofer As Date) As MotivoAviso
                Dim x1 As New AvisoPorDescargas(_itemVehiculo, _itemXofer, _fechaUltimaDescargaVehiculo, _fechaUltimaDescargaXofer)
                Return New MotivoAviso(x1)
            End Function

        End Class

        ''' <summary>
        ''' Notice for a vehicle revision measured in kilometres; the code names the vehicle, the
        ''' last control date and the revision, so one vehicle can have several of these for
        ''' different revisions.
        ''' </summary>
        Public Class AvisoPorRevisionKmtrs
            Implements IDetalleMotivoAviso
            Public ReadOnly Vehiculo As Vehiculo
            Private ReadOnly Revision As Revision
            Private ReadOnly m_fechaUltimoControl As Date
            Public Sub New(_item As Vehiculo, _revision As Revision, _fechaUltimoControl As Date)
                Me.Vehiculo = _item
                Me.Revision = _revision
                m_fechaUltimoControl = _fechaUltimoControl
            End Sub

            ''' <summary>
            ''' Not part of the interface; available only to callers that hold this concrete type.
            ''' </summary>
            Public ReadOnly Property RevisionName As String
                Get
                    Return Revision.TipoRevision.Nombre
                End Get
            End Property

            Public Shadows ReadOnly Property Code() As String Implements IDetalleMotivoAviso.Code
                Get
                    ' For vehicle 7, revision 3 and a last control date Y.M.D this gives
                    ' "REV.KM.7.Y.M.D.3", the seven parts IsKmsRevision expects. Months and days
                    ' are written with two digits, and Integer.Parse reads them back.
                    Return String.Format("REV.KM.{0}.{1:yyyy}.{1:MM}.{1:dd}.{2}", Vehiculo.Id, m_fechaUltimoControl, Revision.Id)
                End Get
            End Property

            Public Shadows ReadOnly Property ToVisualString As String Implements IDetalleMotivoAviso.ToVisualString
                Get
                    ' Spaces are removed from the plate before it is put into the format, so "12
                    ' 34" is shown as "1234".
                    Return String.Format(My.Resources.Dominio.RevisionPorKmtrsFormat, Vehiculo.Matricula.Replace(" ", ""))
                End Get
            End Property

            Public ReadOnly Property Flota() As Flota Implements IDetalleMotivoAviso.Flota
                Get
                    Return Vehiculo.Flota
                End Get
            End Property


            Public ReadOnly Property FechaUltimoControl() As Date Implements IDetalleMotivoAviso.FechaUltimoControl
                Get
                    Return m_fechaUltimoControl
                End Get
            End Property


            ''' <summary>
            ''' The vehicle's own setting decides; the revision plays no part.
            ''' </summary>
            Public ReadOnly Property UseFlotaContact As Boolean Implements IDetalleMotivoAviso.UseFlotaContact
                Get
                    Return Vehiculo.UseFlotaContact
                End Get
            End Property

            ''' <summary>
            ''' Matches on Id only, so a different instance loaded for the same vehicle still
            ''' counts.
            ''' </summary>
            Public Function IsFromThis(_vehicle As Vehiculo) As Boolean Implements IDetalleMotivoAviso.IsFromThis
                Return Vehiculo.Id = _vehicle.Id
            End Function

            ''' <summary>
            ''' A revision notice concerns only its vehicle, so no driver ever matches.
            ''' </summary>
            Public Function IsFromThis(_xofer As Xofer) As Boolean Implements IDetalleMotivoAviso.IsFromThis
                Return False
            End Function

            Public Function IsFromThis(_xofer As DataXOF) As Boolean Implements IDetalleMotivoAviso.IsFromThis
                Return False
            End Function

            ''' <summary>
            ''' Copies the vehicle's setting for sending notices through the joker phone.
            ''' </summary>
            Public ReadOnly Property UseJokerPhone As Boolean Implements IDetalleMotivoAviso.UseJokerPhone
                Get
                    Return Vehiculo.SendAvisosWithJokerPhone
                End Get
            End Property
        End Class

        ''' <summary>
        ''' Notice for a periodic, time-based vehicle revision; it has the same fields and the same
        ''' seven-part code layout as the kilometre revision, with "TIME" in place of "KM".
        ''' </summary>
        Public Class AvisoPorRevisionTemporal
            Implements IDetalleMotivoAviso
            Public ReadOnly Vehiculo As Vehiculo
            Private ReadOnly Revision As Revision
            Private ReadOnly m_fechaUltimoControl As Date
            Public Sub New(_item As Vehiculo, _revision As Revision, _fechaUltimoControl As Date)
                Me.Vehiculo = _item
                Me.Revision = _revision
                m_fechaUltimoControl = _fechaUltimoControl
            End Sub

            Public Shadows ReadOnly Property Code() As String Implements IDetalleMotivoAviso.Code
                Get
                    ' Writing "TIME" here is what lets CreateFromCode route this code to
                    ' CreateFromTimeRevision instead of the kilometre branch.
                    Return String.Format("REV.TIME.{0}.{1:yyyy}.{1:MM}.{1:dd}.{2}", Vehiculo.Id, m_fechaUltimoControl, Revision.Id)
                End Get
            End Property

            Public ReadOnly Property RevisionName As String
                Get
                    Return Revision.TipoRevision.Nombre
                End Get
            End Property

            Public Shadows ReadOnly Property ToVisualString() As String Implements IDetalleMotivoAviso.ToVisualString
                Get
                    Return String.Format(My.Resources.Dominio.RevisionPeriodicaFormat, Vehiculo.Matricula.Replace(" ", ""))
                End Get
            End Property

            Public ReadOnly Property Flota() As Flota Implements IDetalleMotivoAviso.Flota
                Get
                    Return Vehiculo.Flota
                End Get
            End Property


            Public ReadOnly Property FechaUltimoControl() As Date Implements IDetalleMotivoAviso.FechaUltimoControl
                Get
                    Return m_fechaUltimoControl
                End Get
            End Property


            Public ReadOnly Property UseFlotaContact As Boolean Implements IDetalleMotivoAviso.UseFlotaContact
                Get
                    Return Vehiculo.UseFlotaContact
                End Get
            End Property

            Public Function IsFromThis(_vehicle As Vehiculo) As Boolean Implements IDetalleMotivoAviso.IsFromThis
                Return Vehiculo.Id = _vehicle.Id
            End Function

            Public Function IsFromThis(_xofer As Xofer) As Boolean Implements IDetalleMotivoAviso.IsFromThis
                Return False
            End Function

            Public Function IsFromThis(_xofer As DataXOF) As Boolean Implements IDetalleMotivoAviso.IsFromThis
                Return False
            End Function

            Public ReadOnly Property UseJokerPhone As Boolean Implements IDetalleMotivoAviso.UseJokerPhone
                Get
                    Return Vehiculo.SendAvisosWithJokerPhone
                End Get
            End Property
        End Class

        ''' <summary>
        ''' Notice for a revision based on worked hours; it keeps only the vehicle and the date,
        ''' with no Revision object.
        ''' </summary>
        Public Class AvisoPorRevisionTiempoTrabajado
            Implements IDetalleMotivoAviso
            Public ReadOnly Vehiculo As Vehiculo
            Private ReadOnly m_fechaUltimoControl As Date
            Public Sub New(_item As Vehiculo, _fechaUltimoControl As Date)
                Me.Vehiculo = _item
                m_fechaUltimoControl = _fechaUltimoControl
            End Sub

            Public Shadows ReadOnly Property Code() As String Implements IDetalleMotivoAviso.Code
                Get
                    ' Six parts, "REV.WORKTIME.7.Y.M.D" for vehicle 7, which is what
                    ' IsWorkTimeRevision checks for.
                    Return String.Format("REV.WORKTIME.{0}.{1:yyyy}.{1:MM}.{1:dd}", Vehiculo.Id, m_fechaUltimoControl)
                End Get
            End Property

            Public ReadOnly Property ToVisualString As String Implements IDetalleMotivoAviso.ToVisualString
                Get
                    Return String.Format(My.Resources.Dominio.RevisionPorHorasFormat, Vehiculo.Matricula.Replace(" ", ""))
                End Get
            End Property

            Public ReadOnly Property Flota() As Flota Implements IDetalleMotivoAviso.Flota
                Get
                    Return Vehiculo.Flota
                End Get
            End Property

            Public ReadOnly Property FechaUltimoControl() As Date Implements IDetalleMotivoAviso.FechaUltimoControl
                Get
                    Return m_fechaUltimoControl
                End Get
            End Property

            Public ReadOnly Property UseFlotaContact As Boolean Implements IDetalleMotivoAviso.UseFlotaContact
                Get
                    Return Vehiculo.UseFlotaContact
                End Get
            End Property

            Public Function IsFromThis(_vehicle As Vehiculo) As Boolean Implements IDetalleMotivoAviso.IsFromThis
                Return Vehiculo.Id = _vehicle.Id
            End Function

            Public Function IsFromThis(_driver As Xofer) As Boolean Implements IDetalleMotivoAviso.IsFromThis
                Return False
            End Function

            Public Function IsFromThis(_xofer As DataXOF) As Boolean Implements IDetalleMotivoAviso.IsFromThis
                Return False
            End Function

            Public ReadOnly Property UseJokerPhone As Boolean Implements IDetalleMotivoAviso.UseJokerPhone
                Get
                    Return Vehiculo.SendAvisosWithJokerPhone
                End Get
            End Property
        End Class

#Region "downloads"

        ''' <summary>
        ''' Notice for a missing download that concerns both a vehicle and a driver, with a separate
        ''' last-control date for each. The shared values are merged in different ways: the fleet
        ''' must agree, the contact flag needs both, the joker phone needs either.
        ''' </summary>
        Public Class AvisoPorDescargas
            Implements IDetalleMotivoAviso
            Public ReadOnly Xofer As Xofer
            Public ReadOnly Vehiculo As Vehiculo
            Private ReadOnly m_fechaUltimoControlVehiculo As Date
            Private ReadOnly m_fechaUltimoControlXofer As Date
            Public Sub New(_itemVehiculo As Vehiculo, _itemXofer As Xofer, _fechaUltimoControlVehiculo As Date, _
                _fechaUltimoControlXofer As Date)
                Me.Vehiculo = _itemVehiculo
                Me.Xofer = _itemXofer
                Me.m_fechaUltimoControlVehiculo = _fechaUltimoControlVehiculo
                Me.m_fechaUltimoControlXofer = _fechaUltimoControlXofer
            End Sub

            Public Shadows ReadOnly Property Code() As String Implements IDetalleMotivoAviso.Code
                Get
                    ' Each date uses one format item "yyyy.MM.dd" whose dots are literal
                    ' characters, so the result still splits into nine parts: vehicle 12 and
                    ' driver 34 give "DOWNLOADS.12.34.Y1.M1.D1.Y2.M2.D2".
                    Return String.Format("DOWNLOADS.{0}.{1}.{2:yyyy.MM.dd}.{3:yyyy.MM.dd}", Vehiculo.Id, Xofer.Id, m_fechaUltimoControlVehiculo, m_fechaUltimoControlXofer)
                End Get
            End Property

            Public Shadows ReadOnly Property ToVisualString As String Implements IDetalleMotivoAviso.ToVisualString
                Get
                    ' Shows the vehicle's plate without spaces together with the driver's
                    ' LargeName.
                    Return String.Format(My.Resources.Dominio.MatriculaConductorDescargaFormat, Vehiculo.Matricula.Replace(" ", ""), Xofer.LargeName)
                End Get
            End Property

            Public ReadOnly Property Flota() As Flota Implements IDetalleMotivoAviso.Flota
                Get
                    ' Fleets are compared by Code rather than by reference; if the driver and the
                    ' vehicle belong to different fleets the notice has no fleet.
                    If Xofer.Flota.Code = Vehiculo.Flota.Code Then
                        Return Xofer.Flota
                    Else
                        Return Dominio.Flota.NINGUNA
                    End If
                End Get
            End Property

            Public ReadOnly Property FechaUltimoControlVehiculo() As Date
                Get
                    Return m_fechaUltimoControlVehiculo
                End Get
            End Property

            Public ReadOnly Property FechaUltimoControlXofer() As Date
                Get
                    Return m_fechaUltimoControlXofer
                End Get
            End Property

            Public ReadOnly Property FechaUltimoControl() As Date Implements IDetalleMotivoAviso.FechaUltimoControl
                Get
                    ' Returns the earlier of the two dates by comparing Ticks, so the notice is as
                    ' old as its most out-of-date half; a new Date built from ticks has an
                    ' unspecified Kind.
                    Return New Date(Math.Min(Me.m_fechaUltimoControlVehiculo.Ticks, Me.m_fechaUltimoControlXofer.Ticks))
                End Get
            End Property

            Public ReadOnly Property UseFlotaContact As Boolean Implements IDetalleMotivoAviso.UseFlotaContact
                Get
                    ' Both the driver and the vehicle must allow the fleet contact; if either
                    ' refuses, the result is False.
                    If Xofer.UseFlotaContact Then
                        If Vehiculo.UseFlotaContact Then
                            Return True
                        End If
                    End If
                    Return False
                End Get
            End Property

            Public Function IsFromThis(_vehicle As Vehiculo) As Boolean Implements IDetalleMotivoAviso.IsFromThis
                Return Vehiculo.Id = _vehicle.Id
            End Function

            ''' <summary>
            ''' The combined notice matches both its vehicle and its driver, unlike the
            ''' single-subject kinds.
            ''' </summary>
            Public Function IsFromThis(_xofer As Xofer) As Boolean Implements IDetalleMotivoAviso.IsFromThis
                Return Me.Xofer.Id = _xofer.Id
            End Function

            Public Function IsFromThis(_xofer As DataXOF) As Boolean Implements IDetalleMotivoAviso.IsFromThis
                ' A DataXOF is matched against the stored driver by Id alone.
                Return Me.Xofer.Id = _xofer.Id
            End Function

            Public ReadOnly Property UseJokerPhone As Boolean Implements IDetalleMotivoAviso.UseJokerPhone
                Get
                    ' Unlike UseFlotaContact, one of the two is enough: if either the vehicle or
                    ' the driver sends through the joker phone, the notice does too.
                    If Vehiculo.SendAvisosWithJokerPhone OrElse Xofer.SendAvisosWithJokerPhone Then
                        Return True
                    Else
                        Return False
                    End If
                End Get
            End Property
        End Class

        ''' <summary>
        ''' Clase usada para modelar un Avisos Por falta de descarga 
        ''' </summary>
        Public Class AvisoPorDescargaTarjeta
            Implements IDetalleMotivoAviso
            ''' <summary>
            ''' Notice for a driver card download, tied to a driver and never to a vehicle.
            ''' </summary>
            Public ReadOnly Xofer As Xofer
            Private ReadOnly m_fechaUltimoControl As Date
            Public Sub New(_item As Xofer, _fechaUltimoControl As Date)
                Me.Xofer = _item
                m_fechaUltimoControl = _fechaUltimoControl
            End Sub

            Public Shadows ReadOnly Property Code() As String Implements IDetalleMotivoAviso.Code
                Get
                    ' Six parts, "DOWNLOAD.CARD.34.Y.M.D" for driver 34, the same shape
                    ' GetDownloadCardCodeFromFusionCode builds from a combined code.
                    Return String.Format("DOWNLOAD.CARD.{0}.{1:yyyy}.{1:MM}.{1:dd}", Xofer.Id, m_fechaUltimoControl)
                End Get
            End Property

            Public Shadows ReadOnly Property ToVisualString As String Implements IDetalleMotivoAviso.ToVisualString
                Get
                    ' Shows the driver's 14-character card number with any spaces removed.
                    Return String.Format(My.Resources.Dominio.ConductorDescargaTarjetaFormat, Xofer.CardNumber14.Replace(" ", ""))
                End Get
            End Property

            ''' <summary>
            ''' The fleet comes from the driver, since this notice has no vehicle.
            ''' </summary>
            Public ReadOnly Property Flota() As Flota Implements IDetalleMotivoAviso.Flota
                Get
                    Return Xofer.Flota
                End Get
            End Property


            Public ReadOnly Property FechaUltimoControl() As Date Implements IDetalleMotivoAviso.FechaUltimoControl
                Get
                    Return m_fechaUltimoControl
                End Get
            End Property


            Public ReadOnly Property UseFlotaContact As Boolean Implements IDetalleMotivoAviso.UseFlotaContact
                Get
                    Return Xofer.UseFlotaContact
                End Get
            End Property

            ''' <summary>
            ''' A card notice never concerns a vehicle.
            ''' </summary>
            Public Function IsFromThis(_vehicle As Vehiculo) As Boolean Implements IDetalleMotivoAviso.IsFromThis
                Return False
            End Function

            Public Function IsFromThis(_xofer As Xofer) As Boolean Implements IDetalleMotivoAviso.IsFromThis
                Return Me.Xofer.Id = _xofer.Id
            End Function

            Public Function IsFromThis(_xofer As DataXOF) As Boolean Implements IDetalleMotivoAviso.IsFromThis
                Return Me.Xofer.Id = _xofer.Id
            End Function

            Public ReadOnly Property UseJokerPhone As Boolean Implements IDetalleMotivoAviso.UseJokerPhone
                Get
                    Return Xofer.SendAvisosWithJokerPhone
                End Get
            End Property
        End Class

        ''' <summary>
        ''' Notice for a vehicle's tachograph download, tied to the vehicle only.
        ''' </summary>
        Public Class AvisoPorDescargaTacografo
            Implements IDetalleMotivoAviso
            Public ReadOnly Vehiculo As Vehiculo
            Private ReadOnly m_fechaUltimoControl As Date
            Public Sub New(_item As Vehiculo, _fechaUltimoControl As Date)
                Me.Vehiculo = _item
                m_fechaUltimoControl = _fechaUltimoControl
            End Sub

            Public Shadows ReadOnly Property Code() As String Implements IDetalleMotivoAviso.Code
                Get
                    ' Six parts, "DOWNLOAD.TACHO.12.Y.M.D" for vehicle 12, the same shape
                    ' GetDownloadTachoCodeFromFusionCode builds from a combined code.
                    Return String.Format("DOWNLOAD.TACHO.{0}.{1:yyyy}.{1:MM}.{1:dd}", Vehiculo.Id, m_fechaUltimoControl)
                End Get
            End Property

            Public ReadOnly Property ToVisualString As String Implements IDetalleMotivoAviso.ToVisualString
                Get
                    Return String.Format(My.Resources.Dominio.MatriculaDescargaVehiculoFormat, Vehiculo.Matricula.Replace(" ", ""))
                End Get
            End Property


            Public ReadOnly Property Flota() As Flota Implements IDetalleMotivoAviso.Flota
                Get
                    Return Vehiculo.Flota
                End Get
            End Property


            Public ReadOnly Property FechaUltimoControl() As Date Implements IDetalleMotivoAviso.FechaUltimoControl
                Get
                    Return m_fechaUltimoControl
                End Get
            End Property

            Public ReadOnly Property UseFlotaContact As Boolean Implements IDetalleMotivoAviso.UseFlotaContact
                Get
                    Return Vehiculo.UseFlotaContact
                End Get
            End Property

            Public Function IsFromThis(_vehicle As Vehiculo) As Boolean Implements IDetalleMotivoAviso.IsFromThis
                Return Vehiculo.Id = _vehicle.Id
            End Function

            Public Function IsFromThis(_xofer As Xofer) As Boolean Implements IDetalleMotivoAviso.IsFromThis
                Return False
            End Function

            Public Function IsFromThis(_xofer As DataXOF) As Boolean Implements IDetalleMotivoAviso.IsFromThis
                Return False
            End Function

            Public ReadOnly Property UseJokerPhone As Boolean Implements IDetalleMotivoAviso.UseJokerPhone
                Get
                    Return Vehiculo.SendAvisosWithJokerPhone
                End Get
            End Property
        End Class

#End Region

        ''' <summary>
        ''' Friend, so code outside this assembly cannot build an instance and must go through
        ''' Factory or Empty; the detail passed in is stored as given.
        ''' </summary>
        Friend Sub New(_item As IDetalleMotivoAviso)
            Me.m_detail = _item
        End Sub


    End Class

End Namespace
