Option Strict On
Option Explicit On

Namespace Dictionary

Partial Friend Class DataDSK_ActivityCollection

    ''' <summary>
    ''' Writes every activity as one DTACT row of the disc idDSK, in order. An empty collection
    ''' writes nothing and returns True; the first failed insert returns False.
    ''' </summary>
    Public Function DoInsertAll(ByVal userInfo As UserInfo, ByVal idDSK As Integer) As Boolean
        For a As Integer = 0 To Me.m_MaxItems - 1
            With New Ixtavex.DB.EditSQL(userInfo.WorksDB)
                .Table = "DTACT"
                .Add("IdDSK", idDSK)
                .Add("BeginSeconds", Me.m_Item(a).m_BeginSeconds)
                .Add("Activity", CByte(Me.m_Item(a).m_Activity))
                .Add("CardSlotNumber", CByte(Me.m_Item(a).m_CardSlotNumber))
                .Add("DrivingMode", CByte(Me.m_Item(a).m_DrivingMode))
                .Add("IsManual", ConvertBooleanToYN(Me.m_Item(a).m_IsManual))
                If Not .DoInsert Then Return False
            End With
        Next a
        Return True
    End Function

End Class

End Namespace
