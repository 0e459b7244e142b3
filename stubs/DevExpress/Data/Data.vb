' Replaces DevExpress (DevExpress.Data) for this program: the summary and column enums and the
' custom-summary event data its grids use, written from the program's own calls.
Namespace DevExpress.Data

    Public Enum SummaryItemType
        Sum
        Min
        Max
        Count
        Average
        Custom
        None
    End Enum

    Public Enum UnboundColumnType
        Bound
        [Integer]
        [Decimal]
        [DateTime]
        [String]
        [Boolean]
        [Object]
    End Enum

    Public Enum ColumnSortOrder
        None
        Ascending
        Descending
    End Enum

    Public Enum CustomSummaryProcess
        Start
        Calculate
        Finalize
    End Enum

    ''' <summary>Raised once with Start, once per row with Calculate and once with Finalize.</summary>
    Public Class CustomSummaryEventArgs
        Inherits EventArgs

        Public Sub New(ByVal rowHandle As Integer, ByVal item As Object, ByVal fieldValue As Object, ByVal process As CustomSummaryProcess, ByVal totalValue As Object)
            Me.RowHandle = rowHandle
            Me.Item = item
            Me.FieldValue = fieldValue
            Me.SummaryProcess = process
            Me.TotalValue = totalValue
        End Sub

        Public Property RowHandle As Integer
        Public Property Item As Object
        Public Property FieldValue As Object
        Public Property SummaryProcess As CustomSummaryProcess
        Public Property TotalValue As Object
    End Class

End Namespace
