' Stores a night window per country as seconds since midnight and uses it to total, for one day's
' list of activity change points, the minutes of each activity that fall inside that window.
' NightTimeCollection holds one NightTime per country numeric code, filled through Add with either
' a country string code or a "*" wildcard for all countries, and adding a country again overwrites
' its window. NightTimeTempActivities keeps a reference to such a collection and is reset with
' Clear for each IdDSK. It then receives change points through Add, and DoCalculate walks
' consecutive pairs, splitting each gap against the chosen country's window. A window only counts
' when it spans midnight, with its start later than its finish.
Imports DigitalTacho.FileTGD
Imports DigitalTacho.FileTGD.Dictionary
Imports DigitalTacho.FileTGD.Common

Namespace Dictionary
    ''' <summary>
    ''' One country's night window, both ends in seconds since midnight. The fields are Friend so
    ''' that NightTimeCollection.pSetValue can overwrite them in place when the same country is
    ''' added again.
    ''' </summary>
    Public Class NightTime
        Private m_Country As Country = Nothing
        Friend m_StartSeconds As Integer = 0
        Friend m_FinishSeconds As Integer = 0
        Friend Sub New(ByVal _Country As Country, ByVal _StartSeconds As Integer, ByVal _FinishSeconds As Integer)
            m_Country = _Country
            m_StartSeconds = _StartSeconds
            m_FinishSeconds = _FinishSeconds

        End Sub

        Public ReadOnly Property Country() As Country
            Get
                Return m_Country
            End Get
        End Property
        Public ReadOnly Property StartSeconds() As Integer
            Get
                Return m_StartSeconds
            End Get
        End Property
        Public ReadOnly Property FinishSeconds() As Integer
            Get
                Return m_FinishSeconds
            End Get
        End Property
        ''' <summary>
        ''' True only for a window that wraps midnight, such as start 79200 (22:00) and finish 21600
        ''' (06:00). Equal ends, or a start before the finish, make the country ignored by
        ''' DoCalculate, IsCountryAnalizable, IsExistValues and the SQL list.
        ''' </summary>
        Public ReadOnly Property IsValidate() As Boolean
            Get
                Return m_StartSeconds > m_FinishSeconds
            End Get
        End Property
    End Class
    ''' <summary>
    ''' Array-backed list with at most one entry per country numeric code, which pSetValue enforces.
    ''' m_MaxItems is the real count, while the array starts with one empty slot.
    ''' </summary>
    Public Class NightTimeCollection
        Private m_Item() As NightTime
        Private m_MaxItems As Integer = 0
        Public Sub New()
            ReDim m_Item(0)
            m_MaxItems = 0

        End Sub
        Public ReadOnly Property Count() As Integer
            Get
                Return m_MaxItems
            End Get
        End Property
        ''' <summary>
        ''' The index isn't checked against Count, so on an empty collection index 0 returns
        ''' Nothing.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal _Index As Integer) As NightTime
            Get
                Return m_Item(_Index)
            End Get
        End Property
        ''' <summary>
        ''' Linear search by numeric code that returns -1 when the code is absent. Because codes are
        ''' unique, the first match is the only one.
        ''' </summary>
        Friend Function GetIndexOf(ByVal _CountryNumericCode As Byte) As Integer
            For i As Integer = 0 To m_MaxItems - 1
                If m_Item(i).Country.NumericCode = _CountryNumericCode Then Return i
            Next
            Return -1
        End Function
        ''' <summary>
        ''' False both when the country has no entry and when its window doesn't wrap midnight.
        ''' </summary>
        Public Function IsCountryAnalizable(ByVal _CountryNumericCode As Byte) As Boolean
            For i As Integer = 0 To m_MaxItems - 1
                If m_Item(i).Country.NumericCode = _CountryNumericCode Then Return m_Item(i).IsValidate
            Next
            Return False
        End Function
        ' Devuelve los codigo Numericos de cada nación. Para utilizarlos en un SQLSELECT
        Public Function GetStringCountryCodeInSQL() As String
            ' Only valid windows contribute. With codes 5 and 12 valid, the loop builds "5,12,"
            ' and the trim below returns "5,12". With none valid, an empty string comes back.
            Dim outPut As String = String.Empty
            For i As Integer = 0 To m_MaxItems - 1
                With m_Item(i)
                    If .IsValidate Then outPut += CStr(.Country.NumericCode) & ","
                End With
            Next
            If outPut.Length > 0 Then outPut = outPut.Substring(0, outPut.Length - 1) 'Quitamos la última coma.
            Return outPut
        End Function
        ' Indica si hay valores cargados disponibles... y superior a 'cero'
        Public Function IsExistValues() As Boolean
            ' True when at least one country's window wraps midnight, which is exactly when
            ' GetStringCountryCodeInSQL returns a non-empty string.
            If m_MaxItems > 0 Then
                For i As Integer = 0 To m_MaxItems - 1
                    If m_Item(i).IsValidate Then Return True
                Next
            End If
            Return False
        End Function

        ''' <summary>
        ''' Wildcard and single-country entries both go through pSetValue, so call order matters. A
        ''' country added after "*" overrides just that country, while a "*" added later overwrites
        ''' every country already set.
        ''' </summary>
        Public Overloads Sub Add(ByVal _Pais2 As String, ByVal _StartSeconds As Integer, ByVal _FinishSeconds As Integer)
            ' Pais2: 2°,5° en la nomeclatura 
            ' ver documento "EuropeanRegulations.pdf" o "EuropeanRegulations.xml" (ir al final)
            Dim mCountry As Country
            If _Pais2 = "*" OrElse _Pais2 = "**" Then ' Comodin "*" Significa que se carga en memoria el mismo valor para todos los paises
                For i As Integer = 0 To Countries.Count - 1
                    mCountry = Countries.Item(i)
                    pSetValue(mCountry, _StartSeconds, _FinishSeconds)
                Next
            Else
                mCountry = GetCountryFromStringCode2(_Pais2)
                ' Codes that GetCountryFromStringCode2 can't resolve are dropped without any
                ' error.
                If mCountry Is Nothing Then Exit Sub
                pSetValue(mCountry, _StartSeconds, _FinishSeconds)
            End If

        End Sub
        ''' <summary>
        ''' Updates the window of an existing entry with the same numeric code; otherwise it grows
        ''' the array by one and appends. The count is raised only after the new slot is filled.
        ''' </summary>
        Private Sub pSetValue(ByVal _Country As Country, ByVal _StartSeconds As Integer, ByVal _FinishSeconds As Integer)
            For i As Integer = 0 To m_MaxItems - 1
                If m_Item(i).Country.NumericCode = _Country.NumericCode Then
                    m_Item(i).m_StartSeconds = _StartSeconds
                    m_Item(i).m_FinishSeconds = _FinishSeconds
                    Exit Sub
                End If
            Next
            Dim m As NightTime = New NightTime(_Country, _StartSeconds, _FinishSeconds)
            ReDim Preserve m_Item(m_MaxItems)
            m_Item(m_MaxItems) = m
            m_MaxItems += 1
        End Sub

    End Class
    ''' <summary>
    ''' Collects one day's activity change points for a single IdDSK and turns them into
    ''' per-activity night minutes. The NightTimeCollection passed in is kept by reference, so
    ''' windows added to it later are still seen by DoCalculate.
    ''' </summary>
    Public Class NightTimeTempActivities
        ''' <summary>
        ''' One change point: the activity that begins at BeginSeconds, compared directly with the
        ''' window ends, lasts until the next entry's BeginSeconds.
        ''' </summary>
        Private Structure tACT
            Public BeginSeconds As Integer
            Public Activity As eActivitatInfo
            Public IsManual As Boolean
        End Structure
        Private m_ACT() As tACT
        Private m_MaxACT As Integer = 0
        Private m_IdDSK As Integer = 0
        Private m_NightTimes As NightTimeCollection = Nothing
        Public Sub New(ByVal _NightTimes As NightTimeCollection)
            m_NightTimes = _NightTimes
        End Sub
        ''' <summary>
        ''' Starts a new day by resetting the count. The IdDSK is only stored and reported back
        ''' through the IdDSK property.
        ''' </summary>
        Public Sub Clear(ByVal _IdDSK As Integer)
            m_IdDSK = _IdDSK
            m_MaxACT = 0
            ReDim m_ACT(0)
        End Sub
        ''' <summary>
        ''' Entries are kept in call order, and DoCalculate subtracts consecutive BeginSeconds, so
        ''' they must be added in ascending time.
        ''' </summary>
        Public Sub Add(ByVal _BeginSeconds As Integer, ByVal _Activity As eActivitatInfo, ByVal _IsManual As Boolean)
            ReDim Preserve m_ACT(m_MaxACT)
            m_ACT(m_MaxACT).BeginSeconds = _BeginSeconds
            m_ACT(m_MaxACT).Activity = _Activity
            m_ACT(m_MaxACT).IsManual = _IsManual
            m_MaxACT += 1
        End Sub
        Public ReadOnly Property Count() As Integer
            Get
                Return m_MaxACT
            End Get
        End Property
        Public ReadOnly Property IdDSK() As Integer
            Get
                Return m_IdDSK
            End Get
        End Property
        ''' <summary>
        ''' Each gap between two consecutive change points is credited to the earlier point's
        ''' activity, limited to the part inside the night window; manual pauses are also added to
        ''' index 4. Time after the last entry is never counted, because every gap needs a following
        ''' entry.
        ''' </summary>
        Public Function DoCalculate(ByVal _CountryNumericCode As Byte) As Integer()
            ' Las datos actividades serán cargados con respecto al "_CountryNumericCode"
            ' En caso de existir datos de periodo nocturno
            ' En el Array se asignan la cantidad de minutos respecto a la actividad
            ' m_ResultOfActivityCalc(0) = Minutos "desconocido"
            ' m_ResultOfActivityCalc(1) = Minutos "Conduccio"
            ' m_ResultOfActivityCalc(2) = Minutos "Disponibilidad"
            ' m_ResultOfActivityCalc(3) = Minutos "Trabajo"
            ' m_ResultOfActivityCalc(4) = Minutos "Nocturnidad"
            Dim Result(4) As Integer
            For i As Integer = 0 To 4
                Result(i) = 0
            Next
            If m_MaxACT = 0 Then
                ' Es posible que no existan. Para estos casos devolve'mos el array a 'cero'
                Return Result
            End If
            Dim BeginHourX As Integer
            ' A country without an entry, or with a window that doesn't wrap midnight, gives all
            ' zeros.
            Dim IndexOfNigthTime As Integer = m_NightTimes.GetIndexOf(_CountryNumericCode)
            If IndexOfNigthTime = -1 Then Return Result
            Dim nt As NightTime = m_NightTimes(IndexOfNigthTime)
            If nt.IsValidate = False Then
                ' Es posible que no existan. Para estos casos devolve'mos el array a 'cero'
                Return Result
            End If
            Dim LastActivity As eActivitatInfo
            Dim LastIsManual As Boolean = False
            Dim LastBeginSeconds As Integer
            Dim DifMinutes As Integer
            Dim LastSEG As Byte '1:InPreviousNigthTime; 2:InNigthTime 0:Other
            Dim ActualSEG As Byte 'Actual SEG
            For i As Integer = 0 To m_MaxACT - 1
                BeginHourX = m_ACT(i).BeginSeconds
                ' With the window 22:00–06:00 (start 79200, finish 21600): 05:00 is 18000, SEG 1;
                ' 07:00 is 25200, SEG 0; 23:00 is 82800, SEG 2. Since a valid finish is below its
                ' start, the three cases never overlap.
                If BeginHourX <= nt.FinishSeconds Then
                    ActualSEG = 1
                ElseIf BeginHourX >= nt.StartSeconds Then
                    ActualSEG = 2
                Else
                    ActualSEG = 0
                End If
                If i > 0 Then
                    ' Gaps whose two ends are both daytime (0 to 0) add nothing. With ascending
                    ' input, the possible pairs are 1-1, 1-0, 1-2, 0-2 and 2-2.
                    If LastSEG > 0 OrElse ActualSEG > 0 Then
                        If LastSEG = ActualSEG Then
                            ' Se mantiene el mismo estado [Fuera o dentro del periodo nocturno]
                            DifMinutes = pConvertSecondsToMinutes(BeginHourX - LastBeginSeconds)

                            ' The activity value is used directly as the array index, so it must
                            ' lie in 0 to 4.
                            Result(LastActivity) += DifMinutes
                            If LastActivity = eActivitatInfo.Pausa_Descans Then
                                If LastIsManual = True Then Result(4) += DifMinutes
                            End If
                        Else
                            ' For 1-0 and 1-2 pairs, only the part up to the window's finish
                            ' counts. From 05:00 driving to 07:00, 21600 - 18000 = 3600 seconds go
                            ' to driving.
                            If LastSEG = 1 Then
                                ' Antes (La ultima fecha) estábamos en el periodo nocturno (y ahora no)
                                DifMinutes = pConvertSecondsToMinutes(nt.FinishSeconds - LastBeginSeconds)

                                Result(LastActivity) += DifMinutes
                                If LastActivity = eActivitatInfo.Pausa_Descans Then
                                    If LastIsManual = True Then Result(4) += DifMinutes
                                End If
                            End If
                            ' For 0-2 and 1-2 pairs, only the part after the window's start
                            ' counts. From 07:00 work to 23:00, 82800 - 79200 = 3600 seconds go to
                            ' work. A 1-2 pair gets both pieces and skips the daytime between
                            ' them.
                            If ActualSEG = 2 Then
                                ' Antes (La ultima fecha) NO estábamos en el periodo nocturno (y ahora SI) 
                                DifMinutes = pConvertSecondsToMinutes(BeginHourX - nt.StartSeconds)

                                Result(LastActivity) += DifMinutes
                                If LastActivity = eActivitatInfo.Pausa_Descans Then
                                    If LastIsManual = True Then Result(4) += DifMinutes
                                End If
                            End If
                        End If
                    End If
                End If
                ' Remembered for the next gap, which is always credited to the activity that began
                ' at this point.
                LastBeginSeconds = BeginHourX
                LastActivity = m_ACT(i).Activity
                LastIsManual = m_ACT(i).IsManual
                LastSEG = ActualSEG
            Next
            Return Result
        End Function
        ''' <summary>
        ''' Each gap is converted on its own before being summed, so rounding follows
        ''' Common.ConvertSecondsToMinutes once per gap.
        ''' </summary>
        Private Shared Function pConvertSecondsToMinutes(ByVal _Seconds As Integer) As Integer
            Return Common.ConvertSecondsToMinutes(_Seconds)
        End Function

    End Class
End Namespace
