' Maps a tachograph file name to one of six file classes, three VU and three DC, covering Spain,
' France and the rest of Europe. Both functions test the name patterns in the same fixed order and
' stop at the first match, so a name that several patterns accept goes to the earliest class.
' CreateNewInstance matches on the file name alone but builds the object from the full path.
Option Strict On
Imports System.IO

Namespace FileTGD

    Public Class Factory

        ''' <summary>
        ''' _msgError is handed to every check in turn, so after a False result it holds whatever
        ''' the checks left there.
        ''' </summary>
        Public Shared Function IsValidFileName(_fileName As String, ByRef _msgError As String) As Boolean

            If SpainFileVU.IsValidFormat(_fileName, _msgError) Then
                Return True
            End If

            If FranceFileVU.IsValidFormat(_fileName, _msgError) Then
                Return True
            End If

            If RestOfEuropeFileVU.IsValidFormat(_fileName, _msgError) Then
                Return True
            End If


            If SpainFileDC.IsValidFormat(_fileName, _msgError) Then
                Return True
            End If
            If FranceFileDC.IsValidFormat(_fileName, _msgError) Then
                Return True
            End If

            If RestOfEuropeFileDC.IsValidFormat(_fileName, _msgError) Then
                Return True
            End If

            Return False

        End Function
        ''' <summary>
        ''' Defaults to verifying the signature through the web service.
        ''' </summary>
        Public Shared Function CreateNewInstance(_pathFileName As String) As IFileInfo
            Return CreateNewInstance(_pathFileName, True)

        End Function

        Public Shared Function CreateNewInstance(_pathFileName As String, _VerifySignatureWebService As Boolean) As IFileInfo
            Dim vMsgError As String = String.Empty
            ' Only the name part is matched, so the directory part of the path cannot affect which
            ' class is chosen.
            Dim fileName As String = Path.GetFileName(_pathFileName)

            If SpainFileVU.IsValidFormat(fileName, vMsgError) Then
                Return New SpainFileVU(_pathFileName)
            End If

            If FranceFileVU.IsValidFormat(fileName, vMsgError) Then
                Return New FranceFileVU(_pathFileName)
            End If


            If RestOfEuropeFileVU.IsValidFormat(fileName, vMsgError) Then
                Return New RestOfEuropeFileVU(_pathFileName)
            End If

            ' Only the DC classes receive the signature flag; the VU classes are built from the
            ' path alone.
            If SpainFileDC.IsValidFormat(fileName, vMsgError) Then
                Return New SpainFileDC(_pathFileName, _VerifySignatureWebService)
            End If

            If FranceFileDC.IsValidFormat(fileName, vMsgError) Then
                Return New FranceFileDC(_pathFileName, _VerifySignatureWebService)
            End If
            'rest of Europa
            If RestOfEuropeFileDC.IsValidFormat(fileName, vMsgError) Then
                Return New RestOfEuropeFileDC(_pathFileName, _VerifySignatureWebService)
            End If

            ' Reached when no pattern matches; any message text from the checks is discarded.
            Throw New ArgumentException("invalid format")

        End Function

    End Class
End Namespace
