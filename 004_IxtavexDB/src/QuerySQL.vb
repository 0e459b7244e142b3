' ######  C L A S S ###############################################################################################
' ######  Q U E R Y  S Q L                                                                                     ####
' #################################################################################################################
Public Class QuerySQL
    Private m_WorksDB As WorksDB
    Private m_WhereSQL As New WhereSQL
    Private m_Select As String = String.Empty
    Private m_Order As String = String.Empty
    Private m_FromTable As String = String.Empty
    ''' <summary>
    ''' Row limit; the setter clamps it to zero or more.
    ''' </summary>
    Private m_RecTop As Integer = 0
    '
    Friend m_ResultsDS As System.Data.DataSet = Nothing

    Public Sub New(ByVal oWorksDB As WorksDB)
        m_WorksDB = oWorksDB
    End Sub
    '
    Public ReadOnly Property Results() As System.Data.DataSet
        Get
            Return m_ResultsDS
        End Get
    End Property

    Public ReadOnly Property ResultsRows() As System.Data.DataRowCollection
        Get
            ' Only the first table of the DataSet is exposed. Nothing means no results are loaded
            ' since the last change.
            If m_ResultsDS Is Nothing Then
                Return Nothing
            End If
            Return m_ResultsDS.Tables(0).Rows
        End Get
    End Property
    ' Campos del registro (leidos)
    Default Public ReadOnly Property RowGetByte(ByVal _Row As Integer, ByVal _FieldName As String) As Byte
        Get
            ' As the default property, q(row, "FIELD") returns a Byte. Every RowGet accessor reads
            ' table 0 and throws if no results are loaded or the row or column is missing. A
            ' DBNull value makes the numeric and date conversions throw, whereas RowGetString
            ' turns it into an empty string.
            Return Convert.ToByte(m_ResultsDS.Tables(0).Rows(_Row)(_FieldName))
        End Get
    End Property
    '
    Public ReadOnly Property RowGetInt32(ByVal _Row As Integer, ByVal _FieldName As String) As Int32
        Get
            Return Convert.ToInt32(m_ResultsDS.Tables(0).Rows(_Row)(_FieldName))
        End Get
    End Property
    '
    Public ReadOnly Property RowGetDouble(ByVal _Row As Integer, ByVal _FieldName As String) As Double
        Get
            Return Convert.ToDouble(m_ResultsDS.Tables(0).Rows(_Row)(_FieldName))
        End Get
    End Property
    '
    Public ReadOnly Property RowGetString(ByVal _Row As Integer, ByVal _FieldName As String) As String
        Get
            ' Surrounding spaces are dropped, so "ABC  " comes back as "ABC".
            Return Convert.ToString(m_ResultsDS.Tables(0).Rows(_Row)(_FieldName)).Trim()
        End Get
    End Property
    '
    Public ReadOnly Property RowGetDateTime(ByVal _Row As Integer, ByVal _FieldName As String) As Date
        Get
            Return Convert.ToDateTime(m_ResultsDS.Tables(0).Rows(_Row)(_FieldName))
        End Get
    End Property
    '
    Public Property Where() As WhereSQL
        Get
            Return m_WhereSQL
        End Get
        Set(ByVal NewValue As WhereSQL)
            ' Unlike the other setters, this clears results even when the same object is assigned
            ' again. Editing the WhereSQL through the getter does not clear them.
            m_WhereSQL = NewValue
            wf_ClearDS()
        End Set
    End Property
    '
    Public Property [Select]() As String
        Get
            Return m_Select
        End Get
        Set(ByVal NewValue As String)
            ' Results are dropped only on a real change, so assigning the same text again keeps
            ' the loaded DataSet.
            If m_Select <> NewValue Then
                m_Select = NewValue
                wf_ClearDS()
            End If
        End Set
    End Property
    '
    Public Property Order() As String
        Get
            Return m_Order
        End Get
        Set(ByVal NewValue As String)
            If m_Order <> NewValue Then
                m_Order = NewValue
                wf_ClearDS()
            End If
        End Set
    End Property
    '
    Public Property FromTable() As String
        Get
            Return m_FromTable
        End Get
        Set(ByVal NewValue As String)
            If m_FromTable <> NewValue Then
                m_FromTable = NewValue
                wf_ClearDS()
            End If
        End Set
    End Property
    '
    Public Property RecTop() As Integer
        Get
            Return m_RecTop
        End Get
        Set(ByVal NewValue As Integer)
            ' Negative values clamp to zero, so -5 becomes 0. If the limit was already 0, nothing
            ' changes and the results survive.
            If NewValue < 0 Then NewValue = 0
            If m_RecTop <> NewValue Then
                m_RecTop = NewValue
                wf_ClearDS()
            End If
        End Set
    End Property
    '
    Public Function DoQuery() As Boolean
        ' Without a WorksDB the results are cleared and False is returned. Otherwise
        ' WorksDB.DoQuery receives this object and its return value is passed through.
        If m_WorksDB Is Nothing Then
            m_ResultsDS = Nothing
            Return False
        End If
        Return m_WorksDB.DoQuery(Me)
    End Function
    '
    Private Sub wf_ClearDS()
        m_ResultsDS = Nothing
    End Sub
End Class
