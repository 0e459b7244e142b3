Imports DigitalData.Reports

''' <summary>
''' Fills DevExpress image combos with vehicle registrations, led by a fixed -1 row for all
''' vehicles; each overload narrows down to the five-argument FillCombo, which does the work.
''' </summary>
Public Class Vehiculo

    Private Shared _vehicles As VehicleCollection
    Public Const TODOS As Integer = -1


    ''' <summary>
    ''' Shortcut for all fleets, vehicle type 0, with inactive vehicles included.
    ''' </summary>
    Public Shared Sub FillCombo(ByVal combo As DevExpress.XtraEditors.ImageComboBoxEdit)
        FillCombo(combo, DigitalData.Dominio.Flota.TODAS, 0, True)
    End Sub

    Public Shared Sub FillCombo(ByVal _ctl As DevExpress.XtraEditors.ImageComboBoxEdit, ByVal _flota As DigitalData.Dominio.Flota, Optional ByVal _tipoVehiculo As DigitalData.Dominio.Vehiculo.eVehicleType = 0, Optional ByVal _visualizarInactivos As Boolean = True)
        ' Passes Nothing as the responsible contact and keeps the caller's fleet, type and
        ' inactive choice.
        FillCombo(_ctl, Nothing, _flota, _tipoVehiculo, _visualizarInactivos)
    End Sub

    Public Shared Sub FillCombo(ByVal _ctl As DevExpress.XtraEditors.ImageComboBoxEdit, ByVal _responsable As DigitalData.Dominio.Contacto, ByVal _flota As DigitalData.Dominio.Flota, Optional ByVal _tipoVehiculo As DigitalData.Dominio.Vehiculo.eVehicleType = 0, Optional ByVal _visualizarInactivos As Boolean = True)
        Dim _situationType As eActualSituation
        ' Inactive vehicles appear only when asked for.
        If _visualizarInactivos Then _situationType = eActualSituation.Todos Else _situationType = eActualSituation.Activos

        Dim imageCollection As DevExpress.XtraEditors.Controls.ImageComboBoxItemCollection = _ctl.Properties.Items
        ' Clearing first means a refill replaces the old list instead of appending to it.
        _ctl.Properties.Items.Clear()

        imageCollection.BeginUpdate()
        ' The -1 row is added before the connection check, so even an offline combo has one
        ' selectable row.
        imageCollection.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem(My.Resources.ObratorLocal.Todos, TODOS, 0))

        Dim myApp As App = App.GetInstance
        ' Offline, the batch is closed before leaving, and DropDownRows and SelectedIndex are left
        ' as they were.
        If Not myApp.IsDBConnected Then imageCollection.EndUpdate() : Exit Sub

        Try
            Dim myVechicles As VehicleCollection = VehicleCollection.DoRead(myApp.User, _situationType, _responsable, _flota, _tipoVehiculo, True, True, False)
            If myVechicles IsNot Nothing Then
                For Each myVehicle As DigitalData.Dominio.Vehiculo In myVechicles
                    ' Shows the registration; the item value is the vehicle id.
                    imageCollection.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem(myVehicle.Matricula, myVehicle.Id, 0))
                Next
            End If
        Finally
            ' EndUpdate sits in Finally so a failing DoRead still closes the update batch; the
            ' exception then propagates and the two lines below are skipped.
            imageCollection.EndUpdate()
        End Try

        _ctl.Properties.DropDownRows = 20
        ' Index 0 is always the -1 row here, so a fresh fill starts on "all vehicles".
        _ctl.SelectedIndex = 0
    End Sub

End Class
