' Reads typed values out of DataRow columns and turns DBNull, or a value that fails conversion,
' into a per-type default such as zero, String.Empty, Nothing, Date.MinValue or an enum member.
' Each typed getter reads the column, checks the runtime type name against System.DBNull and then
' converts. Only InvalidCastException is caught, so an unknown column name or a numeric overflow
' still propagates to the caller. The helpers in the later regions build on GetInt32, GetString
' and GetByte and pass the result to a lookup such as FindById, FindByCode or CreateFromCode, so a
' null column becomes a lookup of 0 or of an empty code.
Imports System.Data

Namespace Dictionary
Friend Class fd

    Public Shared Function GetLong(ByVal dataRow As DataRow, ByVal fieldName As String) As Long
        Try
            Dim x As Object = dataRow.Item(fieldName)
            ' DBNull is detected by comparing the full type name. A text value such as "12"
            ' converts to 12, while "abc" raises InvalidCastException and returns 0L.
            If x.GetType.FullName = "System.DBNull" Then Return 0L
            Return CLng(dataRow.Item(fieldName))
        Catch ex As InvalidCastException
            Return 0L
        End Try
    End Function

    Public Shared Function GetDate(ByVal dataRow As DataRow, ByVal fieldName As String) As Date
        Try
            Dim x As Object = dataRow.Item(fieldName)
            ' A null column gives Date.MinValue, not Constants.DateNull, so callers that test for
            ' a missing date must use this value.
            If x.GetType.FullName = "System.DBNull" Then Return Date.MinValue
            Return CDate(x)
        Catch ex As InvalidCastException
            Return Date.MinValue
        End Try
    End Function

    Public Shared Function GetByte(ByVal dataRow As DataRow, ByVal fieldName As String) As Byte
        Try
            Dim x As Object = dataRow.Item(fieldName)
            If x.GetType.FullName = "System.DBNull" Then Return 0
            ' A value below 0 or above 255 raises OverflowException, which is not caught here.
            Return CByte(dataRow.Item(fieldName))
        Catch ex As InvalidCastException
            Return 0
        End Try
    End Function

    Public Shared Function GetBoolean(ByVal dataRow As DataRow, ByVal fieldName As String) As Boolean
        Try
            Dim x As Object = dataRow.Item(fieldName)
            If x.GetType.FullName = "System.DBNull" Then Return False
            ' The column is first narrowed with CByte, so it must hold a number from 0 to 255
            ' before ConvertBooleanFromYN is reached. A value outside that range throws
            ' OverflowException, and text that cannot convert returns False.
            Return ConvertBooleanFromYN(CByte(x))
        Catch ex As InvalidCastException
            Return False
        End Try
    End Function

    Public Shared Function GetInt32(ByVal dataRow As DataRow, ByVal fieldName As String) As Integer
        Try
            Dim x As Object = dataRow.Item(fieldName)
            If x.GetType.FullName = "System.DBNull" Then Return 0
            Return CInt(dataRow.Item(fieldName))
        Catch ex As InvalidCastException
            Return 0
        End Try
    End Function

    Public Shared Function GetString(ByVal dataRow As DataRow, ByVal fieldName As String) As String
        Try
            Dim x As Object = dataRow.Item(fieldName)
            If x.GetType.FullName = "System.DBNull" Then Return String.Empty
            ' The result is trimmed, so a padded value such as "AB  " comes back as "AB".
            Return CType(x, String).Trim()
        Catch ex As InvalidCastException
            Return String.Empty
        End Try
    End Function

    Public Shared Function GetStringArray(ByVal dataRow As DataRow, ByVal fieldName As String, ByVal sepChar As Char) As String()
        Try
            Dim x As Object = dataRow.Item(fieldName)
            ' A null column returns Nothing rather than an empty array, so callers must check for
            ' Nothing before indexing.
            If x.GetType.FullName = "System.DBNull" Then Return Nothing
            ' Only the whole string is trimmed before splitting. For example, " a; b;" split on
            ' ';' gives "a", " b" and "".
            Return CStr(dataRow.Item(fieldName)).Trim().Split(sepChar)
        Catch ex As InvalidCastException
            Return Nothing
        End Try
    End Function

    Public Shared Function GetTypeDV(ByVal dataRow As DataRow, ByVal fieldName As String) As DigitalTacho.Dictionary.eTypeDV
        Try
            Dim x As Object = dataRow.Item(fieldName)
            If x.GetType.FullName = "System.DBNull" Then Return DigitalTacho.Dictionary.eTypeDV.UNDEFINED
            ' Casting to an enum does not validate the number, so a byte with no matching member
            ' still comes back as an unnamed enum value.
            Return CType(CByte(dataRow.Item(fieldName)), DigitalTacho.Dictionary.eTypeDV)
        Catch ex As InvalidCastException
            Return DigitalTacho.Dictionary.eTypeDV.UNDEFINED
        End Try
    End Function

    Public Shared Function GetCardSlotNumber(ByVal dataRow As DataRow, ByVal fieldName As String) As DigitalTacho.FileTGD.Dictionary.eCardSlotNumber
        Try
            Dim x As Object = dataRow.Item(fieldName)
            If x.GetType.FullName = "System.DBNull" Then Return DigitalTacho.FileTGD.Dictionary.eCardSlotNumber.UNDEFINED
            Return CType(CByte(dataRow.Item(fieldName)), DigitalTacho.FileTGD.Dictionary.eCardSlotNumber)
        Catch ex As InvalidCastException
            Return DigitalTacho.FileTGD.Dictionary.eCardSlotNumber.UNDEFINED
        End Try
    End Function

    Public Shared Function GetDrivingMode(ByVal dataRow As DataRow, ByVal fieldName As String) As DigitalTacho.FileTGD.Dictionary.eDrivingMode
        Try
            Dim x As Object = dataRow.Item(fieldName)
            If x.GetType.FullName = "System.DBNull" Then Return DigitalTacho.FileTGD.Dictionary.eDrivingMode.UNDEFINED
            ' Unlike the neighbouring enum getters, this one converts with CInt, so values above
            ' 255 are accepted.
            Return CType(CInt(dataRow.Item(fieldName)), DigitalTacho.FileTGD.Dictionary.eDrivingMode)
        Catch ex As InvalidCastException
            Return DigitalTacho.FileTGD.Dictionary.eDrivingMode.UNDEFINED
        End Try
    End Function

    Public Shared Function GetActivitatInfo(ByVal dataRow As DataRow, ByVal fieldName As String) As DigitalTacho.FileTGD.Dictionary.eActivitatInfo
        Try
            Dim x As Object = dataRow.Item(fieldName)
            If x.GetType.FullName = "System.DBNull" Then Return DigitalTacho.FileTGD.Dictionary.eActivitatInfo.UNDEFINED
            Return CType(CByte(dataRow.Item(fieldName)), DigitalTacho.FileTGD.Dictionary.eActivitatInfo)
        Catch ex As InvalidCastException
            Return DigitalTacho.FileTGD.Dictionary.eActivitatInfo.UNDEFINED
        End Try
    End Function

    Public Shared Function GetCategoryEvent(ByVal dataRow As DataRow, ByVal fieldName As String) As DigitalTacho.FileTGD.Dictionary.eAnalizeCategoryEvent
        Try
            Dim x As Object = dataRow.Item(fieldName)
            If x.GetType.FullName = "System.DBNull" Then Return DigitalTacho.FileTGD.Dictionary.eAnalizeCategoryEvent.UNDEFINED
            Return CType(CByte(dataRow.Item(fieldName)), DigitalTacho.FileTGD.Dictionary.eAnalizeCategoryEvent)
        Catch ex As InvalidCastException
            Return DigitalTacho.FileTGD.Dictionary.eAnalizeCategoryEvent.UNDEFINED
        End Try
    End Function

    Public Shared Function GetEquipmentType(ByVal dataRow As DataRow, ByVal fieldName As String) As DigitalTacho.FileTGD.Dictionary.eEquipmentType
        Try
            Dim x As Object = dataRow.Item(fieldName)
            If x.GetType.FullName = "System.DBNull" Then Return DigitalTacho.FileTGD.Dictionary.eEquipmentType.UNDEFINED
            Return CType(CByte(dataRow.Item(fieldName)), DigitalTacho.FileTGD.Dictionary.eEquipmentType)
        Catch ex As InvalidCastException
            Return DigitalTacho.FileTGD.Dictionary.eEquipmentType.UNDEFINED
        End Try
    End Function

    Public Shared Function GetStatusFTP(ByVal dataRow As DataRow, ByVal fieldName As String) As eStatusFTP
        Try
            Dim x As Object = dataRow.Item(fieldName)
            ' A null column here defaults to NoEnviat, because this enum is given that default
            ' instead of UNDEFINED.
            If x.GetType.FullName = "System.DBNull" Then Return eStatusFTP.NoEnviat
            Return CType(CInt(dataRow.Item(fieldName)), eStatusFTP)
        Catch ex As InvalidCastException
            Return eStatusFTP.NoEnviat
        End Try
    End Function
    Public Shared Function GetStatusCompanyLock(ByVal dataRow As DataRow, ByVal fieldName As String) As ImportFileTGD.eErrorText
        Try
            Dim x As Object = dataRow.Item(fieldName)
            If x.GetType.FullName = "System.DBNull" Then Return ImportFileTGD.eErrorText.UNDEFINED
            ' The column is read as a byte and cast to ImportFileTGD.eErrorText. A null column
            ' gives UNDEFINED.
            Return CType(CByte(dataRow.Item(fieldName)), ImportFileTGD.eErrorText)
        Catch ex As InvalidCastException
            Return ImportFileTGD.eErrorText.UNDEFINED
        End Try
    End Function

    Public Shared Function GetStatusFTPRemote(ByVal dataRow As DataRow, ByVal fieldName As String) As eStatusFTPProfessionalToServerRemotas
        Try
            Dim x As Object = dataRow.Item(fieldName)
            If x.GetType.FullName = "System.DBNull" Then Return eStatusFTPProfessionalToServerRemotas.NoEnviat
            Return CType(CInt(dataRow.Item(fieldName)), eStatusFTPProfessionalToServerRemotas)
        Catch ex As InvalidCastException
            Return eStatusFTPProfessionalToServerRemotas.NoEnviat
        End Try
    End Function

