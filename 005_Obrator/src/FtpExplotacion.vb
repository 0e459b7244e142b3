' Assigns a fleet to the driver-card or vehicle record read from a tachograph file, using the name
' of the folder holding that file. The constructor loads the file and keeps its card number or
' vehicle registration; AsignarFlota then finds the matching record, and pgetIdFlota resolves a
' fleet id only when that record has no fleet yet. The fleet is looked up by folder name and
' created if absent, then saved inside a transaction. Option Compare Text makes the "=" string
' comparisons here case-insensitive.
Option Compare Text

Public Class FtpExplotacion

    Private m_fullCardNumber As DigitalTacho.FileTGD.Dictionary.FullCardNumber
    Private m_filename As String = String.Empty
    Private m_vehicle As DigitalTacho.FileTGD.Dictionary.VehicleRegistrationIdentification = Nothing

    ''' <summary>
    ''' All errors are swallowed, so on an unreadable file every field keeps its default and
    ''' m_filename stays empty.
    ''' </summary>
    Public Sub New(ByVal _fileName As String)
        Try
            Dim iFileInfo As DigitalTacho.FileTGD.IFileInfo = DigitalTacho.FileTGD.Factory.CreateNewInstance(_fileName)
            If iFileInfo Is Nothing Then Return
            Try
                m_fullCardNumber = iFileInfo.ContentDC.Identification.FullCardNumber
            Catch ex As Exception
            End Try
            Try
                m_vehicle = iFileInfo.ContentVU.vuResumHeader.VehicleRegistration
            Catch ex As Exception
            End Try
            ' Set only after the factory returned a file object.
            m_filename = _fileName
        Catch ex As Exception
        End Try
    End Sub

    Public Sub AsignarFlota()

        Try
            'Cal que no tingui flota ja assignada
            Dim IdFlota As Integer
            Dim xof As DigitalData.Dictionary.DataXOF = Nothing
            Dim veh As DigitalData.Dictionary.DataVEH = Nothing
            ' The card lookup runs first; the vehicle lookup runs only if this block throws, not
            ' when it merely finds nothing.
            Try
                xof = DigitalData.Dictionary.DataXOF.FindByCardNumber(m_fullCardNumber)
                IdFlota = pgetIdFlota(xof)
            Catch ex As Exception
                Try
                    veh = DigitalData.Dictionary.DataVEH.FindByVehicle(m_vehicle)
                    IdFlota = pgetIdFlota(veh)
                Catch
                End Try
            End Try
            ' -1 means the record is missing, already has a fleet, or no fleet name could be
            ' derived.
            If IdFlota <= -1 Then Return
            ' The card record takes precedence because xof is non-Nothing whenever the card lookup
            ' succeeded.
            If Not xof Is Nothing Then
                pAsignarFlota(xof, IdFlota)
            ElseIf Not veh Is Nothing Then
                pAsignarFlota(veh, IdFlota)
            End If
        Catch ex As Exception
        End Try

    End Sub
    Private Sub pAsignarFlota(ByVal _xof As DigitalData.Dictionary.DataXOF, ByVal _IdFlota As Integer)
        ' Validation and save share one transaction; any exception rolls it back through
        ' TransEnd(False).
        Try
            App.GetInstance().User.WorksDB.TransBegin()
            _xof.IdFlota = _IdFlota
            DigitalData.Dictionary.DataXOF.CheckDades(App.GetInstance.User, _xof)
            DigitalData.Dictionary.DataXOF.DoSave(App.GetInstance.User, _xof, False)
            App.GetInstance().User.WorksDB.TransEnd(True)
        Catch ex As Exception
            App.GetInstance().User.WorksDB.TransEnd(False)
        End Try
    End Sub
    Private Sub pAsignarFlota(ByVal _veh As DigitalData.Dictionary.DataVEH, ByVal _IdFlota As Integer)
        ' Unlike the card variant, no CheckDades validation runs before saving.
        Try
            App.GetInstance().User.WorksDB.TransBegin()
            _veh.IdFlota = _IdFlota
            DigitalData.Dictionary.DataVEH.DoSave(App.GetInstance.User, _veh, False)
            App.GetInstance().User.WorksDB.TransEnd(True)
        Catch ex As Exception
            App.GetInstance().User.WorksDB.TransEnd(False)
        End Try
    End Sub

    Private Function pgetIdFlota(ByVal _xof As DigitalData.Dictionary.DataXOF) As Integer
        Try
            ' Any fleet other than NINGUNA blocks reassignment, so an existing fleet is never
            ' overwritten.
            If _xof Is Nothing OrElse _xof.Flota.Id <> DigitalData.Dominio.Flota.NINGUNA.Id Then Return -1
            Return pgetIdFlotaX()
        Catch ex As Exception
        End Try
        Return -1
    End Function
    Private Function pgetIdFlota(ByVal _veh As DigitalData.Dictionary.DataVEH) As Integer
        Try
            If _veh Is Nothing OrElse _veh.IdFlota <> DigitalData.Dominio.Flota.NINGUNA.Id Then Return -1
            Return pgetIdFlotaX()
        Catch ex As Exception
        End Try
        Return -1
    End Function

    Private Function pgetIdFlotaX() As Integer
        Dim dir As System.IO.DirectoryInfo = System.IO.Directory.GetParent(m_filename)
        ' For ...\ftpexplotacion\norte\f.ddd, dir is "norte" and its parent matches, so the fleet
        ' name becomes "NORTE".
        If Not dir Is Nothing AndAlso Not dir.Parent Is Nothing AndAlso dir.Parent.Name.ToLower() = "ftpexplotacion" Then
            Dim idFlota As Integer
            Dim nomFlota As String = dir.Name.ToUpper()
            idFlota = DigitalData.Dictionary.DataFlota.GetIdByName(App.GetInstance().User, App.GetInstance().User.IdOrg, nomFlota)
            ' A -1 result means no fleet has that name, so one is created and the cache refreshed
            ' so later lookups find it.
            If idFlota = -1 Then
                Dim iFlota As DigitalData.Dominio.Flota = DigitalData.Dominio.Flota.CreateNew(nomFlota.Trim, True, DigitalData.Dominio.Contacto.NINGUNO)
                If Not iFlota Is Nothing Then
                    DigitalData.Dominio.Flota.Cache.Refresh()
                    Return iFlota.Id
                End If
            Else
                Return idFlota
            End If
        End If
        Return -1
    End Function

End Class
