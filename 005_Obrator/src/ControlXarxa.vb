' Decides whether a host name resolves to the same first IP address as the local machine's own
' host name. Both lookups go through one helper that turns any resolution failure into an empty
' string. Option Compare Text makes the final string comparison ignore case.
Option Compare Text

Imports System.Net

Public Class ControlXarxa

    Private Function getIpFromBbbServer(ByVal ref As String) As String
        Dim ipLocal As String
        Try
            Dim ipHostInfo As System.Net.IPHostEntry
            Dim ipLocalEndPoint As System.Net.IPEndPoint

            ipHostInfo = System.Net.Dns.GetHostEntry(ref)
            ' Only the first address DNS returns is kept, so a host with several addresses matches
            ' only on that first one.
            ipLocalEndPoint = New IPEndPoint(ipHostInfo.AddressList(0), 0)
            ipLocal = ipLocalEndPoint.Address.ToString
            Return ipLocal
        Catch ex As Exception
            ipLocal = ""
            Return ipLocal
        End Try
    End Function

    Public Function isLocalServer(ByVal Ref As String) As Boolean
        Dim ipHost As String
        Dim ipLocal As String

        ipHost = Me.getIpFromBbbServer(Ref)
        ipLocal = Me.getIpFromBbbServer(System.Net.Dns.GetHostName)
        ' If both lookups fail, both sides are empty strings and the result is True.
        Return ipHost = ipLocal

    End Function

End Class
