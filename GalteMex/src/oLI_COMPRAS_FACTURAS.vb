' Reads and writes purchase invoice headers in LI_COMPRAS_FACTURAS, where each row is keyed by
' REGISTRO_CUIT plus a REGISTRO number counted separately for each CUIT. Line items go to
' LI_COMPRAS_FACTURAS_ITEMS and taxes to LI_COMPRAS_FACTURAS_IMPUESTOS. CREATE builds the table,
' and CREATE_RELATIONS then ties its code columns to the lookup tables. INSERT and UPDATE run
' inside a caller's transaction, multiply every amount by signo_comprobante, and hand the
' dataset's items and taxes to the child classes. The SQL property gives a joined listing query,
' while the single-value readers each open their own connection. Every statement here is scoped by
' the shared REGISTRO_CUIT value.
Imports System.Data.SqlClient
''' <summary>
''' Every member is Shared and the class keeps no fields. It reads REGISTRO_CUIT, USUARIO and
''' CADENA_CONEXION_SQLSERVER from outside the class, so all reads and writes follow whichever CUIT
''' those values point at when a call is made.
''' </summary>
Public Class oLI_COMPRAS_FACTURAS

  ''' <summary>
  ''' Listing query with every lookup joined by LEFT JOIN, so an invoice whose type, IVA condition,
  ''' province or load code has no lookup row still appears, with NULL descriptions. The CASE tests
  ''' ANULADO = 0, and ANULADO is a nullable BIT. A row whose ANULADO is NULL therefore fails that
  ''' test and is listed as 'ANULADO' with zero amounts, just like an annulled one. The raw
  ''' IMPORTE_* columns from LI_COMPRAS_FACTURAS.* keep their stored values, so totals must use the
  ''' MONTO_* columns to leave annulled invoices out. The text has no WHERE or ORDER BY.
  ''' </summary>
  Public Shared ReadOnly Property SQL() As String
    Get
      ' TEXTO_BUSCAR joins the pieces with spaces, and each piece is wrapped in ISNULL so that one
      ' NULL lookup does not make the whole string NULL. The invoice number is padded with RIGHT
      ' over a zero prefix: NUMERO1 = 3 gives '00003' and NUMERO2 = 1234 gives '00001234', which
      ' are joined with no space between them. A NUMERO1 of 123456 keeps only its last five
      ' digits, '23456'. PERIODO pads only the month, so MES 4 becomes '04/' followed by
      ' LTRIM(STR(ANIO)).
      Return "SELECT LI_COMPRAS_FACTURAS.*, " & _
             "ISNULL(LI_TIPOS_DOCUMENTO.DESCRIPCION, '') + ' ' + ISNULL(LI_COMPRAS_FACTURAS.NUMERO_DOCUMENTO,'') + " & _
             "' ' + ISNULL(LI_COMPRAS_FACTURAS.NOMBRE, '') + ' ' + ISNULL(LI_TIPOS_CONDICION_IVA.DESCRIPCION, '') + ' ' + " & _
             "ISNULL(LI_TIPOS_COMPROBANTE.DESCRIPCION, '') + " & _
             "' ' + RIGHT('00000' + LTRIM(STR(LI_COMPRAS_FACTURAS.NUMERO1)), 5) + " & _
             "RIGHT('00000000' + LTRIM(STR(LI_COMPRAS_FACTURAS.NUMERO2)), 8) AS TEXTO_BUSCAR, " & _
             "RIGHT('00' + LTRIM(STR(LI_COMPRAS_FACTURAS.MES)), 2) + '/' + LTRIM(STR(LI_COMPRAS_FACTURAS.ANIO)) AS PERIODO, " & _
             "LI_TIPOS_DOCUMENTO.DESCRIPCION AS DESCRIPCION_TIPO_DOCUMENTO, " & _
             "LI_TIPOS_DOCUMENTO.TIPO_AFIP AS TIPO_DOCUMENTO_AFIP, " & _
             "LI_TIPOS_COMPROBANTE.TIPO_AFIP AS TIPO_COMPROBANTE_AFIP, " & _
             "LI_TIPOS_COMPROBANTE.DESCRIPCION AS DESCRIPCION_TIPO_COMPROBANTE, " & _
             "LI_TIPOS_COMPROBANTE.DESCRIPCION_CORTA AS DESCRIPCION_CORTA_TIPO_COMPROBANTE, " & _
             "LI_TIPOS_COMPROBANTE.SIGNO, " & _
             "LI_TIPOS_CONDICION_IVA.DESCRIPCION AS DESCRIPCION_TIPO_CONDICION_IVA, " & _
             "LI_TIPOS_CONDICION_VENTA.DESCRIPCION AS DESCRIPCION_TIPO_CONDICION_VENTA, " & _
             "ISNULL(LI_TIPOS_PROVINCIA.NOMBRE, '') AS NOMBRE_PROVINCIA, " & _
             "LI_TIPOS_CARGA.DESCRIPCION AS DESCRIPCION_TIPO_CARGA, " & _
             "CASE WHEN LI_COMPRAS_FACTURAS.ANULADO = 0 THEN LI_COMPRAS_FACTURAS.NOMBRE ELSE 'ANULADO' END AS NOMBRE_ANULADO, " & _
             "CASE WHEN LI_COMPRAS_FACTURAS.ANULADO = 0 THEN IMPORTE_GRAVADO ELSE 0 END AS MONTO_GRAVADO, " & _
             "CASE WHEN LI_COMPRAS_FACTURAS.ANULADO = 0 THEN IMPORTE_EXENTO ELSE 0 END AS MONTO_EXENTO, " & _
             "CASE WHEN LI_COMPRAS_FACTURAS.ANULADO = 0 THEN IMPORTE_NO_GRAVADO ELSE 0 END AS MONTO_NO_GRAVADO, " & _
             "CASE WHEN LI_COMPRAS_FACTURAS.ANULADO = 0 THEN IMPORTE_IVA ELSE 0 END " & _
             "AS MONTO_IVA, " & _
             "CASE WHEN LI_COMPRAS_FACTURAS.ANULADO = 0 THEN IMPORTE_IVA_COMPUTABLE ELSE 0 END " & _
             "AS MONTO_IVA_COMPUTABLE, " & _
             "CASE WHEN LI_COMPRAS_FACTURAS.ANULADO = 0 THEN IMPORTE_PERCEPCION_IVA ELSE 0 END AS MONTO_PERCEPCION_IVA, " & _
             "CASE WHEN LI_COMPRAS_FACTURAS.ANULADO = 0 THEN IMPORTE_PERCEPCION_NACIONAL ELSE 0 END AS MONTO_PERCEPCION_NACIONAL, " & _
             "CASE WHEN LI_COMPRAS_FACTURAS.ANULADO = 0 THEN IMPORTE_PERCEPCION_IIBB ELSE 0 END AS MONTO_PERCEPCION_IIBB, " & _
             "CASE WHEN LI_COMPRAS_FACTURAS.ANULADO = 0 THEN IMPORTE_PERCEPCION_MUNICIPAL ELSE 0 END AS MONTO_PERCEPCION_MUNICIPAL, " & _
             "CASE WHEN LI_COMPRAS_FACTURAS.ANULADO = 0 THEN IMPORTE_PAGO_A_CUENTA_IVA ELSE 0 END " & _
             "AS MONTO_PAGO_A_CUENTA_IVA, " & _
             "CASE WHEN LI_COMPRAS_FACTURAS.ANULADO = 0 THEN IMPORTE_IMPUESTOS_INTERNOS ELSE 0 END " & _
             "AS MONTO_IMPUESTOS_INTERNOS, " & _
             "CASE WHEN LI_COMPRAS_FACTURAS.ANULADO = 0 THEN IMPORTE_OTROS_TRIBUTOS ELSE 0 END AS MONTO_OTROS_TRIBUTOS, " & _
             "CASE WHEN LI_COMPRAS_FACTURAS.ANULADO = 0 THEN IMPORTE_TOTAL ELSE 0 END AS MONTO_TOTAL " & _
             "FROM LI_COMPRAS_FACTURAS LEFT JOIN LI_TIPOS_DOCUMENTO ON LI_TIPOS_DOCUMENTO.TIPO = LI_COMPRAS_FACTURAS.TIPO_DOCUMENTO " & _
             "LEFT JOIN LI_TIPOS_COMPROBANTE ON LI_TIPOS_COMPROBANTE.TIPO = LI_COMPRAS_FACTURAS.TIPO_COMPROBANTE " & _
             "LEFT JOIN LI_TIPOS_CONDICION_IVA ON LI_TIPOS_CONDICION_IVA.TIPO = LI_COMPRAS_FACTURAS.TIPO_CONDICION_IVA " & _
             "LEFT JOIN LI_TIPOS_CONDICION_VENTA ON LI_TIPOS_CONDICION_VENTA.TIPO = LI_COMPRAS_FACTURAS.CONDICION_VENTA " & _
             "LEFT JOIN LI_TIPOS_PROVINCIA ON LI_TIPOS_PROVINCIA.CODIGO = LI_COMPRAS_FACTURAS.CODIGO_JURISDICCION " & _
             "LEFT JOIN LI_TIPOS_CARGA ON LI_TIPOS_CARGA.TIPO = LI_COMPRAS_FACTURAS.TIPO_CARGA"
    End Get
  End Property

#Region "Create"
  ''' <summary>
  ''' Runs both statements on trs.Connection inside trs, so the table and its index are created or
  ''' rolled back together with the caller's other schema work. The clustered key (REGISTRO_CUIT,
  ''' REGISTRO) makes REGISTRO unique only within one CUIT, which is how INSERT numbers the rows.
  ''' Only the key columns, ANIO and MES are NOT NULL.
  ''' </summary>
  Shared Sub CREATE(trs As SqlTransaction)
    ' CODIGO_JURISDICCION and CODIGO_REGIMEN_PERCEPCION_IVA are nullable because INSERT and UPDATE
    ' write NULL for them when passed the Int16.MinValue marker. ANULADO has no default, so a row
    ' written through other paths can hold NULL there.
    Dim sSQL As String = "CREATE TABLE LI_COMPRAS_FACTURAS (
                           REGISTRO_CUIT INTEGER NOT NULL, 
                           REGISTRO INTEGER NOT NULL, 
                           ANIO SMALLINT NOT NULL, 
                           MES SMALLINT NOT NULL, 
                           CONDICION_IVA_EMPRESA TINYINT, 
                           FECHA DATETIME, 
                           FECHA_CONTABLE DATETIME, 
                           TIPO_COMPROBANTE SMALLINT, 
                           LETRA NVARCHAR(1), 
                           NUMERO1 INT, 
                           NUMERO2 INT, 
                           NOMBRE NVARCHAR(50), 
                           TIPO_DOCUMENTO SMALLINT, 
                           NUMERO_DOCUMENTO NVARCHAR(15), 
                           TIPO_CONDICION_IVA TINYINT, 
                           CODIGO_JURISDICCION SMALLINT, 
                           NUMERO_INSCRIPTO_IIBB NVARCHAR(15), 
                           CONDICION_VENTA TINYINT, 
                           IMPORTE_GRAVADO MONEY, 
                           IMPORTE_EXENTO MONEY, 
                           IMPORTE_NO_GRAVADO MONEY, 
                           IMPORTE_IVA MONEY, 
                           IMPORTE_IVA_COMPUTABLE MONEY, 
                           IMPORTE_PERCEPCION_IVA MONEY, 
                           IMPORTE_PERCEPCION_NACIONAL MONEY, 
                           IMPORTE_PERCEPCION_IIBB MONEY, 
                           IMPORTE_PERCEPCION_MUNICIPAL MONEY, 
                           IMPORTE_PAGO_A_CUENTA_IVA MONEY, 
                           IMPORTE_IMPUESTOS_INTERNOS MONEY, 
                           IMPORTE_OTROS_TRIBUTOS MONEY, 
                           IMPORTE_TOTAL MONEY, 
                           DESCRIPCION NVARCHAR(160), 
                           CODIGO_REGIMEN_PERCEPCION_IVA SMALLINT, 
                           CUIT_CORREDOR NVARCHAR(11), 
                           DENOMINACION_CORREDOR NVARCHAR(30), 
                           IMPORTE_IVA_COMISION REAL, 
                           TIPO_CARGA TINYINT, 
                           ANULADO BIT, 
                           F_ALTA DATETIME, 
                           F_MODI DATETIME, 
                           USUARIO NVARCHAR(30), 
                           CONSTRAINT PK_LI_COMPRAS_FACTURAS PRIMARY KEY CLUSTERED (REGISTRO_CUIT, REGISTRO))"
    'Acá creamos la tabla
    Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
      cmd.ExecuteNonQuery()
    End Using

    'Acá creamos el índice por fecha contable
    Using cmd As New SqlClient.SqlCommand("CREATE INDEX FECHA_CONTABLE ON LI_COMPRAS_FACTURAS (FECHA_CONTABLE)", trs.Connection, trs)
      ' Must run after the CREATE TABLE above and on the same transaction, because the index
      ' refers to the table that the uncommitted statement just created. The index shares the
      ' column's name, FECHA_CONTABLE.
      cmd.ExecuteNonQuery()
    End Using
  End Sub
#End Region
#Region "Create_Relations"
  ''' <summary>
  ''' Drops each foreign key that already exists and then adds it again, so the method can be run
  ''' repeatedly against a database that already has some or all of the keys. The lookup tables must
  ''' already exist; otherwise an ADD fails and the caller's transaction is left with an error.
  ''' </summary>
  Shared Sub CREATE_RELATIONS(trs As SqlTransaction)
    ' FOREIGN_KEY_EXISTE looks the constraint up by name, so each name tested here must match
    ' exactly the name used in the matching ADD CONSTRAINT below, or the ADD will fail as a
    ' duplicate on the next run.
    If oSQLServerManagement.FOREIGN_KEY_EXISTE(trs, "FK_LI_COMPRAS_FACTURAS_LI_TIPOS_CONDICION_IVA") Then
      Using cmd As New SqlCommand("ALTER TABLE LI_COMPRAS_FACTURAS DROP CONSTRAINT FK_LI_COMPRAS_FACTURAS_LI_TIPOS_CONDICION_IVA", trs.Connection, trs)
        cmd.ExecuteNonQuery()
      End Using
    End If
    If oSQLServerManagement.FOREIGN_KEY_EXISTE(trs, "FK_LI_COMPRAS_FACTURAS_LI_TIPOS_COMPROBANTE") Then
      Using cmd As New SqlCommand("ALTER TABLE LI_COMPRAS_FACTURAS DROP CONSTRAINT FK_LI_COMPRAS_FACTURAS_LI_TIPOS_COMPROBANTE", trs.Connection, trs)
        cmd.ExecuteNonQuery()
      End Using
    End If
    If oSQLServerManagement.FOREIGN_KEY_EXISTE(trs, "FK_LI_COMPRAS_FACTURAS_TIPOS_PROVINCIA") Then
      Using cmd As New SqlCommand("ALTER TABLE LI_COMPRAS_FACTURAS DROP CONSTRAINT FK_LI_COMPRAS_FACTURAS_TIPOS_PROVINCIA", trs.Connection, trs)
        cmd.ExecuteNonQuery()
      End Using
    End If
    If oSQLServerManagement.FOREIGN_KEY_EXISTE(trs, "FK_LI_COMPRAS_FACTURAS_TIPOS_CONDICION_VENTA") Then
      Using cmd As New SqlCommand("ALTER TABLE LI_COMPRAS_FACTURAS DROP CONSTRAINT FK_LI_COMPRAS_FACTURAS_TIPOS_CONDICION_VENTA", trs.Connection, trs)
        cmd.ExecuteNonQuery()
      End Using
    End If
    If oSQLServerManagement.FOREIGN_KEY_EXISTE(trs, "FK_LI_COMPRAS_FACTURAS_LI_TIPOS_DOCUMENTO") Then
      Using cmd As New SqlCommand("ALTER TABLE LI_COMPRAS_FACTURAS DROP CONSTRAINT FK_LI_COMPRAS_FACTURAS_LI_TIPOS_DOCUMENTO", trs.Connection, trs)
        cmd.ExecuteNonQuery()
      End Using
    End If

    ' WITH NOCHECK adds the key without checking rows already in the table; only later inserts and
    ' updates are checked, and SQL Server marks such a constraint as not trusted.
    Using cmd As New SqlCommand("ALTER TABLE LI_COMPRAS_FACTURAS WITH NOCHECK ADD CONSTRAINT FK_LI_COMPRAS_FACTURAS_LI_TIPOS_CONDICION_IVA FOREIGN KEY(TIPO_CONDICION_IVA) REFERENCES LI_TIPOS_CONDICION_IVA(TIPO)", trs.Connection, trs)
      cmd.ExecuteNonQuery()
    End Using
    Using cmd As New SqlCommand("ALTER TABLE LI_COMPRAS_FACTURAS WITH NOCHECK ADD CONSTRAINT FK_LI_COMPRAS_FACTURAS_LI_TIPOS_COMPROBANTE FOREIGN KEY(TIPO_COMPROBANTE) REFERENCES LI_TIPOS_COMPROBANTE(TIPO)", trs.Connection, trs)
      cmd.ExecuteNonQuery()
    End Using

    ' CODIGO_JURISDICCION is nullable, and foreign keys skip NULL values, so rows saved with the
    ' Int16.MinValue marker, which INSERT turns into NULL, pass this constraint.
    Using cmd As New SqlCommand("ALTER TABLE LI_COMPRAS_FACTURAS WITH NOCHECK ADD CONSTRAINT FK_LI_COMPRAS_FACTURAS_TIPOS_PROVINCIA FOREIGN KEY(CODIGO_JURISDICCION) REFERENCES TIPOS_PROVINCIA(CODIGO)", trs.Connection, trs)
      cmd.ExecuteNonQuery()
    End Using
    Using cmd As New SqlCommand("ALTER TABLE LI_COMPRAS_FACTURAS WITH NOCHECK ADD CONSTRAINT FK_LI_COMPRAS_FACTURAS_TIPOS_CONDICION_VENTA FOREIGN KEY(CONDICION_VENTA) REFERENCES LI_TIPOS_CONDICION_VENTA(TIPO)", trs.Connection, trs)
      cmd.ExecuteNonQuery()
    End Using
    Using cmd As New SqlCommand("ALTER TABLE LI_COMPRAS_FACTURAS WITH NOCHECK ADD CONSTRAINT FK_LI_COMPRAS_FACTURAS_LI_TIPOS_DOCUMENTO FOREIGN KEY(TIPO_DOCUMENTO) REFERENCES LI_TIPOS_DOCUMENTO(TIPO)", trs.Connection, trs)
      cmd.ExecuteNonQuery()
    End Using
  End Sub
