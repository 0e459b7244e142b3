' Resolves vehicle registrations to DataVEH records for one organisation and caches each result in
' memory, so repeated lookups skip the database. GetIdVeh checks the cache first, then
' DataVEH.FindByVehicle, and finally creates and saves a new record. Every record it returns is
' added to the cache through wf_Add.
Option Explicit On

Namespace Dictionary

Public Class ArrayDataVEH

    '
    ' INPUTS.
    '
    Private m_UserInfo As UserInfo = Nothing
    Private m_IdORG As Integer = -1
    Private m_CreateIfNotExist As Boolean = False

    Private m_Items() As DataVEH
    Private m_MaxItems As Integer

    ''' <summary>
    ''' The constructor turns on creation of missing vehicles, so GetIdVeh registers unknown plates
    ''' instead of returning Nothing.
    ''' </summary>
    Friend Sub New(ByVal userInfo As UserInfo, ByVal idORG As Integer)
        Me.m_UserInfo = userInfo
        Me.m_IdORG = idORG
        Me.m_CreateIfNotExist = True
        Me.Clear()
    End Sub

    Public Sub Clear()
        ' Leaves one empty slot with a count of zero; wf_Add grows the array by one slot for each
        ' item.
        ReDim Me.m_Items(0)
        Me.m_MaxItems = 0
    End Sub

    Public Function GetIdVeh(ByVal vehicle As DigitalTacho.FileTGD.Dictionary.VehicleRegistrationIdentification) As DataVEH
        Dim CountryCode As Byte
        Dim matricula As String
        Dim a As Integer
        Dim oVeh As DataVEH

        CountryCode = vehicle.Nation.NumericCode
        ' The cache is compared against this normalised plate, e.g. " ab123 " becomes "AB123".
        matricula = vehicle.Matricula.ToUpper.Trim

        If matricula.Length = 0 Then
            ' Error.
            Return Nothing
        End If
        For a = 0 To Me.m_MaxItems - 1
            If Me.m_Items(a).CountryCode = CountryCode Then
                If Me.m_Items(a).Matricula = matricula Then
                    Return Me.m_Items(a)
                End If
            End If
        Next a
        '
        ' Si llega aquí es que no existe y la busca en la base de datos.
        '
        oVeh = DataVEH.FindByVehicle(vehicle)
        ' An Id of -1 means the database had no match for this vehicle.
        If oVeh.Id <> -1 Then
            Me.wf_Add(oVeh)
            Return oVeh
        End If
        If Me.m_CreateIfNotExist Then
            ' Si llega aquí es que no existe y la crea.
            ' Le da de alta    
            oVeh = New DataVEH
            oVeh.IdORG = Me.m_IdORG
            oVeh.CountryCode = vehicle.Nation.NumericCode
            oVeh.Matricula = vehicle.Matricula
            oVeh.m_IsCreatedByCompany = False
            ' A failed save returns Nothing, and the vehicle is not cached.
            If Not DataVEH.DoSave(Me.m_UserInfo, oVeh, True) Then Return Nothing
            Me.wf_Add(oVeh)
            Return oVeh
        End If
        Return Nothing
    End Function

    Private Sub wf_Add(ByVal oItem As DataVEH)
        ' No lo controla
        ReDim Preserve Me.m_Items(Me.m_MaxItems)
        Me.m_Items(Me.m_MaxItems) = oItem
        Me.m_MaxItems += 1
    End Sub

End Class
End Namespace
