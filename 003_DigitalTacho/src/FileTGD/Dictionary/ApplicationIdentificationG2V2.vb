Namespace FileTGD.Dictionary
''' <summary>
''' Record 0525, holding the extra record counts for G2V2 cards. Every failed check throws, so it
''' never returns a partly checked object.
''' </summary>
Public Class ApplicationIdentificationG2V2
    ''' <summary>
    ''' Five UInt16 fields: 5 × 2 = 10 bytes. Input must be exactly this long.
    ''' </summary>
    Private Const LenRecord As Integer = 2 + 2 + 2 + 2 + 2

    ''' <summary>
    ''' Each field starts at zero and is filled by DoRead from two bytes at offsets 0, 2, 4, 6 and
    ''' 8, in the order the fields are declared.
    ''' </summary>
    Friend lengthOfFollowingData As UInt16 = 0
    Friend noOfBorderCrossingRecords As UInt16 = 0
    Friend noOfLoadUnloadRecords As UInt16 = 0
    Friend noOfLoadTypeEntryRecords As UInt16 = 0
    Friend VuConfigurationLengthRange As UInt16 = 0

    Public Overrides Function toString() As String
        Dim Descripcion As String
        Descripcion = "lengthOfFollowingData={0}"
        Descripcion += ",noOfBorderCrossingRecords={1}"
        Descripcion += ",noOfLoadUnloadRecords={2}"
        Descripcion += ",noOfLoadTypeEntryRecords={3}"
        Descripcion += ",VuConfigurationLengthRange={4}"

        ' The five fields fill placeholders {0} to {4} in declaration order, so a record that
        ' passes DoRead prints as
        ' lengthOfFollowingData=8,noOfBorderCrossingRecords=1120,noOfLoadUnloadRecords=1624,noOfLoadTypeEntryRecords=336
        ' followed by the range value.
        Descripcion = String.Format(Descripcion,
                                    lengthOfFollowingData,
                                    noOfBorderCrossingRecords,
                                    noOfLoadUnloadRecords,
                                    noOfLoadTypeEntryRecords,
                                    VuConfigurationLengthRange)
        Return Descripcion
    End Function

    ''' <summary>
    ''' Builds the record in three steps: it checks the byte count, then reads all five fields, then
    ''' compares the header and counts. If vDatos is Nothing, the Length check throws a
    ''' NullReferenceException.
    ''' </summary>
    Friend Shared Function DoRead(ByVal vDatos() As Byte) As ApplicationIdentificationG2V2
        If vDatos.Length <> LenRecord Then
            Throw New Exception(My.Resources.Errors.LongitudIncorrecta)
        End If

        Dim _datosBytes As New BytesFunction(vDatos)

        Dim obj As New ApplicationIdentificationG2V2

        If LenRecord <> _datosBytes.Length Then
            Throw New Exception(My.Resources.Errors.LongitudIncorrecta)
        End If

        ' The header at offset 0 is read and checked before the counts, so a wrong header stops
        ' parsing before any count is read.
        obj.lengthOfFollowingData = _datosBytes.GetUInt16(0)
        ' Counts the four fields that follow it: 4 × 2 = 8 bytes.
        If obj.lengthOfFollowingData <> 8 Then
            Throw New Exception(My.Resources.Errors.LongitudIncorrecta)
        End If

        ' Each field is a UInt16, so the offsets step by two, and offset 8 holds the last pair of
        ' the ten bytes.
        obj.noOfBorderCrossingRecords = _datosBytes.GetUInt16(2)
        obj.noOfLoadUnloadRecords = _datosBytes.GetUInt16(4)
        obj.noOfLoadTypeEntryRecords = _datosBytes.GetUInt16(6)
        obj.VuConfigurationLengthRange = _datosBytes.GetUInt16(8)

        If obj.lengthOfFollowingData <> 8 Then
            wf_DisplayError(String.Format(My.Resources.Errors.LongitudRegistroNIncorrectaFormat, "0525"))
            Return Nothing
        End If

        ' The record counts must equal these fixed values exactly. VuConfigurationLengthRange is
        ' accepted as read.
        If obj.noOfBorderCrossingRecords <> 1120 Then
            ' The counts are checked in this order: border crossing, then load type entry, then
            ' load/unload. Every mismatch raises the same message naming record 0525.
            wf_DisplayError(String.Format(My.Resources.Errors.LongitudRegistroNIncorrectaFormat, "0525"))
            Return Nothing
        End If

        If obj.noOfLoadTypeEntryRecords <> 336 Then
            wf_DisplayError(String.Format(My.Resources.Errors.LongitudRegistroNIncorrectaFormat, "0525"))
            Return Nothing
        End If

        If obj.noOfLoadUnloadRecords <> 1624 Then
            wf_DisplayError(String.Format(My.Resources.Errors.LongitudRegistroNIncorrectaFormat, "0525"))
            Return Nothing
        End If

        ' Reached only when the input is 10 bytes, the header is 8, and all three counts equal
        ' 1120, 336 and 1624.
        Return obj
    End Function

    ''' <summary>
    ''' The constructor is Friend, so code outside this assembly can't create an instance directly.
    ''' </summary>
    Friend Sub New()

    End Sub
    ''' <summary>
    ''' Adds a class tag to the message and throws a plain Exception, so this Sub never returns to
    ''' its caller.
    ''' </summary>
    Private Shared Sub wf_DisplayError(sMessage As String)
        Throw New Exception("'ApplicationIdentificationV2': " + sMessage)
    End Sub
End Class
End Namespace
