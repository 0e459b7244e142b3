Option Compare Text

Public Class ReadFiles
    Dim LlistaPaths As New System.Collections.ArrayList

    Public Sub AddPath(ByVal Path As String)

        If String.IsNullOrEmpty(Path) Or Not System.IO.Directory.Exists(Path) Then Exit Sub

        Dim Path2 As String

        For Each Path2 In LlistaPaths
            If Path2 = Path Then Exit Sub
        Next
        LlistaPaths.Add(Path)

    End Sub

    Public Sub RemovePath(ByVal Path As String)
        Dim posicio As Integer = 0

        If LlistaPaths.Count = 0 Then Exit Sub

        While posicio < LlistaPaths.Count - 1 And Not CStr(LlistaPaths(posicio)) = Path
            posicio = posicio + 1
        End While

        If CStr(LlistaPaths(posicio)) = Path Then
            LlistaPaths.Remove(LlistaPaths(posicio))
        End If


    End Sub

    Public Function getFilesFromSettings() As System.IO.FileInfo()


        Dim Llista() As System.IO.FileInfo = Nothing

        Dim errorPath As Boolean = False
        Dim errorPath2 As Boolean = False

        If System.IO.Directory.Exists(My.Settings.Path_BuscarArXOF) Then
            Try
                CarregaExtensio(Llista, "*.tgd", My.Settings.Path_BuscarArXOF)
                CarregaExtensio(Llista, "*.a1b", My.Settings.Path_BuscarArXOF)
                CarregaExtensio(Llista, "*.ddd", My.Settings.Path_BuscarArXOF)
            Catch ex As Exception
            End Try
        End If

        If System.IO.Directory.Exists(My.Settings.Path_BuscarArVEH) Then
            Try
                CarregaExtensio(Llista, "*.tgd", My.Settings.Path_BuscarArVEH)
                CarregaExtensio(Llista, "*.a1b", My.Settings.Path_BuscarArVEH)
                CarregaExtensio(Llista, "*.ddd", My.Settings.Path_BuscarArVEH)
            Catch ex As Exception
            End Try
        End If

        Return Llista

    End Function

    Public Function getFilesFromPath() As System.IO.FileInfo()
        Dim Llista() As System.IO.FileInfo = Nothing
        Dim Path As String

        For Each Path In LlistaPaths
            If Not System.IO.Directory.Exists(Path) Then Return Nothing
        Next

        Try
            For Each Path In LlistaPaths
                CarregaExtensio(Llista, "*.tgd", Path)
                CarregaExtensio(Llista, "*.a1b", Path)
                CarregaExtensio(Llista, "*.ddd", Path)
            Next
        Catch ex As Exception
            Return Nothing
        End Try

        Return Llista
    End Function

    Private Sub CarregaExtensio(ByRef fileArray() As System.IO.FileInfo, ByVal Extensio As String, ByVal _Path As String)

        Dim dirInfo As New System.IO.DirectoryInfo(_Path)

        If fileArray Is Nothing Then
            ' Matched with Like (Option Compare Text): the extension's case does not matter, as on Windows.
            fileArray = Array.FindAll(dirInfo.GetFiles("*", System.IO.SearchOption.AllDirectories), Function(f) f.Name Like Extensio)
            EliminarArxiusS(fileArray)
        Else
            Dim fileArrayTmp() As System.IO.FileInfo
            fileArrayTmp = Array.FindAll(dirInfo.GetFiles("*", System.IO.SearchOption.AllDirectories), Function(f) f.Name Like Extensio)
            Dim len As Integer
            EliminarArxiusS(fileArrayTmp)
            len = fileArray.Length
            Array.Resize(fileArray, len + fileArrayTmp.Length)
            Array.Copy(fileArrayTmp, 0, fileArray, len, fileArrayTmp.Length)

        End If
    End Sub

    Private Sub EliminarArxiusS(ByRef fileArray() As System.IO.FileInfo)

        Dim newFileArray() As System.IO.FileInfo
        Dim Arxiu As System.IO.FileInfo
        Dim t As Integer

        If fileArray Is Nothing Then Exit Sub
        If fileArray.Length = 0 Then Exit Sub

        ReDim newFileArray(fileArray.Length)
        t = 0

        For Each Arxiu In fileArray
            If Not Arxiu.Name.StartsWith("S") Then
                newFileArray(t) = Arxiu
                t = t + 1
            End If
        Next

        Array.Resize(newFileArray, t)

        fileArray = newFileArray

    End Sub
End Class
