Imports DevExpress.XtraNavBar
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository


Partial Class StateGrid
    Inherits DevExpress.XtraGrid.GridControl

    Friend WithEvents ImageStatus As System.Windows.Forms.ImageList
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StateGrid))
        Me.ImageStatus = New System.Windows.Forms.ImageList(Me.components)
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colAccio = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colEstat = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colIndexImatge = New DevExpress.XtraGrid.Columns.GridColumn
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ImageStatus
        '
        Me.ImageStatus.ImageStream = CType(resources.GetObject("ImageStatus.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageStatus.TransparentColor = System.Drawing.Color.Fuchsia
        Me.ImageStatus.Images.SetKeyName(0, "Critical.bmp")
        Me.ImageStatus.Images.SetKeyName(1, "OK.bmp")
        Me.ImageStatus.Images.SetKeyName(2, "gear_2.bmp")
        Me.ImageStatus.Images.SetKeyName(3, "Warning.bmp")
        Me.ImageStatus.Images.SetKeyName(4, "Alert.bmp")
        Me.ImageStatus.Images.SetKeyName(5, "Information.bmp")
        Me.ImageStatus.Images.SetKeyName(6, "wi0122-16.gif")
        Me.ImageStatus.Images.SetKeyName(7, "clock.bmp")
        '
        'GridView1
        '
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colAccio, Me.colEstat, Me.colIndexImatge})
        Me.GridView1.GridControl = Me
        Me.GridView1.Name = "GridView1"
        '
        'colAccio
        '
        Me.colAccio.Caption = "Accio"
        Me.colAccio.FieldName = "Accio"
        Me.colAccio.Name = "colAccio"
        Me.colAccio.Visible = True
        Me.colAccio.VisibleIndex = 0
        '
        'colEstat
        '
        Me.colEstat.Caption = "Estat"
        Me.colEstat.FieldName = "Estat"
        Me.colEstat.Name = "colEstat"
        Me.colEstat.Visible = True
        Me.colEstat.VisibleIndex = 1
        '
        'colIndexImatge
        '
        Me.colIndexImatge.Caption = "IndexImatge"
        Me.colIndexImatge.FieldName = "IndexImatge"
        Me.colIndexImatge.Name = "colIndexImatge"
        Me.colIndexImatge.Visible = True
        Me.colIndexImatge.VisibleIndex = 2
        '
        'StateGrid
        '
        Me.EmbeddedNavigator.Name = ""
        Me.MainView = Me.GridView1
        Me.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RepoImage As New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Friend WithEvents colAccio As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colEstat As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colIndexImatge As DevExpress.XtraGrid.Columns.GridColumn

End Class
