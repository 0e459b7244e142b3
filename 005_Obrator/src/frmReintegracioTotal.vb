' Declares an assembly-internal class that adds no members or behavior.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid

Friend Class frmReintegracioTotal

End Class
