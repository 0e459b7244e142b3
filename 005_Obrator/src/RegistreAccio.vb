''' <summary>
''' Holds one row of the action log shown by StateGrid: an image index, an action text and a status
''' text. These are exposed as read-write properties whose names the grid columns bind to through
''' FieldName.
''' </summary>
Public Class RegistreAccio
    Private _indeximatge As String
    Private _accio As String
    Private _estat As String

    Public Property IndexImatge() As Integer
        Get
            Return _indeximatge
        End Get
        Set(ByVal Value As Integer)
            _indeximatge = Value
        End Set
    End Property

    Public Property Accio() As String
        Get
            Return _accio
        End Get
        Set(ByVal Value As String)
            _accio = Value
        End Set
    End Property

    Public Property Estat() As String
        Get
            Return _estat
        End Get
        Set(ByVal Value As String)
            _estat = Value
        End Set
    End Property

    ''' <summary>
    ''' Leaves the image index unset; only the three-argument form below fills all three fields.
    ''' </summary>
    Public Sub New(ByVal pAccio As String, _
                   ByVal pEstat As String)

        _accio = pAccio
        _estat = pEstat

    End Sub

    Public Sub New(ByVal pIndexImatge As Integer, _
                   ByVal pAccio As String, _
                   ByVal pEstat As String)

        _indeximatge = pIndexImatge
        _accio = pAccio
        _estat = pEstat

    End Sub

End Class
