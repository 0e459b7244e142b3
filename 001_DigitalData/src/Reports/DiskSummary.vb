' Sums a driver's per-disk activity minutes into one record per disk date. DoRead loads the
' driver's disks within a date range through DiskCollection. It then merges disks that share a
' DiskDate by adding their drive, pause, manual pause, available and work minutes. The properties
' and constructor only hold those totals.
Namespace Reports

    Public Class DiskSummary

        Private _idXof As Integer
        Private _diskDate As DateTime
        Private _totalMinutesDrive As Int32
        Private _totalMinutesPause As Integer
        Private _totalMinutesPauseManual As Integer
        Private _totalMinutesAvailable As Int32
        Private _totalMinutesWork As Int32

        Public Property IdXof() As Integer
            Get
                Return _idXof
            End Get
            Set(ByVal value As Integer)
                _idXof = value
            End Set
        End Property

        Public Property DiskDate() As DateTime
            Get
                Return _diskDate
            End Get
            Set(ByVal value As DateTime)
                _diskDate = value
            End Set
        End Property

        Public Property TotalMinutesDrive() As Int32
            Get
                Return _totalMinutesDrive
            End Get
            Set(ByVal value As Int32)
                _totalMinutesDrive = value
            End Set
        End Property

        Public Property TotalMinutesPause() As Integer
            Get
                Return _totalMinutesPause
            End Get
            Set(ByVal value As Integer)
                _totalMinutesPause = value
            End Set
        End Property

        Public Property TotalMinutesPauseManual() As Integer
            Get
                Return _totalMinutesPauseManual
            End Get
            Set(ByVal value As Integer)
                _totalMinutesPauseManual = value
            End Set
        End Property

        Public Property TotalMinutesAvailable() As Int32
            Get
                Return _totalMinutesAvailable
            End Get
            Set(ByVal value As Int32)
                _totalMinutesAvailable = value
            End Set
        End Property

        Public Property TotalMinutesWork() As Int32
            Get
                Return _totalMinutesWork
            End Get
            Set(ByVal value As Int32)
                _totalMinutesWork = value
            End Set
        End Property

        ''' <summary>
        ''' Parameter order differs from field order: available and work come before the manual
        ''' pause total, which is last.
        ''' </summary>
        Public Sub New(ByVal idXof As Integer, ByVal diskDate As DateTime, ByVal totalMinutesDrive As Int32, ByVal totalMinutesPause As Integer, ByVal totalMinutesAvailable As Int32, ByVal totalMinutesWork As Int32, ByVal totalMinutesPauseManual As Integer)
            _idXof = idXof
            _diskDate = diskDate
            _totalMinutesDrive = totalMinutesDrive
            _totalMinutesPause = totalMinutesPause
            _totalMinutesAvailable = totalMinutesAvailable
            _totalMinutesWork = totalMinutesWork
            _totalMinutesPauseManual = totalMinutesPauseManual
        End Sub

        Public Shared Function DoRead(ByVal userInfo As UserInfo, ByVal idXof As Integer, ByVal _OnlyDiscosConTarjeta As Boolean,
                                        ByVal fechaInicial As DateTime, ByVal fechaFinal As DateTime) As List(Of DiskSummary)

            Dim discos As DiskCollection
            Dim resultado As List(Of DiskSummary) = New List(Of DiskSummary)()

            ' An id of -1 returns an empty list without querying.
            If idXof = -1 Then Return resultado

            ' Only the driver id, card flag and date range vary here; both fleet arguments are
            ' Flota.TODAS and the last argument is -1.
            discos = DiskCollection.DoRead(userInfo, _OnlyDiscosConTarjeta, fechaInicial, fechaFinal, Dominio.Flota.TODAS, idXof, Dominio.Flota.TODAS, -1)


            If discos Is Nothing Then Return resultado

            Dim encontrado As Boolean
            For Each oDisk As Disk In discos
                encontrado = False
                ' Linear search over the totals built so far: the first disk of a date creates its
                ' entry, and later disks of the same date add into it. Example: disks of one date
                ' with 120 and 90 drive minutes give one entry with 210. Cost grows with the
                ' number of disks times the number of distinct dates.
                For i As Integer = 0 To resultado.Count - 1
                    ' DateTime equality also compares the time of day, so two disks merge only
                    ' when their DateDisk values match exactly.
                    If resultado(i).DiskDate = oDisk.DateDisk Then
                        resultado(i).TotalMinutesAvailable += oDisk.TotalMinutesAvailable
                        resultado(i).TotalMinutesDrive += oDisk.TotalMinutesDrive
                        resultado(i).TotalMinutesPause += oDisk.TotalMinutesPause
                        resultado(i).TotalMinutesWork += oDisk.TotalMinutesWork
                        resultado(i).TotalMinutesPauseManual += oDisk.TotalMinutesPauseManual

                        encontrado = True
                        Exit For
                    End If
                Next

                ' A new entry takes the IdXOF of the first disk seen for that date, and list order
                ' follows first appearance in the collection.
                If Not encontrado Then resultado.Add(New DiskSummary(oDisk.IdXOF, oDisk.DateDisk, oDisk.TotalMinutesDrive, oDisk.TotalMinutesPause, oDisk.TotalMinutesAvailable, oDisk.TotalMinutesWork, oDisk.TotalMinutesPauseManual))

            Next

            Return resultado
        End Function


    End Class

End Namespace
