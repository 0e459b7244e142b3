' Holds the nested helper types of the warning entity Aviso: the column-name constants, the length
' caps, two list wrappers and the message text builder. Collection wraps avisos that already have
' a database id; its searches match avisos by reason, so a single-download aviso and a combined
' download aviso for the same driver or vehicle and control day count as the same reason.
' CreateAvisos relies on those searches to decide which new avisos to keep. NoSavedCollection
' holds avisos that have not been inserted yet and allows edits by index, which the merge step in
' CreateAvisos needs. ContentBuilder fills configured message templates by replacing
' percent-delimited placeholders with driver, vehicle, revision and limit values.
Imports DigitalData.Dictionary
Imports DigitalData.Dictionary.fd
Imports Ixtavex.Common

Namespace Dominio
Partial Public Class Aviso

#Region " CLASSES "

    ''' <summary>
    ''' Column names of the warnings table, shared by the DataRow constructor, the loaders and every
    ''' insert, update and delete command, so renaming a column means changing it only here.
    ''' </summary>
    Friend Class Fields
        Public Const Table As String = "DTAVISOS"
        Public Const Id As String = "Id"
        Public Const Content As String = "Content"
        Public Const EMails As String = "EMails"
        Public Const SmsCountryCode As String = "SmsCountryCode"
        Public Const SmsPhoneNumber As String = "SmsPhoneNumber"
        Public Const SmsStatusCode As String = "SmsStatusCode"
        Public Const SmsId As String = "SmsId"
        Public Const MotivoAvisoCode As String = "MotivoAvisoCode"
        Public Const DateCreated As String = "DateCreated"
        Public Const DateSmsSended As String = "DateSmsSended"
        Public Const DateEMailSended As String = "DateEMailSended"
        Public Const DateSmsSendProgramed As String = "DateSmsSendProgramed"
        Public Const DateSendSMSNotify As String = "DateSendSMSNotify"
        Public Const DateSendEMailNotify As String = "DateSendEMailNotify"
        Public Const EmailNotify As String = "EmailNotify"
        Public Const SmsNotifyCountryCode As String = "SMSNotifyCountryCode"
        Public Const SmsNotifyPhoneNumber As String = "SMSNotifyPhoneNumber"
        Public Const UseFlotaContactToNotify As String = "UseFlotaContactToNotify"
        Public Const NotifyModelCode As String = "NotifyModelCode"
        Public Const SMSNotifyStatusCode As String = "SMSNotifyStatusCode"
    End Class

    ''' <summary>
    ''' Length caps for aviso fields, held as Byte so each is at most 255; CheckEMail validates the
    ''' notification address against EmailNotify.
    ''' </summary>
    Public Class MaxLen
        Public Const EmailNotify As Byte = 50
        Public Const PhoneNumber As Byte = 9
        Public Const EMails As Byte = 100
        Public Const Content As Byte = 160
    End Class

#End Region

#Region " COLLECTION CLASS "

    ''' <summary>
    ''' Collection of saved avisos; Add keeps only items with a positive Id that is not already
    ''' present, so every item is unique by Id and has already been stored.
    ''' </summary>
    Public Class Collection
        Implements IDisposable

#Region " MEMBERS "

        ''' <summary>
        ''' Backing list; Dispose sets it to Nothing, so the collection can't be used after being
        ''' disposed.
        ''' </summary>
        Dim m_items As List(Of Aviso)

#End Region

#Region " CONSTRUCTORS DISPOSE "

        Public Sub New()
            m_items = New List(Of Aviso)
        End Sub

        Private disposedValue As Boolean = False        ' To detect redundant calls

        ' IDisposable
        Protected Overridable Sub Dispose(ByVal disposing As Boolean)
            ' Clears and releases the list only once; later calls find disposedValue set and do
            ' nothing, which lets UpdateIsFirstCreation dispose the same collection twice without
            ' error.
            If Not Me.disposedValue Then
                If Not m_items Is Nothing Then
                    m_items.Clear()
                    m_items = Nothing
                End If
            End If
            Me.disposedValue = True
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
            Dispose(True)
            GC.SuppressFinalize(Me)
        End Sub

#End Region

