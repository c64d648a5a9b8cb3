<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' One test a job, through the main window as the program joins it, then the rules they rest on.
''' Needs the stand-ins of stubs/ (stubs/run) and a display.
''' </summary>
Public Class JobTests

  ''' <summary>
  ''' A new install in a folder ending in Debug, as a Debug build runs, started by the main window.
  ''' </summary>
  Private Function Start() As Main
    ' Each call gets its own random temporary folder, so every test starts with no database file.
    ' The Debug ending means Load runs without On Error Resume Next, so a failing step fails the
    ' test.
    startPath = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName(), "Debug")
    IO.Directory.CreateDirectory(startPath)
    ' Load reads the configuration and schema from startPath, so both are copied from the test
    ' output folder first.
    For Each f As String In {"App.exe.config", "schema.sql"}
      IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, f), IO.Path.Combine(startPath, f))
    Next
    ' An empty licenseType is the trial case, where the 20-address limit of bAdd applies. It is
    ' reset because the value is shared between tests.
    licenseType = ""
    Dim m As New Main
    m.Show()
    Return m
  End Function

  <Fact>
  Public Sub StartShowsSplashThenLoadsTheDatabaseAndSettings()
    ' Splash copies the SQLite build that fits the process, 64-bit under Mono here, into place.
    Dim sqlite As String = Application.StartupPath & "\System.Data.SQLite."
    ' The two files hold different contents, so reading the copy shows which build was chosen.
    ' Reading it right after New Splash shows that the copy happens while Splash is constructed.
    IO.File.WriteAllText(sqlite & "32.dll", "32")
    IO.File.WriteAllText(sqlite & "64.dll", "64")
    Dim s As New Splash
    Dim copied As String = IO.File.ReadAllText(sqlite & "dll")
    For Each f As String In {"32.dll", "64.dll", "dll"}
      IO.File.Delete(sqlite & f)
    Next
    Assert.Equal("64", copied)
    Assert.Equal(Application.StartupPath, startPath)
    Assert.Equal(New Drawing.Size(466, 227), s.pbSplash.Image.Size)

    Start()
    Assert.Equal({"dfds.dk"}, servers)
    Assert.Equal(19, maxThreads)
    Assert.Equal(30, pastDays)
    Assert.Equal("", licenseType)
  End Sub

  <Fact>
  Public Sub DataUpgradeAddsOnceAndKeepsTheUsersThreads()
    Start()
    ' The value is saved and the configuration reopened, so the second DataUpgrade sees 7 in the
    ' file. It keeps 7 rather than restoring the default 19, and a count of 1 shows it adds no
    ' second dfds.dk row.
    ov.SetAppSetting("MAX_THREADS", "7")
    ov = New TSSIFL.Utility.OV(IO.Path.Combine(startPath, "App.exe.config"))
    DataUpgrade()
    ReadSettings()
    Assert.Equal(1, ss.Count("badservers", "servers = 'dfds.dk'"))
    Assert.Equal({"dfds.dk"}, servers)
    Assert.Equal(7, maxThreads)
  End Sub

  <Fact>
  Public Sub WildcardBadServerIsMarkedWithoutLookUp()
    Start()
    Using cn As New Data.SQLite.SQLiteConnection("Data Source=" & IO.Path.Combine(startPath, "xxev.db"))
      cn.Open()
      ' The wildcard entry is inserted in mixed case, and ReadSettings reloads it. The expected
      ' result shows that the match ignores case and covers a subdomain.
      Dim cmd As New Data.SQLite.SQLiteCommand("INSERT INTO badservers(servers, predefined) VALUES (@s, 'N')", cn)
      cmd.Parameters.AddWithValue("@s", "*.Example.TEST")
      cmd.ExecuteNonQuery()
    End Using
    ReadSettings()
    Assert.Equal({R_OK, D_MARK, S_RETAIN, "None"}, CheckOne("a@sub.example.test"))
  End Sub

  <Fact>
  Public Sub AddAndVerifyFillTheList()
    Dim m As Main = Start()
    ' The empty third answer adds nothing, which leaves two rows.
    For Each ea As String In {"alice@example.test", "nobody@example.test", ""}
      AnswerNext(ea)
      m.bAdd.PerformClick()
    Next
    Assert.Equal(2, m.lvEmails.Items.Count)
    Assert.Equal(R_WAIT, m.lvEmails.Items(1).SubItems(1).Text)

    m.bVerify.PerformClick()
    Dim alice As ListViewItem = m.lvEmails.Items(0), nobody As ListViewItem = m.lvEmails.Items(1)
    Assert.Equal({R_OK, D_OK, S_RETAIN}, {alice.SubItems(1).Text, alice.SubItems(2).Text, alice.SubItems(3).Text})
    Assert.Contains("XXEV Said : Receiver." & vbCrLf & "Server Answer: 250", alice.SubItems(4).Text)
    Assert.Equal({R_BAD, D_BAD, S_DISCARD}, {nobody.SubItems(1).Text, nobody.SubItems(2).Text, nobody.SubItems(3).Text})
    Assert.Contains("Server Answer: 550", nobody.SubItems(4).Text)
  End Sub

  <Theory>
  <InlineData("alice.example.test", R_BAD, D_INVALID)>
  <InlineData("a@@example.test", R_BAD, D_INVALID)>
  <InlineData("a@dfds.dk", R_OK, D_MARK)>
  <InlineData("x@nomx.test", R_NOT, D_NOT)>
  <InlineData("x@down.test", R_FAIL, D_FAIL)>
  Public Sub CheckOneOutcomes(ByVal ea As String, ByVal result As String, ByVal details As String)
    Start()
    Dim r() As String = CheckOne(ea)
    Assert.Equal({result, details}, {r(0), r(1)})
  End Sub

  ''' <summary>
  ''' bad.test's mail server (127.0.0.3) for one check: sends the first reply as its greeting and
  ''' each next one after a command, then waits for one more. True when the client hangs up.
  ''' </summary>
  Private Function Serve(ByVal replies As String) As Threading.Tasks.Task(Of Boolean)
    ' The listener stops once it has accepted a client, so the next Serve call in the same test
    ' can bind the address again.
    Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Parse("127.0.0.3"), 25)
    l.Start()
    Return Threading.Tasks.Task.Run(
      Function()
        Using c As Net.Sockets.TcpClient = l.AcceptTcpClient()
          l.Stop()
          ' At 30 s, the server's read timeout is longer than the client's 9 s, so the client
          ' gives up first.
          c.ReceiveTimeout = 30000
          Dim ns As Net.Sockets.NetworkStream = c.GetStream(), b(2048) As Byte
          ' With "220 hi|250 hi|250 ok", the server greets, answers two commands, reads a third,
          ' and then sends nothing more.
          For Each reply As String In replies.Split("|"c)
            Dim d() As Byte = Text.Encoding.ASCII.GetBytes(reply & vbCrLf)
            ns.Write(d, 0, d.Length)
            ns.Read(b, 0, b.Length)
          Next
          ' Read returns 0 only when the client closes the connection in an orderly way.
          Return ns.Read(b, 0, b.Length) = 0
        End Using
      End Function)
  End Function

  <Fact>
  Public Sub FailedDialogueIsRecheckedAndHungUp()
    Start()
    Dim server As Threading.Tasks.Task(Of Boolean) = Serve("554 busy")
    Dim r() As String = CheckOne("x@bad.test")
    Assert.Equal({R_FAIL, S_RECHECK}, {r(0), r(2)})
    ' Result blocks until the server task ends.
    Assert.True(server.Result)

    ' No answer to RCPT TO within the 9 s timeout.
    server = Serve("220 hi|250 hi|250 ok")
    r = CheckOne("x@bad.test")
    Assert.Equal({R_FAIL, S_RECHECK}, {r(0), r(2)})
  End Sub

  <Fact>
  Public Sub CheckLatestVerSaysWhenNoNewVersion()
    ' The message box is modal, so the answer has to be armed before the call that opens it.
    AnswerNext()
    CheckLatestVer()
    Assert.Equal("No available new version for upgrading.", lastMessage)
  End Sub

  <Fact>
  Public Sub TrialListTakesTwentyAddresses()
    Dim m As Main = Start()
    ' These rows go in through UpdateWaitItem directly, bypassing the limit check. Only the 21st
    ' goes through bAdd.
    For i As Integer = 1 To 20
      UpdateWaitItem(m.lvEmails.Items.Add("a" & i & "@example.test"))
    Next
    AnswerNext("b@example.test")
    m.bAdd.PerformClick()
    Assert.Equal(20, m.lvEmails.Items.Count)
    Assert.Contains("up to 20 email addresses", lastMessage)
  End Sub

  <Fact>
  Public Sub VerifyKeyRefusesMalformedKeys()
    startPath = "/opt/xxev"
    Dim type As String = ""
    ' Start is not called here, and every key is refused without changing type.
    For Each key As String In {"", "XEVS-BBBB", "ABCD-BBBB-PSBB-BBBB", "XEVS-DDDD-PSDD-DDDD"}
      Assert.False(VerifyKey(key, type))
    Next
    Assert.Equal("", type)
  End Sub

  <Fact>
  Public Sub AboutShowsTheTrialVersion()
    Dim m As Main = Start()
    ' AnswerNext closes About with OK and keeps the form in lastDialog, so its labels can still be
    ' read.
    AnswerNext()
    m.bAbout.PerformClick()
    Dim a As About = CType(lastDialog, About)
    Assert.Equal("Trial Version", a.lLicenseType.Text)
    Assert.Equal("Version 4.2 (Build 074)", a.lVer.Text)
    Assert.Equal(New Drawing.Size(120, 120), a.pbProdLogo.Image.Size)
  End Sub
End Class
