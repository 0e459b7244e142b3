' Shared helpers that give DevExpress grids, editors, schedulers and XtraForms passed in by
' callers a common look and behaviour. Each routine changes the given control in place; only
' LongDate returns a value, a string. Grid must run on an existing control: it forces
' initialization, casts MainView to GridView and may then overlay a saved appearance scheme from
' an XML file. The Obsolete variants delegate to Grid or to the four-argument FormObsolete, which
' positions forms from values held by the App singleton, while Form works from the eWindowState
' enum. Option Compare Text makes the VB = and <> string comparisons in this file
' case-insensitive.
Option Compare Text

Public Class Estil

    Public Shared Sub Grid(ByVal myGrid As DevExpress.XtraGrid.GridControl, ByVal isGridEditable As Boolean, ByVal isGroupPanelVisible As Boolean, ByVal isEmbeddedNavigationVisible As Boolean)
        myGrid.UseEmbeddedNavigator = isEmbeddedNavigationVisible
        ' Append, CancelEdit, Edit, EndEdit and Remove are hidden whatever isGridEditable says, so
        ' the navigator never offers those actions; isEmbeddedNavigationVisible only decides
        ' whether the navigator is shown at all.
        myGrid.EmbeddedNavigator.Buttons.Append.Visible = False
        myGrid.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        myGrid.EmbeddedNavigator.Buttons.Edit.Visible = False
        myGrid.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        myGrid.EmbeddedNavigator.Buttons.Remove.Visible = False
        ' ForceInitialize makes the grid build its MainView now; the CType below throws
        ' InvalidCastException if that view is not a GridView.
        myGrid.ForceInitialize()

        Dim stylesFile As String
        Dim myGridView As DevExpress.XtraGrid.Views.Grid.GridView = CType(myGrid.MainView, DevExpress.XtraGrid.Views.Grid.GridView)

        myGridView.OptionsView.ShowGroupPanel = isGroupPanelVisible 'Panell dalt de la graella que es pot utilitzar per a agrupar
        myGridView.OptionsBehavior.Editable = isGridEditable
        ' Master-detail expansion is off, so relations in the data source do not show up as
        ' expandable child rows.
        myGridView.OptionsDetail.EnableMasterViewMode = False
        myGridView.OptionsView.ShowHorzLines = True
        myGridView.OptionsView.ShowVertLines = True

        myGridView.Appearance.GroupPanel.ForeColor = Color.Black
        ' Focused, selected and hidden-selection rows share one highlight, so the current row
        ' looks the same whether or not the grid has focus.
        myGridView.Appearance.FocusedCell.BackColor = Color.LemonChiffon
        myGridView.Appearance.FocusedCell.ForeColor = Color.Black
        myGridView.Appearance.FocusedRow.BackColor = Color.LemonChiffon
        myGridView.Appearance.FocusedRow.ForeColor = Color.Black
        myGridView.Appearance.SelectedRow.BackColor = Color.LemonChiffon
        myGridView.Appearance.SelectedRow.ForeColor = Color.Black
        myGridView.Appearance.HideSelectionRow.BackColor = Color.LemonChiffon
        myGridView.Appearance.HideSelectionRow.ForeColor = Color.Black
        myGridView.Appearance.Preview.BackColor = Color.WhiteSmoke
        myGridView.Appearance.Preview.ForeColor = Color.Black

        ' Relative path, resolved against the process's current directory. The colours set above
        ' stay in effect when the file is absent or LoadScheme throws, because the exception is
        ' discarded; a scheme that does load is applied after them.
        stylesFile = "DevExpress.XtraGrid.Appearances.xml"
        If IO.File.Exists(stylesFile) Then
            Dim xAppearances As New DevExpress.XtraGrid.Design.XAppearances(stylesFile)
            Try
                xAppearances.LoadScheme(My.Settings.GridStyleName, myGridView)
            Catch ex As Exception
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Walks the whole control tree depth-first, so editors nested inside panels or group boxes are
    ''' reached too; only BaseEdit descendants change, and containers keep their own Enabled state.
    ''' </summary>
    Public Shared Sub EnableFormControls(ByVal mainCtl As Control, ByVal enable As Boolean)
        'Habilita o deshabilita els editors del control i dels seus controls fills
        Dim ctl As Control
        For Each ctl In mainCtl.Controls
            If TypeOf (ctl) Is DevExpress.XtraEditors.BaseEdit Then
                ctl.Enabled = enable
            End If
            If ctl.HasChildren Then
                EnableFormControls(ctl, enable)
            End If
        Next
    End Sub


    ''' <summary>
    ''' Editable, agrupacions i navegador incrustat
    ''' </summary>
    ''' <param name="myGrid"></param>
    ''' <param name="myGridView"></param>
    ''' <remarks></remarks>
    Public Shared Sub GridObsolete(ByVal myGrid As DevExpress.XtraGrid.GridControl, ByVal myGridView As DevExpress.XtraGrid.Views.Grid.GridView)
        ' Same as calling Grid with the grid not editable and with both the group panel and the
        ' embedded navigator shown.
        Grid(myGrid, False, True, True)
    End Sub

    Public Shared Sub CheckedCombo(ByVal combo As DevExpress.XtraEditors.CheckedComboBoxEdit)
        combo.Properties.SelectAllItemVisible = True
        ' The select-all caption comes from the localized resources.
        combo.Properties.SelectAllItemCaption = My.Resources.ObratorLocal.MostrarTodos
    End Sub
    ''' <summary>
    ''' Builds the edit value from every item's Value joined by the separator and a space. Example:
    ''' values 1, 2, 3 with separator ',' build "1, 2, 3, ", which is trimmed to "1, 2, 3". With no
    ''' items the edit value is an empty string.
    ''' </summary>
    Public Shared Sub CheckedComboSelectAll(ByVal combo As DevExpress.XtraEditors.CheckedComboBoxEdit)
        Dim myString As String = String.Empty
        Dim item As DevExpress.XtraEditors.Controls.CheckedListBoxItem

        For Each item In combo.Properties.Items
            myString = myString & item.Value.ToString & combo.Properties.SeparatorChar & " "
        Next

        If myString <> String.Empty Then
            ' Cuts exactly two characters, the trailing separator and its space; this works
            ' because SeparatorChar is a single Char.
            myString = myString.Substring(0, myString.Length - 2)
        End If

        combo.SetEditValue(myString)
    End Sub

    ''' <summary>
    ''' No editable, agrupacions, limita tamany de formulari i no falta el botó de menú
    ''' </summary>
    ''' <param name="myForm"></param>
    ''' <param name="fullScreen"></param>
    ''' <remarks></remarks>
    Public Shared Sub FormObsolete(ByVal myForm As DevExpress.XtraEditors.XtraForm, ByVal fullScreen As Boolean)
        ' Two-argument form: size locked and sizeMaximized true, so the form is also resized to
        ' the App dimensions.
        FormObsolete(myForm, fullScreen, True, True)
    End Sub

    Public Shared Sub FormObsolete(ByVal myForm As DevExpress.XtraEditors.XtraForm, ByVal fullScreen As Boolean, ByVal sizeLocked As Boolean)
        ' sizeMaximized is the inverse of sizeLocked: a locked form keeps its designed size, while
        ' a resizable one is enlarged to the App dimensions.
        FormObsolete(myForm, fullScreen, sizeLocked, Not sizeLocked)
    End Sub

    Public Enum eWindowState
        FullScreen
        SizeLocked
        Sizable
        AlmostFullScreen
    End Enum

    ''' <summary>
    ''' Adds the title prefix once, applies the border and box settings for the chosen state, and in
    ''' every case hides the taskbar button and centres the form on its parent.
    ''' </summary>
    Public Shared Sub Form(ByVal frm As DevExpress.XtraEditors.XtraForm, ByVal windowState As eWindowState)
        ' String.StartsWith is a .NET method, so this check is case-sensitive despite Option
        ' Compare Text; a title that already has the prefix is left alone, so repeated calls do
        ' not stack it.
        If Not frm.Text.StartsWith("Obrator") Then
            frm.Text = "Obrator. " & frm.Text
        End If

        Select Case windowState
            Case eWindowState.FullScreen
                frm.WindowState = FormWindowState.Maximized
            Case eWindowState.SizeLocked
                frm.FormBorderStyle = FormBorderStyle.FixedDialog
                frm.MaximizeBox = False
                frm.MinimizeBox = False
            Case eWindowState.Sizable
                frm.FormBorderStyle = FormBorderStyle.Sizable
                frm.MaximizeBox = True
                frm.MinimizeBox = True
            Case eWindowState.AlmostFullScreen
                frm.FormBorderStyle = FormBorderStyle.Sizable
                frm.MaximizeBox = True
                frm.MinimizeBox = True

                ' Example: a 1920×1040 working area gives a 1870×990 form. The primary screen is
                ' measured even if the form opens on another monitor.
                frm.Size = Screen.PrimaryScreen.WorkingArea.Size
                frm.Width -= 50
                frm.Height -= 50
        End Select

        frm.ShowInTaskbar = False
        frm.StartPosition = FormStartPosition.CenterParent
    End Sub

    ''' <summary>
    ''' When fullScreen is true the other two flags are ignored. Otherwise the form starts at App's
    ''' StartPointB and is pulled left so that its right edge fits inside App.FormWidth. Example:
    ''' width 800 at X 600 with FormWidth 1200 gives 1400 &gt; 1200, so X becomes 400 and Y is
    ''' forced to 45.
    ''' </summary>
    Public Shared Sub FormObsolete(ByVal frm As DevExpress.XtraEditors.XtraForm, ByVal fullScreen As Boolean, ByVal sizeLocked As Boolean, ByVal sizeMaximized As Boolean)

        If fullScreen Then
            frm.WindowState = FormWindowState.Maximized
        Else
            frm.Location = App.GetInstance.StartPointB
            If (frm.Location.X + frm.Width) > App.GetInstance.FormWidth Then
                frm.Location = New Point(App.GetInstance.FormWidth - frm.Width, 45)
            End If

            If sizeLocked Then
                frm.FormBorderStyle = FormBorderStyle.FixedDialog
                frm.MaximizeBox = False
                frm.MinimizeBox = False
            Else
                frm.FormBorderStyle = FormBorderStyle.Sizable
                frm.MaximizeBox = True
                frm.MinimizeBox = True
            End If

            If sizeMaximized Then
                frm.Width = App.GetInstance.FormWidth
                frm.Height = App.GetInstance.FormHeigth
            End If
        End If

    End Sub

    Public Shared Sub Look(ByVal myLookAndFeel As DevExpress.LookAndFeel.DefaultLookAndFeel)
        ' Turning off the default look and the XP theme lets the skin name from settings take
        ' effect on this component.
        myLookAndFeel.LookAndFeel.UseDefaultLookAndFeel = False
        myLookAndFeel.LookAndFeel.UseWindowsXPTheme = False
        myLookAndFeel.LookAndFeel.SkinName = My.Settings.SkinName
    End Sub

    Public Shared Sub DateEdit(ByVal myDateEdit As DevExpress.XtraEditors.DateEdit)
        ' "d" is the current culture's short date pattern, used for display, editing and the mask
        ' alike, so the typed text and the shown text match.
        myDateEdit.Properties.DisplayFormat.FormatString = "d"
        myDateEdit.Properties.EditFormat.FormatString = "d"
        myDateEdit.Properties.EditMask = "d"
        myDateEdit.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        myDateEdit.Properties.Mask.PlaceHolder = "-"c
        myDateEdit.Properties.ShowClear = False
        myDateEdit.Properties.ShowToday = False
        myDateEdit.Properties.ShowWeekNumbers = True
        ' Starts on today's date.
        myDateEdit.EditValue = Today.Date 'Posem la data d'avui com a valor
        myDateEdit.MinimumSize = New System.Drawing.Size(80, 20)
        ' The lower bound is fixed in code. The upper bound is the last day of the year ten years
        ' after the current one, computed each time this is called.
        myDateEdit.Properties.MinValue = New Date(2000, 1, 1)
        myDateEdit.Properties.MaxValue = New Date(Now.Year + 10, 12, 31)
    End Sub

    Public Shared Sub Combo(ByVal myCombo As DevExpress.XtraEditors.ImageComboBoxEdit)
        myCombo.MinimumSize = New System.Drawing.Size(80, 20)
        ' Sorted stays off so items keep the order in which they were added.
        myCombo.Properties.DropDownRows = 20
        myCombo.Properties.Sorted = False
    End Sub

    Public Shared Sub Hour(ByVal myTimeEdit As DevExpress.XtraEditors.TimeEdit)
        ' "t" is the current culture's short time pattern, so seconds are not edited.
        myTimeEdit.Properties.EditFormat.FormatString = "t"
        myTimeEdit.Properties.EditMask = "t"
    End Sub

    Public Shared Sub DisableControl(ByVal myControl As DevExpress.XtraEditors.BaseEdit)
        ' DisableControl and EnableControl mirror each other; the font is rebuilt from the current
        ' font, so family and size stay and only bold changes.
        myControl.Enabled = False
        myControl.BackColor = Color.WhiteSmoke
        myControl.ForeColor = Color.SteelBlue
        myControl.Font = New Font(myControl.Font, FontStyle.Bold)
    End Sub

    Public Shared Sub EnableControl(ByVal myControl As DevExpress.XtraEditors.BaseEdit)
        myControl.Enabled = True
        myControl.BackColor = Color.White
        myControl.ForeColor = Color.Black
        myControl.Font = New Font(myControl.Font, FontStyle.Regular)
    End Sub

    Public Shared Function LongDate(ByVal data As Date) As String
        Dim result As String
        ' The weekday name is always Spanish, but the date follows the current culture's short
        ' format, giving the weekday, a comma and a space, then the short date.
        result = Ixtavex.Common.Idioma.Languages.GetStringDay(data.DayOfWeek, Ixtavex.Common.Idioma.eLanguage.Spanish) & ", " & data.ToShortDateString
        Return result
    End Function

    Public Shared Sub Scheduler(ByVal myScheduler As DevExpress.XtraScheduler.SchedulerControl)
        ' Appointments cannot be created, deleted, dragged, edited or resized, yet the appointment
        ' form can still be opened, which makes the scheduler a read-only timeline.
        myScheduler.OptionsCustomization.AllowAppointmentCreate = DevExpress.XtraScheduler.UsedAppointmentType.None
        myScheduler.OptionsCustomization.AllowAppointmentDelete = DevExpress.XtraScheduler.UsedAppointmentType.None
        myScheduler.OptionsCustomization.AllowAppointmentDrag = DevExpress.XtraScheduler.UsedAppointmentType.None
        myScheduler.OptionsCustomization.AllowAppointmentEdit = DevExpress.XtraScheduler.UsedAppointmentType.None
        myScheduler.OptionsCustomization.AllowAppointmentResize = DevExpress.XtraScheduler.UsedAppointmentType.None
        myScheduler.OptionsCustomization.AllowDisplayAppointmentForm = DevExpress.XtraScheduler.AllowDisplayAppointmentForm.Always
        myScheduler.ActiveViewType = DevExpress.XtraScheduler.SchedulerViewType.Timeline
        myScheduler.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        myScheduler.OptionsView.HideSelection = True
    End Sub

End Class
