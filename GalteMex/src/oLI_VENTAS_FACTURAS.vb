' Keeps the invoice table LI_VENTAS_FACTURAS in SQL Server. It builds the table with indexes and
' foreign keys, writes an invoice header with its item, tax and associated-voucher rows, and reads
' or changes single columns of one invoice. Rows are keyed by (REGISTRO_CUIT, REGISTRO), and
' almost every query takes the CUIT from Module1.REGISTRO_CUIT. Methods given a SqlTransaction run
' on the caller's connection and leave commit or rollback to it; the others open their own
' connection and take effect at once. Amounts are stored multiplied by the voucher sign, and the
' shared SQL query zeroes them for annulled invoices. CREATE must run before CREATE_RELATIONS.
Imports GalteMex.mLI_TIPOS
Public Class oLI_VENTAS_FACTURAS
   ''' <summary>
   ''' Shared base query for listing invoices, with no WHERE clause of its own. TEXTO_BUSCAR joins
   ''' document type, document number (NULL read as ''), name, IVA condition, voucher description
   ''' and the two numbers zero-padded: NUMERO1 = 3 becomes '00003' and NUMERO2 = 1234 becomes
   ''' '00001234'. PERIODO pads MES to two digits, so month 3 reads '03/' plus the year. Each MONTO_
   ''' column returns the stored signed amount only while ANULADO = 0, so sums over them leave
   ''' annulled invoices out. All joins are LEFT JOINs, so an invoice with no matching lookup row
   ''' still appears, with NULL descriptions.
   ''' </summary>
   Public Shared SQL As String = "SELECT LI_VENTAS_FACTURAS.*, LI_TIPOS_DOCUMENTO.DESCRIPCION + ISNULL(LI_VENTAS_FACTURAS.NUMERO_DOCUMENTO, '') + LI_VENTAS_FACTURAS.NOMBRE + LI_TIPOS_CONDICION_IVA.DESCRIPCION + LI_TIPOS_COMPROBANTE.DESCRIPCION + RIGHT('00000' + LTRIM(STR(LI_VENTAS_FACTURAS.NUMERO1)), 5) + RIGHT('00000000' + LTRIM(STR(LI_VENTAS_FACTURAS.NUMERO2)), 8) AS TEXTO_BUSCAR, " +
      "RIGHT('00' + LTRIM(STR(LI_VENTAS_FACTURAS.MES)), 2) + '/' + LTRIM(STR(LI_VENTAS_FACTURAS.ANIO)) AS PERIODO, " +
      "CASE WHEN LI_VENTAS_FACTURAS.ANULADO = 1 THEN '√' ELSE '' END AS CARACTER_ANULADO, " +
      "LI_TIPOS_COMPROBANTE.SIGNO, LI_TIPOS_COMPROBANTE.TIPO_AFIP AS TIPO_COMPROBANTE_AFIP, LI_TIPOS_COMPROBANTE.DESCRIPCION AS DESCRIPCION_TIPO_COMPROBANTE, LI_TIPOS_COMPROBANTE.DESCRIPCION_CORTA AS DESCRIPCION_CORTA_TIPO_COMPROBANTE, " +
      "LI_TIPOS_DOCUMENTO.DESCRIPCION AS DESCRIPCION_TIPO_DOCUMENTO, LI_TIPOS_DOCUMENTO.TIPO_AFIP AS TIPO_DOCUMENTO_AFIP, " +
      "LI_TIPOS_CONDICION_IVA.DESCRIPCION AS DESCRIPCION_TIPO_CONDICION_IVA, " +
      "LI_TIPOS_CONCEPTO_FE.DESCRIPCION AS DESCRIPCION_TIPO_CONCEPTO_FE, " +
      "LI_TIPOS_CONDICION_VENTA.DESCRIPCION AS DESCRIPCION_TIPO_CONDICION_VENTA, TIPOS_PROVINCIA.NOMBRE AS NOMBRE_PROVINCIA, " +
      "TIPOS_PROVINCIA_CLIENTE.CODIGO AS CODIGO_PROVINCIA_CLIENTE,TIPOS_PROVINCIA_CLIENTE.NOMBRE AS NOMBRE_PROVINCIA_CLIENTE, " +
      "LI_TIPOS_CARGA.DESCRIPCION AS DESCRIPCION_TIPO_CARGA, " +
      "CASE WHEN LI_VENTAS_FACTURAS.ANULADO = 0 THEN LI_VENTAS_FACTURAS.IMPORTE_GRAVADO ELSE 0 END AS MONTO_GRAVADO, CASE WHEN LI_VENTAS_FACTURAS.ANULADO = 0 THEN LI_VENTAS_FACTURAS.IMPORTE_EXENTO ELSE 0 END AS MONTO_EXENTO, CASE WHEN LI_VENTAS_FACTURAS.ANULADO = 0 THEN LI_VENTAS_FACTURAS.IMPORTE_IVA ELSE 0 END AS MONTO_IVA, CASE WHEN LI_VENTAS_FACTURAS.ANULADO = 0 THEN LI_VENTAS_FACTURAS.IMPORTE_NO_GRAVADO ELSE 0 END AS MONTO_NO_GRAVADO, CASE WHEN LI_VENTAS_FACTURAS.ANULADO = 0 THEN LI_VENTAS_FACTURAS.IMPORTE_PERCEPCION_IVA ELSE 0 END AS MONTO_PERCEPCION_IVA, CASE WHEN LI_VENTAS_FACTURAS.ANULADO = 0 THEN LI_VENTAS_FACTURAS.IMPORTE_PERCEPCION_IIBB ELSE 0 END AS MONTO_PERCEPCION_IIBB, CASE WHEN LI_VENTAS_FACTURAS.ANULADO = 0 THEN LI_VENTAS_FACTURAS.IMPORTE_PERCEPCION_MUNICIPAL ELSE 0 END AS MONTO_PERCEPCION_MUNICIPAL, CASE WHEN LI_VENTAS_FACTURAS.ANULADO = 0 THEN LI_VENTAS_FACTURAS.IMPORTE_PERCEPCION_NACIONAL ELSE 0 END AS MONTO_PERCEPCION_NACIONAL, CASE WHEN LI_VENTAS_FACTURAS.ANULADO = 0 THEN LI_VENTAS_FACTURAS.IMPORTE_IMPUESTOS_INTERNOS ELSE 0 END AS MONTO_IMPUESTOS_INTERNOS, CASE WHEN LI_VENTAS_FACTURAS.ANULADO = 0 THEN LI_VENTAS_FACTURAS.IMPORTE_PERCEPCION_IVA_NO_CATEGORIZADO ELSE 0 END AS MONTO_PERCEPCION_IVA_NO_CATEGORIZADO, CASE WHEN LI_VENTAS_FACTURAS.ANULADO = 0 THEN LI_VENTAS_FACTURAS.IMPORTE_OTROS_TRIBUTOS ELSE 0 END AS MONTO_OTROS_TRIBUTOS, CASE WHEN LI_VENTAS_FACTURAS.ANULADO = 0 THEN LI_VENTAS_FACTURAS.IMPORTE_TOTAL ELSE 0 END AS MONTO_TOTAL FROM LI_VENTAS_FACTURAS LEFT JOIN LI_TABLA_PERSONAS ON LI_TABLA_PERSONAS.TIPO_DOCUMENTO = LI_VENTAS_FACTURAS.TIPO_DOCUMENTO AND LI_TABLA_PERSONAS.NUMERO_DOCUMENTO = LI_VENTAS_FACTURAS.NUMERO_DOCUMENTO LEFT JOIN LI_TIPOS_COMPROBANTE ON LI_TIPOS_COMPROBANTE.TIPO = LI_VENTAS_FACTURAS.TIPO_COMPROBANTE LEFT JOIN LI_TIPOS_DOCUMENTO ON LI_TIPOS_DOCUMENTO.TIPO = LI_VENTAS_FACTURAS.TIPO_DOCUMENTO LEFT JOIN LI_TIPOS_CONDICION_IVA ON LI_TIPOS_CONDICION_IVA.TIPO = LI_VENTAS_FACTURAS.TIPO_CONDICION_IVA LEFT JOIN LI_TIPOS_CONDICION_VENTA ON LI_TIPOS_CONDICION_VENTA.TIPO = LI_VENTAS_FACTURAS.CONDICION_VENTA LEFT JOIN LI_TIPOS_CONCEPTO_FE ON LI_TIPOS_CONCEPTO_FE.TIPO = LI_VENTAS_FACTURAS.TIPO_CONCEPTO_FE LEFT JOIN TIPOS_PROVINCIA ON TIPOS_PROVINCIA.CODIGO = LI_VENTAS_FACTURAS.CODIGO_PROVINCIA LEFT JOIN TIPOS_PROVINCIA AS TIPOS_PROVINCIA_CLIENTE ON TIPOS_PROVINCIA_CLIENTE.CODIGO = LI_TABLA_PERSONAS.CODIGO_PROVINCIA LEFT JOIN LI_TIPOS_CARGA ON LI_TIPOS_CARGA.TIPO = LI_VENTAS_FACTURAS.TIPO_CARGA"


   ''' <summary>
   ''' Creates the invoice table and its two secondary indexes on the caller's transaction. SQL
   ''' Server rejects CREATE TABLE when the table already exists, and the resulting SqlException
   ''' leaves the rollback to the caller. Foreign keys are added separately by CREATE_RELATIONS.
   ''' </summary>
   Public Shared Sub [CREATE](trs As SqlClient.SqlTransaction)
      Dim SQL As String

      ' Only the key and the period (ANIO, MES) are NOT NULL. Every other column may be NULL,
      ' which INSERT relies on for unset dates, province and concept. Amounts are MONEY and hold
      ' signed values as written by INSERT and UPDATE. The clustered primary key (REGISTRO_CUIT,
      ' REGISTRO) keeps each CUIT's invoices together.
      SQL = "CREATE TABLE LI_VENTAS_FACTURAS (REGISTRO_CUIT INT NOT NULL, REGISTRO INTEGER NOT NULL, ANIO SMALLINT NOT NULL, MES SMALLINT NOT NULL, " +
            "CONDICION_IVA_EMPRESA TINYINT, FECHA DATETIME, TIPO_COMPROBANTE SMALLINT, LETRA NVARCHAR(1), NUMERO1 INT, NUMERO2 INT, NUMERO2_HASTA INT, " +
            "NOMBRE NVARCHAR(50), TIPO_DOCUMENTO SMALLINT, NUMERO_DOCUMENTO NVARCHAR(15), " +
            "TIPO_CONDICION_IVA TINYINT, TIPO_CONDICION_IIBB TINYINT, CODIGO_PROVINCIA SMALLINT, CONDICION_VENTA TINYINT, TIPO_CONCEPTO_FE TINYINT, " +
            "FECHA_DESDE DATETIME, FECHA_HASTA DATETIME, FECHA_VENCE DATETIME, DESCUENTO MONEY, IMPORTE_DESCUENTO MONEY, " +
            "IMPORTE_GRAVADO MONEY, IMPORTE_EXENTO MONEY, IMPORTE_NO_GRAVADO MONEY, IMPORTE_IVA MONEY, IMPORTE_PERCEPCION_IVA_NO_CATEGORIZADO MONEY, " +
            "IMPORTE_PERCEPCION_IVA MONEY, IMPORTE_PERCEPCION_IIBB MONEY, IMPORTE_PERCEPCION_MUNICIPAL MONEY, IMPORTE_PERCEPCION_NACIONAL MONEY, IMPORTE_IMPUESTOS_INTERNOS MONEY, IMPORTE_OTROS_TRIBUTOS MONEY, IMPORTE_TOTAL MONEY, " +
            "DESCRIPCION NVARCHAR(160), TIPO_CARGA TINYINT, ANULADO BIT, FECHA_ANULADO DATETIME, F_ALTA DATETIME, F_MODI DATETIME, USUARIO NVARCHAR(30), " +
            "CONSTRAINT PK_LI_VENTAS_FACTURAS PRIMARY KEY CLUSTERED (REGISTRO_CUIT, REGISTRO))"

      ' Each statement runs as its own command on trs. If an index fails, the table already
      ' created stays inside the still-open transaction for the caller to roll back.
      Using SqlComm = New SqlClient.SqlCommand(SQL, trs.Connection, trs)
         SqlComm.ExecuteNonQuery()
      End Using

      ' Leads with REGISTRO_CUIT like the primary key, then document type and number. This matches
      ' SELECT_NOMBRE's lookup by document and the shared query's join to LI_TABLA_PERSONAS on the
      ' same pair.
      Using SqlComm = New SqlClient.SqlCommand("CREATE INDEX VENTAS_FACTURAS_TIPO_DOCUMENTO_NUMERO_DOCUMENTO ON LI_VENTAS_FACTURAS (REGISTRO_CUIT, TIPO_DOCUMENTO, NUMERO_DOCUMENTO)", trs.Connection, trs)
         SqlComm.ExecuteNonQuery()
      End Using

      ' Also leads with REGISTRO_CUIT, then FECHA, the column SELECT_NOMBRE orders by when it
      ' picks the most recent name.
      Using SqlComm = New SqlClient.SqlCommand("CREATE INDEX VENTAS_FACTURAS_FECHA ON LI_VENTAS_FACTURAS (REGISTRO_CUIT, FECHA)", trs.Connection, trs)
         SqlComm.ExecuteNonQuery()
      End Using
   End Sub


   ''' <summary>
   ''' Drops each named foreign key that already exists and then adds all eight again, so the method
   ''' can run more than once on the same database. Both phases run on the caller's transaction, and
   ''' oSQLServerManagement.FOREIGN_KEY_EXISTE is asked by constraint name.
   ''' </summary>
   Public Shared Sub CREATE_RELATIONS(trs As SqlClient.SqlTransaction)
      ' Every drop comes before any add, because re-adding a constraint whose name is still
      ' present would make ALTER TABLE fail.
      If oSQLServerManagement.FOREIGN_KEY_EXISTE(trs, "FK_LI_VENTAS_FACTURAS_LI_TIPOS_COMPROBANTE") = True Then
         Using SqlComm As New SqlClient.SqlCommand("ALTER TABLE LI_VENTAS_FACTURAS DROP CONSTRAINT FK_LI_VENTAS_FACTURAS_LI_TIPOS_COMPROBANTE", trs.Connection, trs)
            SqlComm.ExecuteNonQuery()
         End Using
      End If
      If oSQLServerManagement.FOREIGN_KEY_EXISTE(trs, "FK_LI_VENTAS_FACTURAS_LI_TIPOS_CONDICION_IVA") = True Then
         Using SqlComm As New SqlClient.SqlCommand("ALTER TABLE LI_VENTAS_FACTURAS DROP CONSTRAINT FK_LI_VENTAS_FACTURAS_LI_TIPOS_CONDICION_IVA", trs.Connection, trs)
            SqlComm.ExecuteNonQuery()
         End Using
      End If

      If oSQLServerManagement.FOREIGN_KEY_EXISTE(trs, "FK_LI_VENTAS_FACTURAS_TIPOS_PROVINCIA") = True Then
         Using SqlComm As New SqlClient.SqlCommand("ALTER TABLE LI_VENTAS_FACTURAS DROP CONSTRAINT FK_LI_VENTAS_FACTURAS_TIPOS_PROVINCIA", trs.Connection, trs)
            SqlComm.ExecuteNonQuery()
         End Using
      End If
      If oSQLServerManagement.FOREIGN_KEY_EXISTE(trs, "FK_LI_VENTAS_FACTURAS_TIPOS_CONDICION_VENTA") = True Then
         Using SqlComm As New SqlClient.SqlCommand("ALTER TABLE LI_VENTAS_FACTURAS DROP CONSTRAINT FK_LI_VENTAS_FACTURAS_TIPOS_CONDICION_VENTA", trs.Connection, trs)
            SqlComm.ExecuteNonQuery()
         End Using
      End If
      If oSQLServerManagement.FOREIGN_KEY_EXISTE(trs, "FK_LI_VENTAS_FACTURAS_LI_TIPOS_DOCUMENTO") = True Then
         Using SqlComm As New SqlClient.SqlCommand("ALTER TABLE LI_VENTAS_FACTURAS DROP CONSTRAINT FK_LI_VENTAS_FACTURAS_LI_TIPOS_DOCUMENTO", trs.Connection, trs)
            SqlComm.ExecuteNonQuery()
         End Using
      End If

      If oSQLServerManagement.FOREIGN_KEY_EXISTE(trs, "FK_LI_VENTAS_FACTURAS_LI_TIPOS_CONDICION_IIBB") = True Then
         Using SqlComm As New SqlClient.SqlCommand("ALTER TABLE LI_VENTAS_FACTURAS DROP CONSTRAINT FK_LI_VENTAS_FACTURAS_LI_TIPOS_CONDICION_IIBB", trs.Connection, trs)
            SqlComm.ExecuteNonQuery()
         End Using
      End If
      If oSQLServerManagement.FOREIGN_KEY_EXISTE(trs, "FK_LI_VENTAS_FACTURAS_LI_TIPOS_PROVINCIA") = True Then
         Using SqlComm As New SqlClient.SqlCommand("ALTER TABLE LI_VENTAS_FACTURAS DROP CONSTRAINT FK_LI_VENTAS_FACTURAS_LI_TIPOS_PROVINCIA", trs.Connection, trs)
            SqlComm.ExecuteNonQuery()
         End Using
      End If

      If oSQLServerManagement.FOREIGN_KEY_EXISTE(trs, "FK_LI_VENTAS_FACTURAS_LI_TIPOS_CONCEPTO_FE") = True Then
         Using SqlComm As New SqlClient.SqlCommand("ALTER TABLE LI_VENTAS_FACTURAS DROP CONSTRAINT FK_LI_VENTAS_FACTURAS_LI_TIPOS_CONCEPTO_FE", trs.Connection, trs)
            SqlComm.ExecuteNonQuery()
         End Using
      End If

      ' WITH NOCHECK adds the key without checking rows already in the table, so older rows with
      ' codes absent from the lookup table stay as they are. Inserts and updates after this point
      ' are checked against the referenced table. A NULL column is never checked, which is why
      ' INSERT and UPDATE write NULL for an unset province or concept.
      Using SqlComm As New SqlClient.SqlCommand("ALTER TABLE LI_VENTAS_FACTURAS WITH NOCHECK ADD CONSTRAINT FK_LI_VENTAS_FACTURAS_LI_TIPOS_COMPROBANTE FOREIGN KEY(TIPO_COMPROBANTE) REFERENCES LI_TIPOS_COMPROBANTE(TIPO)", trs.Connection, trs)
         SqlComm.ExecuteNonQuery()
      End Using

      Using SqlComm As New SqlClient.SqlCommand("ALTER TABLE LI_VENTAS_FACTURAS WITH NOCHECK ADD CONSTRAINT FK_LI_VENTAS_FACTURAS_LI_TIPOS_CONDICION_IVA FOREIGN KEY(TIPO_CONDICION_IVA) REFERENCES LI_TIPOS_CONDICION_IVA(TIPO)", trs.Connection, trs)
         SqlComm.ExecuteNonQuery()
      End Using

      ' CODIGO_PROVINCIA gets two foreign keys: this one to TIPOS_PROVINCIA and a second one below
      ' to LI_TIPOS_PROVINCIA. Any non-NULL province code written later has to exist in both
      ' tables.
      Using SqlComm As New SqlClient.SqlCommand("ALTER TABLE LI_VENTAS_FACTURAS WITH NOCHECK ADD CONSTRAINT FK_LI_VENTAS_FACTURAS_TIPOS_PROVINCIA FOREIGN KEY(CODIGO_PROVINCIA) REFERENCES TIPOS_PROVINCIA(CODIGO)", trs.Connection, trs)
         SqlComm.ExecuteNonQuery()
      End Using

      Using SqlComm As New SqlClient.SqlCommand("ALTER TABLE LI_VENTAS_FACTURAS WITH NOCHECK ADD CONSTRAINT FK_LI_VENTAS_FACTURAS_TIPOS_CONDICION_VENTA FOREIGN KEY(CONDICION_VENTA) REFERENCES LI_TIPOS_CONDICION_VENTA(TIPO)", trs.Connection, trs)
         SqlComm.ExecuteNonQuery()
      End Using

      Using SqlComm As New SqlClient.SqlCommand("ALTER TABLE LI_VENTAS_FACTURAS WITH NOCHECK ADD CONSTRAINT FK_LI_VENTAS_FACTURAS_LI_TIPOS_DOCUMENTO FOREIGN KEY(TIPO_DOCUMENTO) REFERENCES LI_TIPOS_DOCUMENTO(TIPO)", trs.Connection, trs)
         SqlComm.ExecuteNonQuery()
      End Using

      ' TIPO_CONDICION_IIBB is checked against LI_TIPOS_CONDICION_IIBB. The shared SQL query does
      ' not join that table, so the listing carries no description for it.
      Using SqlComm As New SqlClient.SqlCommand("ALTER TABLE LI_VENTAS_FACTURAS WITH NOCHECK ADD CONSTRAINT FK_LI_VENTAS_FACTURAS_LI_TIPOS_CONDICION_IIBB FOREIGN KEY(TIPO_CONDICION_IIBB) REFERENCES LI_TIPOS_CONDICION_IIBB(TIPO)", trs.Connection, trs)
         SqlComm.ExecuteNonQuery()
      End Using

      Using SqlComm As New SqlClient.SqlCommand("ALTER TABLE LI_VENTAS_FACTURAS WITH NOCHECK ADD CONSTRAINT FK_LI_VENTAS_FACTURAS_LI_TIPOS_PROVINCIA FOREIGN KEY(CODIGO_PROVINCIA) REFERENCES LI_TIPOS_PROVINCIA(CODIGO)", trs.Connection, trs)
         SqlComm.ExecuteNonQuery()
      End Using

      Using SqlComm As New SqlClient.SqlCommand("ALTER TABLE LI_VENTAS_FACTURAS WITH NOCHECK ADD CONSTRAINT FK_LI_VENTAS_FACTURAS_LI_TIPOS_CONCEPTO_FE FOREIGN KEY(TIPO_CONCEPTO_FE) REFERENCES LI_TIPOS_CONCEPTO_FE(TIPO)", trs.Connection, trs)
         SqlComm.ExecuteNonQuery()
      End Using
   End Sub


   ''' <summary>
   ''' Writes one invoice and its child rows on the caller's transaction and returns the registro
   ''' used. The header goes first, then the items, taxes and associated vouchers from
   ''' dsVENTAS_FACTURAS, all under the same (REGISTRO_CUIT, REGISTRO). Amounts arrive unsigned and
   ''' are multiplied here by signo_comprobante. The caller also supplies letra and
   ''' condicion_iva_emisor; UPDATE instead reads the sign and letter from LI_TIPOS_COMPROBANTE. A
   ''' non-zero registro is used as given, and if that key already exists the header INSERT fails on
   ''' the primary key.
   ''' </summary>
   Public Shared Function [INSERT](ByRef trs As SqlClient.SqlTransaction, anio As Short, mes As Short, fecha As Date, condicion_iva_emisor As LI_TiposCondicionIVAENUM, tipo_comprobante As Integer, letra As String, signo_comprobante As Integer, Numero1 As Integer, numero2 As Integer, numero2_hasta As Integer, tipo_condicion_iva As LI_TiposCondicionIVAENUM, tipo_condicion_iibb As LI_TiposCondicionIIBBENUM, tipo_documento As Short, numero_documento As String, nombre As String, codigo_provincia As Short, condicion_venta As LI_TiposCondicionVentaENUM, tipo_concepto_fe As LI_TiposConceptoFEENUM, fecha_desde As Date, fecha_hasta As Date, fecha_vence As Date, descuento As Decimal, importe_descuento As Decimal, importe_gravado As Decimal, importe_exento As Decimal, importe_no_gravado As Decimal, importe_iva As Decimal, importe_impuestos_internos As Decimal, importe_percepcion_iva_no_categorizado As Decimal, importe_percepcion_iva As Decimal, importe_percepcion_iibb As Decimal, importe_percepcion_municipal As Decimal, importe_percepcion_nacional As Decimal, importe_otros_tributos As Decimal, importe_total As Decimal, descripcion As String, tipo_carga As LI_TiposCargaENUM, anulado As Boolean, dsVENTAS_FACTURAS As DataSetLI_VENTAS_FACTURAS, Optional ByVal registro As Integer = 0) As Integer
      ' registro = 0 asks for the next number for this CUIT. With a current maximum of 41 the new
      ' row gets 42; with no rows, ISNULL turns the missing maximum into 0, giving 1. UPDLOCK with
      ' HOLDLOCK keeps the read range locked until the transaction ends. A second INSERT for the
      ' same CUIT therefore waits instead of reading the same maximum and colliding on the key.
      If registro = 0 Then
         Using SqlComm As New SqlClient.SqlCommand("SELECT ISNULL(MAX(REGISTRO), 0) FROM LI_VENTAS_FACTURAS WITH (UPDLOCK, HOLDLOCK) WHERE REGISTRO_CUIT = @REGISTRO_CUIT", trs.Connection, trs)
            SqlComm.Parameters.AddWithValue("@REGISTRO_CUIT", Module1.REGISTRO_CUIT)
            registro = CInt(SqlComm.ExecuteScalar()) + 1
         End Using
      End If

      ' The column list leaves out FECHA_ANULADO and F_MODI, so both stay NULL on a new invoice
      ' until UPDATE_ANULAR or UPDATE sets them.
      Using SqlComm As New SqlClient.SqlCommand("INSERT INTO LI_VENTAS_FACTURAS (REGISTRO_CUIT, REGISTRO, ANIO, MES, CONDICION_IVA_EMPRESA, FECHA, TIPO_COMPROBANTE, LETRA, NUMERO1, NUMERO2, NUMERO2_HASTA, TIPO_CONDICION_IVA, TIPO_CONDICION_IIBB, TIPO_DOCUMENTO, NUMERO_DOCUMENTO, NOMBRE, CODIGO_PROVINCIA, CONDICION_VENTA, TIPO_CONCEPTO_FE, FECHA_DESDE, FECHA_HASTA, FECHA_VENCE, DESCUENTO,  IMPORTE_DESCUENTO, IMPORTE_GRAVADO, IMPORTE_EXENTO, IMPORTE_NO_GRAVADO, IMPORTE_IVA, IMPORTE_PERCEPCION_IVA_NO_CATEGORIZADO, IMPORTE_PERCEPCION_IVA, IMPORTE_PERCEPCION_IIBB, IMPORTE_PERCEPCION_MUNICIPAL, IMPORTE_PERCEPCION_NACIONAL, IMPORTE_IMPUESTOS_INTERNOS, IMPORTE_OTROS_TRIBUTOS, IMPORTE_TOTAL, DESCRIPCION, TIPO_CARGA, ANULADO, F_ALTA, USUARIO) VALUES (@REGISTRO_CUIT, @REGISTRO, @ANIO, @MES, @CONDICION_IVA_EMPRESA, @FECHA, @TIPO_COMPROBANTE, @LETRA, @NUMERO1, @NUMERO2, @NUMERO2_HASTA, @TIPO_CONDICION_IVA, @TIPO_CONDICION_IIBB, @TIPO_DOCUMENTO, @NUMERO_DOCUMENTO, @NOMBRE, @CODIGO_PROVINCIA, @CONDICION_VENTA, @TIPO_CONCEPTO_FE, @FECHA_DESDE, @FECHA_HASTA, @FECHA_VENCE, @DESCUENTO, @IMPORTE_DESCUENTO, @IMPORTE_GRAVADO, @IMPORTE_EXENTO, @IMPORTE_NO_GRAVADO, @IMPORTE_IVA, @IMPORTE_PERCEPCION_IVA_NO_CATEGORIZADO, @IMPORTE_PERCEPCION_IVA, @IMPORTE_PERCEPCION_IIBB, @IMPORTE_PERCEPCION_MUNICIPAL, @IMPORTE_PERCEPCION_NACIONAL, @IMPORTE_IMPUESTOS_INTERNOS, @IMPORTE_OTROS_TRIBUTOS, @IMPORTE_TOTAL, @DESCRIPCION, @TIPO_CARGA, @ANULADO, @F_ALTA, @USUARIO)", trs.Connection, trs)
         SqlComm.Parameters.AddWithValue("@REGISTRO_CUIT", Module1.REGISTRO_CUIT)
         SqlComm.Parameters.AddWithValue("@REGISTRO", registro)
         SqlComm.Parameters.AddWithValue("@ANIO", anio)
         SqlComm.Parameters.AddWithValue("@MES", mes)
         SqlComm.Parameters.AddWithValue("@CONDICION_IVA_EMPRESA", condicion_iva_emisor)
         SqlComm.Parameters.AddWithValue("@FECHA", fecha)
         SqlComm.Parameters.AddWithValue("@TIPO_COMPROBANTE", tipo_comprobante)
         SqlComm.Parameters.AddWithValue("@LETRA", letra)
         SqlComm.Parameters.AddWithValue("@NUMERO1", Numero1)
         SqlComm.Parameters.AddWithValue("@NUMERO2", numero2)
         SqlComm.Parameters.AddWithValue("@NUMERO2_HASTA", numero2_hasta)
         SqlComm.Parameters.AddWithValue("@TIPO_CONDICION_IVA", tipo_condicion_iva)
         SqlComm.Parameters.AddWithValue("@TIPO_CONDICION_IIBB", tipo_condicion_iibb)
         SqlComm.Parameters.AddWithValue("@TIPO_DOCUMENTO", tipo_documento)
         ' For an unidentified document type the number is stored as an empty string, whatever the
         ' caller passed. A lookup by document number finds these rows only when it also passes
         ' ''.
         If tipo_documento <> LI_TiposDocumentoENUM.SIN_IDENTIFICAR Then
            SqlComm.Parameters.AddWithValue("@NUMERO_DOCUMENTO", numero_documento)
         Else
            SqlComm.Parameters.AddWithValue("@NUMERO_DOCUMENTO", "")
         End If
         SqlComm.Parameters.AddWithValue("@NOMBRE", nombre)
         ' A codigo_provincia of -32768, the smallest Short value, is written as NULL, so the row
         ' is not checked by either province foreign key.
         If codigo_provincia <> -32768 Then
            SqlComm.Parameters.AddWithValue("@CODIGO_PROVINCIA", codigo_provincia)
         Else
            SqlComm.Parameters.AddWithValue("@CODIGO_PROVINCIA", DBNull.Value)
         End If
         SqlComm.Parameters.AddWithValue("@CONDICION_VENTA", condicion_venta)
         ' LI_TiposConceptoFEENUM.Nulo is written as NULL rather than as its numeric value, which
         ' keeps it out of the LI_TIPOS_CONCEPTO_FE foreign key.
         If tipo_concepto_fe <> LI_TiposConceptoFEENUM.Nulo Then
            SqlComm.Parameters.AddWithValue("@TIPO_CONCEPTO_FE", tipo_concepto_fe)
         Else
            SqlComm.Parameters.AddWithValue("@TIPO_CONCEPTO_FE", DBNull.Value)
         End If
         ' A Date left as Nothing holds the type's default value, which lies below the smallest
         ' value SQL Server's DATETIME accepts. Writing NULL instead keeps the insert from
         ' failing. The same test is applied to the two following dates.
         If fecha_desde <> Nothing Then
            SqlComm.Parameters.AddWithValue("@FECHA_DESDE", fecha_desde)
         Else
            SqlComm.Parameters.AddWithValue("@FECHA_DESDE", DBNull.Value)
         End If
         If fecha_hasta <> Nothing Then
            SqlComm.Parameters.AddWithValue("@FECHA_HASTA", fecha_hasta)
         Else
            SqlComm.Parameters.AddWithValue("@FECHA_HASTA", DBNull.Value)
         End If
         If fecha_vence <> Nothing Then
            SqlComm.Parameters.AddWithValue("@FECHA_VENCE", fecha_vence)
         Else
            SqlComm.Parameters.AddWithValue("@FECHA_VENCE", DBNull.Value)
         End If
         ' Every header amount, DESCUENTO included, is stored multiplied by the sign. With
         ' signo_comprobante = -1 an importe_total of 1210.00 is saved as -1210.00; with 1 it is
         ' saved unchanged. Readers such as SELECT_IMPORTE_TOTAL and the shared SQL query
         ' therefore see signed values.
         SqlComm.Parameters.AddWithValue("@DESCUENTO", descuento * signo_comprobante)
         SqlComm.Parameters.AddWithValue("@IMPORTE_DESCUENTO", importe_descuento * signo_comprobante)
         SqlComm.Parameters.AddWithValue("@IMPORTE_GRAVADO", importe_gravado * signo_comprobante)
         SqlComm.Parameters.AddWithValue("@IMPORTE_EXENTO", importe_exento * signo_comprobante)
         SqlComm.Parameters.AddWithValue("@IMPORTE_NO_GRAVADO", importe_no_gravado * signo_comprobante)
         SqlComm.Parameters.AddWithValue("@IMPORTE_IVA", importe_iva * signo_comprobante)
         SqlComm.Parameters.AddWithValue("@IMPORTE_PERCEPCION_IVA_NO_CATEGORIZADO", importe_percepcion_iva_no_categorizado * signo_comprobante)
         SqlComm.Parameters.AddWithValue("@IMPORTE_PERCEPCION_IVA", importe_percepcion_iva * signo_comprobante)
         SqlComm.Parameters.AddWithValue("@IMPORTE_PERCEPCION_IIBB", importe_percepcion_iibb * signo_comprobante)
         SqlComm.Parameters.AddWithValue("@IMPORTE_PERCEPCION_MUNICIPAL", importe_percepcion_municipal * signo_comprobante)
         SqlComm.Parameters.AddWithValue("@IMPORTE_PERCEPCION_NACIONAL", importe_percepcion_nacional * signo_comprobante)
         SqlComm.Parameters.AddWithValue("@IMPORTE_IMPUESTOS_INTERNOS", importe_impuestos_internos * signo_comprobante)
         SqlComm.Parameters.AddWithValue("@IMPORTE_OTROS_TRIBUTOS", importe_otros_tributos * signo_comprobante)
         SqlComm.Parameters.AddWithValue("@IMPORTE_TOTAL", importe_total * signo_comprobante)
         SqlComm.Parameters.AddWithValue("@DESCRIPCION", descripcion)
         SqlComm.Parameters.AddWithValue("@TIPO_CARGA", tipo_carga)
         SqlComm.Parameters.AddWithValue("@ANULADO", anulado)
         ' Date.Today carries no time of day, so F_ALTA records only the day of insertion.
         SqlComm.Parameters.AddWithValue("@F_ALTA", Date.Today)
         SqlComm.Parameters.AddWithValue("@USUARIO", Module1.USUARIO)
         SqlComm.ExecuteNonQuery()
      End Using

      If dsVENTAS_FACTURAS.VENTAS_FACTURAS_ITEMS IsNot Nothing Then
         ' The amounts are signed on a copy of the item rows, so the caller's rows keep their
         ' unsigned amounts and can be saved again. Only these five item amounts are signed.
         Dim dsITEMS As New DataSetLI_VENTAS_FACTURAS
         ' ImportRow brings each row into the new table with its values and its row state, such as
         ' Added or Modified.
         For Each drVENTAS_FACTURAS_ITEMS As DataSetLI_VENTAS_FACTURAS.VENTAS_FACTURAS_ITEMSRow In dsVENTAS_FACTURAS.VENTAS_FACTURAS_ITEMS
            dsITEMS.VENTAS_FACTURAS_ITEMS.ImportRow(drVENTAS_FACTURAS_ITEMS)
         Next drVENTAS_FACTURAS_ITEMS
         ' Each copied row's five amounts are multiplied in place. With a sign of -1, an item
         ' IMPORTE_TOTAL of 100.00 becomes -100.00, while the caller's row still reads 100.00.
         For Each drVENTAS_FACTURAS_ITEMS As DataSetLI_VENTAS_FACTURAS.VENTAS_FACTURAS_ITEMSRow In dsITEMS.VENTAS_FACTURAS_ITEMS
            drVENTAS_FACTURAS_ITEMS.IMPORTE_GRAVADO = drVENTAS_FACTURAS_ITEMS.IMPORTE_GRAVADO * signo_comprobante
            drVENTAS_FACTURAS_ITEMS.IMPORTE_EXENTO = drVENTAS_FACTURAS_ITEMS.IMPORTE_EXENTO * signo_comprobante
            drVENTAS_FACTURAS_ITEMS.IMPORTE_NO_GRAVADO = drVENTAS_FACTURAS_ITEMS.IMPORTE_NO_GRAVADO * signo_comprobante
            drVENTAS_FACTURAS_ITEMS.IMPORTE_IVA = drVENTAS_FACTURAS_ITEMS.IMPORTE_IVA * signo_comprobante
            drVENTAS_FACTURAS_ITEMS.IMPORTE_TOTAL = drVENTAS_FACTURAS_ITEMS.IMPORTE_TOTAL * signo_comprobante
         Next drVENTAS_FACTURAS_ITEMS
         ' The whole signed copy goes to oLI_VENTAS_FACTURAS_ITEMS.INSERT in one call, together
         ' with the registro chosen above and the same transaction.
         oLI_VENTAS_FACTURAS_ITEMS.INSERT(trs, registro, dsITEMS)
      End If
      ' Tax rows are written one at a time, each keeping its own RENGLON. BASE_IMPONIBLE and
      ' IMPORTE are signed and ALICUOTA is passed unchanged. A sign of -1 turns a base of 1000.00
      ' with an amount of 30.00 into -1000.00 and -30.00.
      If dsVENTAS_FACTURAS.VENTAS_FACTURAS_IMPUESTOS.Count > 0 Then
         For i As Integer = 0 To dsVENTAS_FACTURAS.VENTAS_FACTURAS_IMPUESTOS.Count - 1
            Dim drVENTAS_FACTURAS_IMPUESTOS As DataSetLI_VENTAS_FACTURAS.VENTAS_FACTURAS_IMPUESTOSRow = dsVENTAS_FACTURAS.VENTAS_FACTURAS_IMPUESTOS(i)
            oLI_VENTAS_FACTURAS_IMPUESTOS.INSERT(trs, registro, drVENTAS_FACTURAS_IMPUESTOS.RENGLON, drVENTAS_FACTURAS_IMPUESTOS.TIPO, drVENTAS_FACTURAS_IMPUESTOS.DESCRIPCION, drVENTAS_FACTURAS_IMPUESTOS.TIPO_JURISDICCION_IIBB, drVENTAS_FACTURAS_IMPUESTOS.JURISDICCION_MUNICIPAL, drVENTAS_FACTURAS_IMPUESTOS.BASE_IMPONIBLE * signo_comprobante, drVENTAS_FACTURAS_IMPUESTOS.ALICUOTA, drVENTAS_FACTURAS_IMPUESTOS.IMPORTE * signo_comprobante)
         Next i
      End If
      ' Associated vouchers carry no amounts, so they are inserted as read from the dataset, with
      ' no sign applied.
      For Each drLI_VENTAS_FACTURAS_COMPROBANTES_ASOCIADOS As DataSetLI_VENTAS_FACTURAS.VENTAS_FACTURAS_COMPROBANTES_ASOCIADOSRow In dsVENTAS_FACTURAS.VENTAS_FACTURAS_COMPROBANTES_ASOCIADOS
         oLI_VENTAS_FACTURAS_COMPROBANTES_ASOCIADOS.INSERT(trs, registro, drLI_VENTAS_FACTURAS_COMPROBANTES_ASOCIADOS.TIPO, drLI_VENTAS_FACTURAS_COMPROBANTES_ASOCIADOS.NUMERO1, drLI_VENTAS_FACTURAS_COMPROBANTES_ASOCIADOS.NUMERO2, drLI_VENTAS_FACTURAS_COMPROBANTES_ASOCIADOS.CUIT, drLI_VENTAS_FACTURAS_COMPROBANTES_ASOCIADOS.FECHA)
      Next drLI_VENTAS_FACTURAS_COMPROBANTES_ASOCIADOS
      ' Returns the allocated or supplied registro. This is the only way for a caller to learn the
      ' number picked when registro was 0.
      Return registro
   End Function


   ''' <summary>
   ''' Rewrites an existing invoice and replaces all its child rows on the caller's transaction. The
   ''' sign and letter come from LI_TIPOS_COMPROBANTE for the new tipo_comprobante, and
   ''' CONDICION_IVA_EMPRESA comes from the current CUIT settings, so the caller passes unsigned
   ''' amounts as with INSERT. TIPO_CARGA, F_ALTA and FECHA_ANULADO are left as they were, while
   ''' ANULADO is overwritten by the argument.
   ''' </summary>
   Public Shared Sub UPDATE(trs As SqlClient.SqlTransaction, registro As Integer, anio As Short, mes As Short, fecha As Date, tipo_comprobante As Short, Numero1 As Integer, numero2 As Integer, numero2_hasta As Integer, tipo_condicion_iva As LI_TiposCondicionIVAENUM, tipo_condicion_iibb As LI_TiposCondicionIIBBENUM, tipo_documento As Short, numero_documento As String, nombre As String, codigo_provincia As Integer, tipo_condicion_venta As LI_TiposCondicionVentaENUM, tipo_concepto_fe As Byte, fecha_desde As Date, fecha_hasta As Date, fecha_vence As Date, descuento As Decimal, importe_descuento As Decimal, importe_gravado As Decimal, importe_exento As Decimal, importe_no_gravado As Decimal, importe_iva As Decimal, importe_impuestos_internos As Decimal, importe_percepcion_iva_no_categorizado As Decimal, importe_percepcion_iva As Decimal, importe_percepcion_iibb As Decimal, importe_percepcion_municipal As Decimal, importe_percepcion_nacional As Decimal, importe_otros_tributos As Decimal, importe_total As Decimal, descripcion As String, anulado As Boolean, dsVENTAS_FACTURAS As DataSetLI_VENTAS_FACTURAS)
      Dim signo As Integer
      Using SqlComm As New SqlClient.SqlCommand("SELECT SIGNO FROM LI_TIPOS_COMPROBANTE WHERE TIPO = @TIPO", trs.Connection, trs)
         SqlComm.Parameters.AddWithValue("@TIPO", tipo_comprobante)
         ' When no LI_TIPOS_COMPROBANTE row has this TIPO, ExecuteScalar returns Nothing and CInt
         ' turns it into 0. The LETRA lookup below then calls ToString on Nothing and throws
         ' NullReferenceException. An unknown type therefore stops the update before the invoice
         ' is touched.
         signo = CInt(SqlComm.ExecuteScalar())
      End Using
      Dim letra As String
      Using SqlComm As New SqlClient.SqlCommand("SELECT LETRA FROM LI_TIPOS_COMPROBANTE WHERE TIPO = @TIPO", trs.Connection, trs)
         SqlComm.Parameters.AddWithValue("@TIPO", tipo_comprobante)
         ' A NULL LETRA comes back as DBNull, whose ToString is an empty string, so the invoice is
         ' then stored with an empty letter.
         letra = SqlComm.ExecuteScalar().ToString
      End Using

      ' The key values are Integers joined into the command text, while the SET values are
      ' parameters. When no row matches, the UPDATE changes nothing and raises no error, yet the
      ' child deletes and inserts below still run for that registro.
      Dim SQL As String = "UPDATE LI_VENTAS_FACTURAS SET ANIO = @ANIO, MES = @MES, FECHA = @FECHA, CONDICION_IVA_EMPRESA = @CONDICION_IVA_EMPRESA, TIPO_COMPROBANTE = @TIPO_COMPROBANTE, LETRA = @LETRA, NUMERO1 = @NUMERO1, NUMERO2 = @NUMERO2, NUMERO2_HASTA = @NUMERO2_HASTA, TIPO_CONDICION_IVA = @TIPO_CONDICION_IVA, TIPO_CONDICION_IIBB = @TIPO_CONDICION_IIBB, TIPO_DOCUMENTO = @TIPO_DOCUMENTO, NUMERO_DOCUMENTO = @NUMERO_DOCUMENTO, NOMBRE = @NOMBRE, CODIGO_PROVINCIA = @CODIGO_PROVINCIA, CONDICION_VENTA = @CONDICION_VENTA, TIPO_CONCEPTO_FE = @TIPO_CONCEPTO_FE, FECHA_DESDE = @FECHA_DESDE, FECHA_HASTA = @FECHA_HASTA, FECHA_VENCE = @FECHA_VENCE, DESCUENTO = @DESCUENTO, IMPORTE_DESCUENTO = @IMPORTE_DESCUENTO, IMPORTE_GRAVADO = @IMPORTE_GRAVADO, IMPORTE_EXENTO = @IMPORTE_EXENTO, IMPORTE_NO_GRAVADO = @IMPORTE_NO_GRAVADO, IMPORTE_IVA = @IMPORTE_IVA, IMPORTE_PERCEPCION_IVA = @IMPORTE_PERCEPCION_IVA, IMPORTE_PERCEPCION_IVA_NO_CATEGORIZADO = @IMPORTE_PERCEPCION_IVA_NO_CATEGORIZADO, IMPORTE_PERCEPCION_IIBB = @IMPORTE_PERCEPCION_IIBB, IMPORTE_PERCEPCION_MUNICIPAL = @IMPORTE_PERCEPCION_MUNICIPAL, IMPORTE_PERCEPCION_NACIONAL = @IMPORTE_PERCEPCION_NACIONAL, IMPORTE_IMPUESTOS_INTERNOS = @IMPORTE_IMPUESTOS_INTERNOS, IMPORTE_OTROS_TRIBUTOS = @IMPORTE_OTROS_TRIBUTOS, IMPORTE_TOTAL = @IMPORTE_TOTAL, DESCRIPCION = @DESCRIPCION, ANULADO = @ANULADO, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE REGISTRO_CUIT = " & Module1.REGISTRO_CUIT & " AND REGISTRO = " & registro

      Using SqlComm = New SqlClient.SqlCommand(SQL, trs.Connection, trs)
         SqlComm.Parameters.AddWithValue("@ANIO", anio)
         SqlComm.Parameters.AddWithValue("@MES", mes)
         SqlComm.Parameters.AddWithValue("@FECHA", fecha)
         ' The issuer's IVA condition is read again from oTABLA_CUIT for Module1.REGISTRO_CUIT.
         ' Saving an edit therefore replaces the value stored at insert time with the current
         ' setting.
         SqlComm.Parameters.AddWithValue("@CONDICION_IVA_EMPRESA", oTABLA_CUIT.SELECT_TIPO_CONDICION_IVA(Module1.REGISTRO_CUIT))
         SqlComm.Parameters.AddWithValue("@TIPO_COMPROBANTE", tipo_comprobante)
         SqlComm.Parameters.AddWithValue("@LETRA", letra)
         SqlComm.Parameters.AddWithValue("@NUMERO1", Numero1)
         SqlComm.Parameters.AddWithValue("@NUMERO2", numero2)
         SqlComm.Parameters.AddWithValue("@NUMERO2_HASTA", numero2_hasta)
         SqlComm.Parameters.AddWithValue("@TIPO_CONDICION_IVA", tipo_condicion_iva)
         SqlComm.Parameters.AddWithValue("@TIPO_CONDICION_IIBB", tipo_condicion_iibb)
         SqlComm.Parameters.AddWithValue("@TIPO_DOCUMENTO", tipo_documento)
         If tipo_documento <> LI_TiposDocumentoENUM.SIN_IDENTIFICAR Then
            SqlComm.Parameters.AddWithValue("@NUMERO_DOCUMENTO", numero_documento)
         Else
            SqlComm.Parameters.AddWithValue("@NUMERO_DOCUMENTO", "")
         End If
         SqlComm.Parameters.AddWithValue("@NOMBRE", nombre)
         ' Here codigo_provincia is an Integer, but the same -32768 test applies and writes NULL.
         If codigo_provincia <> -32768 Then
            SqlComm.Parameters.AddWithValue("@CODIGO_PROVINCIA", codigo_provincia)
         Else
            SqlComm.Parameters.AddWithValue("@CODIGO_PROVINCIA", DBNull.Value)
         End If
         SqlComm.Parameters.AddWithValue("@CONDICION_VENTA", tipo_condicion_venta)
         ' As in INSERT, a tipo_concepto_fe of LI_TiposConceptoFEENUM.Nulo (99) is stored as NULL.
         If tipo_concepto_fe <> LI_TiposConceptoFEENUM.Nulo Then
            SqlComm.Parameters.AddWithValue("@TIPO_CONCEPTO_FE", tipo_concepto_fe)
         Else
            SqlComm.Parameters.AddWithValue("@TIPO_CONCEPTO_FE", DBNull.Value)
         End If
         If fecha_desde <> Nothing Then
            SqlComm.Parameters.AddWithValue("@FECHA_DESDE", fecha_desde)
         Else
            SqlComm.Parameters.AddWithValue("@FECHA_DESDE", DBNull.Value)
         End If
         If fecha_hasta <> Nothing Then
            SqlComm.Parameters.AddWithValue("@FECHA_HASTA", fecha_hasta)
         Else
            SqlComm.Parameters.AddWithValue("@FECHA_HASTA", DBNull.Value)
         End If
         If fecha_vence <> Nothing Then
            SqlComm.Parameters.AddWithValue("@FECHA_VENCE", fecha_vence)
         Else
            SqlComm.Parameters.AddWithValue("@FECHA_VENCE", DBNull.Value)
         End If
         ' Amounts are signed with the value read from LI_TIPOS_COMPROBANTE.SIGNO, so a SIGNO of
         ' -1 stores an importe_gravado of 500.00 as -500.00. Amounts that were already signed
         ' would be flipped back by this step.
         SqlComm.Parameters.AddWithValue("@DESCUENTO", descuento * signo)
         SqlComm.Parameters.AddWithValue("@IMPORTE_DESCUENTO", importe_descuento * signo)
         SqlComm.Parameters.AddWithValue("@IMPORTE_GRAVADO", importe_gravado * signo)
         SqlComm.Parameters.AddWithValue("@IMPORTE_EXENTO", importe_exento * signo)
         SqlComm.Parameters.AddWithValue("@IMPORTE_NO_GRAVADO", importe_no_gravado * signo)
         SqlComm.Parameters.AddWithValue("@IMPORTE_IVA", importe_iva * signo)
         SqlComm.Parameters.AddWithValue("@IMPORTE_PERCEPCION_IVA_NO_CATEGORIZADO", importe_percepcion_iva_no_categorizado * signo)
         SqlComm.Parameters.AddWithValue("@IMPORTE_PERCEPCION_IVA", importe_percepcion_iva * signo)
         SqlComm.Parameters.AddWithValue("@IMPORTE_PERCEPCION_IIBB", importe_percepcion_iibb * signo)
         SqlComm.Parameters.AddWithValue("@IMPORTE_PERCEPCION_MUNICIPAL", importe_percepcion_municipal * signo)
         SqlComm.Parameters.AddWithValue("@IMPORTE_PERCEPCION_NACIONAL", importe_percepcion_nacional * signo)
         SqlComm.Parameters.AddWithValue("@IMPORTE_IMPUESTOS_INTERNOS", importe_impuestos_internos * signo)
         SqlComm.Parameters.AddWithValue("@IMPORTE_OTROS_TRIBUTOS", importe_otros_tributos * signo)
         SqlComm.Parameters.AddWithValue("@IMPORTE_TOTAL", importe_total * signo)
         SqlComm.Parameters.AddWithValue("@DESCRIPCION", descripcion)
         SqlComm.Parameters.AddWithValue("@ANULADO", anulado)
         ' F_MODI gets today's date without a time, and USUARIO is overwritten with the current
         ' Module1.USUARIO, so the row keeps only the last editor.
         SqlComm.Parameters.AddWithValue("@F_MODI", Date.Today)
         SqlComm.Parameters.AddWithValue("@USUARIO", Module1.USUARIO)
         SqlComm.ExecuteNonQuery()
      End Using

      ' All child rows of the invoice are deleted before the dataset's rows are inserted, so the
      ' dataset acts as the complete new set. A child row missing from it is gone after the
      ' update, and no row is doubled by the re-insert.
      Using SqlComm As New SqlClient.SqlCommand("DELETE FROM LI_VENTAS_FACTURAS_ITEMS WHERE REGISTRO_CUIT = " & Module1.REGISTRO_CUIT & " AND REGISTRO = " & registro, trs.Connection, trs)
         SqlComm.ExecuteNonQuery()
      End Using

      Using SqlComm As New SqlClient.SqlCommand("DELETE FROM LI_VENTAS_FACTURAS_IMPUESTOS WHERE REGISTRO_CUIT = " & Module1.REGISTRO_CUIT & " AND REGISTRO = " & registro, trs.Connection, trs)
         SqlComm.ExecuteNonQuery()
      End Using

      Using SqlComm As New SqlClient.SqlCommand("DELETE FROM LI_VENTAS_FACTURAS_COMPROBANTES_ASOCIADOS WHERE REGISTRO_CUIT = " & Module1.REGISTRO_CUIT & " AND REGISTRO = " & registro, trs.Connection, trs)
         SqlComm.ExecuteNonQuery()
      End Using

      ' Signing on a copy of the item rows as in INSERT, using the sign read from
      ' LI_TIPOS_COMPROBANTE.
      If dsVENTAS_FACTURAS.VENTAS_FACTURAS_ITEMS IsNot Nothing Then
         Dim dsITEMS As New DataSetLI_VENTAS_FACTURAS
         For Each drVENTAS_FACTURAS_ITEMS As DataSetLI_VENTAS_FACTURAS.VENTAS_FACTURAS_ITEMSRow In dsVENTAS_FACTURAS.VENTAS_FACTURAS_ITEMS
            dsITEMS.VENTAS_FACTURAS_ITEMS.ImportRow(drVENTAS_FACTURAS_ITEMS)
         Next drVENTAS_FACTURAS_ITEMS
         For Each drVENTAS_FACTURAS_ITEMS As DataSetLI_VENTAS_FACTURAS.VENTAS_FACTURAS_ITEMSRow In dsITEMS.VENTAS_FACTURAS_ITEMS
            drVENTAS_FACTURAS_ITEMS.IMPORTE_GRAVADO = drVENTAS_FACTURAS_ITEMS.IMPORTE_GRAVADO * signo
            drVENTAS_FACTURAS_ITEMS.IMPORTE_EXENTO = drVENTAS_FACTURAS_ITEMS.IMPORTE_EXENTO * signo
            drVENTAS_FACTURAS_ITEMS.IMPORTE_NO_GRAVADO = drVENTAS_FACTURAS_ITEMS.IMPORTE_NO_GRAVADO * signo
            drVENTAS_FACTURAS_ITEMS.IMPORTE_IVA = drVENTAS_FACTURAS_ITEMS.IMPORTE_IVA * signo
            drVENTAS_FACTURAS_ITEMS.IMPORTE_TOTAL = drVENTAS_FACTURAS_ITEMS.IMPORTE_TOTAL * signo
         Next drVENTAS_FACTURAS_ITEMS
         ' The signed copy, not dsVENTAS_FACTURAS itself, goes to the item writer, after the old
         ' items were removed above.
         oLI_VENTAS_FACTURAS_ITEMS.INSERT(trs, registro, dsITEMS)
      End If

      ' Taxes and associated vouchers are re-inserted the same way as in INSERT, with
      ' BASE_IMPONIBLE and IMPORTE signed by the looked-up SIGNO.
      If dsVENTAS_FACTURAS.VENTAS_FACTURAS_IMPUESTOS.Count > 0 Then
         For i As Integer = 0 To dsVENTAS_FACTURAS.VENTAS_FACTURAS_IMPUESTOS.Count - 1
            Dim drVENTAS_FACTURAS_IMPUESTOS As DataSetLI_VENTAS_FACTURAS.VENTAS_FACTURAS_IMPUESTOSRow = dsVENTAS_FACTURAS.VENTAS_FACTURAS_IMPUESTOS(i)
            oLI_VENTAS_FACTURAS_IMPUESTOS.INSERT(trs, registro, drVENTAS_FACTURAS_IMPUESTOS.RENGLON, drVENTAS_FACTURAS_IMPUESTOS.TIPO, drVENTAS_FACTURAS_IMPUESTOS.DESCRIPCION, drVENTAS_FACTURAS_IMPUESTOS.TIPO_JURISDICCION_IIBB, drVENTAS_FACTURAS_IMPUESTOS.JURISDICCION_MUNICIPAL, drVENTAS_FACTURAS_IMPUESTOS.BASE_IMPONIBLE * signo, drVENTAS_FACTURAS_IMPUESTOS.ALICUOTA, drVENTAS_FACTURAS_IMPUESTOS.IMPORTE * signo)
         Next i
      End If
      For Each drLI_VENTAS_FACTURAS_COMPROBANTES_ASOCIADOS As DataSetLI_VENTAS_FACTURAS.VENTAS_FACTURAS_COMPROBANTES_ASOCIADOSRow In dsVENTAS_FACTURAS.VENTAS_FACTURAS_COMPROBANTES_ASOCIADOS
         oLI_VENTAS_FACTURAS_COMPROBANTES_ASOCIADOS.INSERT(trs, registro, drLI_VENTAS_FACTURAS_COMPROBANTES_ASOCIADOS.TIPO, drLI_VENTAS_FACTURAS_COMPROBANTES_ASOCIADOS.NUMERO1, drLI_VENTAS_FACTURAS_COMPROBANTES_ASOCIADOS.NUMERO2, drLI_VENTAS_FACTURAS_COMPROBANTES_ASOCIADOS.CUIT, drLI_VENTAS_FACTURAS_COMPROBANTES_ASOCIADOS.FECHA)
      Next drLI_VENTAS_FACTURAS_COMPROBANTES_ASOCIADOS
   End Sub


   ''' <summary>
   ''' Changes only the two voucher numbers, on a new connection outside any transaction. The change
   ''' is committed at once, and F_MODI and USUARIO stay as they were. A registro with no row
   ''' changes nothing and raises no error.
   ''' </summary>
   Public Shared Sub UPDATE_NUMERO(ByVal registro As Integer, ByVal numero1 As Integer, ByVal numero2 As Integer)
      Using sqlconn As New SqlClient.SqlConnection(Module1.CADENA_CONEXION_SQLSERVER)
         sqlconn.Open()
         Using SqlComm As New SqlClient.SqlCommand("UPDATE LI_VENTAS_FACTURAS SET NUMERO1 = @NUMERO1, NUMERO2 = @NUMERO2 WHERE REGISTRO_CUIT = " & Module1.REGISTRO_CUIT & " AND REGISTRO = " & registro, sqlconn)
            SqlComm.Parameters.AddWithValue("@NUMERO1", numero1)
            SqlComm.Parameters.AddWithValue("@NUMERO2", numero2)
            SqlComm.ExecuteNonQuery()
         End Using
      End Using
   End Sub


   ''' <summary>
   ''' Opens its own connection and reads one column of the invoice. The result of Read() is not
   ''' checked: when no row matches, reading Item(0) throws InvalidOperationException, and a NULL
   ''' value fails the conversion to Short. Several getters below follow this same pattern.
   ''' </summary>
   Public Shared Function SELECT_TIPO_COMPROBANTE(registro As Integer) As Short
      Using sqlconn As New SqlClient.SqlConnection(Module1.CADENA_CONEXION_SQLSERVER)
         sqlconn.Open()
         Using SqlComm As New SqlClient.SqlCommand("SELECT TIPO_COMPROBANTE FROM LI_VENTAS_FACTURAS WHERE REGISTRO_CUIT = " & Module1.REGISTRO_CUIT & " AND REGISTRO = " & registro, sqlconn)
            Dim drLI_VENTAS_FACTURAS As SqlClient.SqlDataReader = SqlComm.ExecuteReader
            drLI_VENTAS_FACTURAS.Read()
            SELECT_TIPO_COMPROBANTE = drLI_VENTAS_FACTURAS.Item(0)
            drLI_VENTAS_FACTURAS.Close()
         End Using
      End Using
   End Function

   ''' <summary>
   ''' Same pattern as SELECT_TIPO_COMPROBANTE, with CShort converting the SMALLINT value
   ''' explicitly.
   ''' </summary>
   Public Shared Function SELECT_TIPO_DOCUMENTO(registro As Integer) As Short
      Using sqlconn As New SqlClient.SqlConnection(Module1.CADENA_CONEXION_SQLSERVER)
         sqlconn.Open()
         Using SqlComm As New SqlClient.SqlCommand("SELECT TIPO_DOCUMENTO FROM LI_VENTAS_FACTURAS WHERE REGISTRO_CUIT = " & Module1.REGISTRO_CUIT & " AND REGISTRO = " & registro, sqlconn)
            Dim drLI_VENTAS_FACTURAS As SqlClient.SqlDataReader = SqlComm.ExecuteReader
            drLI_VENTAS_FACTURAS.Read()
            SELECT_TIPO_DOCUMENTO = CShort(drLI_VENTAS_FACTURAS.Item(0))
            drLI_VENTAS_FACTURAS.Close()
         End Using
      End Using
   End Function

   ''' <summary>
   ''' Returns the ANULADO bit. A NULL value cannot become a Boolean and throws, and a missing row
   ''' throws as in SELECT_TIPO_COMPROBANTE.
   ''' </summary>
   Public Shared Function SELECT_ANULADO(registro As Integer) As Boolean
      Using sqlconn As New SqlClient.SqlConnection(Module1.CADENA_CONEXION_SQLSERVER)
         sqlconn.Open()
         Using SqlComm As New SqlClient.SqlCommand("SELECT ANULADO FROM LI_VENTAS_FACTURAS WHERE REGISTRO_CUIT = " & Module1.REGISTRO_CUIT & " AND REGISTRO = " & registro, sqlconn)
            Dim drLI_VENTAS_FACTURAS As SqlClient.SqlDataReader = SqlComm.ExecuteReader
            drLI_VENTAS_FACTURAS.Read()
            SELECT_ANULADO = drLI_VENTAS_FACTURAS.Item(0)
            drLI_VENTAS_FACTURAS.Close()
         End Using
      End Using
   End Function

   ''' <summary>
   ''' ToString turns a NULL DESCRIPCION (DBNull) into an empty string, so this getter returns ''
   ''' for both an empty and an unset description. A missing row still throws.
   ''' </summary>
   Public Shared Function SELECT_DESCRIPCION(registro As Integer) As String
      Using sqlconn As New SqlClient.SqlConnection(Module1.CADENA_CONEXION_SQLSERVER)
         sqlconn.Open()
         Using SqlComm As New SqlClient.SqlCommand("SELECT DESCRIPCION FROM LI_VENTAS_FACTURAS WHERE REGISTRO_CUIT = " & Module1.REGISTRO_CUIT & " AND REGISTRO = " & registro, sqlconn)
            Dim drLI_VENTAS_FACTURAS As SqlClient.SqlDataReader = SqlComm.ExecuteReader
            drLI_VENTAS_FACTURAS.Read()
            SELECT_DESCRIPCION = drLI_VENTAS_FACTURAS.Item(0).ToString()
            drLI_VENTAS_FACTURAS.Close()
         End Using
      End Using
   End Function

   ''' <summary>
   ''' Returns IMPORTE_TOTAL as stored, already multiplied by the voucher sign, so a negative sign
   ''' gives a negative result. A NULL value or a missing row throws.
   ''' </summary>
   Public Shared Function SELECT_IMPORTE_TOTAL(registro As Integer) As Decimal
      Using sqlconn As New SqlClient.SqlConnection(Module1.CADENA_CONEXION_SQLSERVER)
         sqlconn.Open()
         Using SqlComm As New SqlClient.SqlCommand("SELECT IMPORTE_TOTAL FROM LI_VENTAS_FACTURAS WHERE REGISTRO_CUIT = " & Module1.REGISTRO_CUIT & " AND REGISTRO = " & registro, sqlconn)
            Dim drLI_VENTAS_FACTURAS As SqlClient.SqlDataReader = SqlComm.ExecuteReader
            drLI_VENTAS_FACTURAS.Read()
            SELECT_IMPORTE_TOTAL = CDec(drLI_VENTAS_FACTURAS.Item(0))
            drLI_VENTAS_FACTURAS.Close()
         End Using
      End Using
   End Function

   ''' <summary>
   ''' This overload runs its command on the caller's transaction, so it sees amounts written
   ''' earlier in that same uncommitted transaction.
   ''' </summary>
   Public Shared Function SELECT_IMPORTE_TOTAL(trs As SqlClient.SqlTransaction, registro As Integer) As Decimal
      Using sqlconn As New SqlClient.SqlConnection(Module1.CADENA_CONEXION_SQLSERVER)
         sqlconn.Open()
         Using SqlComm As New SqlClient.SqlCommand("SELECT IMPORTE_TOTAL FROM LI_VENTAS_FACTURAS WHERE REGISTRO_CUIT = " & Module1.REGISTRO_CUIT & " AND REGISTRO = " & registro, trs.Connection, trs)
            Dim drVENTAS_FACTURAS As SqlClient.SqlDataReader = SqlComm.ExecuteReader
            drVENTAS_FACTURAS.Read()
            SELECT_IMPORTE_TOTAL = CDec(drVENTAS_FACTURAS.Item(0))
            drVENTAS_FACTURAS.Close()
         End Using
      End Using
   End Function

   ''' <summary>
   ''' Writes IMPORTE_TOTAL exactly as given, with no sign applied and no F_MODI or USUARIO change,
   ''' so the caller passes the already signed amount. Unlike most methods here, the CUIT comes from
   ''' the registro_cuit argument, not from Module1.REGISTRO_CUIT.
   ''' </summary>
   Public Shared Sub UPDATE_IMPORTE_TOTAL(trs As SqlClient.SqlTransaction, registro_cuit As Integer, registro As Integer, importe_total As Decimal)
      Using SqlComm As New SqlClient.SqlCommand("UPDATE LI_VENTAS_FACTURAS SET IMPORTE_TOTAL = @IMPORTE_TOTAL WHERE REGISTRO_CUIT = " & registro_cuit & " AND REGISTRO = " & registro, trs.Connection, trs)
         SqlComm.Parameters.AddWithValue("@IMPORTE_TOTAL", importe_total)
         SqlComm.ExecuteNonQuery()
      End Using
   End Sub

   ''' <summary>
   ''' LETRA is read as text, and NULL becomes an empty string as in SELECT_DESCRIPCION.
   ''' </summary>
   Public Shared Function SELECT_LETRA(registro As Integer) As String
      Using sqlconn As New SqlClient.SqlConnection(Module1.CADENA_CONEXION_SQLSERVER)
         sqlconn.Open()
         Using SqlComm As New SqlClient.SqlCommand("SELECT LETRA FROM LI_VENTAS_FACTURAS WHERE REGISTRO_CUIT = " & Module1.REGISTRO_CUIT & " AND REGISTRO = " & registro, sqlconn)
            Dim drLI_VENTAS_FACTURAS As SqlClient.SqlDataReader = SqlComm.ExecuteReader
            drLI_VENTAS_FACTURAS.Read()
            SELECT_LETRA = drLI_VENTAS_FACTURAS.Item(0).ToString
            drLI_VENTAS_FACTURAS.Close()
         End Using
      End Using
   End Function


   ''' <summary>
   ''' NUMERO1 is an INT column but is returned as a Short. Convert.ToInt16 raises OverflowException
   ''' for values above 32767 or below -32768.
   ''' </summary>
   Public Shared Function SELECT_NUMERO1(registro As Integer) As Short
      Using sqlconn As New SqlClient.SqlConnection(Module1.CADENA_CONEXION_SQLSERVER)
         sqlconn.Open()
         Using SqlComm As New SqlClient.SqlCommand("SELECT NUMERO1 FROM LI_VENTAS_FACTURAS WHERE REGISTRO_CUIT = " & Module1.REGISTRO_CUIT & " AND REGISTRO = " & registro, sqlconn)
            Dim drLI_VENTAS_FACTURAS As SqlClient.SqlDataReader = SqlComm.ExecuteReader
            drLI_VENTAS_FACTURAS.Read()
            SELECT_NUMERO1 = Convert.ToInt16(drLI_VENTAS_FACTURAS.Item(0))
            drLI_VENTAS_FACTURAS.Close()
         End Using
      End Using
   End Function

   ''' <summary>
   ''' NUMERO2 is returned as a full Integer, matching its INT column.
   ''' </summary>
   Public Shared Function SELECT_NUMERO2(registro As Integer) As Integer
      Using sqlconn As New SqlClient.SqlConnection(Module1.CADENA_CONEXION_SQLSERVER)
         sqlconn.Open()
         Using SqlComm As New SqlClient.SqlCommand("SELECT NUMERO2 FROM LI_VENTAS_FACTURAS WHERE REGISTRO_CUIT = " & Module1.REGISTRO_CUIT & " AND REGISTRO = " & registro, sqlconn)
            Dim drLI_VENTAS_FACTURAS As SqlClient.SqlDataReader = SqlComm.ExecuteReader
            drLI_VENTAS_FACTURAS.Read()
            SELECT_NUMERO2 = Convert.ToInt32(drLI_VENTAS_FACTURAS.Item(0))
            drLI_VENTAS_FACTURAS.Close()
         End Using
      End Using
   End Function

   ''' <summary>
   ''' CDate fails on a NULL FECHA, and a missing row throws as in the other single-column getters.
   ''' </summary>
   Public Shared Function SELECT_FECHA(registro As Integer) As Date
      Using sqlconn As New SqlClient.SqlConnection(Module1.CADENA_CONEXION_SQLSERVER)
         sqlconn.Open()
         Using SqlComm As New SqlClient.SqlCommand("SELECT FECHA FROM LI_VENTAS_FACTURAS WHERE REGISTRO_CUIT = " & Module1.REGISTRO_CUIT & " AND REGISTRO = " & registro, sqlconn)
            Dim drLI_VENTAS_FACTURAS As SqlClient.SqlDataReader = SqlComm.ExecuteReader
            drLI_VENTAS_FACTURAS.Read()
            SELECT_FECHA = CDate(drLI_VENTAS_FACTURAS.Item(0))
            drLI_VENTAS_FACTURAS.Close()
         End Using
      End Using
   End Function

   ''' <summary>
   ''' The TINYINT value is converted with CByte and then widened to LI_TiposCondicionVentaENUM. It
   ''' is not checked against the enum's members.
   ''' </summary>
   Public Shared Function SELECT_CONDICION_VENTA(registro As Integer) As LI_TiposCondicionVentaENUM
      Using sqlconn As New SqlClient.SqlConnection(Module1.CADENA_CONEXION_SQLSERVER)
         sqlconn.Open()
         Using SqlComm As New SqlClient.SqlCommand("SELECT CONDICION_VENTA FROM LI_VENTAS_FACTURAS WHERE REGISTRO_CUIT = " & Module1.REGISTRO_CUIT & " AND REGISTRO = " & registro, sqlconn)
            Dim drLI_VENTAS_FACTURAS As SqlClient.SqlDataReader = SqlComm.ExecuteReader
            drLI_VENTAS_FACTURAS.Read()
            SELECT_CONDICION_VENTA = CByte(drLI_VENTAS_FACTURAS.Item(0))
            drLI_VENTAS_FACTURAS.Close()
         End Using
      End Using
   End Function

   ''' <summary>
   ''' MAX over no rows still returns one row holding NULL. The IsDBNull test is therefore what
   ''' yields 0 for a CUIT without invoices; the outer Else covers only the case where no row comes
   ''' back.
   ''' </summary>
   Public Shared Function SELECT_MAX_REGISTRO() As Integer
      Using sqlconn As New SqlClient.SqlConnection(Module1.CADENA_CONEXION_SQLSERVER)
         sqlconn.Open()
         Using SqlComm As New SqlClient.SqlCommand("SELECT MAX(REGISTRO) FROM LI_VENTAS_FACTURAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT", sqlconn)
            SqlComm.Parameters.AddWithValue("@REGISTRO_CUIT", Module1.REGISTRO_CUIT)
            Dim drLI_VENTAS_FACTURAS As SqlClient.SqlDataReader = SqlComm.ExecuteReader
            If drLI_VENTAS_FACTURAS.Read() = True Then
               If IsDBNull(drLI_VENTAS_FACTURAS.Item(0)) = False Then
                  SELECT_MAX_REGISTRO = CInt(drLI_VENTAS_FACTURAS.Item(0))
               Else
                  SELECT_MAX_REGISTRO = 0
               End If
            Else
               SELECT_MAX_REGISTRO = 0
            End If
            drLI_VENTAS_FACTURAS.Close()
         End Using
      End Using
   End Function

   ''' <summary>
   ''' Same shape as SELECT_MAX_REGISTRO: it returns 0 for a CUIT with no invoices.
   ''' </summary>
   Public Shared Function SELECT_MIN_REGISTRO() As Integer
      Using sqlconn As New SqlClient.SqlConnection(Module1.CADENA_CONEXION_SQLSERVER)
         sqlconn.Open()
         Using SqlComm As New SqlClient.SqlCommand("SELECT MIN(REGISTRO) FROM LI_VENTAS_FACTURAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT", sqlconn)
            SqlComm.Parameters.AddWithValue("@REGISTRO_CUIT", Module1.REGISTRO_CUIT)
            Dim drLI_VENTAS_FACTURAS As SqlClient.SqlDataReader = SqlComm.ExecuteReader
            If drLI_VENTAS_FACTURAS.Read() = True Then
               If IsDBNull(drLI_VENTAS_FACTURAS.Item(0)) = False Then
                  SELECT_MIN_REGISTRO = CInt(drLI_VENTAS_FACTURAS.Item(0))
               Else
                  SELECT_MIN_REGISTRO = 0
               End If
            Else
               SELECT_MIN_REGISTRO = 0
            End If
            drLI_VENTAS_FACTURAS.Close()
         End Using
      End Using
   End Function

   ''' <summary>
   ''' Returns the highest NUMERO2 stored for the current CUIT with the given punto_venta as
   ''' NUMERO1, letter and voucher type, or 0 when there is none. With numbers 1 to 57 on record it
   ''' returns 57. Annulled invoices are counted too, as the query does not filter on ANULADO.
   ''' </summary>
   Public Shared Function SELECT_MAX_NUMERO_COMPROBANTE_ELECTRONICO(punto_venta As Integer, letra As String, tipo_comprobante As Short) As Long
      Using sqlconn As New SqlClient.SqlConnection(Module1.CADENA_CONEXION_SQLSERVER)
         sqlconn.Open()
         Using SqlComm As New SqlClient.SqlCommand("SELECT MAX(NUMERO2) FROM LI_VENTAS_FACTURAS WHERE REGISTRO_CUIT = " & Module1.REGISTRO_CUIT & " AND NUMERO1 = " & punto_venta & " AND LETRA = @LETRA AND TIPO_COMPROBANTE = " & tipo_comprobante, sqlconn)
            SqlComm.Parameters.AddWithValue("@LETRA", letra)
            Dim drLI_VENTAS_FACTURAS As SqlClient.SqlDataReader = SqlComm.ExecuteReader
            If drLI_VENTAS_FACTURAS.Read() = True Then
               If IsDBNull(drLI_VENTAS_FACTURAS.Item(0)) = False Then
                  SELECT_MAX_NUMERO_COMPROBANTE_ELECTRONICO = CLng(drLI_VENTAS_FACTURAS.Item(0))
               Else
                  SELECT_MAX_NUMERO_COMPROBANTE_ELECTRONICO = 0
               End If
            Else
               SELECT_MAX_NUMERO_COMPROBANTE_ELECTRONICO = 0
            End If
            drLI_VENTAS_FACTURAS.Close()
         End Using
      End Using
   End Function

   ''' <summary>
   ''' Returns the stored name of one invoice, or '' when NOMBRE is NULL. A missing row throws.
   ''' </summary>
   Public Shared Function SELECT_NOMBRE(ByVal registro As Integer) As String
      Using sqlconn As New SqlClient.SqlConnection(Module1.CADENA_CONEXION_SQLSERVER)
         sqlconn.Open()
         Using SqlComm As New SqlClient.SqlCommand("SELECT NOMBRE FROM LI_VENTAS_FACTURAS WHERE REGISTRO_CUIT = " & Module1.REGISTRO_CUIT & " AND REGISTRO = " & registro, sqlconn)
            Dim drLI_VENTAS_FACTURAS As SqlClient.SqlDataReader = SqlComm.ExecuteReader
            drLI_VENTAS_FACTURAS.Read()
            SELECT_NOMBRE = drLI_VENTAS_FACTURAS.Item(0).ToString
            drLI_VENTAS_FACTURAS.Close()
         End Using
      End Using
   End Function

   ''' <summary>
   ''' Finds the name used most recently for a document: TOP 1 after ordering by FECHA and then
   ''' REGISTRO descending, so of two invoices on the same day the higher registro wins. A Nothing
   ''' numero_documento is sent as '', which matches the rows INSERT stores for unidentified
   ''' documents. Returns '' when no invoice matches.
   ''' </summary>
   Public Shared Function SELECT_NOMBRE(ByVal tipo_documento As Short, ByVal numero_documento As String) As String
      Using sqlconn As New SqlClient.SqlConnection(Module1.CADENA_CONEXION_SQLSERVER)
         sqlconn.Open()
         Using SqlComm As New SqlClient.SqlCommand("SELECT TOP 1 NOMBRE FROM LI_VENTAS_FACTURAS WHERE REGISTRO_CUIT = " & Module1.REGISTRO_CUIT & " AND TIPO_DOCUMENTO = " & tipo_documento & " AND NUMERO_DOCUMENTO = @NUMERO_DOCUMENTO ORDER BY FECHA DESC, REGISTRO DESC", sqlconn)
            SqlComm.Parameters.AddWithValue("@NUMERO_DOCUMENTO", If(numero_documento, ""))
            Dim drLI_VENTAS_FACTURAS As SqlClient.SqlDataReader = SqlComm.ExecuteReader
            If drLI_VENTAS_FACTURAS.Read = True Then
               SELECT_NOMBRE = drLI_VENTAS_FACTURAS.Item(0).ToString
            Else
               SELECT_NOMBRE = ""
            End If
            drLI_VENTAS_FACTURAS.Close()
         End Using
      End Using
   End Function

   ''' <summary>
   ''' NUMERO_DOCUMENTO is text, so its characters come back exactly as stored, and NULL becomes ''.
   ''' </summary>
   Public Shared Function SELECT_NUMERO_DOCUMENTO(registro As Integer) As String
      Using sqlconn As New SqlClient.SqlConnection(Module1.CADENA_CONEXION_SQLSERVER)
         sqlconn.Open()
         Using SqlComm As New SqlClient.SqlCommand("SELECT NUMERO_DOCUMENTO FROM LI_VENTAS_FACTURAS WHERE REGISTRO_CUIT = " & Module1.REGISTRO_CUIT & " AND REGISTRO = " & registro, sqlconn)
            Dim drLI_VENTAS_FACTURAS As SqlClient.SqlDataReader = SqlComm.ExecuteReader
            drLI_VENTAS_FACTURAS.Read()
            SELECT_NUMERO_DOCUMENTO = drLI_VENTAS_FACTURAS.Item(0).ToString
            drLI_VENTAS_FACTURAS.Close()
         End Using
      End Using
   End Function

   ''' <summary>
   ''' Counts every invoice of the current CUIT, annulled ones included.
   ''' </summary>
   Public Shared Function SELECT_COUNT() As Long
      Using sqlconn As New SqlClient.SqlConnection(Module1.CADENA_CONEXION_SQLSERVER)
         sqlconn.Open()
         Using SqlComm As New SqlClient.SqlCommand("SELECT COUNT(*) FROM LI_VENTAS_FACTURAS WHERE REGISTRO_CUIT = " & Module1.REGISTRO_CUIT, sqlconn)
            SELECT_COUNT = CLng(SqlComm.ExecuteScalar())
         End Using
      End Using
   End Function


   ''' <summary>
   ''' Reports whether the voucher type with this NUMERO1 and NUMERO2 already exists in the calendar
   ''' year of FECHA, not in the ANIO period column. Because it runs on the caller's transaction, it
   ''' also sees rows inserted earlier in that transaction. Annulled invoices count as existing.
   ''' </summary>
   Public Shared Function EXISTE(trs As SqlClient.SqlTransaction, tipo_comprobante As LI_TiposComprobanteVentaENUM, numero1 As Integer, numero2 As Integer, año As Integer) As Boolean
      Using SqlComm As New SqlClient.SqlCommand("SELECT COUNT(*) FROM LI_VENTAS_FACTURAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND TIPO_COMPROBANTE = @TIPO_COMPROBANTE AND NUMERO1 = @NUMERO1 AND NUMERO2 = @NUMERO2 AND YEAR(FECHA) = @AÑO", trs.Connection, trs)
         SqlComm.Parameters.AddWithValue("@REGISTRO_CUIT", Module1.REGISTRO_CUIT)
         SqlComm.Parameters.AddWithValue("@TIPO_COMPROBANTE", tipo_comprobante)
         SqlComm.Parameters.AddWithValue("@NUMERO1", numero1)
         SqlComm.Parameters.AddWithValue("@NUMERO2", numero2)
         SqlComm.Parameters.AddWithValue("@AÑO", año)
         If CLng(SqlComm.ExecuteScalar()) > 0 Then
            EXISTE = True
         Else
            EXISTE = False
         End If
      End Using
   End Function

   ''' <summary>
   ''' Same test as the transactional overload, run on its own connection.
   ''' </summary>
   Public Shared Function EXISTE(tipo_comprobante As LI_TiposComprobanteVentaENUM, numero1 As Integer, numero2 As Integer, año As Integer) As Boolean
      Using sqlconn As New SqlClient.SqlConnection(Module1.CADENA_CONEXION_SQLSERVER)
         sqlconn.Open()
         Using SqlComm As New SqlClient.SqlCommand("SELECT COUNT(*) FROM LI_VENTAS_FACTURAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND TIPO_COMPROBANTE = @TIPO_COMPROBANTE AND NUMERO1 = @NUMERO1 AND NUMERO2 = @NUMERO2 AND YEAR(FECHA) = @AÑO", sqlconn)
            SqlComm.Parameters.AddWithValue("@REGISTRO_CUIT", Module1.REGISTRO_CUIT)
            SqlComm.Parameters.AddWithValue("@TIPO_COMPROBANTE", tipo_comprobante)
            SqlComm.Parameters.AddWithValue("@NUMERO1", numero1)
            SqlComm.Parameters.AddWithValue("@NUMERO2", numero2)
            SqlComm.Parameters.AddWithValue("@AÑO", año)
            If CLng(SqlComm.ExecuteScalar()) > 0 Then
               EXISTE = True
            Else
               EXISTE = False
            End If
         End Using
      End Using
   End Function

   ''' <summary>
   ''' True when the current CUIT has any invoice whose FECHA falls in the given month and year. It
   ''' filters by FECHA, not by the MES and ANIO period columns, so an invoice dated in one month
   ''' but assigned to another period is found under its date.
   ''' </summary>
   Public Shared Function EXISTE(ByVal mes As Short, ByVal año As Short) As Boolean
      Using sqlconn As New SqlClient.SqlConnection(Module1.CADENA_CONEXION_SQLSERVER)
         sqlconn.Open()
         Using SqlComm As New SqlClient.SqlCommand("SELECT COUNT(*) FROM LI_VENTAS_FACTURAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND MONTH(FECHA) = @MES AND YEAR(FECHA) = @AÑO", sqlconn)
            SqlComm.Parameters.AddWithValue("@REGISTRO_CUIT", Module1.REGISTRO_CUIT)
            SqlComm.Parameters.AddWithValue("@MES", mes)
            SqlComm.Parameters.AddWithValue("@AÑO", año)
            If CLng(SqlComm.ExecuteScalar()) > 0 Then
               EXISTE = True
            Else
               EXISTE = False
            End If
         End Using
      End Using
   End Function


   ''' <summary>
   ''' Looks up the registro of a voucher by the same fields EXISTE uses and returns 0 when none
   ''' matches. With more than one match and no ORDER BY, which registro is read first is not
   ''' defined.
   ''' </summary>
   Public Shared Function SELECT_REGISTRO(ByVal año As Integer, ByVal tipo_comprobante As LI_TiposComprobanteVentaENUM, ByVal numero1 As Integer, ByVal numero2 As Integer) As Integer
      Using sqlconn As New SqlClient.SqlConnection(Module1.CADENA_CONEXION_SQLSERVER)
         sqlconn.Open()
         Using SqlComm As New SqlClient.SqlCommand("SELECT REGISTRO FROM LI_VENTAS_FACTURAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND YEAR(FECHA) = @AÑO AND TIPO_COMPROBANTE = @TIPO_COMPROBANTE AND NUMERO1 = @NUMERO1 AND NUMERO2 = @NUMERO2", sqlconn)
            SqlComm.Parameters.AddWithValue("@REGISTRO_CUIT", Module1.REGISTRO_CUIT)
            SqlComm.Parameters.AddWithValue("@AÑO", año)
            SqlComm.Parameters.AddWithValue("@TIPO_COMPROBANTE", tipo_comprobante)
            SqlComm.Parameters.AddWithValue("@NUMERO1", numero1)
            SqlComm.Parameters.AddWithValue("@NUMERO2", numero2)
            Dim drLI_VENTAS_FACTURAS As SqlClient.SqlDataReader = SqlComm.ExecuteReader
            If drLI_VENTAS_FACTURAS.Read() = True Then
               If drLI_VENTAS_FACTURAS.Item(0) IsNot DBNull.Value Then
                  SELECT_REGISTRO = CInt(drLI_VENTAS_FACTURAS.Item(0))
               Else
                  SELECT_REGISTRO = 0
               End If
            Else
               SELECT_REGISTRO = 0
            End If
            drLI_VENTAS_FACTURAS.Close()
         End Using
      End Using
   End Function

   ''' <summary>
   ''' True only when the invoice exists and is not annulled; an annulled invoice and a missing one
   ''' both give False.
   ''' </summary>
   Public Shared Function EXISTE_REGISTRO_FACTURA(ByVal registro As Integer) As Boolean
      Using sqlconn As New SqlClient.SqlConnection(Module1.CADENA_CONEXION_SQLSERVER)
         sqlconn.Open()
         Using SqlComm As New SqlClient.SqlCommand("SELECT COUNT(*) FROM LI_VENTAS_FACTURAS WHERE REGISTRO_CUIT = " & Module1.REGISTRO_CUIT & " AND REGISTRO = " & registro & " AND ANULADO = 0", sqlconn)
            If CLng(SqlComm.ExecuteScalar()) > 0 Then
               Return True
            Else
               Return False
            End If
         End Using
      End Using
   End Function


   ''' <summary>
   ''' Deletes the invoice with its items, taxes and associated vouchers in one batch on the
   ''' caller's transaction. The child tables are cleared before the header, so within the batch no
   ''' child row outlives its header. A registro with no rows deletes nothing and raises no error.
   ''' </summary>
   Public Shared Sub DELETE(trs As SqlClient.SqlTransaction, registro As Integer)
      Dim SQL As String
      SQL = "
         DELETE FROM LI_VENTAS_FACTURAS_ITEMS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND REGISTRO = @REGISTRO;
         DELETE FROM LI_VENTAS_FACTURAS_IMPUESTOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND REGISTRO = @REGISTRO;
         DELETE FROM LI_VENTAS_FACTURAS_COMPROBANTES_ASOCIADOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND REGISTRO = @REGISTRO;
         DELETE FROM LI_VENTAS_FACTURAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND REGISTRO = @REGISTRO;"

      Using SqlComm As New SqlClient.SqlCommand(SQL, trs.Connection, trs)
         SqlComm.Parameters.AddWithValue("@REGISTRO_CUIT", Module1.REGISTRO_CUIT)
         SqlComm.Parameters.AddWithValue("@REGISTRO", registro)
         SqlComm.ExecuteNonQuery()
      End Using
   End Sub

   ''' <summary>
   ''' Marks the invoice annulled without deleting it and stamps FECHA_ANULADO with today's date.
   ''' From then on the shared SQL query shows the check mark and reports its MONTO_ amounts as
   ''' zero. It uses its own connection and transaction, committed right away; if the update throws,
   ''' disposing the connection rolls the open transaction back.
   ''' </summary>
   Public Shared Sub UPDATE_ANULAR(ByVal registro As Integer)
      Using sqlconn As New SqlClient.SqlConnection(Module1.CADENA_CONEXION_SQLSERVER)
         sqlconn.Open()
         Dim trs As SqlClient.SqlTransaction = sqlconn.BeginTransaction
         Using SqlComm As New SqlClient.SqlCommand("UPDATE LI_VENTAS_FACTURAS SET ANULADO = 1, FECHA_ANULADO = @FECHA_ANULADO WHERE REGISTRO_CUIT = " & Module1.REGISTRO_CUIT & " AND REGISTRO = " & registro, trs.Connection, trs)
            SqlComm.Parameters.AddWithValue("@FECHA_ANULADO", Date.Today)
            SqlComm.ExecuteNonQuery()
         End Using
         trs.Commit()
      End Using
   End Sub

   ''' <summary>
   ''' Undoes UPDATE_ANULAR: ANULADO goes back to 0 and FECHA_ANULADO is cleared to NULL, committed
   ''' on its own connection. The annulment never changed the stored amounts, so the MONTO_ columns
   ''' show them again.
   ''' </summary>
   Public Shared Sub UPDATE_REVERTIR_ANULAR(ByVal registro As Integer)
      Using sqlconn As New SqlClient.SqlConnection(Module1.CADENA_CONEXION_SQLSERVER)
         sqlconn.Open()
         Dim trs As SqlClient.SqlTransaction = sqlconn.BeginTransaction
         Using SqlComm As New SqlClient.SqlCommand("UPDATE LI_VENTAS_FACTURAS SET ANULADO = 0, FECHA_ANULADO = NULL WHERE REGISTRO_CUIT = " & Module1.REGISTRO_CUIT & " AND REGISTRO = " & registro, trs.Connection, trs)
            SqlComm.ExecuteNonQuery()
         End Using
         trs.Commit()
      End Using
   End Sub

   ''' <summary>
   ''' Unlike the reader-based getters, this uses ExecuteScalar, which returns Nothing when no row
   ''' matches, and CShort(Nothing) is 0. A missing invoice therefore gives 0 instead of an
   ''' exception.
   ''' </summary>
   Public Shared Function SELECT_ANIO(registro As Integer) As Short
      Using sqlconn As New SqlClient.SqlConnection(Module1.CADENA_CONEXION_SQLSERVER)
         sqlconn.Open()
         Using SqlComm As New SqlClient.SqlCommand("SELECT ANIO FROM LI_VENTAS_FACTURAS WHERE REGISTRO_CUIT = " & Module1.REGISTRO_CUIT & " AND REGISTRO = " & registro, sqlconn)
            SELECT_ANIO = CShort(SqlComm.ExecuteScalar)
         End Using
      End Using
   End Function

   ''' <summary>
   ''' Returns the type and both numbers of every invoice of the current CUIT whose ANIO period
   ''' equals anio, annulled ones included. The table is empty, not Nothing, when there are none.
   ''' </summary>
   Public Shared Function SELECT_ALL_ANIO(anio As Short) As DataTable
      Dim dt As New DataTable
      Using sqlconn As New SqlClient.SqlConnection(Module1.CADENA_CONEXION_SQLSERVER)
         sqlconn.Open()
         Using da As New SqlClient.SqlDataAdapter("SELECT TIPO_COMPROBANTE, NUMERO1, NUMERO2 FROM LI_VENTAS_FACTURAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO", sqlconn)
            da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", Module1.REGISTRO_CUIT)
            da.SelectCommand.Parameters.AddWithValue("@ANIO", anio)
            da.Fill(dt)
         End Using
      End Using
      Return dt
   End Function

   ''' <summary>
   ''' Same ExecuteScalar pattern as SELECT_ANIO, so a missing invoice gives 0.
   ''' </summary>
   Public Shared Function SELECT_MES(registro As Integer) As Short
      Using sqlconn As New SqlClient.SqlConnection(Module1.CADENA_CONEXION_SQLSERVER)
         sqlconn.Open()
         Using SqlComm As New SqlClient.SqlCommand("SELECT MES FROM LI_VENTAS_FACTURAS WHERE REGISTRO_CUIT = " & Module1.REGISTRO_CUIT & " AND REGISTRO = " & registro, sqlconn)
            SELECT_MES = CShort(SqlComm.ExecuteScalar)
         End Using
      End Using
   End Function

   ''' <summary>
   ''' Builds the period text from the MES and ANIO columns: MES 7 gives '07/' followed by the year
   ''' padded to four digits. For four-digit years this is the same form as the PERIODO column of
   ''' the shared SQL query. A missing row throws, since Read() is not checked.
   ''' </summary>
   Public Shared Function SELECT_PERIODO(registro As Integer) As String
      Using sqlconn As New SqlClient.SqlConnection(Module1.CADENA_CONEXION_SQLSERVER)
         sqlconn.Open()
         Using SqlComm As New SqlClient.SqlCommand("SELECT ANIO, MES FROM LI_VENTAS_FACTURAS WHERE REGISTRO_CUIT = " & Module1.REGISTRO_CUIT & " AND REGISTRO = " & registro, sqlconn)
            Dim drLI_VENTAS_FACTURAS As SqlClient.SqlDataReader = SqlComm.ExecuteReader
            drLI_VENTAS_FACTURAS.Read()
            SELECT_PERIODO = Format(drLI_VENTAS_FACTURAS.Item("MES"), "00") & "/" & Format(drLI_VENTAS_FACTURAS.Item("ANIO"), "0000")
            drLI_VENTAS_FACTURAS.Close()
         End Using
      End Using
   End Function
End Class
