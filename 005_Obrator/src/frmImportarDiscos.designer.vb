Partial Class frmImportarDiscos
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportarDiscos))
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton
        Me.btnNext = New DevExpress.XtraEditors.SimpleButton
        Me.btnPrevious = New DevExpress.XtraEditors.SimpleButton
        Me.pnlButtons = New DevExpress.XtraEditors.PanelControl
        Me.Panel1 = New DevExpress.XtraEditors.PanelControl
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl
        Me.ComboBoxEdit1 = New DevExpress.XtraEditors.ComboBoxEdit
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl
        Me.Panel0 = New DevExpress.XtraEditors.PanelControl
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.LinkFile = New DevExpress.XtraEditors.HyperLinkEdit
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.LinkSmartreader = New DevExpress.XtraEditors.HyperLinkEdit
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.LinkScanner = New DevExpress.XtraEditors.HyperLinkEdit
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl
        Me.ImagenPendiente = New DevExpress.XtraEditors.PictureEdit
        Me.LayoutControl2 = New DevExpress.XtraLayout.LayoutControl
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl
        Me.iPathImg = New DevExpress.XtraEditors.ButtonEdit
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl
        Me.ListBoxImagenesPendientes = New DevExpress.XtraEditors.ListBoxControl
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem
        Me.SplitterItem2 = New DevExpress.XtraLayout.SplitterItem
        Me.LayoutFilePath = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem
        Me.Panel3 = New DevExpress.XtraEditors.PanelControl
        Me.iFechaInicial = New DevExpress.XtraEditors.DateEdit
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl
        Me.btnNewVehicle = New DevExpress.XtraEditors.SimpleButton
        Me.btnNewDriver = New DevExpress.XtraEditors.SimpleButton
        Me.LabelControl22 = New DevExpress.XtraEditors.LabelControl
        Me.iRegionDestino = New DevExpress.XtraEditors.ImageComboBoxEdit
        Me.iRegionOrigen = New DevExpress.XtraEditors.ImageComboBoxEdit
        Me.iPaisDestino = New DevExpress.XtraEditors.ImageComboBoxEdit
        Me.iPaisOrigen = New DevExpress.XtraEditors.ImageComboBoxEdit
        Me.iVehiculo = New DevExpress.XtraEditors.ImageComboBoxEdit
        Me.iConductor = New DevExpress.XtraEditors.ImageComboBoxEdit
        Me.iKmDestino = New DevExpress.XtraEditors.TextEdit
        Me.LabelControl21 = New DevExpress.XtraEditors.LabelControl
        Me.iKmOrigen = New DevExpress.XtraEditors.TextEdit
        Me.LabelControl20 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl19 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl18 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl17 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl
        Me.Panel4 = New DevExpress.XtraEditors.PanelControl
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl
        Me.LabelControl23 = New DevExpress.XtraEditors.LabelControl
        Me.tbThreshold = New DevExpress.XtraEditors.TrackBarControl
        Me.PictureView = New DevExpress.XtraEditors.PictureEdit
        Me.GridActividades = New DevExpress.XtraGrid.GridControl
        Me.ActivityBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.gvActividades = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colActivity = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colStartDate = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colHoraLocal = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colDuracion = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.btnZoom = New DevExpress.XtraEditors.CheckButton
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutPanel4SubPanel = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.labelThreshold = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.MasterLayout = New DevExpress.XtraLayout.LayoutControl
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.EmptySpaceLeft = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceTop = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutPanel0 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceBottom = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutPanel4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutPanel1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutPanel2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutPanel3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.FolderBrowser = New System.Windows.Forms.FolderBrowserDialog
        CType(Me.pnlButtons, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlButtons.SuspendLayout()
        CType(Me.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComboBoxEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Panel0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel0.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LinkFile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LinkSmartreader.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LinkScanner.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImagenPendiente.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl2.SuspendLayout()
        CType(Me.iPathImg.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ListBoxImagenesPendientes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitterItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutFilePath, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Panel3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.iFechaInicial.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iFechaInicial.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iRegionDestino.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iRegionOrigen.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iPaisDestino.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iPaisOrigen.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iVehiculo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iConductor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iKmDestino.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iKmOrigen.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Panel4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.tbThreshold, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbThreshold.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureView.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridActividades, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ActivityBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvActividades, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutPanel4SubPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.labelThreshold, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MasterLayout, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MasterLayout.SuspendLayout()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceTop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutPanel0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceBottom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutPanel4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutPanel3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.AccessibleDescription = Nothing
        Me.btnCancel.AccessibleName = Nothing
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.BackgroundImage = Nothing
        Me.btnCancel.LookAndFeel.SkinName = "Black"
        Me.btnCancel.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.TabStop = False
        '
        'btnNext
        '
        Me.btnNext.AccessibleDescription = Nothing
        Me.btnNext.AccessibleName = Nothing
        resources.ApplyResources(Me.btnNext, "btnNext")
        Me.btnNext.BackgroundImage = Nothing
        Me.btnNext.LookAndFeel.SkinName = "Black"
        Me.btnNext.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnNext.Name = "btnNext"
        '
        'btnPrevious
        '
        Me.btnPrevious.AccessibleDescription = Nothing
        Me.btnPrevious.AccessibleName = Nothing
        resources.ApplyResources(Me.btnPrevious, "btnPrevious")
        Me.btnPrevious.BackgroundImage = Nothing
        Me.btnPrevious.LookAndFeel.SkinName = "Black"
        Me.btnPrevious.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnPrevious.Name = "btnPrevious"
        Me.btnPrevious.TabStop = False
        '
        'pnlButtons
        '
        Me.pnlButtons.AccessibleDescription = Nothing
        Me.pnlButtons.AccessibleName = Nothing
        resources.ApplyResources(Me.pnlButtons, "pnlButtons")
        Me.pnlButtons.Appearance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlButtons.Appearance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.pnlButtons.Appearance.Options.UseBackColor = True
        Me.pnlButtons.Appearance.Options.UseBorderColor = True
        Me.pnlButtons.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.pnlButtons.Controls.Add(Me.btnCancel)
        Me.pnlButtons.Controls.Add(Me.btnPrevious)
        Me.pnlButtons.Controls.Add(Me.btnNext)
        Me.pnlButtons.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnlButtons.LookAndFeel.UseWindowsXPTheme = True
        Me.pnlButtons.Name = "pnlButtons"
        '
        'Panel1
        '
        Me.Panel1.AccessibleDescription = Nothing
        Me.Panel1.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Appearance.BackColor = System.Drawing.Color.White
        Me.Panel1.Appearance.Options.UseBackColor = True
        Me.Panel1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.Panel1.Controls.Add(Me.PictureBox7)
        Me.Panel1.Controls.Add(Me.LabelControl12)
        Me.Panel1.Controls.Add(Me.ComboBoxEdit1)
        Me.Panel1.Controls.Add(Me.PictureBox6)
        Me.Panel1.Controls.Add(Me.LabelControl9)
        Me.Panel1.Controls.Add(Me.PictureBox5)
        Me.Panel1.Controls.Add(Me.LabelControl6)
        Me.Panel1.Controls.Add(Me.PictureBox4)
        Me.Panel1.Controls.Add(Me.LabelControl5)
        Me.Panel1.Controls.Add(Me.LabelControl7)
        Me.Panel1.Controls.Add(Me.LabelControl8)
        Me.Panel1.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Panel1.LookAndFeel.UseWindowsXPTheme = True
        Me.Panel1.Name = "Panel1"
        '
        'PictureBox7
        '
        Me.PictureBox7.AccessibleDescription = Nothing
        Me.PictureBox7.AccessibleName = Nothing
        resources.ApplyResources(Me.PictureBox7, "PictureBox7")
        Me.PictureBox7.BackgroundImage = Nothing
        Me.PictureBox7.Font = Nothing
        Me.PictureBox7.Image = My.Resources.Resources.tab_right
        Me.PictureBox7.ImageLocation = Nothing
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.TabStop = False
        '
        'LabelControl12
        '
        Me.LabelControl12.AccessibleDescription = Nothing
        Me.LabelControl12.AccessibleName = Nothing
        resources.ApplyResources(Me.LabelControl12, "LabelControl12")
        Me.LabelControl12.Appearance.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl12.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.LabelControl12.Appearance.Options.UseFont = True
        Me.LabelControl12.Appearance.Options.UseForeColor = True
        Me.LabelControl12.Name = "LabelControl12"
        '
        'ComboBoxEdit1
        '
        resources.ApplyResources(Me.ComboBoxEdit1, "ComboBoxEdit1")
        Me.ComboBoxEdit1.BackgroundImage = Nothing
        Me.ComboBoxEdit1.EditValue = Nothing
        Me.ComboBoxEdit1.Name = "ComboBoxEdit1"
        Me.ComboBoxEdit1.Properties.AccessibleDescription = Nothing
        Me.ComboBoxEdit1.Properties.AccessibleName = Nothing
        Me.ComboBoxEdit1.Properties.Appearance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ComboBoxEdit1.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxEdit1.Properties.Appearance.Options.UseBackColor = True
        Me.ComboBoxEdit1.Properties.Appearance.Options.UseFont = True
        Me.ComboBoxEdit1.Properties.AutoHeight = CType(resources.GetObject("ComboBoxEdit1.Properties.AutoHeight"), Boolean)
        Me.ComboBoxEdit1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("ComboBoxEdit1.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.ComboBoxEdit1.Properties.Items.AddRange(New Object() {resources.GetString("ComboBoxEdit1.Properties.Items")})
        Me.ComboBoxEdit1.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.ComboBoxEdit1.Properties.LookAndFeel.UseWindowsXPTheme = True
        Me.ComboBoxEdit1.Properties.NullValuePrompt = resources.GetString("ComboBoxEdit1.Properties.NullValuePrompt")
        '
        'PictureBox6
        '
        Me.PictureBox6.AccessibleDescription = Nothing
        Me.PictureBox6.AccessibleName = Nothing
        resources.ApplyResources(Me.PictureBox6, "PictureBox6")
        Me.PictureBox6.BackgroundImage = Nothing
        Me.PictureBox6.Font = Nothing
        Me.PictureBox6.Image = My.Resources.Resources.tab_right
        Me.PictureBox6.ImageLocation = Nothing
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.TabStop = False
        '
        'LabelControl9
        '
        Me.LabelControl9.AccessibleDescription = Nothing
        Me.LabelControl9.AccessibleName = Nothing
        resources.ApplyResources(Me.LabelControl9, "LabelControl9")
        Me.LabelControl9.Appearance.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl9.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.LabelControl9.Appearance.Options.UseFont = True
        Me.LabelControl9.Appearance.Options.UseForeColor = True
        Me.LabelControl9.Name = "LabelControl9"
        '
        'PictureBox5
        '
        Me.PictureBox5.AccessibleDescription = Nothing
        Me.PictureBox5.AccessibleName = Nothing
        resources.ApplyResources(Me.PictureBox5, "PictureBox5")
        Me.PictureBox5.BackgroundImage = Nothing
        Me.PictureBox5.Font = Nothing
        Me.PictureBox5.Image = My.Resources.Resources.tab_right
        Me.PictureBox5.ImageLocation = Nothing
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.TabStop = False
        '
        'LabelControl6
        '
        Me.LabelControl6.AccessibleDescription = Nothing
        Me.LabelControl6.AccessibleName = Nothing
        resources.ApplyResources(Me.LabelControl6, "LabelControl6")
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.LabelControl6.Appearance.Options.UseFont = True
        Me.LabelControl6.Appearance.Options.UseForeColor = True
        Me.LabelControl6.Name = "LabelControl6"
        '
        'PictureBox4
        '
        Me.PictureBox4.AccessibleDescription = Nothing
        Me.PictureBox4.AccessibleName = Nothing
        resources.ApplyResources(Me.PictureBox4, "PictureBox4")
        Me.PictureBox4.BackgroundImage = Nothing
        Me.PictureBox4.Font = Nothing
        Me.PictureBox4.Image = My.Resources.Resources.tab_right
        Me.PictureBox4.ImageLocation = Nothing
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.TabStop = False
        '
        'LabelControl5
        '
        Me.LabelControl5.AccessibleDescription = Nothing
        Me.LabelControl5.AccessibleName = Nothing
        resources.ApplyResources(Me.LabelControl5, "LabelControl5")
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.Appearance.Options.UseForeColor = True
        Me.LabelControl5.Name = "LabelControl5"
        '
        'LabelControl7
        '
        Me.LabelControl7.AccessibleDescription = Nothing
        Me.LabelControl7.AccessibleName = Nothing
        resources.ApplyResources(Me.LabelControl7, "LabelControl7")
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.LabelControl7.Appearance.Options.UseFont = True
        Me.LabelControl7.Appearance.Options.UseForeColor = True
        Me.LabelControl7.Name = "LabelControl7"
        '
        'LabelControl8
        '
        Me.LabelControl8.AccessibleDescription = Nothing
        Me.LabelControl8.AccessibleName = Nothing
        resources.ApplyResources(Me.LabelControl8, "LabelControl8")
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl8.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(112, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.LabelControl8.Appearance.Options.UseFont = True
        Me.LabelControl8.Appearance.Options.UseForeColor = True
        Me.LabelControl8.Name = "LabelControl8"
        '
        'Panel0
        '
        Me.Panel0.AccessibleDescription = Nothing
        Me.Panel0.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel0, "Panel0")
        Me.Panel0.Appearance.BackColor = System.Drawing.Color.White
        Me.Panel0.Appearance.Options.UseBackColor = True
        Me.Panel0.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.Panel0.Controls.Add(Me.PictureBox3)
        Me.Panel0.Controls.Add(Me.LinkFile)
        Me.Panel0.Controls.Add(Me.LabelControl4)
        Me.Panel0.Controls.Add(Me.PictureBox2)
        Me.Panel0.Controls.Add(Me.LinkSmartreader)
        Me.Panel0.Controls.Add(Me.LabelControl2)
        Me.Panel0.Controls.Add(Me.PictureBox1)
        Me.Panel0.Controls.Add(Me.LinkScanner)
        Me.Panel0.Controls.Add(Me.LabelControl3)
        Me.Panel0.Controls.Add(Me.LabelControl1)
        Me.Panel0.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Panel0.LookAndFeel.UseWindowsXPTheme = True
        Me.Panel0.Name = "Panel0"
        '
        'PictureBox3
        '
        Me.PictureBox3.AccessibleDescription = Nothing
        Me.PictureBox3.AccessibleName = Nothing
        resources.ApplyResources(Me.PictureBox3, "PictureBox3")
        Me.PictureBox3.BackgroundImage = Nothing
        Me.PictureBox3.Font = Nothing
        Me.PictureBox3.Image = My.Resources.Resources.forward
        Me.PictureBox3.ImageLocation = Nothing
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.TabStop = False
        '
        'LinkFile
        '
        resources.ApplyResources(Me.LinkFile, "LinkFile")
        Me.LinkFile.BackgroundImage = Nothing
        Me.LinkFile.Name = "LinkFile"
        Me.LinkFile.Properties.AccessibleDescription = Nothing
        Me.LinkFile.Properties.AccessibleName = Nothing
        Me.LinkFile.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 15.75!)
        Me.LinkFile.Properties.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(112, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.LinkFile.Properties.Appearance.Options.UseFont = True
        Me.LinkFile.Properties.Appearance.Options.UseForeColor = True
        Me.LinkFile.Properties.AutoHeight = CType(resources.GetObject("LinkFile.Properties.AutoHeight"), Boolean)
        Me.LinkFile.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.LinkFile.Properties.Caption = resources.GetString("LinkFile.Properties.Caption")
        Me.LinkFile.Properties.Mask.AutoComplete = CType(resources.GetObject("LinkFile.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.LinkFile.Properties.Mask.BeepOnError = CType(resources.GetObject("LinkFile.Properties.Mask.BeepOnError"), Boolean)
        Me.LinkFile.Properties.Mask.EditMask = resources.GetString("LinkFile.Properties.Mask.EditMask")
        Me.LinkFile.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("LinkFile.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.LinkFile.Properties.Mask.MaskType = CType(resources.GetObject("LinkFile.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.LinkFile.Properties.Mask.PlaceHolder = CType(resources.GetObject("LinkFile.Properties.Mask.PlaceHolder"), Char)
        Me.LinkFile.Properties.Mask.SaveLiteral = CType(resources.GetObject("LinkFile.Properties.Mask.SaveLiteral"), Boolean)
        Me.LinkFile.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("LinkFile.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.LinkFile.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("LinkFile.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.LinkFile.Properties.NullValuePrompt = resources.GetString("LinkFile.Properties.NullValuePrompt")
        '
        'LabelControl4
        '
        Me.LabelControl4.AccessibleDescription = Nothing
        Me.LabelControl4.AccessibleName = Nothing
        resources.ApplyResources(Me.LabelControl4, "LabelControl4")
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.Appearance.Options.UseForeColor = True
        Me.LabelControl4.Name = "LabelControl4"
        '
        'PictureBox2
        '
        Me.PictureBox2.AccessibleDescription = Nothing
        Me.PictureBox2.AccessibleName = Nothing
        resources.ApplyResources(Me.PictureBox2, "PictureBox2")
        Me.PictureBox2.BackgroundImage = Nothing
        Me.PictureBox2.Font = Nothing
        Me.PictureBox2.Image = My.Resources.Resources.forward
        Me.PictureBox2.ImageLocation = Nothing
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.TabStop = False
        '
        'LinkSmartreader
        '
        resources.ApplyResources(Me.LinkSmartreader, "LinkSmartreader")
        Me.LinkSmartreader.BackgroundImage = Nothing
        Me.LinkSmartreader.Name = "LinkSmartreader"
        Me.LinkSmartreader.Properties.AccessibleDescription = Nothing
        Me.LinkSmartreader.Properties.AccessibleName = Nothing
        Me.LinkSmartreader.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 15.75!)
        Me.LinkSmartreader.Properties.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(112, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.LinkSmartreader.Properties.Appearance.Options.UseFont = True
        Me.LinkSmartreader.Properties.Appearance.Options.UseForeColor = True
        Me.LinkSmartreader.Properties.AutoHeight = CType(resources.GetObject("LinkSmartreader.Properties.AutoHeight"), Boolean)
        Me.LinkSmartreader.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.LinkSmartreader.Properties.Caption = resources.GetString("LinkSmartreader.Properties.Caption")
        Me.LinkSmartreader.Properties.Mask.AutoComplete = CType(resources.GetObject("LinkSmartreader.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.LinkSmartreader.Properties.Mask.BeepOnError = CType(resources.GetObject("LinkSmartreader.Properties.Mask.BeepOnError"), Boolean)
        Me.LinkSmartreader.Properties.Mask.EditMask = resources.GetString("LinkSmartreader.Properties.Mask.EditMask")
        Me.LinkSmartreader.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("LinkSmartreader.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.LinkSmartreader.Properties.Mask.MaskType = CType(resources.GetObject("LinkSmartreader.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.LinkSmartreader.Properties.Mask.PlaceHolder = CType(resources.GetObject("LinkSmartreader.Properties.Mask.PlaceHolder"), Char)
        Me.LinkSmartreader.Properties.Mask.SaveLiteral = CType(resources.GetObject("LinkSmartreader.Properties.Mask.SaveLiteral"), Boolean)
        Me.LinkSmartreader.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("LinkSmartreader.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.LinkSmartreader.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("LinkSmartreader.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.LinkSmartreader.Properties.NullValuePrompt = resources.GetString("LinkSmartreader.Properties.NullValuePrompt")
        '
        'LabelControl2
        '
        Me.LabelControl2.AccessibleDescription = Nothing
        Me.LabelControl2.AccessibleName = Nothing
        resources.ApplyResources(Me.LabelControl2, "LabelControl2")
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Appearance.Options.UseForeColor = True
        Me.LabelControl2.Name = "LabelControl2"
        '
        'PictureBox1
        '
        Me.PictureBox1.AccessibleDescription = Nothing
        Me.PictureBox1.AccessibleName = Nothing
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.BackgroundImage = Nothing
        Me.PictureBox1.Font = Nothing
        Me.PictureBox1.Image = My.Resources.Resources.forward
        Me.PictureBox1.ImageLocation = Nothing
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'LinkScanner
        '
        resources.ApplyResources(Me.LinkScanner, "LinkScanner")
        Me.LinkScanner.BackgroundImage = Nothing
        Me.LinkScanner.Name = "LinkScanner"
        Me.LinkScanner.Properties.AccessibleDescription = Nothing
        Me.LinkScanner.Properties.AccessibleName = Nothing
        Me.LinkScanner.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 15.75!)
        Me.LinkScanner.Properties.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(112, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.LinkScanner.Properties.Appearance.Options.UseFont = True
        Me.LinkScanner.Properties.Appearance.Options.UseForeColor = True
        Me.LinkScanner.Properties.AutoHeight = CType(resources.GetObject("LinkScanner.Properties.AutoHeight"), Boolean)
        Me.LinkScanner.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.LinkScanner.Properties.Caption = resources.GetString("LinkScanner.Properties.Caption")
        Me.LinkScanner.Properties.Mask.AutoComplete = CType(resources.GetObject("LinkScanner.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.LinkScanner.Properties.Mask.BeepOnError = CType(resources.GetObject("LinkScanner.Properties.Mask.BeepOnError"), Boolean)
        Me.LinkScanner.Properties.Mask.EditMask = resources.GetString("LinkScanner.Properties.Mask.EditMask")
        Me.LinkScanner.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("LinkScanner.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.LinkScanner.Properties.Mask.MaskType = CType(resources.GetObject("LinkScanner.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.LinkScanner.Properties.Mask.PlaceHolder = CType(resources.GetObject("LinkScanner.Properties.Mask.PlaceHolder"), Char)
        Me.LinkScanner.Properties.Mask.SaveLiteral = CType(resources.GetObject("LinkScanner.Properties.Mask.SaveLiteral"), Boolean)
        Me.LinkScanner.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("LinkScanner.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.LinkScanner.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("LinkScanner.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.LinkScanner.Properties.NullValuePrompt = resources.GetString("LinkScanner.Properties.NullValuePrompt")
        '
        'LabelControl3
        '
        Me.LabelControl3.AccessibleDescription = Nothing
        Me.LabelControl3.AccessibleName = Nothing
        resources.ApplyResources(Me.LabelControl3, "LabelControl3")
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.Appearance.Options.UseForeColor = True
        Me.LabelControl3.Name = "LabelControl3"
        '
        'LabelControl1
        '
        Me.LabelControl1.AccessibleDescription = Nothing
        Me.LabelControl1.AccessibleName = Nothing
        resources.ApplyResources(Me.LabelControl1, "LabelControl1")
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(112, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Appearance.Options.UseForeColor = True
        Me.LabelControl1.Name = "LabelControl1"
        '
        'ImagenPendiente
        '
        resources.ApplyResources(Me.ImagenPendiente, "ImagenPendiente")
        Me.ImagenPendiente.BackgroundImage = Nothing
        Me.ImagenPendiente.EditValue = Nothing
        Me.ImagenPendiente.Name = "ImagenPendiente"
        Me.ImagenPendiente.Properties.AccessibleDescription = Nothing
        Me.ImagenPendiente.Properties.AccessibleName = Nothing
        Me.ImagenPendiente.Properties.ReadOnly = True
        Me.ImagenPendiente.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
        Me.ImagenPendiente.StyleController = Me.LayoutControl2
        '
        'LayoutControl2
        '
        Me.LayoutControl2.AccessibleDescription = Nothing
        Me.LayoutControl2.AccessibleName = Nothing
        resources.ApplyResources(Me.LayoutControl2, "LayoutControl2")
        Me.LayoutControl2.Appearance.Control.BorderColor = System.Drawing.Color.Transparent
        Me.LayoutControl2.Appearance.Control.Options.UseBorderColor = True
        Me.LayoutControl2.BackgroundImage = Nothing
        Me.LayoutControl2.Controls.Add(Me.LabelControl13)
        Me.LayoutControl2.Controls.Add(Me.iPathImg)
        Me.LayoutControl2.Controls.Add(Me.ImagenPendiente)
        Me.LayoutControl2.Controls.Add(Me.LabelControl10)
        Me.LayoutControl2.Controls.Add(Me.ListBoxImagenesPendientes)
        Me.LayoutControl2.Font = Nothing
        Me.LayoutControl2.LookAndFeel.UseDefaultLookAndFeel = False
        Me.LayoutControl2.LookAndFeel.UseWindowsXPTheme = True
        Me.LayoutControl2.Name = "LayoutControl2"
        Me.LayoutControl2.OptionsView.ItemBorderColor = System.Drawing.Color.Transparent
        Me.LayoutControl2.Root = Me.LayoutControlGroup3
        '
        'LabelControl13
        '
        Me.LabelControl13.AccessibleDescription = Nothing
        Me.LabelControl13.AccessibleName = Nothing
        resources.ApplyResources(Me.LabelControl13, "LabelControl13")
        Me.LabelControl13.Appearance.Font = New System.Drawing.Font("Segoe UI", 11.25!)
        Me.LabelControl13.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.LabelControl13.Appearance.Options.UseFont = True
        Me.LabelControl13.Appearance.Options.UseForeColor = True
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.StyleController = Me.LayoutControl2
        '
        'iPathImg
        '
        resources.ApplyResources(Me.iPathImg, "iPathImg")
        Me.iPathImg.BackgroundImage = Nothing
        Me.iPathImg.EditValue = Nothing
        Me.iPathImg.Name = "iPathImg"
        Me.iPathImg.Properties.AccessibleDescription = Nothing
        Me.iPathImg.Properties.AccessibleName = Nothing
        Me.iPathImg.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.iPathImg.Properties.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.iPathImg.Properties.Appearance.Options.UseFont = True
        Me.iPathImg.Properties.Appearance.Options.UseForeColor = True
        Me.iPathImg.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.iPathImg.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.iPathImg.Properties.AutoHeight = CType(resources.GetObject("iPathImg.Properties.AutoHeight"), Boolean)
        Me.iPathImg.Properties.Mask.AutoComplete = CType(resources.GetObject("iPathImg.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iPathImg.Properties.Mask.BeepOnError = CType(resources.GetObject("iPathImg.Properties.Mask.BeepOnError"), Boolean)
        Me.iPathImg.Properties.Mask.EditMask = resources.GetString("iPathImg.Properties.Mask.EditMask")
        Me.iPathImg.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iPathImg.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iPathImg.Properties.Mask.MaskType = CType(resources.GetObject("iPathImg.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iPathImg.Properties.Mask.PlaceHolder = CType(resources.GetObject("iPathImg.Properties.Mask.PlaceHolder"), Char)
        Me.iPathImg.Properties.Mask.SaveLiteral = CType(resources.GetObject("iPathImg.Properties.Mask.SaveLiteral"), Boolean)
        Me.iPathImg.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iPathImg.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iPathImg.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iPathImg.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iPathImg.Properties.NullValuePrompt = resources.GetString("iPathImg.Properties.NullValuePrompt")
        Me.iPathImg.Properties.ReadOnly = True
        Me.iPathImg.StyleController = Me.LayoutControl2
        '
        'LabelControl10
        '
        Me.LabelControl10.AccessibleDescription = Nothing
        Me.LabelControl10.AccessibleName = Nothing
        resources.ApplyResources(Me.LabelControl10, "LabelControl10")
        Me.LabelControl10.Appearance.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl10.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(112, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.LabelControl10.Appearance.Options.UseFont = True
        Me.LabelControl10.Appearance.Options.UseForeColor = True
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.StyleController = Me.LayoutControl2
        '
        'ListBoxImagenesPendientes
        '
        Me.ListBoxImagenesPendientes.AccessibleDescription = Nothing
        Me.ListBoxImagenesPendientes.AccessibleName = Nothing
        resources.ApplyResources(Me.ListBoxImagenesPendientes, "ListBoxImagenesPendientes")
        Me.ListBoxImagenesPendientes.Appearance.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBoxImagenesPendientes.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.ListBoxImagenesPendientes.Appearance.Options.UseFont = True
        Me.ListBoxImagenesPendientes.Appearance.Options.UseForeColor = True
        Me.ListBoxImagenesPendientes.BackgroundImage = Nothing
        Me.ListBoxImagenesPendientes.Name = "ListBoxImagenesPendientes"
        Me.ListBoxImagenesPendientes.StyleController = Me.LayoutControl2
        '
        'LayoutControlGroup3
        '
        resources.ApplyResources(Me.LayoutControlGroup3, "LayoutControlGroup3")
        Me.LayoutControlGroup3.GroupBordersVisible = False
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem4, Me.LayoutControlItem6, Me.LayoutControlItem7, Me.SplitterItem2, Me.LayoutFilePath, Me.EmptySpaceItem2, Me.LayoutControlItem9})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Name = "Root"
        Me.LayoutControlGroup3.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(749, 126)
        Me.LayoutControlGroup3.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup3.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.LabelControl10
        resources.ApplyResources(Me.LayoutControlItem4, "LayoutControlItem4")
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(749, 40)
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.AppearanceItemCaption.Font = New System.Drawing.Font("Segoe UI", 11.25!)
        Me.LayoutControlItem6.AppearanceItemCaption.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.LayoutControlItem6.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem6.AppearanceItemCaption.Options.UseForeColor = True
        Me.LayoutControlItem6.Control = Me.ListBoxImagenesPendientes
        resources.ApplyResources(Me.LayoutControlItem6, "LayoutControlItem6")
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 100)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(416, 26)
        Me.LayoutControlItem6.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextToControlDistance = 0
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.AppearanceItemCaption.Font = New System.Drawing.Font("Segoe UI", 11.25!)
        Me.LayoutControlItem7.AppearanceItemCaption.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.LayoutControlItem7.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem7.AppearanceItemCaption.Options.UseForeColor = True
        Me.LayoutControlItem7.Control = Me.ImagenPendiente
        resources.ApplyResources(Me.LayoutControlItem7, "LayoutControlItem7")
        Me.LayoutControlItem7.Location = New System.Drawing.Point(422, 40)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(327, 86)
        Me.LayoutControlItem7.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(107, 20)
        Me.LayoutControlItem7.TextToControlDistance = 5
        '
        'SplitterItem2
        '
        Me.SplitterItem2.AllowHotTrack = True
        resources.ApplyResources(Me.SplitterItem2, "SplitterItem2")
        Me.SplitterItem2.Location = New System.Drawing.Point(416, 40)
        Me.SplitterItem2.Name = "SplitterItem2"
        Me.SplitterItem2.Size = New System.Drawing.Size(6, 86)
        '
        'LayoutFilePath
        '
        Me.LayoutFilePath.Control = Me.iPathImg
        resources.ApplyResources(Me.LayoutFilePath, "LayoutFilePath")
        Me.LayoutFilePath.Location = New System.Drawing.Point(0, 70)
        Me.LayoutFilePath.MaxSize = New System.Drawing.Size(0, 30)
        Me.LayoutFilePath.MinSize = New System.Drawing.Size(380, 30)
        Me.LayoutFilePath.Name = "LayoutFilePath"
        Me.LayoutFilePath.Size = New System.Drawing.Size(416, 30)
        Me.LayoutFilePath.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutFilePath.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutFilePath.TextToControlDistance = 0
        Me.LayoutFilePath.TextVisible = False
        '
        'EmptySpaceItem2
        '
        resources.ApplyResources(Me.EmptySpaceItem2, "EmptySpaceItem2")
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(406, 40)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(10, 30)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.LabelControl13
        resources.ApplyResources(Me.LayoutControlItem9, "LayoutControlItem9")
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 40)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(406, 30)
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextToControlDistance = 0
        Me.LayoutControlItem9.TextVisible = False
        '
        'Panel3
        '
        Me.Panel3.AccessibleDescription = Nothing
        Me.Panel3.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.Panel3.Controls.Add(Me.iFechaInicial)
        Me.Panel3.Controls.Add(Me.LabelControl11)
        Me.Panel3.Controls.Add(Me.btnNewVehicle)
        Me.Panel3.Controls.Add(Me.btnNewDriver)
        Me.Panel3.Controls.Add(Me.LabelControl22)
        Me.Panel3.Controls.Add(Me.iRegionDestino)
        Me.Panel3.Controls.Add(Me.iRegionOrigen)
        Me.Panel3.Controls.Add(Me.iPaisDestino)
        Me.Panel3.Controls.Add(Me.iPaisOrigen)
        Me.Panel3.Controls.Add(Me.iVehiculo)
        Me.Panel3.Controls.Add(Me.iConductor)
        Me.Panel3.Controls.Add(Me.iKmDestino)
        Me.Panel3.Controls.Add(Me.LabelControl21)
        Me.Panel3.Controls.Add(Me.iKmOrigen)
        Me.Panel3.Controls.Add(Me.LabelControl20)
        Me.Panel3.Controls.Add(Me.LabelControl19)
        Me.Panel3.Controls.Add(Me.LabelControl18)
        Me.Panel3.Controls.Add(Me.LabelControl17)
        Me.Panel3.Controls.Add(Me.LabelControl16)
        Me.Panel3.Controls.Add(Me.LabelControl15)
        Me.Panel3.Controls.Add(Me.LabelControl14)
        Me.Panel3.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Panel3.LookAndFeel.UseWindowsXPTheme = True
        Me.Panel3.Name = "Panel3"
        '
        'iFechaInicial
        '
        resources.ApplyResources(Me.iFechaInicial, "iFechaInicial")
        Me.iFechaInicial.BackgroundImage = Nothing
        Me.iFechaInicial.EditValue = Nothing
        Me.iFechaInicial.EnterMoveNextControl = True
        Me.iFechaInicial.Name = "iFechaInicial"
        Me.iFechaInicial.Properties.AccessibleDescription = Nothing
        Me.iFechaInicial.Properties.AccessibleName = Nothing
        Me.iFechaInicial.Properties.Appearance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.iFechaInicial.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 11.25!)
        Me.iFechaInicial.Properties.Appearance.Options.UseBackColor = True
        Me.iFechaInicial.Properties.Appearance.Options.UseFont = True
        Me.iFechaInicial.Properties.AutoHeight = CType(resources.GetObject("iFechaInicial.Properties.AutoHeight"), Boolean)
        Me.iFechaInicial.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iFechaInicial.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iFechaInicial.Properties.DisplayFormat.FormatString = "g"
        Me.iFechaInicial.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.iFechaInicial.Properties.EditFormat.FormatString = "g"
        Me.iFechaInicial.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.iFechaInicial.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.iFechaInicial.Properties.LookAndFeel.UseWindowsXPTheme = True
        Me.iFechaInicial.Properties.Mask.AutoComplete = CType(resources.GetObject("iFechaInicial.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iFechaInicial.Properties.Mask.BeepOnError = CType(resources.GetObject("iFechaInicial.Properties.Mask.BeepOnError"), Boolean)
        Me.iFechaInicial.Properties.Mask.EditMask = resources.GetString("iFechaInicial.Properties.Mask.EditMask")
        Me.iFechaInicial.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iFechaInicial.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iFechaInicial.Properties.Mask.MaskType = CType(resources.GetObject("iFechaInicial.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iFechaInicial.Properties.Mask.PlaceHolder = CType(resources.GetObject("iFechaInicial.Properties.Mask.PlaceHolder"), Char)
        Me.iFechaInicial.Properties.Mask.SaveLiteral = CType(resources.GetObject("iFechaInicial.Properties.Mask.SaveLiteral"), Boolean)
        Me.iFechaInicial.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iFechaInicial.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iFechaInicial.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iFechaInicial.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iFechaInicial.Properties.NullValuePrompt = resources.GetString("iFechaInicial.Properties.NullValuePrompt")
        Me.iFechaInicial.Properties.VistaTimeProperties.AccessibleDescription = Nothing
        Me.iFechaInicial.Properties.VistaTimeProperties.AccessibleName = Nothing
        Me.iFechaInicial.Properties.VistaTimeProperties.AutoHeight = CType(resources.GetObject("iFechaInicial.Properties.VistaTimeProperties.AutoHeight"), Boolean)
        Me.iFechaInicial.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.iFechaInicial.Properties.VistaTimeProperties.Mask.AutoComplete = CType(resources.GetObject("iFechaInicial.Properties.VistaTimeProperties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iFechaInicial.Properties.VistaTimeProperties.Mask.BeepOnError = CType(resources.GetObject("iFechaInicial.Properties.VistaTimeProperties.Mask.BeepOnError"), Boolean)
        Me.iFechaInicial.Properties.VistaTimeProperties.Mask.EditMask = resources.GetString("iFechaInicial.Properties.VistaTimeProperties.Mask.EditMask")
        Me.iFechaInicial.Properties.VistaTimeProperties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iFechaInicial.Properties.VistaTimeProperties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iFechaInicial.Properties.VistaTimeProperties.Mask.MaskType = CType(resources.GetObject("iFechaInicial.Properties.VistaTimeProperties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iFechaInicial.Properties.VistaTimeProperties.Mask.PlaceHolder = CType(resources.GetObject("iFechaInicial.Properties.VistaTimeProperties.Mask.PlaceHolder"), Char)
        Me.iFechaInicial.Properties.VistaTimeProperties.Mask.SaveLiteral = CType(resources.GetObject("iFechaInicial.Properties.VistaTimeProperties.Mask.SaveLiteral"), Boolean)
        Me.iFechaInicial.Properties.VistaTimeProperties.Mask.ShowPlaceHolders = CType(resources.GetObject("iFechaInicial.Properties.VistaTimeProperties.Mask.ShowPlaceHolders"), Boolean)
        Me.iFechaInicial.Properties.VistaTimeProperties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iFechaInicial.Properties.VistaTimeProperties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iFechaInicial.Properties.VistaTimeProperties.NullValuePrompt = resources.GetString("iFechaInicial.Properties.VistaTimeProperties.NullValuePrompt")
        '
        'LabelControl11
        '
        Me.LabelControl11.AccessibleDescription = Nothing
        Me.LabelControl11.AccessibleName = Nothing
        resources.ApplyResources(Me.LabelControl11, "LabelControl11")
        Me.LabelControl11.Appearance.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl11.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.LabelControl11.Appearance.Options.UseFont = True
        Me.LabelControl11.Appearance.Options.UseForeColor = True
        Me.LabelControl11.Name = "LabelControl11"
        '
        'btnNewVehicle
        '
        Me.btnNewVehicle.AccessibleDescription = Nothing
        Me.btnNewVehicle.AccessibleName = Nothing
        resources.ApplyResources(Me.btnNewVehicle, "btnNewVehicle")
        Me.btnNewVehicle.BackgroundImage = Nothing
        Me.btnNewVehicle.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnNewVehicle.LookAndFeel.UseWindowsXPTheme = True
        Me.btnNewVehicle.Name = "btnNewVehicle"
        Me.btnNewVehicle.TabStop = False
        '
        'btnNewDriver
        '
        Me.btnNewDriver.AccessibleDescription = Nothing
        Me.btnNewDriver.AccessibleName = Nothing
        resources.ApplyResources(Me.btnNewDriver, "btnNewDriver")
        Me.btnNewDriver.BackgroundImage = Nothing
        Me.btnNewDriver.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnNewDriver.LookAndFeel.UseWindowsXPTheme = True
        Me.btnNewDriver.Name = "btnNewDriver"
        Me.btnNewDriver.TabStop = False
        '
        'LabelControl22
        '
        Me.LabelControl22.AccessibleDescription = Nothing
        Me.LabelControl22.AccessibleName = Nothing
        resources.ApplyResources(Me.LabelControl22, "LabelControl22")
        Me.LabelControl22.Appearance.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl22.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.LabelControl22.Appearance.Options.UseFont = True
        Me.LabelControl22.Appearance.Options.UseForeColor = True
        Me.LabelControl22.Name = "LabelControl22"
        '
        'iRegionDestino
        '
        Me.iRegionDestino.AllowDrop = True
        resources.ApplyResources(Me.iRegionDestino, "iRegionDestino")
        Me.iRegionDestino.BackgroundImage = Nothing
        Me.iRegionDestino.EditValue = Nothing
        Me.iRegionDestino.EnterMoveNextControl = True
        Me.iRegionDestino.Name = "iRegionDestino"
        Me.iRegionDestino.Properties.AccessibleDescription = Nothing
        Me.iRegionDestino.Properties.AccessibleName = Nothing
        Me.iRegionDestino.Properties.Appearance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.iRegionDestino.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.iRegionDestino.Properties.Appearance.Options.UseBackColor = True
        Me.iRegionDestino.Properties.Appearance.Options.UseFont = True
        Me.iRegionDestino.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.WhiteSmoke
        Me.iRegionDestino.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.iRegionDestino.Properties.AppearanceDropDown.Options.UseBackColor = True
        Me.iRegionDestino.Properties.AppearanceDropDown.Options.UseFont = True
        Me.iRegionDestino.Properties.AutoHeight = CType(resources.GetObject("iRegionDestino.Properties.AutoHeight"), Boolean)
        Me.iRegionDestino.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iRegionDestino.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iRegionDestino.Properties.GlyphAlignment = CType(resources.GetObject("iRegionDestino.Properties.GlyphAlignment"), DevExpress.Utils.HorzAlignment)
        Me.iRegionDestino.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.iRegionDestino.Properties.LookAndFeel.UseWindowsXPTheme = True
        Me.iRegionDestino.Properties.NullValuePrompt = resources.GetString("iRegionDestino.Properties.NullValuePrompt")
        '
        'iRegionOrigen
        '
        Me.iRegionOrigen.AllowDrop = True
        resources.ApplyResources(Me.iRegionOrigen, "iRegionOrigen")
        Me.iRegionOrigen.BackgroundImage = Nothing
        Me.iRegionOrigen.EditValue = Nothing
        Me.iRegionOrigen.EnterMoveNextControl = True
        Me.iRegionOrigen.Name = "iRegionOrigen"
        Me.iRegionOrigen.Properties.AccessibleDescription = Nothing
        Me.iRegionOrigen.Properties.AccessibleName = Nothing
        Me.iRegionOrigen.Properties.Appearance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.iRegionOrigen.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.iRegionOrigen.Properties.Appearance.Options.UseBackColor = True
        Me.iRegionOrigen.Properties.Appearance.Options.UseFont = True
        Me.iRegionOrigen.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.WhiteSmoke
        Me.iRegionOrigen.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.iRegionOrigen.Properties.AppearanceDropDown.Options.UseBackColor = True
        Me.iRegionOrigen.Properties.AppearanceDropDown.Options.UseFont = True
        Me.iRegionOrigen.Properties.AutoHeight = CType(resources.GetObject("iRegionOrigen.Properties.AutoHeight"), Boolean)
        Me.iRegionOrigen.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iRegionOrigen.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iRegionOrigen.Properties.GlyphAlignment = CType(resources.GetObject("iRegionOrigen.Properties.GlyphAlignment"), DevExpress.Utils.HorzAlignment)
        Me.iRegionOrigen.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.iRegionOrigen.Properties.LookAndFeel.UseWindowsXPTheme = True
        Me.iRegionOrigen.Properties.NullValuePrompt = resources.GetString("iRegionOrigen.Properties.NullValuePrompt")
        '
        'iPaisDestino
        '
        resources.ApplyResources(Me.iPaisDestino, "iPaisDestino")
        Me.iPaisDestino.BackgroundImage = Nothing
        Me.iPaisDestino.EditValue = Nothing
        Me.iPaisDestino.EnterMoveNextControl = True
        Me.iPaisDestino.Name = "iPaisDestino"
        Me.iPaisDestino.Properties.AccessibleDescription = Nothing
        Me.iPaisDestino.Properties.AccessibleName = Nothing
        Me.iPaisDestino.Properties.Appearance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.iPaisDestino.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.iPaisDestino.Properties.Appearance.Options.UseBackColor = True
        Me.iPaisDestino.Properties.Appearance.Options.UseFont = True
        Me.iPaisDestino.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.WhiteSmoke
        Me.iPaisDestino.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.iPaisDestino.Properties.AppearanceDropDown.Options.UseBackColor = True
        Me.iPaisDestino.Properties.AppearanceDropDown.Options.UseFont = True
        Me.iPaisDestino.Properties.AutoHeight = CType(resources.GetObject("iPaisDestino.Properties.AutoHeight"), Boolean)
        Me.iPaisDestino.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iPaisDestino.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iPaisDestino.Properties.GlyphAlignment = CType(resources.GetObject("iPaisDestino.Properties.GlyphAlignment"), DevExpress.Utils.HorzAlignment)
        Me.iPaisDestino.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.iPaisDestino.Properties.LookAndFeel.UseWindowsXPTheme = True
        Me.iPaisDestino.Properties.NullValuePrompt = resources.GetString("iPaisDestino.Properties.NullValuePrompt")
        '
        'iPaisOrigen
        '
        resources.ApplyResources(Me.iPaisOrigen, "iPaisOrigen")
        Me.iPaisOrigen.BackgroundImage = Nothing
        Me.iPaisOrigen.EditValue = Nothing
        Me.iPaisOrigen.EnterMoveNextControl = True
        Me.iPaisOrigen.Name = "iPaisOrigen"
        Me.iPaisOrigen.Properties.AccessibleDescription = Nothing
        Me.iPaisOrigen.Properties.AccessibleName = Nothing
        Me.iPaisOrigen.Properties.Appearance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.iPaisOrigen.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.iPaisOrigen.Properties.Appearance.Options.UseBackColor = True
        Me.iPaisOrigen.Properties.Appearance.Options.UseFont = True
        Me.iPaisOrigen.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.WhiteSmoke
        Me.iPaisOrigen.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.iPaisOrigen.Properties.AppearanceDropDown.Options.UseBackColor = True
        Me.iPaisOrigen.Properties.AppearanceDropDown.Options.UseFont = True
        Me.iPaisOrigen.Properties.AutoHeight = CType(resources.GetObject("iPaisOrigen.Properties.AutoHeight"), Boolean)
        Me.iPaisOrigen.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iPaisOrigen.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iPaisOrigen.Properties.GlyphAlignment = CType(resources.GetObject("iPaisOrigen.Properties.GlyphAlignment"), DevExpress.Utils.HorzAlignment)
        Me.iPaisOrigen.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.iPaisOrigen.Properties.LookAndFeel.UseWindowsXPTheme = True
        Me.iPaisOrigen.Properties.NullValuePrompt = resources.GetString("iPaisOrigen.Properties.NullValuePrompt")
        '
        'iVehiculo
        '
        resources.ApplyResources(Me.iVehiculo, "iVehiculo")
        Me.iVehiculo.BackgroundImage = Nothing
        Me.iVehiculo.EditValue = Nothing
        Me.iVehiculo.EnterMoveNextControl = True
        Me.iVehiculo.Name = "iVehiculo"
        Me.iVehiculo.Properties.AccessibleDescription = Nothing
        Me.iVehiculo.Properties.AccessibleName = Nothing
        Me.iVehiculo.Properties.Appearance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.iVehiculo.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.iVehiculo.Properties.Appearance.Options.UseBackColor = True
        Me.iVehiculo.Properties.Appearance.Options.UseFont = True
        Me.iVehiculo.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.WhiteSmoke
        Me.iVehiculo.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.iVehiculo.Properties.AppearanceDropDown.Options.UseBackColor = True
        Me.iVehiculo.Properties.AppearanceDropDown.Options.UseFont = True
        Me.iVehiculo.Properties.AutoHeight = CType(resources.GetObject("iVehiculo.Properties.AutoHeight"), Boolean)
        Me.iVehiculo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iVehiculo.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iVehiculo.Properties.GlyphAlignment = CType(resources.GetObject("iVehiculo.Properties.GlyphAlignment"), DevExpress.Utils.HorzAlignment)
        Me.iVehiculo.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.iVehiculo.Properties.LookAndFeel.UseWindowsXPTheme = True
        Me.iVehiculo.Properties.NullValuePrompt = resources.GetString("iVehiculo.Properties.NullValuePrompt")
        '
        'iConductor
        '
        resources.ApplyResources(Me.iConductor, "iConductor")
        Me.iConductor.BackgroundImage = Nothing
        Me.iConductor.EditValue = Nothing
        Me.iConductor.Name = "iConductor"
        Me.iConductor.Properties.AccessibleDescription = Nothing
        Me.iConductor.Properties.AccessibleName = Nothing
        Me.iConductor.Properties.Appearance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.iConductor.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.iConductor.Properties.Appearance.Options.UseBackColor = True
        Me.iConductor.Properties.Appearance.Options.UseFont = True
        Me.iConductor.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.WhiteSmoke
        Me.iConductor.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.iConductor.Properties.AppearanceDropDown.Options.UseBackColor = True
        Me.iConductor.Properties.AppearanceDropDown.Options.UseFont = True
        Me.iConductor.Properties.AutoHeight = CType(resources.GetObject("iConductor.Properties.AutoHeight"), Boolean)
        Me.iConductor.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iConductor.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iConductor.Properties.GlyphAlignment = CType(resources.GetObject("iConductor.Properties.GlyphAlignment"), DevExpress.Utils.HorzAlignment)
        Me.iConductor.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.iConductor.Properties.LookAndFeel.UseWindowsXPTheme = True
        Me.iConductor.Properties.NullValuePrompt = resources.GetString("iConductor.Properties.NullValuePrompt")
        '
        'iKmDestino
        '
        resources.ApplyResources(Me.iKmDestino, "iKmDestino")
        Me.iKmDestino.BackgroundImage = Nothing
        Me.iKmDestino.EditValue = Nothing
        Me.iKmDestino.EnterMoveNextControl = True
        Me.iKmDestino.Name = "iKmDestino"
        Me.iKmDestino.Properties.AccessibleDescription = Nothing
        Me.iKmDestino.Properties.AccessibleName = Nothing
        Me.iKmDestino.Properties.Appearance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.iKmDestino.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.iKmDestino.Properties.Appearance.Options.UseBackColor = True
        Me.iKmDestino.Properties.Appearance.Options.UseFont = True
        Me.iKmDestino.Properties.Appearance.Options.UseTextOptions = True
        Me.iKmDestino.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.iKmDestino.Properties.AutoHeight = CType(resources.GetObject("iKmDestino.Properties.AutoHeight"), Boolean)
        Me.iKmDestino.Properties.EditFormat.FormatString = "n0"
        Me.iKmDestino.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.iKmDestino.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.iKmDestino.Properties.LookAndFeel.UseWindowsXPTheme = True
        Me.iKmDestino.Properties.Mask.AutoComplete = CType(resources.GetObject("iKmDestino.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iKmDestino.Properties.Mask.BeepOnError = CType(resources.GetObject("iKmDestino.Properties.Mask.BeepOnError"), Boolean)
        Me.iKmDestino.Properties.Mask.EditMask = resources.GetString("iKmDestino.Properties.Mask.EditMask")
        Me.iKmDestino.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iKmDestino.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iKmDestino.Properties.Mask.MaskType = CType(resources.GetObject("iKmDestino.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iKmDestino.Properties.Mask.PlaceHolder = CType(resources.GetObject("iKmDestino.Properties.Mask.PlaceHolder"), Char)
        Me.iKmDestino.Properties.Mask.SaveLiteral = CType(resources.GetObject("iKmDestino.Properties.Mask.SaveLiteral"), Boolean)
        Me.iKmDestino.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iKmDestino.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iKmDestino.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iKmDestino.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iKmDestino.Properties.MaxLength = 7
        Me.iKmDestino.Properties.NullValuePrompt = resources.GetString("iKmDestino.Properties.NullValuePrompt")
        '
        'LabelControl21
        '
        Me.LabelControl21.AccessibleDescription = Nothing
        Me.LabelControl21.AccessibleName = Nothing
        resources.ApplyResources(Me.LabelControl21, "LabelControl21")
        Me.LabelControl21.Appearance.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl21.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.LabelControl21.Appearance.Options.UseFont = True
        Me.LabelControl21.Appearance.Options.UseForeColor = True
        Me.LabelControl21.Name = "LabelControl21"
        '
        'iKmOrigen
        '
        resources.ApplyResources(Me.iKmOrigen, "iKmOrigen")
        Me.iKmOrigen.BackgroundImage = Nothing
        Me.iKmOrigen.EditValue = Nothing
        Me.iKmOrigen.EnterMoveNextControl = True
        Me.iKmOrigen.Name = "iKmOrigen"
        Me.iKmOrigen.Properties.AccessibleDescription = Nothing
        Me.iKmOrigen.Properties.AccessibleName = Nothing
        Me.iKmOrigen.Properties.Appearance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.iKmOrigen.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.iKmOrigen.Properties.Appearance.Options.UseBackColor = True
        Me.iKmOrigen.Properties.Appearance.Options.UseFont = True
        Me.iKmOrigen.Properties.Appearance.Options.UseTextOptions = True
        Me.iKmOrigen.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.iKmOrigen.Properties.AutoHeight = CType(resources.GetObject("iKmOrigen.Properties.AutoHeight"), Boolean)
        Me.iKmOrigen.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.iKmOrigen.Properties.LookAndFeel.UseWindowsXPTheme = True
        Me.iKmOrigen.Properties.Mask.AutoComplete = CType(resources.GetObject("iKmOrigen.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iKmOrigen.Properties.Mask.BeepOnError = CType(resources.GetObject("iKmOrigen.Properties.Mask.BeepOnError"), Boolean)
        Me.iKmOrigen.Properties.Mask.EditMask = resources.GetString("iKmOrigen.Properties.Mask.EditMask")
        Me.iKmOrigen.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iKmOrigen.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iKmOrigen.Properties.Mask.MaskType = CType(resources.GetObject("iKmOrigen.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iKmOrigen.Properties.Mask.PlaceHolder = CType(resources.GetObject("iKmOrigen.Properties.Mask.PlaceHolder"), Char)
        Me.iKmOrigen.Properties.Mask.SaveLiteral = CType(resources.GetObject("iKmOrigen.Properties.Mask.SaveLiteral"), Boolean)
        Me.iKmOrigen.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iKmOrigen.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iKmOrigen.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iKmOrigen.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iKmOrigen.Properties.MaxLength = 7
        Me.iKmOrigen.Properties.NullValuePrompt = resources.GetString("iKmOrigen.Properties.NullValuePrompt")
        '
        'LabelControl20
        '
        Me.LabelControl20.AccessibleDescription = Nothing
        Me.LabelControl20.AccessibleName = Nothing
        resources.ApplyResources(Me.LabelControl20, "LabelControl20")
        Me.LabelControl20.Appearance.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl20.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.LabelControl20.Appearance.Options.UseFont = True
        Me.LabelControl20.Appearance.Options.UseForeColor = True
        Me.LabelControl20.Name = "LabelControl20"
        '
        'LabelControl19
        '
        Me.LabelControl19.AccessibleDescription = Nothing
        Me.LabelControl19.AccessibleName = Nothing
        resources.ApplyResources(Me.LabelControl19, "LabelControl19")
        Me.LabelControl19.Appearance.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl19.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.LabelControl19.Appearance.Options.UseFont = True
        Me.LabelControl19.Appearance.Options.UseForeColor = True
        Me.LabelControl19.Name = "LabelControl19"
        '
        'LabelControl18
        '
        Me.LabelControl18.AccessibleDescription = Nothing
        Me.LabelControl18.AccessibleName = Nothing
        resources.ApplyResources(Me.LabelControl18, "LabelControl18")
        Me.LabelControl18.Appearance.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl18.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.LabelControl18.Appearance.Options.UseFont = True
        Me.LabelControl18.Appearance.Options.UseForeColor = True
        Me.LabelControl18.Name = "LabelControl18"
        '
        'LabelControl17
        '
        Me.LabelControl17.AccessibleDescription = Nothing
        Me.LabelControl17.AccessibleName = Nothing
        resources.ApplyResources(Me.LabelControl17, "LabelControl17")
        Me.LabelControl17.Appearance.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl17.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.LabelControl17.Appearance.Options.UseFont = True
        Me.LabelControl17.Appearance.Options.UseForeColor = True
        Me.LabelControl17.Name = "LabelControl17"
        '
        'LabelControl16
        '
        Me.LabelControl16.AccessibleDescription = Nothing
        Me.LabelControl16.AccessibleName = Nothing
        resources.ApplyResources(Me.LabelControl16, "LabelControl16")
        Me.LabelControl16.Appearance.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl16.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.LabelControl16.Appearance.Options.UseFont = True
        Me.LabelControl16.Appearance.Options.UseForeColor = True
        Me.LabelControl16.Name = "LabelControl16"
        '
        'LabelControl15
        '
        Me.LabelControl15.AccessibleDescription = Nothing
        Me.LabelControl15.AccessibleName = Nothing
        resources.ApplyResources(Me.LabelControl15, "LabelControl15")
        Me.LabelControl15.Appearance.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl15.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.LabelControl15.Appearance.Options.UseFont = True
        Me.LabelControl15.Appearance.Options.UseForeColor = True
        Me.LabelControl15.Name = "LabelControl15"
        '
        'LabelControl14
        '
        Me.LabelControl14.AccessibleDescription = Nothing
        Me.LabelControl14.AccessibleName = Nothing
        resources.ApplyResources(Me.LabelControl14, "LabelControl14")
        Me.LabelControl14.Appearance.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl14.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(112, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.LabelControl14.Appearance.Options.UseFont = True
        Me.LabelControl14.Appearance.Options.UseForeColor = True
        Me.LabelControl14.Name = "LabelControl14"
        '
        'Panel4
        '
        Me.Panel4.AccessibleDescription = Nothing
        Me.Panel4.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.Panel4.Controls.Add(Me.LayoutControl1)
        Me.Panel4.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Panel4.LookAndFeel.UseWindowsXPTheme = True
        Me.Panel4.Name = "Panel4"
        '
        'LayoutControl1
        '
        Me.LayoutControl1.AccessibleDescription = Nothing
        Me.LayoutControl1.AccessibleName = Nothing
        resources.ApplyResources(Me.LayoutControl1, "LayoutControl1")
        Me.LayoutControl1.BackgroundImage = Nothing
        Me.LayoutControl1.Controls.Add(Me.LabelControl23)
        Me.LayoutControl1.Controls.Add(Me.tbThreshold)
        Me.LayoutControl1.Controls.Add(Me.PictureView)
        Me.LayoutControl1.Controls.Add(Me.GridActividades)
        Me.LayoutControl1.Controls.Add(Me.btnZoom)
        Me.LayoutControl1.Font = Nothing
        Me.LayoutControl1.LookAndFeel.UseDefaultLookAndFeel = False
        Me.LayoutControl1.LookAndFeel.UseWindowsXPTheme = True
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        '
        'LabelControl23
        '
        Me.LabelControl23.AccessibleDescription = Nothing
        Me.LabelControl23.AccessibleName = Nothing
        resources.ApplyResources(Me.LabelControl23, "LabelControl23")
        Me.LabelControl23.Appearance.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl23.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(112, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.LabelControl23.Appearance.Options.UseFont = True
        Me.LabelControl23.Appearance.Options.UseForeColor = True
        Me.LabelControl23.Name = "LabelControl23"
        Me.LabelControl23.StyleController = Me.LayoutControl1
        '
        'tbThreshold
        '
        resources.ApplyResources(Me.tbThreshold, "tbThreshold")
        Me.tbThreshold.BackgroundImage = Nothing
        Me.tbThreshold.Name = "tbThreshold"
        Me.tbThreshold.Properties.AccessibleDescription = Nothing
        Me.tbThreshold.Properties.AccessibleName = Nothing
        Me.tbThreshold.Properties.LargeChange = 10
        Me.tbThreshold.Properties.Maximum = 255
        Me.tbThreshold.Properties.Orientation = CType(resources.GetObject("tbThreshold.Properties.Orientation"), System.Windows.Forms.Orientation)
        Me.tbThreshold.Properties.SmallChange = 5
        Me.tbThreshold.Properties.TickFrequency = 5
        Me.tbThreshold.StyleController = Me.LayoutControl1
        Me.tbThreshold.Value = 180
        '
        'PictureView
        '
        resources.ApplyResources(Me.PictureView, "PictureView")
        Me.PictureView.BackgroundImage = Nothing
        Me.PictureView.EditValue = Nothing
        Me.PictureView.Name = "PictureView"
        Me.PictureView.Properties.AccessibleDescription = Nothing
        Me.PictureView.Properties.AccessibleName = Nothing
        Me.PictureView.Properties.ShowMenu = False
        Me.PictureView.StyleController = Me.LayoutControl1
        '
        'GridActividades
        '
        Me.GridActividades.AccessibleDescription = Nothing
        Me.GridActividades.AccessibleName = Nothing
        resources.ApplyResources(Me.GridActividades, "GridActividades")
        Me.GridActividades.BackgroundImage = Nothing
        Me.GridActividades.DataSource = Me.ActivityBindingSource
        Me.GridActividades.EmbeddedNavigator.AccessibleDescription = Nothing
        Me.GridActividades.EmbeddedNavigator.AccessibleName = Nothing
        Me.GridActividades.EmbeddedNavigator.AllowHtmlTextInToolTip = CType(resources.GetObject("GridActividades.EmbeddedNavigator.AllowHtmlTextInToolTip"), DevExpress.Utils.DefaultBoolean)
        Me.GridActividades.EmbeddedNavigator.Anchor = CType(resources.GetObject("GridActividades.EmbeddedNavigator.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.GridActividades.EmbeddedNavigator.BackgroundImage = Nothing
        Me.GridActividades.EmbeddedNavigator.BackgroundImageLayout = CType(resources.GetObject("GridActividades.EmbeddedNavigator.BackgroundImageLayout"), System.Windows.Forms.ImageLayout)
        Me.GridActividades.EmbeddedNavigator.ImeMode = CType(resources.GetObject("GridActividades.EmbeddedNavigator.ImeMode"), System.Windows.Forms.ImeMode)
        Me.GridActividades.EmbeddedNavigator.TextLocation = CType(resources.GetObject("GridActividades.EmbeddedNavigator.TextLocation"), DevExpress.XtraEditors.NavigatorButtonsTextLocation)
        Me.GridActividades.EmbeddedNavigator.ToolTip = resources.GetString("GridActividades.EmbeddedNavigator.ToolTip")
        Me.GridActividades.EmbeddedNavigator.ToolTipIconType = CType(resources.GetObject("GridActividades.EmbeddedNavigator.ToolTipIconType"), DevExpress.Utils.ToolTipIconType)
        Me.GridActividades.EmbeddedNavigator.ToolTipTitle = resources.GetString("GridActividades.EmbeddedNavigator.ToolTipTitle")
        Me.GridActividades.Font = Nothing
        Me.GridActividades.MainView = Me.gvActividades
        Me.GridActividades.Name = "GridActividades"
        Me.GridActividades.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvActividades, Me.GridView2})
        '
        'ActivityBindingSource
        '
        Me.ActivityBindingSource.DataSource = GetType(Obrator.AnalogDisk.Disk.Activity)
        '
        'gvActividades
        '
        resources.ApplyResources(Me.gvActividades, "gvActividades")
        Me.gvActividades.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colActivity, Me.colStartDate, Me.colHoraLocal, Me.colDuracion})
        Me.gvActividades.GridControl = Me.GridActividades
        Me.gvActividades.Name = "gvActividades"
        Me.gvActividades.OptionsView.ShowGroupPanel = False
        '
        'colActivity
        '
        resources.ApplyResources(Me.colActivity, "colActivity")
        Me.colActivity.FieldName = "LocalizedActivityName"
        Me.colActivity.Name = "colActivity"
        '
        'colStartDate
        '
        resources.ApplyResources(Me.colStartDate, "colStartDate")
        Me.colStartDate.DisplayFormat.FormatString = "g"
        Me.colStartDate.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colStartDate.FieldName = "StartTime"
        Me.colStartDate.MinWidth = 100
        Me.colStartDate.Name = "colStartDate"
        Me.colStartDate.OptionsColumn.ReadOnly = True
        '
        'colHoraLocal
        '
        resources.ApplyResources(Me.colHoraLocal, "colHoraLocal")
        Me.colHoraLocal.DisplayFormat.FormatString = "g"
        Me.colHoraLocal.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colHoraLocal.FieldName = "colHoraLocal"
        Me.colHoraLocal.MinWidth = 100
        Me.colHoraLocal.Name = "colHoraLocal"
        Me.colHoraLocal.OptionsColumn.AllowEdit = False
        Me.colHoraLocal.OptionsColumn.ReadOnly = True
        Me.colHoraLocal.UnboundType = DevExpress.Data.UnboundColumnType.DateTime
        '
        'colDuracion
        '
        resources.ApplyResources(Me.colDuracion, "colDuracion")
        Me.colDuracion.FieldName = "colDuracion"
        Me.colDuracion.MinWidth = 75
        Me.colDuracion.Name = "colDuracion"
        Me.colDuracion.OptionsColumn.AllowEdit = False
        Me.colDuracion.OptionsColumn.ReadOnly = True
        Me.colDuracion.UnboundType = DevExpress.Data.UnboundColumnType.String
        '
        'GridView2
        '
        resources.ApplyResources(Me.GridView2, "GridView2")
        Me.GridView2.GridControl = Me.GridActividades
        Me.GridView2.Name = "GridView2"
        '
        'btnZoom
        '
        Me.btnZoom.AccessibleDescription = Nothing
        Me.btnZoom.AccessibleName = Nothing
        resources.ApplyResources(Me.btnZoom, "btnZoom")
        Me.btnZoom.BackgroundImage = Nothing
        Me.btnZoom.Name = "btnZoom"
        Me.btnZoom.StyleController = Me.LayoutControl1
        '
        'LayoutControlGroup1
        '
        resources.ApplyResources(Me.LayoutControlGroup1, "LayoutControlGroup1")
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutPanel4SubPanel, Me.LayoutControlItem2, Me.LayoutControlItem3, Me.labelThreshold, Me.LayoutControlItem1})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(749, 125)
        Me.LayoutControlGroup1.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutPanel4SubPanel
        '
        Me.LayoutPanel4SubPanel.Control = Me.LabelControl23
        resources.ApplyResources(Me.LayoutPanel4SubPanel, "LayoutPanel4SubPanel")
        Me.LayoutPanel4SubPanel.Location = New System.Drawing.Point(0, 0)
        Me.LayoutPanel4SubPanel.Name = "LayoutPanel4SubPanel"
        Me.LayoutPanel4SubPanel.Size = New System.Drawing.Size(749, 40)
        Me.LayoutPanel4SubPanel.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutPanel4SubPanel.TextToControlDistance = 0
        Me.LayoutPanel4SubPanel.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.PictureView
        resources.ApplyResources(Me.LayoutControlItem2, "LayoutControlItem2")
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 40)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(383, 30)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.GridActividades
        resources.ApplyResources(Me.LayoutControlItem3, "LayoutControlItem3")
        Me.LayoutControlItem3.Location = New System.Drawing.Point(383, 40)
        Me.LayoutControlItem3.MaxSize = New System.Drawing.Size(366, 0)
        Me.LayoutControlItem3.MinSize = New System.Drawing.Size(366, 30)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(366, 85)
        Me.LayoutControlItem3.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'labelThreshold
        '
        Me.labelThreshold.Control = Me.tbThreshold
        resources.ApplyResources(Me.labelThreshold, "labelThreshold")
        Me.labelThreshold.Location = New System.Drawing.Point(0, 70)
        Me.labelThreshold.Name = "labelThreshold"
        Me.labelThreshold.Size = New System.Drawing.Size(301, 55)
        Me.labelThreshold.TextSize = New System.Drawing.Size(69, 13)
        Me.labelThreshold.TextToControlDistance = 5
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.btnZoom
        resources.ApplyResources(Me.LayoutControlItem1, "LayoutControlItem1")
        Me.LayoutControlItem1.Location = New System.Drawing.Point(301, 70)
        Me.LayoutControlItem1.MaxSize = New System.Drawing.Size(82, 0)
        Me.LayoutControlItem1.MinSize = New System.Drawing.Size(82, 32)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(82, 55)
        Me.LayoutControlItem1.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'MasterLayout
        '
        Me.MasterLayout.AccessibleDescription = Nothing
        Me.MasterLayout.AccessibleName = Nothing
        resources.ApplyResources(Me.MasterLayout, "MasterLayout")
        Me.MasterLayout.BackgroundImage = Nothing
        Me.MasterLayout.Controls.Add(Me.Panel4)
        Me.MasterLayout.Controls.Add(Me.Panel3)
        Me.MasterLayout.Controls.Add(Me.Panel0)
        Me.MasterLayout.Controls.Add(Me.Panel1)
        Me.MasterLayout.Controls.Add(Me.LayoutControl2)
        Me.MasterLayout.Font = Nothing
        Me.MasterLayout.LookAndFeel.UseDefaultLookAndFeel = False
        Me.MasterLayout.LookAndFeel.UseWindowsXPTheme = True
        Me.MasterLayout.Name = "MasterLayout"
        Me.MasterLayout.Root = Me.LayoutControlGroup2
        '
        'LayoutControlGroup2
        '
        resources.ApplyResources(Me.LayoutControlGroup2, "LayoutControlGroup2")
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.EmptySpaceLeft, Me.EmptySpaceTop, Me.LayoutPanel0, Me.EmptySpaceBottom, Me.LayoutPanel4, Me.LayoutPanel1, Me.LayoutPanel2, Me.LayoutPanel3})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "Root"
        Me.LayoutControlGroup2.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(895, 607)
        Me.LayoutControlGroup2.TextVisible = False
        '
        'EmptySpaceLeft
        '
        Me.EmptySpaceLeft.AllowHide = False
        resources.ApplyResources(Me.EmptySpaceLeft, "EmptySpaceLeft")
        Me.EmptySpaceLeft.Location = New System.Drawing.Point(0, 0)
        Me.EmptySpaceLeft.MaxSize = New System.Drawing.Size(45, 0)
        Me.EmptySpaceLeft.MinSize = New System.Drawing.Size(45, 10)
        Me.EmptySpaceLeft.Name = "EmptySpaceLeft"
        Me.EmptySpaceLeft.Size = New System.Drawing.Size(45, 602)
        Me.EmptySpaceLeft.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceLeft.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceTop
        '
        Me.EmptySpaceTop.AllowHide = False
        resources.ApplyResources(Me.EmptySpaceTop, "EmptySpaceTop")
        Me.EmptySpaceTop.Location = New System.Drawing.Point(45, 0)
        Me.EmptySpaceTop.MaxSize = New System.Drawing.Size(0, 22)
        Me.EmptySpaceTop.MinSize = New System.Drawing.Size(10, 22)
        Me.EmptySpaceTop.Name = "EmptySpaceTop"
        Me.EmptySpaceTop.Size = New System.Drawing.Size(846, 22)
        Me.EmptySpaceTop.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceTop.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutPanel0
        '
        Me.LayoutPanel0.AllowHide = False
        Me.LayoutPanel0.Control = Me.Panel0
        resources.ApplyResources(Me.LayoutPanel0, "LayoutPanel0")
        Me.LayoutPanel0.Location = New System.Drawing.Point(45, 22)
        Me.LayoutPanel0.Name = "LayoutPanel0"
        Me.LayoutPanel0.Size = New System.Drawing.Size(846, 368)
        Me.LayoutPanel0.TextSize = New System.Drawing.Size(65, 13)
        Me.LayoutPanel0.TextToControlDistance = 5
        '
        'EmptySpaceBottom
        '
        resources.ApplyResources(Me.EmptySpaceBottom, "EmptySpaceBottom")
        Me.EmptySpaceBottom.Location = New System.Drawing.Point(45, 586)
        Me.EmptySpaceBottom.Name = "EmptySpaceBottom"
        Me.EmptySpaceBottom.Size = New System.Drawing.Size(846, 16)
        Me.EmptySpaceBottom.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutPanel4
        '
        Me.LayoutPanel4.Control = Me.Panel4
        resources.ApplyResources(Me.LayoutPanel4, "LayoutPanel4")
        Me.LayoutPanel4.Location = New System.Drawing.Point(45, 535)
        Me.LayoutPanel4.Name = "LayoutPanel4"
        Me.LayoutPanel4.Size = New System.Drawing.Size(846, 51)
        Me.LayoutPanel4.TextSize = New System.Drawing.Size(65, 13)
        Me.LayoutPanel4.TextToControlDistance = 5
        '
        'LayoutPanel1
        '
        Me.LayoutPanel1.Control = Me.Panel1
        resources.ApplyResources(Me.LayoutPanel1, "LayoutPanel1")
        Me.LayoutPanel1.Location = New System.Drawing.Point(45, 390)
        Me.LayoutPanel1.Name = "LayoutPanel1"
        Me.LayoutPanel1.Size = New System.Drawing.Size(846, 30)
        Me.LayoutPanel1.TextSize = New System.Drawing.Size(65, 13)
        Me.LayoutPanel1.TextToControlDistance = 5
        '
        'LayoutPanel2
        '
        Me.LayoutPanel2.Control = Me.LayoutControl2
        resources.ApplyResources(Me.LayoutPanel2, "LayoutPanel2")
        Me.LayoutPanel2.Location = New System.Drawing.Point(45, 420)
        Me.LayoutPanel2.Name = "LayoutPanel2"
        Me.LayoutPanel2.Size = New System.Drawing.Size(846, 30)
        Me.LayoutPanel2.TextSize = New System.Drawing.Size(65, 13)
        Me.LayoutPanel2.TextToControlDistance = 5
        '
        'LayoutPanel3
        '
        Me.LayoutPanel3.Control = Me.Panel3
        resources.ApplyResources(Me.LayoutPanel3, "LayoutPanel3")
        Me.LayoutPanel3.Location = New System.Drawing.Point(45, 450)
        Me.LayoutPanel3.Name = "LayoutPanel3"
        Me.LayoutPanel3.Size = New System.Drawing.Size(846, 85)
        Me.LayoutPanel3.TextSize = New System.Drawing.Size(65, 13)
        Me.LayoutPanel3.TextToControlDistance = 5
        '
        'FolderBrowser
        '
        resources.ApplyResources(Me.FolderBrowser, "FolderBrowser")
        '
        'frmImportarDiscos
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        Me.Appearance.BackColor = System.Drawing.Color.White
        Me.Appearance.Options.UseBackColor = True
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.MasterLayout)
        Me.Controls.Add(Me.pnlButtons)
        Me.LookAndFeel.SkinName = "Black"
        Me.Name = "frmImportarDiscos"
        Me.ShowInTaskbar = False
        CType(Me.pnlButtons, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlButtons.ResumeLayout(False)
        CType(Me.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComboBoxEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Panel0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel0.ResumeLayout(False)
        Me.Panel0.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LinkFile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LinkSmartreader.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LinkScanner.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImagenPendiente.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl2.ResumeLayout(False)
        CType(Me.iPathImg.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ListBoxImagenesPendientes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitterItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutFilePath, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Panel3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.iFechaInicial.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iFechaInicial.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iRegionDestino.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iRegionOrigen.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iPaisDestino.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iPaisOrigen.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iVehiculo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iConductor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iKmDestino.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iKmOrigen.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Panel4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.tbThreshold.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbThreshold, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureView.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridActividades, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ActivityBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvActividades, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutPanel4SubPanel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.labelThreshold, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MasterLayout, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MasterLayout.ResumeLayout(False)
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceTop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutPanel0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceBottom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutPanel4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutPanel3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
