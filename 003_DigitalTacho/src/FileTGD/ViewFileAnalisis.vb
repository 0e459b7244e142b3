' Builds an HTML page model that summarises a tachograph download file, with one styled table per
' section. A public entry reads the file header through Factory to learn the equipment type. It
' then reads the full file as either a driver card or a vehicle unit and calls the section
' builders in a fixed order; each builder appends its tables to the same Ixtavex PageHTML
' Document. Every table's style id is a section name plus "_Table", and its rows or cells use the
' section name plus "_labels" or "_values". One set of builders takes texts from project
' resources, and a parallel set picks Spanish, Catalan or English text from an Idioma.eLanguage
' value. Any exception, including the one raised for unsupported equipment types, is caught at the
' public entry and returned as Nothing.
Imports Ixtavex.Common

Namespace FileTGD
''' <summary>
''' All members are Shared and the fields are only read after initialisation, so no state carries
''' over from one page build to the next.
''' </summary>
Public Class ViewFileAnalisis

  ''' <summary>
  ''' Section names. Each one prefixes a table's StyleId, such as "FileInfo" giving
  ''' "FileInfo_Table". The same name prefixes the label and value styles of that table's rows or
  ''' cells.
  ''' </summary>
  Private Shared fSection_FileInfo As String = "FileInfo"
  Private Shared fSection_Identification As String = "Identification"
  Private Shared fSection_VehiclesUsed As String = "VehiclesUsed"
  Private Shared fSection_EventsFaults As String = "EventsFaults"
  Private Shared fSection_ControlActivity As String = "ControlActivity"
  ''' <summary>
  ''' Suffix that wf_GetNewTable and wf_DriverCard_VehiclesUsed50 append to a section name to form a
  ''' table StyleId, such as "Identification_Table".
  ''' </summary>
  Private Shared fStyle_Table As String = "_Table"
  Private Shared fStyle_LabelsTR As String = "_Labels"
  ''' <summary>
  ''' The builders use these lower-case suffixes for label and value styling, so the emitted names
  ''' look like "EventsFaults_labels" and "EventsFaults_values". The capitalised fStyle_LabelsTR
  ''' above is not used by them.
  ''' </summary>
  Private Shared fStyle_Labels As String = "_labels"
  Private Shared fStyle_Values As String = "_values"
  ''' <summary>
  ''' Language-aware entry point. It delegates to the private builder and turns any exception into
  ''' Nothing. That covers unreadable files and the unsupported-type error thrown through
  ''' wf_DisplayError, so callers must test the result for Nothing instead of catching an exception.
  ''' </summary>
  Public Shared Function GetPageHTML(ByVal _Language As Idioma.eLanguage, ByVal _PathName As String) As Ixtavex.Common.PageHTML.Document
    Try
      Return wf_GetPageHTML(_Language, _PathName)

    Catch ex As Exception
      ' The exception and its message are dropped here. The caller only learns that no page was
      ' produced.
      Return Nothing
    End Try
  End Function
  ''' <summary>
  ''' Same contract as the overload above. The section builders behind this one take their texts
  ''' from project resources rather than from a chosen language.
  ''' </summary>
  Public Shared Function GetPageHTML(ByVal _PathName As String) As Ixtavex.Common.PageHTML.Document
    Try
      Return wf_GetPageHTML(_PathName)

    Catch ex As Exception
      Return Nothing
    End Try
  End Function

  ''' <summary>
  ''' Resource-text builder. It reads the header first to choose the branch, then reads the complete
  ''' file for that type and adds the section tables in page order. Each supported branch starts
  ''' with the file-details table so that it heads the page. DoRenewalStyles runs once, after every
  ''' table for the branch has been added.
  ''' </summary>
  Private Shared Function wf_GetPageHTML(ByVal _PathNameTGD As String) As Ixtavex.Common.PageHTML.Document
    Dim oPageH As New Ixtavex.Common.PageHTML.Document
    Dim iFileInfo As IFileInfo

    '-- Info de la Cabecera.TGD
    iFileInfo = Factory.CreateNewInstance(_PathNameTGD)

    ' The header's equipment type selects the reader class and the set of sections. Only driver
    ' cards and vehicle units produce a page.
    Select Case iFileInfo.EquipmentType
      Case Dictionary.eEquipmentType.DriverCard
        Dim oFileDC As New FileTGD.FileCard
        oFileDC.DoRead(_PathNameTGD)

        ' The signature and completeness flags come from the fully read card object. They decide
        ' whether red warning rows appear under the file details.
        wf_FileInfo(oPageH, iFileInfo, oFileDC.IsSignatureValid, oFileDC.ExistAllBlocks)

        '-- Identificación..
        wf_DriverCard_Identification(oPageH, oFileDC)

        '-- Controles de actividad
        wf_DriverCard_ControlActivity(oPageH, oFileDC)

        '-- Eventos y/o faltas
        wf_DriverCard_EventsFaults(oPageH, oFileDC)

        '-- Vehículos utilizados..
        wf_DriverCard_VehiclesUsed(oPageH, oFileDC)

      ' Vehicle-unit pages show identification, events and faults, and card activity. There is no
      ' control-activity or vehicles-used section for this type.
      Case Dictionary.eEquipmentType.VehicleUnit
        Dim oFileVU As New FileTGD.FileVU
        ' If the vehicle-unit file cannot be read, the build ends with Nothing before any table is
        ' added, so no partial page is returned for this type.
        If oFileVU.DoRead(_PathNameTGD) = False Then
          Return Nothing
        End If

        ' The flags passed here come from the vehicle-unit reader and drive the same warning rows
        ' as in the card branch.
        wf_FileInfo(oPageH, iFileInfo, oFileVU.IsSignatureValid, oFileVU.ExistAllBlocks)

        '-- Identificación..
        wf_FileVU_Identification(oPageH, oFileVU)

        '-- Eventos y/o faltas
        wf_FileVU_EventsFaults(oPageH, oFileVU)

        '-- Actividades
        wf_FileVU_Activity(oPageH, oFileVU)

      ' These card types are recognised but not rendered. wf_DisplayError throws, and the public
      ' entry catches the exception and returns Nothing.
      Case Dictionary.eEquipmentType.WorkshopCard, _
           Dictionary.eEquipmentType.CompanyCard, _
           Dictionary.eEquipmentType.ManufacturingCard
        wf_DisplayError(My.Resources.Errors.e0005) ' Tipo de ficheros no soportados.

      ' Any equipment type not listed above takes the same error path, so no page is produced for
      ' it.
      Case Else
        wf_DisplayError(My.Resources.Errors.e0005) ' Tipo de ficheros no soportados.

    End Select ' Select Case iFileInfo.EquipmentType
    '-- Creo los estilos adicionales...
    oPageH.DoRenewalStyles()

    Return oPageH
  End Function

  ''' <summary>
  ''' Language-aware twin of the builder above. It has the same header read, branches, section order
  ''' and read-failure handling, and it passes the chosen language to every section builder.
  ''' </summary>
  Private Shared Function wf_GetPageHTML(ByVal _Language As Idioma.eLanguage, ByVal _PathNameTGD As String) As Ixtavex.Common.PageHTML.Document
    Dim oPageH As New Ixtavex.Common.PageHTML.Document
    Dim iFileInfo As IFileInfo

    '-- Info de la Cabecera.TGD
    iFileInfo = Factory.CreateNewInstance(_PathNameTGD)

    ' Branching matches the resource-text builder case for case. Only the language argument
    ' differs.
    Select Case iFileInfo.EquipmentType
      Case Dictionary.eEquipmentType.DriverCard
        Dim oFileDC As New FileTGD.FileCard
        oFileDC.DoRead(_PathNameTGD)

        wf_FileInfo(oPageH, _Language, iFileInfo, oFileDC.IsSignatureValid, oFileDC.ExistAllBlocks)

        '-- Identificación..
        wf_DriverCard_Identification(oPageH, _Language, oFileDC)

        '-- Controles de actividad
        wf_DriverCard_ControlActivity(oPageH, _Language, oFileDC)

        '-- Eventos y/o faltas
        wf_DriverCard_EventsFaults(oPageH, _Language, oFileDC)

        '-- Vehículos utilizados..
        wf_DriverCard_VehiclesUsed(oPageH, _Language, oFileDC)

      ' The vehicle-unit read is checked exactly as in the other overload, and a failure returns
      ' Nothing before any table exists.
      Case Dictionary.eEquipmentType.VehicleUnit
        Dim oFileVU As New FileTGD.FileVU
        If oFileVU.DoRead(_PathNameTGD) = False Then
          Return Nothing
        End If

        wf_FileInfo(oPageH, _Language, iFileInfo, oFileVU.IsSignatureValid, oFileVU.ExistAllBlocks)

        '-- Identificación..
        wf_FileVU_Identification(oPageH, _Language, oFileVU)

        '-- Eventos y/o faltas
        wf_FileVU_EventsFaults(oPageH, _Language, oFileVU)

        '-- Actividades
        wf_FileVU_Activity(oPageH, _Language, oFileVU)

      ' Unsupported card types throw here as well. The public language-aware entry turns the error
      ' into Nothing.
      Case Dictionary.eEquipmentType.WorkshopCard, _
           Dictionary.eEquipmentType.CompanyCard, _
           Dictionary.eEquipmentType.ManufacturingCard
        wf_DisplayError(My.Resources.Errors.e0005) ' Tipo de ficheros no soportados.

      Case Else
        wf_DisplayError(My.Resources.Errors.e0005) ' Tipo de ficheros no soportados.

    End Select ' Select Case iFileInfo.EquipmentType
    '-- Creo los estilos adicionales...
    oPageH.DoRenewalStyles()

    Return oPageH
  End Function

  ''' <summary>
  ''' Maps a DayOfWeek to its day name from the project resources. Only the resource-text
  ''' file-details table uses it. A value outside the seven enum members returns an empty string,
  ''' and the date cell would then begin with ", ".
  ''' </summary>
  Private Shared Function pGetNomDiaSetmana(ByVal dia As DayOfWeek) As String
    Select Case dia
      Case DayOfWeek.Monday
        Return My.Resources.FileTGD.Day_Mon
      Case DayOfWeek.Tuesday
        Return My.Resources.FileTGD.Day_Tue
      Case DayOfWeek.Wednesday
        Return My.Resources.FileTGD.Day_Wed
      Case DayOfWeek.Thursday
        Return My.Resources.FileTGD.Day_Thu
      Case DayOfWeek.Friday
        Return My.Resources.FileTGD.Day_Fri
      Case DayOfWeek.Saturday
        Return My.Resources.FileTGD.Day_Sat
      Case DayOfWeek.Sunday
        Return My.Resources.FileTGD.Day_Sun

      Case Else
        Return ""
    End Select
  End Function

