Namespace My

    Partial Friend NotInheritable Class MySettings

        ''' <summary>
        ''' Folder settings default to "~/obrator/...": the leading "~" stands for the user's home
        ''' folder and is replaced by it when the settings are loaded.
        ''' </summary>
        Private Sub MySettings_SettingsLoaded(ByVal sender As Object, ByVal e As System.Configuration.SettingsLoadedEventArgs) Handles Me.SettingsLoaded
            Dim _home As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.UserProfile)

            For Each _prop As System.Configuration.SettingsProperty In Me.Properties
                If _prop.PropertyType IsNot GetType(String) Then Continue For
                If Not _prop.Attributes.ContainsKey(GetType(System.Configuration.UserScopedSettingAttribute)) Then Continue For

                Dim _value As String = CStr(Me(_prop.Name))
                If _value IsNot Nothing AndAlso _value.StartsWith("~/") Then
                    Me(_prop.Name) = System.IO.Path.Combine(_home, _value.Substring(2).Replace("/"c, System.IO.Path.DirectorySeparatorChar))
                End If
            Next
        End Sub

        ''' <summary>
        ''' Mono's settings provider writes an empty value for a text or date setting that still
        ''' holds its default, which would blank it in user.config; setting each user setting to
        ''' its own value first makes the provider write it.
        ''' </summary>
        Public Overrides Sub Save()
            For Each _prop As System.Configuration.SettingsProperty In Me.Properties
                If Not _prop.Attributes.ContainsKey(GetType(System.Configuration.UserScopedSettingAttribute)) Then Continue For
                Me(_prop.Name) = Me(_prop.Name)
            Next
            MyBase.Save()
        End Sub

    End Class

End Namespace