#Region " ADD METHODS "

        ''' <summary>
        ''' Builds the aviso from a query row through the Friend constructor and then applies the
        ''' same Id and duplicate rules as the Aviso overload.
        ''' </summary>
        Public Sub Add(ByVal _item As DataRow)
            Add(New Aviso(_item))
        End Sub

        Public Sub Add(ByVal _item As Aviso)
            ' Unsaved avisos carry Id -1 and are dropped here, and a second aviso with an Id
            ' already in the list is ignored; the check is a linear FindById scan, so adding n
            ' items costs O(n²).
            If _item.Id > 0 AndAlso FindById(_item.Id).IsEmpty Then
                m_items.Add(_item)
            End If
        End Sub

        ''' <summary>
        ''' Merges another collection item by item through the checking overload, so any avisos
        ''' already present are skipped.
        ''' </summary>
        Public Sub Add(ByVal _collection As Collection)
            For Each item As Aviso In _collection.Items()
                Add(item)
            Next
        End Sub

#End Region

#Region " ITEMS/COUNTERS "

        Public ReadOnly Property Items() As Aviso()
            Get
                ' Returns a fresh array each time, so callers may iterate it while the collection
                ' is being changed, but later adds are not reflected in an array taken earlier.
                Return m_items.ToArray()
            End Get
        End Property

        ''' <summary>
        ''' Counts the SMS messages the selected avisos would produce: one for the warning itself
        ''' plus one more when a notification phone is set, e.g. three selected avisos with one
        ''' notification phone give 4.
        ''' </summary>
        Public Function CountSmsToSend() As Integer
            Dim count As Integer = 0

            For Each item As Aviso In m_items
                If item.IsSelected Then
                    ' A VB string comparison treats Nothing as equal to String.Empty, so a missing
                    ' notification phone adds nothing.
                    If item.SmsNotifyPhoneNumber <> String.Empty Then
                        count += 1
                    End If

                    count += 1
                End If
            Next

            Return count
        End Function

        Public Function CountSelectedItems() As Integer
            Dim count As Integer = 0

            For Each item As Aviso In m_items
                If item.IsSelected Then count += 1
            Next

            Return count
        End Function
#End Region

#Region " SEARCH "

        ''' <summary>
        ''' Returns the first selected aviso in list order, or the shared Aviso.Empty when none is
        ''' selected, so callers can test IsEmpty instead of checking for Nothing.
        ''' </summary>
        Public Function GetFirstSelectedItem() As Aviso
            Dim ret As Aviso

            For Each item As Aviso In m_items
                If item.IsSelected Then
                    ret = item
                    Exit For
                End If
            Next

            If ret Is Nothing Then Return Aviso.Empty
            Return ret
        End Function

        ''' <summary>
        ''' Linear search by Id that returns Aviso.Empty on a miss; Add uses it to reject
        ''' duplicates.
        ''' </summary>
        Public Function FindById(ByVal _value As Integer) As Aviso
            Dim ret As Aviso

            For Each item As Aviso In m_items
                If item.Id = _value Then
                    ret = item
                    Exit For
                End If
            Next

            If ret Is Nothing Then Return Aviso.Empty
            Return ret
        End Function

        ''' <summary>
        ''' Keeps the avisos whose reason details report that they belong to the given vehicle; the
        ''' matching rule itself lives in the details type.
        ''' </summary>
        Public Function FilterByVehicle(ByVal _item As Vehiculo) As Collection
            Dim res As New Collection

            For Each item As Aviso In m_items
                If item.Motivo.Details.IsFromThis(_item) Then
                    res.Add(item)
                End If
            Next

            Return res
        End Function

        ''' <summary>
        ''' Keeps only the avisos that are not pending; IsPendingToSend looks at the SMS channel
        ''' alone, so an aviso whose email has not been sent yet still passes.
        ''' </summary>
        Public Function ExcludePendingSend() As Collection
            Dim res As New Aviso.Collection

            For Each item As Aviso In m_items
                If Not item.IsPendingToSend Then
                    res.Add(item)
                End If
            Next

            Return res
        End Function

        ''' <summary>
        ''' A fleet for which IsTodas holds lets every aviso through; otherwise an aviso passes when
        ''' the fleet Id on its reason details equals the one given.
        ''' </summary>
        Public Function FilterByFlota(ByVal _flota As Flota) As Collection
            Dim res As New Collection

            For Each item As Aviso In m_items
                If _flota.IsTodas OrElse item.Motivo.Details.Flota.Id = _flota.Id Then
                    res.Add(item)
                End If
            Next

            Return res
        End Function

        ''' <summary>
        ''' Keeps an aviso when either its own notify-through-fleet flag or its reason's
        ''' fleet-contact flag is set.
        ''' </summary>
        Public Function FilterByUseFlotaContact() As Collection
            Dim res As New Collection

            For Each item As Aviso In m_items
                If item.UseFlotaContactToNotify Then
                    res.Add(item)
                ElseIf item.Motivo.Details.UseFlotaContact Then
                    res.Add(item)
                End If
            Next

            Return res
        End Function

        ''' <summary>
        ''' Gathers every stored aviso that stands for the same reason as _item: either the reason
        ''' code is equal, or _item is a single card or tacho download and the stored aviso is a
        ''' combined download for the same driver or vehicle with the same control day.
        ''' </summary>
        Public Function FilterByMotivo(ByVal _item As MotivoAviso) As Collection
            Dim res As New Collection
            Dim vueltaDescarga As MotivoAviso.AvisoPorDescargas
            Dim descargaTacho As MotivoAviso.AvisoPorDescargaTacografo = Nothing
            Dim descargaTarjeta As MotivoAviso.AvisoPorDescargaTarjeta = Nothing
            Dim evaluaExtra As Boolean
            Dim needCard As Boolean
            Dim needTacho As Boolean

            ' Only single-download reasons get the extra combined-download comparison; for
            ' revision reasons, matching is by code alone.
            needCard = TypeOf _item.Details Is MotivoAviso.AvisoPorDescargaTarjeta
            needTacho = TypeOf _item.Details Is MotivoAviso.AvisoPorDescargaTacografo

            If needCard Then
                evaluaExtra = True
                descargaTarjeta = CType(_item.Details, MotivoAviso.AvisoPorDescargaTarjeta)
            End If

            If needTacho Then
                evaluaExtra = True
                descargaTacho = CType(_item.Details, MotivoAviso.AvisoPorDescargaTacografo)
            End If

            For Each item As Aviso In m_items
                ' Compares the stored aviso's details code with the code of the MotivoAviso passed
                ' in.
                If item.Motivo.Details.Code = _item.Code Then
                    res.Add(item)

                ElseIf evaluaExtra AndAlso TypeOf item.Motivo.Details Is MotivoAviso.AvisoPorDescargas Then
                    ' A combined download aviso matches a card reason through its driver Id and
                    ' driver control date, or a tacho reason through its vehicle Id and vehicle
                    ' control date, comparing only the date part, so avisos created at different
                    ' times on the same day match.
                    vueltaDescarga = CType(item.Motivo.Details, MotivoAviso.AvisoPorDescargas)

                    If needCard AndAlso descargaTarjeta.Xofer.Id = vueltaDescarga.Xofer.Id Then
                        If descargaTarjeta.FechaUltimoControl.Date = vueltaDescarga.FechaUltimoControlXofer.Date Then
                            res.Add(item)
                            ' Skips the tacho test once the item has been added, so it is never
                            ' added twice.
                            Continue For
                        End If
                    End If

                    ' The combined aviso keeps separate control dates for vehicle and driver, and
                    ' the vehicle one is the date compared against the tacho reason.
                    If needTacho AndAlso descargaTacho.Vehiculo.Id = vueltaDescarga.Vehiculo.Id Then
                        If descargaTacho.FechaUltimoControl.Date = vueltaDescarga.FechaUltimoControlVehiculo.Date Then
                            res.Add(item)
                        End If
                    End If
                End If
            Next

            Return res
        End Function

        ''' <summary>
        ''' Same matching rules as FilterByMotivo, but it stops at the first match in list order and
        ''' returns Aviso.Empty when none matches; CreateAvisos uses it to tell whether a reason has
        ''' already been recorded.
        ''' </summary>
        Public Function FindFirstByMotivo(ByVal _item As MotivoAviso) As Aviso
            Dim vueltaDescarga As MotivoAviso.AvisoPorDescargas
            Dim descargaTacho As MotivoAviso.AvisoPorDescargaTacografo = Nothing
            Dim descargaTarjeta As MotivoAviso.AvisoPorDescargaTarjeta = Nothing
            Dim evaluaExtra As Boolean
            Dim needCard As Boolean
            Dim needTacho As Boolean

            needCard = TypeOf _item.Details Is MotivoAviso.AvisoPorDescargaTarjeta
            needTacho = TypeOf _item.Details Is MotivoAviso.AvisoPorDescargaTacografo

            If needCard Then
                evaluaExtra = True
                descargaTarjeta = CType(_item.Details, MotivoAviso.AvisoPorDescargaTarjeta)
            End If

            If needTacho Then
                evaluaExtra = True
                descargaTacho = CType(_item.Details, MotivoAviso.AvisoPorDescargaTacografo)
            End If

            For Each item As Aviso In m_items
                If item.Motivo.Details.Code = _item.Code Then
                    Return item

                ElseIf evaluaExtra AndAlso TypeOf item.Motivo.Details Is MotivoAviso.AvisoPorDescargas Then
                    vueltaDescarga = CType(item.Motivo.Details, MotivoAviso.AvisoPorDescargas)

                    If needCard AndAlso descargaTarjeta.Xofer.Id = vueltaDescarga.Xofer.Id Then
                        If descargaTarjeta.FechaUltimoControl.Date = vueltaDescarga.FechaUltimoControlXofer.Date Then
                            Return item
                        End If
                    End If

                    If needTacho AndAlso descargaTacho.Vehiculo.Id = vueltaDescarga.Vehiculo.Id Then
                        If descargaTacho.FechaUltimoControl.Date = vueltaDescarga.FechaUltimoControlVehiculo.Date Then
                            Return item
                        End If
                    End If
                End If
            Next

            Return Aviso.Empty
        End Function

        ''' <summary>
        ''' Returns the latest send date among the stored avisos matching the reason under the
        ''' FilterByMotivo rules; for each match the programmed date is used when set, otherwise the
        ''' actual SMS send date. If any match has never sent its SMS the result is DateNull, so
        ''' CreateAvisos will not resend while a copy is still pending. Example: one match sent on
        ''' day 3 and another programmed for day 10 give day 10.
        ''' </summary>
        Public Function FindLastSendDateByMotivo(ByVal _item As MotivoAviso) As Date
            Dim vueltaDescarga As MotivoAviso.AvisoPorDescargas
            Dim descargaTacho As MotivoAviso.AvisoPorDescargaTacografo = Nothing
            Dim descargaTarjeta As MotivoAviso.AvisoPorDescargaTarjeta = Nothing
            Dim evaluaExtra, needCard, needTacho As Boolean
            Dim needEvalAviso As Boolean = False
            ' The result starts at DateNull, which stays the answer when nothing matches; the max
            ' logic below assumes DateNull sorts below any real date.
            Dim aux As Date = DateNull

            needCard = TypeOf _item.Details Is MotivoAviso.AvisoPorDescargaTarjeta
            needTacho = TypeOf _item.Details Is MotivoAviso.AvisoPorDescargaTacografo

            If needCard Then
                evaluaExtra = True
                descargaTarjeta = CType(_item.Details, MotivoAviso.AvisoPorDescargaTarjeta)
            End If

            If needTacho Then
                evaluaExtra = True
                descargaTacho = CType(_item.Details, MotivoAviso.AvisoPorDescargaTacografo)
            End If

            For Each item As Aviso In m_items
                needEvalAviso = False

                If item.Motivo.Details.Code = _item.Code Then
                    ' One unsent match decides the result right away, whatever later items hold.
                    If item.DateSmsSended = DateNull Then
                        aux = DateNull : GoTo MOSTRAR
                    End If

                    needEvalAviso = True

                ElseIf evaluaExtra AndAlso TypeOf item.Motivo.Details Is MotivoAviso.AvisoPorDescargas Then
                    vueltaDescarga = CType(item.Motivo.Details, MotivoAviso.AvisoPorDescargas)

                    If needCard AndAlso descargaTarjeta.Xofer.Id = vueltaDescarga.Xofer.Id Then
                        If descargaTarjeta.FechaUltimoControl.Date = vueltaDescarga.FechaUltimoControlXofer.Date Then
                            If item.DateSmsSended = DateNull Then
                                aux = DateNull : GoTo MOSTRAR
                            End If

                            ' A card match jumps straight to the date evaluation so the tacho test
                            ' can't evaluate the same item a second time.
                            needEvalAviso = True : GoTo BUSCAR_FECHA
                        End If
                    End If

                    If needTacho AndAlso descargaTacho.Vehiculo.Id = vueltaDescarga.Vehiculo.Id Then
                        If descargaTacho.FechaUltimoControl.Date = vueltaDescarga.FechaUltimoControlVehiculo.Date Then
                            If item.DateSmsSended = DateNull Then
                                aux = DateNull : GoTo MOSTRAR
                            End If

                            needEvalAviso = True
                        End If
                    End If
                End If

