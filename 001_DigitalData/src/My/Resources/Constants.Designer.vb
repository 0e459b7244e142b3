Option Strict On
Option Explicit On

Namespace My.Resources

    '''<summary>
    '''  The date constants of DigitalData.Constants, as text that DateTime.Parse reads in any culture.
    '''</summary>
    Friend Class Constants

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("DigitalData.Constants", GetType(Constants).Assembly)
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

        Friend Shared ReadOnly Property CstDateInfinite() As String
            Get
                Return ResourceManager.GetString("CstDateInfinite", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CstDateNull() As String
            Get
                Return ResourceManager.GetString("CstDateNull", resourceCulture)
            End Get
        End Property

    End Class
End Namespace
