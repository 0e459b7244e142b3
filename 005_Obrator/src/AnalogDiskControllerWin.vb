' Connects the analogue disc checks to DevExpress editors and saves discs and their scanned
' images. Each Validar method builds a new AnalogDiskController on the disc it is given and runs
' one or two checks. It then clears or sets the error icon on the matching editor and rethrows any
' failure so the caller can stop. GrabarDisco reuses the controller left in cont by the latest
' Validar call, so at least one of those must run first. GrabarImagen stores the disc image as a
' JPEG in a folder built from driver, vehicle and date.
Option Compare Text

Public Class AnalogDiskControllerWin

    ''' <summary>
    ''' One error provider serves every editor passed in, so an icon stays on an editor until a
    ''' later call on that same editor clears it.
    ''' </summary>
    Private myErrorProvider As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider
    Private cont As AnalogDiskController

    ''' <summary>
    ''' The country is checked first. If it fails, the region check does not run and the region
    ''' editor keeps whatever error it showed before.
    ''' </summary>
    Public Sub ValidarPaisRegionInicial(ByVal dsk As Obrator.AnalogDisk.Disk, _
            ByVal iPais As DevExpress.XtraEditors.ImageComboBoxEdit, _
            ByVal iRegion As DevExpress.XtraEditors.ImageComboBoxEdit)
        ' A fresh controller per call means the checks see the disc just passed in.
        cont = New AnalogDiskController(dsk)
        Try
            cont.ValidarPaisInicial()
            myErrorProvider.SetError(iPais, String.Empty)
        Catch ex As Exception
            myErrorProvider.SetError(iPais, ex.Message)
            Throw
        End Try
        Try
            cont.ValidarRegionInicial()
            myErrorProvider.SetError(iRegion, String.Empty)
        Catch ex As Exception
            myErrorProvider.SetError(iRegion, ex.Message)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Only packs the form values into a Disk; nothing is validated here.
    ''' </summary>
    Public Function getAnalogDiskData( _
        ByVal fechaInicial As DateTime, _
        ByVal paisInicial As Integer, ByVal paisFinal As Integer, ByVal regionInicial As Integer, ByVal regionFinal As Integer, _
        ByVal kmsIniciales As Integer, ByVal kmsFinales As Integer, ByVal idConductor As Integer, ByVal idVehiculo As Integer, _
        ByVal activities As List(Of Obrator.AnalogDisk.Disk.Activity)) As Obrator.AnalogDisk.Disk

        Dim dsk As Obrator.AnalogDisk.Disk = New Obrator.AnalogDisk.Disk( _
            fechaInicial, paisInicial, paisFinal, regionInicial, regionFinal, kmsIniciales, _
            kmsFinales, idConductor, idVehiculo, activities)
        Return dsk
    End Function

    Public Sub ValidarPaisRegionFinal(ByVal dsk As Obrator.AnalogDisk.Disk, _
            ByVal iPais As DevExpress.XtraEditors.ImageComboBoxEdit, _
            ByVal iRegion As DevExpress.XtraEditors.ImageComboBoxEdit)
        cont = New AnalogDiskController(dsk)
        Try
            cont.ValidarPaisFinal()
            myErrorProvider.SetError(iPais, String.Empty)
        Catch ex As Exception
            myErrorProvider.SetError(iPais, ex.Message)
            Throw
        End Try
        Try
            cont.ValidarRegionFinal()
            myErrorProvider.SetError(iRegion, String.Empty)
        Catch ex As Exception
            myErrorProvider.SetError(iRegion, ex.Message)
            Throw
        End Try
    End Sub

    Public Sub ValidarConductor(ByVal dsk As Obrator.AnalogDisk.Disk, _
            ByVal iConductor As DevExpress.XtraEditors.ImageComboBoxEdit)
        cont = New AnalogDiskController(dsk)
        Try
            cont.ValidarConductor()
            myErrorProvider.SetError(iConductor, String.Empty)
        Catch ex As Exception
            myErrorProvider.SetError(iConductor, ex.Message)
            Throw
        End Try
    End Sub

    Public Sub ValidarVehiculo(ByVal dsk As Obrator.AnalogDisk.Disk, _
            ByVal iVehiculo As DevExpress.XtraEditors.ImageComboBoxEdit)
        cont = New AnalogDiskController(dsk)
        Try
            cont.ValidarVehiculo()
            myErrorProvider.SetError(iVehiculo, String.Empty)
        Catch ex As Exception
            myErrorProvider.SetError(iVehiculo, ex.Message)
            Throw
        End Try
    End Sub

    Public Sub ValidarFechaInicial(ByVal dsk As Obrator.AnalogDisk.Disk, _
            ByVal iFecha As DevExpress.XtraEditors.DateEdit)
        cont = New AnalogDiskController(dsk)
        Try
            cont.ValidarFechaInicial()
            myErrorProvider.SetError(iFecha, String.Empty)
        Catch ex As Exception
            myErrorProvider.SetError(iFecha, ex.Message)
            Throw
        End Try
    End Sub

    Public Sub ValidarKmsIniciales(ByVal dsk As Obrator.AnalogDisk.Disk, _
            ByVal iKm As DevExpress.XtraEditors.TextEdit)
        cont = New AnalogDiskController(dsk)
        Try
            cont.ValidarKmsIniciales()
            myErrorProvider.SetError(iKm, String.Empty)
        Catch ex As Exception
            myErrorProvider.SetError(iKm, ex.Message)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Only the final-readings editor gets the error, including when the final reading is lower
    ''' than the initial one.
    ''' </summary>
    Public Sub ValidarKmsFinales(ByVal dsk As Obrator.AnalogDisk.Disk, _
            ByVal iKmIniciales As DevExpress.XtraEditors.TextEdit, ByVal iKmFinales As DevExpress.XtraEditors.TextEdit)
        cont = New AnalogDiskController(dsk)
        Try
            cont.ValidarKmsFinales()
            myErrorProvider.SetError(iKmFinales, String.Empty)
        Catch ex As Exception
            myErrorProvider.SetError(iKmFinales, ex.Message)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Nothing is written unless every IsValidToSave rule passes and the user answers Yes.
    ''' Exceptions from the save itself reach the caller.
    ''' </summary>
    Public Sub GrabarDisco(ByVal dsk As Obrator.AnalogDisk.Disk)
        If cont.IsValidToSave(dsk) Then
            If MsgBox(My.Resources.resDiscosAnalogicos.Question_GrabarDisco, MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                cont.GrabarDisco(dsk)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Looks up the driver and vehicle records to build the destination path, creates its folder
    ''' when missing, then saves the image as JPEG. Any failure, including a failed lookup, is
    ''' rethrown as an ApplicationException that carries the original message in its text.
    ''' </summary>
    Public Sub GrabarImagen(ByVal imgDisc As System.Drawing.Image, ByVal dsk As Obrator.AnalogDisk.Disk)
        Try
            Dim path As String
            Dim matricula As DigitalData.Dictionary.DataVEH
            Dim tarjeta As New DigitalData.Dictionary.DataXOF()

            'Pasar a path
            tarjeta = DigitalData.Dictionary.DataXOF.Find(App.GetInstance.User, dsk.IdConductor)
            matricula = New DigitalData.Dictionary.DataVEH()
            matricula = DigitalData.Dictionary.DataVEH.Find(App.GetInstance.User, dsk.IdVehiculo)

            ' In this system's path form: the image codec opens the file natively, past MONO_IOMAP.
            path = DigitalData.GestorPaths.GetDestinationImageDisc(My.Settings.path_XOF, dsk.FechaInicial, matricula.Matricula, tarjeta.CardNumber14).Replace("\"c, System.IO.Path.DirectorySeparatorChar)

            ' CreateDirectory also creates any missing parent folders on the way.
            If Not System.IO.Directory.Exists(System.IO.Path.GetDirectoryName(path)) Then
                System.IO.Directory.CreateDirectory(System.IO.Path.GetDirectoryName(path))
            End If

            imgDisc.Save(path, System.Drawing.Imaging.ImageFormat.Jpeg)
        Catch ex As Exception
            Throw New ApplicationException("Error al grabar la imágen del disco." & vbCrLf & ex.Message)
        End Try
    End Sub


End Class
