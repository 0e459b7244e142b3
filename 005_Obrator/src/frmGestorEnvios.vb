' Shows the stored SMS notices in a grid and lets the user refresh them, delete the selected ones,
' and open the pending-sends and scheduling forms. Each action calls pRefresh before pLoadDades,
' because pRefresh replaces the shared collection that pLoadDades binds to the grid. pRefresh
' first checks the SMS web service credentials held in the settings. Item statuses are updated
' only when that check passes. With Option Compare Text, the string comparisons below ignore case.
Option Compare Text

Imports DigitalData.Dominio

Public Class frmGestorEnvios
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Atributs"
    ''' <summary>
    ''' Replaced on every pRefresh call. The grid binds to its Items, and the delete loop reads its
    ''' selection flags.
    ''' </summary>
    Private m_avisos As DigitalData.Dominio.Aviso.Collection
#End Region

#Region "Constructors"
    Public Sub New()
        InitializeComponent()
        Estil.Form(Me, Estil.eWindowState.AlmostFullScreen)
    End Sub
#End Region

#Region "Private methods"
    ''' <summary>
    ''' Reloads all notices and marks the ones that need it. It checks the stored SMS user against
    ''' the web service and updates item statuses only when the check succeeds.
    ''' </summary>
    Private Sub pRefresh()
        'Actualitzem els avisos
        m_avisos = DigitalData.Dominio.Aviso.LoadAll
        'Actualitzem els avisos que així ho requereixen
        m_avisos.UpdateIsFirstCreation()

        'Abans de tot, verifiquem que la configuració de l'usuari al servei web de 
        'gestió de SMS sigui correcte
        If (String.IsNullOrEmpty(My.Settings.AvisoSMSUsuario) OrElse String.IsNullOrEmpty(My.Settings.AvisoSMSContrasena)) Then
            ' Missing credentials open the configuration dialog. The reloaded notices still reach
            ' the grid, but their statuses are not updated.
            MsgBox(My.Resources.resGestorEnvios.AccesoSistemaAvisosSMSRequereConfigUsuario)
            Using frm As New frmConfiguracionEnvios
                frm.ShowDialog()
                frm.Dispose()
            End Using
        Else
            Try
                ' The password is stored encrypted in the settings and is decrypted before the
                ' check. A rejected user opens the configuration dialog and leaves through Exit
                ' Sub, so UpdateItemsStatus is skipped.
                If (Not SMS.CheckUser(My.Settings.AvisoSMSUsuario, Ixtavex.Security.Encryption.Base64_Decrypt("ENCRYPTION_KEY_PLACEHOLDER", My.Settings.AvisoSMSContrasena))) Then
                    MsgBox(My.Resources.resGestorEnvios.ValidacionUsuarioDefinidoSistemaEnvioSMSError)
                    Using frm As New frmConfiguracionEnvios
                        frm.ShowDialog()
                        frm.Dispose()
                        Exit Sub
                    End Using
                End If
            Catch ex As Exception
                ' Any failure of the check reaches the callers as this resource message, which
                ' they show in a MsgBox.
                Throw New Exception(My.Resources.resGestorEnvios.ComprovacionUsuarioError)
            End Try

            'Tot correcte, comprovem l'estat dels avisos actuals
            m_avisos.UpdateItemsStatus()
        End If

    End Sub

    ''' <summary>
    ''' Keeps the focused row handle across rebinding, so the same row position stays focused after
    ''' a refresh.
    ''' </summary>
    Private Sub pLoadDades()
        'Carreguem el Grid amb els avisos
        Dim idx As Integer = gridViewSMS.FocusedRowHandle
        gridSMS.DataSource = m_avisos.Items
        gridViewSMS.FocusedRowHandle = idx
    End Sub

#End Region