#Region "Educacion Modificación Secciones"

  '-- Fichero Card y VehicleUnit.. 
  ' Información general sobre el fichero..
  Private Shared Sub wf_FileInfo(ByVal oPageH As Ixtavex.Common.PageHTML.Document,
                                 ByVal oFileInfo As IFileInfo,
                                 ByVal bSignatedFile As Boolean,
                                 ByVal bExistAllBlocks As Boolean)

    ' Builds the untitled file-details table. It has a three-label row and a row with the file
    ' name, download date and equipment type, followed by up to two warning rows. The label row
    ' and the data row both use the "_labels" style. Warning rows use "_values" on the row plus
    ' "warningRed" on their single cell.
    Dim oTable As Ixtavex.Common.PageHTML.Table
    Dim oRow As Ixtavex.Common.PageHTML.Row

    Dim sEquipmentName As String
    Dim sCreationData As String
    Dim sIdSection As String
    Dim sStyleLabel As String
    Dim sStyleValues As String

    Dim sMsgFirma As String
    ' An empty message means no warning row, because the Length test further down relies on it.
    ' Any text placed here for a signed file would therefore produce a row.
    If bSignatedFile Then
      sMsgFirma = ""
    Else
      sMsgFirma = "(*) " & My.Resources.Errors.e1004 ' Error.. El fichero no ha sido firmado.
    End If

    Dim sMsgBlock As String
    ' Same convention as the signature message. An empty string means every signed block was
    ' present, and otherwise the "(*)"-prefixed resource text becomes a warning row.
    If bExistAllBlocks Then
      sMsgBlock = ""
    Else
      sMsgBlock = "(*) " & My.Resources.Errors.e1005 ' Error.. El fichero no contiene todos los bloques firmados.
    End If


    ' The section id "FileInfo" yields the table style "FileInfo_Table" and the row styles
    ' "FileInfo_labels" and "FileInfo_values".
    sIdSection = fSection_FileInfo
    sStyleLabel = sIdSection & fStyle_Labels
    sStyleValues = sIdSection & fStyle_Values

    ' The empty title makes wf_GetNewTable skip the title row, so the first row of this table is
    ' the label row.
    oTable = wf_GetNewTable(oPageH, sIdSection, String.Empty)

    sEquipmentName = Common.GetEquipmentName(oFileInfo.EquipmentType)

    ' The download date is shown as the day name followed by the custom pattern, in the form "<day
    ' name>, dd/MM/yyyy HH:mm". The "/" in the pattern is replaced by the current culture's date
    ' separator.
    sCreationData = pGetNomDiaSetmana(oFileInfo.CreationDate.DayOfWeek)
    sCreationData &= ", " & String.Format("{0:dd/MM/yyyy HH:mm}", oFileInfo.CreationDate)

    oRow = oTable.GetNewRow(sStyleLabel)
    ' The three labels line up with the three value cells of the next row. Both warning rows span
    ' all three columns through ColSpan 3.
    oRow.GetNewCell(My.Resources.DigitalTacho.Fichero & ":", Ixtavex.Common.PageHTML.eAlign.Left)
    oRow.GetNewCell(My.Resources.DigitalTacho.FechaDescarga & ":", Ixtavex.Common.PageHTML.eAlign.Left)
    oRow.GetNewCell(My.Resources.DigitalTacho.Tipo & ":", Ixtavex.Common.PageHTML.eAlign.Left)

    oRow = oTable.GetNewRow(sStyleLabel)
    ' The file name is taken from the header object, not from the path that was passed in.
    oRow.GetNewCell(oFileInfo.FileNameOfOriginalFormat, Ixtavex.Common.PageHTML.eAlign.Left)
    oRow.GetNewCell(sCreationData, Ixtavex.Common.PageHTML.eAlign.Left)
    ' The type cell shows the enum's numeric value in brackets before its name, as "[n] name".
    ' CByte raises an overflow if the value is outside 0 to 255, and the public entry catches
    ' that.
    oRow.GetNewCell("[" & CByte(oFileInfo.EquipmentType) & "] " & sEquipmentName, Ixtavex.Common.PageHTML.eAlign.Left)

    If sMsgFirma.Length > 0 Then
      oRow = oTable.GetNewRow(sStyleValues)
      ' ColSpan 3 stretches the message across the whole table width. The extra "warningRed" style
      ' marks it apart from ordinary value cells.
      Dim oCelda As Ixtavex.Common.PageHTML.Cell = oRow.GetNewCell(sMsgFirma, Ixtavex.Common.PageHTML.eAlign.Left, "warningRed")
      oCelda.ColSpan = 3
    End If

    If sMsgBlock.Length > 0 Then
      oRow = oTable.GetNewRow(sStyleValues)
      Dim oCelda As Ixtavex.Common.PageHTML.Cell = oRow.GetNewCell(sMsgBlock, Ixtavex.Common.PageHTML.eAlign.Left, "warningRed")
      oCelda.ColSpan = 3
    End If

  End Sub
  ''' <summary>
  ''' Language-aware file-details table. The equipment name and day name come from language-aware
  ''' helpers, while the three column labels and both warning texts are still read from resources.
  ''' Layout, styles and warning logic match the other overload.
  ''' </summary>
  Private Shared Sub wf_FileInfo(ByVal oPageH As Ixtavex.Common.PageHTML.Document,
                                 ByVal oLanguage As Idioma.eLanguage,
                                 ByVal oFileInfo As IFileInfo,
                                 ByVal bSignatedFile As Boolean,
                                 ByVal bExistAllBlocks As Boolean)

    Dim oTable As Ixtavex.Common.PageHTML.Table
    Dim oRow As Ixtavex.Common.PageHTML.Row

    Dim sEquipmentName As String
    Dim sCreationData As String
    Dim sIdSection As String
    Dim sStyleLabel As String
    Dim sStyleValues As String

    Dim sMsgFirma As String
    If bSignatedFile Then
      sMsgFirma = ""
    Else
      sMsgFirma = "(*) " & My.Resources.Errors.e1004 ' Error.. El fichero no ha sido firmado.
    End If

    Dim sMsgBlock As String
    If bExistAllBlocks Then
      sMsgBlock = ""
    Else
      sMsgBlock = "(*) " & My.Resources.Errors.e1005 ' Error.. El fichero no contiene todos los bloques firmados.
    End If

    sIdSection = fSection_FileInfo
    sStyleLabel = sIdSection & fStyle_Labels
    sStyleValues = sIdSection & fStyle_Values

    oTable = wf_GetNewTable(oPageH, sIdSection, String.Empty)

    ' The equipment name is resolved for the chosen language, and the bracketed numeric code is
    ' unchanged.
    sEquipmentName = Common.GetEquipmentName(oLanguage, oFileInfo.EquipmentType)

    ' The day name comes from Idioma.Languages rather than from pGetNomDiaSetmana, so it follows
    ' oLanguage.
    sCreationData = Idioma.Languages.GetStringDay(oFileInfo.CreationDate.DayOfWeek, oLanguage)
    sCreationData &= ", " & String.Format("{0:dd/MM/yyyy HH:mm}", oFileInfo.CreationDate)

    oRow = oTable.GetNewRow(sStyleLabel)
    oRow.GetNewCell(My.Resources.DigitalTacho.Fichero & ":", Ixtavex.Common.PageHTML.eAlign.Left)
    oRow.GetNewCell(My.Resources.DigitalTacho.FechaDescarga & ":", Ixtavex.Common.PageHTML.eAlign.Left)
    oRow.GetNewCell(My.Resources.DigitalTacho.Tipo & ":", Ixtavex.Common.PageHTML.eAlign.Left)

    oRow = oTable.GetNewRow(sStyleLabel)
    oRow.GetNewCell(oFileInfo.FileNameOfOriginalFormat, Ixtavex.Common.PageHTML.eAlign.Left)
    oRow.GetNewCell(sCreationData, Ixtavex.Common.PageHTML.eAlign.Left)
    oRow.GetNewCell("[" & CByte(oFileInfo.EquipmentType) & "] " & sEquipmentName, Ixtavex.Common.PageHTML.eAlign.Left)

    If sMsgFirma.Length > 0 Then
      oRow = oTable.GetNewRow(sStyleValues)
      Dim oCelda As Ixtavex.Common.PageHTML.Cell = oRow.GetNewCell(sMsgFirma, Ixtavex.Common.PageHTML.eAlign.Left, "warningRed")
      oCelda.ColSpan = 3
    End If

    If sMsgBlock.Length > 0 Then
      oRow = oTable.GetNewRow(sStyleValues)
      Dim oCelda As Ixtavex.Common.PageHTML.Cell = oRow.GetNewCell(sMsgBlock, Ixtavex.Common.PageHTML.eAlign.Left, "warningRed")
      oCelda.ColSpan = 3
    End If

  End Sub

#Region "Nou Disseny del TGD"

  '- Idenfificacion
  Private Shared Sub wf_DriverCard_Identification(ByVal oPageH As Ixtavex.Common.PageHTML.Document, ByVal oFileDC As FileCard)

    ' Driver-card identification table with a title row, four fixed label/value rows and an
    ' optional driving-licence row. Rows carry no style of their own; each cell gets "_labels" or
    ' "_values", whereas the list tables style whole rows.
    Dim oTable As Ixtavex.Common.PageHTML.Table
    Dim oRow As Ixtavex.Common.PageHTML.Row
    Dim sTitleSeccio As String
    Dim sIdSection As String
    Dim sStyleLabel As String
    Dim sStyleValues As String

    Dim oCardNumber As Dictionary.CardNumber
    Dim sNumberID As String ' 12345678, Esp.. 05 35 .. Año 2005.
    Dim sNomLastname As String
    Dim sValidity As String

    sTitleSeccio = My.Resources.DigitalTacho.Identificacion
    sIdSection = fSection_Identification
    sStyleLabel = sIdSection & fStyle_Labels
    sStyleValues = sIdSection & fStyle_Values

    ' The title row is added by wf_GetNewTable before any data row, so it stays at the top.
    oTable = wf_GetNewTable(oPageH, sIdSection, sTitleSeccio)

    oCardNumber = oFileDC.Identification.FullCardNumber.CardNumber
    ' The card number text is "[member state code] Number14.RenewalIndex.ReplacementIndex", with
    ' each part used as it stands and no padding.
    sNumberID = "[" & oCardNumber.IssuingMemberState.Code2 & "]"
    sNumberID &= " " & oCardNumber.Number14
    sNumberID &= "." & oCardNumber.RenewalIndex
    sNumberID &= "." & oCardNumber.ReplacementIndex

    ' The holder name is the first names, one space, then the surname. If either part is empty, a
    ' stray space remains.
    sNomLastname = oFileDC.Identification.Holder.FirstNames
    sNomLastname &= " " & oFileDC.Identification.Holder.Surname

    ' The validity range is two dd/MM/yyyy dates joined by a hyphen: validity start, then expiry.
    sValidity = String.Format("{0:dd/MM/yyyy}-{1:dd/MM/yyyy}", oFileDC.Identification.ValidityBegin, oFileDC.Identification.ExpireDate)

    oRow = oTable.GetNewRow(String.Empty)
    oRow.GetNewCell(My.Resources.DigitalTacho.NumTarjeta & ":", Ixtavex.Common.PageHTML.eAlign.Left, sStyleLabel)
    oRow.GetNewCell(sNumberID, Ixtavex.Common.PageHTML.eAlign.Left, sStyleValues)

    oRow = oTable.GetNewRow(String.Empty)
    oRow.GetNewCell(My.Resources.DigitalTacho.NombreTitular & ":", Ixtavex.Common.PageHTML.eAlign.Left, sStyleLabel)
    oRow.GetNewCell(sNomLastname, Ixtavex.Common.PageHTML.eAlign.Left, sStyleValues)

    oRow = oTable.GetNewRow(String.Empty)
    oRow.GetNewCell(My.Resources.DigitalTacho.ValidezTarjeta & ":", Ixtavex.Common.PageHTML.eAlign.Left, sStyleLabel)
    oRow.GetNewCell(sValidity, Ixtavex.Common.PageHTML.eAlign.Left, sStyleValues)

    oRow = oTable.GetNewRow(String.Empty)
    ' The issuing authority name is shown as read from the card, without any formatting.
    oRow.GetNewCell(My.Resources.DigitalTacho.Autoridad & ":", Ixtavex.Common.PageHTML.eAlign.Left, sStyleLabel)
    oRow.GetNewCell(oFileDC.Identification.IssuingAuthorityName, Ixtavex.Common.PageHTML.eAlign.Left, sStyleValues)

    ' The licence row is added only when the card file holds driving-licence data, so the table
    ' has four or five rows.
    If oFileDC.DrivingLicenseInfo IsNot Nothing Then
      oRow = oTable.GetNewRow(String.Empty)
      oRow.GetNewCell(My.Resources.DigitalTacho.PermisoConduccion & ":", Ixtavex.Common.PageHTML.eAlign.Left, sStyleLabel)
      oRow.GetNewCell(oFileDC.DrivingLicenseInfo.Number, Ixtavex.Common.PageHTML.eAlign.Left, sStyleValues)
    End If

  End Sub
  ''' <summary>
  ''' Same layout as the overload above. Every label and the title are still read from resources
  ''' here, so oLanguage does not change this section's text.
  ''' </summary>
  Private Shared Sub wf_DriverCard_Identification(ByVal oPageH As Ixtavex.Common.PageHTML.Document,
                                                  ByVal oLanguage As Idioma.eLanguage,
                                                  ByVal oFileDC As FileCard)

    Dim oTable As Ixtavex.Common.PageHTML.Table
    Dim oRow As Ixtavex.Common.PageHTML.Row
    Dim sTitle As String
    Dim sIdSection As String
    Dim sStyleLabel As String
    Dim sStyleValues As String

    Dim oCardNumber As Dictionary.CardNumber
    Dim sNumberID As String ' 12345678, Esp.. 05 35 .. Año 2005.
    Dim sNomLastname As String
    Dim sValidity As String

    sTitle = My.Resources.DigitalTacho.Identificacion
    sIdSection = fSection_Identification
    sStyleLabel = sIdSection & fStyle_Labels
    sStyleValues = sIdSection & fStyle_Values

    oTable = wf_GetNewTable(oPageH, sIdSection, sTitle)

    oCardNumber = oFileDC.Identification.FullCardNumber.CardNumber
    ' The number is assembled exactly as in the resource-text version, so both pages show
    ' identical card numbers.
    sNumberID = "[" & oCardNumber.IssuingMemberState.Code2 & "]"
    sNumberID &= " " & oCardNumber.Number14
    sNumberID &= "." & oCardNumber.RenewalIndex
    sNumberID &= "." & oCardNumber.ReplacementIndex

    sNomLastname = oFileDC.Identification.Holder.FirstNames
    sNomLastname &= " " & oFileDC.Identification.Holder.Surname

    sValidity = String.Format("{0:dd/MM/yyyy}-{1:dd/MM/yyyy}", oFileDC.Identification.ValidityBegin, oFileDC.Identification.ExpireDate)

    oRow = oTable.GetNewRow(String.Empty)
    oRow.GetNewCell(My.Resources.DigitalTacho.NumTarjeta & ":", Ixtavex.Common.PageHTML.eAlign.Left, sStyleLabel)
    oRow.GetNewCell(sNumberID, Ixtavex.Common.PageHTML.eAlign.Left, sStyleValues)

    oRow = oTable.GetNewRow(String.Empty)
    oRow.GetNewCell(My.Resources.DigitalTacho.NombreTitular & ":", Ixtavex.Common.PageHTML.eAlign.Left, sStyleLabel)
    oRow.GetNewCell(sNomLastname, Ixtavex.Common.PageHTML.eAlign.Left, sStyleValues)

    oRow = oTable.GetNewRow(String.Empty)
    oRow.GetNewCell(My.Resources.DigitalTacho.ValidezTarjeta & ":", Ixtavex.Common.PageHTML.eAlign.Left, sStyleLabel)
    oRow.GetNewCell(sValidity, Ixtavex.Common.PageHTML.eAlign.Left, sStyleValues)

    oRow = oTable.GetNewRow(String.Empty)
    oRow.GetNewCell(My.Resources.DigitalTacho.Autoridad & ":", Ixtavex.Common.PageHTML.eAlign.Left, sStyleLabel)
    oRow.GetNewCell(oFileDC.Identification.IssuingAuthorityName, Ixtavex.Common.PageHTML.eAlign.Left, sStyleValues)

    If oFileDC.DrivingLicenseInfo IsNot Nothing Then
      oRow = oTable.GetNewRow(String.Empty)
      oRow.GetNewCell(My.Resources.DigitalTacho.PermisoConduccion & ":", Ixtavex.Common.PageHTML.eAlign.Left, sStyleLabel)
      oRow.GetNewCell(oFileDC.DrivingLicenseInfo.Number, Ixtavex.Common.PageHTML.eAlign.Left, sStyleValues)
    End If

  End Sub


  '-- Vehiculos Utilizados
  Private Shared Sub wf_DriverCard_VehiclesUsed(ByRef oPageH As Ixtavex.Common.PageHTML.Document, ByVal oFileDC As FileCard)

    ' Vehicles-used section for a driver card. It runs AnalizeFileDC over the card, counts the
    ' records that pass wf_Disco_IsView, and skips the section when none pass. Fewer than 20
    ' visible records go into one table; otherwise a wrapper table holds two sub-tables side by
    ' side.
    Dim nCount As Integer
    Dim oAnalizeDC As FileTGD.AnalizeFileDC
    oAnalizeDC = FileTGD.AnalizeFileDC.DoAnalize(oFileDC)

    nCount = 0
    ' This first pass only counts visible records. wf_DriverCard_VehiclesUsed50 repeats the same
    ' filter and numbering when it renders, so both passes must use the same visibility rule.
    For i As Integer = 0 To oAnalizeDC.Discos.Count - 1
      If wf_Disco_IsView(oAnalizeDC.Discos.Item(i)) = True Then
        nCount += 1
      End If
    Next

    ' No visible records means no table and no title, so the section disappears from the page.
    If nCount = 0 Then Return

    Dim oTableAux As Ixtavex.Common.PageHTML.Table
    oTableAux = New Ixtavex.Common.PageHTML.Table

    ' The range 0 to nCount is inclusive at both ends. Visible indices only reach nCount - 1, so
    ' every visible record is included.
    If nCount < 20 Then
      '-- Tot en una columna..
      oTableAux = wf_DriverCard_VehiclesUsed50(oAnalizeDC, 0, nCount)

    Else
      ' Zero padding and spacing keep the wrapper from adding gaps around the two inner tables.
      oTableAux.CellPadding = 0
      oTableAux.CellSpacing = 0

      Dim i As Integer
      Dim oCell As Ixtavex.Common.PageHTML.Cell
      Dim oRow As Ixtavex.Common.PageHTML.Row

      ' Split point for the two columns. The ranges passed below are inclusive, so the left column
      ' gets indices 0 to i and the right column i + 1 to nCount. For example, nCount = 25 gives i
      ' = 12: the left column gets 13 rows (0 to 12) and the right column 12 rows (13 to 24).
      i = nCount \ 2

      '-- Genero las dos columnas con Iguales registros activos.
      oRow = oTableAux.GetNewRow(String.Empty)
      ' Top alignment makes both columns start at the same height when their row counts differ.
      oRow.VAlign = "Top"

      oCell = oRow.GetNewCell(String.Empty)
      oCell.Tables.Add(wf_DriverCard_VehiclesUsed50(oAnalizeDC, 0, i))
      ' The left half is fixed at 50% width. The empty 2-wide cell separates the columns, and the
      ' right cell takes the remaining width.
      oCell.Width = "50%"

      oCell = oRow.GetNewCell(String.Empty)
      oCell.Width = "2"

      oCell = oRow.GetNewCell(String.Empty)
      ' Each inner table carries its own title and header row, so the title appears once over each
      ' column.
      oCell.Tables.Add(wf_DriverCard_VehiclesUsed50(oAnalizeDC, i + 1, nCount))
    End If

    ' The wrapper is added straight to the page's Tables instead of through GetNewTable, so it
    ' gets no section style. Only the inner tables carry "VehiclesUsed_Table".
    oPageH.Tables.Add(oTableAux)

  End Sub
  ''' <summary>
  ''' Language-aware twin. It has the same count, 20-row threshold and split, and it passes
  ''' oLanguage down so that the inner tables' headers are translated.
  ''' </summary>
  Private Shared Sub wf_DriverCard_VehiclesUsed(ByRef oPageH As Ixtavex.Common.PageHTML.Document,
                                                ByVal oLanguage As Idioma.eLanguage,
                                                ByVal oFileDC As FileCard)
    Dim nCount As Integer

    Dim oAnalizeDC As FileTGD.AnalizeFileDC
    oAnalizeDC = FileTGD.AnalizeFileDC.DoAnalize(oFileDC)

    nCount = 0
    For i As Integer = 0 To oAnalizeDC.Discos.Count - 1
      If wf_Disco_IsView(oAnalizeDC.Discos.Item(i)) = True Then
        nCount += 1
      End If
    Next

    If nCount = 0 Then Return

    Dim oTableAux As Ixtavex.Common.PageHTML.Table
    oTableAux = New Ixtavex.Common.PageHTML.Table

    ' Below 20 visible records a single inner table is used and the wrapper created above is
    ' discarded.
    If nCount < 20 Then
      '-- Tot en una columna..
      oTableAux = wf_DriverCard_VehiclesUsed50(oLanguage, oAnalizeDC, 0, nCount)

    Else
      oTableAux.CellPadding = 0
      oTableAux.CellSpacing = 0

      Dim i As Integer
      Dim oCell As Ixtavex.Common.PageHTML.Cell
      Dim oRow As Ixtavex.Common.PageHTML.Row

      ' Integer division. An odd nCount, such as 21, gives i = 10, so the left column shows 11
      ' rows and the right column 10.
      i = nCount \ 2

      '-- Genero las dos columnas con Iguales registros activos.
      oRow = oTableAux.GetNewRow(String.Empty)
      oRow.VAlign = "Top"

      oCell = oRow.GetNewCell(String.Empty)
      oCell.Tables.Add(wf_DriverCard_VehiclesUsed50(oLanguage, oAnalizeDC, 0, i))
      oCell.Width = "50%"

      oCell = oRow.GetNewCell(String.Empty)
      oCell.Width = "2"

      oCell = oRow.GetNewCell(String.Empty)
      oCell.Tables.Add(wf_DriverCard_VehiclesUsed50(oLanguage, oAnalizeDC, i + 1, nCount))
    End If

    oPageH.Tables.Add(oTableAux)

  End Sub
  ''' <summary>
  ''' Visibility rule for a vehicle record. A record is shown when it is final (not provisional) or
  ''' when its disk is incomplete, so only a provisional, complete record is hidden. Counting and
  ''' rendering both call this function, so a change here affects both in the same way.
  ''' </summary>
  Private Shared Function wf_Disco_IsView(ByVal oDisco As FileTGD.Dictionary.Analize_DiscoRecord) As Boolean
    If oDisco.Provisional = False OrElse oDisco.DiskIncompleted = True Then
      Return True
    End If

    Return False
  End Function
  ''' <summary>
  ''' The same visibility rule for card insertion and withdrawal analysis records: final or
  ''' incomplete records are shown.
  ''' </summary>
  Private Shared Function wf_Disco_IsView(ByVal oDisco As FileTGD.Dictionary.Analize_CardIWRecord) As Boolean
    If oDisco.Provisional = False OrElse oDisco.DiskIncompleted = True Then
      Return True
    End If

    Return False
  End Function
  ''' <summary>
  ''' Builds one vehicles-used table for the visible records numbered nIniciOK to nFinalOK
  ''' inclusive. The table is created on its own rather than through the page, so the caller decides
  ''' where it goes. It still gets the section's table style and a title row, followed by six
  ''' columns: vehicle, start and end date, start and end km, and total km.
  ''' </summary>
  Private Shared Function wf_DriverCard_VehiclesUsed50(ByVal oAnalizeDC As FileTGD.AnalizeFileDC,
                                                      ByVal nIniciOK As Integer,
                                                      ByVal nFinalOK As Integer) As Ixtavex.Common.PageHTML.Table


    Dim oTable As Ixtavex.Common.PageHTML.Table
    Dim oRow As Ixtavex.Common.PageHTML.Row
    Dim sTitleSeccio As String
    Dim sIdSection As String
    Dim sStyleLabel As String
    Dim sStyleValues As String


    sTitleSeccio = My.Resources.FileTGD.VehiculosUtilizados
    sIdSection = fSection_VehiclesUsed
    sStyleLabel = sIdSection & fStyle_Labels
    sStyleValues = sIdSection & fStyle_Values

    oTable = New Ixtavex.Common.PageHTML.Table

    oTable.StyleId = sIdSection & fStyle_Table
    ' The title row goes in before the header row so that it sits on top. wf_SetTitleHead spans it
    ' over all six columns.
    wf_SetTitleHead(oTable, sTitleSeccio)

    oRow = oTable.GetNewRow(sStyleLabel)
    oRow.GetNewCell(My.Resources.DigitalTacho.Vehiculo, Ixtavex.Common.PageHTML.eAlign.Left)
    oRow.GetNewCell(My.Resources.FileTGD.FechaIntroInicio, Ixtavex.Common.PageHTML.eAlign.Left)
    oRow.GetNewCell(My.Resources.FileTGD.FechaIntroFinal, Ixtavex.Common.PageHTML.eAlign.Left)
    oRow.GetNewCell(My.Resources.FileTGD.KmsIntroInicial, Ixtavex.Common.PageHTML.eAlign.Right)
    oRow.GetNewCell(My.Resources.FileTGD.KmsIntroFinal, Ixtavex.Common.PageHTML.eAlign.Right)
    oRow.GetNewCell(My.Resources.FileTGD.TotalIntroKms, Ixtavex.Common.PageHTML.eAlign.Right)

    '-- rows..
    Dim iCount As Integer
    Dim oDisco As FileTGD.Dictionary.Analize_DiscoRecord
    Dim sTemp As String
    iCount = 0
    For i As Integer = 0 To oAnalizeDC.Discos.Count - 1
      oDisco = oAnalizeDC.Discos.Item(i)

      If wf_Disco_IsView(oDisco) = True Then
        ' iCount is the position among visible records only, so hidden records do not shift the
        ' ranges the caller computed. It is incremented even when the record falls outside the
        ' range, which keeps the numbering consistent for the second column.
        If iCount >= nIniciOK AndAlso iCount <= nFinalOK Then
          Dim sMsgAux As String
          ' A provisional record has no known end, so its end date, end km and total show "(*)".
          ' For final records the marker is empty, and appending it to the end km has no visible
          ' effect.
          If oDisco.Provisional Then
            sMsgAux = "(*)"
          Else
            sMsgAux = ""
          End If

          oRow = oTable.GetNewRow(sStyleValues)
          oRow.GetNewCell(oDisco.Vehicle.Matricula, Ixtavex.Common.PageHTML.eAlign.Left)
          ' The start date uses a two-digit year (dd/MM/yy HH:mm), which is shorter than the
          ' file-details table's format.
          oRow.GetNewCell(String.Format("{0:dd/MM/yy HH:mm}", oDisco.BeginDateOfFirstDisk))
          sTemp = String.Empty
          If oDisco.Provisional Then
            sTemp = sMsgAux
          Else
            sTemp = String.Format("{0:dd/MM/yy HH:mm}", oDisco.EndDateOfLastDisk)
          End If
          oRow.GetNewCell(sTemp, Ixtavex.Common.PageHTML.eAlign.Left)

          ' The km pattern groups digits with the culture's separator and always prints at least
          ' one digit. For example, 1234567 gives "1,234,567" under an English culture, and 0
          ' gives "0".
          sTemp = String.Format("{0:###,###,##0}", oDisco.BeginKmsOfFirstDisk)
          oRow.GetNewCell(sTemp, Ixtavex.Common.PageHTML.eAlign.Right)

          If oDisco.Provisional Then
            oRow.GetNewCell(sMsgAux, Ixtavex.Common.PageHTML.eAlign.Right)
            oRow.GetNewCell(sMsgAux, Ixtavex.Common.PageHTML.eAlign.Right)
          Else
            sTemp = String.Format("{0:###,###,##0}", oDisco.EndKmsOfLastDisk) & sMsgAux
            oRow.GetNewCell(sTemp, Ixtavex.Common.PageHTML.eAlign.Right)
            ' The distance for the whole stint is end km minus start km. For example, a start of
            ' 100,000 and an end of 100,350 give "350".
            sTemp = String.Format("{0:###,###,##0}", oDisco.EndKmsOfLastDisk - oDisco.BeginKmsOfFirstDisk)
            oRow.GetNewCell(sTemp, Ixtavex.Common.PageHTML.eAlign.Right)
          End If

        End If
        iCount += 1
      End If ' wf_Disco_IsView(oDisco) = True Then

    Next

    Return oTable

  End Function
  ''' <summary>
  ''' Language-aware twin with the same filtering, ranges and row layout. Header texts are chosen
  ''' through pGetIDI, and each header joins two words with vbCrLf. The English word order is
  ''' swapped, with "Start" over "Date", so each pair reads naturally in its own language.
  ''' </summary>
  Private Shared Function wf_DriverCard_VehiclesUsed50(ByVal oLanguage As Idioma.eLanguage,
                                                       ByVal oAnalizeDC As FileTGD.AnalizeFileDC,
                                                       ByVal nIniciOK As Integer,
                                                       ByVal nFinalOK As Integer) As Ixtavex.Common.PageHTML.Table


    Dim oTable As Ixtavex.Common.PageHTML.Table
    Dim oRow As Ixtavex.Common.PageHTML.Row
    Dim sTitle As String
    Dim sIdSection As String
    Dim sStyleLabel As String
    Dim sStyleValues As String

    ' The title is fixed Spanish, Catalan or English text instead of the resource string used by
    ' the other overload.
    sTitle = pGetIDI(oLanguage, "Vehículos utilizados", "Vehicles utilitzats", "Used vehicles")
    sIdSection = fSection_VehiclesUsed
    sStyleLabel = sIdSection & fStyle_Labels
    sStyleValues = sIdSection & fStyle_Values

    oTable = New Ixtavex.Common.PageHTML.Table

    oTable.StyleId = sIdSection & fStyle_Table
    wf_SetTitleHead(oTable, sTitle)

    oRow = oTable.GetNewRow(sStyleLabel)
    oRow.GetNewCell(pGetIDI(oLanguage, "Vehículo", "Vehicle", "Vehicle"), Ixtavex.Common.PageHTML.eAlign.Left)

    Dim sText As String = pGetIDI(oLanguage, "Fecha", "Data", "Start") & vbCrLf _
                        & pGetIDI(oLanguage, "Inicio", "Inici", "Date")
    oRow.GetNewCell(sText, Ixtavex.Common.PageHTML.eAlign.Left)

    sText = pGetIDI(oLanguage, "Fecha", "Data", "Finish") & vbCrLf _
                        & pGetIDI(oLanguage, "Final", "Final", "Date")
    oRow.GetNewCell(sText, Ixtavex.Common.PageHTML.eAlign.Left)

    sText = pGetIDI(oLanguage, "Km", "Km", "Start") & vbCrLf _
                        & pGetIDI(oLanguage, "Inicial", "Inicial", "Km.")
    oRow.GetNewCell(sText, Ixtavex.Common.PageHTML.eAlign.Right)

    sText = pGetIDI(oLanguage, "Km", "Km", "Finish") & vbCrLf _
                        & pGetIDI(oLanguage, "Final", "Final", "Km.")
    oRow.GetNewCell(sText, Ixtavex.Common.PageHTML.eAlign.Right)

    sText = pGetIDI(oLanguage, "Total", "Total", "Total") & vbCrLf _
                        & pGetIDI(oLanguage, "Kms", "Kms", "Kms")
    oRow.GetNewCell(sText, Ixtavex.Common.PageHTML.eAlign.Right)
    '-- rows..
    Dim iCount As Integer
    Dim oDisco As FileTGD.Dictionary.Analize_DiscoRecord
    iCount = 0
    For i As Integer = 0 To oAnalizeDC.Discos.Count - 1
      oDisco = oAnalizeDC.Discos.Item(i)

      ' The same visibility filter as the counting pass, so iCount here matches the numbering the
      ' caller used to split columns.
      If wf_Disco_IsView(oDisco) = True Then
        If iCount >= nIniciOK AndAlso iCount <= nFinalOK Then
          Dim sMsgAux As String
          If oDisco.Provisional Then
            sMsgAux = "(*)"
          Else
            sMsgAux = ""
          End If

          oRow = oTable.GetNewRow(sStyleValues)
          oRow.GetNewCell(oDisco.Vehicle.Matricula, Ixtavex.Common.PageHTML.eAlign.Left)
          oRow.GetNewCell(String.Format("{0:dd/MM/yy HH:mm}", oDisco.BeginDateOfFirstDisk))

          If oDisco.Provisional Then
            sText = sMsgAux
          Else
            sText = String.Format("{0:dd/MM/yy HH:mm}", oDisco.EndDateOfLastDisk)
          End If
          oRow.GetNewCell(sText, Ixtavex.Common.PageHTML.eAlign.Left)

          sText = String.Format("{0:###,###,##0}", oDisco.BeginKmsOfFirstDisk)
          oRow.GetNewCell(sText, Ixtavex.Common.PageHTML.eAlign.Right)

          ' Provisional rows repeat the "(*)" marker in both remaining km cells, matching the
          ' resource-text version.
          If oDisco.Provisional Then
            sText = sMsgAux
            oRow.GetNewCell(sText, Ixtavex.Common.PageHTML.eAlign.Right)
            oRow.GetNewCell(sText, Ixtavex.Common.PageHTML.eAlign.Right)

          Else
            sText = String.Format("{0:###,###,##0}", oDisco.EndKmsOfLastDisk) & sMsgAux
            oRow.GetNewCell(sText, Ixtavex.Common.PageHTML.eAlign.Right)
            ' The total is end km minus start km, computed only for final records where both
            ' values are known.
            sText = String.Format("{0:###,###,##0}", oDisco.EndKmsOfLastDisk - oDisco.BeginKmsOfFirstDisk)
            oRow.GetNewCell(sText, Ixtavex.Common.PageHTML.eAlign.Right)
          End If

        End If
        iCount += 1
      End If ' wf_Disco_IsView(oDisco) = True Then

    Next

    Return oTable

  End Function

#End Region

#Region "Analysis of Events & Faults"

  ''' <summary>
  ''' Driver-card events and faults in one five-column table. All event rows come first, then all
  ''' fault rows, each in the card file's stored order. The whole section is omitted when both lists
  ''' are empty. The non-short-circuit And reads both Count values, so neither list may be Nothing.
  ''' </summary>
  Private Shared Sub wf_DriverCard_EventsFaults(ByVal oPageH As Ixtavex.Common.PageHTML.Document, ByVal oFileDC As FileCard)
    '-- Salgo si no hay datos..
    If oFileDC.EventsData.Items.Count = 0 And oFileDC.FaultsData.Items.Count = 0 Then Return

    Dim oTable As Ixtavex.Common.PageHTML.Table
    Dim oRow As Ixtavex.Common.PageHTML.Row
    Dim sTitle As String
    Dim sIdSection As String
    Dim sStyleLabel As String
    Dim sStyleValues As String
    Dim oEventFault As FileTGD.Dictionary.EventFaultRecord

    sTitle = My.Resources.FileTGD.EventosAndOrFaltas
    sIdSection = fSection_EventsFaults
    sStyleLabel = sIdSection & fStyle_Labels
    sStyleValues = sIdSection & fStyle_Values

    oTable = wf_GetNewTable(oPageH, sIdSection, sTitle)

    ' Header row: type, description, vehicle, start and finish. The dates are centred to match the
    ' value cells below.
    oRow = oTable.GetNewRow(sStyleLabel)
    oRow.GetNewCell(My.Resources.DigitalTacho.Tipo, Ixtavex.Common.PageHTML.eAlign.Left)
    oRow.GetNewCell(My.Resources.FileTGD.Descripcion, Ixtavex.Common.PageHTML.eAlign.Left)
    oRow.GetNewCell(My.Resources.DigitalTacho.Vehiculo, Ixtavex.Common.PageHTML.eAlign.Left)
    oRow.GetNewCell(My.Resources.FileTGD.FechaInicio, Ixtavex.Common.PageHTML.eAlign.Center)
    oRow.GetNewCell(My.Resources.FileTGD.FechaFinal, Ixtavex.Common.PageHTML.eAlign.Center)

    '-- EVENTOS 
    For i As Integer = 0 To oFileDC.EventsData.Items.Count - 1
      oEventFault = oFileDC.EventsData.Items(i)

      oRow = oTable.GetNewRow(sStyleValues)
      ' The first column separates events from faults, because both use the same description
      ' lookup by Type.
      oRow.GetNewCell(My.Resources.FileTGD.Evento, Ixtavex.Common.PageHTML.eAlign.Left)
      oRow.GetNewCell(Common.getEventDescription(oEventFault.Type), Ixtavex.Common.PageHTML.eAlign.Left)
      ' The vehicle cell shows the registration stored with each record.
      oRow.GetNewCell(oEventFault.Vehicle.Matricula, Ixtavex.Common.PageHTML.eAlign.Left)
      ' Begin and end times use dd/MM/yyyy HH:mm and are centred under their headers.
      oRow.GetNewCell(String.Format("{0:dd/MM/yyyy HH:mm}", oEventFault.BeginTime), Ixtavex.Common.PageHTML.eAlign.Center)
      oRow.GetNewCell(String.Format("{0:dd/MM/yyyy HH:mm}", oEventFault.EndTime), Ixtavex.Common.PageHTML.eAlign.Center)
    Next

    '-- FALTAS
    For i As Integer = 0 To oFileDC.FaultsData.Items.Count - 1
      oEventFault = oFileDC.FaultsData.Items(i)

      oRow = oTable.GetNewRow(sStyleValues)
      ' Fault rows reuse the event row layout, and only the type label differs.
      oRow.GetNewCell(My.Resources.FileTGD.FALTA, Ixtavex.Common.PageHTML.eAlign.Left)
      oRow.GetNewCell(Common.getEventDescription(oEventFault.Type), Ixtavex.Common.PageHTML.eAlign.Left)
      oRow.GetNewCell(oEventFault.Vehicle.Matricula, Ixtavex.Common.PageHTML.eAlign.Left)
      oRow.GetNewCell(String.Format("{0:dd/MM/yyyy HH:mm}", oEventFault.BeginTime), Ixtavex.Common.PageHTML.eAlign.Center)
      oRow.GetNewCell(String.Format("{0:dd/MM/yyyy HH:mm}", oEventFault.EndTime), Ixtavex.Common.PageHTML.eAlign.Center)
    Next

  End Sub
  ''' <summary>
  ''' Language-aware twin. The type labels become "Evento"/"Event" or "FALTA"/"FAULT" by language,
  ''' but descriptions still come from Common.getEventDescription, which takes no language argument.
  ''' </summary>
  Private Shared Sub wf_DriverCard_EventsFaults(ByVal oPageH As Ixtavex.Common.PageHTML.Document,
                                                ByVal oLanguage As Idioma.eLanguage,
                                                ByVal oFileDC As FileCard)
    '-- Salgo si no hay datos..
    If oFileDC.EventsData.Items.Count = 0 And oFileDC.FaultsData.Items.Count = 0 Then Return

    Dim oTable As Ixtavex.Common.PageHTML.Table
    Dim oRow As Ixtavex.Common.PageHTML.Row
    Dim sTitle As String
    Dim sIdSection As String
    Dim sStyleLabel As String
    Dim sStyleValues As String
    Dim oEventFault As FileTGD.Dictionary.EventFaultRecord

    sTitle = pGetIDI(oLanguage, "Eventos y/o Faltas", "Events i/o faltes", "Events & Faults")
    sIdSection = fSection_EventsFaults
    sStyleLabel = sIdSection & fStyle_Labels
    sStyleValues = sIdSection & fStyle_Values

    oTable = wf_GetNewTable(oPageH, sIdSection, sTitle)

    oRow = oTable.GetNewRow(sStyleLabel)
    oRow.GetNewCell(pGetIDI(oLanguage, "Tipo", "Tipus", "Type"), Ixtavex.Common.PageHTML.eAlign.Left)
    oRow.GetNewCell(pGetIDI(oLanguage, "Descripción", "Descripció", "Description"), Ixtavex.Common.PageHTML.eAlign.Left)
    oRow.GetNewCell(pGetIDI(oLanguage, "Vehículo", "Vehicle", "Vehicle"), Ixtavex.Common.PageHTML.eAlign.Left)
    oRow.GetNewCell(pGetIDI(oLanguage, "Fecha inicio", "Data inici", "Start date"), Ixtavex.Common.PageHTML.eAlign.Center)
    oRow.GetNewCell(pGetIDI(oLanguage, "Fecha final", "Data final", "Finish date"), Ixtavex.Common.PageHTML.eAlign.Center)

    '-- EVENTOS 
    For i As Integer = 0 To oFileDC.EventsData.Items.Count - 1
      oEventFault = oFileDC.EventsData.Items(i)

      oRow = oTable.GetNewRow(sStyleValues)
      oRow.GetNewCell(pGetIDI(oLanguage, "Evento", "Event", "Event"), Ixtavex.Common.PageHTML.eAlign.Left)
      oRow.GetNewCell(Common.getEventDescription(oEventFault.Type), Ixtavex.Common.PageHTML.eAlign.Left)
      oRow.GetNewCell(oEventFault.Vehicle.Matricula, Ixtavex.Common.PageHTML.eAlign.Left)
      oRow.GetNewCell(String.Format("{0:dd/MM/yyyy HH:mm}", oEventFault.BeginTime), Ixtavex.Common.PageHTML.eAlign.Center)
      oRow.GetNewCell(String.Format("{0:dd/MM/yyyy HH:mm}", oEventFault.EndTime), Ixtavex.Common.PageHTML.eAlign.Center)
    Next

    '-- FALTAS
    For i As Integer = 0 To oFileDC.FaultsData.Items.Count - 1
      oEventFault = oFileDC.FaultsData.Items(i)

      oRow = oTable.GetNewRow(sStyleValues)
      oRow.GetNewCell(pGetIDI(oLanguage, "FALTA", "FALTA", "FAULT"), Ixtavex.Common.PageHTML.eAlign.Left)
      oRow.GetNewCell(Common.getEventDescription(oEventFault.Type), Ixtavex.Common.PageHTML.eAlign.Left)
      oRow.GetNewCell(oEventFault.Vehicle.Matricula, Ixtavex.Common.PageHTML.eAlign.Left)
      oRow.GetNewCell(String.Format("{0:dd/MM/yyyy HH:mm}", oEventFault.BeginTime), Ixtavex.Common.PageHTML.eAlign.Center)
      oRow.GetNewCell(String.Format("{0:dd/MM/yyyy HH:mm}", oEventFault.EndTime), Ixtavex.Common.PageHTML.eAlign.Center)
    Next

  End Sub

