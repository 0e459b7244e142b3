' Compacts a Jet database file in place by calling CompactDatabase on a late-bound JetEngine COM
' object. The compacted copy is written to tempdb.mdb in the same folder and then copied over the
' original. Success or failure is returned as a Boolean, and the failure message is kept in the
' shared ErrorText.
Imports System.Data.OleDb
Imports System.Data.Sql
Imports System.IO
Imports System.Reflection
Public Class CompactarBDDAcces

    ''' <summary>
    ''' Only assigned on failure and never reset, so it is meaningful only after Compacta returns
    ''' False.
    ''' </summary>
    Public Shared ErrorText As String = String.Empty
    Public Shared Function Compacta(ByVal path_to_bdd As String) As Boolean

        Dim result As Boolean
        Dim path As String = System.IO.Path.GetDirectoryName(path_to_bdd)
        Dim tempBDD As String = String.Concat(path, "\tempdb.mdb")
        Dim objJRO As Object 'JRO.JetEngine
        Dim args() As Object

        result = True
        ' A leftover tempdb.mdb from an earlier run is removed first, because CompactDatabase
        ' needs a target that does not exist yet.
        File.Delete(tempBDD)

        objJRO = Activator.CreateInstance(JRO.ComClasses.GetTypeFromProgID("JRO.JetEngine"))
        args = New Object() {"Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & path_to_bdd & ";Jet OLEDB:Engine Type=5", _
                                "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & tempBDD & ";Jet OLEDB:Engine Type=5"}

        Try

            objJRO.GetType.InvokeMember("CompactDatabase", BindingFlags.InvokeMethod, Nothing, objJRO, args)

            ' The original is only deleted after compaction has succeeded, so a failed
            ' CompactDatabase leaves it untouched.
            File.Delete(path_to_bdd)
            File.Copy(tempBDD, path_to_bdd)
            File.Delete(tempBDD)
        Catch ex As Exception
            ' Late-bound InvokeMember wraps the COM error, so the inner exception carries the
            ' engine's own message.
            If ex.InnerException IsNot Nothing Then
                ErrorText = ex.InnerException.Message
            Else
                ErrorText = ex.Message
            End If
            result = False
        End Try

        If System.Runtime.InteropServices.Marshal.IsComObject(objJRO) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(objJRO)
        objJRO = Nothing
        Return result


    End Function

End Class
