' Runs a step-by-step wizard that imports analog disk images: step 0 is the start panel, 1 picks a
' scanner and scans, 2 picks a pending image file, 3 takes driver, vehicle, date, place and km
' data, and 4 shows the extracted activities and saves them. m_estado holds the current step,
' btnNext and btnPrevious branch on it, and each EstadoN method sets it, shows a single layout
' panel and adjusts the buttons. Scanned pages come back through the ImageAcquired event and are
' cleaned and saved as BMP files in the temp folder; the wizard then moves to the file list.
' Choosing a file builds anImg, which ProcesarImg, CapturarActividades, GrabarDisco and the zoom
' handlers all read, so it must be set before step 3.
Option Compare Text

Imports DevExpress.XtraEditors
Imports Obrator.BSCdb
Imports DigitalData
Imports Obrator.Scanner
Imports Obrator.AnalogDisk
Imports System.IO

Partial Public Class frmImportarDiscos
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Declarations"
    ''' <summary>
    ''' Declared WithEvents so that ImagenAdquirida handles its ImageAcquired event; AdquirirImagen
    ''' assigns a new instance on every scan, which moves the handler to that instance.
    ''' </summary>
    Private WithEvents m_Scanner As Scanner.ScannerBase
#End Region

#Region "Navigation"
    ''' <summary>
    ''' Steps 1 and 2 both go back to the start panel. Step 3 goes back to the file list, which is
    ''' reloaded. Step 4 calls Estado3(False), so the combos are not refilled and the values already
    ''' entered are kept.
    ''' </summary>
    Private Sub btnPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrevious.Click
        Select Case m_estado
            Case 1, 2
                Estado0()
            Case 3
                Estado2()
            Case 4
                Estado3(False)
        End Select
    End Sub

    ''' <summary>
    ''' In step 1 this only starts the scan; the move to step 2 happens in ImagenAdquirida. In step
    ''' 2 ProcesarImg does nothing if no file has been loaded, so the wizard stays put.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        Select Case m_estado
            Case 1
                AdquirirImagen()
            Case 2
                ProcesarImg()
            Case 3
                ProcesarDiscoSeleccionado()
            Case 4
                GrabarDisco()
        End Select
    End Sub

    ''' <summary>
    ''' Builds a fresh Disk from the step 3 editors and attaches the grid's rows, which
    ''' CapturarActividades set as the list returned by GetActividades. The disk is saved before the
    ''' image. Only an ApplicationException from saving the image is caught and shown; errors from
    ''' saving the disk propagate. The wizard stays on step 4 afterwards.
    ''' </summary>
    Private Sub GrabarDisco()
        Dim d As Disk = getDisk()
        d.Actividades = CType(GridActividades.DataSource, List(Of Disk.Activity))
        cont.GrabarDisco(d)
        Try
            cont.GrabarImagen(anImg.ImgDisc, d)
        Catch ex As ApplicationException
            MessageBox.Show(ex.Message)
        End Try
    End Sub
#End Region

#Region "Form Init"
    ''' <summary>
    ''' Builds a drop-down editor that shows the processed image in pic, zoomed to fill a 550x580
    ''' popup, with the two rotate buttons on a panel docked below it.
    ''' </summary>
    Private Sub DefinirPopUpImagen()
        Dim pp As New PopupContainerControl
        With pp
            .Size = New Size(550, 580)
        End With
        pic.Dock = DockStyle.Fill
        pic.SizeMode = PictureBoxSizeMode.Zoom
        pp.Controls.Add(pic)

        'agregar botones rotacion
        btnRotarIzq.Text = "<< " + My.Resources.resImportarDiscos.Rotar
        With btnRotarIzq
            .Size = New Size(80, 25)
            .Location = New Point(20, 5)
        End With
        btnRotarDer.Text = My.Resources.resImportarDiscos.Rotar + " >>"
        With btnRotarDer
            .Size = New Size(80, 25)
            .Location = New Point(115, 5)
        End With
        Dim pnl As New XtraPanel
        With pnl
            .Size = New Size(100, 30)
        End With
        pnl.Controls.Add(btnRotarIzq)
        pnl.Controls.Add(btnRotarDer)
        pnl.Dock = DockStyle.Bottom
        pp.Controls.Add(pnl)

        Dim pPic As New PopupContainerEdit
        pPic.Text = My.Resources.resImportarDiscos.VerDisco
        pPic.Properties.PopupControl = pp
        Me.Controls.Add(pPic)
        ' Adding pPic to Panel3 moves it out of the form's own control collection, so Panel3 is
        ' its final parent and the location is relative to Panel3.
        Panel3.Controls.Add(pPic)
        pPic.Location = New Point(124, 49)
    End Sub
