' Read-only view of one place entry: date, card number, kms, nation and region text, and the kind
' of daily work period. Other code fills the Friend fields. Analize_PlaceEventRecordCollection
' uses the date alone to reject repeats.
Imports System.Xml.Serialization

Namespace FileTGD.Dictionary

Public Class Analize_PlaceEventRecord

    Friend m_Data As DateTime
    Friend m_CardNumber As String
    Friend m_Kms As Integer
    Friend m_Nation As String
    Friend m_Region As String
    Friend m_TypeDailyWorkPeriod As String


    Public ReadOnly Property Data() As Date
        Get
            Return m_Data
        End Get
    End Property
    ''' <summary>
    ''' Exposes m_CardNumber under the name xCardNumber.
    ''' </summary>
    Public ReadOnly Property xCardNumber() As String
        Get
            Return m_CardNumber
        End Get
    End Property
    Public ReadOnly Property Kms() As Integer
        Get
            Return m_Kms
        End Get
    End Property
    Public ReadOnly Property Nation() As String
        Get
            Return m_Nation
        End Get
    End Property
    Public ReadOnly Property Region() As String
        Get
            Return m_Region
        End Get
    End Property
    Public ReadOnly Property TypeDailyWorkPeriod() As String
        Get
            Return m_TypeDailyWorkPeriod
        End Get
    End Property


End Class
End Namespace
