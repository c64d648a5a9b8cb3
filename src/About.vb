Public Class About
    Private Sub LoadLicense()
        If Not startPath Like "*Debug" Then
            On Error Resume Next
        End If

        ' An empty licenseType is treated as the trial state.
        If licenseType.Length > 0 Then
            ' The nested IIf maps "PS" to Personal and "TM" to Team, so any other non-empty code,
            ' e.g. "XY", shows "Enterprise License".
            lLicenseType.Text = IIf(licenseType = "PS", "Personal", IIf(licenseType = "TM", "Team", "Enterprise")).ToString & " License"

            lLicensed.Text = "This product is licensed to"
            lCUName.Text = My.Settings.user

            lCUName.ForeColor = Color.Blue
        Else
            lLicenseType.Text = "Trial Version"

            lLicensed.Text = "Trial Version"
            lCUName.Text = "You can only import up to 20 email addresses per time."

            lCUName.ForeColor = Color.Red
        End If
    End Sub

    Private Sub Pictures_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbProdLogo.Click
        If Not startPath Like "*Debug" Then
            On Error Resume Next
        End If

        ' The quotes make explorer receive the address as one argument.
        Shell("explorer " & ControlChars.Quote & HOMEPAGE & ControlChars.Quote, AppWinStyle.NormalFocus)
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not startPath Like "*Debug" Then
            On Error Resume Next
        End If

        lVer.Text = "Version " & MAIN_VER & " (Build " & BUILD_VER & ")"
        lCopyright.Text = "Copyright © " & COPYRIGHT & " SytaVex Software. All rights reserved."

        LoadLicense()
    End Sub
End Class
