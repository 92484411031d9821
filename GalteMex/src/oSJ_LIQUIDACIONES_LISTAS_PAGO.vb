''' <summary>
''' Manages rows of the SJ_LIQUIDACIONES_LISTAS_PAGO table. Each row is keyed by REGISTRO_CUIT,
''' year, month, liquidation and list number; REGISTRO_CUIT always comes from the surrounding
''' REGISTRO_CUIT value, never from a parameter. CREATE, INSERT, UPDATE, UPDATE_GENERADO and DELETE
''' write inside a transaction the caller supplies, so they commit or roll back together. EXISTE and
''' the SELECT functions open their own connection from CADENA_CONEXION_SQLSERVER and each read one
''' value. A list starts with GENERADO False and no FECHA_GENERADO; UPDATE_GENERADO later sets both,
''' and UPDATE never touches them.
''' </summary>
Public Class oSJ_LIQUIDACIONES_LISTAS_PAGO
   ''' <summary>
   ''' Builds the table with a clustered primary key on the same five columns that every WHERE
   ''' clause in this class filters on. It runs on the caller's transaction, so a later rollback
   ''' also discards the table; if the table already exists, the statement fails.
   ''' </summary>
   Public Shared Sub CREATE(trs As SqlClient.SqlTransaction)
      Dim SQL As String
      SQL = "CREATE TABLE SJ_LIQUIDACIONES_LISTAS_PAGO (" _
         & "REGISTRO_CUIT INT NOT NULL, " _
         & "ANIO SMALLINT NOT NULL, " _
         & "MES SMALLINT NOT NULL, " _
         & "LIQUIDACION SMALLINT NOT NULL, " _
         & "NUMERO SMALLINT NOT NULL, " _
         & "NUMERO_CONVENIO INT NOT NULL, " _
         & "DESCRIPCION NVARCHAR(50), " _
         & "FECHA_PAGO DATETIME, " _
         & "FORMA_PAGO TINYINT, " _
         & "COMENTARIOS NVARCHAR(50), " _
         & "GENERADO BIT, " _
         & "FECHA_GENERADO DATETIME, " _
         & "F_ALTA DATETIME, " _
         & "F_MODI DATETIME, " _
         & "USUARIO NVARCHAR(30), " _
         & "CONSTRAINT PK_SJ_LIQUIDACIONES_LISTAS_PAGO PRIMARY KEY CLUSTERED (REGISTRO_CUIT, ANIO, MES, LIQUIDACION, NUMERO))"
      Using CMD As New SqlClient.SqlCommand(SQL, trs.Connection, trs)
         CMD.ExecuteNonQuery()
      End Using
   End Sub
   ''' <summary>
   ''' A second insert with the same year, month, liquidation and number for the current
   ''' REGISTRO_CUIT breaks the primary key, and ExecuteNonQuery raises a SqlException.
   ''' </summary>
   Public Shared Sub INSERT(trs As SqlClient.SqlTransaction, anio As Int16, mes As Int16, liquidacion As Int16, numero As Int16, numero_convenio As Int64, descripcion As String, forma_pago As SJ_TiposSicossFormaPagoENUM, fecha_pago As DateTime, comentarios As String)
      Using cmd As New SqlClient.SqlCommand("
      INSERT INTO SJ_LIQUIDACIONES_LISTAS_PAGO (
      REGISTRO_CUIT, 
      ANIO, 
      MES, 
      LIQUIDACION, 
      NUMERO, 
      NUMERO_CONVENIO, 
      DESCRIPCION, 
      FORMA_PAGO,
      FECHA_PAGO,
      COMENTARIOS, 
      GENERADO, 
      FECHA_GENERADO, 
      F_ALTA) VALUES (
      @REGISTRO_CUIT, 
      @ANIO, 
      @MES, 
      @LIQUIDACION, 
      @NUMERO, 
      @NUMERO_CONVENIO, 
      @DESCRIPCION, 
      @FORMA_PAGO,
      @FECHA_PAGO,
      @COMENTARIOS, 
      @GENERADO, 
      @FECHA_GENERADO, 
      @F_ALTA)", trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
         cmd.Parameters.AddWithValue("@ANIO", anio)
         cmd.Parameters.AddWithValue("@MES", mes)
         cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
         cmd.Parameters.AddWithValue("@NUMERO", numero)
         cmd.Parameters.AddWithValue("@NUMERO_CONVENIO", numero_convenio)
         cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
         ' The enum goes in as its underlying value and lands in the TINYINT column;
         ' SELECT_FORMA_PAGO reads it back through CByte.
         cmd.Parameters.AddWithValue("@FORMA_PAGO", forma_pago)
         cmd.Parameters.AddWithValue("@FECHA_PAGO", fecha_pago)
         cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
         ' A new list always starts as not generated with a null FECHA_GENERADO, whatever the
         ' caller passes.
         cmd.Parameters.AddWithValue("@GENERADO", False)
         cmd.Parameters.AddWithValue("@FECHA_GENERADO", DBNull.Value)
         ' F_ALTA takes the local clock time of the client, not the server time. F_MODI and
         ' USUARIO are not written by any method in this class.
         cmd.Parameters.AddWithValue("@F_ALTA", Date.Now)
         cmd.ExecuteNonQuery()
      End Using
   End Sub
   ''' <summary>
   ''' Rewrites only the descriptive columns of the row matched by the full key. GENERADO,
   ''' FECHA_GENERADO and F_ALTA keep their stored values. If no row matches, zero rows are affected
   ''' and no error is raised.
   ''' </summary>
   Public Shared Sub UPDATE(trs As SqlClient.SqlTransaction, anio As Int16, mes As Int16, liquidacion As Int16, numero As Int16, numero_convenio As Int64, descripcion As String, forma_pago As SJ_TiposSicossFormaPagoENUM, fecha_pago As DateTime, comentarios As String)
      Using cmd As New SqlClient.SqlCommand("
      UPDATE 
      SJ_LIQUIDACIONES_LISTAS_PAGO SET 
      NUMERO_CONVENIO = @NUMERO_CONVENIO, 
      DESCRIPCION = @DESCRIPCION, 
      FECHA_PAGO = @FECHA_PAGO,
      FORMA_PAGO = @FORMA_PAGO, 
      COMENTARIOS = @COMENTARIOS 
      WHERE 
      REGISTRO_CUIT = @REGISTRO_CUIT AND 
      ANIO = @ANIO AND 
      MES = @MES AND 
      LIQUIDACION = @LIQUIDACION AND 
      NUMERO = @NUMERO", trs.Connection, trs)
         cmd.Parameters.AddWithValue("@NUMERO_CONVENIO", numero_convenio)
         cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
         cmd.Parameters.AddWithValue("@FORMA_PAGO", forma_pago)
         cmd.Parameters.AddWithValue("@FECHA_PAGO", fecha_pago)
         cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
         ' The key parameters are added after the SET values; SqlClient binds them by name, so
         ' this order does not matter.
         cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
         cmd.Parameters.AddWithValue("@ANIO", anio)
         cmd.Parameters.AddWithValue("@MES", mes)
         cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
         cmd.Parameters.AddWithValue("@NUMERO", numero)
         cmd.ExecuteNonQuery()
      End Using
   End Sub
   Public Shared Sub UPDATE_GENERADO(trs As SqlClient.SqlTransaction, anio As Int16, mes As Int16, liquidacion As Int16, numero_lista As Int16, generado As Boolean)
      Using cmd As New SqlClient.SqlCommand("
      UPDATE 
      SJ_LIQUIDACIONES_LISTAS_PAGO SET 
      GENERADO = @GENERADO, 
      FECHA_GENERADO = @FECHA_GENERADO 
      WHERE 
      REGISTRO_CUIT = @REGISTRO_CUIT AND 
      ANIO = @ANIO AND 
      MES = @MES AND 
      LIQUIDACION = @LIQUIDACION AND 
      NUMERO = @NUMERO", trs.Connection, trs)
         cmd.Parameters.AddWithValue("@GENERADO", generado)
         ' FECHA_GENERADO is stamped with the current time for both True and False, so a reset to
         ' False still records when it happened.
         cmd.Parameters.AddWithValue("@FECHA_GENERADO", Date.Now)
         cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
         cmd.Parameters.AddWithValue("@ANIO", anio)
         cmd.Parameters.AddWithValue("@MES", mes)
         cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
         cmd.Parameters.AddWithValue("@NUMERO", numero_lista)
         cmd.ExecuteNonQuery()
      End Using
   End Sub
   ''' <summary>
   ''' Removes one list header and then the detail rows that share its five key values, both inside
   ''' the caller's transaction. A rollback restores both tables together.
   ''' </summary>
   Public Shared Sub DELETE(trs As SqlClient.SqlTransaction, anio As Int16, mes As Int16, liquidacion As Int16, numero As Int16)
      Using cmd As New SqlClient.SqlCommand("
      DELETE SJ_LIQUIDACIONES_LISTAS_PAGO 
      WHERE 
      REGISTRO_CUIT = @REGISTRO_CUIT AND 
      ANIO = @ANIO AND 
      MES = @MES AND 
      LIQUIDACION = @LIQUIDACION AND 
      NUMERO = @NUMERO", trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
         cmd.Parameters.AddWithValue("@ANIO", anio)
         cmd.Parameters.AddWithValue("@MES", mes)
         cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
         cmd.Parameters.AddWithValue("@NUMERO", numero)
         cmd.ExecuteNonQuery()
      End Using
      ' The detail table is matched on the same five columns as the header, so every detail row of
      ' this list is removed, whether or not the header row was found.
      Using cmd As New SqlClient.SqlCommand("
      DELETE SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE  
      WHERE 
      REGISTRO_CUIT = @REGISTRO_CUIT AND 
      ANIO = @ANIO AND 
      MES = @MES AND 
      LIQUIDACION = @LIQUIDACION AND 
      NUMERO = @NUMERO", trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
         cmd.Parameters.AddWithValue("@ANIO", anio)
         cmd.Parameters.AddWithValue("@MES", mes)
         cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
         cmd.Parameters.AddWithValue("@NUMERO", numero)
         cmd.ExecuteNonQuery()
      End Using
   End Sub
   ''' <summary>
   ''' With all five key columns in the filter, COUNT(*) can only be 0 or 1, so the result is True
   ''' only when this exact list exists.
   ''' </summary>
   Public Shared Function EXISTE(anio As Int16, mes As Int16, liquidacion As Int16, numero As Int16) As Boolean
      Using CNN As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
         CNN.Open()
         Using CMD As New SqlClient.SqlCommand("
         SELECT 
         COUNT(*) 
         FROM SJ_LIQUIDACIONES_LISTAS_PAGO 
         WHERE 
         REGISTRO_CUIT = @REGISTRO_CUIT AND 
         ANIO = @ANIO AND 
         MES = @MES AND 
         LIQUIDACION = @LIQUIDACION AND 
         NUMERO = @NUMERO", CNN)
            CMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            CMD.Parameters.AddWithValue("@ANIO", anio)
            CMD.Parameters.AddWithValue("@MES", mes)
            CMD.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
            CMD.Parameters.AddWithValue("@NUMERO", numero)
            ' ExecuteScalar returns the COUNT as an Integer; CLng widens it before the comparison.
            Return CLng(CMD.ExecuteScalar) > 0
         End Using
      End Using
   End Function
   ''' <summary>
   ''' Returns the highest list number for the year and month across all liquidation values, not
   ''' just one liquidation. For example, lists 1 and 2 under liquidation 1 and list 5 under
   ''' liquidation 3 give 5.
   ''' </summary>
   Public Shared Function SELECT_LIQUIDACIONES_CR_MACRO1_ULTIMO_NUMERO_LISTA(anio As Int16, mes As Int16) As Int16
      Using CNN As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
         CNN.Open()
         Using CMD As New SqlClient.SqlCommand("
         SELECT 
         MAX(NUMERO) 
         FROM SJ_LIQUIDACIONES_LISTAS_PAGO 
         WHERE 
         REGISTRO_CUIT = @REGISTRO_CUIT AND 
         ANIO = @ANIO AND 
         MES = @MES", CNN)
            CMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            CMD.Parameters.AddWithValue("@ANIO", anio)
            CMD.Parameters.AddWithValue("@MES", mes)
            Dim DR As SqlClient.SqlDataReader
            DR = CMD.ExecuteReader
            ' The aggregate always yields exactly one row, even when nothing matches, so this Read
            ' has a row to land on.
            DR.Read()
            ' MAX over no rows comes back as DBNull. That case is mapped to 0, so a month with no
            ' lists yet returns 0.
            If Not IsDBNull(DR.Item(0)) Then
               SELECT_LIQUIDACIONES_CR_MACRO1_ULTIMO_NUMERO_LISTA = CShort(DR.Item(0))
            Else
               SELECT_LIQUIDACIONES_CR_MACRO1_ULTIMO_NUMERO_LISTA = 0
            End If
            ' Closing the reader explicitly is needed here because DR is not in a Using block. The
            ' connection's Using block then disposes the connection.
            DR.Close()
         End Using
      End Using
   End Function
   ''' <summary>
   ''' Reads the GENERADO flag of one list through ExecuteScalar. If the key matches no row,
   ''' ExecuteScalar returns Nothing, and CBool(Nothing) gives False.
   ''' </summary>
   Public Shared Function SELECT_GENERADO1(anio As Int16, mes As Int16, liquidacion As Int16, numero As Int16) As Boolean
      Using CNN As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
         CNN.Open()
         Using CMD As New SqlClient.SqlCommand("
         SELECT 
         GENERADO 
         FROM SJ_LIQUIDACIONES_LISTAS_PAGO 
         WHERE 
         REGISTRO_CUIT = @REGISTRO_CUIT AND 
         ANIO = @ANIO AND 
         MES = @MES AND 
         LIQUIDACION = @LIQUIDACION AND 
         NUMERO = @NUMERO", CNN)
            CMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            CMD.Parameters.AddWithValue("@ANIO", anio)
            CMD.Parameters.AddWithValue("@MES", mes)
            CMD.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
            CMD.Parameters.AddWithValue("@NUMERO", numero)
            Return CBool(CMD.ExecuteScalar)
         End Using
      End Using
   End Function
   ''' <summary>
   ''' Returns the time the last UPDATE_GENERADO call stamped on this list. INSERT leaves
   ''' FECHA_GENERADO null until UPDATE_GENERADO is called.
   ''' </summary>
   Public Shared Function SELECT_FECHA_GENERADO(anio As Int16, mes As Int16, liquidacion As Int16, numero As Int16) As DateTime
      Using CNN As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
         CNN.Open()
         Using CMD As New SqlClient.SqlCommand("
         SELECT 
         FECHA_GENERADO 
         FROM SJ_LIQUIDACIONES_LISTAS_PAGO 
         WHERE 
         REGISTRO_CUIT = @REGISTRO_CUIT AND 
         ANIO = @ANIO AND 
         MES = @MES AND 
         LIQUIDACION = @LIQUIDACION AND 
         NUMERO = @NUMERO", CNN)
            CMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            CMD.Parameters.AddWithValue("@ANIO", anio)
            CMD.Parameters.AddWithValue("@MES", mes)
            CMD.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
            CMD.Parameters.AddWithValue("@NUMERO", numero)
            ' CDate converts the scalar to a DateTime. The value is whatever UPDATE_GENERADO last
            ' wrote with Date.Now.
            Return CDate(CMD.ExecuteScalar)
         End Using
      End Using
   End Function
   ''' <summary>
   ''' FORMA_PAGO is stored as TINYINT, so the scalar comes back as a Byte and is converted to the
   ''' enum type.
   ''' </summary>
   Public Shared Function SELECT_FORMA_PAGO(anio As Int16, mes As Int16, liquidacion As Int16, numero As Int16) As SJ_TiposSicossFormaPagoENUM
      Using CNN As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
         CNN.Open()
         Using CMD As New SqlClient.SqlCommand("SELECT FORMA_PAGO FROM SJ_LIQUIDACIONES_LISTAS_PAGO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND NUMERO = @NUMERO", CNN)
            CMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            CMD.Parameters.AddWithValue("@ANIO", anio)
            CMD.Parameters.AddWithValue("@MES", mes)
            CMD.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
            CMD.Parameters.AddWithValue("@NUMERO", numero)
            ' CByte unboxes the stored value, and CType maps it to the enum member with the same
            ' number. A number with no matching member still converts, as an unnamed enum value.
            Return CType(CByte(CMD.ExecuteScalar), SJ_TiposSicossFormaPagoENUM)
         End Using
      End Using
   End Function
   ''' <summary>
   ''' Reads the payment date that INSERT or UPDATE last wrote for the list with this full key.
   ''' </summary>
   Public Shared Function SELECT_FECHA_PAGO(anio As Int16, mes As Int16, liquidacion As Int16, numero As Int16) As DateTime
      Using CNN As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
         CNN.Open()
         Using CMD As New SqlClient.SqlCommand("SELECT FECHA_PAGO FROM SJ_LIQUIDACIONES_LISTAS_PAGO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND NUMERO = @NUMERO", CNN)
            CMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            CMD.Parameters.AddWithValue("@ANIO", anio)
            CMD.Parameters.AddWithValue("@MES", mes)
            CMD.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
            CMD.Parameters.AddWithValue("@NUMERO", numero)
            Return CDate(CMD.ExecuteScalar)
         End Using
      End Using
   End Function
End Class
