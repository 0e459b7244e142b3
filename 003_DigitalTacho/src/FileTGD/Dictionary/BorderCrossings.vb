' Wraps tachograph border-crossing records and reads the card's cyclic block of them.
' BorderCrossingItemReport presents either a card record or a vehicle-unit record through one set
' of read-only properties, and it uses the card record whenever one was supplied.
' BorderCrossings.DoRead checks the buffer against the record count in
' ApplicationIdentificationG2V2 and takes the two-byte index at its start. It then walks the fixed
' 17-byte slots from the one after that index round to the index itself, so the item list ends
' with the indexed slot. Slots that the record parser rejects are left out.
Imports Ixtavex.Common
Namespace FileTGD.Dictionary
'''<summary>
''' Identifica un registro de cruce de frontera realizado por el vehículo
'''</summary>
Public Class BorderCrossingItemReport

    ''' <summary>
    ''' Set only by the card-record constructor; every property tests this field first.
    ''' </summary>
    Private m_BorderCrossing As CardBorderCrossingRecord = Nothing
    ''' <summary>
    ''' Set only by the vehicle-unit constructor; properties read it only when m_BorderCrossing is
    ''' Nothing.
    ''' </summary>
    Private m_vuBorderCrossing As vuBorderCrossingRecord = Nothing

    Sub New(ByVal _BorderCrossing As CardBorderCrossingRecord)
        m_BorderCrossing = _BorderCrossing
    End Sub

    Sub New(ByVal _BorderCrossing As vuBorderCrossingRecord)
        m_vuBorderCrossing = _BorderCrossing
    End Sub


    ''' <summary>
    ''' pais de partida
    ''' </summary>
    Public ReadOnly Property CountryLeft As Country
        Get
            If m_BorderCrossing Is Nothing Then
                Return m_vuBorderCrossing.CountryLeft
            Else
                Return m_BorderCrossing.CountryLeft
            End If
        End Get
    End Property

    ''' <summary>
    ''' pais de llegada
    ''' </summary>
    Public ReadOnly Property CountryEntered As Country
        Get
            If m_BorderCrossing Is Nothing Then
                Return m_vuBorderCrossing.CountryEntered
            Else
                Return m_BorderCrossing.CountryEntered
            End If
        End Get
    End Property

    ''' <summary>
    ''' KM cumulativos
    ''' </summary>
    Public ReadOnly Property Kms As Integer
        Get
            If m_BorderCrossing Is Nothing Then
                ' The vehicle-unit value goes through CInt so both sources give an Integer.
                Return CInt(m_vuBorderCrossing.Kms)
            Else
                Return m_BorderCrossing.Kms
            End If
        End Get
    End Property

    ''' <summary>
    ''' Accuracy
    ''' </summary>
    Public ReadOnly Property Accuracy As Byte
        Get
            Dim aux As GNSSPlaceRecord = Nothing

            If m_BorderCrossing Is Nothing Then
                aux = m_vuBorderCrossing.GNSSPlaceAuthRecord
            Else
                aux = m_BorderCrossing.GNSSPlaceAuthRecord
            End If
            ' A missing GNSS place record yields 0 instead of throwing.
            If aux Is Nothing Then
                Return 0
            Else
                Return aux.GNSSAccuracy
            End If
        End Get
    End Property
    ''' <summary>
    ''' Hora Fecha de GPS
    ''' </summary>
    Public ReadOnly Property DateGNSS As DateTime
        Get
            Dim aux As GNSSPlaceRecord = Nothing
            If m_BorderCrossing Is Nothing Then
                aux = m_vuBorderCrossing.GNSSPlaceAuthRecord
            Else
                aux = m_BorderCrossing.GNSSPlaceAuthRecord
            End If
            ' Without a GNSS place record the sentinel Constants.DateNull is returned, so callers
            ' compare against it rather than expecting an exception.
            If aux Is Nothing Then
                Return Constants.DateNull
            Else
                Return aux.Time
            End If
        End Get
    End Property

    ''' <summary>
    ''' Latitud de GPS
    ''' </summary>
    Public ReadOnly Property Latitude As String
        Get
            Dim aux As GNSSPlaceRecord = Nothing
            If m_BorderCrossing Is Nothing Then
                aux = m_vuBorderCrossing.GNSSPlaceAuthRecord
            Else
                aux = m_BorderCrossing.GNSSPlaceAuthRecord
            End If
            ' Both the GNSS record and its coordinates must exist, otherwise an empty string
            ' stands for no position.
            If aux Is Nothing OrElse aux.GeoCoodinates Is Nothing Then
                Return String.Empty
            Else
                Return aux.GeoCoodinates.LatitudeFormatDMS
            End If
        End Get
    End Property
    ''' <summary>
    ''' Longitud de GPS
    ''' </summary>
    Public ReadOnly Property Longitude As String
        Get
            Dim aux As GNSSPlaceRecord = Nothing
            If m_BorderCrossing Is Nothing Then
                aux = m_vuBorderCrossing.GNSSPlaceAuthRecord
            Else
                aux = m_BorderCrossing.GNSSPlaceAuthRecord
            End If
            If aux Is Nothing OrElse aux.GeoCoodinates Is Nothing Then
                Return String.Empty
            Else
                Return aux.GeoCoodinates.LongitudeFormatDMS
            End If
        End Get
    End Property

    Public ReadOnly Property GNSSAuthentication As Boolean
        Get
            Dim aux As GNSSPlaceRecord = Nothing
            If m_BorderCrossing Is Nothing Then
                aux = m_vuBorderCrossing.GNSSPlaceAuthRecord
            Else
                aux = m_BorderCrossing.GNSSPlaceAuthRecord
            End If
            ' Authentication reads False when the GNSS record is missing and also when it has no
            ' coordinates, whatever its status says.
            If aux Is Nothing OrElse aux.GeoCoodinates Is Nothing Then
                Return False
            Else
                If aux.AuthenticationStatus = ePositionAuthenticationStatus.AUTENTICADO Then
                    Return True
                End If
                Return False
            End If
        End Get
    End Property


End Class

'''<summary>
''' Colección de registros de cruce de fronteras
'''</summary>
Public Class BorderCrossings
    ''' <summary>
    ''' Slot index read from the first two bytes; DoRead accepts only values from 0 to
    ''' noOfBorderCrossingRecords - 1.
    ''' </summary>
    Private m_FirstRecord As Integer = 0
    Private m_items As New List(Of CardBorderCrossingRecord)

    ''' <summary>
    ''' Borra un elemento
    ''' </summary>
    Public Sub DeleteItem(ByVal index As Integer)
        ' The index is a position in the read order built by DoRead, not a slot number on the
        ' card; List.RemoveAt throws ArgumentOutOfRangeException outside the list.
        m_items.RemoveAt(index)
    End Sub

    ''' <summary>
    ''' Returns the live list, so callers that add or remove items change this object directly.
    ''' </summary>
    Public ReadOnly Property Items As List(Of CardBorderCrossingRecord)
        Get
            Return m_items
        End Get
    End Property

    Public ReadOnly Property FirstRecord As Integer
        Get
            Return m_FirstRecord
        End Get
    End Property

