' Adds DevExpress editor helpers to ctlModeloVehiculo. They fill combos with the repository's
' models, map a checked combo's text back to model objects, and show validation errors beside the
' controls. SetValidationControls must be called before validating, so that errors attach to the
' brand and model editors. ValidateAndSave runs both base checks through a wrapper that turns any
' exception into the control's error text, then saves only if no error remains. Option Compare
' Text makes the string comparisons below case-insensitive.
Option Compare Text

Imports DigitalData
Imports DigitalData.Dominio
Imports DigitalData.Repository
Imports DigitalData.Validators
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Public Class wCtlModeloVehiculo : Inherits DigitalData.ctlModeloVehiculo

    Public Sub New(ByVal user As UserInfo)
        MyBase.New(user)
    End Sub

    Public Sub FillCombo(ByVal _combo As ImageComboBoxEdit, ByVal _verNinguno As Boolean)
        _combo.Properties.Items.Clear()
        With _combo.Properties.Items
            .BeginUpdate()
            Try
                If _verNinguno Then
                    ' When requested, the Ninguno entry is added before the models, so it is
                    ' always the first item.
                    .Add(New ImageComboBoxItem(ModeloVehiculo.Ninguno.Modelo, ModeloVehiculo.Ninguno.Id, 0))
                End If
                ' Each item shows the model's text and carries its Id as the value.
                For Each modelo As ModeloVehiculo In m_repository.RetrieveAll.Items
                    .Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem(modelo.ToString, modelo.Id, 0))
                Next
            Finally
                .EndUpdate()
            End Try
        End With
        ' Index -1 leaves nothing selected after a refill, so no earlier choice carries over.
        _combo.SelectedIndex = -1
    End Sub
    Public Sub FillCheckedCombo(ByVal oCombo As CheckedComboBoxEdit)
        oCombo.Properties.Items.Clear()
        With oCombo.Properties.Items
            .BeginUpdate()
            Try
                For Each modelo As ModeloVehiculo In m_repository.RetrieveAll.Items
                    ' The checked items are identified only by their text, and
                    ' GetModeloFromCheckedCombo later matches that text back to models.
                    .Add(modelo.ToString, CheckState.Unchecked, True)
                Next
            Catch ex As Exception
                Throw
            Finally
                .EndUpdate()
            End Try
        End With
    End Sub

    Public Function GetModeloFromCheckedCombo(ByVal oCombo As CheckedComboBoxEdit) As List(Of ModeloVehiculo)
        Dim modelos As New List(Of ModeloVehiculo)
        Try
            ' If reading the ticked text or the models fails, the exception is passed on to the
            ' caller; an unset value gives an empty list.
            Dim s As String() = Convert.ToString(oCombo.EditValue).Split(oCombo.Properties.SeparatorChar)
            For Each item As String In s
                ' With separator ',' the value "A, B" splits into "A" and " B", and trimming turns
                ' the second into "B".
                item = item.Trim
                If item <> String.Empty Then
                    ' The full model list is fetched again for each ticked text, and only the
                    ' first model with matching text is added, so two models sharing one text
                    ' return just the first.
                    For Each modelo As ModeloVehiculo In m_repository.RetrieveAll.Items
                        If modelo.ToString = item Then
                            modelos.Add(modelo)
                            Exit For
                        End If
                    Next
                End If
            Next
        Catch ex As Exception
            Throw
        End Try
        Return modelos
    End Function

#Region "Validaciones"
    Private myErrorProvider As New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider

    Private ctlMarca As BaseControl
    Private ctlModelo As BaseControl

    Public Sub SetValidationControls(ByVal marca As BaseControl, ByVal modelo As BaseControl)
        ctlMarca = marca
        ctlModelo = modelo
    End Sub

    Delegate Sub FuncionDelegada()
    Private Sub Validate(ByVal fun As FuncionDelegada, ByVal ctl As BaseControl)
        Try
            ' On success the control's error is cleared; on any exception its message is shown on
            ' the control instead, so nothing propagates from here.
            fun.Invoke()
            myErrorProvider.SetError(ctl, String.Empty)
        Catch ex As Exception
            myErrorProvider.SetError(ctl, ex.Message)
        End Try
    End Sub

    Public Overloads Sub Validate_Marca()
        ' MyBase binds the base check rather than this overload, which would otherwise call
        ' itself.
        Validate(AddressOf MyBase.Validate_Marca, ctlMarca)
    End Sub

    Public Overloads Sub Validate_Modelo()
        Validate(AddressOf MyBase.Validate_Modelo, ctlModelo)
    End Sub

    Private Sub ValidateAll()
        Validate_Marca()
        Validate_Modelo()
    End Sub

    Public Overloads Sub ValidateAndSave()
        ValidateAll()
        ' HasErrors reflects the errors just set on both controls, so saving happens only when
        ' both checks pass.
        If Not myErrorProvider.HasErrors Then
            m_repository.Save(DataObject)
            Me.HasDataObjectChanged = False
        Else
            ' Field-level messages stay on the controls, and only a generic error is raised to the
            ' caller.
            Throw New ApplicationException(Global.DigitalData.My.Resources.Validation.GenericError)
        End If
    End Sub

#End Region

End Class
