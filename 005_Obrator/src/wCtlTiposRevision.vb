' Links DevExpress editors for revision types to a repository and a validator. The fill methods
' load combos from m_repository or from the TiempoProximaRevision enum, and
' GetTipoRevisionFromCheckedCombo maps checked names back to entities. SetValidationControls must
' run before ValidateAndSave, because ValidateAll passes those stored editors to Validate.
' Validate runs each validator delegate and records any thrown message against its editor in one
' shared DXErrorProvider. Save runs only when that provider holds no errors.
Option Compare Text

Imports DigitalData.Dominio
Imports DigitalData.Repositorios
Imports DigitalData.Interfaces
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Partial Public Class wCtlTiposRevision
    Inherits ctlTiposRevision
    Implements IValidateTipoRevision

    ''' <summary>
    ''' Holds one error text per editor. RetrieveTipoById clears it, Validate fills it, and
    ''' ValidateAndSave reads it.
    ''' </summary>
    Private myErrorProvider As New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider
    ''' <summary>
    ''' This and the editor fields below stay Nothing until SetValidationControls assigns them.
    ''' </summary>
    Private m_ctlNombre As DevExpress.XtraEditors.BaseEdit
    Private m_ctlDescripcion As DevExpress.XtraEditors.BaseEdit
    Private m_ctlActivarRevisionPorDistancia As BaseEdit
    Private m_ctlActivarRevisionPorTiempo As BaseEdit
    Private m_ctlKmProximaRevision As BaseEdit
    Private m_ctlPeriodosProximaRevision As BaseEdit
    Private m_ctlTipoPeriodoProximaRevision As BaseEdit
    Private m_ctlKmsPreaviso As BaseEdit
    Private m_ctlDiasPreaviso As BaseEdit

    ''' <summary>
    ''' Signature for the validator methods handed to Validate; they report a failure by throwing,
    ''' not by returning a value.
    ''' </summary>
    Public Delegate Sub FuncionDelegada()


#Region "Construtor"

    Public Sub New(ByVal user As DigitalData.UserInfo)
        MyBase.New(user)
    End Sub

#End Region


#Region "Crud"

    ''' <summary>
    ''' A Nothing EditValue gives an empty list; any other exception is passed on to the caller.
    ''' </summary>
    Public Function GetTipoRevisionFromCheckedCombo(ByVal combo As CheckedComboBoxEdit) As List(Of TipoRevision)
        Dim lista As New List(Of TipoRevision)

        Try
            ' A Nothing EditValue becomes an empty string. Example: "A, B" with separator ','
            ' splits into "A" and " B", and trimming then gives "A" and "B".
            Dim cadena As String = If(combo.EditValue Is Nothing, String.Empty, combo.EditValue.ToString)
            Dim minimoStringList As String() = cadena.Split(combo.Properties.SeparatorChar)
            For Each nombre As String In minimoStringList
                Dim nombreToTrim As String = nombre.Trim
                ' Skips blank pieces, such as the one an empty EditValue produces.
                If nombreToTrim <> String.Empty Then
                    ' Items were added by name in FillCheckedCombo, so the lookup here is by name
                    ' too.
                    lista.Add(m_repository.RetrieveByNombre(nombreToTrim))
                End If
            Next
        Catch ex As Exception
            Throw
        End Try
        Return lista
    End Function

    Public Sub FillCheckedCombo(ByVal oCombo As DevExpress.XtraEditors.CheckedComboBoxEdit)
        oCombo.Properties.Items.Clear()
        Dim oItemColl As DevExpress.XtraEditors.Controls.CheckedListBoxItemCollection = oCombo.Properties.Items
        ' BeginUpdate suspends item refresh; the Finally makes sure EndUpdate runs even if the
        ' repository throws.
        oItemColl.BeginUpdate()
        Try
            For Each Item As TipoRevision In m_repository.RetrieveAll()
                ' Repository exceptions are swallowed by the empty Catch, so the combo may end up
                ' partly filled or empty.
                oItemColl.Add(Item.Nombre, CheckState.Unchecked, True)
            Next
        Catch ex As Exception
        Finally
            oItemColl.EndUpdate()
        End Try

    End Sub

    Public Sub FillComboTipoTiempoRevision(ByVal oCombo As DevExpress.XtraEditors.ComboBoxEdit)
        oCombo.Properties.Items.Clear()
        Dim oItemColl = oCombo.Properties.Items
        oItemColl.BeginUpdate()
        Dim item As TipoRevision.TiempoProximaRevision
        For Each item In [Enum].GetValues(GetType(TipoRevision.TiempoProximaRevision))
            ' NoActivar is never offered as a choice.
            If item <> TipoRevision.TiempoProximaRevision.NoActivar Then
                ' The display text is the enum member's name, and the stored value is the member
                ' itself.
                oItemColl.Add(New ImageComboBoxItem(item.ToString, item, 0))
            End If
        Next
        oItemColl.EndUpdate()
    End Sub

    Public Sub FillComboTiposRevision(ByVal combo As DevExpress.XtraEditors.ComboBoxEdit)
        'Se quita la selección
        combo.Properties.Items.Clear()
        Dim oItemColl = combo.Properties.Items
        oItemColl.BeginUpdate()
        Try
            For Each tipo As TipoRevision In m_repository.RetrieveAll
                ' This combo stores the Id as the value, unlike the checked combo, which stores
                ' the name.
                oItemColl.Add(New ImageComboBoxItem(tipo.Nombre, tipo.Id, 0))
            Next
        Catch ex As Exception
        Finally
            oItemColl.EndUpdate()
        End Try
        ' Leaves no item selected after refilling.
        combo.SelectedIndex = -1

    End Sub

