Namespace TSSIFL.Utility

  ''' <summary>
  ''' The program's settings: the appSettings of its configuration file.
  ''' </summary>
  Public Class OV
    Private cfg As Configuration.Configuration

    Public Sub New(ByVal configFile As String)
      Dim map As New Configuration.ExeConfigurationFileMap()
      map.ExeConfigFilename = configFile
      cfg = Configuration.ConfigurationManager.OpenMappedExeConfiguration(map, Configuration.ConfigurationUserLevel.None)
    End Sub

    ''' <summary>
    ''' Returns "" for a setting that is not there.
    ''' </summary>
    Public Function GetAppSetting(ByVal name As String) As String
      Dim s As Configuration.KeyValueConfigurationElement = cfg.AppSettings.Settings(name)
      If s Is Nothing Then Return ""
      Return s.Value
    End Function

    ''' <summary>
    ''' Stores the value in the configuration file, so the next start reads it back.
    ''' </summary>
    Public Sub SetAppSetting(ByVal name As String, ByVal value As String)
      cfg.AppSettings.Settings.Remove(name)
      cfg.AppSettings.Settings.Add(name, value)
      cfg.Save()
    End Sub
  End Class

End Namespace
