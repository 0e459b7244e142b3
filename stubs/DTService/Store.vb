' Stand-in for the maker's web service DTService: the folder it keeps its data in
' ($OBRATOR_DATA/dtservice, default ~/.obrator/dtservice). settings/<hardware id>.txt holds the settings as sent;
' hardware/<hardware id>.txt holds Key=Value lines (Version, DBType, CustomerName, HardwareName, BetaTester, Active,
' Advertisment); hardware/<hardware id>.log lists the calls that only report something.
Imports System.IO

Friend Module Store

    Private ReadOnly m_lock As New Object

    Friend ReadOnly Property Folder() As String
        Get
            Dim root As String = Environment.GetEnvironmentVariable("OBRATOR_DATA")
            If String.IsNullOrEmpty(root) Then root = Path.Combine(Environment.GetEnvironmentVariable("HOME"), ".obrator")
            Return Path.Combine(root, "dtservice")
        End Get
    End Property

    Private Function SafeName(ByVal _hardwareId As String) As String
        Dim name As String = If(_hardwareId, String.Empty).Trim()
        For Each c As Char In Path.GetInvalidFileNameChars()
            name = name.Replace(c, "_"c)
        Next
        If name.Length = 0 Then name = "_"
        Return name
    End Function

    Private Function FileIn(ByVal _sub As String, ByVal _hardwareId As String, ByVal _ext As String) As String
        Dim dir As String = Path.Combine(Folder, _sub)
        Directory.CreateDirectory(dir)
        Return Path.Combine(dir, SafeName(_hardwareId) & _ext)
    End Function

    Friend Function SettingsFile(ByVal _hardwareId As String) As String
        Return FileIn("settings", _hardwareId, ".txt")
    End Function

    Friend Function Read(ByVal _hardwareId As String, ByVal _key As String) As String
        SyncLock m_lock
            Dim path As String = FileIn("hardware", _hardwareId, ".txt")
            If Not File.Exists(path) Then Return String.Empty
            For Each line As String In File.ReadAllLines(path)
                If line.StartsWith(_key & "=") Then Return line.Substring(_key.Length + 1)
            Next
            Return String.Empty
        End SyncLock
    End Function

    Friend Sub Write(ByVal _hardwareId As String, ByVal _key As String, ByVal _value As String)
        SyncLock m_lock
            Dim path As String = FileIn("hardware", _hardwareId, ".txt")
            Dim lines As New List(Of String)
            If File.Exists(path) Then lines.AddRange(File.ReadAllLines(path))
            lines.RemoveAll(Function(l) l.StartsWith(_key & "="))
            lines.Add(_key & "=" & If(_value, String.Empty).Replace(vbCr, " ").Replace(vbLf, " "))
            File.WriteAllLines(path, lines.ToArray())
        End SyncLock
        Append(_hardwareId, "Save" & _key, _value)
    End Sub

    Friend Sub Append(ByVal _hardwareId As String, ByVal _call As String, ByVal _text As String)
        SyncLock m_lock
            File.AppendAllText(FileIn("hardware", _hardwareId, ".log"),
                               Date.Now.ToString("yyyy-MM-dd HH:mm:ss") & vbTab & _call & vbTab &
                               If(_text, String.Empty).Replace(vbCr, " ").Replace(vbLf, " ") & vbLf)
        End SyncLock
    End Sub

End Module
