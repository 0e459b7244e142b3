Option Strict On
Option Explicit On

Imports Ixtavex.DB
Imports dd = DigitalData.Dictionary.fd

Namespace Reports
Public Class Incidencia

    Private m_Id As Integer = 0

    Private m_Cognoms As String = String.Empty
    Private m_Nom As String = String.Empty
    Private m_ExternalCodeD As String = String.Empty
    Public ReadOnly Property Conductor() As String
        Get
            Return m_Cognoms & ", " & m_Nom
        End Get
    End Property
    Public ReadOnly Property ExternalCodeD() As String
        Get
            Return m_ExternalCodeD
        End Get
    End Property
    Public ReadOnly Property HasExternalCodeD() As Boolean
        Get
            Return Not String.IsNullOrEmpty(ExternalCodeD)
        End Get
    End Property
    Public ReadOnly Property ConductorAndExternalCodeD() As String
        Get
            If HasExternalCodeD Then
                Return Conductor & " (" & ExternalCodeD & ")"
            Else
                Return Conductor
            End If
        End Get
    End Property

    Private m_Matricula As String = String.Empty
    Private m_ExternalCodeV As String = String.Empty
    Public ReadOnly Property Matricula() As String
        Get
            Return m_Matricula
        End Get
    End Property
    Public ReadOnly Property ExternalCodeV() As String
        Get
            Return m_ExternalCodeV
        End Get
    End Property
    Friend ReadOnly Property HasExternalCodeV() As Boolean
        Get
            Return Not String.IsNullOrEmpty(ExternalCodeV)
        End Get
    End Property
    Public ReadOnly Property MatriculaAndExternalCodeV() As String
        Get
            If HasExternalCodeV Then
                Return Matricula & " (" & ExternalCodeV & ")"
            Else
                Return Matricula
            End If
        End Get
    End Property

    Private m_TipusIncidencia As Integer = 0
    Public ReadOnly Property TipusIncidencia() As Integer
        Get
            Return m_TipusIncidencia
        End Get
    End Property
    Public ReadOnly Property Descripcio() As String
        Get
            Return pTexteIncidencia(m_TipusIncidencia)
        End Get
    End Property
    Public ReadOnly Property DataIncidencia() As Date
        Get
            Return m_HoraInici.Date
        End Get
    End Property
    Private m_HoraInici As Date = Date.MinValue
    Public ReadOnly Property HoraInici() As Date
        Get
            Return m_HoraInici
        End Get
    End Property
    Private m_HoraFi As Date = Date.MinValue
    Public ReadOnly Property HoraFi() As Date
        Get
            Return m_HoraFi
        End Get
    End Property
    Private m_VelocitatMitja As Integer
    Public ReadOnly Property VelocitatMitja() As Integer
        Get
            Return m_VelocitatMitja
        End Get
    End Property
    Private m_VelocitatMaxima As Integer
    Public ReadOnly Property VelocitatMaxima() As Integer
        Get
            Return m_VelocitatMaxima
        End Get
    End Property

    Friend Sub New(ByVal oDataRow As DataRow, ByVal userInfo As UserInfo)
        m_Id = dd.GetInt32(oDataRow, "Id")
        m_Nom = dd.GetString(oDataRow, "FirstNames")
        m_ExternalCodeD = dd.GetString(oDataRow, "ExternalCodeD")
        m_Cognoms = dd.GetString(oDataRow, "Surname")
        m_Matricula = dd.GetString(oDataRow, "Matricula")
        m_ExternalCodeV = dd.GetString(oDataRow, "ExternalCodeV")
        m_TipusIncidencia = dd.GetInt32(oDataRow, "Type")
        m_HoraInici = dd.GetDate(oDataRow, "BeginDate")
        m_HoraFi = dd.GetDate(oDataRow, "EndDate")
        m_VelocitatMitja = dd.GetInt32(oDataRow, "AverageSpeed")
        m_VelocitatMaxima = dd.GetInt32(oDataRow, "MaxSpeed")
    End Sub

    Public Shared Function GetTextosIncidencia() As System.Collections.Generic.Dictionary(Of Integer, String)
        Dim dic As New System.Collections.Generic.Dictionary(Of Integer, String)
        For i As Integer = 0 To 64
            Dim txt As String = pTexteIncidenciaByCodi(i)
            '2014.08.20 evitamos generar opciones que luego no seran utiles
            If txt = My.Resources.Reports.ReservaFuturoUsu OrElse txt = My.Resources.Reports.ResourceManager.GetString("ReservaFuturoUsu") Then Continue For

            dic.Add(i, txt)
        Next
        Return dic
    End Function

