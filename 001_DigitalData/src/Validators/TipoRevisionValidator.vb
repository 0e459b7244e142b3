Option Explicit On
Option Strict On

Imports DigitalData.Dominio
Imports DigitalData.Interfaces


Namespace Validators
    ''' <summary>
    ''' Checks one TipoRevision record, supplied at construction, against its maintenance-schedule
    ''' rules. Each public method tests one rule. It returns silently on success and throws an
    ''' ApplicationException carrying a resource message on failure. The distance checks run only
    ''' when ActivarRevisionPorDistancia is set, and the time checks only when
    ''' ActivarRevisionPorTiempo is set. The class enforces no call order, and several rules compare
    ''' two fields against each other.
    ''' </summary>
    Public Class TipoRevisionValidator
        Implements IValidateTipoRevision

#Region "Atributos"
        ''' <summary>
        ''' The record under validation. Every method reads it and none changes it.
        ''' </summary>
        Private dataObject As TipoRevision
#End Region

#Region "Constructor"
        ''' <summary>
        ''' Keeps the reference without checking it, so passing Nothing surfaces later as a
        ''' NullReferenceException on the first validation call.
        ''' </summary>
        Public Sub New(ByVal dataObject As TipoRevision)
            Me.dataObject = dataObject
        End Sub
#End Region

#Region "IValidateTipoRevision"
        Public Sub ValidateNombre() Implements IValidateTipoRevision.ValidateNombre
            ' Only a zero-length name is rejected, so spaces alone pass.
            If Me.dataObject.Nombre.Length = 0 Then
                Throw New ApplicationException(My.Resources.Validation.Empty)
            End If
        End Sub

        Public Sub ValidateDescripcion() Implements IValidateTipoRevision.ValidateDescripcion
            ' As with Nombre, only a zero-length string is rejected. A Nothing Descripcion raises
            ' NullReferenceException instead of the validation message.
            If Me.dataObject.Descripcion.Length = 0 Then
                Throw New ApplicationException(My.Resources.Validation.Empty)
            End If
        End Sub

        ''' <summary>
        ''' Distance rules apply only when distance control is enabled. Time rules below are gated
        ''' the same way.
        ''' </summary>
        Public Sub ValidateKmsProximaRevision() Implements IValidateTipoRevision.ValidateKmsProximaRevision
            If Me.dataObject.ActivarRevisionPorDistancia Then
                ' Values below 1 get the range message first. Otherwise the interval must strictly
                ' exceed the warning distance: with KmsPreaviso 1000, a value of 1000 fails and
                ' 1001 passes.
                If Me.dataObject.KmProximaRevision < 1 Then
                    Throw New ApplicationException(My.Resources.Validation.MoreOrEqualThanFormat(1))
                ElseIf Me.dataObject.KmProximaRevision <= Me.dataObject.KmsPreaviso Then
                    Throw New ApplicationException(My.Resources.Dominio.KmsProxRevMayorKmsPreaviso)
                End If
            End If
        End Sub

        Public Sub ValidatePeriodosProximaRevision() Implements IValidateTipoRevision.ValidatePeriodosProximaRevision
            If Me.dataObject.ActivarRevisionPorTiempo Then
                ' The count is checked before conversion, so zero or negative never reaches the
                ' day comparison.
                If Me.dataObject.PeriodosProximaRevision < 1 Then
                    Throw New ApplicationException(My.Resources.Validation.MoreOrEqualThanFormat(1))
                Else
                    Dim diasTiempoProxRev As Integer
                    ' Converts the interval to days before comparing with the warning: years are
                    ' 365 days, months 30, weeks 7. For example, 2 months gives 60 days, so a
                    ' warning of 60 days fails and 59 passes.
                    Select Case Me.dataObject.Periodo
                        Case TipoRevision.TiempoProximaRevision.Años
                            diasTiempoProxRev = Me.dataObject.PeriodosProximaRevision * 365

                        Case TipoRevision.TiempoProximaRevision.Meses
                            diasTiempoProxRev = Me.dataObject.PeriodosProximaRevision * 30

                        Case TipoRevision.TiempoProximaRevision.Semanas
                            diasTiempoProxRev = Me.dataObject.PeriodosProximaRevision * 7

                        ' Any other Periodo is taken as a count of days.
                        Case Else
                            diasTiempoProxRev = Me.dataObject.PeriodosProximaRevision

                    End Select
                    ' Equality also fails, so the interval in days must be strictly greater than
                    ' DiasPreaviso.
                    If diasTiempoProxRev <= Me.dataObject.DiasPreaviso Then
                        Throw New ApplicationException(My.Resources.Dominio.TiempoProxRevMayorTiempoPreaviso)
                    End If
                End If
            End If
        End Sub

        Public Sub ValidateKmsPreaviso() Implements IValidateTipoRevision.ValidateKmsPreaviso
            If Me.dataObject.ActivarRevisionPorDistancia Then
                ' Combined with ValidateKmsProximaRevision, a valid distance setup needs at least
                ' 1 km of warning and therefore at least 2 km to the next revision.
                If Me.dataObject.KmsPreaviso < 1 Then
                    Throw New ApplicationException(My.Resources.Validation.MoreOrEqualThanFormat(1))
                End If
            End If
        End Sub

        Public Sub ValidateDiasPreaviso() Implements IValidateTipoRevision.ValidateDiasPreaviso
            If Me.dataObject.ActivarRevisionPorTiempo Then
                ' Combined with the day comparison above, a valid time setup needs an interval of
                ' at least 2 days.
                If Me.dataObject.DiasPreaviso < 1 Then
                    Throw New ApplicationException(My.Resources.Validation.MoreOrEqualThanFormat(1))
                End If
            End If
        End Sub


        Public Sub ValidateOpcionControlRevision() Implements IValidateTipoRevision.ValidateOpcionControlRevision
            ' At least one of time or distance control must be enabled.
            If Not Me.dataObject.ActivarRevisionPorTiempo AndAlso Not Me.dataObject.ActivarRevisionPorDistancia Then
                Throw New ApplicationException(My.Resources.TiposRevision.ValidationControlRevision)
            End If
        End Sub

        Public Sub ValidateTipoPeriodoProximaRevision() Implements IValidateTipoRevision.ValidateTipoPeriodoProximaRevision
            If Me.dataObject.ActivarRevisionPorTiempo Then
                ' Repeats the positive-count check from ValidatePeriodosProximaRevision but
                ' reports the Empty message. It also rejects UNDEFINED and any integer not named
                ' in the enum, which ValidatePeriodosProximaRevision would otherwise treat as days
                ' through its Case Else.
                If Me.dataObject.PeriodosProximaRevision <= 0 OrElse Me.dataObject.Periodo = TipoRevision.TiempoProximaRevision.UNDEFINED OrElse Not [Enum].IsDefined(GetType(TipoRevision.TiempoProximaRevision), Me.dataObject.Periodo) Then
                    Throw New ApplicationException(My.Resources.Validation.Empty)
                End If
            End If
        End Sub

#End Region

    End Class
End Namespace
