Imports MySql.Data.MySqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid

''' <summary>
''' Jobs J30-J35: the maintenance forms of drivers, vehicles, fleets, contacts, models and
''' revisions, opened as their menu handlers open them, on the program's database.
''' </summary>
Public Class MaintenanceJobsTests

    Private Shared ReadOnly Tag As String = Guid.NewGuid.ToString("N").Substring(0, 6)

    ''' <summary>A value read from the program's database with the test's own parameters.</summary>
    Friend Shared Function Scalar(ByVal sql As String, ParamArray values() As Object) As Object
        Using cn As New MySqlConnection("Server=127.0.0.1;Port=3306;Uid=obrator;Pwd=obrator;SslMode=None;Database=" & ProgramHarness.DbName)
            cn.Open()
            Using cmd As New MySqlCommand(sql, cn)
                For i As Integer = 0 To values.Length - 1
                    cmd.Parameters.AddWithValue("@p" & i, values(i))
                Next
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    Private Shared Function Spain() As Global.DigitalData.Dictionary.Country
        Return Global.DigitalData.Dictionary.Country.All.First(Function(c) c.Prefix = 34)
    End Function

    ''' <summary>A message of DigitalData's own resources (its My.Resources are not visible here).</summary>
    Friend Shared Function DataText(ByVal resource As String, ByVal key As String) As String
        Return New Resources.ResourceManager("DigitalData." & resource, GetType(Global.DigitalData.Engine).Assembly).GetString(key)
    End Function

    Private Shared Function LastMessage() As String
        ProgramHarness.Pump(100)
        Return Dialogs.Texts.LastOrDefault
    End Function

    <Fact>
    Public Sub J35_ContactsAreAddedEditedAndDeleted()
        ProgramHarness.Start()
        Dialogs.Clear()
        Dim name As String = "Contacto " & Tag
        Using frm As New Obrator.mantContactos
            frm.Show()
            ProgramHarness.Pump()
            Dim iName As TextEdit = ProgramHarness.Field(Of TextEdit)(frm, "iName")
            Dim iPhone As TextEdit = ProgramHarness.Field(Of TextEdit)(frm, "iPhoneNumber")
            Dim iMail As TextEdit = ProgramHarness.Field(Of TextEdit)(frm, "iEMail")
            Dim cb As ImageComboBoxEdit = ProgramHarness.Field(Of ImageComboBoxEdit)(frm, "cbCountries")

            ProgramHarness.Raise(frm, "btnContactoNuevo_Click")
            Obrator.UI.Country.SelectItem(cb, Spain())
            iPhone.Text = "612345678"
            ProgramHarness.Raise(frm, "btnSave_Click")
            Assert.Equal(Obrator.My.Resources.resmantContactos.NombreContactoInvalido, LastMessage())
            iName.Text = name
            iMail.Text = "no-es-un-correo"
            ProgramHarness.Raise(frm, "btnSave_Click")
            Assert.Equal(Obrator.My.Resources.resMantenimientos.CorreoEInvalido, LastMessage())
            iMail.Text = "contacto@example.com"
            iPhone.Text = "61234"
            ProgramHarness.Raise(frm, "btnSave_Click")
            Assert.Equal(Obrator.My.Resources.resmantContactos.TelefonoContactoInvalido, LastMessage())
            iPhone.Text = "612345678"
            ProgramHarness.Raise(frm, "btnSave_Click")
            Dim id As Object = Scalar("SELECT id FROM DTCONTACT WHERE name=@p0 AND phoneNumber='612345678' AND eMail='contacto@example.com'", name)
            Assert.NotNull(id)

            ' Edit: the contact is focused in the grid, then changed and saved.
            Dim view As GridView = ProgramHarness.Field(Of GridView)(frm, "gridViewContactos")
            Dim items() As Global.DigitalData.Dominio.Contacto = ProgramHarness.Field(Of Object)(frm, "gridContactos").DataSource
            Dim item As Global.DigitalData.Dominio.Contacto = items.Single(Function(c) c.Name = name)
            Obrator.UI.Contacto.SelectItem(view, item)
            ProgramHarness.Pump()
            Assert.Equal(name, iName.Text)
            ProgramHarness.Raise(frm, "btnEdit_Click")
            iPhone.Text = "698765432"
            ProgramHarness.Raise(frm, "btnSave_Click")
            Assert.Equal("698765432", CStr(Scalar("SELECT phoneNumber FROM DTCONTACT WHERE id=@p0", id)))

            ' Delete: marked in the grid and confirmed.
            items = ProgramHarness.Field(Of Object)(frm, "gridContactos").DataSource
            items.Single(Function(c) c.Name = name).IsSelected = True
            Dialogs.Answers.Enqueue(DialogResult.OK)
            ProgramHarness.Raise(frm, "btnDelete_Click")
            Assert.Null(Scalar("SELECT id FROM DTCONTACT WHERE id=@p0", id))
            frm.Close()
        End Using
    End Sub

    ''' <summary>Types a value into a bound editor and hands it to its binding, as leaving the editor does.</summary>
    Friend Shared Sub Put(ByVal ctl As Control, ByVal value As Object)
        If TypeOf ctl Is CheckEdit Then
            DirectCast(ctl, CheckEdit).Checked = CBool(value)
        ElseIf TypeOf ctl Is BaseEdit Then
            DirectCast(ctl, BaseEdit).EditValue = value
        Else
            ctl.Text = CStr(value)
        End If
        For Each b As Binding In ctl.DataBindings
            b.WriteValue()
        Next
    End Sub

    ''' <summary>Focuses the first row of a grid view that the test picks, as a click on it does.</summary>
    Friend Shared Sub FocusRow(Of T)(ByVal view As GridView, ByVal pick As Func(Of T, Boolean))
        For h As Integer = 0 To view.RowCount - 1
            If pick(CType(view.GetRow(h), T)) Then
                view.FocusedRowHandle = h
                ProgramHarness.Pump()
                Return
            End If
        Next
        Throw New InvalidOperationException("No such row")
    End Sub

    <Fact>
    Public Sub J35_VehicleModelsAreAddedEditedAndDeleted()
        ProgramHarness.Start()
        Dialogs.Clear()
        Dim brand As String = "Marca" & Tag
        Using frm As New Obrator.mantModelosVehiculo
            frm.Show()
            ProgramHarness.Pump()
            Dim iMarca As Control = ProgramHarness.Field(Of Control)(frm, "iMarca")
            Dim iModelo As Control = ProgramHarness.Field(Of Control)(frm, "iModelo")
            Dim cbo As ImageComboBoxEdit = ProgramHarness.Field(Of ImageComboBoxEdit)(frm, "cboModelos")
            ProgramHarness.Raise(frm, "btnNew_Click")
            Put(iMarca, brand)
            Put(iModelo, "")
            ProgramHarness.Raise(frm, "btnSave_Click")
            Assert.Equal(DataText("Validation", "GenericError"), LastMessage())
            Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM DTMODEL WHERE Brand=@p0", brand)))
            Put(iModelo, "M1")
            ProgramHarness.Raise(frm, "btnSave_Click")
            Assert.Equal(Obrator.My.Resources.resmantModelosVehiculo.InfoSaveOK, LastMessage())
            Dim id As Integer = CInt(Scalar("SELECT Id FROM DTMODEL WHERE Brand=@p0 AND Model='M1'", brand))
            ' The same brand and model again is refused.
            ProgramHarness.Raise(frm, "btnNew_Click")
            Put(iMarca, brand)
            Put(iModelo, "M1")
            ProgramHarness.Raise(frm, "btnSave_Click")
            Assert.Equal(DataText("Validation", "GenericError"), LastMessage())
            Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM DTMODEL WHERE Brand=@p0", brand)))
            ' Edit: picked in the combo, renamed, saved.
            cbo.EditValue = id
            ProgramHarness.Pump()
            Assert.Equal(brand, iMarca.Text)
            Put(iModelo, "M2")
            ProgramHarness.Raise(frm, "btnSave_Click")
            Assert.Equal("M2", CStr(Scalar("SELECT Model FROM DTMODEL WHERE Id=@p0", id)))
            ' Delete, confirmed.
            Dialogs.Answers.Enqueue(DialogResult.Yes)
            ProgramHarness.Raise(frm, "btnDelete_Click")
            Assert.Null(Scalar("SELECT Id FROM DTMODEL WHERE Id=@p0", id))
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub J35_RefrigerationModelsAreAddedEditedAndDeleted()
        ProgramHarness.Start()
        Dialogs.Clear()
        Dim name As String = "Frio " & Tag
        Using frm As New Obrator.mantModelosR
            frm.Show()
            ProgramHarness.Pump()
            Dim iNombre As TextEdit = ProgramHarness.Field(Of TextEdit)(frm, "iNombre")
            Dim iHoras As SpinEdit = ProgramHarness.Field(Of SpinEdit)(frm, "iHorasFuncionamiento")
            ProgramHarness.Raise(frm, "btnModeloRNuevo_Click")
            iHoras.Value = 1500
            ProgramHarness.Raise(frm, "btnSave_Click")
            Assert.Equal(Obrator.My.Resources.resmantModelosRefrijerados.NombreModeloInvalido, LastMessage())
            iNombre.Text = name
            ProgramHarness.Raise(frm, "btnSave_Click")
            Dim id As Object = Scalar("SELECT Id FROM DTMODELR WHERE Name=@p0", name)
            Assert.NotNull(id)
            ' The same name again is refused.
            ProgramHarness.Raise(frm, "btnModeloRNuevo_Click")
            iNombre.Text = name
            Dialogs.Clear()
            ProgramHarness.Raise(frm, "btnSave_Click")
            Assert.Equal(Obrator.My.Resources.resmantModelosRefrijerados.NombreModeloInvalido, LastMessage())
            ProgramHarness.Raise(frm, "btnCancel_Click")
            ' Edit the one in the grid.
            Dim view As GridView = ProgramHarness.Field(Of GridView)(frm, "gridViewModeloR")
            Dim items() As Global.DigitalData.Dominio.ModeloRefrijeracion = ProgramHarness.Field(Of Object)(frm, "gridModeloR").DataSource
            FocusRow(view, Function(m As Global.DigitalData.Dominio.ModeloRefrijeracion) m.Name = name)
            ProgramHarness.Pump()
            Assert.Equal(name, iNombre.Text)
            ProgramHarness.Raise(frm, "btnEdit_Click")
            iHoras.Value = 2500
            ProgramHarness.Raise(frm, "btnSave_Click")
            Assert.Equal(2500, CInt(Scalar("SELECT WorkHours FROM DTMODELR WHERE Id=@p0", id)))
            ' Delete, marked and confirmed.
            items = ProgramHarness.Field(Of Object)(frm, "gridModeloR").DataSource
            items.Single(Function(m) m.Name = name).IsSelected = True
            Dialogs.Answers.Enqueue(DialogResult.OK)
            ProgramHarness.Raise(frm, "btnDelete_Click")
            Assert.Null(Scalar("SELECT Id FROM DTMODELR WHERE Id=@p0", id))
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub J35_RevisionTypesAreAddedEditedAndDeleted()
        ProgramHarness.Start()
        Dialogs.Clear()
        Dim name As String = "ITV " & Tag
        Using frm As New Obrator.mantTiposRevision
            frm.Show()
            ProgramHarness.Pump()
            Dim iName As Control = ProgramHarness.Field(Of Control)(frm, "TextEdit1")
            Dim iDesc As Control = ProgramHarness.Field(Of Control)(frm, "MemoEdit1")
            Dim cbo As ImageComboBoxEdit = ProgramHarness.Field(Of ImageComboBoxEdit)(frm, "cboTiposRevision")
            ProgramHarness.Raise(frm, "btnAdd_Click")
            Put(ProgramHarness.Field(Of Control)(frm, "iTiposPeriodo"), Global.DigitalData.Dominio.TipoRevision.TiempoProximaRevision.Meses)
            Put(iDesc, "Inspeccion")
            Put(iName, "")
            ProgramHarness.Raise(frm, "btnOk_Click")
            Assert.Equal(String.Format(Obrator.My.Resources.resmantTiposRevision.ErrorSave, DataText("Validation", "GenericError")), LastMessage())
            Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM DTREVTYPE WHERE Description='Inspeccion'")))
            Put(iName, name)
            ProgramHarness.Raise(frm, "btnOk_Click")
            Assert.Equal(Obrator.My.Resources.resmantTiposRevision.InfoSaveOk, LastMessage())
            Dim id As Integer = CInt(Scalar("SELECT Id FROM DTREVTYPE WHERE Name=@p0", name))
            ' Edit: picked in the combo, described again, saved.
            cbo.EditValue = id
            ProgramHarness.Pump()
            Assert.Equal(name, iName.Text)
            Put(iDesc, "Inspeccion tecnica")
            ProgramHarness.Raise(frm, "btnOk_Click")
            Assert.Equal("Inspeccion tecnica", CStr(Scalar("SELECT Description FROM DTREVTYPE WHERE Id=@p0", id)))
            ' Delete, confirmed.
            Dialogs.Answers.Enqueue(DialogResult.Yes)
            ProgramHarness.Raise(frm, "btnDelete_Click")
            Assert.Equal(Obrator.My.Resources.resmantTiposRevision.QuestionDelete, LastMessage())
            ' A deleted type is kept, disabled and marked, for the revisions already made.
            Assert.Equal("[inactiva] " & name, CStr(Scalar("SELECT Name FROM DTREVTYPE WHERE Id=@p0", id)))
            frm.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Runs a step that opens a modal form of type T, acting on that form once it shows and then
    ''' closing it, as the user would.
    ''' </summary>
    Friend Shared Sub OnModal(Of T As Form)(ByVal opens As Action, ByVal act As Action(Of T))
        Dim seen As Boolean = False
        Dim tm As New Timer With {.Interval = 100}
        AddHandler tm.Tick, Sub()
                                For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                    If TypeOf f Is T AndAlso f.Visible AndAlso f.Modal AndAlso Not seen Then
                                        seen = True
                                        tm.Stop()
                                        Try
                                            act(DirectCast(f, T))
                                        Finally
                                            f.Close()
                                        End Try
                                    End If
                                Next
                            End Sub
        tm.Start()
        Try
            opens()
        Finally
            tm.Dispose()
        End Try
        Assert.True(seen, GetType(T).Name & " did not open")
    End Sub

    <Fact>
    Public Sub J34_FleetsAreSavedEditedDeletedAndTheirFtpVerified()
        ProgramHarness.Start()
        Dialogs.Clear()
        Dim contact As Global.DigitalData.Dominio.Contacto = Global.DigitalData.Dominio.Contacto.CreateNew("Jefe " & Tag, Spain(), "655443322", "")
        Dim nameA As String = "Flota A " & Tag, nameB As String = "Flota B " & Tag, nameC As String = "Flota C " & Tag
        Dim idC As Integer

        Using frm As New Obrator.mantFlotas
            frm.Show()
            ProgramHarness.Pump()
            Dim iName As TextEdit = ProgramHarness.Field(Of TextEdit)(frm, "iName")
            Dim cbContacts As ImageComboBoxEdit = ProgramHarness.Field(Of ImageComboBoxEdit)(frm, "cbContacts")
            Dim iServer As TextEdit = ProgramHarness.Field(Of TextEdit)(frm, "iServidorFTP")
            Dim iUser As TextEdit = ProgramHarness.Field(Of TextEdit)(frm, "iUsuarioObratorWeb")
            Dim iPwd As TextEdit = ProgramHarness.Field(Of TextEdit)(frm, "iPwdObratorWeb")
            Dim view As GridView = ProgramHarness.Field(Of GridView)(frm, "gridViewFlotas")

            ProgramHarness.Raise(frm, "btnFlotaNuevo_Click")
            Obrator.UI.Contacto.SelectItem(cbContacts, contact)
            ProgramHarness.Raise(frm, "btnSave_Click")
            Assert.Equal(Obrator.My.Resources.resmantFlotas.NombreFlotaInvalido, LastMessage())
            iName.Text = nameA
            ProgramHarness.Field(Of CheckEdit)(frm, "chk_ActivarObratorWeb").Checked = True
            iServer.Text = "127.0.0.1:2121"
            iUser.Text = "obrator"
            iPwd.Text = "wrong"
            ProgramHarness.Raise(frm, "btnVerificarFTP_Click")
            Assert.Equal(Obrator.My.Resources.resmantFlotas.SinEstablecerConexionConfiguracion, LastMessage())
            iPwd.Text = "obrator"
            ProgramHarness.Raise(frm, "btnVerificarFTP_Click")
            Assert.Equal(Obrator.My.Resources.resParametrosGenerales.VerificacionOk, LastMessage())
            ' A fleet's server is saved as a bare address: the port is refused.
            ProgramHarness.Raise(frm, "btnSaveAndNew_Click")
            Assert.Equal(Obrator.My.Resources.resmantFlotas.ServidorFTPIncorrecto, LastMessage())
            iServer.Text = "127.0.0.1"
            ProgramHarness.Raise(frm, "btnSaveAndNew_Click")
            Dim idA As Object = Scalar("SELECT Id FROM DTFLOTA WHERE Name=@p0 AND IdContact=@p1", nameA, contact.Id)
            Assert.NotNull(idA)
            ' The FTP password is kept encrypted.
            Dim stored As String = CStr(Scalar("SELECT PasswordFTP FROM DTFLOTA WHERE Id=@p0", idA))
            Assert.NotEqual("obrator", stored)
            Assert.Equal("obrator", Ixtavex.Security.Encryption.Base64_Decrypt("ENCRYPTION_KEY_PLACEHOLDER", stored))
            ' Save and new left the form ready for the next one.
            Assert.Equal("", iName.Text)
            iName.Text = nameB
            Obrator.UI.Contacto.SelectItem(cbContacts, contact)
            ProgramHarness.Raise(frm, "btnSave_Click")
            Dim idB As Object = Scalar("SELECT Id FROM DTFLOTA WHERE Name=@p0", nameB)
            Assert.NotNull(idB)
            ProgramHarness.Raise(frm, "btnFlotaNuevo_Click")
            iName.Text = nameC
            Obrator.UI.Contacto.SelectItem(cbContacts, contact)
            ProgramHarness.Raise(frm, "btnSave_Click")
            idC = CInt(Scalar("SELECT Id FROM DTFLOTA WHERE Name=@p0", nameC))

            ' Edit A; its password comes back decrypted.
            FocusRow(view, Function(f As Global.DigitalData.Dominio.Flota) f.Name = nameA)
            Assert.Equal("obrator", iPwd.Text)
            ProgramHarness.Raise(frm, "btnEdit_Click")
            ProgramHarness.Field(Of TextEdit)(frm, "iCIF").Text = "B12345678"
            ProgramHarness.Raise(frm, "btnSave_Click")
            Assert.Equal("B12345678", CStr(Scalar("SELECT CIF FROM DTFLOTA WHERE Id=@p0", idA)))

            ' The contacts button opens the contacts' maintenance and refills the list.
            FocusRow(view, Function(f As Global.DigitalData.Dominio.Flota) f.Name = nameA)
            ProgramHarness.Raise(frm, "btnEdit_Click")
            OnModal(Of Obrator.mantContactos)(Sub() ProgramHarness.Raise(frm, "btnContactos_Click"), Sub(c) Assert.True(c.Visible))
            ProgramHarness.Raise(frm, "btnCancel_Click")

            ' B is deleted.
            FocusRow(view, Function(f As Global.DigitalData.Dominio.Flota) f.Name = nameB)
            view.SetRowCellValue(view.FocusedRowHandle, "IsSelected", True)
            Assert.True(ProgramHarness.Field(Of Control)(frm, "btnDelete").Enabled)
            Dialogs.Answers.Enqueue(DialogResult.OK)
            ProgramHarness.Raise(frm, "btnDelete_Click")
            Assert.Null(Scalar("SELECT Id FROM DTFLOTA WHERE Id=@p0", idB))
            frm.Close()
        End Using

        ' Later C gets a vehicle with a notice still to send: C can no longer be deleted.
        Dim idVeh As Integer = CInt(Scalar("SELECT COALESCE(MAX(Id),0)+1 FROM DTVEH"))
        Scalar("INSERT INTO DTVEH (Id, IdORG, IdFlota, CountryCode, Matricula, Bastidor, CompanyInDate, CompanyOutDate, CreateDate) VALUES (@p0, 1, @p1, 17, @p2, '', '2020-01-01', '2000-01-01', NOW())", idVeh, idC, "C" & Tag)
        Scalar("INSERT INTO DTAVISOS (Id, Content, SmsPhoneNumber, SmsCountryCode, DateCreated, DateSmsSended, MotivoAvisoCode, UseFlotaContactToNotify) " & _
               "SELECT COALESCE(MAX(Id),0)+1, 'descarga', '655443322', 34, NOW(), '2000-01-01', @p0, 1 FROM DTAVISOS", "download.tacho." & idVeh & ".2026.1.1")
        Using frm As New Obrator.mantFlotas
            frm.Show()
            ProgramHarness.Pump()
            Dim view As GridView = ProgramHarness.Field(Of GridView)(frm, "gridViewFlotas")
            FocusRow(view, Function(f As Global.DigitalData.Dominio.Flota) f.Name = nameC)
            view.SetRowCellValue(view.FocusedRowHandle, "IsSelected", True)
            Assert.False(ProgramHarness.Field(Of Control)(frm, "btnDelete").Enabled)
            Assert.Equal(Obrator.My.Resources.resMantenimientos.AvisosPendientesEnvioSinCiertasModificaciones, ProgramHarness.Field(Of Control)(frm, "iStatus").Text)
            frm.Close()
        End Using
    End Sub

End Class
