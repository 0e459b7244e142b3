Imports DigitalData.Dictionary

''' <summary>
''' Imports one tachograph download, from either a driver card or a vehicle unit, into the database
''' inside one transaction. DoImport opens the transaction and ImportFile picks the driver path or
''' the vehicle path. Each path saves the file header first through wf_SaveDTFILE, then the disc,
''' fault, place and specific-condition rows that refer to File.Id. Failure paths that call
''' wf_SetError throw, so the Catch in DoImport rolls everything back. Warnings are collected on the
''' shared FileInfoIntegrated instead of being thrown.
''' </summary>
Public Class ImportFileTGD

#Region "Dictionaries"
    ''' <summary>
    ''' Result codes that wf_GetErrorMessage turns into user texts. UNDEFINED has value 0, maps to
    ''' an empty string and stands for no error.
    ''' </summary>
    Public Enum eErrorText As Byte
        UNDEFINED
        FileIncorrect
        FileUnsigned
        FormatUnrecognized
        DriverCardNoExistDB
        VehicleNoExistDB
        FileWithoutInformation
        FileAlreadyIntegrated
        SaveError
        NoneCompanyLock
        UnlockedCompanyLock
        ManyCompanyLock
        ' Names the program uses for the same results.
        IsInOk = UNDEFINED
        ''' <summary>
        ''' Each alias has the same underlying Byte as its target, so wf_GetErrorMessage already
        ''' returns the target's text for it.
        ''' </summary>
        MultipleEmpresaBloqueo = ManyCompanyLock
        NingunaEmpresaBloqueo = NoneCompanyLock
        EmpresaBloqueoNoDesbloqueada = UnlockedCompanyLock
    End Enum
#End Region


#Region "Classes Read-Write"

    ''' <summary>
    ''' Flat carrier for one fault or event row passed to wf_Write_Fault. Driver-card rows fill
    ''' IdFileC and leave IdFileV at 0. Vehicle rows do the reverse and also carry speeds and slot.
    ''' wf_Write_Fault treats 0 in a file id as not set.
    ''' </summary>
    Private Class cFaultSave
        ''' <summary>
        ''' Stays -1 only if no driver is assigned; pDoImport_VU_Faults writes 0 instead when the
        ''' card can't be resolved.
        ''' </summary>
        Public IdXOF As Integer = -1
        Public IdVEH As Integer = -1
        Public Category As DigitalTacho.FileTGD.Dictionary.eAnalizeCategoryEvent = DigitalTacho.FileTGD.Dictionary.eAnalizeCategoryEvent.UNDEFINED
        Public Type As Byte = 0
        Public BeginDate As DateTime = Constants.DateNull
        Public EndDate As DateTime = Constants.DateNull
        ''' <summary>
        ''' Byte speeds stay 0 for driver-card faults. wf_Write_Fault only overwrites stored speeds
        ''' with values above 0, so a card import doesn't clear speeds that came from a vehicle
        ''' file.
        ''' </summary>
        Public AverageSpeed As Byte = 0
        Public MaxSpeed As Byte = 0
        Public CardSlotNumber As DigitalTacho.FileTGD.Dictionary.eCardSlotNumber = DigitalTacho.FileTGD.Dictionary.eCardSlotNumber.UNDEFINED
        Public IdFileC As Integer = 0
        Public IdFileV As Integer = 0
    End Class

    ''' <summary>
    ''' Carrier for one place record passed to wf_Write_Place. The GNSS fields keep their defaults
    ''' (DateNull and 0) when neither the G1 record nor a matched G2 record has GNSS data.
    ''' </summary>
    Private Class cPlaceSave
        Public IdXOF As Integer = -1
        Public [Date] As DateTime = Constants.DateNull
        Public Kms As Integer = 0
        Public Type As Byte = 0
        Public Nation As Byte = 0
        Public Region As Byte = 0
        Public DateGNSS As DateTime = Constants.DateNull
        Public Accuracy As Byte = 0
        ''' <summary>
        ''' Coordinates are stored as the integer values read from the GNSS record, with no
        ''' conversion in this class.
        ''' </summary>
        Public Latitude As Integer = 0
        Public Longitude As Integer = 0
        Public IdFile As Integer = 0
        Public IdOrg As Integer = 0
    End Class

#End Region

#Region "Identify file"

    ''' <summary>
    ''' Reads only the equipment type from the file at the given path. Any type other than card or
    ''' vehicle unit gives eTypeDV.None.
    ''' </summary>
    Public Shared Function GetFileTypeDV(_PathNameTGD As String) As DigitalTacho.Dictionary.eTypeDV
        Dim tipusFitchr As DigitalTacho.FileTGD.Dictionary.eEquipmentType

        tipusFitchr = DigitalTacho.FileTGD.Tools.GetEquipmentTypeFromFile(_PathNameTGD)
        Select Case tipusFitchr
            Case DigitalTacho.FileTGD.Dictionary.eEquipmentType.Card
                Return DigitalTacho.Dictionary.eTypeDV.Driver
            Case DigitalTacho.FileTGD.Dictionary.eEquipmentType.Vehicle
                Return DigitalTacho.Dictionary.eTypeDV.Vehicle

            Case Else
                Return DigitalTacho.Dictionary.eTypeDV.None
        End Select
    End Function

#End Region 'Identify file