#Region "funciones privadas"
    Friend Shared Function DoRead(ByVal vDatos As Byte(), ByVal _tAppDCV2 As ApplicationIdentificationG2V2) As BorderCrossings

        Dim lenFirstRecord As Byte = 2
        Dim lenRecord As Integer = 17
        If _tAppDCV2 Is Nothing Then Throw New Exception("'Border Crossings': " & String.Format(My.Resources.Errors.SegmentoSinCapturarFormat, "'ApplicationIdentificationG2V2'"))
        If _tAppDCV2.noOfBorderCrossingRecords <= 0 Then Throw New Exception("'Border Crossings': " & String.Format(My.Resources.Errors.ValorXSegmentoYSinValorFormat, "'noOfBorderCrossingRecords'", "'ApplicationIdentificationG2V2'"))
        ' Expected length is the record count times 17 plus the two index bytes; 4 records need
        ' exactly 70 bytes.
        If vDatos.Length <> _tAppDCV2.noOfBorderCrossingRecords * lenRecord + lenFirstRecord Then Throw New Exception("'Border Crossings': " & My.Resources.Errors.LongitudIncorrecta)
        Dim bf As New BytesFunction(vDatos)
        Dim nPos As Integer
        Dim tDatos As New BorderCrossings()

        'Aqui, esos dos primeros bytes es un INDEX que indica cual es el PRIMER REGISTRO aun no sobreescrito
        tDatos.m_FirstRecord = BytesConvert.BytesToUInt16(bf.GetBytes(0, lenFirstRecord), 0)
        ' The index must name an existing slot, so with 4 records only 0 to 3 pass.
        If tDatos.m_FirstRecord < 0 Or tDatos.m_FirstRecord > _tAppDCV2.noOfBorderCrossingRecords - 1 Then Throw New Exception("'Border Crossings': " & My.Resources.Errors.PosicionActualIncorrecta)

        Dim nI As Integer
        ' First pass reads the slots after the index up to the last slot; with 4 records and index
        ' 1 it visits slots 2 and 3 at offsets 36 and 53.
        For nI = tDatos.FirstRecord + 1 To _tAppDCV2.noOfBorderCrossingRecords - 1
            'El 1er registro es el primer byte del dato (excluyendo los dos bytes del indice del primer registro tambien...)
            nPos = nI * lenRecord + lenFirstRecord
            wf_ReadOne(nPos, bf, tDatos)
        Next
        ' Second pass wraps to slot 0 and ends on the indexed slot; in the same example it reads
        ' slots 0 and 1 at offsets 2 and 19.
        For nI = 0 To tDatos.FirstRecord
            'El 1er registro es el primer byte del dato (excluyendo los dos bytes del indice del primer registro tambien...)
            nPos = nI * lenRecord + lenFirstRecord
            wf_ReadOne(nPos, bf, tDatos)
        Next
        Return tDatos
    End Function

    ''' <summary>
    ''' Cuts one 17-byte slot at nPos and appends the parsed record only when its DoRead returns
    ''' True, so rejected slots leave no gaps in Items.
    ''' </summary>
    Private Shared Sub wf_ReadOne(ByVal nPos As Integer, ByVal oBuffer As BytesFunction, ByVal oNew As BorderCrossings)
        Dim lenRecord As Integer = 17
        Dim tRead As Byte() = oBuffer.GetBytes(nPos, lenRecord)
        Dim oRegistro As New CardBorderCrossingRecord
        If oRegistro.DoRead(tRead) Then
            If Not oNew.m_items Is Nothing Then
                oNew.m_items.Add(oRegistro)
            End If
        End If
    End Sub

#End Region

End Class
End Namespace