#Region "Validación"

    Public Function RetrieveTipoById(ByVal idTipoRevision As Integer) As TipoRevision Implements IValidateTipoRevision.RetrieveTipoById
        ' Clears error marks left over from the record shown before.
        myErrorProvider.ClearErrors()
        Return MyBase.RetrieveTipoById(idTipoRevision)
    End Function

    Public Overloads Sub Delete() Implements IValidate.Delete
        Try
            MyBase.Delete()
        Catch ex As Exception
            ' A failed delete is shown to the user in a message box and is not passed on to the
            ' caller.
            MessageBox.Show(ex.Message, My.Resources.resmantTiposRevision.Caption)
        End Try

    End Sub

    Public Sub SetValidationControls(ByVal ctlNombre As BaseEdit, ByVal ctlDescripcion As BaseEdit, _
                                     ByVal ctlActivarRevisionPorDistancia As BaseEdit, ByVal ctlActivarRevisionPorTiempo As BaseEdit, _
                                     ByVal ctlKmProximaRevision As BaseEdit, _
                                     ByVal ctlPeriodosProximaRevision As BaseEdit, _
                                     ByVal ctlTipoPeriodoProximaRevision As BaseEdit, _
                                     ByVal ctlKmsPreaviso As BaseEdit, _
                                     ByVal ctlDiasPreaviso As BaseEdit) Implements IValidateTipoRevision.SetValidationControls
        Me.m_ctlNombre = ctlNombre
        Me.m_ctlDescripcion = ctlDescripcion
        Me.m_ctlActivarRevisionPorTiempo = ctlActivarRevisionPorTiempo
        Me.m_ctlActivarRevisionPorDistancia = ctlActivarRevisionPorDistancia
        Me.m_ctlKmProximaRevision = ctlKmProximaRevision
        Me.m_ctlPeriodosProximaRevision = ctlPeriodosProximaRevision
        Me.m_ctlTipoPeriodoProximaRevision = ctlTipoPeriodoProximaRevision
        Me.m_ctlKmsPreaviso = ctlKmsPreaviso
        Me.m_ctlDiasPreaviso = ctlDiasPreaviso
    End Sub

    ''' <summary>
    ''' Runs all validators first. Save is reached only when no editor has an error.
    ''' </summary>
    Public Overloads Sub ValidateAndSave() Implements IValidate.ValidateAndSave
        ValidateAll()
        If Not Me.myErrorProvider.HasErrors Then
            Save()
            ' Marks the current data as saved, so it no longer counts as changed.
            HasDataObjectChanged = False
        Else
            ' Focuses the first editor that has an error, then throws so the caller knows nothing
            ' was saved.
            myErrorProvider.GetControlsWithError()(0).Focus()
            Throw New ApplicationException(Global.DigitalData.My.Resources.Validation.GenericError)
        End If
    End Sub

    Private Sub ValidateAll()
        Validate(AddressOf Validator.ValidateNombre, m_ctlNombre)
        Validate(AddressOf Validator.ValidateDescripcion, m_ctlDescripcion)
        Validate(AddressOf Validator.ValidateDiasPreaviso, m_ctlDiasPreaviso)
        Validate(AddressOf Validator.ValidateKmsPreaviso, m_ctlKmsPreaviso)
        Validate(AddressOf Validator.ValidateKmsProximaRevision, m_ctlKmProximaRevision)
        Validate(AddressOf Validator.ValidatePeriodosProximaRevision, m_ctlPeriodosProximaRevision)
        Validate(AddressOf Validator.ValidateTipoPeriodoProximaRevision, m_ctlTipoPeriodoProximaRevision)
        ' The result of ValidateOpcionControlRevision is shown on the distance check editor. The
        ' time check editor stored in m_ctlActivarRevisionPorTiempo is not passed to any validator
        ' here.
        Validate(AddressOf Validator.ValidateOpcionControlRevision, m_ctlActivarRevisionPorDistancia)
    End Sub

    Public Sub Validate(ByVal fun As FuncionDelegada, ByVal ctl As BaseControl)
        Try
            fun.Invoke()
            ' Setting an empty string removes any earlier error shown on this editor.
            myErrorProvider.SetError(ctl, String.Empty)
        Catch ex As Exception
            ' The exception message becomes the error text displayed at the editor.
            myErrorProvider.SetError(ctl, ex.Message)
        End Try
    End Sub

#End Region

#End Region

End Class
