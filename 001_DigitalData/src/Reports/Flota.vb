' Holds one fleet record with its Id, organisation Id and Name, filled from a data row or given
' directly. ToString returns the Name.
Imports DigitalData.Components
Imports DigitalData.Dictionary
Imports Ixtavex.DB
Imports DigitalData.UserInfo.eUserType
Imports Ixtavex.DB.Query

Namespace Reports


Public Class Flota

    ''' <summary>
    ''' Stays -1 when not set; FlotaCollection uses -1 for its extra leading entry and never looks
    ''' it up.
    ''' </summary>
    Friend m_Id As Integer = -1
    Private m_IdORG As Integer = -1
    Private m_Name As String = String.Empty
    Friend PageNumber As Integer = 0

    Public Sub New(ByVal id As Integer, ByVal idORG As Integer, ByVal name As String)
        m_Id = id
        m_IdORG = idORG
        m_Name = name
    End Sub

    Public Overrides Function ToString() As String
        Return m_Name
    End Function

    Friend Sub New(ByVal oDataRow As DataRow)
        m_Id = fd.GetInt32(oDataRow, "Id")
        m_IdORG = fd.GetInt32(oDataRow, "IdORG")
        m_Name = fd.GetString(oDataRow, "Name")
    End Sub

    ''' <summary>
    ''' Leaves IdORG at -1 and Name empty. FlotaCollection uses this constructor for the -1 entry
    ''' and for ids it cannot load.
    ''' </summary>
    Friend Sub New(ByVal _Id As Integer)
        m_Id = _Id
    End Sub

    Public ReadOnly Property Id() As Integer
        Get
            Return m_Id
        End Get
    End Property

    Public ReadOnly Property IdORG() As Integer
        Get
            Return m_IdORG
        End Get
    End Property

    Public ReadOnly Property Name() As String
        Get
            Return m_Name
        End Get
    End Property


End Class

End Namespace
