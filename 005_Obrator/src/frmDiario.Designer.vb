<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDiario
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDiario))
        Dim TimeRuler1 As DevExpress.XtraScheduler.TimeRuler = New DevExpress.XtraScheduler.TimeRuler
        Dim TimeRuler2 As DevExpress.XtraScheduler.TimeRuler = New DevExpress.XtraScheduler.TimeRuler
        Me.mDefaultLookAndFeel = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl
        Me.iExternalCodeD = New DevExpress.XtraEditors.TextEdit
        Me.cboConductores = New DevExpress.XtraEditors.ImageComboBoxEdit
        Me.year = New DevExpress.XtraEditors.SpinEdit
        Me.month = New DevExpress.XtraScheduler.UI.MonthEdit
        Me.btnPrevius = New DevExpress.XtraEditors.SimpleButton
        Me.schedulerControl = New DevExpress.XtraScheduler.SchedulerControl
        Me.schedulerStorage = New DevExpress.XtraScheduler.SchedulerStorage(Me.components)
        Me.btnClose = New DevExpress.XtraEditors.SimpleButton
        Me.btnNext = New DevExpress.XtraEditors.SimpleButton
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem
        Me.cboConductoresContainer = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.localPrintingSystem = New DevExpress.XtraPrinting.PrintingSystem(Me.components)
        Me.printableComponentLink = New DevExpress.XtraPrinting.PrintableComponentLink(Me.components)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.iExternalCodeD.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboConductores.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.year.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.month.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.schedulerControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.schedulerStorage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboConductoresContainer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.localPrintingSystem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.printableComponentLink.ImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'mDefaultLookAndFeel
        '
        Me.mDefaultLookAndFeel.LookAndFeel.SkinName = "Blue"
        '
        'LayoutControl1
        '
        Me.LayoutControl1.AccessibleDescription = Nothing
        Me.LayoutControl1.AccessibleName = Nothing
        resources.ApplyResources(Me.LayoutControl1, "LayoutControl1")
        Me.LayoutControl1.BackgroundImage = Nothing
        Me.LayoutControl1.Controls.Add(Me.iExternalCodeD)
        Me.LayoutControl1.Controls.Add(Me.cboConductores)
        Me.LayoutControl1.Controls.Add(Me.year)
        Me.LayoutControl1.Controls.Add(Me.month)
        Me.LayoutControl1.Controls.Add(Me.btnPrevius)
        Me.LayoutControl1.Controls.Add(Me.schedulerControl)
        Me.LayoutControl1.Controls.Add(Me.btnClose)
        Me.LayoutControl1.Controls.Add(Me.btnNext)
        Me.LayoutControl1.Font = Nothing
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        '
        'iExternalCodeD
        '
        resources.ApplyResources(Me.iExternalCodeD, "iExternalCodeD")
        Me.iExternalCodeD.BackgroundImage = Nothing
        Me.iExternalCodeD.EditValue = Nothing
        Me.iExternalCodeD.Name = "iExternalCodeD"
        Me.iExternalCodeD.Properties.AccessibleDescription = Nothing
        Me.iExternalCodeD.Properties.AccessibleName = Nothing
        Me.iExternalCodeD.Properties.AutoHeight = CType(resources.GetObject("iExternalCodeD.Properties.AutoHeight"), Boolean)
        Me.iExternalCodeD.Properties.Mask.AutoComplete = CType(resources.GetObject("iExternalCodeD.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iExternalCodeD.Properties.Mask.BeepOnError = CType(resources.GetObject("iExternalCodeD.Properties.Mask.BeepOnError"), Boolean)
        Me.iExternalCodeD.Properties.Mask.EditMask = resources.GetString("iExternalCodeD.Properties.Mask.EditMask")
        Me.iExternalCodeD.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iExternalCodeD.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iExternalCodeD.Properties.Mask.MaskType = CType(resources.GetObject("iExternalCodeD.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iExternalCodeD.Properties.Mask.PlaceHolder = CType(resources.GetObject("iExternalCodeD.Properties.Mask.PlaceHolder"), Char)
        Me.iExternalCodeD.Properties.Mask.SaveLiteral = CType(resources.GetObject("iExternalCodeD.Properties.Mask.SaveLiteral"), Boolean)
        Me.iExternalCodeD.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iExternalCodeD.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iExternalCodeD.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iExternalCodeD.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iExternalCodeD.Properties.MaxLength = 15
        Me.iExternalCodeD.Properties.NullValuePrompt = resources.GetString("iExternalCodeD.Properties.NullValuePrompt")
        Me.iExternalCodeD.StyleController = Me.LayoutControl1
        '
        'cboConductores
        '
        resources.ApplyResources(Me.cboConductores, "cboConductores")
        Me.cboConductores.BackgroundImage = Nothing
        Me.cboConductores.EditValue = Nothing
        Me.cboConductores.Name = "cboConductores"
        Me.cboConductores.Properties.AccessibleDescription = Nothing
        Me.cboConductores.Properties.AccessibleName = Nothing
        Me.cboConductores.Properties.AutoHeight = CType(resources.GetObject("cboConductores.Properties.AutoHeight"), Boolean)
        Me.cboConductores.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("cboConductores.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.cboConductores.Properties.GlyphAlignment = CType(resources.GetObject("cboConductores.Properties.GlyphAlignment"), DevExpress.Utils.HorzAlignment)
        Me.cboConductores.Properties.NullValuePrompt = resources.GetString("cboConductores.Properties.NullValuePrompt")
        Me.cboConductores.StyleController = Me.LayoutControl1
        '
        'year
        '
        resources.ApplyResources(Me.year, "year")
        Me.year.BackgroundImage = Nothing
        Me.year.Name = "year"
        Me.year.Properties.AccessibleDescription = Nothing
        Me.year.Properties.AccessibleName = Nothing
        Me.year.Properties.AutoHeight = CType(resources.GetObject("year.Properties.AutoHeight"), Boolean)
        Me.year.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.year.Properties.Mask.AutoComplete = CType(resources.GetObject("year.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.year.Properties.Mask.BeepOnError = CType(resources.GetObject("year.Properties.Mask.BeepOnError"), Boolean)
        Me.year.Properties.Mask.EditMask = resources.GetString("year.Properties.Mask.EditMask")
        Me.year.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("year.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.year.Properties.Mask.MaskType = CType(resources.GetObject("year.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.year.Properties.Mask.PlaceHolder = CType(resources.GetObject("year.Properties.Mask.PlaceHolder"), Char)
        Me.year.Properties.Mask.SaveLiteral = CType(resources.GetObject("year.Properties.Mask.SaveLiteral"), Boolean)
        Me.year.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("year.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.year.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("year.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.year.Properties.MaxValue = New Decimal(New Integer() {2100, 0, 0, 0})
        Me.year.Properties.MinValue = New Decimal(New Integer() {1900, 0, 0, 0})
        Me.year.Properties.NullValuePrompt = resources.GetString("year.Properties.NullValuePrompt")
        Me.year.StyleController = Me.LayoutControl1
        '
        'month
        '
        resources.ApplyResources(Me.month, "month")
        Me.month.BackgroundImage = Nothing
        Me.month.EditValue = Nothing
        Me.month.Name = "month"
        Me.month.Properties.AccessibleDescription = Nothing
        Me.month.Properties.AccessibleName = Nothing
        Me.month.Properties.AutoHeight = CType(resources.GetObject("month.Properties.AutoHeight"), Boolean)
        Me.month.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("month.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.month.Properties.DropDownRows = 12
        Me.month.Properties.GlyphAlignment = CType(resources.GetObject("month.Properties.GlyphAlignment"), DevExpress.Utils.HorzAlignment)
        Me.month.Properties.NullValuePrompt = resources.GetString("month.Properties.NullValuePrompt")
        Me.month.StyleController = Me.LayoutControl1
        '
        'btnPrevius
        '
        Me.btnPrevius.AccessibleDescription = Nothing
        Me.btnPrevius.AccessibleName = Nothing
        resources.ApplyResources(Me.btnPrevius, "btnPrevius")
        Me.btnPrevius.BackgroundImage = Nothing
        Me.btnPrevius.Name = "btnPrevius"
        Me.btnPrevius.StyleController = Me.LayoutControl1
        '
        'schedulerControl
        '
        Me.schedulerControl.AccessibleDescription = Nothing
        Me.schedulerControl.AccessibleName = Nothing
        Me.schedulerControl.ActiveViewType = DevExpress.XtraScheduler.SchedulerViewType.Month
        resources.ApplyResources(Me.schedulerControl, "schedulerControl")
        Me.schedulerControl.BackgroundImage = Nothing
        Me.schedulerControl.Font = Nothing
        Me.schedulerControl.Name = "schedulerControl"
        Me.schedulerControl.OptionsBehavior.RecurrentAppointmentDeleteAction = DevExpress.XtraScheduler.RecurrentAppointmentAction.Ask
        Me.schedulerControl.OptionsBehavior.RecurrentAppointmentEditAction = DevExpress.XtraScheduler.RecurrentAppointmentAction.Ask
        Me.schedulerControl.OptionsBehavior.ShowRemindersForm = False
        Me.schedulerControl.OptionsCustomization.AllowAppointmentCopy = DevExpress.XtraScheduler.UsedAppointmentType.None
        Me.schedulerControl.OptionsCustomization.AllowAppointmentCreate = DevExpress.XtraScheduler.UsedAppointmentType.None
        Me.schedulerControl.OptionsCustomization.AllowAppointmentDelete = DevExpress.XtraScheduler.UsedAppointmentType.None
        Me.schedulerControl.OptionsCustomization.AllowAppointmentDrag = DevExpress.XtraScheduler.UsedAppointmentType.None
        Me.schedulerControl.OptionsCustomization.AllowAppointmentDragBetweenResources = DevExpress.XtraScheduler.UsedAppointmentType.None
        Me.schedulerControl.OptionsCustomization.AllowAppointmentMultiSelect = False
        Me.schedulerControl.OptionsCustomization.AllowAppointmentResize = DevExpress.XtraScheduler.UsedAppointmentType.None
        Me.schedulerControl.Start = New Date(2008, 3, 10, 0, 0, 0, 0)
        Me.schedulerControl.Storage = Me.schedulerStorage
        Me.schedulerControl.Views.DayView.Enabled = False
        resources.ApplyResources(TimeRuler1, "TimeRuler3")
        Me.schedulerControl.Views.DayView.TimeRulers.Add(TimeRuler1)
        Me.schedulerControl.Views.MonthView.CompressWeekend = False
        Me.schedulerControl.Views.MonthView.DateTimeScrollbarVisible = False
        Me.schedulerControl.Views.MonthView.NavigationButtonVisibility = DevExpress.XtraScheduler.NavigationButtonVisibility.Always
        Me.schedulerControl.Views.TimelineView.Enabled = False
        Me.schedulerControl.Views.WeekView.Enabled = False
        Me.schedulerControl.Views.WorkWeekView.Enabled = False
        resources.ApplyResources(TimeRuler2, "TimeRuler4")
        Me.schedulerControl.Views.WorkWeekView.TimeRulers.Add(TimeRuler2)
        '
        'btnClose
        '
        Me.btnClose.AccessibleDescription = Nothing
        Me.btnClose.AccessibleName = Nothing
        resources.ApplyResources(Me.btnClose, "btnClose")
        Me.btnClose.BackgroundImage = Nothing
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Name = "btnClose"
        Me.btnClose.StyleController = Me.LayoutControl1
        '
        'btnNext
        '
        Me.btnNext.AccessibleDescription = Nothing
        Me.btnNext.AccessibleName = Nothing
        resources.ApplyResources(Me.btnNext, "btnNext")
        Me.btnNext.BackgroundImage = Nothing
        Me.btnNext.Name = "btnNext"
        Me.btnNext.StyleController = Me.LayoutControl1
        '
        'LayoutControlGroup1
        '
        resources.ApplyResources(Me.LayoutControlGroup1, "LayoutControlGroup1")
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlItem3, Me.LayoutControlItem5, Me.EmptySpaceItem1, Me.EmptySpaceItem2, Me.LayoutControlItem8, Me.LayoutControlItem7, Me.cboConductoresContainer, Me.EmptySpaceItem3, Me.LayoutControlItem4, Me.EmptySpaceItem4})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(857, 464)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.schedulerControl
        resources.ApplyResources(Me.LayoutControlItem1, "LayoutControlItem1")
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 33)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(837, 378)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.btnClose
        resources.ApplyResources(Me.LayoutControlItem2, "LayoutControlItem2")
        Me.LayoutControlItem2.Location = New System.Drawing.Point(739, 411)
        Me.LayoutControlItem2.MaxSize = New System.Drawing.Size(98, 33)
        Me.LayoutControlItem2.MinSize = New System.Drawing.Size(98, 33)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(98, 33)
        Me.LayoutControlItem2.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.btnPrevius
        resources.ApplyResources(Me.LayoutControlItem3, "LayoutControlItem3")
        Me.LayoutControlItem3.Location = New System.Drawing.Point(442, 0)
        Me.LayoutControlItem3.MaxSize = New System.Drawing.Size(102, 33)
        Me.LayoutControlItem3.MinSize = New System.Drawing.Size(102, 33)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(102, 33)
        Me.LayoutControlItem3.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.btnNext
        resources.ApplyResources(Me.LayoutControlItem5, "LayoutControlItem5")
        Me.LayoutControlItem5.Location = New System.Drawing.Point(711, 0)
        Me.LayoutControlItem5.MaxSize = New System.Drawing.Size(106, 33)
        Me.LayoutControlItem5.MinSize = New System.Drawing.Size(106, 33)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(106, 33)
        Me.LayoutControlItem5.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        '
        'EmptySpaceItem1
        '
        resources.ApplyResources(Me.EmptySpaceItem1, "EmptySpaceItem1")
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(409, 0)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(33, 33)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem2
        '
        resources.ApplyResources(Me.EmptySpaceItem2, "EmptySpaceItem2")
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(0, 411)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(739, 33)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.year
        resources.ApplyResources(Me.LayoutControlItem8, "LayoutControlItem8")
        Me.LayoutControlItem8.Location = New System.Drawing.Point(650, 0)
        Me.LayoutControlItem8.MaxSize = New System.Drawing.Size(61, 31)
        Me.LayoutControlItem8.MinSize = New System.Drawing.Size(61, 31)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(61, 33)
        Me.LayoutControlItem8.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextToControlDistance = 0
        Me.LayoutControlItem8.TextVisible = False
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.month
        resources.ApplyResources(Me.LayoutControlItem7, "LayoutControlItem7")
        Me.LayoutControlItem7.Location = New System.Drawing.Point(544, 0)
        Me.LayoutControlItem7.MaxSize = New System.Drawing.Size(106, 31)
        Me.LayoutControlItem7.MinSize = New System.Drawing.Size(106, 31)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(106, 33)
        Me.LayoutControlItem7.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextToControlDistance = 0
        Me.LayoutControlItem7.TextVisible = False
        '
        'cboConductoresContainer
        '
        Me.cboConductoresContainer.Control = Me.cboConductores
        resources.ApplyResources(Me.cboConductoresContainer, "cboConductoresContainer")
        Me.cboConductoresContainer.Location = New System.Drawing.Point(167, 0)
        Me.cboConductoresContainer.Name = "cboConductoresContainer"
        Me.cboConductoresContainer.Size = New System.Drawing.Size(242, 33)
        Me.cboConductoresContainer.TextSize = New System.Drawing.Size(0, 0)
        Me.cboConductoresContainer.TextToControlDistance = 0
        Me.cboConductoresContainer.TextVisible = False
        '
        'EmptySpaceItem3
        '
        resources.ApplyResources(Me.EmptySpaceItem3, "EmptySpaceItem3")
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(817, 0)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(20, 33)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.iExternalCodeD
        resources.ApplyResources(Me.LayoutControlItem4, "LayoutControlItem4")
        Me.LayoutControlItem4.Location = New System.Drawing.Point(87, 0)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(80, 33)
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'EmptySpaceItem4
        '
        resources.ApplyResources(Me.EmptySpaceItem4, "EmptySpaceItem4")
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(0, 0)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(87, 33)
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.EmptySpaceItem4.TextVisible = True
        '
        'localPrintingSystem
        '
        Me.localPrintingSystem.ExportOptions.Csv.EncodingType = CType(resources.GetObject("localPrintingSystem.ExportOptions.Csv.EncodingType"), DevExpress.XtraPrinting.EncodingType)
        Me.localPrintingSystem.ExportOptions.Html.CharacterSet = resources.GetString("localPrintingSystem.ExportOptions.Html.CharacterSet")
        Me.localPrintingSystem.ExportOptions.Html.Title = resources.GetString("localPrintingSystem.ExportOptions.Html.Title")
        Me.localPrintingSystem.ExportOptions.Mht.CharacterSet = resources.GetString("localPrintingSystem.ExportOptions.Mht.CharacterSet")
        Me.localPrintingSystem.ExportOptions.Mht.Title = resources.GetString("localPrintingSystem.ExportOptions.Mht.Title")
        Me.localPrintingSystem.ExportOptions.Pdf.DocumentOptions.Application = resources.GetString("localPrintingSystem.ExportOptions.Pdf.DocumentOptions.Application")
        Me.localPrintingSystem.ExportOptions.Pdf.DocumentOptions.Author = resources.GetString("localPrintingSystem.ExportOptions.Pdf.DocumentOptions.Author")
        Me.localPrintingSystem.ExportOptions.Pdf.DocumentOptions.Keywords = resources.GetString("localPrintingSystem.ExportOptions.Pdf.DocumentOptions.Keywords")
        Me.localPrintingSystem.ExportOptions.Pdf.DocumentOptions.Subject = resources.GetString("localPrintingSystem.ExportOptions.Pdf.DocumentOptions.Subject")
        Me.localPrintingSystem.ExportOptions.Pdf.DocumentOptions.Title = resources.GetString("localPrintingSystem.ExportOptions.Pdf.DocumentOptions.Title")
        Me.localPrintingSystem.ExportOptions.Text.EncodingType = CType(resources.GetObject("localPrintingSystem.ExportOptions.Text.EncodingType"), DevExpress.XtraPrinting.EncodingType)
        Me.localPrintingSystem.ExportOptions.Xls.SheetName = resources.GetString("localPrintingSystem.ExportOptions.Xls.SheetName")
        Me.localPrintingSystem.ExportOptions.Xlsx.SheetName = resources.GetString("localPrintingSystem.ExportOptions.Xlsx.SheetName")
        Me.localPrintingSystem.Links.AddRange(New Object() {Me.printableComponentLink})
        '
        'printableComponentLink
        '
        Me.printableComponentLink.ImageCollection.ImageStream = CType(resources.GetObject("printableComponentLink.ImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.printableComponentLink.PaperKind = System.Drawing.Printing.PaperKind.A4
        Me.printableComponentLink.PrintingSystem = Me.localPrintingSystem
        Me.printableComponentLink.PrintingSystemBase = Me.localPrintingSystem
        '
        'frmDiario
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.Controls.Add(Me.LayoutControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmDiario"
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.iExternalCodeD.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboConductores.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.year.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.month.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.schedulerControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.schedulerStorage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboConductoresContainer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.localPrintingSystem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.printableComponentLink.ImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents mDefaultLookAndFeel As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents btnClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents localPrintingSystem As DevExpress.XtraPrinting.PrintingSystem
    Friend WithEvents printableComponentLink As DevExpress.XtraPrinting.PrintableComponentLink
    Friend WithEvents schedulerControl As DevExpress.XtraScheduler.SchedulerControl
    Friend WithEvents schedulerStorage As DevExpress.XtraScheduler.SchedulerStorage
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents btnPrevius As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnNext As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents month As DevExpress.XtraScheduler.UI.MonthEdit
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents year As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cboConductores As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents cboConductoresContainer As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents iExternalCodeD As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem

End Class