#Region "Get fileInfo of imported files"


    ''' <summary>
    ''' Reports whether a DTFILE row already exists for this download, using the same key as
    ''' wf_SaveDTFILE: type, driver or vehicle id, and the creation date taken from the file name.
    ''' When both IsDriverCard and IsVehicleUnit are set, the vehicle lookup runs second and its
    ''' result wins.
    ''' </summary>
    Public Shared Function IsIntegrated(_fileInfo As DigitalTacho.FileTGD.IFileInfo) As Boolean
        Dim idFile As Integer = -1
        If _fileInfo.IsDriverCard Then
            idFile = pGetIdOfFileDC(_fileInfo.ContentDC)
        End If
        If _fileInfo.IsVehicleUnit Then
            idFile = pGetIdOfFileVU(_fileInfo.ContentVU)
        End If

        ' -1 covers both an unknown driver or vehicle and a missing file row, so an unknown card
        ' or registration reads as not integrated.
        Return idFile <> -1
    End Function

    ''' <summary>
    ''' Any exception from the lookups yields -1, so a card file that can't be looked up reads as
    ''' not integrated instead of failing.
    ''' </summary>
    Private Shared Function pGetIdOfFileDC(fileDC As DigitalTacho.FileTGD.FileCard) As Integer
        Try
            If fileDC Is Nothing Then Return -1

            Dim idDriver As Integer = DataXOF.GetIdByFullCardNumber(fileDC.Identification.FullCardNumber)
            If idDriver = -1 Then Return -1
            ' The creation date is derived from the file name alone, not from the file contents,
            ' and it forms part of the duplicate key.
            Dim creationDate As DateTime = DigitalTacho.FileTGD.Tools.GetCreationDateFromFile(System.IO.Path.GetFileName(fileDC.PathFileName))
            Return DataFile.GetIdByCompose(DigitalTacho.Dictionary.eTypeDV.Driver, idDriver, creationDate)
        Catch ex As Exception
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Unlike the card lookup, exceptions here propagate to the caller of IsIntegrated.
    ''' </summary>
    Private Shared Function pGetIdOfFileVU(fileVU As DigitalTacho.FileTGD.FileVU) As Integer
        If fileVU Is Nothing Then Return -1

        Dim idVehicle As Integer = DataVEH.GetIdByVehicle(fileVU.vuResumHeader.VehicleRegistration)
        If idVehicle = -1 Then Return -1
        Dim creationDate As DateTime = DigitalTacho.FileTGD.Tools.GetCreationDateFromFile(System.IO.Path.GetFileName(fileVU.PathFileName))
        Return DataFile.GetIdByCompose(DigitalTacho.Dictionary.eTypeDV.Vehicle, idVehicle, creationDate)
    End Function

#End Region

#Region "Import"
    ''' <summary>
    ''' Convenience overload that runs the full import and discards the saved file id.
    ''' </summary>
    Public Shared Function DoImport(_fileInfo As DigitalTacho.FileTGD.IFileInfo, _IsDescarregaRemota As Boolean, _PermetIntegracioWithoutInfo As Boolean, ByRef _warnings As String, ByRef _AvisarDeWarning As Boolean) As FileInfoIntegrated
        Dim DataFileId As Integer = 0
        Return DoImport(_fileInfo, _IsDescarregaRemota, _PermetIntegracioWithoutInfo, _warnings, DataFileId, _AvisarDeWarning)
    End Function

    ''' <summary>
    ''' Runs ImportFile in one transaction on the current user's database. On success it commits and
    ''' returns the file id through _DataFileId. On a False result or any exception it rolls back
    ''' and returns a fresh FileInfoIntegrated holding only the message. Counters and file data
    ''' filled so far are then dropped, and _DataFileId keeps its input value.
    ''' </summary>
    Public Shared Function DoImport(_fileInfo As DigitalTacho.FileTGD.IFileInfo, _IsDescarregaRemota As Boolean, _PermetIntegracioWithoutInfo As Boolean, ByRef _warnings As String, ByRef _DataFileId As Integer, ByRef _AvisarDeWarning As Boolean) As FileInfoIntegrated
        Dim _integrationInfo As New FileInfoIntegrated

        Dim user As UserInfo = Engine.Current.User
        ' DoImport fills both user and organisation from Engine.Current.User, so the
        ' same-organisation tests in pIsPossibleCreateXOF and pIsPossibleCreateVEH compare values
        ' read from that user.
        Dim idORG As Integer = Engine.Current.User.IdOrg

        _integrationInfo.m_UserInfo = user
        _integrationInfo.m_IdORG = idORG

        ' wf_SetError stores its text and then throws an Exception with that same text, so the
        ' message reaches the caller through ex.Message in the Catch below.
        Try
            'Inici de transacció
            user.WorksDB.TransBegin()
            'Execució
            If ImportFile(_integrationInfo, _IsDescarregaRemota, _PermetIntegracioWithoutInfo, _fileInfo, _warnings, _AvisarDeWarning) Then
                user.WorksDB.TransEnd(True)
                ' This is the id that every disc, fault and place row written during this import
                ' was given as its file reference.
                _DataFileId = _integrationInfo.File.Id
            Else
                user.WorksDB.TransEnd(False)
                _integrationInfo = New Dictionary.FileInfoIntegrated
                _integrationInfo.m_MessageError = "Error during integration"
            End If
        Catch ex As Exception
            user.WorksDB.TransEnd(False)
            _integrationInfo = New Dictionary.FileInfoIntegrated
            _integrationInfo.m_MessageError = ex.Message
        End Try
        Return _integrationInfo
    End Function

    ''' <summary>
    ''' Routes by equipment type, then merges warnings into _warnings in priority order. An
    ''' invalid-signature text comes first. For vehicles, the company-lock text is appended after ",
    ''' ". Only when both are absent does the last non-throwing warning from wf_SetError get used.
    ''' That last case is where this method sets _AvisarDeWarning; pCalculateLockData can also set
    ''' it.
    ''' </summary>
    Private Shared Function ImportFile(_integrationInfo As FileInfoIntegrated, _IsDescarregaRemota As Boolean, _PermetIntegracioWithoutInfo As Boolean, _fileInfo As DigitalTacho.FileTGD.IFileInfo, ByRef _warnings As String, ByRef _AvisarDeWarning As Boolean) As Boolean
        Select Case _fileInfo.EquipmentType
            Case DigitalTacho.FileTGD.Dictionary.eEquipmentType.Card
                Dim result As Boolean
                result = ImportFile_Driver(_integrationInfo, _PermetIntegracioWithoutInfo, _fileInfo.ContentDC, _fileInfo.FileNameOfOriginalFormat, _IsDescarregaRemota, _fileInfo.CreationDate)
                If Not result Then
                    'El log ja es grava dins de ImportFile_Driver
                    wf_SetError(_integrationInfo, eErrorText.FileUnsigned)
                    ' wf_SetError without its third argument throws, so this path ends in the
                    ' rollback inside DoImport with the FileUnsigned text as the message.
                    Return False
                End If

                ' A card with an invalid signature is still imported; it only produces a warning,
                ' and that text replaces anything already in _warnings.
                If Not _fileInfo.ContentDC.IsSignatureValid Then
                    _warnings = wf_GetErrorMessage(eErrorText.FileUnsigned)
                End If
                If String.IsNullOrEmpty(_warnings) Then
                    If Not String.IsNullOrEmpty(_integrationInfo.MessageWarning) Then
                        _warnings = _integrationInfo.MessageWarning
                        _AvisarDeWarning = True
                    End If
                End If

                Return True

            Case DigitalTacho.FileTGD.Dictionary.eEquipmentType.Vehicle
                Dim _ErrorCompanyLock As eErrorText
                ' The lock status is computed before the import so it can be stored on the file
                ' header as m_StatusCompanyLock.
                _ErrorCompanyLock = pCalculateLockData(_fileInfo.ContentVU, _AvisarDeWarning)

                Dim result As Boolean
                result = ImportFile_Vehicle(_integrationInfo, _PermetIntegracioWithoutInfo, _fileInfo.ContentVU, _fileInfo.FileNameOfOriginalFormat, _IsDescarregaRemota, _fileInfo.CreationDate, _ErrorCompanyLock)
                If Not result Then
                    'El log ja es grava dins de ImportFile_Vehicle
                    wf_SetError(_integrationInfo, eErrorText.FileUnsigned)
                    Return False
                End If

                If Not _fileInfo.ContentVU.IsSignatureValid Then
                    _warnings = wf_GetErrorMessage(eErrorText.FileUnsigned)
                End If
                ' Example: an invalid signature plus a still open lock gives the unsigned text,
                ' then ", ", then the unlocked text.
                If _ErrorCompanyLock <> eErrorText.UNDEFINED Then
                    If String.IsNullOrEmpty(_warnings) Then
                        _warnings = wf_GetErrorMessage(_ErrorCompanyLock)
                    Else
                        _warnings += ", " + wf_GetErrorMessage(_ErrorCompanyLock)
                    End If
                End If

                If String.IsNullOrEmpty(_warnings) Then
                    If Not String.IsNullOrEmpty(_integrationInfo.MessageWarning) Then
                        _warnings = _integrationInfo.MessageWarning
                        _AvisarDeWarning = True
                    End If
                End If
                Return True

            Case Else
                ' Any other equipment type throws FileIncorrect.
                wf_SetError(_integrationInfo, eErrorText.FileIncorrect)
                Return False
        End Select
    End Function

    ''' <summary>
    ''' Classifies the vehicle unit's company-lock list, checking in this order. An empty list gives
    ''' NoneCompanyLock. A last entry whose OutTime is not obsolete, meaning still open, gives
    ''' UnlockedCompanyLock. An earlier entry from a different company whose OutTime date falls
    ''' after the first day with recorded activity gives ManyCompanyLock. Any result other than
    ''' UNDEFINED also sets _AvisarDeWarning. The lock list must not be Nothing here.
    ''' </summary>
    Private Shared Function pCalculateLockData(_fileVU As DigitalTacho.FileTGD.FileVU, ByRef _AvisarDeWarning As Boolean) As eErrorText
        If _fileVU.getCompanyLockData.Count = 0 Then
            'Hay que colocar una warning por Company Lock no existe
            _AvisarDeWarning = True
            Return eErrorText.NoneCompanyLock
        End If
        If Not Constants.IsObsoleteDate(_fileVU.getCompanyLockData(_fileVU.getCompanyLockData.Count - 1).OutTime) Then
            'Hay que poner una warning porque el última periodo no está cerrado
            _AvisarDeWarning = True
            Return eErrorText.UnlockedCompanyLock
        End If
        If _fileVU.getCompanyLockData.Count > 1 Then
            'Hay que mirar si hay que colocar la warning de que hay más de un company lock
            Dim lastNumber14 As String = _fileVU.getCompanyLockData(_fileVU.getCompanyLockData.Count - 1).Number14
            ' Only the first 12 characters are compared, so two numbers that differ only in their
            ' last two characters count as the same company.
            If Not String.IsNullOrEmpty(lastNumber14) AndAlso lastNumber14.Length > 12 Then lastNumber14 = lastNumber14.Substring(0, 12)

            ' Walks backward from the second-to-last entry, and the first entry that qualifies
            ' ends the search.
            For i As Integer = _fileVU.getCompanyLockData.Count - 2 To 0 Step -1
                Dim actualNumber14 As String = _fileVU.getCompanyLockData(i).Number14
                If Not String.IsNullOrEmpty(actualNumber14) AndAlso actualNumber14.Length > 12 Then actualNumber14 = actualNumber14.Substring(0, 12)
                If lastNumber14 <> actualNumber14 Then
                    'Hay que mirar si la fecha del actual es superior a la primerea fecha de actividad
                    'del ultimo que hay 
                    Dim FirstActivityReal As DateTime = DateTime.MinValue
                    ' Finds the first activity day with at least one record. If no day has
                    ' records, the date stays DateTime.MinValue, so any earlier entry from a
                    ' different company with a later OutTime date triggers the warning.
                    For j As Integer = 0 To _fileVU.getActivityData.Count - 1
                        If _fileVU.getActivityData(j).ActivityRecordInfoCollection.Count > 0 Then
                            FirstActivityReal = _fileVU.getActivityData(j).TimeReal
                            Exit For
                        End If
                    Next

                    ' OutTime is cut to its date before the comparison. If that earlier company's
                    ' lock ended after the first recorded activity day, ManyCompanyLock is
                    ' returned; otherwise the loop moves on to the next older entry.
                    If _fileVU.getCompanyLockData(i).OutTime.Date > FirstActivityReal Then
                        'Saps que ja tens un diferent i que la fecha es mes gran
                        'per tant hi ha mes d'und diferent i que es mes gran 
                        _AvisarDeWarning = True
                        Return eErrorText.ManyCompanyLock
                    End If
                End If
            Next
        End If

        Return eErrorText.UNDEFINED
    End Function

#End Region