#Region " Translate "

    ' No variarlo: no esta contabilitzat el CodiIncidencia 15 correctament
    Private Shared Function pTexteIncidenciaByCodi(ByVal codiIncidencia As Integer) As String
        Select Case codiIncidencia
            Case 0 : Return My.Resources.Reports.SinMasInformacion
            Case 1 : Return My.Resources.Reports.InsercionTarjetaNoValida
            Case 2 : Return My.Resources.Reports.ConflictoTarjetas
            Case 3 : Return My.Resources.Reports.SolapamientoTemporal
            Case 4 : Return My.Resources.Reports.ConduccionSinTarjetaAdecuada
            Case 5 : Return My.Resources.Reports.InsercionTarjetaDuranteConduccion
            Case 6 : Return My.Resources.Reports.ErrorCerrarUltimaSessionTarjeta
            Case 7 : Return My.Resources.Reports.ExcesoVelocidad
            Case 8 : Return My.Resources.Reports.InterrupcionSuministroElectrico
            Case 9 : Return My.Resources.Reports.ErrorDatosMovimiento

            Case 10 : Return My.Resources.Events.Event_10 ' Conducción sin tarjeta conductor para VU
            Case 11 : Return My.Resources.Events.Event_11 ' Conducción siendo el tacógrafo manipulado para VU
            Case 12 : Return My.Resources.Events.Event_12 ' Tarjeta insertada durante conducción para VU
            Case 13 : Return My.Resources.Events.Event_13 ' Última tarjeta no retirada al abandonar el vehículo para VU
            Case 14 : Return My.Resources.Events.Event_14 ' Otros conflicto de tarjetas para VU Conducción sin tarjeta conductor para VU

            Case 16 : Return My.Resources.Reports.IntentoViolacionSeguridadVU
            Case 17 : Return My.Resources.Reports.FalloAutentificacionSensorMovimiento
            Case 18 : Return My.Resources.Reports.FalloAutentificacionTarjetaTacografo
            Case 19 : Return My.Resources.Reports.CambioNoAutorizadoSensorMovimiento
            Case 20 : Return My.Resources.Reports.ErrorIntegridadEntradaDatosTarjeta
            Case 21 : Return My.Resources.Reports.ErrorIntegridadDatosUsuarioAlmacenados
            Case 22 : Return My.Resources.Reports.ErrorTransferenciaInternaDatos
            Case 23 : Return My.Resources.Reports.AperturaNoAutorizadaCarcasa
            Case 24 : Return My.Resources.Reports.SabotajeHardware

            Case 25 : Return My.Resources.Events.Event_25 ' Velocidad no válida para VU
            Case 26 : Return My.Resources.Events.Event_26 ' Inserción tarjeta no valida para VU
            Case 27 : Return My.Resources.Events.Event_27 ' Fallo interno detallado para VU

            Case 32 : Return My.Resources.Reports.IntentoViolacionSeguridadSensor
            Case 33 : Return My.Resources.Reports.FalloAutentificacion
            Case 34 : Return My.Resources.Reports.ErrorIntegridadDatosAlmacenados
            Case 35 : Return My.Resources.Reports.ErrorTransferenciaInternaDatos
            Case 36 : Return My.Resources.Reports.AperturaNoAutorizadaCarcasa
            Case 37 : Return My.Resources.Reports.SabotajeHardware

            Case 48 : Return My.Resources.Reports.FalloAparatoControl
            Case 49 : Return My.Resources.Reports.FalloInternoVU
            Case 50 : Return My.Resources.Reports.FalloImpresora
            Case 51 : Return My.Resources.Reports.FalloPantalla
            Case 52 : Return My.Resources.Reports.FalloTransferencia
            Case 53 : Return My.Resources.Reports.FalloSensor

            Case 54 : Return My.Resources.Events.Event_54 ' Fallo tarjeta 1 para VU
            Case 55 : Return My.Resources.Events.Event_55 ' Fallo destino de vehículo
            Case 56 : Return My.Resources.Events.Event_56 ' Fallo interno archivos relativos al destino de vehículos
            Case 57 : Return My.Resources.Events.Event_57 ' Fallo en las horas de entrada/salida para VU

            Case 64 : Return My.Resources.Reports.FalloTarjeta
            Case Is > 127 : Return My.Resources.Reports.EspecificoFabricante
            Case Else : Return My.Resources.Reports.ReservaFuturoUsu

        End Select
    End Function

    Private Function pTexteIncidencia(ByVal codiIncidencia As Integer) As String
        Return pTexteIncidenciaByCodi(codiIncidencia)
    End Function

