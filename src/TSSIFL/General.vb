Namespace TSSIFL.Utility

  Public Class General
    ''' <summary>
    ''' True when the value equals one of the candidates.
    ''' </summary>
    Public Shared Function InStrings(ByVal value As String, ByVal ParamArray candidates() As String) As Boolean
      Return Array.IndexOf(candidates, value) >= 0
    End Function
  End Class

End Namespace
