' Replaces the maker's library Ixtavex (Ixtavex.Security.HardwareID) for this program, written from its callers.
Namespace Ixtavex.Security

    ''' <summary>
    ''' Identifies this computer for one application: 20 upper-case hexadecimal digits taken from the
    ''' SHA-1 of the application id, the machine name and the system's machine id (/etc/machine-id, or
    ''' the MachineGuid of Windows).
    ''' </summary>
    Public Class HardwareID

        Private Const ID_LENGTH As Integer = 20

        ''' <summary>The id of this computer for the application; empty when it cannot be worked out.</summary>
        Public Shared Function GetComputerID(ByVal _AppId As String) As String
            Try
                Dim sSource As String = String.Join("|", New String() {If(_AppId, String.Empty).Trim().ToUpperInvariant(), Environment.MachineName.ToUpperInvariant(), GetMachineId()})
                Return Ixtavex.Encrypt.SHA1.GetEncriptedValue(sSource).Substring(0, ID_LENGTH)
            Catch ex As Exception
                Return String.Empty
            End Try
        End Function

        ''' <summary>The id in groups of four digits for display: "1A2B-3C4D-5E6F-7A8B-9C0D".</summary>
        Public Shared Function GetVisualHardwareID(ByVal _HardwareId As String) As String
            Dim sId As String = Normalize(_HardwareId)
            Dim lGroups As New List(Of String)
            For i As Integer = 0 To sId.Length - 1 Step 4
                lGroups.Add(sId.Substring(i, Math.Min(4, sId.Length - i)))
            Next
            Return String.Join("-", lGroups)
        End Function

        ''' <summary>True when the id (plain or in display groups) is this computer's id for the application.</summary>
        Public Shared Function IsValidateInThisComputer(ByVal _AppId As String, ByVal _HardwareId As String) As Boolean
            Dim sId As String = Normalize(_HardwareId)
            If sId.Length = 0 Then Return False
            Dim sThis As String = GetComputerID(_AppId)
            Return sThis.Length > 0 AndAlso sId = sThis
        End Function

        Private Shared Function Normalize(ByVal _HardwareId As String) As String
            If _HardwareId Is Nothing Then Return String.Empty
            Return _HardwareId.Replace("-", String.Empty).Replace(" ", String.Empty).Trim().ToUpperInvariant()
        End Function

        Private Shared Function GetMachineId() As String
            For Each sPath As String In New String() {"/etc/machine-id", "/var/lib/dbus/machine-id"}
                Try
                    If System.IO.File.Exists(sPath) Then
                        Dim sId As String = System.IO.File.ReadAllText(sPath).Trim()
                        If sId.Length > 0 Then Return sId
                    End If
                Catch ex As Exception
                End Try
            Next
            Try
                Dim oValue As Object = Microsoft.Win32.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Cryptography", "MachineGuid", Nothing)
                If oValue IsNot Nothing Then Return oValue.ToString()
            Catch ex As Exception
            End Try
            Return String.Empty
        End Function

    End Class

End Namespace
