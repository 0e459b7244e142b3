Namespace Interfaces

    ''' <summary>
    ''' The checks of a revision type, one per field; each throws when its field is not valid.
    ''' </summary>
    Public Interface IValidateTipoRevision
        Sub ValidateNombre()
        Sub ValidateDescripcion()
        Sub ValidateKmsProximaRevision()
        Sub ValidatePeriodosProximaRevision()
        Sub ValidateKmsPreaviso()
        Sub ValidateDiasPreaviso()
        Sub ValidateOpcionControlRevision()
        Sub ValidateTipoPeriodoProximaRevision()
    End Interface

End Namespace
