' Checks a manually entered analogue disc and writes it to the works database. Each Validar method
' tests fields of the disc held in disco and throws an ApplicationException with a localized
' message when the test fails. IsValidToSave checks the activity sequence, the dates and overlaps
' with stored discs; it shows a message box and returns False at the first broken rule.
' GrabarDisco writes the disc inside one transaction and splits it into two daily records when its
' activities cover more than one day. Both methods overwrite disco with their argument, so the
' private helpers work on the disc passed in last.
Option Compare Text

''' <summary>
''' SPAIN = 15
''' ULTIMO_SEGUNDO_DEL_DIA = 86399
''' PRIMER_SEGUNDO_DEL_DIA = 0
''' </summary>
Public Class AnalogDiskController

    ''' <summary>
    ''' Country code for which ValidarRegionInicial and ValidarRegionFinal demand a non-zero region.
    ''' For every other country the region must be 0.
    ''' </summary>
    Private Const SPAIN As Integer = 15
    Private Const PRIMER_SEGUNDO_DEL_DIA As Integer = 0
    ''' <summary>
    ''' Seconds-of-day bounds used as the end of the first day and the start of the second when a
    ''' disc is split at midnight; 86399 is 24 × 3600 − 1.
    ''' </summary>
    Private Const ULTIMO_SEGUNDO_DEL_DIA As Integer = 86399

    Private disco As AnalogDisk.Disk

    Public Sub New(ByVal disco As AnalogDisk.Disk)
        Me.disco = disco
    End Sub

    Public Sub ValidarPaisInicial()
        If disco.PaisInicial <= 0 Then Throw New ApplicationException(My.Resources.resDiscosAnalogicos.Error_PaisVacio)
    End Sub

    Public Sub ValidarPaisFinal()
        If disco.PaisFinal <= 0 Then Throw New ApplicationException(My.Resources.resDiscosAnalogicos.Error_PaisVacio)
    End Sub

    Public Sub ValidarRegionInicial()
        If disco.PaisInicial = SPAIN AndAlso disco.RegionInicial = 0 Then Throw New ApplicationException(My.Resources.resDiscosAnalogicos.Error_RegionVacia)
        If disco.PaisInicial <> SPAIN AndAlso disco.RegionInicial <> 0 Then Throw New ApplicationException(My.Resources.resDiscosAnalogicos.Error_RegionIncorrecta)
    End Sub

    Public Sub ValidarRegionFinal()
        If disco.PaisFinal = SPAIN AndAlso disco.RegionFinal = 0 Then Throw New ApplicationException(My.Resources.resDiscosAnalogicos.Error_RegionVacia)
        If disco.PaisFinal <> SPAIN AndAlso disco.RegionFinal <> 0 Then Throw New ApplicationException(My.Resources.resDiscosAnalogicos.Error_RegionIncorrecta)
    End Sub

    Public Sub ValidarConductor()
        If disco.IdConductor = -1 Then Throw New ApplicationException(My.Resources.resDiscosAnalogicos.Error_iXofer)
    End Sub

    Public Sub ValidarVehiculo()
        If disco.IdVehiculo = -1 Then Throw New ApplicationException(My.Resources.resDiscosAnalogicos.Error_iVehiculo)
    End Sub

    Public Sub ValidarFechaInicial()
        If disco.FechaInicial = Nothing Then Throw New ApplicationException(My.Resources.resDiscosAnalogicos.Error_iFechaDisco)
    End Sub

    Public Sub ValidarKmsIniciales()
        If disco.KmsIniciales <= 0 Then Throw New ApplicationException(My.Resources.resDiscosAnalogicos.Error_iKmsIniciales)
    End Sub

    ''' <summary>
    ''' The two checks run in this order, so a non-positive final reading is reported before the
    ''' comparison. Equal initial and final readings pass.
    ''' </summary>
    Public Sub ValidarKmsFinales()
        If disco.KmsFinales <= 0 Then Throw New ApplicationException(My.Resources.resDiscosAnalogicos.Error_iKmsFinales)
        If disco.KmsFinales < disco.KmsIniciales Then Throw New ApplicationException(My.Resources.resDiscosAnalogicos.Error_KmsMasGrandes)
    End Sub

    ''' <summary>
    ''' Rules are checked in the order below, and only the first failure is shown. Example of a disc
    ''' that passes the date rules: DiskStart at 22:00 on the 9th, the next activity also at 22:00,
    ''' DiskEnd at 06:00 on the 10th, with FechaInicial on the 10th.
    ''' </summary>
    Public Function IsValidToSave(ByVal dsk As Obrator.AnalogDisk.Disk) As Boolean
        Me.disco = dsk

        'No tiene suficientes actividades
        If disco.Actividades.Count < 3 Then
            MsgBox(My.Resources.resDiscosAnalogicos.Error_SinActividades, MsgBoxStyle.Exclamation)
            Return False
        End If

        'La primera actividad del disco ha de ser el inicio del disco
        If disco.Actividades.Item(0).ai <> AnalogDisk.Disk.Activity.eActivity.DiskStart Then
            MsgBox(My.Resources.resDiscosAnalogicos.Error_InicioDisco, MsgBoxStyle.Exclamation)
            Return False
        End If

        'La actividad de inicio y la de inicio de disco han de coincidir horariamente
        If disco.Actividades.Item(0).StartTime <> disco.Actividades.Item(1).StartTime Then
            MsgBox(My.Resources.resDiscosAnalogicos.Error_InicioDiscoActividad, MsgBoxStyle.Exclamation)
            Return False
        End If

        'La última actividad del disco ha de ser el fin del disco
        Dim iFinDisco = disco.Actividades.Count - 1
        If disco.Actividades.Item(iFinDisco).ai <> AnalogDisk.Disk.Activity.eActivity.DiskEnd Then
            MsgBox(My.Resources.resDiscosAnalogicos.Error_FinDisco, MsgBoxStyle.Exclamation)
            Return False
        End If

        Dim FechaInicioDelPrimeraActividad As DateTime = disco.Actividades.Item(0).StartTime.Date()
        Dim FechaInicioDelUltimaActividad As DateTime = disco.Actividades.Item(iFinDisco).StartTime.Date()
        Dim FechaInicialDelDisco As DateTime = disco.FechaInicial.Date

        ' A first activity dated the day before FechaInicial is accepted only when the last
        ' activity falls on FechaInicial. The reference date then moves back one day to the first
        ' activity's date, and the later checks and the overlap search use it.
        If FechaInicioDelPrimeraActividad <> FechaInicialDelDisco Then
            If FechaInicioDelUltimaActividad = FechaInicialDelDisco AndAlso FechaInicioDelPrimeraActividad = FechaInicialDelDisco.AddDays(-1) Then
                FechaInicialDelDisco = FechaInicialDelDisco.AddDays(-1)
            Else
                MsgBox(My.Resources.resDiscosAnalogicos.Error_FechaIncorrectaPrimeraActividad, MsgBoxStyle.Exclamation)
                Return False
            End If
        End If

        'La fecha de inicio de la última actividad ha de ser igual o un día más que la fecha inicial del disco
        If FechaInicioDelUltimaActividad < FechaInicialDelDisco Then
            MsgBox(My.Resources.resDiscosAnalogicos.Error_FechaIncorrectaUltimaActividad, MsgBoxStyle.Exclamation)
            Return False
        End If

        'La fecha de inicio de la última actividad ha de ser máximo un día más que la fecha inicial del disco
        If disco.Actividades.Item(iFinDisco).StartTime.Date > FechaInicialDelDisco.AddDays(1) Then
            MsgBox(My.Resources.resDiscosAnalogicos.Error_FechaIncorrectaUltimaActividad, MsgBoxStyle.Exclamation)
            Return False
        End If
        'La fecha de inicio de la última actividad ha de ser máximo un día más que la fecha de inicio de la primera actividad
        If disco.Actividades.Item(iFinDisco).StartTime.Date > disco.Actividades.Item(0).StartTime.Date().AddDays(1) Then
            MsgBox(My.Resources.resDiscosAnalogicos.Error_FechaIncorrectaUltimaActividad, MsgBoxStyle.Exclamation)
            Return False
        End If


        ' Valida que entre cada actividad del disco actividades del mismo tipo en el mismo dia
        Dim anterior As AnalogDisk.Disk.Activity
        Dim actual As AnalogDisk.Disk.Activity
        ' Two neighbouring activities of the same kind are rejected only when their FechaDisco
        ' dates match. The same kind on different days passes.
        For i As Integer = 1 To iFinDisco
            anterior = disco.Actividades.Item(i - 1)
            actual = disco.Actividades.Item(i)
            If anterior.ai = actual.ai Then
                If anterior.FechaDisco.Date() = actual.FechaDisco.Date() Then
                    MsgBox(My.Resources.resDiscosAnalogicos.Error_MultiplesActividadesIguales, MsgBoxStyle.Exclamation)
                    Return False
                End If
            End If
        Next

        ' Reads this driver's stored discs in a window of two days either side of the reference
        ' date. The save is rejected if any of them overlaps the span from the first to the last
        ' activity start. Any exception raised while reading or comparing is caught and discarded,
        ' and the method then returns True.
        Try
            Dim fechaInicioPrimeraActividad As DateTime = disco.Actividades.Item(0).StartTime
            Dim fechaInicioUltimaActividad As DateTime = disco.Actividades.Item(iFinDisco).StartTime
            Dim diasAntes = FechaInicialDelDisco.AddDays(-2)
            Dim diasDespues = FechaInicialDelDisco.AddDays(2)
            Dim Lista2Days As DigitalData.Reports.DiskCollection = _
                                DigitalData.Reports.DiskCollection.DoRead( _
                                    App.GetInstance().User, _
                                    False, _
                                    diasDespues, _
                                    diasAntes, _
                                    DigitalData.Dominio.Flota.TODAS, _
                                    disco.IdConductor, _
                                    DigitalData.Dominio.Flota.TODAS, _
                                    -1)

            For Each disk As DigitalData.Reports.Disk In Lista2Days
                ' A stored disc's times are its date plus second offsets, e.g. BeginSeconds 3600
                ' on the 10th gives 01:00 on the 10th.
                Dim fechaInicioDiskImportado As DateTime = disk.DateDisk().AddSeconds(disk.BeginSeconds)
                Dim fechaFinDiskImportado As DateTime = disk.DateDisk().AddSeconds(disk.EndSeconds)


                ' Intervals overlap when each starts no later than the other ends, so touching
                ' ends also count. Entries with Id -1 and the stored record of this same disc
                ' are not reported.
                If fechaFinDiskImportado >= fechaInicioPrimeraActividad Then
                    If fechaInicioDiskImportado <= fechaInicioUltimaActividad Then
                        If disk.Id <> -1 AndAlso disk.Id <> disco.IdDisco Then
                            MsgBox(My.Resources.resDiscosAnalogicos.Error_ActividadesSolapadas, MsgBoxStyle.Exclamation)
                            Return False
                        End If
                    End If
                End If
            Next

        Catch ex As Exception

        End Try

        Return True
    End Function

    Public Sub GrabarDisco(ByVal dsk As Obrator.AnalogDisk.Disk)
        Me.disco = dsk

        ' The delete and the imports share one transaction, so a failed import leaves the stored
        ' disc as it was.
        App.GetInstance().User.WorksDB.TransBegin()
        Try
            DigitalData.ImportFileTGD.DeleteAnalogDisc(App.GetInstance().User, disco.IdDisco)

            Dim NumCardsSlot As DigitalTacho.FileTGD.Dictionary.eCardSlotNumber = CType(0, DigitalTacho.FileTGD.Dictionary.eCardSlotNumber)

            'Solo hay un día con actividades: ordinario 
            If disco.getDiasConActividades = 1 Then
                DigitalData.ImportFileTGD.ImportAnalogDisc(App.GetInstance().User, App.GetInstance().User.IdOrg, _
                                disco.FechaInicial, disco.IdVehiculo, disco.IdConductor, NumCardsSlot, _
                                disco.getSegundosIniciales(), disco.getSegundosFinales(), _
                                disco.KmsIniciales, disco.KmsFinales, CByte(disco.PaisInicial), CByte(disco.RegionInicial), CByte(disco.PaisFinal), CByte(disco.RegionFinal), _
                                disco.getMinutosDisponibilidad(), disco.getMinutosTrabajo(), disco.getMinutosPausa(), disco.getMinutosConduccion(), _
                                disco.ActivityRecordCollection)

                'Disco con mas de un día con actividades: este caso se da con discos especiales.
            Else
                'Disco primer día. Guardar el disco
                Dim promedio As Integer = getPromedioKmsFinalesPrimerDia()
                ' Otherwise the first day is stored up to 23:59:59 and ends at an estimated
                ' odometer reading from getPromedioKmsFinalesPrimerDia. The second day starts from
                ' that estimate, so the two records together run from KmsIniciales to KmsFinales.
                ' Both records get the disc's initial and final country and region.
                DigitalData.ImportFileTGD.ImportAnalogDisc(App.GetInstance().User, App.GetInstance().User.IdOrg, _
                                disco.FechaInicial, disco.IdVehiculo, disco.IdConductor, NumCardsSlot, _
                                disco.getSegundosIniciales(), ULTIMO_SEGUNDO_DEL_DIA, _
                                disco.KmsIniciales, promedio, CByte(disco.PaisInicial), CByte(disco.RegionInicial), CByte(disco.PaisFinal), CByte(disco.RegionFinal), _
                                disco.getMinutosDisponibilidad(), disco.getMinutosTrabajo(), disco.getMinutosPausa(), disco.getMinutosConduccion(), _
                                disco.ActivityRecordCollection)

                ' The second-day record is written only when the disc's final seconds are above 0.
                ' Its minute totals are counted for FechaSegundoDia alone.
                If disco.getSegundosFinales > 0 Then
                    Dim FechaSegundoDia As DateTime = disco.FechaInicial.AddDays(1)
                    DigitalData.ImportFileTGD.ImportAnalogDisc(App.GetInstance().User, App.GetInstance().User.IdOrg, _
                                    FechaSegundoDia, disco.IdVehiculo, disco.IdConductor, NumCardsSlot, _
                                        PRIMER_SEGUNDO_DEL_DIA, disco.getSegundosFinales(), _
                                        promedio, disco.KmsFinales, CByte(disco.PaisInicial), CByte(disco.RegionInicial), CByte(disco.PaisFinal), CByte(disco.RegionFinal), _
                                        disco.getMinutosDisponibilidad(FechaSegundoDia), disco.getMinutosTrabajo(FechaSegundoDia), disco.getMinutosPausa(FechaSegundoDia), disco.getMinutosConduccion(FechaSegundoDia), _
                                        disco.ActivityRecordCollection)
                End If

            End If
            App.GetInstance().User.WorksDB.TransEnd(True)
        Catch ex As Exception
            ' CByte raises an OverflowException for country or region codes above 255. That
            ' failure also ends here and undoes the delete.
            App.GetInstance().User.WorksDB.TransEnd(False)
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Splits the distance by driving time: first-day driving minutes over all driving minutes,
    ''' times the kilometres driven, plus the start reading. Example: readings 1000 to 1300, with
    ''' 300 driving minutes of which 200 fall on the first day, give 200/300 × 300 + 1000 = 1200.
    ''' With no driving at all the start reading is returned, so the whole distance goes to the
    ''' second day. Math.Round rounds halves to even.
    ''' </summary>
    Private Function getPromedioKmsFinalesPrimerDia() As Integer

        Dim totalMinutesTrabajoPrimerDia As TimeSpan = getTotalTiempoConduccion()
        Dim totalMinutesTrabajoSoloPrimerDia As TimeSpan = getTotalTiempoConduccion(disco.FechaInicial)

        Dim totalKms As Integer = disco.KmsFinales - disco.KmsIniciales
        Dim kmsIniciales As Integer = disco.KmsIniciales

        If totalMinutesTrabajoPrimerDia.TotalMinutes = 0 Then Return kmsIniciales

        Dim promedio As Integer = Math.Round((totalMinutesTrabajoSoloPrimerDia.TotalMinutes / totalMinutesTrabajoPrimerDia.TotalMinutes) * totalKms + kmsIniciales)

        Return promedio
    End Function

    ''' <summary>
    ''' Adds the full DurationMinutes of every Drive activity on the disc, whatever its day.
    ''' </summary>
    Private Function getTotalTiempoConduccion() As TimeSpan
        Dim duracionTotal As Integer = 0

        For iteraA As Integer = 0 To disco.Actividades.Count - 1
            If disco.Actividades.Item(iteraA).ai = AnalogDisk.Disk.Activity.eActivity.Drive Then
                duracionTotal += disco.Actividades(iteraA).DurationMinutes
            End If
        Next
        Return TimeSpan.FromMinutes(duracionTotal)
    End Function

    ''' <summary>
    ''' Counts Drive minutes up to midnight at the end of dia. Activities before the last one
    ''' starting on or before dia count in full, and that last one counts only its part before
    ''' midnight; for example, a drive starting at 23:15 adds 45 minutes.
    ''' </summary>
    Private Function getTotalTiempoConduccion(ByVal dia As DateTime) As TimeSpan
        Dim duracionTotal As Integer = 0

        Dim iteraB As Integer = getUltimaActividadDelDia(dia)
        For iteraA As Integer = 0 To iteraB - 1
            If disco.Actividades.Item(iteraA).ai = AnalogDisk.Disk.Activity.eActivity.Drive Then
                duracionTotal += disco.Actividades(iteraA).DurationMinutes
            End If
        Next
        If disco.Actividades.Item(iteraB).ai = AnalogDisk.Disk.Activity.eActivity.Drive Then
            duracionTotal += DuracionHastalas24(disco.Actividades.Item(iteraB))
        End If

        Return TimeSpan.FromMinutes(duracionTotal)
    End Function

    ''' <summary>
    ''' Minutes from the activity's start to the following midnight. The TotalMinutes double is
    ''' converted implicitly to Integer, so leftover seconds are rounded.
    ''' </summary>
    Private Function DuracionHastalas24(ByVal act As AnalogDisk.Disk.Activity) As Integer
        Dim myTime As DateTime = act.StartTime
        Dim minutos As Integer = (myTime.Date().AddDays(1) - act.StartTime).TotalMinutes()
        Return minutos
    End Function

    ''' <summary>
    ''' Example: activities starting on the 9th at 20:00, the 9th at 23:00 and the 10th at 01:00,
    ''' with dia the 9th, stop the loop at index 2 and return 1. If every activity starts on or
    ''' before dia, the loop halts at the last index and Count − 2 is returned.
    ''' </summary>
    Private Function getUltimaActividadDelDia(ByVal dia As DateTime) As Integer
        Dim iteraB As Integer = 0
        ' Stops at the first activity starting after dia or at the last index, whichever
        ' comes first. The index before that is returned.
        Do While disco.Actividades.Item(iteraB).StartTime().Date() <= dia.Date And iteraB < disco.Actividades.Count - 1
            iteraB += 1
        Loop
        Return iteraB - 1
    End Function

End Class
