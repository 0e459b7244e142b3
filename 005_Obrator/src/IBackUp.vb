' Contract for an object that makes a database backup: callers set login, password and
' authentication mode, call MakeBackup for a Boolean outcome, then read nError and sError.
Imports Obrator.Common

Public Interface IBackUp

#Region "Properties"
    Property Login() As String
    Property Password() As String
    Property Autentificacio() As MSSQLAuthentificationType
    ReadOnly Property PathToBakup() As String
    ReadOnly Property BddType() As Ixtavex.DB.eConnectionType
#End Region

#Region "Get Y Set"
    ReadOnly Property nError() As Integer
    ReadOnly Property sError() As String
#End Region

    Function MakeBackup() As Boolean

End Interface
