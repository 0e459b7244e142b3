Option Compare Text

Imports DigitalData
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider

''' <summary>
''' Controller of frmProximasRevisiones and frmRevision over ctlRevisiones: the failed checks are
''' shown beside their editors, and the ticked revisions are saved only when none failed.
''' </summary>
Public Class wCtlRevisiones
    Inherits ctlRevisiones

    Private myErrorProvider As New DXErrorProvider
    Private m_ctlFecha As BaseEdit
    Private m_ctlKm As BaseEdit
    Private m_ctlObservaciones As BaseEdit

    Public Delegate Sub FuncionDelegada()

    Public Sub New(ByVal user As UserInfo)
        MyBase.New(user)
    End Sub

    Public Sub SetValidationControls(ByVal ctlFecha As BaseEdit, ByVal ctlKm As BaseEdit, ByVal ctlObservaciones As BaseEdit)
        Me.m_ctlFecha = ctlFecha
        Me.m_ctlKm = ctlKm
        Me.m_ctlObservaciones = ctlObservaciones
    End Sub

    ''' <summary>
    ''' The vehicle of the focused row and every listed revision of that vehicle.
    ''' </summary>
    Public Sub GetVehiculoAndListOfTipoRevision(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal source As BindingSource, _
                                                ByRef vehiculo As Dominio.Vehiculo, ByRef revisiones As List(Of Dominio.Revision))
        Dim focused As Dominio.Revision = CType(view.GetRow(view.FocusedRowHandle), Dominio.Revision)
        If focused Is Nothing Then Return
        vehiculo = focused.Vehiculo
        revisiones.Clear()
        For Each rev As Dominio.Revision In source.List
            If rev.Vehiculo.Id = vehiculo.Id Then revisiones.Add(rev)
        Next
    End Sub

    Public Shadows Sub ValidateFecha()
        Validate(AddressOf MyBase.ValidateFecha, m_ctlFecha)
    End Sub

    Public Shadows Sub ValidateKm()
        Validate(AddressOf MyBase.ValidateKm, m_ctlKm)
    End Sub

    ''' <summary>
    ''' A failed check leaves its message beside its editor and saves nothing (frmRevision's OK
    ''' calls this without a handler, so nothing is thrown for it).
    ''' </summary>
    Public Sub ValidateAndSave(ByVal selectedItems As ArrayList)
        ValidateFecha()
        ValidateKm()
        If myErrorProvider.HasErrors Then Return
        Save(selectedItems)
    End Sub

    Private Sub Validate(ByVal fun As FuncionDelegada, ByVal ctl As BaseControl)
        Try
            fun.Invoke()
            myErrorProvider.SetError(ctl, String.Empty)
        Catch ex As Exception
            myErrorProvider.SetError(ctl, ex.Message)
        End Try
    End Sub

End Class
