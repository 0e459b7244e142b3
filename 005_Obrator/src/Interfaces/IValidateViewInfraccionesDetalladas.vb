' Declares two parameterless Subs, ValidateConductor and ValidateFechas, that implementers must
' provide.
Namespace Interfaces
    Public Interface IValidateViewInfraccionesDetalladas
#Region "Metodos"
        Sub ValidateConductor()
        Sub ValidateFechas()
#End Region
    End Interface
End Namespace
