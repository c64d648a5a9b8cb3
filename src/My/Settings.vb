Namespace My

  ''' <summary>
  ''' The project's settings; both ship empty.
  ''' </summary>
  Partial Friend NotInheritable Class MySettings
    Inherits Global.System.Configuration.ApplicationSettingsBase

    Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

    Public Shared ReadOnly Property [Default]() As MySettings
      Get
        Return defaultInstance
      End Get
    End Property

    ''' <summary>
    ''' The licensee's name, shown by About when a licence is verified.
    ''' </summary>
    <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property user() As String
      Get
        Return CType(Me("user"), String)
      End Get
      Set(ByVal value As String)
        Me("user") = value
      End Set
    End Property

    ''' <summary>
    ''' The stored licence key, which the start hands to VerifyKey.
    ''' </summary>
    <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property key() As String
      Get
        Return CType(Me("key"), String)
      End Get
      Set(ByVal value As String)
        Me("key") = value
      End Set
    End Property
  End Class

  <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
  Friend Module MySettingsProperty
    Friend ReadOnly Property Settings() As Global.My.MySettings
      Get
        Return Global.My.MySettings.Default
      End Get
    End Property
  End Module

End Namespace