#End Region

End Class

Public Class IncidenciaCollection
    Inherits ArrayList

    Public Shared Function DoRead(ByVal userInfo As UserInfo, _
                                  ByVal _flota As Dominio.Flota, _
                                  ByVal idXof As Integer, _
                                  ByVal idVeh As Integer, _
                                  ByVal tipoIncidencia As Integer, _
                                  ByVal _BeginDate As Date, _
                                  ByVal _EndDate As Date) As IncidenciaCollection
        Dim oCollection As New IncidenciaCollection

        Dim oIncidencia As Incidencia
        Dim q As QuerySQL = wf_GetQuery(userInfo, _flota, idXof, idVeh, tipoIncidencia, _BeginDate, _EndDate)
        q = DoQuery(userInfo, q)
        If q Is Nothing Then
            If idXof = -1 Then
                'Incidencia without driver
                q = wf_GetQuery_SenseConductor(userInfo, _flota, idVeh, tipoIncidencia, _BeginDate, _EndDate)
                q = DoQuery(userInfo, q)
                If Not q Is Nothing Then
                    For Each mRow As DataRow In q.ResultsRows
                        oIncidencia = New Incidencia(mRow, userInfo)
                        oCollection.Add(oIncidencia)
                    Next
                End If
            End If
            Return oCollection
        End If
        For Each mRow As DataRow In q.ResultsRows
            oIncidencia = New Incidencia(mRow, userInfo)
            oCollection.Add(oIncidencia)
        Next

        If idXof = -1 Then
            'Incidencia without driver
            q = wf_GetQuery_SenseConductor(userInfo, _flota, idVeh, tipoIncidencia, _BeginDate, _EndDate)
            q = DoQuery(userInfo, q)
            If Not q Is Nothing Then
                For Each mRow As DataRow In q.ResultsRows
                    oIncidencia = New Incidencia(mRow, userInfo)
                    oCollection.Add(oIncidencia)
                Next
            End If
        End If

        Return oCollection
    End Function

    Private Shared Function wf_GetQuery(ByVal userInfo As UserInfo, _
                                        ByVal _flota As Dominio.Flota, _
                                        ByVal idXof As Integer, _
                                        ByVal idVeh As Integer, _
                                        ByVal tipoIncidencia As Integer, _
                                        ByVal beginDate As Date, _
                                        ByVal endDate As Date) As QuerySQL

        Dim query As New QuerySQL(userInfo.WorksDB)

        query.Where.String = DB_GetInterval("%dtfault%.BeginDate", "pDate1", "pDate2")
        query.Where.AddParam("pDate1", beginDate)
        query.Where.AddParam("pDate2", endDate)

        If idXof <> -1 Then
            query.Where.String &= " and %dtfault%.IdXof=@pIdXof"
            query.Where.AddParam("pIdXof", idXof)
        Else
            'si el valor és 0, idXof es ConductorNoIdentificado o -1
            query.Where.String &= " and %dtfault%.IdXof<>@pIdXof"
            query.Where.AddParam("pIdXof", 0)
        End If

        If idVeh <> -1 Then
            query.Where.String &= " and %dtfault%.IdVeh=@pIdVeh"
            query.Where.AddParam("pIdVeh", idVeh)
        End If

        If tipoIncidencia <> -1 Then
            query.Where.String &= " and %dtfault%.Type=@pTipoIncidencia"
            query.Where.AddParam("pTipoIncidencia", tipoIncidencia)
        End If
        If _flota.IsNinguna Then
            query.Where.String &= " and %dtveh%.IdFlota < 1"
        ElseIf _flota.IsTodas Then
        Else
            query.Where.String &= " and %dtveh%.IdFlota = " & _flota.Id
        End If

        query.Where.String &= " and %dtxof%.Id=%dtfault%.IdXOF"
        query.Where.String &= " and %dtveh%.Id=%dtfault%.IdVEH"
        query.Where.String &= " and %dtfault%.BeginDate >= %dtveh%.CompanyInDate"
        query.Where.String &= " and %dtfault%.BeginDate <= %dtveh%.CompanyOutDate"

        query.Where.String &= " and %dtfault%.BeginDate >= %dtxof%.CompanyInDate"
        query.Where.String &= " and %dtfault%.BeginDate <= %dtxof%.CompanyOutDate"

        query.RecTop = 0
        query.Order = "%dtxof%.Surname, %dtfault%.BeginDate, %dtveh%.Matricula"
        query.Select = "%dtfault%.*, %dtxof%.Surname, %dtxof%.ExternalCode as ExternalCodeD, %dtxof%.FirstNames, %dtveh%.Matricula, %dtveh%.ExternalCode as ExternalCodeV"

        Return query
    End Function

    Private Shared Function wf_GetQuery_SenseConductor(ByVal userInfo As UserInfo, _
                                        ByVal _flota As Dominio.Flota, _
                                        ByVal idVeh As Integer, _
                                        ByVal tipoIncidencia As Integer, _
                                        ByVal beginDate As Date, _
                                        ByVal endDate As Date) As QuerySQL
        Dim query As New QuerySQL(userInfo.WorksDB)

        query.Where.String = DB_GetInterval("%dtfault%.BeginDate", "pDate1", "pDate2")
        query.Where.AddParam("pDate1", beginDate)
        query.Where.AddParam("pDate2", endDate)

        If idVeh <> -1 Then
            query.Where.String &= " and %dtfault%.IdVeh=@pIdVeh"
            query.Where.AddParam("pIdVeh", idVeh)
        End If

        If tipoIncidencia <> -1 Then
            query.Where.String &= " and %dtfault%.Type=@pTipoIncidencia"
            query.Where.AddParam("pTipoIncidencia", tipoIncidencia)
        End If
        If _flota.IsNinguna Then
            query.Where.String &= " and %dtveh%.IdFlota < 1"
        ElseIf _flota.IsTodas Then
        Else
            query.Where.String &= " and %dtveh%.IdFlota = " & _flota.Id
        End If

        query.Where.String &= " and %dtfault%.IdXof=@pIdXof"
        query.Where.AddParam("pIdXof", 0) 'ConductorNoIdentificado

        query.Where.String &= " and %dtveh%.Id=%dtfault%.IdVEH"
        query.Where.String &= " and %dtfault%.BeginDate >= %dtveh%.CompanyInDate"
        query.Where.String &= " and %dtfault%.BeginDate <= %dtveh%.CompanyOutDate"

        query.RecTop = 0
        query.Order = "%dtfault%.BeginDate, %dtveh%.Matricula"
        query.Select = "%dtfault%.*, '' as Surname, '' as ExternalCodeD, '' as FirstNames, %dtveh%.Matricula, %dtveh%.ExternalCode as ExternalCodeV"

        Return query
    End Function

