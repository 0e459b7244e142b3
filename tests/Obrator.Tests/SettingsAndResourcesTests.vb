Imports System.Reflection
Imports Obrator.My

Public Class SettingsAndResourcesTests

    <Fact>
    Public Sub SettingsSurviveTheStartupUpgradeAndASave()
        Dim settings As MySettings = MySettings.Default
        Dim previous As String = settings.LastImportFolder
        Dim value As String = IO.Path.Combine(IO.Path.GetTempPath(), "obrator-t-" & Guid.NewGuid.ToString("N"))
        Try
            ' As MyApplication_Startup does.
            If settings.CallUpgrade Then
                settings.Upgrade()
                settings.CallUpgrade = False
            End If
            settings.LastImportFolder = value
            settings.Save()
            settings.LastImportFolder = "changed in memory"
            settings.Reload()
            Assert.Equal(value, settings.LastImportFolder)
            Assert.False(settings.CallUpgrade)
            ' Settings not touched in this session keep their values through the save.
            Assert.Equal("es-ES", settings.Language)
            Assert.Equal(Ixtavex.DB.eConnectionType.MySQL50, settings.ConnectionType)
            Assert.Equal(3306, settings.ServerPort)
            Assert.Equal(Global.DigitalRules.eBaremoSancionador.DEFAULT_ReglamentoCEE, settings.BaremoSancionador)
            ' Config.vb exports every setting through its serialized value.
            Assert.Equal(value, settings.PropertyValues("LastImportFolder").SerializedValue.ToString)
        Finally
            settings.LastImportFolder = previous
            settings.CallUpgrade = True
            settings.Save()
        End Try
    End Sub

    <Fact>
    Public Sub DefaultsPointAtThisMachine()
        Dim settings As MySettings = MySettings.Default
        Assert.Equal("MySQL50", CStr(settings.Properties("ConnectionType").DefaultValue))
        Assert.Equal("localhost", CStr(settings.Properties("ServerName").DefaultValue))
        Assert.True(CBool(settings.Properties("CallUpgrade").DefaultValue))
        Assert.Equal("", CStr(settings.Properties("FileLicense").DefaultValue))
        Assert.Equal("es-ES", CStr(settings.Properties("Language").DefaultValue))
        ' Folder settings default under the user's home: the "~" is expanded when they load.
        Assert.False(settings.Path_BuscarArXOF.StartsWith("~"))
        Assert.True(IO.Path.IsPathRooted(settings.path_XOF))
    End Sub

    <Fact>
    Public Sub EveryStringOfEveryResourceClassIsThere()
        Dim missing As New List(Of String)
        Dim classes As Integer = 0
        For Each _type As Type In GetType(MySettings).Assembly.GetTypes
            If _type.Namespace <> "Obrator.My.Resources" Then Continue For
            Dim _manager As PropertyInfo = _type.GetProperty("ResourceManager", BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic)
            If _manager Is Nothing Then Continue For
            classes += 1
            For Each _prop As PropertyInfo In _type.GetProperties(BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic)
                If _prop.Name = "ResourceManager" OrElse _prop.Name = "Culture" Then Continue For
                If _prop.GetValue(Nothing) Is Nothing Then missing.Add(_type.Name & "." & _prop.Name)
            Next
        Next
        Assert.True(classes > 40, "resource classes found: " & classes)
        Assert.Empty(missing)
    End Sub

    <Fact>
    Public Sub TextsComeInSpanishWithTheirPlaceholders()
        Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo("es-ES")
        Assert.Equal("Lunes", Global.Obrator.My.Resources.ObratorLocal.Day_Mon)
        Assert.Equal("Conducción", Global.Obrator.My.Resources.DigitalReports.Actividad_Conduccion)
        ' Messages given to String.Format carry as many placeholders as the callers pass.
        Assert.Equal("Resumen de discos del 1 al 2", String.Format(Global.Obrator.My.Resources.FormsLocal.resumDiscs, 1, 2))
        Assert.Contains("c:\x", String.Format(Global.Obrator.My.Resources.resParametrosGenerales.Question_DriverPath, "c:\x"))
        Assert.Equal("Caracteres utilizados: 3 de 135", String.Format(Global.Obrator.My.Resources.resCreateEnvioContent.CaracteresUtilizadosFormat, 3, 135))
        Assert.NotNull(Global.Obrator.My.Resources.Resources.obrator_logo)
    End Sub

End Class
