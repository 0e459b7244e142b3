' Builds lists of drivers and vehicles whose next periodic download falls due by a given date. The
' constructor reads the active collections once, each only when its Engine.Current check flag is
' on. The two getters then filter those in-memory collections per fleet without querying again, so
' a new instance is needed to see changed data.
Imports DigitalData.Reports

Namespace Dominio

    Public Class ProximasDescargas

#Region "Constructor"

        Private Const VER_SOLO_CONDUCTORES_PROPIOS As Boolean = True
        Private Const VER_SOLO_VEHICULOS_PROPIOS As Boolean = True
        Private Const NO_INCLUIR_COMENTARIOS As Boolean = False

        ''' <summary>
        ''' Days of warning: a download is listed this many days before it is due.
        ''' </summary>
        Private ReadOnly m_driverPreviousDays As Integer
        Private ReadOnly m_vehiclePreviousDays As Integer

        Private m_allDrivers As XoferCollection
        Private m_allVehicles As VehicleCollection

        Public Sub New(ByVal _driverPreviousDays As Integer, ByVal _vehiclePreviousDays As Integer)

            m_driverPreviousDays = _driverPreviousDays
            m_vehiclePreviousDays = _vehiclePreviousDays

            ' When a check flag is off the collection stays Nothing, and the matching getter
            ' returns an empty list for any enabled fleet.
            If Engine.Current.CheckDownloadCards Then
                m_allDrivers = XoferCollection.DoRead(Engine.Current.User, eActualSituation.eActivo, Flota.TODAS, VER_SOLO_CONDUCTORES_PROPIOS, NO_INCLUIR_COMENTARIOS)
            End If

            If Engine.Current.CheckDownloadVehicles Then
                m_allVehicles = VehicleCollection.DoRead(Engine.Current.User, eActualSituation.eActivo, Flota.TODAS, Vehiculo.eVehicleType.Digital, VER_SOLO_VEHICULOS_PROPIOS, NO_INCLUIR_COMENTARIOS, False)
            End If

        End Sub

#End Region

#Region "Devolver la lista desde la memoria"

        Public Function GetDrivers(ByVal _flota As Flota, ByVal _limitDownloadDate As Date) As List(Of Xofer)

            ' A disabled fleet gives Nothing, while an enabled fleet with no matches gives an
            ' empty list, so callers must handle both.
            If Not _flota.Enable Then Return Nothing

            Dim retorno As New List(Of Xofer)

            If m_allDrivers IsNot Nothing Then
                Dim dri As Xofer
                ' Items are cast one by one; CType throws InvalidCastException if the collection
                ' holds anything other than Xofer.
                For Each o As Object In m_allDrivers
                    dri = CType(o, Xofer)
                    If Not dri.BelongsTo(_flota) Then Continue For
                    ' Last transfer plus the card period, minus the warning days, is compared with
                    ' the limit: last transfer on day 10, period 28, warning 7 gives day 31, so
                    ' the driver is listed for any limit on or after day 31.
                    If dri.LastTransferDate.AddDays(Engine.Current.CardDownload_PeriodicDays).AddDays(-1 * m_driverPreviousDays) <= _limitDownloadDate Then
                        retorno.Add(dri)
                    End If
                Next
            End If

            Return retorno

        End Function

        Public Function GetVehicles(ByVal _flota As Flota, ByVal _limitDownloadDate As Date) As List(Of Vehiculo)

            If Not _flota.Enable Then Return Nothing

            Dim retorno As New List(Of Vehiculo)

            If m_allVehicles IsNot Nothing Then
                Dim veh As Vehiculo
                For Each o As Object In m_allVehicles
                    veh = CType(o, Vehiculo)
                    If Not veh.BelongsTo(_flota) Then Continue For
                    ' Same rule as drivers, using the tachograph period and the vehicle warning
                    ' days.
                    If veh.LastTransferDate.AddDays(Engine.Current.TachoDownload_PeriodicDays).AddDays(-1 * m_vehiclePreviousDays) <= _limitDownloadDate Then
                        retorno.Add(veh)
                    End If
                Next
            End If

            Return retorno

        End Function

#End Region

    End Class

End Namespace