#End Region

  ''' <summary>
  ''' Control-activity table for a driver card: five label/value rows that describe the recorded
  ''' control. It is skipped when the card has no control-activity block, or when Type equals the
  ''' default value for its type, which counts as no control recorded. The Nothing test must come
  ''' first, because the Type test dereferences the block.
  ''' </summary>
  Private Shared Sub wf_DriverCard_ControlActivity(ByVal oPageH As Ixtavex.Common.PageHTML.Document, ByVal oFileDC As FileCard)
    If oFileDC.ControlActivity Is Nothing Then Return
    '-- Salgo si no hay datos..
    If oFileDC.ControlActivity.Type = Nothing Then Return

    Dim oTable As Ixtavex.Common.PageHTML.Table
    Dim oRow As Ixtavex.Common.PageHTML.Row
    Dim sTitle As String
    Dim sIdSection As String
    Dim sStyleLabel As String
    Dim sStyleValues As String

    Dim oControlActivity As FileTGD.Dictionary.ControlActivity

    Dim sTemp As String

    sTitle = My.Resources.FileTGD.ControlesActividad
    sIdSection = fSection_ControlActivity
    sStyleLabel = sIdSection & fStyle_Labels
    sStyleValues = sIdSection & fStyle_Values

    oTable = wf_GetNewTable(oPageH, sIdSection, sTitle)

    oControlActivity = oFileDC.ControlActivity

    ' The download period is built first as two dd/MM/yy HH:mm values joined by a hyphen, and it
    ' fills the last row.
    sTemp = String.Format("{0:dd/MM/yy HH:mm}-{1:dd/MM/yy HH:mm}", oControlActivity.DownloadBegin, oControlActivity.DownloadEnd)

    oRow = oTable.GetNewRow(String.Empty)
    oRow.GetNewCell(My.Resources.FileTGD.TipoControl & ":", Ixtavex.Common.PageHTML.eAlign.Left, sStyleLabel)
    ' Type is printed through String.Format with no format string, which gives its default
    ' ToString text.
    oRow.GetNewCell(String.Format("{0}", oControlActivity.Type), Ixtavex.Common.PageHTML.eAlign.Left, sStyleValues)

    oRow = oTable.GetNewRow(String.Empty)
    oRow.GetNewCell(My.Resources.DigitalTacho.Fecha & ":", Ixtavex.Common.PageHTML.eAlign.Left, sStyleLabel)
    ' Only the date part of the control time is shown. The hours appear only in the download
    ' period.
    oRow.GetNewCell(String.Format("{0:dd/MM/yyyy}", oControlActivity.ControlTime), Ixtavex.Common.PageHTML.eAlign.Left, sStyleValues)

    oRow = oTable.GetNewRow(String.Empty)
    oRow.GetNewCell(My.Resources.DigitalTacho.NumTarjeta & ":", Ixtavex.Common.PageHTML.eAlign.Left, sStyleLabel)
    ' Only the 14-character card number is shown, without the member-state code or the indexes
    ' used in the identification table.
    oRow.GetNewCell(oControlActivity.CardNumber.Number14, Ixtavex.Common.PageHTML.eAlign.Left, sStyleValues)

    oRow = oTable.GetNewRow(String.Empty)
    oRow.GetNewCell(My.Resources.DigitalTacho.Vehiculo & ":", Ixtavex.Common.PageHTML.eAlign.Left, sStyleLabel)
    oRow.GetNewCell(oControlActivity.VehicleRegistration.Matricula, Ixtavex.Common.PageHTML.eAlign.Left, sStyleValues)

    oRow = oTable.GetNewRow(String.Empty)
    oRow.GetNewCell(My.Resources.FileTGD.PeriodoDescarga & ":", Ixtavex.Common.PageHTML.eAlign.Left, sStyleLabel)
    oRow.GetNewCell(sTemp, Ixtavex.Common.PageHTML.eAlign.Left, sStyleValues)
  End Sub
  ''' <summary>
  ''' Language-aware twin with the same guards and rows. The labels are chosen through pGetIDI, and
  ''' the values are formatted identically.
  ''' </summary>
  Private Shared Sub wf_DriverCard_ControlActivity(ByVal oPageH As Ixtavex.Common.PageHTML.Document,
                                                   ByVal oLanguage As Idioma.eLanguage,
                                                   ByVal oFileDC As FileCard)

    If oFileDC.ControlActivity Is Nothing Then Return
    '-- Salgo si no hay datos..
    If oFileDC.ControlActivity.Type = Nothing Then Return

    Dim oTable As Ixtavex.Common.PageHTML.Table
    Dim oRow As Ixtavex.Common.PageHTML.Row
    Dim sTitle As String
    Dim sIdSection As String
    Dim sStyleLabel As String
    Dim sStyleValues As String

    Dim oControlActivity As FileTGD.Dictionary.ControlActivity

    Dim sTemp As String

    sTitle = pGetIDI(oLanguage, "Controles de actividad", "Controls d'activitat", "Activities control")
    sIdSection = fSection_ControlActivity
    sStyleLabel = sIdSection & fStyle_Labels
    sStyleValues = sIdSection & fStyle_Values

    oTable = wf_GetNewTable(oPageH, sIdSection, sTitle)

    oControlActivity = oFileDC.ControlActivity

    sTemp = String.Format("{0:dd/MM/yy HH:mm}-{1:dd/MM/yy HH:mm}", oControlActivity.DownloadBegin, oControlActivity.DownloadEnd)

    oRow = oTable.GetNewRow(String.Empty)
    oRow.GetNewCell(pGetIDI(oLanguage, "Tipo de control", "Tipus de control", "Control Type") & ":", Ixtavex.Common.PageHTML.eAlign.Left, sStyleLabel)
    oRow.GetNewCell(String.Format("{0}", oControlActivity.Type), Ixtavex.Common.PageHTML.eAlign.Left, sStyleValues)

    oRow = oTable.GetNewRow(String.Empty)
    oRow.GetNewCell(pGetIDI(oLanguage, "Fecha", "Data", "Date") & ":", Ixtavex.Common.PageHTML.eAlign.Left, sStyleLabel)
    oRow.GetNewCell(String.Format("{0:dd/MM/yyyy}", oControlActivity.ControlTime), Ixtavex.Common.PageHTML.eAlign.Left, sStyleValues)

    oRow = oTable.GetNewRow(String.Empty)
    oRow.GetNewCell(pGetIDI(oLanguage, "Número tarjeta", "Número tarjeta", "Card Number") & ":", Ixtavex.Common.PageHTML.eAlign.Left, sStyleLabel)
    oRow.GetNewCell(oControlActivity.CardNumber.Number14, Ixtavex.Common.PageHTML.eAlign.Left, sStyleValues)

    oRow = oTable.GetNewRow(String.Empty)
    oRow.GetNewCell(pGetIDI(oLanguage, "Vehículo", "Vehicle", "Vehicle") & ":", Ixtavex.Common.PageHTML.eAlign.Left, sStyleLabel)
    oRow.GetNewCell(oControlActivity.VehicleRegistration.Matricula, Ixtavex.Common.PageHTML.eAlign.Left, sStyleValues)

    oRow = oTable.GetNewRow(String.Empty)
    oRow.GetNewCell(pGetIDI(oLanguage, "Periodo descarga", "Període descàrrega", "Download date") & ":", Ixtavex.Common.PageHTML.eAlign.Left, sStyleLabel)
    oRow.GetNewCell(sTemp, Ixtavex.Common.PageHTML.eAlign.Left, sStyleValues)
  End Sub

