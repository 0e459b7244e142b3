' Moves tachograph download files through import into the database, archiving on disk, lookup and
' export. Integrate checks the file name and builds a file-info object through the FileTGD
' factory. It imports that object through pIntegrateDB only when it is not already integrated,
' then moves the source into a per-card or per-vehicle folder when storing is enabled in the
' engine settings, unless the result is Failed. Reintegrate deletes the database record by file
' name before importing again. GetPathFileName and the IsStored functions build paths with the
' same GestorPaths helpers that Store uses, and Export copies or zips a list of files such as the
' one FindTachoFiles collects.
Imports DigitalData.Dictionary
Imports eFormats = DigitalTacho.FileTGD.IFileInfo.eFormats
Imports DigitalTacho.FileTGD.Dictionary
Imports System.IO
Imports Ixtavex.DB
Imports ICSharpCode.SharpZipLib.Checksum
Imports ICSharpCode.SharpZipLib.Zip
Imports ICSharpCode.SharpZipLib.Core


Namespace Dominio
''' <summary>
''' Processament de Fitxers de l'aplicació
''' </summary> 
Public Class File

#Region "Privates"

    ''' <summary>
    ''' Picks the archive folder. Driver-card files go under the engine's driver root, keyed by
    ''' creation date and the card's Number14 value. Vehicle-unit files go under the vehicle root,
    ''' keyed by creation date and the Matricula value. Any other type raises ArgumentException, so
    ''' Store cannot place it.
    ''' </summary>
    Private Shared Function pStoredPath(ByVal _fileInfo As DigitalTacho.FileTGD.IFileInfo) As String

        If _fileInfo.IsDriverCard Then
            Return GestorPaths.GetDestinationPathXOF(Engine.Current.PathXof, _fileInfo.CreationDate, _fileInfo.ContentDC.Identification.FullCardNumber.CardNumber.Number14)
        ElseIf _fileInfo.IsVehicleUnit Then
            Return GestorPaths.GetDestinationPathVEH(Engine.Current.PathVeh, _fileInfo.CreationDate, _fileInfo.ContentVU.vuResumHeader.VehicleRegistration.Matricula)
        Else
            Throw New ArgumentException(My.Resources.Errors.TipoFicheroInvalido)
        End If

    End Function

#End Region

#Region "Integracions"

    ''' <summary>
    ''' Shortest overload: passes False for _PermetIntegracioWithoutInfo and discards the data file
    ''' id.
    ''' </summary>
    Public Shared Function Integrate(ByVal _pathFileName As String, ByVal _IsDescarregaRemota As Boolean, ByRef _resultMsg As String, ByRef _result As ProcessResult) As DigitalTacho.FileTGD.IFileInfo
        Return Integrate(_pathFileName, _IsDescarregaRemota, False, _resultMsg, _result)
    End Function
    
    ''' <param name="_PermetIntegracioWithoutInfo">
    ''' Proporciona la opción de importar un vehiculo incluso en ausencia de 1o obj AM
    ''' </param>
    ''' <returns>Syncronized File Info object in success, Nothing when fail</returns>
    Public Shared Function Integrate(ByVal _pathFileName As String, ByVal _IsDescarregaRemota As Boolean, _
                                     ByVal _PermetIntegracioWithoutInfo As Boolean, _
                                     ByRef _resultMsg As String, ByRef _result As ProcessResult) As DigitalTacho.FileTGD.IFileInfo

        ' The id is filled in ByRef by the full overload but is not handed back to this overload's
        ' caller.
        Dim _DataFileId As Integer = 0
        Return Integrate(_pathFileName, _IsDescarregaRemota, _PermetIntegracioWithoutInfo, _resultMsg, _result, _DataFileId)
    End Function


    ''' <param name="_PermetIntegracioWithoutInfo">
    ''' Proporciona la opción de importar un vehiculo incluso en ausencia de 1o obj AM
    ''' </param>
    ''' <returns>Syncronized File Info object in success, Nothing when fail</returns>
    Public Shared Function Integrate(ByVal _pathFileName As String, ByVal _IsDescarregaRemota As Boolean, _
                                     ByVal _PermetIntegracioWithoutInfo As Boolean, _
                                     ByRef _resultMsg As String, ByRef _result As ProcessResult, _
                                     ByRef _DataFileId As Integer) As DigitalTacho.FileTGD.IFileInfo

        Dim _fileInfo As DigitalTacho.FileTGD.IFileInfo
        Dim _fileName As String
        Dim _msg As String = String.Empty

        ' Only the name part goes to IsValidFileName; CreateNewInstance still receives the full
        ' path.
        _fileName = System.IO.Path.GetFileName(_pathFileName)


        ' Comprovar integritat del nom del fitxer i amplaçament
        If Not DigitalTacho.FileTGD.Factory.IsValidFileName(_fileName, _msg) Then
            ' On an invalid name it returns Nothing before any file object is created, so nothing
            ' is imported or moved.
            _resultMsg = My.Resources.Messages.NombreFicheroNoValido
            _result = ProcessResult.Failed
            Return Nothing
        End If


        ' Crea objecte de Info
        _fileInfo = DigitalTacho.FileTGD.Factory.CreateNewInstance(_pathFileName)

        ' Comprova l'existencia del fitxer en la BUD
        If Not ImportFileTGD.IsIntegrated(_fileInfo) Then

            ' Result, message and new data file id come back through the ByRef parameters set by
            ' pIntegrateDB.
            pIntegrateDB(_fileInfo, _IsDescarregaRemota, _PermetIntegracioWithoutInfo, _resultMsg, _result, _DataFileId)

        Else
            ' A file already in the database counts as Warning rather than Failed, so the store
            ' step below still moves it into the archive.
            _resultMsg = Engine.Current.MsgFicheroYaIntegrado
            _result = ProcessResult.Warning
        End If

        ' Copiar fitxer a disc
        If _result <> ProcessResult.Failed Then
            ' Storing runs for Successfull and Warning; a Failed import leaves the source file in
            ' place. After the name check the file-info object is returned for every outcome,
            ' Failed included.
            If Engine.Current.StoreFilesActivate Then
                Store(_fileInfo)
            End If
        End If

        ' retorn
        Return _fileInfo

    End Function


    ''' <summary>
    ''' Desintegration must succeed first; otherwise the message and result stay as DisintegrateDB
    ''' set them and nothing is imported.
    ''' </summary>
    Public Shared Sub Reintegrate(ByVal _fileInfo As DigitalTacho.FileTGD.IFileInfo, ByRef _resultMsg As String, ByRef _result As ProcessResult)

        ' Desintegra
        DisintegrateDB(_fileInfo.FileNameOfOriginalFormat, _resultMsg, _result)
        ' Stopping on any non-Successfull result avoids importing over a record that was not
        ' removed.
        If _result <> ProcessResult.Successfull Then
            Exit Sub
        End If

        ' Reimports as a local download with _PermetIntegracioWithoutInfo True, which per its
        ' parameter note allows a vehicle import without the first AM object.
        pIntegrateDB(_fileInfo, False, True, _resultMsg, _result)

    End Sub

    ''' <summary>
    ''' Finds the log record by file name and deletes it by id and TypeDV; a missing record or an id
    ''' below 1 is reported as not found.
    ''' </summary>
    Public Shared Sub DisintegrateDB(ByVal _fileName As String, ByRef _resultMsg As String, ByRef _result As ProcessResult)


        Dim _logItem As DataFile

        _logItem = DataFile.FindByFileName(_fileName)
        If _logItem Is Nothing OrElse _logItem.Id < 1 Then
            _resultMsg = Engine.Current.MsgFileNotFoundInDB
            _result = ProcessResult.Failed
            Exit Sub
        End If

        ' DoDelete returning False becomes Failed, with a message naming the file and the call
        ' that failed.
        If Not DataFile.DoDelete(_logItem.Id, _logItem.TypeDV) Then
            _resultMsg = Engine.Current.MsgDesintegrationError(_logItem.FileName, "doDelete()")
            _result = ProcessResult.Failed
            Exit Sub
        End If

        _resultMsg = Engine.Current.MsgDesintegrationOK
        _result = ProcessResult.Successfull

    End Sub

    ''' <summary>
    ''' Overload used by Reintegrate; the new data file id is discarded.
    ''' </summary>
    Private Shared Sub pIntegrateDB(ByVal _fileInfo As DigitalTacho.FileTGD.IFileInfo, ByVal _IsDescarregaRemota As Boolean, ByVal _PermetIntegracioWithoutInfo As Boolean, _
                                    ByRef _resultMsg As String, ByRef _result As ProcessResult)

        Dim _DataFileId As Integer = 0
        pIntegrateDB(_fileInfo, _IsDescarregaRemota, _PermetIntegracioWithoutInfo, _resultMsg, _result, _DataFileId)

    End Sub

    ''' <summary>
    ''' Turns the outcome of ImportFileTGD.DoImport into a result code and message for the caller.
    ''' </summary>
    Private Shared Sub pIntegrateDB(ByVal _fileInfo As DigitalTacho.FileTGD.IFileInfo, ByVal _IsDescarregaRemota As Boolean, ByVal _PermetIntegracioWithoutInfo As Boolean, _
                                    ByRef _resultMsg As String, ByRef _result As ProcessResult, ByRef _DataFileId As Integer)


        Dim _msg As String = String.Empty
        Dim _resultDiscardPrevDate As FileInfoIntegrated
        Dim _IntegratedWithRemovingPrev As Boolean = False

        ' DoImport reports a fatal error through MessageError on the returned object, extra
        ' information through _msg, and whether earlier data was removed through
        ' _IntegratedWithRemovingPrev.
        _resultDiscardPrevDate = ImportFileTGD.DoImport(_fileInfo, _IsDescarregaRemota, _PermetIntegracioWithoutInfo, _msg, _DataFileId, _IntegratedWithRemovingPrev)
        ' Any non-empty MessageError means Failed, and the text is prefixed with the engine's
        ' error message.
        If Not String.IsNullOrEmpty(_resultDiscardPrevDate.MessageError) Then
            _result = ProcessResult.Failed
            _resultMsg = Engine.Current.MsgError & ": " & _resultDiscardPrevDate.MessageError
            Exit Sub
        End If

        _result = ProcessResult.Successfull
        _resultMsg = Engine.Current.MsgIntegratedOK

        ' Extra information is appended in parentheses. With _msg "X" and the removal flag True
        ' the result is "<ok text> (X)" and Warning; with the flag False the text is the same but
        ' the result stays Successfull.
        If Not String.IsNullOrEmpty(_msg) Then
            _resultMsg &= " (" & _msg & ")"
            If _IntegratedWithRemovingPrev AndAlso _result = ProcessResult.Successfull Then
                _result = ProcessResult.Warning
            End If
        End If

    End Sub

#End Region

#Region "Guardat i carpetes"

    ''' <summary>
    ''' The source path comes from the parsed content object, while the archived name is
    ''' FileNameOfOriginalFormat, so the stored copy may be named differently from the source.
    ''' </summary>
    Public Shared Sub Store(ByVal _fileInfo As DigitalTacho.FileTGD.IFileInfo)
        Dim _destPathFile As String
        Dim _destPathStored As String
        Dim _sourcePathFile As String
        Dim _fileName As String

        _fileName = _fileInfo.FileNameOfOriginalFormat
        If _fileInfo.IsDriverCard Then
            _sourcePathFile = _fileInfo.ContentDC.PathFileName
        ElseIf _fileInfo.IsVehicleUnit Then
            _sourcePathFile = _fileInfo.ContentVU.PathFileName
        Else
            ' A file that is neither driver card nor vehicle unit fails here before any folder is
            ' created.
            Throw New Exception(Engine.Current.MsgBadFile)
        End If

        _destPathStored = pStoredPath(_fileInfo)

        ' The folder tree for that card or vehicle and date is created on its first file.
        If Not Directory.Exists(_destPathStored) Then
            Directory.CreateDirectory(_destPathStored)
        End If

        _destPathFile = Path.Combine(_destPathStored, _fileName)

        ' The move is a copy followed by a delete, handled in pMoureFitxer.
        pMoureFitxer(_sourcePathFile, _destPathFile)

    End Sub

    ''' <summary>
    ''' Steps: reject identical paths, compared upper-cased so case differences still match; back up
    ''' the source to the temp folder; copy to the destination without overwriting; delete the
    ''' source; remove the backup. Each failed check throws ErrorMoverFichero.
    ''' </summary>
    Private Shared Sub pMoureFitxer(ByVal origen As String, ByVal desti As String)

        'comprobamos que no están en la misma carpeta
        If origen.ToUpper = desti.ToUpper Then
            Throw New Exception(My.Resources.Errors.ErrorMoverFichero)
        End If

        'nos llevamos el fichero con el primer timestamp a la temporal
        Dim NombreFichero As String = Path.GetFileName(origen)
        ' The backup keeps only the file name and is overwritten, so two sources with the same
        ' name share one backup slot.
        Dim OrigenTemp As String = Path.Combine(Path.GetTempPath, NombreFichero)
        System.IO.File.Copy(origen, OrigenTemp, True)

        'comprobamos que se copio
        If Not System.IO.File.Exists(OrigenTemp) Then
            ' Without a backup the source is not touched.
            Throw New Exception(My.Resources.Errors.ErrorMoverFichero)
        End If

        ' If the destination already exists the copy throws and the exception is swallowed: the
        ' existing archived file is kept as is, and the source is still deleted below.
        Try

            'copiamos el fichero al destino
            System.IO.File.Copy(origen, desti, False)

        Catch ex As Exception
            'ya existe en destino porque no se integro (en destino)
            'ahora sin embargo si que va a permitirse la integracion y el borrado 
            'de misma forma que el sobreescribir en caso que se integre
            'lo borramos original
        End Try

        'comprobamos que se copio
        If Not System.IO.File.Exists(desti) Then
            ' The destination is absent after the copy attempt, so it aborts before deleting the
            ' source, which stays where it was.
            Throw New Exception(My.Resources.Errors.ErrorMoverFichero)
        End If

        'borrar el origen
        System.IO.File.Delete(origen)

        'comprobamos que se ha borrado
        If Not System.IO.File.Exists(desti) Then
            'El fichero no hay forma de moverlo, con un renombre, con el proceso lento de copiado
            'podemos asegurar que si existe en origen, debera existir en destino.
            'es decir, el borrado no funciona.
            'recuperamos original
            System.IO.File.Copy(OrigenTemp, origen)
            'lanzamos error
            Throw New Exception(My.Resources.Errors.ErrorMoverFichero)
        End If

        'eliminamos el temporal
        Try
            ' Failure to remove the temp backup is ignored; the move has already finished.
            System.IO.File.Delete(OrigenTemp)
            Exit Sub
        Catch ex As Exception
            'no es crítico que no se borre
            Exit Sub
        End Try
    End Sub

