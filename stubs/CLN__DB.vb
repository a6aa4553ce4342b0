' Stand-in for the ERP's data access layer (stubs/): PostgreSQL through Npgsql.
' Values are always passed as parameters, named @p0, @p1, ... in the SQL text.

Public Class CLN__DB
  ''' <summary>Connection string: the SYTAVAN_DB environment variable, else this machine's default.</summary>
  Public Shared Property ConnectionString As String = If(Environment.GetEnvironmentVariable("SYTAVAN_DB"), _
    "Host=localhost;Port=5432;Username=sytavan;Password=sytavan;Database=sytavan")

  Public Shared Function Open() As NpgsqlConnection
    Dim cn As New NpgsqlConnection(ConnectionString)
    cn.Open()
    Return cn
  End Function

  Private Shared Function Cmd(ByVal cn As NpgsqlConnection, ByVal tr As NpgsqlTransaction, ByVal strSql As String, ByVal args() As Object) As NpgsqlCommand
    Dim cm As New NpgsqlCommand(strSql, cn, tr)
    For i As Integer = 0 To args.Length - 1
      cm.Parameters.AddWithValue("p" & i.ToString, If(args(i), DBNull.Value))
    Next
    Return cm
  End Function

  ''' <summary>Runs a query and returns its rows; tr may be Nothing.</summary>
  Public Shared Function Query(ByVal tr As NpgsqlTransaction, ByVal strSql As String, ByVal ParamArray args() As Object) As DataTable
    Dim dt As New DataTable
    If tr Is Nothing Then
      Using cn As NpgsqlConnection = Open()
        Using rd As NpgsqlDataReader = Cmd(cn, Nothing, strSql, args).ExecuteReader()
          dt.Load(rd)
        End Using
      End Using
    Else
      Using rd As NpgsqlDataReader = Cmd(tr.Connection, tr, strSql, args).ExecuteReader()
        dt.Load(rd)
      End Using
    End If
    ' Loaded columns keep their constraints off, so the form may edit and add rows freely.
    For Each dc As DataColumn In dt.Columns
      dc.ReadOnly = False : dc.AllowDBNull = True : dc.Unique = False : dc.AutoIncrement = False
    Next
    dt.PrimaryKey = Nothing
    Return dt
  End Function

  Public Shared Function Query(ByVal strSql As String, ByVal ParamArray args() As Object) As DataTable
    Return Query(Nothing, strSql, args)
  End Function

  ''' <summary>Runs a command and returns the rows it touched; tr may be Nothing.</summary>
  Public Shared Function Exec(ByVal tr As NpgsqlTransaction, ByVal strSql As String, ByVal ParamArray args() As Object) As Integer
    If tr IsNot Nothing Then Return Cmd(tr.Connection, tr, strSql, args).ExecuteNonQuery()
    Using cn As NpgsqlConnection = Open()
      Return Cmd(cn, Nothing, strSql, args).ExecuteNonQuery()
    End Using
  End Function

  Public Shared Function Exec(ByVal strSql As String, ByVal ParamArray args() As Object) As Integer
    Return Exec(Nothing, strSql, args)
  End Function

  ''' <summary>First column of the first row, or Nothing.</summary>
  Public Shared Function Scalar(ByVal tr As NpgsqlTransaction, ByVal strSql As String, ByVal ParamArray args() As Object) As Object
    Dim dt As DataTable = Query(tr, strSql, args)
    If dt.Rows.Count = 0 Then Return Nothing
    Return dt.Rows(0)(0)
  End Function

  ''' <summary>Opens a connection and starts a transaction on it; dispose the connection after Commit or Rollback.</summary>
  Public Shared Function BeginTrans() As NpgsqlTransaction
    Return Open().BeginTransaction()
  End Function
End Class
