''' <summary>
''' Stores and maintains payroll concept definitions in the SJ_TABLA_CONCEPTOS table, keyed by an
''' integer CODIGO, each with its formulas, printing flags, SICOSS flags and type codes. Methods
''' that write take the caller's SqlTransaction, so a concept row and its rows in the
''' liquidation-type and convenio link tables commit or roll back together. INSERT and UPDATE write
''' the main row first and then rebuild the link rows through oSJ_TABLA_CONCEPTOS_TIPOS_LIQUIDACION
''' and oSJ_TABLA_CONCEPTOS_CONVENIOS. UPDATE_CODIGO carries a code change into every table shown
''' that stores the code. Lookups and the BACKUP_CONCEPTOS1 methods open their own connection from
''' CADENA_CONEXION_SQLSERVER instead. The USUARIO and REGISTRO_CUIT values are read from outside
''' the parameters.
''' </summary>
Public Class oSJ_TABLA_CONCEPTOS
    ''' <summary>
    ''' Shared listing query that returns every concept column plus the descriptions of its three
    ''' type codes. LEFT JOINs keep concepts whose type code has no match, and for those the
    ''' description columns come back NULL. TEXTO_BUSCAR joins code, description and type
    ''' description into one string for text searching. STR pads the number on the left and LTRIM
    ''' removes that padding. For example, code 105 with description SUELDO and type description
    ''' REMUNERATIVO gives "105SUELDOREMUNERATIVO". With SQL Server's default NULL handling for +, a
    ''' missing type description makes the whole TEXTO_BUSCAR NULL.
    ''' </summary>
    Public Shared SQL As String = "
      SELECT SJ_TABLA_CONCEPTOS.*, 
      LTRIM(STR(SJ_TABLA_CONCEPTOS.CODIGO)) + SJ_TABLA_CONCEPTOS.DESCRIPCION + SJ_TIPOS_CONCEPTO.DESCRIPCION AS TEXTO_BUSCAR, 
      SJ_TIPOS_CONCEPTO.DESCRIPCION AS DESCRIPCION_TIPO, 
      SJ_TIPOS_CONCEPTO_DEJOS.DESCRIPCION AS DESCRIPCION_TIPO_DEJOS, 
      SJ_TIPOS_CONCEPTO_GANANCIAS.DESCRIPCION AS DESCRIPCION_TIPO_GANANCIAS 
      FROM SJ_TABLA_CONCEPTOS 
      LEFT JOIN SJ_TIPOS_CONCEPTO ON SJ_TIPOS_CONCEPTO.TIPO = SJ_TABLA_CONCEPTOS.TIPO 
      LEFT JOIN SJ_TIPOS_CONCEPTO_DEJOS ON SJ_TIPOS_CONCEPTO_DEJOS.TIPO = SJ_TABLA_CONCEPTOS.TIPO_DEJOS 
      LEFT JOIN SJ_TIPOS_CONCEPTO_GANANCIAS ON SJ_TIPOS_CONCEPTO_GANANCIAS.TIPO = SJ_TABLA_CONCEPTOS.TIPO_GANANCIAS
      "
    ''' <summary>
    ''' Creates the concept table inside the caller's transaction, so a rollback also undoes the
    ''' creation. Running it when the table already exists raises a SqlException. That error
    ''' propagates to the caller, who must decide whether to roll back.
    ''' </summary>
    Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)
        Dim SQL As String
        ' Only CODIGO is declared NOT NULL, and it is also the clustered primary key, so each code
        ' can exist once. A second INSERT with the same code fails. The VIGENCIA columns hold at
        ' most seven characters, and DESCRIPCION at most forty.
        SQL = "CREATE TABLE SJ_TABLA_CONCEPTOS ( " &
            "CODIGO INT NOT NULL, " &
            "DESCRIPCION NVARCHAR(40), " &
            "OBSERVACIONES NVARCHAR(80), " &
            "FORMULA_MONTO NVARCHAR(max), " &
            "FORMULA_VALIDO NVARCHAR(max), " &
            "MENSAJE_VALIDO NVARCHAR(1024), " &
            "FORMULA_IMPORTE NVARCHAR(max), " &
            "FORMULA_PORCENTAJE NVARCHAR(max), " &
            "FORMULA_PRECIO NVARCHAR(max), " &
            "FORMULA_CANTIDAD NVARCHAR(max), " &
            "FORMULA_INCLUIR NVARCHAR(max), " &
            "TIPO TINYINT, " &
            "SAC bit, " &
            "REDONDEAR_MONTO bit, " &
            "VIGENCIA_DESDE NVARCHAR(7), " &
            "VIGENCIA_HASTA NVARCHAR(7), " &
            "PRINT_CANTIDAD bit, " &
            "PRINT_PORCENTAJE bit, " &
            "PRINT_PRECIO bit, " &
            "COMENTARIOS NVARCHAR(max), " &
            "TIPO_DEJOS TINYINT, " &
            "TIPO_SICOSS smallint, " &
            "SICOSS_TIPOREMT bit, " &
            "SICOSS_TIPOREM1 bit, " &
            "SICOSS_TIPOREM2 bit, " &
            "SICOSS_TIPOREM3 bit, " &
            "SICOSS_TIPOREM4 bit, " &
            "SICOSS_TIPOREM5 bit, " &
            "SICOSS_TIPOREM6 bit, " &
            "SICOSS_TIPOREM7 bit, " &
            "SICOSS_TIPOREM8 bit, " &
            "SICOSS_TIPOREM9 bit, " &
            "SICOSS_TIPOREM11 BIT, " &
            "SICOSS_HORAS_TRABAJADAS BIT, " &
            "SICOSS_DIAS_TRABAJADOS BIT, " &
            "TIPO_GANANCIAS TINYINT, " &
            "PRORRATEAR_GANANCIAS bit, " &
            "REGISTRO_CUENTA INT NULL, " &
            "UOCRA_FCL BIT, " &
            "F_ALTA DATETIME, " &
            "F_MODI DATETIME NULL, " &
            "USUARIO NVARCHAR(30), " &
            "CONSTRAINT PK_SJ_TABLA_CONCEPTOS PRIMARY KEY CLUSTERED (" &
            "CODIGO" &
            "))"
        ' The command must carry trs as well as trs.Connection. SqlClient refuses to run a command
        ' without its Transaction on a connection that has a pending local transaction.
        Using CMD As New SqlClient.SqlCommand(SQL, trs.Connection, trs)
            CMD.ExecuteNonQuery()
        End Using
    End Sub
    ''' <summary>
    ''' Adds one concept row and then its link rows, all within trs. TiposLiquidacion supplies the
    ''' liquidation-type keys, and Convenios supplies convenio numbers as strings. registro_cuenta
    ''' uses Int32.MinValue to mean no account. If any step throws, the earlier statements stay
    ''' pending in trs, and the caller is expected to roll back.
    ''' </summary>
    Public Shared Sub INSERT(ByVal trs As SqlClient.SqlTransaction,
                             ByVal codigo As Int32,
                             ByVal descripcion As String,
                             ByVal observaciones As String,
                             ByVal formula_monto As String,
                             ByVal formula_incluir As String,
                             ByVal formula_valida As String,
                             ByVal mensaje_valida As String,
                             ByVal formula_importe As String,
                             ByVal formula_porcentaje As String,
                             ByVal formula_precio As String,
                             ByVal formula_cantidad As String,
                             ByVal tipo As mSJ_TIPOS.SJ_TiposConceptoENUM,
                             ByVal sac As Boolean,
                             ByVal redondear_monto As Boolean,
                             ByVal registro_cuenta As Integer,
                             ByVal desde As String,
                             ByVal hasta As String,
                             ByVal print_cantidad As Boolean,
                             ByVal print_porcentaje As Boolean,
                             ByVal print_precio As Boolean,
                             ByVal comentarios As String,
                             ByVal tipo_dejos As Byte,
                             ByVal tipo_sicoss As Int16,
                             ByVal sicoss_tiporem0 As Boolean,
                             ByVal sicoss_tiporem1 As Boolean,
                             ByVal sicoss_tiporem2 As Boolean,
                             ByVal sicoss_tiporem3 As Boolean,
                             ByVal sicoss_tiporem4 As Boolean,
                             ByVal sicoss_tiporem5 As Boolean,
                             ByVal sicoss_tiporem6 As Boolean,
                             ByVal sicoss_tiporem7 As Boolean,
                             ByVal sicoss_tiporem8 As Boolean,
                             ByVal sicoss_tiporem9 As Boolean,
                             ByVal sicoss_tiporem11 As Boolean,
                             ByVal sicoss_horas_trabajadas As Boolean,
                             ByVal sicoss_dias_trabajados As Boolean,
                             ByVal tipo_ganancias As mSJ_TIPOS.SJ_TiposConceptoGananciaENUM,
                             ByVal prorratear_ganancias As Boolean,
                             ByVal uocra_fcl As Boolean,
                             ByVal TiposLiquidacion As Collection,
                             ByVal Convenios As Collection)
        Dim SQL As String
        ' Column list and VALUES list are positional twins, so a column added here needs its
        ' parameter in the same spot in both lists. F_MODI is not listed, so new rows keep it NULL
        ' until UPDATE sets it. There is no SICOSS_TIPOREM10 column.
        SQL = "INSERT INTO SJ_TABLA_CONCEPTOS (CODIGO, DESCRIPCION, OBSERVACIONES, FORMULA_MONTO, FORMULA_INCLUIR, FORMULA_VALIDO, MENSAJE_VALIDO, FORMULA_IMPORTE, FORMULA_PORCENTAJE, FORMULA_PRECIO, FORMULA_CANTIDAD, TIPO, SAC, REDONDEAR_MONTO, REGISTRO_CUENTA, VIGENCIA_DESDE, VIGENCIA_HASTA, PRINT_CANTIDAD, PRINT_PORCENTAJE, PRINT_PRECIO, COMENTARIOS, TIPO_DEJOS, TIPO_SICOSS, SICOSS_TIPOREMT, SICOSS_TIPOREM1, SICOSS_TIPOREM2, SICOSS_TIPOREM3, SICOSS_TIPOREM4, SICOSS_TIPOREM5, SICOSS_TIPOREM6, SICOSS_TIPOREM7, SICOSS_TIPOREM8, SICOSS_TIPOREM9, SICOSS_TIPOREM11, SICOSS_HORAS_TRABAJADAS, SICOSS_DIAS_TRABAJADOS, TIPO_GANANCIAS, PRORRATEAR_GANANCIAS, UOCRA_FCL, F_ALTA, USUARIO) VALUES (@CODIGO, @DESCRIPCION, @OBSERVACIONES, @FORMULA_MONTO, @FORMULA_INCLUIR, @FORMULA_VALIDO, @MENSAJE_VALIDO, @FORMULA_IMPORTE, @FORMULA_PORCENTAJE, @FORMULA_PRECIO, @FORMULA_CANTIDAD, @TIPO, @SAC, @REDONDEAR_MONTO, @REGISTRO_CUENTA, @VIGENCIA_DESDE, @VIGENCIA_HASTA, @PRINT_CANTIDAD, @PRINT_PORCENTAJE, @PRINT_PRECIO,  @COMENTARIOS, @TIPO_DEJOS, @TIPO_SICOSS, @SICOSS_TIPOREMT, @SICOSS_TIPOREM1, @SICOSS_TIPOREM2, @SICOSS_TIPOREM3, @SICOSS_TIPOREM4, @SICOSS_TIPOREM5, @SICOSS_TIPOREM6, @SICOSS_TIPOREM7, @SICOSS_TIPOREM8, @SICOSS_TIPOREM9, @SICOSS_TIPOREM11, @SICOSS_HORAS_TRABAJADAS, @SICOSS_DIAS_TRABAJADOS, @TIPO_GANANCIAS, @PRORRATEAR_GANANCIAS, @UOCRA_FCL, @F_ALTA, @USUARIO)"
        ' Bound to both the connection and the transaction of trs, so the insert belongs to the
        ' caller's unit of work. It becomes permanent only when the caller commits.
        Dim CMD As New SqlClient.SqlCommand(SQL, trs.Connection, trs)
        CMD.Parameters.AddWithValue("@CODIGO", codigo)
        ' Each string goes to AddWithValue as is. SqlClient sends a Nothing value as a missing
        ' parameter, and the command then fails. Callers pass an empty string when they have no
        ' text. A description longer than 40 characters fails the insert with a truncation error.
        CMD.Parameters.AddWithValue("@DESCRIPCION", descripcion)
        CMD.Parameters.AddWithValue("@OBSERVACIONES", observaciones)
        CMD.Parameters.AddWithValue("@FORMULA_MONTO", formula_monto)
        CMD.Parameters.AddWithValue("@FORMULA_INCLUIR", formula_incluir)
        CMD.Parameters.AddWithValue("@FORMULA_VALIDO", formula_valida)
        CMD.Parameters.AddWithValue("@MENSAJE_VALIDO", mensaje_valida)
        CMD.Parameters.AddWithValue("@FORMULA_IMPORTE", formula_importe)
        CMD.Parameters.AddWithValue("@FORMULA_PORCENTAJE", formula_porcentaje)
        CMD.Parameters.AddWithValue("@FORMULA_PRECIO", formula_precio)
        CMD.Parameters.AddWithValue("@FORMULA_CANTIDAD", formula_cantidad)
        ' The enum is sent by its numeric value into the TINYINT column, so only members whose
        ' value lies in 0 to 255 can be stored.
        CMD.Parameters.AddWithValue("@TIPO", tipo)
        CMD.Parameters.AddWithValue("@SAC", sac)
        CMD.Parameters.AddWithValue("@REDONDEAR_MONTO", redondear_monto)
        ' Int32.MinValue is the "no account" marker. For example, -2147483648 stores NULL in
        ' REGISTRO_CUENTA, while 0 or any other value is stored as given.
        If registro_cuenta <> Int32.MinValue Then
            CMD.Parameters.AddWithValue("@REGISTRO_CUENTA", registro_cuenta)
        Else
            CMD.Parameters.AddWithValue("@REGISTRO_CUENTA", DBNull.Value)
        End If
        ' These strings fill NVARCHAR(7) columns. An eight-character value makes the insert fail
        ' with a truncation error, and nothing is cut short silently.
        CMD.Parameters.AddWithValue("@VIGENCIA_DESDE", desde)
        CMD.Parameters.AddWithValue("@VIGENCIA_HASTA", hasta)
        CMD.Parameters.AddWithValue("@PRINT_CANTIDAD", print_cantidad)
        CMD.Parameters.AddWithValue("@PRINT_PORCENTAJE", print_porcentaje)
        CMD.Parameters.AddWithValue("@PRINT_PRECIO", print_precio)
        CMD.Parameters.AddWithValue("@COMENTARIOS", comentarios)
        CMD.Parameters.AddWithValue("@TIPO_DEJOS", tipo_dejos)
        CMD.Parameters.AddWithValue("@TIPO_SICOSS", tipo_sicoss)
        ' The parameter named sicoss_tiporem0 fills the column SICOSS_TIPOREMT. The remaining
        ' flags map by their matching number.
        CMD.Parameters.AddWithValue("@SICOSS_TIPOREMT", sicoss_tiporem0)
        CMD.Parameters.AddWithValue("@SICOSS_TIPOREM1", sicoss_tiporem1)
        CMD.Parameters.AddWithValue("@SICOSS_TIPOREM2", sicoss_tiporem2)
        CMD.Parameters.AddWithValue("@SICOSS_TIPOREM3", sicoss_tiporem3)
        CMD.Parameters.AddWithValue("@SICOSS_TIPOREM4", sicoss_tiporem4)
        CMD.Parameters.AddWithValue("@SICOSS_TIPOREM5", sicoss_tiporem5)
        CMD.Parameters.AddWithValue("@SICOSS_TIPOREM6", sicoss_tiporem6)
        CMD.Parameters.AddWithValue("@SICOSS_TIPOREM7", sicoss_tiporem7)
        CMD.Parameters.AddWithValue("@SICOSS_TIPOREM8", sicoss_tiporem8)
        CMD.Parameters.AddWithValue("@SICOSS_TIPOREM9", sicoss_tiporem9)
        CMD.Parameters.AddWithValue("@SICOSS_TIPOREM11", sicoss_tiporem11)
        CMD.Parameters.AddWithValue("@SICOSS_HORAS_TRABAJADAS", sicoss_horas_trabajadas)
        CMD.Parameters.AddWithValue("@SICOSS_DIAS_TRABAJADOS", sicoss_dias_trabajados)
        ' Like tipo, this enum is stored by its numeric value in a TINYINT column.
        CMD.Parameters.AddWithValue("@TIPO_GANANCIAS", tipo_ganancias)
        CMD.Parameters.AddWithValue("@PRORRATEAR_GANANCIAS", prorratear_ganancias)
        CMD.Parameters.AddWithValue("@UOCRA_FCL", uocra_fcl)
        ' F_ALTA takes the local clock of the machine running this code, not the database server's
        ' time.
        CMD.Parameters.AddWithValue("@F_ALTA", Date.Now)
        ' USUARIO is not a parameter of this method. It resolves to a member visible to this
        ' class, so the row is stamped with whatever user that member holds at call time.
        CMD.Parameters.AddWithValue("@USUARIO", USUARIO)
        ' A duplicate CODIGO violates the primary key and throws here, before any link rows are
        ' written.
        CMD.ExecuteNonQuery()
        Dim Registro As String
        ' Each element of the collection is taken as a String key and written as one link row for
        ' this code. An empty collection writes no links.
        For Each Registro In TiposLiquidacion
            oSJ_TABLA_CONCEPTOS_TIPOS_LIQUIDACION.INSERT(trs, codigo, Registro)
        Next
        ' Convenio entries arrive as text and are parsed to integers with the current culture. For
        ' example, "12" and " 12 " both give 12, while "12a" or an empty string throws
        ' FormatException partway through the loop.
        For Each Registro In Convenios
            oSJ_TABLA_CONCEPTOS_CONVENIOS.INSERT(trs, codigo, Integer.Parse(Registro))
        Next
    End Sub
    ''' <summary>
    ''' Overwrites every column of an existing concept except CODIGO and F_ALTA, then replaces its
    ''' link rows. Conceptos2 feeds the liquidation-type links and Conceptos3 feeds the convenio
    ''' links. Unlike INSERT, tipo and tipo_ganancias arrive as plain Bytes. To change the code
    ''' itself, use UPDATE_CODIGO.
    ''' </summary>
    Public Shared Sub UPDATE(ByVal trs As SqlClient.SqlTransaction,
                             ByVal codigo As Int32,
                             ByVal descripcion As String,
                             ByVal observaciones As String,
                             ByVal formula_monto As String,
                             ByVal fomrula_incluir As String,
                             ByVal formula_valida As String,
                             ByVal mensaje_valida As String,
                             ByVal formula_importe As String,
                             ByVal formula_porcentaje As String,
                             ByVal formula_precio As String,
                             ByVal formula_cantidad As String,
                             ByVal tipo As Byte,
                             ByVal sac As Boolean,
                             ByVal redondear_monto As Boolean,
                             ByVal registro_cuenta As Integer,
                             ByVal vigencia_desde As String,
                             ByVal vigencia_hasta As String,
                             ByVal print_cantidad As Boolean,
                             ByVal print_porcentaje As Boolean,
                             ByVal print_precio As Boolean,
                             ByVal comentarios As String,
                             ByVal tipo_dejos As Byte,
                             ByVal tipo_sicoss As Int16,
                             ByVal sicoss_tiporem0 As Boolean,
                             ByVal sicoss_tiporem1 As Boolean,
                             ByVal sicoss_tiporem2 As Boolean,
                             ByVal sicoss_tiporem3 As Boolean,
                             ByVal sicoss_tiporem4 As Boolean,
                             ByVal sicoss_tiporem5 As Boolean,
                             ByVal sicoss_tiporem6 As Boolean,
                             ByVal sicoss_tiporem7 As Boolean,
                             ByVal sicoss_tiporem8 As Boolean,
                             ByVal sicoss_tiporem9 As Boolean,
                             ByVal sicoss_tiporem11 As Boolean,
                             ByVal sicoss_horas_trabajadas As Boolean,
                             ByVal sicoss_dias_trabajados As Boolean,
                             ByVal tipo_ganancias As Byte,
                             ByVal prorratear_ganancias As Boolean,
                             ByVal uocra_fcl As Boolean,
                             ByVal Conceptos2 As Collection,
                             ByVal Conceptos3 As Collection)
        ' The code is appended as text, for example "WHERE CODIGO = 105". A negative code becomes
        ' "WHERE CODIGO = -7". If no row has that code, the statement updates nothing and raises
        ' no error.
        Using CMD As New SqlClient.SqlCommand("UPDATE SJ_TABLA_CONCEPTOS SET DESCRIPCION = @DESCRIPCION, OBSERVACIONES = @OBSERVACIONES, FORMULA_MONTO = @FORMULA_MONTO, FORMULA_INCLUIR = @FORMULA_INCLUIR, FORMULA_VALIDO = @FORMULA_VALIDO, MENSAJE_VALIDO = @MENSAJE_VALIDO, FORMULA_IMPORTE = @FORMULA_IMPORTE, FORMULA_PORCENTAJE = @FORMULA_PORCENTAJE, FORMULA_PRECIO = @FORMULA_PRECIO, FORMULA_CANTIDAD = @FORMULA_CANTIDAD, TIPO = @TIPO, SAC = @SAC, REDONDEAR_MONTO = @REDONDEAR_MONTO, REGISTRO_CUENTA = @REGISTRO_CUENTA, VIGENCIA_DESDE = @VIGENCIA_DESDE, VIGENCIA_HASTA = @VIGENCIA_HASTA, PRINT_CANTIDAD = @PRINT_CANTIDAD, PRINT_PORCENTAJE = @PRINT_PORCENTAJE, PRINT_PRECIO = @PRINT_PRECIO,  COMENTARIOS = @COMENTARIOS, TIPO_DEJOS = @TIPO_DEJOS, TIPO_SICOSS = @TIPO_SICOSS, SICOSS_TIPOREMT = @SICOSS_TIPOREMT, SICOSS_TIPOREM1 = @SICOSS_TIPOREM1, SICOSS_TIPOREM2 = @SICOSS_TIPOREM2, SICOSS_TIPOREM3 = @SICOSS_TIPOREM3, SICOSS_TIPOREM4 = @SICOSS_TIPOREM4, SICOSS_TIPOREM5 = @SICOSS_TIPOREM5, SICOSS_TIPOREM6 = @SICOSS_TIPOREM6, SICOSS_TIPOREM7 = @SICOSS_TIPOREM7, SICOSS_TIPOREM8 = @SICOSS_TIPOREM8, SICOSS_TIPOREM9 = @SICOSS_TIPOREM9, SICOSS_TIPOREM11 = @SICOSS_TIPOREM11, SICOSS_HORAS_TRABAJADAS = @SICOSS_HORAS_TRABAJADAS, SICOSS_DIAS_TRABAJADOS = @SICOSS_DIAS_TRABAJADOS, TIPO_GANANCIAS = @TIPO_GANANCIAS, PRORRATEAR_GANANCIAS = @PRORRATEAR_GANANCIAS, UOCRA_FCL = @UOCRA_FCL, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE CODIGO = " & codigo, trs.Connection, trs)
            CMD.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            CMD.Parameters.AddWithValue("@OBSERVACIONES", observaciones)
            CMD.Parameters.AddWithValue("@FORMULA_MONTO", formula_monto)
            CMD.Parameters.AddWithValue("@FORMULA_INCLUIR", fomrula_incluir)
            CMD.Parameters.AddWithValue("@FORMULA_VALIDO", formula_valida)
            CMD.Parameters.AddWithValue("@MENSAJE_VALIDO", mensaje_valida)
            CMD.Parameters.AddWithValue("@FORMULA_IMPORTE", formula_importe)
            CMD.Parameters.AddWithValue("@FORMULA_PORCENTAJE", formula_porcentaje)
            CMD.Parameters.AddWithValue("@FORMULA_PRECIO", formula_precio)
            CMD.Parameters.AddWithValue("@FORMULA_CANTIDAD", formula_cantidad)
            ' tipo is a Byte here, so any value from 0 to 255 is accepted without checking against
            ' the type table. A code with no match appears with NULL descriptions in the listing
            ' query.
            CMD.Parameters.AddWithValue("@TIPO", tipo)
            CMD.Parameters.AddWithValue("@SAC", sac)
            CMD.Parameters.AddWithValue("@REDONDEAR_MONTO", redondear_monto)
            ' Same marker rule as INSERT: Int32.MinValue clears REGISTRO_CUENTA to NULL, and any
            ' other value is stored.
            If registro_cuenta <> Int32.MinValue Then
                CMD.Parameters.AddWithValue("@REGISTRO_CUENTA", registro_cuenta)
            Else
                CMD.Parameters.AddWithValue("@REGISTRO_CUENTA", DBNull.Value)
            End If
            CMD.Parameters.AddWithValue("@VIGENCIA_DESDE", vigencia_desde)
            CMD.Parameters.AddWithValue("@VIGENCIA_HASTA", vigencia_hasta)
            CMD.Parameters.AddWithValue("@PRINT_CANTIDAD", print_cantidad)
            CMD.Parameters.AddWithValue("@PRINT_PORCENTAJE", print_porcentaje)
            CMD.Parameters.AddWithValue("@PRINT_PRECIO", print_precio)
            CMD.Parameters.AddWithValue("@COMENTARIOS", comentarios)
            CMD.Parameters.AddWithValue("@TIPO_DEJOS", tipo_dejos)
            CMD.Parameters.AddWithValue("@TIPO_SICOSS", tipo_sicoss)
            CMD.Parameters.AddWithValue("@SICOSS_TIPOREMT", sicoss_tiporem0)
            CMD.Parameters.AddWithValue("@SICOSS_TIPOREM1", sicoss_tiporem1)
            CMD.Parameters.AddWithValue("@SICOSS_TIPOREM2", sicoss_tiporem2)
            CMD.Parameters.AddWithValue("@SICOSS_TIPOREM3", sicoss_tiporem3)
            CMD.Parameters.AddWithValue("@SICOSS_TIPOREM4", sicoss_tiporem4)
            CMD.Parameters.AddWithValue("@SICOSS_TIPOREM5", sicoss_tiporem5)
            CMD.Parameters.AddWithValue("@SICOSS_TIPOREM6", sicoss_tiporem6)
            CMD.Parameters.AddWithValue("@SICOSS_TIPOREM7", sicoss_tiporem7)
            CMD.Parameters.AddWithValue("@SICOSS_TIPOREM8", sicoss_tiporem8)
            CMD.Parameters.AddWithValue("@SICOSS_TIPOREM9", sicoss_tiporem9)
            CMD.Parameters.AddWithValue("@SICOSS_TIPOREM11", sicoss_tiporem11)
            CMD.Parameters.AddWithValue("@SICOSS_HORAS_TRABAJADAS", sicoss_horas_trabajadas)
            CMD.Parameters.AddWithValue("@SICOSS_DIAS_TRABAJADOS", sicoss_dias_trabajados)
            CMD.Parameters.AddWithValue("@TIPO_GANANCIAS", tipo_ganancias)
            CMD.Parameters.AddWithValue("@PRORRATEAR_GANANCIAS", prorratear_ganancias)
            CMD.Parameters.AddWithValue("@UOCRA_FCL", uocra_fcl)
            ' F_MODI records the local time of this edit, while F_ALTA keeps the creation time
            ' written by INSERT.
            CMD.Parameters.AddWithValue("@F_MODI", Date.Now)
            ' USUARIO is taken from outside the parameters, as in INSERT, and overwrites the
            ' previous user stamp.
            CMD.Parameters.AddWithValue("@USUARIO", USUARIO)
            ' The link tables below are rebuilt even when this statement matched no row.
            CMD.ExecuteNonQuery()
        End Using
        ' Delete-then-insert makes the stored set of liquidation types exactly equal to
        ' Conceptos2. Links missing from the collection disappear, and re-sent ones do not clash
        ' with old rows.
        Using CMD As New SqlClient.SqlCommand("DELETE SJ_TABLA_CONCEPTOS_TIPOS_LIQUIDACION WHERE CODIGO = " & codigo, trs.Connection, trs)
            CMD.ExecuteNonQuery()
        End Using
        Dim Registro As String
        ' Each string becomes one link row. An empty Conceptos2 leaves the concept with no
        ' liquidation-type links.
        For Each Registro In Conceptos2
            oSJ_TABLA_CONCEPTOS_TIPOS_LIQUIDACION.INSERT(trs, codigo, Registro)
        Next
        ' The convenio links are replaced the same way, so the stored set matches Conceptos3 after
        ' the loop.
        Using CMD As New SqlClient.SqlCommand("DELETE  SJ_TABLA_CONCEPTOS_CONVENIOS WHERE CODIGO = " & codigo, trs.Connection, trs)
            CMD.ExecuteNonQuery()
        End Using
        ' A non-numeric entry throws FormatException after the old convenio links were already
        ' deleted. Only a rollback of trs restores them.
        For Each Registro In Conceptos3
            oSJ_TABLA_CONCEPTOS_CONVENIOS.INSERT(trs, codigo, Integer.Parse(Registro))
        Next
    End Sub
    ''' <summary>
    ''' Removes a concept and its liquidation-type and convenio links inside trs. Rows in the other
    ''' tables that UPDATE_CODIGO touches are left in place. The code is a Long here, and it is
    ''' appended to the SQL as text.
    ''' </summary>
    Public Shared Sub DELETE(ByVal trs As SqlClient.SqlTransaction,
                             ByVal codigo As Long)
        Using CN As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
        CN.Open()
        ' The main row goes first, then the links. All three deletes run on the transaction's
        ' connection, so a failure in a later one can be rolled back together with the earlier
        ' ones.
        Dim CMD As New SqlClient.SqlCommand("DELETE FROM SJ_TABLA_CONCEPTOS WHERE CODIGO = " & codigo, trs.Connection, trs)
        CMD.ExecuteNonQuery()
        Dim CMD2 As New SqlClient.SqlCommand("DELETE SJ_TABLA_CONCEPTOS_TIPOS_LIQUIDACION WHERE CODIGO = " & codigo, trs.Connection, trs)
        CMD2.ExecuteNonQuery()
        ' Convenio links are removed by their own class, given the same transaction and code.
        oSJ_TABLA_CONCEPTOS_CONVENIOS.DELETE(trs, codigo)
        CN.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Reports whether a concept with this code is stored. It runs on its own new connection, apart
    ''' from any transaction passed to the other methods.
    ''' </summary>
    Public Shared Function EXISTE(ByVal codigo As Int32) As Boolean
        Using CN As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            CN.Open()
            Using CMD As New SqlClient.SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_CONCEPTOS WHERE CODIGO = @CODIGO", CN)
                CMD.Parameters.AddWithValue("@CODIGO", codigo)
                ' COUNT(*) always returns one integer row. Because CODIGO is the primary key, the
                ' count is 0 or 1, which gives False or True.
                EXISTE = CType(CMD.ExecuteScalar(), Int32) > 0
            End Using
        End Using
    End Function
    ''' <summary>
    ''' Writes one row to BACKUP_CONCEPTOS1 with the current local time. It uses its own connection
    ''' and no transaction, so the row is committed as soon as the statement runs, whatever happens
    ''' to a caller's transaction.
    ''' </summary>
    Public Shared Sub INSERT_CONCEPTOS_BACKUP1(ByVal registro As Int32, nombre As String, comentarios As String)
        Using CN As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            CN.Open()
            Using CMD As New SqlClient.SqlCommand("INSERT INTO BACKUP_CONCEPTOS1 (REGISTRO, NOMBRE, COMENTARIOS, FECHA) VALUES (@REGISTRO, @NOMBRE, @COMENTARIOS, @FECHA)", CN)
                CMD.Parameters.AddWithValue("@REGISTRO", registro)
                CMD.Parameters.AddWithValue("@NOMBRE", nombre)
                CMD.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                CMD.Parameters.AddWithValue("@FECHA", Date.Now)
                CMD.ExecuteNonQuery()
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' Removes every BACKUP_CONCEPTOS1 row with this REGISTRO value on its own auto-committed
    ''' connection. A value with no rows deletes nothing and raises no error.
    ''' </summary>
    Public Shared Sub DELETE_CONCEPTOS_BACKUP1(ByVal registro As Int32)
        Using CN As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            CN.Open()
            Using CMD As New SqlClient.SqlCommand("DELETE FROM BACKUP_CONCEPTOS1 WHERE REGISTRO = @REGISTRO", CN)
                CMD.Parameters.AddWithValue("@REGISTRO", registro)
                CMD.ExecuteNonQuery()
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' Returns the description of one concept through a standalone connection. The integer code is
    ''' appended to the SQL as text.
    ''' </summary>
    Public Shared Function SELECT_DESCRIPCION(ByVal Codigo As Int32) As String
        Using CN As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            CN.Open()
            Using CMD As New SqlClient.SqlCommand("SELECT DESCRIPCION FROM SJ_TABLA_CONCEPTOS WHERE CODIGO = " & Codigo, CN)
                ' When no row matches, ExecuteScalar gives Nothing and the result is Nothing. When
                ' the row exists but DESCRIPCION is NULL, the DBNull value makes the String
                ' conversion throw InvalidCastException.
                SELECT_DESCRIPCION = CType(CMD.ExecuteScalar, String)
            End Using
        End Using
    End Function
    ''' <summary>
    ''' Reads the TIPO_DEJOS byte of one concept and widens it to Int16 for the caller.
    ''' </summary>
    Public Shared Function TIPO_DEJOS(ByVal Codigo As Int32) As Int16
        Using CN As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            CN.Open()
            Using CMD As New SqlClient.SqlCommand("SELECT TIPO_DEJOS FROM SJ_TABLA_CONCEPTOS WHERE CODIGO = " & Codigo, CN)
                ' CByte turns Nothing, the result when no concept matches, into 0, so a missing
                ' code reads the same as a stored 0. A NULL column value arrives as DBNull, and
                ' the conversion throws InvalidCastException.
                TIPO_DEJOS = CByte(CMD.ExecuteScalar)
            End Using
        End Using
    End Function
    ''' <summary>
    ''' Empties the concept table inside trs. The link tables and the other tables that hold concept
    ''' codes are not touched by this method.
    ''' </summary>
    Public Shared Sub DELETE_ALL(ByVal trs As SqlClient.SqlTransaction)
        Using CMD As New SqlClient.SqlCommand("DELETE FROM SJ_TABLA_CONCEPTOS", trs.Connection, trs)
            CMD.ExecuteNonQuery()
        End Using
    End Sub
    Public Shared Sub UPDATE_CODIGO(ByVal trs As SqlClient.SqlTransaction, ByVal codigo1 As Int32, codigo2 As Int32)
        '==================================================================================
        '   Codigo de Haberes
        '==================================================================================
        Using CMD As New SqlClient.SqlCommand("UPDATE SJ_TABLA_CONCEPTOS SET CODIGO = @CODIGO2 WHERE CODIGO = @CODIGO1", trs.Connection, trs)
            ' Renames the concept row itself first. If codigo2 already exists, the primary key
            ' violation throws here, before any dependent table changes. If codigo1 does not
            ' exist, this and every later statement change nothing.
            CMD.Parameters.AddWithValue("@CODIGO1", codigo1)
            CMD.Parameters.AddWithValue("@CODIGO2", codigo2)
            CMD.ExecuteNonQuery()
        End Using
        ' The convenio links of the concept follow the new code with no REGISTRO_CUIT filter, like
        ' the two updates after it.
        Using CMD As New SqlClient.SqlCommand("UPDATE SJ_TABLA_CONCEPTOS_CONVENIOS SET CODIGO = @CODIGO2 WHERE CODIGO = @CODIGO1", trs.Connection, trs)
            CMD.Parameters.AddWithValue("@CODIGO1", codigo1)
            CMD.Parameters.AddWithValue("@CODIGO2", codigo2)
            CMD.ExecuteNonQuery()
        End Using
        ' SJ_TABLA_CONCEPTOS_LSD holds concept codes too. It is renamed here, although INSERT,
        ' UPDATE and DELETE in this class do not write to it.
        Using CMD As New SqlClient.SqlCommand("UPDATE SJ_TABLA_CONCEPTOS_LSD SET CODIGO = @CODIGO2 WHERE CODIGO = @CODIGO1", trs.Connection, trs)
            CMD.Parameters.AddWithValue("@CODIGO1", codigo1)
            CMD.Parameters.AddWithValue("@CODIGO2", codigo2)
            CMD.ExecuteNonQuery()
        End Using
        ' Liquidation-type links are moved last among the unfiltered tables, which completes the
        ' concept definition under codigo2.
        Using CMD As New SqlClient.SqlCommand("UPDATE SJ_TABLA_CONCEPTOS_TIPOS_LIQUIDACION SET CODIGO = @CODIGO2 WHERE CODIGO = @CODIGO1", trs.Connection, trs)
            CMD.Parameters.AddWithValue("@CODIGO1", codigo1)
            CMD.Parameters.AddWithValue("@CODIGO2", codigo2)
            CMD.ExecuteNonQuery()
        End Using
        '==================================================================================
        '   Codigo de Haberes Fijos
        '==================================================================================
        Using CMD As New SqlClient.SqlCommand("UPDATE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD SET CODIGO = @CODIGO2 WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO1", trs.Connection, trs)
            ' From here on, each update also filters by REGISTRO_CUIT, read from outside the
            ' parameters. Only rows of that REGISTRO_CUIT switch to codigo2, and rows of any other
            ' REGISTRO_CUIT keep codigo1.
            CMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            CMD.Parameters.AddWithValue("@CODIGO1", codigo1)
            CMD.Parameters.AddWithValue("@CODIGO2", codigo2)
            CMD.ExecuteNonQuery()
        End Using
        Using CMD As New SqlClient.SqlCommand("UPDATE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE SET CODIGO = @CODIGO2 WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO1", trs.Connection, trs)
            CMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            CMD.Parameters.AddWithValue("@CODIGO1", codigo1)
            CMD.Parameters.AddWithValue("@CODIGO2", codigo2)
            CMD.ExecuteNonQuery()
        End Using
        Using CMD As New SqlClient.SqlCommand("UPDATE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR SET CODIGO = @CODIGO2 WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO1", trs.Connection, trs)
            CMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            CMD.Parameters.AddWithValue("@CODIGO1", codigo1)
            CMD.Parameters.AddWithValue("@CODIGO2", codigo2)
            CMD.ExecuteNonQuery()
        End Using
        Using CMD As New SqlClient.SqlCommand("UPDATE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO SET CODIGO = @CODIGO2 WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO1", trs.Connection, trs)
            CMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            CMD.Parameters.AddWithValue("@CODIGO1", codigo1)
            CMD.Parameters.AddWithValue("@CODIGO2", codigo2)
            CMD.ExecuteNonQuery()
        End Using
        Using CMD As New SqlClient.SqlCommand("UPDATE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE SET CODIGO = @CODIGO2 WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO1", trs.Connection, trs)
            CMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            CMD.Parameters.AddWithValue("@CODIGO1", codigo1)
            CMD.Parameters.AddWithValue("@CODIGO2", codigo2)
            CMD.ExecuteNonQuery()
        End Using
        Using CMD As New SqlClient.SqlCommand("UPDATE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO SET CODIGO = @CODIGO2 WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO1", trs.Connection, trs)
            CMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            CMD.Parameters.AddWithValue("@CODIGO1", codigo1)
            CMD.Parameters.AddWithValue("@CODIGO2", codigo2)
            CMD.ExecuteNonQuery()
        End Using
        Using CMD As New SqlClient.SqlCommand("UPDATE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO SET CODIGO = @CODIGO2 WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO1", trs.Connection, trs)
            CMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            CMD.Parameters.AddWithValue("@CODIGO1", codigo1)
            CMD.Parameters.AddWithValue("@CODIGO2", codigo2)
            CMD.ExecuteNonQuery()
        End Using
        Using CMD As New SqlClient.SqlCommand("UPDATE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA SET CODIGO = @CODIGO2 WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO1", trs.Connection, trs)
            CMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            CMD.Parameters.AddWithValue("@CODIGO1", codigo1)
            CMD.Parameters.AddWithValue("@CODIGO2", codigo2)
            CMD.ExecuteNonQuery()
        End Using
        '==================================================================================
        '   Codigo de Haberes Mensuales
        '==================================================================================
        Using CMD As New SqlClient.SqlCommand("UPDATE SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_ACTIVO SET CODIGO = @CODIGO2 WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO1", trs.Connection, trs)
            ' The monthly concept tables repeat the pattern of the fixed ones: one statement per
            ' column family, each limited to the current REGISTRO_CUIT.
            CMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            CMD.Parameters.AddWithValue("@CODIGO1", codigo1)
            CMD.Parameters.AddWithValue("@CODIGO2", codigo2)
            CMD.ExecuteNonQuery()
        End Using
        Using CMD As New SqlClient.SqlCommand("UPDATE SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_CANTIDAD SET CODIGO = @CODIGO2 WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO1", trs.Connection, trs)
            CMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            CMD.Parameters.AddWithValue("@CODIGO1", codigo1)
            CMD.Parameters.AddWithValue("@CODIGO2", codigo2)
            CMD.ExecuteNonQuery()
        End Using
        Using CMD As New SqlClient.SqlCommand("UPDATE SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_IMPORTE SET CODIGO = @CODIGO2 WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO1", trs.Connection, trs)
            CMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            CMD.Parameters.AddWithValue("@CODIGO1", codigo1)
            CMD.Parameters.AddWithValue("@CODIGO2", codigo2)
            CMD.ExecuteNonQuery()
        End Using
        Using CMD As New SqlClient.SqlCommand("UPDATE SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_INCLUIR SET CODIGO = @CODIGO2 WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO1", trs.Connection, trs)
            CMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            CMD.Parameters.AddWithValue("@CODIGO1", codigo1)
            CMD.Parameters.AddWithValue("@CODIGO2", codigo2)
            CMD.ExecuteNonQuery()
        End Using
        Using CMD As New SqlClient.SqlCommand("UPDATE SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_MONTO SET CODIGO = @CODIGO2 WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO1", trs.Connection, trs)
            CMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            CMD.Parameters.AddWithValue("@CODIGO1", codigo1)
            CMD.Parameters.AddWithValue("@CODIGO2", codigo2)
            CMD.ExecuteNonQuery()
        End Using
        Using CMD As New SqlClient.SqlCommand("UPDATE SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_PORCENTAJE SET CODIGO = @CODIGO2 WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO1", trs.Connection, trs)
            CMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            CMD.Parameters.AddWithValue("@CODIGO1", codigo1)
            CMD.Parameters.AddWithValue("@CODIGO2", codigo2)
            CMD.ExecuteNonQuery()
        End Using
        Using CMD As New SqlClient.SqlCommand("UPDATE SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_PRECIO SET CODIGO = @CODIGO2 WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO1", trs.Connection, trs)
            CMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            CMD.Parameters.AddWithValue("@CODIGO1", codigo1)
            CMD.Parameters.AddWithValue("@CODIGO2", codigo2)
            CMD.ExecuteNonQuery()
        End Using
        Using CMD As New SqlClient.SqlCommand("UPDATE SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_VALIDO SET CODIGO = @CODIGO2 WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO1", trs.Connection, trs)
            CMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            CMD.Parameters.AddWithValue("@CODIGO1", codigo1)
            CMD.Parameters.AddWithValue("@CODIGO2", codigo2)
            CMD.ExecuteNonQuery()
        End Using
        '==================================================================================
        '   Codigo de Liquidaciones
        '   Seccion Conceptos
        '==================================================================================
        Using CMD As New SqlClient.SqlCommand("UPDATE SJ_LIQUIDACIONES_CONCEPTOS_ACTIVO SET CODIGO = @CODIGO2 WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO1", trs.Connection, trs)
            ' Liquidation concept values are renamed the same way, so existing liquidations of
            ' this REGISTRO_CUIT keep pointing at the concept after the change.
            CMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            CMD.Parameters.AddWithValue("@CODIGO1", codigo1)
            CMD.Parameters.AddWithValue("@CODIGO2", codigo2)
            CMD.ExecuteNonQuery()
        End Using
        Using CMD As New SqlClient.SqlCommand("UPDATE SJ_LIQUIDACIONES_CONCEPTOS_CANTIDAD SET CODIGO = @CODIGO2 WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO1", trs.Connection, trs)
            CMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            CMD.Parameters.AddWithValue("@CODIGO1", codigo1)
            CMD.Parameters.AddWithValue("@CODIGO2", codigo2)
            CMD.ExecuteNonQuery()
        End Using
        Using CMD As New SqlClient.SqlCommand("UPDATE SJ_LIQUIDACIONES_CONCEPTOS_IMPORTE SET CODIGO = @CODIGO2 WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO1", trs.Connection, trs)
            CMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            CMD.Parameters.AddWithValue("@CODIGO1", codigo1)
            CMD.Parameters.AddWithValue("@CODIGO2", codigo2)
            CMD.ExecuteNonQuery()
        End Using
        Using CMD As New SqlClient.SqlCommand("UPDATE SJ_LIQUIDACIONES_CONCEPTOS_INCLUIR SET CODIGO = @CODIGO2 WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO1", trs.Connection, trs)
            CMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            CMD.Parameters.AddWithValue("@CODIGO1", codigo1)
            CMD.Parameters.AddWithValue("@CODIGO2", codigo2)
            CMD.ExecuteNonQuery()
        End Using
        Using CMD As New SqlClient.SqlCommand("UPDATE SJ_LIQUIDACIONES_CONCEPTOS_MONTO SET CODIGO = @CODIGO2 WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO1", trs.Connection, trs)
            CMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            CMD.Parameters.AddWithValue("@CODIGO1", codigo1)
            CMD.Parameters.AddWithValue("@CODIGO2", codigo2)
            CMD.ExecuteNonQuery()
        End Using
        Using CMD As New SqlClient.SqlCommand("UPDATE SJ_LIQUIDACIONES_CONCEPTOS_PORCENTAJE SET CODIGO = @CODIGO2 WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO1", trs.Connection, trs)
            CMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            CMD.Parameters.AddWithValue("@CODIGO1", codigo1)
            CMD.Parameters.AddWithValue("@CODIGO2", codigo2)
            CMD.ExecuteNonQuery()
        End Using
        Using CMD As New SqlClient.SqlCommand("UPDATE SJ_LIQUIDACIONES_CONCEPTOS_PRECIO SET CODIGO = @CODIGO2 WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO1", trs.Connection, trs)
            CMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            CMD.Parameters.AddWithValue("@CODIGO1", codigo1)
            CMD.Parameters.AddWithValue("@CODIGO2", codigo2)
            CMD.ExecuteNonQuery()
        End Using
        Using CMD As New SqlClient.SqlCommand("UPDATE SJ_LIQUIDACIONES_CONCEPTOS_VALIDO SET CODIGO = @CODIGO2 WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO1", trs.Connection, trs)
            CMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            CMD.Parameters.AddWithValue("@CODIGO1", codigo1)
            CMD.Parameters.AddWithValue("@CODIGO2", codigo2)
            CMD.ExecuteNonQuery()
        End Using
        '==================================================================================
        '   Codigo de Liquidaciones
        '   Seccion Conceptos por Legajos
        '==================================================================================
        Using CMD As New SqlClient.SqlCommand("UPDATE SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO SET CODIGO = @CODIGO2 WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO1", trs.Connection, trs)
            ' Per-legajo liquidation rows also carry the code and receive the same filtered
            ' rename.
            CMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            CMD.Parameters.AddWithValue("@CODIGO1", codigo1)
            CMD.Parameters.AddWithValue("@CODIGO2", codigo2)
            CMD.ExecuteNonQuery()
        End Using
        Using CMD As New SqlClient.SqlCommand("UPDATE SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD SET CODIGO = @CODIGO2 WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO1", trs.Connection, trs)
            CMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            CMD.Parameters.AddWithValue("@CODIGO1", codigo1)
            CMD.Parameters.AddWithValue("@CODIGO2", codigo2)
            CMD.ExecuteNonQuery()
        End Using
        Using CMD As New SqlClient.SqlCommand("UPDATE SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE SET CODIGO = @CODIGO2 WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO1", trs.Connection, trs)
            CMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            CMD.Parameters.AddWithValue("@CODIGO1", codigo1)
            CMD.Parameters.AddWithValue("@CODIGO2", codigo2)
            CMD.ExecuteNonQuery()
        End Using
        Using CMD As New SqlClient.SqlCommand("UPDATE SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR SET CODIGO = @CODIGO2 WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO1", trs.Connection, trs)
            CMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            CMD.Parameters.AddWithValue("@CODIGO1", codigo1)
            CMD.Parameters.AddWithValue("@CODIGO2", codigo2)
            CMD.ExecuteNonQuery()
        End Using
        Using CMD As New SqlClient.SqlCommand("UPDATE SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO SET CODIGO = @CODIGO2 WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO1", trs.Connection, trs)
            CMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            CMD.Parameters.AddWithValue("@CODIGO1", codigo1)
            CMD.Parameters.AddWithValue("@CODIGO2", codigo2)
            CMD.ExecuteNonQuery()
        End Using
        Using CMD As New SqlClient.SqlCommand("UPDATE SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE SET CODIGO = @CODIGO2 WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO1", trs.Connection, trs)
            CMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            CMD.Parameters.AddWithValue("@CODIGO1", codigo1)
            CMD.Parameters.AddWithValue("@CODIGO2", codigo2)
            CMD.ExecuteNonQuery()
        End Using
        Using CMD As New SqlClient.SqlCommand("UPDATE SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO SET CODIGO = @CODIGO2 WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO1", trs.Connection, trs)
            CMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            CMD.Parameters.AddWithValue("@CODIGO1", codigo1)
            CMD.Parameters.AddWithValue("@CODIGO2", codigo2)
            CMD.ExecuteNonQuery()
        End Using
        Using CMD As New SqlClient.SqlCommand("UPDATE SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO SET CODIGO = @CODIGO2 WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO1", trs.Connection, trs)
            CMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            CMD.Parameters.AddWithValue("@CODIGO1", codigo1)
            CMD.Parameters.AddWithValue("@CODIGO2", codigo2)
            CMD.ExecuteNonQuery()
        End Using
        '==================================================================================
        '   Codigo de Liquidaciones
        '   Seccion Recibos
        '==================================================================================
        Using CMD As New SqlClient.SqlCommand("UPDATE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS SET CODIGO = @CODIGO2 WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO1", trs.Connection, trs)
            ' The last step moves receipt concept lines. Every statement ran in trs, so the caller
            ' commits or rolls back the whole rename at once.
            CMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            CMD.Parameters.AddWithValue("@CODIGO1", codigo1)
            CMD.Parameters.AddWithValue("@CODIGO2", codigo2)
            CMD.ExecuteNonQuery()
        End Using
    End Sub
End Class