#End Region

#Region "Carga de nombre de fitxers"

    '''<remarks>Se añade para poder identificar si un DTFile esta guardado en disco</remarks>
    Public Shared Function GetPathFileName(ByVal _item As Reports.DTFile) As String

        ' Rebuilds the archive path of a DTFile from its TransferFileDate and the driver's card
        ' number or vehicle registration read from the database; an unknown id or type throws.
        Dim _path As String
        Dim _Xofer As Reports.Xofer
        Dim _Vehicle As Vehiculo

        Select Case _item.TypeDV

            Case DigitalTacho.Dictionary.eTypeDV.Driver

                ' The driver is read for the current user; an empty result throws rather than
                ' building a partial path.
                _Xofer = Reports.Xofer.DoRead(Engine.Current.User, _item.IdXofVeh)
                If _Xofer.IsEmpty Then
                    Throw New Exception("invalid xofer")
                End If

                _path = GestorPaths.GetDestinationPathXOF(Engine.Current.PathXof, _item.TransferFileDate, _Xofer.CardNumber14)

            Case DigitalTacho.Dictionary.eTypeDV.Vehicle

                ' The vehicle is looked up by the same IdXofVeh field, which holds a vehicle id
                ' for this type.
                _Vehicle = Vehiculo.FindById(_item.IdXofVeh)
                If _Vehicle.IsEmpty Then
                    Throw New Exception("invalid vehicle")
                End If

                _path = GestorPaths.GetDestinationPathVEH(Engine.Current.PathVeh, _item.TransferFileDate, _Vehicle.Matricula)

            Case Else
                Throw New Exception("invalid file type")
        End Select

        ' The stored file name is joined to the folder as it stands.
        Return Path.Combine(_path, _item.FileName)

    End Function

    ''' <summary>
    ''' True only when the rebuilt path exists; exceptions from GetPathFileName reach the caller.
    ''' </summary>
    Public Shared Function IsStored(ByVal _item As Reports.DTFile) As Boolean
        Dim _PathFileName As String

        ' Fuinicar el path
        _PathFileName = GetPathFileName(_item)

        ' Retornar si existeix o no
        Return System.IO.File.Exists(_PathFileName)

    End Function

    ''' <summary>
    ''' Same check for a driver-card file when the caller already has the card number and creation
    ''' date, so no database read is needed.
    ''' </summary>
    Public Shared Function IsStoredDC(ByVal _cardNumber14 As String, ByVal _creationDate As DateTime, ByVal _fileName As String) As Boolean
        Dim _path As String
        Dim _fileNamePath As String

        ' Genera el path
        _path = GestorPaths.GetDestinationPathXOF(Engine.Current.PathXof, _creationDate, _cardNumber14)
        _fileNamePath = Path.Combine(_path, _fileName)

        ' Retornar si existeix o no
        Return System.IO.File.Exists(_fileNamePath)

    End Function

    ''' <summary>
    ''' Vehicle counterpart of IsStoredDC, keyed by registration and creation date.
    ''' </summary>
    Public Shared Function IsStoredVU(ByVal _matricula As String, ByVal _creationDate As DateTime, ByVal _fileName As String) As Boolean
        Dim _path As String
        Dim _fileNamePath As String

        ' Genera el path
        _path = GestorPaths.GetDestinationPathVEH(Engine.Current.PathVeh, _creationDate, _matricula)
        _fileNamePath = Path.Combine(_path, _fileName)

        ' Retornar si existeix o no
        Return System.IO.File.Exists(_fileNamePath)

    End Function


#End Region

#Region "Exportació"

    ''' <summary>
    ''' Plain copying does not overwrite, so an existing file of the same name raises an IOException
    ''' and the remaining files are not copied; compression writes a single zip instead.
    ''' </summary>
    Public Shared Sub Export(ByVal _destPath As String, ByVal _files() As String, ByVal _compressFiles As Boolean)
        Dim _fileName As String

        If Not Directory.Exists(_destPath) Then
            Directory.CreateDirectory(_destPath)
        End If

        If _compressFiles Then

            pCompress(_destPath, _files)

        Else

            For Each _f As String In _files
                _fileName = System.IO.Path.GetFileName(_f)
                System.IO.File.Copy(_f, System.IO.Path.Combine(_destPath, _fileName))
            Next

        End If

    End Sub

    ''' <summary>
    ''' Writes all files into one zip in _destPath, named from the current date and time.
    ''' </summary>
    Private Shared Sub pCompress(ByVal _destPath As String, ByVal _files() As String)

        If Not Directory.Exists(_destPath) Then
            Directory.CreateDirectory(_destPath)
        End If

        Dim buffer() As Byte, fs As System.IO.FileStream, _file As String, crc As Crc32, ze As ZipEntry
        Dim ifle As Integer, NombreFichero As String
        Dim zipStream As ZipOutputStream

        ' The name follows the culture's short date and long time formats; only "/" and ":" are
        ' replaced, with underscores.
        Dim PathFichero As String = _destPath & "\Exportación_" & System.DateTime.Now.ToShortDateString.Replace("/", "_") & "_" & System.DateTime.Now.ToLongTimeString.Replace(":", "_") & ".zip"

        crc = New Crc32
        zipStream = New ZipOutputStream(System.IO.File.Create(PathFichero))
        Try
            ' Level 6 is a middle setting on SharpZipLib's 0 to 9 compression scale.
            zipStream.SetLevel(6)

            For Each _file In _files

                ' Each file is read whole into memory; the Int32 conversion caps a file at
                ' Int32.MaxValue bytes.
                fs = System.IO.File.OpenRead(_file)

                ' A VB array bound is the upper index, so a 1,000-byte file gives ReDim
                ' buffer(999), which is 1,000 bytes.
                ReDim buffer(System.Convert.ToInt32(fs.Length - 1))
                NombreFichero = System.IO.Path.GetFileName(_file)
                ze = New ZipEntry(NombreFichero)

                ifle = fs.Read(buffer, 0, buffer.Length)
                ze.DateTime = System.DateTime.Now
                ze.Size = fs.Length
                fs.Close()
                ' The CRC is reset for each entry so it covers only that file's bytes; Size and
                ' Crc are set before PutNextEntry so the entry header carries them.
                crc.Reset()
                crc.Update(buffer)
                ze.Crc = crc.Value
                zipStream.PutNextEntry(ze)
                zipStream.Write(buffer, 0, buffer.Length)

            Next

            ' Finish writes the zip's central directory; Close in Finally also closes the
            ' underlying file stream.
            zipStream.Finish()
        Finally
            If fs IsNot Nothing Then fs.Close()
            zipStream.Close()
        End Try
    End Sub

