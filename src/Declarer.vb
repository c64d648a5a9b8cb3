' Holds the program-wide state and fixed texts that SelfService works with. ReadSettings fills the
' settings fields and the servers list, and the checking code reads them back. The result, detail
' and suggestion constants are the values CheckOne puts into the first three slots of its result
' array. startPath also decides, in each helper, whether errors are raised or skipped.
Imports TSSIFL.Db

Public Module Declarer

#Region "Global Vars"
  Public startPath As String = String.Empty                    ' the path to run xxev
  ''' <summary>
  ''' Shared database access; ReadSettings reads the badservers table through it and DataUpgrade
  ''' adds to that table.
  ''' </summary>
  Public ss As New SQLiteService
  Public ov As TSSIFL.Utility.OV                               ' gobal OV
  Public exResults As String = String.Empty
  Public exCols As String = String.Empty
  ''' <summary>
  ''' Lower-cased domains from the badservers table, filled by ReadSettings; entries containing "*"
  ''' act as Like patterns in SupportQuery.
  ''' </summary>
  Public servers As New List(Of String)
  Public checkWay As String = String.Empty
  Public licenseType As String = String.Empty
  Public screen As Boolean
  Public exDel As Boolean
  Public exWizard As Boolean
  Public maxThreads As Integer
  Public pastDays As Integer
#End Region

#Region "Constants"
  Public Const DB_PASSWD As String = "DB_PASSWORD_PLACEHOLDER"

  ' topbar
  Public Const HOMEPAGE As String = "http://vendor.example/p/email-verifier/"

  ' version control
  Public Const MAIN_VER As String = "4.2"
  Public Const BUILD_VER As String = "074"

  Public Const EFN As String = "SytaVex eMail Verifier"
  Public Const COPYRIGHT As String = "2010-2014"

  ''' <summary>
  ''' Values for slot 0 of CheckOne's result; R_WAIT is set only by UpdateWaitItem, before an
  ''' address is checked.
  ''' </summary>
  Public Const R_OK As String = "OK"
  Public Const R_BAD As String = "BAD"
  Public Const R_NOT As String = "Server Not Found"
  Public Const R_FAIL As String = "Verifying Failed"
  Public Const R_WAIT As String = "Wait"

  ' details of R_OK
  Public Const D_OK As String = "Really Exists"
  Public Const D_INVALID As String = "Invalid Email Address Format"
  ' details of R_BAD
  Public Const D_BAD As String = "Indeed Nonexistent/Disabled/Unavailable/Discontinued"
  ''' <summary>
  ''' CheckOne pairs D_MARK with R_OK and S_RETAIN, for domains listed in servers, which are never
  ''' probed.
  ''' </summary>
  Public Const D_MARK As String = "Unsupported Server, Marked as OK"
  ' details of R_NOT
  Public Const D_NOT As String = "Invalid Email Server or Cannot Connect to It"
  ' details of R_FAIL
  Public Const D_FAIL As String = "An Error Occurred During Verifying"

  ' suggestion
  Public Const S_RETAIN As String = "Retain"
  Public Const S_DISCARD As String = "Discard"
  Public Const S_RECHECK As String = "Recheck"

  Public Const UF As Integer = 6

#End Region

End Module
