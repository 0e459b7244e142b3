Namespace My

    Partial Friend NotInheritable Class MySettings

        ''' <summary>
        ''' Folder settings default to "~/obrator/...": the leading "~" stands for the user's home
        ''' folder and is replaced by it when the settings are loaded.
        ''' </summary>
        Private Sub MySettings_SettingsLoaded(ByVal sender As Object, ByVal e As System.Configuration.SettingsLoadedEventArgs) Handles Me.SettingsLoaded
            Dim _home As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.UserProfile)

            For Each _prop As System.Configuration.SettingsProperty In Me.Properties
                ' Mono keeps no serialized value for a setting that holds its default, and
                ' Config.ToPlainText sends serialized values to the server: give it the default's.
                Dim _pv As System.Configuration.SettingsPropertyValue = Me.PropertyValues(_prop.Name)
                Dim _read As Object = _pv.PropertyValue
                If _pv.UsingDefaultValue Then _pv.SerializedValue = _prop.DefaultValue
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
                ' Config.FromPlainText puts the text of a value in its place: it is turned back into the value.
                If TypeOf Me(_prop.Name) Is String AndAlso _prop.PropertyType IsNot GetType(String) Then Me(_prop.Name) = System.ComponentModel.TypeDescriptor.GetConverter(_prop.PropertyType).ConvertFromInvariantString(CStr(Me(_prop.Name))) : Continue For
                Me(_prop.Name) = Me(_prop.Name)
            Next
            MyBase.Save()
        End Sub

    End Class

End Namespace
