' Pairs a dirty-type value with a text message, and collects those pairs in an array that grows by
' one slot on each Add, with m_MaxItems counting the filled slots.
Namespace FileTGD.Dictionary
Public Class Analize_DirtyMessage
    Private m_Type As eAnalizeFileDirtyType = eAnalizeFileDirtyType.Place
    Private m_Message As String = String.Empty

    Public Overrides Function ToString() As String
        ' With the default type and message "x" this yields Type 'Place':  'x', with two spaces:
        ' one from the colon's trailing space and one added next.
        Dim result As String = "Type '" & Me.m_Type.ToString & "': "

        result &= " '" & Me.m_Message & "'"

        Return result
    End Function

    Friend Sub New(ByVal _Type As eAnalizeFileDirtyType, ByVal _Message As String)
        Me.m_Type = _Type
        Me.m_Message = _Message
    End Sub

    Public ReadOnly Property Type() As eAnalizeFileDirtyType
        Get
            Return Me.m_Type
        End Get
    End Property

    Public ReadOnly Property Message() As String
        Get
            Return Me.m_Message
        End Get
    End Property

End Class

Public Class Analize_DirtyMessageCollection

    ''' <summary>
    ''' Stays Nothing until the first Add, so reading item on an empty collection throws rather than
    ''' returning Nothing.
    ''' </summary>
    Private m_items() As Analize_DirtyMessage
    Private m_MaxItems As Integer = 0

    Friend Sub New()

    End Sub

    Public ReadOnly Property Count() As Integer
        Get
            Return Me.m_MaxItems
        End Get
    End Property
    Friend Sub Add(ByVal NewValue As Analize_DirtyMessage)
        ' ReDim Preserve to upper bound m_MaxItems adds exactly one element and copies the
        ' existing ones, so every Add copies the whole array.
        ReDim Preserve Me.m_items(Me.m_MaxItems)
        Me.m_items(Me.m_MaxItems) = NewValue
        Me.m_MaxItems += 1
    End Sub
    Public ReadOnly Property item(ByVal nInd As Integer) As Analize_DirtyMessage
        Get
            Return Me.m_items(nInd)
        End Get
    End Property

End Class
End Namespace