#End Region

#Region "Show Panel"
    ''' <summary>
    ''' Estado0 runs before the popup is built, so the first panel and path are set before Panel3
    ''' receives the popup editor.
    ''' </summary>
    Private Sub frmImportarDiscos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Estado0()
        DefinirPopUpImagen()
        btnCancel.Focus()
    End Sub

    ''' <summary>
    ''' Hides all five step items and the bottom empty space, so that ShowPanel can then reveal
    ''' exactly one.
    ''' </summary>
    Private Sub HidePanels()
        With Me
            .LayoutPanel0.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            .LayoutPanel0.TextVisible = False
            .LayoutPanel1.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            .LayoutPanel1.TextVisible = False
            .LayoutPanel2.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            .LayoutPanel2.TextVisible = False
            .LayoutPanel3.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            .LayoutPanel3.TextVisible = False
            .LayoutPanel4.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            .LayoutPanel4.TextVisible = False
            .EmptySpaceBottom.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        End With
    End Sub

    ''' <summary>
    ''' Only Visibility is restored; the item's caption stays hidden because HidePanels turned
    ''' TextVisible off.
    ''' </summary>
    Private Sub ShowPanel(ByVal layout As DevExpress.XtraLayout.LayoutControlItem)
        HidePanels()
        With layout
            .Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
        End With
    End Sub

    Private Sub ShowPanel(ByVal panel As DevExpress.XtraEditors.PanelControl)
        HidePanels()
        With panel
            .Visible = True
            .Location = New Point(38, 19)
            .Size = New Size(PANEL_WIDTH, PANEL_HEIGHT)
            ' Dock Fill takes effect after the location and size are set, so the panel ends up
            ' sized to its container.
            .Dock = DockStyle.Fill
        End With
    End Sub
#End Region

