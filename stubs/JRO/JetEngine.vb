' Stand-in for the COM class JRO.JetEngine (Jet and Replication Objects), which 005 CompactarBDDAcces.vb creates by
' its ProgId: CompactDatabase(source, destination) takes two Jet OLE DB connection strings and writes the compacted
' copy of the source database file to the destination file, which must not exist yet. No Jet engine is here: the
' copy is the file as it stands. Mono has no COM registry (Type.GetTypeFromProgID throws there), so ComClasses
' finds a class of these stand-ins by its ProgId.
Imports System.IO
Imports System.Runtime.InteropServices

Namespace JRO

    <ComVisible(True), ProgId("JRO.JetEngine")>
    Public Class JetEngine

        Public Sub CompactDatabase(ByVal SourceConnection As String, ByVal Destconnection As String)
            Dim source As String = DataSource(SourceConnection)
            Dim destination As String = DataSource(Destconnection)
            If Not File.Exists(source) Then
                Throw New COMException("Could not find file '" & source & "'.", &H80004005)
            End If
            If File.Exists(destination) Then
                Throw New COMException("Database '" & destination & "' already exists.", &H80004005)
            End If
            File.Copy(source, destination)
        End Sub

        ''' <summary>The file a connection string names (Data Source=...), in this system's path form.</summary>
        Private Shared Function DataSource(ByVal _connection As String) As String
            For Each part As String In _connection.Split(";"c)
                Dim i As Integer = part.IndexOf("="c)
                If i > 0 AndAlso part.Substring(0, i).Trim().Equals("Data Source", StringComparison.OrdinalIgnoreCase) Then
                    Return part.Substring(i + 1).Trim().Trim(""""c).Replace("\"c, Path.DirectorySeparatorChar)
                End If
            Next
            Throw New COMException("The connection string names no Data Source.", &H80004005)
        End Function

    End Class

    ''' <summary>Stands in for the COM registry: the class of these stand-ins that carries a ProgId.</summary>
    Public NotInheritable Class ComClasses

        Private Sub New()
        End Sub

        Public Shared Function GetTypeFromProgID(ByVal progID As String) As Type
            For Each t As Type In GetType(ComClasses).Assembly.GetTypes()
                For Each a As ProgIdAttribute In t.GetCustomAttributes(GetType(ProgIdAttribute), False)
                    If String.Equals(a.Value, progID, StringComparison.OrdinalIgnoreCase) Then Return t
                Next
            Next
            Return Type.GetTypeFromProgID(progID)
        End Function

    End Class

End Namespace
