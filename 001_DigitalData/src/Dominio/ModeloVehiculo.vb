' Represents a vehicle brand and model, built from explicit values, from a data row, or as the
' shared Ninguno placeholder whose Id of -1 stands for "not found". The nested Collection keys
' models by Id and answers a failed lookup with Ninguno instead of Nothing, so callers test
' IsNinguno rather than checking for null. The nested Cache keeps one shared Collection that is
' loaded through Repository.ModeloVehiculoRepository the first time All is read, and again on
' Refresh or when All is called with refresh set.
Imports System.Collections.Generic
Imports DigitalData.Dominio
Imports DigitalData.Dictionary
Imports Ixtavex.Common

Namespace Dominio
	Public Class ModeloVehiculo
        Implements IEquatable(Of ModeloVehiculo)
		
        ''' <summary>
        ''' Same value as the Id of unsaved and placeholder instances, so an instance built with
        ''' this Id reports IsNinguno as True.
        ''' </summary>
        Public Const NUEVO_REGISTRO As Integer = -1

        Private m_Id As Integer = -1
		Private m_marca As String = String.Empty
		Private m_modelo As String = String.Empty
        Private m_vehiculos As New List(Of Vehiculo)
		Private m_tiposRevision As New List(Of TipoRevision)
		Private m_tiposRevisionSelected As New List(Of TipoRevision)
		Private m_isSelected As Boolean
		
        ''' <summary>
        ''' Placeholder that Collection.FindById returns on a miss; the parameterless constructor
        ''' gives it Id -1, and IsNinguno compares against that Id.
        ''' </summary>
        Public Shared Ninguno As New ModeloVehiculo
        Public Sub New()
			m_Id = -1
			m_marca = My.Resources.Dominio.SinMarca
			m_modelo = My.Resources.Dominio.SinModelo
			m_isSelected = False
		End Sub
		
		Public Sub New(ByVal p_id As Integer, ByVal p_marca As String, ByVal p_modelo As String)
			m_Id = p_id
			m_marca = p_marca
			m_modelo = p_modelo
			m_isSelected = False
		End Sub
		
		''' <summary>
		''' Friend, and called by Collection.Add(DataRow); the column names used are Id, Brand and
		''' Model.
		''' </summary>
		Friend Sub New(ByVal oDataRow As System.Data.DataRow)
            m_Id = fd.GetInt32(oDataRow, "Id")
            m_marca = fd.GetString(oDataRow, "Brand")
            m_modelo = fd.GetString(oDataRow, "Model")
            m_isSelected = False
		End Sub
		
		#Region "[ Properties ]"
        Public Property Id() As Integer
            Get
                Return m_Id
            End Get
            Set(ByVal value As Integer)
                m_Id = value
            End Set
        End Property

        Public Property Marca() As String
            Get
                Return m_marca
            End Get

            Set(ByVal value As String)
                m_marca = value
            End Set
        End Property

        Public Property Modelo() As String
            Get
                Return m_modelo
            End Get

            Set(ByVal value As String)
                m_modelo = value
            End Set
        End Property

		Public Property IsSelected() As Boolean
			Get
				Return m_isSelected
			End Get
			Set(ByVal value As Boolean)
				m_isSelected = value
			End Set
		End Property

        Public Property Vehiculos() As List(Of Vehiculo)
            Get
                Return m_vehiculos
            End Get
            Set(ByVal value As List(Of Vehiculo))
                m_vehiculos = value
            End Set
        End Property

		Public Property TiposRevision() As List(Of TipoRevision)
			Get
				Return m_tiposRevision
			End Get
			Set(ByVal value As List(Of TipoRevision))
				m_tiposRevision = value
			End Set
		End Property
		Public Property TiposRevisionSelected() As List(Of TipoRevision)
			Get
				Return m_tiposRevisionSelected
			End Get
			Set(ByVal value As List(Of TipoRevision))
				m_tiposRevisionSelected = value
			End Set
		End Property

		''' <summary>
		''' True for any instance whose Id is -1, not only for the Ninguno object itself, because
		''' only the Ids are compared.
		''' </summary>
		Public ReadOnly Property IsNinguno() As Boolean
			Get
				Return (Me.Id = ModeloVehiculo.Ninguno.Id)
			End Get
		End Property
		
        #End Region

        ''' <summary>
        ''' With Marca "X" and Modelo "Y" this returns "X Y"; the single space is added even when
        ''' one part is empty.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return Marca & " " & Modelo
        End Function

        ''' <summary>
        ''' Equality is by Id alone, so two instances with the same Id but different Marca or Modelo
        ''' are equal; List(Of ModeloVehiculo).Contains and IndexOf use this comparison through
        ''' IEquatable.
        ''' </summary>
        Public Overloads Function Equals(ByVal other As ModeloVehiculo) As Boolean Implements System.IEquatable(Of ModeloVehiculo).Equals
            Return Me.Id = other.id
        End Function
		

        Public Class Collection : Implements IDisposable
            Private disposedValue As Boolean = False        ' To detect redundant calls
            Private m_items As New List(Of ModeloVehiculo)

            Public Sub New()

            End Sub
			
            ''' <summary>
            ''' Returns a new array each call, so changing the array leaves the collection
            ''' unchanged.
            ''' </summary>
            Public Function Items() As ModeloVehiculo()
                Return m_items.ToArray
            End Function

            ''' <summary>
            ''' Rows with an Id of 0 or less are dropped, and a row whose Id is already present is
            ''' ignored so the first one stays; for example, rows with Ids 3, 3 and 0 leave one
            ''' item, Id 3.
            ''' </summary>
            Public Sub Add(ByVal _item As System.Data.DataRow)
                Dim oVehicleModel As New ModeloVehiculo(_item)
                If (oVehicleModel.Id > 0) AndAlso FindById(oVehicleModel.Id).IsNinguno Then
                    m_items.Add(oVehicleModel)
                End If
            End Sub
			
            ''' <summary>
            ''' Unlike the DataRow overload, there is no Id &gt; 0 test here. An item with Id -1
            ''' always passes, because the match FindById returns also reports IsNinguno, so several
            ''' such items can be added.
            ''' </summary>
            Public Sub Add(ByVal _item As ModeloVehiculo)
                If _item Is Nothing Then Exit Sub
                If FindById(_item.Id).IsNinguno Then m_items.Add(_item)
            End Sub

            ''' <summary>
            ''' Each element goes through the single-item Add, so elements that are Nothing and
            ''' repeated Ids are skipped.
            ''' </summary>
            Public Sub Add(ByVal _items As ModeloVehiculo())
                If _items Is Nothing Then Exit Sub
                For Each item As ModeloVehiculo In _items
                    Me.Add(item)
                Next
            End Sub

            ''' <summary>
            ''' Linear scan that returns the first match; a miss returns Ninguno, never Nothing.
            ''' </summary>
            Public Function FindById(ByVal _value As Integer) As ModeloVehiculo
                For Each item As ModeloVehiculo In m_items
                    If item.Id = _value Then
                        Return item
                    End If
                Next

                Return ModeloVehiculo.Ninguno
            End Function
			
            Protected Overridable Sub Dispose(ByVal disposing As Boolean)
                If Not Me.disposedValue Then
                    If Not m_items Is Nothing Then
                        m_items.Clear()
                        m_items = Nothing
                    End If
                End If
                Me.disposedValue = True
            End Sub

            ' This code added by Visual Basic to correctly implement the disposable pattern.
            Public Sub Dispose() Implements IDisposable.Dispose
                ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
                Dispose(True)
                GC.SuppressFinalize(Me)
            End Sub
        End Class

        Public Class Cache : Implements IDisposable
            ''' <summary>
            ''' Shared by all Cache instances and the Shared members; Nothing means not loaded yet.
            ''' </summary>
            Private Shared m_collection As Collection
            Private disposedValue As Boolean = False        ' To detect redundant calls

            ''' <summary>
            ''' Loads on first read or when _refresh is True; otherwise it returns the same
            ''' collection object each time.
            ''' </summary>
            Public Shared ReadOnly Property All(Optional ByVal _refresh As Boolean = False) As Collection
                Get
                    If (m_collection Is Nothing) OrElse _refresh Then
                        Refresh()
                    End If
                    Return m_collection
                End Get
            End Property

            ''' <summary>
            ''' Disposes the cached collection itself, so a collection a caller obtained earlier
            ''' from All is disposed too, since it is the same object.
            ''' </summary>
            Public Shared Sub Clear()
                If m_collection IsNot Nothing Then
                    m_collection.Dispose()
                    m_collection = Nothing
                End If
            End Sub

            ''' <summary>
            ''' Clear runs first, so if RetrieveAll throws, the cache stays Nothing and the next
            ''' read of All tries again; the repository is built with Engine.Current.User.
            ''' </summary>
            Public Shared Sub Refresh()
                Clear()
                Dim repo As New Repository.ModeloVehiculoRepository(Engine.Current.User)
                m_collection = repo.RetrieveAll
            End Sub

            ''' <summary>
            ''' Disposing any Cache instance clears the shared collection for every caller.
            ''' </summary>
            Protected Overridable Sub Dispose(ByVal disposing As Boolean)
                If Not Me.disposedValue Then
                    Clear()
                End If
                Me.disposedValue = True
            End Sub

#Region " IDisposable Support "
            ' This code added by Visual Basic to correctly implement the disposable pattern.
            Public Sub Dispose() Implements IDisposable.Dispose
                ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
                Dispose(True)
                GC.SuppressFinalize(Me)
            End Sub
#End Region
        End Class
	End Class
End Namespace