#Region "Events"

    Private Sub frmGestorEnvios_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            pRefresh()
            pLoadDades()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads after the modal pending-sends form closes, because that form may have changed the
    ''' notices.
    ''' </summary>
    Private Sub btnVerEnvíosPendientes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVerEnvíosPendientes.Click
        'Visualitzem els avisos pendents
        Dim frm As New frmEnviosPendientes(False)
        frm.ShowDialog()
        frm.Dispose()

        Try
            pRefresh()
            pLoadDades()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        Try
            pRefresh()
            pLoadDades()
            'Recuperem els controls
            btnDelete.Enabled = True
            ' Re-enables every button that btnDelete_Click disabled.
            btnPreviousSends.Enabled = True
            btnUpdate.Enabled = True
            btnVerEnvíosPendientes.Enabled = True

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub gridViewSMS_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gridViewSMS.FocusedRowChanged
        pViewDetail()
    End Sub

    ''' <summary>
    ''' Binds the focused notice to the detail binding source. When no notice is focused, the
    ''' previous detail stays shown.
    ''' </summary>
    Private Sub pViewDetail()
        Dim avi As Aviso = gridViewSMS.GetFocusedRow
        If (Not avi Is Nothing) Then
            bingAviso.DataSource = avi
        End If

    End Sub

    Private Sub btnPreviousSends_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreviousSends.Click
        'Carreguem la opció de progamació respecte els enviaments anteriors
        Util.carregaOpcio(frmProgramacionEnvios)
        Try
            pRefresh()
            pLoadDades()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        'Deshabilitem els controls
        btnDelete.Enabled = False
        btnPreviousSends.Enabled = False
        btnUpdate.Enabled = False
        btnVerEnvíosPendientes.Enabled = False

        'Recuperem els avisos seleccionats
        Dim num As Integer = m_avisos.CountSelectedItems
        Dim ok As Integer = 0
        If (num = 0) Then
            MsgBox(My.Resources.resGestorEnvios.SeleccionAvisosEliminar)
            'Recuperem els controls
            btnDelete.Enabled = True
            btnPreviousSends.Enabled = True
            btnUpdate.Enabled = True
            btnVerEnvíosPendientes.Enabled = True
            Exit Sub
        End If
        Dim avi As Aviso
        ' Each pass takes the first selected notice and stops when an empty one comes back. The
        ' loop only ends because every pass clears IsSelected, whether the deletion worked or
        ' failed.
        Do
            avi = m_avisos.GetFirstSelectedItem
            If (avi.IsEmpty) Then Exit Do
            Try
                If (Not SMS.CanDelete(avi)) Then Throw New Exception(My.Resources.resGestorEnvios.NoPuedeEliminarAvisoEnCursoDeEnvio)
                ' A notice with SmsId -1 is deleted only in the model.
                If (avi.SmsId <> -1) Then       'Por si no está en el modelo, nos saltamos la eliminación del servicio web
                    SMS.Delete(avi)             'Eliminamos en el servicio web
                End If
                avi.Delete()                    'Eliminamos en el modelo

                avi.Result = My.Resources.resGestorEnvios.Eliminado
                ok = ok + 1
            Catch ex As Exception
                ' The error text is written to the notice's Result column, and the loop carries on
                ' with the next notice.
                avi.Result = ex.Message
            End Try
            avi.IsSelected = False
            gridSMS.RefreshDataSource()
            ' Lets the grid repaint each result while the loop runs.
            Application.DoEvents()
        Loop
        ' For example, 3 selected notices with one still being sent give ok = 2 and num = 3. Only
        ' btnUpdate comes back enabled afterwards, so the user must refresh to get the other
        ' buttons back.
        MsgBox(String.Format(My.Resources.resGestorEnvios.ResumenEliminacionAvisosOKFormat, ok, num))

        'Recuperem els controls
        btnUpdate.Enabled = True
    End Sub

    Private Sub gridViewSMS_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles gridViewSMS.CustomDrawCell
        ' Under Option Compare Text, the field name and the status texts match regardless of case.
        If (e.Column.FieldName = "VisualStatus") Then
            Dim avi As Aviso = DirectCast(gridViewSMS.GetRow(e.RowHandle), Aviso)

            'Mostramos en la columna descripción, el estado del aviso
            Dim image As System.Drawing.Image
            ' Each status text picks an icon by index from 0 to 4. Any other text draws no icon.
            Select Case e.CellValue.ToString
                Case Aviso.PendienteText
                    image = Me.ImageCollection1.Images.Item(0)
                Case Aviso.EnColaText
                    image = Me.ImageCollection1.Images.Item(1)
                Case Aviso.EnviadoText
                    image = Me.ImageCollection1.Images.Item(2)
                Case Aviso.VerificadoText
                    image = Me.ImageCollection1.Images.Item(3)
                Case Aviso.ConErroresText
                    image = Me.ImageCollection1.Images.Item(4)
                Case Else
                    image = Nothing
            End Select
            If Not (image Is Nothing) Then
                e.Graphics.DrawImage(image, e.Bounds.X, e.Bounds.Y)
            End If

            ' The text is drawn 27 px right of the icon and 5 px down. " <R>" is appended when the
            ' notice is not a first creation, e.g. a sent, resent notice shows icon 2 and
            ' "<status> <R>".
            e.Graphics.DrawString(avi.VisualStatus & IIf(avi.IsFirstCreation, String.Empty, " <R>").ToString, Me.Font, Brushes.Black, New System.Drawing.RectangleF(e.Bounds.X + 27, e.Bounds.Y + 5, e.Bounds.Width - 27, e.Bounds.Height - 5))
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Both group handlers are empty, so default drawing applies.
    ''' </summary>
    Private Sub gridViewSMS_CustomDrawGroupPanel(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomDrawEventArgs) Handles gridViewSMS.CustomDrawGroupPanel

    End Sub

    Private Sub gridViewSMS_CustomDrawGroupRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowObjectCustomDrawEventArgs) Handles gridViewSMS.CustomDrawGroupRow

    End Sub
#End Region

End Class
