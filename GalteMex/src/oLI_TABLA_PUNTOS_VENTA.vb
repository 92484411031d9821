''' <summary>
''' Stores and reads rows of LI_TABLA_PUNTOS_VENTA in SQL Server, and also creates the table and its
''' foreign keys to TIPOS_PROVINCIA and LI_TABLA_ACTIVIDADES. Rows are keyed by REGISTRO_CUIT plus
''' NUMERO. REGISTRO_CUIT is a value declared outside this class that every row method uses, so
''' callers pass only the number. Schema and write methods that take a SqlTransaction run on its
''' connection. CREATE must come before CREATE_RELATIONS, and both referenced tables must already
''' exist. Read methods open their own connection from CADENA_CONEXION_SQLSERVER. Null columns
''' travel as sentinels: Short.MinValue for jurisdiction, Integer.MinValue for activity, and a
''' Nothing Date for the CAI expiry.
''' </summary>
Public Class oLI_TABLA_PUNTOS_VENTA
   ''' <summary>
   ''' Both joins are LEFT JOINs, so a point of sale with no matching province or activity is still
   ''' returned, with NULL in NOMBRE_PROVINCIA and DESCRIPCION_ACTIVIDAD. The activity join matches
   ''' on REGISTRO_CUIT as well as the activity record, the same pair the foreign key uses. SELECT *
   ''' also returns the columns of both joined tables, and REGISTRO_CUIT then appears more than
   ''' once, so the aliases give the only unambiguous names for the joined values. This text carries
   ''' no REGISTRO_CUIT filter of its own.
   ''' </summary>
   Public Const SQL As String = "
      SELECT *,  
      TIPOS_PROVINCIA.NOMBRE AS NOMBRE_PROVINCIA,
      LI_TABLA_ACTIVIDADES.DESCRIPCION AS DESCRIPCION_ACTIVIDAD 
      FROM LI_TABLA_PUNTOS_VENTA  
      LEFT JOIN TIPOS_PROVINCIA ON TIPOS_PROVINCIA.CODIGO = LI_TABLA_PUNTOS_VENTA.CODIGO_JURISDICCION
      LEFT JOIN LI_TABLA_ACTIVIDADES ON LI_TABLA_ACTIVIDADES.REGISTRO_CUIT = LI_TABLA_PUNTOS_VENTA.REGISTRO_CUIT AND LI_TABLA_ACTIVIDADES.REGISTRO = LI_TABLA_PUNTOS_VENTA.REGISTRO_ACTIVIDAD
      "
   ''' <summary>
   ''' Runs CREATE TABLE inside the caller's transaction, and SQL Server raises an error if the
   ''' table already exists. No foreign keys are declared here; CREATE_RELATIONS adds them later.
   ''' </summary>
   Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)
      ' The composite primary key lets the same NUMERO appear once per REGISTRO_CUIT. NUMERO is
      ' SMALLINT, so numbers above 32767 fail at the server. The percentage columns are REAL, so
      ' the Decimal values written by this class are stored as single-precision floats.
      Dim SQL As String =
         "
      CREATE TABLE LI_TABLA_PUNTOS_VENTA (
      REGISTRO_CUIT INTEGER NOT NULL, 
      NUMERO SMALLINT NOT NULL, 
      CODIGO_JURISDICCION SMALLINT, 
      CODIGO_CONCEPTO_VENTA NVARCHAR(12), 
      REGISTRO_ACTIVIDAD INT, 
      CAI NVARCHAR(20), 
      FECHA_VENCE_CAI DATETIME, 
      PORCENTAJE_PERCEPCION_IIBB REAL, 
      PORCENTAJE_PERCEPCION_IVA_2100 REAL, 
      F_ALTA DATETIME,
      F_MODI DATETIME,
      USUARIO NVARCHAR(30),
      CONSTRAINT PK_LI_TABLA_PUNTOS_VENTA PRIMARY KEY CLUSTERED (REGISTRO_CUIT, NUMERO))
      "
      Using M_COMANDO As New SqlClient.SqlCommand(SQL, trs.Connection, trs)
         M_COMANDO.ExecuteNonQuery()
      End Using
   End Sub
   ''' <summary>
   ''' Drops each foreign key if present and then adds it again, so the method can run more than
   ''' once. An error from a drop is swallowed, but the ADD that follows then fails if a constraint
   ''' of that name is still there.
   ''' </summary>
   Public Shared Sub CREATE_RELATIONS(ByVal trs As SqlClient.SqlTransaction)
      If oSQLServerManagement.FOREIGN_KEY_EXISTE(trs, "FK_LI_TABLA_PUNTOS_VENTA_TIPOS_PROVINCIA") Then
         Try
            Using M_COMANDO As New SqlClient.SqlCommand("ALTER TABLE LI_TABLA_PUNTOS_VENTA DROP CONSTRAINT FK_LI_TABLA_PUNTOS_VENTA_TIPOS_PROVINCIA", trs.Connection, trs)
               M_COMANDO.ExecuteNonQuery()
            End Using
         Catch ex As Exception
         End Try
      End If
      If oSQLServerManagement.FOREIGN_KEY_EXISTE(trs, "FK_LI_TABLA_PUNTOS_VENTA_LI_TABLA_ACTIVIDADES") Then
         Try
            Using M_COMANDO As New SqlClient.SqlCommand("ALTER TABLE LI_TABLA_PUNTOS_VENTA DROP CONSTRAINT FK_LI_TABLA_PUNTOS_VENTA_LI_TABLA_ACTIVIDADES", trs.Connection, trs)
               M_COMANDO.ExecuteNonQuery()
            End Using
         Catch ex As Exception
         End Try
      End If


      ' WITH NOCHECK skips validation of rows already in the table, so existing rows whose
      ' jurisdiction has no match in TIPOS_PROVINCIA do not block the constraint. Rows inserted or
      ' updated afterwards are checked.
      Using M_COMANDO As New SqlClient.SqlCommand("ALTER TABLE LI_TABLA_PUNTOS_VENTA WITH NOCHECK ADD CONSTRAINT FK_LI_TABLA_PUNTOS_VENTA_TIPOS_PROVINCIA FOREIGN KEY(CODIGO_JURISDICCION) REFERENCES TIPOS_PROVINCIA (CODIGO)", trs.Connection, trs)
         M_COMANDO.ExecuteNonQuery()
      End Using
      ' This is a two-column key matching (REGISTRO_CUIT, REGISTRO_ACTIVIDAD) to
      ' LI_TABLA_ACTIVIDADES. A row whose REGISTRO_ACTIVIDAD is NULL is not checked, as happens
      ' with every row INSERT creates.
      Using M_COMANDO As New SqlClient.SqlCommand("ALTER TABLE LI_TABLA_PUNTOS_VENTA WITH NOCHECK ADD CONSTRAINT FK_LI_TABLA_PUNTOS_VENTA_LI_TABLA_ACTIVIDADES FOREIGN KEY(REGISTRO_CUIT, REGISTRO_ACTIVIDAD) REFERENCES LI_TABLA_ACTIVIDADES (REGISTRO_CUIT, REGISTRO)", trs.Connection, trs)
         M_COMANDO.ExecuteNonQuery()
      End Using
   End Sub
   ''' <summary>
   ''' Adds one point of sale under the current REGISTRO_CUIT. REGISTRO_ACTIVIDAD, F_ALTA, F_MODI
   ''' and USUARIO are not written and stay NULL. A second insert with the same number for the same
   ''' CUIT fails on the primary key.
   ''' </summary>
   Public Shared Sub INSERT(ByVal trs As SqlClient.SqlTransaction,
                            ByVal numero As Integer,
                            ByVal codigo_jurisdiccion As Short,
                            ByVal codigo_concepto_venta As String,
                            ByVal cai As String,
                            ByVal fecha_vence_cai As Date,
                            ByVal porcentaje_percepcion_iibb As Decimal,
                            ByVal porcentaje_precepcion_iva_2100 As Decimal)
      Using M_COMANDO As New SqlClient.SqlCommand("
      INSERT INTO LI_TABLA_PUNTOS_VENTA 
      (
      REGISTRO_CUIT, 
      NUMERO, 
      CODIGO_JURISDICCION, 
      CODIGO_CONCEPTO_VENTA, 
      CAI, 
      FECHA_VENCE_CAI, 
      PORCENTAJE_PERCEPCION_IIBB, 
      PORCENTAJE_PERCEPCION_IVA_2100
      ) 
      VALUES 
      (
      @REGISTRO_CUIT, 
      @NUMERO, 
      @CODIGO_JURISDICCION, 
      @CODIGO_CONCEPTO_VENTA, 
      @CAI, 
      @FECHA_VENCE_CAI, 
      @PORCENTAJE_PERCEPCION_IIBB, 
      @PORCENTAJE_PERCEPCION_IVA_2100
      )", trs.Connection, trs)
         ' REGISTRO_CUIT comes from the shared value, not from a parameter, so a row can only be
         ' inserted for the current CUIT.
         M_COMANDO.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
         M_COMANDO.Parameters.AddWithValue("@NUMERO", numero)
         ' Short.MinValue is the "no jurisdiction" marker. For example, -32768 is stored as NULL,
         ' while 0 is stored as 0 and, under the foreign key, must exist in TIPOS_PROVINCIA.
         If codigo_jurisdiccion <> Short.MinValue Then
            M_COMANDO.Parameters.AddWithValue("@CODIGO_JURISDICCION", codigo_jurisdiccion)
         Else
            M_COMANDO.Parameters.AddWithValue("@CODIGO_JURISDICCION", DBNull.Value)
         End If
         ' ADO.NET treats a parameter whose value is Nothing as not supplied, so both string
         ' arguments must hold a String for the insert to run.
         M_COMANDO.Parameters.AddWithValue("@CODIGO_CONCEPTO_VENTA", codigo_concepto_venta)
         M_COMANDO.Parameters.AddWithValue("@CAI", cai)
         ' A Date compared with Nothing tests for its default, 01/01/0001. That value is sent as
         ' NULL; DATETIME could not hold it in any case, since its range starts in 1753.
         If fecha_vence_cai <> Nothing Then
            M_COMANDO.Parameters.AddWithValue("@FECHA_VENCE_CAI", fecha_vence_cai)
         Else
            M_COMANDO.Parameters.AddWithValue("@FECHA_VENCE_CAI", DBNull.Value)
         End If
         ' Both percentages pass as Decimal and are converted by the server into the REAL columns.
         M_COMANDO.Parameters.AddWithValue("@PORCENTAJE_PERCEPCION_IIBB", porcentaje_percepcion_iibb)
         M_COMANDO.Parameters.AddWithValue("@PORCENTAJE_PERCEPCION_IVA_2100", porcentaje_precepcion_iva_2100)
         M_COMANDO.ExecuteNonQuery()
      End Using
   End Sub
   ''' <summary>
   ''' As in INSERT, a codigo_jurisdiccion of Short.MinValue is stored as NULL.
   ''' REGISTRO_ACTIVIDAD and the audit columns are not touched. If no row matches, nothing
   ''' changes and no error is raised.
   ''' </summary>
   Public Shared Sub UPDATE(ByVal trs As SqlClient.SqlTransaction,
                            ByVal numero As Integer,
                            ByVal codigo_jurisdiccion As Short,
                            ByVal codigo_concepto_venta As String,
                            ByVal cai As String,
                            ByVal fecha_vence_cai As Date,
                            ByVal porcentaje_percepcion_iibb As Decimal,
                            ByVal porcentaje_precepcion_iva_2100 As Decimal)
      Using M_COMANDO As New SqlClient.SqlCommand("
         UPDATE LI_TABLA_PUNTOS_VENTA 
         SET 
         CODIGO_JURISDICCION = @CODIGO_JURISDICCION, 
         CODIGO_CONCEPTO_VENTA = @CODIGO_CONCEPTO_VENTA, 
         CAI = @CAI, 
         FECHA_VENCE_CAI = @FECHA_VENCE_CAI,
         PORCENTAJE_PERCEPCION_IIBB = @PORCENTAJE_PERCEPCION_IIBB,
         PORCENTAJE_PERCEPCION_IVA_2100 = @PORCENTAJE_PERCEPCION_IVA_2100
         WHERE 
         REGISTRO_CUIT = @REGISTRO_CUIT AND 
         NUMERO = @NUMERO", trs.Connection, trs)
         ' The WHERE clause also uses the shared REGISTRO_CUIT, so only the current CUIT's point
         ' of sale with this number is changed.
         M_COMANDO.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
         M_COMANDO.Parameters.AddWithValue("@NUMERO", numero)
         If codigo_jurisdiccion <> Short.MinValue Then
            M_COMANDO.Parameters.AddWithValue("@CODIGO_JURISDICCION", codigo_jurisdiccion)
         Else
            M_COMANDO.Parameters.AddWithValue("@CODIGO_JURISDICCION", DBNull.Value)
         End If
         M_COMANDO.Parameters.AddWithValue("@CODIGO_CONCEPTO_VENTA", codigo_concepto_venta)
         M_COMANDO.Parameters.AddWithValue("@CAI", cai)
         ' A Nothing date clears FECHA_VENCE_CAI to NULL, which is the reverse of the check
         ' SELECT_FECHA_VENCE_CAI makes.
         If fecha_vence_cai <> Nothing Then
            M_COMANDO.Parameters.AddWithValue("@FECHA_VENCE_CAI", fecha_vence_cai)
         Else
            M_COMANDO.Parameters.AddWithValue("@FECHA_VENCE_CAI", DBNull.Value)
         End If
         M_COMANDO.Parameters.AddWithValue("@PORCENTAJE_PERCEPCION_IIBB", porcentaje_percepcion_iibb)
         M_COMANDO.Parameters.AddWithValue("@PORCENTAJE_PERCEPCION_IVA_2100", porcentaje_precepcion_iva_2100)
         M_COMANDO.ExecuteNonQuery()
      End Using
   End Sub
   ''' <summary>
   ''' Opens its own connection rather than joining a transaction. Because of the primary key the
   ''' count is 0 or 1, and any count above zero returns True.
   ''' </summary>
   Public Shared Function EXISTE(ByVal numero As Integer) As Boolean
      Using M_CONEXION As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
         M_CONEXION.Open()
         Using M_COMANDO As New SqlClient.SqlCommand("SELECT COUNT(*) FROM LI_TABLA_PUNTOS_VENTA WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND NUMERO = @NUMERO", M_CONEXION)
            M_COMANDO.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            M_COMANDO.Parameters.AddWithValue("@NUMERO", numero)
            If CInt(M_COMANDO.ExecuteScalar) > 0 Then
               EXISTE = True
            Else
               EXISTE = False
            End If
         End Using
      End Using
   End Function
   ''' <summary>
   ''' Runs on a new connection outside any transaction and commits at once. If no row matches,
   ''' nothing is removed and no error is raised.
   ''' </summary>
   Public Shared Sub DELETE(ByVal numero As Integer)
      Using M_CONEXION As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
         M_CONEXION.Open()
         Using M_COMANDO As New SqlClient.SqlCommand("DELETE FROM LI_TABLA_PUNTOS_VENTA WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND NUMERO = " & numero, M_CONEXION)
            M_COMANDO.ExecuteNonQuery()
         End Using
      End Using
   End Sub
   ''' <summary>
   ''' Returns Short.MinValue for a NULL jurisdiction, the same marker INSERT and UPDATE take, so
   ''' the result can be passed back to them unchanged.
   ''' </summary>
   Public Shared Function SELECT_CODIGO_JURISDICCION(ByVal numero_punto_venta As Integer) As Short
      Using M_CONEXION As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
         M_CONEXION.Open()
         Using M_COMANDO As New SqlClient.SqlCommand("SELECT CODIGO_JURISDICCION FROM LI_TABLA_PUNTOS_VENTA WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND NUMERO = " & numero_punto_venta, M_CONEXION)
            Using M_DATAREADER As SqlClient.SqlDataReader = M_COMANDO.ExecuteReader
               ' The result of Read is not checked, so the row must exist. With no row, reading
               ' Item(0) raises an error.
               M_DATAREADER.Read()
               If M_DATAREADER.Item(0) IsNot DBNull.Value Then
                  SELECT_CODIGO_JURISDICCION = M_DATAREADER.Item(0)
               Else
                  SELECT_CODIGO_JURISDICCION = Short.MinValue
               End If
               M_DATAREADER.Close()
            End Using
         End Using
      End Using
   End Function
   ''' <summary>
   ''' Returns Integer.MinValue for a NULL activity. INSERT never sets REGISTRO_ACTIVIDAD and UPDATE
   ''' never changes it, so rows written only through them return Integer.MinValue.
   ''' </summary>
   Public Shared Function SELECT_REGISTRO_ACTIVIDAD(ByVal numero As Integer) As Integer
      Using M_CONEXION As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
         M_CONEXION.Open()
         Using M_COMANDO As New SqlClient.SqlCommand("SELECT REGISTRO_ACTIVIDAD FROM LI_TABLA_PUNTOS_VENTA WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND NUMERO = @NUMERO", M_CONEXION)
            M_COMANDO.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            M_COMANDO.Parameters.AddWithValue("@NUMERO", numero)
            Using M_DATAREADER As SqlClient.SqlDataReader = M_COMANDO.ExecuteReader
               M_DATAREADER.Read()
               If M_DATAREADER.Item(0) IsNot DBNull.Value Then
                  SELECT_REGISTRO_ACTIVIDAD = M_DATAREADER.Item(0)
               Else
                  SELECT_REGISTRO_ACTIVIDAD = Integer.MinValue
               End If
               M_DATAREADER.Close()
            End Using
         End Using
      End Using
   End Function
   ''' <summary>
   ''' Counts only the rows of the current REGISTRO_CUIT and returns 0 when it has none.
   ''' </summary>
   Public Shared Function SELECT_COUNT() As Integer
      Using M_CONEXION As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
         M_CONEXION.Open()
         Using M_COMANDO As New SqlClient.SqlCommand("SELECT COUNT(*) FROM LI_TABLA_PUNTOS_VENTA WHERE REGISTRO_CUIT = " & REGISTRO_CUIT, M_CONEXION)
            SELECT_COUNT = Convert.ToInt32(M_COMANDO.ExecuteScalar)
         End Using
      End Using
   End Function
   ''' <summary>
   ''' Returns an empty string when this CUIT has no point of sale with that number.
   ''' </summary>
   Public Shared Function SELECT_CAI(ByVal numero_punto_de_venta As Short) As String
      Using M_CONEXION As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
         M_CONEXION.Open()
         Using M_COMANDO As New SqlClient.SqlCommand("SELECT CAI FROM LI_TABLA_PUNTOS_VENTA WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND NUMERO = " & numero_punto_de_venta, M_CONEXION)
            Dim M_DATAREADER As SqlClient.SqlDataReader = M_COMANDO.ExecuteReader
            If M_DATAREADER.Read Then
               SELECT_CAI = M_DATAREADER.Item(0)
            Else
               SELECT_CAI = ""
            End If
            M_DATAREADER.Close()
         End Using
      End Using
   End Function
   ''' <summary>
   ''' Maps a NULL expiry to Nothing, the same default Date that INSERT and UPDATE turn into NULL,
   ''' so callers can test the result with = Nothing. With no matching row, the return value is left
   ''' at that same default.
   ''' </summary>
   Public Shared Function SELECT_FECHA_VENCE_CAI(ByVal numero_punto_de_venta As Short) As Date
      Using M_CONEXION As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
         M_CONEXION.Open()
         Using M_COMANDO As New SqlClient.SqlCommand("SELECT FECHA_VENCE_CAI FROM LI_TABLA_PUNTOS_VENTA WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND NUMERO = " & numero_punto_de_venta, M_CONEXION)
            Dim M_DATAREADER As SqlClient.SqlDataReader = M_COMANDO.ExecuteReader
            If M_DATAREADER.Read Then
               If M_DATAREADER.Item(0) IsNot DBNull.Value Then
                  SELECT_FECHA_VENCE_CAI = M_DATAREADER.Item(0)
               Else
                  SELECT_FECHA_VENCE_CAI = Nothing
               End If
            End If
         End Using
      End Using
   End Function
   ''' <summary>
   ''' The REAL value comes back as Single and is converted to Decimal when assigned. Read is not
   ''' checked, so the row must exist.
   ''' </summary>
   Public Shared Function SELECT_PORCENTAJE_PERCEPCION_IIBB(ByVal numero_punto_venta As Integer) As Decimal
      Using M_CONEXION As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
         M_CONEXION.Open()
         Using M_COMANDO As New SqlClient.SqlCommand("SELECT PORCENTAJE_PERCEPCION_IIBB FROM LI_TABLA_PUNTOS_VENTA WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND NUMERO = @NUMERO", M_CONEXION)
            M_COMANDO.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            M_COMANDO.Parameters.AddWithValue("@NUMERO", numero_punto_venta)
            Dim M_DATAREADER As SqlClient.SqlDataReader = M_COMANDO.ExecuteReader
            M_DATAREADER.Read()
            SELECT_PORCENTAJE_PERCEPCION_IIBB = M_DATAREADER.Item(0)
            M_DATAREADER.Close()
         End Using
      End Using
   End Function
   ''' <summary>
   ''' ExecuteScalar returns Nothing when no row matches, and assigning that to a Decimal yields 0.
   ''' </summary>
   Public Shared Function SELECT_PORCENTAJE_PERCEPCION_IVA_2100(ByVal numero_punto_venta As Integer) As Decimal
      Using M_CONEXION As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
         M_CONEXION.Open()
         Using M_COMANDO As New SqlClient.SqlCommand("SELECT PORCENTAJE_PERCEPCION_IVA_2100 FROM LI_TABLA_PUNTOS_VENTA WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND NUMERO = @NUMERO", M_CONEXION)
            M_COMANDO.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            M_COMANDO.Parameters.AddWithValue("@NUMERO", numero_punto_venta)
            SELECT_PORCENTAJE_PERCEPCION_IVA_2100 = M_COMANDO.ExecuteScalar
         End Using
      End Using
   End Function
   ''' <summary>
   ''' The transaction may be Nothing. When one is given, the update runs on its connection and
   ''' commits or rolls back with it. Otherwise it runs on the connection opened here and takes
   ''' effect at once.
   ''' </summary>
   Public Shared Sub UPDATE_PORCENTAJE_PERCEPCION_IIBB(ByVal trs As SqlClient.SqlTransaction, ByVal numero_punto_venta As Integer, ByVal porcentaje As Decimal)
      Using M_CONEXION As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
         M_CONEXION.Open()
         Dim SQL As String = "UPDATE LI_TABLA_PUNTOS_VENTA SET PORCENTAJE_PERCEPCION_IIBB = @PORCENTAJE_PERCEPCION_IIBB WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND NUMERO = @NUMERO"
         ' The If chooses the connection so that the command's connection always matches its
         ' transaction argument; ADO.NET rejects a command whose transaction belongs to another
         ' connection.
         Using M_COMANDO As New SqlClient.SqlCommand(SQL, If(trs IsNot Nothing, trs.Connection, M_CONEXION), trs)
            M_COMANDO.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            M_COMANDO.Parameters.AddWithValue("@NUMERO", numero_punto_venta)
            M_COMANDO.Parameters.AddWithValue("@PORCENTAJE_PERCEPCION_IIBB", porcentaje)
            M_COMANDO.ExecuteNonQuery()
         End Using
      End Using
   End Sub
   ''' <summary>
   ''' Follows the same transaction rule as UPDATE_PORCENTAJE_PERCEPCION_IIBB: it joins trs when
   ''' given and otherwise uses its own connection and commits at once.
   ''' </summary>
   Public Shared Sub UPDATE_LI_PORCENTAJE_PERCEPCION_IVA_2100(ByVal trs As SqlClient.SqlTransaction, ByVal numero_punto_venta As Integer, ByVal porcentaje As Decimal)
      Using M_CONEXION As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
         M_CONEXION.Open()
         Dim SQL As String = "UPDATE LI_TABLA_PUNTOS_VENTA SET PORCENTAJE_PERCEPCION_IVA_2100 = @PORCENTAJE_PERCEPCION_IVA_2100 WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND NUMERO = @NUMERO"

         Using M_COMANDO As New SqlClient.SqlCommand(SQL, If(trs IsNot Nothing, trs.Connection, M_CONEXION), trs)
            M_COMANDO.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            M_COMANDO.Parameters.AddWithValue("@NUMERO", numero_punto_venta)
            M_COMANDO.Parameters.AddWithValue("@PORCENTAJE_PERCEPCION_IVA_2100", porcentaje)
            M_COMANDO.ExecuteNonQuery()
         End Using
      End Using
   End Sub
   ''' <summary>
   ''' ISNULL turns a NULL concept code into an empty string before ToString. If no row matches,
   ''' ExecuteScalar returns Nothing and ToString raises, so the row must exist.
   ''' </summary>
   Public Shared Function SELECT_CODIGO_CONCEPTO_VENTA(ByVal numero_punto_venta As Integer) As String
      Using M_CONEXION As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
         M_CONEXION.Open()
         Using M_COMANDO As New SqlClient.SqlCommand("SELECT ISNULL(CODIGO_CONCEPTO_VENTA, '') FROM LI_TABLA_PUNTOS_VENTA WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND NUMERO = " & numero_punto_venta, M_CONEXION)
            SELECT_CODIGO_CONCEPTO_VENTA = M_COMANDO.ExecuteScalar.ToString
         End Using
      End Using
   End Function
   ''' <summary>
   ''' Returns only the columns of LI_TABLA_PUNTOS_VENTA for the current CUIT, without the joined
   ''' names in SQL. The adapter opens and closes its own connection during Fill, and a CUIT with no
   ''' rows yields an empty table that still has the columns.
   ''' </summary>
   Public Shared Function SELECT_ALL() As DataTable
      Dim M_DATTABLE As New DataTable
      Using M_DATADAPTER As New SqlClient.SqlDataAdapter("SELECT * FROM LI_TABLA_PUNTOS_VENTA WHERE REGISTRO_CUIT = @REGISTRO_CUIT", CADENA_CONEXION_SQLSERVER)
         M_DATADAPTER.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
         M_DATADAPTER.Fill(M_DATTABLE)
      End Using
      Return M_DATTABLE
   End Function
End Class
