' Declares the designer-managed half of a DevExpress form: its date, text, memo, combo, check and
' radio editors, its buttons, and the LayoutControl groups and items that place them. The class
' also overrides Dispose to release its component container. Option Compare Text makes string
' comparisons written in this file case-insensitive, following the current culture.
Option Compare Text

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mantConductoresDetalle
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' DebuggerNonUserCode lets the debugger step over this generated method.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container is released only on an explicit dispose, not during
        ' finalization. It can be Nothing when the form holds no non-visual components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' This always runs, so the base form still releases its child controls and window handle
        ' whether or not components existed.
        MyBase.Dispose(disposing)
    End Sub
    ''' <summary>
    ''' The single LayoutControl hosts the editors below; each one is positioned through its own
    ''' LayoutControlItem rather than by fixed coordinates.
    ''' </summary>
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    ''' <summary>
    ''' DateEdit values are Date-typed. They can also be empty, so reading code must handle the null
    ''' case rather than assume a date.
    ''' </summary>
    Friend WithEvents iCompanyOutDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents iCompanyInDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents iExpireDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents iBirthDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents iCardNumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents iSurname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents iFirstNames As DevExpress.XtraEditors.TextEdit
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    ''' <summary>
    ''' WithEvents on every control lets event handlers bind to it through Handles clauses.
    ''' </summary>
    Friend WithEvents iCodigoExterno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutItem13 As DevExpress.XtraLayout.EmptySpaceItem
    ''' <summary>
    ''' DefaultLookAndFeel sets the default skin for DevExpress controls that do not override their
    ''' own look and feel.
    ''' </summary>
    Friend WithEvents mDefaultLookAndFeel As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup4 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' ImageComboBoxEdit items carry a value, a description and an image index. The selected value,
    ''' not the displayed text, is what EditValue returns.
    ''' </summary>
    Friend WithEvents cbFlotas As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents btnDelete As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' Despite its name, this is a LayoutControlItem, not a button. Changing its visibility shows
    ''' or hides the slot holding the delete button.
    ''' </summary>
    Friend WithEvents btnDeleteContainer As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents btnAccept As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' MemoEdit allows multi-line text, unlike the single-line TextEdit fields.
    ''' </summary>
    Friend WithEvents iComments As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents iCorreoE As DevExpress.XtraEditors.TextEdit
    Friend WithEvents iTelefono As DevExpress.XtraEditors.TextEdit
    ''' <summary>
    ''' This is a LayoutControlGroup, so showing, hiding or disabling it affects every item placed
    ''' inside it at once.
    ''' </summary>
    Friend WithEvents layoutAvisos As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cbPaisTelefono As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents btnEditarFlota As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents layoutEditarFlota As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' These are standard WinForms RadioButtons rather than DevExpress editors, each hosted in its
    ''' own layout item.
    ''' </summary>
    Friend WithEvents rBtnEnviarResponsableFlota As System.Windows.Forms.RadioButton
    Friend WithEvents rBtnEnviarAlConductor As System.Windows.Forms.RadioButton
    Friend WithEvents rBtnNoEnviarAvisos As System.Windows.Forms.RadioButton
    Friend WithEvents LayoutControlItem19 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem20 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem21 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cbFlotaContactCountry As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents iFlotaContactName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents iFlotaContactEMail As DevExpress.XtraEditors.TextEdit
    Friend WithEvents iFlotaContactPhoneNumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem17 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem22 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem23 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents btnEditarContacto As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents layoutEditarContacto As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' LabelControl is display-only, so anything shown here must be set from code rather than typed
    ''' by the user.
    ''' </summary>
    Friend WithEvents iStatus As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LayoutControlItem18 As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' A second MemoEdit, separate from iComments, paired in the layout with the check box that
    ''' follows.
    ''' </summary>
    Friend WithEvents iTelefonoInfo As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents chkTelefonoDefecto As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem24 As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' This item wraps a control rather than being one; toggling it changes whether its content is
    ''' shown in the layout.
    ''' </summary>
    Friend WithEvents layoutTelefonoDefectoInfo As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents iNAfiliacio As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem25 As DevExpress.XtraLayout.LayoutControlItem

    ' Member vars
    Private m_item As DigitalData.Dictionary.DataXOF
End Class