BUSCAR_FECHA:
                ' Reached for every item; needEvalAviso is reset at the top of the loop, so only
                ' the items that matched in this pass can raise the maximum.
                If needEvalAviso Then
                    If item.DateSmsSendProgramed <> DateNull Then
                        If aux < item.DateSmsSendProgramed Then aux = item.DateSmsSendProgramed
                    Else
                        If aux < item.DateSmsSended Then aux = item.DateSmsSended
                    End If
                End If
            Next

            Return aux

' Exit point for the unsent case; aux has been set to DateNull just before each jump here.
MOSTRAR:
            Return aux
        End Function

        ''' <summary>
        ''' Like GetFirstSelectedItem but returns Nothing, not Aviso.Empty, when no item is
        ''' selected, so callers must check for Nothing.
        ''' </summary>
        Public Function FirstSelectedItem() As Aviso
            Dim ret As Aviso

            For Each item As Aviso In m_items
                If item.IsSelected Then
                    ret = item
                    Exit For
                End If
            Next

            Return ret
        End Function

#End Region

#Region " UPDATE "

        ''' <summary>
        ''' Marks, within each group of avisos that share a reason, the one with the earliest
        ''' DateCreated as the first creation and clears the flag on the rest; flags are set on the
        ''' shared Aviso objects, so they survive disposing the temporary group.
        ''' </summary>
        Public Sub UpdateIsFirstCreation()
            Dim item, firstAviso As Aviso
            Dim coleccionIgual As Collection

            For Each item In m_items
                coleccionIgual = FilterByMotivo(item.Motivo)

                Using coleccionIgual
                    Select Case True
                        Case coleccionIgual.Items.Length = 0
                            ' Throws when the group for an item is empty, which can happen only if
                            ' the item fails to match its own reason.
                            Throw New NotSupportedException("invalid status")

                        Case coleccionIgual.Items.Length = 1
                            item.IsFirstCreation = True

                        ' Strict less-than keeps the first one in list order when two avisos share
                        ' the earliest DateCreated; groups are computed again for each member, so
                        ' a group of k items is processed k times with the same result.
                        Case coleccionIgual.Items.Length > 1
                            firstAviso = Nothing

                            For Each valor As Aviso In coleccionIgual.Items
                                If firstAviso Is Nothing OrElse valor.DateCreated < firstAviso.DateCreated Then
                                    firstAviso = valor
                                End If

                                valor.IsFirstCreation = False
                            Next

                            firstAviso.IsFirstCreation = True
                    End Select

                    ' The Using block disposes the group again on exit; the disposedValue guard
                    ' makes that second call a no-op.
                    coleccionIgual.Dispose()
                End Using
            Next
        End Sub

        ''' <summary>
        ''' Collects the avisos whose SMS or notification state still needs refreshing and passes
        ''' them to SMS.DoUpdateStatus in one call.
        ''' </summary>
        Public Sub UpdateItemsStatus()
            Dim _coleccion As New Collection

            ' Chequeamos la integridad de los items
            For Each item As Aviso In m_items
                If item.IsStatusPendingToUpdate Then
                    _coleccion.Add(item)
                End If
            Next

            SMS.DoUpdateStatus(_coleccion)
        End Sub

#End Region

#Region " DELETE "

        ''' <summary>
        ''' Deletes every listed aviso from the database in one statement through pDoDelete; the
        ''' in-memory list is left as it is, so callers should reload or discard the collection
        ''' afterwards.
        ''' </summary>
        Public Sub DeleteAll()
            Dim _ids As New List(Of String)

            ' Obtenim els identificadors dels avisos
            For Each _aviso As Aviso In m_items
                _ids.Add(_aviso.Id.ToString)
            Next

            ' Si hi ha elements, els eliminem
            If _ids.Count <> 0 Then
                ' Skipped on an empty list so the IN clause is never built with no values.
                Aviso.pDoDelete(_ids.ToArray)
            End If
        End Sub