#End Region
#Region "Insert"
  ''' <summary>
  ''' Inserta un registro en la tabla COMPRAS_FACTURAS.
  ''' </summary>
  ''' <param name="REGISTRO"> Valor del campo REGISTRO que se utiliza como CLAVE PRIMARIA. Si no se informa se toma el siguiente al máximo existente</param>
  ''' <param name="ANIO"> Valor que representa al campo ANIO el cual es SMALLINT. Debe ser provisto por el cliente</param>
  ''' <param name="MES"> Valor que representa al campo MES el cual es SMALLINT. Debe ser provisto por el cliente</param>
  ''' <param name="FECHA"> Valor que representa al campo FECHA el cual es DATETIME. Debe ser provisto por el cliente</param>
  ''' <param name="TIPO_COMPROBANTE"> Valor que representa al campo TIPO_COMPROBANTE el cual es SMALLINT. Debe ser provisto por el cliente</param>
  ''' <param name="LETRA"> Valor que representa al campo LETRA el cual es NVARCHAR(). Debe ser provisto por el cliente</param>
  ''' <param name="NUMERO1"> Valor que representa al campo NUMERO1 el cual es INT. Debe ser provisto por el cliente</param>
  ''' <param name="NUMERO2"> Valor que representa al campo NUMERO2 el cual es INT. Debe ser provisto por el cliente</param>
  ''' <param name="TIPO_DOCUMENTO"> Valor que representa al campo TIPO_DOCUMENTO el cual es SMALLINT. Debe ser provisto por el cliente</param>
  ''' <param name="NUMERO_DOCUMENTO"> Valor que representa al campo NUMERO_DOCUMENTO el cual es NVARCHAR(). Debe ser provisto por el cliente</param>
  ''' <param name="NOMBRE"> Valor que representa al campo NOMBRE el cual es NVARCHAR(). Debe ser provisto por el cliente</param>
  ''' <param name="ANULADO"> Valor que representa al campo ANULADO el cual es BIT. Debe ser provisto por el cliente</param>
  ''' <returns>Devuelve el valor del campo REGISTRO del registro</returns>
  Shared Function INSERT(trs As SqlTransaction, anio As Int16, mes As Int16, fecha As DateTime, fecha_contable As DateTime, tipo_comprobante As Int16, signo_comprobante As Integer, letra As String, Numero1 As Integer, numero2 As Integer, tipo_condicion_iva As mLI_TIPOS.LI_TiposCondicionIVAENUM, tipo_documento As Int16, numero_documento As String, nombre As String, codigo_jurisdiccion As Int16, numero_inscripto_iibb As String, condicion_venta As mLI_TIPOS.LI_TiposCondicionVentaENUM, importe_gravado As Decimal, importe_exento As Decimal, importe_no_gravado As Decimal, importe_iva As Decimal, importe_iva_computable As Decimal, importe_impuestos_internos As Decimal, importe_percepcion_iva As Decimal, importe_percepcion_nacional As Decimal, importe_percepcion_iibb As Decimal, importe_percepcion_municipal As Decimal, importe_pago_a_cuenta_iva As Decimal, importe_otros_tributos As Decimal, importe_total As Decimal, descripcion As String, codigo_regimen_percepcion_iva As Int16, cuit_corredor As String, denominacion_corredor As String, importe_iva_comision As Decimal, tipo_carga As mLI_TIPOS.LI_TiposCargaENUM, anulado As Boolean, dsCOMPRAS_FACTURAS As DataSetLI_COMPRAS_FACTURAS, Optional registro As Integer = Nothing) As Integer
    'Primero recuperamos la CONDICION_IVA_EMPRESA
    Dim empresa_condicion_iva As mLI_TIPOS.LI_TiposCondicionIVAENUM

    ' Works in five steps on the caller's transaction: it reads the company's IVA condition, picks
    ' a REGISTRO, inserts the header, inserts the items and then the taxes. Nothing is committed
    ' here; the caller commits or rolls back all of it together. The IVA condition comes from
    ' TABLA_CUITS for the current REGISTRO_CUIT. If no such row exists, ExecuteScalar returns
    ' Nothing, which converts to enum value 0.
    Using cmd As New SqlCommand("SELECT TIPO_CONDICION_IVA FROM TABLA_CUITS WHERE REGISTRO = @REGISTRO_CUIT", trs.Connection, trs)
      cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
      empresa_condicion_iva = cmd.ExecuteScalar
    End Using
    Dim sSQL As String
    ' The optional registro defaults to Nothing, which for Integer is 0. An explicit 0 from the
    ' caller therefore also triggers automatic numbering.
    If registro = Nothing Then 'si no está informado consulto el máximo registro
      'Acá obtengo el máximo registro existente 
      Using cmd As New SqlCommand("SELECT MAX(REGISTRO) FROM LI_COMPRAS_FACTURAS WITH (UPDLOCK, HOLDLOCK) WHERE REGISTRO_CUIT = @REGISTRO_CUIT", trs.Connection, trs)
        ' UPDLOCK with HOLDLOCK keeps a range lock on this CUIT's rows until trs ends. A second
        ' INSERT for the same CUIT waits at this SELECT, instead of reading the same MAX and
        ' colliding on the primary key.
        cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
        Dim dr As SqlDataReader = cmd.ExecuteReader
        If dr.Read Then
          ' MAX over no rows still returns one row holding NULL, which starts the numbering at 1.
          ' With an existing maximum of 41, the new REGISTRO is 42.
          If Not IsDBNull(dr(0)) Then
            registro = CInt(dr(0)) + 1
          Else
            registro = 1
          End If
        Else
          registro = 1
        End If
        dr.Close()
      End Using
    End If

    sSQL = "INSERT INTO LI_COMPRAS_FACTURAS (REGISTRO_CUIT, REGISTRO, ANIO, MES, CONDICION_IVA_EMPRESA, FECHA, " & _
    "FECHA_CONTABLE, TIPO_COMPROBANTE, LETRA, NUMERO1, NUMERO2, TIPO_CONDICION_IVA, TIPO_DOCUMENTO, NUMERO_DOCUMENTO, " & _
    "NOMBRE, CODIGO_JURISDICCION, NUMERO_INSCRIPTO_IIBB, CONDICION_VENTA, IMPORTE_GRAVADO, IMPORTE_EXENTO, IMPORTE_NO_GRAVADO, " & _
    "IMPORTE_IVA, IMPORTE_IVA_COMPUTABLE, IMPORTE_IMPUESTOS_INTERNOS, IMPORTE_PERCEPCION_IVA, " & _
    "IMPORTE_PERCEPCION_NACIONAL, IMPORTE_PERCEPCION_IIBB, " & _
    "IMPORTE_PERCEPCION_MUNICIPAL, IMPORTE_PAGO_A_CUENTA_IVA, IMPORTE_OTROS_TRIBUTOS, IMPORTE_TOTAL, DESCRIPCION, " & _
    "CODIGO_REGIMEN_PERCEPCION_IVA, DENOMINACION_CORREDOR, CUIT_CORREDOR, IMPORTE_IVA_COMISION, TIPO_CARGA, ANULADO, F_ALTA, USUARIO) " & _
    "VALUES (@REGISTRO_CUIT, @REGISTRO, @ANIO, @MES, @CONDICION_IVA_EMPRESA, @FECHA, @FECHA_CONTABLE, @TIPO_COMPROBANTE, @LETRA, " & _
    "@NUMERO1, @NUMERO2, @TIPO_CONDICION_IVA, @TIPO_DOCUMENTO, " & _
    "@NUMERO_DOCUMENTO, @NOMBRE, @CODIGO_JURISDICCION, @NUMERO_INSCRIPTO_IIBB, @CONDICION_VENTA, @IMPORTE_GRAVADO, " & _
    "@IMPORTE_EXENTO, @IMPORTE_NO_GRAVADO, @IMPORTE_IVA, @IMPORTE_IVA_COMPUTABLE, @IMPORTE_IMPUESTOS_INTERNOS, @IMPORTE_PERCEPCION_IVA, @IMPORTE_PERCEPCION_NACIONAL, @IMPORTE_PERCEPCION_IIBB, " & _
    "@IMPORTE_PERCEPCION_MUNICIPAL, @IMPORTE_PAGO_A_CUENTA_IVA, @IMPORTE_OTROS_TRIBUTOS, @IMPORTE_TOTAL, @DESCRIPCION, @CODIGO_REGIMEN_PERCEPCION_IVA, " & _
    "@DENOMINACION_CORREDOR, @CUIT_CORREDOR, @IMPORTE_IVA_COMISION, @TIPO_CARGA, @ANULADO, @F_ALTA, @USUARIO)"

    ' Writes F_ALTA and USUARIO but leaves F_MODI NULL; UPDATE fills that in later. The parameter
    ' names must match the VALUES list one for one, because the statement is matched by name and
    ' not by position.
    Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
      cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
      cmd.Parameters.AddWithValue("@REGISTRO", registro)
      cmd.Parameters.AddWithValue("@ANIO", anio)
      cmd.Parameters.AddWithValue("@MES", mes)
      cmd.Parameters.AddWithValue("@CONDICION_IVA_EMPRESA", empresa_condicion_iva)
      cmd.Parameters.AddWithValue("@FECHA", fecha)
      cmd.Parameters.AddWithValue("@FECHA_CONTABLE", fecha_contable)
      cmd.Parameters.AddWithValue("@TIPO_COMPROBANTE", tipo_comprobante)
      cmd.Parameters.AddWithValue("@LETRA", letra)
      cmd.Parameters.AddWithValue("@NUMERO1", Numero1)
      cmd.Parameters.AddWithValue("@NUMERO2", numero2)
      cmd.Parameters.AddWithValue("@TIPO_CONDICION_IVA", tipo_condicion_iva)
      cmd.Parameters.AddWithValue("@TIPO_DOCUMENTO", tipo_documento)
      ' An empty document number is stored as "", as UPDATE does, so EXISTE and REGISTRO can
      ' find such a row.
      If numero_documento <> "" Then
        cmd.Parameters.AddWithValue("@NUMERO_DOCUMENTO", numero_documento)
      Else
        cmd.Parameters.AddWithValue("@NUMERO_DOCUMENTO", "")
      End If
      cmd.Parameters.AddWithValue("@NOMBRE", nombre)
      ' Int16.MinValue (-32768) acts as the marker for "no jurisdiction" and is stored as NULL.
      ' Any other value, including 0, is stored as given.
      If codigo_jurisdiccion <> Int16.MinValue Then
        cmd.Parameters.AddWithValue("@CODIGO_JURISDICCION", codigo_jurisdiccion)
      Else
        cmd.Parameters.AddWithValue("@CODIGO_JURISDICCION", DBNull.Value)
      End If
      cmd.Parameters.AddWithValue("@NUMERO_INSCRIPTO_IIBB", numero_inscripto_iibb)
      cmd.Parameters.AddWithValue("@CONDICION_VENTA", condicion_venta)
      ' Callers pass the amounts as unsigned magnitudes, and signo_comprobante gives them their
      ' stored sign. With signo -1, an importe_gravado of 1500.50 is saved as -1500.50; with signo
      ' 1 it is saved unchanged. All thirteen IMPORTE_* header values go through the same
      ' multiplication.
      cmd.Parameters.AddWithValue("@IMPORTE_GRAVADO", importe_gravado * signo_comprobante)
      cmd.Parameters.AddWithValue("@IMPORTE_EXENTO", importe_exento * signo_comprobante)
      cmd.Parameters.AddWithValue("@IMPORTE_NO_GRAVADO", importe_no_gravado * signo_comprobante)
      cmd.Parameters.AddWithValue("@IMPORTE_IVA", importe_iva * signo_comprobante)
      cmd.Parameters.AddWithValue("@IMPORTE_IVA_COMPUTABLE", importe_iva_computable * signo_comprobante)
      cmd.Parameters.AddWithValue("@IMPORTE_IMPUESTOS_INTERNOS", importe_impuestos_internos * signo_comprobante)
      cmd.Parameters.AddWithValue("@IMPORTE_PERCEPCION_IVA", importe_percepcion_iva * signo_comprobante)
      cmd.Parameters.AddWithValue("@IMPORTE_PERCEPCION_NACIONAL", importe_percepcion_nacional * signo_comprobante)
      cmd.Parameters.AddWithValue("@IMPORTE_PERCEPCION_IIBB", importe_percepcion_iibb * signo_comprobante)
      cmd.Parameters.AddWithValue("@IMPORTE_PERCEPCION_MUNICIPAL", importe_percepcion_municipal * signo_comprobante)
      cmd.Parameters.AddWithValue("@IMPORTE_PAGO_A_CUENTA_IVA", importe_pago_a_cuenta_iva * signo_comprobante)
      cmd.Parameters.AddWithValue("@IMPORTE_OTROS_TRIBUTOS", importe_otros_tributos * signo_comprobante)
      cmd.Parameters.AddWithValue("@IMPORTE_TOTAL", importe_total * signo_comprobante)
      cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
      If codigo_regimen_percepcion_iva <> Int16.MinValue Then
        cmd.Parameters.AddWithValue("@CODIGO_REGIMEN_PERCEPCION_IVA", codigo_regimen_percepcion_iva)
      Else
        cmd.Parameters.AddWithValue("@CODIGO_REGIMEN_PERCEPCION_IVA", DBNull.Value)
      End If
      cmd.Parameters.AddWithValue("@DENOMINACION_CORREDOR", denominacion_corredor)
      cmd.Parameters.AddWithValue("@CUIT_CORREDOR", cuit_corredor)
      ' IMPORTE_IVA_COMISION is the one amount not multiplied by signo_comprobante. Its column is
      ' REAL, so the Decimal is stored as a floating-point value.
      cmd.Parameters.AddWithValue("@IMPORTE_IVA_COMISION", importe_iva_comision)
      cmd.Parameters.AddWithValue("@TIPO_CARGA", tipo_carga)
      cmd.Parameters.AddWithValue("@ANULADO", anulado)
      ' Date.Today has no time part, so F_ALTA always holds midnight of the day of insertion.
      cmd.Parameters.AddWithValue("@F_ALTA", Date.Today)
      cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
      cmd.ExecuteNonQuery()
    End Using

    'Acá guardamos los items
    If Not dsCOMPRAS_FACTURAS.COMPRAS_FACTURAS_ITEMS Is Nothing Then
      ' The item rows are changed in place in the caller's dataset, and only their six amount
      ' columns are changed. After this loop the dataset holds signed values. Passing the same
      ' dataset to INSERT or UPDATE again multiplies them a second time, so a signo of -1 would
      ' turn them positive again.
      For Each rItem As DataSetLI_COMPRAS_FACTURAS.COMPRAS_FACTURAS_ITEMSRow In dsCOMPRAS_FACTURAS.COMPRAS_FACTURAS_ITEMS
        With rItem
          .IMPORTE_GRAVADO = .IMPORTE_GRAVADO * signo_comprobante
          .IMPORTE_EXENTO = .IMPORTE_EXENTO * signo_comprobante
          .IMPORTE_NO_GRAVADO = .IMPORTE_NO_GRAVADO * signo_comprobante
          .IMPORTE_IVA = .IMPORTE_IVA * signo_comprobante
          .IMPORTE_IVA_COMPUTABLE = .IMPORTE_IVA_COMPUTABLE * signo_comprobante
          .IMPORTE_TOTAL = .IMPORTE_TOTAL * signo_comprobante
        End With
      Next
      ' Must run after the sign loop, because the child class reads the amounts straight from the
      ' dataset rows. The new or given registro ties every item to this header.
      oLI_COMPRAS_FACTURAS_ITEMS.INSERT(trs, registro, dsCOMPRAS_FACTURAS)
    End If

    'Aca guardamos los impuestos
    If dsCOMPRAS_FACTURAS.COMPRAS_FACTURAS_IMPUESTOS.Count > 0 Then
      ' Count is read without a Nothing test, unlike the items table above. Tax rows are not
      ' changed: the sign is applied only to the IMPORTE argument sent to the child insert, so the
      ' dataset's tax amounts stay unsigned.
      For i As Integer = 0 To dsCOMPRAS_FACTURAS.COMPRAS_FACTURAS_IMPUESTOS.Count - 1
        Dim rImpuesto As DataSetLI_COMPRAS_FACTURAS.COMPRAS_FACTURAS_IMPUESTOSRow = dsCOMPRAS_FACTURAS.COMPRAS_FACTURAS_IMPUESTOS(i)
        ' One insert per tax row, in table order, carrying the row's own RENGLON. The line numbers
        ' therefore come from the dataset and are not assigned here.
        oLI_COMPRAS_FACTURAS_IMPUESTOS.INSERT(trs, registro, rImpuesto.RENGLON, rImpuesto.TIPO, rImpuesto.DESCRIPCION, rImpuesto.TIPO_JURISDICCION_IIBB, rImpuesto.JURISDICCION_MUNICIPAL, rImpuesto.IMPORTE * signo_comprobante)
      Next
    End If

    ' Returns either the registro the caller supplied or the one picked under lock above. This is
    ' the key that callers need for later UPDATE, DELETE or read calls.
    Return registro
  End Function


