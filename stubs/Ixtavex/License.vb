' STAND-IN: the licence check of the maker's library (Ixtavex.Security.License). The real key format
' and algorithm are the maker's and are not here, so this stand-in refuses every key: IsValidate is
' always False and every licence counts as expired. It keeps the program's licence check in force;
' nothing (key, setting, date, class) makes it pass. Compiled into the Ixtavex assembly.
Namespace Ixtavex.Security

    Public Class License

        Private ReadOnly m_LicenseNumber As String

        Public Sub New(ByVal _HardwareId As String, ByVal _LicenseNumber As String)
            m_LicenseNumber = If(_LicenseNumber, String.Empty)
        End Sub

        ''' <summary>Always False: no key is accepted.</summary>
        Public ReadOnly Property IsValidate As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>The key as it was given.</summary>
        Public ReadOnly Property LicenseNumber As String
            Get
                Return m_LicenseNumber
            End Get
        End Property

        ''' <summary>A refused key has no expiry date: Date.MinValue, so it is long past.</summary>
        Public ReadOnly Property ExpireDate As Date
            Get
                Return Date.MinValue
            End Get
        End Property

        ''' <summary>Always True: a refused key counts as expired on any day.</summary>
        Public Function IsExpiredToday(ByVal _Today As Date) As Boolean
            Return True
        End Function

        ''' <summary>Days left before expiry: always 0.</summary>
        Public Function GetNearExpire(ByVal _Today As Date) As Integer
            Return 0
        End Function

    End Class

End Namespace
