Imports System.Collections.Generic
Imports System.Windows.Forms

''' <summary>
''' An immutable descriptor made of a value, a description, a maximum length, a hot key and its
''' display text; both constructors are private, so instances come only from Collection.Add or from
''' Empty.
''' </summary>
Public Class ReplacementField

    Private m_Value As String
    Private m_Description As String
    Private m_MaxLen As Integer
    Private m_HotKey As Keys
    Private m_visualHotKey As String
    Private m_isEmpty As Boolean
    ''' <summary>
    ''' Shared sentinel with IsEmpty True and default members (Nothing, 0, Keys.None); lookups
    ''' return it instead of Nothing, so callers test IsEmpty.
    ''' </summary>
    Public Shared Empty As ReplacementField = New ReplacementField

    ReadOnly Property Value() As String
        Get
            Return m_Value
        End Get
    End Property

    ReadOnly Property Description() As String
        Get
            Return m_Description
        End Get
    End Property

    ReadOnly Property MaxLen() As Integer
        Get
            Return m_MaxLen
        End Get
    End Property

    ReadOnly Property HotKey() As Keys
        Get
            Return m_HotKey
        End Get
    End Property

    ReadOnly Property VisualHotKey() As String
        Get
            Return m_visualHotKey
        End Get
    End Property

    ReadOnly Property IsEmpty() As Boolean
        Get
            Return m_isEmpty
        End Get
    End Property

    Private Sub New()
        m_isEmpty = True
    End Sub

    Private Sub New(ByVal _value As String, ByVal _description As String, ByVal _maxLen As Integer, ByVal _hotKey As Keys, ByVal _visualHotKey As String)
        m_Value = _value
        m_Description = _description
        m_MaxLen = _maxLen
        m_HotKey = _hotKey
        m_visualHotKey = _visualHotKey
        m_isEmpty = False
    End Sub

    ''' <summary>
    ''' Owns the list of fields, and Add is its only way to build a filled ReplacementField.
    ''' </summary>
    Public Class Collection
        Private m_items As List(Of ReplacementField)

        Public Sub New()
            m_items = New List(Of ReplacementField)
        End Sub

        Public Sub Add(ByVal _value As String, ByVal _description As String, ByVal _maxLen As Integer, ByVal _hotKey As Keys, ByVal _visualHotKey As String)
            m_items.Add(New ReplacementField(_value, _description, _maxLen, _hotKey, _visualHotKey))
        End Sub

        ''' <summary>
        ''' Returns the live list itself, so callers can add or remove entries without going through
        ''' Add.
        ''' </summary>
        Public ReadOnly Property Items() As List(Of ReplacementField)
            Get
                Return m_items
            End Get
        End Property

        ''' <summary>
        ''' An index outside 0 to Count-1 throws from the underlying List.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal _idx As Integer) As ReplacementField
            Get
                Return m_items(_idx)
            End Get
        End Property

        ''' <summary>
        ''' Scans in insertion order and returns the first match, so with duplicate hot keys only
        ''' the earliest is ever found; with no match it returns the shared Empty.
        ''' </summary>
        Public Function FindByHotKey(ByVal _value As Keys) As ReplacementField
            If m_items IsNot Nothing Then
                For Each _item As ReplacementField In m_items
                    If _item.HotKey = _value Then
                        Return _item
                    End If
                Next
            End If
            Return Empty
        End Function
    End Class

End Class
