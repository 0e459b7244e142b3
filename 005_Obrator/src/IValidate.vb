''' <summary>A controller whose record can be checked and saved, or deleted.</summary>
Public Interface IValidate
    Sub Delete()
    Sub ValidateAndSave()
End Interface

''' <summary>The controller of revision types: loads a type and knows the editors its checks mark.</summary>
Public Interface IValidateTipoRevision
    Inherits IValidate

    Function RetrieveTipoById(ByVal idTipoRevision As Integer) As DigitalData.Dominio.TipoRevision
    Sub SetValidationControls(ByVal ctlNombre As DevExpress.XtraEditors.BaseEdit, ByVal ctlDescripcion As DevExpress.XtraEditors.BaseEdit, _
                              ByVal ctlActivarRevisionPorDistancia As DevExpress.XtraEditors.BaseEdit, ByVal ctlActivarRevisionPorTiempo As DevExpress.XtraEditors.BaseEdit, _
                              ByVal ctlKmProximaRevision As DevExpress.XtraEditors.BaseEdit, _
                              ByVal ctlPeriodosProximaRevision As DevExpress.XtraEditors.BaseEdit, _
                              ByVal ctlTipoPeriodoProximaRevision As DevExpress.XtraEditors.BaseEdit, _
                              ByVal ctlKmsPreaviso As DevExpress.XtraEditors.BaseEdit, _
                              ByVal ctlDiasPreaviso As DevExpress.XtraEditors.BaseEdit)
End Interface
