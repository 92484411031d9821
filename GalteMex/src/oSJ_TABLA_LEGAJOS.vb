Imports System.Drawing.Imaging
Imports System.Data.SqlClient

''' <summary>
''' Shared data-access methods for SJ_TABLA_LEGAJOS and its per-legajo tables. Every statement is
''' scoped by the module-level REGISTRO_CUIT, and every write stamps the module-level USUARIO where
''' the table has that column. Methods that take a SqlTransaction run on its connection and leave
''' commit or rollback to the caller. The others open their own connection, and each statement
''' commits on its own.
''' </summary>
Public Class oSJ_TABLA_LEGAJOS

   ''' <summary>
   ''' Base query for reading legajos with their lookup descriptions. It has no WHERE clause, so it
   ''' returns the rows of every REGISTRO_CUIT until the caller appends a filter. TEXTO_BUSCAR joins
   ''' its parts with +, so a NULL CUIL or NOMBRE makes the whole value NULL under the default
   ''' CONCAT_NULL_YIELDS_NULL setting. STR uses a default length of 10, so a legajo of more than 10
   ''' digits turns into asterisks there.
   ''' </summary>
   Public Const SQL = "
      SELECT SJ_TABLA_LEGAJOS.*, 
      LTRIM(STR(SJ_TABLA_LEGAJOS.LEGAJO)) + ' ' + SJ_TABLA_LEGAJOS.CUIL + ' ' + SJ_TABLA_LEGAJOS.NOMBRE AS TEXTO_BUSCAR, 
      SJ_TIPOS_DOCUMENTO.DESCRIPCION AS DESCRIPCION_TIPO_DOCUMENTO, 
      SJ_TIPOS_SEXO.DESCRIPCION AS DESCRIPCION_TIPO_SEXO, 
      SJ_TIPOS_ESTADO_CIVIL.DESCRIPCION AS DESCRIPCION_TIPO_ESTADO_CIVIL, 
      SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, 
      TIPOS_PROVINCIA.NOMBRE AS NOMBRE_PROVINCIA, 
      SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION_REVISTA, 
      SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA, 
      SJ_TABLA_AREAS_PARTICIONES.DESCRIPCION AS DESCRIPCION_PARTICION, 
      SJ_TABLA_LISTAS_ACREDITACION.DESCRIPCION AS DESCRIPCION_LISTA_ACREDITACION, 
      SJ_TABLA_CONVENIOS.DESCRIPCION AS DESCRIPCION_CONVENIO,
      CASE WHEN EXISTS (SELECT * FROM SJ_TABLA_LEGAJOS_CECE WHERE REGISTRO_CUIT = SJ_TABLA_LEGAJOS.REGISTRO_CUIT AND LEGAJO = SJ_TABLA_LEGAJOS.LEGAJO) THEN 1 ELSE 0 END AS CECE,
      CASE WHEN EXISTS (SELECT * FROM SJ_TABLA_LEGAJOS_FAECYS WHERE REGISTRO_CUIT = SJ_TABLA_LEGAJOS.REGISTRO_CUIT AND LEGAJO = SJ_TABLA_LEGAJOS.LEGAJO) THEN 1 ELSE 0 END AS FAECYS
      FROM SJ_TABLA_LEGAJOS 
      LEFT JOIN SJ_TIPOS_DOCUMENTO ON SJ_TIPOS_DOCUMENTO.TIPO = SJ_TABLA_LEGAJOS.TIPO_DOCUMENTO 
      LEFT JOIN SJ_TIPOS_SEXO ON SJ_TIPOS_SEXO.TIPO = SJ_TABLA_LEGAJOS.TIPO_SEXO 
      LEFT JOIN SJ_TIPOS_ESTADO_CIVIL ON SJ_TIPOS_ESTADO_CIVIL.TIPO = SJ_TABLA_LEGAJOS.TIPO_ESTADO_CIVIL 
      LEFT JOIN TIPOS_PROVINCIA ON TIPOS_PROVINCIA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_PROVINCIA 
      LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA 
      LEFT JOIN SJ_TABLA_AREAS_PARTICIONES ON SJ_TABLA_AREAS_PARTICIONES.REGISTRO_CUIT = SJ_TABLA_LEGAJOS.REGISTRO_CUIT AND SJ_TABLA_AREAS_PARTICIONES.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA AND SJ_TABLA_AREAS_PARTICIONES.CODIGO_PARTICION = SJ_TABLA_LEGAJOS.CODIGO_PARTICION 
      LEFT JOIN SJ_TABLA_LISTAS_ACREDITACION ON SJ_TABLA_LISTAS_ACREDITACION.REGISTRO_CUIT = SJ_TABLA_LEGAJOS.REGISTRO_CUIT AND SJ_TABLA_LISTAS_ACREDITACION.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_LISTA_ACREDITACION 
      LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION 
      LEFT JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA 
      LEFT JOIN SJ_TABLA_CONVENIOS ON SJ_TABLA_CONVENIOS.CODIGO = SJ_TABLA_CATEGORIAS.CODIGO_CONVENIO"


   ''' <summary>
   ''' Creates the table inside the caller's transaction and fails if the table already exists. The
   ''' clustered primary key on (REGISTRO_CUIT, LEGAJO) makes both columns NOT NULL and rejects a
   ''' second row with the same pair.
   ''' </summary>
   Public Shared Sub CREATE(trs As SqlTransaction)

      ' Column widths bound what INSERT and UPDATE accept. Under the default ANSI_WARNINGS
      ' setting, a NUMERO_DOCUMENTO over 8 characters, a CUIL over 11, a CP over 4 or a CR_CBU
      ' over 22 makes the statement fail rather than cutting the text. ANTIGUEDAD_RECONOCIDA and
      ' the SICOSS_PORC columns are REAL, so the Decimal values passed in keep only about 7
      ' significant digits.
      Dim SQL As String = "CREATE TABLE SJ_TABLA_LEGAJOS (REGISTRO_CUIT INT, LEGAJO BIGINT NOT NULL, NOMBRE NVARCHAR(40), TIPO_DOCUMENTO TINYINT, NUMERO_DOCUMENTO NVARCHAR(8), FECHA_NACIMIENTO DATETIME, TIPO_SEXO TINYINT, NACIONALIDAD NVARCHAR(40), TIPO_ESTADO_CIVIL TINYINT, TITULO NVARCHAR(40), DOMICILIO NVARCHAR(60), LOCALIDAD NVARCHAR(40), CP NVARCHAR(4), CODIGO_PROVINCIA SMALLINT, CUIL NVARCHAR(11), FECHA_INGRESO DATETIME, FECHA_EGRESO DATETIME, TIPO_CONDICION TINYINT, ANTIGUEDAD_RECONOCIDA REAL, CODIGO_SITUACION SMALLINT, FECHA_SITUACION DATETIME, RESOLUCION_SITUACION NVARCHAR(15), CODIGO_CATEGORIA INT, FECHA_CATEGORIA DATETIME, RESOLUCION_CATEGORIA NVARCHAR(15), CODIGO_AREA SMALLINT, CODIGO_PARTICION SMALLINT,  FUNCION NVARCHAR(30), CORTE_CONTROL NVARCHAR(12), DEJOS_NUMERO_LUGAR_PAGO SMALLINT, DEJOS_TIPO_FUNCION SMALLINT, DEJOS_TIPO_PORCENTAJE TINYINT, CODIGO_LISTA_ACREDITACION SMALLINT, CR_SUCURSAL NVARCHAR(3), CR_CUENTA NVARCHAR(15),  CR_CBU NVARCHAR(22), CODIGO_LISTA_CR SMALLINT, SICOSS_CODIGO_SITUACION SMALLINT, SICOSS_CODIGO_CONDICION SMALLINT, SICOSS_CODIGO_SINIESTRADO SMALLINT, SICOSS_CODIGO_ACTIVIDAD SMALLINT, SICOSS_CODIGO_CONTRATACION SMALLINT, SICOSS_LOCALIDAD NVARCHAR(50), SICOSS_CODIGO_OS NVARCHAR(6), SICOSS_TRABAJADOR_CONVENCIONADO BIT, SICOSS_CORRESPONDE_REDUCCION BIT, SICOSS_SCVO BIT, SICOSS_PORC_TD REAL, SICOSS_PORC_APORTE_ADICIONAL_SS REAL, SICOSS_CODIGO_ZONA SMALLINT, SICOSS_FORMA_PAGO TINYINT, SICOSS_OMITIR_931 BIT, SICOSS_OMITIR_931_OBSERVACIONES NVARCHAR(128), TIPO_TABLA_DEDUCCION_GANANCIAS SMALLINT, ADHERENTES_OS SMALLINT, ADHERENTES_SF SMALLINT, FOTO IMAGE, VIGENCIA NVARCHAR(7), COMENTARIOS_VIGENCIA NVARCHAR(255), MES_BAJA_DDJJ NVARCHAR(7), COMENTARIOS_BAJA NVARCHAR(255), COMENTARIOS NVARCHAR(512),  LEYENDA_RECIBO NVARCHAR(80), UOCRA BIT, UOCRA_AFILIADO NVARCHAR(1), UOCRA_CONVENIO INT, UOCRA_ADMIN_PUBLICA BIT, UOCRA_CATEGORIA INT, ACTIVO BIT, F_ALTA DATETIME, F_MODI DATETIME, USUARIO NVARCHAR(40), CONSTRAINT PK_SJ_TABLA_LEGAJOS PRIMARY KEY CLUSTERED (REGISTRO_CUIT, LEGAJO))"
      ' The command takes both the transaction's connection and the transaction itself, because
      ' SqlClient refuses to run a command on a connection with a pending local transaction unless
      ' that transaction is attached. SQL Server keeps DDL inside transactions, so a rollback by
      ' the caller also removes the new table.
      Using cmd As New SqlCommand(SQL, trs.Connection, trs)
         ' The statement declares no column defaults, so every value a new row needs, such as
         ' ACTIVO, F_ALTA and COMENTARIOS_BAJA, has to come from the INSERT method below rather
         ' than from the table.
         cmd.ExecuteNonQuery()
      End Using

   End Sub

   ''' <summary>
   ''' Adds one legajo, then sets its FOTO, both on trs, so the caller's commit or rollback covers
   ''' both statements. The row always starts with ACTIVO = 1, an empty COMENTARIOS_BAJA, F_ALTA set
   ''' to today and F_MODI left NULL.
   ''' </summary>
   Public Shared Sub INSERT(trs As SqlClient.SqlTransaction,
                            legajo As Integer,
                            nombre As String,
                            tipo_documento As SJ_TiposDocumentoENUN,
                            numero_documento As String,
                            fecha_nacimiento As Date,
                            tipo_sexo As SJ_TiposSexoENUN,
                            nacionalidad As String,
                            tipo_estado_civil As SJ_TiposEstadoCivilENUM,
                            titulo As String,
                            domicilio As String,
                            localidad As String,
                            cp As String,
                            codigo_provincia As Short,
                            cuil As String,
                            ingreso As Date,
                            egreso As Date,
                            condicion As SJ_TiposCondicionENUM,
                            antiguedad_reconocida As Decimal,
                            codigo_situacion As Short,
                            fecha_situacion As Date,
                            resolucion_situacion As String,
                            codigo_categoria As Integer,
                            fecha_categoria As Date,
                            resolucion_categoria As String,
                            codigo_area As Short,
                            codigo_particion As Short,
                            funcion As String,
                            corte_control As String,
                            dejos_numero_lugar_pago As Short,
                            dejos_tipo_funcion As Short,
                            dejos_tipo_porcentaje As Byte,
                            codigo_lista_acreditacion As Short,
                            cr_sucursal As String,
                            cr_cuenta As String,
                            cr_cbu As String,
                            sicoss_codigo_situacion As Short,
                            sicoss_codigo_condicion As Short,
                            sicoss_codigo_siniestrado As Short,
                            sicoss_codigo_actividad As Short,
                            sicoss_codigo_contratacion As Short,
                            sicoss_localidad As String,
                            sicoss_codigo_os As String,
                            sicoss_trabajador_convencionado As Boolean,
                            sicoss_corresponde_reduccion As Boolean,
                            sicoss_scvo As Boolean,
                            sicoss_porc_td As Decimal,
                            sicoss_porc_aporte_adicional_ss As Decimal,
                            sicoss_codigo_zona As Short,
                            sicoss_forma_pago As Byte,
                            sicoss_omitir_931 As Boolean,
                            sicoss_omitir_931_observaciones As String,
                            tipo_tabla_deduccion_ganancias As Short,
                            adherentes_os As Short,
                            adherentes_sf As Short,
                            comentarios As String,
                            vigencia As String,
                            comentarios_vigencia As String,
                            leyenda_recibo As String,
                            uocra As Boolean,
                            uocra_afiliado As String,
                            uocra_convenio As Integer,
                            uocra_admin_publica As Boolean,
                            uocra_categoria As Integer,
                            ByRef FOTO As Byte())
      'SJ_TABLA_LEGAJOS
      Dim SQL_INSERT As String = "INSERT INTO SJ_TABLA_LEGAJOS (REGISTRO_CUIT, LEGAJO, NOMBRE, TIPO_DOCUMENTO, NUMERO_DOCUMENTO, FECHA_NACIMIENTO, TIPO_SEXO, NACIONALIDAD, TIPO_ESTADO_CIVIL, TITULO, DOMICILIO, LOCALIDAD, CP, CODIGO_PROVINCIA, CUIL, FECHA_INGRESO, FECHA_EGRESO, TIPO_CONDICION, ANTIGUEDAD_RECONOCIDA, CODIGO_SITUACION, FECHA_SITUACION, RESOLUCION_SITUACION, CODIGO_CATEGORIA, FECHA_CATEGORIA, RESOLUCION_CATEGORIA, CODIGO_AREA, CODIGO_PARTICION, FUNCION, CORTE_CONTROL, DEJOS_NUMERO_LUGAR_PAGO, DEJOS_TIPO_FUNCION, DEJOS_TIPO_PORCENTAJE, CODIGO_LISTA_ACREDITACION, CR_SUCURSAL, CR_CUENTA, CR_CBU, SICOSS_CODIGO_SITUACION, SICOSS_CODIGO_CONDICION, SICOSS_CODIGO_SINIESTRADO, SICOSS_CODIGO_ACTIVIDAD, SICOSS_CODIGO_CONTRATACION, SICOSS_LOCALIDAD, SICOSS_CODIGO_OS, SICOSS_TRABAJADOR_CONVENCIONADO, SICOSS_CORRESPONDE_REDUCCION, SICOSS_SCVO, SICOSS_PORC_TD, SICOSS_PORC_APORTE_ADICIONAL_SS, SICOSS_CODIGO_ZONA, SICOSS_FORMA_PAGO, SICOSS_OMITIR_931, SICOSS_OMITIR_931_OBSERVACIONES, TIPO_TABLA_DEDUCCION_GANANCIAS, ADHERENTES_OS, ADHERENTES_SF, COMENTARIOS, VIGENCIA, COMENTARIOS_VIGENCIA, LEYENDA_RECIBO, UOCRA, UOCRA_AFILIADO, UOCRA_CONVENIO, UOCRA_ADMIN_PUBLICA, UOCRA_CATEGORIA, ACTIVO, COMENTARIOS_BAJA, F_ALTA, USUARIO) " &
         "VALUES (@REGISTRO_CUIT, @LEGAJO, @NOMBRE, @TIPO_DOCUMENTO, @NUMERO_DOCUMENTO, @FECHA_NACIMIENTO, @TIPO_SEXO, @NACIONALIDAD, @TIPO_ESTADO_CIVIL, @TITULO, @DOMICILIO, @LOCALIDAD, @CP, @CODIGO_PROVINCIA, @CUIL, @FECHA_INGRESO, @FECHA_EGRESO, @TIPO_CONDICION, @ANTIGUEDAD_RECONOCIDA, @CODIGO_SITUACION, @FECHA_SITUACION, @RESOLUCION_SITUACION, @CODIGO_CATEGORIA, @FECHA_CATEGORIA, @RESOLUCION_CATEGORIA, @CODIGO_AREA, @CODIGO_PARTICION, @FUNCION, @CORTE_CONTROL, @DEJOS_NUMERO_LUGAR_PAGO, @DEJOS_TIPO_FUNCION, @DEJOS_TIPO_PORCENTAJE, @CODIGO_LISTA_ACREDITACION, @CR_SUCURSAL, @CR_CUENTA, @CR_CBU, @SICOSS_CODIGO_SITUACION, @SICOSS_CODIGO_CONDICION, @SICOSS_CODIGO_SINIESTRADO, @SICOSS_CODIGO_ACTIVIDAD, @SICOSS_CODIGO_CONTRATACION, @SICOSS_LOCALIDAD, @SICOSS_CODIGO_OS, @SICOSS_TRABAJADOR_CONVENCIONADO, @SICOSS_CORRESPONDE_REDUCCION, @SICOSS_SCVO, @SICOSS_PORC_TD, @SICOSS_PORC_APORTE_ADICIONAL_SS, @SICOSS_CODIGO_ZONA, @SICOSS_FORMA_PAGO, @SICOSS_OMITIR_931, @SICOSS_OMITIR_931_OBSERVACIONES, @TIPO_TABLA_DEDUCCION_GANANCIAS, @ADHERENTES_OS, @ADHERENTES_SF, @COMENTARIOS, @VIGENCIA, @COMENTARIOS_VIGENCIA, @LEYENDA_RECIBO, @UOCRA, @UOCRA_AFILIADO, @UOCRA_CONVENIO, @UOCRA_ADMIN_PUBLICA, @UOCRA_CATEGORIA, @ACTIVO, @COMENTARIOS_BAJA, @F_ALTA, @USUARIO)"
      ' The row and the later FOTO statement share trs, so until the caller commits, both are
      ' visible only through this transaction. Every placeholder in SQL_INSERT needs a parameter
      ' added before ExecuteNonQuery, or SQL Server rejects the statement with a must-declare
      ' error.
      Using cmd As New SqlClient.SqlCommand(SQL_INSERT, trs.Connection, trs)
         ' This parameter name is lower case while its placeholder in SQL_INSERT is upper case.
         ' SQL Server matches variable names under the server collation, so the pair lines up when
         ' that collation ignores case, as do the other mixed-case names in this method.
         cmd.Parameters.AddWithValue("@registro_cuit", REGISTRO_CUIT)
         ' legajo is an Integer here but a Long in UPDATE and DELETE, so AddWithValue sends an INT
         ' that the BIGINT column widens. A Long from NUEVO_LEGAJO has to be narrowed by the
         ' caller before it can reach this parameter.
         cmd.Parameters.AddWithValue("@LEGAJO", legajo)
         ' A String argument passed as Nothing leaves its parameter with a null Value, which
         ' SqlClient does not send, and SQL Server then reports the parameter as not supplied. The
         ' same holds for every string parameter below. An empty string is stored as an empty
         ' NVARCHAR, not as NULL, and NOMBRE holds at most 40 characters.
         cmd.Parameters.AddWithValue("@nombre", nombre)
         ' The enum goes through AddWithValue as its underlying integer value, and the server
         ' converts it to the TINYINT column, so a member whose value lies outside 0 to 255 makes
         ' the insert fail.
         cmd.Parameters.AddWithValue("@tipo_documento", tipo_documento)
         ' NUMERO_DOCUMENTO is text, so EXISTE_NUMERO_DOCUMENTO and SELECT_NUMERO_LEGAJO later
         ' find this row only with exactly the same characters, leading zeros included.
         cmd.Parameters.AddWithValue("@numero_documento", numero_documento)
         ' Comparing a Date with Nothing compares it with the default Date.MinValue, so an unset
         ' date is stored as NULL. The same convention runs through this method. Short.MinValue
         ' and Integer.MinValue mean no value for the codes below, and 0 means no value for the
         ' Byte fields.
         If fecha_nacimiento <> Nothing Then
            cmd.Parameters.AddWithValue("@FECHA_NACIMIENTO", fecha_nacimiento)
         Else
            cmd.Parameters.AddWithValue("@FECHA_NACIMIENTO", DBNull.Value)
         End If
         ' Stored as the enum's numeric value in TINYINT. SQL joins SJ_TIPOS_SEXO on that number
         ' to produce DESCRIPCION_TIPO_SEXO.
         cmd.Parameters.AddWithValue("@tipo_sexo", tipo_sexo)
         cmd.Parameters.AddWithValue("@nacionalidad", nacionalidad)
         ' Stored the same way as tipo_sexo. The lookup in SQL goes through
         ' SJ_TIPOS_ESTADO_CIVIL.TIPO.
         cmd.Parameters.AddWithValue("@TIPO_ESTADO_CIVIL", tipo_estado_civil)
         cmd.Parameters.AddWithValue("@TITULO", titulo)
         cmd.Parameters.AddWithValue("@domicilio", domicilio)
         cmd.Parameters.AddWithValue("@localidad", localidad)
         cmd.Parameters.AddWithValue("@cp", cp)
         ' Short.MinValue is the no-province marker. Any other value, 0 included, is stored as
         ' given.
         If codigo_provincia <> Short.MinValue Then
            ' The province code feeds the LEFT JOIN on TIPOS_PROVINCIA.CODIGO in SQL. A stored
            ' NULL and a code with no match both give a NULL NOMBRE_PROVINCIA, and the legajo
            ' stays in the result either way.
            cmd.Parameters.AddWithValue("@CODIGO_PROVINCIA", codigo_provincia)
         Else
            cmd.Parameters.AddWithValue("@CODIGO_PROVINCIA", DBNull.Value)
         End If
         ' UPDATE_CUIL later selects rows by comparing CUIL with =, so legajos of the same person
         ' receive its shared updates only when this text is identical in each, formatting
         ' included.
         cmd.Parameters.AddWithValue("@cuil", cuil)
         ' FECHA_INGRESO has no NULL branch. Date.MinValue is outside the DATETIME range, so an
         ' unset ingreso makes the insert fail.
         cmd.Parameters.AddWithValue("@FECHA_INGRESO", ingreso)
         ' This is the same test as the Nothing comparisons, written against Date.MinValue.
         If egreso <> Date.MinValue Then
            cmd.Parameters.AddWithValue("@FECHA_EGRESO", egreso)
         Else
            cmd.Parameters.AddWithValue("@FECHA_EGRESO", DBNull.Value)
         End If
         ' The enum is stored as its number in TIPO_CONDICION. SQL has no lookup join for this
         ' column, so the query returns only the number.
         cmd.Parameters.AddWithValue("@TIPO_CONDICION", condicion)
         ' AddWithValue sends a DECIMAL parameter that the server converts to the REAL column on
         ' write, so the value can read back as a Single close to, but not exactly equal to, the
         ' decimal given.
         cmd.Parameters.AddWithValue("@ANTIGUEDAD_RECONOCIDA", antiguedad_reconocida)
         ' Unlike the SICOSS codes, codigo_situacion has no marker check, so every Short value,
         ' Short.MinValue included, is stored as given. SELECT_COUNT_CODIGO_SITUACION later counts
         ' legajos by this stored value.
         cmd.Parameters.AddWithValue("@codigo_situacion", codigo_situacion)
         'FECHA SITUACION
         If fecha_situacion <> Nothing Then
            cmd.Parameters.AddWithValue("@fecha_situacion", fecha_situacion)
         Else
            cmd.Parameters.AddWithValue("@fecha_situacion", DBNull.Value)
         End If
         ' RESOLUCION_SITUACION is NVARCHAR(15), so a longer resolution text makes the statement
         ' fail under the default ANSI_WARNINGS setting.
         cmd.Parameters.AddWithValue("@resolucion_situacion", resolucion_situacion)
         ' The code is stored as given, 0 included. SQL reaches SJ_TABLA_CONVENIOS only through
         ' this categoria, so a code with no categoria row leaves both DESCRIPCION_CATEGORIA and
         ' DESCRIPCION_CONVENIO NULL.
         cmd.Parameters.AddWithValue("@codigo_categoria", codigo_categoria)
         'FECHA CATEGORIA
         If fecha_categoria <> Nothing Then
            cmd.Parameters.AddWithValue("@fecha_categoria", fecha_categoria)
         Else
            cmd.Parameters.AddWithValue("@fecha_categoria", DBNull.Value)
         End If
         ' RESOLUCION_CATEGORIA is NVARCHAR(15), the same width as RESOLUCION_SITUACION.
         cmd.Parameters.AddWithValue("@resolucion_categoria", resolucion_categoria)
         ' Parameters are matched by name, so adding FUNCION before CODIGO_AREA, out of the order
         ' of the VALUES list, changes nothing. FUNCION holds up to 30 characters.
         cmd.Parameters.AddWithValue("@funcion", funcion)
         ' codigo_area and codigo_particion have no NULL marker. SQL joins areas on CODIGO_AREA
         ' alone and particiones on both codes together, each within the same REGISTRO_CUIT, so a
         ' particion is always looked up under its own area.
         cmd.Parameters.AddWithValue("@codigo_area", codigo_area)
         cmd.Parameters.AddWithValue("@codigo_particion", codigo_particion)
         ' CORTE_CONTROL is NVARCHAR(12) and is stored as given, with no padding or trimming.
         cmd.Parameters.AddWithValue("@corte_control", corte_control)
         If dejos_numero_lugar_pago <> Short.MinValue Then
            ' Short.MinValue, that is -32768, becomes NULL. Every other Short fits the SMALLINT
            ' column unchanged.
            cmd.Parameters.AddWithValue("@dejos_numero_lugar_pago", dejos_numero_lugar_pago)
         Else
            cmd.Parameters.AddWithValue("@dejos_numero_lugar_pago", DBNull.Value)
         End If
         If dejos_tipo_funcion <> Short.MinValue Then
            cmd.Parameters.AddWithValue("@dejos_tipo_funcion", dejos_tipo_funcion)
         Else
            cmd.Parameters.AddWithValue("@dejos_tipo_funcion", DBNull.Value)
         End If
         ' For this Byte field 0 is the no-value marker, so 0 itself can never be stored. The
         ' column receives NULL instead.
         If dejos_tipo_porcentaje <> 0 Then
            cmd.Parameters.AddWithValue("@DEJOS_TIPO_PORCENTAJE", dejos_tipo_porcentaje)
         Else
            cmd.Parameters.AddWithValue("@DEJOS_TIPO_PORCENTAJE", DBNull.Value)
         End If
         If codigo_lista_acreditacion <> Short.MinValue Then
            ' A NULL CODIGO_LISTA_ACREDITACION never equals the parameter in
            ' SELECT_COUNT_LISTA_ACTEDITACION, so a legajo stored without a list is counted under
            ' no code there.
            cmd.Parameters.AddWithValue("@CODIGO_LISTA_ACREDITACION", codigo_lista_acreditacion)
         Else
            cmd.Parameters.AddWithValue("@CODIGO_LISTA_ACREDITACION", DBNull.Value)
         End If
         ' The three CR values are stored as text, so leading zeros in sucursal, cuenta and CBU
         ' survive. CR_SUCURSAL holds 3 characters and CR_CUENTA 15.
         cmd.Parameters.AddWithValue("@cr_sucursal", cr_sucursal)
         cmd.Parameters.AddWithValue("@cr_cuenta", cr_cuenta)
         cmd.Parameters.AddWithValue("@cr_cbu", cr_cbu)
         If sicoss_codigo_situacion <> Short.MinValue Then
            ' Each SICOSS code below follows the same pattern: -32768 becomes NULL, and any other
            ' value, 0 included, is stored.
            cmd.Parameters.AddWithValue("@SICOSS_CODIGO_SITUACION", sicoss_codigo_situacion)
         Else
            cmd.Parameters.AddWithValue("@SICOSS_CODIGO_SITUACION", DBNull.Value)
         End If
         If sicoss_codigo_condicion <> Short.MinValue Then
            cmd.Parameters.AddWithValue("@SICOSS_CODIGO_CONDICION", sicoss_codigo_condicion)
         Else
            cmd.Parameters.AddWithValue("@SICOSS_CODIGO_CONDICION", DBNull.Value)
         End If
         If sicoss_codigo_siniestrado <> Short.MinValue Then
            cmd.Parameters.AddWithValue("@SICOSS_CODIGO_SINIESTRADO", sicoss_codigo_siniestrado)
         Else
            cmd.Parameters.AddWithValue("@SICOSS_CODIGO_SINIESTRADO", DBNull.Value)
         End If
         If sicoss_codigo_actividad <> Short.MinValue Then
            cmd.Parameters.AddWithValue("@SICOSS_CODIGO_ACTIVIDAD", sicoss_codigo_actividad)
         Else
            cmd.Parameters.AddWithValue("@SICOSS_CODIGO_ACTIVIDAD", DBNull.Value)
         End If
         If sicoss_codigo_contratacion <> Short.MinValue Then
            cmd.Parameters.AddWithValue("@SICOSS_CODIGO_CONTRATACION", sicoss_codigo_contratacion)
         Else
            cmd.Parameters.AddWithValue("@SICOSS_CODIGO_CONTRATACION", DBNull.Value)
         End If
         ' SICOSS_LOCALIDAD is NVARCHAR(50) and SICOSS_CODIGO_OS is NVARCHAR(6). Both are stored
         ' as given.
         cmd.Parameters.AddWithValue("@sicoss_localidad", sicoss_localidad)
         cmd.Parameters.AddWithValue("@sicoss_codigo_os", sicoss_codigo_os)
         ' Boolean parameters go as BIT, True as 1 and False as 0. None of the three SICOSS flags
         ' has a NULL branch, so a new row never holds NULL in them.
         cmd.Parameters.AddWithValue("@sicoss_trabajador_convencionado", sicoss_trabajador_convencionado)
         cmd.Parameters.AddWithValue("@sicoss_corresponde_reduccion", sicoss_corresponde_reduccion)
         cmd.Parameters.AddWithValue("@sicoss_scvo", sicoss_scvo)
         ' Like ANTIGUEDAD_RECONOCIDA, both SICOSS percentages are sent as DECIMAL and converted
         ' to REAL columns on write.
         cmd.Parameters.AddWithValue("@sicoss_porc_td", sicoss_porc_td)
         cmd.Parameters.AddWithValue("@sicoss_porc_aporte_adicional_ss", sicoss_porc_aporte_adicional_ss)
         If sicoss_codigo_zona <> Short.MinValue Then
            cmd.Parameters.AddWithValue("@SICOSS_CODIGO_ZONA", sicoss_codigo_zona)
         Else
            cmd.Parameters.AddWithValue("@SICOSS_CODIGO_ZONA", DBNull.Value)
         End If
         ' As with DEJOS_TIPO_PORCENTAJE, a forma de pago of 0 is stored as NULL.
         If sicoss_forma_pago <> SJ_TiposSicossFormaPagoENUM.Nulo Then
            ' The Byte is compared with the enum member through its numeric value. Any other value
            ' goes into the TINYINT column as it is.
            cmd.Parameters.AddWithValue("@SICOSS_FORMA_PAGO", sicoss_forma_pago)
         Else
            cmd.Parameters.AddWithValue("@SICOSS_FORMA_PAGO", DBNull.Value)
         End If
         ' SICOSS_OMITIR_931 is written as a BIT with no NULL branch. SELECT_SICOSS_OMITIR_931
         ' depends on that when it converts the column to Boolean.
         cmd.Parameters.AddWithValue("@sicoss_omitir_931", sicoss_omitir_931)
         ' The observaciones text is NVARCHAR(128) and is stored whether or not the omitir flag is
         ' set.
         cmd.Parameters.AddWithValue("@sicoss_omitir_931_observaciones", sicoss_omitir_931_observaciones)
         ' No marker here: TIPO_TABLA_DEDUCCION_GANANCIAS and both adherentes counts below are
         ' stored as given, 0 included.
         cmd.Parameters.AddWithValue("@TIPO_TABLA_DEDUCCION_GANANCIAS", tipo_tabla_deduccion_ganancias)
         cmd.Parameters.AddWithValue("@adherentes_os", adherentes_os)
         cmd.Parameters.AddWithValue("@adherentes_sf", adherentes_sf)
         ' COMENTARIOS holds up to 512 characters.
         cmd.Parameters.AddWithValue("@comentarios", comentarios)
         ' VIGENCIA is NVARCHAR(7). MES_BAJA_DDJJ, a column of the same width, is not in the
         ' column list, so new rows hold NULL there, and neither UPDATE nor UPDATE_CUIL writes it.
         cmd.Parameters.AddWithValue("@vigencia", vigencia)
         ' COMENTARIOS_VIGENCIA holds up to 255 characters.
         cmd.Parameters.AddWithValue("@comentarios_vigencia", comentarios_vigencia)
         ' LEYENDA_RECIBO holds up to 80 characters.
         cmd.Parameters.AddWithValue("@LEYENDA_RECIBO", leyenda_recibo)
         cmd.Parameters.AddWithValue("@UOCRA", uocra)
         ' UOCRA_AFILIADO is NVARCHAR(1), so only a single character or an empty string fits. A
         ' longer string makes the insert fail under the default ANSI_WARNINGS setting.
         cmd.Parameters.AddWithValue("@UOCRA_AFILIADO", uocra_afiliado)
         ' Integer.MinValue marks no value for UOCRA_CONVENIO and UOCRA_CATEGORIA. A 0 is stored
         ' as a real value.
         If uocra_convenio <> Integer.MinValue Then
            cmd.Parameters.AddWithValue("@UOCRA_CONVENIO", uocra_convenio)
         Else
            cmd.Parameters.AddWithValue("@UOCRA_CONVENIO", DBNull.Value)
         End If
         ' UOCRA_ADMIN_PUBLICA is a BIT stored as given, like UOCRA, whether or not UOCRA is set.
         cmd.Parameters.AddWithValue("@UOCRA_ADMIN_PUBLICA", uocra_admin_publica)
         If uocra_categoria <> Integer.MinValue Then
            cmd.Parameters.AddWithValue("@UOCRA_CATEGORIA", uocra_categoria)
         Else
            cmd.Parameters.AddWithValue("@UOCRA_CATEGORIA", DBNull.Value)
         End If
         ' New legajos always start active. UPDATE_SET_ACTIVO is the only method here that changes
         ' ACTIVO afterwards.
         cmd.Parameters.AddWithValue("@ACTIVO", True)
         ' COMENTARIOS_BAJA starts as an empty string rather than NULL, and neither UPDATE nor
         ' UPDATE_CUIL changes it afterwards.
         cmd.Parameters.AddWithValue("@COMENTARIOS_BAJA", "")
         ' Date.Today carries no time of day, unlike the Date.Now stamps written by the update
         ' methods.
         cmd.Parameters.AddWithValue("@F_ALTA", Date.Today)
         ' USUARIO names whoever created the row until an update overwrites it with the last
         ' modifier. The column holds 40 characters.
         cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
         ' A second legajo with the same REGISTRO_CUIT and number fails here with a primary key
         ' violation. The photo statement below then never runs, and the open transaction is left
         ' for the caller to roll back.
         cmd.ExecuteNonQuery()
      End Using

      ' The photo is written by a second statement, keyed by LEGAJO, once the row exists. FOTO is
      ' not in the INSERT column list, so a new row holds NULL until this statement runs.
      If FOTO IsNot Nothing Then
         'FOTO
         Dim sSQL As String = "UPDATE " & "SJ_TABLA_LEGAJOS" & " SET " & "FOTO = @FOTO" &
            " WHERE REGISTRO_CUIT = " & REGISTRO_CUIT &
            " AND LEGAJO = @LEGAJO"
         ' The WHERE uses the same REGISTRO_CUIT and legajo as the insert, so it reaches only the
         ' row just added. REGISTRO_CUIT goes into the statement text, while LEGAJO and FOTO go as
         ' parameters.
         Using cmd As New SqlClient.SqlCommand(sSQL, trs.Connection, trs)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            ' AddWithValue sends a Byte array as VARBINARY, which the server stores into the IMAGE
            ' column. FOTO is ByRef but only read, so the caller's array reference is unchanged.
            cmd.Parameters.AddWithValue("@FOTO", FOTO)
            cmd.ExecuteNonQuery()
         End Using
      Else
         ' On a freshly inserted row FOTO is already NULL, so this branch changes nothing visible
         ' but still runs one statement inside trs.
         Dim sSQL As String = "UPDATE " & "SJ_TABLA_LEGAJOS" & " SET " & "FOTO = NULL" &
            " WHERE REGISTRO_CUIT = " & REGISTRO_CUIT &
            " AND LEGAJO = @LEGAJO"
         Using cmd As New SqlClient.SqlCommand(sSQL, trs.Connection, trs)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            cmd.ExecuteNonQuery()
         End Using
      End If
   End Sub

   ''' <summary>
   ''' Rewrites every column of the legajo except REGISTRO_CUIT, LEGAJO, ACTIVO, F_ALTA,
   ''' MES_BAJA_DDJJ and COMENTARIOS_BAJA, which keep their values. A legajo with no row is not
   ''' created. Both statements then affect zero rows without error.
   ''' </summary>
   Public Shared Sub UPDATE(trs As SqlClient.SqlTransaction,
                            legajo As Long,
                            nombre As String,
                            tipo_documento As mSJ_TIPOS.SJ_TiposDocumentoENUN,
                            numero_documento As String,
                            fecha_nacimiento As Date,
                            tipo_sexo As mSJ_TIPOS.SJ_TiposSexoENUN,
                            nacionalidad As String,
                            tipo_estado_civil As mSJ_TIPOS.SJ_TiposEstadoCivilENUM,
                            titulo As String,
                            domicilio As String,
                            localidad As String,
                            cp As String,
                            provincia As Short,
                            cuil As String,
                            fecha_ingreso As Date,
                            fecha_egreso As Date,
                            condicion As mSJ_TIPOS.SJ_TiposCondicionENUM,
                            antiguedad_reconocida As Decimal,
                            codigo_situacion As Byte,
                            fecha_situacion As Date,
                            resolucion_situacion As String,
                            codigo_categoria As Integer,
                            fecha_categoria As Date,
                            resolucion_categoria As String,
                            codigo_area As Short,
                            codigo_particion As Short,
                            funcion As String,
                            corte_control As String,
                            dejos_numero_lugar_pago As Integer,
                            dejos_tipo_funcion As Integer,
                            dejos_tipo_porcentaje As Byte,
                            codigo_lista_acreditacion As Short,
                            cr_sucursal As String,
                            cr_cuenta As String,
                            cr_cbu As String,
                            sicoss_codigo_situacion As Short,
                            sicoss_codigo_condicion As Short,
                            sicoss_codigo_siniestrado As Short,
                            sicoss_codigo_actividad As Short,
                            sicoss_codigo_contratacion As Short,
                            sicoss_localidad As String,
                            sicoss_codigo_os As String,
                            sicoss_trabajador_convencionado As Boolean,
                            sicoss_corresponde_reduccion As Boolean,
                            sicoss_scvo As Boolean,
                            sicoss_porc_td As Decimal,
                            sicoss_porc_aporte_adicional_ss As Decimal,
                            sicoss_codigo_zona As Short,
                            sicoss_forma_pago As Byte,
                            sicoss_omitir_931 As Boolean,
                            sicoss_omitir_931_observaciones As String,
                            tipo_tabla_deduccion_ganancias As Short,
                            adherentes_os As Short,
                            adherentes_sf As Short,
                            comentarios As String,
                            vigencia As String,
                            comentarios_vigencia As String,
                            leyenda_recibo As String,
                            uocra As Boolean,
                            uocra_afiliado As String,
                            uocra_convenio As Integer,
                            uocra_admin_publica As Boolean,
                            uocra_categoria As Integer,
                            ByRef FOTO As Byte())

      ' The SET list is built piece by piece, and each piece except the one before WHERE ends with
      ' a comma. A column added here needs a matching parameter below, or SQL Server raises a
      ' must-declare error for its placeholder.
      Dim SQL As String = "UPDATE SJ_TABLA_LEGAJOS SET " &
      "NOMBRE = @NOMBRE, " &
      "TIPO_DOCUMENTO = @TIPO_DOCUMENTO, " &
      "NUMERO_DOCUMENTO = @NUMERO_DOCUMENTO, " &
      "FECHA_NACIMIENTO = @FECHA_NACIMIENTO, " &
      "TIPO_SEXO = @TIPO_SEXO, " &
      "NACIONALIDAD = @NACIONALIDAD, " &
      "TIPO_ESTADO_CIVIL = @TIPO_ESTADO_CIVIL, " &
      "TITULO = @TITULO, " &
      "DOMICILIO = @DOMICILIO, " &
      "LOCALIDAD = @LOCALIDAD, " &
      "CP = @CP, " &
      "CODIGO_PROVINCIA = @CODIGO_PROVINCIA, " &
      "CUIL = @CUIL, " &
      "FECHA_INGRESO = @FECHA_INGRESO, " &
      "FECHA_EGRESO = @FECHA_EGRESO, " &
      "TIPO_CONDICION = @TIPO_CONDICION, " &
      "ANTIGUEDAD_RECONOCIDA = @ANTIGUEDAD_RECONOCIDA, " &
      "CODIGO_SITUACION = @CODIGO_SITUACION, " &
      "FECHA_SITUACION = @FECHA_SITUACION, " &
      "RESOLUCION_SITUACION = @RESOLUCION_SITUACION, " &
      "CODIGO_CATEGORIA = @CODIGO_CATEGORIA, " &
      "FECHA_CATEGORIA = @FECHA_CATEGORIA, " &
      "RESOLUCION_CATEGORIA = @RESOLUCION_CATEGORIA, " &
      "CODIGO_AREA = @CODIGO_AREA, " &
      "CODIGO_PARTICION = @CODIGO_PARTICION, " &
      "FUNCION = @FUNCION, " &
      "CORTE_CONTROL = @CORTE_CONTROL, " &
      "DEJOS_NUMERO_LUGAR_PAGO = @DEJOS_NUMERO_LUGAR_PAGO, " &
      "DEJOS_TIPO_FUNCION = @DEJOS_TIPO_FUNCION, " &
      "DEJOS_TIPO_PORCENTAJE = @DEJOS_TIPO_PORCENTAJE, " &
      "CODIGO_LISTA_ACREDITACION = @CODIGO_LISTA_ACREDITACION, " &
      "CR_SUCURSAL = @CR_SUCURSAL, " &
      "CR_CUENTA = @CR_CUENTA, " &
      "CR_CBU = @CR_CBU, " &
      "SICOSS_CODIGO_SITUACION = @SICOSS_CODIGO_SITUACION, " &
      "SICOSS_CODIGO_CONDICION = @SICOSS_CODIGO_CONDICION, " &
      "SICOSS_CODIGO_SINIESTRADO = @SICOSS_CODIGO_SINIESTRADO, " &
      "SICOSS_CODIGO_ACTIVIDAD = @SICOSS_CODIGO_ACTIVIDAD, " &
      "SICOSS_CODIGO_CONTRATACION = @SICOSS_CODIGO_CONTRATACION, " &
      "SICOSS_LOCALIDAD = @SICOSS_LOCALIDAD, " &
      "SICOSS_CODIGO_OS = @SICOSS_CODIGO_OS, " &
      "SICOSS_TRABAJADOR_CONVENCIONADO = @SICOSS_TRABAJADOR_CONVENCIONADO, " &
      "SICOSS_CORRESPONDE_REDUCCION = @SICOSS_CORRESPONDE_REDUCCION, " &
      "SICOSS_SCVO = @SICOSS_SCVO, " &
      "SICOSS_PORC_TD = @SICOSS_PORC_TD, " &
      "SICOSS_PORC_APORTE_ADICIONAL_SS = @SICOSS_PORC_APORTE_ADICIONAL_SS, " &
      "SICOSS_CODIGO_ZONA = @SICOSS_CODIGO_ZONA, " &
      "SICOSS_FORMA_PAGO = @SICOSS_FORMA_PAGO, " &
      "SICOSS_OMITIR_931 = @SICOSS_OMITIR_931, " &
      "SICOSS_OMITIR_931_OBSERVACIONES = @SICOSS_OMITIR_931_OBSERVACIONES, " &
      "TIPO_TABLA_DEDUCCION_GANANCIAS = @TIPO_TABLA_DEDUCCION_GANANCIAS, " &
      "ADHERENTES_OS = @ADHERENTES_OS, " &
      "ADHERENTES_SF = @ADHERENTES_SF, " &
      "COMENTARIOS = @COMENTARIOS, " &
      "VIGENCIA = @VIGENCIA, " &
      "COMENTARIOS_VIGENCIA = @COMENTARIOS_VIGENCIA, " &
      "LEYENDA_RECIBO = @LEYENDA_RECIBO, " &
      "UOCRA = @UOCRA, " &
      "UOCRA_AFILIADO = @UOCRA_AFILIADO, " &
      "UOCRA_CONVENIO = @UOCRA_CONVENIO, " &
      "UOCRA_ADMIN_PUBLICA = @UOCRA_ADMIN_PUBLICA, " &
      "UOCRA_CATEGORIA = @UOCRA_CATEGORIA, " &
      "F_MODI = @F_MODI, " &
      "USUARIO = @USUARIO " &
      "WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO"
      ' Runs on the caller's transaction. Until the caller commits, the changes are seen only
      ' through trs and not by the SELECT_ helpers, which open their own connections.
      Using cmd As New SqlClient.SqlCommand(SQL, trs.Connection, trs)
         ' Here REGISTRO_CUIT is a parameter, while the FOTO statements that follow put it into
         ' the statement text. Both address the same row.
         cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
         ' legajo is a Long in this method, which AddWithValue sends as BIGINT, the column's own
         ' type.
         cmd.Parameters.AddWithValue("@LEGAJO", legajo)
         cmd.Parameters.AddWithValue("@NOMBRE", nombre)
         cmd.Parameters.AddWithValue("@TIPO_DOCUMENTO", tipo_documento)
         cmd.Parameters.AddWithValue("@NUMERO_DOCUMENTO", numero_documento)
         If fecha_nacimiento <> Nothing Then
            cmd.Parameters.AddWithValue("@FECHA_NACIMIENTO", fecha_nacimiento)
         Else
            cmd.Parameters.AddWithValue("@FECHA_NACIMIENTO", DBNull.Value)
         End If
         cmd.Parameters.AddWithValue("@TIPO_SEXO", tipo_sexo)
         cmd.Parameters.AddWithValue("@NACIONALIDAD", nacionalidad)
         cmd.Parameters.AddWithValue("@TIPO_ESTADO_CIVIL", tipo_estado_civil)
         cmd.Parameters.AddWithValue("@TITULO", titulo)
         cmd.Parameters.AddWithValue("@DOMICILIO", domicilio)
         cmd.Parameters.AddWithValue("@LOCALIDAD", localidad)
         cmd.Parameters.AddWithValue("@CP", cp)
         ' The argument is named provincia here but fills the same CODIGO_PROVINCIA column, with
         ' the same -32768 marker as in INSERT.
         If provincia <> Short.MinValue Then
            cmd.Parameters.AddWithValue("@CODIGO_PROVINCIA", provincia)
         Else
            cmd.Parameters.AddWithValue("@CODIGO_PROVINCIA", DBNull.Value)
         End If
         ' CUIL is rewritten by this method. UPDATE_CUIL is the method that uses it as a match key
         ' instead.
         cmd.Parameters.AddWithValue("@CUIL", cuil)
         ' FECHA_INGRESO has no NULL branch. A Date.MinValue here falls outside the DATETIME
         ' range, which starts in 1753, and the statement fails.
         cmd.Parameters.AddWithValue("@FECHA_INGRESO", fecha_ingreso)
         ' Nothing compares equal to Date.MinValue, so this is the same check that INSERT writes
         ' against Date.MinValue for egreso.
         If fecha_egreso <> Nothing Then
            cmd.Parameters.AddWithValue("@FECHA_EGRESO", fecha_egreso)
         Else
            cmd.Parameters.AddWithValue("@FECHA_EGRESO", DBNull.Value)
         End If
         cmd.Parameters.AddWithValue("@TIPO_CONDICION", condicion)
         ' Decimal into REAL, as in INSERT, so the stored seniority keeps only about 7 significant
         ' digits.
         cmd.Parameters.AddWithValue("@ANTIGUEDAD_RECONOCIDA", antiguedad_reconocida)
         ' codigo_situacion is a Byte in this method, so only 0 to 255 reach CODIGO_SITUACION, and
         ' this method never writes NULL there.
         cmd.Parameters.AddWithValue("@CODIGO_SITUACION", codigo_situacion)
         'FECHA SITUACION
         If fecha_situacion <> Nothing Then
            cmd.Parameters.AddWithValue("@FECHA_SITUACION", fecha_situacion)
         Else
            cmd.Parameters.AddWithValue("@FECHA_SITUACION", DBNull.Value)
         End If
         cmd.Parameters.AddWithValue("@RESOLUCION_SITUACION", resolucion_situacion)
         ' The main-table CODIGO_CATEGORIA is written here. UPDATE_UPDATE_CATEGORIA writes the
         ' CARGOS table instead, so the two can hold different codes for one legajo.
         cmd.Parameters.AddWithValue("@CODIGO_CATEGORIA", codigo_categoria)
         'FECHA CATEGORIA
         If fecha_categoria <> Nothing Then
            cmd.Parameters.AddWithValue("@FECHA_CATEGORIA", fecha_categoria)
         Else
            cmd.Parameters.AddWithValue("@FECHA_CATEGORIA", DBNull.Value)
         End If
         ' The lower-case parameter names from here on match their upper-case placeholders under
         ' the server collation, as in INSERT.
         cmd.Parameters.AddWithValue("@resolucion_categoria", resolucion_categoria)
         cmd.Parameters.AddWithValue("@funcion", funcion)
         cmd.Parameters.AddWithValue("@codigo_area", codigo_area)
         cmd.Parameters.AddWithValue("@codigo_particion", codigo_particion)
         cmd.Parameters.AddWithValue("@corte_control", corte_control)
         ' dejos_numero_lugar_pago and dejos_tipo_funcion are Integer here but are still compared
         ' with Short.MinValue, so -32768 is the no-value marker for them.
         If dejos_numero_lugar_pago <> Short.MinValue Then
            ' A value that is not the marker but lies outside the SMALLINT range, such as 40000,
            ' reaches the server as INT and fails the statement with an arithmetic overflow error.
            cmd.Parameters.AddWithValue("@dejos_numero_lugar_pago", dejos_numero_lugar_pago)
         Else
            cmd.Parameters.AddWithValue("@dejos_numero_lugar_pago", DBNull.Value)
         End If
         If dejos_tipo_funcion <> Short.MinValue Then
            cmd.Parameters.AddWithValue("@dejos_tipo_funcion", dejos_tipo_funcion)
         Else
            cmd.Parameters.AddWithValue("@dejos_tipo_funcion", DBNull.Value)
         End If
         If dejos_tipo_porcentaje <> 0 Then
            cmd.Parameters.AddWithValue("@DEJOS_TIPO_PORCENTAJE", dejos_tipo_porcentaje)
         Else
            cmd.Parameters.AddWithValue("@DEJOS_TIPO_PORCENTAJE", DBNull.Value)
         End If
         If codigo_lista_acreditacion <> Short.MinValue Then
            cmd.Parameters.AddWithValue("@CODIGO_LISTA_ACREDITACION", codigo_lista_acreditacion)
         Else
            cmd.Parameters.AddWithValue("@CODIGO_LISTA_ACREDITACION", DBNull.Value)
         End If
         cmd.Parameters.AddWithValue("@cr_sucursal", cr_sucursal)
         cmd.Parameters.AddWithValue("@cr_cuenta", cr_cuenta)
         cmd.Parameters.AddWithValue("@cr_cbu", cr_cbu)
         If sicoss_codigo_situacion <> Short.MinValue Then
            cmd.Parameters.AddWithValue("@SICOSS_CODIGO_SITUACION", sicoss_codigo_situacion)
         Else
            cmd.Parameters.AddWithValue("@SICOSS_CODIGO_SITUACION", DBNull.Value)
         End If
         If sicoss_codigo_condicion <> Short.MinValue Then
            cmd.Parameters.AddWithValue("@SICOSS_CODIGO_CONDICION", sicoss_codigo_condicion)
         Else
            cmd.Parameters.AddWithValue("@SICOSS_CODIGO_CONDICION", DBNull.Value)
         End If
         If sicoss_codigo_siniestrado <> Short.MinValue Then
            cmd.Parameters.AddWithValue("@SICOSS_CODIGO_SINIESTRADO", sicoss_codigo_siniestrado)
         Else
            cmd.Parameters.AddWithValue("@SICOSS_CODIGO_SINIESTRADO", DBNull.Value)
         End If
         If sicoss_codigo_actividad <> Short.MinValue Then
            cmd.Parameters.AddWithValue("@SICOSS_CODIGO_ACTIVIDAD", sicoss_codigo_actividad)
         Else
            cmd.Parameters.AddWithValue("@SICOSS_CODIGO_ACTIVIDAD", DBNull.Value)
         End If
         If sicoss_codigo_contratacion <> Short.MinValue Then
            cmd.Parameters.AddWithValue("@SICOSS_CODIGO_CONTRATACION", sicoss_codigo_contratacion)
         Else
            cmd.Parameters.AddWithValue("@SICOSS_CODIGO_CONTRATACION", DBNull.Value)
         End If
         cmd.Parameters.AddWithValue("@sicoss_localidad", sicoss_localidad)
         cmd.Parameters.AddWithValue("@sicoss_codigo_os", sicoss_codigo_os)
         cmd.Parameters.AddWithValue("@sicoss_trabajador_convencionado", sicoss_trabajador_convencionado)
         cmd.Parameters.AddWithValue("@sicoss_corresponde_reduccion", sicoss_corresponde_reduccion)
         cmd.Parameters.AddWithValue("@sicoss_scvo", sicoss_scvo)
         cmd.Parameters.AddWithValue("@sicoss_porc_td", sicoss_porc_td)
         cmd.Parameters.AddWithValue("@sicoss_porc_aporte_adicional_ss", sicoss_porc_aporte_adicional_ss)
         If sicoss_codigo_zona <> Short.MinValue Then
            cmd.Parameters.AddWithValue("@SICOSS_CODIGO_ZONA", sicoss_codigo_zona)
         Else
            cmd.Parameters.AddWithValue("@SICOSS_CODIGO_ZONA", DBNull.Value)
         End If
         If sicoss_forma_pago <> SJ_TiposSicossFormaPagoENUM.Nulo Then
            cmd.Parameters.AddWithValue("@SICOSS_FORMA_PAGO", sicoss_forma_pago)
         Else
            cmd.Parameters.AddWithValue("@SICOSS_FORMA_PAGO", DBNull.Value)
         End If
         cmd.Parameters.AddWithValue("@sicoss_omitir_931", sicoss_omitir_931)
         cmd.Parameters.AddWithValue("@sicoss_omitir_931_observaciones", sicoss_omitir_931_observaciones)
         cmd.Parameters.AddWithValue("@TIPO_TABLA_DEDUCCION_GANANCIAS", tipo_tabla_deduccion_ganancias)
         cmd.Parameters.AddWithValue("@adherentes_os", adherentes_os)
         cmd.Parameters.AddWithValue("@adherentes_sf", adherentes_sf)
         cmd.Parameters.AddWithValue("@comentarios", comentarios)
         cmd.Parameters.AddWithValue("@vigencia", vigencia)
         cmd.Parameters.AddWithValue("@comentarios_vigencia", comentarios_vigencia)
         cmd.Parameters.AddWithValue("@LEYENDA_RECIBO", leyenda_recibo)
         cmd.Parameters.AddWithValue("@UOCRA", uocra)
         cmd.Parameters.AddWithValue("@UOCRA_AFILIADO", uocra_afiliado)
         If uocra_convenio <> Integer.MinValue Then
            cmd.Parameters.AddWithValue("@UOCRA_CONVENIO", uocra_convenio)
         Else
            cmd.Parameters.AddWithValue("@UOCRA_CONVENIO", DBNull.Value)
         End If
         cmd.Parameters.AddWithValue("@UOCRA_ADMIN_PUBLICA", uocra_admin_publica)
         If uocra_categoria <> Integer.MinValue Then
            cmd.Parameters.AddWithValue("@UOCRA_CATEGORIA", uocra_categoria)
         Else
            cmd.Parameters.AddWithValue("@UOCRA_CATEGORIA", DBNull.Value)
         End If
         ' F_MODI carries date and time, while F_ALTA from INSERT keeps its date-only value.
         cmd.Parameters.AddWithValue("@F_MODI", Date.Now)
         ' USUARIO is overwritten with the current user, so after this call it names the last
         ' modifier. F_ALTA is not in the SET list and keeps the creation day.
         cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
         cmd.ExecuteNonQuery()
      End Using
      'FOTO
      If FOTO IsNot Nothing Then
         ' The photo always gets its own statement. Passing Nothing clears the stored photo, so a
         ' caller that edits only other fields must pass the existing bytes to keep it.
         Dim sSQL As String = "UPDATE " & "SJ_TABLA_LEGAJOS" & " SET " & "FOTO = @FOTO" &
            " WHERE REGISTRO_CUIT = " & REGISTRO_CUIT &
            " AND LEGAJO = @LEGAJO"
         ' The photo statement uses the same REGISTRO_CUIT and LEGAJO pair as the main update, so
         ' with no matching row it also affects zero rows.
         Using cmd As New SqlClient.SqlCommand(sSQL, trs.Connection, trs)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            ' FOTO is ByRef but only read, so the caller keeps its own array.
            cmd.Parameters.AddWithValue("@FOTO", FOTO)
            cmd.ExecuteNonQuery()
         End Using
      Else
         Dim sSQL As String = "UPDATE " & "SJ_TABLA_LEGAJOS" & " SET " & "FOTO = NULL" &
            " WHERE REGISTRO_CUIT = " & REGISTRO_CUIT &
            " AND LEGAJO = @LEGAJO"
         Using cmd As New SqlClient.SqlCommand(sSQL, trs.Connection, trs)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            cmd.ExecuteNonQuery()
         End Using
      End If
   End Sub


   ''' <summary>
   ''' Matches by CUIL instead of LEGAJO. Every legajo of the current REGISTRO_CUIT with that CUIL
   ''' receives the same personal, SICOSS and UOCRA data and the same FOTO. CUIL is the match key
   ''' and is not itself changed. Situacion, categoria, area, particion, funcion, DEJOS, CR,
   ''' comentarios, vigencia and leyenda columns keep their values. No row with that CUIL means
   ''' nothing changes, and no error is raised.
   ''' </summary>
   Public Shared Sub UPDATE_CUIL(trs As SqlClient.SqlTransaction,
                            cuil As String,
                            nombre As String,
                            tipo_documento As mSJ_TIPOS.SJ_TiposDocumentoENUN,
                            numero_documento As String,
                            fecha_nacimiento As Date,
                            tipo_sexo As mSJ_TIPOS.SJ_TiposSexoENUN,
                            nacionalidad As String,
                            tipo_estado_civil As mSJ_TIPOS.SJ_TiposEstadoCivilENUM,
                            titulo As String,
                            domicilio As String,
                            localidad As String,
                            cp As String,
                            provincia As Short,
                            fecha_ingreso As Date,
                            fecha_egreso As Date,
                            condicion As mSJ_TIPOS.SJ_TiposCondicionENUM,
                            antiguedad_reconocida As Decimal,
                            sicoss_codigo_situacion As Short,
                            sicoss_codigo_condicion As Short,
                            sicoss_codigo_siniestrado As Short,
                            sicoss_codigo_actividad As Short,
                            sicoss_codigo_contratacion As Short,
                            sicoss_localidad As String,
                            sicoss_codigo_os As String,
                            sicoss_trabajador_convencionado As Boolean,
                            sicoss_corresponde_reduccion As Boolean,
                            sicoss_scvo As Boolean,
                            sicoss_porc_td As Decimal,
                            sicoss_porc_aporte_adicional_ss As Decimal,
                            sicoss_codigo_zona As Short,
                            sicoss_forma_pago As Byte,
                            sicoss_omitir_931 As Boolean,
                            sicoss_omitir_931_observaciones As String,
                            tipo_tabla_deduccion_ganancias As Short,
                            adherentes_os As Short,
                            adherentes_sf As Short,
                            uocra As Boolean,
                            uocra_afiliado As String,
                            uocra_convenio As Integer,
                            uocra_admin_publica As Boolean,
                            uocra_categoria As Integer,
                            ByRef FOTO As Byte())

      ' CUIL appears only in the WHERE clause and LEGAJO nowhere, so one call can change several
      ' legajos of the same REGISTRO_CUIT at once.
      Dim SQL As String = "UPDATE SJ_TABLA_LEGAJOS SET " &
      "NOMBRE = @NOMBRE, " &
      "TIPO_DOCUMENTO = @TIPO_DOCUMENTO, " &
      "NUMERO_DOCUMENTO = @NUMERO_DOCUMENTO, " &
      "FECHA_NACIMIENTO = @FECHA_NACIMIENTO, " &
      "TIPO_SEXO = @TIPO_SEXO, " &
      "NACIONALIDAD = @NACIONALIDAD, " &
      "TIPO_ESTADO_CIVIL = @TIPO_ESTADO_CIVIL, " &
      "TITULO = @TITULO, " &
      "DOMICILIO = @DOMICILIO, " &
      "LOCALIDAD = @LOCALIDAD, " &
      "CP = @CP, " &
      "CODIGO_PROVINCIA = @CODIGO_PROVINCIA, " &
      "FECHA_INGRESO = @FECHA_INGRESO, " &
      "FECHA_EGRESO = @FECHA_EGRESO, " &
      "TIPO_CONDICION = @TIPO_CONDICION, " &
      "ANTIGUEDAD_RECONOCIDA = @ANTIGUEDAD_RECONOCIDA, " &
      "SICOSS_CODIGO_SITUACION = @SICOSS_CODIGO_SITUACION, " &
      "SICOSS_CODIGO_CONDICION = @SICOSS_CODIGO_CONDICION, " &
      "SICOSS_CODIGO_SINIESTRADO = @SICOSS_CODIGO_SINIESTRADO, " &
      "SICOSS_CODIGO_ACTIVIDAD = @SICOSS_CODIGO_ACTIVIDAD, " &
      "SICOSS_CODIGO_CONTRATACION = @SICOSS_CODIGO_CONTRATACION, " &
      "SICOSS_LOCALIDAD = @SICOSS_LOCALIDAD, " &
      "SICOSS_CODIGO_OS = @SICOSS_CODIGO_OS, " &
      "SICOSS_TRABAJADOR_CONVENCIONADO = @SICOSS_TRABAJADOR_CONVENCIONADO, " &
      "SICOSS_CORRESPONDE_REDUCCION = @SICOSS_CORRESPONDE_REDUCCION, " &
      "SICOSS_SCVO = @SICOSS_SCVO, " &
      "SICOSS_PORC_TD = @SICOSS_PORC_TD, " &
      "SICOSS_PORC_APORTE_ADICIONAL_SS = @SICOSS_PORC_APORTE_ADICIONAL_SS, " &
      "SICOSS_CODIGO_ZONA = @SICOSS_CODIGO_ZONA, " &
      "SICOSS_FORMA_PAGO = @SICOSS_FORMA_PAGO, " &
      "SICOSS_OMITIR_931 = @SICOSS_OMITIR_931, " &
      "SICOSS_OMITIR_931_OBSERVACIONES = @SICOSS_OMITIR_931_OBSERVACIONES, " &
      "TIPO_TABLA_DEDUCCION_GANANCIAS = @TIPO_TABLA_DEDUCCION_GANANCIAS, " &
      "ADHERENTES_OS = @ADHERENTES_OS, " &
      "ADHERENTES_SF = @ADHERENTES_SF, " &
      "UOCRA = @UOCRA, " &
      "UOCRA_AFILIADO = @UOCRA_AFILIADO, " &
      "UOCRA_CONVENIO = @UOCRA_CONVENIO, " &
      "UOCRA_ADMIN_PUBLICA = @UOCRA_ADMIN_PUBLICA, " &
      "UOCRA_CATEGORIA = @UOCRA_CATEGORIA, " &
      "F_MODI = @F_MODI, " &
      "USUARIO = @USUARIO " &
      "WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CUIL = @CUIL"
      Using cmd As New SqlClient.SqlCommand(SQL, trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
         cmd.Parameters.AddWithValue("@NOMBRE", nombre)
         cmd.Parameters.AddWithValue("@TIPO_DOCUMENTO", tipo_documento)
         cmd.Parameters.AddWithValue("@NUMERO_DOCUMENTO", numero_documento)
         ' Dates follow the same Nothing-to-NULL convention as UPDATE, applied alike to every
         ' matching row.
         If fecha_nacimiento <> Nothing Then
            cmd.Parameters.AddWithValue("@FECHA_NACIMIENTO", fecha_nacimiento)
         Else
            cmd.Parameters.AddWithValue("@FECHA_NACIMIENTO", DBNull.Value)
         End If
         cmd.Parameters.AddWithValue("@TIPO_SEXO", tipo_sexo)
         cmd.Parameters.AddWithValue("@NACIONALIDAD", nacionalidad)
         cmd.Parameters.AddWithValue("@TIPO_ESTADO_CIVIL", tipo_estado_civil)
         cmd.Parameters.AddWithValue("@TITULO", titulo)
         cmd.Parameters.AddWithValue("@DOMICILIO", domicilio)
         cmd.Parameters.AddWithValue("@LOCALIDAD", localidad)
         cmd.Parameters.AddWithValue("@CP", cp)
         If provincia <> Short.MinValue Then
            cmd.Parameters.AddWithValue("@CODIGO_PROVINCIA", provincia)
         Else
            cmd.Parameters.AddWithValue("@CODIGO_PROVINCIA", DBNull.Value)
         End If
         ' The match uses =, so rows whose CUIL is NULL are never updated. The comparison ignores
         ' trailing spaces and follows the column collation for case.
         cmd.Parameters.AddWithValue("@CUIL", cuil)
         ' Every matching legajo receives this one ingreso, with no NULL branch. For a given date,
         ' CALCULA_ANTIGUEDAD and CALCULA_ANTIGUEDAD_M then give them the same seniority.
         cmd.Parameters.AddWithValue("@FECHA_INGRESO", fecha_ingreso)
         If fecha_egreso <> Nothing Then
            cmd.Parameters.AddWithValue("@FECHA_EGRESO", fecha_egreso)
         Else
            cmd.Parameters.AddWithValue("@FECHA_EGRESO", DBNull.Value)
         End If
         cmd.Parameters.AddWithValue("@TIPO_CONDICION", condicion)
         ' antiguedad_reconocida is also copied to every matching legajo, so per-legajo recognised
         ' seniority cannot differ after this call.
         cmd.Parameters.AddWithValue("@ANTIGUEDAD_RECONOCIDA", antiguedad_reconocida)
         If sicoss_codigo_situacion <> Short.MinValue Then
            cmd.Parameters.AddWithValue("@SICOSS_CODIGO_SITUACION", sicoss_codigo_situacion)
         Else
            cmd.Parameters.AddWithValue("@SICOSS_CODIGO_SITUACION", DBNull.Value)
         End If
         If sicoss_codigo_condicion <> Short.MinValue Then
            cmd.Parameters.AddWithValue("@SICOSS_CODIGO_CONDICION", sicoss_codigo_condicion)
         Else
            cmd.Parameters.AddWithValue("@SICOSS_CODIGO_CONDICION", DBNull.Value)
         End If
         If sicoss_codigo_siniestrado <> Short.MinValue Then
            cmd.Parameters.AddWithValue("@SICOSS_CODIGO_SINIESTRADO", sicoss_codigo_siniestrado)
         Else
            cmd.Parameters.AddWithValue("@SICOSS_CODIGO_SINIESTRADO", DBNull.Value)
         End If
         If sicoss_codigo_actividad <> Short.MinValue Then
            cmd.Parameters.AddWithValue("@SICOSS_CODIGO_ACTIVIDAD", sicoss_codigo_actividad)
         Else
            cmd.Parameters.AddWithValue("@SICOSS_CODIGO_ACTIVIDAD", DBNull.Value)
         End If
         If sicoss_codigo_contratacion <> Short.MinValue Then
            cmd.Parameters.AddWithValue("@SICOSS_CODIGO_CONTRATACION", sicoss_codigo_contratacion)
         Else
            cmd.Parameters.AddWithValue("@SICOSS_CODIGO_CONTRATACION", DBNull.Value)
         End If
         cmd.Parameters.AddWithValue("@sicoss_localidad", sicoss_localidad)
         cmd.Parameters.AddWithValue("@sicoss_codigo_os", sicoss_codigo_os)
         cmd.Parameters.AddWithValue("@sicoss_trabajador_convencionado", sicoss_trabajador_convencionado)
         cmd.Parameters.AddWithValue("@sicoss_corresponde_reduccion", sicoss_corresponde_reduccion)
         cmd.Parameters.AddWithValue("@sicoss_scvo", sicoss_scvo)
         cmd.Parameters.AddWithValue("@sicoss_porc_td", sicoss_porc_td)
         cmd.Parameters.AddWithValue("@sicoss_porc_aporte_adicional_ss", sicoss_porc_aporte_adicional_ss)
         If sicoss_codigo_zona <> Short.MinValue Then
            cmd.Parameters.AddWithValue("@SICOSS_CODIGO_ZONA", sicoss_codigo_zona)
         Else
            cmd.Parameters.AddWithValue("@SICOSS_CODIGO_ZONA", DBNull.Value)
         End If
         If sicoss_forma_pago <> SJ_TiposSicossFormaPagoENUM.Nulo Then
            cmd.Parameters.AddWithValue("@SICOSS_FORMA_PAGO", sicoss_forma_pago)
         Else
            cmd.Parameters.AddWithValue("@SICOSS_FORMA_PAGO", DBNull.Value)
         End If
         cmd.Parameters.AddWithValue("@sicoss_omitir_931", sicoss_omitir_931)
         cmd.Parameters.AddWithValue("@sicoss_omitir_931_observaciones", sicoss_omitir_931_observaciones)
         cmd.Parameters.AddWithValue("@TIPO_TABLA_DEDUCCION_GANANCIAS", tipo_tabla_deduccion_ganancias)
         cmd.Parameters.AddWithValue("@adherentes_os", adherentes_os)
         cmd.Parameters.AddWithValue("@adherentes_sf", adherentes_sf)
         ' UOCRA data is shared across the matching legajos in the same way as the SICOSS data
         ' above.
         cmd.Parameters.AddWithValue("@UOCRA", uocra)
         cmd.Parameters.AddWithValue("@UOCRA_AFILIADO", uocra_afiliado)
         If uocra_convenio <> Integer.MinValue Then
            cmd.Parameters.AddWithValue("@UOCRA_CONVENIO", uocra_convenio)
         Else
            cmd.Parameters.AddWithValue("@UOCRA_CONVENIO", DBNull.Value)
         End If
         cmd.Parameters.AddWithValue("@UOCRA_ADMIN_PUBLICA", uocra_admin_publica)
         If uocra_categoria <> Integer.MinValue Then
            cmd.Parameters.AddWithValue("@UOCRA_CATEGORIA", uocra_categoria)
         Else
            cmd.Parameters.AddWithValue("@UOCRA_CATEGORIA", DBNull.Value)
         End If
         ' F_MODI and USUARIO are stamped on each matching row, including rows whose values did
         ' not actually change.
         cmd.Parameters.AddWithValue("@F_MODI", Date.Now)
         cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
         ' Affects zero, one or several rows. The count is not returned, so the caller cannot tell
         ' how many legajos changed.
         cmd.ExecuteNonQuery()
      End Using

      ' As in UPDATE, a FOTO of Nothing clears the photo, here on every legajo that matches the
      ' CUIL.
      If FOTO IsNot Nothing Then
         'FOTO
         Dim sSQL As String = "UPDATE " & "SJ_TABLA_LEGAJOS" & " SET " & "FOTO = @FOTO" &
            " WHERE REGISTRO_CUIT = " & REGISTRO_CUIT &
            " AND CUIL = @CUIL"
         ' The WHERE repeats the main update's CUIL condition, so the same set of rows receives
         ' the photo.
         Using cmd As New SqlClient.SqlCommand(sSQL, trs.Connection, trs)
            cmd.Parameters.AddWithValue("@CUIL", cuil)
            cmd.Parameters.AddWithValue("@FOTO", FOTO)
            cmd.ExecuteNonQuery()
         End Using
      Else
         Dim sSQL As String = "UPDATE " & "SJ_TABLA_LEGAJOS" & " SET " & "FOTO = NULL" &
            " WHERE REGISTRO_CUIT = " & REGISTRO_CUIT &
            " AND CUIL = @CUIL"
         Using cmd As New SqlClient.SqlCommand(sSQL, trs.Connection, trs)
            cmd.Parameters.AddWithValue("@CUIL", cuil)
            cmd.ExecuteNonQuery()
         End Using
      End If
   End Sub

   ''' <summary>
   ''' A read-only property with a parameter, called like a function. Each read opens a fresh
   ''' connection, runs one query and closes it outside any caller transaction, so it sees only
   ''' committed data.
   ''' </summary>
   Public Shared ReadOnly Property SELECT_NOMBRE(Legajo As Long) As String
      Get
         Dim NOMBRE As String
         ' CADENA_CONEXION_SQLSERVER supplies the connection string. SqlClient pools connections
         ' by default, so repeated calls reuse physical connections rather than logging in each
         ' time.
         Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            ' The primary key on (REGISTRO_CUIT, LEGAJO) allows at most one matching row.
            Using cmd As New SqlCommand("SELECT NOMBRE FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT And LEGAJO = @LEGAJO", cnn)
               cmd.Parameters.AddWithValue("@REGISTRO_CUIT", Module1.REGISTRO_CUIT)
               cmd.Parameters.AddWithValue("@LEGAJO", Legajo)
               ' A legajo with no row returns Nothing. A NULL NOMBRE comes back as DBNull, and its
               ' implicit conversion to String raises InvalidCastException.
               NOMBRE = cmd.ExecuteScalar()
            End Using
         End Using
         Return NOMBRE
      End Get
   End Property

   ''' <summary>
   ''' Same shape as SELECT_NOMBRE, for the CUIL column.
   ''' </summary>
   Public Shared ReadOnly Property SELECT_CUIL(Legajo As Long) As String
      Get
         Dim CUIL As String
         Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmd As New SqlCommand("SELECT CUIL FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT And LEGAJO = @LEGAJO", cnn)
               cmd.Parameters.AddWithValue("@REGISTRO_CUIT", Module1.REGISTRO_CUIT)
               cmd.Parameters.AddWithValue("@LEGAJO", Legajo)
               ' Same rule as SELECT_NOMBRE: no row gives Nothing, and a NULL CUIL raises
               ' InvalidCastException.
               CUIL = cmd.ExecuteScalar()
            End Using
         End Using
         Return CUIL
      End Get
   End Property

   ''' <summary>
   ''' This is the source of FECHA_INGRESO for both seniority calculations below.
   ''' </summary>
   Public Shared Function SELECT_INGRESO(Legajo As Long) As Date
      Dim INGRESO As Date
      Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
         cnn.Open()
         Using cmd As New SqlCommand("SELECT FECHA_INGRESO FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT And LEGAJO = @LEGAJO", cnn)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", Module1.REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@LEGAJO", Legajo)
            ' A legajo with no row returns Date.MinValue, because ExecuteScalar then returns
            ' Nothing. A NULL FECHA_INGRESO comes back as DBNull, which cannot convert to Date,
            ' and this line raises InvalidCastException.
            INGRESO = cmd.ExecuteScalar()
         End Using
      End Using
      Return INGRESO
   End Function

   ''' <summary>
   ''' Unlike SELECT_INGRESO, this reads through a data reader so that it can test for DBNull before
   ''' converting.
   ''' </summary>
   Public Shared Function SELECT_EGRESO(Legajo As Long) As Date
      Dim EGRESO As Date
      Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
         cnn.Open()
         Using cmd As New SqlCommand("SELECT FECHA_EGRESO FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT And LEGAJO = @LEGAJO", cnn)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", Module1.REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@LEGAJO", Legajo)
            Dim drLegajo As SqlDataReader
            ' Disposing cnn at the end of the outer Using also closes the reader when an exception
            ' skips the explicit Close.
            drLegajo = cmd.ExecuteReader
            ' The result of Read is not checked. For a legajo with no row, reading the column next
            ' raises InvalidOperationException.
            drLegajo.Read()
            ' A NULL FECHA_EGRESO is returned as Date.MinValue. The write methods turn that same
            ' value back into NULL, so an empty egreso round-trips.
            If Not IsDBNull(drLegajo("FECHA_EGRESO")) Then EGRESO = drLegajo("FECHA_EGRESO") Else EGRESO = Date.MinValue
            drLegajo.Close()
         End Using
      End Using
      Return EGRESO
   End Function

   ''' <summary>
   ''' CODIGO_SITUACION is SMALLINT and comes back as Int16, which matches the Short return type.
   ''' </summary>
   Public Shared Function SELECT_CODIGO_SITUACION(Legajo As Long) As Short
      Dim SITUACION As Short
      Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
         cnn.Open()
         Using cmd As New SqlCommand("SELECT CODIGO_SITUACION FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT And LEGAJO = @LEGAJO", cnn)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", Module1.REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@LEGAJO", Legajo)
            ' No row gives 0, the same as a stored 0. A NULL CODIGO_SITUACION raises
            ' InvalidCastException when converted to Short.
            SITUACION = cmd.ExecuteScalar()
         End Using
      End Using
      Return SITUACION
   End Function

   ''' <summary>
   ''' ACTIVO and SELECT_ACTIVO run the same query with the same results. One is a parameterized
   ''' property and the other a function.
   ''' </summary>
   Public Shared ReadOnly Property ACTIVO(legajo As Long) As Boolean
      Get
         Dim VALOR_ACTIVO As Boolean
         Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmd As New SqlCommand("SELECT ACTIVO FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT And LEGAJO = @LEGAJO", cnn)
               cmd.Parameters.AddWithValue("@REGISTRO_CUIT", Module1.REGISTRO_CUIT)
               cmd.Parameters.AddWithValue("@LEGAJO", legajo)
               ' No row gives False, the same as an inactive legajo. A NULL ACTIVO raises
               ' InvalidCastException.
               VALOR_ACTIVO = cmd.ExecuteScalar()
            End Using
         End Using
         Return VALOR_ACTIVO
      End Get
   End Property

   ''' <summary>
   ''' SELECT_CR_SUCURSAL, SELECT_CR_CUENTA, SELECT_NUMERO_DOCUMENTO and SELECT_SICOSS_CODIGO_OS use
   ''' ToString. Unlike the implicit conversions in SELECT_NOMBRE and SELECT_CUIL, they return an
   ''' empty string for NULL.
   ''' </summary>
   Public Shared Function SELECT_CR_SUCURSAL(legajo As Long) As String
      Dim SUCURSAL As String
      Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
         cnn.Open()
         Using cmd As New SqlCommand("SELECT CR_SUCURSAL FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT And LEGAJO = @LEGAJO", cnn)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            ' ToString turns a NULL CR_SUCURSAL into an empty string. A missing legajo makes
            ' ExecuteScalar return Nothing, and the call then raises NullReferenceException.
            SUCURSAL = cmd.ExecuteScalar.ToString
         End Using
      End Using
      Return SUCURSAL
   End Function

   Public Shared Function SELECT_NUMERO_DOCUMENTO(legajo As Long) As String
      Dim NUMERO_DOCUMENTO As String
      Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
         cnn.Open()
         Using cmd As New SqlCommand("SELECT NUMERO_DOCUMENTO FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT And LEGAJO = @LEGAJO", cnn)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            ' ToString maps a NULL document to an empty string. A missing legajo raises
            ' NullReferenceException.
            NUMERO_DOCUMENTO = cmd.ExecuteScalar.ToString
         End Using
      End Using
      Return NUMERO_DOCUMENTO
   End Function

   ''' <summary>
   ''' Looks a legajo up by document instead of by number, matching both the document type and the
   ''' exact document text.
   ''' </summary>
   Public Shared Function SELECT_NUMERO_LEGAJO(tipo_documento As SJ_TiposDocumentoENUN, numero_documento As String) As Long
      ' NUEVO_LEGAJO numbers from 1 upward, so a returned 0 never clashes with a number it issued.
      Dim LEGAJO As Long
      Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
         cnn.Open()
         Using cmd As New SqlCommand("SELECT LEGAJO FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT And TIPO_DOCUMENTO = @TIPO_DOCUMENTO And NUMERO_DOCUMENTO = @NUMERO_DOCUMENTO", cnn)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@TIPO_DOCUMENTO", tipo_documento)
            cmd.Parameters.AddWithValue("@NUMERO_DOCUMENTO", numero_documento)
            ' Returns 0 when no legajo has that document. When several share it, ExecuteScalar
            ' takes the first row returned, and the query sets no order.
            LEGAJO = cmd.ExecuteScalar
         End Using
      End Using
      Return LEGAJO
   End Function

   Public Shared Function SELECT_SICOSS_OMITIR_931(Legajo As Long) As Boolean
      Dim OMITIR As Boolean
      Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
         cnn.Open()
         Using cmd As New SqlCommand("SELECT SICOSS_OMITIR_931 FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT And LEGAJO = @LEGAJO", cnn)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", Module1.REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@LEGAJO", Legajo)
            ' No row gives False. A NULL SICOSS_OMITIR_931 raises InvalidCastException.
            OMITIR = cmd.ExecuteScalar()
         End Using
      End Using
      Return OMITIR
   End Function

   Public Shared Function SELECT_SICOSS_OMITIR_931_OBSERVACIONES(Legajo As Long) As String
      Dim OBSERVACIONES As String
      Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
         cnn.Open()
         Using cmd As New SqlCommand("SELECT SICOSS_OMITIR_931_OBSERVACIONES FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT And LEGAJO = @LEGAJO", cnn)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", Module1.REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@LEGAJO", Legajo)
            ' A NULL observation becomes an empty string. A missing legajo raises
            ' NullReferenceException.
            OBSERVACIONES = cmd.ExecuteScalar.ToString
         End Using
      End Using
      Return OBSERVACIONES
   End Function

   ''' <summary>
   ''' Counts only within the current REGISTRO_CUIT, so the same number under another REGISTRO_CUIT
   ''' does not count.
   ''' </summary>
   Public Shared Function EXISTE(Legajo As Long) As Boolean
      Dim EXISTE_LEGAJO As Boolean
      Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
         cnn.Open()
         Using cmd As New SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT And LEGAJO = @LEGAJO", cnn)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", Module1.REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@LEGAJO", Legajo)
            ' COUNT(*) always returns exactly one row, so the conversion never receives Nothing.
            EXISTE_LEGAJO = CInt(cmd.ExecuteScalar()) > 0
         End Using
      End Using
      Return EXISTE_LEGAJO
   End Function

   ''' <summary>
   ''' Counts active and inactive legajos alike, so a document held only by an inactive legajo still
   ''' returns True.
   ''' </summary>
   Public Shared Function EXISTE_NUMERO_DOCUMENTO(tipo_documento As SJ_TiposDocumentoENUN, numero_documento As String) As Boolean
      Dim EXISTE As Boolean
      Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
         cnn.Open()
         Using cmd As New SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT And TIPO_DOCUMENTO = @TIPO_DOCUMENTO And NUMERO_DOCUMENTO = @NUMERO_DOCUMENTO", cnn)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@TIPO_DOCUMENTO", tipo_documento)
            cmd.Parameters.AddWithValue("@NUMERO_DOCUMENTO", numero_documento)
            ' CLng and CInt give the same result here, since COUNT(*) returns INT.
            EXISTE = CLng(cmd.ExecuteScalar) > 0
         End Using
      End Using
      Return EXISTE
   End Function

   ''' <summary>
   ''' Removes the legajo row and its rows in the per-legajo tables listed below, all on trs, so the
   ''' caller's rollback restores everything together. Tables not listed here keep their rows for
   ''' this legajo. A table with no matching rows simply has zero rows affected, without error.
   ''' </summary>
   Public Shared Sub DELETE(trs As SqlTransaction, legajo As Long)
      'SJ_TABLA_LEGAJOS
      Using cmd As New SqlCommand("DELETE FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT And LEGAJO = @LEGAJO", trs.Connection, trs)
         ' The main row goes first. Each later statement runs whether or not this one matched, so
         ' per-legajo rows are removed even when the main row is already gone.
         cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
         cmd.Parameters.AddWithValue("@LEGAJO", legajo)
         ' A failing statement raises SqlException, leaving the earlier deletes pending in trs for
         ' the caller to roll back.
         cmd.ExecuteNonQuery()
      End Using
      'SJ_TABLA_LEGAJOS_CECE
      Using cmd_LegajosCece As New SqlCommand("DELETE FROM SJ_TABLA_LEGAJOS_CECE WHERE REGISTRO_CUIT = @REGISTRO_CUIT And LEGAJO = @LEGAJO", trs.Connection, trs)
         cmd_LegajosCece.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
         cmd_LegajosCece.Parameters.AddWithValue("@LEGAJO", legajo)
         ' The CECE and FAECYS flags in SQL test these two tables with EXISTS, so a later legajo
         ' given the same number shows 0 in both.
         cmd_LegajosCece.ExecuteNonQuery()
      End Using
      'SJ_TABLA_LEGAJOS_FAECYS
      Using cmd_LegajosFaecys As New SqlCommand("DELETE FROM SJ_TABLA_LEGAJOS_FAECYS WHERE REGISTRO_CUIT = @REGISTRO_CUIT And LEGAJO = @LEGAJO", trs.Connection, trs)
         cmd_LegajosFaecys.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
         cmd_LegajosFaecys.Parameters.AddWithValue("@LEGAJO", legajo)
         cmd_LegajosFaecys.ExecuteNonQuery()
      End Using
      'SJ_TABLA_LEGAJOS_GRUPOS_LIQUIDACION
      Using cmd_LEGAJOS_GRUPOS As New SqlCommand("DELETE FROM SJ_TABLA_LEGAJOS_GRUPOS_LIQUIDACION WHERE REGISTRO_CUIT = @REGISTRO_CUIT And LEGAJO = @LEGAJO", trs.Connection, trs)
         cmd_LEGAJOS_GRUPOS.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
         cmd_LEGAJOS_GRUPOS.Parameters.AddWithValue("@LEGAJO", legajo)
         ' Removing the group rows lowers SELECT_GRUPOS_LEGAJOS_COUNT for every group the legajo
         ' belonged to.
         cmd_LEGAJOS_GRUPOS.ExecuteNonQuery()
      End Using
      'SJ_TABLA_LEGAJOS_FAMILIARES
      Using cmd As New SqlCommand("DELETE FROM SJ_TABLA_LEGAJOS_FAMILIARES WHERE REGISTRO_CUIT = @REGISTRO_CUIT And LEGAJO = @LEGAJO", trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
         cmd.Parameters.AddWithValue("@LEGAJO", legajo)
         cmd.ExecuteNonQuery()
      End Using
      'SJ_TABLA_LEGAJOS_PRESTAMOS_MACRO
      Using cmd As New SqlCommand("DELETE FROM SJ_TABLA_LEGAJOS_PRESTAMOS_MACRO WHERE REGISTRO_CUIT = @REGISTRO_CUIT And LEGAJO = @LEGAJO", trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
         cmd.Parameters.AddWithValue("@LEGAJO", legajo)
         cmd.ExecuteNonQuery()
      End Using
      'SJ_TABLA_LEGAJOS_HISTORIAL_LICENCIAS
      Using cmd As New SqlCommand("DELETE FROM SJ_TABLA_LEGAJOS_HISTORIAL_LICENCIAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT And LEGAJO = @LEGAJO", trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
         cmd.Parameters.AddWithValue("@LEGAJO", legajo)
         ' After this delete, EXISTE_LICENCIAS returns False for the legajo over any range.
         cmd.ExecuteNonQuery()
      End Using
      'SJ_TABLA_LEGAJOS_HISTORIAL_SITUACION_SICOSS
      Using cmd As New SqlCommand("DELETE FROM SJ_TABLA_LEGAJOS_HISTORIAL_SITUACION_SICOSS WHERE REGISTRO_CUIT = @REGISTRO_CUIT And LEGAJO = @LEGAJO", trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
         cmd.Parameters.AddWithValue("@LEGAJO", legajo)
         ' This clears the history that UPDATE_TABLA_LEGAJOS_SICOSS_CODIGO_SITUACION reads, so
         ' that method raises InvalidCastException for this number until new history rows are
         ' written.
         cmd.ExecuteNonQuery()
      End Using
      'SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE
      Using cmd As New SqlCommand("DELETE FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE WHERE REGISTRO_CUIT = @REGISTRO_CUIT And LEGAJO = @LEGAJO", trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
         cmd.Parameters.AddWithValue("@LEGAJO", legajo)
         ' The fixed-concept tables are cleared one after another: importe, porcentaje, precio,
         ' cantidad, monto, incluir and valido.
         cmd.ExecuteNonQuery()
      End Using
      'SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE
      Using cmd As New SqlCommand("DELETE FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE WHERE REGISTRO_CUIT = @REGISTRO_CUIT And LEGAJO = @LEGAJO", trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
         cmd.Parameters.AddWithValue("@LEGAJO", legajo)
         cmd.ExecuteNonQuery()
      End Using
      'SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO
      Using cmd As New SqlCommand("DELETE FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO WHERE REGISTRO_CUIT = @REGISTRO_CUIT And LEGAJO = @LEGAJO", trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
         cmd.Parameters.AddWithValue("@LEGAJO", legajo)
         cmd.ExecuteNonQuery()
      End Using
      'SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD
      Using cmd As New SqlCommand("DELETE FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD WHERE REGISTRO_CUIT = @REGISTRO_CUIT And LEGAJO = @LEGAJO", trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
         cmd.Parameters.AddWithValue("@LEGAJO", legajo)
         cmd.ExecuteNonQuery()
      End Using
      'SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO
      Using cmd As New SqlCommand("DELETE FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO WHERE REGISTRO_CUIT = @REGISTRO_CUIT And LEGAJO = @LEGAJO", trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
         cmd.Parameters.AddWithValue("@LEGAJO", legajo)
         cmd.ExecuteNonQuery()
      End Using
      'SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR
      Using cmd As New SqlCommand("DELETE FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR WHERE REGISTRO_CUIT = @REGISTRO_CUIT And LEGAJO = @LEGAJO", trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
         cmd.Parameters.AddWithValue("@LEGAJO", legajo)
         cmd.ExecuteNonQuery()
      End Using
      'SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO
      Using cmd As New SqlCommand("DELETE FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO WHERE REGISTRO_CUIT = @REGISTRO_CUIT And LEGAJO = @LEGAJO", trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
         cmd.Parameters.AddWithValue("@LEGAJO", legajo)
         cmd.ExecuteNonQuery()
      End Using
      'SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_CANTIDAD
      Using cmd As New SqlCommand("DELETE FROM SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_CANTIDAD WHERE REGISTRO_CUIT = @REGISTRO_CUIT And LEGAJO = @LEGAJO", trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
         cmd.Parameters.AddWithValue("@LEGAJO", legajo)
         ' The monthly-concept tables follow in their own order: cantidad, importe, incluir,
         ' monto, porcentaje, precio and valido.
         cmd.ExecuteNonQuery()
      End Using
      'SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_IMPORTE
      Using cmd As New SqlCommand("DELETE FROM SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_IMPORTE WHERE REGISTRO_CUIT = @REGISTRO_CUIT And LEGAJO = @LEGAJO", trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
         cmd.Parameters.AddWithValue("@LEGAJO", legajo)
         cmd.ExecuteNonQuery()
      End Using
      'SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_INCLUIR
      Using cmd As New SqlCommand("DELETE FROM SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_INCLUIR WHERE REGISTRO_CUIT = @REGISTRO_CUIT And LEGAJO = @LEGAJO", trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
         cmd.Parameters.AddWithValue("@LEGAJO", legajo)
         cmd.ExecuteNonQuery()
      End Using
      'SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_MONTO
      Using cmd As New SqlCommand("DELETE FROM SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_MONTO WHERE REGISTRO_CUIT = @REGISTRO_CUIT And LEGAJO = @LEGAJO", trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
         cmd.Parameters.AddWithValue("@LEGAJO", legajo)
         cmd.ExecuteNonQuery()
      End Using
      'SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_PORCENTAJE
      Using cmd As New SqlCommand("DELETE FROM SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_PORCENTAJE WHERE REGISTRO_CUIT = @REGISTRO_CUIT And LEGAJO = @LEGAJO", trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
         cmd.Parameters.AddWithValue("@LEGAJO", legajo)
         cmd.ExecuteNonQuery()
      End Using
      'SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_PRECIO
      Using cmd As New SqlCommand("DELETE FROM SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_PRECIO WHERE REGISTRO_CUIT = @REGISTRO_CUIT And LEGAJO = @LEGAJO", trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
         cmd.Parameters.AddWithValue("@LEGAJO", legajo)
         cmd.ExecuteNonQuery()
      End Using
      'SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_VALIDO
      Using cmd As New SqlCommand("DELETE FROM SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_VALIDO WHERE REGISTRO_CUIT = @REGISTRO_CUIT And LEGAJO = @LEGAJO", trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
         cmd.Parameters.AddWithValue("@LEGAJO", legajo)
         ' SJ_TABLA_LEGAJOS_DIAS_TRABAJADOS, SJ_TABLA_LEGAJOS_DIAS_FERIADOS and
         ' SJ_TABLA_LEGAJOS_CARGOS, which other methods here write, are not cleared. NUEVO_LEGAJO
         ' hands out the highest number again after it is deleted, so a new legajo with that
         ' number starts with those rows.
         cmd.ExecuteNonQuery()
      End Using
   End Sub

   ''' <summary>
   ''' Only ACTIVO changes. FECHA_EGRESO, F_MODI and USUARIO keep their values, so a baja that needs
   ''' an egreso date also calls UPDATE_FECHA_EGRESO.
   ''' </summary>
   Public Shared Sub UPDATE_SET_ACTIVO(trs As SqlClient.SqlTransaction, legajo As Long, activo As Boolean)
      ' Touches only ACTIVO, so SQL still returns the legajo. The counting methods that filter on
      ' ACTIVO = 1 stop including it once this sets False.
      Using cmd As New SqlClient.SqlCommand("UPDATE SJ_TABLA_LEGAJOS SET ACTIVO = @ACTIVO WHERE REGISTRO_CUIT = @REGISTRO_CUIT And LEGAJO = @LEGAJO", trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
         cmd.Parameters.AddWithValue("@LEGAJO", legajo)
         cmd.Parameters.AddWithValue("@ACTIVO", activo)
         cmd.ExecuteNonQuery()
      End Using
   End Sub

   Public Shared Function SELECT_CR_CUENTA(legajo As Long) As String
      Dim CUENTA As String
      Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
         cnn.Open()
         Using cmd As New SqlCommand("SELECT CR_CUENTA FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT And LEGAJO = @LEGAJO", cnn)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            ' A NULL CR_CUENTA becomes an empty string. A missing legajo raises
            ' NullReferenceException.
            CUENTA = cmd.ExecuteScalar.ToString
         End Using
      End Using
      Return CUENTA
   End Function

   ''' <summary>
   ''' Reads the licence history table, not SJ_TABLA_LEGAJOS, so it answers even for a legajo whose
   ''' main row is gone.
   ''' </summary>
   Public Shared Function EXISTE_LICENCIAS(legajo As Long, desde As Date, hasta As Date) As Boolean
      Dim EXISTE As Boolean
      Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
         cnn.Open()
         ' Counts licences whose VIGENCIA_DESDE falls between desde and hasta, both ends included.
         ' Only the start date is tested, so a licence that starts before desde and runs into the
         ' range is not found. Example: with desde on the 1st and hasta on the 31st of a month, a
         ' licence starting on the 25th of the previous month is not counted.
         Using cmd As New SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_HISTORIAL_LICENCIAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT And LEGAJO = @LEGAJO And @VIGENCIA_DESDE <= VIGENCIA_DESDE And @VIGENCIA_HASTA >= VIGENCIA_DESDE", cnn)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            ' The parameter names echo the column, but @VIGENCIA_DESDE carries the start of the
            ' range and @VIGENCIA_HASTA its end. Any time of day in desde or hasta takes part in
            ' the comparison.
            cmd.Parameters.AddWithValue("@VIGENCIA_DESDE", desde)
            cmd.Parameters.AddWithValue("@VIGENCIA_HASTA", hasta)
            EXISTE = CInt(cmd.ExecuteScalar) > 0
         End Using
      End Using
      Return EXISTE
   End Function

   ''' <summary>
   ''' Adds the row without checking for an existing one. EXISTE_GRUPOS answers that before the
   ''' call.
   ''' </summary>
   Public Shared Sub INSERT_GRUPOS(trs As SqlClient.SqlTransaction, legajo As Long, grupo As String)
      ' The row carries only REGISTRO_CUIT, LEGAJO and the group name. Unlike the other inserts
      ' here, it writes no F_ALTA or USUARIO.
      Using cmd As New SqlClient.SqlCommand("INSERT INTO SJ_TABLA_LEGAJOS_GRUPOS_LIQUIDACION (REGISTRO_CUIT, LEGAJO, GRUPO_LEGAJOS) VALUES (@REGISTRO_CUIT, @LEGAJO, @GRUPO_LEGAJOS)", trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
         cmd.Parameters.AddWithValue("@LEGAJO", legajo)
         cmd.Parameters.AddWithValue("@GRUPO_LEGAJOS", grupo)
         cmd.ExecuteNonQuery()
      End Using
   End Sub

   Public Shared Function EXISTE_GRUPOS(legajo As Long, grupo As String) As Boolean
      Dim EXISTE As Boolean
      Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
         cnn.Open()
         ' GRUPO_LEGAJOS is compared as text with =, so names that differ only in trailing spaces
         ' match, and case follows the column collation.
         Using cmd As New SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_GRUPOS_LIQUIDACION WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND GRUPO_LEGAJOS = @GRUPO_LEGAJOS", cnn)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            cmd.Parameters.AddWithValue("@GRUPO_LEGAJOS", grupo)
            EXISTE = CInt(cmd.ExecuteScalar) > 0
         End Using
      End Using
      Return EXISTE
   End Function

   ''' <summary>
   ''' Counts group members whether or not they are active.
   ''' </summary>
   Public Shared Function SELECT_GRUPOS_LEGAJOS_COUNT(grupo_legajos As String) As Integer
      Dim COUNT As Integer
      Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
         cnn.Open()
         Using cmd As New SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_GRUPOS_LIQUIDACION WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND GRUPO_LEGAJOS = @GRUPO_LEGAJOS", cnn)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@GRUPO_LEGAJOS", grupo_legajos)
            ' COUNT(*) returns INT, which converts directly to the Integer result. An empty group
            ' gives 0.
            COUNT = cmd.ExecuteScalar()
         End Using
      End Using
      Return COUNT
   End Function

   'ULTIMO NUEVO LEGAJO
   Public Shared Function NUEVO_LEGAJO() As Long
      ' The next number is MAX(LEGAJO) + 1 for the current REGISTRO_CUIT. It is read on its own
      ' connection, outside any transaction, and the number is not reserved. A second caller
      ' reading before the first insert commits gets the same value, and the primary key on
      ' (REGISTRO_CUIT, LEGAJO) then rejects the later insert. Gaps below the maximum are never
      ' filled. Deleting the highest legajo makes its number available again.
      Dim LEGAJO As Long
      Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
         cnn.Open()
         ' ISNULL turns an empty set into 0, so the first legajo of a REGISTRO_CUIT is 1.
         Using cmd As New SqlCommand("SELECT ISNULL(MAX(LEGAJO), 0) FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT", cnn)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            Dim rd As SqlDataReader = cmd.ExecuteReader
            ' An aggregate with no GROUP BY returns exactly one row, so Read returns True and the
            ' value comes from ISNULL.
            If rd.Read Then
               ' ISNULL keeps the BIGINT type of MAX(LEGAJO), so the item is an Int64. Example:
               ' with legajos 1, 2 and 157 stored, the result is 158. With none, ISNULL gives 0
               ' and the result is 1.
               LEGAJO = CLng(rd.Item(0)) + 1
            Else
               LEGAJO = 1
            End If
            rd.Close()
         End Using
      End Using
      Return LEGAJO
   End Function

   ''' <summary>
   ''' An egreso of Nothing writes NULL, clearing the date. F_MODI, USUARIO and ACTIVO are not
   ''' touched.
   ''' </summary>
   Public Shared Sub UPDATE_FECHA_EGRESO(trs As SqlClient.SqlTransaction, legajo As Long, egreso As Date)
      ' Runs on trs, so together with UPDATE_SET_ACTIVO a baja can be committed or rolled back as
      ' one unit.
      Using cmd As New SqlClient.SqlCommand("UPDATE SJ_TABLA_LEGAJOS SET FECHA_EGRESO = @FECHA_EGRESO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO", trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
         cmd.Parameters.AddWithValue("@LEGAJO", legajo)
         ' The Nothing comparison is a check against Date.MinValue, the same value SELECT_EGRESO
         ' returns for NULL.
         If egreso <> Nothing Then
            cmd.Parameters.AddWithValue("@FECHA_EGRESO", egreso)
         Else
            cmd.Parameters.AddWithValue("@FECHA_EGRESO", DBNull.Value)
         End If
         cmd.ExecuteNonQuery()
      End Using
   End Sub

   ''' <summary>
   ''' Runs on its own connection and commits at once, outside any caller transaction. Nothing
   ''' writes NULL, after which SELECT_INGRESO raises InvalidCastException for this legajo.
   ''' </summary>
   Public Shared Sub UPDATE_INGRESO(legajo As Long, ingreso As Date)
      Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
         cnn.Open()
         Using cmd As New SqlCommand("UPDATE SJ_TABLA_LEGAJOS SET FECHA_INGRESO = @FECHA_INGRESO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO", cnn)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            If ingreso <> Nothing Then
               cmd.Parameters.AddWithValue("@FECHA_INGRESO", ingreso)
            Else
               cmd.Parameters.AddWithValue("@FECHA_INGRESO", DBNull.Value)
            End If
            cmd.ExecuteNonQuery()
         End Using
      End Using
   End Sub

   ''' <summary>
   ''' The update, delete and select methods address one row per legajo, ANIO and MES. This insert
   ''' does not check for an existing row, so the caller chooses between INSERT and UPDATE. Each
   ''' call commits on its own connection.
   ''' </summary>
   Public Shared Sub INSERT_DIAS_TRABAJADOS(legajo As Long, anio As Short, mes As Short, cantidad As Short, comentarios As String)
      Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
         cnn.Open()
         ' F_ALTA receives Date.Now here, with the time of day, unlike the date-only F_ALTA of a
         ' legajo.
         Using cmd As New SqlCommand("INSERT INTO SJ_TABLA_LEGAJOS_DIAS_TRABAJADOS (REGISTRO_CUIT, LEGAJO, ANIO, MES, CANTIDAD, COMENTARIOS, F_ALTA, USUARIO) VALUES (@REGISTRO_CUIT, @LEGAJO, @ANIO, @MES, @CANTIDAD, @COMENTARIOS, @F_ALTA, @USUARIO)", cnn)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            ' CANTIDAD is a Short with no range check, so negative counts or counts above the days
            ' of the month are stored as given.
            cmd.Parameters.AddWithValue("@CANTIDAD", cantidad)
            cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
            cmd.Parameters.AddWithValue("@F_ALTA", Date.Now)
            cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmd.ExecuteNonQuery()
         End Using
      End Using
   End Sub

   ''' <summary>
   ''' When the month has no row yet, this affects zero rows and raises no error, so the value is
   ''' silently not saved.
   ''' </summary>
   Public Shared Sub UPDATE_DIAS_TRABAJADOS(legajo As Long, anio As Short, mes As Short, cantidad As Short, comentarios As String)
      Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
         cnn.Open()
         ' F_ALTA is not in the SET list, so the creation stamp stays. F_MODI and USUARIO record
         ' the latest change.
         Using cmd As New SqlCommand("UPDATE SJ_TABLA_LEGAJOS_DIAS_TRABAJADOS SET CANTIDAD = @CANTIDAD, COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES", cnn)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@CANTIDAD", cantidad)
            cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
            cmd.Parameters.AddWithValue("@F_MODI", Date.Now)
            cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
            ' If several rows share the legajo, ANIO and MES, each of them receives the new
            ' cantidad and comentarios.
            cmd.ExecuteNonQuery()
         End Using
      End Using
   End Sub

   Public Shared Sub DELETE_DIAS_TRABAJADOS(legajo As Long, anio As Short, mes As Short)
      Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
         cnn.Open()
         ' Removes every row for that month, duplicates included. No matching row means zero rows
         ' affected, without error.
         Using cmd As New SqlCommand("DELETE FROM SJ_TABLA_LEGAJOS_DIAS_TRABAJADOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES", cnn)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.ExecuteNonQuery()
         End Using
      End Using
   End Sub

   Public Shared Function SELECT_DIAS_TRABAJADOS_CANTIDAD(legajo As Long, anio As Short, mes As Short) As Integer
      Dim DIAS As Integer
      Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
         cnn.Open()
         Using cmd As New SqlCommand("SELECT CANTIDAD FROM SJ_TABLA_LEGAJOS_DIAS_TRABAJADOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES", cnn)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            Dim rd As SqlDataReader
            ' The reader is not closed explicitly. Disposing cnn at the end of the outer Using
            ' closes it.
            rd = cmd.ExecuteReader
            ' No row for the month gives 0, indistinguishable from a stored 0. A NULL CANTIDAD
            ' makes Convert.ToInt32 raise InvalidCastException. If several rows match, only the
            ' first one read is used.
            If rd.Read Then
               DIAS = Convert.ToInt32(rd.Item(0))
            Else
               DIAS = 0
            End If
         End Using
      End Using
      Return DIAS
   End Function

   ''' <summary>
   ''' Same layout as the worked-days methods, with the same rule on duplicates.
   ''' EXISTE_DIAS_FERIADOS tells the caller whether to insert or update.
   ''' </summary>
   Public Shared Sub INSERT_DIAS_FERIADOS(legajo As Long, anio As Short, mes As Short, cantidad As Short, comentarios As String)
      Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
         cnn.Open()
         Using cmd As New SqlCommand("INSERT INTO SJ_TABLA_LEGAJOS_DIAS_FERIADOS (REGISTRO_CUIT, LEGAJO, ANIO, MES, CANTIDAD, COMENTARIOS, F_ALTA, USUARIO) VALUES (@REGISTRO_CUIT, @LEGAJO, @ANIO, @MES, @CANTIDAD, @COMENTARIOS, @F_ALTA, @USUARIO)", cnn)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@CANTIDAD", cantidad)
            cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
            ' Date.Now, with the time of day, as in INSERT_DIAS_TRABAJADOS.
            cmd.Parameters.AddWithValue("@F_ALTA", Date.Now)
            cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmd.ExecuteNonQuery()
         End Using
      End Using
   End Sub

   ''' <summary>
   ''' Affects zero rows without error when the month has no row yet.
   ''' </summary>
   Public Shared Sub UPDATE_DIAS_FERIADOS(legajo As Long, anio As Short, mes As Short, cantidad As Short, comentarios As String)
      Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
         cnn.Open()
         ' Same SET list and WHERE as UPDATE_DIAS_TRABAJADOS, applied to the feriados table.
         Using cmd As New SqlCommand("UPDATE SJ_TABLA_LEGAJOS_DIAS_FERIADOS SET CANTIDAD = @CANTIDAD, COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES", cnn)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@CANTIDAD", cantidad)
            cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
            cmd.Parameters.AddWithValue("@F_MODI", Date.Now)
            cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmd.ExecuteNonQuery()
         End Using
      End Using
   End Sub

   ''' <summary>
   ''' True as soon as at least one row exists for the month.
   ''' </summary>
   Public Shared Function EXISTE_DIAS_FERIADOS(legajo As Long, anio As Short, mes As Short) As Boolean
      Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
         cnn.Open()
         Using cmd As New SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_DIAS_FERIADOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES", cnn)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            ' COUNT(*) arrives as INT, and CLng widens it before the comparison. The Return inside
            ' the Using blocks still disposes the command and the connection.
            If CLng(cmd.ExecuteScalar) > 0 Then
               Return True
            Else
               Return False
            End If
         End Using
      End Using
   End Function

   Public Shared Sub DELETE_DIAS_FERIADOS(legajo As Long, anio As Short, mes As Short)
      Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
         cnn.Open()
         Using cmd As New SqlCommand("DELETE FROM  SJ_TABLA_LEGAJOS_DIAS_FERIADOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES", cnn)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.ExecuteNonQuery()
         End Using
      End Using
   End Sub

   Public Shared Function SELECT_DIAS_FERIADOS_CANTIDAD(legajo As Long, anio As Short, mes As Short) As Integer
      Dim CANTIDAD As Integer
      Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
         cnn.Open()
         Using cmd As New SqlCommand("SELECT CANTIDAD FROM  SJ_TABLA_LEGAJOS_DIAS_FERIADOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES", cnn)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            Dim rd As SqlDataReader
            rd = cmd.ExecuteReader
            If rd.Read Then
               ' Same as the worked-days count: no row gives 0, and a NULL CANTIDAD raises
               ' InvalidCastException.
               CANTIDAD = Convert.ToInt32(rd.Item(0))
            Else
               CANTIDAD = 0
            End If
         End Using
      End Using
      Return CANTIDAD
   End Function

   ''' <summary>
   ''' Returns whole months of seniority from FECHA_INGRESO to fecha_antiguedad. A month counts only
   ''' once its day of the month has been reached. Example: with ingreso on the 20th and
   ''' fecha_antiguedad on the 5th three calendar months later, DateDiff gives 3 and the result is
   ''' 2. From the 20th of that month on, the result is 3.
   ''' </summary>
   Public Shared Function CALCULA_ANTIGUEDAD_M(legajo As Long, fecha_antiguedad As Date) As Integer
      ' SELECT_INGRESO runs on its own connection, so the calculation uses the committed
      ' FECHA_INGRESO, not one written in an uncommitted caller transaction.
      Dim FECHA_INGRESO As Date = SELECT_INGRESO(legajo)
      ' DateDiff with DateInterval.Month counts the calendar-month boundaries crossed and ignores
      ' the day. The day comparison therefore decides whether the last boundary is a full month.
      ' Format with "dd" yields two-digit strings, so comparing them as text gives numeric order
      ' ("05" < "20").
      If fecha_antiguedad >= FECHA_INGRESO AndAlso Format(fecha_antiguedad, "dd") >= Format(FECHA_INGRESO, "dd") Then
         ' Example: ingreso on the 10th of January and fecha_antiguedad on the 10th of April gives
         ' "10" >= "10" and a DateDiff of 3, so the result is 3.
         Return DateDiff(DateInterval.Month, FECHA_INGRESO, fecha_antiguedad)
      ElseIf fecha_antiguedad >= FECHA_INGRESO AndAlso Format(fecha_antiguedad, "dd") < Format(FECHA_INGRESO, "dd") Then
         ' Example: ingreso on 31 January and fecha_antiguedad on 30 April gives DateDiff 3 and
         ' "30" < "31", so 2. On 1 May DateDiff is 4 and "01" < "31", so 3. An ingreso on the 31st
         ' therefore gains a month only on a 31st or on the 1st that follows.
         Return DateDiff(DateInterval.Month, FECHA_INGRESO, fecha_antiguedad) - 1
      Else
         ' A fecha_antiguedad before ingreso gives 0, never a negative count. A legajo with no row
         ' reads ingreso as Date.MinValue (see SELECT_INGRESO), so any later date counts months
         ' from year 1.
         Return 0
      End If
   End Function

   ''' <summary>
   ''' Returns whole years of seniority, counting a year only once the anniversary month and day
   ''' have been reached. Example: ingreso on 15 November and fecha_antiguedad on 14 November five
   ''' calendar years later gives DateDiff 5 and a result of 4. From 15 November the result is 5.
   ''' </summary>
   Public Shared Function CALCULA_ANTIGUEDAD(legajo As Long, fecha_antiguedad As Date) As Integer
      ' Takes ingreso from the same source as CALCULA_ANTIGUEDAD_M, read outside any caller
      ' transaction.
      Dim FECHA_INGRESO As Date = SELECT_INGRESO(legajo)
      ' "MMdd" builds four-digit month-day strings ("1114" < "1115"), so text comparison orders
      ' them by position in the year. An ingreso on 29 February compares as "0229". In a non-leap
      ' year "0228" is still lower, so that anniversary only counts from 1 March.
      If fecha_antiguedad >= FECHA_INGRESO AndAlso Format(fecha_antiguedad, "MMdd") >= Format(FECHA_INGRESO, "MMdd") Then
         ' Example: ingreso on 10 March and fecha_antiguedad on 10 March five years later gives
         ' "0310" >= "0310" and DateDiff 5, so the result is 5. Within the ingreso year itself
         ' DateDiff is 0, so any later date that year returns 0.
         Return DateDiff(DateInterval.Year, FECHA_INGRESO, fecha_antiguedad)
      ElseIf fecha_antiguedad >= FECHA_INGRESO AndAlso Format(fecha_antiguedad, "MMdd") < Format(FECHA_INGRESO, "MMdd") Then
         ' Example: ingreso on 10 March and fecha_antiguedad on 9 March of the following year
         ' gives DateDiff 1 and "0309" < "0310", so the result is 0.
         Return DateDiff(DateInterval.Year, FECHA_INGRESO, fecha_antiguedad) - 1
      Else
         ' Reached only when fecha_antiguedad is before ingreso.
         Return 0
      End If
   End Function

   ''' <summary>
   ''' bBajas True counts inactive legajos as well. False counts only ACTIVO = 1.
   ''' </summary>
   Public Shared Function SELECT_COUNT_CODIGO_SITUACION(codigo_situacion As Short, bBajas As Boolean) As Integer
      Dim COUNT As Integer
      Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
         cnn.Open()
         If Not bBajas Then
            ' With bBajas False, the ACTIVO = 1 filter leaves out inactive legajos and any row
            ' whose ACTIVO is NULL.
            Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO_SITUACION = @CODIGO_SITUACION AND ACTIVO = 1", cnn)
               cmd.Parameters.AddWithValue("@REGISTRO_CUIT", Module1.REGISTRO_CUIT)
               cmd.Parameters.AddWithValue("@CODIGO_SITUACION", codigo_situacion)
               COUNT = cmd.ExecuteScalar
            End Using
         Else
            Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO_SITUACION = @CODIGO_SITUACION", cnn)
               cmd.Parameters.AddWithValue("@REGISTRO_CUIT", Module1.REGISTRO_CUIT)
               cmd.Parameters.AddWithValue("@CODIGO_SITUACION", codigo_situacion)
               COUNT = cmd.ExecuteScalar
            End Using
         End If
      End Using
      Return COUNT
   End Function

   ''' <summary>
   ''' Only active legajos are counted. Inactive ones that still hold the code are left out.
   ''' </summary>
   Public Shared Function SELECT_COUNT_LISTA_ACTEDITACION(codigo As Short) As Integer
      Dim COUNT As Integer
      Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
         cnn.Open()
         ' A NULL CODIGO_LISTA_ACREDITACION never equals the parameter, so legajos stored without
         ' a list are counted under no code.
         Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO_LISTA_ACREDITACION = @CODIGO_LISTA_ACREDITACION AND ACTIVO = 1", cnn)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", Module1.REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@CODIGO_LISTA_ACREDITACION", codigo)
            COUNT = cmd.ExecuteScalar
         End Using
      End Using
      Return COUNT
   End Function

   ''' <summary>
   ''' Reads the main-table categoria, not the CARGOS table that UPDATE_UPDATE_CATEGORIA writes. No
   ''' row gives 0, and a NULL CODIGO_CATEGORIA raises InvalidCastException.
   ''' </summary>
   Public Shared Function SELECT_CODIGO_CATEGORIA(Legajo As Long) As Integer
      Dim CODIGO_CATEGORIA As Integer
      Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
         cnn.Open()
         Using cmd As New SqlCommand("SELECT CODIGO_CATEGORIA FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO", cnn)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", Module1.REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@LEGAJO", Legajo)
            CODIGO_CATEGORIA = cmd.ExecuteScalar
         End Using
      End Using
      Return CODIGO_CATEGORIA
   End Function

   ''' <summary>
   ''' CODIGO_AREA is SMALLINT. No row gives 0, and a NULL raises InvalidCastException in the
   ''' conversion to Short.
   ''' </summary>
   Public Shared Function SELECT_CODIGO_AREA(Legajo As Long) As Short
      Dim CODIGO_AREA As Short
      Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
         cnn.Open()
         Using cmd As New SqlCommand("SELECT CODIGO_AREA FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO", cnn)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", Module1.REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@LEGAJO", Legajo)
            CODIGO_AREA = cmd.ExecuteScalar
         End Using
      End Using
      Return CODIGO_AREA
   End Function

   ''' <summary>
   ''' Only active legajos are counted. Inactive ones with this categoria are left out.
   ''' </summary>
   Public Shared Function SELECT_COUNT_CODIGO_CATEGORIA(codigo_catgegoria As Integer) As Integer
      Dim COUNT As Integer
      Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
         cnn.Open()
         Using cmd As New SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO_CATEGORIA = @CODIGO_CATEGORIA AND ACTIVO = 1", cnn)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", Module1.REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@CODIGO_CATEGORIA", codigo_catgegoria)
            COUNT = cmd.ExecuteScalar
         End Using
      End Using
      Return COUNT
   End Function

   ''' <summary>
   ''' Writes to SJ_TABLA_LEGAJOS_CARGOS, not SJ_TABLA_LEGAJOS, so CODIGO_CATEGORIA in the main
   ''' table keeps its value. Every CARGOS row of the legajo receives the same categoria, resolucion
   ''' and fecha. A fecha_categoria of Nothing is stored as NULL.
   ''' </summary>
   Public Shared Sub UPDATE_UPDATE_CATEGORIA(trs As SqlTransaction, legajo As Long, codigo_categoria As Integer, resolucion_categoria As String, fecha_categoria As Date)
      ' When CARGOS has no row for the legajo, zero rows are affected without error, and nothing
      ' is inserted.
      Using cmd As New SqlClient.SqlCommand("UPDATE SJ_TABLA_LEGAJOS_CARGOS SET CODIGO_CATEGORIA = @CODIGO_CATEGORIA, RESOLUCION_CATEGORIA = @RESOLUCION_CATEGORIA, FECHA_CATEGORIA = @FECHA_CATEGORIA, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO", trs.Connection, trs)
         cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
         cmd.Parameters.AddWithValue("@LEGAJO", legajo)
         cmd.Parameters.AddWithValue("@CODIGO_CATEGORIA", codigo_categoria)
         cmd.Parameters.AddWithValue("@RESOLUCION_CATEGORIA", resolucion_categoria)
         If fecha_categoria <> Nothing Then
            cmd.Parameters.AddWithValue("@FECHA_CATEGORIA", fecha_categoria)
         Else
            cmd.Parameters.AddWithValue("@FECHA_CATEGORIA", DBNull.Value)
         End If
         cmd.Parameters.AddWithValue("@F_MODI", Date.Now)
         cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
         cmd.ExecuteNonQuery()
      End Using
   End Sub

   ''' <summary>
   ''' Only active legajos are counted. Inactive ones with this area are left out.
   ''' </summary>
   Public Shared Function SELECT_COUNT_CODIGO_AREA(codigo_area As Integer) As Integer
      Dim COUNT As Integer
      Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
         cnn.Open()
         ' codigo_area is an Integer here and is sent as INT. The server widens the SMALLINT
         ' column for the comparison, so values outside the SMALLINT range simply match nothing.
         Using cmd As New SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO_AREA = @CODIGO_AREA AND ACTIVO = 1", cnn)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", Module1.REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@CODIGO_AREA", codigo_area)
            COUNT = cmd.ExecuteScalar
         End Using
      End Using
      Return COUNT
   End Function

   ''' <summary>
   ''' Copies the code of the latest SJ_TABLA_LEGAJOS_HISTORIAL_SITUACION_SICOSS entry into
   ''' SJ_TABLA_LEGAJOS.SICOSS_CODIGO_SITUACION. Both reads run on trs, so history rows the caller
   ''' has just written in the same transaction are seen. Call it after those writes, not before.
   ''' </summary>
   Public Shared Sub UPDATE_TABLA_LEGAJOS_SICOSS_CODIGO_SITUACION(trs As SqlTransaction, legajo As Long)
      ' SELECCIONo LA MAYOR FECHA EN LA TABLA SJ_TABLA_LEGAJOS_HISTORIAL_SITUACION_SICOSS
      Dim FECHA_MAYOR As Date
      ' REGISTRO_CUIT and legajo go into the statement text here, while the next statement passes
      ' them as parameters. Both select the same history rows.
      Using cmdHistorialSituacionSicoss As New SqlClient.SqlCommand("SELECT MAX(FECHA) FROM SJ_TABLA_LEGAJOS_HISTORIAL_SITUACION_SICOSS WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LEGAJO = " & legajo, trs.Connection, trs)
         ' A legajo with no history makes MAX return NULL. The resulting DBNull cannot convert to
         ' Date, and this line raises InvalidCastException.
         FECHA_MAYOR = cmdHistorialSituacionSicoss.ExecuteScalar
      End Using
      ' SELECCIONO EL CODIGO DE LA TABLA SJ_TABLA_LEGAJOS_HISTORIAL_SITUACION_SICOSS
      Dim CODIGO_SICOSS As Short
      ' FECHA_MAYOR is the value MAX just returned, passed back unchanged, so the equality finds
      ' the row or rows that hold that latest date.
      Using cmdHistorialSituacionSicoss As New SqlClient.SqlCommand("SELECT CODIGO FROM SJ_TABLA_LEGAJOS_HISTORIAL_SITUACION_SICOSS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND FECHA = @FECHA", trs.Connection, trs)
         cmdHistorialSituacionSicoss.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
         cmdHistorialSituacionSicoss.Parameters.AddWithValue("@LEGAJO", legajo)
         cmdHistorialSituacionSicoss.Parameters.AddWithValue("@FECHA", FECHA_MAYOR)
         ' When several entries share the latest FECHA, ExecuteScalar takes whichever row comes
         ' back first, and the query sets no order.
         CODIGO_SICOSS = cmdHistorialSituacionSicoss.ExecuteScalar
      End Using
      ' ACTUALIZO LA TABLA SJ_TABLA_LEGAJOS CON EL SICOSS_CODIGO_SITUACION
      Using cmdActualizaLeg As New SqlClient.SqlCommand("UPDATE SJ_TABLA_LEGAJOS SET SICOSS_CODIGO_SITUACION = @SICOSS_CODIGO_SITUACION WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO", trs.Connection, trs)
         cmdActualizaLeg.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
         cmdActualizaLeg.Parameters.AddWithValue("@LEGAJO", legajo)
         ' Only SICOSS_CODIGO_SITUACION changes. Unlike UPDATE, this method stamps neither F_MODI
         ' nor USUARIO.
         cmdActualizaLeg.Parameters.AddWithValue("@SICOSS_CODIGO_SITUACION", CODIGO_SICOSS)
         ' All three statements share trs, so a rollback by the caller also undoes this copy.
         cmdActualizaLeg.ExecuteNonQuery()
      End Using
   End Sub

   Public Shared Function SELECT_UOCRA(Legajo As Long) As Boolean
      Dim UOCRA As Boolean
      Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
         cnn.Open()
         Using cmd As New SqlCommand("SELECT UOCRA FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO", cnn)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", Module1.REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@LEGAJO", Legajo)
            ' No row gives False. A NULL UOCRA raises InvalidCastException.
            UOCRA = cmd.ExecuteScalar
         End Using
      End Using
      Return UOCRA
   End Function

   ''' <summary>
   ''' Uses the same ToString handling as SELECT_CR_SUCURSAL, so a NULL code comes back as an empty
   ''' string.
   ''' </summary>
   Public Shared Function SELECT_SICOSS_CODIGO_OS(Legajo As Long) As String
      Dim CODIGO_OS As String
      Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
         cnn.Open()
         Using cmd As New SqlCommand("SELECT SICOSS_CODIGO_OS FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO", cnn)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", Module1.REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@LEGAJO", Legajo)
            ' A NULL code becomes an empty string. A missing legajo raises NullReferenceException.
            CODIGO_OS = cmd.ExecuteScalar.ToString
         End Using
      End Using
      Return CODIGO_OS
   End Function

   Public Shared Function SELECT_ACTIVO(legajo As Long) As Boolean
      Dim ACTIVO As Boolean
      Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
         cnn.Open()
         Using cmd As New SqlClient.SqlCommand("SELECT ACTIVO FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO", cnn)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", Module1.REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            ' No row gives False. A NULL ACTIVO raises InvalidCastException.
            ACTIVO = cmd.ExecuteScalar
         End Using
      End Using
      Return ACTIVO
   End Function

End Class
