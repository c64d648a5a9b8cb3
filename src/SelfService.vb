' Checks email addresses by holding a short SMTP exchange with each domain's mail exchanger, and
' also loads settings, looks for a newer release and checks a license key's layout. CheckOne is
' the main path: it checks the format, asks SupportQuery whether the domain is in the servers list
' that ReadSettings fills, finds the host with GetMXServer, then talks through SendData and
' GetData while CheckResponse judges each reply. ReadSettings must run before any check, because
' SupportQuery relies on servers. Most routines turn on On Error Resume Next unless startPath ends
' in "Debug", so in production failing statements are skipped instead of raising.
Imports System.Text.RegularExpressions
Imports System.Diagnostics
Imports System.Text
Imports System.Net.Sockets
Imports System.IO
Imports TSSIFL.Utility
Imports System.Windows.Forms
Imports TSSIFL

Module SelfService

#Region "Settings and Preferences related"
  ''' <summary>
  ''' Reloads servers from the badservers table and copies the app settings into the Declarer
  ''' fields; flags are true only for an exact "Y". If a numeric setting fails CInt in production,
  ''' that assignment is skipped and the field keeps its earlier value.
  ''' </summary>
  Public Sub ReadSettings()
    If startPath Like "*Debug" Then 'checking environment... 
    Else    'production
      On Error Resume Next
    End If

    ' Cleared first so that a repeated call does not add every entry twice.
    servers.Clear()

    Dim r As SQLite.SQLiteDataReader = ss.RetrieveSet("SELECT servers FROM badservers")
    With r
      If .HasRows Then
        Do While .Read()
          ' Stored lower-case so that SupportQuery's lower-cased domain compares equal.
          servers.Add(.GetValue(0).ToString.ToLower)
        Loop
      End If
      .Close()
    End With

    screen = (ov.GetAppSetting("DISPLAY_SCREEN") = "Y")
    exResults = ov.GetAppSetting("EX_RESULTS")
    exCols = ov.GetAppSetting("EX_COLS")
    exDel = (ov.GetAppSetting("EX_DEL") = "Y")
    exWizard = (ov.GetAppSetting("EX_WIZARD") = "Y")
    checkWay = ov.GetAppSetting("CHECK_WAY")
    pastDays = CInt(ov.GetAppSetting("PAST_DAYS"))
    maxThreads = CInt(ov.GetAppSetting("MAX_THREADS"))
  End Sub

  Private Function SupportQuery(ByVal ea As String) As Boolean
    If startPath Like "*Debug" Then 'checking environment... 
    Else    'production
      On Error Resume Next
    End If

    ' Chr(64) is the at sign; this takes the text after the first one. CheckOne calls this only
    ' after the format check has passed.
    Dim server As String = ea.Split(Chr(64))(1).ToLower

    If servers.Contains(server) Then Return False

    For Each s As String In servers
      If s.Contains("*") Then
        If server Like s Then Return False
      End If
    Next
    Return True
  End Function
#End Region

#Region "Core: Checking Emails related"
  ''' <summary>
  ''' Returns four strings: the result, the detail, the suggestion and a transcript of the exchange,
  ''' which starts as "None". Each failed step ends the exchange with R_FAIL and Recheck. Only the
  ''' RCPT TO reply can produce OK/Retain or BAD/Discard.
  ''' </summary>
  Public Function CheckOne(ByVal ea As String) As String()
    Dim tcp As TcpClient
    Dim ns As NetworkStream
    Dim re As String = String.Empty
    Dim server As String = String.Empty
    ' r(3) declares indexes 0 through 3, which gives four slots.
    Dim r(3) As String

    r(3) = "None"
    If Not TSSIFL.Net.Mail.TMailMessage.CheckEmailAddress(ea) Then
      r(0) = R_BAD
      r(1) = D_INVALID
      r(2) = S_DISCARD
    Else
      If Not SupportQuery(ea) Then
        r(0) = R_OK
        r(1) = D_MARK
        r(2) = S_RETAIN
      Else
        server = GetMXServer(ea)  'mailbox server 
        ' An empty host means either that no mail exchanger line was found or that the lookup
        ' refused the domain; both cases give R_NOT with Recheck.
        If server.Length < 1 Then
          r(0) = R_NOT
          r(1) = D_NOT
          r(2) = S_RECHECK
        Else
          Try
            tcp = New TcpClient(server, 25)
            ' A read that times out makes GetData return an empty string, so CheckResponse then
            ' fails that step.
            tcp.SendTimeout = 9000
            tcp.ReceiveTimeout = 9000

            'read into stream
            ns = tcp.GetStream()

            '** Checking flow
            ' 1st, get answer from server
            re = GetData(ns)
            r(3) = "Server Answer: " & re & vbCrLf
            If Not CheckResponse(re) Then   'error 
              r(0) = R_FAIL
              r(1) = D_FAIL
              r(2) = S_RECHECK
              ' Exit Try still runs the Finally block, so the connection is closed.
              Exit Try
            End If

            ' 2nd, say Hi
            r(3) &= "XXEV Said : Hello." & vbCrLf
            ' The HELO name is five random characters followed by ".com".
            re = SendData(ns, "HELO " & GetRndString(5) & ".com" & vbCrLf)
            r(3) &= "Server Answer: " & re & vbCrLf
            If Not CheckResponse(re) Then   'error 
              r(0) = R_FAIL
              r(1) = D_FAIL
              r(2) = S_RECHECK
              Exit Try
            End If

            ' 3rd, tell sender, invalid though
            r(3) &= "XXEV Said : Sender." & vbCrLf
            ' The sender address is random, so the check does not depend on any real mailbox.
            re = SendData(ns, "MAIL FROM: <" & GetRndString(5) & "@domain.com>" & vbCrLf)
            r(3) &= "Server Answer: " & re & vbCrLf
            If Not CheckResponse(re) Then   'error 
              r(0) = R_FAIL
              r(1) = D_FAIL
              r(2) = S_RECHECK
              Exit Try
            End If

            ' 4th, tell receiver and check server's answer
            r(3) &= "XXEV Said : Receiver." & vbCrLf
            re = SendData(ns, "RCPT TO: <" & ea & ">" & vbCrLf)
            r(3) &= "Server Answer: " & re & vbCrLf

            ' Only an RCPT TO answer decides between keeping and discarding the address; none, as
            ' after a failed or timed-out read, means the check itself failed.
            If CheckResponse(re) Then   'may be a really existed email address, unfortunately
              r(0) = R_OK
              r(1) = D_OK
              r(2) = S_RETAIN
            ElseIf re.Length = 0 Then
              r(0) = R_FAIL
              r(1) = D_FAIL
              r(2) = S_RECHECK
            Else
              r(0) = R_BAD
              r(1) = D_BAD
              r(2) = S_DISCARD
            End If

            ' 5th, say goodbye, no matter what answer from server, and close connection
            r(3) &= "XXEV Said : Bye."
            ' The reply to QUIT is not examined; the result has already been decided.
            SendData(ns, "QUIT" & vbCrLf)

          Catch ex As Exception
            r(0) = R_FAIL
            r(1) = D_FAIL
            r(2) = S_RECHECK
            If r(3) = "None" Then
              r(3) = "Error Occurred: " & ex.Message
            Else
              r(3) &= vbCrLf & "Error Occurred: " & ex.Message
            End If
          Finally
            ' Closes the connection on every path, also after an error or a failed step; the client
            ' is unset when the connection failed, and closing it closes its stream.
            If tcp IsNot Nothing Then tcp.Close()
          End Try
        End If
      End If
    End If
    Return r
  End Function

  ''' <summary>
  ''' Makes a single read of up to 2048 bytes and decodes it as ASCII. It returns an empty string
  ''' when nothing is read or when the read throws, for example on a timeout.
  ''' </summary>
  Private Function GetData(ByRef ns As NetworkStream) As String
    Dim b(2048) As Byte
    Dim d As String = String.Empty
    Try
      Dim r As Integer = ns.Read(b, 0, 2048)
      If r > 0 Then
        ' The length r - 1 drops the last byte received, so a reply "250 OK" followed by CR LF
        ' comes back as "250 OK" plus a CR.
        d = System.Text.Encoding.ASCII.GetString(b, 0, r - 1)
      End If
    Catch ex As Exception
    End Try

    Return d
  End Function

  ''' <summary>
  ''' Writes the command as ASCII and returns the server's reply to it; any failure while writing or
  ''' reading gives an empty string.
  ''' </summary>
  Private Function SendData(ByRef ns As NetworkStream, ByVal data As String) As String
    Dim r As String = String.Empty
    Try
      Dim sb() As Byte = System.Text.Encoding.ASCII.GetBytes(data)
      ns.Write(sb, 0, sb.Length)

      r = GetData(ns)   ' return answer
    Catch ex As Exception
    End Try
    Return r
  End Function

  ''' <summary>
  ''' True only for a reply longer than one character whose first character is a digit below 3, that
  ''' is 1xx or 2xx. "250 OK" gives True, "550 no user" gives False, and an empty reply gives False,
  ''' because the function then ends with the Boolean default.
  ''' </summary>
  Private Function CheckResponse(ByVal answer As String) As Boolean
    If startPath Like "*Debug" Then 'checking environment... 
    Else    'production
      On Error Resume Next
    End If

    If answer.Length > 1 Then
      If IsNumeric(Left(answer, 1)) Then
        If CInt(Left(answer, 1)) < 3 Then Return True
      End If
    End If
  End Function

  ''' <summary>
  ''' Runs nslookup for MX records and returns the host from the first "mail exchanger = " line,
  ''' trimmed. The result is empty if no such line appears.
  ''' </summary>
  Private Function GetMXServer(ByVal ea As String) As String
    If startPath Like "*Debug" Then 'checking environment... 
    Else    'production
      On Error Resume Next
    End If

    Dim server As String = ea.Split(Chr(64))(1)
    Dim mc As Match
    Dim re As String = String.Empty
    Dim p As System.Diagnostics.Process
    Dim psi As ProcessStartInfo = New System.Diagnostics.ProcessStartInfo()

    Dim r As Regex
    Dim a As String = String.Empty
    Dim reader As StreamReader

    ' only a plain domain name goes to the lookup command
    If Not Regex.IsMatch(server.Trim(), "^[A-Za-z0-9._-]+$") OrElse server.Trim().StartsWith("-") Then Return String.Empty

    psi.UseShellExecute = False
    psi.RedirectStandardInput = True
    psi.RedirectStandardOutput = True
    psi.CreateNoWindow = True
    psi.FileName = "nslookup"
    psi.Arguments = "-type=MX " & server.Trim()

    p = Process.Start(psi)
    reader = p.StandardOutput()

    ' The group stops at a backslash or whitespace. A line ending "mail exchanger =
    ' mx1.example.com" yields "mx1.example.com". Only the first matching line is used, whatever
    ' its preference value.
    r = New Regex("mail exchanger = (?<server>[^\\\s]+)")
    Do While reader.Peek() > -1
      a = reader.ReadLine()
      mc = r.Match(a)
      If mc.Success Then
        re = mc.Groups("server").Value
        Exit Do
      End If
    Loop
    p.Close()

    Return re.Trim()
  End Function

  ''' <summary>
  ''' Builds a string of the requested length from 62 letters and digits; a length of zero or less
  ''' gives an empty string.
  ''' </summary>
  Public Function GetRndString(ByVal length As Integer) As String
    If startPath Like "*Debug" Then 'checking environment... 
    Else    'production
      On Error Resume Next
    End If

    If length <= 0 Then Return ""
    Dim re As String = String.Empty
    Dim strSource As String = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz"
    Dim LastIndexOfSource As Integer = strSource.Length - 1

    Randomize()
    For i As Integer = 1 To length
      ' Rnd()*61+1 lies in [1,62), and CInt rounds to the nearest integer, so positions 1 through
      ' 62 can all be chosen, matching Mid's 1-based indexing.
      re &= Mid(strSource, CInt(Rnd() * LastIndexOfSource + 1), 1)
    Next
    Return re
  End Function

#End Region

#Region "Check latest version of SytaVex eMail Verifier"
  ''' <summary>
  ''' Downloads a short version text. If it has between 3 and 9 characters and differs from
  ''' MAIN_VER, the user is offered to open the update pages and exit. Because the test is
  ''' inequality, any differing text counts as new. Other lengths and exceptions show the connection
  ''' message unless silent is set.
  ''' </summary>
  Public Sub CheckLatestVer(Optional ByVal silent As Boolean = False)
    Dim latestVer As String = String.Empty
    Dim network As New System.Net.WebClient()
    Dim oops As String = "Cannot connect to MIBEVIK server to check the new version," & _
                         " please check the Internet connection and try again." & vbCrLf & vbCrLf & _
                         "Please note that if you get the Internet connection through a proxy server, " & _
                         "you must set the proxy in Microsoft Internet Explorer."
    Try
      latestVer = network.DownloadString("http://vendor.example/v/xxev.txt")
      If latestVer.Length > 2 And latestVer.Length < 10 Then
        If latestVer <> MAIN_VER Then
          If MsgBox("New version found, please click <OK> to exit " & EFN & ", view the update and download the latest version, " & _
                    "to abandon upgrading, please click <Cancel>.", _
                    MsgBoxStyle.OkCancel + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground) = MsgBoxResult.Ok Then
            Shell("explorer """ & HOMEPAGE & "#update""", AppWinStyle.NormalFocus)
            Shell("explorer ""http://vendor.example/f/email-verifier.zip""", AppWinStyle.MinimizedFocus)
            Application.Exit()
          End If
        Else
          If Not silent Then
            MsgBox("No available new version for upgrading.", MsgBoxStyle.Information)
          End If
        End If
      Else
        If Not silent Then
          MsgBox(oops, MsgBoxStyle.Exclamation)
        End If
      End If
    Catch ex As Exception
      If Not silent Then
        MsgBox(oops, MsgBoxStyle.Exclamation)
      End If
    End Try
  End Sub
#End Region

#Region "License check related"
  ''' <summary>
  ''' Checks a 19-character key against a fixed layout of prefix, separators, a two-letter type and
  ''' encoded number fields in ranges. On success it writes the type code to type and returns True.
  ''' Any other length returns False and leaves type unchanged. In production, a conversion error
  ''' jumps to Fault.
  ''' </summary>
  Public Function VerifyKey(ByVal key As String, ByRef type As String) As Boolean
    If startPath Like "*Debug" Then 'checking environment... 
    Else    'production
      On Error GoTo Fault
    End If

    Dim sn As String = key.Trim
    Dim ch As String = String.Empty

    If sn.Length = 19 Then
      ' 1st, prefix
      If sn.Substring(0, 4) <> "XEVS" Then GoTo Fault
      If sn.Substring(4, 1) <> "-" Then GoTo Fault
      ' 2nd, 0 to 59
      ch = Letter2Num(sn.Substring(5, 2))
      If CInt(ch) > 59 Or CInt(ch) < 0 Then GoTo Fault
      ' 3rd, day
      ch = Letter2Num(sn.Substring(7, 2))
      If CInt(ch) > 31 Or CInt(ch) < 1 Then GoTo Fault
      ' 4th, separator
      If sn.Substring(9, 1) <> "-" Then GoTo Fault
      ' 5th, license type
      ch = sn.Substring(10, 2)
      If Not General.InStrings(ch, "PS", "TM", "EP") Then GoTo Fault
      ' 6th, minute
      ch = Letter2Num(sn.Substring(12, 2))
      If CInt(ch) > 59 Or CInt(ch) < 0 Then GoTo Fault
      ' 7th, month
      If sn.Substring(14, 1) <> "-" Then GoTo Fault
      ch = Letter2Num(sn.Substring(15, 2))
      If CInt(ch) > 12 Or CInt(ch) < 1 Then GoTo Fault
      ' 8th, hour
      ch = Letter2Num(sn.Substring(17, 2))
      If CInt(ch) > 23 Or CInt(ch) < 0 Then GoTo Fault

      type = sn.Substring(10, 2)
      Return True
    End If
Fault:
    Return False
  End Function

  ''' <summary>
  ''' Turns each of ten letters into one digit. Any other character appends "ERROR!", so the CInt in
  ''' VerifyKey fails; in production that failure leads to Fault and False.
  ''' </summary>
  Private Function Letter2Num(ByVal letters As String) As String
    If startPath Like "*Debug" Then 'checking environment... 
    Else    'production
      On Error Resume Next
    End If

    Dim c() As Char = letters.ToCharArray
    Dim n As String = String.Empty

    For Each d As Char In c
      Select Case d
        Case "B" : n &= "0"
        Case "C" : n &= "1"
        Case "P" : n &= "2"
        Case "S" : n &= "3"
        Case "L" : n &= "4"
        Case "H" : n &= "5"
        Case "Q" : n &= "6"
        Case "W" : n &= "7"
        Case "Z" : n &= "8"
        Case "K" : n &= "9"
        Case "D", "G", "M", "T", "X", "F", "J", "R", "V", "I", "O", "Y" : n &= "ERROR!"
        Case Else : n &= "ERROR!"
      End Select
    Next

    Return n
  End Function
#End Region

#Region "Miscellaneous functions"
  ''' <summary>
  ''' Marks a list row as not yet checked by appending four placeholder columns and setting the
  ''' waiting icon and colour.
  ''' </summary>
  Public Sub UpdateWaitItem(ByRef l As ListViewItem)
    If startPath Like "*Debug" Then 'checking environment... 
    Else    'production
      On Error Resume Next
    End If

    l.SubItems.Add(R_WAIT)                  'reason
    l.SubItems.Add("Wait for Verifying")    'details
    l.SubItems.Add("N/A")            'suggestion
    l.SubItems.Add("N/A")             'detail information about checking
    l.SubItems(2).Tag = "N/A"
    l.ImageIndex = 3
    l.ForeColor = Drawing.Color.RoyalBlue
  End Sub

  ''' <summary>
  ''' Adds the predefined bad-server entry only when no case-insensitive match exists, and sets
  ''' MAX_THREADS to 19 only when it is empty. Running it on every start therefore neither
  ''' duplicates the row nor overwrites a chosen value.
  ''' </summary>
  Public Sub DataUpgrade()
    If startPath Like "*Debug" Then 'checking environment... 
    Else    'production
      On Error Resume Next
    End If

    If ss.Count("badservers", "LOWER(servers) = 'dfds.dk'") < 1 Then
      ss.Modify("INSERT INTO badservers(servers, predefined) SELECT 'dfds.dk', 'Y'")
    End If

    If ov.GetAppSetting("MAX_THREADS").Length < 1 Then
      ov.SetAppSetting("MAX_THREADS", "19")
    End If
  End Sub
#End Region

End Module
