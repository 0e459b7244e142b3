' Holds the outcome of processing one data file as a read-only result object: the file, user info,
' an IdORG value, error and warning text, three pairs of counters and the details of a company
' lock. Every field is Friend, so code inside the assembly fills the fields in, while outside
' callers can only read them through the matching properties. No property computes anything; each
' one returns its field unchanged.
Namespace Dictionary
Public Class FileInfoIntegrated

    ''' <summary>
    ''' Created together with the object, so File returns a DataFile rather than Nothing until
    ''' assembly code reassigns the field.
    ''' </summary>
    Friend m_File As New DataFile
    ''' <summary>
    ''' Starts as Nothing and has no property here, so it is visible only inside the assembly.
    ''' </summary>
    Friend m_UserInfo As UserInfo = Nothing

    Friend m_IdORG As Integer = 0
    ''' <summary>
    ''' Both messages default to String.Empty rather than Nothing, so readers can compare or
    ''' concatenate them without a null check.
    ''' </summary>
    Friend m_MessageError As String = String.Empty
    Friend m_MessageWarning As String = String.Empty

    Friend m_TotalOfUsed As Integer = 0
    ''' <summary>
    ''' Each total has a Saved counterpart. All six start at zero and are assigned independently,
    ''' and nothing in this class keeps a Saved value at or below its total.
    ''' </summary>
    Friend m_TotalOfUsedSaved As Integer = 0
    Friend m_TotalOfFaults As Integer = 0
    Friend m_TotalOfPlaces As Integer = 0
    Friend m_TotalOfFaultsSaved As Integer = 0
    Friend m_TotalOfPlacesSaved As Integer = 0

    Friend m_CompanyNameLastLock As String = String.Empty
    Friend m_CompanyNumber14LastLock As String = String.Empty
    ''' <summary>
    ''' Lock times that were never set hold Constants.DateNull rather than Nothing, so test for a
    ''' missing time by comparing with that constant.
    ''' </summary>
    Friend m_CompanyInTimeLastLock As Date = Constants.DateNull
    Friend m_CompanyOutTimeLastLock As Date = Constants.DateNull

    ''' <summary>
    ''' The Friend constructor means only code in this assembly can create instances.
    ''' </summary>
    Friend Sub New()
    End Sub

    Public ReadOnly Property IdORG() As Integer
        Get
            Return m_IdORG
        End Get
    End Property

    Public ReadOnly Property File() As DataFile
        Get
            Return m_File
        End Get
    End Property

    Public ReadOnly Property MessageError() As String
        Get
            Return m_MessageError
        End Get
    End Property

    Public ReadOnly Property MessageWarning() As String
        Get
            Return m_MessageWarning
        End Get
    End Property

    Public ReadOnly Property TotalOfUsed() As Integer
        Get
            Return m_TotalOfUsed
        End Get
    End Property

    Public ReadOnly Property TotalOfUsedSaved() As Integer
        Get
            Return m_TotalOfUsedSaved
        End Get
    End Property

    Public ReadOnly Property TotalOfFaults() As Integer
        Get
            Return m_TotalOfFaults
        End Get
    End Property

    Public ReadOnly Property TotalOfPlaces() As Integer
        Get
            Return m_TotalOfPlaces
        End Get
    End Property

    Public ReadOnly Property TotalOfFaultsSaved() As Integer
        Get
            Return m_TotalOfFaultsSaved
        End Get
    End Property

    Public ReadOnly Property TotalOfPlacesSaved() As Integer
        Get
            Return m_TotalOfPlacesSaved
        End Get
    End Property

    Public ReadOnly Property CompanyNameLastLock() As String
        Get
            Return m_CompanyNameLastLock
        End Get
    End Property

    Public ReadOnly Property CompanyNumber14LastLock() As String
        Get
            Return m_CompanyNumber14LastLock
        End Get
    End Property

    Public ReadOnly Property CompanyInTimeLastLock() As Date
        Get
            Return m_CompanyInTimeLastLock
        End Get
    End Property

    Public ReadOnly Property CompanyOutTimeLastLock() As Date
        Get
            Return m_CompanyOutTimeLastLock
        End Get
    End Property

End Class
End Namespace
