' Event handlers of the disc import form. They delete pending images from the list and disk, pick
' the image folder, and rerun activity capture when the threshold slider is released. They also
' pass field checks to the cont object with a hidden failure, compute unbound grid columns, and
' switch zoom off when the mouse leaves the picture. Country and region checks run as pairs, so
' either field triggers the same routine for origin or destination. The km check for the
' destination also receives the origin field.
Option Compare Text
Option Strict On
Imports DigitalTacho
Imports DigitalReports
Imports DigitalData

Partial Public Class frmImportarDiscos
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub ListBoxImagenesPendientes_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListBoxImagenesPendientes.KeyDown
        ' Only the Delete key acts, and the confirmation defaults to No.
        If e.KeyValue = Keys.Delete Then 'suprimir
            If MessageBox.Show(My.Resources.resImportarDiscos.QuestionDeleteImage, My.Resources.resImportarDiscos.QuestionCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                ' The file path is built from the PathIMGTemp setting plus the selected item's
                ' text, not from the folder shown in iPathImg.
                Dim selImg As String = My.Settings.PathIMGTemp & "\" & ListBoxImagenesPendientes.SelectedItem.ToString()
                Dim nextIdx As Integer = ListBoxImagenesPendientes.SelectedIndex
                Dim delIdx As Integer = nextIdx
                ' This picks a neighbour to select next: the previous item when one exists, else
                ' the second item. For example, deleting index 3 selects 2, and deleting index 0
                ' of four items selects 1.
                If nextIdx > 0 Then
                    nextIdx -= 1
                ElseIf ListBoxImagenesPendientes.ItemCount > 1 Then
                    nextIdx = 1
                Else  'si es la ultima de la lista
                    ' When it is the only item, the displayed image is cleared before its file is
                    ' deleted, then the form is reset through Estado0 and the rest is skipped.
                    ClearImage()
                    IO.File.Delete(selImg)
                    Estado0()

                    Exit Sub
                End If

                ' Selection moves off the item first, so the file being deleted is no longer the
                ' selected one.
                ListBoxImagenesPendientes.SelectedIndex = nextIdx

                IO.File.Delete(selImg)

                ' Reloading rebuilds the list without the deleted file, so items after it shift
                ' down one index.
                LoadImagenesPendientes()

                ' A previous item keeps its index after the reload. Otherwise the deleted item was
                ' first, so its old successor at index 1 is now at index 0.
                If nextIdx < delIdx Then
                    ListBoxImagenesPendientes.SelectedIndex = nextIdx
                Else
                    ListBoxImagenesPendientes.SelectedIndex = 0
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The list is reloaded even when the folder dialog is cancelled.
    ''' </summary>
    Private Sub iPathImg_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles iPathImg.ButtonClick
        FolderBrowser.SelectedPath = iPathImg.Text
        If FolderBrowser.ShowDialog() = Windows.Forms.DialogResult.OK Then
            iPathImg.Text = FolderBrowser.SelectedPath
        End If

        LoadImagenesPendientes()
    End Sub

    ''' <summary>
    ''' Capture runs on mouse release, so it runs once per drag rather than at each slider step.
    ''' </summary>
    Private Sub tbThreshold_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tbThreshold.MouseUp
        CapturarActividades()
    End Sub

    Private Sub iPaisOrigen_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles iPaisOrigen.Validating
        ' Any exception from the check is discarded and e.Cancel is never set, so focus always
        ' moves on whatever the result.
        Try
            cont.ValidarPaisRegionInicial(Me.getDisk, iPaisOrigen, iRegionOrigen)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub iRegionOrigen_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles iRegionOrigen.Validating
        Try
            cont.ValidarPaisRegionInicial(Me.getDisk, iPaisOrigen, iRegionOrigen)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub iPaisDestino_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles iPaisDestino.Validating
        Try
            cont.ValidarPaisRegionFinal(Me.getDisk, iPaisDestino, iRegionDestino)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub iRegionDestino_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles iRegionDestino.Validating
        Try
            cont.ValidarPaisRegionFinal(Me.getDisk, iPaisDestino, iRegionDestino)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub iConductor_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles iConductor.Validating
        Try
            cont.ValidarConductor(Me.getDisk, iConductor)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub iVehiculo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles iVehiculo.Validating
        Try
            cont.ValidarVehiculo(Me.getDisk, iVehiculo)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub iFechaInicial_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles iFechaInicial.Validating
        Try
            cont.ValidarFechaInicial(Me.getDisk, iFechaInicial)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub iKmOrigen_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles iKmOrigen.Validating
        Try
            cont.ValidarKmsIniciales(Me.getDisk, iKmOrigen)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub iKmDestino_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles iKmDestino.Validating
        Try
            ' The origin km field is passed too, so the final value is checked against the
            ' starting one.
            cont.ValidarKmsFinales(Me.getDisk, iKmOrigen, iKmDestino)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub gvActividades_CustomUnboundColumnData(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDataEventArgs) Handles gvActividades.CustomUnboundColumnData
        Dim view As DevExpress.XtraGrid.Views.Base.ColumnView = CType(sender, DevExpress.XtraGrid.Views.Base.ColumnView)
        ' Only reads are served; edits to these unbound columns are ignored.
        If (e.IsGetData) Then
            Select Case e.Column.Name
                Case colHoraLocal.Name
                    Dim dtInicio As Date = CType(view.GetRowCellValue(e.RowHandle, "StartTime"), Date)
                    ' StartTime is shown after conversion with ToLocalTime.
                    e.Value = dtInicio.ToLocalTime
                Case colDuracion.Name
                    Dim minutes As Integer = CInt(view.GetRowCellValue(e.RowHandle, "DurationMinutes"))
                    ' A zero duration shows as an empty cell.
                    If minutes = 0 Then
                        e.Value = String.Empty
                    Else
                        ' Adding the minutes to midnight turns them into hours and minutes. For
                        ' example, 95 gives "01:35 h.". Only Hour is shown, so 1500 minutes also
                        ' gives "01:00 h.".
                        Dim ts = Today.AddMinutes(minutes)
                        e.Value = ts.Hour.ToString("00") & ":" & ts.Minute.ToString("00") & " h."
                    End If
            End Select
        End If
    End Sub

    Private Sub PictureView_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureView.MouseLeave
        ' Both the button and anImg.ZoomedArea are reset together, and only when zoom was on.
        If btnZoom.Checked Then
            btnZoom.Checked = False
            anImg.ZoomedArea = False
        End If
    End Sub

End Class
