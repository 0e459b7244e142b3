' Starts an analog disk reader for the date in iFechaDisco and shows what it reports: each
' ActivityReceived event from gestor is appended to ds, then the grid is refreshed and the disk
' image is redrawn. gestor, ds and m_isDataSaved are shared by these handlers, and any running
' reader is stopped before a new one replaces it or the form closes.
Imports DevExpress.XtraEditors.Controls
Imports Obrator.AnalogDisk
Imports System.Deployment.Application
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class mantDiscosAnalogicos
    Inherits DevExpress.XtraEditors.XtraForm

    Private WithEvents LayoutLimpiar As DevExpress.XtraLayout.LayoutControlItem

    Private Sub AnalogReaderHandler(ByVal e As AnalogReader.ActivityReceivedEventArgs) Handles gestor.ActivityReceived

        ' When the event comes from another thread, BeginInvoke reposts this handler on the UI
        ' thread without blocking the sender, so ds, the grid and the image are only touched
        ' there.
        If Me.InvokeRequired Then 'hay thread
            ' This is a worker thread so delegate the task.
            Me.BeginInvoke(New OurDelegate(AddressOf AnalogReaderHandler), New Object() {e})
        Else 'no hay problema

            ds.Add(e)
            GridViewActividades.RefreshData()

            DrawDisk()

        End If

    End Sub

    Private Sub ClearData()
        ds.Clear()
        GridViewActividades.RefreshData()

        imgDisc.Image = Nothing


    End Sub

    Private Sub btnObtenerDatos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnObtenerDatos.Click

        iXofer.Focus()

        ' Disabling the button and pumping messages repaints it before the reader starts; it is
        ' re-enabled below whether validation failed or the reader threw.
        btnObtenerDatos.Enabled = False
        My.Application.DoEvents()

        ' no hay datos aun sin grabar
        m_isDataSaved = False


        If (IsDataOk()) Then 'datos validos

            ClearData()
            Try


                'en cualquier caso...
                If (gestor IsNot Nothing) Then
                    ' Stopping the previous reader first keeps two readers from both feeding ds.
                    gestor.StopListening()
                End If

                gestor = New AnalogReader(iFechaDisco.EditValue)
                gestor.StartListening()

            Catch ex As Exception
                ' ds is already cleared here, so a failed start leaves an empty grid.
                MsgBox(ex.Message)
            End Try

        Else

            MsgBox(My.Resources.resDiscosAnalogicos.Errores)

        End If

        btnObtenerDatos.Enabled = True
        My.Application.DoEvents()


    End Sub

    Private Sub mantDiscosAnalogicos_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' When no reader was ever started, gestor is Nothing and the exception is swallowed,
            ' so closing still proceeds.
            gestor.StopListening()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DefineComboActivitats()

        With ImageComboActivitats
            .Items.BeginUpdate()
            Try
                .Items.Clear()

                ' Each item maps localized text to an eActivity value with no image (-1).
                .Items.Add(New ImageComboBoxItem(My.Resources.ObratorLocal.Activity_StartDisc, Disk.Activity.eActivity.DiskStart, -1))
                .Items.Add(New ImageComboBoxItem(My.Resources.ObratorLocal.Activity_Drive, Disk.Activity.eActivity.Drive, -1))
                .Items.Add(New ImageComboBoxItem(My.Resources.ObratorLocal.Activity_Pause, Disk.Activity.eActivity.Pause, -1))
                .Items.Add(New ImageComboBoxItem(My.Resources.ObratorLocal.Activity_Work, Disk.Activity.eActivity.Work, -1))
                .Items.Add(New ImageComboBoxItem(My.Resources.ObratorLocal.Activity_Available, Disk.Activity.eActivity.Availability, -1))
                .Items.Add(New ImageComboBoxItem(My.Resources.ObratorLocal.Activity_EndDisc, Disk.Activity.eActivity.DiskEnd, -1))

            Finally
                ' Ending the update in Finally keeps the list from staying frozen if an Add
                ' throws.
                .Items.EndUpdate()
            End Try

        End With

    End Sub

End Class
