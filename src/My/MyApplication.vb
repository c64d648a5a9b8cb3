Namespace My

  ''' <summary>
  ''' The start: Splash first, then the main window.
  ''' </summary>
  Partial Friend Class MyApplication

    Protected Overrides Sub OnCreateSplashScreen()
      Me.SplashScreen = Global.Splash
    End Sub

    Protected Overrides Sub OnCreateMainForm()
      Me.MainForm = Global.Main
    End Sub

  End Class

End Namespace
