' Downloads a tachograph vehicle unit's data over a serial line and stores it as a TGD file.
' DataTransfer opens the port and runs pDataTransfer, which works through a fixed chain of stages:
' start, diagnosis, speed negotiation, preparation, data requests, exit and interrupt, and file
' generation. Each stage runs only if the stage it depends on succeeded. The nested Paquete class
' frames every request, pComunica exchanges it with retries, and Paquete.VerifyReceived checks the
' reply before its payload is appended to a temporary file. Progress, the current operation,
' errors and the identification read from the summary block all go into the shared StatusVU
' object, and events tell listeners when to read it.
Imports Ixtavex.CommUtil
Imports Ixtavex.CommUtil.Controls

Namespace FileTGD.VU
    ''' <summary>
    ''' One instance drives one port and holds per-download state in fields. DataTransfer resets the
    ''' read flag and the summary buffer on each call. The exit and interrupt flags are cleared only
    ''' by the constructor.
    ''' </summary>
    Class Communication
        Implements IDisposable

#Region "Definiciones"

#Region "Paquetes"
        ''' <summary>
        ''' Requests are the members from START to SUBMSG, and replies are those from RINICIO to
        ''' RESPUESTA_NEGATIVA. The range checks in pIsForSendAVU and IsForReceiveFromVU depend on
        ''' this declaration order, so a new member must go inside the correct block. Members
        ''' without an explicit value follow on from the one before, so START is 0,
        ''' DATOS_INCIDENTESFALLOS is 11 and SUBMSG is 17.
        ''' </summary>
        Friend Enum PaqueteEnum
            'Paquetes  para enviar
            START
            DIAGNOSIS
            VELOCIDAD_FIN
            VELOCIDAD_0
            VELOCIDAD_1
            VELOCIDAD_2
            VELOCIDAD_3
            VELOCIDAD_4
            PREPARATING
            DATOS_RESUMEN
            DATOS_ACTIVIDADES
            DATOS_INCIDENTESFALLOS
            DATOS_VELOCIDAD
            DATOS_TECNICOS
            DATOS_TARJETA
            SALIR
            INTERRUMPT
            SUBMSG
            'Respuestas
            RINICIO
            RDIAGNOSTICO
            RVELOCIDAD
            RPREPARACION
            ''' <summary>
            ''' RSALIR is pinned to 11, the same value as DATOS_INCIDENTESFALLOS. This is why the
            ''' exit request expects DATOS_INCIDENTESFALLOS as its reply, and why GetPackType
            ''' reports the one-byte 0x77 reply under that member.
            ''' </summary>
            RSALIR = 11
            ''' <summary>
            ''' RDATOS is 22 and RINTERRUMPIR is 24, so RESPUESTA_NEGATIVA, ERROR and NADA become
            ''' 25, 26 and 27; no member has the value 23.
            ''' </summary>
            RDATOS = 22
            RINTERRUMPIR = 24
            'Otros
            RESPUESTA_NEGATIVA
            [ERROR]
            NADA
        End Enum
#End Region

#Region "Respuesta Negativas"
        ''' <summary>
        ''' Negative-response codes as they appear in byte 6 of a reply whose byte 4 is 0x7F.
        ''' GetPackType accepts a negative reply only when that byte equals one of the nonzero
        ''' members here. IsNegativeResponse treats NADA (0) as a wildcard that matches any code.
        ''' </summary>
        Friend Enum RESPUESTANEGATIVA
            NADA = &H0
            SERVICIO_NO_ADMITIDO = &H11
            SUBFUNCION_NO_ADMITIDA = &H12
            LONGITUD_MENSAJE_INCORRECTA = &H13
            ENVIO_NO_ACEPTADO = &H10
            ERROR_SECUENCIA_O_CONDICION_INCORRECTA = &H22
            ''' <summary>
            ''' pComunica treats FALTA_RESPUESTA and DATOS_NO_DISPONIBLES (below) as wait replies.
            ''' On either one it keeps listening for the real answer without resending, instead of
            ''' counting the exchange as failed.
            ''' </summary>
            FALTA_RESPUESTA = &H50
            PETICION_NO_ADMISIBLE = &H31
            DATOS_NO_DISPONIBLES = &H78
            RECHAZO_GENERAL = &HFA
        End Enum
#End Region

        ''' <summary>
        ''' Baud rates indexed by speed step. Index 0 (9600) opens the port. Negotiation tries only
        ''' indices 1 to Length - 2, which are 19200, 38400 and 57600, so 115200 is never requested.
        ''' </summary>
        Private Shared ReadOnly m_PortSpeed() As Integer = {9600, 19200, 38400, 57600, 115200}
#End Region

#Region "Eventos"
        ''' <summary>Progreso</summary>
        Public Event UpdateProgressChanged()
        ''' <summary>Inicio del proceso</summary>
        Public Event BeginOperation()
        ''' <summary>Fin del proceso</summary>
        Public Event EndOperation()
#End Region

#Region "Privados"

        ''' <summary>
        ''' Status object supplied by the caller and kept by reference. This class writes progress,
        ''' the current operation, errors, identification data and byte counts into it, and event
        ''' handlers read them back.
        ''' </summary>
        Private m_Status As StatusVU = Nothing
        ''' <summary>
        ''' Offset of the first payload byte in a data reply that carries a trep byte and two
        ''' sequence bytes after the four-byte header.
        ''' </summary>
        Private Const RDATOS_PRIMER_DATO As Integer = 8
        Private m_PortName As String
        Private m_SerialPort As CommRS232b = Nothing

        ''' <summary>
        ''' Index into m_PortSpeed of the last speed the unit accepted during negotiation.
        ''' </summary>
        Private m_indiceVelocidad As Integer = 0
        ''' <summary>
        ''' Number of activity days to request, counted back from the latest date in the summary; it
        ''' also sizes the progress bar.
        ''' </summary>
        Private m_daysToDownload As Integer = 0
        Private m_downloadDetailedSpeed As Boolean = False

        ''' <summary>
        ''' Directory that receives the temporary file and the final renamed file. m_FilePath2 is an
        ''' optional second directory that gets a copy, and the copy is skipped when it is blank.
        ''' </summary>
        Private m_FilePath As String = String.Empty    '-- Path-> C:\Temp
        Private m_FilePath2 As String = String.Empty
        ''' <summary>
        ''' Naming format passed to ResumData.GetName to build the final file name.
        ''' </summary>
        Private m_FormatFileName As IFileInfo.eFormats


        ''' <summary>
        ''' Set when the exit or interrupt reply is accepted. While a flag is set, pConnectionExit
        ''' or pConnectionInterrumpt returns early, so each request succeeds at most once per
        ''' instance.
        ''' </summary>
        Private m_SendExit As Boolean = False
        Private m_SendInterrumpt As Boolean = False
        ''' <summary>
        ''' Cleared by UserBreak and pClose. pIsCommunicateOK, the retry loop in pComunica and the
        ''' submessage loop all test it, so clearing it stops the exchange at the next test.
        ''' </summary>
        Private m_ReadContinue As Boolean
        ''' <summary>
        ''' Holds the 437-byte summary payload gathered across reply packets. m_ResumDataCount is
        ''' the number of bytes filled so far, and pDataTransferSend requires it to be exactly 437.
        ''' </summary>
        Private m_ResumData() As Byte
        Private m_ResumDataCount As Integer

        ''' <summary>
        ''' Full path of the temporary output file, and the short name derived from the summary
        ''' header that the final file receives.
        ''' </summary>
        Private m_TempFileOutput As String = String.Empty
        Private m_ShortNameTGD As String = String.Empty
#End Region

        ''' <summary>
        ''' Set by Dispose(Boolean) on its first call.
        ''' </summary>
        Private m_disposedValue As Boolean = False
#Region "Log"
        Private Sub pLogError(ByVal _Message As String)
            LogFile.LogError(_Message)
        End Sub
        Private Shared Sub pLogFile(ByVal _Message As String)
            LogFile.LogEvent(_Message)
        End Sub
#End Region

#Region "Barra de progreso"
        Private Sub pProgressBar_Begin()

            ' The nine fixed steps are the six stage steps added in pDataTransfer (start, verify,
            ' speed, prepare, close, generate) plus the three data blocks always requested
            ' (summary, technical, incidents). One step is added per requested day and one for
            ' detailed speed. Example: 7 days with detailed speed gives 9 + 7 + 1 = 17 steps.
            Dim _Steps As Integer = 9 + m_daysToDownload

            If m_downloadDetailedSpeed Then _Steps += 1

            m_Status.BeginProcess(_Steps)
        End Sub
        Private Sub pProgressBar_End()
            m_Status.EndProcess()
        End Sub
        ''' <summary>
        ''' Advances the shared status first and raises UpdateProgressChanged afterwards, so a
        ''' listener always sees the incremented count.
        ''' </summary>
        Private Sub pProgressBar_Add()
            m_Status.AddStep()
            RaiseEvent UpdateProgressChanged()
        End Sub
#End Region

#Region "Bloque BeginOpertion/EndOperation"
        Private Sub pBeginOperation(ByVal _Step As StatusVU.eOperation)
            pBeginOperation(_Step, String.Empty)
        End Sub
        ''' <summary>
        ''' Stores the operation and its optional value, such as a day's date, in the status before
        ''' raising BeginOperation, so handlers can read which operation started. The log text is
        ''' built only when logging is enabled. _Value must not be Nothing, because its Length is
        ''' read in that case; callers pass String.Empty when there is no value.
        ''' </summary>
        Private Sub pBeginOperation(ByVal _Step As StatusVU.eOperation, ByVal _Value As String)

            Dim _OperationText As String

            If LogFile.IsLogEnabled Then
                _OperationText = _Step.ToString

                If (_Value.Length > 0) Then
                    _OperationText &= " (" & _Value & ")"
                End If

                LogFile.LogCRLF()
                LogFile.LogOperation("****** Start: " & _OperationText & "******")
            End If

            m_Status.CurrentOperation = _Step
            m_Status.CurrentOperationValue = _Value
            RaiseEvent BeginOperation()
        End Sub
        ''' <summary>
        ''' Only raises EndOperation. The status keeps the last operation and value until the next
        ''' pBeginOperation overwrites them.
        ''' </summary>
        Private Sub pEndOperation()
            RaiseEvent EndOperation()
        End Sub
#End Region

#Region "Control de errores"
        ''' <summary>
        ''' Genera un error general
        ''' </summary>
        Private Sub pSeveralError(ByVal _Error As StatusVU.eErrors)
            ' Uses the enum member's name as the message text.
            pSeveralError(_Error, _Error.ToString)
        End Sub
        ''' <summary>
        ''' Genera un error general con su explicación
        ''' </summary>
        Private Sub pSeveralError(ByVal _Error As StatusVU.eErrors, ByVal _Message As String)
            ' Once a user break has been recorded, later errors are neither stored nor logged, so
            ' the status keeps reporting the cancellation rather than the failures it causes
            ' downstream. Otherwise each call overwrites the previous error, so the last failing
            ' step is what the status shows.
            If (m_Status.LastError <> StatusVU.eErrors.CierrePorUsuario) Then
                m_Status.LastError = _Error
                m_Status.LastErrorText = _Message
                pLogError(_Message)
            End If
        End Sub
#End Region

#Region "New"
        ''' <summary>
        ''' Creates the serial wrapper at 9600 baud, even parity, 8 data bits and one stop bit, but
        ''' does not open it; DataTransfer opens it. The status object must not be Nothing, because
        ''' nearly every method writes to it.
        ''' </summary>
        Public Sub New(ByVal _PortName As String, ByVal _DaysToDownload As Integer, ByVal _DownloadDetailedSpeed As Boolean, ByVal _FilePath As String, ByVal _FilePath2 As String, ByVal _FormatFileName As IFileInfo.eFormats, ByVal _StatusVU As StatusVU)
            m_PortName = _PortName
            m_daysToDownload = _DaysToDownload
            m_downloadDetailedSpeed = _DownloadDetailedSpeed
            m_FilePath = _FilePath
            m_FilePath2 = _FilePath2
            m_FormatFileName = _FormatFileName
            m_Status = _StatusVU


            m_indiceVelocidad = 0
            m_ReadContinue = True
            m_SendInterrumpt = False
            m_SendExit = False
            m_SerialPort = New CommRS232b(_PortName, m_PortSpeed(m_indiceVelocidad), System.IO.Ports.Parity.Even, 8, System.IO.Ports.StopBits.One)
            ' New Byte(436) allocates 437 elements, indices 0 to 436, which is exactly the summary
            ' size checked later.
            m_ResumData = New Byte(436) {}
            m_ResumDataCount = 0
        End Sub
