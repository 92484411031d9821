''' <summary>
''' Stores and maintains the detail rows of payment lists, one row per legajo within a numbered list
''' of a given year, month and liquidation, in a SQL Server table that CREATE defines. Every
''' statement fills or filters REGISTRO_CUIT from the shared value in scope rather than from a
''' parameter, so each call works within whatever registro is current. CREATE, INSERT,
''' UPDATE_RENGLON, UPDATE_CUENTA and DELETE run on the caller's transaction and connection, so
''' their changes commit or roll back with the caller's other work. The reading methods open their
''' own connection from CADENA_CONEXION_SQLSERVER and take no part in that transaction. INSERT gives
''' each row RENGLON 0, and UPDATE_RENGLON sets the row's real value later.
''' </summary>
Public Class oSJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE

   Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)

      Dim sql As String

      ' The primary key spans the registro, period, liquidation, list number and legajo, so a
      ' legajo can appear at most once per list but in several lists of the same liquidation.
      ' Every other column is nullable, and INSERT never fills F_ALTA, F_MODI or USUARIO.
      sql = "CREATE TABLE SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE (" &
            "REGISTRO_CUIT INT NOT NULL, " & _
            "ANIO SMALLINT NOT NULL, " & _
            "MES SMALLINT NOT NULL, " & _
            "LIQUIDACION SMALLINT NOT NULL, " & _
            "NUMERO SMALLINT NOT NULL, " & _
            "LEGAJO BIGINT NOT NULL, " & _
            "NUMERO_CUENTA NVARCHAR(15), " & _
            "IMPORTE MONEY, " & _
            "DESCRIPCION_GRUPO NVARCHAR(40), " & _
            "RENGLON SMALLINT, " & _
            "F_ALTA DATETIME, " & _
            "F_MODI DATETIME, " & _
            "USUARIO NVARCHAR(30), " & _
            "CONSTRAINT PK_SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE PRIMARY KEY CLUSTERED (REGISTRO_CUIT, ANIO, MES, LIQUIDACION, NUMERO, LEGAJO))"

      ' Runs inside the caller's transaction. If the table already exists, the server rejects the
      ' statement and the resulting SqlException propagates out of this method.
      Using cmd As New SqlClient.SqlCommand(sql, trs.Connection, trs)
         cmd.ExecuteNonQuery()
      End Using

   End Sub

   ''' <summary>
   ''' Adds one detail row. A second call with the same anio, mes, liquidacion, numero and legajo
   ''' violates the primary key, and the server raises an error instead of overwriting the row.
   ''' </summary>
   Public Shared Sub INSERT(ByVal trs As SqlClient.SqlTransaction,
                            ByVal anio As Int16,
                            ByVal mes As Int16,
                            ByVal liquidacion As Int16,
                            ByVal numero As Int16,
                            ByVal legajo As Int64,
                            ByVal cuenta As String,
                            ByVal importe As Decimal,
                            ByVal descripcion_grupo As String)

      Using cmd As New SqlClient.SqlCommand(
      "
      INSERT INTO SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE (
      REGISTRO_CUIT,
      ANIO, 
      MES, 
      LIQUIDACION, 
      NUMERO, 
      LEGAJO,  
      NUMERO_CUENTA, 
      IMPORTE, 
      DESCRIPCION_GRUPO, 
      RENGLON
      ) VALUES (
      @REGISTRO_CUIT,
      @ANIO, 
      @MES, 
      @LIQUIDACION, 
      @NUMERO, 
      @LEGAJO, 
      @NUMERO_CUENTA, 
      @IMPORTE, 
      @DESCRIPCION_GRUPO, 
      @RENGLON)", trs.Connection, trs)

         ' REGISTRO_CUIT is not an argument, so the row is tied to whatever shared value is
         ' current when the call runs.
         cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
         cmd.Parameters.AddWithValue("@ANIO", anio)
         cmd.Parameters.AddWithValue("@MES", mes)
         cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
         cmd.Parameters.AddWithValue("@NUMERO", numero)
         cmd.Parameters.AddWithValue("@LEGAJO", legajo)
         cmd.Parameters.AddWithValue("@NUMERO_CUENTA", cuenta)
         cmd.Parameters.AddWithValue("@IMPORTE", importe)
         cmd.Parameters.AddWithValue("@DESCRIPCION_GRUPO", descripcion_grupo)
         ' New rows start with line number 0 until UPDATE_RENGLON assigns their position, so until
         ' then every new row of a list has the same RENGLON.
         cmd.Parameters.AddWithValue("@RENGLON", 0)

         cmd.ExecuteNonQuery()

      End Using

   End Sub

   ''' <summary>
   ''' Sets the line number of one existing row identified by its full key. If no row matches, the
   ''' update changes nothing and raises no error.
   ''' </summary>
   Public Shared Sub UPDATE_RENGLON(ByVal trs As SqlClient.SqlTransaction,
                                    ByVal anio As Int16,
                                    ByVal mes As Int16,
                                    ByVal liquidacion As Int16,
                                    ByVal numero As Int16,
                                    ByVal legajo As Int64,
                                    ByVal renglon As Int16)

      Using cmd As New SqlClient.SqlCommand(
      "
      UPDATE SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE SET 
      RENGLON = @RENGLON 
      WHERE 
      REGISTRO_CUIT = @REGISTRO_CUIT AND
      ANIO = @ANIO AND 
      MES = @MES AND 
      LIQUIDACION = @LIQUIDACION AND 
      NUMERO = @NUMERO AND 
      LEGAJO = @LEGAJO", trs.Connection, trs)

         cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
         cmd.Parameters.AddWithValue("@ANIO", anio)
         cmd.Parameters.AddWithValue("@MES", mes)
         cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
         cmd.Parameters.AddWithValue("@NUMERO", numero)
         cmd.Parameters.AddWithValue("@LEGAJO", legajo)
         cmd.Parameters.AddWithValue("@RENGLON", renglon)

         cmd.ExecuteNonQuery()

      End Using

   End Sub

   ''' <summary>
   ''' Replaces the account number of one row identified by its full key and leaves the amount and
   ''' group unchanged. A missing row is left as it is, with no error.
   ''' </summary>
   Public Shared Sub UPDATE_CUENTA(ByVal trs As SqlClient.SqlTransaction,
                                   ByVal anio As Int16,
                                   ByVal mes As Int16,
                                   ByVal liquidacion As Int16,
                                   ByVal numero As Int16,
                                   ByVal legajo As Int64,
                                   ByVal numero_cuenta As String)

      Using cmd As New SqlClient.SqlCommand(
      "
      UPDATE SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE SET 
      NUMERO_CUENTA = @NUMERO_CUENTA
      WHERE 
      REGISTRO_CUIT = @REGISTRO_CUIT AND
      ANIO = @ANIO AND 
      MES = @MES AND 
      LIQUIDACION = @LIQUIDACION AND 
      NUMERO = @NUMERO AND 
      LEGAJO = @LEGAJO", trs.Connection, trs)

         cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
         cmd.Parameters.AddWithValue("@ANIO", anio)
         cmd.Parameters.AddWithValue("@MES", mes)
         cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
         cmd.Parameters.AddWithValue("@NUMERO", numero)
         cmd.Parameters.AddWithValue("@LEGAJO", legajo)
         cmd.Parameters.AddWithValue("@NUMERO_CUENTA", numero_cuenta)

         cmd.ExecuteNonQuery()

      End Using

   End Sub

   ''' <summary>
   ''' Tells whether a legajo appears in any list of the given liquidation, because this overload
   ''' does not filter on NUMERO. Example: a legajo present only in list 2 makes this overload
   ''' return True, while the overload that also takes numero returns False for list 3.
   ''' </summary>
   Public Shared Function EXISTE(ByVal anio As Int16,
                                 ByVal mes As Int16,
                                 ByVal liquidacion As Int16,
                                 ByVal legajo As Int64) As Boolean

      Using cnx As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

         cnx.Open()
         Using cmd As New SqlClient.SqlCommand(
         "
         SELECT 
         COUNT(*) 
         FROM SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE 
         WHERE 
         REGISTRO_CUIT = @REGISTRO_CUIT AND 
         ANIO = @ANIO AND 
         MES = @MES AND 
         LIQUIDACION = @LIQUIDACION AND 
         LEGAJO = @LEGAJO", cnx)

            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)

            Dim R As Long

            ' COUNT(*) yields an Integer boxed in an Object, and the implicit conversion widens it
            ' to Long. Any count above zero means the legajo is present.
            R = cmd.ExecuteScalar

            If R > 0 Then
               Return True
            Else
               Return False
            End If

         End Using

      End Using

   End Function

   ''' <summary>
   ''' Filters on the full primary key, so the result is True only if exactly that row exists.
   ''' </summary>
   Public Shared Function EXISTE(ByVal anio As Int16,
                                 ByVal mes As Int16,
                                 ByVal liquidacion As Int16,
                                 ByVal numero As Int16,
                                 ByVal legajo As Int64) As Boolean

      Using cnx As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

         cnx.Open()
         Using cmd As New SqlClient.SqlCommand(
         "
         SELECT 
         COUNT(*) 
         FROM SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE 
         WHERE 
         REGISTRO_CUIT = @REGISTRO_CUIT AND 
         ANIO = @ANIO AND 
         MES = @MES AND 
         LIQUIDACION = @LIQUIDACION AND 
         NUMERO = @NUMERO AND 
         LEGAJO = @LEGAJO", cnx)

            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
            cmd.Parameters.AddWithValue("@NUMERO", numero)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)

            Dim R As Long

            R = cmd.ExecuteScalar

            If R > 0 Then
               Return True
            Else
               Return False
            End If

         End Using

      End Using

   End Function

   ''' <summary>
   ''' Removes the single row with this full key on the caller's transaction. A key with no row
   ''' deletes nothing and raises no error.
   ''' </summary>
   Public Shared Sub DELETE(ByVal trs As SqlClient.SqlTransaction,
                            ByVal anio As Int16,
                            ByVal mes As Int16,
                            ByVal liquidacion As Int16,
                            ByVal numero As Int16,
                            ByVal legajo As Int64)

      Using cmd As New SqlClient.SqlCommand("DELETE SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND NUMERO = @NUMERO AND LEGAJO = @LEGAJO", trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
         cmd.Parameters.AddWithValue("@ANIO", anio)
         cmd.Parameters.AddWithValue("@MES", mes)
         cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
         cmd.Parameters.AddWithValue("@NUMERO", numero)
         cmd.Parameters.AddWithValue("@LEGAJO", legajo)
         cmd.ExecuteNonQuery()
      End Using

   End Sub

   ''' <summary>
   ''' Returns how many legajos are in one list of a liquidation. With no rows, COUNT(*) gives 0
   ''' rather than NULL, so the conversion of the scalar to Integer never meets DBNull.
   ''' </summary>
   Public Shared Function COUNT(ByVal anio As Int16,
                                 ByVal mes As Int16,
                                 ByVal liquidacion As Int16,
                                 ByVal numero As Int16) As Integer


      Using cnx As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

         cnx.Open()
         Using cmd As New SqlClient.SqlCommand(
         "
         SELECT 
         COUNT(*) 
         FROM SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE 
         WHERE 
         REGISTRO_CUIT = @REGISTRO_CUIT AND 
         ANIO = @ANIO AND 
         MES = @MES AND 
         LIQUIDACION = @LIQUIDACION AND 
         NUMERO = @NUMERO", cnx)

            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
            cmd.Parameters.AddWithValue("@NUMERO", numero)

            Return cmd.ExecuteScalar

         End Using

      End Using

   End Function

   ''' <summary>
   ''' Totals the IMPORTE of one legajo across every list of a liquidation in two passes, first over
   ''' lists whose header FORMA_PAGO is Cheque and then over lists with any other form of payment,
   ''' and returns their sum. Example: cheque rows of 1000 and 500 and one transfer row of 200 give
   ''' 1500 plus 200, so the function returns 1700.
   ''' </summary>
   Public Shared Function SELECT_SUM(ByVal anio As Int16,
                                     ByVal mes As Int16,
                                     ByVal liquidacion As Int16,
                                     ByVal legajo As Int64) As Decimal

      Dim importe_tr As Decimal

      Using cnx As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

         cnx.Open()
         ' FORMA_PAGO lives on the SJ_LIQUIDACIONES_LISTAS_PAGO header, so the join on registro,
         ' period, liquidation and list number is what lets each detail row be sorted by its
         ' list's form of payment. The Cheque enum member is appended to the statement text
         ' instead of being bound as a parameter.
         Using cmd As New SqlClient.SqlCommand(
            "
            SELECT 
            SUM(IMPORTE) 
            FROM SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE 
            INNER JOIN SJ_LIQUIDACIONES_LISTAS_PAGO ON 
            SJ_LIQUIDACIONES_LISTAS_PAGO.REGISTRO_CUIT = SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.REGISTRO_CUIT AND 
            SJ_LIQUIDACIONES_LISTAS_PAGO.ANIO = SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.ANIO AND 
            SJ_LIQUIDACIONES_LISTAS_PAGO.MES = SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.MES AND 
            SJ_LIQUIDACIONES_LISTAS_PAGO.LIQUIDACION = SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.LIQUIDACION AND
            SJ_LIQUIDACIONES_LISTAS_PAGO.NUMERO = SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.NUMERO AND
            SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.LEGAJO = SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.LEGAJO
            WHERE 
            SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.REGISTRO_CUIT = @REGISTRO_CUIT AND 
            SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.ANIO = @ANIO AND 
            SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.MES = @MES AND 
            SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.LIQUIDACION = @LIQUIDACION AND 
            SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.LEGAJO = @LEGAJO AND
            SJ_LIQUIDACIONES_LISTAS_PAGO.FORMA_PAGO = " & SJ_TiposSicossFormaPagoENUM.Cheque, cnx)

            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)

            ' An aggregate without GROUP BY always returns one row, so the result of Read is not
            ' checked. SUM over no matching rows gives NULL, which the next step treats as zero.
            Dim rs As SqlClient.SqlDataReader = cmd.ExecuteReader
            rs.Read()

            If Not IsDBNull(rs.Item(0)) Then
               importe_tr = rs.Item(0)
            Else
               importe_tr = 0
            End If

            rs.Close()

         End Using

      End Using

      ' Second pass over the same detail rows, keeping only those whose list is not paid by
      ' cheque.
      Dim importe_to As Decimal

      Using cnx As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

         cnx.Open()
         ' The unqualified FORMA_PAGO resolves to the header table because the detail table
         ' defined in CREATE has no such column. Rows whose FORMA_PAGO is NULL satisfy neither =
         ' nor <>, so they count in neither total.
         Using cmd As New SqlClient.SqlCommand(
         "
         SELECT 
         SUM(IMPORTE) 
         FROM SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE 
         INNER JOIN SJ_LIQUIDACIONES_LISTAS_PAGO ON 
         SJ_LIQUIDACIONES_LISTAS_PAGO.REGISTRO_CUIT = SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.REGISTRO_CUIT AND 
         SJ_LIQUIDACIONES_LISTAS_PAGO.ANIO = SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.ANIO AND 
         SJ_LIQUIDACIONES_LISTAS_PAGO.MES = SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.MES AND 
         SJ_LIQUIDACIONES_LISTAS_PAGO.LIQUIDACION = SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.LIQUIDACION AND
         SJ_LIQUIDACIONES_LISTAS_PAGO.NUMERO = SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.NUMERO AND
         SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.LEGAJO = SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.LEGAJO
         WHERE 
         SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.REGISTRO_CUIT = @REGISTRO_CUIT AND 
         SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.ANIO = @ANIO AND 
         SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.MES = @MES AND 
         SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.LIQUIDACION = @LIQUIDACION AND 
         SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.LEGAJO = @LEGAJO AND
         FORMA_PAGO <> " & SJ_TiposSicossFormaPagoENUM.Cheque, cnx)

            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)

            Dim rs As SqlClient.SqlDataReader = cmd.ExecuteReader
            rs.Read()

            If Not IsDBNull(rs.Item(0)) Then
               importe_to = rs.Item(0)
            Else
               importe_to = 0
            End If

            rs.Close()

         End Using

      End Using

      ' Each pass falls back to zero on its own, so a legajo with no rows returns 0 and one paid
      ' only by transfer returns just the second total.
      Return importe_tr + importe_to

   End Function

End Class
