Namespace TSSIFL.Net.Mail

  Public Class TMailMessage
    ''' <summary>
    ''' True for one "@" between a local part and a domain that holds a dot.
    ''' </summary>
    Public Shared Function CheckEmailAddress(ByVal address As String) As Boolean
      Return Text.RegularExpressions.Regex.IsMatch(address, "^[^@\s]+@[^@\s]+\.[^@\s]+$")
    End Function
  End Class

End Namespace