#Region "Drivers"

    Private Shared Function ClearCommentsDriver(integrationInfo As FileInfoIntegrated, driver As DataXOF) As Boolean
        Return DataXOF.ClearComments(integrationInfo.m_UserInfo, driver.Id)
    End Function
    ''' <summary>
    ''' Driver-card path, and the order matters. The driver row must exist before the header. The
    ''' header must be saved before discs, faults, specific conditions and places, because each of
    ''' those rows takes File.Id. Each later step throws on failure, so DoImport rolls the whole
    ''' file back.
    ''' </summary>
    Private Shared Function ImportFile_Driver(_integrationInfo As FileInfoIntegrated, _PermetIntegracioWithoutInfo As Boolean, _fileDriver As DigitalTacho.FileTGD.FileCard, _fileName As String, _IsDescarregaRemota As Boolean, _creationDate As DateTime) As Boolean
        ' Returns False for a user who can't download; ImportFile turns that into a thrown
        ' FileUnsigned error.
        If Not _integrationInfo.m_UserInfo.IsDownloadable Then
            Return False
        End If

        'Llegir el XOF
        Dim xof As DataXOF = FileDriver_ReadXOF(_integrationInfo, _fileDriver)
        If xof Is Nothing Then Return False
        'Analitzar dades del fitxer
        Dim analizeFile As DigitalTacho.FileTGD.AnalizeFileDC = DigitalTacho.FileTGD.AnalizeFileDC.DoAnalize(_fileDriver)

        ' If there are no analysed discs and integration without information isn't allowed,
        ' wf_SetError throws. If it is allowed, only a warning is recorded and the import goes on,
        ' storing a header with whatever min and max dates the analysis gives.
        If analizeFile.Discos.Count = 0 Then
            If Not _PermetIntegracioWithoutInfo Then
                wf_SetError(_integrationInfo, eErrorText.FileWithoutInformation)
                Return True
            Else
                'Quin error hi ha de mostrar?? Una warning
                wf_SetError(_integrationInfo, eErrorText.FileWithoutInformation, False)
            End If
        End If

        ' m_IdXofVeh holds the driver id here and the vehicle id on the vehicle path; together
        ' with TypeDV and the transfer date it forms the duplicate key checked in wf_SaveDTFILE.
        _integrationInfo.File.m_IdORG = _integrationInfo.m_IdORG
        _integrationInfo.File.m_TypeDV = DigitalTacho.Dictionary.eTypeDV.Driver
        _integrationInfo.File.m_IdXofVeh = xof.Id
        _integrationInfo.File.m_TransferFileDate = _creationDate
        _integrationInfo.File.m_UpLoadUserId = _integrationInfo.m_UserInfo.Id
        ' The upload time is the local machine time at import.
        _integrationInfo.File.m_UploadDate = System.DateTime.Now
        _integrationInfo.File.m_InfoFromDate = analizeFile.GetMinimDate
        _integrationInfo.File.m_InfoToDate = analizeFile.GetMaximDate

        _integrationInfo.File.m_FileName = _fileName
        ' Only a remote download sets this status; a local import leaves m_StatusFTPRemote
        ' untouched.
        If _IsDescarregaRemota Then
            _integrationInfo.File.m_StatusFTPRemote = eStatusFTPProfessionalToServerRemotas.OrigenDescarregaRemota
        End If

        If Not wf_SaveDTFILE(_integrationInfo) Then
            'El log es grava dintre del wf_SaveDTFile
            Throw New System.ApplicationException("Error during DTFILE operation")
        End If

        ' The organisation's vehicles are loaded once and shared by the disc and fault steps for
        ' registration lookups.
        Dim listaVeh As New ArrayDataVEH(_integrationInfo.m_UserInfo, _integrationInfo.m_IdORG)

        If Not FileDriver_VehUsed(_integrationInfo, listaVeh, xof, analizeFile) Then
            'El log es grava dintre del FileDriver_VehUsed
            Throw New System.ApplicationException("Error during VehUsed operation")
        End If
        If Not FileDriver_Faults(_integrationInfo, listaVeh, xof, _fileDriver) Then
            'El log es grava dintre del FileDriver_Faults
            Throw New System.ApplicationException("Error during Faults operation")
        End If
        If Not FileDriver_Specific(_integrationInfo, xof, _fileDriver) Then
            'El log es grava dintre del FileDriver_Specific
            Throw New System.ApplicationException("Error during SpecificConditions operation")
        End If

        If Not FileDriver_Places(_integrationInfo, xof, _fileDriver) Then
            'El log es grava dintre del FileDriver_Places
            Throw New System.ApplicationException("Error during Places operation")
        End If

        Return True
    End Function
    ''' <summary>
    ''' Finds the driver by full card number and creates it when allowed. It then copies names,
    ''' expiry date and birth date from the card, setting m_Changed only for fields that differ. An
    ''' unknown card that may not be created throws DriverCardNoExistDB.
    ''' </summary>
    Private Shared Function FileDriver_ReadXOF(oImport As FileInfoIntegrated, oFileDC As DigitalTacho.FileTGD.FileCard) As DataXOF
        Dim fullID As DigitalTacho.FileTGD.Dictionary.FullCardNumber
        Dim IsNew As Boolean
        Dim oXOF As DataXOF
        Dim ID As DigitalTacho.FileTGD.Dictionary.Identification

        fullID = oFileDC.Identification.FullCardNumber
        oXOF = DataXOF.FindByCardNumber(fullID)

        IsNew = False
        ' Id -1 is the not-found result from FindByCardNumber.
        If oXOF.Id = -1 Then
            If pIsPossibleCreateXOF(oImport, fullID) Then
                IsNew = True
                oXOF = New DataXOF
                oXOF.IdORG = oImport.m_IdORG
                oXOF.CardNumber14 = fullID.CardNumber.Number14
                oXOF.EquipmentType = fullID.EquipmentType
                oXOF.CountryCode = fullID.CardNumber.IssuingMemberState.NumericCode
                ' New drivers get an open membership range, from DateNull to DateInfinite.
                oXOF.CompanyInDate = Constants.DateNull
                oXOF.CompanyOutDate = Constants.DateInfinite
            Else
                'Es genera el log dintre del wf_SetError
                wf_SetError(oImport, eErrorText.DriverCardNoExistDB)
                Return Nothing
            End If
        End If

        ' m_Changed is reset so that only the comparisons below decide whether there is anything
        ' to write; an existing driver that matches the card stays unchanged.
        oXOF.m_Changed = False

        ' CreateByCompany can only move from False to True here, never back.
        If Not oXOF.CreateByCompany Then
            'Se puede dar el caso que el conductor lo hubiera creado el TACHO y con este volcado de por empresa, entonces
            'lo pasamos a True (solo se puede pasar a true, nunca a false)
            If pIsPossibleCreateXOF(oImport, fullID) Then
                oXOF.m_CreateByCompany = True
                oXOF.m_Changed = True
            End If
        End If

        ID = oFileDC.Identification

        If oXOF.m_FirstNames <> ID.Holder.FirstNames Then
            oXOF.m_FirstNames = ID.Holder.FirstNames
            oXOF.m_Changed = True
        End If
        If oXOF.m_Surname <> ID.Holder.Surname Then
            oXOF.m_Surname = ID.Holder.Surname
            oXOF.m_Changed = True
        End If
        If oXOF.m_ExpireDate <> ID.ExpireDate Then
            oXOF.m_ExpireDate = ID.ExpireDate
            oXOF.m_Changed = True
        End If
        If oXOF.m_BirthDate <> ID.Holder.BirthDate Then
            oXOF.m_BirthDate = ID.Holder.BirthDate
            oXOF.m_Changed = True
        End If

        ' The DoSave result is not checked, so the driver object is returned either way.
        DataXOF.DoSave(oImport.m_UserInfo, oXOF, IsNew)
        'Si falla el log se gravaria dins de la funcio
        Return oXOF
    End Function

    ''' <summary>
    ''' Allows automatic driver creation only when the user permits it, the import runs for the
    ''' user's own organisation, and the number belongs to a card.
    ''' </summary>
    Private Shared Function pIsPossibleCreateXOF(ByVal fileInfo As FileInfoIntegrated, ByVal cardNumber As DigitalTacho.FileTGD.Dictionary.FullCardNumber) As Boolean
        ' es pot crear
        ' des de la mateixa Organitzacio
        ' si es tarjeta de tipus conductor

        If Not fileInfo.m_UserInfo.IsPossibleCreateDriverAutomaticly Then Return False
        If fileInfo.m_IdORG <> fileInfo.m_UserInfo.IdOrg Then Return False
        If cardNumber.EquipmentType <> DigitalTacho.FileTGD.Dictionary.eEquipmentType.Card Then Return False

        Return True
    End Function

    ''' <summary>
    ''' Turns every confirmed analysed disc into per-day disc items, collects them in one
    ''' DataDSK_Global and saves them together at the end. m_TotalOfUsed counts every subdisc,
    ''' including provisional ones and those of unknown vehicles. m_TotalOfUsedSaved counts only
    ''' those added, so the two totals can differ.
    ''' </summary>
    Private Shared Function FileDriver_VehUsed(integrationInfo As FileInfoIntegrated, listaVeh As ArrayDataVEH, xof As DataXOF, oAnalizeDC As DigitalTacho.FileTGD.AnalizeFileDC) As Boolean
        ' ................................................................................................
        ' Variables
        Dim diskCollection As New DataDSK_Global
        Dim oVeh As DataVEH
        ' ................................................................................................
        ' Preparar Global
        For i = 0 To oAnalizeDC.Discos.Count - 1
            With oAnalizeDC.Discos(i)

                integrationInfo.m_TotalOfUsed += .Subdiscos.Count

                If Not .Provisional Then 'No analitza els discos que no han estat confirmats
                    ' A registration not found in listaVeh returns Nothing, and the whole disc is
                    ' skipped without error.
                    oVeh = FileDriver_GetVehicle(integrationInfo, listaVeh, .Vehicle)
                    If oVeh IsNot Nothing Then
                        For ii = 0 To .Subdiscos.Count - 1
                            'Si el vehicle l'ha creat Professional i el conductor no li l'ha creat la Transportista
                            'cal que Professional el pugui veure, per tant crearem el Dsk_USed però com a Professional
                            If pIsInORG(integrationInfo, xof) AndAlso pIsInORG(integrationInfo, oVeh) Then
                                ' pIsInORG only checks for Nothing, so every subdisc with a
                                ' resolved driver and vehicle is added.
                                FileDriver_VehUsedX(diskCollection, integrationInfo, xof.Id, oVeh.Id, .IsSimulatedEndDate, .Subdiscos(ii))
                                integrationInfo.m_TotalOfUsedSaved += 1
                            End If
                        Next
                    End If
                End If ' .Provisional

            End With
        Next

        'Gravar disc global 
        'Es genera el log dintre de DoSave del Global
        Return diskCollection.SaveDisk(integrationInfo.m_UserInfo, False)
    End Function

    ''' <summary>
    ''' Deletes one disc by id, using its own transaction only when none is open; a negative id does
    ''' nothing. Inside its own transaction, the delete result decides commit or rollback.
    ''' Exceptions roll back its own transaction and are rethrown.
    ''' </summary>
    Public Shared Sub DeleteAnalogDisc(user As UserInfo, idDisco As Integer)
        If idDisco > -1 Then
            ' Inside a caller's transaction, the caller commits or rolls back.
            Dim ownTrans As Boolean = Not user.WorksDB.IsTransOpen
            Try
                If ownTrans Then user.WorksDB.TransBegin()
                Dim tmpBoolean As Boolean = DataDSK_Day.DeleteDisk(user, idDisco)
                If ownTrans Then user.WorksDB.TransEnd(tmpBoolean)
            Catch ex As Exception
                If ownTrans Then user.WorksDB.TransEnd(False)
                Throw
            End Try
        End If
    End Sub
    ''' <summary>
    ''' A disc counts as analog when neither a card file id nor a vehicle file id is set, matching
    ''' the -1 values ImportAnalogDisc writes. Any lookup exception returns False.
    ''' </summary>
    Public Shared Function IsDiskAnalogic(user As UserInfo, idDisco As Integer) As Boolean
        Try
            Dim oDsk As DataDSK_Item = DataDSK_Day.GetDisk(user, idDisco)
            If oDsk.IdFileC = -1 AndAlso oDsk.IdFileV = -1 Then
                Return True
            End If
        Catch ex As Exception

        End Try
        Return False
    End Function
    ''' <summary>
    ''' Saves one disc with no source file (both file ids -1) for a day, vehicle, driver and slot.
    ''' It then calls SetConduccionEquipo for every analog disc of that vehicle that falls in the
    ''' same seconds range. It uses its own transaction only when none is open.
    ''' </summary>
    Public Shared Sub ImportAnalogDisc(user As UserInfo, idORG As Integer, dateDisk As DateTime, idVeh As Integer, idXof As Integer, cardSlotNumber As DigitalTacho.FileTGD.Dictionary.eCardSlotNumber, beginSeconds As Integer, endSeconds As Integer, beginKms As Integer, endKms As Integer, beginNation As Byte, beginRegion As Byte, endNation As Byte, endRegion As Byte, totalDisponibilitat As Integer, totalTreball As Integer, totalPausa As Integer, totalConduccio As Integer, actividades As DigitalTacho.FileTGD.Dictionary.Analize_ActivityRecordCollection)
        Dim diskCollection As DataDSK_Global
        Dim newDisk As New DataDSK_Item
        newDisk.IdFileC = -1
        newDisk.IdFileV = -1
        newDisk.BeginSeconds = beginSeconds
        newDisk.EndSeconds = endSeconds
        newDisk.BeginKms = beginKms
        newDisk.EndKms = endKms
        newDisk.SimulateEndDate = False
        newDisk.BeginNation = beginNation
        newDisk.BeginRegion = beginRegion
        newDisk.EndNation = endNation
        newDisk.EndRegion = endRegion
        ' Minute slots are 0 pause, 1 available, 2 work and 3 drive, the same layout the file
        ' import uses; the card path also fills slot 4.
        newDisk.m_TotalMinutes(1) = totalDisponibilitat
        newDisk.m_TotalMinutes(2) = totalTreball
        newDisk.m_TotalMinutes(0) = totalPausa
        newDisk.m_TotalMinutes(3) = totalConduccio
        ' The activity end boundary is the disc day's midnight plus endSeconds; for example,
        ' endSeconds 36000 gives 10:00 on that day.
        Dim dateEndDisk As DateTime = dateDisk.Date.AddSeconds(endSeconds)
        For i = 0 To actividades.Count - 1
            newDisk.Activities.AddFromAnalize(dateDisk.Date, dateEndDisk, actividades.Item(i))
        Next

        diskCollection = New DataDSK_Global
        diskCollection.AddItem(idORG, idVeh, idXof, cardSlotNumber, dateDisk, newDisk)

        ' Inside a caller's transaction, the caller commits or rolls back.
        Dim ownTrans As Boolean = Not user.WorksDB.IsTransOpen
        Try
            If ownTrans Then user.WorksDB.TransBegin()
            ' A False save is not thrown yet. The overlap pass still runs, and the throw below
            ' covers both failures.
            Dim esitOK As Boolean = diskCollection.SaveDisk(user, False)

            'Una vegada s'ha gravat correctament, s'ha de verificar si en la mateixa estona hi ha un 
            'disc de CD i si pel tipus de conductor s'hauria de ficar
            Dim oDiscos As DataDSK_ItemCollection = DataDSK_Day.GetDiscosEnEquipo(user, dateDisk, idVeh, beginSeconds, endSeconds)

            ' Stops at the first analog disc whose update fails, which makes the whole call throw.
            If oDiscos IsNot Nothing Then
                For i = 0 To oDiscos.Count - 1
                    If oDiscos(i).IsAnalogic Then
                        If Not DataDSK_Day.SetConduccionEquipo(user, oDiscos(i).Id) Then
                            esitOK = False
                            Exit For
                        End If
                    End If
                Next
            End If

            ' When the transaction belongs to the caller, the exception still reaches the caller,
            ' which then decides whether to roll back.
            If Not esitOK Then Throw New System.ApplicationException("Error during SaveDisk operation")
            If ownTrans Then user.WorksDB.TransEnd(esitOK)
        Catch ex As Exception
            If ownTrans Then user.WorksDB.TransEnd(False)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Builds one disc item from an analysed card subdisc. Times are seconds since midnight of the
    ''' begin day, so a begin at 08:15:30 gives 29730. An end on the next day exceeds 86399; for
    ''' example, 01:00 on the next day gives 90000.
    ''' </summary>
    Private Shared Sub FileDriver_VehUsedX(diskCollection As DataDSK_Global, oImport As FileInfoIntegrated, IdXOF As Integer, IdVEH As Integer, IsSimulatedEndDate As Boolean, subDisk As DigitalTacho.FileTGD.Dictionary.Analize_SubDiscoRecord)
        Dim BeginDateDay As DateTime
        Dim newDisk As DataDSK_Item

        BeginDateDay = subDisk.BeginDate.Date
        newDisk = New DataDSK_Item

        ' ....................................................................................
        ' Omplir disc

        newDisk.IdFileC = oImport.File.Id
        newDisk.IdFileV = -1

        'Segons les proves, la DataEndDate simulada en els ficheros D1 
        'diuen, les ha copies de la DataEndDate del anterior fitxer . Es fica el min e itn de dia
        'Per tant es corregeix en el moment de grabar-los a la BBDD
        newDisk.BeginSeconds = CInt((subDisk.BeginDate - BeginDateDay).TotalSeconds)
        ' An obsolete end date is closed at 86399, the last second of the begin day.
        If Constants.IsObsoleteDate(subDisk.EndDate) Then
            newDisk.EndSeconds = 86399
        Else
            newDisk.EndSeconds = CInt((subDisk.EndDate - BeginDateDay).TotalSeconds)
        End If

        '36.735 - 36.736
        If subDisk.GetActivityMinutes.Drive() = 0 AndAlso subDisk.BeginKms() <> subDisk.EndKms() AndAlso subDisk.CardSlotNumber = DigitalTacho.FileTGD.Dictionary.eCardSlotNumber.DriverSlot Then
            newDisk.BeginKms = subDisk.EndKms()
            newDisk.EndKms = subDisk.EndKms()
        Else
            newDisk.BeginKms = subDisk.BeginKms()
            newDisk.EndKms = subDisk.EndKms()

        End If
        ' The simulated-end flag comes from the parent disc and is the same for all its subdiscs.
        newDisk.SimulateEndDate = IsSimulatedEndDate
        newDisk.BeginNation = subDisk.BeginNation.NumericCode
        newDisk.BeginRegion = subDisk.BeginRegion.NumericCode
        newDisk.EndNation = subDisk.EndNation.NumericCode
        newDisk.EndRegion = subDisk.EndRegion.NumericCode
        newDisk.HasPlaces = True

        ' Slot 4 (manual pause) is filled only on this card path.
        With subDisk.GetActivityMinutes
            newDisk.m_TotalMinutes(1) = .Available
            newDisk.m_TotalMinutes(2) = .Work
            newDisk.m_TotalMinutes(0) = .Pause
            newDisk.m_TotalMinutes(3) = .Drive
            newDisk.m_TotalMinutes(4) = .PauseManual
        End With

        ' .........................................................................
        ' Activitats (s'ha de primer per que defineix les fronteres del disc)
        For i = 0 To subDisk.Activities.Count - 1
            ' EndDate is passed as the activity bound even when it is obsolete and EndSeconds was
            ' closed at 86399.
            newDisk.Activities.AddFromAnalize(BeginDateDay, subDisk.EndDate, subDisk.Activities(i))
        Next

        ' ..............................................................
        ' GNSS
        For i = 0 To subDisk.GNSS.Count - 1
            newDisk.GNSS.Add(subDisk.GNSS(i))
        Next

        ' .........................................................................
        ' Afegir nou disc al global
        diskCollection.AddItem(oImport.IdORG, IdVEH, IdXOF, subDisk.CardSlotNumber, BeginDateDay, newDisk)

    End Sub

    ''' <summary>
    ''' Writes every specific-condition period on the card for this driver and stops at the first
    ''' failed write.
    ''' </summary>
    Private Shared Function FileDriver_Specific(oImport As FileInfoIntegrated, oXOF As DataXOF, fileDriver As DigitalTacho.FileTGD.FileCard) As Boolean
        Dim spec As DigitalTacho.FileTGD.Dictionary.SpecificConditionPeriod
        For i = 0 To fileDriver.SpecificConditionsPeriods.Count - 1
            spec = fileDriver.SpecificConditionsPeriods(i)
            If Not pDoImport_DC_SpecificX(oImport, oXOF, spec) Then
                'El log es genera dintre de pDoImport_DC_SpecificX
                Return False
            End If
        Next

        Return True
    End Function

    ''' <summary>
    ''' Writes card events first, then card faults, tagging each with its category; a Nothing list
    ''' is skipped. m_TotalOfFaults grows by every record, even those pDoImport_DC_FaultsX skips.
    ''' Processing stops at the first failed write.
    ''' </summary>
    Private Shared Function FileDriver_Faults(oImport As FileInfoIntegrated, oArrayVEH As ArrayDataVEH, oXOF As DataXOF, ficheroConductor As DigitalTacho.FileTGD.FileCard) As Boolean
        Dim fault As DigitalTacho.FileTGD.Dictionary.EventFaultRecord

        If ficheroConductor.EventsData IsNot Nothing Then
            oImport.m_TotalOfFaults += ficheroConductor.EventsData.Items.Count
            For i = 0 To ficheroConductor.EventsData.Items.Count - 1
                fault = ficheroConductor.EventsData.Items(i)
                'El log es grava dintre del pDoImport_DC_FaultsX
                If Not pDoImport_DC_FaultsX(oImport, oArrayVEH, oXOF, fault, DigitalTacho.FileTGD.Dictionary.eAnalizeCategoryEvent.EventList) Then
                    Return False
                End If
            Next
        End If

        If ficheroConductor.FaultsData IsNot Nothing Then
            oImport.m_TotalOfFaults += ficheroConductor.FaultsData.Items.Count
            For i = 0 To ficheroConductor.FaultsData.Items.Count - 1
                fault = ficheroConductor.FaultsData.Items(i)
                'El log es grava dintre del pDoImport_DC_FaultsX
                If Not pDoImport_DC_FaultsX(oImport, oArrayVEH, oXOF, fault, DigitalTacho.FileTGD.Dictionary.eAnalizeCategoryEvent.FaultList) Then
                    Return False
                End If
            Next
        End If

        Return True
    End Function

    ''' <summary>
    ''' Finds the G2 place record that matches a G1 record on time, daily-work-period type and kms,
    ''' scanning from the start of the list. It returns Nothing for a missing or empty list or when
    ''' nothing matches. Each call scans the whole list, so a card with n places costs up to about
    ''' n² comparisons.
    ''' </summary>
    Private Shared Function GetPlaceG2(_Item As DigitalTacho.FileTGD.Dictionary.PlaceRecord, _PlacesG2 As DigitalTacho.FileTGD.Dictionary.Places) As DigitalTacho.FileTGD.Dictionary.PlaceRecord
        If _PlacesG2 Is Nothing OrElse _PlacesG2.Items Is Nothing OrElse _PlacesG2.Items.Count = 0 Then Return Nothing
        Dim retour As DigitalTacho.FileTGD.Dictionary.PlaceRecord = Nothing

        'Primer intentarem que estigui a la mateixa posició
        'Per que en teoria és posit en aquest mateix ordre, s'ha fet així para reduir els costos de l'aplicació
        For i As Integer = 0 To _PlacesG2.Items.Count - 1
            retour = _PlacesG2.Items(i)
            If retour.Time = _Item.Time AndAlso retour.TypeDailyWorkPeriod = _Item.TypeDailyWorkPeriod AndAlso retour.Kms = _Item.Kms Then
                Return retour
            End If
        Next

        'Era difícil que passés, però al mirar cap dels fiecher hi ha coincidencies en cap rang
        Return Nothing
    End Function

    ''' <summary>
    ''' Pairs each card place with its G2 counterpart so pDoImport_PlacesX can prefer the G2 GNSS
    ''' data. Stops at the first failed write.
    ''' </summary>
    Private Shared Function FileDriver_Places(oImport As FileInfoIntegrated, oXOF As DataXOF, ficheroConductor As DigitalTacho.FileTGD.FileCard) As Boolean
        Dim pointG1 As DigitalTacho.FileTGD.Dictionary.PlaceRecord = Nothing
        Dim pointG2 As DigitalTacho.FileTGD.Dictionary.PlaceRecord = Nothing

        If ficheroConductor.Places IsNot Nothing Then
            oImport.m_TotalOfPlaces += ficheroConductor.Places.Items.Count
            For i = 0 To ficheroConductor.Places.Items.Count - 1

                pointG1 = ficheroConductor.Places.Items(i)
                pointG2 = GetPlaceG2(pointG1, ficheroConductor.PlacesG2Original)

                'El log es grava dintre del pDoImport_PlacesX
                If Not pDoImport_PlacesX(oImport, oXOF, pointG1, pointG2) Then
                    Return False
                End If
            Next
        End If

        Return True
    End Function

    ''' <summary>
    ''' Each vehicle place entry carries the card that was inserted, resolved against the
    ''' organisation's drivers. An unresolved card, or an exception while resolving it, skips that
    ''' entry. No G2 record is passed, so GNSS data comes only from the G1 record.
    ''' </summary>
    Private Shared Function Vehicle_Places(_Import As FileInfoIntegrated, _ArrayXOF As ArrayDataXOF, _FicheroVehiculo As DigitalTacho.FileTGD.FileVU) As Boolean
        Dim pointG1 As DigitalTacho.FileTGD.Dictionary.PlaceRecord = Nothing
        Dim oXOF As DataXOF
        Dim listPlaces As List(Of DigitalTacho.FileTGD.Dictionary.PlaceComplete) = _FicheroVehiculo.getPlaces

        If listPlaces IsNot Nothing Then
            _Import.m_TotalOfPlaces += listPlaces.Count
            For i As Integer = 0 To listPlaces.Count - 1
                pointG1 = listPlaces(i).PlaceRecord
                Try
                    oXOF = pDoImport_VU_GetXOF(_Import, _ArrayXOF, listPlaces(i).FullCardNumber, String.Empty, String.Empty)
                Catch ex As Exception
                    Continue For
                End Try
                If oXOF Is Nothing Then Continue For

                If Not pDoImport_PlacesX(_Import, oXOF, pointG1, Nothing) Then
                    Return False
                End If
            Next
        End If
        Return True
    End Function


    ''' <summary>
    ''' A driver that isn't resolved counts as done, not as a failure.
    ''' </summary>
    Private Shared Function pDoImport_DC_SpecificX(oImport As FileInfoIntegrated, oXOF As DataXOF, spec As DigitalTacho.FileTGD.Dictionary.SpecificConditionPeriod) As Boolean
        If Not pIsInORG(oImport, oXOF) Then Return True

        Return wf_Write_SpecificCondition(oImport, spec, oXOF.Id)
    End Function

    ''' <summary>
    ''' Builds and writes one place. GNSS accuracy, time and coordinates come from the matched G2
    ''' record if there is one, else from the G1 record's own GNSS part, else they keep the
    ''' cPlaceSave defaults. Coordinates stay 0 when the chosen record has no GeoCoodinates.
    ''' </summary>
    Private Shared Function pDoImport_PlacesX(oImport As FileInfoIntegrated, oXOF As DataXOF, oItem As DigitalTacho.FileTGD.Dictionary.PlaceRecord, oItemG2 As DigitalTacho.FileTGD.Dictionary.PlaceRecord) As Boolean
        If Not pIsInORG(oImport, oXOF) Then Return True

        Dim oPlace As New cPlaceSave
        oPlace.Date = oItem.Time
        oPlace.IdFile = oImport.File.Id
        oPlace.IdOrg = oImport.IdORG
        oPlace.IdXOF = oXOF.Id
        oPlace.Kms = oItem.Kms
        oPlace.Nation = oItem.Nation.NumericCode
        oPlace.Region = oItem.Region.NumericCode
        oPlace.Type = oItem.TypeDailyWorkPeriod

        'Primer mirar si en el format 2 (G2) es tenen dades correctes
        'syb la inforamcio de entrada
        If oItemG2 IsNot Nothing Then
            oPlace.Accuracy = oItemG2.GNSSPlaceRecord.GNSSAccuracy
            oPlace.DateGNSS = oItemG2.GNSSPlaceRecord.Time
            If oItemG2.GNSSPlaceRecord.GeoCoodinates IsNot Nothing Then
                oPlace.Latitude = oItemG2.GNSSPlaceRecord.GeoCoodinates.Latitude
                oPlace.Longitude = oItemG2.GNSSPlaceRecord.GeoCoodinates.Longitude
            End If

        ElseIf oItem.GNSSPlaceRecord IsNot Nothing Then
            oPlace.Accuracy = oItem.GNSSPlaceRecord.GNSSAccuracy
            oPlace.DateGNSS = oItem.GNSSPlaceRecord.Time
            If oItem.GNSSPlaceRecord.GeoCoodinates IsNot Nothing Then
                oPlace.Latitude = oItem.GNSSPlaceRecord.GeoCoodinates.Latitude
                oPlace.Longitude = oItem.GNSSPlaceRecord.GeoCoodinates.Longitude
            End If

        End If

        Return wf_Write_Place(oImport, oPlace)
    End Function

    ''' <summary>
    ''' Writes one card event or fault. An unresolved driver or vehicle registration skips the
    ''' record and returns True, so the import goes on. Card rows carry IdFileC only; speeds stay 0
    ''' and the slot stays UNDEFINED.
    ''' </summary>
    Private Shared Function pDoImport_DC_FaultsX(oImport As FileInfoIntegrated, oArrayVEH As ArrayDataVEH, oXOF As DataXOF, oItem As DigitalTacho.FileTGD.Dictionary.EventFaultRecord, oCategory As DigitalTacho.FileTGD.Dictionary.eAnalizeCategoryEvent) As Boolean
        If Not pIsInORG(oImport, oXOF) Then Return True

        Dim oVEH As DataVEH
        Dim oFault As cFaultSave

        oVEH = FileDriver_GetVehicle(oImport, oArrayVEH, oItem.Vehicle)

        If Not pIsInORG(oImport, oVEH) Then Return True

        oFault = New cFaultSave
        oFault.Category = oCategory
        oFault.Type = oItem.Type
        oFault.BeginDate = oItem.BeginTime
        oFault.EndDate = oItem.EndTime
        oFault.IdXOF = oXOF.Id
        oFault.IdVEH = oVEH.Id
        oFault.IdFileC = oImport.File.Id

        Return wf_Write_Fault(oImport, oFault)
    End Function

    ''' <summary>
    ''' Looks up the registration among the organisation's preloaded vehicles; Nothing means the
    ''' vehicle is unknown.
    ''' </summary>
    Private Shared Function FileDriver_GetVehicle(oImport As FileInfoIntegrated, oArrayVEH As ArrayDataVEH, oVehicle As DigitalTacho.FileTGD.Dictionary.VehicleRegistrationIdentification) As DataVEH
        Return oArrayVEH.GetIdVeh(oVehicle)
    End Function
#End Region

#Region "Vehicles"
    ''' <summary>
    ''' Vehicle-unit path, in the same order as the driver path. First comes the vehicle row, then
    ''' the analysis. Next comes the header, carrying the company-lock status and the last lock's
    ''' details. Finally come discs, faults and places, all referring to File.Id. Discs and faults
    ''' report failure by returning False, and places by throwing; either way DoImport rolls back.
    ''' </summary>
    Private Shared Function ImportFile_Vehicle(_oImport As FileInfoIntegrated, _PermetIntegracioWithoutInfo As Boolean, _fileVU As DigitalTacho.FileTGD.FileVU, _fileName As String, _IsDescarregaRemota As Boolean, _creationDate As DateTime, _ErrorCompanyLock As eErrorText) As Boolean
        If Not _oImport.m_UserInfo.IsDownloadable Then
            Return False
        End If

        'Llegir el Vehicle
        Dim oVEH As DataVEH = pDoImport_VU_ReadVEH(_oImport, _fileVU)
        If oVEH Is Nothing Then Return False

        'Analitzar dades del fitxer
        Dim analizeVU As DigitalTacho.FileTGD.AnalizeFileVU = DigitalTacho.FileTGD.AnalizeFileVU.DoAnalize(_fileVU, _creationDate)

        ' Same empty-data check as in pDoImport_VU_DskVeh; when integration without information is
        ' allowed, the warning is set both here and there.
        If analizeVU.CardIW.Count = 0 Then
            If Not _PermetIntegracioWithoutInfo Then
                wf_SetError(_oImport, eErrorText.FileWithoutInformation)
                Return False
            Else
                'Quin error hi ha de mostrar?? Una warning
                wf_SetError(_oImport, eErrorText.FileWithoutInformation, False)
            End If
        End If

        _oImport.File.m_IdORG = _oImport.m_IdORG
        _oImport.File.m_TypeDV = DigitalTacho.Dictionary.eTypeDV.Vehicle
        _oImport.File.m_IdXofVeh = oVEH.Id
        _oImport.File.m_TransferFileDate = _creationDate
        _oImport.File.m_UpLoadUserId = _oImport.m_UserInfo.Id
        _oImport.File.m_UploadDate = System.DateTime.Now
        _oImport.File.m_InfoFromDate = analizeVU.GetMinimDate
        _oImport.File.m_InfoToDate = analizeVU.GetMaximDate

        _oImport.File.m_FileName = _fileName
        ' The pCalculateLockData result is stored on the header as its enum value; UNDEFINED means
        ' no lock problem was found.
        _oImport.File.m_StatusCompanyLock = _ErrorCompanyLock
        If _IsDescarregaRemota Then
            _oImport.File.m_StatusFTPRemote = eStatusFTPProfessionalToServerRemotas.OrigenDescarregaRemota
        End If

        ' Copies the details of the last lock entry, the same entry pCalculateLockData checked for
        ' an open period.
        If _fileVU.getCompanyLockData IsNot Nothing AndAlso _fileVU.getCompanyLockData.Count > 0 Then
            Dim idx As Integer = _fileVU.getCompanyLockData.Count - 1
            _oImport.m_CompanyNameLastLock = _fileVU.getCompanyLockData(idx).CompanyName
            _oImport.m_CompanyNumber14LastLock = _fileVU.getCompanyLockData(idx).Number14
            _oImport.m_CompanyInTimeLastLock = _fileVU.getCompanyLockData(idx).InTime
            _oImport.m_CompanyOutTimeLastLock = _fileVU.getCompanyLockData(idx).OutTime
        End If

        ' The header must exist before the disc and fault rows, which take File.Id.
        If Not wf_SaveDTFILE(_oImport) Then
            Return False
        End If

        ' The organisation's drivers are loaded once and used to resolve cards in discs, faults
        ' and places.
        Dim oXOFs As New ArrayDataXOF(_oImport.m_UserInfo, _oImport.m_IdORG)

        If Not pDoImport_VU_DskVeh(_oImport, _PermetIntegracioWithoutInfo, oXOFs, oVEH, analizeVU) Then
            'El log es gravarà dintre de pDoImport_VU_DskVeh i en pDoImport_VU_DskVehX
            Return False
        End If

        If Not pDoImport_VU_Faults(_oImport, oXOFs, oVEH, analizeVU) Then
            'El log es gravarà dintre de pDoImport_VU_Faults
            Return False
        End If

        If Not Vehicle_Places(_oImport, oXOFs, _fileVU) Then
            'El log es grava dintre del pDoImport_PlacesX
            Throw New System.ApplicationException("Error during Places operation")
        End If

        Return True
    End Function

    ''' <summary>
    ''' Finds the vehicle by registration and creates it when allowed. It then copies the
    ''' identification number, and, when technical data is present, manufacturer, manufacturing
    ''' date, part number and software version. m_Changed is set on each difference. Unlike the
    ''' driver path, a failed DoSave throws SaveError.
    ''' </summary>
    Private Shared Function pDoImport_VU_ReadVEH(oImport As FileInfoIntegrated, oFileVU As DigitalTacho.FileTGD.FileVU) As DataVEH
        Dim oVEH As DataVEH
        Dim ID As DigitalTacho.FileTGD.Dictionary.VehicleRegistrationIdentification
        Dim IsNew As Boolean

        ID = oFileVU.vuResumHeader.VehicleRegistration

        IsNew = False
        oVEH = DataVEH.FindByVehicle(ID)
        If oVEH.Id = -1 Then
            If pIsPossibleCreateVEH(oImport, ID) Then
                IsNew = True
                oVEH = New DataVEH
                oVEH.IdORG = oImport.m_IdORG
                oVEH.CountryCode = ID.Nation.NumericCode
                oVEH.Matricula = ID.Matricula
                oVEH.CompanyInDate = Constants.DateNull
                oVEH.CompanyOutDate = Constants.DateInfinite
            Else
                'Es genera el log dintre del wf_SetError
                wf_SetError(oImport, eErrorText.VehicleNoExistDB)
                Return Nothing
            End If
        End If

        ' Reset so that only the differences found below mark an existing vehicle for writing.
        oVEH.m_Changed = False

        If Not oVEH.IsCreatedByCompany Then
            'Se puede dar el caso que el conductor lo hubiera creado el TACHO y con este volcado de por empresa, entonces
            'lo pasamos a True (solo se puede pasar a true, nunca a false)
            If pIsPossibleCreateVEH(oImport, ID) Then
                oVEH.m_IsCreatedByCompany = True
                oVEH.m_Changed = True
            End If
        End If

        If oVEH.m_Bastidor <> oFileVU.vuResumHeader.VehicleIdentificationNumber Then
            oVEH.m_Bastidor = oFileVU.vuResumHeader.VehicleIdentificationNumber
            oVEH.m_Changed = True
        End If
        If oFileVU.vuTechnicalData IsNot Nothing Then
            With oFileVU.vuTechnicalData.vuIdentification
                If oVEH.m_ManufacturerName <> .vuManufacturerName Then
                    oVEH.m_ManufacturerName = .vuManufacturerName
                    oVEH.m_Changed = True
                End If
                If oVEH.m_ManufacturingDate <> .vuManufacturingDate Then
                    oVEH.m_ManufacturingDate = .vuManufacturingDate
                    oVEH.m_Changed = True
                End If
                If oVEH.m_PartNumber <> .vuPartNumber Then
                    oVEH.m_PartNumber = .vuPartNumber
                    oVEH.m_Changed = True
                End If
                If oVEH.m_SoftwareVersion <> .vuSoftwareVersion Then
                    oVEH.m_SoftwareVersion = .vuSoftwareVersion
                    oVEH.m_Changed = True
                End If
            End With
        End If

        'Es genera el log dintre de DoSave
        If Not DataVEH.DoSave(oImport.m_UserInfo, oVEH, IsNew) Then
            wf_SetError(oImport, eErrorText.SaveError)
            Return Nothing
        End If

        Return oVEH
    End Function

    ''' <summary>
    ''' Same rules as pIsPossibleCreateXOF without the card-type test; it reads the user's
    ''' driver-creation permission for vehicles too.
    ''' </summary>
    Private Shared Function pIsPossibleCreateVEH(ByVal oImport As FileInfoIntegrated, ByVal oVehicle As DigitalTacho.FileTGD.Dictionary.VehicleRegistrationIdentification) As Boolean
        ' es pot crear
        ' des de la mateixa Organitzacio
        If Not oImport.m_UserInfo.IsPossibleCreateDriverAutomaticly Then Return False
        If oImport.m_IdORG <> oImport.m_UserInfo.IdOrg Then Return False

        Return True
    End Function

    ''' <summary>
    ''' Converts card insertion and withdrawal records (CardIW) into disc items. Only
    ''' non-provisional entries with a resolved driver are added. The last entry of the driver slot
    ''' and the last of the co-driver slot get the extended end from pDoImport_VU_DskVehX. After the
    ''' loop, an empty collection is an error, or a warning when allowed, and the items are saved
    ''' together.
    ''' </summary>
    Private Shared Function pDoImport_VU_DskVeh(oImport As FileInfoIntegrated, _PermetIntegracioWithoutInfo As Boolean, oArrayXOF As ArrayDataXOF, oVEH As DataVEH, oAnalizeVU As DigitalTacho.FileTGD.AnalizeFileVU) As Boolean
        Dim oXofFinal As DataXOF
        Dim BeginDateDay As DateTime

        ' A Nothing list always throws, even when integration without information is allowed.
        If oAnalizeVU.CardIW Is Nothing Then
            wf_SetError(oImport, eErrorText.FileWithoutInformation)
            Return False
        End If

        If oAnalizeVU.CardIW.Count = 0 Then
            If Not _PermetIntegracioWithoutInfo Then
                wf_SetError(oImport, eErrorText.FileWithoutInformation)
                Return False
            Else
                wf_SetError(oImport, eErrorText.FileWithoutInformation, False)
            End If
        End If

        Dim diskCollection As New DataDSK_Global

        ' Counts every CardIW entry; m_TotalOfUsedSaved counts only the entries actually added.
        oImport.m_TotalOfUsed += oAnalizeVU.CardIW.Count

        'En princi només hauria de tenir 2 items...
        '...però segons qui tenim ja no ens fiem
        '========================================
        '(100) Cuando abren una nueva, NO cierran la anterior, que sigue abierta. Entonces, se inserta 
        'un elemento cerrado (el que se ha sacado/ha cambiado), y uno abierto (el que ahora está puesto). 
        'Por lo tanto, si tenemos una tarjeta hay dos formas de mirarlo. O detectamos de alguna forma que hay un 
        'elemento que dice que ha cerrado, y entonces tenemos que detectar también que hay otro que tiene la misma 
        'tarjeta pero que el punto de inicio del segundo desc. coincide con el final del primero. O detectamos que 
        'al ser el final invalido, tomamos como valido el primer Iw que encontramos para esa tarjeta.

        'Indexos per tenir només la última targeta de conductor i ACT
        Dim oTargController As DigitalTacho.FileTGD.Dictionary.Analize_CardIWRecord
        Dim i, j As Integer
        Dim iIndexTargController As Integer = -1
        Dim iIndexTargACT As Integer = -1

        ' Scanning backward, the first driver-slot entry and the first co-driver-slot entry met
        ' are the highest indexes for each slot. These become the last-disc markers passed below.
        For i = oAnalizeVU.CardIW.Count - 1 To 0 Step -1
            oTargController = oAnalizeVU.CardIW.Item(i)
            If oTargController.CardSlotNumber = DigitalTacho.FileTGD.Dictionary.eCardSlotNumber.DriverSlot Then
                If iIndexTargController = -1 Then
                    For j = oTargController.Activities.Count - 1 To 0 Step -1
                        If oTargController.Activities(j).Activity <> DigitalTacho.FileTGD.Dictionary.eActivitatInfo.Error Then
                        End If
                    Next
                    iIndexTargController = i
                End If

            ElseIf oTargController.CardSlotNumber = DigitalTacho.FileTGD.Dictionary.eCardSlotNumber.CoDriverSlot Then
                If iIndexTargACT = -1 Then
                    For j = oTargController.Activities.Count - 1 To 0 Step -1
                        If oTargController.Activities(j).Activity <> DigitalTacho.FileTGD.Dictionary.eActivitatInfo.Error Then
                        End If
                    Next
                    iIndexTargACT = i
                End If
            End If
        Next

        ' Forward pass in file order, building one disc item per accepted entry.
        For i = 0 To oAnalizeVU.CardIW.Count - 1
            oTargController = oAnalizeVU.CardIW(i)

            If oTargController.CardSlotNumber = DigitalTacho.FileTGD.Dictionary.eCardSlotNumber.DriverSlot Then
                If iIndexTargController >= 0 AndAlso (i > iIndexTargController) Then Continue For

            ElseIf oTargController.CardSlotNumber = DigitalTacho.FileTGD.Dictionary.eCardSlotNumber.CoDriverSlot Then
                If iIndexTargACT >= 0 AndAlso (i > iIndexTargACT) Then Continue For
            End If

            ' Provisional entries are not written.
            If Not oTargController.Provisional Then

                BeginDateDay = oTargController.BeginDate

                If pIsInORG(oImport, oVEH) Then

                    ' Resolving the card also passes the names from the record.
                    oXofFinal = pDoImport_VU_GetXOF(oImport, oArrayXOF, oTargController.FullCardNumber, oTargController.Firstnames, oTargController.Surname)
                    If pIsInORG(oImport, oXofFinal) Then
                        'si retorna nothing es que no existeix i hi ha d'haver un error de tipus llistat.
                        If oTargController.CardSlotNumber = DigitalTacho.FileTGD.Dictionary.eCardSlotNumber.DriverSlot Then
                            pDoImport_VU_DskVehX(diskCollection, oImport, oVEH.Id, oXofFinal.Id, oTargController, i = iIndexTargController)

                        ElseIf oTargController.CardSlotNumber = DigitalTacho.FileTGD.Dictionary.eCardSlotNumber.CoDriverSlot Then
                            pDoImport_VU_DskVehX(diskCollection, oImport, oVEH.Id, oXofFinal.Id, oTargController, i = iIndexTargACT)

                        Else
                            ' Entries in any other slot never get the last-disc extension.
                            pDoImport_VU_DskVehX(diskCollection, oImport, oVEH.Id, oXofFinal.Id, oTargController, False)
                        End If
                        oImport.m_TotalOfUsedSaved += 1
                    End If
                End If
            End If
        Next

        ' MaxDays below 1 means no disc day was collected, for example because every entry was
        ' provisional or had an unresolved card.
        If diskCollection.MaxDays < 1 AndAlso Not _PermetIntegracioWithoutInfo Then
            wf_SetError(oImport, eErrorText.FileWithoutInformation)
            Return False
        ElseIf diskCollection.MaxDays < 1 Then
            wf_SetError(oImport, eErrorText.FileWithoutInformation, False)
        End If

        'Gravar disc global 
        'Es genera el log desde el DataDSK_Global.DoSave
        Return diskCollection.SaveDisk(oImport.m_UserInfo, True)
    End Function

    ''' <summary>
    ''' Builds one disc item from a CardIW entry, with times in seconds since midnight of the begin
    ''' day. For the last entry of its slot, if the last activity starts after EndDate, the end
    ''' moves to one minute after that activity. Example: EndDate 17:40 with a last activity at
    ''' 17:45 gives 17:46, stored as 63960.
    ''' </summary>
    Private Shared Sub pDoImport_VU_DskVehX(oGlobal As DataDSK_Global, oImport As FileInfoIntegrated, IdVEH As Integer, IdXOF As Integer, oCardIW As DigitalTacho.FileTGD.Dictionary.Analize_CardIWRecord, _UltimDiscGravarFinsUltimDescans As Boolean)
        Dim BeginDateDay As DateTime
        Dim oDsk As DataDSK_Item

        BeginDateDay = oCardIW.BeginDate.Date
        oDsk = New DataDSK_Item

        ' ....................................................................................
        ' Omplir disc

        oDsk.IdFileV = oImport.File.Id
        ' A card file id of -1 with IdFileV set means IsDiskAnalogic sees this disc as not analog.
        oDsk.IdFileC = -1

        oDsk.BeginSeconds = CInt((oCardIW.BeginDate - BeginDateDay).TotalSeconds)
        oDsk.EndSeconds = CInt((oCardIW.EndDate - BeginDateDay).TotalSeconds)

        'Si és el disc que hem de gravar, i m'agafat diferent manera que acaba els disc 
        If _UltimDiscGravarFinsUltimDescans AndAlso oCardIW.Activities.Count > 0 Then
            Dim fechaInicio As DateTime = Nothing

            fechaInicio = oCardIW.Activities(oCardIW.Activities.Count - 1).DateHour
            'Des de CardIW el disc pot acabar amb Warning! sent la hora de finalizció infefrior
            'a la hora de l'últim descans
            If fechaInicio > oCardIW.EndDate Then
                'Treballarem amb minuts
                oDsk.EndSeconds = CInt((fechaInicio.AddMinutes(1) - BeginDateDay).TotalSeconds)
            End If
        End If

        oDsk.BeginKms = oCardIW.BeginKms()
        oDsk.EndKms = oCardIW.EndKms()
        ' The end date is never simulated on the vehicle path.
        oDsk.SimulateEndDate = False
        oDsk.BeginNation = oCardIW.BeginNation.NumericCode
        oDsk.BeginRegion = oCardIW.BeginRegion.NumericCode
        oDsk.EndNation = oCardIW.EndNation.NumericCode
        oDsk.EndRegion = oCardIW.EndRegion.NumericCode
        oDsk.HasPlaces = True

        ' Slot 4 (manual pause) is not filled here, unlike the card path.
        With oCardIW.GetActivityMinutes
            oDsk.m_TotalMinutes(1) = .Available
            oDsk.m_TotalMinutes(2) = .Work
            oDsk.m_TotalMinutes(0) = .Pause
            oDsk.m_TotalMinutes(3) = .Drive
        End With

        ' .........................................................................
        ' Activitats (s'ha de primer per que defineix les fronteres del disc)
        For i = 0 To oCardIW.Activities.Count - 1
            oDsk.Activities.AddFromAnalize(BeginDateDay, oCardIW.EndDate, oCardIW.Activities(i))
        Next

        ' ..............................................................
        ' GNSS
        For i = 0 To oCardIW.GNSS.Count - 1
            oDsk.GNSS.Add(oCardIW.GNSS(i))
        Next

        ' .........................................................................
        ' Afegir nou disc al global
        oGlobal.AddItem(oImport.IdORG, IdVEH, IdXOF, oCardIW.CardSlotNumber, BeginDateDay, oDsk)
    End Sub

    ''' <summary>
    ''' Writes every analysed vehicle fault or event. If the card can't be resolved, or throws while
    ''' resolving, the fault is stored with IdXOF 0 instead of being skipped, so vehicle faults are
    ''' kept even without a driver. Stops at the first failed write.
    ''' </summary>
    Private Shared Function pDoImport_VU_Faults(oImport As FileInfoIntegrated, oArrayXOF As ArrayDataXOF, oVEH As DataVEH, oAnalizeVU As DigitalTacho.FileTGD.AnalizeFileVU) As Boolean
        ' A missing or empty list counts as success.
        If oAnalizeVU.FaultEvents Is Nothing OrElse oAnalizeVU.FaultEvents.Count = 0 Then Return True

        Dim oFault As cFaultSave
        Dim oDriver As DigitalTacho.FileTGD.Dictionary.Analize_FaultEventRecord

        Dim oXOF As DataXOF
        Dim Identificacio_Conductor As Integer

        ' Counts every fault, including any skipped when the vehicle is Nothing.
        oImport.m_TotalOfFaults += oAnalizeVU.FaultEvents.Count

        For i = 0 To oAnalizeVU.FaultEvents.Count - 1
            oDriver = oAnalizeVU.FaultEvents.Item(i)

            'Les incidencies es guarden en la database doncs es pot veure en el Professional 
            'sempre i quan sigui un conductor de la mateixa empresa.
            If pIsInORG(oImport, oVEH) Then

                Try
                    oXOF = pDoImport_VU_GetXOF(oImport, oArrayXOF, oDriver.FullCardNumber, String.Empty, String.Empty)
                Catch ex As Exception
                    'Como el conductor no pertenece a la emrpesa no queremos sus faltas (Ej: Para el invierno)
                    oXOF = Nothing
                End Try
                If oXOF Is Nothing Then
                    Identificacio_Conductor = 0
                Else
                    Identificacio_Conductor = oXOF.Id
                End If
                oFault = New cFaultSave
                oFault.Category = oDriver.FaultEvent
                oFault.Type = oDriver.Type
                oFault.BeginDate = oDriver.BeginDate
                oFault.EndDate = oDriver.EndDate
                oFault.IdXOF = Identificacio_Conductor
                oFault.IdVEH = oVEH.Id
                oFault.IdFileV = oImport.File.Id
                oFault.AverageSpeed = oDriver.AverageSpeedValue
                oFault.MaxSpeed = oDriver.MaxSpeedValue
                oFault.CardSlotNumber = oDriver.CardSlotNumber

                'Es genera el log dintre de wf_write_Fault 
                If Not wf_Write_Fault(oImport, oFault) Then
                    Return False
                End If
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Resolves a card number against the organisation's preloaded drivers; the names are empty for
    ''' faults and places. Nothing means unresolved, and exceptions pass to the caller.
    ''' </summary>
    Private Shared Function pDoImport_VU_GetXOF(oImport As FileInfoIntegrated, oArrayXOF As ArrayDataXOF, oFullCard As DigitalTacho.FileTGD.Dictionary.FullCardNumber, sFirstNames As String, sSurName As String) As DataXOF
        Return oArrayXOF.GetIdXOF(oFullCard, sFirstNames, sSurName)
    End Function

#End Region


#Region "Check Duplicates"
    ''' <summary>
    ''' Saves the file header unless a row with the same type, driver or vehicle id and transfer
    ''' date already exists, in which case FileAlreadyIntegrated is thrown. Because this is the
    ''' import's duplicate guard, it must run before any per-file rows are written.
    ''' </summary>
    Private Shared Function wf_SaveDTFILE(integrationInfo As FileInfoIntegrated) As Boolean
        Dim idFile As Integer = DataFile.GetIdByCompose(integrationInfo.File.TypeDV, integrationInfo.File.IdXofVeh, integrationInfo.File.TransferFileDate)

        If idFile <> -1 Then
            wf_SetError(integrationInfo, eErrorText.FileAlreadyIntegrated)
            Return False
        Else
            ' Comparing a DateTime to Nothing tests for its default value, DateTime.MinValue; such
            ' dates are replaced with DateNull before saving.
            If integrationInfo.File.m_InfoFromDate = Nothing Then
                integrationInfo.File.m_InfoFromDate = Constants.DateNull
            End If
            If integrationInfo.File.m_InfoToDate = Nothing Then
                integrationInfo.File.m_InfoToDate = Constants.DateNull
            End If
            ' The FileInfoIntegrated is passed along with its File; the later steps read File.Id.
            If Not DataFile.DoSave(integrationInfo.m_UserInfo, integrationInfo, integrationInfo.File, True) Then
                wf_SetError(integrationInfo, eErrorText.SaveError)
                Return False
            End If
        End If

        Return True
    End Function