#End Region

#Region "Find Files"

    ''' <summary>
    ''' Searches the folder and all subfolders with six patterns: three formats each for driver
    ''' cards and vehicle units. Collection drops repeats ignoring case, so a file matched by two
    ''' patterns appears once, in the order its first pattern found it.
    ''' </summary>
    Public Shared Function FindTachoFiles(ByVal _path As String) As String()
        Dim _result As New Collection()
        Dim _pattern As String

        _pattern = DigitalTacho.FileTGD.Tools.GetSearchPattern(eFormats.DDD, eEquipmentType.DriverCard)
        _result.Add(Directory.GetFiles(_path, _pattern, SearchOption.AllDirectories))

        _pattern = DigitalTacho.FileTGD.Tools.GetSearchPattern(eFormats.ESM_CTO_NI, eEquipmentType.DriverCard)
        _result.Add(Directory.GetFiles(_path, _pattern, SearchOption.AllDirectories))

        _pattern = DigitalTacho.FileTGD.Tools.GetSearchPattern(eFormats.V1B, eEquipmentType.DriverCard)
        _result.Add(Directory.GetFiles(_path, _pattern, SearchOption.AllDirectories))

        _pattern = DigitalTacho.FileTGD.Tools.GetSearchPattern(eFormats.DDD, eEquipmentType.VehicleUnit)
        _result.Add(Directory.GetFiles(_path, _pattern, SearchOption.AllDirectories))

        _pattern = DigitalTacho.FileTGD.Tools.GetSearchPattern(eFormats.ESM_CTO_NI, eEquipmentType.VehicleUnit)
        _result.Add(Directory.GetFiles(_path, _pattern, SearchOption.AllDirectories))

        _pattern = DigitalTacho.FileTGD.Tools.GetSearchPattern(eFormats.V1B, eEquipmentType.VehicleUnit)
        _result.Add(Directory.GetFiles(_path, _pattern, SearchOption.AllDirectories))

        Return _result.Items

    End Function

    ''' <summary>
    ''' List of path strings that keeps only the first occurrence of each path; Exists scans the
    ''' whole list, so each Add costs time in proportion to the list size.
    ''' </summary>
    Private Class Collection
        Implements IDisposable

        Private m_items As List(Of String)

#Region "Constructors"

        Public Sub New()
            m_items = New List(Of String)
        End Sub

#End Region

#Region "Methods"

        Public Function Items() As String()
            Return m_items.ToArray
        End Function

        ''' <summary>
        ''' A repeat, compared ignoring case, is silently skipped.
        ''' </summary>
        Public Sub Add(ByVal _pathFileName As String)
            If Me.Exists(_pathFileName) Then Exit Sub
            m_items.Add(_pathFileName)
        End Sub

        ''' <summary>
        ''' The array overload is the one FindTachoFiles calls with each GetFiles result.
        ''' </summary>
        Public Sub Add(ByVal _pathFileName() As String)
            Dim _item As String

            For Each _item In _pathFileName
                Add(_item)
            Next

        End Sub

        Public Function Exists(ByVal _pathFileName As String) As Boolean

            For Each _item As String In m_items
                ' The third argument True makes the comparison ignore case.
                If String.Compare(_item, _pathFileName, True) = 0 Then
                    Return True
                End If
            Next

            Return False

        End Function

#End Region

#Region " IDisposable Support "
        ''' <summary>
        ''' Guards Dispose so the list is released once.
        ''' </summary>
        Private disposedValue As Boolean = False        ' Para detectar llamadas redundantes

        ' IDisposable
        Protected Overridable Sub Dispose(ByVal disposing As Boolean)
            ' After disposal m_items is Nothing, so Items, Add and Exists must not be called on a
            ' disposed instance.
            If Not Me.disposedValue Then
                If (m_items IsNot Nothing) Then
                    m_items.Clear()
                    m_items = Nothing
                End If
            End If
            Me.disposedValue = True
        End Sub

#Region " IDisposable Support "
        ' Visual Basic 2005 agrega este código para implementar de manera correcta el modelo Disposable.
        Public Sub Dispose() Implements IDisposable.Dispose
            ' No cambie este código. Coloque el código de limpieza en Dispose(ByVal disposing As Boolean).
            Dispose(True)
            GC.SuppressFinalize(Me)
        End Sub
#End Region
#End Region

    End Class

#End Region

End Class
End Namespace
