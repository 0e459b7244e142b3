' Replaces DevExpress (DevExpress.XtraEditors) for this program: the text editors on a TextBox, with
' masks that restrict numeric, date and regular-expression input, display/edit formats and buttons.
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Mask
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors

    Public Class TextEdit
        Inherits BaseEdit

        Protected ReadOnly Box As TextBox

        Public Sub New()
            Box = New TextBox With {.BorderStyle = BorderStyle.Fixed3D}
            Host(Box)
            AddHandler Box.TextChanged, AddressOf BoxTextChanged
            AddHandler Box.KeyPress, AddressOf BoxKeyPress
            AddHandler Box.Enter, Sub(s, e) ShowEditText()
            AddHandler Box.Validating, AddressOf BoxValidating
            Height = 20
            OnPropertiesChanged()
        End Sub

        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemTextEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemTextEdit
            Get
                Return CType(MyBase.Properties, RepositoryItemTextEdit)
            End Get
        End Property

        Protected Overrides Sub OnPropertiesChanged()
            If Box Is Nothing Then Return
            MyBase.OnPropertiesChanged()
            Box.ReadOnly = Properties.ReadOnly
            ' A MaxLength of 0 still caps the text at 32767 characters here, because that is the
            ' TextBox limit used in its place, whereas DevExpress treats 0 as no limit at all.
            Box.MaxLength = If(Properties.MaxLength > 0, Properties.MaxLength, 32767)
            Box.PasswordChar = Properties.PasswordChar
            Box.CharacterCasing = Properties.CharacterCasing
            Dim h As DevExpress.Utils.HorzAlignment = Properties.Appearance.TextOptions.HAlignment
            Box.TextAlign = If(h = DevExpress.Utils.HorzAlignment.Far, HorizontalAlignment.Right, If(h = DevExpress.Utils.HorzAlignment.Center, HorizontalAlignment.Center, HorizontalAlignment.Left))
            Updating += 1
            Try
                UpdateDisplay()
            Finally
                Updating -= 1
            End Try
        End Sub

        Public Overrides Property Text As String
            Get
                Return If(Box Is Nothing, MyBase.Text, Box.Text)
            End Get
            Set(ByVal value As String)
                If Box Is Nothing Then MyBase.Text = value : Return
                If IsMasked() Then
                    Dim v As Object = Nothing
                    If TryParse(value, v) Then EditValue = v
                Else
                    EditValue = value
                End If
            End Set
        End Property

        Public Property SelectionStart As Integer
            Get
                Return Box.SelectionStart
            End Get
            Set(ByVal value As Integer)
                Box.SelectionStart = value
            End Set
        End Property

        Public Property SelectionLength As Integer
            Get
                Return Box.SelectionLength
            End Get
            Set(ByVal value As Integer)
                Box.SelectionLength = value
            End Set
        End Property

        Public Sub SelectAll()
            Box.SelectAll()
        End Sub

        Protected Overrides Sub UpdateDisplay()
            If Box Is Nothing Then Return
            Box.Text = If(Box.Focused, GetEditText(EditValue), Properties.GetDisplayText(EditValue))
        End Sub

        Private Sub ShowEditText()
            If Not IsMasked() AndAlso Properties.EditFormat.IsEmpty AndAlso Properties.DisplayFormat.IsEmpty Then Return
            Updating += 1
            Try
                Box.Text = GetEditText(EditValue)
                Box.SelectAll()
            Finally
                Updating -= 1
            End Try
        End Sub

        ''' <summary>The text of a value while it is edited.</summary>
        Protected Overridable Function GetEditText(ByVal value As Object) As String
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return ""
            If Not Properties.EditFormat.IsEmpty Then Return Properties.EditFormat.GetDisplayText(value)
            Dim m As String = Properties.Mask.EditMask
            Select Case Properties.Mask.MaskType
                Case MaskType.DateTime, MaskType.DateTimeAdvancingCaret
                    If TypeOf value Is DateTime Then Return CDate(value).ToString(If(m = "", "d", m))
                Case MaskType.Numeric
                    If TypeOf value Is IConvertible AndAlso Not TypeOf value Is String Then
                        Dim d As Decimal = Convert.ToDecimal(value)
                        Return d.ToString(If(Decimals() > 0, "F" & Decimals(), "0"))
                    End If
            End Select
            Return value.ToString()
        End Function

        Protected Function IsMasked() As Boolean
            Select Case Properties.Mask.MaskType
                Case MaskType.None
                    Return False
                Case MaskType.Numeric, MaskType.DateTime, MaskType.DateTimeAdvancingCaret
                    Return True
                Case Else
                    Return Properties.Mask.EditMask <> ""
            End Select
        End Function

        ''' <summary>The decimal places a numeric mask allows ("n2", "f0", "#,##0.00", "c").</summary>
        Protected Function Decimals() As Integer
            Dim m As String = Properties.Mask.EditMask.Trim()
            If m = "" Then Return 2
            Dim std As Match = Regex.Match(m, "^[nNfFcCpPdD](\d*)$")
            If std.Success Then
                If "dD".Contains(m(0)) Then Return 0
                Return If(std.Groups(1).Value = "", 2, CInt(std.Groups(1).Value))
            End If
            Dim dot As Integer = m.IndexOf("."c)
            If dot < 0 Then Return 0
            Return m.Substring(dot + 1).Count(Function(ch) ch = "0"c OrElse ch = "#"c)
        End Function

        ''' <summary>Reads the text as the mask says; False when it does not fit.</summary>
        Protected Overridable Function TryParse(ByVal text As String, ByRef value As Object) As Boolean
            Dim m As String = Properties.Mask.EditMask
            If text.Trim() = "" Then value = Nothing : Return True
            Select Case Properties.Mask.MaskType
                Case MaskType.Numeric
                    Dim d As Decimal
                    If Not Decimal.TryParse(text, NumberStyles.Any, CultureInfo.CurrentCulture, d) Then Return False
                    value = Math.Round(d, Decimals())
                    Return True
                Case MaskType.DateTime, MaskType.DateTimeAdvancingCaret
                    Dim dt As DateTime
                    Dim pattern As String = ExpandDatePattern(If(m = "", "d", m))
                    If DateTime.TryParseExact(text, pattern, CultureInfo.CurrentCulture, DateTimeStyles.AllowWhiteSpaces, dt) OrElse DateTime.TryParse(text, CultureInfo.CurrentCulture, DateTimeStyles.AllowWhiteSpaces, dt) Then
                        If TypeOf EditValue Is DateTime AndAlso Not pattern.Contains("d") Then
                            Dim old As DateTime = CDate(EditValue)
                            dt = old.Date.Add(dt.TimeOfDay)
                        End If
                        value = dt
                        Return True
                    End If
                    Return False
                Case MaskType.RegEx, MaskType.Regular, MaskType.Simple
                    If Not Regex.IsMatch(text, "^(?:" & ToRegex() & ")$") Then Return False
                    value = text
                    Return True
                Case Else
                    value = text
                    Return True
            End Select
        End Function

        Private Function ToRegex() As String
            Dim m As String = Properties.Mask.EditMask
            If Properties.Mask.MaskType <> MaskType.Simple Then Return m
            Dim sb As New System.Text.StringBuilder
            For Each ch As Char In m
                Select Case ch
                    Case "0"c : sb.Append("\d")
                    Case "9"c : sb.Append("\d?")
                    Case "L"c : sb.Append("\p{L}")
                    Case "l"c : sb.Append("\p{L}?")
                    Case "A"c : sb.Append("[\p{L}\d]")
                    Case "a"c : sb.Append("[\p{L}\d]?")
                    Case Else : sb.Append(Regex.Escape(ch))
                End Select
            Next
            Return sb.ToString()
        End Function

        ''' <summary>
        ''' Whether typing can still make the text one the mask takes: the text is the start of a match
        ''' of the mask's atoms ([class], \escape or character, each with ?, *, + or {m,n}). A mask
        ''' with groups or alternatives is checked only on leaving.
        ''' </summary>
        Private Function CanComplete(ByVal text As String) As Boolean
            Dim m As String = ToRegex()
            Dim atoms As MatchCollection = Regex.Matches(m, "(\[(?:\\.|[^\]])*\]|\\[pP]\{\w+\}|\\.|[^\\\[{}()|*+?^$])(\{(\d+)(?:,(\d*))?\}|[*+?])?")
            If atoms.Cast(Of Match)().Sum(Function(a) a.Length) <> m.Length Then Return True
            Return Fits(atoms, 0, text, 0)
        End Function

        Private Shared Function Fits(ByVal atoms As MatchCollection, ByVal ai As Integer, ByVal text As String, ByVal pos As Integer) As Boolean
            If pos = text.Length Then Return True
            If ai = atoms.Count Then Return False
            Dim a As Match = atoms(ai)
            Dim q As String = a.Groups(2).Value
            Dim min As Integer = If(q = "" OrElse q = "+", 1, If(q = "?" OrElse q = "*", 0, CInt(a.Groups(3).Value)))
            Dim max As Integer = If(q = "" OrElse q = "?", 1, If(q = "*" OrElse q = "+" OrElse (a.Groups(4).Success AndAlso a.Groups(4).Value = ""), Integer.MaxValue, If(a.Groups(4).Success, CInt(a.Groups(4).Value), min)))
            Dim taken As Integer = 0
            While taken < max AndAlso pos + taken < text.Length AndAlso Regex.IsMatch(text(pos + taken).ToString(), "^" & a.Groups(1).Value & "$")
                taken += 1
            End While
            For k As Integer = taken To 0 Step -1
                If (k >= min OrElse pos + k = text.Length) AndAlso Fits(atoms, ai + 1, text, pos + k) Then Return True
            Next
            Return False
        End Function

        Private Shared Function ExpandDatePattern(ByVal mask As String) As String
            If mask.Length = 1 Then
                Try
                    Return CultureInfo.CurrentCulture.DateTimeFormat.GetAllDateTimePatterns(mask(0))(0)
                Catch ex As FormatException
                End Try
            End If
            Return mask
        End Function

        ''' <summary>Blocks keys a numeric or date mask cannot take.</summary>
        Private Sub BoxKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
            If Char.IsControl(e.KeyChar) OrElse Properties.ReadOnly Then Return
            Dim nf As NumberFormatInfo = CultureInfo.CurrentCulture.NumberFormat
            Dim ok As Boolean = True
            Select Case Properties.Mask.MaskType
                Case MaskType.Numeric
                    Dim candidate As String = Box.Text.Remove(Box.SelectionStart, Box.SelectionLength).Insert(Box.SelectionStart, e.KeyChar)
                    If Char.IsDigit(e.KeyChar) Then
                        Dim sep As Integer = candidate.IndexOf(nf.NumberDecimalSeparator, StringComparison.Ordinal)
                        ok = sep < 0 OrElse candidate.Length - sep - nf.NumberDecimalSeparator.Length <= Decimals()
                    ElseIf e.KeyChar.ToString() = nf.NumberDecimalSeparator OrElse e.KeyChar = "."c OrElse e.KeyChar = ","c Then
                        ok = Decimals() > 0 AndAlso Not Box.Text.Contains(nf.NumberDecimalSeparator)
                        If ok AndAlso e.KeyChar.ToString() <> nf.NumberDecimalSeparator Then
                            e.Handled = True
                            Box.SelectedText = nf.NumberDecimalSeparator
                            Return
                        End If
                    ElseIf e.KeyChar.ToString() = nf.NegativeSign Then
                        ok = Box.SelectionStart = 0 AndAlso Not Box.Text.StartsWith(nf.NegativeSign)
                    Else
                        ok = False
                    End If
                Case MaskType.DateTime, MaskType.DateTimeAdvancingCaret
                    Dim pattern As String = ExpandDatePattern(If(Properties.Mask.EditMask = "", "d", Properties.Mask.EditMask))
                    ok = Char.IsDigit(e.KeyChar) OrElse (Not Char.IsLetterOrDigit(e.KeyChar) AndAlso pattern.Contains(e.KeyChar)) OrElse
                        (Char.IsLetter(e.KeyChar) AndAlso (pattern.Contains("t") OrElse pattern.Contains("MMM")))
                Case MaskType.RegEx, MaskType.Regular, MaskType.Simple
                    ok = Properties.Mask.EditMask = "" OrElse CanComplete(Box.Text.Remove(Box.SelectionStart, Box.SelectionLength).Insert(Box.SelectionStart, e.KeyChar))
            End Select
            If Not ok Then
                e.Handled = True
                If Properties.Mask.BeepOnError Then Media.SystemSounds.Beep.Play()
            End If
        End Sub

        Private Sub BoxTextChanged(ByVal sender As Object, ByVal e As EventArgs)
            If Updating > 0 Then Return
            If Not IsMasked() Then
                SetValueFromUser(Box.Text)
                Return
            End If
            Dim v As Object = Nothing
            If Properties.Mask.MaskType <> MaskType.RegEx AndAlso Properties.Mask.MaskType <> MaskType.Regular AndAlso Properties.Mask.MaskType <> MaskType.Simple AndAlso TryParse(Box.Text, v) Then
                SetValueFromUser(v)
            End If
        End Sub

        ''' <summary>On leaving: a text that does not fit the mask is replaced by the last valid value.</summary>
        Private Sub BoxValidating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
            Commit()
        End Sub

        Protected Overridable Sub Commit()
            If Properties.ReadOnly Then Return
            Dim v As Object = Nothing
            If IsMasked() Then
                If TryParse(Box.Text, v) Then
                    SetValueFromUser(v)
                ElseIf Properties.Mask.BeepOnError Then
                    Media.SystemSounds.Beep.Play()
                End If
            End If
            Updating += 1
            Try
                Box.Text = Properties.GetDisplayText(EditValue)
            Finally
                Updating -= 1
            End Try
        End Sub

        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            If Box.ContainsFocus = False Then Commit()
            MyBase.OnLeave(e)
        End Sub
    End Class

    Public Class MemoEdit
        Inherits TextEdit

        Public Sub New()
            Box.Multiline = True
            Box.AcceptsReturn = True
            ' Mono gives the text box one line's height when its window is made (or first shown, on a tab page): it fills the editor again.
            AddHandler Box.HandleCreated, Sub(s, e) PerformLayout()
            AddHandler Box.VisibleChanged, Sub(s, e) PerformLayout()
            Height = 60
            OnPropertiesChanged()
        End Sub

        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemMemoEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemMemoEdit
            Get
                Return CType(MyBase.Properties, RepositoryItemMemoEdit)
            End Get
        End Property

        Protected Overrides Sub OnPropertiesChanged()
            MyBase.OnPropertiesChanged()
            If Box Is Nothing OrElse Not Box.Multiline Then Return
            Box.ScrollBars = Properties.ScrollBars
            Box.WordWrap = Properties.WordWrap
        End Sub
    End Class

    ''' <summary>A text editor with buttons beside the text; a button click raises ButtonClick.</summary>
    Public Class ButtonEdit
        Inherits TextEdit

        Public Event ButtonClick As ButtonPressedEventHandler
        Private ReadOnly mButtons As New Panel With {.Dock = DockStyle.Right, .Width = 0}
        Private ReadOnly mDefault As New EditorButton(DefaultButtonKind)

        Public Sub New()
            Controls.Add(mButtons)
            mButtons.SendToBack()
            OnPropertiesChanged()
        End Sub

        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemButtonEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemButtonEdit
            Get
                Return CType(MyBase.Properties, RepositoryItemButtonEdit)
            End Get
        End Property

        ''' <summary>The kind of the button shown when Properties.Buttons is empty.</summary>
        Protected Overridable ReadOnly Property DefaultButtonKind As ButtonPredefines
            Get
                Return ButtonPredefines.Ellipsis
            End Get
        End Property

        ''' <summary>False for editors that draw their own drop-down button.</summary>
        Protected Overridable ReadOnly Property ShowsButtons As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides Sub OnPropertiesChanged()
            MyBase.OnPropertiesChanged()
            If mButtons Is Nothing OrElse Box Is Nothing Then Return
            Box.ReadOnly = Properties.ReadOnly OrElse Properties.TextEditStyle <> TextEditStyles.Standard
            Box.Visible = Properties.TextEditStyle <> TextEditStyles.HideTextEditor
            mButtons.Controls.Clear()
            If Not ShowsButtons Then mButtons.Width = 0 : Return
            Dim list As New List(Of EditorButton)
            For Each b As EditorButton In Properties.Buttons
                If b.Visible Then list.Add(b)
            Next
            ' An empty Buttons collection still shows one button of DefaultButtonKind in this
            ' stub, while in DevExpress clearing Buttons leaves the editor with no buttons.
            If Properties.Buttons.Count = 0 Then list.Add(mDefault)
            Dim x As Integer = 0
            For Each b As EditorButton In list
                Dim captioned As Boolean = b.Kind = ButtonPredefines.Glyph AndAlso b.Caption <> ""
                Dim w As Integer = If(b.Width > 0, b.Width, If(captioned, TextRenderer.MeasureText(b.Caption, Font).Width + 10, 18))
                Dim btn As New Button With {.Text = b.FaceText(), .Image = b.Image, .Enabled = b.Enabled, .Width = w, .Dock = DockStyle.Left, .FlatStyle = FlatStyle.System, .TabStop = False, .Tag = b}
                ' Mono drops a face glyph that does not fit a field's height at the field's font.
                If Not captioned Then btn.Font = New Font(Font.FontFamily, 6.75F)
                AddHandler btn.Click, AddressOf ButtonClicked
                mButtons.Controls.Add(btn)
                btn.BringToFront()
                x += w
            Next
            mButtons.Width = x
        End Sub

        Private Sub ButtonClicked(ByVal sender As Object, ByVal e As EventArgs)
            If Not Enabled Then Return
            OnButtonPressed(CType(CType(sender, Button).Tag, EditorButton))
        End Sub

        ''' <summary>Raises ButtonClick (drop-down editors open their list instead).</summary>
        Protected Overridable Sub OnButtonPressed(ByVal button As EditorButton)
            Dim args As New ButtonPressedEventArgs(button)
            RaiseEvent ButtonClick(Me, args)
            Properties.RaiseButtonClick(Me, args)
        End Sub

        Public Sub PerformClick(ByVal button As EditorButton)
            OnButtonPressed(button)
        End Sub
    End Class

    Public Class PopupBaseEdit
        Inherits ButtonEdit

        Protected Overrides ReadOnly Property DefaultButtonKind As ButtonPredefines
            Get
                Return ButtonPredefines.Combo
            End Get
        End Property

        ''' <summary>Shows a control under the editor as its drop-down.</summary>
        Protected Sub ShowDropDown(ByVal content As Control)
            Dim host As New ToolStripControlHost(content) With {.AutoSize = False, .Size = content.Size, .Margin = Padding.Empty, .Padding = Padding.Empty}
            Dim dd As New ToolStripDropDown With {.Padding = Padding.Empty}
            dd.Items.Add(host)
            AddHandler dd.Closed, Sub(s, e) OnDropDownClosed(content)
            dd.Show(Me, New Point(0, Height))
        End Sub

        Protected Overridable Sub OnDropDownClosed(ByVal content As Control)
        End Sub

        Protected Overrides Sub OnButtonPressed(ByVal button As EditorButton)
            If button.Kind = ButtonPredefines.Combo OrElse button.Kind = ButtonPredefines.DropDown Then
                ShowPopup()
            Else
                MyBase.OnButtonPressed(button)
            End If
        End Sub

        ''' <summary>
        ''' Does nothing in this stub unless a subclass overrides it, unlike DevExpress, where
        ''' PopupBaseEdit.ShowPopup opens the editor's popup window.
        ''' </summary>
        Public Overridable Sub ShowPopup()
        End Sub
    End Class

    ''' <summary>A date editor: a date mask on the text and a calendar drop-down.</summary>
    Public Class DateEdit
        Inherits PopupBaseEdit

        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemDateEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemDateEdit
            Get
                Return CType(MyBase.Properties, RepositoryItemDateEdit)
            End Get
        End Property

        Public Property DateTime As DateTime
            Get
                If TypeOf EditValue Is DateTime Then Return CDate(EditValue)
                Return DateTime.MinValue
            End Get
            Set(ByVal value As DateTime)
                EditValue = value
            End Set
        End Property

        Protected Overrides Function TryParse(ByVal text As String, ByRef value As Object) As Boolean
            If Not MyBase.TryParse(text, value) Then Return False
            If TypeOf value Is DateTime Then
                Dim d As DateTime = CDate(value)
                If Properties.MinValue <> DateTime.MinValue AndAlso d < Properties.MinValue Then Return False
                If Properties.MaxValue <> DateTime.MinValue AndAlso d > Properties.MaxValue Then Return False
            End If
            Return True
        End Function

        Public Overrides Sub ShowPopup()
            If Properties.ReadOnly Then Return
            Dim cal As New MonthCalendar With {.MaxSelectionCount = 1, .ShowToday = Properties.ShowToday, .ShowWeekNumbers = Properties.ShowWeekNumbers}
            If TypeOf EditValue Is DateTime Then cal.SetDate(CDate(EditValue))
            If Properties.MinValue <> DateTime.MinValue Then cal.MinDate = Properties.MinValue
            If Properties.MaxValue <> DateTime.MinValue Then cal.MaxDate = Properties.MaxValue
            cal.Size = cal.PreferredSize
            AddHandler cal.DateSelected, Sub(s, e)
                                             Dim old As DateTime = If(TypeOf EditValue Is DateTime, CDate(EditValue), e.Start)
                                             EditValue = e.Start.Date.Add(old.TimeOfDay)
                                             CType(cal.Parent, ToolStripDropDown)?.Close()
                                         End Sub
            ShowDropDown(cal)
        End Sub
    End Class

    Public Class BaseSpinEdit
        Inherits ButtonEdit
    End Class

    ''' <summary>A time editor: a time mask on the text; the spin buttons step the hour or the minute under the caret.</summary>
    Public Class TimeEdit
        Inherits BaseSpinEdit

        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemTimeEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemTimeEdit
            Get
                Return CType(MyBase.Properties, RepositoryItemTimeEdit)
            End Get
        End Property

        Public Property Time As DateTime
            Get
                Return If(TypeOf EditValue Is DateTime, CDate(EditValue), DateTime.MinValue)
            End Get
            Set(ByVal value As DateTime)
                EditValue = value
            End Set
        End Property

        Protected Overrides ReadOnly Property DefaultButtonKind As ButtonPredefines
            Get
                Return ButtonPredefines.SpinUp
            End Get
        End Property

        Protected Overrides Sub OnButtonPressed(ByVal button As EditorButton)
            Dim t As DateTime = If(TypeOf EditValue Is DateTime, CDate(EditValue), DateTime.Today)
            Dim stepUp As Boolean = button.Kind <> ButtonPredefines.SpinDown AndAlso button.Kind <> ButtonPredefines.Down
            ' Only the hour (caret in the first three characters) or the minute is stepped here;
            ' DevExpress steps whichever part of the time the caret is in, seconds included.
            Dim byHour As Boolean = Box.SelectionStart <= 2
            EditValue = If(byHour, t.AddHours(If(stepUp, 1, -1)), t.AddMinutes(If(stepUp, 1, -1)))
        End Sub
    End Class

    ''' <summary>A number editor on a NumericUpDown.</summary>
    Public Class SpinEdit
        Inherits BaseSpinEdit

        Private ReadOnly mSpin As NumericUpDown

        Public Sub New()
            mSpin = New NumericUpDown With {.Dock = DockStyle.Fill}
            Box.Visible = False
            Host(mSpin)
            mSpin.BringToFront()
            AddHandler mSpin.ValueChanged, Sub(s, e)
                                               If Updating = 0 Then SetValueFromUser(mSpin.Value)
                                           End Sub
            AddHandler mSpin.Validating, Sub(s, e) If Updating = 0 AndAlso mSpin.Text.Trim() = "" Then SetValueFromUser(Nothing)
            OnPropertiesChanged()
            EditValue = 0D
        End Sub

        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemSpinEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemSpinEdit
            Get
                Return CType(MyBase.Properties, RepositoryItemSpinEdit)
            End Get
        End Property

        Protected Overrides ReadOnly Property ShowsButtons As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides Sub OnPropertiesChanged()
            MyBase.OnPropertiesChanged()
            If mSpin Is Nothing Then Return
            Box.Visible = False
            Updating += 1
            Try
                Dim p As RepositoryItemSpinEdit = Properties
                Dim noLimits As Boolean = p.MinValue = 0D AndAlso p.MaxValue = 0D
                ' With both limits at zero, the value is still held within a tenth of Decimal's
                ' range here, because NumericUpDown needs bounds, whereas DevExpress applies no
                ' limit.
                mSpin.Minimum = If(noLimits, Decimal.MinValue / 10D, p.MinValue)
                mSpin.Maximum = If(noLimits OrElse p.MaxValue < p.MinValue, Decimal.MaxValue / 10D, p.MaxValue)
                mSpin.Increment = p.Increment
                mSpin.DecimalPlaces = If(p.IsFloatValue, If(p.Mask.EditMask <> "", Decimals(), 2), 0)
                mSpin.ReadOnly = p.ReadOnly
                mSpin.InterceptArrowKeys = Not p.ReadOnly
                Dim h As DevExpress.Utils.HorzAlignment = p.Appearance.TextOptions.HAlignment
                mSpin.TextAlign = If(h = DevExpress.Utils.HorzAlignment.Far, HorizontalAlignment.Right, If(h = DevExpress.Utils.HorzAlignment.Center, HorizontalAlignment.Center, HorizontalAlignment.Left))
                UpdateDisplay()
            Finally
                Updating -= 1
            End Try
        End Sub

        Protected Overrides Sub UpdateDisplay()
            If mSpin Is Nothing Then Return
            Dim d As Decimal = 0D
            If EditValue IsNot Nothing AndAlso Not TypeOf EditValue Is DBNull Then
                Try
                    d = Convert.ToDecimal(EditValue)
                Catch ex As Exception
                End Try
            End If
            mSpin.Value = Math.Max(mSpin.Minimum, Math.Min(mSpin.Maximum, d))
        End Sub

        Protected Overrides Sub Commit()
        End Sub

        Public Property Value As Decimal
            Get
                If EditValue Is Nothing OrElse TypeOf EditValue Is DBNull Then Return 0D
                Return Convert.ToDecimal(EditValue)
            End Get
            Set(ByVal value As Decimal)
                EditValue = value
            End Set
        End Property

        Public Overrides Property Text As String
            Get
                Return If(mSpin Is Nothing, "", mSpin.Text)
            End Get
            Set(ByVal value As String)
                Dim d As Decimal
                If Decimal.TryParse(value, d) Then EditValue = d
            End Set
        End Property
    End Class

    ''' <summary>A link: clicking it raises OpenLink and, unless handled, opens EditValue.</summary>
    Public Class HyperLinkEdit
        Inherits ButtonEdit

        Public Event OpenLink As OpenLinkEventHandler
        Private ReadOnly mLink As LinkLabel

        Public Sub New()
            ' Top-aligned: Mono's LinkLabel cuts off the top of large link text centred in a taller box.
            mLink = New LinkLabel With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.TopLeft, .AutoSize = False}
            Box.Visible = False
            Controls.Add(mLink)
            mLink.BringToFront()
            AddHandler mLink.LinkClicked, Sub(s, e) OnClick(EventArgs.Empty)
            OnPropertiesChanged()
        End Sub

        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemHyperLinkEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemHyperLinkEdit
            Get
                Return CType(MyBase.Properties, RepositoryItemHyperLinkEdit)
            End Get
        End Property

        Protected Overrides ReadOnly Property ShowsButtons As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides Sub OnPropertiesChanged()
            MyBase.OnPropertiesChanged()
            If mLink Is Nothing Then Return
            Box.Visible = False
            Properties.Appearance.ApplyTo(mLink)
            ' The link is drawn in the appearance's colour.
            If Properties.Appearance.Options.UseForeColor Then mLink.LinkColor = mLink.ForeColor
            UpdateDisplay()
        End Sub

        Protected Overrides Sub UpdateDisplay()
            MyBase.UpdateDisplay()
            If mLink Is Nothing Then Return
            mLink.Text = If(Properties.Caption <> "", Properties.Caption, If(EditValue Is Nothing, "", EditValue.ToString()))
        End Sub

        Public Overrides Property Text As String
            Get
                Return If(EditValue Is Nothing, "", EditValue.ToString())
            End Get
            Set(ByVal value As String)
                EditValue = value
            End Set
        End Property

        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            MyBase.OnClick(e)
            Dim args As New OpenLinkEventArgs(EditValue)
            RaiseEvent OpenLink(Me, args)
            If Not args.Handled AndAlso args.EditValue IsNot Nothing AndAlso args.EditValue.ToString() <> "" Then
                Try
                    Process.Start(args.EditValue.ToString())
                Catch ex As Exception
                End Try
            End If
        End Sub
    End Class

    ''' <summary>A colour editor: a swatch and a button opening the colour dialog; EditValue is a Color.</summary>
    Public Class ColorEdit
        Inherits PopupBaseEdit

        Private ReadOnly mSwatch As Panel

        Public Sub New()
            mSwatch = New Panel With {.Dock = DockStyle.Left, .Width = 22, .BorderStyle = BorderStyle.FixedSingle}
            Controls.Add(mSwatch)
            Box.ReadOnly = True
            EditValue = Color.Empty
        End Sub

        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemColorEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemColorEdit
            Get
                Return CType(MyBase.Properties, RepositoryItemColorEdit)
            End Get
        End Property

        Public Property Color As Color
            Get
                Return If(TypeOf EditValue Is Color, CType(EditValue, Color), Color.Empty)
            End Get
            Set(ByVal value As Color)
                EditValue = value
            End Set
        End Property

        Protected Overrides Sub UpdateDisplay()
            If mSwatch Is Nothing Then Return
            Dim c As Color = Color
            mSwatch.BackColor = If(c.IsEmpty, SystemColors.Window, c)
            Box.Text = If(c.IsEmpty, "", If(c.IsNamedColor, c.Name, String.Format("{0}, {1}, {2}", c.R, c.G, c.B)))
        End Sub

        Protected Overrides Sub OnPropertiesChanged()
            MyBase.OnPropertiesChanged()
            If Box IsNot Nothing Then Box.ReadOnly = True
        End Sub

        Protected Overrides Sub Commit()
        End Sub

        Public Overrides Sub ShowPopup()
            If Properties.ReadOnly Then Return
            ' Opens the modal Windows colour dialog, unlike the DevExpress ColorEdit, which shows
            ' a drop-down colour palette under the editor.
            Using dlg As New ColorDialog With {.Color = Color, .FullOpen = True}
                If dlg.ShowDialog(FindForm()) = DialogResult.OK Then EditValue = dlg.Color
            End Using
        End Sub
    End Class

    Public Class PopupContainerControl
        Inherits Panel
    End Class

    ''' <summary>Shows Properties.PopupControl as its drop-down.</summary>
    Public Class PopupContainerEdit
        Inherits PopupBaseEdit

        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemPopupContainerEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemPopupContainerEdit
            Get
                Return CType(MyBase.Properties, RepositoryItemPopupContainerEdit)
            End Get
        End Property

        Public Overrides Property Text As String
            Get
                Return Box.Text
            End Get
            Set(ByVal value As String)
                ' Setting Text here only changes what the box shows and leaves EditValue as it
                ' was, unlike a DevExpress text editor, where setting Text also sets EditValue.
                Updating += 1
                Box.Text = value
                Updating -= 1
            End Set
        End Property

        Protected Overrides Sub UpdateDisplay()
        End Sub

        Protected Overrides Sub Commit()
        End Sub

        Public Overrides Sub ShowPopup()
            If Properties.PopupControl IsNot Nothing Then ShowDropDown(Properties.PopupControl)
        End Sub

        Protected Overrides Sub OnDropDownClosed(ByVal content As Control)
            content.Parent = Nothing
        End Sub
    End Class

End Namespace
