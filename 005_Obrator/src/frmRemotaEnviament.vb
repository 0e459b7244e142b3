' Lists the files waiting to be sent by FTP from the professional side to the remote server, and
' lets the user start that send. The Load handler styles the grid and then loads the list. The
' refresh routine fills the shared m_Fitxers field, and the send button reloads that field before
' deciding whether to send. Every send path requires the ActiveProfessionalToDescarregaRemota
' setting.
Imports DigitalData.Dictionary
Public Class frmRemotaEnviament
    ''' <summary>
    ''' Holds the last pending list loaded. It stays Nothing after a failed load, and the send
    ''' handler treats that the same as an empty list.
    ''' </summary>
    Private m_Fitxers As List(Of DataFile) = Nothing

#Region " Enviament "
    ''' <summary>
    ''' Reloads silently first, so the decision uses the current pending files rather than what the
    ''' grid last showed.
    ''' </summary>
    Private Sub btnEnviar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnviar.Click
        pRefreshGrid(False)

        If My.Settings.ActiveProfessionalToDescarregaRemota Then
            If m_Fitxers Is Nothing OrElse m_Fitxers.Count = 0 Then
                MsgBox(My.Resources.resRemotas.SinFicherosPendientesEnvioFTPRemoto, MsgBoxStyle.Information, "Obrator Professional")
            Else
                ' If a send is already running, this only informs the user and does not start a
                ' second one.
                Dim serverFTPenFuncionamiento As Boolean = FTPServer.ExecutingEnviantFTPProfessionalToServerRemotas()
                If serverFTPenFuncionamiento Then
                    MsgBox(My.Resources.resRemotas.EnvioFicherosServidorRemotoFTPEnFuncionamiento, MsgBoxStyle.Information, "Obrator Professional")
                Else
                    FTPServer.EnviarFitxersPendentsPerFTP()
                    MsgBox(My.Resources.resRemotas.EnvioFicherosServidorRemotoFTPEnProceso, MsgBoxStyle.Information, "Obrator Professional")
                End If
            End If
        End If
    End Sub
#End Region

#Region " Link "
    Private Sub LabelControl2_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles linkAvis.MouseClick
        ' After the dialog closes, the setting is checked again. If the user turned it on there,
        ' refresh is enabled and the warning and footer are hidden.
        If Util.IsPasswordParOK() Then
            Dim frmPG As New frmParametrosGenerales
            frmPG.LinkToDescarreguesRemotes()
            frmPG.ShowDialog()

            If My.Settings.ActiveProfessionalToDescarregaRemota Then
                btnActualitzar.Enabled = True
                layoutAvis.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                footLayoutActualitzar.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never

            End If
        End If
    End Sub
#End Region

#Region " Actualitzar "
    Private Sub btnActualitzar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActualitzar.Click
        ' Manual refresh shows load errors; the Load and send paths stay silent.
        pRefreshGrid(True)
    End Sub
#End Region

#Region " Form "
    Private Sub frmRemotaEnviament_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DefineScreen()
        pRefreshGrid(False)

    End Sub
    Private Sub DefineScreen()
        Estil.FormObsolete(Me, True)
        Estil.Look(mDefaultLookAndFeel)
        Estil.GridObsolete(grdEnviament, GridView1)
        grdEnviament.UseEmbeddedNavigator = False
        GridView1.OptionsView.ShowGroupPanel = False
        GridView1.OptionsBehavior.Editable = True
        ' Only the first column is read-only; the other columns stay editable.
        GridView1.Columns(0).OptionsColumn.AllowEdit = False
        GridView1.Appearance.FocusedCell.BackColor = Color.White
        GridView1.Appearance.FocusedRow.BackColor = Color.White
        ' With the setting off, the warning link stays visible.
        If My.Settings.ActiveProfessionalToDescarregaRemota Then
            layoutAvis.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            footLayoutActualitzar.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        End If
        Panell.BackColor = Color.FromArgb(251, 179, 198)
        linkAvis.Appearance.BackColor = Color.FromArgb(251, 179, 198)


    End Sub
#End Region

#Region " Cargar grid "
    Private Sub pRefreshGrid(ByVal _MostrarMsgError As Boolean)
        Try
            grdEnviament.BeginUpdate()
            ' Clearing before the query means that a throwing query leaves the grid empty and
            ' m_Fitxers Nothing. EndUpdate in Finally keeps BeginUpdate balanced.
            grdEnviament.DataSource = Nothing
            m_Fitxers = Nothing
            m_Fitxers = DataFile.FindByPendingSendFTP_ProfessionalToServerRemotas()
            grdEnviament.DataSource = m_Fitxers
        Catch ex As Exception
            If _MostrarMsgError Then MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            grdEnviament.EndUpdate()
        End Try
    End Sub
#End Region

End Class
