''' <summary>
''' Declares a class, visible only inside its own assembly, with no members here.
''' </summary>
Friend Class frmReintegracioTotalError

End Class