#End Region

    End Class

#End Region

#Region " NO SAVED COLLECTION CLASS "

    ''' <summary>
    ''' Unchecked list used while building avisos that have no Id yet: Add accepts Id -1 and
    ''' duplicates, and the index-based RemoveAt and SetItem let CreateAvisos merge and prune items
    ''' in place.
    ''' </summary>
    Public Class NoSavedCollection
        Implements IDisposable

#Region " MEMBERS "

        Dim m_items As List(Of Aviso)

#End Region

#Region " CONSTRUCTORS DISPOSE "

        Public Sub New()
            m_items = New List(Of Aviso)
        End Sub

        Private disposedValue As Boolean = False        ' To detect redundant calls

        ' IDisposable
        Protected Overridable Sub Dispose(ByVal disposing As Boolean)
            If Not Me.disposedValue Then
                If Not m_items Is Nothing Then
                    m_items.Clear()
                    m_items = Nothing
                End If
            End If
            Me.disposedValue = True
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
            Dispose(True)
            GC.SuppressFinalize(Me)
        End Sub

#End Region

#Region " MODIFY METHODS "

        ''' <summary>
        ''' Indices shift down after a removal, which is why CreateAvisos walks the list backwards
        ''' when pruning.
        ''' </summary>
        Public Sub RemoveAt(ByVal _idx As Integer)
            m_items.RemoveAt(_idx)
        End Sub

        Public Sub SetItem(ByVal _idx As Integer, ByVal _item As Aviso)
            m_items(_idx) = _item
        End Sub

#End Region

#Region " ADD METHODS "

        ''' <summary>
        ''' Adds without the Id or duplicate checks of Collection.Add, since every new aviso shares
        ''' Id -1.
        ''' </summary>
        Public Sub Add(ByVal _item As Aviso)
            m_items.Add(_item)
        End Sub

#End Region

#Region " ITEMS "

        Public ReadOnly Property Items() As Aviso()
            Get
                Return m_items.ToArray()
            End Get
        End Property

#End Region

#Region " GETFIRSTSELECTEDITEM "

        Public Function GetFirstSelectedItem() As Aviso
            Dim ret As Aviso

            For Each item As Aviso In m_items
                If item.IsSelected Then
                    ret = item
                    Exit For
                End If
            Next

            If ret Is Nothing Then Return Aviso.Empty
            Return ret
        End Function

#End Region

#Region " FILTER "

        ''' <summary>
        ''' Returns a new list holding the selected avisos, in the same order and with the same
        ''' instances.
        ''' </summary>
        Public Function FilterBySeleted() As NoSavedCollection
            Dim res As New Aviso.NoSavedCollection

            For Each item As Aviso In m_items
                If item.IsSelected Then
                    res.Add(item)
                End If
            Next

            Return res
        End Function

        Public Function FilterByFlota(ByVal _flota As Flota) As NoSavedCollection
            Dim res As New Aviso.NoSavedCollection

            For Each item As Aviso In m_items
                If _flota.IsTodas OrElse item.Motivo.Details.Flota.Id = _flota.Id Then
                    res.Add(item)
                End If
            Next

            Return res
        End Function

#End Region

        ''' <summary>
        ''' Returns Nothing when nothing is selected, unlike GetFirstSelectedItem, which returns
        ''' Aviso.Empty.
        ''' </summary>
        Public Function FirstSelectedItem() As Aviso
            Dim ret As Aviso

            For Each item As Aviso In m_items
                If item.IsSelected Then
                    ret = item
                    Exit For
                End If
            Next

            Return ret
        End Function

    End Class

#End Region

#Region " CONTENT CLASS "

    ''' <summary>
    ''' Builds SMS and email text from the templates held by Engine.Current; each public builder
    ''' chooses a template, appends the signature, fills the values that fit its case and leaves the
    ''' rest empty, so unused placeholders in a template simply disappear.
    ''' </summary>
    Public Class ContentBuilder

