''' <summary>
''' Main window: its Load does the start-up; its list holds the addresses and CheckOne's results.
''' </summary>
Public Class Main

  ''' <summary>
  ''' Load is not wrapped in Try; outside a start folder ending in Debug, On Error Resume Next makes
  ''' a failing start-up step fall through to the next one.
  ''' </summary>
  Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
    If Not startPath Like "*Debug" Then
      On Error Resume Next
    End If

    ss.Open(IO.Path.Combine(startPath, "xxev.db"), IO.Path.Combine(startPath, "schema.sql"))
    ov = New TSSIFL.Utility.OV(IO.Path.Combine(startPath, "App.exe.config"))
    ' DataUpgrade runs after the database and configuration are open and before ReadSettings, so
    ' the values read already include what it adds.
    DataUpgrade()
    ReadSettings()
    VerifyKey(My.Settings.key, licenseType)
    CheckLatestVer(True)
  End Sub

  Private Sub bAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bAdd.Click
    ' The trial takes at most 20 addresses, as the About box tells.
    If licenseType.Length < 1 And lvEmails.Items.Count >= 20 Then
      MsgBox("You can only import up to 20 email addresses per time.", MsgBoxStyle.Exclamation)
      Return
    End If

    ' Trim plus the length check drops blank answers and a cancelled InputBox, which returns an
    ' empty string.
    Dim ea As String = InputBox("Email address:", EFN).Trim
    If ea.Length > 0 Then UpdateWaitItem(lvEmails.Items.Add(ea))
  End Sub

  Private Sub bVerify_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bVerify.Click
    For Each l As ListViewItem In lvEmails.Items
      ' Only rows still marked R_WAIT are checked, so pressing Verify again skips rows that
      ' already hold a result.
      If l.SubItems(1).Text = R_WAIT Then
        Dim r() As String = CheckOne(l.Text)
        ' CheckOne's first four entries fill columns 1 to 4, replacing the R_WAIT mark in column
        ' 1.
        For i As Integer = 0 To 3
          l.SubItems(i + 1).Text = r(i)
        Next
        ' Every check runs on the UI thread, so this repaint shows each finished row before the
        ' next check starts.
        Me.Refresh()
      End If
    Next
  End Sub

  Private Sub bUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bUpdate.Click
    CheckLatestVer()
  End Sub

  Private Sub bAbout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bAbout.Click
    About.ShowDialog(Me)
  End Sub
End Class
