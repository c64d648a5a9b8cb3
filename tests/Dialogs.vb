''' <summary>
''' Answers the modal dialogs that the code under test opens, as its user would.
''' </summary>
Module Dialogs
  Public lastDialog As Form
  Public lastMessage As String

  ''' <summary>
  ''' When the next modal dialog opens: notes it and its message, types the answer into its text
  ''' box, if it has one, and closes it with OK.
  ''' </summary>
  Public Sub AnswerNext(Optional ByVal answer As String = "")
    Dim t As New Timer With {.Interval = 100}
    AddHandler t.Tick,
      Sub()
        Dim f As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(x) x.Modal)
        If f Is Nothing Then Return
        t.Dispose()
        lastDialog = f
        Dim p As Reflection.PropertyInfo = f.GetType().GetProperty("UIAMessage", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        lastMessage = If(p Is Nothing, Nothing, CStr(p.GetValue(f)))
        For Each c As Control In f.Controls
          If TypeOf c Is TextBox Then c.Text = answer
        Next
        f.DialogResult = DialogResult.OK
      End Sub
    t.Start()
  End Sub
End Module
