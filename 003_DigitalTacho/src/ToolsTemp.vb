Public Class ToolsTemp

    Const NOM_FITXER_LOG As String = "LogObratorLite.log"

#If Debug Then
    Const ACTIVE_LOG As Boolean = True
#Else
    Const ACTIVE_LOG As Boolean = False
#End If

    Public Shared Sub WriteLog(ByVal _Msg As String)
        ' Si no esta habilitado el log, no se graba nada
        If Not ACTIVE_LOG Then Return
    End Sub


    Public Shared Sub DeleteLog()
        ' Si no esta habilitado el log, no se borra nada
        If Not ACTIVE_LOG Then Return
    End Sub


End Class
