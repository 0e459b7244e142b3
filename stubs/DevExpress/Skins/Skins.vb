' Replaces DevExpress (DevExpress.Skins) for this program: plain Windows Forms draw every form,
' so enabling form skins has nothing to do.
Namespace DevExpress.Skins

    Public NotInheritable Class SkinManager
        Private Sub New()
        End Sub

        Public Shared Sub EnableFormSkinsIfNotVista()
        End Sub
    End Class

End Namespace
