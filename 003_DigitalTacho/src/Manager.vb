' Gives shared access to a single Configuration, created on the first call to Config.
Imports DigitalTacho.FileTGD

Partial Public Class Manager
    Private Shared m_Config As Configuration = Nothing
    Public Shared Function Config() As Configuration
        If m_Config Is Nothing Then m_Config = New Configuration
        Return m_Config
    End Function
End Class
