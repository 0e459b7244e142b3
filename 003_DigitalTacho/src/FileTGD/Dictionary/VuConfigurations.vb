' Keeps the 3072-byte VU configuration block unparsed after checking its length. DoRead stores the
' caller's array itself, so Bytes returns that same array, and changes made through either
' reference are shared.
Namespace FileTGD.Dictionary
    Public Class VuConfigurations
        Friend Const LenRecord As Integer = 3072

        Friend Sub New()
        End Sub

        Friend Shared Function DoRead(ByVal vDatos() As Byte) As VuConfigurations

            If vDatos.Length <> LenRecord Then Throw New Exception("'" & "VuConfigurations" & "' " & My.Resources.Errors.TamañoIncorrecto)
            Dim nNew As New VuConfigurations

            nNew.m_Bytes = vDatos


            Return nNew

        End Function

#Region "Properties"
        Public ReadOnly Property Bytes() As Byte()
            Get
                Return Me.m_Bytes
            End Get
        End Property

#End Region

#Region "Paramètres"
        Private m_Bytes() As Byte = Nothing
#End Region

    End Class
End Namespace