#End Region
#Region "Update"
  ''' <summary>
  ''' Modifica un registro en la tabla COMPRAS_FACTURAS.
  ''' </summary>
  ''' <param name="REGISTRO"> Valor del campo REGISTRO que se utiliza como CLAVE PRIMARIA del registro a modificar</param>
  ''' <param name="ANIO"> Valor que representa al campo ANIO el cual es SMALLINT. Debe ser provisto por el cliente</param>
  ''' <param name="MES"> Valor que representa al campo MES el cual es SMALLINT. Debe ser provisto por el cliente</param>
  ''' <param name="FECHA"> Valor que representa al campo FECHA el cual es DATETIME. Debe ser provisto por el cliente</param>
  ''' <param name="TIPO_COMPROBANTE"> Valor que representa al campo TIPO_COMPROBANTE el cual es SMALLINT. Debe ser provisto por el cliente</param>
  ''' <param name="LETRA"> Valor que representa al campo LETRA el cual es NVARCHAR(). Debe ser provisto por el cliente</param>
  ''' <param name="NUMERO1"> Valor que representa al campo NUMERO1 el cual es INT. Debe ser provisto por el cliente</param>
  ''' <param name="NUMERO2"> Valor que representa al campo NUMERO2 el cual es INT. Debe ser provisto por el cliente</param>
  ''' <param name="TIPO_DOCUMENTO"> Valor que representa al campo TIPO_DOCUMENTO el cual es SMALLINT. Debe ser provisto por el cliente</param>
  ''' <param name="NUMERO_DOCUMENTO"> Valor que representa al campo NUMERO_DOCUMENTO el cual es NVARCHAR(). Debe ser provisto por el cliente</param>
  ''' <param name="NOMBRE"> Valor que representa al campo NOMBRE el cual es NVARCHAR(). Debe ser provisto por el cliente</param>
  ''' <param name="ANULADO"> Valor que representa al campo ANULADO el cual es BIT. Debe ser provisto por el cliente</param>
  Shared Sub UPDATE(trs As SqlTransaction, registro As Int32, anio As Int16, mes As Int16, fecha As DateTime, fecha_contable As DateTime, tipo_comprobante As Int16, signo_comprobante As Integer, letra As String, Numero1 As Integer, numero2 As Integer, tipo_condicion_iva As mLI_TIPOS.LI_TiposCondicionIVAENUM, tipo_documento As Int16, numero_documento As String, nombre As String, codigo_jurisdiccion As Integer, numero_inscripto_iibb As String, tipo_condicion_venta As mLI_TIPOS.LI_TiposCondicionVentaENUM, importe_gravado As Decimal, importe_exento As Decimal, importe_no_gravado As Decimal, importe_iva As Decimal, importe_iva_computable As Decimal, ByRef importe_impuestos_internos As Decimal, importe_percepcion_iva As Decimal, importe_percepcion_nacional As Decimal, importe_percepcion_iibb As Decimal, importe_percepcion_municipal As Decimal, importe_pago_a_cuenta_iva As Decimal, importe_otros_tributos As Decimal, importe_total As Decimal, descripcion As String, codigo_regimen_percepcion_iva As Int16, cuit_corredor As String, denominacion_corredor As String, importe_iva_comision As Decimal, anulado As Boolean, dsCOMPRAS_FACTURAS As DataSetLI_COMPRAS_FACTURAS)

    ' Overwrites every header column except the key, F_ALTA and TIPO_CARGA. TIPO_CARGA keeps the
    ' value written by INSERT, because this method takes no load type. The amounts must again be
    ' unsigned magnitudes. Values read back from the table already carry their sign, and with a
    ' signo of -1 they would be flipped to positive.
    Dim sSQL As String = "UPDATE LI_COMPRAS_FACTURAS SET ANIO = @ANIO, MES = @MES, CONDICION_IVA_EMPRESA = @CONDICION_IVA_EMPRESA, FECHA = @FECHA, " & _
    "FECHA_CONTABLE = @FECHA_CONTABLE, " & _
    "TIPO_COMPROBANTE = @TIPO_COMPROBANTE, " & _
    "LETRA = @LETRA, NUMERO1 = @NUMERO1, NUMERO2 = @NUMERO2, TIPO_CONDICION_IVA = @TIPO_CONDICION_IVA, " & _
    "TIPO_DOCUMENTO = @TIPO_DOCUMENTO, NUMERO_DOCUMENTO = @NUMERO_DOCUMENTO, NOMBRE = @NOMBRE, CODIGO_JURISDICCION = @CODIGO_JURISDICCION, " & _
    "NUMERO_INSCRIPTO_IIBB = @NUMERO_INSCRIPTO_IIBB, CONDICION_VENTA = @CONDICION_VENTA, " & _
    "IMPORTE_GRAVADO = @IMPORTE_GRAVADO, IMPORTE_EXENTO = @IMPORTE_EXENTO, IMPORTE_NO_GRAVADO = @IMPORTE_NO_GRAVADO, " & _
    "IMPORTE_IVA = @IMPORTE_IVA, IMPORTE_IVA_COMPUTABLE = @IMPORTE_IVA_COMPUTABLE, " & _
    "IMPORTE_IMPUESTOS_INTERNOS = @IMPORTE_IMPUESTOS_INTERNOS, " & _
    "IMPORTE_PERCEPCION_IVA = @IMPORTE_PERCEPCION_IVA, " & _
    "IMPORTE_PERCEPCION_NACIONAL = @IMPORTE_PERCEPCION_NACIONAL, " & _
    "IMPORTE_PERCEPCION_IIBB = @IMPORTE_PERCEPCION_IIBB, " & _
    "IMPORTE_PERCEPCION_MUNICIPAL = @IMPORTE_PERCEPCION_MUNICIPAL, " & _
    "IMPORTE_PAGO_A_CUENTA_IVA = @IMPORTE_PAGO_A_CUENTA_IVA, " & _
    "IMPORTE_OTROS_TRIBUTOS = @IMPORTE_OTROS_TRIBUTOS, IMPORTE_TOTAL = @IMPORTE_TOTAL, " & _
    "DESCRIPCION = @DESCRIPCION, CODIGO_REGIMEN_PERCEPCION_IVA = @CODIGO_REGIMEN_PERCEPCION_IVA, CUIT_CORREDOR = @CUIT_CORREDOR, DENOMINACION_CORREDOR = @DENOMINACION_CORREDOR, " & _
    "IMPORTE_IVA_COMISION = @IMPORTE_IVA_COMISION, " & _
    "ANULADO = @ANULADO, " & _
    "F_MODI = @F_MODI, " & _
    "USUARIO = @USUARIO " & _
    "WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND REGISTRO = @REGISTRO"

    Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
      cmd.Parameters.AddWithValue("@ANIO", anio)
      cmd.Parameters.AddWithValue("@MES", mes)
      ' The company's IVA condition is read again when the invoice is edited, so a change in
      ' TABLA_CUITS since the insert reaches this row. The call is given only REGISTRO_CUIT and
      ' not trs.
      cmd.Parameters.AddWithValue("@CONDICION_IVA_EMPRESA", oTABLA_CUIT.SELECT_TIPO_CONDICION_IVA(REGISTRO_CUIT))
      cmd.Parameters.AddWithValue("@FECHA", fecha)
      cmd.Parameters.AddWithValue("@FECHA_CONTABLE", fecha_contable)
      cmd.Parameters.AddWithValue("@TIPO_COMPROBANTE", tipo_comprobante)
      cmd.Parameters.AddWithValue("@LETRA", letra)
      cmd.Parameters.AddWithValue("@NUMERO1", Numero1)
      cmd.Parameters.AddWithValue("@NUMERO2", numero2)

      cmd.Parameters.AddWithValue("@TIPO_CONDICION_IVA", tipo_condicion_iva)
      cmd.Parameters.AddWithValue("@TIPO_DOCUMENTO", tipo_documento)
      ' Here an empty numero_documento is stored as "", as INSERT also does.
      cmd.Parameters.AddWithValue("@NUMERO_DOCUMENTO", numero_documento)
      cmd.Parameters.AddWithValue("@NOMBRE", nombre)
      ' Here codigo_jurisdiccion is an Integer, and it is compared with the Int16 marker after
      ' widening. So -32768 still means NULL, exactly as in INSERT.
      If codigo_jurisdiccion <> Int16.MinValue Then
        cmd.Parameters.AddWithValue("@CODIGO_JURISDICCION", codigo_jurisdiccion)
      Else
        cmd.Parameters.AddWithValue("@CODIGO_JURISDICCION", DBNull.Value)
      End If
      cmd.Parameters.AddWithValue("@NUMERO_INSCRIPTO_IIBB", numero_inscripto_iibb)
      cmd.Parameters.AddWithValue("@CONDICION_VENTA", tipo_condicion_venta)
      ' Same sign rule as INSERT: with signo -1, an importe_total of 200 is stored as -200.
      ' IMPORTE_IVA_COMISION, further down, is again left unsigned.
      cmd.Parameters.AddWithValue("@IMPORTE_GRAVADO", importe_gravado * signo_comprobante)
      cmd.Parameters.AddWithValue("@IMPORTE_EXENTO", importe_exento * signo_comprobante)
      cmd.Parameters.AddWithValue("@IMPORTE_NO_GRAVADO", importe_no_gravado * signo_comprobante)
      cmd.Parameters.AddWithValue("@IMPORTE_IVA", importe_iva * signo_comprobante)
      cmd.Parameters.AddWithValue("@IMPORTE_IVA_COMPUTABLE", importe_iva_computable * signo_comprobante)
      cmd.Parameters.AddWithValue("@IMPORTE_IMPUESTOS_INTERNOS", importe_impuestos_internos * signo_comprobante)
      cmd.Parameters.AddWithValue("@IMPORTE_PERCEPCION_IVA", importe_percepcion_iva * signo_comprobante)
      cmd.Parameters.AddWithValue("@IMPORTE_PERCEPCION_NACIONAL", importe_percepcion_nacional * signo_comprobante)
      cmd.Parameters.AddWithValue("@IMPORTE_PERCEPCION_IIBB", importe_percepcion_iibb * signo_comprobante)
      cmd.Parameters.AddWithValue("@IMPORTE_PERCEPCION_MUNICIPAL", importe_percepcion_municipal * signo_comprobante)
      cmd.Parameters.AddWithValue("@IMPORTE_PAGO_A_CUENTA_IVA", importe_pago_a_cuenta_iva * signo_comprobante)
      cmd.Parameters.AddWithValue("@IMPORTE_OTROS_TRIBUTOS", importe_otros_tributos * signo_comprobante)
      cmd.Parameters.AddWithValue("@IMPORTE_TOTAL", importe_total * signo_comprobante)
      cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
      If codigo_regimen_percepcion_iva <> Int16.MinValue Then
        cmd.Parameters.AddWithValue("@CODIGO_REGIMEN_PERCEPCION_IVA", codigo_regimen_percepcion_iva)
      Else
        cmd.Parameters.AddWithValue("@CODIGO_REGIMEN_PERCEPCION_IVA", DBNull.Value)
      End If
      cmd.Parameters.AddWithValue("@DENOMINACION_CORREDOR", denominacion_corredor)
      cmd.Parameters.AddWithValue("@CUIT_CORREDOR", cuit_corredor)
      cmd.Parameters.AddWithValue("@IMPORTE_IVA_COMISION", importe_iva_comision)
      cmd.Parameters.AddWithValue("@ANULADO", anulado)
      cmd.Parameters.AddWithValue("@F_MODI", Date.Today)
      cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
      cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
      cmd.Parameters.AddWithValue("@REGISTRO", registro)
      cmd.ExecuteNonQuery()
    End Using

    ' Items and taxes are replaced wholesale: every existing child row of this invoice is deleted,
    ' and then the dataset's rows are inserted. A row removed from the dataset simply does not
    ' come back. Both deletes run in trs, so a failure later on rolls them back together with the
    ' header change.
    Using cmd As New SqlCommand("DELETE FROM LI_COMPRAS_FACTURAS_ITEMS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND REGISTRO = @REGISTRO", trs.Connection, trs)
      cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
      cmd.Parameters.AddWithValue("@REGISTRO", registro)
      cmd.ExecuteNonQuery()
    End Using

    Using cmd As New SqlCommand("DELETE FROM LI_COMPRAS_FACTURAS_IMPUESTOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND REGISTRO = @REGISTRO", trs.Connection, trs)
      cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
      cmd.Parameters.AddWithValue("@REGISTRO", registro)
      cmd.ExecuteNonQuery()
    End Using

    ' When the items table is Nothing, the delete above has already run, so the invoice is left
    ' with no items at all.
    If Not dsCOMPRAS_FACTURAS.COMPRAS_FACTURAS_ITEMS Is Nothing Then
      ' As in INSERT, the caller's item rows are multiplied in place before the child insert reads
      ' them. The dataset therefore cannot be reused without resetting its signs.
      For Each rItem As DataSetLI_COMPRAS_FACTURAS.COMPRAS_FACTURAS_ITEMSRow In dsCOMPRAS_FACTURAS.COMPRAS_FACTURAS_ITEMS

        With rItem
          .IMPORTE_GRAVADO = .IMPORTE_GRAVADO * signo_comprobante
          .IMPORTE_EXENTO = .IMPORTE_EXENTO * signo_comprobante
          .IMPORTE_NO_GRAVADO = .IMPORTE_NO_GRAVADO * signo_comprobante
          .IMPORTE_IVA = .IMPORTE_IVA * signo_comprobante
          .IMPORTE_IVA_COMPUTABLE = .IMPORTE_IVA_COMPUTABLE * signo_comprobante
          .IMPORTE_TOTAL = .IMPORTE_TOTAL * signo_comprobante
        End With
      Next
      ' Items are inserted only after both deletes have run, so the new rows cannot clash with old
      ' ones that have the same keys.
      oLI_COMPRAS_FACTURAS_ITEMS.INSERT(trs, registro, dsCOMPRAS_FACTURAS)
    End If
    ' Taxes are rebuilt from the dataset with IMPORTE times signo, and the dataset rows themselves
    ' are left unsigned, as in INSERT.
    If dsCOMPRAS_FACTURAS.COMPRAS_FACTURAS_IMPUESTOS.Count > 0 Then
      For i As Integer = 0 To dsCOMPRAS_FACTURAS.COMPRAS_FACTURAS_IMPUESTOS.Count - 1
        Dim rImpuesto As DataSetLI_COMPRAS_FACTURAS.COMPRAS_FACTURAS_IMPUESTOSRow = dsCOMPRAS_FACTURAS.COMPRAS_FACTURAS_IMPUESTOS(i)
        oLI_COMPRAS_FACTURAS_IMPUESTOS.INSERT(trs, registro, rImpuesto.RENGLON, rImpuesto.TIPO, rImpuesto.DESCRIPCION, rImpuesto.TIPO_JURISDICCION_IIBB, rImpuesto.JURISDICCION_MUNICIPAL, rImpuesto.IMPORTE * signo_comprobante)
      Next
    End If

  End Sub
#End Region

#Region "Select"
  ''' <summary>
  ''' Like most readers below, this opens its own connection and runs outside any caller
  ''' transaction. The result of dr.Read() is not checked. A registro with no row makes dr(0) throw
  ''' InvalidOperationException, and a NULL value cannot convert to Int16.
  ''' </summary>
  Shared Function TIPO_COMPROBANTE(ByVal registro As Int32) As Int16
    Dim resultado As Int16
    Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
      cn.Open()
      Using cmd As New SqlClient.SqlCommand("SELECT TIPO_COMPROBANTE " & _
        "FROM LI_COMPRAS_FACTURAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND REGISTRO = @REGISTRO", cn)
        cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
        cmd.Parameters.AddWithValue("@REGISTRO", registro)

        Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader
        dr.Read()
        resultado = dr(0)
        dr.Close()
      End Using
    End Using
    Return resultado
  End Function
  ''' <summary>
  ''' Returns the stored, already signed total. A voucher saved with signo -1 and a total of 100
  ''' reads back as -100.
  ''' </summary>
  Shared Function IMPORTE_TOTAL(ByVal registro As Int32) As Decimal
    Dim resultado As Decimal
    Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
      cn.Open()
      Using cmd As New SqlClient.SqlCommand("SELECT IMPORTE_TOTAL " & _
        "FROM LI_COMPRAS_FACTURAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND REGISTRO = @REGISTRO", cn)
        cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
        cmd.Parameters.AddWithValue("@REGISTRO", registro)

        Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader
        dr.Read()
        resultado = dr(0)
        dr.Close()
      End Using
    End Using
    Return resultado
  End Function
  ''' <summary>
  ''' A NULL column becomes Nothing, which for Date is Date.MinValue. Callers therefore test for
  ''' Date.MinValue to mean "no value".
  ''' </summary>
  Shared Function FECHA_VENCE_CAEI(ByVal registro As Int32) As Date
    Dim resultado As Date
    Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
      cn.Open()
      Using cmd As New SqlClient.SqlCommand("SELECT FECHA_VENCE_CAEI " & _
        "FROM LI_COMPRAS_FACTURAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND REGISTRO = @REGISTRO", cn)
        cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
        cmd.Parameters.AddWithValue("@REGISTRO", registro)

        Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader
        dr.Read()
        If Not IsDBNull(dr(0)) Then
          resultado = dr(0)
        Else
          resultado = Nothing
        End If
        dr.Close()
      End Using
    End Using
    Return resultado
  End Function
  ''' <summary>
  ''' ToString on DBNull gives "", so a NULL LETRA returns an empty string rather than raising an
  ''' error.
  ''' </summary>
  Shared Function LETRA(ByVal registro As Int32) As String
    Dim resultado As String
    Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
      cn.Open()
      Using cmd As New SqlClient.SqlCommand("SELECT LETRA " & _
        "FROM LI_COMPRAS_FACTURAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND REGISTRO = @REGISTRO", cn)
        cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
        cmd.Parameters.AddWithValue("@REGISTRO", registro)

        Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader
        dr.Read()
        resultado = dr(0).ToString
        dr.Close()
      End Using
    End Using
    Return resultado
  End Function
  ''' <summary>
  ''' Convert.ToInt16 narrows the INT column to 16 bits. A stored NUMERO1 above 32767, such as
  ''' 40000, throws OverflowException, and a NULL value throws an InvalidCastException.
  ''' </summary>
  Shared Function NUMERO1(ByVal registro As Int32) As Int16
    Dim resultado As Int16
    Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
      cn.Open()
      Using cmd As New SqlClient.SqlCommand("SELECT NUMERO1 " & _
        "FROM LI_COMPRAS_FACTURAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND REGISTRO = @REGISTRO", cn)
        cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
        cmd.Parameters.AddWithValue("@REGISTRO", registro)

        Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader
        dr.Read()
        resultado = Convert.ToInt16(dr(0))
        dr.Close()
      End Using
    End Using
    Return resultado
  End Function
  ''' <summary>
  ''' The return type matches the INT column, so any stored NUMERO2 fits. A NULL value still throws
  ''' in Convert.ToInt32.
  ''' </summary>
  Shared Function NUMERO2(ByVal registro As Int32) As Int32
    Dim resultado As Int32
    Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
      cn.Open()
      Using cmd As New SqlClient.SqlCommand("SELECT NUMERO2 " & _
        "FROM LI_COMPRAS_FACTURAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND REGISTRO = @REGISTRO", cn)
        cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
        cmd.Parameters.AddWithValue("@REGISTRO", registro)

        Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader
        dr.Read()
        resultado = Convert.ToInt32(dr(0))
        dr.Close()
      End Using
    End Using
    Return resultado
  End Function
  ''' <summary>
  ''' A NULL FECHA cannot be assigned to Date, so the assignment throws instead of returning a
  ''' default value.
  ''' </summary>
  Shared Function FECHA(ByVal registro As Int32) As Date
    Dim resultado As Date
    Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
      cn.Open()
      Using cmd As New SqlClient.SqlCommand("SELECT FECHA " & _
        "FROM LI_COMPRAS_FACTURAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND REGISTRO = @REGISTRO", cn)
        cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
        cmd.Parameters.AddWithValue("@REGISTRO", registro)

        Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader
        dr.Read()
        resultado = dr(0)
        dr.Close()
      End Using
    End Using
    Return resultado
  End Function
  ''' <summary>
  ''' The TINYINT value is converted straight to the enum. A code with no enum member is still
  ''' returned as its number.
  ''' </summary>
  Shared Function CONDICION_VENTA(ByVal registro As Int32) As mLI_TIPOS.LI_TiposCondicionVentaENUM
    Dim resultado As mLI_TIPOS.LI_TiposCondicionVentaENUM
    Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
      cn.Open()
      Using cmd As New SqlClient.SqlCommand("SELECT CONDICION_VENTA " & _
        "FROM LI_COMPRAS_FACTURAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND REGISTRO = @REGISTRO", cn)
        cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
        cmd.Parameters.AddWithValue("@REGISTRO", registro)

        Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader
        dr.Read()
        resultado = dr(0)
        dr.Close()
      End Using
    End Using
    Return resultado
  End Function
  ''' <summary>
  ''' Unlike the lookup inside INSERT, this runs on its own connection with no lock. The value may
  ''' be out of date by the time it is used. When there are no rows, MAX returns NULL and the result
  ''' is Nothing, which is 0 for Int32.
  ''' </summary>
  Shared Function SELECT_MAX_REGISTRO() As Int32
    Dim resultado As Int32
    Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
      cn.Open()
      Using cmd As New SqlClient.SqlCommand("SELECT MAX(REGISTRO) FROM LI_COMPRAS_FACTURAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT", cn)
        cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)

        Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader
        If dr.Read Then
          If Not IsDBNull(dr(0)) Then
            resultado = dr(0)
          Else
            resultado = Nothing
          End If
        Else
          resultado = Nothing
        End If

      End Using
    End Using
    Return resultado
  End Function
  ''' <summary>
  ''' The year is taken from YEAR(FECHA) and not from the ANIO period column. An invoice dated in
  ''' one year but booked to a period of the next matches only on its date's year. On its own
  ''' connection this cannot see rows written in another connection's transaction that has not been
  ''' committed.
  ''' </summary>
  Shared Function EXISTE(año As Integer, tipo_comprobante As mLI_TIPOS.LI_TiposComprobanteVentaENUM, tipo_documento As mLI_TIPOS.LI_TiposDocumentoENUM, numero_documento As String, numero1 As Integer, numero2 As Integer) As Boolean
    Dim resultado As Boolean
    Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
      cn.Open()
      Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM LI_COMPRAS_FACTURAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND YEAR(FECHA) = @AÑO AND TIPO_COMPROBANTE = @TIPO_COMPROBANTE AND TIPO_DOCUMENTO = @TIPO_DOCUMENTO AND NUMERO_DOCUMENTO = @NUMERO_DOCUMENTO AND NUMERO1 = @NUMERO1 AND NUMERO2 = @NUMERO2", cn)
        cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
        cmd.Parameters.AddWithValue("@AÑO", año)
        cmd.Parameters.AddWithValue("@TIPO_COMPROBANTE", tipo_comprobante)
        cmd.Parameters.AddWithValue("@TIPO_DOCUMENTO", tipo_documento)
        cmd.Parameters.AddWithValue("@NUMERO_DOCUMENTO", numero_documento)
        cmd.Parameters.AddWithValue("@NUMERO1", numero1)
        cmd.Parameters.AddWithValue("@NUMERO2", numero2)


        ' COUNT(*) comes back as an Integer boxed in Object. CLng unboxes it, and any match counts
        ' as existing.
        If CLng(cmd.ExecuteScalar) > 0 Then
          resultado = True
        Else
          resultado = False
        End If
      End Using
    End Using
    Return resultado
  End Function
  ''' <summary>
  ''' Same test as the overload above, but run in trs. It therefore sees rows that INSERT added
  ''' earlier in the same, still open transaction, which lets duplicates inside one batch be caught
  ''' before commit.
  ''' </summary>
  Shared Function EXISTE(trs As SqlTransaction, año As Integer, tipo_comprobante As mLI_TIPOS.LI_TiposComprobanteVentaENUM, tipo_documento As mLI_TIPOS.LI_TiposDocumentoENUM, numero_documento As String, numero1 As Integer, numero2 As Integer) As Boolean
    Dim resultado As Boolean
    Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM LI_COMPRAS_FACTURAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND YEAR(FECHA) = @AÑO AND TIPO_COMPROBANTE = @TIPO_COMPROBANTE AND TIPO_DOCUMENTO = @TIPO_DOCUMENTO AND NUMERO_DOCUMENTO = @NUMERO_DOCUMENTO AND NUMERO1 = @NUMERO1 AND NUMERO2 = @NUMERO2", trs.Connection, trs)
      cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
      cmd.Parameters.AddWithValue("@AÑO", año)
      cmd.Parameters.AddWithValue("@TIPO_COMPROBANTE", tipo_comprobante)
      cmd.Parameters.AddWithValue("@TIPO_DOCUMENTO", tipo_documento)
      cmd.Parameters.AddWithValue("@NUMERO_DOCUMENTO", numero_documento)
      cmd.Parameters.AddWithValue("@NUMERO1", numero1)
      cmd.Parameters.AddWithValue("@NUMERO2", numero2)


      If CLng(cmd.ExecuteScalar) > 0 Then
        resultado = True
      Else
        resultado = False
      End If
    End Using
    Return resultado
  End Function
  ''' <summary>
  ''' Uses the same six-part match as EXISTE and returns the REGISTRO of the first row read. When no
  ''' row matches, the result is Nothing, which is 0. No ORDER BY is given, so if several rows
  ''' match, which one comes first is not fixed.
  ''' </summary>
  Shared Function REGISTRO(año As Integer, tipo_comprobante As mLI_TIPOS.LI_TiposComprobanteVentaENUM, tipo_documento As mLI_TIPOS.LI_TiposDocumentoENUM, numero_documento As String, numero1 As Integer, numero2 As Integer) As Integer
    Dim resultado As Integer
    Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
      cn.Open()
      Using cmd As New SqlClient.SqlCommand("SELECT 
                                      REGISTRO 
                                      FROM LI_COMPRAS_FACTURAS 
                                      WHERE 
                                      REGISTRO_CUIT = @REGISTRO_CUIT AND 
                                      YEAR(FECHA) = @AÑO AND 
                                      TIPO_COMPROBANTE = @TIPO_COMPROBANTE AND 
                                      TIPO_DOCUMENTO = @TIPO_DOCUMENTO AND 
                                      NUMERO_DOCUMENTO = @NUMERO_DOCUMENTO AND 
                                      NUMERO1 = @NUMERO1 AND 
                                      NUMERO2 = @NUMERO2", cn)
        cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
        cmd.Parameters.AddWithValue("@AÑO", año)
        cmd.Parameters.AddWithValue("@TIPO_COMPROBANTE", tipo_comprobante)
        cmd.Parameters.AddWithValue("@TIPO_DOCUMENTO", tipo_documento)
        cmd.Parameters.AddWithValue("@NUMERO_DOCUMENTO", numero_documento)
        cmd.Parameters.AddWithValue("@NUMERO1", numero1)
        cmd.Parameters.AddWithValue("@NUMERO2", numero2)

        Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader
        ' The no-row case gives 0, a value INSERT never assigns because its numbering starts at 1.
        ' Callers can therefore treat 0 as "not found".
        If dr.Read Then
          If Not dr(0) Is DBNull.Value Then
            resultado = dr(0)
          Else
            resultado = Nothing
          End If

        Else
          resultado = Nothing
        End If


      End Using
    End Using
    Return resultado
  End Function
  ''' <summary>
  ''' A NULL NOMBRE returns "", while a missing registro makes dr(0) throw, because Read returned
  ''' False.
  ''' </summary>
  Shared Function SELECT_COMPRAS_FACTURAS_NOMBRE(registro As Int32) As String
    Dim resultado As String
    Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
      cn.Open()
      Using cmd As New SqlClient.SqlCommand("SELECT NOMBRE FROM LI_COMPRAS_FACTURAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND REGISTRO = @REGISTRO", cn)
        cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
        cmd.Parameters.AddWithValue("@REGISTRO", registro)

        Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader
        dr.Read()
        resultado = dr(0).ToString
      End Using
    End Using
    Return resultado
  End Function
  ''' <summary>
  ''' Returns NUMERO_DOCUMENTO as stored, whatever TIPO_DOCUMENTO the invoice has, and an empty
  ''' string when the column is NULL.
  ''' </summary>
  Shared Function CUIT(registro As Int32) As String
    Dim resultado As String
    Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
      cn.Open()
      Using cmd As New SqlClient.SqlCommand("SELECT NUMERO_DOCUMENTO FROM LI_COMPRAS_FACTURAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND REGISTRO = @REGISTRO", cn)
        cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
        cmd.Parameters.AddWithValue("@REGISTRO", registro)

        Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader
        dr.Read()
        resultado = dr(0).ToString
      End Using
    End Using
    Return resultado
  End Function
  ''' <summary>
  ''' Counts only the current REGISTRO_CUIT's invoices. The Integer from COUNT(*) widens to Long
  ''' when it is assigned.
  ''' </summary>
  Shared Function SELECT_COUNT() As Long
    Dim resultado As Long
    Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
      cn.Open()
      Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM LI_COMPRAS_FACTURAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT", cn)
        cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)

        resultado = cmd.ExecuteScalar
      End Using
    End Using
    Return resultado
  End Function
  ''' <summary>
  ''' Sends all three deletes in one batch on trs, children first, so no items or taxes are left
  ''' pointing at a header that is gone. Nothing is committed here.
  ''' </summary>
  Shared Sub DELETE(trs As SqlClient.SqlTransaction, registro As Integer)
    Dim sSQL As String = "
      DELETE FROM LI_COMPRAS_FACTURAS_ITEMS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND REGISTRO = @REGISTRO;
      DELETE FROM LI_COMPRAS_FACTURAS_IMPUESTOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND REGISTRO = @REGISTRO;
      DELETE FROM LI_COMPRAS_FACTURAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND REGISTRO = @REGISTRO;"
    Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
      cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
      cmd.Parameters.AddWithValue("@REGISTRO", registro)
      cmd.ExecuteNonQuery()
    End Using
  End Sub
  ''' <summary>
  ''' ExecuteScalar returns Nothing when no row matches, which converts to 0. This reader, like
  ''' SELECT_MES, therefore does not throw on a missing registro.
  ''' </summary>
  Shared Function SELECT_ANIO(registro As Int32) As Int16
    Dim resultado As Int16
    Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
      cn.Open()
      Using cmd As New SqlClient.SqlCommand("SELECT ANIO FROM LI_COMPRAS_FACTURAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND REGISTRO = @REGISTRO", cn)
        cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
        cmd.Parameters.AddWithValue("@REGISTRO", registro)
        resultado = cmd.ExecuteScalar
      End Using
    End Using
    Return resultado
  End Function
  Shared Function SELECT_MES(registro As Int32) As Int16
    Dim resultado As Int16
    Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
      cn.Open()
      Using cmd As New SqlClient.SqlCommand("SELECT MES FROM LI_COMPRAS_FACTURAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND REGISTRO = @REGISTRO", cn)
        cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
        cmd.Parameters.AddWithValue("@REGISTRO", registro)
        resultado = cmd.ExecuteScalar
      End Using
    End Using
    Return resultado
  End Function

  ''' <summary>
  ''' Format pads both parts: MES 4 gives "04", and the year is padded to four digits. This differs
  ''' from the listing query's PERIODO, which pads only the month.
  ''' </summary>
  Shared Function SELECT_PERIODO(registro As Int32) As String
    Dim resultado As String
    Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
      cn.Open()
      Using cmd As New SqlClient.SqlCommand("SELECT ANIO, MES FROM LI_COMPRAS_FACTURAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND REGISTRO = @REGISTRO", cn)
        cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
        cmd.Parameters.AddWithValue("@REGISTRO", registro)
        Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader
        dr.Read()
        resultado = Format(dr("MES"), "00") & "/" & Format(dr("ANIO"), "0000")
        dr.Close()
      End Using
    End Using
    Return resultado
  End Function

  ''' <summary>
  ''' A NULL ANULADO cannot convert to Boolean and throws here, while the SQL listing treats that
  ''' same NULL as annulled.
  ''' </summary>
  Shared Function SELECT_ANULADO(registro As Int32) As Boolean
    Dim resultado As Boolean
    Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
      cn.Open()
      Using cmd As New SqlClient.SqlCommand("SELECT ANULADO FROM LI_COMPRAS_FACTURAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND REGISTRO = @REGISTRO", cn)
        cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
        cmd.Parameters.AddWithValue("@REGISTRO", registro)
        Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader
        dr.Read()
        resultado = dr(0)
        dr.Close()
      End Using
    End Using
    Return resultado
  End Function
#End Region


#Region "Update"
  ''' <summary>
  ''' Uses its own connection and transaction, committed after the single update. The stored amounts
  ''' are not touched; only the listing query's CASE columns show them as zero. If ExecuteNonQuery
  ''' throws, Commit is skipped and disposing the connection rolls the change back.
  ''' </summary>
  Shared Sub UPDATE_ANULAR(registro As Int32)
    Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
      cn.Open()
      Dim trs As SqlTransaction = cn.BeginTransaction
      Using cmd As New SqlClient.SqlCommand("UPDATE LI_COMPRAS_FACTURAS SET ANULADO = 1 WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND REGISTRO = @REGISTRO", trs.Connection, trs)
        cmd.Parameters.AddWithValue("@FECHA_ANULADO", Date.Today)
        cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
        cmd.Parameters.AddWithValue("@REGISTRO", registro)
        cmd.ExecuteNonQuery()
      End Using
      trs.Commit()
    End Using
  End Sub
  ''' <summary>
  ''' Clears the flag that UPDATE_ANULAR set, in the same self-contained way. The amounts were never
  ''' changed, so the invoice's totals reappear in the listing as they were.
  ''' </summary>
  Shared Sub UPDATE_REVERTIR_ANULAR(registro As Int32)
    Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
      cn.Open()
      Dim trs As SqlTransaction = cn.BeginTransaction
      Using cmd As New SqlClient.SqlCommand("UPDATE LI_COMPRAS_FACTURAS SET ANULADO = 0 WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND REGISTRO = @REGISTRO", trs.Connection, trs)
        cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
        cmd.Parameters.AddWithValue("@REGISTRO", registro)
        cmd.ExecuteNonQuery()
      End Using
      trs.Commit()
    End Using
  End Sub
  ''' <summary>
  ''' Changes only FECHA_CONTABLE, inside the caller's transaction. F_MODI and USUARIO are left as
  ''' they were, unlike a full UPDATE.
  ''' </summary>
  Shared Sub UPDATE_FECHA_CONTABLE(trs As SqlTransaction, registro As Integer, fecha_contable As Date)
    Using cmd As New SqlClient.SqlCommand("UPDATE LI_COMPRAS_FACTURAS SET FECHA_CONTABLE = @FECHA_CONTABLE WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND REGISTRO = @REGISTRO", trs.Connection, trs)
      cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
      cmd.Parameters.AddWithValue("@REGISTRO", registro)
      cmd.Parameters.AddWithValue("@FECHA_CONTABLE", fecha_contable)
      cmd.ExecuteNonQuery()
    End Using
  End Sub
#End Region


  ''' <summary>
  ''' Filters on the ANIO period column, whereas EXISTE filters on YEAR(FECHA). It returns the
  ''' voucher type, document and number columns of every invoice in that period for the current
  ''' CUIT. The connection is opened before Fill, so Fill leaves it open and the Using block closes
  ''' it.
  ''' </summary>
  Shared Function SELECT_ALL_ANIO(anio As Int16) As DataTable
    Dim dt As New DataTable
    Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
      cn.Open()
      Using da As New SqlClient.SqlDataAdapter("SELECT TIPO_COMPROBANTE, TIPO_DOCUMENTO, NUMERO_DOCUMENTO, NUMERO1, NUMERO2 FROM LI_COMPRAS_FACTURAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO", cn)
        da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
        da.SelectCommand.Parameters.AddWithValue("@ANIO", anio)

        da.Fill(dt)
      End Using
    End Using

    Return dt
  End Function

End Class
