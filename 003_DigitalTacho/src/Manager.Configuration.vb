' Holds the settings used to send read card files to a remote endpoint, reached through
' Manager.Config. SetInfoTachoG2 stores the URL, origin and hardware number, then calls
' pLoadConfig. pLoadConfig uses those values to request the server configuration when both the
' origin and the URL are set. SendFile uploads a file only when ConfigServer lists the current
' origin with the file's generation. MinutsRangPlaces supplies a fixed list of minute values that
' is built the first time it is read.
Partial Public Class Manager
    Public Class Configuration

        Public Class ResultConfig
            Public Class ConfigSendReadCard
                Public Origen As Byte
                Public Versions As New List(Of FileTGD.Dictionary.eGenerationTacho)
            End Class
            Public SendReadCard As New List(Of ConfigSendReadCard)
        End Class

        Private m_ConfigServer As ResultConfig = Nothing
        Public ReadOnly Property ConfigServer As ResultConfig
            Get
                Return m_ConfigServer
            End Get
        End Property
        Private m_MinutsRangPlaces As List(Of Integer) = Nothing
        Private m_UrlObratorSignatureG2 As String = String.Empty
        Private m_Origen As Byte = 0
        Private m_HardwareNumber As String = String.Empty


        ''' <summary>
        ''' Runs only when HasInfoTachoG2 holds, sending a request with query t=1 and
        ''' m_ConfigServer. Otherwise ConfigServer keeps whatever value it already has.
        ''' </summary>
        Private Sub pLoadConfig()
            If HasInfoTachoG2 Then
                Util.JSONRequest.MyWebClient.UploadBytes(UrlObratorSignatureG2 + "?t=1", Nothing, m_ConfigServer)
            End If
        End Sub
        Friend Sub SendFile(ByVal _PathFileName As String, ByVal _Generation As FileTGD.Dictionary.eGenerationTacho)
            Try
                ' Returns without doing anything when no server configuration is held or the path
                ' is empty or does not exist.
                If ConfigServer Is Nothing OrElse String.IsNullOrEmpty(_PathFileName) OrElse Not System.IO.File.Exists(_PathFileName) Then Exit Sub
                If ConfigServer.SendReadCard.Count > 0 Then
                    Dim lVersion As Boolean = False
                    ' Matches on the origin of the shared Manager.Config instance, not on this
                    ' instance's own fields.
                    For Each itConfig As ResultConfig.ConfigSendReadCard In Manager.Config.ConfigServer.SendReadCard
                        If itConfig.Origen = Manager.Config.Origen Then
                            For Each gen As FileTGD.Dictionary.eGenerationTacho In itConfig.Versions
                                If gen = _Generation Then
                                    lVersion = True
                                    ' The query carries t=2, then the hardware number, origin and
                                    ' generation, with the enum formatted by String.Format.
                                    Dim lUrl As New Uri(String.Format("{0}?t=2&h={1}&o={2}&g={3}", UrlObratorSignatureG2, HardwareNumber, Origen, _Generation))
                                    ' Starts an asynchronous upload, so SendFile returns before
                                    ' the upload finishes. The upload happens at most once, for
                                    ' the first entry that matches both origin and generation.
                                    Util.JSONRequest.MyWebClient.UploadFileAsync(lUrl, _PathFileName)
                                    Exit For
                                End If
                            Next
                            If lVersion Then Exit For
                        End If
                    Next
                End If
            Catch ex As Exception

            End Try

        End Sub
        ''' <summary>
        ''' Built on the first read: 5, then 60 to 780 in steps of 60, giving 14 values. The same
        ''' list object is returned afterwards, so any changes a caller makes to it remain.
        ''' </summary>
        Public ReadOnly Property MinutsRangPlaces() As List(Of Integer)
            Get
                If m_MinutsRangPlaces Is Nothing Then
                    m_MinutsRangPlaces = New List(Of Integer)
                    m_MinutsRangPlaces.Add(5)
                    m_MinutsRangPlaces.Add(60)
                    m_MinutsRangPlaces.Add(120)
                    m_MinutsRangPlaces.Add(180)
                    m_MinutsRangPlaces.Add(240)
                    m_MinutsRangPlaces.Add(300)
                    m_MinutsRangPlaces.Add(360)
                    m_MinutsRangPlaces.Add(420)
                    m_MinutsRangPlaces.Add(480)
                    m_MinutsRangPlaces.Add(540)
                    m_MinutsRangPlaces.Add(600)
                    m_MinutsRangPlaces.Add(660)
                    m_MinutsRangPlaces.Add(720)
                    m_MinutsRangPlaces.Add(780)
                End If
                Return m_MinutsRangPlaces
            End Get
        End Property
        Public Sub SetModeVeatd()

        End Sub

        Friend ReadOnly Property UrlObratorSignatureG2() As String
            Get
                Return m_UrlObratorSignatureG2
            End Get
        End Property


        Friend ReadOnly Property Origen() As Byte
            Get
                Return m_Origen
            End Get
        End Property
        Friend ReadOnly Property HasInfoTachoG2() As Boolean
            Get
                ' Origen is a Byte, so the first test is true only when it is 0.
                If Origen <= 0 OrElse String.IsNullOrEmpty(UrlObratorSignatureG2) Then Return False
                Return True
            End Get
        End Property
        Friend ReadOnly Property HardwareNumber() As String
            Get
                Return m_HardwareNumber
            End Get
        End Property
        ''' <summary>
        ''' The values must be stored before pLoadConfig runs, because it reads them through
        ''' HasInfoTachoG2 and UrlObratorSignatureG2.
        ''' </summary>
        Public Sub SetInfoTachoG2(ByVal _URL As String, ByVal _Origen As Byte, ByVal _HardwareNumber As String)
            m_UrlObratorSignatureG2 = _URL
            m_Origen = _Origen
            m_HardwareNumber = _HardwareNumber
            ' Each call replaces all three values and requests the configuration again with them.
            pLoadConfig()
        End Sub
    End Class
End Class
