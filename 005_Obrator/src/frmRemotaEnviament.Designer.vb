<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRemotaEnviament
    Inherits DevExpress.XtraEditors.XtraForm

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRemotaEnviament))
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl
        Me.Panell = New System.Windows.Forms.Panel
        Me.linkAvis = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl
        Me.btnActualitzar = New DevExpress.XtraEditors.SimpleButton
        Me.btnEnviar = New DevExpress.XtraEditors.SimpleButton
        Me.grdEnviament = New DevExpress.XtraGrid.GridControl
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.FileName = New DevExpress.XtraGrid.Columns.GridColumn
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.layoutAvis = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.footLayoutActualitzar = New DevExpress.XtraLayout.EmptySpaceItem
        Me.mDefaultLookAndFeel = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        Me.Panell.SuspendLayout()
        CType(Me.grdEnviament, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutAvis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.footLayoutActualitzar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.AccessibleDescription = Nothing
        Me.LayoutControl1.AccessibleName = Nothing
        resources.ApplyResources(Me.LayoutControl1, "LayoutControl1")
        Me.LayoutControl1.BackgroundImage = Nothing
        Me.LayoutControl1.Controls.Add(Me.Panell)
        Me.LayoutControl1.Controls.Add(Me.btnActualitzar)
        Me.LayoutControl1.Controls.Add(Me.btnEnviar)
        Me.LayoutControl1.Controls.Add(Me.grdEnviament)
        Me.LayoutControl1.Font = Nothing
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        '
        'Panell
        '
        Me.Panell.AccessibleDescription = Nothing
        Me.Panell.AccessibleName = Nothing
        resources.ApplyResources(Me.Panell, "Panell")
        Me.Panell.BackgroundImage = Nothing
        Me.Panell.Controls.Add(Me.linkAvis)
        Me.Panell.Controls.Add(Me.LabelControl1)
        Me.Panell.Font = Nothing
        Me.Panell.Name = "Panell"
        '
        'linkAvis
        '
        Me.linkAvis.AccessibleDescription = Nothing
        Me.linkAvis.AccessibleName = Nothing
        resources.ApplyResources(Me.linkAvis, "linkAvis")
        Me.linkAvis.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle))
        Me.linkAvis.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.linkAvis.Appearance.Options.UseFont = True
        Me.linkAvis.Appearance.Options.UseForeColor = True
        Me.linkAvis.Appearance.Options.UseTextOptions = True
        Me.linkAvis.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.linkAvis.Cursor = System.Windows.Forms.Cursors.Hand
        Me.linkAvis.Name = "linkAvis"
        '
        'LabelControl1
        '
        Me.LabelControl1.AccessibleDescription = Nothing
        Me.LabelControl1.AccessibleName = Nothing
        resources.ApplyResources(Me.LabelControl1, "LabelControl1")
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Appearance.Options.UseTextOptions = True
        Me.LabelControl1.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl1.Name = "LabelControl1"
        '
        'btnActualitzar
        '
        Me.btnActualitzar.AccessibleDescription = Nothing
        Me.btnActualitzar.AccessibleName = Nothing
        resources.ApplyResources(Me.btnActualitzar, "btnActualitzar")
        Me.btnActualitzar.BackgroundImage = Nothing
        Me.btnActualitzar.Name = "btnActualitzar"
        Me.btnActualitzar.StyleController = Me.LayoutControl1
        '
        'btnEnviar
        '
        Me.btnEnviar.AccessibleDescription = Nothing
        Me.btnEnviar.AccessibleName = Nothing
        resources.ApplyResources(Me.btnEnviar, "btnEnviar")
        Me.btnEnviar.BackgroundImage = Nothing
        Me.btnEnviar.Name = "btnEnviar"
        Me.btnEnviar.StyleController = Me.LayoutControl1
        '
        'grdEnviament
        '
        Me.grdEnviament.AccessibleDescription = Nothing
        Me.grdEnviament.AccessibleName = Nothing
        resources.ApplyResources(Me.grdEnviament, "grdEnviament")
        Me.grdEnviament.BackgroundImage = Nothing
        '
        'grdEnviament.EmbeddedNavigator
        '
        Me.grdEnviament.EmbeddedNavigator.AccessibleDescription = Nothing
        Me.grdEnviament.EmbeddedNavigator.AccessibleName = Nothing
        Me.grdEnviament.EmbeddedNavigator.AllowHtmlTextInToolTip = CType(resources.GetObject("grdEnviament.EmbeddedNavigator.AllowHtmlTextInToolTip"), DevExpress.Utils.DefaultBoolean)
        Me.grdEnviament.EmbeddedNavigator.Anchor = CType(resources.GetObject("grdEnviament.EmbeddedNavigator.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.grdEnviament.EmbeddedNavigator.BackgroundImage = Nothing
        Me.grdEnviament.EmbeddedNavigator.BackgroundImageLayout = CType(resources.GetObject("grdEnviament.EmbeddedNavigator.BackgroundImageLayout"), System.Windows.Forms.ImageLayout)
        Me.grdEnviament.EmbeddedNavigator.ImeMode = CType(resources.GetObject("grdEnviament.EmbeddedNavigator.ImeMode"), System.Windows.Forms.ImeMode)
        Me.grdEnviament.EmbeddedNavigator.TextLocation = CType(resources.GetObject("grdEnviament.EmbeddedNavigator.TextLocation"), DevExpress.XtraEditors.NavigatorButtonsTextLocation)
        Me.grdEnviament.EmbeddedNavigator.ToolTip = resources.GetString("grdEnviament.EmbeddedNavigator.ToolTip")
        Me.grdEnviament.EmbeddedNavigator.ToolTipIconType = CType(resources.GetObject("grdEnviament.EmbeddedNavigator.ToolTipIconType"), DevExpress.Utils.ToolTipIconType)
        Me.grdEnviament.EmbeddedNavigator.ToolTipTitle = resources.GetString("grdEnviament.EmbeddedNavigator.ToolTipTitle")
        Me.grdEnviament.Font = Nothing
        Me.grdEnviament.MainView = Me.GridView1
        Me.grdEnviament.Name = "grdEnviament"
        Me.grdEnviament.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        resources.ApplyResources(Me.GridView1, "GridView1")
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.FileName})
        Me.GridView1.GridControl = Me.grdEnviament
        Me.GridView1.Name = "GridView1"
        '
        'FileName
        '
        resources.ApplyResources(Me.FileName, "FileName")
        Me.FileName.FieldName = "FileName"
        Me.FileName.Name = "FileName"
        '
        'LayoutControlGroup1
        '
        resources.ApplyResources(Me.LayoutControlGroup1, "LayoutControlGroup1")
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.EmptySpaceItem1, Me.LayoutControlItem3, Me.layoutAvis, Me.EmptySpaceItem2, Me.footLayoutActualitzar})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(935, 546)
        Me.LayoutControlGroup1.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.grdEnviament
        resources.ApplyResources(Me.LayoutControlItem1, "LayoutControlItem1")
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 52)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(915, 448)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.btnEnviar
        resources.ApplyResources(Me.LayoutControlItem2, "LayoutControlItem2")
        Me.LayoutControlItem2.Location = New System.Drawing.Point(715, 500)
        Me.LayoutControlItem2.MaxSize = New System.Drawing.Size(200, 26)
        Me.LayoutControlItem2.MinSize = New System.Drawing.Size(200, 26)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(200, 26)
        Me.LayoutControlItem2.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'EmptySpaceItem1
        '
        resources.ApplyResources(Me.EmptySpaceItem1, "EmptySpaceItem1")
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 500)
        Me.EmptySpaceItem1.MinSize = New System.Drawing.Size(104, 24)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(715, 26)
        Me.EmptySpaceItem1.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.btnActualitzar
        resources.ApplyResources(Me.LayoutControlItem3, "LayoutControlItem3")
        Me.LayoutControlItem3.Location = New System.Drawing.Point(725, 0)
        Me.LayoutControlItem3.MaxSize = New System.Drawing.Size(190, 26)
        Me.LayoutControlItem3.MinSize = New System.Drawing.Size(190, 26)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(190, 26)
        Me.LayoutControlItem3.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'layoutAvis
        '
        Me.layoutAvis.Control = Me.Panell
        resources.ApplyResources(Me.layoutAvis, "layoutAvis")
        Me.layoutAvis.Location = New System.Drawing.Point(0, 0)
        Me.layoutAvis.MinSize = New System.Drawing.Size(104, 24)
        Me.layoutAvis.Name = "layoutAvis"
        Me.layoutAvis.Size = New System.Drawing.Size(715, 52)
        Me.layoutAvis.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.layoutAvis.TextSize = New System.Drawing.Size(0, 0)
        Me.layoutAvis.TextToControlDistance = 0
        Me.layoutAvis.TextVisible = False
        '
        'EmptySpaceItem2
        '
        resources.ApplyResources(Me.EmptySpaceItem2, "EmptySpaceItem2")
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(715, 0)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(10, 52)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'footLayoutActualitzar
        '
        resources.ApplyResources(Me.footLayoutActualitzar, "footLayoutActualitzar")
        Me.footLayoutActualitzar.Location = New System.Drawing.Point(725, 26)
        Me.footLayoutActualitzar.MaxSize = New System.Drawing.Size(190, 26)
        Me.footLayoutActualitzar.MinSize = New System.Drawing.Size(190, 26)
        Me.footLayoutActualitzar.Name = "footLayoutActualitzar"
        Me.footLayoutActualitzar.Size = New System.Drawing.Size(190, 26)
        Me.footLayoutActualitzar.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.footLayoutActualitzar.TextSize = New System.Drawing.Size(0, 0)
        '
        'mDefaultLookAndFeel
        '
        Me.mDefaultLookAndFeel.LookAndFeel.SkinName = "Blue"
        '
        'frmRemotaEnviament
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LayoutControl1)
        Me.Icon = Nothing
        Me.Name = "frmRemotaEnviament"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        Me.Panell.ResumeLayout(False)
        CType(Me.grdEnviament, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutAvis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.footLayoutActualitzar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents btnEnviar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents grdEnviament As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents btnActualitzar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents FileName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Panell As System.Windows.Forms.Panel
    Friend WithEvents layoutAvis As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents linkAvis As DevExpress.XtraEditors.LabelControl
    Friend WithEvents mDefaultLookAndFeel As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents footLayoutActualitzar As DevExpress.XtraLayout.EmptySpaceItem

End Class
