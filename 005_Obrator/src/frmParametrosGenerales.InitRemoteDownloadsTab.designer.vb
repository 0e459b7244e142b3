Partial Class frmParametrosGenerales
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmParametrosGenerales))
        Dim StyleFormatCondition3 As DevExpress.XtraGrid.StyleFormatCondition = New DevExpress.XtraGrid.StyleFormatCondition
        Me.LayoutControlItem84.Size = New System.Drawing.Size(1133, 24)
        Me.LayoutControlItem84.TextSize = New System.Drawing.Size(244, 13)
        resources.ApplyResources(Me.EmptySpaceItem30, "EmptySpaceItem30")
        Me.EmptySpaceItem30.Location = New System.Drawing.Point(0, 438)
        Me.EmptySpaceItem30.Name = "EmptySpaceItem30"
        Me.EmptySpaceItem30.Size = New System.Drawing.Size(1157, 96)
        Me.EmptySpaceItem30.TextSize = New System.Drawing.Size(0, 0)
        resources.ApplyResources(Me.LayoutControlGroup12, "LayoutControlGroup12")
        Me.LayoutControlGroup12.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem85, Me.LayoutControlItem121})
        Me.LayoutControlGroup12.Location = New System.Drawing.Point(0, 350)
        Me.LayoutControlGroup12.Name = "LayoutControlGroup12"
        Me.LayoutControlGroup12.Size = New System.Drawing.Size(1157, 88)
        Me.LayoutControlItem85.Control = Me.iOmplirDescansManual
        resources.ApplyResources(Me.LayoutControlItem85, "LayoutControlItem85")
        Me.LayoutControlItem85.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem85.Name = "LayoutControlItem85"
        Me.LayoutControlItem85.Size = New System.Drawing.Size(1133, 22)
        Me.LayoutControlItem85.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem85.TextToControlDistance = 0
        Me.LayoutControlItem85.TextVisible = False
        Me.LayoutControlItem121.Control = Me.chkPermetIntegracioWithoutInfo
        resources.ApplyResources(Me.LayoutControlItem121, "LayoutControlItem121")
        Me.LayoutControlItem121.Location = New System.Drawing.Point(0, 22)
        Me.LayoutControlItem121.Name = "LayoutControlItem121"
        Me.LayoutControlItem121.Size = New System.Drawing.Size(1133, 22)
        Me.LayoutControlItem121.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem121.TextToControlDistance = 0
        Me.LayoutControlItem121.TextVisible = False
        resources.ApplyResources(Me.TabDescarreguesRemotes, "TabDescarreguesRemotes")
        Me.TabDescarreguesRemotes.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup15, Me.LayoutControlGroup16})
        Me.TabDescarreguesRemotes.Location = New System.Drawing.Point(0, 0)
        Me.TabDescarreguesRemotes.Name = "TabObratorAnalyze"
        Me.TabDescarreguesRemotes.Size = New System.Drawing.Size(1157, 534)
        resources.ApplyResources(Me.LayoutControlGroup15, "LayoutControlGroup15")
        Me.LayoutControlGroup15.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.layoutFTPAnalyzeToProfessional, Me.LayoutControlItem91})
        Me.LayoutControlGroup15.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup15.Name = "LayoutControlGroup15"
        Me.LayoutControlGroup15.Size = New System.Drawing.Size(685, 534)
        resources.ApplyResources(Me.layoutFTPAnalyzeToProfessional, "layoutFTPAnalyzeToProfessional")
        Me.layoutFTPAnalyzeToProfessional.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem92, Me.LayoutControlItem93, Me.LayoutControlItem94, Me.LayoutControlItem95, Me.LayoutControlItem100, Me.LayoutControlItem101, Me.LayoutControlItem102, Me.LayoutControlItem112, Me.EmptySpaceItem35, Me.EmptySpaceItem38, Me.LayoutControlItem114, Me.LayoutControlItem116, Me.EmptySpaceItem40, Me.LayoutControlItem104, Me.EmptySpaceItem36, Me.LayoutControlItem117})
        Me.layoutFTPAnalyzeToProfessional.Location = New System.Drawing.Point(0, 22)
        Me.layoutFTPAnalyzeToProfessional.Name = "layoutFTPAnalyzeToProfessional"
        Me.layoutFTPAnalyzeToProfessional.Size = New System.Drawing.Size(661, 468)
        Me.layoutFTPAnalyzeToProfessional.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        Me.LayoutControlItem92.Control = Me.iServerFTPIPRecepcioDescRemota
        resources.ApplyResources(Me.LayoutControlItem92, "LayoutControlItem92")
        Me.LayoutControlItem92.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem92.Name = "LayoutControlItem92"
        Me.LayoutControlItem92.Size = New System.Drawing.Size(637, 24)
        Me.LayoutControlItem92.TextSize = New System.Drawing.Size(244, 13)
        Me.LayoutControlItem93.Control = Me.iServerFTPUsuariRecepcioDescRemota
        resources.ApplyResources(Me.LayoutControlItem93, "LayoutControlItem93")
        Me.LayoutControlItem93.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem93.Name = "LayoutControlItem93"
        Me.LayoutControlItem93.Size = New System.Drawing.Size(637, 24)
        Me.LayoutControlItem93.TextSize = New System.Drawing.Size(244, 13)
        Me.LayoutControlItem94.Control = Me.iServerFTPPortRecepcioDescRemota
        resources.ApplyResources(Me.LayoutControlItem94, "LayoutControlItem94")
        Me.LayoutControlItem94.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem94.Name = "LayoutControlItem94"
        Me.LayoutControlItem94.Size = New System.Drawing.Size(637, 24)
        Me.LayoutControlItem94.TextSize = New System.Drawing.Size(244, 13)
        Me.LayoutControlItem95.Control = Me.iServerFTPContrasenyaRecepcioDescRemota
        resources.ApplyResources(Me.LayoutControlItem95, "LayoutControlItem95")
        Me.LayoutControlItem95.Location = New System.Drawing.Point(0, 96)
        Me.LayoutControlItem95.Name = "LayoutControlItem95"
        Me.LayoutControlItem95.Size = New System.Drawing.Size(637, 24)
        Me.LayoutControlItem95.TextSize = New System.Drawing.Size(244, 13)
        Me.LayoutControlItem100.Control = Me.iCheckServerFTPPassiveRecepcioDescRemota
        resources.ApplyResources(Me.LayoutControlItem100, "LayoutControlItem100")
        Me.LayoutControlItem100.Location = New System.Drawing.Point(0, 197)
        Me.LayoutControlItem100.Name = "LayoutControlItem100"
        Me.LayoutControlItem100.Size = New System.Drawing.Size(637, 22)
        Me.LayoutControlItem100.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem100.TextToControlDistance = 0
        Me.LayoutControlItem100.TextVisible = False
        Me.LayoutControlItem101.Control = Me.iCheckServerFTPBinaryRecepcioDescRemota
        resources.ApplyResources(Me.LayoutControlItem101, "LayoutControlItem101")
        Me.LayoutControlItem101.Location = New System.Drawing.Point(0, 219)
        Me.LayoutControlItem101.Name = "LayoutControlItem101"
        Me.LayoutControlItem101.Size = New System.Drawing.Size(637, 22)
        Me.LayoutControlItem101.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem101.TextToControlDistance = 0
        Me.LayoutControlItem101.TextVisible = False
        Me.LayoutControlItem102.Control = Me.iCheckServerFTPSSLRecepcioDescRemota
        resources.ApplyResources(Me.LayoutControlItem102, "LayoutControlItem102")
        Me.LayoutControlItem102.Location = New System.Drawing.Point(0, 241)
        Me.LayoutControlItem102.Name = "LayoutControlItem102"
        Me.LayoutControlItem102.Size = New System.Drawing.Size(637, 22)
        Me.LayoutControlItem102.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem102.TextToControlDistance = 0
        Me.LayoutControlItem102.TextVisible = False
        Me.LayoutControlItem112.Control = Me.iBtnVerificarFTPRecepcioAnalyze
        resources.ApplyResources(Me.LayoutControlItem112, "LayoutControlItem112")
        Me.LayoutControlItem112.Location = New System.Drawing.Point(374, 398)
        Me.LayoutControlItem112.Name = "LayoutControlItem112"
        Me.LayoutControlItem112.Size = New System.Drawing.Size(263, 26)
        Me.LayoutControlItem112.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem112.TextToControlDistance = 0
        Me.LayoutControlItem112.TextVisible = False
        resources.ApplyResources(Me.EmptySpaceItem35, "EmptySpaceItem35")
        Me.EmptySpaceItem35.Location = New System.Drawing.Point(0, 299)
        Me.EmptySpaceItem35.Name = "EmptySpaceItem35"
        Me.EmptySpaceItem35.Size = New System.Drawing.Size(637, 99)
        Me.EmptySpaceItem35.TextSize = New System.Drawing.Size(0, 0)
        resources.ApplyResources(Me.EmptySpaceItem38, "EmptySpaceItem38")
        Me.EmptySpaceItem38.Location = New System.Drawing.Point(0, 263)
        Me.EmptySpaceItem38.Name = "EmptySpaceItem38"
        Me.EmptySpaceItem38.Size = New System.Drawing.Size(637, 12)
        Me.EmptySpaceItem38.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem114.Control = Me.iServerFTPPathDestiRecepcioDescRemota
        resources.ApplyResources(Me.LayoutControlItem114, "LayoutControlItem114")
        Me.LayoutControlItem114.Location = New System.Drawing.Point(0, 275)
        Me.LayoutControlItem114.Name = "LayoutControlItem114"
        Me.LayoutControlItem114.Size = New System.Drawing.Size(637, 24)
        Me.LayoutControlItem114.TextSize = New System.Drawing.Size(244, 13)
        Me.LayoutControlItem116.Control = Me.iServerFTPCarpetesRecepcioDescRemota
        resources.ApplyResources(Me.LayoutControlItem116, "LayoutControlItem116")
        Me.LayoutControlItem116.Location = New System.Drawing.Point(0, 120)
        Me.LayoutControlItem116.Name = "LayoutControlItem116"
        Me.LayoutControlItem116.Size = New System.Drawing.Size(637, 60)
        Me.LayoutControlItem116.TextSize = New System.Drawing.Size(244, 13)
        resources.ApplyResources(Me.EmptySpaceItem40, "EmptySpaceItem40")
        Me.EmptySpaceItem40.Location = New System.Drawing.Point(0, 180)
        Me.EmptySpaceItem40.Name = "EmptySpaceItem40"
        Me.EmptySpaceItem40.Size = New System.Drawing.Size(113, 17)
        Me.EmptySpaceItem40.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem104.Control = Me.LabelControl4
        resources.ApplyResources(Me.LayoutControlItem104, "LayoutControlItem104")
        Me.LayoutControlItem104.Location = New System.Drawing.Point(113, 180)
        Me.LayoutControlItem104.Name = "LayoutControlItem104"
        Me.LayoutControlItem104.Size = New System.Drawing.Size(524, 17)
        Me.LayoutControlItem104.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem104.TextToControlDistance = 0
        Me.LayoutControlItem104.TextVisible = False
        resources.ApplyResources(Me.EmptySpaceItem36, "EmptySpaceItem36")
        Me.EmptySpaceItem36.Location = New System.Drawing.Point(0, 398)
        Me.EmptySpaceItem36.MaxSize = New System.Drawing.Size(374, 26)
        Me.EmptySpaceItem36.MinSize = New System.Drawing.Size(374, 26)
        Me.EmptySpaceItem36.Name = "EmptySpaceItem36"
        Me.EmptySpaceItem36.Size = New System.Drawing.Size(374, 26)
        Me.EmptySpaceItem36.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem36.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem117.Control = Me.iServerFTPProveidorRecepcioDescRemota
        resources.ApplyResources(Me.LayoutControlItem117, "LayoutControlItem117")
        Me.LayoutControlItem117.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem117.Name = "LayoutControlItem117"
        Me.LayoutControlItem117.Size = New System.Drawing.Size(637, 24)
        Me.LayoutControlItem117.TextSize = New System.Drawing.Size(244, 13)
        Me.LayoutControlItem91.Control = Me.iCheckDescarregaRemotaToProfessional
        resources.ApplyResources(Me.LayoutControlItem91, "LayoutControlItem91")
        Me.LayoutControlItem91.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem91.Name = "LayoutControlItem91"
        Me.LayoutControlItem91.Size = New System.Drawing.Size(661, 22)
        Me.LayoutControlItem91.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem91.TextToControlDistance = 0
        Me.LayoutControlItem91.TextVisible = False
        resources.ApplyResources(Me.LayoutControlGroup16, "LayoutControlGroup16")
        Me.LayoutControlGroup16.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.layoutFTPProfessionalToAnalyze, Me.LayoutControlItem90})
        Me.LayoutControlGroup16.Location = New System.Drawing.Point(685, 0)
        Me.LayoutControlGroup16.Name = "LayoutControlGroup16"
        Me.LayoutControlGroup16.Size = New System.Drawing.Size(472, 534)
        resources.ApplyResources(Me.layoutFTPProfessionalToAnalyze, "layoutFTPProfessionalToAnalyze")
        Me.layoutFTPProfessionalToAnalyze.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem103, Me.LayoutControlItem105, Me.LayoutControlItem106, Me.LayoutControlItem107, Me.LayoutControlItem108, Me.LayoutControlItem109, Me.LayoutControlItem110, Me.LayoutControlItem111, Me.EmptySpaceItem37, Me.LayoutControlItem113, Me.EmptySpaceItem33, Me.LayoutControlItem115})
        Me.layoutFTPProfessionalToAnalyze.Location = New System.Drawing.Point(0, 22)
        Me.layoutFTPProfessionalToAnalyze.Name = "layoutFTPProfessionalToAnalyze"
        Me.layoutFTPProfessionalToAnalyze.Size = New System.Drawing.Size(448, 468)
        Me.layoutFTPProfessionalToAnalyze.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        Me.LayoutControlItem103.Control = Me.iServerFTPIPEnviamentDescRemota
        resources.ApplyResources(Me.LayoutControlItem103, "LayoutControlItem103")
        Me.LayoutControlItem103.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem103.Name = "LayoutControlItem103"
        Me.LayoutControlItem103.Size = New System.Drawing.Size(424, 24)
        Me.LayoutControlItem103.TextSize = New System.Drawing.Size(244, 13)
        Me.LayoutControlItem105.Control = Me.iServerFTPPortEnviamentDescRemota
        resources.ApplyResources(Me.LayoutControlItem105, "LayoutControlItem105")
        Me.LayoutControlItem105.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem105.Name = "LayoutControlItem105"
        Me.LayoutControlItem105.Size = New System.Drawing.Size(424, 24)
        Me.LayoutControlItem105.TextSize = New System.Drawing.Size(244, 13)
        Me.LayoutControlItem106.Control = Me.iServerFTPUsuariEnviamentDescRemota
        resources.ApplyResources(Me.LayoutControlItem106, "LayoutControlItem106")
        Me.LayoutControlItem106.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem106.Name = "LayoutControlItem106"
        Me.LayoutControlItem106.Size = New System.Drawing.Size(424, 24)
        Me.LayoutControlItem106.TextSize = New System.Drawing.Size(244, 13)
        Me.LayoutControlItem107.Control = Me.iServerFTPContrasenyaEnviamentDescRemota
        resources.ApplyResources(Me.LayoutControlItem107, "LayoutControlItem107")
        Me.LayoutControlItem107.Location = New System.Drawing.Point(0, 96)
        Me.LayoutControlItem107.Name = "LayoutControlItem107"
        Me.LayoutControlItem107.Size = New System.Drawing.Size(424, 24)
        Me.LayoutControlItem107.TextSize = New System.Drawing.Size(244, 13)
        Me.LayoutControlItem108.Control = Me.iServerFTPCarpetaEnviamentDescRemota
        resources.ApplyResources(Me.LayoutControlItem108, "LayoutControlItem108")
        Me.LayoutControlItem108.Location = New System.Drawing.Point(0, 120)
        Me.LayoutControlItem108.Name = "LayoutControlItem108"
        Me.LayoutControlItem108.Size = New System.Drawing.Size(424, 24)
        Me.LayoutControlItem108.TextSize = New System.Drawing.Size(244, 13)
        Me.LayoutControlItem109.Control = Me.iCheckServerFTPPassiveEnviamentDescRemota
        resources.ApplyResources(Me.LayoutControlItem109, "LayoutControlItem109")
        Me.LayoutControlItem109.Location = New System.Drawing.Point(0, 144)
        Me.LayoutControlItem109.Name = "LayoutControlItem109"
        Me.LayoutControlItem109.Size = New System.Drawing.Size(424, 22)
        Me.LayoutControlItem109.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem109.TextToControlDistance = 0
        Me.LayoutControlItem109.TextVisible = False
        Me.LayoutControlItem110.Control = Me.iCheckServerFTPBinaryEnviamentDescRemota
        resources.ApplyResources(Me.LayoutControlItem110, "LayoutControlItem110")
        Me.LayoutControlItem110.Location = New System.Drawing.Point(0, 166)
        Me.LayoutControlItem110.Name = "LayoutControlItem110"
        Me.LayoutControlItem110.Size = New System.Drawing.Size(424, 22)
        Me.LayoutControlItem110.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem110.TextToControlDistance = 0
        Me.LayoutControlItem110.TextVisible = False
        Me.LayoutControlItem111.Control = Me.iCheckServerFTPSSLEnviamentDescRemota
        resources.ApplyResources(Me.LayoutControlItem111, "LayoutControlItem111")
        Me.LayoutControlItem111.Location = New System.Drawing.Point(0, 188)
        Me.LayoutControlItem111.Name = "LayoutControlItem111"
        Me.LayoutControlItem111.Size = New System.Drawing.Size(424, 22)
        Me.LayoutControlItem111.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem111.TextToControlDistance = 0
        Me.LayoutControlItem111.TextVisible = False
        resources.ApplyResources(Me.EmptySpaceItem37, "EmptySpaceItem37")
        Me.EmptySpaceItem37.Location = New System.Drawing.Point(0, 210)
        Me.EmptySpaceItem37.Name = "EmptySpaceItem37"
        Me.EmptySpaceItem37.Size = New System.Drawing.Size(424, 188)
        Me.EmptySpaceItem37.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem113.Control = Me.iBtnVerificarFTPEnviamentAnalyze
        resources.ApplyResources(Me.LayoutControlItem113, "LayoutControlItem113")
        Me.LayoutControlItem113.Location = New System.Drawing.Point(370, 398)
        Me.LayoutControlItem113.Name = "LayoutControlItem113"
        Me.LayoutControlItem113.Size = New System.Drawing.Size(54, 26)
        Me.LayoutControlItem113.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem113.TextToControlDistance = 0
        Me.LayoutControlItem113.TextVisible = False
        resources.ApplyResources(Me.EmptySpaceItem33, "EmptySpaceItem33")
        Me.EmptySpaceItem33.Location = New System.Drawing.Point(0, 398)
        Me.EmptySpaceItem33.MaxSize = New System.Drawing.Size(370, 26)
        Me.EmptySpaceItem33.MinSize = New System.Drawing.Size(370, 26)
        Me.EmptySpaceItem33.Name = "EmptySpaceItem33"
        Me.EmptySpaceItem33.Size = New System.Drawing.Size(370, 26)
        Me.EmptySpaceItem33.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem33.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem115.Control = Me.iServerFTPProveidorEnviamentDescRemota
        resources.ApplyResources(Me.LayoutControlItem115, "LayoutControlItem115")
        Me.LayoutControlItem115.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem115.Name = "LayoutControlItem115"
        Me.LayoutControlItem115.Size = New System.Drawing.Size(424, 24)
        Me.LayoutControlItem115.TextSize = New System.Drawing.Size(244, 13)
        Me.LayoutControlItem90.Control = Me.iCheckProfessionalToDescarregaRemota
        resources.ApplyResources(Me.LayoutControlItem90, "LayoutControlItem90")
        Me.LayoutControlItem90.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem90.Name = "LayoutControlItem90"
        Me.LayoutControlItem90.Size = New System.Drawing.Size(448, 22)
        Me.LayoutControlItem90.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem90.TextToControlDistance = 0
        Me.LayoutControlItem90.TextVisible = False
        Me.LayoutControlItem58.Control = Me.btnCancel
        resources.ApplyResources(Me.LayoutControlItem58, "LayoutControlItem58")
        Me.LayoutControlItem58.Location = New System.Drawing.Point(962, 579)
        Me.LayoutControlItem58.MaxSize = New System.Drawing.Size(219, 28)
        Me.LayoutControlItem58.MinSize = New System.Drawing.Size(219, 28)
        Me.LayoutControlItem58.Name = "LayoutControlItem58"
        Me.LayoutControlItem58.Size = New System.Drawing.Size(219, 28)
        Me.LayoutControlItem58.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem58.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem58.TextToControlDistance = 0
        Me.LayoutControlItem58.TextVisible = False
        resources.ApplyResources(Me.EmptySpaceItem9, "EmptySpaceItem9")
        Me.EmptySpaceItem9.Location = New System.Drawing.Point(0, 579)
        Me.EmptySpaceItem9.MaxSize = New System.Drawing.Size(0, 28)
        Me.EmptySpaceItem9.MinSize = New System.Drawing.Size(10, 28)
        Me.EmptySpaceItem9.Name = "EmptySpaceItem9"
        Me.EmptySpaceItem9.Size = New System.Drawing.Size(759, 28)
        Me.EmptySpaceItem9.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem57.Control = Me.btnAcceptar
        Me.LayoutControlItem57.ControlAlignment = System.Drawing.ContentAlignment.BottomCenter
        resources.ApplyResources(Me.LayoutControlItem57, "LayoutControlItem57")
        Me.LayoutControlItem57.Location = New System.Drawing.Point(759, 579)
        Me.LayoutControlItem57.MaxSize = New System.Drawing.Size(203, 28)
        Me.LayoutControlItem57.MinSize = New System.Drawing.Size(203, 28)
        Me.LayoutControlItem57.Name = "LayoutControlItem57"
        Me.LayoutControlItem57.Size = New System.Drawing.Size(203, 28)
        Me.LayoutControlItem57.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem57.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem57.TextToControlDistance = 0
        Me.LayoutControlItem57.TextVisible = False
        Me.ImageCollection2.ImageStream = CType(resources.GetObject("ImageCollection2.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        resources.ApplyResources(Me.grdForm, "grdForm")
        Me.grdForm.MainView = Me.GridView2
        Me.grdForm.Name = "grdForm"
        Me.grdForm.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit1})
        Me.grdForm.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView2})
        Me.GridView2.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Identificator, Me.Description, Me.Regulation, Me.FromDate, Me.ToDate})
        StyleFormatCondition3.Appearance.BackColor = System.Drawing.Color.Crimson
        StyleFormatCondition3.Appearance.BackColor2 = System.Drawing.Color.White
        StyleFormatCondition3.Appearance.Options.UseBackColor = True
        Me.GridView2.FormatConditions.AddRange(New DevExpress.XtraGrid.StyleFormatCondition() {StyleFormatCondition3})
        Me.GridView2.GridControl = Me.grdForm
        Me.GridView2.Name = "GridView2"
        Me.Identificator.FieldName = "Identificator"
        Me.Identificator.Name = "Identificator"
        Me.Description.FieldName = "Description"
        Me.Description.Name = "Description"
        Me.Regulation.FieldName = "Regulation"
        Me.Regulation.Name = "Regulation"
        Me.FromDate.FieldName = "FromDate"
        Me.FromDate.Name = "FromDate"
        Me.ToDate.FieldName = "ToDate"
        Me.ToDate.Name = "ToDate"
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        Me.mDefaultLookAndFeel.LookAndFeel.SkinName = "Blue"
        Me.PictureBox2.BackColor = System.Drawing.Color.SteelBlue
        resources.ApplyResources(Me.PictureBox2, "PictureBox2")
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.TabStop = False
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.LabelControl2.Appearance.Options.UseFont = True
        resources.ApplyResources(Me.LabelControl2, "LabelControl2")
        Me.LabelControl2.Name = "LabelControl2"
        Me.PanelControl1.Controls.Add(Me.grdForm)
        resources.ApplyResources(Me.PanelControl1, "PanelControl1")
        Me.PanelControl1.Name = "PanelControl1"
        resources.ApplyResources(Me.EmptySpaceItem28, "EmptySpaceItem28")
        Me.EmptySpaceItem28.Location = New System.Drawing.Point(0, 53)
        Me.EmptySpaceItem28.Name = "EmptySpaceItem28"
        Me.EmptySpaceItem28.Size = New System.Drawing.Size(784, 379)
        Me.EmptySpaceItem28.TextSize = New System.Drawing.Size(0, 0)
        resources.ApplyResources(Me.LayoutControlGroup11, "LayoutControlGroup11")
        Me.LayoutControlGroup11.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup11.Name = "LayoutControlGroup11"
        Me.LayoutControlGroup11.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup11.Size = New System.Drawing.Size(784, 53)
        Me.LayoutControlItem88.Control = Me.cboBaremoSancionador
        resources.ApplyResources(Me.LayoutControlItem88, "LayoutControlItem88")
        Me.LayoutControlItem88.Location = New System.Drawing.Point(0, 87)
        Me.LayoutControlItem88.Name = "LayoutControlItem46"
        Me.LayoutControlItem88.Size = New System.Drawing.Size(469, 24)
        Me.LayoutControlItem88.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem88.TextSize = New System.Drawing.Size(101, 13)
        Me.LayoutControlItem88.TextToControlDistance = 5
        Me.LayoutControlItem96.Control = Me.iServerFTPIPRecepcioDescRemota
        resources.ApplyResources(Me.LayoutControlItem96, "LayoutControlItem96")
        Me.LayoutControlItem96.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem96.Name = "LayoutControlItem92"
        Me.LayoutControlItem96.Size = New System.Drawing.Size(575, 24)
        Me.LayoutControlItem96.TextSize = New System.Drawing.Size(244, 13)
        Me.LayoutControlItem96.TextToControlDistance = 5
        Me.LayoutControlItem97.Control = Me.iServerFTPPortRecepcioDescRemota
        resources.ApplyResources(Me.LayoutControlItem97, "LayoutControlItem97")
        Me.LayoutControlItem97.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem97.Name = "LayoutControlItem94"
        Me.LayoutControlItem97.Size = New System.Drawing.Size(575, 24)
        Me.LayoutControlItem97.TextSize = New System.Drawing.Size(244, 13)
        Me.LayoutControlItem97.TextToControlDistance = 5
        Me.LayoutControlItem98.Control = Me.iServerFTPUsuariRecepcioDescRemota
        resources.ApplyResources(Me.LayoutControlItem98, "LayoutControlItem98")
        Me.LayoutControlItem98.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem98.Name = "LayoutControlItem93"
        Me.LayoutControlItem98.Size = New System.Drawing.Size(575, 24)
        Me.LayoutControlItem98.TextSize = New System.Drawing.Size(244, 13)
        Me.LayoutControlItem98.TextToControlDistance = 5
        Me.LayoutControlItem99.Control = Me.iServerFTPContrasenyaRecepcioDescRemota
        resources.ApplyResources(Me.LayoutControlItem99, "LayoutControlItem99")
        Me.LayoutControlItem99.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem99.Name = "LayoutControlItem95"
        Me.LayoutControlItem99.Size = New System.Drawing.Size(575, 24)
        Me.LayoutControlItem99.TextSize = New System.Drawing.Size(244, 13)
        Me.LayoutControlItem99.TextToControlDistance = 5
        resources.ApplyResources(Me.LayoutControlGroup20, "LayoutControlGroup20")
        Me.LayoutControlGroup20.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem80, Me.LayoutControlItem82, Me.LayoutControlItem79})
        Me.LayoutControlGroup20.Location = New System.Drawing.Point(0, 372)
        Me.LayoutControlGroup20.Name = "LayoutControlGroup20"
        Me.LayoutControlGroup20.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup20.Size = New System.Drawing.Size(1174, 76)
        Me.LayoutControlItem80.Control = Me.iEmailNotificacioLogIntegracioAuto
        resources.ApplyResources(Me.LayoutControlItem80, "LayoutControlItem80")
        Me.LayoutControlItem80.Location = New System.Drawing.Point(0, 26)
        Me.LayoutControlItem80.MaxSize = New System.Drawing.Size(0, 24)
        Me.LayoutControlItem80.MinSize = New System.Drawing.Size(302, 24)
        Me.LayoutControlItem80.Name = "LayoutControlItem80"
        Me.LayoutControlItem80.Size = New System.Drawing.Size(1166, 24)
        Me.LayoutControlItem80.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem80.TextSize = New System.Drawing.Size(244, 13)
        Me.LayoutControlItem80.TextToControlDistance = 5
        Me.LayoutControlItem82.Control = Me.iPath_LogIntegracioAuto
        resources.ApplyResources(Me.LayoutControlItem82, "LayoutControlItem82")
        Me.LayoutControlItem82.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem82.MaxSize = New System.Drawing.Size(0, 26)
        Me.LayoutControlItem82.MinSize = New System.Drawing.Size(302, 26)
        Me.LayoutControlItem82.Name = "LayoutControlItem82"
        Me.LayoutControlItem82.Size = New System.Drawing.Size(971, 26)
        Me.LayoutControlItem82.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem82.TextSize = New System.Drawing.Size(244, 13)
        Me.LayoutControlItem82.TextToControlDistance = 5
        Me.LayoutControlItem79.Control = Me.btnDefaultFileLog
        resources.ApplyResources(Me.LayoutControlItem79, "LayoutControlItem79")
        Me.LayoutControlItem79.Location = New System.Drawing.Point(971, 0)
        Me.LayoutControlItem79.MaxSize = New System.Drawing.Size(195, 26)
        Me.LayoutControlItem79.MinSize = New System.Drawing.Size(195, 26)
        Me.LayoutControlItem79.Name = "LayoutControlItem79"
        Me.LayoutControlItem79.Size = New System.Drawing.Size(195, 26)
        Me.LayoutControlItem79.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem79.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem79.TextToControlDistance = 0
        Me.LayoutControlItem79.TextVisible = False
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.LayoutControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmParametrosGenerales"
        CType(Me.iColorAvailableText.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.chkPermetIntegracioWithoutInfo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iServerFTPProveidorRecepcioDescRemota.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iServerFTPProveidorEnviamentDescRemota.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    End Sub
End Class