#End Region

#Region "Write Data"
    ''' <summary>
    ''' Inserts or updates one specific-condition period, keyed by organisation, driver, begin date
    ''' and type. The lookup uses spec.BeginDate, while the stored begin and end use the WithSeconds
    ''' values.
    ''' </summary>
    Private Shared Function wf_Write_SpecificCondition(oImport As FileInfoIntegrated, spec As DigitalTacho.FileTGD.Dictionary.SpecificConditionPeriod, xoferId As Integer) As Boolean
        Dim IsChanged As Boolean = False
        Dim itemExist As Boolean
        Dim Item As DataFerry

        Item = DataFerry.FindByCompose(oImport.m_UserInfo, oImport.m_IdORG, xoferId, spec.BeginDate, spec.Type)
        ' True when the lookup found nothing (Id -1). The row is then filled completely, and this
        ' flag goes to DoSave in the same position where the other writers pass IsNew.
        itemExist = (Item.Id = -1)

        If itemExist Then
            Item.m_IdORG = oImport.m_IdORG
            Item.m_IdXOF = xoferId
            Item.m_Type = spec.Type

            Item.m_BeginDate = spec.BeginDateWithSeconds
            Item.m_EndDate = spec.EndDateWithSeconds
            IsChanged = True
        Else
            If Item.m_BeginDate <> spec.BeginDateWithSeconds Then
                Item.m_BeginDate = spec.BeginDateWithSeconds
                IsChanged = True
            End If

            If Item.m_EndDate <> spec.EndDateWithSeconds Then
                Item.m_EndDate = spec.EndDateWithSeconds
                IsChanged = True
            End If
        End If

        ' An existing row whose dates already match is not written.
        If IsChanged Then
            If Not DataFerry.DoSave(oImport.m_UserInfo, Item, itemExist) Then
                wf_SetError(oImport, eErrorText.SaveError)
                Return False
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' Inserts or updates one place, keyed by organisation, driver, date and type. On an update,
    ''' every other value, IdFile included, takes the current file's value, so the place points at
    ''' the latest import that contained it.
    ''' </summary>
    Private Shared Function wf_Write_Place(oImport As FileInfoIntegrated, oPlace As cPlaceSave) As Boolean
        Dim changed As Boolean
        Dim IsNew As Boolean
        Dim Item As DataPlace


        ' Incremented before the lookup, so it counts each place processed, whether it was
        ' written, unchanged or failed.
        oImport.m_TotalOfPlacesSaved = oImport.m_TotalOfPlacesSaved + 1

        changed = False
        Item = DataPlace.FindByCompose(oImport.m_UserInfo, oImport.m_IdORG, oPlace.IdXOF, oPlace.Date, oPlace.Type)

        IsNew = (Item.Id = -1)

        If IsNew Then
            Item.m_Accuracy = oPlace.Accuracy
            Item.m_DateGNSS = oPlace.DateGNSS
            Item.m_IdOrg = oImport.m_IdORG
            Item.m_IdXof = oPlace.IdXOF
            Item.m_Type = oPlace.Type
            Item.m_Date = oPlace.Date

            Item.m_IdFile = oPlace.IdFile
            Item.m_Kms = oPlace.Kms
            Item.m_Latitude = oPlace.Latitude
            Item.m_Longitude = oPlace.Longitude
            Item.m_Nation = oPlace.Nation
            Item.m_Region = oPlace.Region
            changed = True

        Else
            If Item.m_Nation <> oPlace.Nation Then
                Item.m_Nation = oPlace.Nation
                changed = True
            End If
            If Item.m_Region <> oPlace.Region Then
                Item.m_Region = oPlace.Region
                changed = True
            End If
            If Item.m_Longitude <> oPlace.Longitude Then
                Item.m_Longitude = oPlace.Longitude
                changed = True
            End If
            If Item.m_Latitude <> oPlace.Latitude Then
                Item.m_Latitude = oPlace.Latitude
                changed = True
            End If
            If Item.m_Kms <> oPlace.Kms Then
                Item.m_Kms = oPlace.Kms
                changed = True
            End If
            If Item.m_IdFile <> oPlace.IdFile Then
                Item.m_IdFile = oPlace.IdFile
                changed = True
            End If
            If Item.m_DateGNSS <> oPlace.DateGNSS Then
                Item.m_DateGNSS = oPlace.DateGNSS
                changed = True
            End If
            If Item.m_Accuracy <> oPlace.Accuracy Then
                Item.m_Accuracy = oPlace.Accuracy
                changed = True
            End If

            If Item.m_Date <> oPlace.Date Then
                Item.m_Date = oPlace.Date
                changed = True
            End If
        End If

        If changed Then
            If Not DataPlace.DoSave(oImport.m_UserInfo, Item, IsNew) Then
                wf_SetError(oImport, eErrorText.SaveError)
                Return False
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' Inserts or updates one fault, keyed by organisation, driver, vehicle, begin date and type.
    ''' Updates take end date, type and slot from the new record, but speeds only when the new value
    ''' is above 0.
    ''' </summary>
    Private Shared Function wf_Write_Fault(oImport As FileInfoIntegrated, oFault As cFaultSave) As Boolean
        Dim changed As Boolean
        Dim IsNew As Boolean
        Dim Item As DataFault

        ' Incremented before the lookup, so it counts each fault processed, not only those
        ' written.
        oImport.m_TotalOfFaultsSaved = oImport.m_TotalOfFaultsSaved + 1

        changed = False
        Item = DataFault.FindByCompose(oImport.m_UserInfo, oImport.m_IdORG, oFault.IdXOF, oFault.IdVEH, oFault.BeginDate, oFault.Type)

        IsNew = (Item.Id = -1)

        If IsNew Then
            Item.m_IdORG = oImport.m_IdORG
            Item.m_IdXOF = oFault.IdXOF
            Item.m_IdVEH = oFault.IdVEH

            Item.m_Category = oFault.Category
            Item.m_Type = oFault.Type
            Item.m_BeginDate = oFault.BeginDate
            Item.m_EndDate = oFault.EndDate
            Item.m_IdFileC = oFault.IdFileC
            Item.m_IdFileV = oFault.IdFileV
            Item.m_CardSlotNumber = oFault.CardSlotNumber

            Item.m_AverageSpeed = oFault.AverageSpeed
            Item.m_MaxSpeed = oFault.MaxSpeed
            changed = True

        Else
            If Item.m_EndDate <> oFault.EndDate Then
                Item.m_EndDate = oFault.EndDate
                changed = True
            End If
            If Item.m_Type <> oFault.Type Then
                Item.m_Type = oFault.Type
                changed = True
            End If
            If Item.m_CardSlotNumber <> oFault.CardSlotNumber Then
                Item.m_CardSlotNumber = oFault.CardSlotNumber
                changed = True
            End If
            'No canviar les dades de les velocitats (a la fitxa només existeixen de vehicle)
            If ((oFault.AverageSpeed > 0) AndAlso (Item.m_AverageSpeed <> oFault.AverageSpeed)) Then
                Item.m_AverageSpeed = oFault.AverageSpeed
                changed = True
            End If
            ' Example: a stored vehicle fault with max speed 90, re-imported from a driver card
            ' with MaxSpeed 0, keeps the stored 90.
            If ((oFault.MaxSpeed > 0) AndAlso (Item.m_MaxSpeed <> oFault.MaxSpeed)) Then
                Item.m_MaxSpeed = oFault.MaxSpeed
                changed = True
            End If
        End If
        If changed Then
            ' A file id still at 0 is filled from the new record, but only when some other field
            ' changed, since this block runs only for rows being saved.
            If Item.m_IdFileC = 0 AndAlso oFault.IdFileC <> 0 Then
                Item.m_IdFileC = oFault.IdFileC
            End If
            If Item.m_IdFileV = 0 AndAlso oFault.IdFileV <> 0 Then
                Item.m_IdFileV = oFault.IdFileV
            End If
            If Not DataFault.DoSave(oImport.m_UserInfo, Item, IsNew) Then
                wf_SetError(oImport, eErrorText.SaveError)
                Return False
            End If
        End If

        Return True
    End Function

#End Region


#Region "Error set"
    ''' <summary>
    ''' Maps an error code to its resource text; UNDEFINED, and its alias IsInOk, give String.Empty.
    ''' </summary>
    Private Shared Function wf_GetErrorMessage(ByVal oErrorText As eErrorText) As String
        Select Case oErrorText
            Case eErrorText.FileIncorrect
                Return My.Resources.Errors.FicheroIncorrecto
            Case eErrorText.FileUnsigned
                Return My.Resources.Errors.FicheroNoFirmado
            Case eErrorText.FormatUnrecognized
                Return My.Resources.Errors.FormatoNoReconocido
            Case eErrorText.DriverCardNoExistDB
                Return My.Resources.Errors.TarjetaInexistente
            Case eErrorText.VehicleNoExistDB
                Return My.Resources.Errors.VehiculoInexistente
            Case eErrorText.FileWithoutInformation
                Return My.Resources.Errors.FicheroSinInformacion
            Case eErrorText.FileAlreadyIntegrated
                Return My.Resources.Errors.FicheroYaIntegrado
            Case eErrorText.SaveError
                Return My.Resources.Errors.GrabacionIncorrecta
            Case eErrorText.NoneCompanyLock
                Return My.Resources.Errors.NoneCompanyLock
            Case eErrorText.ManyCompanyLock
                Return My.Resources.Errors.ManyCompanyLock
            Case eErrorText.UnlockedCompanyLock
                Return My.Resources.Errors.UnlockedCompanyLock

            Case Else
                Return String.Empty
        End Select
    End Function

    ''' <summary>
    ''' The short form always throws.
    ''' </summary>
    Private Shared Sub wf_SetError(oImport As FileInfoIntegrated, ByVal oErrorText As eErrorText)
        wf_SetError(oImport, oErrorText, True)
    End Sub

    ''' <summary>
    ''' With _ThrowException, the text goes to m_MessageError and an Exception is thrown, ending the
    ''' import. Otherwise the text is stored as m_MessageWarning, which holds a single text, so a
    ''' later warning replaces an earlier one.
    ''' </summary>
    Private Shared Sub wf_SetError(oImport As FileInfoIntegrated, ByVal oErrorText As eErrorText, _ThrowException As Boolean)
        Dim sErrorText As String

        sErrorText = wf_GetErrorMessage(oErrorText)

        If _ThrowException Then
            oImport.m_MessageError = sErrorText
            Throw New Exception(sErrorText)
        Else
            oImport.m_MessageWarning = sErrorText
        End If
    End Sub
#End Region


    ''' <summary>
    ''' Resolved-driver test: True for any driver that is not Nothing; the import argument isn't
    ''' read.
    ''' </summary>
    Private Shared Function pIsInORG(oImport As FileInfoIntegrated, oXOF As DataXOF) As Boolean
        If oXOF Is Nothing Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Same Nothing test for vehicles; no organisation comparison is made.
    ''' </summary>
    Private Shared Function pIsInORG(oImport As FileInfoIntegrated, oVEH As DataVEH) As Boolean
        If oVEH Is Nothing Then Return False
        Return True
    End Function

End Class
