' Turns a driver-card or vehicle-unit file into indented XML text and writes it to the given path.
' DoWrite checks the file's signature and chooses the branch for its equipment type. Each branch
' writes a header with a stylesheet instruction, then FileInfo and Identification. It then runs
' the matching analysis and writes the non-provisional discs and all fault events, each group
' wrapped only when it has content. Everything is built by string concatenation. The shared
' helpers at the bottom format vehicles, card numbers and names, and escape free text for XML.
Imports DigitalTacho.FileTGD.Dictionary
Imports DigitalTacho.FileTGD

Public Class ExportFileTGD

    ''' <summary>
    ''' fSepLevelN is a newline followed by N-1 tabs. Helpers receive one of these so that their
    ''' child elements line up at the depth of their caller.
    ''' </summary>
    Const fSepLevel1 As String = ControlChars.NewLine
    Const fSepLevel2 As String = ControlChars.NewLine & ControlChars.Tab
    Const fSepLevel3 As String = ControlChars.NewLine & ControlChars.Tab & ControlChars.Tab
    Const fSepLevel4 As String = ControlChars.NewLine & ControlChars.Tab & ControlChars.Tab & ControlChars.Tab
    Const fSepLevel5 As String = ControlChars.NewLine & ControlChars.Tab & ControlChars.Tab & ControlChars.Tab & ControlChars.Tab
    Const fSepLevel6 As String = ControlChars.NewLine & ControlChars.Tab & ControlChars.Tab & ControlChars.Tab & ControlChars.Tab & ControlChars.Tab

    ''' <summary>
    ''' In custom formats '/' stands for the culture's date separator, so the output follows the
    ''' current culture. The second mask adds a 24-hour time.
    ''' </summary>
    Const fMaskData1 As String = "dd/MM/yyyy"
    Const fMaskData2 As String = "dd/MM/yyyy HH:mm"

    ''' <summary>
    ''' wf_SetError always throws. An invalid signature therefore ends in an exception with message
    ''' e0001, not in a False result. The Boolean result comes from File.Write.
    ''' </summary>
    Public Shared Function DoWrite(ByVal _item As IFileInfo, _
                                   ByVal _pathFileXmlName As String) As Boolean

        Dim fContentString As String
        Select Case _item.EquipmentType
            Case eEquipmentType.DriverCard
                If _item.ContentDC.IsSignatureValid = False Then
                    wf_SetError(My.Resources.Errors.e0001)
                    Return False
                End If

                fContentString = wf_WriteDC_XML(_item)
            Case eEquipmentType.VehicleUnit
                If _item.ContentVU.IsSignatureValid = False Then
                    wf_SetError(My.Resources.Errors.e0001)
                    Return False
                End If

                fContentString = wf_WriteVU_XML(_item)
            ' Workshop, company, manufacturing and unknown equipment types are rejected with
            ' NotSupportedException before anything is written.
            Case eEquipmentType.WorkshopCard, eEquipmentType.CompanyCard, eEquipmentType.ManufacturingCard
                Throw New NotSupportedException
            Case Else
                Throw New NotSupportedException
        End Select

        Return Ixtavex.Common.IO.File.Write(_pathFileXmlName, fContentString, False)

    End Function

    ''' <summary>
    ''' The order is fixed: header, FileInfo, Identification, the analysed discs, then fault events.
    ''' The analysis of ContentDC runs here, after the signature check in DoWrite.
    ''' </summary>
    Private Shared Function wf_WriteDC_XML(ByVal _item As IFileInfo) As String

        Dim fOutPut As String
        ' '$' stands in for double quotes so the literals stay readable.
        fOutPut = "<?xml version=$1.0$ encoding=$Windows-1252$ standalone=$yes$ ?>"
        fOutPut &= vbNewLine & "<?xml-stylesheet type=$text/xsl$ href=$tacho_sample_DC.XSL$ charset=$windows-1252$?>"
        fOutPut &= vbNewLine & "<TachoData>"

        ' The replacement runs before any file data is appended. Running it later would also turn
        ' any '$' inside names or addresses into quotes.
        fOutPut = fOutPut.Replace("$", Chr(34))

        '----------------------
        '--- File info
        fOutPut &= pXML_FileInfo(_item)

        '----------------------
        '--- Identification
        fOutPut &= pDCXML_Identification(_item.ContentDC.Identification)

        '----------------------
        '--- Discos
        Dim Analize As DigitalTacho.FileTGD.AnalizeFileDC = _
            DigitalTacho.FileTGD.AnalizeFileDC.DoAnalize(_item.ContentDC)

        Dim I As Integer
        Dim bFirst As Boolean = False
        ' bFirst opens <Discos> at the first non-provisional disc and is tested again to close it.
        ' If every disc is provisional, no empty element appears.
        For I = 0 To Analize.Discos.Count - 1
            If Analize.Discos(I).Provisional = False Then
                If bFirst = False Then
                    bFirst = True
                    fOutPut &= vbNewLine & vbTab & "<Discos>"
                End If
                fOutPut &= pDCXML_Disco(Analize.Discos(I))
            End If
        Next
        If bFirst = True Then
            fOutPut &= vbNewLine & vbTab & "</Discos>"
        End If

        '----------------------
        '--- Faults and Events
        bFirst = False
        Dim j As Integer
        For j = 0 To Analize.FaultEvents.Count - 1
            If bFirst = False Then
                bFirst = True
                fOutPut &= vbNewLine & vbTab & "<FaultsAndEvents>"
            End If
            fOutPut &= pXML_FaultEvent(Analize.FaultEvents(j))
        Next
        If bFirst = True Then
            fOutPut &= vbNewLine & vbTab & "</FaultsAndEvents>"
        End If

        ' No newline comes first, so the closing tag follows the last element's text on the same
        ' line.
        fOutPut &= "</TachoData>" & vbNewLine

        Return fOutPut

    End Function


    ''' <summary>
    ''' Card number, issuer and the three card dates are always written. The Holder, WorkShop,
    ''' ControlBody and Company sections are written only when the object exists and its surname or
    ''' name is non-empty. Languages are written as the upper-cased two-letter code.
    ''' </summary>
    Private Shared Function pDCXML_Identification(ByVal _Ide As FileTGD.Dictionary.Identification) As String

        Dim fOutPut As String = vbNewLine & vbTab & "<Identification>"

        fOutPut &= vbNewLine & vbTab & vbTab & "<FullCardNumber>" & _
                    pXML_FullCardNumber(_Ide.FullCardNumber, fSepLevel4)
        fOutPut &= vbNewLine & vbTab & vbTab & "</FullCardNumber>"

        fOutPut &= vbNewLine & vbTab & vbTab & "<IssuingAuthorityName>" & _
                    pXML_Text(_Ide.IssuingAuthorityName) & _
                    "</IssuingAuthorityName>"

        fOutPut &= vbNewLine & vbTab & vbTab & "<IssueDate>" & _
                    _Ide.IssueDate.ToString(fMaskData1) & _
                    "</IssueDate>"

        fOutPut &= vbNewLine & vbTab & vbTab & "<ValidityBegin>" & _
                    _Ide.ValidityBegin.ToString(fMaskData1) & _
                    "</ValidityBegin>"

        fOutPut &= vbNewLine & vbTab & vbTab & "<ExpireDate>" & _
                    _Ide.ExpireDate.ToString(fMaskData1) & _
                    "</ExpireDate>"

        'Holder -----------------------
        If _Ide.Holder IsNot Nothing AndAlso _Ide.Holder.Surname.Length > 0 Then
            fOutPut &= vbNewLine & vbTab & vbTab & "<Holder>"

            fOutPut &= vbNewLine & vbTab & vbTab & vbTab & "<Name>" & _
                       pXML_HolderName(_Ide.Holder.FirstNames, _Ide.Holder.Surname) & _
                       "</Name>"

            fOutPut &= vbNewLine & vbTab & vbTab & vbTab & "<BirthDate>" & _
                        _Ide.Holder.BirthDate.ToString(fMaskData1) & _
                        "</BirthDate>"

            fOutPut &= vbNewLine & vbTab & vbTab & vbTab & "<PreferredLanguage>" & _
                        _Ide.Holder.PreferredLanguage.Code2.ToUpper & _
                        "</PreferredLanguage>"

            fOutPut &= vbNewLine & vbTab & vbTab & "</Holder>"
        End If


        'WorkShop -----------------------
        If _Ide.WorkShop IsNot Nothing AndAlso _Ide.WorkShop.Name.Length > 0 Then
            fOutPut &= vbNewLine & vbTab & vbTab & "<WorkShop>"
            fOutPut &= vbNewLine & vbTab & vbTab & vbTab & "<Name>" & pXML_Text(_Ide.WorkShop.Name) & "</Name>"
            fOutPut &= vbNewLine & vbTab & vbTab & vbTab & "<Address>" & pXML_Text(_Ide.WorkShop.Address) & "</Address>"

            fOutPut &= vbNewLine & vbTab & vbTab & vbTab & "<HolderName>" & _
                        pXML_HolderName( _
                             _Ide.WorkShop.HolderFirstNames, _
                             _Ide.WorkShop.HolderSurname) & _
                       "</HolderName>"

            fOutPut &= vbNewLine & vbTab & vbTab & vbTab & "<PreferredLanguage>" & _
                        _Ide.WorkShop.PreferredLanguage.Code2.ToUpper & _
                        "</PreferredLanguage>"

            fOutPut &= vbNewLine & vbTab & vbTab & "</WorkShop>"
        End If


        'ControlBody -----------------------
        If _Ide.ControlBody IsNot Nothing AndAlso _Ide.ControlBody.Name.Length > 0 Then
            fOutPut &= vbNewLine & vbTab & vbTab & "<ControlBody>"
            fOutPut &= vbNewLine & vbTab & vbTab & vbTab & "<Name>" & pXML_Text(_Ide.ControlBody.Name) & "</Name>"
            fOutPut &= vbNewLine & vbTab & vbTab & vbTab & "<Address>" & pXML_Text(_Ide.ControlBody.Address) & "</Address>"

            fOutPut &= vbNewLine & vbTab & vbTab & vbTab & "<HolderName>" & _
                        pXML_HolderName( _
                             _Ide.ControlBody.HolderFirstNames, _
                             _Ide.ControlBody.HolderSurname) & _
                       "</HolderName>"

            fOutPut &= vbNewLine & vbTab & vbTab & vbTab & "<PreferredLanguage>" & _
                        _Ide.ControlBody.PreferredLanguage.Code2.ToUpper & _
                        "</PreferredLanguage>"

            fOutPut &= vbNewLine & vbTab & vbTab & "</ControlBody>"
        End If

        'Company -----------------------
        If _Ide.Company IsNot Nothing AndAlso _Ide.Company.Name.Length > 0 Then
            fOutPut &= vbNewLine & vbTab & vbTab & "<Company>"
            fOutPut &= vbNewLine & vbTab & vbTab & vbTab & "<Name>" & pXML_Text(_Ide.Company.Name) & "</Name>"
            fOutPut &= vbNewLine & vbTab & vbTab & vbTab & "<Address>" & pXML_Text(_Ide.Company.Address) & "</Address>"
            fOutPut &= vbNewLine & vbTab & vbTab & vbTab & "<PreferredLanguage>" & _
                        _Ide.Company.PreferredLanguage.Code2.ToUpper & "</PreferredLanguage>"

            fOutPut &= vbNewLine & vbTab & vbTab & "</Company>"
        End If

        fOutPut &= vbNewLine & vbTab & "</Identification>"

        Return fOutPut

    End Function


    ''' <summary>
    ''' Writes one &lt;Disco&gt; per subdisc and repeats the disc's vehicle in each one. For
    ''' example, a disc with two subdiscs gives two Disco elements with the same Vehicle. A disc
    ''' with no subdiscs writes nothing.
    ''' </summary>
    Private Shared Function pDCXML_Disco(ByVal _Disco As Analize_DiscoRecord) As String

        Dim fOutPut As String = String.Empty
        Dim I As Integer
        For I = 0 To _Disco.Subdiscos.Count - 1

            fOutPut &= vbNewLine & vbTab & vbTab & "<Disco>"

            '--- Vehicle --
            fOutPut &= vbNewLine & vbTab & vbTab & "<Vehicle>" & _
                        pXML_Vehicle(_Disco.Vehicle, fSepLevel4)
            fOutPut &= vbNewLine & vbTab & vbTab & "</Vehicle>"

            '--- SubDisco --
            fOutPut &= fSepLevel3 & pDCXML_SubDisco(_Disco.Subdiscos(I))

            '--- End Disco --
            fOutPut &= vbNewLine & vbTab & vbTab & "</Disco>"
        Next

        Return fOutPut

    End Function

    ''' <summary>
    ''' The card slot and both dates are always written. Kilometres appear when they are &gt;= 0. A
    ''' nation appears only when its numeric code is non-zero, and a region only inside an emitted
    ''' nation. After the activity list comes a summary of minutes per activity type and the
    ''' distance covered.
    ''' </summary>
    Private Shared Function pDCXML_SubDisco(ByVal _SubDisco As Analize_SubDiscoRecord) As String

        Dim fOutPut As String = vbNewLine & vbTab & vbTab & vbTab & "<CardSlotNumber>" & _
            _SubDisco.CardSlotNumber.ToString & "</CardSlotNumber>"

        fOutPut &= vbNewLine & vbTab & vbTab & vbTab & "<BeginDate>" & _
            _SubDisco.BeginDate.ToString(fMaskData2) & "</BeginDate>"

        If _SubDisco.BeginKms >= 0 Then
            fOutPut &= vbNewLine & vbTab & vbTab & vbTab & "<BeginKms>" & _
                _SubDisco.BeginKms.ToString & "</BeginKms>"
        End If
        If _SubDisco.BeginNation.NumericCode <> 0 Then
            fOutPut &= vbNewLine & vbTab & vbTab & vbTab & "<BeginNation>" & _
                _SubDisco.BeginNation.Code2 & "</BeginNation>"

            If _SubDisco.BeginRegion.NumericCode <> 0 Then
                fOutPut &= vbNewLine & vbTab & vbTab & vbTab & "<BeginRegion>" & _
                    _SubDisco.BeginRegion.AlphaCode & "</BeginRegion>"
            End If
        End If

        fOutPut &= vbNewLine & vbTab & vbTab & vbTab & "<EndDate>" & _
            _SubDisco.EndDate.ToString(fMaskData2) & "</EndDate>"

        If _SubDisco.EndKms >= 0 Then
            fOutPut &= vbNewLine & vbTab & vbTab & vbTab & "<EndKms>" & _
                _SubDisco.EndKms.ToString & "</EndKms>"
        End If
        If _SubDisco.EndNation.NumericCode <> 0 Then
            fOutPut &= vbNewLine & vbTab & vbTab & vbTab & "<EndNation>" & _
                _SubDisco.EndNation.Code2 & "</EndNation>"

            If _SubDisco.EndRegion.NumericCode <> 0 Then
                fOutPut &= vbNewLine & vbTab & vbTab & vbTab & "<EndRegion>" & _
                    _SubDisco.EndRegion.AlphaCode & "</EndRegion>"
            End If
        End If

        '--- Activities
        fOutPut &= vbNewLine & vbTab & vbTab & vbTab & "<Activities>"
        Dim I As Integer
        For I = 0 To _SubDisco.Activities.Count - 1
            fOutPut &= pXML_Activity(_SubDisco.Activities(I))
        Next
        fOutPut &= vbNewLine & vbTab & vbTab & vbTab & "</Activities>"

        '--- Summatory
        Dim fMinuts As Common.ActivityTime = _SubDisco.GetActivityMinutes()
        Dim fKms As Integer

        ' The total needs both readings above zero. For example, 1200 and 1450 give 250. A reading
        ' of 0 gives -1 and no TotalKms, even though BeginKms 0 itself is still written above.
        If _SubDisco.BeginKms > 0 AndAlso _SubDisco.EndKms > 0 Then
            fKms = _SubDisco.EndKms - _SubDisco.BeginKms
        Else
            fKms = -1
        End If

        fOutPut &= vbNewLine & vbTab & vbTab & vbTab & "<Summatory>"

        fOutPut &= vbNewLine & vbTab & vbTab & vbTab & vbTab & "<TimeDrive>" & _
                    Util.GetVisualHourMinutes(fMinuts.Drive) & _
                    "</TimeDrive>"

        fOutPut &= vbNewLine & vbTab & vbTab & vbTab & vbTab & "<TimeAvailable>" & _
                    Util.GetVisualHourMinutes(fMinuts.Available) & _
                    "</TimeAvailable>"

        fOutPut &= vbNewLine & vbTab & vbTab & vbTab & vbTab & "<TimePause>" & _
                    Util.GetVisualHourMinutes(fMinuts.Pause) & _
                    "</TimePause>"

        fOutPut &= vbNewLine & vbTab & vbTab & vbTab & vbTab & "<TimeWork>" & _
                    Util.GetVisualHourMinutes(fMinuts.Work) & _
                    "</TimeWork>"


        If fKms >= 0 Then
            fOutPut &= vbNewLine & vbTab & vbTab & vbTab & vbTab & "<TotalKms>" & _
                        fKms & _
                        "</TotalKms>"
        End If

        fOutPut &= vbNewLine & vbTab & vbTab & vbTab & "</Summatory>"

        Return fOutPut

    End Function


    ''' <summary>
    ''' Mirrors the driver-card writer. The differences: identification comes from the vehicle-unit
    ''' content, the analysis also receives the file's creation date, and each non-provisional card
    ''' insertion record becomes one Disco.
    ''' </summary>
    Private Shared Function wf_WriteVU_XML(ByVal _item As IFileInfo) As String

        Dim fOutPut As String
        fOutPut = "<?xml version=$1.0$ encoding=$Windows-1252$ standalone=$yes$ ?>"
        fOutPut &= vbNewLine & "<?xml-stylesheet type=$text/xsl$ href=$tacho_sample_VU.XSL$ charset=$windows-1252$?>"
        fOutPut &= vbNewLine & "<TachoData>"

        fOutPut = fOutPut.Replace("$", Chr(34))

        '----------------------
        '--- File info
        fOutPut &= pXML_FileInfo(_item)

        '----------------------
        '--- Identification
        fOutPut &= pVUXML_Identification(_item.ContentVU)

        '----------------------
        '--- Discos
        Dim Analize As DigitalTacho.FileTGD.AnalizeFileVU = _
            DigitalTacho.FileTGD.AnalizeFileVU.DoAnalize(_item.ContentVU, _item.CreationDate)

        Dim I As Integer
        Dim bFirst As Boolean = False
        For I = 0 To Analize.CardIW.Count - 1
            If Analize.CardIW(I).Provisional = False Then
                If bFirst = False Then
                    bFirst = True
                    fOutPut &= vbNewLine & vbTab & "<Discos>"
                End If
                fOutPut &= pVUXML_CardIW(Analize.CardIW(I))
            End If
        Next
        If bFirst = True Then
            fOutPut &= vbNewLine & vbTab & "</Discos>"
        End If


        '----------------------
        '--- Faults and Events
        bFirst = False
        Dim j As Integer
        For j = 0 To Analize.FaultEvents.Count - 1
            If bFirst = False Then
                bFirst = True
                fOutPut &= vbNewLine & vbTab & "<FaultsAndEvents>"
            End If
            fOutPut &= pXML_FaultEvent(Analize.FaultEvents(j))
        Next
        If bFirst = True Then
            fOutPut &= vbNewLine & vbTab & "</FaultsAndEvents>"
        End If

        fOutPut &= "</TachoData>" & vbNewLine

        Return fOutPut

    End Function

    ''' <summary>
    ''' Vehicle and identification number are always written. Manufacturer, manufacturing date, part
    ''' number and software version are written only when technical data is present.
    ''' </summary>
    Private Shared Function pVUXML_Identification(ByVal _FileVU As FileVU) As String

        Dim fOutPut As String

        fOutPut = vbNewLine & vbTab & "<Identification>"

        fOutPut &= vbNewLine & vbTab & vbTab & "<Vehicle>" & _
            pXML_Vehicle(_FileVU.vuResumHeader.VehicleRegistration, fSepLevel4)

        fOutPut &= vbNewLine & vbTab & vbTab & "</Vehicle>"

        fOutPut &= vbNewLine & vbTab & vbTab & "<IdeNumber>" & _
            pXML_Text(_FileVU.vuResumHeader.VehicleIdentificationNumber) & _
            "</IdeNumber>"

        If _FileVU.vuTechnicalData IsNot Nothing Then
            fOutPut &= vbNewLine & vbTab & vbTab & "<ManufacturerName>" & _
                pXML_Text(_FileVU.vuTechnicalData.vuIdentification.vuManufacturerName) & _
                "</ManufacturerName>"

            fOutPut &= vbNewLine & vbTab & vbTab & "<ManufacturingDate>" & _
                _FileVU.vuTechnicalData.vuIdentification.vuManufacturingDate.ToString(fMaskData1) & _
                "</ManufacturingDate>"

            fOutPut &= vbNewLine & vbTab & vbTab & "<PartNumber>" & _
                pXML_Text(_FileVU.vuTechnicalData.vuIdentification.vuPartNumber) & _
                "</PartNumber>"

            fOutPut &= vbNewLine & vbTab & vbTab & "<SoftwareVersion>" & _
                pXML_Text(_FileVU.vuTechnicalData.vuIdentification.vuSoftwareVersion) & _
                "</SoftwareVersion>"
        End If

        fOutPut &= vbNewLine & vbTab & "</Identification>"

        Return fOutPut

    End Function

    ''' <summary>
    ''' Builds a whole Disco element for one card insertion. It has the same begin/end, kilometre,
    ''' nation and summary rules as pDCXML_SubDisco, and it also adds the card number and the
    ''' holder's name.
    ''' </summary>
    Private Shared Function pVUXML_CardIW(ByVal _CardIW As Analize_CardIWRecord) As String

        Dim fOutPut As String = vbNewLine & vbTab & vbTab & "<Disco>"

        fOutPut &= vbNewLine & vbTab & vbTab & vbTab & "<CardSlotNumber>" & _
            _CardIW.CardSlotNumber.ToString & "</CardSlotNumber>"

        fOutPut &= vbNewLine & vbTab & vbTab & vbTab & "<FullCardNumber>" & _
            pXML_FullCardNumber(_CardIW.FullCardNumber, fSepLevel5)

        fOutPut &= vbNewLine & vbTab & vbTab & vbTab & "</FullCardNumber>"

        fOutPut &= vbNewLine & vbTab & vbTab & vbTab & "<HolderName>" & _
            pXML_HolderName(_CardIW.Firstnames, _CardIW.Surname) & "</HolderName>"

        fOutPut &= vbNewLine & vbTab & vbTab & vbTab & "<BeginDate>" & _
            _CardIW.BeginDate.ToString(fMaskData2) & "</BeginDate>"

        If _CardIW.BeginKms >= 0 Then
            fOutPut &= vbNewLine & vbTab & vbTab & vbTab & "<BeginKms>" & _
                _CardIW.BeginKms.ToString & "</BeginKms>"
        End If
        If _CardIW.BeginNation.NumericCode <> 0 Then
            fOutPut &= vbNewLine & vbTab & vbTab & vbTab & "<BeginNation>" & _
                _CardIW.BeginNation.Code2 & "</BeginNation>"

            If _CardIW.BeginRegion.NumericCode <> 0 Then
                fOutPut &= vbNewLine & vbTab & vbTab & vbTab & "<BeginRegion>" & _
                    _CardIW.BeginRegion.AlphaCode & "</BeginRegion>"
            End If
        End If

        fOutPut &= vbNewLine & vbTab & vbTab & vbTab & "<EndDate>" & _
            _CardIW.EndDate.ToString(fMaskData2) & "</EndDate>"

        If _CardIW.EndKms >= 0 Then
            fOutPut &= vbNewLine & vbTab & vbTab & vbTab & "<EndKms>" & _
                _CardIW.EndKms.ToString & "</EndKms>"
        End If
        If _CardIW.EndNation.NumericCode <> 0 Then
            fOutPut &= vbNewLine & vbTab & vbTab & vbTab & "<EndNation>" & _
                _CardIW.EndNation.Code2 & "</EndNation>"

            If _CardIW.EndRegion.NumericCode <> 0 Then
                fOutPut &= vbNewLine & vbTab & vbTab & vbTab & "<EndRegion>" & _
                    _CardIW.EndRegion.AlphaCode & "</EndRegion>"
            End If
        End If

        '--- Activities
        fOutPut &= vbNewLine & vbTab & vbTab & vbTab & "<Activities>"
        Dim I As Integer
        For I = 0 To _CardIW.Activities.Count - 1
            fOutPut &= pXML_Activity(_CardIW.Activities(I))
        Next
        fOutPut &= vbNewLine & vbTab & vbTab & vbTab & "</Activities>"

        '--- Summatory
        Dim fMinuts As Common.ActivityTime = _CardIW.GetActivityMinutes()
        Dim fKms As Integer

        ' Same distance rule as for subdiscs: both readings must be above zero, otherwise TotalKms
        ' is left out.
        If _CardIW.BeginKms > 0 AndAlso _CardIW.EndKms > 0 Then
            fKms = _CardIW.EndKms - _CardIW.BeginKms
        Else
            fKms = -1
        End If

        fOutPut &= vbNewLine & vbTab & vbTab & vbTab & "<Summatory>"

        fOutPut &= vbNewLine & vbTab & vbTab & vbTab & vbTab & "<TimeDrive>" & _
                    Util.GetVisualHourMinutes(fMinuts.Drive) & _
                    "</TimeDrive>"

        fOutPut &= vbNewLine & vbTab & vbTab & vbTab & vbTab & "<TimeAvailable>" & _
                    Util.GetVisualHourMinutes(fMinuts.Available) & _
                    "</TimeAvailable>"

        fOutPut &= vbNewLine & vbTab & vbTab & vbTab & vbTab & "<TimePause>" & _
                    Util.GetVisualHourMinutes(fMinuts.Pause) & _
                    "</TimePause>"

        fOutPut &= vbNewLine & vbTab & vbTab & vbTab & vbTab & "<TimeWork>" & _
                    Util.GetVisualHourMinutes(fMinuts.Work) & _
                    "</TimeWork>"


        If fKms >= 0 Then
            fOutPut &= vbNewLine & vbTab & vbTab & vbTab & vbTab & "<TotalKms>" & _
                        fKms & _
                        "</TotalKms>"
        End If

        fOutPut &= vbNewLine & vbTab & vbTab & vbTab & "</Summatory>"


        fOutPut &= vbNewLine & vbTab & vbTab & "</Disco>"

        Return fOutPut

    End Function

    ''' <summary>
    ''' Type is the enum name, Name is the escaped original file name, and TransferDate is the
    ''' file's creation date with date and time.
    ''' </summary>
    Private Shared Function pXML_FileInfo(ByVal _item As IFileInfo) As String

        Dim fOutPut As String = vbNewLine & vbTab & "<FileInfo>"

        fOutPut &= vbNewLine & vbTab & vbTab & "<Type>" & _
            _item.EquipmentType.ToString & "</Type>"

        fOutPut &= vbNewLine & vbTab & vbTab & "<Name>" & _
            pXML_Text(_item.FileNameOfOriginalFormat) & _
            "</Name>"

        fOutPut &= vbNewLine & vbTab & vbTab & "<TransferDate>" & _
            _item.CreationDate.ToString(fMaskData2) & _
            "</TransferDate>"

        fOutPut &= vbNewLine & vbTab & "</FileInfo>"

        Return fOutPut

    End Function

    ''' <summary>
    ''' Maps the four known activity values to fixed English labels, and any other value to "??".
    ''' Code carries the raw enum value, so a consumer can still tell unknown activities apart.
    ''' </summary>
    Private Shared Function pXML_Activity(ByVal _Activity As FileTGD.Dictionary.Analize_ActivityRecord) As String

        '--- Type 
        Dim fActivity As String
        Select Case _Activity.Activity
            Case eActivitatInfo.Conduccio
                fActivity = "Driving"
            Case eActivitatInfo.Disponibilitat
                fActivity = "Dispose"
            Case eActivitatInfo.Pausa_Descans
                fActivity = "Pause"
            Case eActivitatInfo.Treball
                fActivity = "Working"
            Case Else
                fActivity = "??"
        End Select

        Dim fOutPut As String = vbNewLine & vbTab & vbTab & vbTab & vbTab & "<Activity>"
        fOutPut &= vbNewLine & vbTab & vbTab & vbTab & vbTab & vbTab & "<Hour>" & _
                    String.Format("{0:HH:mm}", _Activity.DateHour) & "</Hour>"

        fOutPut &= vbNewLine & vbTab & vbTab & vbTab & vbTab & vbTab & "<Code>" & _
                    CByte(_Activity.Activity) & "</Code>"

        fOutPut &= vbNewLine & vbTab & vbTab & vbTab & vbTab & vbTab & "<Name>" & _
                       fActivity & "</Name>"

        fOutPut &= vbNewLine & vbTab & vbTab & vbTab & vbTab & vbTab & "<DrivingRegim>" & _
            CInt(_Activity.DrivingMode) & "</DrivingRegim>"

        fOutPut &= vbNewLine & vbTab & vbTab & vbTab & vbTab & vbTab & "<Status>" & _
            CInt(_Activity.CardState) & "</Status>"

        fOutPut &= vbNewLine & vbTab & vbTab & vbTab & vbTab & "</Activity>"

        Return fOutPut

    End Function

    ''' <summary>
    ''' Type is the category name and Code is the raw event type, which is also passed to
    ''' getEventDescription. Speed values are added only for the OverSpeed category.
    ''' </summary>
    Private Shared Function pXML_FaultEvent(ByVal evento As FileTGD.Dictionary.Analize_FaultEventRecord) As String

        Dim fOutPut As String = vbNewLine & vbTab & vbTab & "<FaultEvent>"

        fOutPut &= vbNewLine & vbTab & vbTab & vbTab & "<Type>" & _
                    evento.FaultEvent.ToString & _
                    "</Type>"

        fOutPut &= vbNewLine & vbTab & vbTab & vbTab & "<Code>" & _
                    evento.Type & _
                    "</Code>"

        fOutPut &= vbNewLine & vbTab & vbTab & vbTab & "<Description>" & _
                    getEventDescription(evento.Type) & _
                    "</Description>"

        fOutPut &= vbNewLine & vbTab & vbTab & vbTab & "<Vehicle>" & _
                    pXML_Vehicle(evento.Vehicle, fSepLevel5)

        fOutPut &= vbNewLine & vbTab & vbTab & vbTab & "</Vehicle>"

        fOutPut &= vbNewLine & vbTab & vbTab & vbTab & "<CardSlotNumber>" & _
            evento.CardSlotNumber.ToString & _
            "</CardSlotNumber>"

        fOutPut &= vbNewLine & vbTab & vbTab & vbTab & "<FullCardNumber>" & _
                    pXML_FullCardNumber(evento.FullCardNumber, fSepLevel5)

        fOutPut &= vbNewLine & vbTab & vbTab & vbTab & "</FullCardNumber>"

        fOutPut &= vbNewLine & vbTab & vbTab & vbTab & "<BeginDate>" & _
                    evento.BeginDate.ToString(fMaskData2) & "</BeginDate>"

        fOutPut &= vbNewLine & vbTab & vbTab & vbTab & "<EndDate>" & _
        evento.EndDate.ToString(fMaskData2) & "</EndDate>"

        If evento.FaultEvent = eAnalizeCategoryEvent.OverSpeed Then
            fOutPut &= vbNewLine & vbTab & vbTab & vbTab & "<MaxSpeed>" & _
                       evento.MaxSpeedValue & "</MaxSpeed>"

            fOutPut &= vbNewLine & vbTab & vbTab & vbTab & "<AverageSpeed>" & _
                       evento.AverageSpeedValue & "</AverageSpeed>"
        End If
        fOutPut &= vbNewLine & vbTab & vbTab & "</FaultEvent>"

        Return fOutPut

    End Function


    ''' <summary>
    ''' Returns an empty string when the equipment type is Undefined. Otherwise each child starts
    ''' with the given separator so it is indented under the caller's element.
    ''' </summary>
    Private Shared Function pXML_FullCardNumber(ByVal _FullCardNumber As FileTGD.Dictionary.FullCardNumber, _
                                                ByVal _Separador As String) As String

        Dim fOutPut As String = String.Empty
        If _FullCardNumber.EquipmentType <> eEquipmentType.Undefined Then

            fOutPut = _Separador & "<EquipmentType>" & _
                    _FullCardNumber.EquipmentType.ToString & _
                    "</EquipmentType>"

            fOutPut &= _Separador & "<CardNumber>" & pXML_CardNumber(_FullCardNumber.CardNumber) & "</CardNumber>"

        End If

        Return fOutPut

    End Function

    Private Shared Function pXML_CardNumber(ByVal _CardNumber As CardNumber) As String


        ' For example, state code X, number N, renewal 1 and replacement 0 give "[X] N.1.0". The
        ' result is escaped before use.
        Const fMask As String = "[{0}] {1}.{2}.{3}"
        Dim fOutPut As String = String.Format(fMask, _
                                              _CardNumber.IssuingMemberState.AlphaCode, _
                                              _CardNumber.Number14, _
                                              _CardNumber.RenewalIndex, _
                                              _CardNumber.ReplacementIndex)

        Return pXML_Text(fOutPut)


    End Function


    Private Shared Function pXML_Vehicle(ByVal _Vehicle As VehicleRegistrationIdentification, _
                                         ByVal _Separador As String) As String

        ' The state code is inserted as it is, and only the registration number goes through
        ' pXML_Text.
        Dim fOutPut As String = _Separador & "<State>" & _Vehicle.Nation.Code2 & "</State>"
        fOutPut &= _Separador & "<Number>" & pXML_Text(_Vehicle.Matricula) & "</Number>"

        Return fOutPut


    End Function


    Private Shared Function pXML_HolderName(ByVal _FirstNames As String, ByVal _SurName As String) As String

        ' Trim removes the joining space when one part is empty. For example, "" and "B" give "B",
        ' while "A" and "B" give "A B".
        Dim fOutPut As String = _FirstNames & " " & _SurName

        Return pXML_Text(fOutPut.Trim)

    End Function

    Private Shared Function pXML_Text(ByVal _Value As Object) As String

        ' Convert.ToString turns Nothing into an empty string, which is returned without escaping.
        Dim fText As String = Convert.ToString(_Value)
        If String.IsNullOrEmpty(fText) Then
            Return String.Empty
        End If

        ' Escape replaces the XML special characters with entities. For example, "A&B" becomes
        ' "A&amp;B".
        Return System.Security.SecurityElement.Escape(fText)

    End Function

    ''' <summary>
    ''' Always throws, so callers never continue after it.
    ''' </summary>
    Private Shared Sub wf_SetError(ByVal sMessage As String)
        Throw New System.Exception(sMessage)
    End Sub


End Class
