' Reads %dtdsk% rows for a date range, joins them to their XOF, vehicle and fleet rows, and wraps
' each row in a UsedVehByXOF inside this ArrayList. Each of the three public entry points pairs
' with a private query builder and a loader. DoRead_FromXof filters on one XOF and that XOF's
' fleet, DoRead_FromVeh on one vehicle and the vehicle's fleet, and DoRead on either id or both,
' plus an optional manager. Every builder limits rows either by the user's card (country code,
' equipment type, card number) or by organisation. Every loader runs the query through DoQuery,
' wraps the rows in DateDisk then BeginSeconds order and then disposes the result table.
Imports System.Data
Imports Ixtavex.DB
Imports DigitalData.Dominio

Namespace Reports


    Public Class UsedVehByXOFCollection
        Inherits ArrayList
        Private m_UsedVEH As UsedVehByXOF

        ''' <summary>
        ''' An idXof of -1 means no XOF filter. Returns Nothing when DoQuery gives back no query.
        ''' </summary>
        Public Shared Function DoRead_FromXof(ByVal userInfo As UserInfo, ByVal _flota As Dominio.Flota, ByVal idXof As Integer, ByVal beginDate As Date, ByVal endDate As Date) As UsedVehByXOFCollection
            Return wf_GetDataFromXof(userInfo, _flota, idXof, beginDate, endDate)
        End Function


        Public Shared Function DoRead_FromVeh(ByVal userInfo As UserInfo, ByVal _flota As Dominio.Flota, ByVal idVeh As Integer, ByVal beginDate As Date, ByVal endDate As Date) As UsedVehByXOFCollection
            Return wf_GetDataFromVeh(userInfo, _flota, idVeh, beginDate, endDate)
        End Function


        Public Shared Function DoRead(ByVal _userInfo As UserInfo, ByVal _responsable As Contacto, ByVal _flota As Dominio.Flota, ByVal _idXof As Integer, ByVal _idVeh As Integer, ByVal _fechaInicial As Date, ByVal _fechaFinal As Date) As UsedVehByXOFCollection
            Return wf_GetData(_userInfo, _responsable, _flota, _idXof, _idVeh, _fechaInicial, _fechaFinal)
        End Function


        ''' <summary>
        ''' Builds the vehicle-centred query, where both the fleet filter and the reported fleet
        ''' name come from the vehicle's IdFlota. Returns Nothing for a non-card user whose IdOrg is
        ''' -1.
        ''' </summary>
        Private Shared Function wf_GetQueryFromVeh(ByVal userInfo As UserInfo, ByVal _flota As Dominio.Flota, ByVal idVeh As Integer, ByVal diskBeginDate As Date, ByVal diskEndDate As Date) As QuerySQL
            Dim oQuery As New QuerySQL(userInfo.WorksDB)

            ' Card users see only rows whose XOF matches their country code, equipment type and
            ' card number. In this branch the organisation, company-date, fleet and idVeh filters
            ' below are all skipped.
            If userInfo.IsPropertyCard Then
                oQuery.Where.String = "%dtxof%.countrycode=@pCountryCode"
                oQuery.Where.String &= " and %dtxof%.EquipmentType=@pEquipmentType"
                oQuery.Where.String &= " and %dtxof%.CardNumber14=@pCardNumber14"
                oQuery.Where.AddParam("pCountryCode", userInfo.CountryCode)
                oQuery.Where.AddParam("pEquipmentType", CByte(userInfo.EquipmentType))
                oQuery.Where.AddParam("pCardNumber14", userInfo.CardNumber14)
            Else
                If userInfo.IdOrg = -1 Then Return Nothing
                oQuery.Where.String = "%dtxof%.IdOrg=@pIdOrg"
                oQuery.Where.AddParam("pIdOrg", userInfo.IdOrg)

                ' Keeps only disk dates that fall inside both the vehicle's and the XOF's company
                ' in/out period, so a day from before either joined, or after either left, is
                ' dropped.
                oQuery.Where.String &= " and %dtdsk%.DateDisk >= %dtveh%.CompanyInDate"
                oQuery.Where.String &= " and %dtdsk%.DateDisk <= %dtveh%.CompanyOutDate"

                oQuery.Where.String &= " and %dtdsk%.DateDisk >= %dtxof%.CompanyInDate"
                oQuery.Where.String &= " and %dtdsk%.DateDisk <= %dtxof%.CompanyOutDate"

                ' IsNinguna matches vehicles whose IdFlota is below 1, IsTodas adds nothing, and
                ' any other fleet must match its Id exactly.
                If _flota.IsNinguna Then
                    oQuery.Where.String &= " and %dtveh%.IdFlota < 1 "
                ElseIf _flota.IsTodas Then
                    ' No filter
                Else
                    oQuery.Where.String &= " and %dtveh%.IdFlota = " & _flota.Id
                End If

                ' An idVeh of -1 keeps all vehicles that pass the other filters.
                If idVeh <> -1 Then
                    oQuery.Where.String &= " and %dtdsk%.IdVeh=@pIdVEH"
                    oQuery.Where.AddParam("pIdVEH", idVeh)
                End If
            End If

            ' DigitalData.DB_GetInterval builds the range condition on DateDisk from pDate1 and
            ' pDate2, which are added right after with the begin and end dates.
            oQuery.Where.String &= " and " & DigitalData.DB_GetInterval("%dtdsk%.DateDisk", "pDate1", "pDate2")
            oQuery.Where.AddParam("pDate1", diskBeginDate)
            oQuery.Where.AddParam("pDate2", diskEndDate)
            ' Rows whose CardSlotNumber is 255 are left out of every query in this class.
            oQuery.Where.String &= " and not %dtdsk%.CardSlotNumber=" & CType(255, Byte).ToString

            ' The joins are written as WHERE conditions. This fleet join ties the reported fleet
            ' name to the vehicle's fleet, so a row whose vehicle fleet has no %dtflota% row is
            ' not returned.
            oQuery.Where.String &= " and %dtxof%.Id=%dtdsk%.IdXOF"
            oQuery.Where.String &= " and %dtveh%.Id=%dtdsk%.IdVEH"
            oQuery.Where.String &= " and %dtflota%.Id=%dtveh%.IdFlota"

            oQuery.RecTop = 0
            ' Chronological order: by day, then by start seconds within the day.
            oQuery.Order = "%dtdsk%.DateDisk, %dtdsk%.BeginSeconds"
            oQuery.Select = "%dtflota%.Name, %dtdsk%.*, %dtveh%.CountryCode, %dtveh%.Matricula, %dtveh%.ExternalCode as ExternalCodeV, %dtxof%.Surname, %dtxof%.FirstNames, %dtxof%.ExternalCode as ExternalCodeD"

            Return oQuery
        End Function

        ''' <summary>
        ''' Same steps as wf_GetQueryFromVeh, except that the fleet filter, the fleet join and the
        ''' id filter use the XOF's IdFlota and IdXOF instead of the vehicle's.
        ''' </summary>
        Private Shared Function wf_GetQueryFromXof(ByVal userInfo As UserInfo, ByVal _flota As Dominio.Flota, ByVal idXof As Integer, ByVal diskBeginDate As Date, ByVal diskEndDate As Date) As QuerySQL
            Dim oQuery As New QuerySQL(userInfo.WorksDB)

            If userInfo.IsPropertyCard Then
                oQuery.Where.String = "%dtxof%.countrycode=@pCountryCode"
                oQuery.Where.String &= " and %dtxof%.EquipmentType=@pEquipmentType"
                oQuery.Where.String &= " and %dtxof%.CardNumber14=@pCardNumber14"
                oQuery.Where.AddParam("pCountryCode", userInfo.CountryCode)
                oQuery.Where.AddParam("pEquipmentType", CByte(userInfo.EquipmentType))
                oQuery.Where.AddParam("pCardNumber14", userInfo.CardNumber14)
            Else
                If userInfo.IdOrg = -1 Then Return Nothing
                oQuery.Where.String = "%dtxof%.IdOrg=@pIdOrg"
                oQuery.Where.AddParam("pIdOrg", userInfo.IdOrg)

                oQuery.Where.String &= " and %dtdsk%.DateDisk >= %dtveh%.CompanyInDate"
                oQuery.Where.String &= " and %dtdsk%.DateDisk <= %dtveh%.CompanyOutDate"

                oQuery.Where.String &= " and %dtdsk%.DateDisk >= %dtxof%.CompanyInDate"
                oQuery.Where.String &= " and %dtdsk%.DateDisk <= %dtxof%.CompanyOutDate"

                If _flota.IsNinguna Then
                    oQuery.Where.String &= " and %dtxof%.IdFlota < 1"
                ElseIf _flota.IsTodas Then
                    ' No filter
                Else
                    oQuery.Where.String &= " and %dtxof%.IdFlota = " & _flota.Id
                End If

                If idXof <> -1 Then
                    oQuery.Where.String &= " and %dtdsk%.IdXOF=@pIdXOF"
                    oQuery.Where.AddParam("pIdXOF", idXof)
                End If
            End If

            oQuery.Where.String &= " and " & DigitalData.DB_GetInterval("%dtdsk%.DateDisk", "pDate1", "pDate2")
            oQuery.Where.AddParam("pDate1", diskBeginDate)
            oQuery.Where.AddParam("pDate2", diskEndDate)
            oQuery.Where.String &= " and not %dtdsk%.CardSlotNumber=" & CType(255, Byte).ToString

            oQuery.Where.String &= " and %dtxof%.Id=%dtdsk%.IdXOF"
            oQuery.Where.String &= " and %dtveh%.Id=%dtdsk%.IdVEH"
            ' Here the reported fleet name is the XOF's fleet.
            oQuery.Where.String &= " and %dtflota%.Id=%dtxof%.IdFlota"

            oQuery.RecTop = 0
            oQuery.Order = "%dtdsk%.DateDisk, %dtdsk%.BeginSeconds"
            oQuery.Select = "%dtflota%.Name, %dtdsk%.*, %dtveh%.CountryCode, %dtveh%.Matricula, %dtveh%.ExternalCode as ExternalCodeV, %dtxof%.Surname, %dtxof%.FirstNames, %dtxof%.ExternalCode as ExternalCodeD"

            Return oQuery
        End Function

        ''' <summary>
        ''' Delegates with no manager, so the manager filter never applies.
        ''' </summary>
        Private Shared Function wf_GetQuery(ByVal _userInfo As UserInfo, ByVal _flota As Dominio.Flota, ByVal _idXof As Integer, ByVal _idVeh As Integer, ByVal _fechaInicial As Date, ByVal _fechaFinal As Date) As QuerySQL
            Return wf_GetQuery(_userInfo, Nothing, _flota, _idXof, _idVeh, _fechaInicial, _fechaFinal)
        End Function


        ''' <summary>
        ''' Combined query: a row passes the fleet filter when either its XOF or its vehicle belongs
        ''' to the fleet. _idXof and _idVeh (each -1 for none) can both apply at once.
        ''' </summary>
        Private Shared Function wf_GetQuery(ByVal _userInfo As UserInfo, ByVal _responsable As Contacto, ByVal _flota As Dominio.Flota, ByVal _idXof As Integer, ByVal _idVeh As Integer, ByVal _fechaInicial As Date, ByVal _fechaFinal As Date) As QuerySQL
            Dim oQuery As New QuerySQL(_userInfo.WorksDB)
            Dim bFlotaPorResponsable As Boolean = False

            If _userInfo.IsPropertyCard Then
                oQuery.Where.String = "%dtxof%.countrycode=@pCountryCode"
                oQuery.Where.String &= " and %dtxof%.EquipmentType=@pEquipmentType"
                oQuery.Where.String &= " and %dtxof%.CardNumber14=@pCardNumber14"
                oQuery.Where.AddParam("pCountryCode", _userInfo.CountryCode)
                oQuery.Where.AddParam("pEquipmentType", CByte(_userInfo.EquipmentType))
                oQuery.Where.AddParam("pCardNumber14", _userInfo.CardNumber14)
            Else
                If _userInfo.IdOrg = -1 Then Return Nothing
                oQuery.Where.String = "%dtxof%.IdOrg=@pIdOrg"
                oQuery.Where.AddParam("pIdOrg", _userInfo.IdOrg)

                oQuery.Where.String &= " and %dtdsk%.DateDisk >= %dtveh%.CompanyInDate"
                oQuery.Where.String &= " and %dtdsk%.DateDisk <= %dtveh%.CompanyOutDate"

                oQuery.Where.String &= " and %dtdsk%.DateDisk >= %dtxof%.CompanyInDate"
                oQuery.Where.String &= " and %dtdsk%.DateDisk <= %dtxof%.CompanyOutDate"

                ' Any fleet other than IsNinguna or IsTodas matches rows where either side is in
                ' it. For example, fleet 4 keeps a row with XOF fleet 4 and vehicle fleet 9.
                If _flota.IsNinguna Then
                    oQuery.Where.String &= " and (%dtxof%.IdFlota < 1"
                    oQuery.Where.String &= " or %dtveh%.IdFlota < 1)"
                ElseIf _flota.IsTodas Then
                    ' The manager filter applies only with IsTodas and a manager Id above 0. It
                    ' keeps rows whose XOF fleet or vehicle fleet is a fleet whose IdContact is
                    ' that manager.
                    If Not _responsable Is Nothing AndAlso _responsable.Id > 0 Then
                        oQuery.Where.String &= " and %dtflota%.IdContact=@pIdResponsable"
                        oQuery.Where.AddParam("pIdResponsable", _responsable.Id)
                        oQuery.Where.String &= " and (%dtxof%.IdFlota=%dtflota%.Id"
                        oQuery.Where.String &= " or %dtveh%.IdFlota=%dtflota%.Id)"
                        ' Remembered so the fleet join at the end can keep rows whose vehicle lies
                        ' outside the manager's fleets.
                        bFlotaPorResponsable = True
                    End If
                Else
                    oQuery.Where.String &= " and (%dtxof%.IdFlota = " & _flota.Id
                    oQuery.Where.String &= " or %dtveh%.IdFlota= " & _flota.Id & " )"
                End If

                If _idXof <> -1 Then
                    oQuery.Where.String &= " and %dtdsk%.IdXOF=@pIdXOF"
                    oQuery.Where.AddParam("pIdXOF", _idXof)
                End If

                If _idVeh <> -1 Then
                    oQuery.Where.String &= " and %dtdsk%.IdVEH=@pIdVEH"
                    oQuery.Where.AddParam("pIdVEH", _idVeh)
                End If
            End If


            oQuery.Where.String &= " and " & DigitalData.DB_GetInterval("%dtdsk%.DateDisk", "pDate1", "pDate2")
            oQuery.Where.AddParam("pDate1", _fechaInicial)
            oQuery.Where.AddParam("pDate2", _fechaFinal)
            oQuery.Where.String &= " and not %dtdsk%.CardSlotNumber=" & CType(255, Byte).ToString

            oQuery.Where.String &= " and %dtxof%.Id=%dtdsk%.IdXOF"
            oQuery.Where.String &= " and %dtveh%.Id=%dtdsk%.IdVEH"
            ' The fleet name in the results is the vehicle's fleet; with a manager filter it is the
            ' driver's fleet when the vehicle's fleet is not the manager's.
            If Not bFlotaPorResponsable Then
                oQuery.Where.String &= " and %dtflota%.Id=%dtveh%.IdFlota"
            Else
                ' Example: manager 7 owns only fleet 3. A row with XOF fleet 3 and vehicle fleet 5
                ' passes, because 5 is not among the manager's fleets and %dtflota% is fleet 3,
                ' whose name is reported. If the vehicle were in fleet 3, the first alternative
                ' would match instead.
                oQuery.Where.String &= " and (%dtflota%.Id=%dtveh%.IdFlota or %dtveh%.IdFlota not in (select Id from %dtflota% where IdContact=@pIdResponsable))"
            End If

            oQuery.RecTop = 0
            oQuery.Order = "%dtdsk%.DateDisk, %dtdsk%.BeginSeconds"
            oQuery.Select = "%dtflota%.Name, %dtdsk%.*, %dtveh%.CountryCode, %dtveh%.Matricula, %dtveh%.ExternalCode as ExternalCodeV, %dtxof%.Surname, %dtxof%.FirstNames, %dtxof%.ExternalCode as ExternalCodeD"

            Return oQuery
        End Function


        ''' <summary>
        ''' Builds the XOF query, runs it with DoQuery and returns Nothing if that gives no query.
        ''' Otherwise it returns one UsedVehByXOF per result row, built with userInfo, in query
        ''' order.
        ''' </summary>
        Private Shared Function wf_GetDataFromXof(ByVal userInfo As UserInfo, ByVal _flota As Dominio.Flota, ByVal idXof As Integer, ByVal beginDate As Date, ByVal endDate As Date) As UsedVehByXOFCollection
            Dim oUsedVeh As UsedVehByXOF
            Dim oQuery As QuerySQL

            oQuery = wf_GetQueryFromXof(userInfo, _flota, idXof, beginDate, endDate)

            oQuery = DoQuery(userInfo, oQuery)
            If oQuery Is Nothing Then Return Nothing

            Dim oVEHs As New UsedVehByXOFCollection

            For iRow As Integer = 0 To oQuery.ResultsRows.Count - 1
                oUsedVeh = New UsedVehByXOF(oQuery.ResultsRows(iRow), userInfo)
                oVEHs.Add(oUsedVeh)
            Next

            ' The result table is disposed only after every row has been wrapped.
            oQuery.Results.Dispose()

            Return oVEHs
        End Function
        ''' <summary>
        ''' Same steps as wf_GetDataFromXof, using the vehicle query.
        ''' </summary>
        Private Shared Function wf_GetDataFromVeh(ByVal userInfo As UserInfo, ByVal _flota As Dominio.Flota, ByVal idVeh As Integer, ByVal beginDate As Date, ByVal endDate As Date) As UsedVehByXOFCollection
            Dim oUsedVeh As UsedVehByXOF
            Dim oQuery As QuerySQL

            oQuery = wf_GetQueryFromVeh(userInfo, _flota, idVeh, beginDate, endDate)

            oQuery = DoQuery(userInfo, oQuery)
            If oQuery Is Nothing Then Return Nothing

            Dim oVEHs As New UsedVehByXOFCollection

            For iRow As Integer = 0 To oQuery.ResultsRows.Count - 1
                oUsedVeh = New UsedVehByXOF(oQuery.ResultsRows(iRow), userInfo)
                oVEHs.Add(oUsedVeh)
            Next

            oQuery.Results.Dispose()

            Return oVEHs
        End Function


        ''' <summary>
        ''' Same steps as wf_GetDataFromXof, using the combined query with the optional manager.
        ''' </summary>
        Private Shared Function wf_GetData(ByVal _userInfo As UserInfo, ByVal _responsable As Contacto, ByVal _flota As Dominio.Flota, ByVal _idXof As Integer, ByVal _idVeh As Integer, ByVal _fechaInicial As Date, ByVal _fechaFinal As Date) As UsedVehByXOFCollection
            Dim oUsedVeh As UsedVehByXOF
            Dim oQuery As QuerySQL

            oQuery = wf_GetQuery(_userInfo, _responsable, _flota, _idXof, _idVeh, _fechaInicial, _fechaFinal)

            oQuery = DoQuery(_userInfo, oQuery)
            If oQuery Is Nothing Then Return Nothing

            Dim oVEHs As New UsedVehByXOFCollection

            For iRow As Integer = 0 To oQuery.ResultsRows.Count - 1
                oUsedVeh = New UsedVehByXOF(oQuery.ResultsRows(iRow), _userInfo)
                oVEHs.Add(oUsedVeh)
            Next

            oQuery.Results.Dispose()

            Return oVEHs
        End Function

    End Class


End Namespace