#End Region

#Region "UserBreak"
        ''' <summary>
        ''' Acts only while the status reports a process in progress. Clearing m_ReadContinue makes
        ''' pComunica's retry loop and the data loops stop at their next test, and pIsCommunicateOK
        ''' then fails every later stage. Recording CierrePorUsuario stops any later error from
        ''' replacing it.
        ''' </summary>
        Public Sub UserBreak()
            If (m_Status.InProcess) Then
                m_ReadContinue = False
                pSeveralError(StatusVU.eErrors.CierrePorUsuario)
            End If
        End Sub
#End Region

#Region "Destroy"
        ''' <summary>
        ''' Adds nothing to the base finalizer; Dispose suppresses it.
        ''' </summary>
        Protected Overrides Sub Finalize()
            MyBase.Finalize()
        End Sub
#End Region

#Region "Transferencia de datos"
        ''' <summary>
        ''' Entry point for one download. It deletes any leftover temporary file, resets the read
        ''' flag and the summary buffer, and sizes the progress bar. The stages run only if the port
        ''' opens, and the port is then closed afterwards. pProgressBar_End runs whether or not
        ''' opening succeeded. Stage failures are reported through the status rather than through a
        ''' return value.
        ''' </summary>
        Public Sub DataTransfer()

            ' Fixed temporary name inside m_FilePath. It is renamed only after a successful
            ' download, so a previous run's leftover is removed first.
            m_TempFileOutput = IO.Path.Combine(m_FilePath, "temporal.xxx")
            If IO.File.Exists(m_TempFileOutput) Then
                IO.File.Delete(m_TempFileOutput)
            End If

            m_ReadContinue = True
            m_ResumData = New Byte(436) {}
            m_ResumDataCount = 0

            pProgressBar_Begin()
            If pOpen() Then
                pDataTransfer()
                pClose()
            End If
            pProgressBar_End()
        End Sub

        ''' <summary>
        ''' On failure, the wrapper's own error text is recorded and no stage runs.
        ''' </summary>
        Private Function pOpen() As Boolean

            LogFile.LogOperation("Open LocalPort: " & m_SerialPort.ToString)
            'Abrir puerto y comprobar Handshaking
            If Not m_SerialPort.Open() Then
                pSeveralError(StatusVU.eErrors.Connexion, m_SerialPort.LastError)
                Return False
            End If

            Return True
        End Function
        ''' <summary>
        ''' Clears m_ReadContinue before closing, so no loop keeps talking to a closed port.
        ''' </summary>
        Private Sub pClose()

            LogFile.LogOperation("Close " & m_SerialPort.ToString)
            m_ReadContinue = False
            m_SerialPort.Close()
        End Sub


        ''' <summary>
        ''' Runs the stages in order, each gated by the flag the previous one set. Start and verify
        ''' share the InicioDeDescarga operation, followed by speed negotiation, preparation,
        ''' download into the temporary file, closing, and file generation. The closing stage
        ''' depends only on the start, so exit and interrupt are still sent when verification,
        ''' negotiation, preparation or download failed.
        ''' </summary>
        Private Sub pDataTransfer()

            LogFile.LogOperation("DataTransfer on directory '" & m_FilePath & " " & m_FilePath2 & "'")

            Dim There_is_connexion As Boolean = False
            Dim There_is_ConnexionVerified As Boolean = False
            Dim There_is_NegotiatedSpeed As Boolean = False
            Dim There_is_Preparing As Boolean = False
            Dim There_is_DataDownloaded As Boolean = False

            pBeginOperation(StatusVU.eOperation.InicioDeDescarga)

            'Comenzar conexión con tacógrafo
            Try
                pProgressBar_Add()
                There_is_connexion = pConnectionStart()
                If Not There_is_connexion Then
                    pSeveralError(StatusVU.eErrors.Connexion, "Non connected.")
                End If
            Catch ex As Exception
                pSeveralError(StatusVU.eErrors.Connexion, ex.Message)
            End Try

            'Verificar conexión
            If There_is_connexion Then
                Try
                    pProgressBar_Add()
                    There_is_ConnexionVerified = pConnectionVerify()
                    If Not There_is_ConnexionVerified Then
                        pSeveralError(StatusVU.eErrors.Connexion, "Non established connection.")
                    End If
                Catch ex As Exception
                    pSeveralError(StatusVU.eErrors.Connexion, ex.Message)
                End Try
            End If
            pEndOperation()

            'Negociar la velocidad de la conexión
            If There_is_ConnexionVerified Then
                pBeginOperation(StatusVU.eOperation.NegociandoVelocidad)
                pProgressBar_Add()
                There_is_NegotiatedSpeed = pConnectionSpeedNegotiating()
                If There_is_NegotiatedSpeed Then
                    ' Shows the port's baud rate after negotiation with a suffix, for example
                    ' "38400bps".
                    m_Status.VelocidadDeTransferencia = CStr(m_SerialPort.BaudRate) & "bps"
                Else
                    m_Status.VelocidadDeTransferencia = String.Empty
                    pSeveralError(StatusVU.eErrors.Connexion, "Non baudrate negotiated.")
                End If
                pEndOperation()
            End If

            'Preparación de la comunicación
            If There_is_NegotiatedSpeed Then
                pBeginOperation(StatusVU.eOperation.PrepararConnexion)
                pProgressBar_Add()
                Try
                    There_is_Preparing = pConnectionPreparing()
                    If Not There_is_Preparing Then
                        pSeveralError(StatusVU.eErrors.Connexion, "Non prepared connection")
                    End If
                Catch ex As Exception
                    pSeveralError(StatusVU.eErrors.Connexion, ex.Message)
                End Try
                pEndOperation()
            End If

            'Descargar datos
            If There_is_Preparing Then
                ' The writer goes to the temporary file. It is renamed only if every requested
                ' block downloads, because There_is_DataDownloaded gates file generation.
                Using _FileStream As IO.FileStream = IO.File.OpenWrite(m_TempFileOutput)
                    Using _Writer As IO.BinaryWriter = New IO.BinaryWriter(_FileStream)
                        Try
                            ' False means a block failed or the summary was rejected. The reason
                            ' has already been recorded in the status by the time this returns.
                            There_is_DataDownloaded = pDataTransferSend(_Writer)
                            _Writer.Flush()
                            _Writer.Close()
                            _FileStream.Close()
                        Catch ex As Exception
                            If _Writer IsNot Nothing Then
                                _Writer.Flush()
                                _Writer.Close()
                            End If
                            If _FileStream IsNot Nothing Then
                                _FileStream.Close()
                            End If
                            pSeveralError(StatusVU.eErrors.EscrituraFichero, ex.Message)
                        End Try
                    End Using
                End Using
            End If

            'Fin de las comunicaciones
            If There_is_connexion Then
                pBeginOperation(StatusVU.eOperation.CerrarConnexion)
                pProgressBar_Add()
                ' Exit is sent before interrupt. Each is skipped if the port is closed or that
                ' request was already acknowledged. Neither result changes the outcome of the
                ' download.
                pConnectionExit()
                pConnectionInterrumpt()
                pEndOperation()
            End If

            'Generar el fichero
            If There_is_DataDownloaded Then
                pBeginOperation(StatusVU.eOperation.GenerarFichero)
                pProgressBar_Add()
                ' The rename must happen before the copy, because pDoCopy reads the final path
                ' that pChangeNameTGD stores in the status.
                pChangeNameTGD()
                pDoCopy()
                pEndOperation()
            End If
        End Sub

        ''' <summary>
        ''' Requests the summary first, because its content decides the file name and the range of
        ''' days. It then sends one activity request per day, then technical data, incidents and
        ''' faults, and detailed speed only when enabled. Any failing request stops the remaining
        ''' ones and returns False, leaving a partial temporary file.
        ''' </summary>
        Private Function pDataTransferSend(ByRef _Writer As IO.BinaryWriter) As Boolean

            'Si la cabera no es correcta se sale
            If Not pWrite_DataComm(_Writer, PaqueteEnum.DATOS_RESUMEN, StatusVU.eOperation.DescargaResumenDatos) Then
                Return False
            End If
            ' The summary must fill the 437-byte buffer exactly. pExtractDataResum stops at 437,
            ' so a smaller count means the replies carried fewer payload bytes than expected.
            If m_ResumDataCount <> 437 Then
                pSeveralError(StatusVU.eErrors.Connexion, "ResumHeader invalid (A)")
                Return False
            End If

            ' Parsed as first-generation data; the header is used only if Validate accepts it.
            Dim _ResumHeader As New VU.ResumData(m_ResumData, DigitalTacho.FileTGD.Dictionary.eGenerationTacho.G1)
            If _ResumHeader.Validate = False Then
                pSeveralError(StatusVU.eErrors.Connexion, "ResumHeader invalid (B)")
                Return False
            End If

            m_Status.Country = _ResumHeader.Pais
            m_Status.Matricula = _ResumHeader.Matricula
            m_Status.BastidorNumber = _ResumHeader.BastidorNumber
            m_Status.FechaAnterior = _ResumHeader.FechaAnterior
            m_Status.FechaMaxima = _ResumHeader.FechaMax
            m_Status.FechaMinima = _ResumHeader.FechaMin
            m_Status.FechaOperacion = _ResumHeader.FechaOperacion
            ' The short name depends on both the summary content and the format chosen by the
            ' caller. It is used for the final file and for the copy.
            m_ShortNameTGD = _ResumHeader.GetName(m_FormatFileName)


            Dim _Log As String = "VU-Identification: " & m_ShortNameTGD
            LogFile.LogCRLF()
            LogFile.LogOperation(_Log)
            ' Si hay parametros de descarga, tomo los valores de estos.
            Dim _Fecha As Date = _ResumHeader.FechaMin.Date
            ' The start day is the later of the summary's earliest date and the latest date minus
            ' (days - 1). Example: latest date the 10th with 7 days gives the 4th, unless the
            ' earliest recorded date is after the 4th, in which case that date is used. With 0
            ' days the start lands one day after the latest, so no day is requested.
            If _ResumHeader.FechaMax.Date.AddDays(-(m_daysToDownload - 1)) > _Fecha Then
                _Fecha = _ResumHeader.FechaMax.Date.AddDays(-(m_daysToDownload - 1))
            End If

            '-- Escribimos en el fichero la actividad diaria del conductor
            _Log = "Read ActivityData:  Start=" & _Fecha.ToString("d") & " End=" & _ResumHeader.FechaMax.Date.ToString("d") & " Days=" & ((_ResumHeader.FechaMax.Date - _Fecha).TotalDays + 1)
            LogFile.LogOperation(_Log)

            ' The latest date is included. A day refused with a negative reply still returns True
            ' from pWrite_DataConnection, so only transport or verification failures stop the
            ' loop.
            Do While _Fecha <= _ResumHeader.FechaMax.Date
                If Not pWrite_DataActDay(_Writer, _Fecha) Then Return False
                _Fecha = _Fecha.AddDays(1)
            Loop

            '-- Escribir el resto de datos
            If pWrite_DataComm(_Writer, PaqueteEnum.DATOS_TECNICOS, StatusVU.eOperation.DescargaDatosTecnicos) = False Then Return False
            If pWrite_DataComm(_Writer, PaqueteEnum.DATOS_INCIDENTESFALLOS, StatusVU.eOperation.DescargaIncidencias) = False Then Return False
            If m_downloadDetailedSpeed Then
                If pWrite_DataComm(_Writer, PaqueteEnum.DATOS_VELOCIDAD, StatusVU.eOperation.DescargaVelocidades) = False Then Return False
            End If

            Return True
        End Function

        ''' <summary>
        ''' Overwrites any file of the same name in the second directory. A failed copy is recorded
        ''' as a file-writing error, while the main file stays where pChangeNameTGD put it.
        ''' </summary>
        Private Sub pDoCopy()
            ' Master File
            If m_FilePath2.Trim.Length = 0 Then Return

            Dim _FileName As String = System.IO.Path.Combine(m_FilePath2, m_ShortNameTGD)
            Try
                If IO.File.Exists(_FileName) Then IO.File.Delete(_FileName)

                IO.File.Copy(m_Status.PathFileNameTGD, _FileName)
            Catch ex As Exception
                pSeveralError(StatusVU.eErrors.EscrituraFichero, ex.Message)
            End Try
        End Sub
        ''' <summary>
        ''' Replaces any existing file that has the final name, then moves the temporary file into
        ''' place. The status path is updated only if the move succeeds, so pDoCopy copies nothing
        ''' new after a failed move.
        ''' </summary>
        Private Sub pChangeNameTGD()
            Dim _FileNameNew As String = System.IO.Path.Combine(m_FilePath, m_ShortNameTGD)

            Try
                If IO.File.Exists(_FileNameNew) Then IO.File.Delete(_FileNameNew)
                IO.File.Move(m_TempFileOutput, _FileNameNew)
                m_Status.PathFileNameTGD = _FileNameNew
            Catch ex As Exception
                pSeveralError(StatusVU.eErrors.EscrituraFichero, ex.Message)
            End Try
        End Sub

