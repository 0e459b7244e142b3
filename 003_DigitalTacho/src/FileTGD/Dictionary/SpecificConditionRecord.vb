' Decodes five-byte specific-condition records, each a four-byte time followed by a one-byte type,
' and collects them in a growable list. DoReadG2 reads every raw record of the block from the
' reader, decodes it and appends it.
Namespace FileTGD.Dictionary
    Public Class SpecificConditionRecord
        ''' <summary>
        ''' DoRead throws for any other length.
        ''' </summary>
        Friend Const LenRecord As Integer = 5

        Private m_Time As DateTime = DateNull
        Private m_Type As Byte = 0

        Friend Sub New()
        End Sub
        Public Overrides Function ToString() As String
            ' Prints the raw type byte as a number, not a description.
            Dim Str As String = String.Format("Time:{0}, Type:{1}", m_Time, m_Type)

            Return Str
        End Function

        Public ReadOnly Property Time() As DateTime
            Get
                Return m_Time
            End Get
        End Property
        Public ReadOnly Property Type() As Byte
            Get
                Return m_Type
            End Get
        End Property

        ''' <summary>
        ''' Does no date or type check, so every correctly sized record returns True and is kept.
        ''' Place records, by contrast, reject obsolete dates.
        ''' </summary>
        Friend Function DoRead(ByVal vDatos As Byte()) As Boolean

            '--> Check size
            If (vDatos.Length <> LenRecord) Then
                Throw New Exception("'SpecificConditionRecord' Incorrect size")
            End If


            '--> dateTime (position = 0, value 4 bytes)
            m_Time = BytesConvert.BytesToTimeReal(vDatos, 0)
            m_Type = vDatos(4)

            Return True
        End Function
    End Class
    '#########################################################################
    '#########################################################################
    '#########################################################################
    Public Class SpecificConditionRecordCollection

#Region "Public and private vars"
        ''' <summary>
        ''' m_MaxItems counts the valid slots; the array grows by one element per Add.
        ''' </summary>
        Private m_items() As SpecificConditionRecord
        Private m_MaxItems As Integer = 0
#End Region

#Region "Helper functions"
        Friend Sub New()
        End Sub
        '#########################################################################
        Public ReadOnly Property Count() As Integer
            Get
                Return m_MaxItems
            End Get
        End Property

        '#########################################################################
        Friend Sub Add(ByVal NewValue As SpecificConditionRecord)
            ReDim Preserve m_items(m_MaxItems)
            m_items(m_MaxItems) = NewValue
            m_MaxItems += 1
        End Sub

        '#########################################################################
        Default Public Property item(ByVal nInd As Integer) As SpecificConditionRecord
            Get
                Return m_items(nInd)
            End Get
            Set(ByVal value As SpecificConditionRecord)
                m_items(nInd) = value
            End Set
        End Property
#End Region

        Friend Sub DoReadG2(ByVal _Reader As BlockReaderStream)
            Dim VItemInfo As SpecificConditionRecord

            ' Records come from the SpecificConditionRecord block type. A wrong-sized record
            ' throws out of DoRead and ends the loop.
            For Each VItemBytes As Byte() In FileVU.ReadBlockBytes(_Reader, FileVU.eRecordType.SpecificConditionRecord)
                VItemInfo = New SpecificConditionRecord()
                If (VItemInfo.DoRead(VItemBytes)) Then
                    Me.Add(VItemInfo)
                End If
            Next

        End Sub


    End Class
End Namespace
