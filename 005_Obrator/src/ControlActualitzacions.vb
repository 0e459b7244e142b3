Imports System
Imports System.IO
Imports System.Text
Imports System.Net
Imports System.Reflection
Imports System.Deployment.Application
''' <summary>
''' Compares the running assembly's version with the version published in the deployment manifest
''' and reports which kind of update, if any, is available.
''' </summary>
Public Class ControlActualitzacions
    ''' <summary>
    ''' Only a major or minor increase counts as a stable release, and a build-only increase counts
    ''' as a beta.
    ''' </summary>
    Public Enum eTipusActualitzacio
        SenseActualitzacions
        VersioEstable
        VersioBeta
    End Enum

    ''' <summary>
    ''' Outside a ClickOnce deployment CurrentDeployment throws, so the fixed address is used
    ''' instead. The manifest must hold a four-part version, or parsing throws.
    ''' </summary>
    Private Shared Function PublishedVersion() As Version
        Dim URI As String = String.Empty
        Try
            URI = ApplicationDeployment.CurrentDeployment.UpdateLocation.AbsoluteUri
        Catch ex As Exception
            URI = "http://www.updates.example/Professional/Obrator.application"
        End Try

        Dim wr As WebRequest
        wr = WebRequest.Create(URI)
        Dim strResponse As String
        Using response As WebResponse = wr.GetResponse
            Using reader As New StreamReader(response.GetResponseStream(), System.Text.Encoding.UTF7)
                strResponse = reader.ReadToEnd()
            End Using
        End Using

        Dim label As String
        label = "<assemblyIdentity name=""Obrator.application"" version="
        ' This match only anchors the next search, so that the version attribute taken belongs to
        ' this element and not to another one.
        Dim i As Integer = strResponse.IndexOf(label)

        label = "version="""
        ' The search for version=" starts at the assemblyIdentity match. If that match is missing,
        ' i is -1 and IndexOf throws; the caller treats that as no update.
        Dim pos As Integer = strResponse.IndexOf(label, i) + label.Length
        Dim pos2 As Integer = strResponse.IndexOf("""", pos)

        Dim _Versio As String = strResponse.Substring(pos, pos2 - pos)

        ' A version with fewer than four parts makes the index below throw.
        Dim A As String() = _Versio.Split(".")

        Return New Version(Integer.Parse(A(0)), Integer.Parse(A(1)), Integer.Parse(A(2)), Integer.Parse(A(3)))
    End Function

    ''' <summary>
    ''' Any failure in reading either version returns SenseActualitzacions instead of throwing.
    ''' </summary>
    Public Shared Function TipusActualitzacio() As eTipusActualitzacio
        Dim Version1 As Version
        Dim Version2 As Version
        Try
            Version1 = Assembly.GetExecutingAssembly.GetName.Version
        Catch ex As Exception
            Return eTipusActualitzacio.SenseActualitzacions
        End Try
        Try
            Version2 = PublishedVersion()
        Catch ex As Exception
            Return eTipusActualitzacio.SenseActualitzacions
        End Try

        ' Parts are compared in order (major, then minor, then build), and revision is never
        ' compared.
        If Version2.Major > Version1.Major Then
            Return eTipusActualitzacio.VersioEstable
        ElseIf Version2.Major < Version1.Major Then
            Return eTipusActualitzacio.SenseActualitzacions
        End If

        If Version2.Minor > Version1.Minor Then
            Return eTipusActualitzacio.VersioEstable
        ElseIf Version2.Minor < Version1.Minor Then
            Return eTipusActualitzacio.SenseActualitzacions
        End If
        If Version2.Build > Version1.Build Then
            Return eTipusActualitzacio.VersioBeta
        Else
            Return eTipusActualitzacio.SenseActualitzacions
        End If

    End Function

End Class
