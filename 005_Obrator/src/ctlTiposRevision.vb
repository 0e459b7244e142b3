' Keeps one TipoRevision for editing, together with a repository bound to the current user and a
' validator bound to that object. The constructor assigns User through the property, which creates
' the repository that every other method relies on. Assigning DataObject replaces the validator
' and clears the changed flag, so Validator returns Nothing until an object has been assigned.
' CreateNewDataObject builds an object that is not yet saved, with id -1, and attaches all vehicle
' models and vehicles to it.
Imports DigitalData
Imports DigitalData.Dominio
Imports DigitalData.Validators
Imports DigitalData.Repository

Public Class ctlTiposRevision

#Region "Variables miembro"
    Protected m_user As UserInfo
    Protected m_repository As TipoRevisionRepository
    Protected m_validator As TipoRevisionValidator
#End Region

#Region "Propiedades"
    Public Property User() As UserInfo
        Get
            Return m_user
        End Get
        Set(ByVal value As UserInfo)
            m_user = value
            ' Every change of user replaces the repository, so later retrieve, delete and save
            ' calls run under the new user.
            m_repository = New TipoRevisionRepository(m_user)
        End Set
    End Property

    Public ReadOnly Property Validator() As TipoRevisionValidator
        Get
            Return m_validator
        End Get
    End Property

    Private m_dataObject As TipoRevision
    Public Property DataObject() As TipoRevision
        Get
            Return m_dataObject
        End Get
        Set(ByVal value As TipoRevision)
            m_dataObject = value
            m_validator = New TipoRevisionValidator(m_dataObject)
            ' A newly assigned object counts as unchanged, so the flag reflects only edits made
            ' after assignment.
            m_hasDataObjectChanged = False
        End Set
    End Property

    Private m_hasDataObjectChanged As Boolean
    Public Property HasDataObjectChanged() As Boolean
        Get
            Return m_hasDataObjectChanged
        End Get
        Set(ByVal value As Boolean)
            m_hasDataObjectChanged = value
        End Set
    End Property
#End Region

#Region "Constructores"
    Public Sub New(ByVal user As UserInfo)
        ' This goes through the property rather than the field so that m_repository exists before
        ' any method runs.
        Me.User = user
    End Sub
#End Region

#Region "Metodos"
    Public Function RetrieveTipoById(ByVal idTipoRevision As Integer) As TipoRevision
        Return m_repository.RetrieveById(idTipoRevision, True)
    End Function

    Public Function CreateNewDataObject() As TipoRevision
        Dim t As New TipoRevision(-1, _
            String.Empty, String.Empty, True, True, 20000, 6, TipoRevision.TiempoProximaRevision.Ninguno, 1000, 30, False)
        ' Two separate repositories are created here under the same user, to fill the model list
        ' and the vehicle list.
        t.Modelos = New ModeloVehiculoRepository(m_user).RetrieveAll
        t.Vehiculos = New VehiculoRepository(m_user).RetrieveAll(True)
        Return t
    End Function

    Public Sub Delete()
        ' Deletes whatever object is currently assigned, so DataObject must be set first.
        m_repository.DeleteById(Me.DataObject)
    End Sub

    Protected Sub Save()
        m_repository.Save(Me.DataObject)
    End Sub

#End Region

End Class
