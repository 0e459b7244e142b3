' Appends lines to one text file, logDownload.txt, in the folder given to Start, but only while
' logging is enabled. Start must run first to set the path; when logging is on it deletes the
' earlier file, so each run starts empty. Each public Log method adds its own prefix and goes
' through pWrite.
Namespace FileTGD.VU
    Friend Class LogFile

        Private Const FILENAME As String = "logDownload.txt"

        Private Shared m_IsLogEnabled As Boolean = False
        Private Shared m_PathFileName As String = String.Empty
        Public Shared Sub Start(_Path As String, _Enabled As Boolean)
            m_IsLogEnabled = _Enabled
            m_PathFileName = System.IO.Path.Combine(_Path, FILENAME)
            If m_IsLogEnabled AndAlso System.IO.File.Exists(m_PathFileName) Then System.IO.File.Delete(m_PathFileName)
        End Sub

        Public Shared ReadOnly Property IsLogEnabled As Boolean
            Get
                Return m_IsLogEnabled
            End Get
        End Property
        Public Shared Function LogCRLF() As Boolean
            Return pWrite("")
        End Function
        Public Shared Function LogOperation(_String As String) As Boolean
            Return pWrite("- " & _String)
        End Function
        Public Shared Function LogEvent(_String As String) As Boolean
            Return pWrite("     " & _String)
        End Function
        Public Shared Function LogError(_String As String) As Boolean
            _String = "**** ERROR: " & _String & " ****"
            Return pWrite(_String)
        End Function
        ''' <summary>
        ''' Returns True without writing when logging is disabled. It opens, appends and closes the
        ''' file for every line, and any I/O error is swallowed and reported only as False.
        ''' </summary>
        Private Shared Function pWrite(_String As String) As Boolean
            Try
                If m_IsLogEnabled Then
                    Using _Sw As New System.IO.StreamWriter(System.IO.File.Open(m_PathFileName, System.IO.FileMode.Append))
                        _Sw.WriteLine(_String)
                        _Sw.Close()
                    End Using
                End If
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function
    End Class
End Namespace
