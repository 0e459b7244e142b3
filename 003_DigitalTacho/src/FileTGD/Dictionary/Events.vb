' Reads the card's event and fault blocks into EventFaultRecordCollection lists. Both readers
' treat the buffer as a grid of 24-byte records grouped by entry index. All types for entry 0 come
' first, then all types for entry 1, and so on, with the number of types per group taken from
' ApplicationIdentification. Each record is parsed with the tachograph generation and kept only if
' its parser accepts it.
Imports Ixtavex.Common
Namespace FileTGD.Dictionary
Public Class EventsData
    Private m_items As EventFaultRecordCollection = New EventFaultRecordCollection

    Public ReadOnly Property Items As EventFaultRecordCollection
        Get
            Return m_items
        End Get
    End Property

    Friend Sub New()
    End Sub


#Region "Funciones privadas de lectura"
    Friend Shared Function DoRead(ByVal vDatos As Byte(), ByVal tAppDC As ApplicationIdentification, ByVal _Generation As eGenerationTacho) As EventsData
        'El tamaño de un registro es  =             24
        If tAppDC Is Nothing Then Throw New Exception(String.Format(My.Resources.Errors.SegmentoSinCapturarFormat, "'ApplicationIdentification'"))
        If tAppDC.noOfEventsPerType <= 0 Then Throw New Exception(String.Format(My.Resources.Errors.ValorXSegmentoYSinValorFormat, "'noOfEventsPerType'", "'ApplicationIdentification'"))
        ' Groups per buffer: 6 for G1 and 11 for G2; any other generation value keeps 6.
        Dim LenRecordLastEntry As Integer = 6 'Con G1, cada registro de evento ocupa 24 bytes y cada tipo de evento tiene 6 entradas que se
        If _Generation = eGenerationTacho.G2 Then LenRecordLastEntry = 11 'saven junto en un valor. Con G2 se añaden 5 entradas
        Dim LenRecord As Integer = 24 'byte
        Dim nTotNoOfEventsPerTypeG1 As Integer
        If _Generation = eGenerationTacho.G1 Then
            nTotNoOfEventsPerTypeG1 = tAppDC.noOfEventsPerType * LenRecord * LenRecordLastEntry
            If vDatos.Length <> nTotNoOfEventsPerTypeG1 Then Throw New Exception(My.Resources.Errors.LongitudIncorrecta)
        Else
            ' For generations other than G1 the length is only checked against the range 1584 to
            ' 3168 bytes, not computed from the type count.
            If vDatos.Length < 1584 Or vDatos.Length > 3168 Then Throw New Exception(My.Resources.Errors.LongitudIncorrecta)
        End If

        Dim bf As New BytesFunction(vDatos)
        Dim oData As New EventsData
        Dim nPos As Integer

        For ENTRY = 0 To LenRecordLastEntry - 1
            For TE = 0 To tAppDC.noOfEventsPerType - 1
                ' Offset is 24 times the flat record number; with 3 types per group, entry 1 type
                ' 2 is record 5 at offset 120.
                nPos = 24 * (ENTRY * tAppDC.noOfEventsPerType + TE)
                Dim oRegistro As New EventFaultRecord
                If oRegistro.DoRead(bf.GetBytes(nPos, LenRecord), _Generation) Then oData.Items.Add(oRegistro)
            Next
        Next

        Return oData
    End Function
#End Region
End Class
Public Class FaultsData
    Private m_items As EventFaultRecordCollection = New EventFaultRecordCollection

    Public ReadOnly Property Items As EventFaultRecordCollection
        Get
            Return m_items
        End Get
    End Property

    Friend Sub New()
    End Sub


#Region "Funciones privadas de lectura"
    Friend Shared Function DoRead(ByVal vDatos As Byte(), ByVal tAppDC As ApplicationIdentification, ByVal _Generation As eGenerationTacho) As FaultsData
        'El tamaño de un registro es  =             24
        'Dos tipos de fallos, fallo que entró el primero, fallo que entró el último
        Dim LenRecordLastEntry As Integer = 2 'Cada registro ocupa 24 bytes y cada tipo de fallo tiene 2 entradas que se saven
        'junto en un valor
        Dim LenRecord As Integer = 24 'byte
        If tAppDC Is Nothing Then Throw New Exception(String.Format(My.Resources.Errors.SegmentoSinCapturarFormat, "'ApplicationIdentification'"))
        If tAppDC.noOfFaultsPerType <= 0 Then Throw New Exception(String.Format(My.Resources.Errors.ValorXSegmentoYSinValorFormat, "'noOfFaultsPerType'", "'ApplicationIdentification'"))
        ' Two groups of noOfFaultsPerType records of 24 bytes each; with 12 per group the buffer
        ' must be 576 bytes.
        If vDatos.Length <> tAppDC.noOfFaultsPerType * LenRecord * LenRecordLastEntry Then Throw New Exception(My.Resources.Errors.LongitudIncorrecta)

        Dim bf As New BytesFunction(vDatos)
        Dim oData As New FaultsData
        Dim nPos As Integer

        For ENTRY = 0 To 1
            For TE = 0 To tAppDC.noOfFaultsPerType - 1
                ' Same layout as events but with two groups; with 12 per group, group 1 type 0
                ' starts at offset 288.
                nPos = 24 * (ENTRY * tAppDC.noOfFaultsPerType + TE)
                Dim oRegistro As New EventFaultRecord
                If oRegistro.DoRead(bf.GetBytes(nPos, LenRecord), _Generation) Then oData.Items.Add(oRegistro)
            Next
        Next

        Return oData
    End Function
#End Region
End Class
End Namespace
