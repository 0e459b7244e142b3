<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProgramacionEnvios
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

    ' The Windows Form Designer requires the following procedure.
    ' This can be modified using the Windows Form Designer.  
    ' Do not modify it by using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProgramacionEnvios))
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl
        Me.cbFlotas = New DevExpress.XtraEditors.ImageComboBoxEdit
        Me.groupNotifyModel = New System.Windows.Forms.GroupBox
        Me.infoModeloNotificacion = New DevExpress.XtraEditors.MemoEdit
        Me.rBtnNotifyAgrupado = New System.Windows.Forms.RadioButton
        Me.rBtnNotifyIndividual = New System.Windows.Forms.RadioButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.rBtnNotifyNoSend = New System.Windows.Forms.RadioButton
        Me.rBtnNotifyRespFlota = New System.Windows.Forms.RadioButton
        Me.chkNotifyRespFlotaSMS = New System.Windows.Forms.CheckBox
        Me.chkNotifyRespFlotaMail = New System.Windows.Forms.CheckBox
        Me.rBtnNotifySentTo = New System.Windows.Forms.RadioButton
        Me.cbNotifySentToSmsCountry = New DevExpress.XtraEditors.ImageComboBoxEdit
        Me.iNotifySentToMail = New DevExpress.XtraEditors.TextEdit
        Me.iNotifySentToSMS = New DevExpress.XtraEditors.TextEdit
        Me.btnActualizar = New DevExpress.XtraEditors.SimpleButton
        Me.gridAvisos = New DevExpress.XtraGrid.GridControl
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colSelected = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.btnSend = New DevExpress.XtraEditors.SimpleButton
        Me.iFechaEnvio = New DevExpress.XtraEditors.DateEdit
        Me.iDias = New DevExpress.XtraEditors.TrackBarControl
        Me.layoutBase = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.layoutDias = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.cbFlotas.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.groupNotifyModel.SuspendLayout()
        CType(Me.infoModeloNotificacion.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.cbNotifySentToSmsCountry.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iNotifySentToMail.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iNotifySentToSMS.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridAvisos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iFechaEnvio.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iFechaEnvio.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iDias, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iDias.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutBase, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutDias, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.AccessibleDescription = Nothing
        Me.LayoutControl1.AccessibleName = Nothing
        resources.ApplyResources(Me.LayoutControl1, "LayoutControl1")
        Me.LayoutControl1.BackgroundImage = Nothing
        Me.LayoutControl1.Controls.Add(Me.cbFlotas)
        Me.LayoutControl1.Controls.Add(Me.groupNotifyModel)
        Me.LayoutControl1.Controls.Add(Me.GroupBox1)
        Me.LayoutControl1.Controls.Add(Me.btnActualizar)
        Me.LayoutControl1.Controls.Add(Me.gridAvisos)
        Me.LayoutControl1.Controls.Add(Me.iFechaEnvio)
        Me.LayoutControl1.Controls.Add(Me.iDias)
        Me.LayoutControl1.Controls.Add(Me.btnSend)
        Me.LayoutControl1.Font = Nothing
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.layoutBase
        '
        'cbFlotas
        '
        resources.ApplyResources(Me.cbFlotas, "cbFlotas")
        CType(Me.cbFlotas, DevExpress.XtraEditors.TextEdit).BackgroundImage = Nothing
        Me.cbFlotas.EditValue = Nothing
        Me.cbFlotas.Name = "cbFlotas"
        Me.cbFlotas.Properties.AccessibleDescription = Nothing
        Me.cbFlotas.Properties.AccessibleName = Nothing
        Me.cbFlotas.Properties.AutoHeight = CType(resources.GetObject("cbFlotas.Properties.AutoHeight"), Boolean)
        Me.cbFlotas.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("cbFlotas.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.cbFlotas.Properties.GlyphAlignment = CType(resources.GetObject("cbFlotas.Properties.GlyphAlignment"), DevExpress.Utils.HorzAlignment)
        Me.cbFlotas.Properties.NullValuePrompt = resources.GetString("cbFlotas.Properties.NullValuePrompt")
        Me.cbFlotas.StyleController = Me.LayoutControl1
        '
        'groupNotifyModel
        '
        Me.groupNotifyModel.AccessibleDescription = Nothing
        Me.groupNotifyModel.AccessibleName = Nothing
        resources.ApplyResources(Me.groupNotifyModel, "groupNotifyModel")
        Me.groupNotifyModel.BackgroundImage = Nothing
        Me.groupNotifyModel.Controls.Add(Me.infoModeloNotificacion)
        Me.groupNotifyModel.Controls.Add(Me.rBtnNotifyAgrupado)
        Me.groupNotifyModel.Controls.Add(Me.rBtnNotifyIndividual)
        Me.groupNotifyModel.Font = Nothing
        Me.groupNotifyModel.Name = "groupNotifyModel"
        Me.groupNotifyModel.TabStop = False
        '
        'infoModeloNotificacion
        '
        resources.ApplyResources(Me.infoModeloNotificacion, "infoModeloNotificacion")
        CType(Me.infoModeloNotificacion, DevExpress.XtraEditors.TextEdit).BackgroundImage = Nothing
        Me.infoModeloNotificacion.EditValue = Nothing
        Me.infoModeloNotificacion.Name = "infoModeloNotificacion"
        Me.infoModeloNotificacion.Properties.AccessibleDescription = Nothing
        Me.infoModeloNotificacion.Properties.AccessibleName = Nothing
        Me.infoModeloNotificacion.Properties.Appearance.BackColor = System.Drawing.Color.LemonChiffon
        Me.infoModeloNotificacion.Properties.Appearance.Options.UseBackColor = True
        Me.infoModeloNotificacion.Properties.NullValuePrompt = resources.GetString("infoModeloNotificacion.Properties.NullValuePrompt")
        Me.infoModeloNotificacion.Properties.ReadOnly = True
        '
        'rBtnNotifyAgrupado
        '
        Me.rBtnNotifyAgrupado.AccessibleDescription = Nothing
        Me.rBtnNotifyAgrupado.AccessibleName = Nothing
        resources.ApplyResources(Me.rBtnNotifyAgrupado, "rBtnNotifyAgrupado")
        Me.rBtnNotifyAgrupado.BackgroundImage = Nothing
        Me.rBtnNotifyAgrupado.Font = Nothing
        Me.rBtnNotifyAgrupado.Name = "rBtnNotifyAgrupado"
        Me.rBtnNotifyAgrupado.TabStop = True
        Me.rBtnNotifyAgrupado.UseVisualStyleBackColor = True
        '
        'rBtnNotifyIndividual
        '
        Me.rBtnNotifyIndividual.AccessibleDescription = Nothing
        Me.rBtnNotifyIndividual.AccessibleName = Nothing
        resources.ApplyResources(Me.rBtnNotifyIndividual, "rBtnNotifyIndividual")
        Me.rBtnNotifyIndividual.BackgroundImage = Nothing
        Me.rBtnNotifyIndividual.Font = Nothing
        Me.rBtnNotifyIndividual.Name = "rBtnNotifyIndividual"
        Me.rBtnNotifyIndividual.TabStop = True
        Me.rBtnNotifyIndividual.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.AccessibleDescription = Nothing
        Me.GroupBox1.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.BackgroundImage = Nothing
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.rBtnNotifyNoSend)
        Me.GroupBox1.Controls.Add(Me.rBtnNotifyRespFlota)
        Me.GroupBox1.Controls.Add(Me.chkNotifyRespFlotaSMS)
        Me.GroupBox1.Controls.Add(Me.chkNotifyRespFlotaMail)
        Me.GroupBox1.Controls.Add(Me.rBtnNotifySentTo)
        Me.GroupBox1.Controls.Add(Me.cbNotifySentToSmsCountry)
        Me.GroupBox1.Controls.Add(Me.iNotifySentToMail)
        Me.GroupBox1.Controls.Add(Me.iNotifySentToSMS)
        Me.GroupBox1.Font = Nothing
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Label2
        '
        Me.Label2.AccessibleDescription = Nothing
        Me.Label2.AccessibleName = Nothing
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Font = Nothing
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        Me.Label1.AccessibleDescription = Nothing
        Me.Label1.AccessibleName = Nothing
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Font = Nothing
        Me.Label1.Name = "Label1"
        '
        'rBtnNotifyNoSend
        '
        Me.rBtnNotifyNoSend.AccessibleDescription = Nothing
        Me.rBtnNotifyNoSend.AccessibleName = Nothing
        resources.ApplyResources(Me.rBtnNotifyNoSend, "rBtnNotifyNoSend")
        Me.rBtnNotifyNoSend.BackgroundImage = Nothing
        Me.rBtnNotifyNoSend.Font = Nothing
        Me.rBtnNotifyNoSend.Name = "rBtnNotifyNoSend"
        Me.rBtnNotifyNoSend.TabStop = True
        Me.rBtnNotifyNoSend.UseVisualStyleBackColor = True
        '
        'rBtnNotifyRespFlota
        '
        Me.rBtnNotifyRespFlota.AccessibleDescription = Nothing
        Me.rBtnNotifyRespFlota.AccessibleName = Nothing
        resources.ApplyResources(Me.rBtnNotifyRespFlota, "rBtnNotifyRespFlota")
        Me.rBtnNotifyRespFlota.BackgroundImage = Nothing
        Me.rBtnNotifyRespFlota.Font = Nothing
        Me.rBtnNotifyRespFlota.Name = "rBtnNotifyRespFlota"
        Me.rBtnNotifyRespFlota.TabStop = True
        Me.rBtnNotifyRespFlota.UseVisualStyleBackColor = True
        '
        'chkNotifyRespFlotaSMS
        '
        Me.chkNotifyRespFlotaSMS.AccessibleDescription = Nothing
        Me.chkNotifyRespFlotaSMS.AccessibleName = Nothing
        resources.ApplyResources(Me.chkNotifyRespFlotaSMS, "chkNotifyRespFlotaSMS")
        Me.chkNotifyRespFlotaSMS.BackgroundImage = Nothing
        Me.chkNotifyRespFlotaSMS.Font = Nothing
        Me.chkNotifyRespFlotaSMS.Name = "chkNotifyRespFlotaSMS"
        Me.chkNotifyRespFlotaSMS.UseVisualStyleBackColor = True
        '
        'chkNotifyRespFlotaMail
        '
        Me.chkNotifyRespFlotaMail.AccessibleDescription = Nothing
        Me.chkNotifyRespFlotaMail.AccessibleName = Nothing
        resources.ApplyResources(Me.chkNotifyRespFlotaMail, "chkNotifyRespFlotaMail")
        Me.chkNotifyRespFlotaMail.BackgroundImage = Nothing
        Me.chkNotifyRespFlotaMail.Font = Nothing
        Me.chkNotifyRespFlotaMail.Name = "chkNotifyRespFlotaMail"
        Me.chkNotifyRespFlotaMail.UseVisualStyleBackColor = True
        '
        'rBtnNotifySentTo
        '
        Me.rBtnNotifySentTo.AccessibleDescription = Nothing
        Me.rBtnNotifySentTo.AccessibleName = Nothing
        resources.ApplyResources(Me.rBtnNotifySentTo, "rBtnNotifySentTo")
        Me.rBtnNotifySentTo.BackgroundImage = Nothing
        Me.rBtnNotifySentTo.Font = Nothing
        Me.rBtnNotifySentTo.Name = "rBtnNotifySentTo"
        Me.rBtnNotifySentTo.TabStop = True
        Me.rBtnNotifySentTo.UseVisualStyleBackColor = True
        '
        'cbNotifySentToSmsCountry
        '
        resources.ApplyResources(Me.cbNotifySentToSmsCountry, "cbNotifySentToSmsCountry")
        CType(Me.cbNotifySentToSmsCountry, DevExpress.XtraEditors.TextEdit).BackgroundImage = Nothing
        Me.cbNotifySentToSmsCountry.EditValue = Nothing
        Me.cbNotifySentToSmsCountry.Name = "cbNotifySentToSmsCountry"
        Me.cbNotifySentToSmsCountry.Properties.AccessibleDescription = Nothing
        Me.cbNotifySentToSmsCountry.Properties.AccessibleName = Nothing
        Me.cbNotifySentToSmsCountry.Properties.AutoHeight = CType(resources.GetObject("cbNotifySentToSmsCountry.Properties.AutoHeight"), Boolean)
        Me.cbNotifySentToSmsCountry.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("cbNotifySentToSmsCountry.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.cbNotifySentToSmsCountry.Properties.GlyphAlignment = CType(resources.GetObject("cbNotifySentToSmsCountry.Properties.GlyphAlignment"), DevExpress.Utils.HorzAlignment)
        Me.cbNotifySentToSmsCountry.Properties.NullValuePrompt = resources.GetString("cbNotifySentToSmsCountry.Properties.NullValuePrompt")
        '
        'iNotifySentToMail
        '
        resources.ApplyResources(Me.iNotifySentToMail, "iNotifySentToMail")
        Me.iNotifySentToMail.BackgroundImage = Nothing
        Me.iNotifySentToMail.EditValue = Nothing
        Me.iNotifySentToMail.Name = "iNotifySentToMail"
        Me.iNotifySentToMail.Properties.AccessibleDescription = Nothing
        Me.iNotifySentToMail.Properties.AccessibleName = Nothing
        Me.iNotifySentToMail.Properties.AutoHeight = CType(resources.GetObject("iNotifySentToMail.Properties.AutoHeight"), Boolean)
        Me.iNotifySentToMail.Properties.Mask.AutoComplete = CType(resources.GetObject("iNotifySentToMail.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iNotifySentToMail.Properties.Mask.BeepOnError = CType(resources.GetObject("iNotifySentToMail.Properties.Mask.BeepOnError"), Boolean)
        Me.iNotifySentToMail.Properties.Mask.EditMask = resources.GetString("iNotifySentToMail.Properties.Mask.EditMask")
        Me.iNotifySentToMail.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iNotifySentToMail.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iNotifySentToMail.Properties.Mask.MaskType = CType(resources.GetObject("iNotifySentToMail.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iNotifySentToMail.Properties.Mask.PlaceHolder = CType(resources.GetObject("iNotifySentToMail.Properties.Mask.PlaceHolder"), Char)
        Me.iNotifySentToMail.Properties.Mask.SaveLiteral = CType(resources.GetObject("iNotifySentToMail.Properties.Mask.SaveLiteral"), Boolean)
        Me.iNotifySentToMail.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iNotifySentToMail.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iNotifySentToMail.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iNotifySentToMail.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iNotifySentToMail.Properties.MaxLength = 50
        Me.iNotifySentToMail.Properties.NullValuePrompt = resources.GetString("iNotifySentToMail.Properties.NullValuePrompt")
        '
        'iNotifySentToSMS
        '
        resources.ApplyResources(Me.iNotifySentToSMS, "iNotifySentToSMS")
        Me.iNotifySentToSMS.BackgroundImage = Nothing
        Me.iNotifySentToSMS.EditValue = Nothing
        Me.iNotifySentToSMS.Name = "iNotifySentToSMS"
        Me.iNotifySentToSMS.Properties.AccessibleDescription = Nothing
        Me.iNotifySentToSMS.Properties.AccessibleName = Nothing
        Me.iNotifySentToSMS.Properties.AutoHeight = CType(resources.GetObject("iNotifySentToSMS.Properties.AutoHeight"), Boolean)
        Me.iNotifySentToSMS.Properties.Mask.AutoComplete = CType(resources.GetObject("iNotifySentToSMS.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iNotifySentToSMS.Properties.Mask.BeepOnError = CType(resources.GetObject("iNotifySentToSMS.Properties.Mask.BeepOnError"), Boolean)
        Me.iNotifySentToSMS.Properties.Mask.EditMask = resources.GetString("iNotifySentToSMS.Properties.Mask.EditMask")
        Me.iNotifySentToSMS.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iNotifySentToSMS.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iNotifySentToSMS.Properties.Mask.MaskType = CType(resources.GetObject("iNotifySentToSMS.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iNotifySentToSMS.Properties.Mask.PlaceHolder = CType(resources.GetObject("iNotifySentToSMS.Properties.Mask.PlaceHolder"), Char)
        Me.iNotifySentToSMS.Properties.Mask.SaveLiteral = CType(resources.GetObject("iNotifySentToSMS.Properties.Mask.SaveLiteral"), Boolean)
        Me.iNotifySentToSMS.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iNotifySentToSMS.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iNotifySentToSMS.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iNotifySentToSMS.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iNotifySentToSMS.Properties.MaxLength = 9
        Me.iNotifySentToSMS.Properties.NullValuePrompt = resources.GetString("iNotifySentToSMS.Properties.NullValuePrompt")
        '
        'btnActualizar
        '
        Me.btnActualizar.AccessibleDescription = Nothing
        Me.btnActualizar.AccessibleName = Nothing
        resources.ApplyResources(Me.btnActualizar, "btnActualizar")
        Me.btnActualizar.BackgroundImage = Nothing
        Me.btnActualizar.Name = "btnActualizar"
        Me.btnActualizar.StyleController = Me.LayoutControl1
        '
        'gridAvisos
        '
        Me.gridAvisos.AccessibleDescription = Nothing
        Me.gridAvisos.AccessibleName = Nothing
        resources.ApplyResources(Me.gridAvisos, "gridAvisos")
        Me.gridAvisos.BackgroundImage = Nothing
        '
        'gridAvisos.EmbeddedNavigator
        '
        Me.gridAvisos.EmbeddedNavigator.AccessibleDescription = Nothing
        Me.gridAvisos.EmbeddedNavigator.AccessibleName = Nothing
        Me.gridAvisos.EmbeddedNavigator.AllowHtmlTextInToolTip = CType(resources.GetObject("gridAvisos.EmbeddedNavigator.AllowHtmlTextInToolTip"), DevExpress.Utils.DefaultBoolean)
        Me.gridAvisos.EmbeddedNavigator.Anchor = CType(resources.GetObject("gridAvisos.EmbeddedNavigator.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.gridAvisos.EmbeddedNavigator.BackgroundImage = Nothing
        Me.gridAvisos.EmbeddedNavigator.BackgroundImageLayout = CType(resources.GetObject("gridAvisos.EmbeddedNavigator.BackgroundImageLayout"), System.Windows.Forms.ImageLayout)
        Me.gridAvisos.EmbeddedNavigator.ImeMode = CType(resources.GetObject("gridAvisos.EmbeddedNavigator.ImeMode"), System.Windows.Forms.ImeMode)
        Me.gridAvisos.EmbeddedNavigator.TextLocation = CType(resources.GetObject("gridAvisos.EmbeddedNavigator.TextLocation"), DevExpress.XtraEditors.NavigatorButtonsTextLocation)
        Me.gridAvisos.EmbeddedNavigator.ToolTip = resources.GetString("gridAvisos.EmbeddedNavigator.ToolTip")
        Me.gridAvisos.EmbeddedNavigator.ToolTipIconType = CType(resources.GetObject("gridAvisos.EmbeddedNavigator.ToolTipIconType"), DevExpress.Utils.ToolTipIconType)
        Me.gridAvisos.EmbeddedNavigator.ToolTipTitle = resources.GetString("gridAvisos.EmbeddedNavigator.ToolTipTitle")
        Me.gridAvisos.Font = Nothing
        Me.gridAvisos.MainView = Me.GridView1
        Me.gridAvisos.Name = "gridAvisos"
        Me.gridAvisos.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        resources.ApplyResources(Me.GridView1, "GridView1")
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colSelected, Me.GridColumn5, Me.GridColumn2, Me.GridColumn3, Me.GridColumn1})
        Me.GridView1.GridControl = Me.gridAvisos
        Me.GridView1.Name = "GridView1"
        '
        'colSelected
        '
        resources.ApplyResources(Me.colSelected, "colSelected")
        Me.colSelected.FieldName = "IsSelected"
        Me.colSelected.Name = "colSelected"
        '
        'GridColumn5
        '
        resources.ApplyResources(Me.GridColumn5, "GridColumn5")
        Me.GridColumn5.FieldName = "VisualReason"
        Me.GridColumn5.Name = "GridColumn5"
        '
        'GridColumn2
        '
        resources.ApplyResources(Me.GridColumn2, "GridColumn2")
        Me.GridColumn2.FieldName = "VisualCathegory"
        Me.GridColumn2.Name = "GridColumn2"
        '
        'GridColumn3
        '
        resources.ApplyResources(Me.GridColumn3, "GridColumn3")
        Me.GridColumn3.FieldName = "VisualPhone"
        Me.GridColumn3.Name = "GridColumn3"
        '
        'GridColumn1
        '
        resources.ApplyResources(Me.GridColumn1, "GridColumn1")
        Me.GridColumn1.FieldName = "Result"
        Me.GridColumn1.Name = "GridColumn1"
        '
        'btnSend
        '
        Me.btnSend.AccessibleDescription = Nothing
        Me.btnSend.AccessibleName = Nothing
        resources.ApplyResources(Me.btnSend, "btnSend")
        Me.btnSend.BackgroundImage = Nothing
        Me.btnSend.Name = "btnSend"
        Me.btnSend.StyleController = Me.LayoutControl1
        '
        'iFechaEnvio
        '
        resources.ApplyResources(Me.iFechaEnvio, "iFechaEnvio")
        CType(Me.iFechaEnvio, DevExpress.XtraEditors.TextEdit).BackgroundImage = Nothing
        Me.iFechaEnvio.EditValue = Nothing
        Me.iFechaEnvio.Name = "iFechaEnvio"
        Me.iFechaEnvio.Properties.AccessibleDescription = Nothing
        Me.iFechaEnvio.Properties.AccessibleName = Nothing
        Me.iFechaEnvio.Properties.AutoHeight = CType(resources.GetObject("iFechaEnvio.Properties.AutoHeight"), Boolean)
        Me.iFechaEnvio.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iFechaEnvio.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iFechaEnvio.Properties.Mask.AutoComplete = CType(resources.GetObject("iFechaEnvio.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iFechaEnvio.Properties.Mask.BeepOnError = CType(resources.GetObject("iFechaEnvio.Properties.Mask.BeepOnError"), Boolean)
        Me.iFechaEnvio.Properties.Mask.EditMask = resources.GetString("iFechaEnvio.Properties.Mask.EditMask")
        Me.iFechaEnvio.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iFechaEnvio.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iFechaEnvio.Properties.Mask.MaskType = CType(resources.GetObject("iFechaEnvio.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iFechaEnvio.Properties.Mask.PlaceHolder = CType(resources.GetObject("iFechaEnvio.Properties.Mask.PlaceHolder"), Char)
        Me.iFechaEnvio.Properties.Mask.SaveLiteral = CType(resources.GetObject("iFechaEnvio.Properties.Mask.SaveLiteral"), Boolean)
        Me.iFechaEnvio.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iFechaEnvio.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iFechaEnvio.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iFechaEnvio.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iFechaEnvio.Properties.NullValuePrompt = resources.GetString("iFechaEnvio.Properties.NullValuePrompt")
        Me.iFechaEnvio.Properties.VistaTimeProperties.AccessibleDescription = Nothing
        Me.iFechaEnvio.Properties.VistaTimeProperties.AccessibleName = Nothing
        Me.iFechaEnvio.Properties.VistaTimeProperties.AutoHeight = CType(resources.GetObject("iFechaEnvio.Properties.VistaTimeProperties.AutoHeight"), Boolean)
        Me.iFechaEnvio.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.iFechaEnvio.Properties.VistaTimeProperties.Mask.AutoComplete = CType(resources.GetObject("iFechaEnvio.Properties.VistaTimeProperties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iFechaEnvio.Properties.VistaTimeProperties.Mask.BeepOnError = CType(resources.GetObject("iFechaEnvio.Properties.VistaTimeProperties.Mask.BeepOnError"), Boolean)
        Me.iFechaEnvio.Properties.VistaTimeProperties.Mask.EditMask = resources.GetString("iFechaEnvio.Properties.VistaTimeProperties.Mask.EditMask")
        Me.iFechaEnvio.Properties.VistaTimeProperties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iFechaEnvio.Properties.VistaTimeProperties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iFechaEnvio.Properties.VistaTimeProperties.Mask.MaskType = CType(resources.GetObject("iFechaEnvio.Properties.VistaTimeProperties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iFechaEnvio.Properties.VistaTimeProperties.Mask.PlaceHolder = CType(resources.GetObject("iFechaEnvio.Properties.VistaTimeProperties.Mask.PlaceHolder"), Char)
        Me.iFechaEnvio.Properties.VistaTimeProperties.Mask.SaveLiteral = CType(resources.GetObject("iFechaEnvio.Properties.VistaTimeProperties.Mask.SaveLiteral"), Boolean)
        Me.iFechaEnvio.Properties.VistaTimeProperties.Mask.ShowPlaceHolders = CType(resources.GetObject("iFechaEnvio.Properties.VistaTimeProperties.Mask.ShowPlaceHolders"), Boolean)
        Me.iFechaEnvio.Properties.VistaTimeProperties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iFechaEnvio.Properties.VistaTimeProperties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iFechaEnvio.Properties.VistaTimeProperties.NullValuePrompt = resources.GetString("iFechaEnvio.Properties.VistaTimeProperties.NullValuePrompt")
        Me.iFechaEnvio.StyleController = Me.LayoutControl1
        '
        'iDias
        '
        resources.ApplyResources(Me.iDias, "iDias")
        Me.iDias.BackgroundImage = Nothing
        Me.iDias.EditValue = Nothing
        Me.iDias.Name = "iDias"
        Me.iDias.Properties.AccessibleDescription = Nothing
        Me.iDias.Properties.AccessibleName = Nothing
        Me.iDias.Properties.Maximum = 21
        Me.iDias.Properties.Orientation = CType(resources.GetObject("iDias.Properties.Orientation"), System.Windows.Forms.Orientation)
        Me.iDias.StyleController = Me.LayoutControl1
        '
        'layoutBase
        '
        resources.ApplyResources(Me.layoutBase, "layoutBase")
        Me.layoutBase.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.layoutBase.GroupBordersVisible = False
        Me.layoutBase.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem3, Me.EmptySpaceItem1, Me.LayoutControlGroup2, Me.LayoutControlGroup3})
        Me.layoutBase.Location = New System.Drawing.Point(0, 0)
        Me.layoutBase.Name = "layoutBase"
        Me.layoutBase.Size = New System.Drawing.Size(881, 683)
        Me.layoutBase.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.layoutBase.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.btnSend
        resources.ApplyResources(Me.LayoutControlItem3, "LayoutControlItem3")
        Me.LayoutControlItem3.Location = New System.Drawing.Point(711, 637)
        Me.LayoutControlItem3.MaxSize = New System.Drawing.Size(150, 26)
        Me.LayoutControlItem3.MinSize = New System.Drawing.Size(150, 26)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(150, 26)
        Me.LayoutControlItem3.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'EmptySpaceItem1
        '
        resources.ApplyResources(Me.EmptySpaceItem1, "EmptySpaceItem1")
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 637)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(711, 26)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlGroup2
        '
        resources.ApplyResources(Me.LayoutControlGroup2, "LayoutControlGroup2")
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem5})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 394)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(861, 243)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.cbFlotas
        resources.ApplyResources(Me.LayoutControlItem1, "LayoutControlItem1")
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(837, 24)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(67, 13)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.gridAvisos
        resources.ApplyResources(Me.LayoutControlItem5, "LayoutControlItem5")
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(837, 175)
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        '
        'LayoutControlGroup3
        '
        resources.ApplyResources(Me.LayoutControlGroup3, "LayoutControlGroup3")
        Me.LayoutControlGroup3.ExpandButtonLocation = DevExpress.Utils.GroupElementLocation.BeforeText
        Me.LayoutControlGroup3.ExpandButtonVisible = True
        Me.LayoutControlGroup3.ExpandOnDoubleClick = True
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.layoutDias, Me.LayoutControlGroup1, Me.LayoutControlItem2, Me.LayoutControlItem7})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(861, 394)
        '
        'layoutDias
        '
        Me.layoutDias.Control = Me.iDias
        resources.ApplyResources(Me.layoutDias, "layoutDias")
        Me.layoutDias.Location = New System.Drawing.Point(0, 0)
        Me.layoutDias.Name = "layoutDias"
        Me.layoutDias.Size = New System.Drawing.Size(837, 49)
        Me.layoutDias.TextSize = New System.Drawing.Size(67, 13)
        '
        'LayoutControlGroup1
        '
        resources.ApplyResources(Me.LayoutControlGroup1, "LayoutControlGroup1")
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem15, Me.LayoutControlItem8})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 49)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(837, 274)
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.groupNotifyModel
        resources.ApplyResources(Me.LayoutControlItem15, "LayoutControlItem15")
        Me.LayoutControlItem15.Location = New System.Drawing.Point(471, 0)
        Me.LayoutControlItem15.MaxSize = New System.Drawing.Size(215, 230)
        Me.LayoutControlItem15.MinSize = New System.Drawing.Size(215, 230)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(342, 230)
        Me.LayoutControlItem15.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem15.TextToControlDistance = 0
        Me.LayoutControlItem15.TextVisible = False
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.GroupBox1
        resources.ApplyResources(Me.LayoutControlItem8, "LayoutControlItem8")
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem8.MaxSize = New System.Drawing.Size(471, 230)
        Me.LayoutControlItem8.MinSize = New System.Drawing.Size(471, 230)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(471, 230)
        Me.LayoutControlItem8.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextToControlDistance = 0
        Me.LayoutControlItem8.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.iFechaEnvio
        resources.ApplyResources(Me.LayoutControlItem2, "LayoutControlItem2")
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 323)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(687, 26)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(67, 13)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.btnActualizar
        resources.ApplyResources(Me.LayoutControlItem7, "LayoutControlItem7")
        Me.LayoutControlItem7.Location = New System.Drawing.Point(687, 323)
        Me.LayoutControlItem7.MaxSize = New System.Drawing.Size(150, 26)
        Me.LayoutControlItem7.MinSize = New System.Drawing.Size(150, 26)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(150, 26)
        Me.LayoutControlItem7.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextToControlDistance = 0
        Me.LayoutControlItem7.TextVisible = False
        '
        'frmProgramacionEnvios
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LayoutControl1)
        Me.Name = "frmProgramacionEnvios"
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.cbFlotas.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupNotifyModel.ResumeLayout(False)
        Me.groupNotifyModel.PerformLayout()
        CType(Me.infoModeloNotificacion.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.cbNotifySentToSmsCountry.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iNotifySentToMail.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iNotifySentToSMS.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridAvisos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iFechaEnvio.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iFechaEnvio.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iDias.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iDias, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutBase, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutDias, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents layoutBase As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents btnSend As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents iFechaEnvio As DevExpress.XtraEditors.DateEdit
    Friend WithEvents iDias As DevExpress.XtraEditors.TrackBarControl
    Friend WithEvents layoutDias As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents gridAvisos As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents btnActualizar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents cbNotifySentToSmsCountry As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents iNotifySentToMail As DevExpress.XtraEditors.TextEdit
    Friend WithEvents iNotifySentToSMS As DevExpress.XtraEditors.TextEdit
    Friend WithEvents colSelected As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents rBtnNotifySentTo As System.Windows.Forms.RadioButton
    Friend WithEvents rBtnNotifyRespFlota As System.Windows.Forms.RadioButton
    Friend WithEvents rBtnNotifyNoSend As System.Windows.Forms.RadioButton
    Friend WithEvents chkNotifyRespFlotaMail As System.Windows.Forms.CheckBox
    Friend WithEvents chkNotifyRespFlotaSMS As System.Windows.Forms.CheckBox
    Friend WithEvents groupNotifyModel As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents infoModeloNotificacion As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents rBtnNotifyAgrupado As System.Windows.Forms.RadioButton
    Friend WithEvents rBtnNotifyIndividual As System.Windows.Forms.RadioButton
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents cbFlotas As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn

End Class
