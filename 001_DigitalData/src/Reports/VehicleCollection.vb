' Reads vehicles of the user's organisation into this ArrayList as Vehiculo objects, or counts
' them. Every DoRead overload ends in wf_GetData, which builds the filter with wf_GetQuery, runs
' it through DoQuery and wraps each row. DoCount builds the same query and passes only its Where
' part to DigitalData.DoCount. The filters combine with AND: situation relative to the current
' time, manager, fleet, vehicle type, company-created vehicles and the lock-warning condition.
Imports System.Data
Imports Ixtavex.DB
Imports DigitalData.Dominio

Namespace Reports

    Public Class VehicleCollection
        Inherits ArrayList
        Private m_Vehicle As Vehiculo


        ''' <summary>
        ''' Counts with vehicle type ALL and verSoloPropios True, so only vehicles with
        ''' CreateByCompanyYN 1 are counted.
        ''' </summary>
        Public Shared Function DoCount(ByVal userInfo As UserInfo, ByVal actualSituation As eActualSituation, ByVal _flota As Dominio.Flota) As Integer
            Dim oQuery As QuerySQL

            oQuery = wf_GetQuery(userInfo, actualSituation, _flota, Vehiculo.eVehicleType.ALL, True, False, False)

            Return DigitalData.DoCount(userInfo, oQuery.Where)
        End Function

        ''' <summary>
        ''' Same count, over all fleets.
        ''' </summary>
        Public Shared Function DoCount(ByVal userInfo As UserInfo, ByVal actualSituation As eActualSituation) As Integer
            Dim oQuery As QuerySQL

            oQuery = wf_GetQuery(userInfo, actualSituation, Dominio.Flota.TODAS, Vehiculo.eVehicleType.ALL, True, False, False)

            Return DigitalData.DoCount(userInfo, oQuery.Where)
        End Function


        ''' <summary>
        ''' Delegates with the lock-warning filter off.
        ''' </summary>
        Public Shared Function DoRead(ByVal userInfo As UserInfo, ByVal actualSituation As eActualSituation, ByVal _flota As Dominio.Flota, ByVal vehicleType As Vehiculo.eVehicleType, ByVal verSoloPropios As Boolean, ByVal _OrdenarNomesMatricula As Boolean) As VehicleCollection
            Return DoRead(userInfo, actualSituation, _flota, vehicleType, verSoloPropios, _OrdenarNomesMatricula, False)
        End Function


        Public Shared Function DoRead(ByVal _userInfo As UserInfo, ByVal _situacionActual As eActualSituation, ByVal _flota As Dominio.Flota, ByVal _tipoVehiculo As Vehiculo.eVehicleType, ByVal _verSoloPropios As Boolean, ByVal _ordenarSoloMatricula As Boolean, ByVal _WithWarningLock As Boolean) As VehicleCollection
            Return DoRead(_userInfo, _situacionActual, Nothing, _flota, _tipoVehiculo, _verSoloPropios, _ordenarSoloMatricula, _WithWarningLock)
        End Function


        Public Shared Function DoRead(ByVal _userInfo As UserInfo, ByVal _situacionActual As eActualSituation, ByVal _responsable As Contacto, ByVal _flota As Dominio.Flota, ByVal _tipoVehiculo As Vehiculo.eVehicleType, ByVal _verSoloPropios As Boolean, ByVal _ordenarSoloMatricula As Boolean, ByVal _WithWarningLock As Boolean) As VehicleCollection
            Return wf_GetData(_userInfo, _situacionActual, _responsable, _flota, _tipoVehiculo, _verSoloPropios, _ordenarSoloMatricula, _WithWarningLock)
        End Function

        ''' <summary>
        ''' Reads all fleets and all types, only company-created vehicles, ordered by CountryCode
        ''' then Matricula.
        ''' </summary>
        Public Shared Function DoRead(ByVal userInfo As UserInfo, ByVal actualSituation As eActualSituation) As VehicleCollection
            Return wf_GetData(userInfo, actualSituation, Nothing, Dominio.Flota.TODAS, Vehiculo.eVehicleType.ALL, True, False, False)
        End Function


        ''' <summary>
        ''' Unlike the UsedVehByXOF loaders, this returns an empty collection rather than Nothing
        ''' when DoQuery gives back no query.
        ''' </summary>
        Private Shared Function wf_GetData(ByVal _userInfo As UserInfo, ByVal _situacionActual As eActualSituation, ByVal _responsable As Contacto, ByVal _flota As Dominio.Flota, ByVal _tipoVehiculo As Vehiculo.eVehicleType, ByVal _verSoloPropios As Boolean, ByVal _ordenarSoloMatricula As Boolean, ByVal _avisarPorBloqueo As Boolean) As VehicleCollection
            Dim oQuery As QuerySQL
            oQuery = wf_GetQuery(_userInfo, _situacionActual, _responsable, _flota, _tipoVehiculo, _verSoloPropios, _ordenarSoloMatricula, _avisarPorBloqueo)

            Dim oVehicles As New VehicleCollection

            oQuery = DoQuery(_userInfo, oQuery)
            If Not oQuery Is Nothing Then
                Dim oVeh As Vehiculo

                For iRow As Integer = 0 To oQuery.ResultsRows.Count - 1
                    oVeh = New Vehiculo(oQuery.ResultsRows(iRow))
                    oVehicles.Add(oVeh)
                Next

                oQuery.Results.Dispose()
            End If

            Return oVehicles
        End Function

        Private Shared Function wf_GetQuery(ByVal _userInfo As UserInfo, ByVal _situacionActual As eActualSituation, ByVal _flota As Dominio.Flota, ByVal _tipoVehiculo As Vehiculo.eVehicleType, ByVal _verSoloPropios As Boolean, ByVal _ordenarSoloMatricula As Boolean, ByVal _WithWarningLock As Boolean) As QuerySQL
            Return wf_GetQuery(_userInfo, _situacionActual, Nothing, _flota, _tipoVehiculo, _verSoloPropios, _ordenarSoloMatricula, _WithWarningLock)
        End Function

        ''' <summary>
        ''' Returns Nothing when IdOrg is -1. pIdOrg and pDate are added at the end, after every
        ''' clause that may use them, and pDate is the current time taken once per query.
        ''' </summary>
        Private Shared Function wf_GetQuery(ByVal _userInfo As UserInfo, ByVal _situacionActual As eActualSituation, ByVal _responsable As Contacto, ByVal _flota As Dominio.Flota, ByVal _tipoVehiculo As Vehiculo.eVehicleType, ByVal _verSoloPropios As Boolean, ByVal _ordenarSoloMatricula As Boolean, ByVal _WithWarningLock As Boolean) As QuerySQL
            Dim oQuery As QuerySQL
            Dim sSQL As String

            If _userInfo.IdOrg = -1 Then Return Nothing

            oQuery = New QuerySQL(_userInfo.WorksDB)

            oQuery.Where.String = "%dtveh%.IdOrg=@pIdOrg"

            ' verSoloPropios and the lock warning each limit the result to vehicles with
            ' CreateByCompanyYN 1.
            If _verSoloPropios OrElse _WithWarningLock Then
                oQuery.Where.String &= " and %dtveh%.CreateByCompanyYN=@pCreateByCompanyYN"
                oQuery.Where.AddParam("pCreateByCompanyYN", CByte(1))
            End If
            ' The two limit dates are parameters, so every database reads them as dates.
            If _WithWarningLock Then
                ' Lock warning: keeps vehicles with a non-empty Bastidor whose CompanyOutDate is
                ' not yet past and with either last-lock time earlier than its fixed bound below.
                oQuery.Where.String &= " and %dtveh%.Bastidor<>'' and %dtveh%.CreateByCompanyYN=1"
                oQuery.Where.String &= " and %dtveh%.CompanyOutDate>=@pDate"
                oQuery.Where.String &= " and (%dtveh%.CompanyInTimeLastLock<@pLockIn or %dtveh%.CompanyOutTimeLastLock<@pLockOut)"
                oQuery.Where.AddParam("pLockIn", New Date(1900, 1, 1))
                oQuery.Where.AddParam("pLockOut", New Date(2100, 1, 1))

            End If

            ' Enabled keeps vehicles whose company in/out period contains now, and Disabled is its
            ' complement. For example, a vehicle whose CompanyOutDate was yesterday is Disabled.
            ' Any other value adds no filter.
            Select Case _situacionActual
                Case eActualSituation.Enabled
                    oQuery.Where.String &= " and %dtveh%.CompanyInDate<=@pDate"
                    oQuery.Where.String &= " and %dtveh%.CompanyOutDate>=@pDate"

                Case eActualSituation.Disabled
                    sSQL = "%dtveh%.CompanyInDate>@pDate"
                    sSQL &= " or %dtveh%.CompanyOutDate<@pDate"
                    oQuery.Where.String &= " and (" & sSQL & ")"

            End Select

            ' Manager filter: IsNinguno keeps vehicles whose IdFlota is below 1, IsTodos adds
            ' nothing, and otherwise the vehicle's fleet must have the manager as IdContact. It
            ' combines with the fleet filter below by AND.
            If Not _responsable Is Nothing Then
                If _responsable.IsNinguno Then
                    oQuery.Where.String &= " and %dtveh%.IdFlota < 1 "
                ElseIf _responsable.IsTodos Then
                    ' No filter

                Else
                    oQuery.Where.String &= " and %dtveh%.IdFlota=%dtflota%.Id and %dtflota%.IdContact=@pIdResponsable"
                    oQuery.Where.AddParam("pIdResponsable", _responsable.Id)


                End If
            End If

            If _flota.IsNinguna Then
                oQuery.Where.String &= " and %dtveh%.IdFlota < 1 "
            ElseIf _flota.IsTodas Then
                ' No filter
            Else
                oQuery.Where.String &= " and %dtveh%.IdFlota = " & _flota.Id
            End If

            ' ALL adds no type filter. DigitalYN is compared with whatever ConvertBooleanToYN
            ' returns for the chosen type.
            Select Case _tipoVehiculo
                Case Vehiculo.eVehicleType.Analogic
                    oQuery.Where.String &= " and %dtveh%.DigitalYN=@pDigital"
                    oQuery.Where.AddParam("pDigital", ConvertBooleanToYN(False))
                Case Vehiculo.eVehicleType.Digital
                    oQuery.Where.String &= " and %dtveh%.DigitalYN=@pDigital"
                    oQuery.Where.AddParam("pDigital", ConvertBooleanToYN(True))
            End Select


            oQuery.Where.AddParam("pIdOrg", _userInfo.IdOrg)
            oQuery.Where.AddParam("pDate", Date.Now)

            oQuery.RecTop = 0
            ' Sorts by Matricula alone, or by CountryCode first and then Matricula.
            If _ordenarSoloMatricula Then
                oQuery.Order = "%dtveh%.Matricula"
            Else
                oQuery.Order = "%dtveh%.CountryCode, %dtveh%.Matricula"
            End If

            oQuery.Select = "%dtveh%.*"

            Return oQuery
        End Function

    End Class

End Namespace
