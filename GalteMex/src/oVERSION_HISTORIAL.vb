''' <summary>
''' Creates the VERSION_HISTORIAL table and appends one row per INSERT call inside the caller's
''' transaction. Each row records a NUMERO, a release date and comments, together with the running
''' program's version and the time of insertion.
''' </summary>
Public Class oVERSION_HISTORIAL

   Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)
      Dim txtSQL As String
      ' No key is declared, so the same NUMERO can be inserted more than once.
      txtSQL = "CREATE TABLE VERSION_HISTORIAL (NUMERO INT, VERSION_PROGRAMA NVARCHAR(30), FECHA_LANZAMIENTO DATETIME, COMENTARIOS NVARCHAR(255), F_ALTA DATETIME)"
      Using oCommand As New SqlClient.SqlCommand(txtSQL, trs.Connection, trs)

         oCommand.ExecuteNonQuery()

      End Using

   End Sub

   Public Shared Sub INSERT(ByVal trs As SqlClient.SqlTransaction, ByVal numero As Int32, ByVal fecha_lanzamiento As Date, ByVal comentarios As String)

      Using oCommand As New SqlClient.SqlCommand("INSERT INTO VERSION_HISTORIAL (NUMERO, VERSION_PROGRAMA, FECHA_LANZAMIENTO, COMENTARIOS, F_ALTA) VALUES (@NUMERO, @VERSION_PROGRAMA, @FECHA_LANZAMIENTO, @COMENTARIOS, @F_ALTA)", trs.Connection, trs)

         oCommand.Parameters.AddWithValue("@NUMERO", numero)
         ' VERSION_PROGRAMA comes from the running executable's ProductVersion, not from a
         ' parameter, and has to fit in NVARCHAR(30).
         oCommand.Parameters.AddWithValue("@VERSION_PROGRAMA", System.Windows.Forms.Application.ProductVersion)
         oCommand.Parameters.AddWithValue("@FECHA_LANZAMIENTO", fecha_lanzamiento)
         oCommand.Parameters.AddWithValue("@COMENTARIOS", comentarios)
         ' F_ALTA takes the local machine time at the moment of the insert.
         oCommand.Parameters.AddWithValue("@F_ALTA", Date.Now)
         oCommand.ExecuteNonQuery()

      End Using

   End Sub

End Class
