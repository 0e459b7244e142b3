' Handles vehicle revisions for one user through a RevisionRepository. It lists upcoming and
' historical revisions and checks a new revision's date and km against the selected revisions held
' in dataObject. It then saves one record per selected item and refreshes vehicle km from the last
' processed file inside a transaction. Before ValidateFecha, ValidateKm or Save, dataObject must
' be set with a non-empty Revisiones list, and Update needs revision set.
Imports DigitalData
Public Class ctlRevisiones

    Private m_user As UserInfo
    Private m_revRep As Repository.RevisionRepository
    Public revision As Dominio.Revision
    Public dataObject As InnerDataObject

    Public Sub New(ByVal user As UserInfo)
        m_user = user
        m_revRep = New Repository.RevisionRepository(m_user)
    End Sub

    Public Function GetProximasRevisiones(ByVal tipoRevCol As List(Of Dominio.TipoRevision), _
                                          ByVal modeloCol As List(Of Dominio.ModeloVehiculo), _
                                          ByVal _flota As Dominio.Flota, _
                                          ByVal verSoloProximasRevisiones As Boolean) As List(Of Dominio.Revision)
        Dim revCol As New List(Of Dominio.Revision)
        ' Any repository exception is caught and dropped, so a failed lookup returns an empty
        ' list, the same as no matches.
        Try
            revCol.AddRange(m_revRep.RetrieveByTipoyModelo(tipoRevCol, modeloCol, _flota, verSoloProximasRevisiones))

        Catch ex As Exception

        End Try
        Return revCol
    End Function

    Public Function GetHistoricoRevisiones(ByVal fechaInicial As Date, ByVal fechaFinal As Date, ByVal idVehiculo As Integer) As List(Of Dominio.Revision)
        ' Each history query builds its own repository instead of reusing m_revRep.
        Dim revRep As New Repository.RevisionRepository(m_user)
        Return revRep.RetrieveByDateAndVehicle(fechaInicial, fechaFinal, idVehiculo)
    End Function

    Public Sub ValidateFecha()
        ' The new date may equal, but not precede, the latest FechaUltimaRevision among the
        ' selected revisions.
        If dataObject.FechaRevision < getMinimDate() Then Throw New ApplicationException(String.Format(My.Resources.resRevisiones.ErrorDate, getMinimDate().ToShortDateString))
    End Sub

    Public Sub ValidateKm()
        ' The bound is the highest KmsUltimaRevision: with 12000 and 15000 selected, 14999 throws
        ' and 15000 passes; "N00" shows it with group separators and no decimals.
        If dataObject.Km < getMinimKm() Then Throw New ApplicationException(String.Format(My.Resources.resRevisiones.ErrorKm, getMinimKm().ToString("N00")))
    End Sub

    Public Sub Save(ByVal selectedItems As ArrayList)
        Dim rev As Dominio.Revision
        Dim indx As Integer

        ' Every selected item gets the same date, km and notes; the loop stops at the first failed
        ' insert, leaving earlier inserts in place.
        For indx = 0 To selectedItems.Count - 1
            ' Items come from an untyped ArrayList, so an element that is not a Revision fails the
            ' conversion here.
            rev = selectedItems.Item(indx)
            If Not m_revRep.AddNewRevision(rev, dataObject.FechaRevision, dataObject.Km, dataObject.Observaciones) Then
                Throw New ApplicationException(My.Resources.resRevisiones.ErrorInsertRevision)
            End If
        Next

    End Sub

    Public Function Update() As Boolean
        Return m_revRep.UpdateRevision(revision)
    End Function

    ''' <summary>
    ''' Returns the largest KmsUltimaRevision, used as the lower limit for the entered km; an empty
    ''' Revisiones list throws at Item(0).
    ''' </summary>
    Private Function getMinimKm() As Integer

        Dim kmMin As Integer = dataObject.Revisiones.Item(0).KmsUltimaRevision

        For index = 1 To dataObject.Revisiones.Count - 1
            If dataObject.Revisiones.Item(index).KmsUltimaRevision > kmMin Then
                kmMin = dataObject.Revisiones.Item(index).KmsUltimaRevision
            End If
        Next

        Return kmMin

    End Function

    ''' <summary>
    ''' Same scan as getMinimKm but over FechaUltimaRevision, giving the latest date as the lower
    ''' limit.
    ''' </summary>
    Private Function getMinimDate() As Date

        Dim dataMin As Date = dataObject.Revisiones.Item(0).FechaUltimaRevision

        For index = 1 To dataObject.Revisiones.Count - 1
            If dataObject.Revisiones.Item(index).FechaUltimaRevision > dataMin Then
                dataMin = dataObject.Revisiones.Item(index).FechaUltimaRevision
            End If
        Next

        Return dataMin

    End Function

    Public Sub UpdateLastKm()
        Dim fichRep As New Repository.FicheroRepository(m_user)

        Dim lastFich As Integer = fichRep.GetLastFileProcessed()
        Dim discoRep As New Repository.DiscoRepository(m_user)
        ' Vehicle ids and km read for the last processed file feed both the vehicle update and the
        ' first-revision inserts.
        Dim col As Hashtable = discoRep.RetrieveIdVehiculosAndKms(lastFich)
        Dim TacoRep As New Repository.VehiculoRepository(m_user)
        ' Any exception after this point rolls back and is not rethrown, so callers get no sign of
        ' failure.
        TacoRep.TransactionBegin()

        Try
            TacoRep.UpdateVehiculoKm(col)
            Dim lisVeh As List(Of String) = m_revRep.GetRevisionesVehiculos(col)
            m_revRep.InsertPrimeraRevision(col, lisVeh)

            ' The processed-file marker moves to the newest file id, so the next run starts from
            ' there.
            lastFich = fichRep.GetLastFileId()
            fichRep.UpdateLastFileProcessed(lastFich)

            TacoRep.TransactionCommit()
            ' The repository read the vehicles' km when built; a fresh one lists by the new km.
            m_revRep = New Repository.RevisionRepository(m_user)
        Catch ex As Exception
            TacoRep.TransactionRollback()
        End Try
    End Sub

    ''' <summary>
    ''' Holds the values entered for a new revision together with the selected revisions whose last
    ''' date and km bound them.
    ''' </summary>
    Public Class InnerDataObject

        Private m_revisiones As New List(Of Dominio.Revision)
        Public Property Revisiones() As List(Of Dominio.Revision)
            Get
                Return m_revisiones
            End Get
            Set(ByVal value As List(Of Dominio.Revision))
                m_revisiones = value
            End Set
        End Property
        Private m_fechaRevision As Date
        Public Property FechaRevision() As Date
            Get
                Return m_fechaRevision
            End Get
            Set(ByVal value As Date)
                m_fechaRevision = value
            End Set
        End Property
        Private m_km As Integer
        Public Property Km() As Integer
            Get
                Return m_km
            End Get
            Set(ByVal value As Integer)
                m_km = value
            End Set
        End Property
        Private m_observaciones As String
        Public Property Observaciones() As String
            Get
                Return m_observaciones
            End Get
            Set(ByVal value As String)
                m_observaciones = value
            End Set
        End Property

        Public Sub New(ByVal revisiones As List(Of Dominio.Revision), ByVal fechaRevision As Date, ByVal km As Integer, ByVal observaciones As String)
            m_revisiones = revisiones
            m_fechaRevision = fechaRevision
            m_km = km
            m_observaciones = observaciones
        End Sub
    End Class

End Class
