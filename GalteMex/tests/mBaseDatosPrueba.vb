Imports System.Data.SqlClient
Imports GalteMex

''' <summary>
''' Test helper shared by the data-layer and security tests: creates a fresh, uniquely named
''' database the way frmBase_datos_crear does (oSQLServerManagement.CREATE_DATABASE, then every
''' o*.CREATE, the seeds and CP_TABLAS in one transaction) through the SQL Server stand-in, and
''' leaves GalteMex's connection globals pointing at it.
''' </summary>
Public Module mBaseDatosPrueba

    Public Const SERVIDOR As String = "127.0.0.1"
    ''' <summary>
    ''' The CP_PRUEBA_INSTANCIA environment variable overrides the instance. The two-argument If
    ''' falls back to SQLEXPRESS when the variable is not set.
    ''' </summary>
    Public ReadOnly INSTANCIA As String = If(Environment.GetEnvironmentVariable("CP_PRUEBA_INSTANCIA"), "SQLEXPRESS")
    Public Const LOGIN As String = "sa"
    Public Const PASSWORD As String = "cp"

    Public Function CrearBaseDatos() As String
        ' The "N" format gives 32 hex digits with no hyphens. Taking the first 12 and uppercasing
        ' them yields names such as CP_PRUEBA_3F2A9C01B7DE, so each fixture and each run gets its
        ' own database.
        Dim nombre As String = "CP_PRUEBA_" & Guid.NewGuid.ToString("N").Substring(0, 12).ToUpper
        ' A temp folder named after the database. It is handed to CREATE_DATABASE and also to
        ' oPARAMETROS.CREATE below.
        Dim carpeta As String = IO.Path.Combine(IO.Path.GetTempPath, nombre)
        IO.Directory.CreateDirectory(carpeta)
        oSQLServerManagement.CREATE_DATABASE(SERVIDOR, INSTANCIA, carpeta, nombre, LOGIN, PASSWORD)
        ' Points the globals at the new database before CADENA_CONEXION_SQLSERVER is read just
        ' below, and leaves them there for the caller.
        ParametrosConexionBaseDatos(SERVIDOR, INSTANCIA, nombre, LOGIN, PASSWORD)
        ' Resets the user and company globals, so values left by an earlier fixture in the same
        ' process do not carry into the seeds written below.
        USUARIO = ""
        REGISTRO_CUIT = 0

        ' All tables, seeds and relations are created in one transaction. If any step throws,
        ' disposing the connection rolls everything back, leaving a database with none of these
        ' tables.
        Using oDBConectionSource As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            oDBConectionSource.Open()
            Dim oTran As SqlTransaction = oDBConectionSource.BeginTransaction()
            'Inicializa las tablas del Sistema
            oCP_TABLAS.CREATE(oTran)
            oCP_MODULOS_HABILITADOS.CREATE(oTran)
            oCP_DATAGRIDVIEWS.CREATE(oTran)
            oPARAMETROS.CREATE(oTran, carpeta)
            oTABLA_ABONADOS.CREATE(oTran)
            oTABLA_CUIT.CREATE(oTran)
            oVERSION_HISTORIAL.CREATE(oTran)
            '************ SUELDOS SJ ************
            'SJ Legajos
            oSJ_TABLA_LEGAJOS.CREATE(oTran)
            oSJ_TABLA_LEGAJOS_FAMILIARES.CREATE(oTran)
            oSJ_TABLA_LEGAJOS_CECE.CREATE(oTran)
            oSJ_TABLA_LEGAJOS_DIAS_TRABAJADOS.CREATE(oTran)
            oSJ_TABLA_LEGAJOS_FAECYS.CREATE(oTran)
            oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.CREATE(oTran)
            oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.CREATE(oTran)
            oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.CREATE(oTran)
            oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.CREATE(oTran)
            oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.CREATE(oTran)
            oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.CREATE(oTran)
            oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.CREATE(oTran)
            oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.CREATE(oTran)
            oSJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_ACTIVO.CREATE(oTran)
            oSJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_CANTIDAD.CREATE(oTran)
            oSJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_IMPORTE.CREATE(oTran)
            oSJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_INCLUIR.CREATE(oTran)
            oSJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_MONTO.CREATE(oTran)
            oSJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_PORCENTAJE.CREATE(oTran)
            oSJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_PRECIO.CREATE(oTran)
            oSJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_VALIDO.CREATE(oTran)
            oSJ_TABLA_LEGAJOS_GRUPOS_LIQUIDACION.CREATE(oTran)
            oSJ_TABLA_LEGAJOS_HISTORIAL_LICENCIAS.CREATE(oTran)
            oSJ_TABLA_LEGAJOS_HISTORIAL_SITUACION_SICOSS.CREATE(oTran)
            oSJ_TABLA_LEGAJOS_PRESTAMOS_MACRO.CREATE(oTran)
            oSJ_TABLA_LEGAJOS_TIPO_TABLA_DEDUCCION_GANANCIAS.CREATE(oTran)
            oSJ_TABLA_LEGAJOS_F572_DEDUCCIONES_FAMILIA.CREATE(oTran)
            oSJ_TABLA_LEGAJOS_F572_DEDUCCIONES_GENERALES.CREATE(oTran)
            oSJ_TABLA_LEGAJOS_F572_OTROS_EMPLEADORES.CREATE(oTran)
            oSJ_TABLA_LEGAJOS_GANANCIAS_DEDUCCION_IMPUESTO.CREATE(oTran)
            'GLOBALES
            oSJ_TABLA_CONCEPTOS.CREATE(oTran)
            oSJ_TABLA_CONCEPTOS_CONVENIOS.CREATE(oTran)
            oSJ_TABLA_CONCEPTOS_TIPOS_LIQUIDACION.CREATE(oTran)
            oSJ_TABLA_CONCEPTOS_LSD.CREATE(oTran)
            oSJ_TABLA_AREAS.CREATE(oTran)
            oSJ_TABLA_AREAS_PARTICIONES.CREATE(oTran)
            oSJ_TABLA_CATEGORIAS.CREATE(oTran)
            oSJ_TABLA_CONVENIOS.CREATE(oTran)
            oSJ_TABLA_FORMULAS.CREATE(oTran)
            oSJ_TABLA_FUNCIONES_LIQUIDACION.CREATE(oTran)
            oSJ_TABLA_GLOBAL_TIPOS_LIQUIDACION.CREATE(oTran)
            oSJ_TABLA_GLOBAL_SITUACIONES_REVISTA.CREATE(oTran)
            oSJ_TABLA_LISTAS_ACREDITACION.CREATE(oTran)
            oSJ_TABLA_GRUPOS_LIQUIDACION.CREATE(oTran)
            oSJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS.CREATE(oTran)
            oSJ_TABLA_IMPUTACIONES_CONTABLES_FIJAS.CREATE(oTran)
            'GANANCIAS
            oSJ_GANANCIAS_DEDUCCIONES.CREATE(oTran)
            oSJ_GANANCIAS_TOPES_ANUALES.CREATE(oTran)
            oSJ_GANANCIAS_TOPES_DEDUCCIONES.CREATE(oTran)
            oSJ_GANANCIAS_ESCALA90.CREATE(oTran)
            oSJ_TABLA_RG_5076_2022_01.CREATE(oTran)
            oSJ_TABLA_RG_5076_2022_06.CREATE(oTran)
            oSJ_TABLA_RG_5076_2022_11.CREATE(oTran)
            'LIQUIDACIONES
            'LIQUIDACION TEMPORADA
            oSJ_LIQUIDACIONES_CONCEPTOS_ACTIVO.CREATE(oTran)
            oSJ_LIQUIDACIONES_CONCEPTOS_CANTIDAD.CREATE(oTran)
            oSJ_LIQUIDACIONES_CONCEPTOS_IMPORTE.CREATE(oTran)
            oSJ_LIQUIDACIONES_CONCEPTOS_INCLUIR.CREATE(oTran)
            oSJ_LIQUIDACIONES_CONCEPTOS_MONTO.CREATE(oTran)
            oSJ_LIQUIDACIONES_CONCEPTOS_PORCENTAJE.CREATE(oTran)
            oSJ_LIQUIDACIONES_CONCEPTOS_PRECIO.CREATE(oTran)
            oSJ_LIQUIDACIONES_CONCEPTOS_VALIDO.CREATE(oTran)
            oSJ_LIQUIDACIONES.CREATE(oTran)
            oSJ_LIQUIDACIONES_PLANILLAS.CREATE(oTran)
            'COMUN LIQUIDACION TEMPORADA Y PERMANENTE
            oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO.CREATE(oTran)
            oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD.CREATE(oTran)
            oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE.CREATE(oTran)
            oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR.CREATE(oTran)
            oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO.CREATE(oTran)
            oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE.CREATE(oTran)
            oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO.CREATE(oTran)
            oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO.CREATE(oTran)
            oSJ_LIQUIDACIONES_RECIBOS.CREATE(oTran)
            oSJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CREATE(oTran)
            oSJ_LIQUIDACIONES_RECIBOS_FAMILIARES.CREATE(oTran)
            oSJ_LIQUIDACIONES_RECIBOS_GANANCIAS.CREATE(oTran)
            oSJ_LIQUIDACIONES_LISTAS_PAGO.CREATE(oTran)
            oSJ_LIQUIDACIONES_LISTAS_PAGO_DETALLE.CREATE(oTran)
            'SJ Tipos
            oSJ_TIPOS_FORMATO_LIBRO_SUELDOS.CREATE(oTran) 'LIBRO DE SUELDOS
            oSJ_TIPOS_CALCULO.CREATE(oTran)
            oSJ_TIPOS_PERIODO_LSD.CREATE(oTran)
            oSJ_TIPOS_CONCEPTO_DEJOS.CREATE(oTran)
            oSJ_TIPOS_CONCEPTO_GANANCIAS.CREATE(oTran)
            oSJ_TIPOS_CONDICION.CREATE(oTran)
            oSJ_TIPOS_CONSTANCIA_ESCOLAR.CREATE(oTran)
            oSJ_TIPOS_DEDUCCION_GANANCIAS.CREATE(oTran)
            oSJ_TIPOS_DOCUMENTO.CREATE(oTran)
            oSJ_TIPOS_ESTADO_CIVIL.CREATE(oTran)
            oSJ_TIPOS_FORMATO_RECIBO.CREATE(oTran)
            oSJ_TIPOS_FUNCION_DEJOS.CREATE(oTran)
            oSJ_TIPOS_NIVEL_ESCOLAR.CREATE(oTran)
            oSJ_TIPOS_PORCENTAJE_DEJOS.CREATE(oTran)
            oSJ_TIPOS_SALUD.CREATE(oTran)
            oSJ_TIPOS_SEXO.CREATE(oTran)
            oSJ_TIPOS_TABLA_DEDUCCION_GANANCIAS.CREATE(oTran)
            oSJ_TIPOS_CONCEPTO.CREATE(oTran)
            oSJ_TIPOS_CONCEPTO_SICOSS.CREATE(oTran)
            oSJ_TIPOS_PARENTESCO.CREATE(oTran)
            oSJ_TIPOS_IMPUTACIONES_CONTABLES_FIJO.CREATE(oTran)
            oSJ_TIPOS_SICOSS_FORMA_PAGO.CREATE(oTran)
            '***************PLANTILLAS REPORTES************
            'SJ Plantillas Reportes
            oSJ_TABLA_GLOBAL_PLANTILLAS_XLSX.CREATE(oTran)
            oSJ_TABLA_PLANTILLAS_REPORTE.CREATE(oTran)
            'SJ SICOSS 1357 - F1357
            oSJ_F1357.CREATE(oTran)
            '============================ MULTIEMPRESA ============================================
            'Servicio WEB
            oTIPOS_WEBSERVICES.CREATE(oTran)
            oTIPOS_PROVINCIAS.CREATE(oTran)
            '============================ SEGURIDAD Y PERMISOS ====================================
            'Seguridad Actividades
            oSEGURIDAD_GRUPOS.CREATE(oTran)
            oSEGURIDAD_MODULOS.CREATE(oTran)
            oSEGURIDAD_PERMISOS.CREATE(oTran)
            oSEGURIDAD_USUARIOS.CREATE(oTran)
            oSEGURIDAD_USUARIOS_GRUPOS.CREATE(oTran)
            ' Seeds the default modules while the security tables exist but before their foreign
            ' keys are added.
            oSEGURIDAD_MODULOS.INICIALIZA(oTran) 'CARGAR LOS MODULOS POR DEFECTO
            'Seguridad Objetos
            oSEGURIDAD_GRUPOS.CREATE_RELATIONS(oTran)
            oSEGURIDAD_MODULOS.CREATE_RELATIONS(oTran)
            oSEGURIDAD_PERMISOS.CREATE_RELATIONS(oTran)
            oSEGURIDAD_USUARIOS.CREATE_RELATIONS(oTran)
            oSEGURIDAD_USUARIOS_GRUPOS.CREATE_RELATIONS(oTran)
            'LIBRO DE IVA
            oLI_TABLA_ACTIVIDADES.CREATE(oTran)
            oLI_TABLA_PERSONAS.CREATE(oTran)
            oLI_TABLA_CONCEPTOS.CREATE(oTran)
            oLI_TABLA_PUNTOS_VENTA.CREATE(oTran)
            oLI_TABLA_JURISDICCIONES_CM.CREATE(oTran)
            oLI_PERIODOS.CREATE(oTran)
            oLI_PERIODOS_ACTIVIDADES.CREATE(oTran)
            oLI_TIPOS_CARGA.CREATE(oTran)
            oLI_TIPOS_COMPROBANTE.CREATE(oTran)
            oLI_TIPOS_CONCEPTO_FE.CREATE(oTran)
            oLI_TIPOS_CREDITO_FISCAL_IVA.CREATE(oTran)
            oLI_TIPOS_DEBITO_FISCAL_IVA.CREATE(oTran)
            oLI_TIPOS_CONDICION_IVA.CREATE(oTran)
            oLI_TIPOS_CONDICION_IIBB.CREATE(oTran)
            oTIPOS_CONDICION_VENTA.CREATE(oTran)
            oLI_TIPOS_DOCUMENTO.CREATE(oTran)
            oTIPOS_MES.CREATE(oTran)
            oTIPOS_PERSONA.CREATE(oTran)
            oLI_TIPOS_PORCENTAJE_IVA.CREATE(oTran)
            oLI_TIPOS_PROVINCIAS.CREATE(oTran)
            oLI_TIPOS_TRIBUTO_AFIP.CREATE(oTran)
            oLI_TIPOS_VALIDACION_DOCUMENTOS_AFIP.CREATE(oTran)
            oLI_TIPOS_REGIMEN_IIBB.CREATE(oTran)
            oLI_TIPOS_JURISDICCION_CM.CREATE(oTran)
            oLI_TIPOS_TRATAMIENTO_FISCAL_CM.CREATE(oTran)
            ' The imputation-type catalogue is the one AltaDeEmpresaConSusRegistrosIniciales
            ' compares a new company's imputations against, row for row.
            oLI_TIPOS_IMPUTACION_CONTABLE.CREATE(oTran)
            oLI_TIPOS_IMPUESTOS.CREATE(oTran)
            oLI_TABLA_IMPUTACIONES_CONTABLES.CREATE(oTran)
            'LIBRO DE IVA EMITIDO
            oLI_VENTAS_FACTURAS.CREATE(oTran)
            oLI_VENTAS_FACTURAS_ITEMS.CREATE(oTran)
            oLI_VENTAS_FACTURAS_IMPUESTOS.CREATE(oTran)
            'LIBRO DE IVA RECIBIDOS
            oLI_COMPRAS_FACTURAS.CREATE(oTran)
            oLI_COMPRAS_FACTURAS_ITEMS.CREATE(oTran)
            oLI_COMPRAS_FACTURAS_IMPUESTOS.CREATE(oTran)
            'LIBROS DE RETENCIONES
            oLI_RETENCIONES_SUFRIDAS_IVA.CREATE(oTran)
            oLI_RETENCIONES_SUFRIDAS_IIBB.CREATE(oTran)
            oLI_RETENCIONES_PRACTICADAS_IIBB.CREATE(oTran)
            oLI_RETENCIONES_PRACTICADAS_IVA.CREATE(oTran)
            '========================================================
            'Contabilidad General
            oCG_TABLA_PARAMETROS.CREATE(oTran)
            oCG_TABLA_CUENTAS.CREATE(oTran)
            oCG_TABLA_PLANTILLAS.CREATE(oTran)
            oCG_TABLA_PLANTILLAS_CAMPOS.CREATE(oTran)
            oCG_TABLA_INDICES_PRECIO.CREATE(oTran)
            oCG_TIPOS_CUENTA.CREATE(oTran)
            oCG_TIPOS_ASIENTO_AUTOMATICO.CREATE(oTran)
            oCG_TIPOS_IMPUTACION.CREATE(oTran)
            oCG_TIPOS_VALOR.CREATE(oTran)
            oCG_EJERCICIOS.CREATE(oTran)
            oCG_AUTOMATICOS_LI.CREATE(oTran)
            oCG_ASIENTOS.CREATE(oTran)
            oCG_ASIENTOS_IMPUTACIONES.CREATE(oTran)
            oCG_REGISTROS_PLANTILLA.CREATE(oTran)
            oCG_REGISTROS_PLANTILLA_CAMPOS.CREATE(oTran)
            '============================ PROGRAMA ===============================================
            oVERSION.CREATE(oTran)
            oTICKETS.CREATE(oTran)
            '============================ INICIALIZACION =========================================
            '**** Inicializa Multiempresa ****
            oTABLA_ABONADOS.INICIALIZA(oTran)
            'CREAR TODAS LAS RELACIONES FK
            'Inicializa Libro de IVA
            oLI_TABLA_ACTIVIDADES.CREATE_RELATIONS(oTran)
            oLI_TABLA_CONCEPTOS.CREATE_RELATIONS(oTran)
            oLI_TABLA_IMPUTACIONES_CONTABLES.CREATE_RELATIONS(oTran)
            oLI_TABLA_PERSONAS.CREATE_RELATIONS(oTran)
            oLI_TABLA_JURISDICCIONES_CM.CREATE_RELATIONS(oTran)
            oLI_COMPRAS_FACTURAS.CREATE_RELATIONS(oTran)
            'Seguridad Objetos
            oSEGURIDAD_MODULOS.CREATE_RELATIONS(oTran)
            oSEGURIDAD_GRUPOS.CREATE_RELATIONS(oTran)
            oSEGURIDAD_PERMISOS.CREATE_RELATIONS(oTran)
            oSEGURIDAD_USUARIOS.CREATE_RELATIONS(oTran)
            oSEGURIDAD_USUARIOS_GRUPOS.CREATE_RELATIONS(oTran)
            'VERSIONADO
            oVERSION.UPDATE_VERSION(oTran, oVERSION.VERSION_CODIGO_FUENTE, oVERSION.CONST_FECHA_VERSION_CODIGO_FUENTE)
            'Registra las tablas en la tabla de versionado

            Dim dt As New DataTable
            ' TABLE_TYPE 'BASE TABLE' leaves views out. Because the query runs inside oTran, it
            ' lists the tables this uncommitted transaction has created.
            Using oDBAdp As New SqlDataAdapter("SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_TYPE = 'BASE TABLE' ORDER BY TABLE_NAME", oTran.Connection)
                ' SqlClient rejects a command on a connection with a pending local transaction
                ' unless the command is given that transaction. Without this line, Fill would
                ' throw.
                oDBAdp.SelectCommand.Transaction = oTran
                oDBAdp.Fill(dt)
            End Using
            For Each row As DataRow In dt.Rows
                ' Registers every table name with the same version and date written above, so the
                ' new database starts out fully at the current version.
                oCP_TABLAS.INSERT(oTran, row("TABLE_NAME").ToString, oVERSION.VERSION_CODIGO_FUENTE, oVERSION.CONST_FECHA_VERSION_CODIGO_FUENTE)
            Next
            oTran.Commit()
        End Using
        ' Returns the name so BaseDatosFixture can keep it, and each test can point the connection
        ' globals back at this database.
        Return nombre
    End Function

End Module