#Region "FileVU"

  '- Idenfificacion Vehicle
  Private Shared Sub wf_FileVU_Identification(ByVal oPageH As Ixtavex.Common.PageHTML.Document, ByVal oFileVU As FileTGD.FileVU)

    ' Vehicle-unit identification: registration and identification number from the summary header,
    ' plus manufacturer, manufacturing date and part number from the technical data when it
    ' exists. Missing technical data leaves those three values empty but keeps their rows, so the
    ' table always has five rows after the title.
    Dim oTable As Ixtavex.Common.PageHTML.Table
    Dim oRow As Ixtavex.Common.PageHTML.Row
    Dim sTitleSeccio As String
    Dim sIdSection As String
    Dim sStyleLabel As String
    Dim sStyleValues As String

    Dim sMatricula As String
    Dim sNumTAP As String
    Dim sFabricante As String
    Dim sFabricacion As String
    Dim sModelo As String

    sTitleSeccio = My.Resources.DigitalTacho.Identificacion
    sIdSection = fSection_Identification
    sStyleLabel = sIdSection & fStyle_Labels
    sStyleValues = sIdSection & fStyle_Values

    oTable = wf_GetNewTable(oPageH, sIdSection, sTitleSeccio)

    ' The summary header is dereferenced without a Nothing check. DoRead succeeded before this is
    ' called, so the builder expects the header to be present.
    sMatricula = oFileVU.vuResumHeader.VehicleRegistration.Matricula
    sNumTAP = oFileVU.vuResumHeader.VehicleIdentificationNumber

    If oFileVU.vuTechnicalData Is Nothing Then
      sFabricante = String.Empty
      sFabricacion = String.Empty
      sModelo = String.Empty

    Else
      sFabricante = oFileVU.vuTechnicalData.vuIdentification.vuManufacturerName
      ' The manufacturing date is shown as dd/MM/yyyy, without a time.
      sFabricacion = String.Format("{0:dd/MM/yyyy}", oFileVU.vuTechnicalData.vuIdentification.vuManufacturingDate)
      sModelo = oFileVU.vuTechnicalData.vuIdentification.vuPartNumber
    End If

    oRow = oTable.GetNewRow(String.Empty)
    oRow.GetNewCell(My.Resources.FileTGD.Matricula & ":", Ixtavex.Common.PageHTML.eAlign.Left, sStyleLabel)
    oRow.GetNewCell(sMatricula, Ixtavex.Common.PageHTML.eAlign.Left, sStyleValues)

    oRow = oTable.GetNewRow(String.Empty)
    oRow.GetNewCell(My.Resources.FileTGD.Bastidor & ":", Ixtavex.Common.PageHTML.eAlign.Left, sStyleLabel)
    oRow.GetNewCell(sNumTAP, Ixtavex.Common.PageHTML.eAlign.Left, sStyleValues)

    oRow = oTable.GetNewRow(String.Empty)
    oRow.GetNewCell(My.Resources.FileTGD.FabricanteTacografo & ":", Ixtavex.Common.PageHTML.eAlign.Left, sStyleLabel)
    oRow.GetNewCell(sFabricante, Ixtavex.Common.PageHTML.eAlign.Left, sStyleValues)

    oRow = oTable.GetNewRow(String.Empty)
    oRow.GetNewCell(My.Resources.FileTGD.FechaFabricacion & ":", Ixtavex.Common.PageHTML.eAlign.Left, sStyleLabel)
    oRow.GetNewCell(sFabricacion, Ixtavex.Common.PageHTML.eAlign.Left, sStyleValues)

    oRow = oTable.GetNewRow(String.Empty)
    oRow.GetNewCell(My.Resources.FileTGD.NumModelo & ":", Ixtavex.Common.PageHTML.eAlign.Left, sStyleLabel)
    oRow.GetNewCell(sModelo, Ixtavex.Common.PageHTML.eAlign.Left, sStyleValues)

  End Sub
  ''' <summary>
  ''' Language-aware twin. Labels are chosen through pGetIDI, and values and the empty-string
  ''' fallback are identical.
  ''' </summary>
  Private Shared Sub wf_FileVU_Identification(ByVal oPageH As Ixtavex.Common.PageHTML.Document,
                                              ByVal oLanguage As Idioma.eLanguage,
                                              ByVal oFileVU As FileTGD.FileVU)

    Dim oTable As Ixtavex.Common.PageHTML.Table
    Dim oRow As Ixtavex.Common.PageHTML.Row
    Dim sTitle As String
    Dim sIdSection As String
    Dim sStyleLabel As String
    Dim sStyleValues As String

    Dim sMatricula As String
    Dim sNumTAP As String
    Dim sFabricante As String
    Dim sFabricacion As String
    Dim sModelo As String

    sTitle = pGetIDI(oLanguage, "Identificación", "Identificació", "Identification")
    sIdSection = fSection_Identification
    sStyleLabel = sIdSection & fStyle_Labels
    sStyleValues = sIdSection & fStyle_Values

    oTable = wf_GetNewTable(oPageH, sIdSection, sTitle)

    sMatricula = oFileVU.vuResumHeader.VehicleRegistration.Matricula
    sNumTAP = oFileVU.vuResumHeader.VehicleIdentificationNumber

    If oFileVU.vuTechnicalData Is Nothing Then
      sFabricante = String.Empty
      sFabricacion = String.Empty
      sModelo = String.Empty

    Else
      sFabricante = oFileVU.vuTechnicalData.vuIdentification.vuManufacturerName
      sFabricacion = String.Format("{0:dd/MM/yyyy}", oFileVU.vuTechnicalData.vuIdentification.vuManufacturingDate)
      sModelo = oFileVU.vuTechnicalData.vuIdentification.vuPartNumber
    End If

    oRow = oTable.GetNewRow(String.Empty)
    oRow.GetNewCell(pGetIDI(oLanguage, "Matrícula", "Matrícula", "Plaque Number") & ":", Ixtavex.Common.PageHTML.eAlign.Left, sStyleLabel)
    oRow.GetNewCell(sMatricula, Ixtavex.Common.PageHTML.eAlign.Left, sStyleValues)

    oRow = oTable.GetNewRow(String.Empty)
    oRow.GetNewCell(pGetIDI(oLanguage, "Bastidor", "Bastidor", "Id.") & ":", Ixtavex.Common.PageHTML.eAlign.Left, sStyleLabel)
    oRow.GetNewCell(sNumTAP, Ixtavex.Common.PageHTML.eAlign.Left, sStyleValues)

    oRow = oTable.GetNewRow(String.Empty)
    oRow.GetNewCell(pGetIDI(oLanguage, "Fabricante tacógrafo", "Fabricant tacògraf", "Tachograph manufacturer") & ":", Ixtavex.Common.PageHTML.eAlign.Left, sStyleLabel)
    oRow.GetNewCell(sFabricante, Ixtavex.Common.PageHTML.eAlign.Left, sStyleValues)

    oRow = oTable.GetNewRow(String.Empty)
    oRow.GetNewCell(pGetIDI(oLanguage, "Fecha fabricación", "Data fabricació", "Manufacturing date") & ":", Ixtavex.Common.PageHTML.eAlign.Left, sStyleLabel)
    oRow.GetNewCell(sFabricacion, Ixtavex.Common.PageHTML.eAlign.Left, sStyleValues)

    oRow = oTable.GetNewRow(String.Empty)
    oRow.GetNewCell(pGetIDI(oLanguage, "Nº Modelo", "Nº Model", "Part number") & ":", Ixtavex.Common.PageHTML.eAlign.Left, sStyleLabel)
    oRow.GetNewCell(sModelo, Ixtavex.Common.PageHTML.eAlign.Left, sStyleValues)

  End Sub

  ''' <summary>
  ''' Vehicle-unit events, faults and over-speeding records in one table, in that order. It returns
  ''' without a table when the block is missing or all three lists are empty. The third column is
  ''' the card number from the driver slot at the start of each record.
  ''' </summary>
  Private Shared Sub wf_FileVU_EventsFaults(ByVal oPageH As Ixtavex.Common.PageHTML.Document, ByVal oFileVU As FileTGD.FileVU)
    '-- Salgo si no hay datos..
    If oFileVU.vuEventsFaultsData Is Nothing Then Return

    Dim oEventsFaults As FileTGD.Dictionary.vuEventsFaultsData
    oEventsFaults = oFileVU.vuEventsFaultsData
    ' The non-short-circuit And reads all three Counts, so every list must exist once the block
    ' itself does.
    If oEventsFaults.vuEventsData.Count = 0 And oEventsFaults.vuFaultsData.Count = 0 And oEventsFaults.vuOverSpeedingEventsData.Count = 0 Then Return

    Dim oTable As Ixtavex.Common.PageHTML.Table
    Dim oRow As Ixtavex.Common.PageHTML.Row

    Dim sTemp As String
    Dim sTitle As String
    Dim sIdSection As String
    Dim sStyleLabel As String
    Dim sStyleValues As String

    Dim oEvent As FileTGD.Dictionary.vuEventRecord
    Dim oFault As FileTGD.Dictionary.vuFaultRecord
    Dim oOverSpeed As FileTGD.Dictionary.vuOverSpeedingEventRecord

    sTitle = My.Resources.FileTGD.EventosAndOrFaltas
    sIdSection = fSection_EventsFaults
    sStyleLabel = sIdSection & fStyle_Labels
    sStyleValues = sIdSection & fStyle_Values

    oTable = wf_GetNewTable(oPageH, sIdSection, sTitle)

    oRow = oTable.GetNewRow(sStyleLabel)
    oRow.GetNewCell(My.Resources.DigitalTacho.Tipo, Ixtavex.Common.PageHTML.eAlign.Left)
    oRow.GetNewCell(My.Resources.FileTGD.Descripcion, Ixtavex.Common.PageHTML.eAlign.Left)
    ' Unlike its neighbours, this header cell carries its own "_labels" style and a trailing
    ' colon.
    oRow.GetNewCell(My.Resources.FileTGD.NumeroTarjeta & ":", Ixtavex.Common.PageHTML.eAlign.Left, sStyleLabel)
    oRow.GetNewCell(My.Resources.FileTGD.FechaInicio, Ixtavex.Common.PageHTML.eAlign.Center)
    oRow.GetNewCell(My.Resources.FileTGD.FechaFinal, Ixtavex.Common.PageHTML.eAlign.Center)

    '-- EVENTOS
    For i As Integer = 0 To oEventsFaults.vuEventsData.Count - 1
      oEvent = oEventsFaults.vuEventsData.Item(i)

      oRow = oTable.GetNewRow(sStyleValues)
      oRow.GetNewCell(My.Resources.FileTGD.Evento, Ixtavex.Common.PageHTML.eAlign.Left)
      oRow.GetNewCell(Common.getEventDescription(oEvent.Type), Ixtavex.Common.PageHTML.eAlign.Left)
      ' The card number comes from the slot at the record's start, so a card change during an
      ' event is not reflected.
      oRow.GetNewCell(oEvent.DriverSlotBegin.CardNumber.Number14, Ixtavex.Common.PageHTML.eAlign.Left)
      oRow.GetNewCell(String.Format("{0:dd/MM/yyyy HH:mm}", oEvent.BeginTime), Ixtavex.Common.PageHTML.eAlign.Center)
      oRow.GetNewCell(String.Format("{0:dd/MM/yyyy HH:mm}", oEvent.EndTime), Ixtavex.Common.PageHTML.eAlign.Center)
    Next

    '-- FALTAS
    For i As Integer = 0 To oEventsFaults.vuFaultsData.Count - 1
      oFault = oEventsFaults.vuFaultsData.Item(i)

      oRow = oTable.GetNewRow(sStyleValues)
      oRow.GetNewCell(My.Resources.FileTGD.FALTA, Ixtavex.Common.PageHTML.eAlign.Left)
      oRow.GetNewCell(Common.getEventDescription(oFault.Type), Ixtavex.Common.PageHTML.eAlign.Left)
      oRow.GetNewCell(oFault.DriverSlotBegin.CardNumber.Number14, Ixtavex.Common.PageHTML.eAlign.Left)
      oRow.GetNewCell(String.Format("{0:dd/MM/yyyy HH:mm}", oFault.BeginTime), Ixtavex.Common.PageHTML.eAlign.Center)
      oRow.GetNewCell(String.Format("{0:dd/MM/yyyy HH:mm}", oFault.EndTime), Ixtavex.Common.PageHTML.eAlign.Center)
    Next

    '-- EXCESOS
    For i As Integer = 0 To oEventsFaults.vuOverSpeedingEventsData.Count - 1
      oOverSpeed = oEventsFaults.vuOverSpeedingEventsData.Item(i)

      ' The over-speeding description has the maximum and average speeds appended through a
      ' resource format string, with {0} as the maximum and {1} as the average.
      sTemp = Common.getEventDescription(oOverSpeed.Type)
      sTemp &= " " & String.Format(My.Resources.FileTGD.KmsHoraMaximoPromedioFormat, oOverSpeed.MaxSpeedValue, oOverSpeed.AverageSpeedValue)
      oRow = oTable.GetNewRow(sStyleValues)
      ' Over-speeding rows take the fault label, so they read as faults in the type column.
      oRow.GetNewCell(My.Resources.FileTGD.FALTA, Ixtavex.Common.PageHTML.eAlign.Left)
      oRow.GetNewCell(sTemp, Ixtavex.Common.PageHTML.eAlign.Left)
      oRow.GetNewCell(oOverSpeed.DriverSlotBegin.CardNumber.Number14, Ixtavex.Common.PageHTML.eAlign.Left)
      oRow.GetNewCell(String.Format("{0:dd/MM/yyyy HH:mm}", oOverSpeed.BeginTime), Ixtavex.Common.PageHTML.eAlign.Center)
      oRow.GetNewCell(String.Format("{0:dd/MM/yyyy HH:mm}", oOverSpeed.EndTime), Ixtavex.Common.PageHTML.eAlign.Center)
    Next

  End Sub
  ''' <summary>
  ''' Language-aware twin with the same guards, row order and columns. The over-speed suffix
  ''' template is selected once by language instead of read from resources.
  ''' </summary>
  Private Shared Sub wf_FileVU_EventsFaults(ByVal oPageH As Ixtavex.Common.PageHTML.Document,
                                            ByVal oLanguage As Idioma.eLanguage,
                                            ByVal oFileVU As FileTGD.FileVU)
    '-- Salgo si no hay datos..
    If oFileVU.vuEventsFaultsData Is Nothing Then Return

    Dim oEventsFaults As FileTGD.Dictionary.vuEventsFaultsData
    oEventsFaults = oFileVU.vuEventsFaultsData
    If oEventsFaults.vuEventsData.Count = 0 And oEventsFaults.vuFaultsData.Count = 0 And oEventsFaults.vuOverSpeedingEventsData.Count = 0 Then Return

    Dim oTable As Ixtavex.Common.PageHTML.Table
    Dim oRow As Ixtavex.Common.PageHTML.Row

    Dim sTemp As String
    Dim sTitulo As String
    Dim sIdSection As String
    Dim sStyleLabel As String
    Dim sStyleValues As String

    Dim oEvent As FileTGD.Dictionary.vuEventRecord
    Dim oFault As FileTGD.Dictionary.vuFaultRecord
    Dim oOverSpeed As FileTGD.Dictionary.vuOverSpeedingEventRecord

    sTitulo = pGetIDI(oLanguage, "Eventos y/o Faltas", "Events i/o faltes", "Events & Faults")
    sIdSection = fSection_EventsFaults
    sStyleLabel = sIdSection & fStyle_Labels
    sStyleValues = sIdSection & fStyle_Values

    oTable = wf_GetNewTable(oPageH, sIdSection, sTitulo)

    oRow = oTable.GetNewRow(sStyleLabel)
    oRow.GetNewCell(pGetIDI(oLanguage, "Tipo", "Tipus", "Type"), Ixtavex.Common.PageHTML.eAlign.Left)
    oRow.GetNewCell(pGetIDI(oLanguage, "Descripción", "Descripció", "Description"), Ixtavex.Common.PageHTML.eAlign.Left)
    oRow.GetNewCell(pGetIDI(oLanguage, "Número tarjeta", "Número tarjeta", "Card Number") & ":", Ixtavex.Common.PageHTML.eAlign.Left, sStyleLabel)
    oRow.GetNewCell(pGetIDI(oLanguage, "Fecha inicio", "Data inici", "Start date"), Ixtavex.Common.PageHTML.eAlign.Center)
    oRow.GetNewCell(pGetIDI(oLanguage, "Fecha final", "Data final", "Finish date"), Ixtavex.Common.PageHTML.eAlign.Center)

    '-- EVENTOS
    For i As Integer = 0 To oEventsFaults.vuEventsData.Count - 1
      oEvent = oEventsFaults.vuEventsData.Item(i)

      oRow = oTable.GetNewRow(sStyleValues)
      oRow.GetNewCell(pGetIDI(oLanguage, "Evento", "Event", "Event"), Ixtavex.Common.PageHTML.eAlign.Left)
      oRow.GetNewCell(Common.getEventDescription(oEvent.Type), Ixtavex.Common.PageHTML.eAlign.Left)
      oRow.GetNewCell(oEvent.DriverSlotBegin.CardNumber.Number14, Ixtavex.Common.PageHTML.eAlign.Left)
      oRow.GetNewCell(String.Format("{0:dd/MM/yyyy HH:mm}", oEvent.BeginTime), Ixtavex.Common.PageHTML.eAlign.Center)
      oRow.GetNewCell(String.Format("{0:dd/MM/yyyy HH:mm}", oEvent.EndTime), Ixtavex.Common.PageHTML.eAlign.Center)
    Next

    '-- FALTAS
    For i As Integer = 0 To oEventsFaults.vuFaultsData.Count - 1
      oFault = oEventsFaults.vuFaultsData.Item(i)

      oRow = oTable.GetNewRow(sStyleValues)
      oRow.GetNewCell(pGetIDI(oLanguage, "FALTA", "FALTA", "FAULT"), Ixtavex.Common.PageHTML.eAlign.Left)
      oRow.GetNewCell(Common.getEventDescription(oFault.Type), Ixtavex.Common.PageHTML.eAlign.Left)
      oRow.GetNewCell(oFault.DriverSlotBegin.CardNumber.Number14, Ixtavex.Common.PageHTML.eAlign.Left)
      oRow.GetNewCell(String.Format("{0:dd/MM/yyyy HH:mm}", oFault.BeginTime), Ixtavex.Common.PageHTML.eAlign.Center)
      oRow.GetNewCell(String.Format("{0:dd/MM/yyyy HH:mm}", oFault.EndTime), Ixtavex.Common.PageHTML.eAlign.Center)
    Next

    '-- EXCESOS
    Dim sTemp2 As String
    ' The template is picked once before the loop. For example, a maximum of 95 and an average of
    ' 88 in English give "(Maxim=95km/h, Average=88km/h)" after the description.
    sTemp2 = pGetIDI(oLanguage, "(Máximo={0}km/h, Promedio={1}km/h)", "(Màxim={0}km/h, Promig={1}km/h)", "(Maxim={0}km/h, Average={1}km/h)")
    For i As Integer = 0 To oEventsFaults.vuOverSpeedingEventsData.Count - 1
      oOverSpeed = oEventsFaults.vuOverSpeedingEventsData.Item(i)

      sTemp = Common.getEventDescription(oOverSpeed.Type)
      sTemp &= " " & String.Format(sTemp2, oOverSpeed.MaxSpeedValue, oOverSpeed.AverageSpeedValue)

      oRow = oTable.GetNewRow(sStyleValues)
      oRow.GetNewCell(pGetIDI(oLanguage, "FALTA", "FALTA", "FAULT"), Ixtavex.Common.PageHTML.eAlign.Left)
      oRow.GetNewCell(sTemp, Ixtavex.Common.PageHTML.eAlign.Left)
      oRow.GetNewCell(oOverSpeed.DriverSlotBegin.CardNumber.Number14, Ixtavex.Common.PageHTML.eAlign.Left)
      oRow.GetNewCell(String.Format("{0:dd/MM/yyyy HH:mm}", oOverSpeed.BeginTime), Ixtavex.Common.PageHTML.eAlign.Center)
      oRow.GetNewCell(String.Format("{0:dd/MM/yyyy HH:mm}", oOverSpeed.EndTime), Ixtavex.Common.PageHTML.eAlign.Center)
    Next

  End Sub

  ''' <summary>
  ''' Card insertion and withdrawal list for a vehicle unit. It uses the section id shared with
  ''' vehicles used, so both sections get the same styles. It walks every activity record and each
  ''' of that record's card entries, printing eight columns per row. It returns without a table when
  ''' activity data is missing or empty.
  ''' </summary>
  Private Shared Sub wf_FileVU_Activity(ByVal oPageH As Ixtavex.Common.PageHTML.Document, ByVal oFileVU As FileTGD.FileVU)
    If oFileVU.vuActivityData Is Nothing Then Return

    '-- Info de seguretat.. Mirar el que origina nuls.. (potser dades inconsistents..)
    Dim oActivity As FileTGD.Dictionary.vuActivityData
    oActivity = oFileVU.vuActivityData
    If oActivity.Count = 0 Then Return

    Dim oTable As Ixtavex.Common.PageHTML.Table
    Dim oRow As Ixtavex.Common.PageHTML.Row

    Dim sTitle As String
    Dim sIdSection As String
    Dim sStyleLabel As String
    Dim sStyleValues As String

    Dim bActivaLoop As Boolean
    Dim oDisco As FileTGD.Dictionary.vuActivityRecord
    Dim oCardIW, oCardIW_Old As FileTGD.Dictionary.vuCardIWRecord

    sTitle = My.Resources.FileTGD.ActividadesTarjetas
    ' The VehiclesUsed section id is reused on purpose here, so the "_Table", "_labels" and
    ' "_values" styles match the card's vehicle list.
    sIdSection = fSection_VehiclesUsed
    sStyleLabel = sIdSection & fStyle_Labels
    sStyleValues = sIdSection & fStyle_Values

    oTable = wf_GetNewTable(oPageH, sIdSection, sTitle)

    oRow = oTable.GetNewRow(sStyleLabel)
    oRow.GetNewCell(My.Resources.DigitalTacho.NumTarjeta, Ixtavex.Common.PageHTML.eAlign.Left)
    oRow.GetNewCell(My.Resources.FileTGD.Conductor, Ixtavex.Common.PageHTML.eAlign.Left)
    oRow.GetNewCell(My.Resources.FileTGD.Ranura, Ixtavex.Common.PageHTML.eAlign.Left)
    oRow.GetNewCell(My.Resources.FileTGD.FechaInicio, Ixtavex.Common.PageHTML.eAlign.Left)
    oRow.GetNewCell(My.Resources.FileTGD.KmsIntroInicial, Ixtavex.Common.PageHTML.eAlign.Right)
    oRow.GetNewCell(My.Resources.FileTGD.FechaFinal, Ixtavex.Common.PageHTML.eAlign.Left)
    oRow.GetNewCell(My.Resources.FileTGD.KmsIntroFinal, Ixtavex.Common.PageHTML.eAlign.Right)
    oRow.GetNewCell(My.Resources.FileTGD.KmsIntroRealizados, Ixtavex.Common.PageHTML.eAlign.Right)

    ' oCardIW_Old is reset before the outer loop, so comparisons carry across activity records.
    ' The same insertion repeated in consecutive daily records is printed only once.
    oCardIW_Old = Nothing
    For i As Integer = 0 To oActivity.Count - 1
      oDisco = oActivity.Item(i)

      For j As Integer = 0 To oDisco.vuCardIWRecordCollection.Count - 1
        oCardIW = oDisco.vuCardIWRecordCollection.Item(j)

        ' The first card entry seen is always printed, because there is nothing to compare it
        ' with.
        If oCardIW_Old Is Nothing Then
          bActivaLoop = True

        Else
          ' Each entry is compared only with the last printed one. An entry equal to an earlier,
          ' non-adjacent row is printed again.
          bActivaLoop = Not oCardIW.IsSameValues(oCardIW_Old)
        End If

        If bActivaLoop Then
          oRow = oTable.GetNewRow(sStyleValues)
          oRow.GetNewCell(oCardIW.FullCardNumber.CardNumber.Number14, Ixtavex.Common.PageHTML.eAlign.Left)
          ' The driver is shown as "surname, first names".
          oRow.GetNewCell(oCardIW.HolderSurname & ", " & oCardIW.HolderFirstNames, Ixtavex.Common.PageHTML.eAlign.Left)
          ' The slot number uses its default ToString text.
          oRow.GetNewCell(oCardIW.CardSlotNumber.ToString(), Ixtavex.Common.PageHTML.eAlign.Left)
          oRow.GetNewCell(String.Format("{0:dd/MM/yyyy HH:mm}", oCardIW.CardInsertionTime), Ixtavex.Common.PageHTML.eAlign.Left)
          oRow.GetNewCell(String.Format("{0:###,###,##0}", oCardIW.VehicleKmsValueAtInsertion), Ixtavex.Common.PageHTML.eAlign.Right)
          oRow.GetNewCell(String.Format("{0:dd/MM/yyyy HH:mm}", oCardIW.CardWithdrawalTime), Ixtavex.Common.PageHTML.eAlign.Left)
          oRow.GetNewCell(String.Format("{0:###,###,##0}", oCardIW.VehicleKmsWithdrawal), Ixtavex.Common.PageHTML.eAlign.Right)
          ' Distance while the card was inserted is withdrawal km minus insertion km. For example,
          ' 250,000 and 250,480 give "480".
          oRow.GetNewCell(String.Format("{0:###,###,##0}", oCardIW.VehicleKmsWithdrawal - oCardIW.VehicleKmsValueAtInsertion), Ixtavex.Common.PageHTML.eAlign.Right)

          ' The reference is updated only when a row is printed, so a run of equal entries is
          ' compared against the first member of the run.
          oCardIW_Old = oCardIW
        End If

      Next


    Next

  End Sub
  ''' <summary>
  ''' Language-aware twin with the same guards, de-duplication and columns. Headers are chosen
  ''' through pGetIDI, and the km headers are two-line texts like those in the vehicles-used table.
  ''' </summary>
  Private Shared Sub wf_FileVU_Activity(ByVal oPageH As Ixtavex.Common.PageHTML.Document,
                                        ByVal oLanguage As Idioma.eLanguage,
                                        ByVal oFileVU As FileTGD.FileVU)
    If oFileVU.vuActivityData Is Nothing Then Return

    '-- Info de seguretat.. Mirar el que origina nuls.. (potser dades inconsistents..)
    Dim oActivity As FileTGD.Dictionary.vuActivityData
    oActivity = oFileVU.vuActivityData
    If oActivity.Count = 0 Then Return

    Dim oTable As Ixtavex.Common.PageHTML.Table
    Dim oRow As Ixtavex.Common.PageHTML.Row

    Dim sTitulo As String
    Dim sIdSection As String
    Dim sStyleLabel As String
    Dim sStyleValues As String

    Dim bActivaLoop As Boolean
    Dim oDisco As FileTGD.Dictionary.vuActivityRecord
    Dim oCardIW, oCardIW_Old As FileTGD.Dictionary.vuCardIWRecord

    sTitulo = pGetIDI(oLanguage, "Actividades tarjetas", "Activitats tarjetes", "Card activities")
    sIdSection = fSection_VehiclesUsed
    sStyleLabel = sIdSection & fStyle_Labels
    sStyleValues = sIdSection & fStyle_Values

    oTable = wf_GetNewTable(oPageH, sIdSection, sTitulo)

    oRow = oTable.GetNewRow(sStyleLabel)
    oRow.GetNewCell(pGetIDI(oLanguage, "Nº tarjeta", "Nº tarjeta", "Card number"), Ixtavex.Common.PageHTML.eAlign.Left)
    oRow.GetNewCell(pGetIDI(oLanguage, "Conductor", "Conductor", "Driver"), Ixtavex.Common.PageHTML.eAlign.Left)
    oRow.GetNewCell(pGetIDI(oLanguage, "Ranura", "Ranura", "Slot"), Ixtavex.Common.PageHTML.eAlign.Left)
    oRow.GetNewCell(pGetIDI(oLanguage, "Fecha inicio", "Data inici", "Start date"), Ixtavex.Common.PageHTML.eAlign.Left)

    Dim sText As String = pGetIDI(oLanguage, "Km", "Km", "Start") & vbCrLf _
                        & pGetIDI(oLanguage, "Inicial", "Inicial", "Km.")
    oRow.GetNewCell(sText, Ixtavex.Common.PageHTML.eAlign.Right)

    oRow.GetNewCell(pGetIDI(oLanguage, "Fecha final", "Data final", "Finish date"), Ixtavex.Common.PageHTML.eAlign.Left)

    sText = pGetIDI(oLanguage, "Km", "Km", "Finish") & vbCrLf _
                        & pGetIDI(oLanguage, "Final", "Final", "Km.")
    oRow.GetNewCell(sText, Ixtavex.Common.PageHTML.eAlign.Right)

    sText = pGetIDI(oLanguage, "Kms", "Kms", "Realized") & vbCrLf _
                        & pGetIDI(oLanguage, "Realizados", "Realitzats", "Kms")
    oRow.GetNewCell(sText, Ixtavex.Common.PageHTML.eAlign.Right)

    ' As in the other overload, the previous-entry reference spans all activity records, not just
    ' one.
    oCardIW_Old = Nothing
    For i As Integer = 0 To oActivity.Count - 1
      oDisco = oActivity.Item(i)

      For j As Integer = 0 To oDisco.vuCardIWRecordCollection.Count - 1
        oCardIW = oDisco.vuCardIWRecordCollection.Item(j)

        If oCardIW_Old Is Nothing Then
          bActivaLoop = True

        Else
          bActivaLoop = Not oCardIW.IsSameValues(oCardIW_Old)
        End If

        If bActivaLoop Then
          oRow = oTable.GetNewRow(sStyleValues)
          oRow.GetNewCell(oCardIW.FullCardNumber.CardNumber.Number14, Ixtavex.Common.PageHTML.eAlign.Left)
          oRow.GetNewCell(oCardIW.HolderSurname & ", " & oCardIW.HolderFirstNames, Ixtavex.Common.PageHTML.eAlign.Left)
          oRow.GetNewCell(oCardIW.CardSlotNumber.ToString(), Ixtavex.Common.PageHTML.eAlign.Left)
          oRow.GetNewCell(String.Format("{0:dd/MM/yyyy HH:mm}", oCardIW.CardInsertionTime), Ixtavex.Common.PageHTML.eAlign.Left)
          oRow.GetNewCell(String.Format("{0:###,###,##0}", oCardIW.VehicleKmsValueAtInsertion), Ixtavex.Common.PageHTML.eAlign.Right)
          oRow.GetNewCell(String.Format("{0:dd/MM/yyyy HH:mm}", oCardIW.CardWithdrawalTime), Ixtavex.Common.PageHTML.eAlign.Left)
          oRow.GetNewCell(String.Format("{0:###,###,##0}", oCardIW.VehicleKmsWithdrawal), Ixtavex.Common.PageHTML.eAlign.Right)
          oRow.GetNewCell(String.Format("{0:###,###,##0}", oCardIW.VehicleKmsWithdrawal - oCardIW.VehicleKmsValueAtInsertion), Ixtavex.Common.PageHTML.eAlign.Right)

          oCardIW_Old = oCardIW
        End If

      Next


    Next

  End Sub

#End Region

#End Region

  ''' <summary>
  ''' Turns a message into a plain Exception. Within this class every call ends in the public
  ''' entry's Catch, so the caller only sees Nothing.
  ''' </summary>
  Private Shared Sub wf_DisplayError(ByVal sMessage As String)
    Throw New Exception(sMessage)
  End Sub

#Region " Document HTML "

  ''' <summary>
  ''' Creates a table through the page's GetNewTable. The StyleId is the section plus "_Table", or
  ''' no style when the section is empty. A title row is added only for a non-empty title, so file
  ''' details get none.
  ''' </summary>
  Private Shared Function wf_GetNewTable(ByVal oPageH As Ixtavex.Common.PageHTML.Document, ByVal sSection As String, ByVal sTitle As String) As Ixtavex.Common.PageHTML.Table
    Dim oTable As Ixtavex.Common.PageHTML.Table
    If sSection.Length > 0 Then
      oTable = oPageH.GetNewTable(sSection & fStyle_Table)
    Else
      oTable = oPageH.GetNewTable(String.Empty)
    End If

    If sTitle.Length > 0 Then
      wf_SetTitleHead(oTable, sTitle)
    End If

    Return oTable
  End Function

  ''' <summary>
  ''' Adds the title as one left-aligned cell with ColSpan 20. That is wide enough for every table
  ''' built here, the widest having eight columns, so the title spans the full width. The title must
  ''' be added before the header rows to stay on top.
  ''' </summary>
  Private Shared Sub wf_SetTitleHead(ByVal oTable As Ixtavex.Common.PageHTML.Table, ByVal sTitle As String)
    Dim oRow As New Ixtavex.Common.PageHTML.Row
    Dim oCell As New Ixtavex.Common.PageHTML.Cell

    oRow = oTable.GetNewRow(String.Empty)
    oCell = oRow.GetNewCell(sTitle, Ixtavex.Common.PageHTML.eAlign.Left)
    oCell.ColSpan = 20
  End Sub

  ''' <summary>
  ''' Picks one of three texts by language: CAS gives the first, CAT the second, and any other value
  ''' the English one.
  ''' </summary>
  Private Shared Function pGetIDI(ByVal oLanguage As Idioma.eLanguage, ByVal sMessageCAS As String, ByVal sMessageCAT As String, ByVal sMessageENG As String) As String
    Dim sMessage As String
    Select Case oLanguage
      Case Idioma.eLanguage.CAS
        sMessage = sMessageCAS
      Case Idioma.eLanguage.CAT
        sMessage = sMessageCAT
      Case Else
        sMessage = sMessageENG
    End Select
    Return sMessage
  End Function
#End Region


End Class
End Namespace
