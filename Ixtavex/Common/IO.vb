' Replaces the maker's library Ixtavex (Ixtavex.Common.IO) for this program, written from its callers.
Namespace Ixtavex.Common.IO

    ''' <summary>
    ''' File operations that report failure as False instead of throwing.
    ''' </summary>
    Public Class File

        Public Shared Function Exists(ByVal _Path As String) As Boolean
            If String.IsNullOrEmpty(_Path) Then Return False
            Return System.IO.File.Exists(_Path)
        End Function

        ''' <summary>
        ''' Writes the text in Windows-1252 (the encoding the callers' XML declares), replacing the file
        ''' or appending to it. A missing folder is created.
        ''' </summary>
        Public Shared Function Write(ByVal _Path As String, ByVal _Content As String, ByVal _Append As Boolean) As Boolean
            Try
                Dim sFolder As String = System.IO.Path.GetDirectoryName(_Path)
                If Not String.IsNullOrEmpty(sFolder) AndAlso Not Directory.Create(sFolder) Then Return False
                Using oWriter As New System.IO.StreamWriter(_Path, _Append, System.Text.Encoding.GetEncoding(1252))
                    oWriter.Write(_Content)
                End Using
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        Public Shared Function Copy(ByVal _Source As String, ByVal _Destination As String, ByVal _Overwrite As Boolean) As Boolean
            Try
                System.IO.File.Copy(_Source, _Destination, _Overwrite)
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

    End Class

    Public Class Directory

        Public Shared Function Exists(ByVal _Path As String) As Boolean
            If String.IsNullOrEmpty(_Path) Then Return False
            Return System.IO.Directory.Exists(_Path)
        End Function

        ''' <summary>
        ''' Creates the folder and its parents; True when the folder exists afterwards.
        ''' </summary>
        Public Shared Function Create(ByVal _Path As String) As Boolean
            Try
                If Exists(_Path) Then Return True
                System.IO.Directory.CreateDirectory(_Path)
                Return Exists(_Path)
            Catch ex As Exception
                Return False
            End Try
        End Function

    End Class

    Public Class Path

        Public Shared Function GetFileName(ByVal _Path As String) As String
            Return System.IO.Path.GetFileName(_Path)
        End Function

    End Class

End Namespace
