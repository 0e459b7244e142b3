' Replaces DevExpress (DevExpress.LookAndFeel) for this program: the look-and-feel settings the
' designers write are kept, and plain Windows Forms draw the controls.
Imports System.ComponentModel

Namespace DevExpress.LookAndFeel

    Public Class UserLookAndFeel
        Public Property SkinName As String = "Default"
        Public Property UseDefaultLookAndFeel As Boolean = True
        Public Property UseWindowsXPTheme As Boolean
    End Class

    Public Class DefaultLookAndFeel
        Inherits Component

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public ReadOnly Property LookAndFeel As New UserLookAndFeel
    End Class

    Public NotInheritable Class LookAndFeelHelper
        Private Sub New()
        End Sub

        Public Shared Sub ForceDefaultLookAndFeelChanged()
        End Sub
    End Class

End Namespace
