' Packs a list of files into a new zip archive inside a given folder, creating the folder first if
' it is missing. CompresBackUpTo names the archive from the current date and time and keeps that
' path in ZipFileName. It writes each file as one entry whose size and CRC32 are set before the
' entry header. On failure it returns False and leaves a code and message in nError and sError.
Option Compare Text
Option Explicit On
Imports System.Data.SqlClient
Imports System.IO

Public Class CompresBackup
    ''' <summary>
    ''' Last error code: 1 when the folder cannot be created, 2 when anything during zipping throws;
    ''' a later successful call does not clear it.
    ''' </summary>
    Private _nerror As Integer
    Private _serror As String
#Region " propietats"
    ReadOnly Property nError() As Object
        Get
            Return Me._nerror
        End Get
    End Property

    ReadOnly Property sError() As Object
        Get
            Return Me._serror
        End Get
    End Property

    Private m_zipFileName As String
    Public Property ZipFileName() As String
        Get
            Return m_zipFileName
        End Get
        Set(ByVal Value As String)
            m_zipFileName = Value
        End Set
    End Property

#End Region

    Public Function CompresBackUpTo(ByVal Directori As String, ByVal LlistaFiles() As System.IO.FileInfo) As Boolean
        If Ixtavex.Common.IO.Directory.Exists(Directori) = False Then
            Dim res As Boolean = Ixtavex.Common.IO.Directory.Create(Directori)

            If res = False Then
                Me._nerror = 1
                Me._serror = My.Resources.frmBackupsLocal.msgFolderNotCreated + " " + Directori
                Return False
            End If

        End If


        Try

            Dim crc As New ICSharpCode.SharpZipLib.Checksum.Crc32
            Dim strmZipOutputStream As ICSharpCode.SharpZipLib.Zip.ZipOutputStream

            Dim zipEntry As ICSharpCode.SharpZipLib.Zip.ZipEntry
            Dim strmFile As FileStream
            Dim byteBuffer() As Byte
            Dim sFile As String

            ' Slashes in the short date and colons in the long time become underscores so the name
            ' is a legal file name; the rest of the pattern follows the current culture.
            Me.ZipFileName = Directori & "\FilesBKP_" & Date.Now.ToShortDateString.Replace("/", "_") & "_" & Date.Now.ToLongTimeString.Replace(":", "_") & ".zip"

            'Create the Zip file (The Zip file must exist for the method to run)
            strmZipOutputStream = New ICSharpCode.SharpZipLib.Zip.ZipOutputStream(File.Create(Me.ZipFileName))

            'Set the compression level
            strmZipOutputStream.SetLevel(6)

            'Compress each file and save it to the Zip file
            For Each objfile As System.IO.FileInfo In LlistaFiles

                'Set the path of the file that is to be Zipped
                strmFile = File.OpenRead(objfile.FullName)

                ' An upper bound of Length - 1 gives exactly Length bytes, so a 10-byte file gets
                ' indexes 0 to 9 and an empty file a zero-length buffer; a file too long for Int32
                ' throws here and ends as error 2.
                ReDim byteBuffer(Convert.ToInt32(strmFile.Length - 1))

                'String inside the zip file
                sFile = objfile.FullName

                ' The entry name is the full source path, not a path relative to the target
                ' folder.
                zipEntry = New ICSharpCode.SharpZipLib.Zip.ZipEntry(sFile)

                strmFile.Read(byteBuffer, 0, byteBuffer.Length)

                zipEntry.DateTime = Date.Now
                zipEntry.Size = strmFile.Length
                strmFile.Close()
                ' Reset for each file so every entry's checksum covers only its own bytes.
                crc.Reset()
                crc.Update(byteBuffer)
                zipEntry.Crc = crc.Value
                strmZipOutputStream.PutNextEntry(zipEntry)

                strmZipOutputStream.Write(byteBuffer, 0, byteBuffer.Length)

            Next

            ' Finish writes the archive's central directory; Close also closes the stream opened
            ' by File.Create.
            strmZipOutputStream.Finish()
            strmZipOutputStream.Close()

        Catch ex As Exception
            Me._nerror = 2
            Me._serror = My.Resources.frmBackupsLocal.msgZipError
            Return False
        End Try

        Return True
    End Function

End Class