#Region "Estados"
    ''' <summary>
    ''' Resets the image folder to the saved setting each time. Both navigation buttons are hidden,
    ''' so the user leaves this step through LinkScanner or LinkFile.
    ''' </summary>
    Private Sub Estado0()
        m_estado = 0
        ShowPanel(Me.LayoutPanel0)
        Me.iPathImg.Text = My.Settings.PathIMGTemp
        Me.btnNext.Visible = False
        Me.btnPrevious.Visible = False
    End Sub

    Private Sub Estado1()
        m_estado = 1
        ShowPanel(Me.LayoutPanel1)
        ' Can disable btnNext when no scanner is found, which is why Estado2 re-enables it.
        DetectarEscaner()
        Me.btnNext.Visible = True
        Me.btnPrevious.Visible = True
    End Sub

    ''' <summary>
    ''' Releases the bitmap shown in the popup before the file list is reloaded.
    ''' </summary>
    Private Sub Estado2()
        m_estado = 2
        If Me.pic.Image IsNot Nothing Then
            Me.pic.Image.Dispose()
            Me.pic.Image = Nothing
        End If
        ShowPanel(Me.LayoutPanel2)
        LoadImagenesPendientes()
        Me.ListBoxImagenesPendientes.Focus()
        Me.btnNext.Enabled = True
        Me.btnNext.Visible = True
        Me.btnPrevious.Visible = True
    End Sub

    ''' <summary>
    ''' True (from ProcesarImg) refills every combo and sets both km editors to 0. False (from Back
    ''' on step 4) keeps what the user typed.
    ''' </summary>
    Private Sub Estado3(ByVal inicializarControles As Boolean)
        m_estado = 3
        ShowPanel(Me.LayoutPanel3)
        If inicializarControles Then CargarDatosConductor()
    End Sub

    ''' <summary>
    ''' Nothing is cached: each call reads the editors again, so a Disk always reflects the values
    ''' on screen at that moment.
    ''' </summary>
    Private Function getDisk() As Disk
        Dim d As New Disk(CDate(iFechaInicial.EditValue), _
         CInt(iPaisOrigen.EditValue), CInt(iPaisDestino.EditValue), _
         CInt(iRegionOrigen.EditValue), CInt(iRegionDestino.EditValue), _
         CInt(iKmOrigen.EditValue), CInt(iKmDestino.EditValue), _
         CInt(iConductor.EditValue), CInt(iVehiculo.EditValue))
        Return d
    End Function

    ''' <summary>
    ''' Checks run in this order, each on a fresh Disk. The first one that raises
    ''' ApplicationException stops the chain, keeps the wizard on step 3 and shows a generic
    ''' validation message rather than the exception's text. The final km check gets both the origin
    ''' and destination editors.
    ''' </summary>
    Private Sub ProcesarDiscoSeleccionado()
        Try
            cont.ValidarConductor(getDisk(), iConductor)
            cont.ValidarVehiculo(getDisk(), iVehiculo)
            cont.ValidarFechaInicial(getDisk(), iFechaInicial)
            cont.ValidarPaisRegionInicial(getDisk, iPaisOrigen, iRegionOrigen)
            cont.ValidarPaisRegionFinal(getDisk, iPaisDestino, iRegionDestino)
            cont.ValidarKmsIniciales(getDisk(), iKmOrigen)
            cont.ValidarKmsFinales(getDisk(), iKmOrigen, iKmDestino)

            ' Reached only when every check passes; the activities are extracted at once, so step
            ' 4 opens with the grid filled.
            m_estado = 4
            ShowPanel(Me.LayoutPanel4)
            CapturarActividades()
        Catch ex As ApplicationException
            MessageBox.Show(My.Resources.resMantenimientos.ErrorValidacion, String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

#End Region

#Region "Load Combos"
    Private Sub CargarDatosConductor()
        Xofer.FillComboName(iConductor, False)
        ' Lists only truck-type vehicles, drawn from every fleet.
        Vehiculo.FillCombo(iVehiculo, DigitalData.Dominio.Flota.TODAS, DigitalData.Dominio.Vehiculo.eVehicleType.Truck, False)
        Pais.FillCombo(iPaisOrigen)
        Pais.FillCombo(iPaisDestino)
        Obrator.Region.FillCombo(iRegionOrigen)
        Obrator.Region.FillCombo(iRegionDestino)
        iKmOrigen.EditValue = 0
        iKmDestino.EditValue = 0
    End Sub
#End Region

#Region "Scanner Controls"
    ''' <summary>
    ''' Reloads the acquisition settings on each call and lists either WIA devices or Twain devices,
    ''' never both, depending on the WIA flag. The default selection is the last device whose ID
    ''' equals the saved scanner ID, or index 0 if none matches. With no device, the combo and Next
    ''' are disabled.
    ''' </summary>
    Private Sub DetectarEscaner()
        Dim allDevs As Scanner.DeviceCollection
        Dim devColWIA As Scanner.DeviceCollection
        Dim devColTwain As Scanner.DeviceCollection
        Dim i As Int32

        allDevs = New Scanner.DeviceCollection
        With Manager.Current
            .DoLoad()
            m_Acquire = .AcquireImage
            If m_Acquire.WIA Then
                devColWIA = ScannerWIA.GetAllDevices
                For i = 0 To devColWIA.Count - 1
                    allDevs.Add(devColWIA.Item(i))
                Next
            Else
                devColTwain = ScannerTwain32.GetAllDevices(Me.Handle)
                For i = 0 To devColTwain.Count - 1
                    allDevs.Add(devColTwain.Item(i))
                Next
            End If
        End With

        ComboBoxEdit1.Properties.Items.Clear()
        If allDevs.Count > 0 Then
            Dim defIndex As Int32 = 0
            For i = 0 To allDevs.Count - 1
                If allDevs.Item(i).DeviceID = m_Acquire.SelectedScannerDeviceID Then defIndex = i
                ComboBoxEdit1.Properties.Items.Add(allDevs.Item(i))
            Next
            Me.ComboBoxEdit1.Enabled = True
            Me.ComboBoxEdit1.SelectedIndex = defIndex
            Me.btnNext.Enabled = True
        Else
            Me.ComboBoxEdit1.Enabled = False
            Me.btnNext.Enabled = False
        End If
    End Sub

    Private Sub LinkScanner_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkScanner.Click
        Estado1()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
#End Region

#Region "Adquisicion de Imagen"
    ''' <summary>
    ''' The selected device's type picks the Twain or WIA implementation, and the saved colour,
    ''' resolution, brightness, contrast and auto-feed settings are copied onto it. Each page
    ''' scanned raises ImageAcquired.
    ''' </summary>
    Private Sub AdquirirImagen()
        Dim Dev As Device = CType(Me.ComboBoxEdit1.SelectedItem, Device)
        If Dev.Type = eTypeScanner.Twain32 Then
            m_Scanner = New ScannerTwain32(Me.Handle)
        Else
            m_Scanner = New ScannerWIA
        End If
        m_Scanner.ColorType = m_Acquire.ColorType
        m_Scanner.Resolution = m_Acquire.Resolution
        m_Scanner.Brightness = m_Acquire.Brightness
        m_Scanner.Contrast = m_Acquire.Contrast
        Dim cantImagenes As Int32 = m_Scanner.DoAcquireImages(Dev, m_Acquire.AutoFeed)

    End Sub

    ''' <summary>
    ''' Finds a free name in the temp folder: first img_&lt;timestamp&gt;.bmp, then, if that exists,
    ''' img_&lt;timestamp&gt;1.bmp, img_&lt;timestamp&gt;2.bmp and so on. The timestamp is read
    ''' again on every pass. The local cont hides the form's cont member inside this method.
    ''' </summary>
    Private Sub ImagenAdquirida(ByVal scn As Scanner.ScannerBase, ByVal dev As Scanner.Device, ByVal bmp As Bitmap, ByVal idx As Int32) Handles m_Scanner.ImageAcquired
        Dim pathPresel As String = String.Empty
        Dim fileNameWithoutExt As String
        Dim nextIdx As String = String.Empty
        Dim cont As Int32 = 0
        Do
            fileNameWithoutExt = "img_" & String.Format("{0:yyyyMMdd_HHmmss}", Date.Now) & nextIdx
            pathPresel = System.IO.Path.Combine(My.Settings.PathIMGTemp, fileNameWithoutExt & ".bmp")
            If File.Exists(pathPresel) = False Then Exit Do
            cont += 1
            nextIdx = cont.ToString
        Loop

        ' procesar la imagen con filtro blanco/negro
        Dim imgCleaned As Bitmap = CleanImage.DoClean(bmp)
        ' Always written as BMP, whatever the scanner delivered.
        imgCleaned.Save(pathPresel, Imaging.ImageFormat.Bmp)

        imgCleaned.Dispose()
        imgCleaned = Nothing

        ' Called once per page, so the pending list is reloaded after every saved image.
        Estado2()
    End Sub
#End Region

#Region "Procesamiento de Imagen"
    ''' <summary>
    ''' With no file loaded it returns silently. Otherwise it clears the step 2 preview, puts the
    ''' processed disc image into the popup and opens step 3 with the combos refilled.
    ''' </summary>
    Private Sub ProcesarImg()
        If anImg Is Nothing Then Return
        anImg.ProcesarImg()
        ImagenPendiente.Image = Nothing
        pic.Image = anImg.ImgDisc
        Estado3(True)
    End Sub
#End Region

#Region "Imagenes Pendientes"
    Private Sub LinkFile_OpenLink(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles LinkFile.OpenLink
        Estado2()
    End Sub

    ''' <summary>
    ''' An empty folder path triggers a message and falls back to the user's Personal folder, which
    ''' is written back into iPathImg. Only top-level files are listed, and only by file name; the
    ''' selection handler joins each name back to iPathImg.
    ''' </summary>
    Private Sub LoadImagenesPendientes()
        If Me.iPathImg.Text = String.Empty Then
            MessageBox.Show(My.Resources.resImportarDiscos.DefinirRutaAlmacenarImagenesDefaultMisDocumentos)
            Me.iPathImg.Text = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        End If
        Dim AllFiles As String() = Directory.GetFiles(Me.iPathImg.Text, "*.*", SearchOption.TopDirectoryOnly)

        Dim pathFile As String
        Try
            ListBoxImagenesPendientes.Items.Clear()
        Catch ex As Exception

        End Try
        For i As Int32 = 0 To AllFiles.Length - 1

            ' La rutina solo muestra imagenes . el resto de tipo de archivos esta excluido
            If IsImageFile(AllFiles(i)) Then
                pathFile = Path.GetFileName(AllFiles(i))
                Me.ListBoxImagenesPendientes.Items.Add(pathFile)
            End If
        Next
    End Sub


    ''' <summary>
    ''' The extension is lower-cased, so "scan.JPG" gives ".jpg" and matches, while "scan.tif"
    ''' returns False.
    ''' </summary>
    Private Function IsImageFile(ByVal pathFileName As String) As Boolean
        Dim Ext As String = Path.GetExtension(pathFileName).ToLower
        Select Case Ext
            Case ".bmp", ".jpg", ".png", ".gif"
                Return True
        End Select
        Return False
    End Function

    Private Sub ListBoxImagenesPendientes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBoxImagenesPendientes.SelectedIndexChanged
        Dim imgPath As String = System.IO.Path.Combine(Me.iPathImg.Text, _
           Me.ListBoxImagenesPendientes.SelectedItem.ToString)
        ShowImage(imgPath)
    End Sub

    Private Sub ClearImage()
        anImg = Nothing
        ImagenPendiente.Image = Nothing
    End Sub

    ''' <summary>
    ''' The preview shows the unprocessed original; the processed disc only appears after
    ''' ProcesarImg.
    ''' </summary>
    Private Sub ShowImage(ByVal imgPath As String)
        Try
            ' If loading throws, anImg and the preview are cleared.
            anImg = New AnalogicImage(imgPath)
            ImagenPendiente.Image = anImg.ImgOriginal
        Catch ex As Exception
            ClearImage()
        End Try
    End Sub
