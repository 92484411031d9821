' Part of the SQL Server stand-in (stubs/SqlServer): the PostgreSQL databases behind the SQL Server
' catalogs. "master" is a PostgreSQL database of that name; CREATE DATABASE makes a new one and
' installs Bootstrap.sql in it. Database names are matched case-insensitively, as SQL Server does.
Module BaseDatos

  Private Bootstrap As String

  Function Cadena(base As String) As String
    ' No command timeout here: the client's own CommandTimeout (an attention) decides, as with SQL Server.
    ' Idle pooled connections close after ten seconds: every test database has its own pool, and PostgreSQL allows only so many.
    Dim b As New NpgsqlConnectionStringBuilder(Valor("Postgres")) With {.Database = base, .CommandTimeout = 0, .ConnectionIdleLifetime = 10, .ConnectionPruningInterval = 2}
    Return b.ConnectionString
  End Function

  Sub Iniciar()
    Bootstrap = IO.File.ReadAllText(IO.Path.Combine(AppContext.BaseDirectory, "Bootstrap.sql"))
    If NombreReal("master") Is Nothing Then Crear("master")
  End Sub

  Function NombreReal(nombre As String) As String
    Using c As New NpgsqlConnection(Cadena("postgres"))
      c.Open()
      Using d As New NpgsqlCommand("SELECT datname FROM pg_database WHERE lower(datname) = lower($1) AND NOT datistemplate", c)
        d.Parameters.AddWithValue(nombre)
        Return TryCast(d.ExecuteScalar(), String)
      End Using
    End Using
  End Function

  Sub Crear(nombre As String)
    Using c As New NpgsqlConnection(Cadena("postgres"))
      c.Open()
      Using d As New NpgsqlCommand("CREATE DATABASE " & Traductor.Comillas(nombre), c)
        d.ExecuteNonQuery()
      End Using
    End Using
    Using c As New NpgsqlConnection(Cadena(nombre))
      c.Open()
      Using d As New NpgsqlCommand(Bootstrap, c)
        d.ExecuteNonQuery()
      End Using
    End Using
  End Sub

End Module
