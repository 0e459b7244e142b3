' Wraps one Vehiculo, held in DataObject, around a VehiculoRepository built from the caller's
' UserInfo. Save, Delete, AllowDelete and Validate_Modelo all act on DataObject, so it must be set
' before they are called.
Imports DigitalData.Dominio
Imports DigitalData.Repository

Namespace Controller
	Public Class ctlVehiculo

#Region "Atributos"
		Private m_user As UserInfo
        Protected m_repository As VehiculoRepository
		Private m_vehiculo As Vehiculo
#End Region

#Region "Constructores"
		''' <summary>
		''' Leaves the user and repository unset, so only the UserInfo constructor supports the
		''' repository-backed methods.
		''' </summary>
		Public Sub New()

		End Sub

		Public Sub New(ByVal user As UserInfo)
			Me.m_user = user
            Me.m_repository = New VehiculoRepository(Me.m_user)
		End Sub
#End Region

#Region "Propiedades"
		Public Property DataObject() As Vehiculo
			Get
				Return m_vehiculo
			End Get
			Set(ByVal Value As Vehiculo)
				m_vehiculo = Value
			End Set
		End Property
#End Region

#Region "Metodos de Recuperación"
        Public Function RetrieveVehiculoById(ByVal idVehiculo As Integer) As Vehiculo
            Return m_repository.RetrieveById(idVehiculo, True)
        End Function
#End Region

#Region "Metodos de guardar borrar"
        Protected Friend Sub Save()
            Me.m_repository.Save(Me.DataObject)
            ' Refresh runs only after Save returns, so an exception from Save skips it.
            Me.m_repository.Refresh(Me.DataObject)
        End Sub

		Public sub Delete()
            Me.m_repository.Delete(Me.DataObject)
		End sub

		Public Function AllowDelete() As Boolean
            Return Me.m_repository.AllowDelete(Me.DataObject)
		End Function
#End Region

#Region "Obtener Clases relacionadas"

		Public Function GetTipoRevisionsFromModelVehicle(ByVal _item As ModeloVehiculo) As List(Of TipoRevision)
			' A new model repository is built on every call, sharing this controller's user.
			Dim _repVehicle = New ModeloVehiculoRepository(Me.m_user)

			Return _repVehicle.RetrieveTiposRevision(_item)
		End Function

#End Region

#Region "Validaciones"
        Public Sub Validate_Modelo()
            ' DataObject and its ModeloVehiculo must be set; an Id of 0 or any negative counts as
            ' no model chosen.
            If Me.DataObject.ModeloVehiculo.Id < 1 Then
                ' El modelo es obligatorio
                Throw New ApplicationException(My.Resources.Errors.CampoEnBlanco)
            End If
        End Sub
#End Region

	End Class
End Namespace
