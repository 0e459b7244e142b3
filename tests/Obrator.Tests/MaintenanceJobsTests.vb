Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid

''' <summary>
''' The maintenance forms of drivers, vehicles, fleets, contacts, models and
''' revisions, opened as their menu handlers open them, on the program's database.
''' </summary>
Public Class MaintenanceJobsTests

    ''' <summary>
    ''' Six hex characters taken from a new GUID once per test run and shared by every test here;
    ''' appended to names, plates and card numbers so that queries by name find only the rows this
    ''' run created, even on a database that keeps rows from earlier runs.
    ''' </summary>
    Private Shared ReadOnly Tag As String = Guid.NewGuid.ToString("N").Substring(0, 6)

    ''' <summary>
    ''' The first country whose Prefix is 34; First throws InvalidOperationException if the country
    ''' list has none, which fails whichever test asked.
    ''' </summary>
    Private Shared Function Spain() As Global.DigitalData.Dictionary.Country
        Return Global.DigitalData.Dictionary.Country.All.First(Function(c) c.Prefix = 34)
    End Function

    ''' <summary>A message of DigitalData's own resources (its My.Resources are not visible here).</summary>
    Friend Shared Function DataText(ByVal resource As String, ByVal key As String) As String
        ' Reads a string from the resources whose base name is "DigitalData." plus the given name,
        ' looked up in the assembly that holds Engine, in the current UI culture; for example
        ' DataText("Validation", "GenericError") gives the GenericError entry of
        ' DigitalData.Validation. A key that is not there gives Nothing, so an assertion against
        ' it would fail.
        Return New Resources.ResourceManager("DigitalData." & resource, GetType(Global.DigitalData.Engine).Assembly).GetString(key)
    End Function

    ''' <summary>
    ''' Pumps before reading so that a message raised by events still queued is recorded first;
    ''' gives Nothing when no message was recorded. A step that shows no message leaves the previous
    ''' text as the latest, so two equal messages in a row prove nothing unless Dialogs is cleared
    ''' between them.
    ''' </summary>
    Private Shared Function LastMessage() As String
        ProgramHarness.Pump(100)
        Return Dialogs.Texts.LastOrDefault
    End Function

    ''' <summary>
    ''' Each save below leaves exactly one field wrong, so the message it shows tells which check
    ''' refused it: name, then e-mail, then phone.
    ''' </summary>
    <Fact>
    Public Sub ContactsAreAddedEditedAndDeleted()
        ' Start comes before any form is built, and Clear drops messages and answers left by
        ' earlier tests.
        ProgramHarness.Start()
        Dialogs.Clear()
        Dim name As String = "Contacto " & Tag
        ' Shown and pumped before any field is touched so that the form's load handlers have
        ' filled its lists and editors.
        Using frm As New Obrator.mantContactos
            frm.Show()
            ProgramHarness.Pump()
            Dim iName As TextEdit = ProgramHarness.Field(Of TextEdit)(frm, "iName")
            Dim iPhone As TextEdit = ProgramHarness.Field(Of TextEdit)(frm, "iPhoneNumber")
            Dim iMail As TextEdit = ProgramHarness.Field(Of TextEdit)(frm, "iEMail")
            Dim cb As ImageComboBoxEdit = ProgramHarness.Field(Of ImageComboBoxEdit)(frm, "cbCountries")

            ' New mode first: the save below then inserts a row instead of changing the focused
            ' one.
            ProgramHarness.Raise(frm, "btnContactoNuevo_Click")
            Obrator.UI.Country.SelectItem(cb, Spain())
            iPhone.Text = "612345678"
            ' The name is still empty, so the refusal expected is the one for the name.
            ProgramHarness.Raise(frm, "btnSave_Click")
            Assert.Equal(Obrator.My.Resources.resmantContactos.NombreContactoInvalido, LastMessage())
            iName.Text = name
            iMail.Text = "no-es-un-correo"
            ' Name now set, the mail without an at-sign is what the save refuses.
            ProgramHarness.Raise(frm, "btnSave_Click")
            Assert.Equal(Obrator.My.Resources.resMantenimientos.CorreoEInvalido, LastMessage())
            iMail.Text = "contacto@example.com"
            iPhone.Text = "61234"
            ' Five digits: the phone is refused while name and mail are valid.
            ProgramHarness.Raise(frm, "btnSave_Click")
            Assert.Equal(Obrator.My.Resources.resmantContactos.TelefonoContactoInvalido, LastMessage())
            iPhone.Text = "612345678"
            ProgramHarness.Raise(frm, "btnSave_Click")
            ' The row is looked up by all three values, so a match shows that each of them reached
            ' the table; @p0 takes the first value after the query.
            Dim id As Object = Scalar("SELECT id FROM DTCONTACT WHERE name=@p0 AND phoneNumber='612345678' AND eMail='contacto@example.com'", name)
            Assert.NotNull(id)

            ' Edit: the contact is focused in the grid, then changed and saved.
            Dim view As GridView = ProgramHarness.Field(Of GridView)(frm, "gridViewContactos")
            ' The grid's DataSource is read as an array of contacts; if it were another kind of
            ' list this assignment would throw.
            Dim items() As Global.DigitalData.Dominio.Contacto = ProgramHarness.Field(Of Object)(frm, "gridContactos").DataSource
            ' Single throws unless exactly one contact has the name, which the tag keeps unique to
            ' this run.
            Dim item As Global.DigitalData.Dominio.Contacto = items.Single(Function(c) c.Name = name)
            Obrator.UI.Contacto.SelectItem(view, item)
            ' Pumped so the focus change reaches the form and the editors show the focused
            ' contact, which the next assertion checks.
            ProgramHarness.Pump()
            Assert.Equal(name, iName.Text)
            ProgramHarness.Raise(frm, "btnEdit_Click")
            iPhone.Text = "698765432"
            ProgramHarness.Raise(frm, "btnSave_Click")
            ' Compared by the id found earlier, so the edit must have changed this row and not
            ' added a new one.
            Assert.Equal("698765432", CStr(Scalar("SELECT phoneNumber FROM DTCONTACT WHERE id=@p0", id)))

            ' Delete: marked in the grid and confirmed.
            items = ProgramHarness.Field(Of Object)(frm, "gridContactos").DataSource
            ' The list is read again after the saves rather than reusing the earlier array, so the
            ' mark is set on the object the grid now shows; IsSelected is what the delete acts on.
            items.Single(Function(c) c.Name = name).IsSelected = True
            ' The delete asks for confirmation; the answer is queued before the click so it is
            ' waiting when the question comes.
            Dialogs.Answers.Enqueue(DialogResult.OK)
            ProgramHarness.Raise(frm, "btnDelete_Click")
            Assert.Null(Scalar("SELECT id FROM DTCONTACT WHERE id=@p0", id))
            frm.Close()
        End Using
    End Sub

    ''' <summary>Types a value into a bound editor and hands it to its binding, as leaving the editor does.</summary>
    Friend Shared Sub Put(ByVal ctl As Control, ByVal value As Object)
        ' CheckEdit is tested before BaseEdit because a CheckEdit is itself a BaseEdit; the second
        ' branch would store the raw value instead of a Boolean in Checked.
        If TypeOf ctl Is CheckEdit Then
            DirectCast(ctl, CheckEdit).Checked = CBool(value)
        ElseIf TypeOf ctl Is BaseEdit Then
            DirectCast(ctl, BaseEdit).EditValue = value
        Else
            ' Controls that are not DevExpress editors are set through Text, so the value goes in
            ' as a string.
            ctl.Text = CStr(value)
        End If
        ' WriteValue pushes the control's value into its bound object at once, instead of waiting
        ' for the control to lose focus and validate; a control with no bindings just keeps the
        ' value shown.
        For Each b As Binding In ctl.DataBindings
            b.WriteValue()
        Next
    End Sub

    ''' <summary>Focuses the first row of a grid view that the test picks, as a click on it does.</summary>
    Friend Shared Sub FocusRow(Of T)(ByVal view As GridView, ByVal pick As Func(Of T, Boolean))
        ' Handles run from 0 to RowCount - 1, which on a view without groups are the data rows in
        ' their shown order; the first row the test picks wins.
        For h As Integer = 0 To view.RowCount - 1
            ' CType throws if a row is not of type T, so the picker's parameter type must match
            ' the grid's row class.
            If pick(CType(view.GetRow(h), T)) Then
                view.FocusedRowHandle = h
                ' Pumped so the form's focused-row handling fills its detail editors before the
                ' test reads them.
                ProgramHarness.Pump()
                Return
            End If
        Next
        ' No row matched: the test fails here rather than editing whatever row was focused before.
        Throw New InvalidOperationException("No such row")
    End Sub

    ''' <summary>
    ''' Brand and model together make a model unique: an empty model and a repeated pair are both
    ''' refused with the library's generic validation message.
    ''' </summary>
    <Fact>
    Public Sub VehicleModelsAreAddedEditedAndDeleted()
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
            ' Put is used because these editors are bound: a plain Text change would not reach the
            ' object the save reads.
            Put(iModelo, "")
            ProgramHarness.Raise(frm, "btnSave_Click")
            Assert.Equal(DataText("Validation", "GenericError"), LastMessage())
            ' The refused save wrote nothing for this brand; COUNT(*) comes back as a Long, hence
            ' the 0L.
            Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM DTMODEL WHERE Brand=@p0", brand)))
            Put(iModelo, "M1")
            ProgramHarness.Raise(frm, "btnSave_Click")
            Assert.Equal(Obrator.My.Resources.resmantModelosVehiculo.InfoSaveOK, LastMessage())
            ' The new model's Id is kept to choose it in the combo and to check the edit and the
            ' delete.
            Dim id As Integer = CInt(Scalar("SELECT Id FROM DTMODEL WHERE Brand=@p0 AND Model='M1'", brand))
            ' The same brand and model again is refused.
            ProgramHarness.Raise(frm, "btnNew_Click")
            Put(iMarca, brand)
            Put(iModelo, "M1")
            ProgramHarness.Raise(frm, "btnSave_Click")
            Assert.Equal(DataText("Validation", "GenericError"), LastMessage())
            ' Still one row for the brand after the duplicate: the refusal happened before
            ' anything was written.
            Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM DTMODEL WHERE Brand=@p0", brand)))
            ' Edit: picked in the combo, renamed, saved.
            cbo.EditValue = id
            ' Choosing in the combo loads that model into the editors once the change is pumped;
            ' the brand shown proves it.
            ProgramHarness.Pump()
            Assert.Equal(brand, iMarca.Text)
            Put(iModelo, "M2")
            ' No New first: the save changes the loaded model, and the check reads the same Id.
            ProgramHarness.Raise(frm, "btnSave_Click")
            Assert.Equal("M2", CStr(Scalar("SELECT Model FROM DTMODEL WHERE Id=@p0", id)))
            ' Delete, confirmed.
            Dialogs.Answers.Enqueue(DialogResult.Yes)
            ' Yes is the answer queued for this delete's question.
            ProgramHarness.Raise(frm, "btnDelete_Click")
            Assert.Null(Scalar("SELECT Id FROM DTMODEL WHERE Id=@p0", id))
            frm.Close()
        End Using
    End Sub

    ''' <summary>
    ''' The name is required and must be unique; both cases are refused with the same message, so
    ''' the messages are cleared between them.
    ''' </summary>
    <Fact>
    Public Sub RefrigerationModelsAreAddedEditedAndDeleted()
        ProgramHarness.Start()
        Dialogs.Clear()
        Dim name As String = "Frio " & Tag
        Using frm As New Obrator.mantModelosR
            frm.Show()
            ProgramHarness.Pump()
            Dim iNombre As TextEdit = ProgramHarness.Field(Of TextEdit)(frm, "iNombre")
            Dim iHoras As SpinEdit = ProgramHarness.Field(Of SpinEdit)(frm, "iHorasFuncionamiento")
            ProgramHarness.Raise(frm, "btnModeloRNuevo_Click")
            ' Hours are set but the name is left empty, so the refusal can only be about the name.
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
            ' Cleared so that the latest message can only come from this save; the same text is
            ' expected as before and would otherwise still be there.
            Dialogs.Clear()
            ProgramHarness.Raise(frm, "btnSave_Click")
            Assert.Equal(Obrator.My.Resources.resmantModelosRefrijerados.NombreModeloInvalido, LastMessage())
            ' Cancel leaves new mode, so the focused grid row is loaded into the editors instead
            ' of the unsaved new one.
            ProgramHarness.Raise(frm, "btnCancel_Click")
            ' Edit the one in the grid.
            Dim view As GridView = ProgramHarness.Field(Of GridView)(frm, "gridViewModeloR")
            Dim items() As Global.DigitalData.Dominio.ModeloRefrijeracion = ProgramHarness.Field(Of Object)(frm, "gridModeloR").DataSource
            ' The picker's parameter is typed, which also makes FocusRow cast each row to a
            ' refrigeration model.
            FocusRow(view, Function(m As Global.DigitalData.Dominio.ModeloRefrijeracion) m.Name = name)
            ProgramHarness.Pump()
            Assert.Equal(name, iNombre.Text)
            ProgramHarness.Raise(frm, "btnEdit_Click")
            iHoras.Value = 2500
            ProgramHarness.Raise(frm, "btnSave_Click")
            ' Compared by the id read after the first save, so the edit changed that row.
            Assert.Equal(2500, CInt(Scalar("SELECT WorkHours FROM DTMODELR WHERE Id=@p0", id)))
            ' Delete, marked and confirmed.
            items = ProgramHarness.Field(Of Object)(frm, "gridModeloR").DataSource
            ' The DataSource was read again above so the mark is set on the list the grid holds
            ' after the saves.
            items.Single(Function(m) m.Name = name).IsSelected = True
            Dialogs.Answers.Enqueue(DialogResult.OK)
            ProgramHarness.Raise(frm, "btnDelete_Click")
            Assert.Null(Scalar("SELECT Id FROM DTMODELR WHERE Id=@p0", id))
            frm.Close()
        End Using
    End Sub

    ''' <summary>
    ''' The name editor and the description editor are the form's TextEdit1 and MemoEdit1; the combo
    ''' picks the type to edit.
    ''' </summary>
    <Fact>
    Public Sub RevisionTypesAreAddedEditedAndDeleted()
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
            ' The period is set before the empty-name save so that the name is the one thing the
            ' save can refuse.
            Put(ProgramHarness.Field(Of Control)(frm, "iTiposPeriodo"), Global.DigitalData.Dominio.TipoRevision.TiempoProximaRevision.Meses)
            Put(iDesc, "Inspeccion")
            Put(iName, "")
            ProgramHarness.Raise(frm, "btnOk_Click")
            ' The form wraps the library's generic validation text in its own ErrorSave format.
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
            ' The confirmation question is the last text recorded, so nothing else was shown after
            ' it.
            Assert.Equal(Obrator.My.Resources.resmantTiposRevision.QuestionDelete, LastMessage())
            ' A deleted type is kept, disabled and marked, for the revisions already made.
            Assert.Equal("[inactiva] " & name, CStr(Scalar("SELECT Name FROM DTREVTYPE WHERE Id=@p0", id)))
            ' The type is not removed: its row stays with the name prefixed, as the assertion
            ' above reads it back by Id.
            frm.Close()
        End Using
    End Sub

    ''' <summary>
    ''' A second form is opened at the end to see a fleet with pending notices, so the id of fleet C
    ''' is kept outside the first form's scope.
    ''' </summary>
    <Fact>
    Public Sub FleetsAreSavedEditedDeletedAndTheirFtpVerified()
        ProgramHarness.Start()
        Dialogs.Clear()
        Dim nameA As String = "Flota A " & Tag, nameB As String = "Flota B " & Tag, nameC As String = "Flota C " & Tag
        ' Kept outside the first Using because the notice inserted after the form is closed needs
        ' it.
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

            ' New mode before the contacts button, so the contact chosen afterwards belongs to the
            ' new fleet.
            ProgramHarness.Raise(frm, "btnFlotaNuevo_Click")
            ' The fleet's contact is added through the contacts button.
            OnModal(Of Obrator.mantContactos)(Sub() ProgramHarness.Raise(frm, "btnContactos_Click"), _
                Sub(c)
                    ' Inside the modal contacts form: a new contact is filled with every required
                    ' field and saved, and OnModal closes the form afterwards.
                    ProgramHarness.Raise(c, "btnContactoNuevo_Click")
                    ProgramHarness.Field(Of TextEdit)(c, "iName").Text = "Jefe " & Tag
                    Obrator.UI.Country.SelectItem(ProgramHarness.Field(Of ImageComboBoxEdit)(c, "cbCountries"), Spain())
                    ProgramHarness.Field(Of TextEdit)(c, "iPhoneNumber").Text = "655443322"
                    ProgramHarness.Raise(c, "btnSave_Click")
                End Sub)
            ' Read from the contacts cache after the modal has closed; Single throws if the save
            ' in the modal did not add it.
            Dim contact As Global.DigitalData.Dominio.Contacto = Global.DigitalData.Dominio.Contacto.Cache.All.Items.Single(Function(c) c.Name = "Jefe " & Tag)
            Obrator.UI.Contacto.SelectItem(cbContacts, contact)
            ' The combo's EditValue is the contact's Id once the contact is selected.
            Assert.Equal(contact.Id, CInt(cbContacts.EditValue))
            ProgramHarness.Raise(frm, "btnSave_Click")
            ' Contact chosen but no name: the save is refused for the name.
            Assert.Equal(Obrator.My.Resources.resmantFlotas.NombreFlotaInvalido, LastMessage())
            iName.Text = nameA
            ProgramHarness.Field(Of CheckEdit)(frm, "chk_ActivarObratorWeb").Checked = True
            iServer.Text = "127.0.0.1:2121"
            iUser.Text = "obrator"
            iPwd.Text = "wrong"
            ' The check uses what is typed, not saved values: with the wrong password it reports
            ' that no connection was made.
            ProgramHarness.Raise(frm, "btnVerificarFTP_Click")
            Assert.Equal(Obrator.My.Resources.resmantFlotas.SinEstablecerConexionConfiguracion, LastMessage())
            iPwd.Text = "obrator"
            ProgramHarness.Raise(frm, "btnVerificarFTP_Click")
            ' The same server and user with the right password verify, so the earlier failure came
            ' from the password alone.
            Assert.Equal(Obrator.My.Resources.resParametrosGenerales.VerificacionOk, LastMessage())
            ' A fleet's server is saved as a bare address: the port is refused.
            ProgramHarness.Raise(frm, "btnSaveAndNew_Click")
            ' The verify accepted the address with a port, but the save refuses it: the server
            ' field must be saved without one.
            Assert.Equal(Obrator.My.Resources.resmantFlotas.ServidorFTPIncorrecto, LastMessage())
            iServer.Text = "127.0.0.1"
            ProgramHarness.Raise(frm, "btnSaveAndNew_Click")
            ' Found by name and contact together, so the contact chosen before the refusals was
            ' kept through them.
            Dim idA As Object = Scalar("SELECT Id FROM DTFLOTA WHERE Name=@p0 AND IdContact=@p1", nameA, contact.Id)
            Assert.NotNull(idA)
            ' The FTP password is kept encrypted.
            Dim stored As String = CStr(Scalar("SELECT PasswordFTP FROM DTFLOTA WHERE Id=@p0", idA))
            ' The stored password differs from what was typed, and decrypting it with the
            ' program's key gives the typed text back.
            Assert.NotEqual("obrator", stored)
            Assert.Equal("obrator", Ixtavex.Security.Encryption.Base64_Decrypt("ENCRYPTION_KEY_PLACEHOLDER", stored))
            ' Save and new left the form ready for the next one.
            Assert.Equal("", iName.Text)
            iName.Text = nameB
            ' The contact is chosen again for the next fleet before saving.
            Obrator.UI.Contacto.SelectItem(cbContacts, contact)
            ProgramHarness.Raise(frm, "btnSave_Click")
            Dim idB As Object = Scalar("SELECT Id FROM DTFLOTA WHERE Name=@p0", nameB)
            Assert.NotNull(idB)
            ProgramHarness.Raise(frm, "btnFlotaNuevo_Click")
            iName.Text = nameC
            Obrator.UI.Contacto.SelectItem(cbContacts, contact)
            ProgramHarness.Raise(frm, "btnSave_Click")
            ' Fleet C is saved here and only checked for deletion later, after a vehicle with a
            ' pending notice is attached to it.
            idC = CInt(Scalar("SELECT Id FROM DTFLOTA WHERE Name=@p0", nameC))

            ' Edit A; its password comes back decrypted.
            FocusRow(view, Function(f As Global.DigitalData.Dominio.Flota) f.Name = nameA)
            ' Focusing fleet A loads its saved password decrypted into the editor.
            Assert.Equal("obrator", iPwd.Text)
            ProgramHarness.Raise(frm, "btnEdit_Click")
            ProgramHarness.Field(Of TextEdit)(frm, "iCIF").Text = "B12345678"
            ' Edit mode, then save: the CIF lands on A's existing row, read by A's id.
            ProgramHarness.Raise(frm, "btnSave_Click")
            Assert.Equal("B12345678", CStr(Scalar("SELECT CIF FROM DTFLOTA WHERE Id=@p0", idA)))

            ' B is deleted.
            FocusRow(view, Function(f As Global.DigitalData.Dominio.Flota) f.Name = nameB)
            ' Set through the view, so the view's own value-change handling runs and the form can
            ' enable Delete, which the next line checks.
            view.SetRowCellValue(view.FocusedRowHandle, "IsSelected", True)
            Assert.True(ProgramHarness.Field(Of Control)(frm, "btnDelete").Enabled)
            Dialogs.Answers.Enqueue(DialogResult.OK)
            ProgramHarness.Raise(frm, "btnDelete_Click")
            ' B's row is gone once the queued OK answers the question.
            Assert.Null(Scalar("SELECT Id FROM DTFLOTA WHERE Id=@p0", idB))
            frm.Close()
        End Using

        ' Later C gets a vehicle with a notice still to send: C can no longer be deleted.
        Dim idVeh As Integer = CInt(Scalar("SELECT COALESCE(MAX(Id),0)+1 FROM DTVEH"))
        ' A vehicle in fleet C, inserted directly with the next free Id; fleet C was saved through
        ' the form above.
        Scalar("INSERT INTO DTVEH (Id, IdORG, IdFlota, CountryCode, Matricula, Bastidor, CompanyInDate, CompanyOutDate, CreateDate) VALUES (@p0, 1, @p1, 17, @p2, '', '2020-01-01', '2100-01-01', NOW())", idVeh, idC, "C" & Tag)
        ' One notice not yet sent (its sent date is the library's null date) whose motive code
        ' names the new vehicle; the parameters go by name, so @p1 in the text is the null date
        ' although it comes second.
        Scalar("INSERT INTO DTAVISOS (Id, Content, SmsPhoneNumber, SmsCountryCode, DateCreated, DateSmsSended, MotivoAvisoCode, UseFlotaContactToNotify) " & _
               "SELECT COALESCE(MAX(Id),0)+1, 'descarga', '655443322', 34, NOW(), @p1, @p0, 1 FROM DTAVISOS", "download.tacho." & idVeh & ".2026.1.1", Global.DigitalData.Constants.DateNull)
        ' A new form so the fleets and their notices are read again after the inserts.
        Using frm As New Obrator.mantFlotas
            frm.Show()
            ProgramHarness.Pump()
            Dim view As GridView = ProgramHarness.Field(Of GridView)(frm, "gridViewFlotas")
            FocusRow(view, Function(f As Global.DigitalData.Dominio.Flota) f.Name = nameC)
            view.SetRowCellValue(view.FocusedRowHandle, "IsSelected", True)
            ' Marking C leaves Delete disabled, and the status line gives the reason.
            Assert.False(ProgramHarness.Field(Of Control)(frm, "btnDelete").Enabled)
            Assert.Equal(Obrator.My.Resources.resMantenimientos.AvisosPendientesEnvioSinCiertasModificaciones, ProgramHarness.Field(Of Control)(frm, "iStatus").Text)
            frm.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Runs a step that opens modal forms one after another (message boxes and forms already open
    ''' aside), handing each to the next action in turn; a form the action leaves open is closed, as
    ''' Cancel would. Steps may nest.
    ''' </summary>
    Friend Shared Sub OnModals(ByVal opens As Action, ParamArray steps() As Action(Of Form))
        ' Forms the test has already handed to a step, in the order they appeared; their count
        ' also picks the next step.
        Dim seen As New List(Of Form)
        ' Forms open before the step runs, such as the calling form or an outer modal when calls
        ' nest, are never taken as steps.
        Dim already As List(Of Form) = Application.OpenForms.Cast(Of Form)().ToList()
        Dim failure As Exception = Nothing
        Dim busy As Boolean = False
        ' opens() blocks inside the modal's own message loop until the form closes; a WinForms
        ' timer ticks on the UI thread inside that loop, so its handler can find the modal and
        ' drive it.
        Dim tm As New Timer With {.Interval = 100}
        AddHandler tm.Tick, Sub()
                                ' While a step runs, its clicks may pump messages and the timer
                                ' ticks again; busy stops this handler from taking the next modal
                                ' then, so a nested call with its own timer handles it. Once every
                                ' step has run, ticks do nothing.
                                If busy OrElse seen.Count >= steps.Length Then Return
                                For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                    ' Only visible modal forms count; message boxes are left out
                                    ' because their answers come from Dialogs.
                                    If f.Modal AndAlso f.Visible AndAlso f.GetType().Name <> "MessageBoxForm" AndAlso Not seen.Contains(f) AndAlso Not already.Contains(f) Then
                                        seen.Add(f)
                                        busy = True
                                        Try
                                            ' For example, a new driver runs two steps: the first
                                            ' tick finds the card-type dialog as step 0; after its
                                            ' OK a later tick finds the detail form as step 1.
                                            steps(seen.Count - 1)(f)
                                        Catch ex As Exception
                                            ' An exception thrown from a tick would not reach the
                                            ' test, so the first one is kept and rethrown after
                                            ' opens() returns.
                                            If failure Is Nothing Then failure = ex
                                        Finally
                                            busy = False
                                            ' A form the step left open is closed so ShowDialog
                                            ' returns and opens() can finish, as Cancel would.
                                            If Not f.IsDisposed AndAlso f.Visible Then f.Close()
                                        End Try
                                        ' One form per tick, so the steps run in the order their
                                        ' forms open.
                                        Return
                                    End If
                                Next
                            End Sub
        tm.Start()
        Try
            opens()
        Finally
            ' Disposed even if opens() throws, so the timer does not keep ticking into later
            ' tests.
            tm.Dispose()
        End Try
        ' Rethrown with its own stack trace, so the failure points into the step rather than here.
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
        ' Fails when fewer modals opened than steps were given, for example when opens() showed
        ' none and the timer never ran.
        Assert.Equal(steps.Length, seen.Count)
    End Sub

    Friend Shared Sub OnModal(Of T As Form)(ByVal opens As Action, ByVal act As Action(Of T))
        ' IsAssignableFrom fails the test unless the form is a T and hands it back typed, so the
        ' single step gets the form as T.
        OnModals(opens, Sub(f) act(Assert.IsAssignableFrom(Of T)(f)))
    End Sub

    ''' <summary>Chooses how the new driver's card is numbered, as the selection dialog's OK does.</summary>
    Private Shared Function PickCardType(ByVal type As Integer) As Action(Of Form)
        ' The test uses type 0 with a typed card number and type 1 with none, after which the
        ' stored number starts with AUTO-.
        Return Sub(f)
                   ProgramHarness.Field(Of BaseEdit)(f, "radTipo").EditValue = type
                   ProgramHarness.Field(Of Button)(f, "btnOk").PerformClick()
               End Sub
    End Function

    ''' <summary>Fills a driver's detail form and accepts it.</summary>
    Private Shared Function FillDriver(ByVal surname As String, ByVal card As String, Optional ByVal mail As String = "") As Action(Of Form)
        Return Sub(f)
                   ' Nothing leaves the card editor as the form set it, as needed for a temporary
                   ' number.
                   If card IsNot Nothing Then ProgramHarness.Field(Of TextEdit)(f, "iCardNumber").EditValue = card
                   ' Every other required field gets a fixed valid value, so that only the card
                   ' number or the mail can make the accept fail.
                   ProgramHarness.Field(Of TextEdit)(f, "iSurname").EditValue = surname
                   ProgramHarness.Field(Of TextEdit)(f, "iFirstNames").EditValue = "Pepe"
                   ProgramHarness.Field(Of BaseEdit)(f, "iBirthDate").EditValue = New Date(1980, 5, 1)
                   ProgramHarness.Field(Of BaseEdit)(f, "iExpireDate").EditValue = New Date(2031, 5, 1)
                   ProgramHarness.Field(Of BaseEdit)(f, "iCompanyInDate").EditValue = New Date(2020, 1, 1)
                   ProgramHarness.Field(Of TextEdit)(f, "iCorreoE").EditValue = mail
                   ' The mail defaults to empty, which the accept takes; a bad one is refused with
                   ' the e-mail message.
                   ProgramHarness.Field(Of Button)(f, "btnAccept").PerformClick()
               End Sub
    End Function

    ''' <summary>
    ''' Each driver is made through the card-type dialog followed by the detail form, driven by
    ''' OnModals as the new button opens them.
    ''' </summary>
    <Fact>
    Public Sub DriversAreCreatedEditedGroupedUnifiedDeletedAndPrinted()
        ProgramHarness.Start()
        Dialogs.Clear()
        ' The fleet is made first through its own form so that its Id and name are known before
        ' the drivers' form opens.
        Dim fleet As Global.DigitalData.Dominio.Flota = NewFleet("Flota X " & Tag)
        ' One letter, six tag characters and seven digits make fourteen characters, the length the
        ' CardNumber14 column is queried by.
        Dim card As String = "T" & Tag.ToUpper & "0000001"
        Dim s1 As String = "Uno " & Tag, s2 As String = "Dos " & Tag, s3 As String = "Tres " & Tag
        Using frm As New Obrator.mantConductoresMaster
            frm.Show()
            ProgramHarness.Pump()
            Dim view As GridView = ProgramHarness.Field(Of GridView)(frm, "gridView")
            ' The grid's check-mark selection, through which several drivers are marked for the
            ' fleet and the unify.
            Dim marks As Obrator.GridCheckMarksSelection = ProgramHarness.Field(Of Obrator.GridCheckMarksSelection)(frm, "gridCheckMarks")
            ' Kept as an action because every new driver begins with the same button.
            Dim newDriver As Action = Sub() ProgramHarness.Raise(frm, "btnNuevo_Click")

            ' With the number of a real card; a bad e-mail, then the same card again, are refused.
            OnModals(newDriver, PickCardType(0), FillDriver(s1, card, "no-es-correo"))
            ' Refused for the mail, so no driver with this surname and card exists yet.
            Assert.Equal(Obrator.My.Resources.resMantenimientos.CorreoEInvalido, LastMessage())
            OnModals(newDriver, PickCardType(0), FillDriver(s1, card))
            Dim id1 As Integer = CInt(Scalar("SELECT Id FROM DTXOF WHERE CardNumber14=@p0 AND Surname=@p1", card, s1))
            ' The same card for another surname: the library's repeated-card error is part of the
            ' message shown.
            OnModals(newDriver, PickCardType(0), FillDriver(s2, card))
            Assert.Contains(DataText("Errors", "NumeroTarjetaRepetido"), LastMessage())
            ' With temporary numbers.
            OnModals(newDriver, PickCardType(1), FillDriver(s2, Nothing))
            OnModals(newDriver, PickCardType(1), FillDriver(s3, Nothing))
            ' The second surname's only row is the one with the temporary number, as the first try
            ' with it was refused.
            Dim card2 As String = CStr(Scalar("SELECT CardNumber14 FROM DTXOF WHERE Surname=@p0", s2))
            Assert.StartsWith("AUTO-", card2)
            Dim id2 As Integer = CInt(Scalar("SELECT Id FROM DTXOF WHERE Surname=@p0", s2))

            ' Edit the first from the list.
            FocusRow(view, Function(x As Object) CInt(Cell(x, "Id")) = id1)
            ' A double click opens the detail of the focused driver; the step changes the external
            ' code and accepts.
            OnModals(Sub() ProgramHarness.Raise(frm, "gridView_DoubleClick"), _
                     Sub(f)
                         ProgramHarness.Field(Of TextEdit)(f, "iCodigoExterno").EditValue = "EXT1"
                         ProgramHarness.Field(Of Button)(f, "btnAccept").PerformClick()
                     End Sub)
            Assert.Equal("EXT1", CStr(Scalar("SELECT ExternalCode FROM DTXOF WHERE Id=@p0", id1)))

            ' Delete the third.
            Dim id3 As Integer = CInt(Scalar("SELECT Id FROM DTXOF WHERE Surname=@p0", s3))
            FocusRow(view, Function(x As Object) CInt(Cell(x, "Id")) = id3)
            ' The detail form's Delete removes the driver; no answer is queued for it.
            OnModals(Sub() ProgramHarness.Raise(frm, "gridView_DoubleClick"), Sub(f) ProgramHarness.Field(Of Button)(f, "btnDelete").PerformClick())
            Assert.Null(Scalar("SELECT Id FROM DTXOF WHERE Id=@p0", id3))

            ' The fleet of the two selected.
            Dim h1 As Integer = HandleOf(view, Function(x As Object) CInt(Cell(x, "Id")) = id1)
            Dim h2 As Integer = HandleOf(view, Function(x As Object) CInt(Cell(x, "Id")) = id2)
            ' Both drivers are marked so the fleet dialog applies to the two of them.
            marks.SelectRow(h1, True)
            marks.SelectRow(h2, True)
            OnModals(Sub() ProgramHarness.Raise(frm, "btnEstablecerFlota_Click"), _
                     Sub(f)
                         ProgramHarness.Field(Of BaseEdit)(f, "iFlotaConductor").EditValue = fleet.Id
                         ProgramHarness.Field(Of Button)(f, "btnAceptar").PerformClick()
                     End Sub)
            ' Both rows now carry the fleet's Id.
            Assert.Equal(2L, CLng(Scalar("SELECT COUNT(*) FROM DTXOF WHERE IdFlota=@p0", fleet.Id)))
            ' The driver's detail opens its fleet's maintenance focused on that fleet, which saves it.
            marks.ClearSelection()
            ' The marks are cleared before focusing, so the detail opened next is only the focused
            ' driver's.
            FocusRow(view, Function(x As Object) CInt(Cell(x, "Id")) = id1)
            ' Calls nest: the outer step is the driver's detail; the inner call opens the fleets'
            ' form from it, and each level closes its own form when its step ends.
            OnModals(Sub() ProgramHarness.Raise(frm, "gridView_DoubleClick"), _
                     Sub(f) OnModals(Sub() ProgramHarness.Field(Of Button)(f, "btnEditarFlota").PerformClick(), _
                                     Sub(fl)
                                         Assert.Equal(fleet.Name, ProgramHarness.Field(Of TextEdit)(fl, "iName").Text)
                                         ' The fleets' form opens with the driver's fleet focused
                                         ' in its grid, not just named in its editor.
                                         Assert.Equal(fleet.Id, CType(ProgramHarness.Field(Of GridView)(fl, "gridViewFlotas").GetFocusedRow(), Global.DigitalData.Dominio.Flota).Id)
                                         ProgramHarness.Raise(fl, "btnSave_Click")
                                     End Sub))
            ' Once the fleet has a contact (not the list's first), the detail opens that contact's
            ' maintenance on it, to edit.
            Global.DigitalData.Dominio.Contacto.CreateNew("Primero " & Tag, Spain(), "611111111", "")
            ' A second contact, so a form that opened the list's first contact instead of the
            ' fleet's would fail the name check.
            Dim contact As Global.DigitalData.Dominio.Contacto = Global.DigitalData.Dominio.Contacto.CreateNew("Segundo " & Tag, Spain(), "622222222", "")
            Scalar("UPDATE DTFLOTA SET IdContact=@p0 WHERE Id=@p1", contact.Id, fleet.Id)
            ' The fleet's contact was changed in the table directly, so both caches are refreshed
            ' for the forms to see it.
            Global.DigitalData.Dominio.Contacto.Cache.Refresh()
            Global.DigitalData.Dominio.Flota.Cache.Refresh()
            OnModals(Sub() ProgramHarness.Raise(frm, "gridView_DoubleClick"), _
                     Sub(f) OnModals(Sub() ProgramHarness.Field(Of Button)(f, "btnEditarContacto").PerformClick(), _
                                     Sub(c)
                                         Assert.Equal(contact.Name, ProgramHarness.Field(Of TextEdit)(c, "iName").Text)
                                         ' The name editor is enabled: the contacts' form opens in
                                         ' edit mode on that contact.
                                         Assert.True(ProgramHarness.Field(Of TextEdit)(c, "iName").Enabled)
                                     End Sub))

            ' Unify: the second's days and files go to the first.
            Dim day As New Date(2025, 3, 4)
            ' A disk day for the second driver, with no vehicle, on the given day; its Id is the
            ' next free one.
            Scalar("INSERT INTO DTDSK (Id, IdORG, IdXOF, IdVEH, DateDisk) SELECT COALESCE(MAX(Id),0)+1, 1, @p0, 0, @p1 FROM DTDSK", id2, day)
            ' The folder the program keeps files of that day for the second driver's card; a file
            ' is put there to be moved.
            Dim dir2 As String = Global.DigitalData.GestorPaths.GetDestinationPathXOF(Obrator.My.Settings.path_XOF, day, card2)
            IO.Directory.CreateDirectory(dir2)
            IO.File.WriteAllText(IO.Path.Combine(dir2, "C_" & Tag & ".DDD"), "x")
            marks.ClearSelection()
            ' The first and the second driver are marked, in that order.
            marks.SelectRow(HandleOf(view, Function(x As Object) CInt(Cell(x, "Id")) = id1), True)
            marks.SelectRow(HandleOf(view, Function(x As Object) CInt(Cell(x, "Id")) = id2), True)
            ' Two Yes answers are queued before the unify is clicked.
            Dialogs.Answers.Enqueue(DialogResult.Yes)
            Dialogs.Answers.Enqueue(DialogResult.Yes)
            ProgramHarness.Raise(frm, "btnUnify_Click")
            Assert.Equal(Obrator.My.Resources.resmantConductores.InfoUnify, LastMessage())
            ' The second driver is gone and its disk day now belongs to the first.
            Assert.Null(Scalar("SELECT Id FROM DTXOF WHERE Id=@p0", id2))
            Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM DTDSK WHERE IdXOF=@p0 AND DateDisk=@p1", id1, day)))
            ' The same folder rule with the first driver's card gives where the file must now be
            ' found.
            Dim dir1 As String = Global.DigitalData.GestorPaths.GetDestinationPathXOF(Obrator.My.Settings.path_XOF, day, card)
            Assert.True(IO.File.Exists(IO.Path.Combine(dir1, "C_" & Tag & ".DDD")))

            ' Print: the preview holds the drivers' rows.
            OnModals(Sub() ProgramHarness.Raise(frm, "btnImprimir_Click"), _
                     Sub(f)
                         ' GetTempFileName creates an empty file; the export fills it, and it is
                         ' deleted once read.
                         Dim csv As String = IO.Path.GetTempFileName()
                         ProgramHarness.Field(Of DevExpress.XtraPrinting.PrintingSystem)(frm, "localPrintingSystem").ExportToCsv(csv)
                         Dim text As String = IO.File.ReadAllText(csv)
                         IO.File.Delete(csv)
                         Assert.Contains(card, text)
                         ' Compared ignoring case, so the surname matches even if the report shows
                         ' it in another case.
                         Assert.Contains(s1, text, StringComparison.OrdinalIgnoreCase)
                     End Sub)
            frm.Close()
        End Using
    End Sub

    ''' <summary>A fleet without contact, added through the fleets' maintenance (whose closing drops the fleets' cache).</summary>
    Private Shared Function NewFleet(ByVal name As String) As Global.DigitalData.Dominio.Flota
        ' The form is closed before the cache is read, so the fleet saved here is found in it.
        Using frm As New Obrator.mantFlotas
            frm.Show()
            ProgramHarness.Pump()
            ProgramHarness.Raise(frm, "btnFlotaNuevo_Click")
            ProgramHarness.Field(Of TextEdit)(frm, "iName").Text = name
            ProgramHarness.Field(Of ImageComboBoxEdit)(frm, "cbContacts").SelectedIndex = 1
            ProgramHarness.Raise(frm, "btnSave_Click")
            frm.Close()
        End Using
        ' Single throws unless exactly one fleet has the name.
        Return Global.DigitalData.Dominio.Flota.Cache.All.Items.Single(Function(f) f.Name = name)
    End Function

    ''' <summary>A property of a row whose class the form keeps private.</summary>
    Private Shared Function Cell(ByVal row As Object, ByVal name As String) As Object
        ' Only public instance properties are found; a wrong name gives Nothing and a
        ' NullReferenceException here.
        Return row.GetType().GetProperty(name).GetValue(row, Nothing)
    End Function

    ''' <summary>
    ''' Like FocusRow, but the row is only found, not focused; the missing-row exception lets a test
    ''' assert that a row is not listed.
    ''' </summary>
    Private Shared Function HandleOf(ByVal view As GridView, ByVal pick As Func(Of Object, Boolean)) As Integer
        For h As Integer = 0 To view.RowCount - 1
            If pick(view.GetRow(h)) Then Return h
        Next
        Throw New InvalidOperationException("No such row")
    End Function

    ''' <summary>Fills a vehicle's detail form (notices to its own phone) and saves it; a bad e-mail is refused first.</summary>
    Private Shared Function FillVehicle(ByVal plate As String) As Action(Of Form)
        Return Sub(f)
                   ProgramHarness.Field(Of TextEdit)(f, "iMatricula").Text = plate
                   ProgramHarness.Field(Of TextEdit)(f, "iBastidor").Text = "VF1" & plate
                   ProgramHarness.Field(Of BaseEdit)(f, "iCompanyInDate").EditValue = New Date(2020, 1, 1)
                   ProgramHarness.Field(Of BaseEdit)(f, "iCompanyOutDate").EditValue = New Date(2030, 12, 31)
                   ' Notices go to the vehicle's own phone, which the table stores as 0 for using
                   ' the fleet's contact.
                   ProgramHarness.Field(Of RadioButton)(f, "rBtnEnviarVehiculo").Checked = True
                   Obrator.UI.Country.SelectItem(ProgramHarness.Field(Of ImageComboBoxEdit)(f, "cbCountryPhone"), Spain())
                   ProgramHarness.Field(Of TextEdit)(f, "iPhoneNumber").Text = "612345678"
                   ProgramHarness.Field(Of TextEdit)(f, "iEMail").Text = "no-es-correo"
                   ProgramHarness.Field(Of Button)(f, "btnSave").PerformClick()
                   ' The form stays open after the refused mail, so the same step can correct it
                   ' and save again.
                   Assert.Equal(Obrator.My.Resources.resMantenimientos.CorreoEInvalido, LastMessage())
                   ProgramHarness.Field(Of TextEdit)(f, "iEMail").Text = "flota@example.com"
                   ProgramHarness.Field(Of Button)(f, "btnSave").PerformClick()
                   ' LastMessage pumps inside the modal's loop, so the save message is recorded
                   ' before the step returns.
                   Assert.Equal(Obrator.My.Resources.resmantVehiculos.InfoSave, LastMessage())
               End Sub
    End Function

    ''' <summary>
    ''' Vehicles are made through the detail form opened by the new button; the rest of the test
    ''' works on the list.
    ''' </summary>
    <Fact>
    Public Sub VehiclesAreCreatedEditedGroupedWarnedUnifiedAndPrinted()
        ProgramHarness.Start()
        Dialogs.Clear()
        Dim fleet As Global.DigitalData.Dominio.Flota = NewFleet("Flota V " & Tag)
        ' A digit and the tag in upper case make each plate unique to this run.
        Dim p1 As String = "1" & Tag.ToUpper, p2 As String = "2" & Tag.ToUpper
        Using frm As New Obrator.mantVehiculosMaster
            frm.Show()
            ProgramHarness.Pump()
            Dim view As GridView = ProgramHarness.Field(Of GridView)(frm, "gridView")
            Dim marks As Obrator.GridCheckMarksSelection = ProgramHarness.Field(Of Obrator.GridCheckMarksSelection)(frm, "gridCheckMarks")
            Dim newVehicle As Action = Sub() ProgramHarness.Raise(frm, "btnNuevo_Click")
            OnModals(newVehicle, FillVehicle(p1))
            OnModals(newVehicle, FillVehicle(p2))
            Dim id1 As Integer = CInt(Scalar("SELECT Id FROM DTVEH WHERE Matricula=@p0", p1))
            Dim id2 As Integer = CInt(Scalar("SELECT Id FROM DTVEH WHERE Matricula=@p0", p2))
            ' CONCAT_WS joins mail, phone, the country's Code and the own-contact flag with
            ' spaces, so one comparison checks all four.
            Assert.Equal("flota@example.com 612345678 " & Spain().Code & " 0", CStr(Scalar("SELECT CONCAT_WS(' ', EMail, PhoneNumber, CountryPhoneId, UseFlotaContactYN) FROM DTVEH WHERE Id=@p0", id1)))

            ' Edit the first.
            FocusRow(view, Function(v As Global.DigitalData.Dominio.Vehiculo) v.Id = id1)
            ' Double click opens the focused vehicle's detail; its save stores the external code.
            OnModals(Sub() ProgramHarness.Raise(frm, "grid_DoubleClick"), _
                     Sub(f)
                         ProgramHarness.Field(Of TextEdit)(f, "iExternalCode").Text = "EXT1"
                         ProgramHarness.Field(Of Button)(f, "btnSave").PerformClick()
                     End Sub)
            Assert.Equal("EXT1", CStr(Scalar("SELECT ExternalCode FROM DTVEH WHERE Id=@p0", id1)))

            ' The company-lock warning lists company vehicles whose last lock has ended (the first),
            ' not those still locked (the second, whose lock ends at the unit's "no end" time).
            Scalar("UPDATE DTVEH SET CompanyInTimeLastLock=@p0, CompanyOutTimeLastLock=@p1 WHERE Id=@p2", New Date(2024, 1, 1), New Date(2024, 6, 1), id1)
            ' The second's lock ends at a time far ahead, so it still counts as locked.
            Scalar("UPDATE DTVEH SET CompanyInTimeLastLock=@p0, CompanyOutTimeLastLock=@p1 WHERE Id=@p2", New Date(2024, 1, 1), New Date(2106, 2, 7), id2)
            ' With the warning filter on, the list holds only vehicles whose lock has ended.
            ProgramHarness.Field(Of CheckEdit)(frm, "chkCompanyLockWarning").Checked = True
            ProgramHarness.Pump()
            ' HandleOf throws when the row is missing, so this call itself asserts that the first
            ' is listed.
            HandleOf(view, Function(v) CType(v, Global.DigitalData.Dominio.Vehiculo).Id = id1)
            ' The second is not listed, shown by the exception HandleOf throws.
            Assert.Throws(Of InvalidOperationException)(Function() HandleOf(view, Function(v) CType(v, Global.DigitalData.Dominio.Vehiculo).Id = id2))
            ' Filter off again, so both vehicles are in the list for the selections below.
            ProgramHarness.Field(Of CheckEdit)(frm, "chkCompanyLockWarning").Checked = False
            ProgramHarness.Pump()

            ' The fleet of the two selected.
            marks.SelectRow(HandleOf(view, Function(v) CType(v, Global.DigitalData.Dominio.Vehiculo).Id = id1), True)
            ' Both are marked so the fleet dialog applies to the two of them.
            marks.SelectRow(HandleOf(view, Function(v) CType(v, Global.DigitalData.Dominio.Vehiculo).Id = id2), True)
            OnModals(Sub() ProgramHarness.Raise(frm, "btnEstablecerFlota_Click"), _
                     Sub(f)
                         ProgramHarness.Field(Of BaseEdit)(f, "iFlotaConductor").EditValue = fleet.Id
                         ProgramHarness.Field(Of Button)(f, "btnAceptar").PerformClick()
                     End Sub)
            Assert.Equal(2L, CLng(Scalar("SELECT COUNT(*) FROM DTVEH WHERE IdFlota=@p0", fleet.Id)))

            ' Unify: the second's days go to the first and the second is removed (the detail form's
            ' own Delete is hidden by its designer); the first keeps its model, the second having none.
            Dim day As New Date(2025, 3, 4)
            ' A model saved through its repository; the save gives it the Id used on the next
            ' line.
            Dim modelo As New Global.DigitalData.Dominio.ModeloVehiculo(-1, "Marca V" & Tag, "X")
            Call New Global.DigitalData.Repository.ModeloVehiculoRepository(Obrator.App.GetInstance.User).Save(modelo)
            Scalar("UPDATE DTVEH SET IdModel=@p0 WHERE Id=@p1", modelo.Id, id1)
            ' A disk day for the second vehicle, with no driver; after the unify it must belong to
            ' the first.
            Scalar("INSERT INTO DTDSK (Id, IdORG, IdXOF, IdVEH, DateDisk) SELECT COALESCE(MAX(Id),0)+1, 1, 0, @p0, @p1 FROM DTDSK", id2, day)
            marks.ClearSelection()
            marks.SelectRow(HandleOf(view, Function(v) CType(v, Global.DigitalData.Dominio.Vehiculo).Id = id1), True)
            marks.SelectRow(HandleOf(view, Function(v) CType(v, Global.DigitalData.Dominio.Vehiculo).Id = id2), True)
            ' One Yes answer is queued for the unify.
            Dialogs.Answers.Enqueue(DialogResult.Yes)
            ProgramHarness.Raise(frm, "btnUnify_Click")
            Assert.Equal(Obrator.My.Resources.resmantVehiculos.InfoUnify, LastMessage())
            Assert.Null(Scalar("SELECT Id FROM DTVEH WHERE Id=@p0", id2))
            Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM DTDSK WHERE IdVEH=@p0 AND DateDisk=@p1", id1, day)))
            ' The first kept its model, as the second had none.
            Assert.Equal(modelo.Id, CInt(Scalar("SELECT IdModel FROM DTVEH WHERE Id=@p0", id1)))

            ' Print: the preview holds the vehicles' rows.
            OnModals(Sub() ProgramHarness.Raise(frm, "btnImprimir_Click"), _
                     Sub(f)
                         Dim csv As String = IO.Path.GetTempFileName()
                         ProgramHarness.Field(Of DevExpress.XtraPrinting.PrintingSystem)(frm, "localPrintingSystem").ExportToCsv(csv)
                         Dim text As String = IO.File.ReadAllText(csv)
                         IO.File.Delete(csv)
                         ' The first plate appears in the exported preview.
                         Assert.Contains(p1, text)
                     End Sub)
            frm.Close()
        End Using
    End Sub

    ''' <summary>
    ''' A revision type, a vehicle model and an active vehicle of that model under that type, saved
    ''' through the program's repositories; the vehicle gets its first revision on saving.
    ''' </summary>
    Private Shared Function NewRevisedVehicle(ByVal plate As String, ByRef tipo As Global.DigitalData.Dominio.TipoRevision, ByRef modelo As Global.DigitalData.Dominio.ModeloVehiculo, Optional ByVal byTime As Boolean = True, Optional ByVal byDistance As Boolean = True) As Global.DigitalData.Dominio.Vehiculo
        ' The type, the model and the vehicle are saved in that order, each through its
        ' repository, so the vehicle refers to a type and a model that have Ids.
        Dim user As Global.DigitalData.UserInfo = Obrator.App.GetInstance.User
        ' The controller's new object gives the type its starting values; only the two controls,
        ' name, description and period are set here.
        tipo = New Obrator.wCtlTiposRevision(user).CreateNewDataObject()
        tipo.ActivarRevisionPorTiempo = byTime
        tipo.ActivarRevisionPorDistancia = byDistance
        tipo.Nombre = "Rev " & plate
        tipo.Descripcion = "Prueba"
        tipo.Periodo = Global.DigitalData.Dominio.TipoRevision.TiempoProximaRevision.Meses
        ' Saved before the vehicle, so the type has an Id when the vehicle's list names it.
        Call New Global.DigitalData.Repository.TipoRevisionRepository(user).Save(tipo)
        modelo = New Obrator.wCtlModeloVehiculo(user).CreateNewDataObject()
        modelo.Marca = "Marca" & plate
        modelo.Modelo = "X"
        Call New Global.DigitalData.Repository.ModeloVehiculoRepository(user).Save(modelo)
        Dim v As New Global.DigitalData.Dominio.Vehiculo
        v.Matricula = plate
        v.CompanyInDate = New Date(2020, 1, 1)
        v.CompanyOutDate = New Date(2030, 12, 31)
        ' The vehicle starts at 1000 km.
        v.LastKm = 1000
        v.ModeloVehiculo = modelo
        ' Marked selected in the vehicle's list of types before the save.
        tipo.IsSelected = True
        v.TiposRevision = New List(Of Global.DigitalData.Dominio.TipoRevision) From {tipo}
        ' The vehicle is saved last, after both of them; tipo and modelo are ByRef, so the caller
        ' receives them with their Ids.
        Call New Global.DigitalData.Repository.VehiculoRepository(user, False).Save(v)
        Return v
    End Function

    ''' <summary>The rows a report's preview (the replacement's, not modal) shows, as CSV; the preview is closed.</summary>
    Private Shared Function PreviewedRows() As String
        ' The preview is not modal, so the call that opened it has returned; pumping lets it show
        ' before it is looked up.
        ProgramHarness.Pump()
        ' The latest open form of that class name; Last throws if none is open.
        Dim preview As Form = Application.OpenForms.Cast(Of Form)().Last(Function(f) f.GetType().Name = "PrintPreviewFormEx")
        Dim csv As String = IO.Path.GetTempFileName()
        Try
            ProgramHarness.Field(Of DevExpress.XtraPrinting.PrintingSystem)(preview, "_ps").ExportToCsv(csv)
            Return IO.File.ReadAllText(csv)
        Finally
            ' The temp file is deleted and the preview closed even if the export fails.
            IO.File.Delete(csv)
            preview.Close()
        End Try
    End Function

    ''' <summary>
    ''' The vehicle's first revision exists from its save, so the form has a row to list and to
    ''' register against.
    ''' </summary>
    <Fact>
    Public Sub PendingRevisionsByTypeAndModelAreRegisteredAndPrinted()
        ProgramHarness.Start()
        Dialogs.Clear()
        Dim tipo As Global.DigitalData.Dominio.TipoRevision = Nothing
        Dim modelo As Global.DigitalData.Dominio.ModeloVehiculo = Nothing
        Dim plate As String = "R" & Tag.ToUpper
        ' A type by kilometres only: no next date nor notice date.
        Dim veh As Global.DigitalData.Dominio.Vehiculo = NewRevisedVehicle(plate, tipo, modelo, False)
        ' One revision row for this vehicle and type, made by the vehicle's save.
        Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM DTREVISION WHERE IdVehicle=@p0 AND IdRevision=@p1", veh.Id, tipo.Id)))
        Using frm As New Obrator.frmProximasRevisiones
            frm.Show()
            ProgramHarness.Pump()
            ' By type and model: only this vehicle's revision is listed.
            ProgramHarness.Field(Of BaseEdit)(frm, "iTipoRevision").EditValue = tipo.Nombre
            ' The model editor takes the model's text.
            ProgramHarness.Field(Of BaseEdit)(frm, "iModeloVehiculo").EditValue = modelo.ToString
            ' Pumped so that the list is filtered by both values before it is read.
            ProgramHarness.Pump()
            Dim rows As List(Of Global.DigitalData.Dominio.Revision) = ProgramHarness.Field(Of BindingSource)(frm, "RevisionBindingSource").DataSource
            ' One row: the type and the model, both new and tagged, match only this vehicle.
            Assert.Equal(1, rows.Count)
            Assert.Equal(veh.Id, rows(0).Vehiculo.Id)
            Assert.Equal(tipo.Id, rows(0).TipoRevision.Id)

            ' Register a revision: a date before the last one is refused beside its editor.
            Dim view As GridView = ProgramHarness.Field(Of GridView)(frm, "gridViewRevisiones")
            ' The single listed row is focused, so the button acts on it.
            view.FocusedRowHandle = 0
            ' The grid's button is raised with empty arguments; the step drives the registration
            ' form that opens.
            OnModals(Sub() ProgramHarness.Raise(frm, "RepositoryItemButtonEdit1_ButtonClick", New DevExpress.XtraEditors.Controls.ButtonPressedEventArgs(Nothing)), _
                     Sub(f)
                         Dim iFecha As Control = ProgramHarness.Field(Of Control)(f, "iFecha")
                         ' The form's controller keeps the error provider whose text for the date
                         ' editor is checked.
                         Dim errors As Object = ProgramHarness.Field(Of Object)(ProgramHarness.Field(Of Object)(f, "wctl"), "myErrorProvider")
                         ' A date a year back, before the last revision, which the first save
                         ' refused.
                         Put(iFecha, Today.AddYears(-1))
                         Put(ProgramHarness.Field(Of Control)(f, "iKm"), 5000)
                         ProgramHarness.Field(Of Button)(f, "btnOk").PerformClick()
                         ' The first revision was saved today, so the error names today's short
                         ' date; it shows beside the editor rather than as a message.
                         Assert.Equal(String.Format(Obrator.My.Resources.resRevisiones.ErrorDate, Today.ToShortDateString), errors.GetError(iFecha))
                         ' Still one row: the refused date wrote nothing.
                         Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM DTREVISION WHERE IdVehicle=@p0", veh.Id)))
                         Put(iFecha, Today)
                         Put(ProgramHarness.Field(Of Control)(f, "iObservaciones"), "Cambio de aceite")
                         ProgramHarness.Field(Of Button)(f, "btnOk").PerformClick()
                     End Sub)
            ' A new row with the registered km and comment.
            Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM DTREVISION WHERE IdVehicle=@p0 AND KmRevision=5000 AND Comments='Cambio de aceite'", veh.Id)))

            ' Print: the dates it has not are blank, as in the grid.
            ProgramHarness.Raise(frm, "btnPrint_Click")
            ' PreviewedRows closes the preview after reading it.
            Dim printed As String = PreviewedRows()
            Assert.Contains(plate, printed)
            ' A date the row does not have is printed blank, not as Date's default value in the
            ' short format.
            Assert.DoesNotContain("01/01/0001", printed)
            frm.Close()
        End Using
        ' Opened from the upcoming-revisions link, every type and model is chosen.
        Using frm As New Obrator.frmProximasRevisiones(True)
            frm.Show()
            ProgramHarness.Pump()
            Dim rows As List(Of Global.DigitalData.Dominio.Revision) = ProgramHarness.Field(Of BindingSource)(frm, "RevisionBindingSource").DataSource
            Assert.Contains(rows, Function(r) r.Vehiculo.Id = veh.Id AndAlso r.TipoRevision.Id = tipo.Id)
            frm.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Due-only listing of a time-only type: hidden while the revision is recent, listed once its
    ''' date has come.
    ''' </summary>
    <Fact>
    Public Sub OnlyDueRevisionsListADateOnlyTypeOnceItsNoticeDateHasCome()
        ProgramHarness.Start()
        Dim tipo As Global.DigitalData.Dominio.TipoRevision = Nothing
        Dim modelo As Global.DigitalData.Dominio.ModeloVehiculo = Nothing
        ' Every 6 months with a 30-day notice and no distance control, last done today.
        Dim veh As Global.DigitalData.Dominio.Vehiculo = NewRevisedVehicle("D" & Tag.ToUpper, tipo, modelo, True, False)
        ' The list is read again on each call of listed, so it sees each refill.
        Using frm As New Obrator.frmProximasRevisiones(True)
            frm.Show()
            ProgramHarness.Pump()
            Dim soloProximas As CheckEdit = ProgramHarness.Field(Of CheckEdit)(frm, "iProximasRevisiones")
            Dim listed As Func(Of Boolean) = Function() CType(ProgramHarness.Field(Of BindingSource)(frm, "RevisionBindingSource").DataSource, List(Of Global.DigitalData.Dominio.Revision)).Exists(Function(r) r.Vehiculo.Id = veh.Id)
            ' Checking the box shows only due revisions; the one made today is not listed.
            soloProximas.Checked = True
            ProgramHarness.Pump()
            Assert.False(listed())
            ' Done six months ago: due today, past its notice date.
            Scalar("UPDATE DTREVISION SET DateRevision=@p0 WHERE IdVehicle=@p1", Today.AddMonths(-6), veh.Id)
            ' Unchecked and checked again, because setting True while already True raises no
            ' change and would not reload the list.
            soloProximas.Checked = False
            soloProximas.Checked = True
            ProgramHarness.Pump()
            Assert.True(listed())
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub PendingRevisionsListByTheKmUpdatedOnOpening()
        ProgramHarness.Start()
        Dim tipo As Global.DigitalData.Dominio.TipoRevision = Nothing
        Dim modelo As Global.DigitalData.Dominio.ModeloVehiculo = Nothing
        ' Time and distance both active.
        Dim veh As Global.DigitalData.Dominio.Vehiculo = NewRevisedVehicle("K" & Tag.ToUpper, tipo, modelo)
        ' Due every 150.000 km from its last revision at 1.000 km, with 1.000 km' notice.
        Scalar("UPDATE DTREVTYPE SET Distance=150000, KmsWarning=1000 WHERE Id=@p0", tipo.Id)
        ' Last revision at 1000 km plus a 150000 km distance makes it due at 151000 km, and the
        ' 1000 km warning notices it from 150000 km.
        Scalar("UPDATE DTREVISION SET KmRevision=1000 WHERE IdVehicle=@p0", veh.Id)
        ' A disc of a file integrated since the last update takes the vehicle from 1.000 to 200.000 km.
        Dim lastFile As Integer = CInt(Scalar("SELECT LastVehicleFile FROM DTORG WHERE Id=@p0", Obrator.App.GetInstance.User.IdOrg))
        ' A disk whose file number is one past the last the organisation processed, ending at
        ' 200000 km, past the due mark, so opening the form must take it into account.
        Scalar("INSERT INTO DTDSK (Id, IdVEH, IdFileV, EndKms) SELECT IFNULL(MAX(Id), 0) + 1, @p0, @p1, 200000 FROM DTDSK", veh.Id, lastFile + 1)
        Using frm As New Obrator.frmProximasRevisiones(True)
            frm.Show()
            ProgramHarness.Pump()
            ' Only the due ones: it is listed, with the new km.
            ProgramHarness.Field(Of CheckEdit)(frm, "iProximasRevisiones").Checked = True
            ProgramHarness.Pump()
            Dim rows As List(Of Global.DigitalData.Dominio.Revision) = ProgramHarness.Field(Of BindingSource)(frm, "RevisionBindingSource").DataSource
            ' The vehicle's km come from the new disk, not from its saved 1000.
            Assert.Equal(200000, rows.Single(Function(r) r.Vehiculo.Id = veh.Id).Vehiculo.LastKm)
            frm.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Searched, edited through the double click, then printed.
    ''' </summary>
    <Fact>
    Public Sub RevisionHistoryIsSearchedEditedAndPrinted()
        ProgramHarness.Start()
        Dialogs.Clear()
        Dim tipo As Global.DigitalData.Dominio.TipoRevision = Nothing
        Dim modelo As Global.DigitalData.Dominio.ModeloVehiculo = Nothing
        Dim plate As String = "H" & Tag.ToUpper
        Dim veh As Global.DigitalData.Dominio.Vehiculo = NewRevisedVehicle(plate, tipo, modelo)
        Using frm As New Obrator.frmHistoricoRevisionesMaster
            frm.Show()
            ProgramHarness.Pump()
            ' Search the last three months of this vehicle.
            ProgramHarness.Field(Of BaseEdit)(frm, "iVehiculo").EditValue = veh.Id
            ' The vehicle alone is chosen; its one revision, saved with the vehicle, falls within
            ' the search.
            ProgramHarness.Raise(frm, "btnAceptar_Click")
            Dim rows As List(Of Global.DigitalData.Dominio.Revision) = ProgramHarness.Field(Of BindingSource)(frm, "bindingSourceRevisiones").DataSource
            Assert.Equal(1, rows.Count)
            Assert.Equal(veh.Id, rows(0).Vehiculo.Id)

            ' Edit it.
            ProgramHarness.Field(Of GridView)(frm, "gridViewRevisiones").FocusedRowHandle = 0
            ' Double click on the focused first row opens the edit form, whose vehicle is checked
            ' by plate.
            OnModals(Sub() ProgramHarness.Raise(frm, "gridRevisiones_DoubleClick"), _
                     Sub(f)
                         Assert.Equal(plate, ProgramHarness.Field(Of Control)(f, "iVehiculo").Text)
                         ProgramHarness.Field(Of BaseEdit)(f, "iKm").EditValue = 1200
                         ProgramHarness.Field(Of Control)(f, "iObservaciones").Text = "Revisada"
                         ProgramHarness.Field(Of Button)(f, "btnOk").PerformClick()
                     End Sub)
            ' The saved row now has the new km and comment.
            Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM DTREVISION WHERE IdVehicle=@p0 AND KmRevision=1200 AND Comments='Revisada'", veh.Id)))

            ' Print.
            ProgramHarness.Raise(frm, "btnPrint_Click")
            ' The plate appears in the preview, which is closed after reading.
            Assert.Contains(plate, PreviewedRows())
            frm.Close()
        End Using
    End Sub

End Class
