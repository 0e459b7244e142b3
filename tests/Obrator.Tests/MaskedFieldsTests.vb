Imports System.Text.RegularExpressions
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Mask

''' <summary>
''' The masked fields of the job list's forms, opened as their menu handlers open them (the driver's
''' and vehicle's detail forms through their masters' New button): each field named for a date, a
''' number, a phone, a card... carries the mask that kind needs (from the form's .resx), and takes a
''' good value typed into it while refusing a bad one (the value stays the last good one).
''' </summary>
Public Class MaskedFieldsTests

    Private Shared ReadOnly MaskedForms As String() = {
        "frmImportarDiscos", "mantDiscosAnalogicos", "OutFerry", "KmsPorVehiculo", "TiemposEfectivos",
        "viewKmRecorridos", "viewKmPerVehicle", "viewInfraccionesDetalladas", "frmHistoricoRevisionesMaster",
        "mantFlotas", "mantContactos", "mantModelosR", "mantTiposRevision", "frmParametrosGenerales",
        "frmConfiguracionEnvios"}

    ''' <summary>Field kinds by name: the mask type each needs, a good text (Nothing: made from the mask) and a bad one.</summary>
    Private Shared ReadOnly Kinds As (Name As String, Pattern As String, Type As MaskType, Good As String, Bad As String)() = {
        ("date", "Fecha|Date|^iData(Inicial|Final)$|^iUpdateLastKm$", MaskType.DateTime, Nothing, Nothing),
        ("number", "Km|Dias|Puerto|Periodos|Distancia|Horas|Nivel|Importe|Minutes", MaskType.Numeric, Nothing, "abc"),
        ("phone", "Telefono|Phone|Fax|SMS", MaskType.RegEx, "600123456", "600-12A"),
        ("post code", "CP$", MaskType.RegEx, "08001", "08A01"),
        ("bank account", "CCC$", MaskType.RegEx, "2100 0418 4502 0005 1332", "ES21-0418"),
        ("card number", "CardNumber", MaskType.RegEx, "E000001234567", "E00 0012*"),
        ("plate", "Matricula", MaskType.RegEx, "1234 BCD", "1234_BCD"),
        ("chassis number", "Bastidor", MaskType.RegEx, "VF1ABC12345678901", "VF1-ABC"),
        ("social security number", "NAfiliacio", MaskType.RegEx, "28/12345678/90", "28-12345678")}

    <Fact>
    Public Sub MaskedFieldsTakeGoodInputAndRefuseBad()
        ProgramHarness.Start()
        If Not Ixtavex.Security.HardwareID.IsValidateInThisComputer("DPC", Obrator.My.MySettings.Default.HardwareId) Then Obrator.My.MySettings.Default.HardwareId = Ixtavex.Security.HardwareID.GetComputerID("DPC")
        Dim faults As New List(Of String)
        Dim current As Form = Nothing
        ' A dialog a form opens as it loads (e.g. the notices settings asking for an SMS user) is closed.
        Dim closer As Timer = ProgramHarness.DialogCloser(Function() current)
        Try
            For Each name As String In MaskedForms
                Dim frm As Form = CType(Activator.CreateInstance(GetType(Obrator.App).Assembly.GetType("Obrator." & name, True)), Form)
                current = frm
                Try
                    frm.Show()
                    ProgramHarness.Pump(300)
                    CheckFields(frm, name, faults)
                Finally
                    frm.Dispose()
                End Try
            Next
        Finally
            closer.Dispose()
        End Try
        ' The driver's and the vehicle's detail forms, as their masters' New button opens them.
        Using drivers As New Obrator.mantConductoresMaster
            drivers.Show()
            ProgramHarness.Pump()
            MaintenanceJobsTests.OnModals(Sub() ProgramHarness.Raise(drivers, "btnNuevo_Click"),
                                          Sub(f)
                                              ProgramHarness.Field(Of BaseEdit)(f, "radTipo").EditValue = 0
                                              ProgramHarness.Field(Of Button)(f, "btnOk").PerformClick()
                                          End Sub,
                                          Sub(f) CheckFields(f, "mantConductoresDetalle", faults))
        End Using
        Using vehicles As New Obrator.mantVehiculosMaster
            vehicles.Show()
            ProgramHarness.Pump()
            MaintenanceJobsTests.OnModals(Sub() ProgramHarness.Raise(vehicles, "btnNuevo_Click"), Sub(f) CheckFields(f, "mantVehiculosDetalle", faults))
        End Using
        Assert.True(faults.Count = 0, String.Join(Environment.NewLine, faults))
    End Sub

    ''' <summary>Every text field of the form named for a kind has that kind's mask, takes a good value and refuses a bad one.</summary>
    Private Shared Sub CheckFields(ByVal frm As Form, ByVal formName As String, ByVal faults As List(Of String))
        Dim checkedFields As Integer = 0
        For Each ed As TextEdit In Editors(frm)
            Dim kind = Kinds.FirstOrDefault(Function(k) Regex.IsMatch(ed.Name, k.Pattern, RegexOptions.IgnoreCase))
            Dim mask As MaskProperties = ed.Properties.Mask
            Dim isSpin As Boolean = TypeOf ed Is SpinEdit
            If kind.Name Is Nothing Then
                If mask.MaskType <> MaskType.None AndAlso Not isSpin Then faults.Add(formName & "." & ed.Name & ": a " & mask.MaskType.ToString() & " mask on a field of no known kind")
                Continue For
            End If
            If Not isSpin AndAlso mask.MaskType <> kind.Type AndAlso Not (kind.Type = MaskType.DateTime AndAlso mask.MaskType = MaskType.DateTimeAdvancingCaret) Then
                faults.Add(formName & "." & ed.Name & " (" & kind.Name & "): mask " & mask.MaskType.ToString() & " '" & mask.EditMask & "'")
                Continue For
            End If
            checkedFields += 1
            ' A good and a bad text for the mask, and the value the good one gives.
            Dim good As String = kind.Good, bad As String = kind.Bad, expected As Object = If(kind.Type = MaskType.Numeric AndAlso good IsNot Nothing, CObj(CDec(good)), good)
            If kind.Type = MaskType.DateTime Then
                Dim sample As New Date(2024, 3, 5, 14, 30, 0)
                good = sample.ToString(If(mask.EditMask = "", "d", mask.EditMask))
                bad = Regex.Replace(good, "\d", "9")
                expected = Date.ParseExact(good, If(mask.EditMask = "", "d", mask.EditMask), Globalization.CultureInfo.CurrentCulture)
            ElseIf kind.Type = MaskType.Numeric AndAlso good Is Nothing Then
                Dim decimals As Boolean = Regex.IsMatch(mask.EditMask, "^[nNfFcC]\d*$") AndAlso mask.EditMask <> "n0"
                good = If(decimals, 12.5D.ToString(Globalization.CultureInfo.CurrentCulture), "125")
                expected = If(decimals, 12.5D, 125D)
            End If
            Dim where As String = formName & "." & ed.Name & " (" & kind.Name & ", '" & mask.EditMask & "')"
            TypeInto(ed, good)
            If Not ValueIs(ed.EditValue, expected) Then faults.Add(where & ": refused good '" & good & "', value " & Show(ed.EditValue)) : Continue For
            ' Typed, the keys the mask can't take are refused (what is left must fit the mask whole, else
            ' the last good value stays); set as the field's text, a bad text is refused whole.
            If TypeInto(ed, bad) = bad AndAlso kind.Type <> MaskType.DateTime Then faults.Add(where & ": took every key of bad '" & bad & "'")
            If ValueIs(ed.EditValue, bad) OrElse Not If(kind.Type = MaskType.RegEx, Regex.IsMatch(CStr(ed.EditValue), "^(?:" & mask.EditMask & ")$"), ValueIs(ed.EditValue, expected)) Then faults.Add(where & ": took bad '" & bad & "' typed as " & Show(ed.EditValue))
            ed.EditValue = expected
            ed.Text = bad
            If Not ValueIs(ed.EditValue, expected) Then faults.Add(where & ": took bad '" & bad & "' set as " & Show(ed.EditValue))
        Next
        If checkedFields = 0 Then faults.Add(formName & ": no masked field")
    End Sub

    ''' <summary>The form's text editors, combo and list editors aside.</summary>
    Private Shared Iterator Function Editors(ByVal parent As Control) As IEnumerable(Of TextEdit)
        For Each c As Control In parent.Controls
            Dim ed As TextEdit = TryCast(c, TextEdit)
            If ed IsNot Nothing AndAlso Not ed.Properties.ReadOnly AndAlso (Not TypeOf ed Is PopupBaseEdit OrElse TypeOf ed Is DateEdit) AndAlso Not TypeOf ed Is MemoEdit AndAlso (Not TypeOf ed Is ButtonEdit OrElse TypeOf ed Is DateEdit OrElse TypeOf ed Is SpinEdit) Then
                Yield ed
            Else
                For Each inner As TextEdit In Editors(c)
                    Yield inner
                Next
            End If
        Next
    End Function

    ''' <summary>
    ''' Types the text as the keyboard would: entering the field selects its text, each key goes
    ''' through KeyPress and, unless refused, replaces the selection; leaving the field validates it.
    ''' A spin editor takes the text as set. Returns the text typed, before leaving.
    ''' </summary>
    Private Shared Function TypeInto(ByVal ed As TextEdit, ByVal text As String) As String
        If TypeOf ed Is SpinEdit Then
            ed.Text = text
            Return ed.Text
        End If
        Dim box As TextBox = ed.Controls.OfType(Of TextBox)().First()
        Dim flags As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        GetType(Control).GetMethod("OnEnter", flags).Invoke(box, {EventArgs.Empty})
        box.SelectAll()
        For Each ch As Char In text
            Dim e As New KeyPressEventArgs(ch)
            GetType(Control).GetMethod("OnKeyPress", flags).Invoke(box, {e})
            If Not e.Handled Then box.SelectedText = ch.ToString()
        Next
        Dim typed As String = box.Text
        GetType(Control).GetMethod("OnValidating", flags).Invoke(box, {New ComponentModel.CancelEventArgs})
        Return typed
    End Function

    Private Shared Function ValueIs(ByVal value As Object, ByVal expected As Object) As Boolean
        If value Is Nothing OrElse TypeOf value Is DBNull Then Return False
        If TypeOf expected Is Date Then Return TypeOf value Is Date AndAlso CDate(value) = CDate(expected)
        If TypeOf expected Is Decimal Then Return IsNumeric(value) AndAlso Convert.ToDecimal(value) = CDec(expected)
        Return value.ToString() = expected.ToString()
    End Function

    Private Shared Function Show(ByVal value As Object) As String
        Return If(value Is Nothing, "Nothing", value.GetType().Name & " '" & value.ToString() & "'")
    End Function

End Class