#Region " Others Enumerts "

    Public Shared Function GetNotifyModel(ByVal _dataRow As DataRow, ByVal _fieldName As String) As NotifyModel
        ' GetInt32 returns 0 for a null column, so FindByCode(0) is called. A stored value above
        ' 255 makes CByte throw OverflowException outside any Try.
        Return NotifyModel.All.FindByCode(CByte(GetInt32(_dataRow, _fieldName)))
    End Function

#End Region

#Region " Others Types "

    Public Shared Function GetModeloVehiculo(ByVal _dataRow As DataRow, ByVal _fieldName As String) As Dominio.ModeloVehiculo
        ' These lookups inherit GetInt32's defaults, so a null or unconvertible id becomes
        ' FindById(0), and what comes back is whatever the cache returns for 0.
        Return Dominio.ModeloVehiculo.Cache.All.FindById(GetInt32(_dataRow, _fieldName))
    End Function

    Public Shared Function GetVehiculo(ByVal _dataRow As DataRow, ByVal _fieldName As String) As Dominio.Vehiculo
        ' This lookup calls Cache.FindById directly rather than going through Cache.All, unlike
        ' its neighbours.
        Return Dominio.Vehiculo.Cache.FindById(GetInt32(_dataRow, _fieldName))
    End Function

    Public Shared Function GetTipoRevision(ByVal _dataRow As DataRow, ByVal _fieldName As String) As Dominio.TipoRevision
        Return Dominio.TipoRevision.Cache.All.FindById(GetInt32(_dataRow, _fieldName))
    End Function

    Public Shared Function GetModeloRefrijeracion(ByVal _dataRow As DataRow, ByVal _fieldName As String) As Dominio.ModeloRefrijeracion
        Return Dominio.ModeloRefrijeracion.Cache.All.FindById(GetInt32(_dataRow, _fieldName))
    End Function

    Public Shared Function GetXofer(ByVal _dataRow As DataRow, ByVal _fieldName As String) As Reports.Xofer
        Return Reports.Xofer.Cache.FindById(GetInt32(_dataRow, _fieldName))
    End Function

    Public Shared Function GetCountryPhone(ByVal _dataRow As DataRow, ByVal _fieldName As String) As Country
        ' The stored integer is passed to Country.FindByCode as the code, not as a row id.
        Return Country.FindByCode(GetInt32(_dataRow, _fieldName))
    End Function

    Public Shared Function GetMotivoAviso(ByVal _dataRow As DataRow, ByVal _fieldName As String) As Dominio.MotivoAviso
        ' Because GetString trims its result and maps DBNull to String.Empty, CreateFromCode
        ' receives either a trimmed code or an empty string.
        Return Dominio.MotivoAviso.Factory.CreateFromCode(GetString(_dataRow, _fieldName))
    End Function

#End Region

#Region " SMS Objects "

    Public Shared Function GetSmsStatus(ByVal _dataRow As DataRow, ByVal _fieldName As String) As SmsStatus
        ' GetByte maps a null or unconvertible column to 0, but an out-of-range number raises
        ' OverflowException before FindByCode is called.
        Return SmsStatus.All.FindByCode(GetByte(_dataRow, _fieldName))
    End Function

#End Region

#Region " Flotas "

    Public Shared Function GetFlota(ByVal _dataRow As DataRow, ByVal _fieldName As String) As Dominio.Flota
        ' As with the other cache lookups, a null column becomes FindById(0) on the Flota cache.
        Return Dominio.Flota.Cache.All.FindById(GetInt32(_dataRow, _fieldName))
    End Function

#End Region

End Class
End Namespace