#Region " CLASSES "

        ''' <summary>
        ''' Placeholder tokens searched in the template text; String.Replace matches them exactly
        ''' and is case-sensitive, so a template must use them in lowercase.
        ''' </summary>
        Private Class Fields
            Public Const driverCard As String = "%drivercard%"
            Public Const driverName As String = "%drivername%"
            Public Const vehicle As String = "%vehicle%"
            Public Const revision As String = "%revision%"
            Public Const limitKmtrs As String = "%limitkm%"
            Public Const limitDate As String = "%limittime%"
            Public Const time As String = "%time%"
        End Class

#End Region

#Region " CONTENT "

        ''' <summary>
        ''' Text for a merged card-and-tacho download warning, carrying the driver card, driver
        ''' name, vehicle plate and one limit date; pFusionaDescargaCiV passes the earlier of the
        ''' two next-download dates.
        ''' </summary>
        Public Shared Function FromDescargas(ByVal _driver As Reports.Xofer, ByVal _vehicle As Vehiculo, ByVal _limitDate As Date) As String
            Dim driverCard, driverName, vehicle, revisionName, limitKmtrs, limitDate, timeWorked As String
            Dim message As String
            Dim signature As String

            message = Engine.Current.TemplateDownloadsWarning

            signature = Engine.Current.TemplateMessageSignature
            ' The signature goes on its own line after the template, before replacement, so
            ' placeholders inside the signature are filled as well.
            If Not String.IsNullOrEmpty(signature) Then message &= vbNewLine & signature

            driverCard = _driver.CardNumber14
            ' Pads the name with 12 spaces and cuts it to 12 characters, so every name fills
            ' exactly 12: a 3-letter name gains 9 trailing spaces and a 20-letter name keeps its
            ' first 12.
            driverName = (_driver.LargeName & StrDup(12, Chr(32))).Substring(0, 12)
            vehicle = _vehicle.Matricula
            limitDate = _limitDate.ToString("dd/MM/yyyy")
            revisionName = String.Empty
            limitKmtrs = String.Empty
            timeWorked = String.Empty

            Return pDoReplacements(message, driverCard, driverName, vehicle, revisionName, limitKmtrs, limitDate, timeWorked)
        End Function

        ''' <summary>
        ''' Text for a driver-card download warning; the vehicle, revision, kilometre and time
        ''' values are left empty.
        ''' </summary>
        Public Shared Function FromDescargaConductor(ByVal _driver As Reports.Xofer, ByVal _limitDate As Date) As String
            Dim driverCard, driverName, vehicle, revisionName, limitKmtrs, limitDate, timeWorked As String
            Dim message As String
            Dim signature As String

            message = Engine.Current.TemplateCardDownloadWarning

            signature = Engine.Current.TemplateMessageSignature
            If Not String.IsNullOrEmpty(signature) Then message &= vbNewLine & signature

            driverCard = _driver.CardNumber14
            driverName = (_driver.LargeName & StrDup(12, Chr(32))).Substring(0, 12)
            vehicle = String.Empty
            limitDate = _limitDate.ToString("dd/MM/yyyy")
            revisionName = String.Empty
            limitKmtrs = String.Empty
            timeWorked = String.Empty

            Return pDoReplacements(message, driverCard, driverName, vehicle, revisionName, limitKmtrs, limitDate, timeWorked)
        End Function

        ''' <summary>
        ''' Text for a vehicle tachograph download warning, carrying the plate and the date by which
        ''' the download is due.
        ''' </summary>
        Public Shared Function FromDescargaVehicle(ByVal _vehicle As Vehiculo, ByVal _limitDate As Date) As String
            Dim driverCard, driverName, vehicle, revisionName, limitKmtrs, limitDate, timeWorked As String
            Dim message As String
            Dim signature As String

            message = Engine.Current.TemplateTachoDownloadWarning

            signature = Engine.Current.TemplateMessageSignature
            If Not String.IsNullOrEmpty(signature) Then message &= vbNewLine & signature

            driverCard = String.Empty
            driverName = String.Empty
            vehicle = _vehicle.Matricula
            limitDate = _limitDate.ToString("dd/MM/yyyy")
            revisionName = String.Empty
            limitKmtrs = String.Empty
            timeWorked = String.Empty

            Return pDoReplacements(message, driverCard, driverName, vehicle, revisionName, limitKmtrs, limitDate, timeWorked)
        End Function

        ''' <summary>
        ''' Text for a kilometre revision; the kilometre limit is written as a plain integer and no
        ''' limit date is filled.
        ''' </summary>
        Public Shared Function FromKmtrsRevision(ByVal _limitKmtrs As Integer, ByVal _vehicle As Vehiculo, ByVal _revision As TipoRevision) As String
            Dim driverCard, driverName, vehicle, revisionName, limitKmtrs, limitDate, timeWorked As String
            Dim message As String
            Dim signature As String

            message = Engine.Current.TemplateKmRevision

            signature = Engine.Current.TemplateMessageSignature
            If Not String.IsNullOrEmpty(signature) Then message &= vbNewLine & signature

            driverCard = String.Empty
            driverName = String.Empty
            vehicle = _vehicle.Matricula
            revisionName = _revision.Nombre
            limitKmtrs = _limitKmtrs.ToString()
            limitDate = String.Empty
            timeWorked = String.Empty

            Return pDoReplacements(message, driverCard, driverName, vehicle, revisionName, limitKmtrs, limitDate, timeWorked)
        End Function

        ''' <summary>
        ''' Text for a date-based revision, carrying the plate, the revision name and the due date
        ''' formatted as dd/MM/yyyy.
        ''' </summary>
        Public Shared Function FromDateRevision(ByVal _vehicle As Vehiculo, ByVal _limitDate As Date, ByVal _revision As TipoRevision) As String
            Dim driverCard, driverName, vehicle, revisionName, limitKmtrs, limitDate, timeWorked As String
            Dim message As String
            Dim signature As String

            message = Engine.Current.TemplatePeriodicRevision

            signature = Engine.Current.TemplateMessageSignature
            If Not String.IsNullOrEmpty(signature) Then message &= vbNewLine & signature

            driverCard = String.Empty
            driverName = String.Empty
            vehicle = _vehicle.Matricula
            revisionName = _revision.Nombre
            limitKmtrs = String.Empty
            limitDate = _limitDate.ToString("dd/MM/yyyy")
            timeWorked = String.Empty

            Return pDoReplacements(message, driverCard, driverName, vehicle, revisionName, limitKmtrs, limitDate, timeWorked)
        End Function

        ''' <summary>
        ''' Text for a worked-time revision; with no separate token for the hour limit, the limit
        ''' hours go into the %limittime% token and the worked hours into %time%.
        ''' </summary>
        Public Shared Function FromWorkedTime(ByVal _vehicle As Vehiculo, ByVal _timeH As Integer, ByVal _limitTimeH As Integer, ByVal _revision As TipoRevision) As String
            Dim driverCard, driverName, vehicle, revisionName, limitKmtrs, limitDate, timeWorked As String
            Dim message As String
            Dim signature As String

            message = Engine.Current.TemplateWorkedTimeRevision

            signature = Engine.Current.TemplateMessageSignature
            If Not String.IsNullOrEmpty(signature) Then message &= vbNewLine & signature

            driverCard = String.Empty
            driverName = String.Empty
            vehicle = _vehicle.Matricula
            revisionName = _revision.Nombre
            limitKmtrs = String.Empty
            ' CStr gives the plain integer text, e.g. 500 becomes "500", with no unit added.
            limitDate = CStr(_limitTimeH)
            timeWorked = CStr(_timeH)

            Return pDoReplacements(message, driverCard, driverName, vehicle, revisionName, limitKmtrs, limitDate, timeWorked)
        End Function

        ''' <summary>
        ''' Applies all seven replacements to the template in a fixed order and returns the result;
        ''' because the values are inserted one after another, a value that itself holds a later
        ''' token would be replaced again.
        ''' </summary>
        Private Shared Function pDoReplacements(ByVal _template As String, ByVal _driverCard As String, _
            ByVal _driverName As String, ByVal _vehicle As String, ByVal _revision As String, _
            ByVal _limitKmtrs As String, ByVal _limitDate As String, ByVal _time As String) As String

            Dim message As String

            message = _template
            ' Spaces are removed from the card number and the plate but not from the driver name,
            ' so the 12-character padding of the name survives.
            message = message.Replace(Fields.driverCard, _driverCard.Replace(" ", ""))
            message = message.Replace(Fields.driverName, _driverName)
            message = message.Replace(Fields.vehicle, _vehicle.Replace(" ", ""))
            message = message.Replace(Fields.revision, _revision)
            message = message.Replace(Fields.limitKmtrs, _limitKmtrs)
            message = message.Replace(Fields.limitDate, _limitDate)
            message = message.Replace(Fields.time, _time)

            Return message
        End Function

#End Region

    End Class

#End Region

End Class
End Namespace
