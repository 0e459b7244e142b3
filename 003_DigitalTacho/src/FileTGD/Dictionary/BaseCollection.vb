' Base for typed record collections that fill themselves from a block stream. DoReadG2 gets each
' block of the record type given at construction, and the subclass's DoReadItem decodes it. Every
' non-Nothing result is appended to an array that grows by one slot per Add.
Imports DigitalTacho.FileTGD.FileVU

Namespace FileTGD.Dictionary
''' <summary>
''' Classe abstracte derivada
''' </summary>
Public MustInherit Class BaseCollection(Of t)
    Private m_items() As t
    Private m_MaxItems As Integer = 0
    Private m_RecordType As eRecordType

    Friend Sub New(ByVal _RecordType As eRecordType)
        m_RecordType = _RecordType
    End Sub
    Private Sub New()
    End Sub

    ' Sobrecargamos por cada tipo de clase
    Friend MustOverride Function DoReadItem(ByVal _Bytes As Byte()) As t

    Public ReadOnly Property Count() As Integer
        Get
            Return m_MaxItems
        End Get
    End Property

    Friend Sub Add(ByVal NewValue As t)
        ReDim Preserve m_items(m_MaxItems)
        m_items(m_MaxItems) = NewValue
        m_MaxItems += 1
    End Sub

    Default Public ReadOnly Property item(ByVal nInd As Integer) As t
        Get
            ' An index outside 0 to Count-1 yields Nothing rather than raising an exception.
            If nInd >= 0 AndAlso nInd < m_MaxItems Then
                Return m_items(nInd)
            End If
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Empieza con detección de bloques dentro del inicio del fichero ...
    ''' </summary>
    Friend Sub DoReadG2(ByVal _Reader As BlockReaderStream)
        ' Blocks that DoReadItem decodes as Nothing are dropped, so Count can be lower than the
        ' number of blocks read.
        For Each DatosDentro As Byte() In ReadBlockBytes(_Reader, m_RecordType)
            Dim tEvento = DoReadItem(DatosDentro)
            If tEvento IsNot Nothing Then
                Me.Add(tEvento)
            End If
        Next
    End Sub
End Class
End Namespace
