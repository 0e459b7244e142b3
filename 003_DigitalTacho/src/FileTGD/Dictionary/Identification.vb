Namespace FileTGD.Dictionary

    ''' <summary>
    ''' Reading of EF Identification: the card identification (65 bytes) followed by the holder
    ''' identification of the card type (driver 78, workshop and control 146, company 74 bytes).
    ''' </summary>
    Partial Public Class Identification
        ''' <summary>
        ''' 17 bytes of card number, 36 of issuing authority name, then three 4-byte TimeReal dates
        ''' at 53, 57 and 61: 17 + 36 + 12 = 65.
        ''' </summary>
        Private Const LenCardIdentification As Integer = 65

        ''' <summary>
        ''' The ApplicationIdentification block must already have been read, because the card type
        ''' it carries decides both the holder length and which holder fields are filled.
        ''' </summary>
        Friend Shared Function DoReadG1(vDatos() As Byte, ByVal tAppDC As ApplicationIdentification) As Identification
            If tAppDC Is Nothing Then Throw New Exception(String.Format(My.Resources.Errors.SegmentoSinCapturarFormat, "'ApplicationIdentification'"))
            Dim nLenHolder As Integer
            ' Driver: surname 36 + first names 36 + birth date 4 + language 2 = 78. Workshop and
            ' control: 4 × 36 + 2 = 146. Company: name 36 + address 36 + language 2 = 74.
            Select Case tAppDC.TypeOfTachographCardId
                Case eEquipmentType.DriverCard : nLenHolder = 78
                Case eEquipmentType.WorkshopCard, eEquipmentType.ControlCard : nLenHolder = 146
                Case eEquipmentType.CompanyCard : nLenHolder = 74
                Case Else : Throw New Exception(String.Format(My.Resources.Errors.ValorIncorrectoFormat, "'TypeOfTachographCardId'"))
            End Select
            ' For a driver card the data must be exactly 65 + 78 = 143 bytes. Any other length
            ' throws before a single field is parsed.
            If vDatos.Length <> LenCardIdentification + nLenHolder Then Throw New Exception("'Identification' " & My.Resources.Errors.LongitudIncorrecta)

            Dim oNew As New Identification
            ' cardIssuingMemberState (1) and cardNumber (16) make the 17 bytes of the card number.
            oNew.m_FullCardNumber.m_EquipmentType = tAppDC.TypeOfTachographCardId
            oNew.m_FullCardNumber.CardNumber.DoRead17(tAppDC.TypeOfTachographCardId, BytesToBytes(vDatos, 0, 17))
            ' The authority name follows the 17 card-number bytes and is read as 36 ISO 8859
            ' characters.
            oNew.m_IssuingAuthorityName = BytesToStringISO8859(vDatos, 17, 36)
            oNew.m_IssueDate = BytesToTimeReal(vDatos, 53)
            oNew.m_ValidityBegin = BytesToTimeReal(vDatos, 57)
            oNew.m_ExpireDate = BytesToTimeReal(vDatos, 61)

            ' p marks the start of the holder part. Every offset below is relative to it.
            Dim p As Integer = LenCardIdentification
            ' This list matches the first Select, so every card type that gets this far has a
            ' branch. The holder parts of the other card types keep their defaults in oNew.
            Select Case tAppDC.TypeOfTachographCardId
                Case eEquipmentType.DriverCard
                    oNew.m_Holder.m_Surname = BytesToStringISO8859(vDatos, p, 36)
                    oNew.m_Holder.m_FirstNames = BytesToStringISO8859(vDatos, p + 36, 36)
                    ' The birth date is 4 BCD bytes at p+72 and the language is 2 bytes at p+76,
                    ' which ends the 78-byte driver holder exactly.
                    oNew.m_Holder.m_BirthDate = wf_Datef(vDatos, p + 72)
                    oNew.m_Holder.m_PreferredLanguage = wf_Language(vDatos, p + 76)
                Case eEquipmentType.WorkshopCard
                    oNew.m_WorkShop.m_Name = BytesToStringISO8859(vDatos, p, 36)
                    oNew.m_WorkShop.m_Address = BytesToStringISO8859(vDatos, p + 36, 36)
                    oNew.m_WorkShop.m_HolderSurname = BytesToStringISO8859(vDatos, p + 72, 36)
                    oNew.m_WorkShop.m_HolderFirstNames = BytesToStringISO8859(vDatos, p + 108, 36)
                    ' Workshop and control cards share the 146-byte layout, with the language in
                    ' the last two bytes at p+144.
                    oNew.m_WorkShop.m_PreferredLanguage = wf_Language(vDatos, p + 144)
                Case eEquipmentType.ControlCard
                    oNew.m_ControlBody.m_Name = BytesToStringISO8859(vDatos, p, 36)
                    oNew.m_ControlBody.m_Address = BytesToStringISO8859(vDatos, p + 36, 36)
                    oNew.m_ControlBody.m_HolderSurname = BytesToStringISO8859(vDatos, p + 72, 36)
                    oNew.m_ControlBody.m_HolderFirstNames = BytesToStringISO8859(vDatos, p + 108, 36)
                    oNew.m_ControlBody.m_PreferredLanguage = wf_Language(vDatos, p + 144)
                Case eEquipmentType.CompanyCard
                    oNew.m_Company.m_Name = BytesToStringISO8859(vDatos, p, 36)
                    oNew.m_Company.m_Address = BytesToStringISO8859(vDatos, p + 36, 36)
                    ' The company holder has no person names, so the language follows the address
                    ' at p+72, ending at 74.
                    oNew.m_Company.m_PreferredLanguage = wf_Language(vDatos, p + 72)
            End Select
            Return oNew
        End Function

        ''' <summary>The second generation keeps the same layout for this file.</summary>
        Friend Shared Function DoReadG2(vDatos() As Byte, ByVal tAppDC As ApplicationIdentification) As Identification
            ' tAppDC must be the application identification read for this generation, because the
            ' holder length still depends on its card type.
            Return DoReadG1(vDatos, tAppDC)
        End Function

        ''' <summary>Datef: yyyy mm dd in BCD; zeros or a bad value give Constants.DateNull.</summary>
        Private Shared Function wf_Datef(vDatos() As Byte, nPos As Integer) As Date
            ' Four BCD bytes give eight digits; for example, BCD bytes 19 85 06 30 give
            ' "19850630", which parses as 30 June 1985.
            Dim sBCD As String = BytesToStringBCD(vDatos, nPos, 4)
            Dim dResult As Date
            ' An exact parse with the invariant culture rejects month 00 or 13, day 00 and the
            ' all-zero "00000000". These fall through to DateNull, so no exception ever comes from
            ' a bad date.
            If Date.TryParseExact(sBCD, "yyyyMMdd", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, dResult) Then Return dResult
            Return Constants.DateNull
        End Function

        Private Shared Function wf_Language(vDatos() As Byte, nPos As Integer) As LanguageTGD
            ' An unknown two-character code gives Nothing, which is replaced by an empty
            ' LanguageTGD, so holders never hold Nothing as a language.
            Dim oLanguage As LanguageTGD = Common.GetLanguageFromCode2(BytesToString(vDatos, nPos, 2))
            If oLanguage Is Nothing Then Return New LanguageTGD()
            Return oLanguage
        End Function
    End Class

End Namespace
