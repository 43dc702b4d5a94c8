Imports System.Configuration

''' <summary>
''' Under xunit on Mono the tests run in an AppDomain whose settings provider finds no config file
''' and gives the settings' defaults (the agency's addresses). The tests copy the program's own
''' settings (App.config, this assembly's .config) into My.Settings before ModuleEF creates its
''' proxies, so that every service they reach is on this machine.
''' </summary>
Friend Module Configuracion
    Private aplicada As Boolean

    Sub aplica()
        If aplicada Then Return
        aplicada = True
        Dim seccion = CType(ConfigurationManager.GetSection("applicationSettings/My.MySettings"), ClientSettingsSection)
        For Each setting As SettingElement In seccion.Settings
            My.MySettings.Default(setting.Name) = setting.Value.ValueXml.InnerText
        Next
    End Sub
End Module
