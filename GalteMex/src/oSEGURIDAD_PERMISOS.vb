Imports System.Data.SqlClient

''' <summary>
''' Static data-access helpers for the SEGURIDAD_PERMISOS table, where each row holds five
''' permission flags for one group on one SISTEMA, MENU and MODULO. The writers take the caller's
''' SqlTransaction and run on its connection. The readers open their own connection from
''' CADENA_CONEXION_SQLSERVER, so they run outside any caller transaction.
''' </summary>
Public Class oSEGURIDAD_PERMISOS
   ''' <summary>
   ''' Creates the table and then seeds it through INICIALIZA in the same transaction.
   ''' SEGURIDAD_MODULOS must already exist and be readable inside trs, or the seed step throws and
   ''' the caller has to roll back. Every primary key column becomes NOT NULL, so GRUPO, SISTEMA,
   ''' MENU and MODULO can never hold null even though the column list does not say so.
   ''' </summary>
   Public Shared Sub CREATE(ByVal trs As SqlTransaction)
      Dim SQLString As String
      ' REGISTRO_ABONADO defaults to 0, and INSERT relies on that because it never supplies the
      ' column. The column leads the clustered key, so rows are ordered by it first.
      SQLString = "
      CREATE TABLE SEGURIDAD_PERMISOS (
      GRUPO NVARCHAR(50), 
      SISTEMA NVARCHAR(50), 
      MENU NVARCHAR(50), 
      MODULO NVARCHAR(100), 
      INGRESO BIT, 
      AGREGAR BIT, 
      MODIFICAR BIT, 
      BORRAR BIT, 
      IMPRIMIR BIT, 
      REGISTRO_ABONADO INT NOT NULL DEFAULT 0,
      CONSTRAINT PK_SEGURIDAD_PERMISOS PRIMARY KEY CLUSTERED (REGISTRO_ABONADO, GRUPO, SISTEMA, MENU, MODULO))
      "
      Using command As New SqlCommand(SQLString, trs.Connection, trs)
            command.ExecuteNonQuery()
         End Using

      INICIALIZA(trs)
   End Sub

   ''' <summary>
   ''' Rebuilds the foreign keys by dropping each of three named constraints when FOREIGN_KEY_EXISTE
   ''' finds it and then adding two. Because every drop is guarded, the method can run again on a
   ''' schema that already has the constraints. The TABLA_ABONADOS constraint is dropped here and
   ''' not added back.
   ''' </summary>
   Public Shared Sub CREATE_RELATIONS(ByVal trs As SqlTransaction)
      If oSQLServerManagement.FOREIGN_KEY_EXISTE(trs, "FK_SEGURIDAD_PERMISOS_TABLA_ABONADOS") Then
         Dim SQLString = "ALTER TABLE SEGURIDAD_PERMISOS DROP CONSTRAINT FK_SEGURIDAD_PERMISOS_TABLA_ABONADOS"
         Using command As New SqlCommand(SQLString, trs.Connection, trs)
            command.ExecuteNonQuery()
         End Using
         End If

      If oSQLServerManagement.FOREIGN_KEY_EXISTE(trs, "FK_SEGURIDAD_PERMISOS_SEGURIDAD_MODULOS") Then
         Dim SQLString = "ALTER TABLE SEGURIDAD_PERMISOS DROP CONSTRAINT FK_SEGURIDAD_PERMISOS_SEGURIDAD_MODULOS"
         Using command As New SqlCommand(SQLString, trs.Connection, trs)
            command.ExecuteNonQuery()
         End Using
         End If

      If oSQLServerManagement.FOREIGN_KEY_EXISTE(trs, "FK_SEGURIDAD_PERMISOS_SEGURIDAD_GRUPOS") Then
         Dim SQLString = "ALTER TABLE SEGURIDAD_PERMISOS DROP CONSTRAINT FK_SEGURIDAD_PERMISOS_SEGURIDAD_GRUPOS"
         Using command As New SqlCommand(SQLString, trs.Connection, trs)
            command.ExecuteNonQuery()
         End Using
         End If

      ' WITH NOCHECK adds the constraint without validating rows already in the table, so rows
      ' seeded earlier do not block the ALTER, while later inserts and updates are checked. SQL
      ' Server accepts the reference only if these four columns form a primary key or unique
      ' constraint on SEGURIDAD_MODULOS.
      Dim SQLString2 As String = "ALTER TABLE SEGURIDAD_PERMISOS WITH NOCHECK ADD CONSTRAINT FK_SEGURIDAD_PERMISOS_SEGURIDAD_MODULOS FOREIGN KEY(REGISTRO_ABONADO, SISTEMA, MENU, MODULO) REFERENCES SEGURIDAD_MODULOS(REGISTRO_ABONADO, SISTEMA, MENU, MODULO)"
      Using command As New SqlCommand(SQLString2, trs.Connection, trs)
            command.ExecuteNonQuery()
         End Using

      ' From here on, each (REGISTRO_ABONADO, GRUPO) pair written must already exist in
      ' SEGURIDAD_GRUPOS. A new SUPERVISORES permission row therefore needs a SUPERVISORES group
      ' with REGISTRO_ABONADO 0.
      Dim SQLString3 As String = "ALTER TABLE SEGURIDAD_PERMISOS WITH NOCHECK ADD CONSTRAINT FK_SEGURIDAD_PERMISOS_SEGURIDAD_GRUPOS FOREIGN KEY(REGISTRO_ABONADO, GRUPO) REFERENCES SEGURIDAD_GRUPOS(REGISTRO_ABONADO, GRUPO)"
      Using command As New SqlCommand(SQLString3, trs.Connection, trs)
      command.ExecuteNonQuery()
      End Using
   End Sub

   ''' <summary>
   ''' Inserts one permission row and leaves REGISTRO_ABONADO to the column default of 0. Inserting
   ''' the same group, sistema, menu and modulo a second time violates the primary key and throws a
   ''' SqlException.
   ''' </summary>
   Public Shared Sub INSERT(ByVal trs As SqlTransaction, ByVal grupo As String, ByVal sistema As String, ByVal menu As String, ByVal modulo As String, ByVal ingreso As Boolean, ByVal agregar As Boolean, ByVal modificar As Boolean, ByVal borrar As Boolean, ByVal imprimir As Boolean)
      Using command As New SqlCommand("INSERT INTO SEGURIDAD_PERMISOS (GRUPO, SISTEMA, MENU, MODULO, INGRESO, AGREGAR, MODIFICAR, BORRAR, IMPRIMIR) VALUES (@GRUPO, @SISTEMA, @MENU, @MODULO, @INGRESO, @AGREGAR, @MODIFICAR, @BORRAR, @IMPRIMIR)", trs.Connection, trs)
         command.Parameters.AddWithValue("@GRUPO", grupo)
         command.Parameters.AddWithValue("@SISTEMA", sistema)
         command.Parameters.AddWithValue("@MENU", menu)
         command.Parameters.AddWithValue("@MODULO", modulo)
         command.Parameters.AddWithValue("@INGRESO", ingreso)
         command.Parameters.AddWithValue("@AGREGAR", agregar)
         command.Parameters.AddWithValue("@MODIFICAR", modificar)
         command.Parameters.AddWithValue("@BORRAR", borrar)
         command.Parameters.AddWithValue("@IMPRIMIR", imprimir)
         command.ExecuteNonQuery()
      End Using
   End Sub

   ''' <summary>
   ''' Overwrites all five flags for the rows that match group, sistema, menu and modulo. The WHERE
   ''' clause has no REGISTRO_ABONADO term, so matching rows under every REGISTRO_ABONADO value are
   ''' updated. If no row matches, nothing changes and no error is raised.
   ''' </summary>
   Public Shared Sub UPDATE(ByVal trs As SqlTransaction, ByVal grupo As String, ByVal sistema As String, ByVal menu As String, ByVal modulo As String, ByVal ingeso As Boolean, ByVal agregar As Boolean, ByVal modificar As Boolean, ByVal borrar As Boolean, ByVal imprimir As Boolean)
      Using command As New SqlCommand("UPDATE SEGURIDAD_PERMISOS SET INGRESO = @INGRESO, AGREGAR = @AGREGAR, MODIFICAR = @MODIFICAR, BORRAR = @BORRAR, IMPRIMIR = @IMPRIMIR WHERE GRUPO = @GRUPO AND SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO", trs.Connection, trs)
         command.Parameters.AddWithValue("@INGRESO", ingeso)
         command.Parameters.AddWithValue("@AGREGAR", agregar)
         command.Parameters.AddWithValue("@MODIFICAR", modificar)
         command.Parameters.AddWithValue("@BORRAR", borrar)
         command.Parameters.AddWithValue("@IMPRIMIR", imprimir)
         command.Parameters.AddWithValue("@GRUPO", grupo)
         command.Parameters.AddWithValue("@SISTEMA", sistema)
         command.Parameters.AddWithValue("@MENU", menu)
         command.Parameters.AddWithValue("@MODULO", modulo)
         command.ExecuteNonQuery()
      End Using
   End Sub

   ''' <summary>
   ''' Removes the matching rows under every REGISTRO_ABONADO value. Deleting a key that is not
   ''' present does nothing.
   ''' </summary>
   Public Shared Sub DELETE(ByVal trs As SqlTransaction, ByVal grupo As String, ByVal sistema As String, ByVal menu As String, ByVal modulo As String)
      Using command As New SqlCommand("DELETE FROM SEGURIDAD_PERMISOS WHERE GRUPO = @GRUPO AND SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO", trs.Connection, trs)
         command.Parameters.AddWithValue("@GRUPO", grupo)
         command.Parameters.AddWithValue("@SISTEMA", sistema)
         command.Parameters.AddWithValue("@MENU", menu)
         command.Parameters.AddWithValue("@MODULO", modulo)
         command.ExecuteNonQuery()
      End Using
   End Sub

   ''' <summary>
   ''' Counts the matching rows on a separate connection. Any count above zero gives True, including
   ''' two rows for the same key under different REGISTRO_ABONADO values.
   ''' </summary>
   Public Shared Function EXISTE(ByVal grupo As String, ByVal sistema As String, ByVal menu As String, ByVal modulo As String) As Boolean
      Using connection As New SqlConnection(CADENA_CONEXION_SQLSERVER)
         connection.Open()
         Using command As New SqlCommand("SELECT COUNT(*) FROM SEGURIDAD_PERMISOS WHERE GRUPO = @GRUPO AND SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO", connection)
            command.Parameters.AddWithValue("@GRUPO", grupo)
            command.Parameters.AddWithValue("@SISTEMA", sistema)
            command.Parameters.AddWithValue("@MENU", menu)
            command.Parameters.AddWithValue("@MODULO", modulo)
            If CInt(command.ExecuteScalar) > 0 Then
               Return True
            Else
               Return False
            End If
         End Using
      End Using
   End Function

   ''' <summary>
   ''' Reads the AGREGAR flag and returns False when no row matches. EXISTE runs first on its own
   ''' connection, and then a second connection reads the value. If the row is deleted between the
   ''' two queries, ExecuteScalar returns Nothing and CBool turns it into False. A NULL in the
   ''' column reaches CBool as DBNull and throws InvalidCastException. If several rows match, the
   ''' first row returned decides.
   ''' </summary>
   Public Shared Function SELECT_AGREGAR(ByVal grupo As String, ByVal sistema As String, ByVal menu As String, ByVal modulo As String) As Boolean
      If oSEGURIDAD_PERMISOS.EXISTE(grupo, sistema, menu, modulo) Then
         Using connection As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            connection.Open()
            Using command As New SqlCommand("SELECT AGREGAR FROM SEGURIDAD_PERMISOS WHERE GRUPO = @GRUPO AND SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO", connection)
               command.Parameters.AddWithValue("@GRUPO", grupo)
               command.Parameters.AddWithValue("@SISTEMA", sistema)
               command.Parameters.AddWithValue("@MENU", menu)
               command.Parameters.AddWithValue("@MODULO", modulo)
               Return CBool(command.ExecuteScalar)
            End Using
         End Using
      Else
         Return False
      End If
   End Function

   ''' <summary>
   ''' Does the same two-step lookup as SELECT_AGREGAR, with the same edge cases, for the MODIFICAR
   ''' flag.
   ''' </summary>
   Public Shared Function SELECT_MODIFICAR(ByVal grupo As String, ByVal sistema As String, ByVal menu As String, ByVal modulo As String) As Boolean
      If oSEGURIDAD_PERMISOS.EXISTE(grupo, sistema, menu, modulo) Then
         Using connection As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            connection.Open()
            Using command As New SqlCommand("SELECT MODIFICAR FROM SEGURIDAD_PERMISOS WHERE GRUPO = @GRUPO AND SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO", connection)
               command.Parameters.AddWithValue("@GRUPO", grupo)
               command.Parameters.AddWithValue("@SISTEMA", sistema)
               command.Parameters.AddWithValue("@MENU", menu)
               command.Parameters.AddWithValue("@MODULO", modulo)
               Return CBool(command.ExecuteScalar)
            End Using
         End Using
      Else
         Return False
      End If
   End Function

   ''' <summary>
   ''' Does the same two-step lookup as SELECT_AGREGAR for the BORRAR flag.
   ''' </summary>
   Public Shared Function SELECT_BORRAR(ByVal grupo As String, ByVal sistema As String, ByVal menu As String, ByVal modulo As String) As Boolean
      If oSEGURIDAD_PERMISOS.EXISTE(grupo, sistema, menu, modulo) Then
         Using connection As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            connection.Open()
            Using command As New SqlCommand("SELECT BORRAR FROM SEGURIDAD_PERMISOS WHERE GRUPO = @GRUPO AND SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO", connection)
               command.Parameters.AddWithValue("@GRUPO", grupo)
               command.Parameters.AddWithValue("@SISTEMA", sistema)
               command.Parameters.AddWithValue("@MENU", menu)
               command.Parameters.AddWithValue("@MODULO", modulo)
               Return CBool(command.ExecuteScalar)
            End Using
         End Using
      Else
         Return False
      End If
   End Function

   ''' <summary>
   ''' Does the same two-step lookup as SELECT_AGREGAR for the IMPRIMIR flag.
   ''' </summary>
   Public Shared Function SELECT_IMPRIMIR(ByVal grupo As String, ByVal sistema As String, ByVal menu As String, ByVal modulo As String) As Boolean
      If oSEGURIDAD_PERMISOS.EXISTE(grupo, sistema, menu, modulo) Then
         Using connection As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            connection.Open()
            Using command As New SqlCommand("SELECT IMPRIMIR FROM SEGURIDAD_PERMISOS WHERE GRUPO = @GRUPO AND SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO", connection)
               command.Parameters.AddWithValue("@GRUPO", grupo)
               command.Parameters.AddWithValue("@SISTEMA", sistema)
               command.Parameters.AddWithValue("@MENU", menu)
               command.Parameters.AddWithValue("@MODULO", modulo)
               Return CBool(command.ExecuteScalar)
            End Using
         End Using
      Else
         Return False
      End If
   End Function

   ''' <summary>
   ''' Does the same two-step lookup as SELECT_AGREGAR for the INGRESO flag.
   ''' </summary>
   Public Shared Function SELECT_INGRESO(ByVal grupo As String, ByVal sistema As String, ByVal menu As String, ByVal modulo As String) As Boolean
      If oSEGURIDAD_PERMISOS.EXISTE(grupo, sistema, menu, modulo) Then
         Using connection As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            connection.Open()
            Using command As New SqlCommand("SELECT INGRESO FROM SEGURIDAD_PERMISOS WHERE GRUPO = @GRUPO AND SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO", connection)
               command.Parameters.AddWithValue("@GRUPO", grupo)
               command.Parameters.AddWithValue("@SISTEMA", sistema)
               command.Parameters.AddWithValue("@MENU", menu)
               command.Parameters.AddWithValue("@MODULO", modulo)
               Return CBool(command.ExecuteScalar)
            End Using
         End Using
      Else
         Return False
      End If
   End Function

   ''' <summary>
   ''' Rebuilds the table contents by wiping every row and then giving group SUPERVISORES one row
   ''' per SEGURIDAD_MODULOS row, copying that module's five flags. For example, a module row with
   ''' INGRESO 1 and BORRAR 0 yields a SUPERVISORES row with INGRESO True and BORRAR False.
   ''' </summary>
   Public Shared Sub INICIALIZA(ByVal trs As SqlTransaction)
            Using command As New SqlCommand("DELETE FROM SEGURIDAD_PERMISOS", trs.Connection, trs)
               command.ExecuteNonQuery()
            End Using

      Using adapter As New SqlDataAdapter("SELECT * FROM SEGURIDAD_MODULOS", trs.Connection)
         ' The connection already has the pending transaction trs, so the select command must be
         ' enlisted in it. Without this, SqlClient refuses to execute the command.
         adapter.SelectCommand.Transaction = trs

         Dim datatable As New DataTable
         ' Fill loads every module row into memory before any insert runs, so the inserts never
         ' share the connection with an open reader.
         adapter.Fill(datatable)
         For Each datarow As DataRow In datatable.Rows
                  ' A DataTable resolves a column name case-insensitively when no exact-case match
                  ' exists, so "sistema" and "INGRESO" both resolve. A NULL module flag makes
                  ' CBool throw partway through the loop, and only the caller's rollback then
                  ' undoes the earlier DELETE.
                  oSEGURIDAD_PERMISOS.INSERT(trs, "SUPERVISORES", datarow.Item("sistema").ToString(), datarow.Item("menu").ToString(), datarow.Item("modulo").ToString(), CBool(datarow.Item("INGRESO")), CBool(datarow.Item("agregar")), CBool(datarow.Item("modificar")), CBool(datarow.Item("borrar")), CBool(datarow.Item("imprimir")))
         Next
      End Using
   End Sub
End Class
