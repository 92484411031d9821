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

  ' BACKUP DATABASE: the database dumped by pg_dump (custom format) to the file, on this machine as
  ' SQL Server writes on its own; a backslash path is read as MONO_IOMAP reads it.
  Sub Respaldar(nombre As String, archivo As String)
    Dim base = NombreReal(nombre)
    If base Is Nothing Then Throw New ErrorTds(911, "Database '" & nombre & "' does not exist. Make sure that the name is entered correctly.")
    Dim ruta = archivo.Replace("\"c, "/"c)
    If Not IO.Directory.Exists(IO.Path.GetDirectoryName(IO.Path.GetFullPath(ruta))) Then
      Throw New ErrorTds(3201, "Cannot open backup device '" & archivo & "'. Operating system error 3(The system cannot find the path specified.).")
    End If
    Dim b As New NpgsqlConnectionStringBuilder(Valor("Postgres"))
    Dim p As New Diagnostics.ProcessStartInfo("pg_dump", {"-h", b.Host, "-p", b.Port.ToString(), "-U", b.Username, "-Fc", "-f", ruta, base}) With {.RedirectStandardError = True}
    p.Environment("PGPASSWORD") = b.Password
    Using proceso = Diagnostics.Process.Start(p)
      Dim salida = proceso.StandardError.ReadToEnd()
      proceso.WaitForExit()
      If proceso.ExitCode <> 0 Then Throw New ErrorTds(3013, "BACKUP DATABASE is terminating abnormally. " & salida.Trim())
    End Using
  End Sub

End Module
