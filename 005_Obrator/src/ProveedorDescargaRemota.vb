''' <summary>
''' Defines a fixed set of remote-download providers, each an id and a name. The private constructor
''' means instances come only from Proveedores, which builds four entries on its first call and
''' returns the same shared list afterwards.
''' </summary>
Public Class ProveedorDescargaRemota

    Private m_Identificador As Integer = 0
    Private m_Descripcion As String = String.Empty

    Public ReadOnly Property Identificador() As Integer
        Get
            Return Me.m_Identificador
        End Get
    End Property
    Public ReadOnly Property Descripcion() As String
        Get
            Return Me.m_Descripcion
        End Get
    End Property
    Private Sub New(ByVal _Identificador As Integer, ByVal _Descripcion As String)
        Me.m_Identificador = _Identificador
        Me.m_Descripcion = _Descripcion
    End Sub

    Private Shared m_Proveedores As List(Of ProveedorDescargaRemota) = Nothing

    ''' <summary>
    ''' Callers receive the shared list itself, so any item added or removed is seen by every later
    ''' caller.
    ''' </summary>
    Public Shared Function Proveedores() As List(Of ProveedorDescargaRemota)
        If m_Proveedores Is Nothing Then
            m_Proveedores = New List(Of ProveedorDescargaRemota)

            m_Proveedores.Add(New ProveedorDescargaRemota(1, "TDI"))
            m_Proveedores.Add(New ProveedorDescargaRemota(2, "WeMob"))
            m_Proveedores.Add(New ProveedorDescargaRemota(3, "Movertis"))
            m_Proveedores.Add(New ProveedorDescargaRemota(4, "Globspot"))
        End If

        Return m_Proveedores
    End Function
End Class
