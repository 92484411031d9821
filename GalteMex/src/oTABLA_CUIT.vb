' Reads and writes the TABLA_CUITS table in SQL Server, one row per taxpayer keyed by the integer
' REGISTRO, through Shared members of one class that keep no state of their own apart from the SQL
' text field. CREATE and CREATE_RELATIONS build the table, its index and its foreign keys inside a
' caller's transaction. INSERT, UPDATE, DELETE and a few setters also run in that transaction,
' while most getters and setters open, use and dispose a connection of their own on each call.
' Many getters turn NULL columns into sentinels such as Short.MinValue, #12:00:00 AM#, 0, an empty
' string or Nothing, and INSERT and UPDATE turn the same sentinels back into NULL, so those values
' round-trip. INSERT numbers a new row from MAX(REGISTRO) under a held lock and then runs
' initialisation in three other table classes, and DELETE clears dependent rows in many tables
' before it removes the TABLA_CUITS row.
Imports System.Data.SqlClient

''' <summary>
''' Every member is Shared, so callers use the class name and never create instances. The REGISTRO
''' argument that most members take is the primary key INSERT writes. Members that take a
''' SqlTransaction run on trs.Connection inside it. The rest build a new SqlConnection from
''' CADENA_CONEXION_SQLSERVER, so their changes commit at once and a later rollback of a caller's
''' transaction does not undo them.
''' </summary>
Public Class oTABLA_CUIT

    ''' <summary>
    ''' Listing query for callers that want each row with readable descriptions; no method in this
    ''' class runs it. The LEFT JOINs keep a row even when its IVA condition, person type or
    ''' province code has no matching lookup row, and the description column is then NULL.
    ''' NOMBRE_ACTIVIDAD_CUIT joins three columns with + and spaces, so NOMBRE 'ACME', CUIT '30111'
    ''' and ACTIVIDAD 'VENTAS' give 'ACME 30111 VENTAS'. Under SQL Server's default setting, a NULL
    ''' in any of the three makes the whole value NULL.
    ''' </summary>
    Public Shared SQL As String = "SELECT TABLA_CUITS.*, " & _
        "TABLA_CUITS.NOMBRE + ' ' + TABLA_CUITS.CUIT + ' ' + TABLA_CUITS.ACTIVIDAD AS NOMBRE_ACTIVIDAD_CUIT, " & _
        "LI_TIPOS_CONDICION_IVA.DESCRIPCION AS DESCRIPCION_TIPO_CONDICION_IVA, " & _
        "LI_TIPOS_PERSONA.DESCRIPCION AS DESCRIPCION_TIPO_PERSONA, " & _
        "TIPOS_PROVINCIA.NOMBRE AS NOMBRE_PROVINCIA " & _
        "FROM TABLA_CUITS " & _
        "LEFT JOIN LI_TIPOS_CONDICION_IVA ON LI_TIPOS_CONDICION_IVA.TIPO = TABLA_CUITS.TIPO_CONDICION_IVA " & _
        "LEFT JOIN LI_TIPOS_PERSONA ON LI_TIPOS_PERSONA.TIPO = TABLA_CUITS.TIPO_PERSONA " & _
        "LEFT JOIN TIPOS_PROVINCIA ON TIPOS_PROVINCIA.CODIGO = TABLA_CUITS.CODIGO_PROVINCIA"

    ''' <summary>
    ''' Creates TABLA_CUITS and a secondary index inside the caller's transaction. The table must
    ''' not exist yet: CREATE TABLE fails on an existing name, the exception reaches the caller and
    ''' the index statement never runs. Foreign keys are added separately by CREATE_RELATIONS, which
    ''' must run afterwards and needs the referenced lookup tables to exist.
    ''' </summary>
    Public Shared Sub CREATE(ByVal trs As SqlTransaction)
        ' REGISTRO is the only NOT NULL column and the clustered primary key, and every other
        ' column accepts NULL, which is why many getters below check for DBNull. Columns prefixed
        ' SJ_ and LI_ share this one row per REGISTRO. No column has a default, so every column
        ' INSERT does not list starts as NULL, for example the ICL percentages, the SICOSS
        ' defaults, SJ_EDAD_* and LOGOTIPO.
        Dim sSQL As String = "CREATE TABLE TABLA_CUITS (" &
            "REGISTRO INTEGER NOT NULL, " &
            "NOMBRE NVARCHAR(80), " &
            "TIPO_CONDICION_IVA TINYINT, " &
            "CUIT NVARCHAR(11), " &
            "NUMERO_INSCRIPCION_RPC NVARCHAR(13), " &
            "NUMERO_INGRESOS_BRUTOS NVARCHAR(15), " &
            "FECHA_INICIO_ACTIVIDAD DATETIME, " &
            "ACTIVIDAD NVARCHAR(128), " &
            "DIRECCION NVARCHAR(80), " &
            " LOCALIDAD NVARCHAR(50), CP NVARCHAR(6), " &
            "CODIGO_PROVINCIA SMALLINT, " &
            "TIPO_PERSONA TINYINT, " &
            "LOGOTIPO IMAGE, " &
            "SJ_FIRMA_649 NVARCHAR(40), " &
            "SJ_ART_FFE MONEY, " &
            "SJ_ART_FIJO MONEY, " &
            "SJ_ART_PORCENTAJE MONEY, " &
            "SJ_IMPORTE_SCVO MONEY, " &
            "SJ_SICOSS_TIPO_EMPLEADOR SMALLINT, " &
            "SJ_SICOSS_DEFAULT_CODIGO_ACTIVIDAD SMALLINT, " &
            "SJ_SICOSS_DEFAULT_CODIGO_OBRA_SOCIAL NVARCHAR(15), " &
            "SJ_SICOSS_DEFAULT_CODIGO_CONTRATACION SMALLINT, " &
            "SJ_SICOSS_DEFAULT_LOCALIDAD NVARCHAR(50), " &
            "SJ_SICOSS_DEFAULT_CODIGO_CONDICION SMALLINT, " &
            "SJ_SICOSS_DEFAULT_CODIGO_SINIESTRADO SMALLINT, " &
            "SJ_SICOSS_DEFAULT_TRABAJADOR_CONVENCIONADO BIT, " &
            "SJ_SICOSS_DEFAULT_SCVO BIT, " &
            "SJ_TIPO_FORMATO_RECIBO SMALLINT, " &
            "SJ_DEJOS_CONCEPTO_NO_REMUNERATIVO INT, " &
            "SJ_NUMERO_EMPLEADOR_NACION_SEGUROS NVARCHAR(10), " &
            "SJ_CONSTANCIA_FINALIZACION BIT, " &
            "SJ_ANIO_LECTIVO SMALLINT, " &
            "SJ_EDAD_HIJO_SE SMALLINT, " &
            "SJ_EDAD_HIJO_CE SMALLINT, " &
            "SJ_EDAD_ESCOLARIDAD_INFERIOR SMALLINT, " &
            "SJ_EDAD_ESCOLARIDAD_SUPERIOR SMALLINT, " &
            "SJ_EDAD_GENERA_FN_DESDE SMALLINT, " &
            "SJ_EDAD_GENERA_FN_HASTA SMALLINT, " &
            "SJ_EDAD_COBRA_FN_ESTUDIA SMALLINT, " &
            "SJ_EDAD_COBRA_FN_NO_ESTUDIA SMALLINT, " &
            "SJ_NUMERO_CONVENIO_BANCO NVARCHAR(10), " &
            "SJ_GANANCIAS_CALCULAR BIT, " &
            "SJ_LEYENDA_RECIBO1 NVARCHAR(50)," &
            "SJ_LEYENDA_RECIBO2 NVARCHAR(50)," &
            "SJ_TITULO_LIBRO_SUELDOS NVARCHAR(128), " &
            "SJ_TIPO_FORMATO_LIBRO_SUELDOS TINYINT, " &
            "LI_IMPUTACION_CONTABLE BIT, " &
            "LI_TIPO_TRATAMIENTO_FISCAL_CM TINYINT, " &
            "LI_TIPO_FORMATO_LIBRO_IVA TINYINT, " &
            "LI_PORCENTAJE_ICL_IVA REAL, " &
            "LI_PORCENTAJE_ICL_GANANCIAS REAL, " &
            "LI_CODIGO_COMBUSTIBLE NVARCHAR(12), " &
            "LI_COOP_NMP NVARCHAR(10), " &
            "LI_COOP_NMN NVARCHAR(10), " &
            "LI_PORCENTAJE_PERCEPCION_IIBB REAL, " &
            "LI_PORCENTAJE_PERCEPCION_IVA_2100 REAL, " &
            "LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_VENTA_DATOS_HISTORICOS BIT, " &
            "LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_VENTA_TRIBUTOS SMALLINT, " &
            "LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_COMPRA_DATOS_HISTORICOS BIT, " &
            "LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_COMPRA_CODIGO_CONCEPTO NVARCHAR(12), " &
            "LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_COMPRA_TRIBUTOS SMALLINT, " &
            "SJ_FIRMA_RECIBOS IMAGE, " &
            "ACTIVO BIT, " &
            "F_ALTA DATETIME, " &
            "F_MODI DATETIME, " &
            "USUARIO NVARCHAR(30), " &
            "REGISTRO_ABONADO INT, " &
            "CONSTRAINT PK_TABLA_CUITS PRIMARY KEY CLUSTERED (REGISTRO))"

        ' Using disposes the command right after it runs. The connection belongs to trs and stays
        ' open for the next statement.
        Using m_command As SqlCommand = New SqlCommand(sSQL, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        ' The index leads with REGISTRO, the same column as the clustered key, and adds
        ' REGISTRO_ABONADO. It runs only after the CREATE TABLE statement has succeeded in the
        ' same transaction.
        Using m_command As SqlCommand = New SqlCommand("CREATE INDEX IX_TABLA_CUITS_REGISTRO_ABONADOS ON TABLA_CUITS (REGISTRO, REGISTRO_ABONADO)", trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using

    End Sub

    ''' <summary>
    ''' Rebuilds the four foreign keys of TABLA_CUITS inside the caller's transaction, so it can run
    ''' again on a database that already has them. Each key is dropped if present, added again WITH
    ''' NOCHECK and then disabled at once with NOCHECK CONSTRAINT. As a result, existing rows are
    ''' not checked when the key is added, and later inserts and updates are not checked either. The
    ''' keys record the relationships without rejecting rows. The referenced tables and columns must
    ''' exist, or the ADD statement fails.
    ''' </summary>
    Public Shared Sub CREATE_RELATIONS(ByVal trs As SqlTransaction)


        ' The constraint is looked up by name through FOREIGN_KEY_EXISTE. Dropping it only when
        ' that check reports it present keeps DROP CONSTRAINT from failing on a first run, when
        ' the key was never created.
        If oSQLServerManagement.FOREIGN_KEY_EXISTE(trs, "FK_TABLA_CUITS_LI_TIPOS_CONDICION_IVA") = True Then
            Using m_command As SqlCommand = New SqlCommand("ALTER TABLE TABLA_CUITS " &
                                                           "DROP CONSTRAINT FK_TABLA_CUITS_LI_TIPOS_CONDICION_IVA", trs.Connection, trs)
                m_command.ExecuteNonQuery()
            End Using
        End If

        If oSQLServerManagement.FOREIGN_KEY_EXISTE(trs, "FK_TABLA_CUITS_TIPOS_PROVINCIA") = True Then
            Using m_command As SqlCommand = New SqlCommand("ALTER TABLE TABLA_CUITS " &
                                                           "DROP CONSTRAINT FK_TABLA_CUITS_TIPOS_PROVINCIA", trs.Connection, trs)
                m_command.ExecuteNonQuery()
            End Using
        End If

        If oSQLServerManagement.FOREIGN_KEY_EXISTE(trs, "FK_TABLA_CUITS_LI_TIPOS_PERSONA") = True Then
            Using m_command As SqlCommand = New SqlCommand("ALTER TABLE TABLA_CUITS " &
                                                           "DROP CONSTRAINT FK_TABLA_CUITS_LI_TIPOS_PERSONA", trs.Connection, trs)
                m_command.ExecuteNonQuery()
            End Using
        End If

        If oSQLServerManagement.FOREIGN_KEY_EXISTE(trs, "FK_TABLA_CUITS_TABLA_ABONADOS") = True Then
            Using m_command As SqlCommand = New SqlCommand("ALTER TABLE TABLA_CUITS " &
                                                           "DROP CONSTRAINT FK_TABLA_CUITS_TABLA_ABONADOS", trs.Connection, trs)
                m_command.ExecuteNonQuery()
            End Using
        End If

        ' WITH NOCHECK skips validation of rows already in the table. A TIPO_CONDICION_IVA with no
        ' matching LI_TIPOS_CONDICION_IVA.TIPO therefore does not make the ADD fail.
        Using m_command As SqlCommand = New SqlCommand("ALTER TABLE TABLA_CUITS WITH NOCHECK ADD CONSTRAINT FK_TABLA_CUITS_LI_TIPOS_CONDICION_IVA FOREIGN KEY(TIPO_CONDICION_IVA) " &
                                           "REFERENCES LI_TIPOS_CONDICION_IVA(TIPO)", trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        ' Disabling the constraint right after adding it means later INSERT and UPDATE statements
        ' are not checked against the lookup table either. The same two-step pattern repeats for
        ' the province, person type and subscriber keys below.
        Using m_command As SqlCommand = New SqlCommand("ALTER TABLE TABLA_CUITS " &
                                               "NOCHECK CONSTRAINT FK_TABLA_CUITS_LI_TIPOS_CONDICION_IVA", trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("ALTER TABLE TABLA_CUITS WITH NOCHECK ADD CONSTRAINT FK_TABLA_CUITS_TIPOS_PROVINCIA FOREIGN KEY(CODIGO_PROVINCIA) " &
                                           "REFERENCES TIPOS_PROVINCIA(CODIGO)", trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("ALTER TABLE TABLA_CUITS " &
                                               "NOCHECK CONSTRAINT FK_TABLA_CUITS_TIPOS_PROVINCIA", trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("ALTER TABLE TABLA_CUITS WITH NOCHECK ADD CONSTRAINT FK_TABLA_CUITS_LI_TIPOS_PERSONA FOREIGN KEY(TIPO_PERSONA) " &
                                           "REFERENCES LI_TIPOS_PERSONA(TIPO)", trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("ALTER TABLE TABLA_CUITS " &
                                               "NOCHECK CONSTRAINT FK_TABLA_CUITS_LI_TIPOS_PERSONA", trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        ' REGISTRO_ABONADO points at TABLA_ABONADOS.REGISTRO, the same column the index from
        ' CREATE pairs with REGISTRO.
        Using m_command As SqlCommand = New SqlCommand("ALTER TABLE TABLA_CUITS WITH NOCHECK ADD CONSTRAINT FK_TABLA_CUITS_TABLA_ABONADOS FOREIGN KEY(REGISTRO_ABONADO) " &
                                           "REFERENCES TABLA_ABONADOS(REGISTRO)", trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("ALTER TABLE TABLA_CUITS " &
                                               "NOCHECK CONSTRAINT FK_TABLA_CUITS_TABLA_ABONADOS", trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using

    End Sub

    ''' <summary>
    ''' Adds one row and returns its REGISTRO. The caller supplies the identity, tax and address
    ''' data; settings columns get fixed starting values here, ACTIVO is set to True and F_ALTA to
    ''' the current time. After the row is written, three other table classes are initialised in the
    ''' same transaction, so rolling back that transaction also removes the new row. #12:00:00 AM#
    ''' and Short.MinValue mean "no value" for fecha_inicio_actividad and codigo_provincia.
    ''' Integer.MinValue in numero_registro means the number is generated.
    ''' </summary>
    Public Shared Function INSERT(ByVal trs As SqlTransaction,
                                  ByVal nombre As String,
                                  ByVal tipo_condicion_iva As mLI_TIPOS.LI_TiposCondicionIVAENUM,
                                  ByVal cuit As String,
                                  ByVal numero_inscripcion_rpc As String,
                                  ByVal numero_ingresos_brutos As String,
                                  ByVal coop_nmp As String,
                                  ByVal coop_nmn As String,
                                  ByVal fecha_inicio_actividad As Date,
                                  ByVal actividad As String,
                                  ByVal direccion As String,
                                  ByVal localidad As String,
                                  ByVal cp As String,
                                  ByVal codigo_provincia As Short,
                                  ByVal tipo_persona As mLI_TIPOS.LI_TiposPersonaEnum,
                                  ByVal registro_abonado As Integer,
                                  Optional ByVal numero_registro As Integer = Integer.MinValue) As Integer

        Dim registro As Integer
        ' Integer.MinValue is the default of the optional parameter, so a caller that omits
        ' numero_registro gets the generated number.
        If numero_registro = Integer.MinValue Then
            ' The next number is MAX(REGISTRO) + 1. Existing rows 1, 2 and 5 give 6, and numbers
            ' freed by DELETE are never handed out again. The read locks the table's rows until the
            ' transaction ends, so another transaction cannot take the same number.
            registro = SELECT_REGISTRO(trs) + 1
        Else
            ' An explicit number is used as given, for example to recreate a row with a known key.
            ' If that REGISTRO already exists, the primary key rejects the INSERT and
            ' ExecuteNonQuery throws.
            registro = numero_registro
        End If

        ' The statement has one placeholder per listed column. The VENTA_DATOS_HISTORICOS
        ' placeholder has an extra _HISTORICOS suffix that the column name lacks, but it still
        ' binds because the parameter added below uses the same spelling. SqlClient matches
        ' parameters by name, so the order of the AddWithValue calls does not have to follow this
        ' column list.
        Using m_command As SqlCommand = New SqlCommand("INSERT INTO TABLA_CUITS " &
            "(REGISTRO, NOMBRE, TIPO_CONDICION_IVA, CUIT, NUMERO_INSCRIPCION_RPC, NUMERO_INGRESOS_BRUTOS, LI_COOP_NMP, LI_COOP_NMN, FECHA_INICIO_ACTIVIDAD, ACTIVIDAD, DIRECCION, LOCALIDAD, CP, CODIGO_PROVINCIA, TIPO_PERSONA, SJ_ART_FFE, SJ_ART_FIJO, SJ_ART_PORCENTAJE, SJ_IMPORTE_SCVO, SJ_TIPO_FORMATO_RECIBO, SJ_GANANCIAS_CALCULAR, SJ_LEYENDA_RECIBO1, SJ_LEYENDA_RECIBO2, LI_IMPUTACION_CONTABLE, LI_TIPO_TRATAMIENTO_FISCAL_CM, LI_TIPO_FORMATO_LIBRO_IVA, SJ_TIPO_FORMATO_LIBRO_SUELDOS, LI_PORCENTAJE_PERCEPCION_IIBB, LI_PORCENTAJE_PERCEPCION_IVA_2100, LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_VENTA_DATOS_HISTORICOS, LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_VENTA_TRIBUTOS, LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_COMPRA_DATOS_HISTORICOS, LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_COMPRA_CODIGO_CONCEPTO, LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_COMPRA_TRIBUTOS, ACTIVO, F_ALTA, USUARIO, REGISTRO_ABONADO) " &
            "VALUES (@REGISTRO, @NOMBRE,  @TIPO_CONDICION_IVA, @CUIT, @NUMERO_INSCRIPCION_RPC, @NUMERO_INGRESOS_BRUTOS, @LI_COOP_NMP, @LI_COOP_NMN, @FECHA_INICIO_ACTIVIDAD, @ACTIVIDAD, @DIRECCION, @LOCALIDAD, @CP, @CODIGO_PROVINCIA, @TIPO_PERSONA, @SJ_ART_FFE, @SJ_ART_FIJO, @SJ_ART_PORCENTAJE, @SJ_IMPORTE_SCVO, @SJ_TIPO_FORMATO_RECIBO, @SJ_GANANCIAS_CALCULAR, @SJ_LEYENDA_RECIBO1, @SJ_LEYENDA_RECIBO2, @LI_IMPUTACION_CONTABLE, @LI_TIPO_TRATAMIENTO_FISCAL_CM, @LI_TIPO_FORMATO_LIBRO_IVA, @SJ_TIPO_FORMATO_LIBRO_SUELDOS, @LI_PORCENTAJE_PERCEPCION_IIBB, @LI_PORCENTAJE_PERCEPCION_IVA_2100, @LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_VENTA_DATOS_HISTORICOS_HISTORICOS, @LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_VENTA_TRIBUTOS, @LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_COMPRA_DATOS_HISTORICOS, @LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_COMPRA_CODIGO_CONCEPTO, @LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_COMPRA_TRIBUTOS, @ACTIVO, @F_ALTA, @USUARIO,@REGISTRO_ABONADO)", trs.Connection, trs)
            ' AddWithValue infers the SQL type from each .NET value: Integer becomes INT, String
            ' becomes NVARCHAR, Date becomes DATETIME and Boolean becomes BIT. A String argument
            ' that is Nothing leaves a parameter with no value, which SqlClient reports as not
            ' supplied. Callers must therefore pass empty strings rather than Nothing for the text
            ' fields.
            m_command.Parameters.AddWithValue("@REGISTRO", registro)
            m_command.Parameters.AddWithValue("@NOMBRE", nombre)
            m_command.Parameters.AddWithValue("@TIPO_CONDICION_IVA", tipo_condicion_iva)
            m_command.Parameters.AddWithValue("@CUIT", cuit)
            m_command.Parameters.AddWithValue("@NUMERO_INSCRIPCION_RPC", numero_inscripcion_rpc)
            m_command.Parameters.AddWithValue("@LI_COOP_NMP", coop_nmp)
            m_command.Parameters.AddWithValue("@LI_COOP_NMN", coop_nmn)
            m_command.Parameters.AddWithValue("@NUMERO_INGRESOS_BRUTOS", numero_ingresos_brutos)
            ' SELECT_FECHA_INICIO_ACTIVIDAD reads NULL back as #12:00:00 AM#, so a missing start
            ' date survives a write followed by a read.
            If Not fecha_inicio_actividad = #12:00:00 AM# Then
                m_command.Parameters.AddWithValue("@FECHA_INICIO_ACTIVIDAD", fecha_inicio_actividad)
            Else
                m_command.Parameters.AddWithValue("@FECHA_INICIO_ACTIVIDAD", System.DBNull.Value)
            End If
            m_command.Parameters.AddWithValue("@ACTIVIDAD", actividad)
            m_command.Parameters.AddWithValue("@DIRECCION", direccion)
            m_command.Parameters.AddWithValue("@LOCALIDAD", localidad)
            m_command.Parameters.AddWithValue("@CP", cp)
            ' Short.MinValue (-32768) marks "no province" and is stored as NULL.
            ' SELECT_CODIGO_PROVINCIA returns Short.MinValue for NULL, so the sentinel
            ' round-trips. Any other value, including 0, is written as given.
            If Not codigo_provincia = Short.MinValue Then
                m_command.Parameters.AddWithValue("@CODIGO_PROVINCIA", codigo_provincia)
            Else
                m_command.Parameters.AddWithValue("@CODIGO_PROVINCIA", System.DBNull.Value)
            End If
            m_command.Parameters.AddWithValue("@TIPO_PERSONA", tipo_persona)
            ' The ART and SCVO amounts start at 0. SELECT_ART_FFE, SELECT_ART_FIJO,
            ' SELECT_ART_PORCENTAJE and SELECT_IMPORTE_SCVO assign the column straight to a
            ' Decimal, so they read 0 for a new row. UPDATE_ART and UPDATE_IMPORTE_SCVO change
            ' these values later.
            m_command.Parameters.AddWithValue("@SJ_ART_FFE", 0)
            m_command.Parameters.AddWithValue("@SJ_ART_FIJO", 0)
            m_command.Parameters.AddWithValue("@SJ_ART_PORCENTAJE", 0)
            m_command.Parameters.AddWithValue("@SJ_IMPORTE_SCVO", 0)
            ' The receipt format starts as A4ArialNarrow8. TIPO_FORMATO_RECIBO returns Indefinido
            ' only for NULL, which INSERT never writes, so a new row reads back this format.
            m_command.Parameters.AddWithValue("@SJ_TIPO_FORMATO_RECIBO", mSJ_TIPOS.SJ_TiposformatoReciboENUM.A4ArialNarrow8)
            m_command.Parameters.AddWithValue("@SJ_GANANCIAS_CALCULAR", False)
            ' These are the starting receipt legends. UPDATE_SJ_LEYENDAS_RECIBO1 and
            ' UPDATE_SJ_LEYENDAS_RECIBO2 replace them, and the columns hold at most 50 characters
            ' each.
            m_command.Parameters.AddWithValue("@SJ_LEYENDA_RECIBO1", "RECIBO DE HABERES")
            m_command.Parameters.AddWithValue("@SJ_LEYENDA_RECIBO2", "LEY 21.297")
            m_command.Parameters.AddWithValue("@LI_IMPUTACION_CONTABLE", False)
            m_command.Parameters.AddWithValue("@LI_TIPO_TRATAMIENTO_FISCAL_CM", mLI_TIPOS.LI_TiposTratamientoFiscalCMENUM.Normal)
            m_command.Parameters.AddWithValue("@LI_TIPO_FORMATO_LIBRO_IVA", mSJ_TIPOS.LI_TiposformatoLibroIVAENUM.General)
            m_command.Parameters.AddWithValue("@SJ_TIPO_FORMATO_LIBRO_SUELDOS", mSJ_TIPOS.SJ_TiposFormatoLibroSueldosENUM.Vertical)
            m_command.Parameters.AddWithValue("@LI_PORCENTAJE_PERCEPCION_IIBB", 0)
            m_command.Parameters.AddWithValue("@LI_PORCENTAJE_PERCEPCION_IVA_2100", 0)
            m_command.Parameters.AddWithValue("@LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_VENTA_DATOS_HISTORICOS_HISTORICOS", False)
            ' VENTA_TRIBUTOS is a SMALLINT column, so False is stored as 0. COMPRA_TRIBUTOS also
            ' gets 0 a few lines below, which reads back as
            ' TiposPreferenciaAfectacionTributo.PercepcionIIBB.
            m_command.Parameters.AddWithValue("@LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_VENTA_TRIBUTOS", False)
            m_command.Parameters.AddWithValue("@LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_COMPRA_DATOS_HISTORICOS", False)
            ' The concept code starts as an empty string rather than NULL, so its getter returns
            ' an empty string for a new row.
            m_command.Parameters.AddWithValue("@LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_COMPRA_CODIGO_CONCEPTO", "")
            m_command.Parameters.AddWithValue("@LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_COMPRA_TRIBUTOS", 0)
            ' New rows are active. UPDATE_DESACTIVAR and UPDATE_ACTIVAR later switch this flag
            ' instead of deleting rows, and SELECT_COUNT_INACTIVOS counts the rows where it is 0.
            m_command.Parameters.AddWithValue("@ACTIVO", True)
            ' F_ALTA takes the client machine's clock through Date.Now, not the database server's
            ' time.
            m_command.Parameters.AddWithValue("@F_ALTA", Date.Now)
            ' USUARIO is not a parameter of this method. Its value is read from a member outside
            ' this class at the moment of the call, and UPDATE stamps it again together with
            ' F_MODI.
            m_command.Parameters.AddWithValue("@USUARIO", USUARIO)
            m_command.Parameters.AddWithValue("@REGISTRO_ABONADO", registro_abonado)
            m_command.ExecuteNonQuery()
        End Using

        ' The new number is stored in REGISTRO_CUIT, which lives outside this class, before the
        ' three INICIALIZA calls run with the same transaction. They run only after the INSERT has
        ' succeeded, and any exception they raise leaves the row uncommitted, for the caller to
        ' roll back.
        REGISTRO_CUIT = registro

        ' inicializa tablas
        oLI_TABLA_IMPUTACIONES_CONTABLES.INICIALIZA(trs)
        oSJ_TABLA_IMPUTACIONES_CONTABLES_FIJAS.INICIALIZA(trs)
        oSJ_TABLA_GRUPOS_LIQUIDACION.INICIALIZA(trs)

        ' Returns the number actually written: the generated MAX + 1 or the caller's
        ' numero_registro.
        Return registro

    End Function

    ''' <summary>
    ''' Overwrites the editable identity, tax and address columns of one row and stamps F_MODI with
    ''' the current time and USUARIO. The settings columns, ACTIVO, F_ALTA and REGISTRO_ABONADO keep
    ''' their values. It runs in the caller's transaction, and a REGISTRO with no row updates
    ''' nothing without raising an error. The start date and province use the same "no value"
    ''' sentinels as INSERT.
    ''' </summary>
    Public Shared Sub UPDATE(ByVal trs As SqlTransaction,
                             ByVal registro As Integer,
                             ByVal nombre As String,
                             ByVal tipo_condicion_iva As mLI_TIPOS.LI_TiposCondicionIVAENUM,
                             ByVal cuit As String,
                             ByVal numero_inscripcion_rpc As String,
                             ByVal numero_ingresos_brutos As String,
                             ByVal coop_nmp As String,
                             ByVal coop_nmn As String,
                             ByVal fecha_inicio_actividad As Date,
                             ByVal actividad As String,
                             ByVal direccion As String,
                             ByVal localidad As String,
                             ByVal cp As String,
                             ByVal codigo_provincia As Short,
                             ByVal tipo_persona As mLI_TIPOS.LI_TiposPersonaEnum)

        ' registro is an Integer, so concatenating it adds only its digits; 12, for example, gives
        ' WHERE REGISTRO = 12. Values that come from free text go through parameters.
        Using m_command As SqlCommand = New SqlCommand("UPDATE TABLA_CUITS " &
            "SET NOMBRE = @NOMBRE, TIPO_CONDICION_IVA = @TIPO_CONDICION_IVA, " &
            "CUIT = @CUIT, NUMERO_INSCRIPCION_RPC = @NUMERO_INSCRIPCION_RPC, NUMERO_INGRESOS_BRUTOS = @NUMERO_INGRESOS_BRUTOS, " &
            "LI_COOP_NMP = @LI_COOP_NMP, LI_COOP_NMN = @LI_COOP_NMN, " &
            "FECHA_INICIO_ACTIVIDAD = @FECHA_INICIO_ACTIVIDAD, " &
            "ACTIVIDAD = @ACTIVIDAD, DIRECCION = @DIRECCION, LOCALIDAD = @LOCALIDAD, " &
            "CP = @CP, CODIGO_PROVINCIA = @CODIGO_PROVINCIA, TIPO_PERSONA = @TIPO_PERSONA, " &
            "F_MODI = @F_MODI, USUARIO = @USUARIO WHERE REGISTRO = " & registro, trs.Connection, trs)
            m_command.Parameters.AddWithValue("@NOMBRE", nombre)
            m_command.Parameters.AddWithValue("@TIPO_CONDICION_IVA", tipo_condicion_iva)
            m_command.Parameters.AddWithValue("@CUIT", cuit)
            m_command.Parameters.AddWithValue("@NUMERO_INSCRIPCION_RPC", numero_inscripcion_rpc)
            m_command.Parameters.AddWithValue("@NUMERO_INGRESOS_BRUTOS", numero_ingresos_brutos)
            m_command.Parameters.AddWithValue("@LI_COOP_NMP", coop_nmp)
            m_command.Parameters.AddWithValue("@LI_COOP_NMN", coop_nmn)
            ' As in INSERT, the default Date (#12:00:00 AM#) goes in as NULL, because DATETIME
            ' cannot hold dates before 1753.
            If Not fecha_inicio_actividad = #12:00:00 AM# Then
                m_command.Parameters.AddWithValue("@FECHA_INICIO_ACTIVIDAD", fecha_inicio_actividad)
            Else
                m_command.Parameters.AddWithValue("@FECHA_INICIO_ACTIVIDAD", System.DBNull.Value)
            End If
            m_command.Parameters.AddWithValue("@ACTIVIDAD", actividad)
            m_command.Parameters.AddWithValue("@DIRECCION", direccion)
            m_command.Parameters.AddWithValue("@LOCALIDAD", localidad)
            m_command.Parameters.AddWithValue("@CP", cp)
            ' Short.MinValue clears the province to NULL, the same mapping INSERT and
            ' SELECT_CODIGO_PROVINCIA use.
            If Not codigo_provincia = Short.MinValue Then
                m_command.Parameters.AddWithValue("@CODIGO_PROVINCIA", codigo_provincia)
            Else
                m_command.Parameters.AddWithValue("@CODIGO_PROVINCIA", System.DBNull.Value)
            End If
            m_command.Parameters.AddWithValue("@TIPO_PERSONA", tipo_persona)
            ' F_MODI is set only here and F_ALTA only in INSERT, so the pair records the creation
            ' time and the last full edit. None of the single-column UPDATE_ methods below touches
            ' either one.
            m_command.Parameters.AddWithValue("@F_MODI", Date.Now)
            m_command.Parameters.AddWithValue("@USUARIO", USUARIO)
            m_command.ExecuteNonQuery()
        End Using

    End Sub

    ''' <summary>
    ''' Marks a row inactive by setting ACTIVO to 0 and leaves the row and all its dependent rows in
    ''' place; UPDATE_ACTIVAR reverses this. It opens its own connection, so the change commits at
    ''' once and does not depend on any transaction the caller holds. A REGISTRO with no row changes
    ''' nothing.
    ''' </summary>
    Public Shared Sub UPDATE_DESACTIVAR(ByVal registro As Integer)

        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)

            m_cnn.Open()
            Using m_command As SqlCommand = New SqlCommand("UPDATE TABLA_CUITS " & _
                                                           "SET ACTIVO = 0 WHERE REGISTRO = " & registro, m_cnn)

                m_command.ExecuteNonQuery()

            End Using

        End Using


    End Sub

    ''' <summary>
    ''' Looks up the REGISTRO for a CUIT on its own connection and returns 0 when no row matches.
    ''' TABLA_CUITS has no unique constraint on CUIT and the query has no ORDER BY, so if two rows
    ''' share a CUIT, the result is whichever row the server returns first. Generated numbers start
    ''' at 1, so 0 never collides with a key INSERT generates itself.
    ''' </summary>
    Public Shared Function SELECT_REGISTRO(ByVal cuit As String) As Integer

        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Using m_command As SqlCommand = New SqlCommand("SELECT REGISTRO FROM TABLA_CUITS " &
                                                           "WHERE CUIT = @CUIT", m_cnn)
                ' If(cuit, String.Empty) sends an empty string in place of Nothing, because a
                ' parameter whose value is Nothing counts as not supplied and the query would
                ' fail. An empty CUIT then matches only rows whose CUIT is an empty string.
                m_command.Parameters.AddWithValue("@CUIT", If(cuit, String.Empty))
                Dim dr As SqlDataReader = m_command.ExecuteReader
                ' Only the first row is read; any further matches are ignored.
                If dr.Read Then
                    SELECT_REGISTRO = Convert.ToInt32(dr.Item(0))
                Else
                    SELECT_REGISTRO = 0
                End If
            End Using
        End Using

    End Function

    ''' <summary>
    ''' Reports whether at least one row carries this CUIT. Inactive rows count too, so a CUIT kept
    ''' on a deactivated row still gives True. Nothing is treated as an empty string, as in
    ''' SELECT_REGISTRO.
    ''' </summary>
    Public Shared Function EXISTE(ByVal cuit As String) As Boolean

        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Using m_command As SqlCommand = New SqlCommand("SELECT COUNT(*) FROM TABLA_CUITS " &
                                                           "WHERE CUIT = @CUIT", m_cnn)
                m_command.Parameters.AddWithValue("@CUIT", If(cuit, String.Empty))
                ' COUNT(*) without GROUP BY always returns exactly one row, so ExecuteScalar gives
                ' a number even when nothing matches. Two rows with the CUIT give 2 and True; none
                ' gives 0 and False.
                Dim registros As Integer = Convert.ToInt32(m_command.ExecuteScalar())
                If registros > 0 Then
                    EXISTE = True
                Else
                    EXISTE = False
                End If
            End Using
        End Using

    End Function

    ''' <summary>
    ''' Integer overload: reports whether a row with this REGISTRO exists, whatever its ACTIVO
    ''' value. Because REGISTRO is the primary key, the count is either 0 or 1.
    ''' </summary>
    Public Shared Function EXISTE(ByVal registro As Integer) As Boolean

        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Using m_command As SqlCommand = New SqlCommand("SELECT COUNT(*) FROM TABLA_CUITS " &
                                                           "WHERE REGISTRO = " & registro, m_cnn)
                Dim registros As Integer = Convert.ToInt32(m_command.ExecuteScalar())
                If registros > 0 Then
                    EXISTE = True
                Else
                    EXISTE = False
                End If
            End Using
        End Using

    End Function

    ''' <summary>
    ''' Sets ACTIVO back to 1 on its own connection and commits at once. It is the counterpart of
    ''' UPDATE_DESACTIVAR and leaves every other column unchanged.
    ''' </summary>
    Public Shared Sub UPDATE_ACTIVAR(ByVal registro As Integer)

        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Using m_command As SqlCommand = New SqlCommand("UPDATE TABLA_CUITS " &
                                                           "SET ACTIVO = 1 WHERE REGISTRO = " & registro, m_cnn)
                m_command.ExecuteNonQuery()
            End Using
        End Using

    End Sub

    ''' <summary>
    ''' Removes a REGISTRO and its data everywhere. Each listed table loses the rows whose
    ''' REGISTRO_CUIT matches, and TABLA_CUITS is deleted last, so the main row stays until every
    ''' earlier statement has succeeded. All statements run in the caller's transaction: if one
    ''' throws, the rest do not run and the caller's rollback undoes the earlier ones. Statements
    ''' that match no rows have no effect. Deleting the row with the highest REGISTRO lets the next
    ''' generated number repeat it: with rows 1, 2 and 5, deleting 5 makes MAX + 1 give 5 again.
    ''' </summary>
    Public Shared Sub DELETE(ByVal trs As SqlTransaction, ByVal registro As Integer)

        ' libro iva Compras
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM LI_COMPRAS_FACTURAS " &
            "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM LI_COMPRAS_FACTURAS_ITEMS " &
            "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM LI_COMPRAS_FACTURAS_IMPUESTOS " &
            "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using

        ' Libro Iva Generico
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM LI_PERIODOS " &
            "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM LI_PERIODOS_ACTIVIDADES " &
            "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using

        '' RETENCIONES
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM LI_RETENCIONES_PRACTICADAS_IIBB " &
            "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM LI_RETENCIONES_PRACTICADAS_IVA " &
            "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM LI_RETENCIONES_SUFRIDAS_IIBB " &
            "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM LI_RETENCIONES_SUFRIDAS_IVA " &
            "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using

        Using m_command As SqlCommand = New SqlCommand("DELETE FROM LI_TABLA_JURISDICCIONES_CM " &
            "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM LI_TABLA_CONCEPTOS " &
            "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using

        Using m_command As SqlCommand = New SqlCommand("DELETE FROM LI_TABLA_PUNTOS_VENTA " &
            "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using

        ' Libro iva Generico

        Using m_command As SqlCommand = New SqlCommand("DELETE FROM LI_VENTAS_FACTURAS " &
            "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM LI_VENTAS_FACTURAS_IMPUESTOS " &
            "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM LI_VENTAS_FACTURAS_ITEMS " &
            "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM LI_TABLA_PUNTOS_VENTA " &
            "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using


        ' LI_TABLA_IMPUTACIONES_CONTABLES, SJ_TABLA_IMPUTACIONES_CONTABLES_FIJAS and
        ' SJ_TABLA_GRUPOS_LIQUIDACION have the same names as the classes whose INICIALIZA INSERT
        ' calls. A REGISTRO recreated by INSERT after this delete goes through those initialisers
        ' again.
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM LI_TABLA_IMPUTACIONES_CONTABLES " &
                                                         "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using

        Using m_command As SqlCommand = New SqlCommand("DELETE FROM LI_TABLA_ACTIVIDADES " &
                                                   "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM SJ_TABLA_GRUPOS_LIQUIDACION " &
                                                   "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM SJ_TABLA_LEGAJOS " &
                                                   "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD " &
                                                   "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE " &
                                                   "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR " &
                                                   "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO " &
                                                   "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE " &
                                                   "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO " &
                                                   "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO " &
                                                   "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA " &
                                                   "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_ACTIVO " &
                                                   "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_CANTIDAD " &
                                                   "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_IMPORTE " &
                                                   "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_INCLUIR " &
                                                   "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_MONTO " &
                                                   "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_PORCENTAJE " &
                                                   "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_PRECIO " &
                                                   "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_VALIDO " &
                                                   "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM SJ_TABLA_LEGAJOS_FAMILIARES " &
                                                   "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM SJ_TABLA_LEGAJOS_GRUPOS_LIQUIDACION " &
                                                   "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM SJ_TABLA_LEGAJOS_HISTORIAL_LICENCIAS " &
                                                   "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM SJ_TABLA_LEGAJOS_HISTORIAL_SITUACION_SICOSS " &
                                                   "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM SJ_TABLA_LEGAJOS_PRESTAMOS_MACRO " &
                                                   "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM SJ_TABLA_LEGAJOS_TIPO_TABLA_DEDUCCION_GANANCIAS " &
                                                   "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM SJ_TABLA_LISTAS_ACREDITACION " &
                                                   "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM SJ_LIQUIDACIONES " &
                                                   "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM SJ_LIQUIDACIONES_CONCEPTOS_ACTIVO " &
                                                   "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM SJ_LIQUIDACIONES_CONCEPTOS_CANTIDAD " &
                                                   "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM SJ_LIQUIDACIONES_CONCEPTOS_IMPORTE " &
                                                   "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM SJ_LIQUIDACIONES_CONCEPTOS_INCLUIR " &
                                                   "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM SJ_LIQUIDACIONES_CONCEPTOS_MONTO " &
                                                   "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM SJ_LIQUIDACIONES_CONCEPTOS_PORCENTAJE " &
                                                   "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM SJ_LIQUIDACIONES_CONCEPTOS_PRECIO " &
                                                   "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM SJ_LIQUIDACIONES_CONCEPTOS_VALIDO " &
                                                   "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM SJ_LIQUIDACIONES_LISTAS_PAGO " &
                                                   "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM SJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE " &
                                                   "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO " &
                                                   "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD " &
                                                   "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE " &
                                                   "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR " &
                                                   "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO " &
                                                   "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE " &
                                                   "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO " &
                                                   "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO " &
                                                   "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM SJ_LIQUIDACIONES_PLANILLAS " &
                                                   "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM SJ_LIQUIDACIONES_RECIBOS " &
                                                   "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                                                   "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM SJ_LIQUIDACIONES_RECIBOS_FAMILIARES " &
                                                   "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM SJ_TABLA_AREAS " &
                                                   "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using

        Using m_command As SqlCommand = New SqlCommand("DELETE FROM SJ_TABLA_AREAS_PARTICIONES " &
                                            "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using


        Using m_command As SqlCommand = New SqlCommand("DELETE FROM SJ_TABLA_IMPUTACIONES_CONTABLES_FIJAS " &
                                                           "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM SJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS " &
                                                           "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using

        Using m_command As SqlCommand = New SqlCommand("DELETE FROM CG_TABLA_PARAMETROS " &
                                                           "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM CG_TABLA_PLANTILLAS " &
                                                           "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM CG_REGISTROS_PLANTILLA_CAMPOS " &
                                                           "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM CG_TABLA_CUENTAS " &
            "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM CG_EJERCICIOS " &
            "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM CG_ASIENTOS " &
            "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM CG_ASIENTOS_IMPUTACIONES " &
            "WHERE REGISTRO_CUIT = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using

        ' The main row goes last. By this point, every table above has been cleared for this
        ' REGISTRO in the same transaction.
        Using m_command As SqlCommand = New SqlCommand("DELETE FROM TABLA_CUITS " &
                                                           "WHERE REGISTRO = " & registro, trs.Connection, trs)
            m_command.ExecuteNonQuery()
        End Using

    End Sub

    ''' <summary>
    ''' Returns the highest REGISTRO, or 0 for an empty table, for INSERT to add 1 to. It must be
    ''' called with the same transaction that then performs the INSERT. If a separate transaction
    ''' ran this read, it would release its hold before the new row is written.
    ''' </summary>
    Public Shared Function SELECT_REGISTRO(ByVal trs As SqlTransaction) As Integer
        Using m_command As SqlCommand = New SqlCommand("SELECT MAX(REGISTRO) FROM TABLA_CUITS WITH (UPDLOCK, HOLDLOCK)", trs.Connection, trs)
            Dim dr As SqlDataReader = m_command.ExecuteReader
            If dr.Read Then
                ' MAX over an empty table returns one row holding NULL, not zero rows. This check
                ' turns that NULL into 0, so the first INSERT gets REGISTRO 1.
                If Not dr(0) Is DBNull.Value Then
                    SELECT_REGISTRO = Convert.ToInt32(dr.Item(0))
                Else
                    SELECT_REGISTRO = 0
                End If
            Else
                SELECT_REGISTRO = 0
            End If
            ' Closing the reader here matters because the connection belongs to the transaction
            ' and INSERT runs its next command on it right away. A connection without multiple
            ' active result sets refuses a new command while a reader is still open on it.
            dr.Close()
        End Using
    End Function

    ''' <summary>
    ''' Returns the CUIT of a REGISTRO as text. It gives an empty string both for NULL and for a
    ''' REGISTRO with no row, so callers cannot tell the two apart. It is declared as a read-only
    ''' property with a parameter, so it is used like SELECT_CUIT(5) and runs a query on every
    ''' access.
    ''' </summary>
    Public Shared ReadOnly Property SELECT_CUIT(ByVal registro As Integer) As String
        Get
            Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
                m_cnn.Open()
                Using m_command As SqlCommand = New SqlCommand("SELECT CUIT FROM TABLA_CUITS " &
                                                               "WHERE REGISTRO = " & registro, m_cnn)
                    Dim dr As SqlDataReader = m_command.ExecuteReader
                    If dr.Read Then
                        If Not IsDBNull(dr.Item(0)) Then
                            Return dr.Item(0).ToString
                        Else
                            Return ""
                        End If
                    Else
                        Return ""
                    End If
                End Using
            End Using
        End Get
    End Property

    ''' <summary>
    ''' Same pattern as SELECT_CUIT, for NOMBRE. The reader looks up the column as "nombre", which
    ''' still finds NOMBRE because SqlDataReader falls back to a case-insensitive name match.
    ''' </summary>
    Public Shared ReadOnly Property SELECT_NOMBRE(ByVal registro As Integer) As String
        Get
            Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
                m_cnn.Open()
                Using m_command As SqlCommand = New SqlCommand("SELECT NOMBRE FROM TABLA_CUITS " &
                                                               "WHERE REGISTRO = " & registro, m_cnn)
                    Dim dr As SqlDataReader = m_command.ExecuteReader
                    If dr.Read Then
                        If Not IsDBNull(dr.Item("nombre")) Then
                            Return dr.Item("nombre").ToString
                        Else
                            Return ""
                        End If
                    Else
                        Return ""
                    End If
                End Using
            End Using
        End Get
    End Property

    ''' <summary>
    ''' Returns NUMERO_INGRESOS_BRUTOS, or an empty string for NULL or a missing row.
    ''' </summary>
    Public Shared Function SELECT_NUMERO_INGRESOS_BRUTOS(ByVal registro As Integer) As String
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Using m_command As SqlCommand = New SqlCommand("SELECT NUMERO_INGRESOS_BRUTOS FROM TABLA_CUITS " &
                                                           "WHERE REGISTRO = " & registro, m_cnn)
                Dim dr As SqlDataReader = m_command.ExecuteReader
                If dr.Read Then
                    If Not IsDBNull(dr.Item(0)) Then
                        SELECT_NUMERO_INGRESOS_BRUTOS = dr.Item(0).ToString
                    Else
                        SELECT_NUMERO_INGRESOS_BRUTOS = ""
                    End If
                Else
                    SELECT_NUMERO_INGRESOS_BRUTOS = ""
                End If
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Returns the activity start date, or #12:00:00 AM# (the default Date) when the column is NULL
    ''' or the row is missing. INSERT and UPDATE turn that same value back into NULL, so passing
    ''' this result straight into UPDATE keeps the column empty.
    ''' </summary>
    Public Shared Function SELECT_FECHA_INICIO_ACTIVIDAD(ByVal registro As Integer) As Date
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Using m_command As SqlCommand = New SqlCommand("SELECT FECHA_INICIO_ACTIVIDAD FROM TABLA_CUITS " &
                                                           "WHERE REGISTRO = " & registro, m_cnn)
                Dim dr As SqlDataReader = m_command.ExecuteReader
                If dr.Read Then
                    If Not IsDBNull(dr.Item(0)) Then
                        SELECT_FECHA_INICIO_ACTIVIDAD = CDate(dr.Item(0))
                    Else
                        SELECT_FECHA_INICIO_ACTIVIDAD = #12:00:00 AM#
                    End If
                Else
                    SELECT_FECHA_INICIO_ACTIVIDAD = #12:00:00 AM#
                End If
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Returns LOCALIDAD, or an empty string for NULL or a missing row. Like SELECT_NOMBRE, it
    ''' reads the column by a lower-case name.
    ''' </summary>
    Public Shared Function SELECT_LOCALIDAD(ByVal registro As Integer) As String
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Using m_command As SqlCommand = New SqlCommand("SELECT LOCALIDAD FROM TABLA_CUITS " &
                                                           "WHERE REGISTRO = " & registro, m_cnn)
                Dim dr As SqlDataReader = m_command.ExecuteReader
                If dr.Read Then
                    If Not IsDBNull(dr.Item("localidad")) Then
                        SELECT_LOCALIDAD = dr.Item("localidad").ToString
                    Else
                        SELECT_LOCALIDAD = ""
                    End If
                Else
                    SELECT_LOCALIDAD = ""
                End If
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Returns the postal code as text, or an empty string when the REGISTRO has no row. A NULL
    ''' column also ends up as an empty string, because DBNull.ToString returns one.
    ''' </summary>
    Public Shared Function CP(ByVal registro As Integer) As String
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Using m_command As SqlCommand = New SqlCommand("SELECT CP FROM TABLA_CUITS " &
                                                           "WHERE REGISTRO = " & registro, m_cnn)
                Dim dr As SqlDataReader = m_command.ExecuteReader
                If dr.Read Then
                    If Not IsDBNull(0) Then
                        CP = dr.Item(0).ToString
                    Else
                        CP = ""
                    End If
                Else
                    CP = ""
                End If
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Returns ACTIVIDAD as text, following the same pattern as CP. An empty string comes back for
    ''' a missing row, and also for NULL through DBNull.ToString.
    ''' </summary>
    Public Shared Function SELECT_ACTIVIDAD(ByVal registro As Integer) As String
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Using m_command As SqlCommand = New SqlCommand("SELECT ACTIVIDAD FROM TABLA_CUITS " &
                                                           "WHERE REGISTRO = " & registro, m_cnn)
                Dim dr As SqlDataReader = m_command.ExecuteReader
                If dr.Read Then
                    If Not IsDBNull(0) Then
                        SELECT_ACTIVIDAD = dr.Item(0).ToString
                    Else
                        SELECT_ACTIVIDAD = ""
                    End If
                Else
                    SELECT_ACTIVIDAD = ""
                End If
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Returns the province code, or Short.MinValue when the column is NULL; INSERT and UPDATE turn
    ''' that same sentinel into NULL. When no row matches, ExecuteScalar returns Nothing rather than
    ''' DBNull. Nothing is not DBNull.Value, so that case reaches CShort, which turns Nothing into
    ''' 0.
    ''' </summary>
    Public Shared Function SELECT_CODIGO_PROVINCIA(ByVal registro As Integer) As Short
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Using m_command As SqlCommand = New SqlCommand("SELECT CODIGO_PROVINCIA FROM TABLA_CUITS " &
                                                           "WHERE REGISTRO = " & registro, m_cnn)
                Dim codigo As Object = m_command.ExecuteScalar
                If Not codigo Is DBNull.Value Then
                    SELECT_CODIGO_PROVINCIA = CShort(codigo)
                Else
                    SELECT_CODIGO_PROVINCIA = Short.MinValue
                End If

            End Using
        End Using
    End Function

    ''' <summary>
    ''' Returns DIRECCION converted with CStr from the single scalar the query yields.
    ''' </summary>
    Public Shared Function SELECT_DIRECCION(ByVal registro As Integer) As String
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Using m_command As SqlCommand = New SqlCommand("SELECT DIRECCION FROM TABLA_CUITS " &
                                                           "WHERE REGISTRO = " & registro, m_cnn)
                SELECT_DIRECCION = CStr(m_command.ExecuteScalar)
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Returns TIPO_CONDICION_IVA. The TINYINT arrives as a Byte, CByte converts it, and the return
    ''' converts the number to the enum by value, so a stored 1 becomes the member whose value is 1.
    ''' </summary>
    Public Shared Function SELECT_TIPO_CONDICION_IVA(ByVal registro As Integer) As mLI_TIPOS.LI_TiposCondicionIVAENUM
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Using m_command As SqlCommand = New SqlCommand("SELECT TIPO_CONDICION_IVA FROM TABLA_CUITS " &
                                                           "WHERE REGISTRO = " & registro, m_cnn)
                Return CByte(m_command.ExecuteScalar)
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Gives the same result as the TIPO_PERSONA property below, but passes REGISTRO as a parameter
    ''' instead of concatenating it into the query.
    ''' </summary>
    Public Shared Function SELECT_TIPO_PERSONA(ByVal registro As Integer) As mLI_TIPOS.LI_TiposPersonaEnum
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Using m_command As SqlCommand = New SqlCommand("SELECT TIPO_PERSONA FROM TABLA_CUITS " &
                                                           "WHERE REGISTRO = @REGISTRO", m_cnn)
                m_command.Parameters.AddWithValue("@REGISTRO", registro)
                Return CByte(m_command.ExecuteScalar)
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Returns NUMERO_INSCRIPCION_RPC converted with CStr from the scalar result.
    ''' </summary>
    Public Shared Function SELECT_NUMERO_INSCRIPCION_RPC(ByVal registro As Integer) As String
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Using m_command As SqlCommand = New SqlCommand("SELECT NUMERO_INSCRIPCION_RPC FROM TABLA_CUITS " &
                                                           "WHERE REGISTRO = " & registro, m_cnn)
                Return CStr(m_command.ExecuteScalar)
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Reads the RG1361 column of the row and converts it with Convert.ToBoolean, so a stored bit
    ''' of 1 gives True.
    ''' </summary>
    Public Shared Function SELECT_RG1631(ByVal registro As Integer) As Boolean
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Using m_command As SqlCommand = New SqlCommand("SELECT RG1361 FROM TABLA_CUITS " &
                                                           "WHERE REGISTRO = " & registro, m_cnn)
                Dim dr As SqlDataReader = m_command.ExecuteReader
                dr.Read()
                Dim valor As Boolean = Convert.ToBoolean(dr.Item("rg1361"))
                dr.Close()
                Return valor
            End Using
        End Using
    End Function


    ''' <summary>
    ''' Counts every row, active or not. Subtracting SELECT_COUNT_INACTIVOS gives the rows not
    ''' marked inactive: 10 in total with 3 inactive leaves 7.
    ''' </summary>
    Public Shared Function SELECT_COUNT() As Integer
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Using m_command As SqlCommand = New SqlCommand("SELECT COUNT(*) FROM TABLA_CUITS", m_cnn)
                Return CInt(m_command.ExecuteScalar)
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Counts rows with ACTIVO = 0. A NULL ACTIVO does not satisfy the comparison and is not
    ''' counted, though INSERT always writes True.
    ''' </summary>
    Public Shared Function SELECT_COUNT_INACTIVOS() As Integer

        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Using m_command As SqlCommand = New SqlCommand("SELECT COUNT(*) FROM TABLA_CUITS " &
                                                           "WHERE ACTIVO = 0", m_cnn)
                Return CInt(m_command.ExecuteScalar)
            End Using
        End Using

    End Function

    ''' <summary>
    ''' Stores the 649 signature text on its own connection; the column holds up to 40 characters.
    ''' </summary>
    Public Shared Sub UPDATE_FIRMA_649(ByVal registro As Integer, ByVal sm_firma_649 As String)
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Using m_command As SqlCommand = New SqlCommand("UPDATE TABLA_CUITS " &
                "SET SJ_FIRMA_649 = @SJ_FIRMA_649 WHERE REGISTRO = " & registro, m_cnn)
                m_command.Parameters.AddWithValue("@SJ_FIRMA_649", sm_firma_649)
                m_command.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Returns SJ_FIRMA_649 as text. A NULL column comes back as an empty string, because
    ''' DBNull.ToString returns one.
    ''' </summary>
    Public Shared Function SELECT_FIRMA_649(ByVal registro As Integer) As String
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Using m_command As SqlCommand = New SqlCommand("SELECT SJ_FIRMA_649 FROM TABLA_CUITS " &
                "WHERE REGISTRO = " & registro, m_cnn)
                Dim dr As SqlDataReader = m_command.ExecuteReader
                dr.Read()
                SELECT_FIRMA_649 = dr.Item(0).ToString
                dr.Close()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Returns the first receipt legend, or an empty string for NULL. A row created by INSERT holds
    ''' RECIBO DE HABERES until UPDATE_SJ_LEYENDAS_RECIBO1 changes it.
    ''' </summary>
    Public Shared Function SELECT_SJ_LEYENDA_RECIBO1(ByVal registro As Integer) As String
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Using m_command As SqlCommand = New SqlCommand("SELECT SJ_LEYENDA_RECIBO1 FROM TABLA_CUITS " &
                "WHERE REGISTRO = @REGISTRO", m_cnn)
                m_command.Parameters.AddWithValue("@REGISTRO", registro)
                SELECT_SJ_LEYENDA_RECIBO1 = m_command.ExecuteScalar.ToString
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Returns the second receipt legend, or an empty string for NULL. INSERT starts it as LEY
    ''' 21.297.
    ''' </summary>
    Public Shared Function SELECT_SJ_LEYENDA_RECIBO2(ByVal registro As Integer) As String
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Using m_command As SqlCommand = New SqlCommand("SELECT SJ_LEYENDA_RECIBO2 FROM TABLA_CUITS " &
                "WHERE REGISTRO = @REGISTRO", m_cnn)
                m_command.Parameters.AddWithValue("@REGISTRO", registro)
                SELECT_SJ_LEYENDA_RECIBO2 = m_command.ExecuteScalar.ToString
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Stores the ICL IVA percentage. The column is REAL, so the Decimal is rounded to single
    ''' precision, about seven significant digits: 10.5 is kept exactly, while 1.23456789 reads back
    ''' as roughly 1.234568.
    ''' </summary>
    Public Shared Sub UPDATE_LI_PORCENTAJE_ICL_IVA(ByVal registro As Integer, ByVal porcentaje As Decimal)
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Dim sSQL As String = "UPDATE TABLA_CUITS " &
                "SET LI_PORCENTAJE_ICL_IVA = @LI_PORCENTAJE_ICL_IVA WHERE REGISTRO = " & registro
            Using m_command As SqlCommand = New SqlCommand(sSQL, m_cnn)
                m_command.Parameters.AddWithValue("@LI_PORCENTAJE_ICL_IVA", porcentaje)
                m_command.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Same as UPDATE_LI_PORCENTAJE_ICL_IVA, for the ICL Ganancias percentage, with the same REAL
    ''' rounding.
    ''' </summary>
    Public Shared Sub UPDATE_LI_PORCENTAJE_ICL_GANANCIAS(ByVal registro As Integer, ByVal porcentaje As Decimal)
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Dim sSQL As String = "UPDATE TABLA_CUITS " &
                "SET LI_PORCENTAJE_ICL_GANANCIAS = @LI_PORCENTAJE_ICL_GANANCIAS " &
                "WHERE REGISTRO = " & registro
            Using m_command As SqlCommand = New SqlCommand(sSQL, m_cnn)
                m_command.Parameters.AddWithValue("@LI_PORCENTAJE_ICL_GANANCIAS", porcentaje)
                m_command.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Writes the three ART values in one statement, so they always change together. Each column is
    ''' MONEY, which keeps four decimal places, so 1.23456 is stored as 1.2346.
    ''' </summary>
    Public Shared Sub UPDATE_ART(ByVal registro As Integer, ByVal ffe As Decimal, ByVal fijo As Decimal, ByVal porcentaje As Decimal)
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Dim sSQL As String = "UPDATE TABLA_CUITS " &
                "SET SJ_ART_FFE = @SJ_ART_FFE, SJ_ART_FIJO = @SJ_ART_FIJO, " &
                "SJ_ART_PORCENTAJE = @SJ_ART_PORCENTAJE WHERE REGISTRO = " & registro
            Using m_command As SqlCommand = New SqlCommand(sSQL, m_cnn)
                m_command.Parameters.AddWithValue("@SJ_ART_FFE", ffe)
                m_command.Parameters.AddWithValue("@SJ_ART_FIJO", fijo)
                m_command.Parameters.AddWithValue("@SJ_ART_PORCENTAJE", porcentaje)
                m_command.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Returns SJ_ART_FFE. The MONEY column comes back as a Decimal and is assigned unchanged; a
    ''' new row holds the 0 that INSERT wrote.
    ''' </summary>
    Public Shared Function SELECT_ART_FFE(ByVal registro As Integer) As Decimal
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Using m_command As SqlCommand = New SqlCommand("SELECT SJ_ART_FFE FROM TABLA_CUITS " &
                "WHERE REGISTRO = " & registro, m_cnn)
                Dim dr As SqlDataReader = m_command.ExecuteReader
                dr.Read()
                ' The reader's single row is read without checking the result of Read, so the
                ' REGISTRO is expected to exist.
                SELECT_ART_FFE = dr.Item(0)
                dr.Close()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Returns the IIBB perception percentage. The REAL column arrives as a Single and widens to
    ''' Decimal on assignment, so a stored 2.5 reads back as 2.5. INSERT starts it at 0.
    ''' </summary>
    Public Shared Function SELECT_LI_PORCENTAJE_PERCEPCION_IIBB(ByVal registro As Integer) As Decimal
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Using m_command As SqlCommand = New SqlCommand("SELECT LI_PORCENTAJE_PERCEPCION_IIBB FROM TABLA_CUITS " &
                "WHERE REGISTRO = " & registro, m_cnn)
                Dim dr As SqlDataReader = m_command.ExecuteReader
                dr.Read()
                SELECT_LI_PORCENTAJE_PERCEPCION_IIBB = dr.Item(0)
                dr.Close()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Same as the IIBB getter, for the IVA 2100 percentage, but it uses ExecuteScalar and a
    ''' REGISTRO parameter.
    ''' </summary>
    Public Shared Function SELECT_LI_PORCENTAJE_PERCEPCION_IVA_2100(ByVal registro As Integer) As Decimal
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Using m_command As SqlCommand = New SqlCommand("SELECT LI_PORCENTAJE_PERCEPCION_IVA_2100 FROM TABLA_CUITS " &
                "WHERE REGISTRO = @REGISTRO", m_cnn)
                m_command.Parameters.AddWithValue("@REGISTRO", registro)
                SELECT_LI_PORCENTAJE_PERCEPCION_IVA_2100 = m_command.ExecuteScalar
            End Using
        End Using
    End Function


    ''' <summary>
    ''' Returns SJ_ART_FIJO as last stored by INSERT or UPDATE_ART.
    ''' </summary>
    Public Shared Function SELECT_ART_FIJO(ByVal registro As Integer) As Decimal
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Using m_command As SqlCommand = New SqlCommand("SELECT SJ_ART_FIJO FROM TABLA_CUITS " &
                "WHERE REGISTRO = " & registro, m_cnn)
                Dim dr As SqlDataReader = m_command.ExecuteReader
                dr.Read()
                SELECT_ART_FIJO = dr.Item(0)
                dr.Close()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Returns SJ_ART_PORCENTAJE as last stored by INSERT or UPDATE_ART.
    ''' </summary>
    Public Shared Function SELECT_ART_PORCENTAJE(ByVal registro As Integer) As Decimal
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Using m_command As SqlCommand = New SqlCommand("SELECT SJ_ART_PORCENTAJE FROM TABLA_CUITS " &
                "WHERE REGISTRO = " & registro, m_cnn)
                Dim dr As SqlDataReader = m_command.ExecuteReader
                dr.Read()
                SELECT_ART_PORCENTAJE = dr.Item(0)
                dr.Close()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Stores SJ_IMPORTE_SCVO, a MONEY column that rounds to four decimal places.
    ''' </summary>
    Public Shared Sub UPDATE_IMPORTE_SCVO(ByVal registro As Integer, ByVal importe_scvo As Decimal)
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Dim sSQL As String = "UPDATE TABLA_CUITS " &
                "SET SJ_IMPORTE_SCVO = @SJ_IMPORTE_SCVO WHERE REGISTRO = " & registro
            Using m_command As SqlCommand = New SqlCommand(sSQL, m_cnn)
                m_command.Parameters.AddWithValue("@SJ_IMPORTE_SCVO", importe_scvo)
                m_command.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Returns SJ_IMPORTE_SCVO; it holds the 0 from INSERT until UPDATE_IMPORTE_SCVO runs.
    ''' </summary>
    Public Shared Function SELECT_IMPORTE_SCVO(ByVal registro As Integer) As Decimal
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Using m_command As SqlCommand = New SqlCommand("SELECT SJ_IMPORTE_SCVO FROM TABLA_CUITS " &
                "WHERE REGISTRO = " & registro, m_cnn)
                Dim dr As SqlDataReader = m_command.ExecuteReader
                dr.Read()
                SELECT_IMPORTE_SCVO = dr.Item(0)
                dr.Close()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Writes all eight SICOSS default columns in one statement, so callers must supply the full
    ''' set each time. INSERT sets none of these columns, so a new row holds NULL in all of them
    ''' until this runs. Until then, the matching getters return Short.MinValue, an empty string or
    ''' False.
    ''' </summary>
    Public Shared Sub UPDATE_SICOSS_VALORES_POR_DEFECTO(ByVal registro As Integer, ByVal codigo_actividad As Short, ByVal codigo_obra_social As String, ByVal codigo_contratacion As Short, ByVal localidad As String, ByVal codigo_condicion As Short, ByVal codigo_siniestrado As Short, ByVal trabajador_convencionado As Boolean, ByVal scvo As Boolean)
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Dim sSql As String = "UPDATE TABLA_CUITS " &
                "SET SJ_SICOSS_DEFAULT_CODIGO_ACTIVIDAD = @SJ_SICOSS_DEFAULT_CODIGO_ACTIVIDAD, " &
                "SJ_SICOSS_DEFAULT_CODIGO_OBRA_SOCIAL = @SJ_SICOSS_DEFAULT_CODIGO_OBRA_SOCIAL, " &
                "SJ_SICOSS_DEFAULT_CODIGO_CONTRATACION = @SJ_SICOSS_DEFAULT_CODIGO_CONTRATACION, " &
                "SJ_SICOSS_DEFAULT_LOCALIDAD = @SJ_SICOSS_DEFAULT_LOCALIDAD, " &
                "SJ_SICOSS_DEFAULT_CODIGO_CONDICION = @SJ_SICOSS_DEFAULT_CODIGO_CONDICION, " &
                "SJ_SICOSS_DEFAULT_CODIGO_SINIESTRADO = @SJ_SICOSS_DEFAULT_CODIGO_SINIESTRADO, " &
                "SJ_SICOSS_DEFAULT_TRABAJADOR_CONVENCIONADO = @SJ_SICOSS_DEFAULT_TRABAJADOR_CONVENCIONADO, " &
                "SJ_SICOSS_DEFAULT_SCVO = @SJ_SICOSS_DEFAULT_SCVO " &
                "WHERE REGISTRO = " & registro
            Using m_command As SqlCommand = New SqlCommand(sSql, m_cnn)
                m_command.Parameters.AddWithValue("@SJ_SICOSS_DEFAULT_CODIGO_ACTIVIDAD", codigo_actividad)
                m_command.Parameters.AddWithValue("@SJ_SICOSS_DEFAULT_CODIGO_OBRA_SOCIAL", codigo_obra_social)
                m_command.Parameters.AddWithValue("@SJ_SICOSS_DEFAULT_CODIGO_CONTRATACION", codigo_contratacion)
                m_command.Parameters.AddWithValue("@SJ_SICOSS_DEFAULT_LOCALIDAD", localidad)
                m_command.Parameters.AddWithValue("@SJ_SICOSS_DEFAULT_CODIGO_CONDICION", codigo_condicion)
                m_command.Parameters.AddWithValue("@SJ_SICOSS_DEFAULT_CODIGO_SINIESTRADO", codigo_siniestrado)
                m_command.Parameters.AddWithValue("@SJ_SICOSS_DEFAULT_TRABAJADOR_CONVENCIONADO", trabajador_convencionado)
                m_command.Parameters.AddWithValue("@SJ_SICOSS_DEFAULT_SCVO", scvo)
                m_command.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Sets the employer type on its own connection. UPDATE_TIPO_SJ_SICOSS_TIPO_EMPLEADOR does the
    ''' same inside a caller's transaction.
    ''' </summary>
    Public Shared Sub UPDATE_SICOSS_TIPO_EMPLEADOR(ByVal registro As Integer, ByVal tipo_empleador As Short)
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Dim sSQL As String = "UPDATE TABLA_CUITS " &
                "SET SJ_SICOSS_TIPO_EMPLEADOR = @SJ_SICOSS_TIPO_EMPLEADOR WHERE REGISTRO = " & registro
            Using m_command As SqlCommand = New SqlCommand(sSQL, m_cnn)
                m_command.Parameters.AddWithValue("@SJ_SICOSS_TIPO_EMPLEADOR", tipo_empleador)
                m_command.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Returns the employer type, or Short.MinValue when it is NULL, as it is in every row INSERT
    ''' creates. The SJ_SICOSS_TIPO_EMPLEADOR property reads the same column but returns 0 for NULL,
    ''' so an unset value reads as Short.MinValue here and 0 there.
    ''' </summary>
    Public Shared Function SELECT_SICOSS_TIPO_EMPLEADOR(ByVal registro As Integer) As Short
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Using m_command As SqlCommand = New SqlCommand("SELECT SJ_SICOSS_TIPO_EMPLEADOR FROM TABLA_CUITS " &
                "WHERE REGISTRO = " & registro, m_cnn)
                Dim dr As SqlDataReader = m_command.ExecuteReader
                dr.Read()
                If Not dr.Item(0) Is DBNull.Value Then
                    SELECT_SICOSS_TIPO_EMPLEADOR = CShort(dr.Item(0))
                Else
                    SELECT_SICOSS_TIPO_EMPLEADOR = Short.MinValue
                End If
                dr.Close()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Returns the default condition code, or Short.MinValue while
    ''' UPDATE_SICOSS_VALORES_POR_DEFECTO has not yet filled the column.
    ''' </summary>
    Public Shared Function SELECT_SICOSS_DEFAULT_CODIGO_CONDICION(ByVal registro As Integer) As Short
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Using m_command As SqlCommand = New SqlCommand("SELECT SJ_SICOSS_DEFAULT_CODIGO_CONDICION FROM TABLA_CUITS " &
                "WHERE REGISTRO = " & registro, m_cnn)
                Dim dr As SqlDataReader = m_command.ExecuteReader
                dr.Read()
                If Not dr.Item(0) Is DBNull.Value Then
                    SELECT_SICOSS_DEFAULT_CODIGO_CONDICION = CShort(dr.Item(0))
                Else
                    SELECT_SICOSS_DEFAULT_CODIGO_CONDICION = Short.MinValue
                End If
                dr.Close()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Returns the default contract code, or Short.MinValue for NULL.
    ''' </summary>
    Public Shared Function SELECT_SICOSS_DEFAULT_CODIGO_CONTRATACION(ByVal registro As Integer) As Short
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Using m_command As SqlCommand = New SqlCommand("SELECT SJ_SICOSS_DEFAULT_CODIGO_CONTRATACION FROM TABLA_CUITS " &
                "WHERE REGISTRO = " & registro, m_cnn)
                Dim dr As SqlDataReader = m_command.ExecuteReader
                dr.Read()
                If Not dr.Item(0) Is DBNull.Value Then
                    SELECT_SICOSS_DEFAULT_CODIGO_CONTRATACION = CShort(dr.Item(0))
                Else
                    SELECT_SICOSS_DEFAULT_CODIGO_CONTRATACION = Short.MinValue
                End If
                dr.Close()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Returns the default SINIESTRADO code, or Short.MinValue for NULL.
    ''' </summary>
    Public Shared Function SELECT_SICOSS_DEFAULT_CODIGO_SINIESTRADO(ByVal registro As Integer) As Short
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Using m_command As SqlCommand = New SqlCommand("SELECT SJ_SICOSS_DEFAULT_CODIGO_SINIESTRADO FROM TABLA_CUITS " &
                "WHERE REGISTRO = " & registro, m_cnn)
                Dim dr As SqlDataReader = m_command.ExecuteReader
                dr.Read()
                If Not dr.Item(0) Is DBNull.Value Then
                    SELECT_SICOSS_DEFAULT_CODIGO_SINIESTRADO = CShort(dr.Item(0))
                Else
                    SELECT_SICOSS_DEFAULT_CODIGO_SINIESTRADO = Short.MinValue
                End If
                dr.Close()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Returns the default activity code, or Short.MinValue for NULL.
    ''' </summary>
    Public Shared Function SELECT_SICOSS_DEFAULT_CODIGO_ACTIVIDAD(ByVal registro As Integer) As Short
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Using m_command As SqlCommand = New SqlCommand("SELECT SJ_SICOSS_DEFAULT_CODIGO_ACTIVIDAD FROM TABLA_CUITS " &
                "WHERE REGISTRO = " & registro, m_cnn)
                Dim dr As SqlDataReader = m_command.ExecuteReader
                dr.Read()
                If Not dr.Item(0) Is DBNull.Value Then
                    SELECT_SICOSS_DEFAULT_CODIGO_ACTIVIDAD = CShort(dr.Item(0))
                Else
                    SELECT_SICOSS_DEFAULT_CODIGO_ACTIVIDAD = Short.MinValue
                End If
                dr.Close()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Returns the default SICOSS locality, or an empty string while the column is NULL, through
    ''' DBNull.ToString.
    ''' </summary>
    Public Shared Function SELECT_SICOSS_DEFAULT_LOCALIDAD(ByVal registro As Integer) As String
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Using m_command As SqlCommand = New SqlCommand("SELECT SJ_SICOSS_DEFAULT_LOCALIDAD FROM TABLA_CUITS " &
                "WHERE REGISTRO = " & registro, m_cnn)
                Dim dr As SqlDataReader = m_command.ExecuteReader
                dr.Read()
                SELECT_SICOSS_DEFAULT_LOCALIDAD = dr.Item(0).ToString
                dr.Close()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Returns the default OBRA_SOCIAL code as text, or an empty string for NULL. The column holds
    ''' up to 15 characters.
    ''' </summary>
    Public Shared Function SELECT_SICOSS_DEFAULT_CODIGO_OBRA_SOCIAL(ByVal registro As Integer) As String
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Using m_command As SqlCommand = New SqlCommand("SELECT SJ_SICOSS_DEFAULT_CODIGO_OBRA_SOCIAL FROM TABLA_CUITS " &
                "WHERE REGISTRO = " & registro, m_cnn)
                Dim dr As SqlDataReader = m_command.ExecuteReader
                dr.Read()
                SELECT_SICOSS_DEFAULT_CODIGO_OBRA_SOCIAL = dr.Item(0).ToString
                dr.Close()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Returns the TRABAJADOR_CONVENCIONADO default as a Boolean, with False for NULL, so an unset
    ''' value and an explicit False look the same.
    ''' </summary>
    Public Shared Function SELECT_SICOSS_DEFAULT_TRABAJADOR_CONVENCIONADO(ByVal registro As Integer) As Boolean
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Using m_command As SqlCommand = New SqlCommand("SELECT SJ_SICOSS_DEFAULT_TRABAJADOR_CONVENCIONADO FROM TABLA_CUITS " &
                "WHERE REGISTRO = " & registro, m_cnn)
                Dim dr As SqlDataReader = m_command.ExecuteReader
                dr.Read()
                If Not dr.Item(0) Is DBNull.Value Then
                    SELECT_SICOSS_DEFAULT_TRABAJADOR_CONVENCIONADO = CBool(dr.Item(0))
                Else
                    SELECT_SICOSS_DEFAULT_TRABAJADOR_CONVENCIONADO = False
                End If
                dr.Close()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Returns the SCVO default as a Boolean; as with the previous getter, NULL reads as False.
    ''' </summary>
    Public Shared Function SELECT_SICOSS_DEFAULT_SCVO(ByVal registro As Integer) As Boolean
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Using m_command As SqlCommand = New SqlCommand("SELECT SJ_SICOSS_DEFAULT_SCVO FROM TABLA_CUITS " &
                "WHERE REGISTRO = " & registro, m_cnn)
                Dim dr As SqlDataReader = m_command.ExecuteReader
                dr.Read()
                If Not dr.Item(0) Is DBNull.Value Then
                    SELECT_SICOSS_DEFAULT_SCVO = CBool(dr.Item(0))
                Else
                    SELECT_SICOSS_DEFAULT_SCVO = False
                End If
                dr.Close()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Stores the CM fiscal treatment. The Nulo member is written as NULL rather than as its
    ''' number. SELECT_LI_TIPO_TRATAMIENTO_FISCAL_CM returns Nulo for NULL, so this sentinel
    ''' round-trips.
    ''' </summary>
    Public Shared Sub UPDATE_LI_TIPO_TRATAMIENTO_FISCAL_CM(ByVal registro As Integer, ByVal li_tipo_tratamiento_fiscal_cm As mLI_TIPOS.LI_TiposTratamientoFiscalCMENUM)
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Dim sSQL As String = "UPDATE TABLA_CUITS " &
                "SET LI_TIPO_TRATAMIENTO_FISCAL_CM = @LI_TIPO_TRATAMIENTO_FISCAL_CM WHERE REGISTRO = " & registro
            Using m_command As SqlCommand = New SqlCommand(sSQL, m_cnn)
                If Not li_tipo_tratamiento_fiscal_cm = mLI_TIPOS.LI_TiposTratamientoFiscalCMENUM.Nulo Then
                    m_command.Parameters.AddWithValue("@LI_TIPO_TRATAMIENTO_FISCAL_CM", li_tipo_tratamiento_fiscal_cm)
                Else
                    m_command.Parameters.AddWithValue("@LI_TIPO_TRATAMIENTO_FISCAL_CM", System.DBNull.Value)
                End If
                m_command.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Returns the receipt format as a raw Short, with Short.MinValue for NULL. TIPO_FORMATO_RECIBO
    ''' reads the same column as the enum, with Indefinido for NULL.
    ''' </summary>
    Public Shared Function SJ_TIPO_FORMATO_RECIBO(ByVal registro As Integer) As Short
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Using m_command As SqlCommand = New SqlCommand("SELECT SJ_TIPO_FORMATO_RECIBO FROM TABLA_CUITS " &
                "WHERE REGISTRO = " & registro, m_cnn)
                Dim dr As SqlDataReader = m_command.ExecuteReader
                dr.Read()
                If Not dr.Item(0) Is DBNull.Value Then
                    SJ_TIPO_FORMATO_RECIBO = CShort(dr.Item(0))
                Else
                    SJ_TIPO_FORMATO_RECIBO = Short.MinValue
                End If
                dr.Close()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Returns the CM fiscal treatment: a stored TINYINT converts to the enum by number, and NULL
    ''' gives Nulo. INSERT writes Normal, so Nulo appears only after
    ''' UPDATE_LI_TIPO_TRATAMIENTO_FISCAL_CM has stored it.
    ''' </summary>
    Public Shared ReadOnly Property SELECT_LI_TIPO_TRATAMIENTO_FISCAL_CM(ByVal registro As Integer) As mLI_TIPOS.LI_TiposTratamientoFiscalCMENUM
        Get
            Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
                m_cnn.Open()
                Using m_command As SqlCommand = New SqlCommand("SELECT LI_TIPO_TRATAMIENTO_FISCAL_CM FROM TABLA_CUITS " &
                "WHERE REGISTRO = " & registro, m_cnn)
                    Dim dr As SqlDataReader = m_command.ExecuteReader
                    dr.Read()
                    If Not dr.Item(0) Is DBNull.Value Then
                        SELECT_LI_TIPO_TRATAMIENTO_FISCAL_CM = CByte(dr.Item(0))
                    Else
                        SELECT_LI_TIPO_TRATAMIENTO_FISCAL_CM = mLI_TIPOS.LI_TiposTratamientoFiscalCMENUM.Nulo
                    End If
                    dr.Close()
                End Using
            End Using
        End Get
    End Property

    ''' <summary>
    ''' Returns SJ_DEJOS_CONCEPTO_NO_REMUNERATIVO, or Short.MinValue (-32768) for NULL, widened to
    ''' the Integer return type. The column is INT, but the value passes through CShort, so it must
    ''' lie between -32768 and 32767 to convert.
    ''' </summary>
    Public Shared Function SELECT_DEJOS_CONCEPTO_NO_REMUNERATIVO(ByVal registro As Integer) As Integer
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Using m_command As SqlCommand = New SqlCommand("SELECT SJ_DEJOS_CONCEPTO_NO_REMUNERATIVO FROM TABLA_CUITS " &
                "WHERE REGISTRO = " & registro, m_cnn)
                Dim dr As SqlDataReader = m_command.ExecuteReader
                dr.Read()
                If Not dr.Item(0) Is DBNull.Value Then
                    SELECT_DEJOS_CONCEPTO_NO_REMUNERATIVO = CShort(dr.Item(0))
                Else
                    SELECT_DEJOS_CONCEPTO_NO_REMUNERATIVO = Short.MinValue
                End If
                dr.Close()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Stores the concept number in SJ_DEJOS_CONCEPTO_NO_REMUNERATIVO; the getter above describes
    ''' the range that reads back.
    ''' </summary>
    Public Shared Sub UPDATE_DEJOS_CONCEPTO_NO_REMUNERATIVO(ByVal registro As Integer, ByVal dejos_concepto_no_remunerativos As Integer)
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Dim sSQL As String = "UPDATE TABLA_CUITS " &
                "SET SJ_DEJOS_CONCEPTO_NO_REMUNERATIVO = @SJ_DEJOS_CONCEPTO_NO_REMUNERATIVO WHERE REGISTRO = " & registro
            Using m_command As SqlCommand = New SqlCommand(sSQL, m_cnn)
                m_command.Parameters.AddWithValue("@SJ_DEJOS_CONCEPTO_NO_REMUNERATIVO", dejos_concepto_no_remunerativos)
                m_command.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Returns SJ_NUMERO_EMPLEADOR_NACION_SEGUROS, or an empty string for NULL.
    ''' </summary>
    Public Shared Function SELECT_NUMERO_EMPLEADOR_NACION_SEGUROS(ByVal registro As Integer) As String
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Using m_command As SqlCommand = New SqlCommand("SELECT SJ_NUMERO_EMPLEADOR_NACION_SEGUROS FROM TABLA_CUITS " &
                "WHERE REGISTRO = " & registro, m_cnn)
                Dim dr As SqlDataReader = m_command.ExecuteReader
                dr.Read()
                SELECT_NUMERO_EMPLEADOR_NACION_SEGUROS = dr.Item(0).ToString
                dr.Close()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Stores that employer number on its own connection; the column holds up to 10 characters.
    ''' </summary>
    Public Shared Sub UPDATE_NUMERO_EMPLEADOR_NACION_SEGUROS(ByVal registro As Integer, ByVal codigo_empleador_nacion_seguros As String)
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Dim sSQL As String = "UPDATE TABLA_CUITS " &
                "SET SJ_NUMERO_EMPLEADOR_NACION_SEGUROS = @SJ_NUMERO_EMPLEADOR_NACION_SEGUROS WHERE REGISTRO = " & registro
            Using m_command As SqlCommand = New SqlCommand(sSQL, m_cnn)
                m_command.Parameters.AddWithValue("@SJ_NUMERO_EMPLEADOR_NACION_SEGUROS", codigo_empleador_nacion_seguros)
                m_command.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Returns the receipt format as the enum. The SMALLINT is narrowed with CShort and cast by
    ''' value, so a stored number with no matching member passes through as that number, and NULL
    ''' gives Indefinido.
    ''' </summary>
    Public Shared ReadOnly Property TIPO_FORMATO_RECIBO(ByVal registro As Integer) As mSJ_TIPOS.SJ_TiposformatoReciboENUM
        Get
            Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
                m_cnn.Open()
                Using m_command As SqlCommand = New SqlCommand("SELECT SJ_TIPO_FORMATO_RECIBO FROM TABLA_CUITS " &
                        "WHERE REGISTRO = " & registro, m_cnn)
                    Dim dr As SqlDataReader = m_command.ExecuteReader
                    dr.Read()
                    If Not dr.Item(0) Is DBNull.Value Then
                        TIPO_FORMATO_RECIBO = CType(CShort(dr.Item(0)), mSJ_TIPOS.SJ_TiposformatoReciboENUM)
                    Else
                        TIPO_FORMATO_RECIBO = mSJ_TIPOS.SJ_TiposformatoReciboENUM.Indefinido
                    End If
                    dr.Close()
                End Using
            End Using
        End Get
    End Property

    ''' <summary>
    ''' Reads and writes MAIL_DESTINO in PARAMETROS, not TABLA_CUITS, and takes no REGISTRO, so it
    ''' holds one value for the whole database. The getter reads the first row returned and gives an
    ''' empty string for NULL or an empty table. The setter's UPDATE has no WHERE clause, so it
    ''' changes every row of PARAMETROS, and changes nothing when the table is empty.
    ''' </summary>
    Public Shared Property MAIL_DESTINO As String
        Get
            Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
                m_cnn.Open()
                Using m_command As SqlCommand = New SqlCommand("SELECT MAIL_DESTINO FROM PARAMETROS", m_cnn)
                    Dim dr As SqlDataReader = m_command.ExecuteReader
                    If dr.Read Then
                        If Not IsDBNull(dr.Item(0)) Then
                            Return dr.Item(0).ToString
                        Else
                            Return ""
                        End If
                    Else
                        Return ""
                    End If
                End Using
            End Using
        End Get
        Set(ByVal Value As String)
            Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
                m_cnn.Open()
                Using m_command As SqlCommand = New SqlCommand("UPDATE PARAMETROS SET MAIL_DESTINO = @MAIL_DESTINO", m_cnn)
                    m_command.Parameters.AddWithValue("@MAIL_DESTINO", Value)
                    m_command.ExecuteNonQuery()
                End Using
            End Using
        End Set
    End Property

    ''' <summary>
    ''' Returns the school-year setting, or Short.MinValue for NULL; the column is read by name.
    ''' </summary>
    Public Shared ReadOnly Property SJ_ANIO_LECTIVO(ByVal registro As Integer) As Short
        Get
            Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
                m_cnn.Open()
                Using m_command As SqlCommand = New SqlCommand("SELECT SJ_ANIO_LECTIVO FROM TABLA_CUITS " &
                        "WHERE REGISTRO = " & registro, m_cnn)
                    Dim dr As SqlDataReader = m_command.ExecuteReader
                    dr.Read()
                    If Not dr.Item("SJ_ANIO_LECTIVO") Is DBNull.Value Then
                        SJ_ANIO_LECTIVO = CShort(dr.Item("SJ_ANIO_LECTIVO"))
                    Else
                        SJ_ANIO_LECTIVO = Short.MinValue
                    End If
                    dr.Close()
                End Using
            End Using
        End Get
    End Property

    ''' <summary>
    ''' Returns SJ_CONSTANCIA_FINALIZACION converted with CBool. INSERT does not set this column.
    ''' </summary>
    Public Shared ReadOnly Property SJ_CONSTANCIA_FINALIZACION(ByVal registro As Integer) As Boolean
        Get
            Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
                m_cnn.Open()
                Using m_command As SqlCommand = New SqlCommand("SELECT SJ_CONSTANCIA_FINALIZACION FROM TABLA_CUITS " &
                        "WHERE REGISTRO = " & registro, m_cnn)
                    Dim dr As SqlDataReader = m_command.ExecuteReader
                    dr.Read()
                    SJ_CONSTANCIA_FINALIZACION = CBool(dr.Item("SJ_CONSTANCIA_FINALIZACION"))
                    dr.Close()
                End Using
            End Using
        End Get
    End Property

    ''' <summary>
    ''' Returns SJ_EDAD_HIJO_SE, or 0 when the REGISTRO has no row.
    ''' </summary>
    Public Shared ReadOnly Property SJ_EDAD_HIJO_SE(ByVal registro As Integer) As Short
        Get
            SJ_EDAD_HIJO_SE = 0
            Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
                m_cnn.Open()
                Using m_command As SqlCommand = New SqlCommand("SELECT SJ_EDAD_HIJO_SE FROM TABLA_CUITS " &
                        "WHERE REGISTRO = " & registro, m_cnn)
                    Dim dr As SqlDataReader = m_command.ExecuteReader
                    If dr.Read Then
                        SJ_EDAD_HIJO_SE = CShort(dr.Item(0))
                    Else
                        SJ_EDAD_HIJO_SE = 0
                    End If
                    dr.Close()
                End Using
            End Using
        End Get
    End Property

    ''' <summary>
    ''' Returns the bank agreement number, or an empty string for NULL.
    ''' </summary>
    Public Shared Function SELECT_SJ_NUMERO_CONVENIO_BANCO(ByVal registro As Integer) As String
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Using m_command As SqlCommand = New SqlCommand("SELECT SJ_NUMERO_CONVENIO_BANCO FROM TABLA_CUITS " &
                "WHERE REGISTRO = @REGISTRO", m_cnn)
                m_command.Parameters.AddWithValue("@REGISTRO", registro)
                SELECT_SJ_NUMERO_CONVENIO_BANCO = m_command.ExecuteScalar.ToString
            End Using
        End Using
    End Function

    Public Shared Sub UPDATE_SJ_NUMERO_CONVENIO_BANCO(ByVal trs As SqlTransaction, ByVal registro As Integer, ByVal numero_convenio_banco As String)
        Using m_command As SqlCommand = New SqlCommand("UPDATE TABLA_CUITS " &
                                                       "SET SJ_NUMERO_CONVENIO_BANCO = @SJ_NUMERO_CONVENIO " &
                                                       "WHERE REGISTRO = @REGISTRO", trs.Connection, trs)
            m_command.Parameters.AddWithValue("@REGISTRO", registro)
            m_command.Parameters.AddWithValue("@SJ_NUMERO_CONVENIO", numero_convenio_banco)
            m_command.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Returns SJ_EDAD_HIJO_CE, or 0 when the REGISTRO has no row.
    ''' </summary>
    Public Shared ReadOnly Property SJ_EDAD_HIJO_CE(ByVal registro As Integer) As Short
        Get
            SJ_EDAD_HIJO_CE = 0
            Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
                m_cnn.Open()
                Using m_command As SqlCommand = New SqlCommand("SELECT SJ_EDAD_HIJO_CE FROM TABLA_CUITS " &
                    "WHERE REGISTRO = " & registro, m_cnn)
                    Dim dr As SqlDataReader = m_command.ExecuteReader
                    If dr.Read Then
                        SJ_EDAD_HIJO_CE = CShort(dr.Item(0))
                    Else
                        SJ_EDAD_HIJO_CE = 0
                    End If
                End Using
            End Using
        End Get
    End Property

    ''' <summary>
    ''' Returns SJ_EDAD_ESCOLARIDAD_INFERIOR, or 0 when no row matches. Its pair,
    ''' SJ_EDAD_ESCOLARIDAD_SUPERIOR, runs a separate query, so reading both takes two round trips.
    ''' </summary>
    Public Shared ReadOnly Property SJ_EDAD_ESCOLARIDAD_INFERIOR(ByVal registro As Integer) As Short
        Get
            SJ_EDAD_ESCOLARIDAD_INFERIOR = 0
            Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
                m_cnn.Open()
                Using m_command As SqlCommand = New SqlCommand("SELECT SJ_EDAD_ESCOLARIDAD_INFERIOR FROM TABLA_CUITS " &
                    "WHERE REGISTRO = " & registro, m_cnn)
                    Dim dr As SqlDataReader = m_command.ExecuteReader
                    If dr.Read Then
                        SJ_EDAD_ESCOLARIDAD_INFERIOR = CShort(dr.Item(0))
                    Else
                        SJ_EDAD_ESCOLARIDAD_INFERIOR = 0
                    End If
                End Using
            End Using
        End Get
    End Property

    ''' <summary>
    ''' Returns SJ_EDAD_ESCOLARIDAD_SUPERIOR, or 0 when no row matches.
    ''' </summary>
    Public Shared ReadOnly Property SJ_EDAD_ESCOLARIDAD_SUPERIOR(ByVal registro As Integer) As Short
        Get
            SJ_EDAD_ESCOLARIDAD_SUPERIOR = 0
            Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
                m_cnn.Open()
                Using m_command As SqlCommand = New SqlCommand("SELECT SJ_EDAD_ESCOLARIDAD_SUPERIOR FROM TABLA_CUITS " &
                    "WHERE REGISTRO = " & registro, m_cnn)
                    Dim dr As SqlDataReader = m_command.ExecuteReader
                    If dr.Read Then
                        SJ_EDAD_ESCOLARIDAD_SUPERIOR = CShort(dr.Item(0))
                    Else
                        SJ_EDAD_ESCOLARIDAD_SUPERIOR = 0
                    End If
                End Using
            End Using
        End Get
    End Property

    ''' <summary>
    ''' Returns SJ_EDAD_GENERA_FN_DESDE, or 0 when no row matches; SJ_EDAD_GENERA_FN_HASTA below is
    ''' read the same way.
    ''' </summary>
    Public Shared ReadOnly Property SJ_EDAD_GENERA_FN_DESDE(ByVal registro As Integer) As Short
        Get
            SJ_EDAD_GENERA_FN_DESDE = 0
            Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
                m_cnn.Open()
                Using m_command As SqlCommand = New SqlCommand("SELECT SJ_EDAD_GENERA_FN_DESDE FROM TABLA_CUITS " &
                    "WHERE REGISTRO = " & registro, m_cnn)
                    Dim dr As SqlDataReader = m_command.ExecuteReader
                    If dr.Read Then
                        SJ_EDAD_GENERA_FN_DESDE = CShort(dr.Item(0))
                    Else
                        SJ_EDAD_GENERA_FN_DESDE = 0
                    End If
                End Using
            End Using
        End Get
    End Property

    ''' <summary>
    ''' Returns SJ_EDAD_GENERA_FN_HASTA, or 0 when no row matches.
    ''' </summary>
    Public Shared ReadOnly Property SJ_EDAD_GENERA_FN_HASTA(ByVal registro As Integer) As Short
        Get
            SJ_EDAD_GENERA_FN_HASTA = 0
            Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
                m_cnn.Open()
                Using m_command As SqlCommand = New SqlCommand("SELECT SJ_EDAD_GENERA_FN_HASTA FROM TABLA_CUITS " &
                    "WHERE REGISTRO = " & registro, m_cnn)
                    Dim dr As SqlDataReader = m_command.ExecuteReader
                    If dr.Read Then
                        SJ_EDAD_GENERA_FN_HASTA = CShort(dr.Item(0))
                    Else
                        SJ_EDAD_GENERA_FN_HASTA = 0
                    End If
                End Using
            End Using
        End Get
    End Property

    ''' <summary>
    ''' Returns SJ_EDAD_COBRA_FN_NO_ESTUDIA, or 0 when no row matches.
    ''' </summary>
    Public Shared ReadOnly Property SJ_EDAD_COBRA_FN_NO_ESTUDIA(ByVal registro As Integer) As Short
        Get
            SJ_EDAD_COBRA_FN_NO_ESTUDIA = 0
            Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
                m_cnn.Open()
                Using m_command As SqlCommand = New SqlCommand("SELECT SJ_EDAD_COBRA_FN_NO_ESTUDIA FROM TABLA_CUITS " &
                    "WHERE REGISTRO = " & registro, m_cnn)
                    Dim dr As SqlDataReader = m_command.ExecuteReader
                    If dr.Read Then
                        SJ_EDAD_COBRA_FN_NO_ESTUDIA = CShort(dr.Item(0))
                    Else
                        SJ_EDAD_COBRA_FN_NO_ESTUDIA = 0
                    End If
                End Using
            End Using
        End Get
    End Property

    ''' <summary>
    ''' Returns SJ_EDAD_COBRA_FN_ESTUDIA, or 0 when no row matches.
    ''' </summary>
    Public Shared ReadOnly Property SJ_EDAD_COBRA_FN_ESTUDIA(ByVal registro As Integer) As Short
        Get
            SJ_EDAD_COBRA_FN_ESTUDIA = 0
            Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
                m_cnn.Open()
                Using m_command As SqlCommand = New SqlCommand("SELECT SJ_EDAD_COBRA_FN_ESTUDIA FROM TABLA_CUITS " &
                    "WHERE REGISTRO = " & registro, m_cnn)
                    Dim dr As SqlDataReader = m_command.ExecuteReader
                    If dr.Read Then
                        SJ_EDAD_COBRA_FN_ESTUDIA = CShort(dr.Item(0))
                    Else
                        SJ_EDAD_COBRA_FN_ESTUDIA = 0
                    End If
                End Using
            End Using
        End Get
    End Property

    ''' <summary>
    ''' Returns the employer type as a Byte, with 0 for both NULL and a missing row;
    ''' SELECT_SICOSS_TIPO_EMPLEADOR returns Short.MinValue for NULL instead. CByte needs the stored
    ''' SMALLINT to lie between 0 and 255.
    ''' </summary>
    Public Shared ReadOnly Property SJ_SICOSS_TIPO_EMPLEADOR(ByVal registro As Integer) As Byte
        Get
            SJ_SICOSS_TIPO_EMPLEADOR = 0
            Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
                m_cnn.Open()
                Using m_command As SqlCommand = New SqlCommand("SELECT SJ_SICOSS_TIPO_EMPLEADOR FROM TABLA_CUITS " &
                    "WHERE REGISTRO = " & registro, m_cnn)
                    Dim dr As SqlDataReader = m_command.ExecuteReader
                    If dr.Read Then
                        If Not dr.Item(0) Is DBNull.Value Then
                            SJ_SICOSS_TIPO_EMPLEADOR = CByte(dr.Item(0))
                        Else
                            SJ_SICOSS_TIPO_EMPLEADOR = 0
                        End If
                    Else
                        SJ_SICOSS_TIPO_EMPLEADOR = 0
                    End If
                    dr.Close()
                End Using
            End Using
        End Get
    End Property

    ''' <summary>
    ''' Returns TIPO_PERSONA by casting the column value to the enum.
    ''' </summary>
    Public Shared ReadOnly Property TIPO_PERSONA(ByVal registro As Integer) As mLI_TIPOS.LI_TiposPersonaEnum
        Get
            Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
                m_cnn.Open()
                Using m_command As SqlCommand = New SqlCommand("SELECT TIPO_PERSONA FROM TABLA_CUITS " &
                    "WHERE REGISTRO = " & registro, m_cnn)
                    Dim dr As SqlDataReader = m_command.ExecuteReader
                    dr.Read()
                    TIPO_PERSONA = CType(dr.Item(0), mLI_TIPOS.LI_TiposPersonaEnum)
                    dr.Close()
                End Using
            End Using
        End Get
    End Property

    ''' <summary>
    ''' Returns LI_IMPUTACION_CONTABLE. The BIT arrives as a Boolean object and converts on
    ''' assignment; INSERT writes False.
    ''' </summary>
    Public Shared Function SELECT_LI_IMPUTACION_CONTABLE(ByVal registro As Integer) As Boolean
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Using m_command As SqlCommand = New SqlCommand("SELECT LI_IMPUTACION_CONTABLE FROM TABLA_CUITS " &
                "WHERE REGISTRO = " & registro, m_cnn)
                SELECT_LI_IMPUTACION_CONTABLE = m_command.ExecuteScalar
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Transaction-bound counterpart of UPDATE_SICOSS_TIPO_EMPLEADOR: the change commits or rolls
    ''' back with the caller's other statements.
    ''' </summary>
    Public Shared Sub UPDATE_TIPO_SJ_SICOSS_TIPO_EMPLEADOR(ByVal trs As SqlTransaction, ByVal registro As Integer, ByVal tipo_empleador As Short)
        Dim sSQL As String = "UPDATE TABLA_CUITS " &
            "SET SJ_SICOSS_TIPO_EMPLEADOR = @SJ_SICOSS_TIPO_EMPLEADOR WHERE REGISTRO = " & registro
        Using m_command As SqlCommand = New SqlCommand(sSQL, trs.Connection, trs)
            m_command.Parameters.AddWithValue("@SJ_SICOSS_TIPO_EMPLEADOR", tipo_empleador)
            m_command.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Stores the receipt format enum; AddWithValue sends its numeric value into the SMALLINT
    ''' column.
    ''' </summary>
    Public Shared Sub UPDATE_TIPO_FORMATO_RECIBO(ByVal registro As Integer, ByVal tipo_formato_recibo As mSJ_TIPOS.SJ_TiposformatoReciboENUM)
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Dim sSQL As String = "UPDATE TABLA_CUITS " &
                "SET SJ_TIPO_FORMATO_RECIBO = @SJ_TIPO_FORMATO_RECIBO WHERE REGISTRO = " & registro
            Using m_command As SqlCommand = New SqlCommand(sSQL, m_cnn)
                m_command.Parameters.AddWithValue("@SJ_TIPO_FORMATO_RECIBO", tipo_formato_recibo)
                m_command.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Returns SJ_TIPO_FORMATO_LIBRO_SUELDOS converted to the enum by number; INSERT writes
    ''' Vertical.
    ''' </summary>
    Public Shared Function SELECT_SJ_TIPO_FORMATO_LIBRO_SUELDOS(ByVal registro As Integer) As mSJ_TIPOS.SJ_TiposFormatoLibroSueldosENUM
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Using m_command As SqlCommand = New SqlCommand("SELECT SJ_TIPO_FORMATO_LIBRO_SUELDOS FROM TABLA_CUITS " &
                "WHERE REGISTRO = @REGISTRO", m_cnn)
                m_command.Parameters.AddWithValue("@REGISTRO", registro)
                SELECT_SJ_TIPO_FORMATO_LIBRO_SUELDOS = CShort(m_command.ExecuteScalar)
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Stores the IVA book format enum by its number in the TINYINT column.
    ''' </summary>
    Public Shared Sub UPDATE_LI_TIPO_FORMATO_LIBRO_IVA(ByVal registro As Integer, ByVal tipo_formato_libro_iva As mSJ_TIPOS.LI_TiposformatoLibroIVAENUM)
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Dim sSQL As String = "UPDATE TABLA_CUITS " &
                "SET LI_TIPO_FORMATO_LIBRO_IVA = @LI_TIPO_FORMATO_LIBRO_IVA WHERE REGISTRO = " & registro
            Using m_command As SqlCommand = New SqlCommand(sSQL, m_cnn)
                m_command.Parameters.AddWithValue("@LI_TIPO_FORMATO_LIBRO_IVA", tipo_formato_libro_iva)
                m_command.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Returns the IVA book format; CByte narrows the TINYINT and the number converts to the enum.
    ''' INSERT writes General.
    ''' </summary>
    Public Shared Function SELECT_LI_TIPO_FORMATO_LIBRO_IVA(ByVal registro As Integer) As mSJ_TIPOS.LI_TiposformatoLibroIVAENUM
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Using m_command As SqlCommand = New SqlCommand("SELECT LI_TIPO_FORMATO_LIBRO_IVA FROM TABLA_CUITS " &
                "WHERE REGISTRO = @REGISTRO", m_cnn)
                m_command.Parameters.AddWithValue("@REGISTRO", registro)
                SELECT_LI_TIPO_FORMATO_LIBRO_IVA = CByte(m_command.ExecuteScalar)
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Stores the SJ_TIPO_FORMATO_LIBRO_SUELDOS enum by its number.
    ''' </summary>
    Public Shared Sub UPDATE_SJ_TIPO_FORMATO_LIBRO_SUELDOS(ByVal registro As Integer, ByVal tipo_formato_libro_sueldos As mSJ_TIPOS.SJ_TiposFormatoLibroSueldosENUM)
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Dim sSQL As String = "UPDATE TABLA_CUITS " &
                "SET SJ_TIPO_FORMATO_LIBRO_SUELDOS = @SJ_TIPO_FORMATO_LIBRO_SUELDOS WHERE REGISTRO = " & registro
            Using m_command As SqlCommand = New SqlCommand(sSQL, m_cnn)
                m_command.Parameters.AddWithValue("@SJ_TIPO_FORMATO_LIBRO_SUELDOS", tipo_formato_libro_sueldos)
                m_command.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Returns the ICL IVA percentage, or 0 while the column is NULL. Every row INSERT creates
    ''' stays NULL here until UPDATE_LI_PORCENTAJE_ICL_IVA stores a value.
    ''' </summary>
    Public Shared Function SELECT_LI_PORCENTAJE_ICL_IVA(ByVal registro As Integer) As Decimal
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Using m_command As SqlCommand = New SqlCommand("SELECT LI_PORCENTAJE_ICL_IVA FROM TABLA_CUITS " &
                "WHERE REGISTRO = @REGISTRO", m_cnn)
                m_command.Parameters.AddWithValue("@REGISTRO", registro)
                Dim dr As SqlDataReader = m_command.ExecuteReader
                dr.Read()
                Dim porcentaje As Decimal
                If Not dr.Item(0) Is DBNull.Value Then
                    porcentaje = CDec(dr.Item(0))
                Else
                    porcentaje = 0
                End If
                dr.Close()
                Return porcentaje
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Returns the ICL Ganancias percentage, or 0 for NULL, which is the state INSERT leaves.
    ''' </summary>
    Public Shared Function SELECT_LI_PORCENTAJE_ICL_GANANCIAS(ByVal registro As Integer) As Decimal
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Using m_command As SqlCommand = New SqlCommand("SELECT LI_PORCENTAJE_ICL_GANANCIAS FROM TABLA_CUITS " &
                "WHERE REGISTRO = @REGISTRO", m_cnn)
                m_command.Parameters.AddWithValue("@REGISTRO", registro)
                Dim dr As SqlDataReader = m_command.ExecuteReader
                dr.Read()
                Dim porcentaje As Decimal
                If Not dr.Item(0) Is DBNull.Value Then
                    porcentaje = CDec(dr.Item(0))
                Else
                    porcentaje = 0
                End If
                dr.Close()
                Return porcentaje
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Returns LI_CODIGO_COMBUSTIBLE, or an empty string for NULL, which is the state INSERT
    ''' leaves.
    ''' </summary>
    Public Shared Function SELECT_LI_CODIGO_COMBUSTIBLE(ByVal registro As Integer) As String
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Using m_command As SqlCommand = New SqlCommand("SELECT LI_CODIGO_COMBUSTIBLE FROM TABLA_CUITS " &
                "WHERE REGISTRO = @REGISTRO", m_cnn)
                m_command.Parameters.AddWithValue("@REGISTRO", registro)
                SELECT_LI_CODIGO_COMBUSTIBLE = m_command.ExecuteScalar.ToString
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Stores LI_CODIGO_COMBUSTIBLE; the column holds up to 12 characters.
    ''' </summary>
    Public Shared Sub UPDATE_LI_CODIGO_COMBUSTIBLE(ByVal registro As Integer, ByVal li_codigo_combustible As String)
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Dim sSQL As String = "UPDATE TABLA_CUITS " &
                "SET LI_CODIGO_COMBUSTIBLE = @LI_CODIGO_COMBUSTIBLE WHERE REGISTRO = " & registro
            Using m_command As SqlCommand = New SqlCommand(sSQL, m_cnn)
                m_command.Parameters.AddWithValue("@LI_CODIGO_COMBUSTIBLE", li_codigo_combustible)
                m_command.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Returns SJ_GANANCIAS_CALCULAR as a Boolean; INSERT writes False.
    ''' </summary>
    Public Shared Function SELECT_GANANCIAS_CALCULAR(ByVal registro As Integer) As Boolean
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Using m_command As SqlCommand = New SqlCommand("SELECT SJ_GANANCIAS_CALCULAR FROM TABLA_CUITS " &
                "WHERE REGISTRO = @REGISTRO", m_cnn)
                m_command.Parameters.AddWithValue("@REGISTRO", registro)
                SELECT_GANANCIAS_CALCULAR = m_command.ExecuteScalar
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Replaces the first receipt legend, passing REGISTRO as a parameter.
    ''' </summary>
    Public Shared Sub UPDATE_SJ_LEYENDAS_RECIBO1(ByVal registro As Integer, ByVal leyenda_recibo1 As String)
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Using m_command As SqlCommand = New SqlCommand("UPDATE TABLA_CUITS " &
                "SET SJ_LEYENDA_RECIBO1 = @SJ_LEYENDA_RECIBO1 WHERE REGISTRO = @REGISTRO", m_cnn)
                m_command.Parameters.AddWithValue("@REGISTRO", registro)
                m_command.Parameters.AddWithValue("@SJ_LEYENDA_RECIBO1", leyenda_recibo1)
                m_command.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Replaces the second receipt legend, in the same way as UPDATE_SJ_LEYENDAS_RECIBO1.
    ''' </summary>
    Public Shared Sub UPDATE_SJ_LEYENDAS_RECIBO2(ByVal registro As Integer, ByVal leyenda_recibo2 As String)
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Using m_command As SqlCommand = New SqlCommand("UPDATE TABLA_CUITS " &
                "SET SJ_LEYENDA_RECIBO2 = @SJ_LEYENDA_RECIBO2 WHERE REGISTRO = @REGISTRO", m_cnn)
                m_command.Parameters.AddWithValue("@REGISTRO", registro)
                m_command.Parameters.AddWithValue("@SJ_LEYENDA_RECIBO2", leyenda_recibo2)
                m_command.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Returns the logo bytes from the IMAGE column, or Nothing when none is stored. Callers must
    ''' check for Nothing before building an image from the result.
    ''' </summary>
    Public Shared Function SELECT_LOGOTIPO(ByVal registro As Integer) As Byte()
        SELECT_LOGOTIPO = Nothing
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Using m_command As SqlCommand = New SqlCommand("SELECT LOGOTIPO FROM TABLA_CUITS " &
                "WHERE REGISTRO = @REGISTRO", m_cnn)
                m_command.Parameters.AddWithValue("@REGISTRO", registro)
                Dim dr As SqlDataReader = m_command.ExecuteReader
                dr.Read()
                If Not dr.Item("LOGOTIPO") Is DBNull.Value Then
                    SELECT_LOGOTIPO = CType(dr.Item("LOGOTIPO"), Byte())
                Else
                    SELECT_LOGOTIPO = Nothing
                End If
                dr.Close()
            End Using
        End Using
    End Function

    ' Update logotipo imagen
    Public Shared Sub UPDATE_LOGOTIPO(ByVal registro As Integer, ByVal FileName As String)

        ' Primero leemos la imagen de disco y la almacenamos en
        ' un buffer de tipo byte
        Dim fs As New System.IO.FileStream(FileName, System.IO.FileMode.Open, System.IO.FileAccess.Read)
        ' Loads the whole file into memory and writes it to LOGOTIPO. The file must exist:
        ' FileMode.Open throws otherwise, and no update runs. The array is dimensioned size - 1
        ' because VB array bounds are inclusive, so a 2048-byte file gives logotipo(2047), which
        ' has 2048 elements. An empty file gives a bound of -1, a zero-length array. CInt limits
        ' the size to Integer.MaxValue bytes.
        Dim bytestream As System.IO.FileInfo = New System.IO.FileInfo(FileName)
        Dim size As Long = bytestream.Length
        Dim logotipo(CInt(size) - 1) As Byte
        fs.Read(logotipo, 0, CInt(size))
        fs.Close()
        ' The file is closed before the database is opened, so it is not held open during the
        ' UPDATE.
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Using m_command As SqlCommand = New SqlCommand("UPDATE TABLA_CUITS " &
                                                           "SET LOGOTIPO = @LOGOTIPO WHERE REGISTRO = @REGISTRO", m_cnn)
                m_command.Parameters.AddWithValue("@REGISTRO", registro)
                ' The parameter is declared explicitly as SqlDbType.Image with the array's length,
                ' rather than through AddWithValue, which would infer VarBinary.
                m_command.Parameters.Add("@LOGOTIPO", SqlDbType.Image, logotipo.Length).Value = logotipo
                m_command.ExecuteNonQuery()
            End Using
        End Using

    End Sub


    ''' <summary>
    ''' Clears the logo to NULL, after which SELECT_LOGOTIPO returns Nothing.
    ''' </summary>
    Public Shared Sub DELETE_LOGOTIPO(ByVal registro As Integer)

        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Using m_command As SqlCommand = New SqlCommand("UPDATE TABLA_CUITS " &
                  "SET LOGOTIPO = NULL WHERE REGISTRO = @REGISTRO", m_cnn)
                m_command.Parameters.AddWithValue("@REGISTRO", registro)
                m_command.ExecuteNonQuery()
            End Using
        End Using

    End Sub

    Public Shared Function SELECT_TITULO_LIBRO_SUELDOS(ByVal registro As Integer) As String
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            ' ISNULL turns a NULL title into an empty string on the server, so the scalar is text
            ' rather than DBNull.
            Using m_command As SqlCommand = New SqlCommand("SELECT ISNULL(SJ_TITULO_LIBRO_SUELDOS, '') FROM TABLA_CUITS " &
                "WHERE REGISTRO = @REGISTRO", m_cnn)
                m_command.Parameters.AddWithValue("@REGISTRO", registro)
                SELECT_TITULO_LIBRO_SUELDOS = m_command.ExecuteScalar.ToString
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Stores the title; the column holds up to 128 characters.
    ''' </summary>
    Public Shared Sub UPDATE_SJ_TITULO_LIBRO_SUELDOS(ByVal registro As Integer, ByVal titulo_libro_sueldos As String)
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Using m_command As SqlCommand = New SqlCommand("UPDATE TABLA_CUITS " &
                "SET SJ_TITULO_LIBRO_SUELDOS = @SJ_TITULO_LIBRO_SUELDOS WHERE REGISTRO = @REGISTRO", m_cnn)
                m_command.Parameters.AddWithValue("@REGISTRO", registro)
                m_command.Parameters.AddWithValue("@SJ_TITULO_LIBRO_SUELDOS", titulo_libro_sueldos)
                m_command.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    'Cooperativas
    Public Shared Function SELECT_LI_COOP_NMP(ByVal registro As Integer) As String
        ' Returns LI_COOP_NMP, or an empty string for NULL through DBNull.ToString. INSERT and
        ' UPDATE write it from coop_nmp.
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Using m_command As SqlCommand = New SqlCommand("SELECT LI_COOP_NMP FROM TABLA_CUITS " &
            "WHERE REGISTRO = " & registro, m_cnn)
                SELECT_LI_COOP_NMP = m_command.ExecuteScalar.ToString
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Returns LI_COOP_NMN, following the same pattern as SELECT_LI_COOP_NMP.
    ''' </summary>
    Public Shared Function SELECT_LI_COOP_NMN(ByVal registro As Integer) As String
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Using m_command As SqlCommand = New SqlCommand("SELECT LI_COOP_NMN FROM TABLA_CUITS " &
            "WHERE REGISTRO = " & registro, m_cnn)
                SELECT_LI_COOP_NMN = m_command.ExecuteScalar.ToString
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Stores the IIBB perception percentage in a REAL column, so it keeps about seven significant
    ''' digits.
    ''' </summary>
    Public Shared Sub UPDATE_LI_PORCENTAJE_PERCEPCION_IIBB(ByVal registro As Integer, ByVal porcentaje As Decimal)
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Dim sSQL As String = "UPDATE TABLA_CUITS " &
                "SET LI_PORCENTAJE_PERCEPCION_IIBB = @LI_PORCENTAJE_PERCEPCION_IIBB WHERE REGISTRO = " & registro
            Using m_command As SqlCommand = New SqlCommand(sSQL, m_cnn)
                m_command.Parameters.AddWithValue("@LI_PORCENTAJE_PERCEPCION_IIBB", porcentaje)
                m_command.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Stores the IVA 2100 perception percentage, with the same REAL rounding as the IIBB
    ''' percentage.
    ''' </summary>
    Public Shared Sub UPDATE_LI_PORCENTAJE_PERCEPCION_IVA_2100(ByVal registro As Integer, ByVal porcentaje As Decimal)
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Dim sSQL As String = "UPDATE TABLA_CUITS " &
                "SET LI_PORCENTAJE_PERCEPCION_IVA_2100 = @LI_PORCENTAJE_PERCEPCION_IVA_2100 WHERE REGISTRO = " & registro
            Using m_command As SqlCommand = New SqlCommand(sSQL, m_cnn)
                m_command.Parameters.AddWithValue("@LI_PORCENTAJE_PERCEPCION_IVA_2100", porcentaje)
                m_command.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' The method name carries the same doubled _HISTORICOS suffix as the INSERT placeholder, but
    ''' the column it writes is LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_VENTA_DATOS_HISTORICOS.
    ''' </summary>
    Public Shared Sub UPDATE_LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_VENTA_DATOS_HISTORICOS_HISTORICOS(ByVal registro As Integer, ByVal flag As Boolean)
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Dim sSQL As String = "UPDATE TABLA_CUITS " &
                "SET LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_VENTA_DATOS_HISTORICOS = @LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_VENTA_DATOS_HISTORICOS WHERE REGISTRO = " & registro
            Using m_command As SqlCommand = New SqlCommand(sSQL, m_cnn)
                m_command.Parameters.AddWithValue("@LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_VENTA_DATOS_HISTORICOS", flag)
                m_command.ExecuteNonQuery()
            End Using
        End Using
    End Sub


    ''' <summary>
    ''' Returns the VENTA_DATOS_HISTORICOS flag as a Boolean; INSERT writes False.
    ''' </summary>
    Public Shared Function SELECT_LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_VENTA_DATOS_HISTORICOS(ByVal registro As Integer) As Boolean
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Using m_command As SqlCommand = New SqlCommand("SELECT LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_VENTA_DATOS_HISTORICOS FROM TABLA_CUITS " &
                "WHERE REGISTRO = " & registro, m_cnn)
                SELECT_LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_VENTA_DATOS_HISTORICOS = m_command.ExecuteScalar
            End Using
        End Using
    End Function


    ''' <summary>
    ''' Stores the VENTA_TRIBUTOS value as a Byte in the SMALLINT column. The COMPRA side uses
    ''' TiposPreferenciaAfectacionTributo instead.
    ''' </summary>
    Public Shared Sub UPDATE_LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_VENTA_TRIBUTOS(ByVal registro As Integer, ByVal tributo As Byte)
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Dim sSQL As String = "UPDATE TABLA_CUITS " &
                "SET LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_VENTA_TRIBUTOS = @LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_VENTA_TRIBUTOS WHERE REGISTRO = " & registro
            Using m_command As SqlCommand = New SqlCommand(sSQL, m_cnn)
                m_command.Parameters.AddWithValue("@LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_VENTA_TRIBUTOS", tributo)
                m_command.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Returns the VENTA_TRIBUTOS value. The SMALLINT arrives as a Short object and narrows to
    ''' Byte, so stored values must lie between 0 and 255.
    ''' </summary>
    Public Shared Function SELECT_LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_VENTA_TRIBUTOS(ByVal registro As Integer) As Byte
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Using m_command As SqlCommand = New SqlCommand("SELECT LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_VENTA_TRIBUTOS FROM TABLA_CUITS " &
                "WHERE REGISTRO = " & registro, m_cnn)
                SELECT_LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_VENTA_TRIBUTOS = m_command.ExecuteScalar
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Stores the COMPRA_DATOS_HISTORICOS flag on its own connection.
    ''' </summary>
    Public Shared Sub UPDATE_LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_COMPRA_DATOS_HISTORICOS(ByVal registro As Integer, ByVal flag As Boolean)
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Dim sSQL As String = "UPDATE TABLA_CUITS " &
                "SET LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_COMPRA_DATOS_HISTORICOS = @LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_COMPRA_DATOS_HISTORICOS WHERE REGISTRO = " & registro
            Using m_command As SqlCommand = New SqlCommand(sSQL, m_cnn)
                m_command.Parameters.AddWithValue("@LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_COMPRA_DATOS_HISTORICOS", flag)
                m_command.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Returns the COMPRA_DATOS_HISTORICOS flag; INSERT writes False.
    ''' </summary>
    Public Shared Function SELECT_LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_COMPRA_DATOS_HISTORICOS(ByVal registro As Integer) As Boolean
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Using m_command As SqlCommand = New SqlCommand("SELECT LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_COMPRA_DATOS_HISTORICOS FROM TABLA_CUITS " &
                "WHERE REGISTRO = " & registro, m_cnn)
                SELECT_LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_COMPRA_DATOS_HISTORICOS = m_command.ExecuteScalar
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Stores the COMPRA concept code; the column holds up to 12 characters.
    ''' </summary>
    Public Shared Sub UPDATE_LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_COMPRA_CODIGO_CONCEPTO(ByVal registro As Integer, ByVal codigo As String)
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Dim sSQL As String = "UPDATE TABLA_CUITS " &
                "SET LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_COMPRA_CODIGO_CONCEPTO = @LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_COMPRA_CODIGO_CONCEPTO WHERE REGISTRO = " & registro
            Using m_command As SqlCommand = New SqlCommand(sSQL, m_cnn)
                m_command.Parameters.AddWithValue("@LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_COMPRA_CODIGO_CONCEPTO", codigo)
                m_command.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Returns the COMPRA concept code, which is empty for a new row because INSERT writes an empty
    ''' string.
    ''' </summary>
    Public Shared Function SELECT_LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_COMPRA_CODIGO_CONCEPTO(ByVal registro As Integer) As String
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Using m_command As SqlCommand = New SqlCommand("SELECT LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_COMPRA_CODIGO_CONCEPTO FROM TABLA_CUITS " &
                "WHERE REGISTRO = " & registro, m_cnn)
                SELECT_LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_COMPRA_CODIGO_CONCEPTO = m_command.ExecuteScalar.ToString
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Stores the COMPRA tributes preference by its numeric value, 0 to 3, in the SMALLINT column.
    ''' </summary>
    Public Shared Sub UPDATE_LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_COMPRA_TRIBUTOS(ByVal registro As Integer, ByVal tributo As oTABLA_CUIT.TiposPreferenciaAfectacionTributo)
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Dim sSQL As String = "UPDATE TABLA_CUITS " &
                "SET LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_COMPRA_TRIBUTOS = @LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_COMPRA_TRIBUTOS WHERE REGISTRO = " & registro
            Using m_command As SqlCommand = New SqlCommand(sSQL, m_cnn)
                m_command.Parameters.AddWithValue("@LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_COMPRA_TRIBUTOS", tributo)
                m_command.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Shared Function SELECT_LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_COMPRA_TRIBUTOS(ByVal registro As Integer) As oTABLA_CUIT.TiposPreferenciaAfectacionTributo
        Using m_cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            m_cnn.Open()
            Using m_command As SqlCommand = New SqlCommand("SELECT LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_COMPRA_TRIBUTOS FROM TABLA_CUITS " &
                "WHERE REGISTRO = " & registro, m_cnn)
                ' CByte narrows the SMALLINT and the result converts to the enum by value, so a
                ' stored 3 gives PorcentajesParametrizados and INSERT's 0 gives PercepcionIIBB.
                SELECT_LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_COMPRA_TRIBUTOS = CByte(m_command.ExecuteScalar)
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Returns every column of one row as a DataRow, or Nothing when the REGISTRO does not exist,
    ''' because ElementAtOrDefault(0) on an empty table gives the default. The adapter is built from
    ''' the connection string, so Fill opens its own connection and closes it when done. Editing the
    ''' returned row changes nothing stored. Unlike the SQL field, this query joins in no lookup
    ''' descriptions.
    ''' </summary>
    Public Shared Function SELECT_ALL(ByVal registro As Integer) As DataRow

        Dim dt As DataTable = New DataTable
        Using m_da As SqlDataAdapter = New SqlDataAdapter("SELECT * FROM TABLA_CUITS " &
                                                          "WHERE REGISTRO = @REGISTRO", CADENA_CONEXION_SQLSERVER)
            m_da.SelectCommand.Parameters.AddWithValue("@REGISTRO", registro)
            m_da.Fill(dt)
        End Using
        Return dt.AsEnumerable.ElementAtOrDefault(0)

    End Function

    ''' <summary>
    ''' Transaction overload: the query runs on trs.Connection inside trs, so it sees rows the same
    ''' transaction has written but not yet committed, such as a row INSERT has just added. It
    ''' returns Nothing when no row matches.
    ''' </summary>
    Public Shared Function SELECT_ALL(ByVal trs As SqlTransaction, ByVal registro As Integer) As DataRow

        Dim dt As DataTable = New DataTable
        Using m_da As SqlDataAdapter = New SqlDataAdapter(New SqlCommand("SELECT * FROM TABLA_CUITS " &
                                                          "WHERE REGISTRO = @REGISTRO", trs.Connection, trs))
            m_da.SelectCommand.Parameters.AddWithValue("@REGISTRO", registro)
            m_da.Fill(dt)
        End Using
        Return dt.AsEnumerable.ElementAtOrDefault(0)

    End Function

    ''' <summary>
    ''' Values stored in LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_COMPRA_TRIBUTOS. The Byte base type
    ''' matches the CByte in the getter, and these explicit numbers are what the database holds.
    ''' Renumbering a member therefore changes the meaning of rows already stored.
    ''' </summary>
    Public Enum TiposPreferenciaAfectacionTributo As Byte
        PercepcionIIBB = 0
        PercepcionIVA = 1
        OtrosImpuestos = 2
        PorcentajesParametrizados = 3
    End Enum

End Class
