' Pairs an error message with a signature string, and both can be changed through their
' properties. The one-argument constructor sets the signature to an empty string. MAX_ERRORS is a
' public constant of 10.
Namespace FileTGD
    Public Class ErrorItem
        Public Const MAX_ERRORS As Integer = 10
        Public Sub New(message As String, signature As String)
            Me.m_message = message
            Me.m_signature = signature
        End Sub

        Public Sub New(message As String)
            Me.New(message, String.Empty)
        End Sub

        Private m_signature As String
        Private m_message As String

        Public Property Signature() As String
            Get
                Return m_signature
            End Get
            Set(ByVal Value As String)
                m_signature = Value
            End Set
        End Property

        Public Property Message() As String
            Get
                Return m_message
            End Get
            Set(ByVal Value As String)
                m_message = Value
            End Set
        End Property
    End Class
End Namespace
