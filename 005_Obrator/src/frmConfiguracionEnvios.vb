' Declares the controls and layout items of a DevExpress form for configuring how notifications
' are sent: radio buttons choosing a recipient mode and individual or grouped delivery, mail and
' SMS check boxes with text and country inputs, a template memo with its button, and a spin editor
' beside a merge check box. Each control is declared WithEvents, so any method of the class can
' bind to its events through a Handles clause. Option Compare Text makes string comparisons with =
' or Like in this file ignore case.
Option Compare Text

#Region " Imports "
Imports Ixtavex.Common
Imports DevExpress.XtraEditors
Imports Ixtavex.CommonReports
#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmConfiguracionEnvios
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Designer-pattern container that collects components so they can be disposed together with
    ''' the form.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    Friend WithEvents layoutCancelUser As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents layoutEditUser As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' Windows Forms radio buttons that share one parent container are mutually exclusive, so at
    ''' most one of these three is checked when they sit together.
    ''' </summary>
    Friend WithEvents rBtnNotifySentTo As System.Windows.Forms.RadioButton
    Friend WithEvents rBtnNotifyRespFlota As System.Windows.Forms.RadioButton
    Friend WithEvents rBtnNotifyNoSend As System.Windows.Forms.RadioButton
    Friend WithEvents iNotifySentToMail As DevExpress.XtraEditors.TextEdit
    Friend WithEvents iNotifySmsPhoneNumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents chkNotifySentToSms As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkNotifySentToMail As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkNotifyRespFlotaMail As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkNotifyRespFlotaSMS As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents cbNotifySentToSmsCountry As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents infoModeloNotificacion As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents rBtnNotifyIndividual As System.Windows.Forms.RadioButton
    Friend WithEvents rBtnNotifyAgrupado As System.Windows.Forms.RadioButton
    Friend WithEvents btnPlantillaDescargas As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents iPlantillaDescargas As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents LayoutControlGroup21 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem62 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem63 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LayoutControlItem65 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents groupNotifyModel As System.Windows.Forms.GroupBox
    Friend WithEvents LayoutControlGroup6 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem21 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem5 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem23 As DevExpress.XtraLayout.EmptySpaceItem
    ''' <summary>
    ''' SpinEdit holds a numeric value, which makes it fit for a count of days rather than free
    ''' text.
    ''' </summary>
    Friend WithEvents iAvisoDiasJuntarDescargas As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents chkActivarFusionMensajesPorDescarga As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem22 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem28 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem27 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents iTelefonoComodinNumero As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cbTelefonoComodinCountry As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents EmptySpaceItem24 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem31 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem54 As DevExpress.XtraLayout.LayoutControlItem

#Region " Miembros Privados "
    ''' <summary>
    ''' Boolean fields start as False in Visual Basic, so each flag reads False until some code of
    ''' the class sets it.
    ''' </summary>
    Private m_smsActivo As Boolean
    Private m_isValidUser As Boolean
    Private m_editingUser As Boolean
#End Region

End Class
