Namespace BSCdb

    ''' <summary>A plain panel that holds other controls (the rotate buttons of frmImportarDiscos).</summary>
    Public Class XtraPanel
        Inherits Panel
    End Class

End Namespace