#End Region

#Region "Rotacion Imagen"
    ''' <summary>
    ''' Right turns 90 degrees clockwise and left turns 270, rotating pic's current image in place,
    ''' and reassigning it makes the PictureBox repaint. Any failure, including there being no
    ''' image, is swallowed and nothing changes.
    ''' </summary>
    Private Sub RotarImagen(ByVal rotarDerecha As Boolean)
        Try
            Dim B As Image = pic.Image
            If rotarDerecha Then
                B.RotateFlip(RotateFlipType.Rotate90FlipNone)
            Else
                B.RotateFlip(RotateFlipType.Rotate270FlipNone)
            End If
            pic.Image = B
        Catch ex As Exception
        End Try
    End Sub

    Private Sub RotarDerecha(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRotarDer.Click
        RotarImagen(True)
    End Sub

    Private Sub RotarIzquierda(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRotarIzq.Click
        RotarImagen(False)
    End Sub
#End Region

#Region "Captura Actividades"
    Private Sub btnCaptureActivities_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CapturarActividades()
    End Sub

    ''' <summary>
    ''' The threshold editor's value is converted to a byte and, together with the start date from
    ''' step 3, passed to GetActividades. The previous PictureView bitmap is disposed before the new
    ''' disc image replaces it.
    ''' </summary>
    Private Sub CapturarActividades()

        Cursor = Cursors.WaitCursor

        Dim th As Byte = CByte(Me.tbThreshold.EditValue)
        GridActividades.DataSource = anImg.GetActividades(CDate(iFechaInicial.EditValue), th)
        If PictureView.Image IsNot Nothing Then PictureView.Image.Dispose()
        PictureView.Image = anImg.ImgDisc
        Cursor = Cursors.Default
    End Sub

