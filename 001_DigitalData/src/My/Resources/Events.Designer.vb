Option Strict On
Option Explicit On

Namespace My.Resources

    '''<summary>
    '''  Texts of the vehicle-unit event and fault types without a text in Reports.
    '''</summary>
    Friend Class Events

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("DigitalData.Events", GetType(Events).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend Shared ReadOnly Property Event_10() As String
            Get
                Return ResourceManager.GetString("Event_10", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Event_11() As String
            Get
                Return ResourceManager.GetString("Event_11", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Event_12() As String
            Get
                Return ResourceManager.GetString("Event_12", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Event_13() As String
            Get
                Return ResourceManager.GetString("Event_13", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Event_14() As String
            Get
                Return ResourceManager.GetString("Event_14", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Event_25() As String
            Get
                Return ResourceManager.GetString("Event_25", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Event_26() As String
            Get
                Return ResourceManager.GetString("Event_26", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Event_27() As String
            Get
                Return ResourceManager.GetString("Event_27", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Event_54() As String
            Get
                Return ResourceManager.GetString("Event_54", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Event_55() As String
            Get
                Return ResourceManager.GetString("Event_55", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Event_56() As String
            Get
                Return ResourceManager.GetString("Event_56", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Event_57() As String
            Get
                Return ResourceManager.GetString("Event_57", resourceCulture)
            End Get
        End Property

    End Class
End Namespace