End Class

Public Class KmsRealitzats

    Private m_NameFlota As String = String.Empty
    Public ReadOnly Property Flota() As String
        Get
            Return m_NameFlota
        End Get
    End Property
    Private m_VisualXOF As String = String.Empty
    Public ReadOnly Property Conductor() As String
        Get
            Return m_VisualXOF
        End Get
    End Property
    Private m_DateDisk As Date = Constants.DateNull
    Public ReadOnly Property Dia() As Date
        Get
            Return m_DateDisk
        End Get
    End Property
    Private m_Matricula As String = String.Empty
    Public ReadOnly Property Matricula() As String
        Get
            Return m_Matricula
        End Get
    End Property
    Public ReadOnly Property Kms() As Integer
        Get
            Return m_EndKms - m_BeginKms
        End Get
    End Property
    Private m_BeginKms As Integer = -1
    Public ReadOnly Property BeginKms() As Integer
        Get
            Return m_BeginKms
        End Get
    End Property
    Private m_EndKms As Integer = -1
    Public ReadOnly Property EndKms() As Integer
        Get
            Return m_EndKms
        End Get
    End Property
    Public ReadOnly Property IsAnalogic() As Boolean
        Get
            Return m_IdFileC = 0 AndAlso m_IdFileV = 0
        End Get
    End Property

    Private m_BeginNation As Integer = -1
    Public ReadOnly Property BeginNation() As Integer
        Get
            Return m_BeginNation
        End Get
    End Property
    Private m_BeginRegion As Integer = -1
    Public ReadOnly Property BeginRegion() As Integer
        Get
            Return m_BeginRegion
        End Get
    End Property
    Private m_EndNation As Integer = -1
    Public ReadOnly Property EndNation() As Integer
        Get
            Return m_EndNation
        End Get
    End Property
    Private m_EndRegion As Integer = -1
    Public ReadOnly Property EndRegion() As Integer
        Get
            Return m_EndRegion
        End Get
    End Property
    Private m_Xofer_CreateByCompanyYN As Byte = 1 'By default: Si retorna 0, el conductor es aliè a l'empresa (extern). If DBNull = 1
    Public ReadOnly Property IsConductorExtern() As Boolean
        Get
            Return m_Xofer_CreateByCompanyYN = 0
        End Get
    End Property

    Private m_IdFileC As Integer = -1
    Private m_IdFileV As Integer = -1

    Friend Sub New(ByVal oDataRow As DataRow, ByVal userInfo As UserInfo)
        m_NameFlota = dd.GetString(oDataRow, "Name")
        m_DateDisk = dd.GetDate(oDataRow, "DateDisk")
        m_Matricula = dd.GetString(oDataRow, "Matricula")
        m_BeginKms = dd.GetInt32(oDataRow, "BeginKms")
        m_EndKms = dd.GetInt32(oDataRow, "EndKms")

        m_BeginNation = dd.GetInt32(oDataRow, "BeginNation")
        m_BeginRegion = dd.GetInt32(oDataRow, "BeginRegion")
        m_EndNation = dd.GetInt32(oDataRow, "EndNation")
        m_EndRegion = dd.GetInt32(oDataRow, "EndRegion")
        m_Xofer_CreateByCompanyYN = dd.GetByte(oDataRow, "CreateByCompanyYN")

        Dim xof_Sur As String = dd.GetString(oDataRow, "Surname")
        Dim xof_Names As String = dd.GetString(oDataRow, "FirstNames")
        m_VisualXOF = DigitalTacho.Util.GetVisualLargeName(xof_Sur, xof_Names)

        m_IdFileC = dd.GetInt32(oDataRow, "IdFileC")
        m_IdFileV = dd.GetInt32(oDataRow, "IdFileV")
    End Sub
End Class

End Namespace
