' Designer part of a DevExpress XtraForm that frees its component container on disposal and holds
' the form's state: the user, a Flota item, a modus value and pending Aviso entries.
Imports Ixtavex.Net.Web
Imports Ixtavex.IO
Imports Ixtavex.IO.FTP
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class mantFlotas
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is freed only on an explicit Dispose, and is skipped when it is Nothing.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is always disposed, even when there is no container.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

#Region "Miembros"
    Private m_user As DigitalData.UserInfo
    Private m_item As DigitalData.Dominio.Flota
    Private m_currentModus As modus
    Private m_enviosPendientes As DigitalData.Dominio.Aviso.Collection

#End Region

End Class
