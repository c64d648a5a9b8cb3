Namespace TSSIFL.Db

  ''' <summary>
  ''' The program's SQLite database, through System.Data.SQLite.
  ''' </summary>
  Public Class SQLiteService
    Private cn As SQLite.SQLiteConnection

    ''' <summary>
    ''' Opens the database file; a new file gets the statements of the schema file first.
    ''' </summary>
    Public Sub Open(ByVal file As String, ByVal schema As String)
      Dim isNew As Boolean = Not IO.File.Exists(file)
      cn = New SQLite.SQLiteConnection("Data Source=" & file)
      cn.Open()
      If isNew Then Modify(IO.File.ReadAllText(schema))
    End Sub

    ''' <summary>
    ''' Returns an open reader over the rows of the query; the caller closes it.
    ''' </summary>
    Public Function RetrieveSet(ByVal sql As String) As SQLite.SQLiteDataReader
      Return New SQLite.SQLiteCommand(sql, cn).ExecuteReader()
    End Function

    Public Function Count(ByVal table As String, ByVal where As String) As Integer
      Return CInt(New SQLite.SQLiteCommand("SELECT COUNT(*) FROM " & table & " WHERE " & where, cn).ExecuteScalar())
    End Function

    Public Function Modify(ByVal sql As String) As Integer
      Return New SQLite.SQLiteCommand(sql, cn).ExecuteNonQuery()
    End Function
  End Class

End Namespace