#End Region

#Region "Cambio de Formulario"
    ''' <summary>
    ''' Opens the other disk form modally and closes this wizard once that form returns.
    ''' </summary>
    Private Sub LinkSmartreader_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkSmartreader.Click
        Dim f As New mantDiscosAnalogicos
        f.ShowDialog()
        Me.Close()
    End Sub
#End Region

    Private Sub btnZoom_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZoom.CheckedChanged
        anImg.ZoomedArea = btnZoom.Checked
    End Sub

    ''' <summary>
    ''' Clears to white and lets anImg draw the zoomed view, passing height before width.
    ''' </summary>
    Private Sub PictureView_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureView.Paint
        e.Graphics.Clear(Color.White)
        If anImg.ImgDisc IsNot Nothing Then anImg.Paint_Zoom(e.Graphics, PictureView.Height, PictureView.Width)
    End Sub

    ''' <summary>
    ''' Stores the cursor position as the zoom point; Invalidate then triggers PictureView_Paint to
    ''' redraw around it.
    ''' </summary>
    Private Sub PictureView_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureView.MouseMove
        anImg.ZoomPoint = e.Location
        PictureView.Invalidate()
    End Sub

    ''' <summary>
    ''' After the modal driver form closes, the driver combo is refilled so that newly added drivers
    ''' can be chosen.
    ''' </summary>
    Private Sub btnNewDriver_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewDriver.Click
        Dim Conductores As New mantConductoresMaster
        Conductores.StartPosition = FormStartPosition.CenterParent
        Conductores.ShowDialog()
        Xofer.FillComboName(iConductor, False)
    End Sub

    ''' <summary>
    ''' Refills the vehicle combo with the same truck filter used in CargarDatosConductor, so new
    ''' vehicles appear.
    ''' </summary>
    Private Sub btnNewVehicle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewVehicle.Click
        Dim Vehiculos As New mantVehiculosMaster
        Vehiculos.StartPosition = FormStartPosition.CenterParent
        Vehiculos.ShowDialog()
        Obrator.Vehiculo.FillCombo(iVehiculo, DigitalData.Dominio.Flota.TODAS, DigitalData.Dominio.Vehiculo.eVehicleType.Truck, False)
    End Sub

End Class
