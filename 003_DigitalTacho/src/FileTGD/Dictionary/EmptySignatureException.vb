Namespace FileTGD.Dictionary
''' <summary>
''' Cuando la firma solo aparece a ceros
''' </summary>
Public Class EmptySignatureException
    Inherits Exception

    ''' <summary>
    ''' Signals a signature made only of zeros. It adds nothing beyond Exception.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub

End Class
End Namespace
