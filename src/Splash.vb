''' <summary>
''' Borderless splash that sizes itself to its picture.
''' </summary>
Public Class Splash

  Private Sub Me_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
    On Error Resume Next
    ' Keeps the form the same size as the AutoSize picture whenever anything resizes it.
    Me.Size = pbSplash.Size
  End Sub

  Sub New()
    On Error Resume Next
    InitializeComponent()

    startPath = Application.StartupPath
    ' The SQLite build must match the process, not the system; the copy overwrites
    ' System.Data.SQLite.dll on every start.
    If Environment.Is64BitProcess Then
      FileIO.FileSystem.CopyFile(startPath & "\System.Data.SQLite.64.dll", startPath & "\System.Data.SQLite.dll", True)
    Else
      FileIO.FileSystem.CopyFile(startPath & "\System.Data.SQLite.32.dll", startPath & "\System.Data.SQLite.dll", True)
    End If
  End Sub

End Class