#Region "Comunicación - Paquetes"
        ''' <summary>
        ''' The port must be open and no break or close may have been requested.
        ''' </summary>
        Private Function pIsCommunicateOK() As Boolean
            If Not m_SerialPort.IsOpen OrElse m_ReadContinue = False Then
                Return False
            End If
            Return True
        End Function

        ''' <summary>
        ''' Sends the fixed start frame and accepts only the exact RINICIO reply that GetPackType
        ''' recognizes. The trep and sequence arguments are 0 because neither is checked for this
        ''' kind.
        ''' </summary>
        Private Function pConnectionStart() As Boolean

            If Not pIsCommunicateOK() Then Return False

            LogFile.LogCRLF()
            LogFile.LogOperation("ConnectionStart")

            Dim _Verify As Paquete.VerifyRet
            Dim _Data() As Byte = pComunica(PaqueteEnum.START, New Byte() {}, False)
            _Verify = Paquete.VerifyReceived(PaqueteEnum.START, 0, 0, _Data)

            LogFile.LogOperation("ConnectionStart (Ret=" & _Verify.TextResponse & ")")
            Return _Verify.Ok

        End Function
        ''' <summary>
        ''' Same pattern as the start stage: a fixed diagnosis frame, accepted only when the reply
        ''' matches the exact RDIAGNOSTICO pattern.
        ''' </summary>
        Private Function pConnectionVerify() As Boolean

            If Not pIsCommunicateOK() Then Return False

            LogFile.LogCRLF()
            LogFile.LogOperation("ConnectionVerify")

            Dim _Verify As Paquete.VerifyRet
            Dim _Data() As Byte = pComunica(PaqueteEnum.DIAGNOSIS, New Byte() {}, False)
            _Verify = Paquete.VerifyReceived(PaqueteEnum.DIAGNOSIS, 0, 0, _Data)
            LogFile.LogOperation("ConnectionVerify (Ret=" & _Verify.TextResponse & ")")
            Return _Verify.Ok
        End Function
        ''' <summary>
        ''' Steps up through indices 1 to 3, requesting each speed in turn. After each acceptance it
        ''' sends VELOCIDAD_FIN, which expects no reply, pauses, and switches the local port, so the
        ''' next request goes out at the newly agreed rate. The first refusal ends the loop and
        ''' keeps the last accepted speed. Example: accepted at 19200 and 38400 but refused at 57600
        ''' leaves the port at 38400 and returns True; refused at 19200 leaves 9600 and returns
        ''' False.
        ''' </summary>
        Private Function pConnectionSpeedNegotiating() As Boolean

            If Not pIsCommunicateOK() Then Return False

            LogFile.LogCRLF()
            LogFile.LogOperation("ConnectionSpeedNegotiating")

            Dim _PaqueteVelocidad As PaqueteEnum
            Dim _Speed As Integer
            Dim _Verify As Paquete.VerifyRet
            Dim _SpeedTo As String
            Dim _Data As Byte()
            Dim _Resultado As Boolean = False

            Dim _ContinueOK As Boolean = True
            Dim _Idx As Integer
            For _Idx = 1 To (m_PortSpeed.Length - 2)
                If (_ContinueOK AndAlso m_ReadContinue) = False Then Exit For

                _Speed = m_PortSpeed(_Idx)
                ' GetVelocitat maps index 1 to VELOCIDAD_1, and so on for the other indices.
                _PaqueteVelocidad = Paquete.GetVelocitat(CByte(_Idx))
                _SpeedTo = "To: " & _Speed.ToString & " Current:" & m_SerialPort.BaudRate.ToString
                pLogFile("- " & _SpeedTo)
                System.Threading.Thread.Sleep(100)
                _Data = pComunica(_PaqueteVelocidad, New Byte() {}, False)
                _Verify = Paquete.VerifyReceived(_PaqueteVelocidad, 0, 0, _Data)
                pLogFile("- " & _SpeedTo & " (Ret=" & _Verify.TextResponse & ")")

                If _Verify.Ok Then
                    m_indiceVelocidad = _Idx
                    ' Fin de negociación de velocidad
                    _Data = pComunica(PaqueteEnum.VELOCIDAD_FIN, New Byte() {}, False)
                    System.Threading.Thread.Sleep(100)
                    ' The local rate changes only after VELOCIDAD_FIN has been sent at the old
                    ' rate.
                    m_SerialPort.BaudRate = _Speed
                    _Resultado = True
                Else
                    _ContinueOK = False
                End If
            Next

            LogFile.LogOperation("ConnectionSpeedNegotiating:  " & m_SerialPort.BaudRate & "bps")
            Return _Resultado
        End Function
        ''' <summary>
        ''' A fixed preparation frame, accepted only when the reply is the exact RPREPARACION
        ''' pattern; data requests follow only after it succeeds.
        ''' </summary>
        Private Function pConnectionPreparing() As Boolean

            If Not pIsCommunicateOK() Then Return False

            LogFile.LogCRLF()
            LogFile.LogOperation("ConnectionPreparing")

            Dim _Verify As Paquete.VerifyRet

            Dim _Data As Byte() = pComunica(PaqueteEnum.PREPARATING, New Byte() {}, False)
            _Verify = Paquete.VerifyReceived(PaqueteEnum.PREPARATING, 0, 0, _Data)

            LogFile.LogOperation("ConnectionPreparing (Ret=" & _Verify.TextResponse & ")")
            Return _Verify.Ok
        End Function
        ''' <summary>
        ''' Unlike the earlier stages, this does not test m_ReadContinue itself. pComunica's loop
        ''' does test it, so after a break or close no frame is sent, and the empty reply fails
        ''' verification.
        ''' </summary>
        Private Function pConnectionExit() As Boolean

            If (Not m_SerialPort.IsOpen) OrElse (m_SendExit) Then Return False

            LogFile.LogCRLF()
            LogFile.LogOperation("ConnectionExit")

            Dim _Verify As Paquete.VerifyRet
            Dim _Data() As Byte = pComunica(PaqueteEnum.SALIR, New Byte() {}, False)
            _Verify = Paquete.VerifyReceived(PaqueteEnum.SALIR, 0, 0, _Data)

            LogFile.LogOperation("ConnectionExit (Ret=" & _Verify.TextResponse & ")")

            If _Verify.Ok Then
                m_SendExit = True
            End If

            Return _Verify.Ok
        End Function
        ''' <summary>
        ''' Same shape as pConnectionExit, with its own flag. After a user break it likewise sends
        ''' nothing and returns False.
        ''' </summary>
        Private Function pConnectionInterrumpt() As Boolean
            If (Not m_SerialPort.IsOpen) OrElse (m_SendInterrumpt) Then Return False

            LogFile.LogCRLF()
            LogFile.LogOperation("ConnectionInterrumpt")

            Dim _Verify As Paquete.VerifyRet
            Dim _Data() As Byte = pComunica(PaqueteEnum.INTERRUMPT, New Byte() {}, False)
            _Verify = Paquete.VerifyReceived(PaqueteEnum.INTERRUMPT, 0, 0, _Data)

            LogFile.LogOperation("ConnectionInterrumpt (Ret=" & _Verify.TextResponse & ")")

            If _Verify.Ok Then
                m_SendInterrumpt = True
            End If

            Return _Verify.Ok
        End Function

        ''' <summary>
        ''' Converts the day to seconds since 1 January 1970 and packs them into four bytes. ForSend
        ''' copies these into bytes 6 to 9 of the activity request. The formatted date becomes the
        ''' operation value that listeners see.
        ''' </summary>
        Private Function pWrite_DataActDay(ByRef _Writer As IO.BinaryWriter, ByVal _Fecha As Date) As Boolean

            Dim Param1secs As UInt32 = UtilRecuperar.Fecha2Seg1_1_1970(_Fecha)
            Dim _DataParam1() As Byte = UtilRecuperar.UInt32toByteArray(Param1secs)

            Dim _OperationValue As String = String.Format("{0:dd/MM/yyyy}", _Fecha)
            Return pWrite_DataNative(_Writer, PaqueteEnum.DATOS_ACTIVIDADES, _DataParam1, StatusVU.eOperation.DescargaActividades, _OperationValue)
        End Function

        ''' <summary>
        ''' For data requests that take no parameter: an empty parameter array and no operation
        ''' value.
        ''' </summary>
        Private Function pWrite_DataComm(ByRef _Writer As IO.BinaryWriter, ByVal _p As PaqueteEnum, ByVal _Operation As StatusVU.eOperation) As Boolean
            Return pWrite_DataNative(_Writer, _p, New Byte() {}, _Operation, String.Empty)
        End Function
        ''' <summary>
        ''' Common wrapper for every data block. It checks the link, starts an operation and
        ''' advances progress before downloading. On failure it records a TransferData error named
        ''' after the packet kind, and it always ends the operation. If the link check fails, it
        ''' returns False without recording anything.
        ''' </summary>
        Private Function pWrite_DataNative(ByRef _Writer As IO.BinaryWriter, ByVal _p As PaqueteEnum, ByVal _DatosEnvio() As Byte, ByVal _Operation As StatusVU.eOperation, ByVal _OperationValue As String) As Boolean

            If Not pIsCommunicateOK() Then Return False

            Dim _Result As Boolean

            pBeginOperation(_Operation, _OperationValue)
            pProgressBar_Add()
            _Result = pWrite_DataConnection(_Writer, _p, _DatosEnvio)
            If _Result = False Then
                pSeveralError(StatusVU.eErrors.TransferData, _p.ToString)
            End If
            pEndOperation()

            Return _Result
        End Function
        ''' <summary>
        ''' Downloads one data block. The first reply answers the request itself. If that reply's
        ''' length byte is 0xFF, the block continues in submessages, each requested with 83 76 and a
        ''' two-byte sequence number starting at 2, until a reply shorter than 260 bytes arrives.
        ''' Each accepted payload is appended to the file after a two-byte block header; card data
        ''' is the only block that gets no header.
        ''' </summary>
        Private Function pWrite_DataConnection(ByRef _Writer As IO.BinaryWriter, ByVal _p As PaqueteEnum, ByVal _Data() As Byte) As Boolean

            ' Only the six data request kinds are handled; any other kind returns False before
            ' anything is sent.
            If Not Paquete.HasForData(_p) Then Return False

            Dim _DatosRecibidos() As Byte
            Dim _DatosEnvio() As Byte
            Dim _ContinuarLeyendoTGD As Boolean
            Dim _BytesExtraidos As Integer
            Dim _verifyRet As Paquete.VerifyRet
            ' Sequence 1 stands for the initial request, so the first submessage asks for 2.
            Dim Secuencia As UInt16 = 1
            Dim Trep As Byte = Paquete.GetTrep(_p)

            _DatosRecibidos = pComunica(_p, _Data, False)
            _verifyRet = Paquete.VerifyReceived(_p, Trep, Secuencia, _DatosRecibidos)
            If Not _verifyRet.Ok Then
                ' A negative reply to an activity-day request counts as an empty day: nothing is
                ' written and the download moves on to the next day. Any other verification
                ' failure ends the block.
                If _p = PaqueteEnum.DATOS_ACTIVIDADES AndAlso _verifyRet.HasServerError Then
                    Return True
                End If
                Return False
            End If

            _ContinuarLeyendoTGD = False
            _BytesExtraidos = 0

            ' Los datos de la Tarjeta no se guardan en el TGD
            If _p <> PaqueteEnum.DATOS_TARJETA Then
                _Writer.Write(CByte(&H76)) '(0x76) Cabecera donde se indica que vienen los datos de la VU
                'Nuevo formato de TGD
                'Segundo byte indica el tipo de información que se va a escribir a continuación
                Select Case _p
                    Case PaqueteEnum.DATOS_RESUMEN
                        _Writer.Write(CByte(&H1)) '(0x1) Cabecera donde se indica que vienen datos del resumen
                    Case PaqueteEnum.DATOS_ACTIVIDADES
                        _Writer.Write(CByte(&H2)) '(0x2) Cabecera donde se indica que vienen datos de ActivityDailyData
                    Case PaqueteEnum.DATOS_INCIDENTESFALLOS
                        _Writer.Write(CByte(&H3)) '(0x3) Cabecera donde se indica que vienen datos de incidentes y fallos
                    Case PaqueteEnum.DATOS_VELOCIDAD
                        _Writer.Write(CByte(&H4)) '(0x4) Cabecera donde se indica que vienen datos de velocidad
                    Case PaqueteEnum.DATOS_TECNICOS
                        _Writer.Write(CByte(&H5)) '(0x5) Cabecera donde se indica que vienen datos técnicos
                End Select
            End If
            ' The summary payload is copied into m_ResumData so pDataTransferSend can parse it,
            ' and it is written to the file as well.
            If _p = PaqueteEnum.DATOS_RESUMEN Then
                '-- Extraer los datos del resumen
                _BytesExtraidos = pExtractDataResum(_DatosRecibidos)
                pLogFile("ExtractedDataResum (Ret=" & CStr(_BytesExtraidos) & ")")
            End If

            ' A full 260-byte reply (length byte 0xFF) means more data follows, and a shorter one
            ' is the last, so this flag is True for the last packet. The first packet's payload
            ' offset depends on it: 6 when it is the only packet, 8 when more follow.
            _ContinuarLeyendoTGD = _DatosRecibidos.Length < 260
            pSaveDataOnDisk(_DatosRecibidos, _Writer, _ContinuarLeyendoTGD)

            ' Submessage body: 0x83 (the SUBMSG SID), then 0x76, then the sequence high and low
            ' bytes, which are filled in on each pass.
            _DatosEnvio = New Byte() {&H83, 0, 0, 0}

            ' Continues while the last accepted reply had length byte 0xFF, the last packet has
            ' not yet arrived, and no break has been requested.
            Do While _verifyRet.ResponseLengthOk = &HFF AndAlso _ContinuarLeyendoTGD = False AndAlso m_ReadContinue
                If _ContinuarLeyendoTGD = True Then
                    Secuencia = &HFFFF
                Else
                    Secuencia += 1
                End If

                ' Example: sequence 2 gives the body 83 76 00 02, and sequence 300 gives 83 76 01
                ' 2C.
                _DatosEnvio(1) = &H76
                _DatosEnvio(2) = (Secuencia And &HFF00) >> 8
                _DatosEnvio(3) = (Secuencia And &HFF)
                ' The flag is False inside the loop, so pComunica always waits for this
                ' submessage's reply.
                _DatosRecibidos = pComunica(PaqueteEnum.SUBMSG, _DatosEnvio, _ContinuarLeyendoTGD) ' Continuar

                ' Length is tested before verification, so a reply shorter than 260 bytes ends the
                ' loop after its payload is saved. A failed verification returns False instead.
                _ContinuarLeyendoTGD = _DatosRecibidos.Length < 260
                _verifyRet = Paquete.VerifyReceived(PaqueteEnum.SUBMSG, Trep, Secuencia, _DatosRecibidos)
                If _verifyRet.Ok Then
                    If _p = PaqueteEnum.DATOS_RESUMEN Then
                        _BytesExtraidos = pExtractDataResum(_DatosRecibidos)
                        pLogFile("ExtractedDataResum (Ret=" & CStr(_BytesExtraidos) & ")")
                    End If
                    ' Submessage payloads always start at offset 8, after the trep byte and the
                    ' two sequence bytes.
                    pSaveDataOnDisk(_DatosRecibidos, _Writer, False)
                Else
                    Return False
                End If
            Loop

            Return True
        End Function
        ''' <summary>
        ''' Sends a frame and reads its reply into a 260-byte buffer, the largest possible frame: 4
        ''' header bytes, up to 255 data bytes (byte 3) and a checksum. It sends up to three times
        ''' and reads each reply as the header first, then byte 3 plus one more bytes. It returns
        ''' the reply trimmed to its length, or an empty array when sending fails, all attempts
        ''' fail, or a break is requested.
        ''' </summary>
        Private Function pComunica(ByVal _p As PaqueteEnum, ByVal datosPaqueteEnvio() As Byte, ByVal esUltimoSubmensaje As Boolean) As Byte()
            Dim _Result(259) As Byte
            Dim _BytesRecibidos As Integer
            Dim _BytesRecibidosCopy As Integer = 0
            Dim _PaqueteParaEnviar() As Byte = Paquete.ForSend(_p, datosPaqueteEnvio)
            Dim _SendCommand As Integer
            Dim _Secuencia As Integer
            Dim _Finished As Boolean
            Dim _SendNew As Boolean

            Dim _BytesParaEnviar As Integer = _PaqueteParaEnviar.Length
            ' Gap between sends, and the base timeout for the header; the timeout for the body is
            ' scaled to its size later.
            Dim _TimeOutMaxEntreEnvios As Integer = 50
            Dim _TimeOutMaxEntreBytes As Integer = 1000

            _Secuencia = 0
            _Finished = False
            _SendNew = False
            ' _Secuencia counts sends, not replies. A wait reply sets _SendNew, so the next pass
            ' only reads, without resending or using up an attempt.
            Do While _Secuencia < 3 AndAlso _Finished = False AndAlso m_ReadContinue
                Dim _BytesRecibidosCuerpo As Integer = 0
                Dim _longitudPaqueteRecibido As Integer = 0
                _BytesRecibidosCopy = 0
                _BytesRecibidos = 0
                m_SerialPort.IntervalNextSend = _TimeOutMaxEntreEnvios
                If _SendNew = False Then
                    ' The input buffer is cleared before each send, so bytes left from earlier are
                    ' not taken as this reply.
                    m_SerialPort.ClearBuffer()
                    pLogFile("Port.SendData # " & CStr(_Secuencia) & " Type:" & _p.ToString & " size:" & _BytesParaEnviar.ToString & " " & UtilRecuperar.BytesToHexString(_PaqueteParaEnviar, _PaqueteParaEnviar.Length))
                    _SendCommand = m_SerialPort.SendData(_PaqueteParaEnviar)
                    If _SendCommand < 0 Then
                        pLogError(m_SerialPort.LastError)
                        Return New Byte() {}
                    End If
                    _Secuencia += 1   '-- Hay que enviar el paquete al menos 3 veces
                End If
                _SendNew = False
                ' VELOCIDAD_FIN, and a submessage flagged as last, are sent without waiting for
                ' any reply; the call finishes right after sending.
                If _p = PaqueteEnum.VELOCIDAD_FIN OrElse (_p = PaqueteEnum.SUBMSG AndAlso esUltimoSubmensaje) Then
                    pLogFile("CommRecv: Package without answer.")
                    _Finished = True
                Else
                    '--------------------------------------------------------------------------------
                    '----- Leer la cabera del paquete
                    m_SerialPort.IntervalNextResponse = _TimeOutMaxEntreBytes + 80
                    _BytesRecibidos = m_SerialPort.Receive(_Result, 0, 4)
                    If (LogFile.IsLogEnabled) Then
                        If _BytesRecibidos >= 0 Then
                            pLogFile("Receive: (offset=0 size=" & CStr(_BytesRecibidos) & ")")
                        Else
                            pLogError("Receive: " & m_SerialPort.LastError)
                        End If
                    End If
                    '--------------------------------------------------------------------------------

                    _longitudPaqueteRecibido = _Result(3) + 1

                    '----- Leer el resto de bytes del paquete
                    If _BytesRecibidos = 4 AndAlso _longitudPaqueteRecibido > 0 Then
                        ' Byte 3 plus one covers the data and the checksum. Example: a header with
                        ' byte 3 = 0x10 means 17 more bytes, making a 21-byte frame; 0xFF means
                        ' 256 more, filling all 260 bytes.
                        _BytesRecibidosCopy = _BytesRecibidos + _longitudPaqueteRecibido
                        ' The body timeout grows with the expected size at 20 per byte, so 17
                        ' bytes give 340.
                        m_SerialPort.IntervalNextResponse = _longitudPaqueteRecibido * 20
                        _BytesRecibidosCuerpo = m_SerialPort.Receive(_Result, 4, _longitudPaqueteRecibido)

                        If (LogFile.IsLogEnabled) Then
                            If _BytesRecibidos >= 0 Then
                                pLogFile("Receive: (offset=4 size=" & CStr(_BytesRecibidosCuerpo) & ")")
                            Else
                                pLogError("Receive: " & m_SerialPort.LastError)
                            End If
                        End If

                        ' The exchange finishes only when the full body arrives. A short read
                        ' leads to another send while attempts remain.
                        If _longitudPaqueteRecibido = _BytesRecibidosCuerpo Then
                            _Finished = True
                        End If
                    End If

                    '-- Si me piden que espere.
                    If _Finished Then
                        ' Wait replies (FALTA_RESPUESTA or DATOS_NO_DISPONIBLES for this packet's
                        ' SID) do not finish the exchange. The real reply is expected later, so
                        ' the next pass reads without resending.
                        If Paquete.IsNegativeResponse(_Result, RESPUESTANEGATIVA.FALTA_RESPUESTA, Paquete.GetSID(_p)) OrElse Paquete.IsNegativeResponse(_Result, RESPUESTANEGATIVA.DATOS_NO_DISPONIBLES, Paquete.GetSID(_p)) Then
                            _Finished = False
                            _SendNew = True
                        End If
                    End If

                    '----- Verificar el checksum
                    If Not _Finished Then
                        ' The checksum is checked here only to decide whether a wait reply should
                        ' lengthen the header timeout. Other incomplete replies simply lead to the
                        ' next attempt.
                        If (_BytesRecibidos > 0 OrElse _BytesRecibidosCuerpo > 0) Then
                            If _BytesRecibidos + _BytesRecibidosCuerpo = _BytesRecibidosCopy Then
                                If Paquete.GetCheckSum(_Result, _BytesRecibidosCopy, True) = _Result(_BytesRecibidos + _BytesRecibidosCuerpo - 1) Then
                                    If _SendNew Then
                                        _TimeOutMaxEntreBytes = 5000
                                        pLogFile("CommRecv: Recibida Respuesta Negativa => se esperan datos.")
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            Loop

            ' No complete reply: callers get an empty array, which VerifyReceived rejects as
            ' NoFromVU.
            If _Finished = False Then
                Return New Byte() {}
            End If

            pLogFile("CommRecv: TotalOfBytes:" & (_BytesRecibidosCopy).ToString & " " & UtilRecuperar.BytesToHexString(_Result, _BytesRecibidosCopy))
            ' For frames without a reply, _BytesRecibidosCopy is still 0, so SubArray is asked for
            ' zero bytes.
            Return UtilRecuperar.SubArray(_Result, 0, _BytesRecibidosCopy)
        End Function

        ''' <summary>
        ''' Copies a data reply's payload into m_ResumData. It skips the first 8 bytes (header, trep
        ''' and two sequence bytes) and the final checksum, hence Length - 9, and stops once 437
        ''' bytes are held. It returns the number of bytes copied. Example: a 260-byte packet adds
        ''' 251 bytes, and a following packet can add at most 186 more.
        ''' </summary>
        Private Function pExtractDataResum(ByVal datos() As Byte) As Integer
            Dim longitudDatos As Integer = datos.Length - 9

            Dim _Result As Integer = 0
            For i As Integer = 0 To longitudDatos - 1
                If (m_ResumDataCount >= 437) Then Exit For
                m_ResumData(m_ResumDataCount) = datos(i + RDATOS_PRIMER_DATO)
                m_ResumDataCount += 1
                _Result += 1
            Next i

            Return _Result
        End Function

        ''' <summary>Añade al fichero generico los datos</summary>
        Private Function pSaveDataOnDisk(ByVal datos() As Byte, ByVal writer As IO.BinaryWriter, ByVal esMensajeCompleto As Boolean) As Integer

            ' Writes the payload of one reply, starting at offset 6 for a single complete reply or
            ' 8 when the reply carries sequence bytes, and stopping before the checksum. Example:
            ' a 260-byte submessage writes 260 - 8 - 1 = 251 bytes, and a 40-byte single reply
            ' writes 40 - 6 - 1 = 33. Replies of 9 bytes or fewer write nothing. Write failures
            ' are recorded but not rethrown.
            Dim connection_longitudDatos As Integer = datos.Length
            Dim longitudDatosEscritura As Integer

            If connection_longitudDatos <= 9 Then Return 0
            Dim _HeaderPaquete As Integer
            If esMensajeCompleto Then
                _HeaderPaquete = 6
            Else
                _HeaderPaquete = 8
            End If

            longitudDatosEscritura = connection_longitudDatos - _HeaderPaquete - 1
            If LogFile.IsLogEnabled Then
                Dim _Log As String
                _Log = "(offset:" & _HeaderPaquete.ToString
                _Log &= " len:" & longitudDatosEscritura.ToString & ")"
                _Log &= " " & UtilRecuperar.BytesToHexString(datos, _HeaderPaquete, longitudDatosEscritura)

                pLogFile("SavedOnDisk: " & _Log)
            End If

            Try
                writer.Write(datos, _HeaderPaquete, longitudDatosEscritura)
                ' DownloadBytes counts payload bytes only, not headers or checksums.
                m_Status.DownloadBytes += longitudDatosEscritura
            Catch ex As Exception
                pSeveralError(StatusVU.eErrors.EscrituraFichero, ex.Message)
            End Try

            Return longitudDatosEscritura
        End Function
#End Region

        ''' <summary>
        ''' Permite gestionar los paquetes de datos
        ''' </summary>
        Private Class Paquete

            ''' <summary>
            ''' Result of checking one reply. Its constructor is private, so the three factory
            ''' methods are the only way to build one. Ok is derived from the reply's length byte,
            ''' so a success always carries that byte, while a failure carries text and possibly a
            ''' server code.
            ''' </summary>
            Public Class VerifyRet
                Private m_TextError As String = String.Empty
                Private m_ServerNumberError As Byte = 0
                Private m_ResponseLengthOk As Byte = 0
                Private Sub New()
                End Sub
                ''' <summary>
                ''' Failure with text only: Ok and HasServerError are both False.
                ''' </summary>
                Public Shared Function GetError(ByVal _TextError As String) As Paquete.VerifyRet
                    Dim _Result As New Paquete.VerifyRet
                    _Result.m_TextError = _TextError
                    Return _Result
                End Function
                ''' <summary>
                ''' Failure caused by a negative reply. The code is kept so callers can test
                ''' HasServerError, and it is shown in hex in the text.
                ''' </summary>
                Public Shared Function GetErrorServer(ByVal _NumberError As Byte) As Paquete.VerifyRet
                    Dim _Result As New Paquete.VerifyRet
                    _Result.m_TextError = "ServerError: " & Hex(_NumberError)
                    _Result.m_ServerNumberError = _NumberError
                    Return _Result
                End Function
                ''' <summary>
                ''' Success marker; a length byte of 0 would read as not Ok.
                ''' </summary>
                Public Shared Function GetResponseOk(ByVal _ResponseLength As Byte) As Paquete.VerifyRet
                    Dim _Result As New Paquete.VerifyRet
                    _Result.m_ResponseLengthOk = _ResponseLength
                    Return _Result
                End Function

                Public ReadOnly Property TextResponse() As String
                    Get
                        ' Reports "Ok" on success, so the error text is used only for failures.
                        If Me.Ok Then Return "Ok"
                        Return m_TextError
                    End Get
                End Property
                ''' <summary>
                ''' True only for a negative reply with a nonzero code.
                ''' </summary>
                Public ReadOnly Property HasServerError() As Boolean
                    Get
                        Return m_ServerNumberError > 0
                    End Get
                End Property
                ''' <summary>
                ''' Length byte (byte 3) of an accepted reply. A value of 0xFF tells
                ''' pWrite_DataConnection that more submessages follow.
                ''' </summary>
                Public ReadOnly Property ResponseLengthOk() As Byte
                    Get
                        Return m_ResponseLengthOk
                    End Get
                End Property
                Public ReadOnly Property Ok() As Boolean
                    Get
                        Return m_ResponseLengthOk > 0
                    End Get
                End Property
            End Class

            ''' <summary>
            ''' Requests are the enum members from START to SUBMSG.
            ''' </summary>
            Private Shared Function pIsForSendAVU(ByVal p As Communication.PaqueteEnum) As Boolean
                If p < PaqueteEnum.START OrElse p > PaqueteEnum.SUBMSG Then Return False
                Return True
            End Function
            Public Shared Function GetCheckSum(ByVal _Data() As Byte, ByVal yaCS As Boolean) As Byte
                Return GetCheckSum(_Data, _Data.Length, yaCS)
            End Function
            ''' <summary>
            ''' Sum of the bytes modulo 256, leaving out the last byte when it is the checksum
            ''' itself. Example: 80 EE F0 02 36 01 sums to 663, and 663 mod 256 = 151 = 0x97, which
            ''' is the final byte of the summary request.
            ''' </summary>
            Public Shared Function GetCheckSum(ByVal _Data() As Byte, ByVal _Size As Integer, ByVal _existeByteCS As Boolean) As Byte
                If _existeByteCS Then _Size -= 1

                Dim _Acumulador As Integer = 0
                For i As Integer = 0 To _Size - 1
                    _Acumulador += _Data(i)
                Next
                Return CByte(_Acumulador Mod 256)
            End Function

            ''' <summary>
            ''' Checks a reply step by step: minimum size and the 80 F0 EE prefix; a recognized
            ''' type; for a negative reply, the SID at byte 5 must match and byte 6 is returned as a
            ''' server error; the expected reply type; total length equal to byte 3 + 5; the
            ''' checksum; trep for data replies; and trep plus sequence for submessages. Only then
            ''' does it return Ok with byte 3. Example: a 260-byte reply needs byte 3 = 0xFF.
            ''' </summary>
            Public Shared Function VerifyReceived(ByVal _PacketSended As PaqueteEnum, ByVal trep As Byte, ByVal secuencia As UInt16, ByVal datosRecibidosRespuesta() As Byte) As Paquete.VerifyRet

                If datosRecibidosRespuesta.Length < 5 OrElse IsForReceiveFromVU(datosRecibidosRespuesta) = False Then
                    Return VerifyRet.GetError("NoFromVU")
                End If

                Dim tipoMensaje As PaqueteEnum = GetPackType(datosRecibidosRespuesta)
                If (tipoMensaje = PaqueteEnum.ERROR) Then
                    Return VerifyRet.GetError("PACKETERROR")
                End If

                If (tipoMensaje = PaqueteEnum.RESPUESTA_NEGATIVA) Then
                    If GetSID(_PacketSended) <> datosRecibidosRespuesta(5) Then   ' SID
                        Return VerifyRet.GetError("INVALID_RESPONSE")
                    End If

                    Return VerifyRet.GetErrorServer(datosRecibidosRespuesta(6))
                End If

                Dim _PacketTypeExpected As PaqueteEnum = Paquete.PaqueteCualSeraRespuesta(_PacketSended)
                If _PacketTypeExpected <> tipoMensaje Then
                    Return VerifyRet.GetError("RESPONSE_NO_ESPARATE")
                End If

                Dim _LongitudPaquete As Integer = datosRecibidosRespuesta.Length
                ' Total length is 4 header bytes, byte 3 data bytes and one checksum byte.
                If _LongitudPaquete = (datosRecibidosRespuesta(3) + 5) = False Then
                    Return VerifyRet.GetError("INCORRECT_LENGTH")
                End If

                If datosRecibidosRespuesta(_LongitudPaquete - 1) <> GetCheckSum(datosRecibidosRespuesta, True) Then
                    Return VerifyRet.GetError("INVALID_CHECKSUM")
                End If

                ' trep links the data reply to the block requested, for example 2 for activities.
                If tipoMensaje = Communication.PaqueteEnum.RDATOS AndAlso HasForData(_PacketSended) AndAlso datosRecibidosRespuesta(5) <> GetTrep(_PacketSended) Then
                    Return VerifyRet.GetError("PACKET_DATA_INVALID")
                End If

                If _PacketSended = Communication.PaqueteEnum.SUBMSG Then
                    ' The sequence at bytes 6 and 7 must match the one requested, so a repeated or
                    ' skipped packet is rejected.
                    If secuencia <> UtilRecuperar.Bytes2UInt16(datosRecibidosRespuesta, 6) OrElse trep <> datosRecibidosRespuesta(5) Then
                        Return VerifyRet.GetError("INVALID_SEQUENCE")
                    End If
                End If

                Return VerifyRet.GetResponseOk(datosRecibidosRespuesta(3))
            End Function

            ''' <summary>
            ''' Builds the frame for a request. Fixed requests return constant frames with their
            ''' checksum already in place. Activity requests take a 4-byte date parameter and
            ''' submessages a 4-byte body, and both have their checksum computed. Unknown kinds, or
            ''' parameters of the wrong size, give an empty array.
            ''' </summary>
            Public Shared Function ForSend(ByVal _p As PaqueteEnum, ByVal _Data() As Byte) As Byte()
                If Not pIsForSendAVU(_p) Then Return New Byte() {}

                Dim _Result As Byte()
                Dim _FinalData As Byte()
                Dim _SizeReserved As Integer = 0
                Dim _Size As Integer = 0
                Dim _idx As Integer

                Select Case _p
                    Case Communication.PaqueteEnum.START
                        Return New Byte() {&H81, &HEE, &HF0, &H81, &HE0}
                    Case Communication.PaqueteEnum.DIAGNOSIS
                        Return New Byte() {&H80, &HEE, &HF0, &H2, &H10, &H81, &HF1}
                    Case Communication.PaqueteEnum.VELOCIDAD_FIN
                        Return New Byte() {&H80, &HEE, &HF0, 3, &H87, 2, 3, &HED}

                        '-- Funcion VELOCIDAD = 0x87
                    Case Communication.PaqueteEnum.VELOCIDAD_0
                        Return New Byte() {&H80, &HEE, &HF0, &H4, &H87, 1, 1, 1, &HEC}
                    Case Communication.PaqueteEnum.VELOCIDAD_1
                        Return New Byte() {&H80, &HEE, &HF0, &H4, &H87, 1, 1, 2, &HED}
                    Case Communication.PaqueteEnum.VELOCIDAD_2
                        Return New Byte() {&H80, &HEE, &HF0, &H4, &H87, 1, 1, 3, &HEE}
                    Case Communication.PaqueteEnum.VELOCIDAD_3
                        Return New Byte() {&H80, &HEE, &HF0, &H4, &H87, 1, 1, 4, &HEF}
                    Case Communication.PaqueteEnum.VELOCIDAD_4
                        Return New Byte() {&H80, &HEE, &HF0, &H4, &H87, 1, 1, 5, &HF0}

                        '-- Funcion PREPARACION= 0x35
                    Case Communication.PaqueteEnum.PREPARATING
                        Return New Byte() {&H80, &HEE, &HF0, &HA, &H35, 0, 0, 0, 0, 0, &HFF, &HFF, &HFF, &HFF, &H99}

                        '-- Funcion LEER_TRS = 0x36 subfuncion
                    Case Communication.PaqueteEnum.DATOS_RESUMEN
                        Return New Byte() {&H80, &HEE, &HF0, &H2, &H36, 1, &H97}
                    Case Communication.PaqueteEnum.DATOS_ACTIVIDADES
                        _SizeReserved = _Data.Length
                        ' Any other parameter length leaves the Select and returns an empty frame.
                        If _SizeReserved = 4 Then
                            _FinalData = New Byte() {&H80, &HEE, &HF0, &H6, &H36, 2, 0, 0, 0, 0, 0}
                            _FinalData(6) = _Data(0)
                            _FinalData(7) = _Data(1)
                            _FinalData(8) = _Data(2)
                            _FinalData(9) = _Data(3)
                            _Result = _FinalData
                            ' _Result is the same array as _FinalData, so the checksum lands in
                            ' byte 10 of the frame being returned.
                            _Result(10) = GetCheckSum(_FinalData, True)
                            Return _Result
                        End If
                    Case Communication.PaqueteEnum.DATOS_INCIDENTESFALLOS
                        Return New Byte() {&H80, &HEE, &HF0, &H2, &H36, 3, &H99}
                    Case Communication.PaqueteEnum.DATOS_VELOCIDAD
                        Return New Byte() {&H80, &HEE, &HF0, &H2, &H36, 4, &H9A}
                    Case Communication.PaqueteEnum.DATOS_TECNICOS
                        Return New Byte() {&H80, &HEE, &HF0, &H2, &H36, 5, &H9B}
                    Case Communication.PaqueteEnum.DATOS_TARJETA
                        Return New Byte() {&H80, &HEE, &HF0, &H2, &H36, 6, &H9C}

                        '-- Funcion SALIR = 0x37
                    Case Communication.PaqueteEnum.SALIR
                        Return New Byte() {&H80, &HEE, &HF0, 1, &H37, &H96}
                        '-- Funcion INTERRUMPT = 0x82
                    Case Communication.PaqueteEnum.INTERRUMPT
                        Return New Byte() {&H80, &HEE, &HF0, 1, &H82, &HE1}

                        '-- SUBMENSAJE
                    Case Communication.PaqueteEnum.SUBMSG
                        _SizeReserved = _Data.Length
                        ' 9 bytes: the 80 EE F0 prefix, length 4, the four body bytes and the
                        ' checksum. Example: the body 83 76 00 02 gives 861 mod 256 = 0x5D.
                        _Size = 9
                        If _SizeReserved <> 4 Then
                            Return New Byte() {}
                        End If
                        ReDim _Result(_Size - 1)
                        _Result(0) = &H80
                        _Result(1) = &HEE
                        _Result(2) = &HF0
                        _Result(3) = CByte(_SizeReserved)
                        For _idx = 0 To (_SizeReserved) - 1
                            _Result(_idx + 4) = _Data(_idx)
                        Next
                        _Result(_Size - 1) = GetCheckSum(_Result, True)
                        Return _Result

                End Select
                Return New Byte() {}
            End Function

            ''' <summary>
            ''' Builds reply frames with the 80 F0 EE prefix that GetPackType and VerifyReceived
            ''' expect. Data replies set the length to the payload size plus 2, for the 0x76 SID and
            ''' the trep. Negative replies put the SID in byte 5 and the code in byte 6.
            ''' </summary>
            Public Shared Function ForReceive(ByVal _p As PaqueteEnum, ByVal _TrepSID As Byte, ByVal _Data() As Byte) As Byte()
                If Not Paquete.IsForReceiveFromVU(_p) Then
                    Return New Byte() {}
                End If

                Select Case _p
                    Case Communication.PaqueteEnum.RINICIO
                        Return New Byte() {&H80, &HF0, &HEE, &H3, &HC1, &HEA, &H8F, &H9B}
                    Case Communication.PaqueteEnum.RDIAGNOSTICO
                        Return New Byte() {&H80, &HF0, &HEE, &H2, &H50, &H81, &H31}
                    Case Communication.PaqueteEnum.RVELOCIDAD
                        Return New Byte() {&H80, &HF0, &HEE, &H2, &HC7, &H1, &H28}
                    Case Communication.PaqueteEnum.RPREPARACION
                        Return New Byte() {&H80, &HF0, &HEE, &H3, &H75, &H0, &HFF, &HD5}
                    Case Communication.PaqueteEnum.RDATOS
                        Dim _SizeReserved As Integer = _Data.Length
                        ' 7 + payload bytes: six header bytes, the payload, and the checksum.
                        Dim _Result(6 + _SizeReserved) As Byte
                        Dim _idx As Integer
                        _Result(0) = &H80
                        _Result(1) = &HF0
                        _Result(2) = &HEE
                        _Result(3) = CByte(_SizeReserved + 2)
                        _Result(4) = &H76
                        _Result(5) = _TrepSID
                        For _idx = 0 To _SizeReserved - 1
                            _Result(_idx + 6) = _Data(_idx)
                        Next
                        _Result(6 + _SizeReserved) = GetCheckSum(_Result, True)
                        Return _Result
                    Case Communication.PaqueteEnum.DATOS_INCIDENTESFALLOS
                        Return New Byte() {&H80, &HF0, &HEE, &H1, &H77, &HD6}
                    Case Communication.PaqueteEnum.RINTERRUMPIR
                        Return New Byte() {&H80, &HF0, &HEE, &H1, &HC2, &H21}
                    Case Communication.PaqueteEnum.RESPUESTA_NEGATIVA
                        Dim _Result As Byte() = New Byte() {&H80, &HF0, &HEE, &H3, &H7F, 0, 0, 0}
                        _Result(5) = _TrepSID
                        _Result(6) = _Data(0)
                        _Result(7) = GetCheckSum(_Result, True)
                        Return _Result
                End Select

                Return New Byte() {}
            End Function

            ''' <summary>
            ''' Maps each request to the reply type GetPackType must report. VELOCIDAD_FIN expects
            ''' none, and every data request and submessage expects RDATOS.
            ''' </summary>
            Public Shared Function PaqueteCualSeraRespuesta(ByVal _Sended As PaqueteEnum) As PaqueteEnum
                Select Case _Sended
                    Case Communication.PaqueteEnum.START
                        Return Communication.PaqueteEnum.RINICIO
                    Case Communication.PaqueteEnum.DIAGNOSIS
                        Return Communication.PaqueteEnum.RDIAGNOSTICO
                    Case Communication.PaqueteEnum.VELOCIDAD_FIN
                        Return Communication.PaqueteEnum.NADA
                    Case Communication.PaqueteEnum.VELOCIDAD_0
                        Return Communication.PaqueteEnum.RVELOCIDAD
                    Case Communication.PaqueteEnum.VELOCIDAD_1
                        Return Communication.PaqueteEnum.RVELOCIDAD
                    Case Communication.PaqueteEnum.VELOCIDAD_2
                        Return Communication.PaqueteEnum.RVELOCIDAD
                    Case Communication.PaqueteEnum.VELOCIDAD_3
                        Return Communication.PaqueteEnum.RVELOCIDAD
                    Case Communication.PaqueteEnum.VELOCIDAD_4
                        Return Communication.PaqueteEnum.RVELOCIDAD
                    Case Communication.PaqueteEnum.PREPARATING
                        Return Communication.PaqueteEnum.RPREPARACION
                    Case Communication.PaqueteEnum.DATOS_RESUMEN
                        Return Communication.PaqueteEnum.RDATOS
                    Case Communication.PaqueteEnum.DATOS_ACTIVIDADES
                        Return Communication.PaqueteEnum.RDATOS
                    Case Communication.PaqueteEnum.DATOS_INCIDENTESFALLOS
                        Return Communication.PaqueteEnum.RDATOS
                    Case Communication.PaqueteEnum.DATOS_VELOCIDAD
                        Return Communication.PaqueteEnum.RDATOS
                    Case Communication.PaqueteEnum.DATOS_TECNICOS
                        Return Communication.PaqueteEnum.RDATOS
                    Case Communication.PaqueteEnum.DATOS_TARJETA
                        Return Communication.PaqueteEnum.RDATOS
                    Case Communication.PaqueteEnum.SALIR
                        Return Communication.PaqueteEnum.DATOS_INCIDENTESFALLOS
                    Case Communication.PaqueteEnum.INTERRUMPT
                        Return Communication.PaqueteEnum.RINTERRUMPIR
                    Case Communication.PaqueteEnum.SUBMSG
                        Return Communication.PaqueteEnum.RDATOS
                    Case Else
                        Return Communication.PaqueteEnum.NADA
                End Select
            End Function

            ''' <summary>
            ''' The six data blocks, which have trep values 1 to 6 and go through
            ''' pWrite_DataConnection.
            ''' </summary>
            Public Shared Function HasForData(ByVal _p As Communication.PaqueteEnum) As Boolean
                Select Case _p
                    Case Communication.PaqueteEnum.DATOS_RESUMEN, Communication.PaqueteEnum.DATOS_ACTIVIDADES, Communication.PaqueteEnum.DATOS_INCIDENTESFALLOS, Communication.PaqueteEnum.DATOS_VELOCIDAD, _
                            Communication.PaqueteEnum.DATOS_TECNICOS, Communication.PaqueteEnum.DATOS_TARJETA
                        Return True
                End Select
                Return False
            End Function

            ''' <summary>
            ''' Reply kinds are the enum members from RINICIO to RESPUESTA_NEGATIVA.
            ''' </summary>
            Public Shared Function IsForReceiveFromVU(ByVal _p As PaqueteEnum) As Boolean
                If _p < PaqueteEnum.RINICIO OrElse _p > PaqueteEnum.RESPUESTA_NEGATIVA Then Return False
                Return True
            End Function
            ''' <summary>
            ''' Reads bytes 0 to 2; VerifyReceived calls it only after checking for at least five
            ''' bytes.
            ''' </summary>
            Public Shared Function IsForReceiveFromVU(ByVal _data() As Byte) As Boolean
                If _data(0) <> &H80 OrElse _data(1) <> &HF0 OrElse _data(2) <> &HEE Then Return False
                Return True
            End Function

            ''' <summary>
            ''' Service identifier of each kind. For these pairs, the reply SID is the request SID
            ''' plus 0x40, for example 0x36 to 0x76 and 0x81 to 0xC1. Other kinds return 0, which
            ''' IsNegativeResponse treats as matching any SID.
            ''' </summary>
            Public Shared Function GetSID(ByVal _p As PaqueteEnum) As Byte
                Select Case _p
                    Case PaqueteEnum.START
                        Return &H81
                    Case PaqueteEnum.DIAGNOSIS
                        Return &H10
                    Case PaqueteEnum.VELOCIDAD_FIN, PaqueteEnum.VELOCIDAD_0, PaqueteEnum.VELOCIDAD_1, PaqueteEnum.VELOCIDAD_2, PaqueteEnum.VELOCIDAD_3, PaqueteEnum.VELOCIDAD_4
                        Return &H87
                    Case PaqueteEnum.PREPARATING
                        Return &H35
                    Case PaqueteEnum.DATOS_RESUMEN, PaqueteEnum.DATOS_ACTIVIDADES, PaqueteEnum.DATOS_INCIDENTESFALLOS, PaqueteEnum.DATOS_VELOCIDAD, PaqueteEnum.DATOS_TECNICOS, PaqueteEnum.DATOS_TARJETA
                        Return &H36
                    Case PaqueteEnum.SALIR
                        Return &H37
                    Case PaqueteEnum.INTERRUMPT
                        Return &H82
                    Case PaqueteEnum.SUBMSG
                        Return &H83
                    Case PaqueteEnum.RINICIO
                        Return &HC1
                    Case PaqueteEnum.RDIAGNOSTICO
                        Return &H50
                    Case PaqueteEnum.RVELOCIDAD
                        Return &HC7
                    Case PaqueteEnum.RPREPARACION
                        Return &H75
                    Case PaqueteEnum.RDATOS
                        Return &H76
                    Case PaqueteEnum.RINTERRUMPIR
                        Return &HC2
                    Case PaqueteEnum.RESPUESTA_NEGATIVA
                        Return &H7F
                End Select
                Return 0
            End Function
            ''' <summary>
            ''' Classifies a frame by exact byte patterns: replies with the 80 F0 EE prefix, the
            ''' 5-byte start request starting 81 EE F0, and other requests with the 80 EE F0 prefix.
            ''' Anything unmatched, or shorter than 5 bytes, is ERROR. Tests run in order, so the
            ''' broad RDATOS test (at least 7 bytes and byte 4 = 0x76) comes before the fixed-length
            ''' tests after it.
            ''' </summary>
            Public Shared Function GetPackType(ByVal _data() As Byte) As PaqueteEnum
                Dim _Size As Integer = _data.Length

                If _Size >= 5 Then
                    If _data(0) = &H80 AndAlso _data(1) = &HF0 AndAlso _data(2) = &HEE Then
                        '-- Funcion RINICIO = 0xC1
                        If _Size = 8 AndAlso _data(3) = 3 AndAlso _data(4) = &HC1 AndAlso _data(5) = &HEA AndAlso _data(6) = &H8F AndAlso _data(7) = &H9B Then
                            Return PaqueteEnum.RINICIO
                        End If

                        '-- Funcion RDIAGNOSTICO = 0x50
                        If _Size = 7 AndAlso _data(3) = &H2 AndAlso _data(4) = &H50 AndAlso _data(5) = &H81 AndAlso _data(6) = &H31 Then
                            Return PaqueteEnum.RDIAGNOSTICO
                        End If

                        '-- Funcion RVELOCIDAD = 0xC7
                        If _Size = 7 AndAlso _data(3) = &H2 AndAlso _data(4) = &HC7 AndAlso _data(5) = &H1 AndAlso _data(6) = &H28 Then
                            Return PaqueteEnum.RVELOCIDAD
                        End If

                        '-- Funcion RPREPARACION = 0x75
                        If _Size = 8 AndAlso _data(3) = 3 AndAlso _data(4) = &H75 AndAlso _data(5) = 0 AndAlso _data(6) = &HFF AndAlso _data(7) = &HD5 Then
                            Return PaqueteEnum.RPREPARACION
                        End If

                        '-- Funcion RDATOS = 0x76
                        If _Size >= 7 AndAlso _data(4) = &H76 Then
                            Return PaqueteEnum.RDATOS
                        End If

                        '-- Funcion DATOS_INCIDENTESFALLOS = 0x77, longitud 1
                        If _Size = 6 AndAlso _data(3) = 1 AndAlso _data(4) = &H77 AndAlso _data(5) = &HD6 Then
                            Return PaqueteEnum.DATOS_INCIDENTESFALLOS
                        End If

                        '-- Funcion RINTERRUMPIR = 0xC2, longitud 1
                        If _Size = 6 AndAlso _data(3) = 1 AndAlso _data(4) = &HC2 AndAlso _data(5) = &H21 Then
                            Return PaqueteEnum.RINTERRUMPIR
                        End If

                        '-- RESPUESTA_NEGATIVA', longitud 3
                        If _Size = 8 AndAlso _data(3) = 3 AndAlso _data(4) = &H7F Then
                            ' Comprobar si es el código correcto
                            If _data(6) = &H10 OrElse _data(6) = &H11 OrElse _data(6) = &H12 OrElse _data(6) = &H13 OrElse _data(6) = &H22 OrElse _data(6) = &H31 OrElse _data(6) = &H50 OrElse _data(6) = &H78 OrElse _data(6) = &HFA Then
                                Return PaqueteEnum.RESPUESTA_NEGATIVA
                            End If
                        End If
                    End If

                    '-- Funcion START = 0x81
                    If (_Size = 5) AndAlso (_data(0) = &H81) AndAlso (_data(1) = &HEE) AndAlso (_data(2) = &HF0) AndAlso (_data(3) = &H81) Then
                        Return PaqueteEnum.START
                    End If
                    If _data(0) = &H80 AndAlso _data(1) = &HEE AndAlso _data(2) = &HF0 Then
                        '-- Funcion DIAGNOSIS = 0x10
                        If _Size = 7 AndAlso _data(3) = 2 AndAlso _data(4) = &H10 AndAlso _data(5) = &H81 AndAlso _data(6) = &HF1 Then
                            Return PaqueteEnum.DIAGNOSIS
                        End If

                        '-- Funcion VELOCIDAD_FIN = 0x87
                        If _Size = 8 AndAlso _data(3) = 3 AndAlso _data(4) = &H87 AndAlso _data(5) = 2 AndAlso _data(6) = 3 AndAlso _data(7) = &HED Then
                            Return PaqueteEnum.VELOCIDAD_FIN
                        End If

                        '-- Funcion VELOCIDAD = 0x87
                        If _Size = 9 AndAlso _data(3) = 4 AndAlso _data(4) = &H87 AndAlso _data(5) = 1 AndAlso _data(6) = 1 Then
                            If _data(7) = 1 AndAlso _data(8) = &HEC Then Return PaqueteEnum.VELOCIDAD_0
                            If _data(7) = 2 AndAlso _data(8) = &HED Then Return PaqueteEnum.VELOCIDAD_1
                            If _data(7) = 3 AndAlso _data(8) = &HEE Then Return PaqueteEnum.VELOCIDAD_2
                            If _data(7) = 4 AndAlso _data(8) = &HEF Then Return PaqueteEnum.VELOCIDAD_3
                            If _data(7) = 5 AndAlso _data(8) = &HF0 Then Return PaqueteEnum.VELOCIDAD_4
                        End If

                        '-- Funcion PREPARATING = 0x35
                        If _Size = 15 AndAlso _data(3) = 10 AndAlso _data(4) = &H35 AndAlso _data(5) = 0 AndAlso _data(6) = 0 AndAlso _data(7) = 0 AndAlso _data(8) = 0 AndAlso _data(9) = 0 AndAlso _data(10) = &HFF AndAlso _data(11) = &HFF AndAlso _data(12) = &HFF AndAlso _data(13) = &HFF AndAlso _data(14) = &H99 Then
                            Return PaqueteEnum.PREPARATING
                        End If

                        '-- Funcion DATOS_RESUMEN = 0x36 subfuncion = 0x01
                        If _Size = 7 AndAlso _data(3) = 2 AndAlso _data(4) = &H36 AndAlso _data(5) = 1 AndAlso _data(6) = &H97 Then
                            Return PaqueteEnum.DATOS_RESUMEN
                        End If

                        '-- Funcion DATOS_ACTIVIDADES = 0x36 subfuncion = 0x02
                        If _Size = 11 AndAlso _data(3) = 6 AndAlso _data(4) = &H36 AndAlso _data(5) = 2 Then
                            Return PaqueteEnum.DATOS_ACTIVIDADES
                        End If

                        '-- Funcion DATOS_INCIDENTESFALLOS = 0x36 subfuncion = 0x03
                        If _Size = 7 AndAlso _data(3) = 2 AndAlso _data(4) = &H36 AndAlso _data(5) = 3 AndAlso _data(6) = &H99 Then
                            Return PaqueteEnum.DATOS_INCIDENTESFALLOS
                        End If

                        '-- Funcion DATOS_VELOCIDAD = 0x36 subfuncion = 0x04
                        If _Size = 7 AndAlso _data(3) = 2 AndAlso _data(4) = &H36 AndAlso _data(5) = 4 AndAlso _data(6) = &H9A Then
                            Return PaqueteEnum.DATOS_VELOCIDAD
                        End If

                        '-- Funcion DATOS_TECNICOS = 0x36 subfuncion = 0x05
                        If _Size = 7 AndAlso _data(3) = 2 AndAlso _data(4) = &H36 AndAlso _data(5) = 5 AndAlso _data(6) = &H9B Then
                            Return PaqueteEnum.DATOS_TECNICOS
                        End If

                        '-- Funcion DATOS_TARJETA = 0x36 subfuncion = 0x06
                        If _Size = 7 AndAlso _data(3) = 2 AndAlso _data(4) = &H36 AndAlso _data(5) = 6 AndAlso _data(6) = &H9C Then
                            Return PaqueteEnum.DATOS_TARJETA
                        End If

                        '-- Funcion SALIR = 0x37
                        If _Size = 6 AndAlso _data(3) = 1 AndAlso _data(4) = &H37 AndAlso _data(5) = &H96 Then
                            Return PaqueteEnum.SALIR
                        End If

                        '-- Funcion INTERRUMPT = 0x82
                        If _Size = 6 AndAlso _data(3) = 1 AndAlso _data(4) = &H82 AndAlso _data(5) = &HE1 Then
                            Return PaqueteEnum.INTERRUMPT
                        End If

                        '-- Funcion Submensaje = 0x83
                        If _Size = 9 AndAlso _data(4) = &H83 Then
                            Return PaqueteEnum.SUBMSG
                        End If
                    End If
                End If
                Return PaqueteEnum.ERROR
            End Function

            ''' <summary>
            ''' A sid of 0 or a code of NADA matches any value. pComunica consults this only after
            ''' reading a complete reply into its buffer, and only bytes 0 to 6 are examined.
            ''' </summary>
            Public Shared Function IsNegativeResponse(ByVal _Data() As Byte, ByVal cual As RESPUESTANEGATIVA, ByVal sid As Byte) As Boolean
                '-- RESPUESTA_NEGATIVA', longitud 3
                If _Data.Length < 8 OrElse _Data(0) <> &H80 OrElse _Data(1) <> &HF0 OrElse _Data(2) <> &HEE OrElse _
                        _Data(3) <> 3 OrElse _Data(4) <> &H7F OrElse (_Data(5) <> sid AndAlso sid <> 0) OrElse (_Data(6) <> CByte(cual) AndAlso cual <> RESPUESTANEGATIVA.NADA) Then
                    Return False
                End If
                Return True
            End Function
            ''' <summary>
            ''' Second byte after the SID in a data reply, identifying the block. The diagnosis
            ''' kinds return 0x81, which is the byte after their SID in both frames.
            ''' </summary>
            Public Shared Function GetTrep(ByVal _p As PaqueteEnum) As Byte
                Select Case _p
                    Case PaqueteEnum.DATOS_RESUMEN
                        Return 1
                    Case PaqueteEnum.DATOS_ACTIVIDADES
                        Return 2
                    Case PaqueteEnum.DATOS_INCIDENTESFALLOS
                        Return 3
                    Case PaqueteEnum.DATOS_VELOCIDAD
                        Return 4
                    Case PaqueteEnum.DATOS_TECNICOS
                        Return 5
                    Case PaqueteEnum.DATOS_TARJETA
                        Return 6
                    Case PaqueteEnum.DIAGNOSIS, PaqueteEnum.RDIAGNOSTICO
                        Return &H81
                End Select
                Return 0
            End Function
            ''' <summary>
            ''' Speed index to request kind; any value above 4 gives ERROR.
            ''' </summary>
            Public Shared Function GetVelocitat(ByVal _Value As Byte) As Communication.PaqueteEnum
                Select Case _Value
                    Case 0
                        Return PaqueteEnum.VELOCIDAD_0
                    Case 1
                        Return PaqueteEnum.VELOCIDAD_1
                    Case 2
                        Return PaqueteEnum.VELOCIDAD_2
                    Case 3
                        Return PaqueteEnum.VELOCIDAD_3
                    Case 4
                        Return PaqueteEnum.VELOCIDAD_4
                    Case Else
                        Return PaqueteEnum.ERROR
                End Select
            End Function
        End Class

#End Region

#Region "IDisposable Support"

        ''' <summary>
        ''' Only marks the instance as disposed; the serial wrapper is released in Dispose().
        ''' </summary>
        Protected Overridable Sub Dispose(ByVal disposing As Boolean)
            If Not Me.m_disposedValue Then

            End If
            Me.m_disposedValue = True
        End Sub

        ''' <summary>
        ''' Closes and drops the serial wrapper. Later calls find it Nothing and skip that step.
        ''' Finalization is suppressed because Finalize adds nothing.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            If (Not m_SerialPort Is Nothing) Then
                m_SerialPort.Close()
                m_SerialPort = Nothing
            End If

            Dispose(True)
            GC.SuppressFinalize(Me)
        End Sub
#End Region

    End Class

End Namespace
