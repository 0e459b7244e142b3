' Extends the vehicle controller with DevExpress editor support: it fills combo boxes with
' vehicles, fleets, countries and models, and runs base-class validation through an error
' provider. SetValidationControls must be called before Validate_Modelo so the error has a control
' to attach to. Each validation sets or clears that control's error, and ValidateAndSave saves
' only while the provider reports no errors. Option Compare Text makes string comparisons in this
' file case-insensitive.
Option Compare Text

Imports DigitalData
Imports DigitalData.Dominio
Imports DigitalData.Repositorio
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Controls
Imports Obrator.UI

Public Class wCtlVehiculo
    Inherits DigitalData.Controller.ctlVehiculo

    Public Sub New(ByVal user As UserInfo)
        MyBase.New(user)

    End Sub

    ''' <summary>
    ''' Holds error text per control; errors stay until a later validation of the same control
    ''' clears them, so HasErrors reflects every check run so far.
    ''' </summary>
    Private myErrorProvider As New DXErrorProvider
    Public Delegate Sub FuncionDelegada()

    '************************************************************************
    '* Name      : FillCheckedCombo
    '************************************************************************
    Public Sub FillCheckedCombo(ByVal oCombo As CheckedComboBoxEdit)
        ' Clearing first keeps repeated fills from duplicating entries.
        oCombo.Properties.Items.Clear()
        With oCombo.Properties.Items
            Dim entity As DigitalData.Dominio.Vehiculo
            ' The Finally block always closes the update, so an exception during retrieval leaves
            ' the list with only the plates added before it.
            .BeginUpdate()
            Try
                For Each entity In m_repository.RetrieveAll(True)
                    ' Each vehicle contributes its plate, initially unchecked and enabled.
                    .Add(entity.Matricula, CheckState.Unchecked, True)
                Next entity
            Catch ex As Exception
            Finally
                .EndUpdate()
            End Try
        End With
    End Sub

    '************************************************************************
    '* Name      : FillComboFlota
    '************************************************************************
    Public Sub FillComboFlota(ByVal _control As ImageComboBoxEdit)
        UI.Flota.Fill(_control, True, False, True)
    End Sub
    '************************************************************************
    '* Name      : FillComboPaisos
    '************************************************************************
    Public Sub FillComboPaisos(ByVal _control As ImageComboBoxEdit)
        Country.FillCombo(_control, True)
    End Sub
    '************************************************************************
    '* Name      : FillComboModelosR
    '************************************************************************
    Public Sub FillComboModelosR(ByVal _control As ImageComboBoxEdit)
        UI.ModeloRefrijeracion.FillCombo(_control, True)
    End Sub
    Public Sub FillComboModelosV(ByVal _control As ImageComboBoxEdit)
        UI.ModeloVehiculo.FillCombo(_control, True)
    End Sub
    '************************************************************************
    '* Name      : ValidateAndSave
    '************************************************************************
    Public Sub ValidateAndSave()
        ' Save runs only when no registered control currently carries an error.
        If (Not myErrorProvider.HasErrors) Then
            Save()
        Else
            Throw New ApplicationException(Global.DigitalData.My.Resources.Validation.GenericError)
        End If
    End Sub
    '************************************************************************
    '* Name      : Validate
    '************************************************************************
    Private Sub Validate(ByVal fun As FuncionDelegada, ByVal ctl As BaseControl)
        ' A normal return from the check clears the control's error, and any exception's message
        ' becomes that control's error text.
        Try
            fun.Invoke()
            myErrorProvider.SetError(ctl, String.Empty)
        Catch ex As Exception
            myErrorProvider.SetError(ctl, ex.Message)
        End Try
    End Sub
    '************************************************************************
    '* Name      : Validate_Modelo
    '************************************************************************
    Public Overloads Sub Validate_Modelo()
        ' MyBase binds the base check, so the delegate does not call this overload again.
        Validate(New FuncionDelegada(AddressOf MyBase.Validate_Modelo), ctlModelo)
    End Sub

    Dim ctlModelo As BaseControl
    '************************************************************************
    '* Name      : SetValidationControls
    '************************************************************************
    Public Sub SetValidationControls(ByVal cModelo As BaseControl)
        ' Receives the errors raised by model validation.
        ctlModelo = cModelo

    End Sub

End Class
