Imports System.Configuration

''' <summary>
''' Reads and writes the appSettings of the program's own config file (BriroVel.exe.config).
''' </summary>
Public Module AppconfigHelper

    ''' <summary>Returns the value stored under key, or "" where the key isn't there.</summary>
    Public Function ReadConfigValue(ByVal key As String) As String
        Dim setting = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.None).AppSettings.Settings(key)
        Return If(setting Is Nothing, "", setting.Value)
    End Function

    ''' <summary>Stores value under key and saves the config file, so that the next read sees it.</summary>
    Public Sub WriteConfigValue(ByVal key As String, ByVal value As String)
        Dim config = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.None)
        If config.AppSettings.Settings(key) Is Nothing Then
            config.AppSettings.Settings.Add(key, value)
        Else
            config.AppSettings.Settings(key).Value = value
        End If
        config.Save(ConfigurationSaveMode.Modified)
    End Sub

End Module
