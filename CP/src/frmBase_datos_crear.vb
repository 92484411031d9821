' Windows form that creates a new SQL Server database for the program, builds its full schema
' inside one transaction and, on success, saves the connection settings to the local
' configuration. The start button handler does the work in order: it validates the required text
' boxes and checks through oSQLServerManagement that the database does not already exist. It then
' asks for confirmation, makes the data folder and creates the database. Next it runs every table
' helper's CREATE, the INICIALIZA seeding calls and the CREATE_RELATIONS calls on a single
' SqlTransaction, and finally stamps the version and registers each base table. Results leave the
' form through the public cancelado flag and oConfiguracionLocal. The form only hides, so the
' instance and its flag remain available after it leaves the screen.
Imports System.Data.SqlClient
Imports GalteMex
Imports GalteMex.Module1
Imports Melrilia_Logger

Public Class frmBase_datos_crear
    ''' <summary>
    ''' Result flag. It starts True and becomes False only at the very end of a successful creation.
    ''' Every early exit in cmdAplicar_Click leaves it untouched, and the cancel button forces it
    ''' back to True.
    ''' </summary>
    Public cancelado As Boolean = True

    ''' <summary>
    ''' Sets the server box to (local) only when the local configuration holds no server name.
    ''' Otherwise the box keeps whatever text the form already has.
    ''' </summary>
    Private Sub frmEmpresas_base_datos_buscar_folder_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Inicializa el nombre del servidor sql server si no esta configurado
        If oConfiguracionLocal.SERVIDOR_SQLSERVER = "" Then
            txtNombreServidor.Text = "(local)"
        End If
    End Sub

    ''' <summary>
    ''' Runs the creation in a fixed order: input checks, existence check, confirmation, folder,
    ''' database, schema transaction, local configuration, then the flag. Each exit returns without
    ''' undoing earlier steps. So a failure after the folder is made leaves that folder on disk. A
    ''' failure inside the transaction leaves the newly created, empty database on the server,
    ''' because only the table work is rolled back.
    ''' </summary>
    Private Sub cmdAplicar_Click(sender As Object, e As EventArgs) Handles cmdIniciar.Click
        ' Only the folder, server and database name are required. The login and password boxes may
        ' be empty and are passed on exactly as typed.
        If txtFolder.Text = "" Then
            MessageBox.Show("Por favor indique la carpeta que alojará la base de datos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If txtNombreServidor.Text = "" Then
            MessageBox.Show("Por favor indique el nombre del Servidor SQL Server.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' Unlike the two checks above, this one also moves focus to the empty box.
        If txtNombre_base_datos.Text = "" Then
            MessageBox.Show("Por favor indique el nombre de la base de datos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNombre_base_datos.Focus()
            Exit Sub
        End If

        'Comprueba la existencia de la base de datos
        Try
            ' Checked before the confirmation prompt, so the user is not asked about a database
            ' that already exists. It uses the same five values as the creation call below, and a
            ' True result stops the process before anything is made.
            If oSQLServerManagement.EXISTE_DATABASE(txtNombreServidor.Text, txtNombreInstancia.Text, txtNombre_base_datos.Text, txtLogin_name.Text, txtPassword.Text) Then
                MessageBox.Show("La base de datos ya fue creada con anterioridad en el servidor que ha indicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        Catch ex As Exception
            ' Any exception from the existence check ends the attempt here, with no folder or
            ' database created yet.
            MostrarExepcion("Error al consultar la existencia de la base de datos.", "Crear nueva base de datos.", ex, "Instale Microsoft SQL Server.")
            Exit Sub
        End Try

        'Confirma que se desea crear la base de datos
        If MessageBox.Show("Desea crear la base de datos en " & txtNombreServidor.Text & "\" & txtNombreInstancia.Text & "?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub

        'Intenta crear el folder
        If IO.Directory.Exists(txtFolder.Text) = False Then
            Try
                IO.Directory.CreateDirectory(txtFolder.Text)
            Catch ex As Exception
                ' The exception text is shown after a blank line. Nothing has been created on the
                ' server at this point.
                MessageBox.Show("No se pudo crear la carpeta." & vbCrLf & vbCrLf & "Detalle: " & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
        End If

        ' Refresh repaints the form now so the wait cursor shows. The work below runs on the UI
        ' thread and blocks painting until it ends.
        Me.Cursor = Cursors.WaitCursor
        Me.Refresh()
        txtCreando_la_base.Visible = True
        'Crea la base de datos
        If oSQLServerManagement.EXISTE_DATABASE(txtNombreServidor.Text, txtNombreInstancia.Text, txtNombre_base_datos.Text, txtLogin_name.Text, txtPassword.Text) = False Then
            Try
                ' Receives the data folder chosen above. This call is outside the transaction
                ' opened later, so a rollback there does not remove the database.
                oSQLServerManagement.CREATE_DATABASE(txtNombreServidor.Text, txtNombreInstancia.Text, txtFolder.Text, txtNombre_base_datos.Text, txtLogin_name.Text, txtPassword.Text)
            Catch ex As Exception
                ' On failure the cursor is restored and the method stops before any connection is
                ' opened.
                MostrarExepcion("No se pudo crear la base de datos.", "CREATE_DATABASE en el formulario Crear base de datos.", ex, "Verifique los permisos del usuario.")
                Me.Cursor = Cursors.Default
                Exit Sub
            End Try
        End If

        'Establece los parametros de conexion con la base de datos
        ParametrosConexionBaseDatos(txtNombreServidor.Text, txtNombreInstancia.Text, txtNombre_base_datos.Text, txtLogin_name.Text, txtPassword.Text)

        'Prueba conexion
        Using oDBConectionSource As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            'Abre la conexion
            oDBConectionSource.Open()
            'Crea la transaccion
            Dim oTran As SqlTransaction = oDBConectionSource.BeginTransaction()
            ' Every helper call below receives the same transaction, so the whole schema is
            ' committed together or not at all. Tables are created before the CREATE_RELATIONS
            ' calls, since a foreign key can only point at a table that already exists. Each
            ' INICIALIZA call comes after its own CREATE.
            Try
                'Inicializa las tablas del Sistema
                oCP_TABLAS.CREATE(oTran)
                oCP_MODULOS_HABILITADOS.CREATE(oTran)
                oCP_DATAGRIDVIEWS.CREATE(oTran)
                ' Unlike the other CREATE calls in this block, this one also receives the chosen
                ' data folder.
                oPARAMETROS.CREATE(oTran, txtFolder.Text)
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
                oSJ_TABLA_LEGAJOS_GANANCIAS_INCREMENTO_DEDUCCIONES.CREATE(oTran)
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
                ' Seeds the default modules after all five security tables exist and before the
                ' security relations are added.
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
                oLI_TIPOS_IMPUTACION_CONTABLE.CREATE(oTran)
                oLI_TIPOS_IMPUESTOS.CREATE(oTran)
                oLI_TABLA_IMPUTACIONES_CONTABLES.CREATE(oTran)
                'LIBRO DE IVA EMITIDO
                oLI_VENTAS_FACTURAS.CREATE(oTran)
                oLI_VENTAS_FACTURAS_ITEMS.CREATE(oTran)
                oLI_VENTAS_FACTURAS_IMPUESTOS.CREATE(oTran)
                oLI_VENTAS_FACTURAS_COMPROBANTES_ASOCIADOS.CREATE(oTran)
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
                ' Tables the version updates add, which a new database (stamped at the current version) never runs.
                oSJ_TABLA_RG_5008.CREATE(oTran)
                oTABLA_RG_5008.CREATE(oTran)
                oTABLA_RG_5076.CREATE(oTran)
                oTABLA_USUARIOS.CREATE(oTran)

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
                ' Lists the base tables of the current database, excluding views. The query runs
                ' through the open transaction, so the tables created above are visible even
                ' though they are not committed yet.
                Using oDBAdp As New SqlDataAdapter("SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_TYPE = 'BASE TABLE' ORDER BY TABLE_NAME", oTran.Connection)
                    ' Required because the connection has a pending local transaction. SqlClient
                    ' rejects a command on such a connection unless its Transaction property is
                    ' set to that transaction.
                    oDBAdp.SelectCommand.Transaction = oTran
                    oDBAdp.Fill(dt)
                End Using
                ' One registry row per table name, taken in the alphabetical order returned by the
                ' query.
                For Each row As DataRow In dt.Rows
                    oCP_TABLAS.INSERT(oTran, row("TABLE_NAME").ToString, oVERSION.VERSION_CODIGO_FUENTE, oVERSION.CONST_FECHA_VERSION_CODIGO_FUENTE)
                Next

                ' The commit is reached only after every create, seed, relation, version and
                ' registry step has succeeded.
                oTran.Commit()
            Catch ex As Exception
                ' The rollback undoes the tables and rows but not the database created earlier.
                ' End then terminates the whole application, so the configuration below is never
                ' saved and cancelado is never set.
                oTran.Rollback()
                MessageBox.Show("No se pudo crear todas las tablas de la base de datos." & vbCrLf & vbCrLf & "Detalles: " & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End
            End Try
        End Using

        'Actualiza la configuracion local
        oConfiguracionLocal.SERVIDOR_SQLSERVER = txtNombreServidor.Text
        oConfiguracionLocal.INSTANCIA_SQLSERVER = txtNombreInstancia.Text
        oConfiguracionLocal.LOGIN_NAME_SQLSERVER = txtLogin_name.Text
        oConfiguracionLocal.PASSWORD_SQLSERVER = txtPassword.Text
        oConfiguracionLocal.NOMBRE_BASE_DATOS = txtNombre_base_datos.Text
        oConfiguracionLocal.Grabar()

        'OCULTA ESPERANDO
        txtCreando_la_base.Visible = False
        Me.Cursor = Cursors.Default
        MessageBox.Show("La base de datos ha sido creada." & vbCrLf & vbCrLf & "Ingrese la primera vez al sistema indicado el Usuario SUPERVISOR sin contraseña." & vbCrLf & vbCrLf & "Es muy recomendable que configure las opciones de seguridad, agregando una contraseña al usuario SUPERVISOR.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        'Asigna el valor al check
        cancelado = False
        ' Hidden rather than closed, so the instance and cancelado stay available after the form
        ' leaves the screen.
        Me.Hide()

    End Sub

    ''' <summary>
    ''' Resets the flag even though it starts True, because a form shown again after a successful
    ''' run would still hold False.
    ''' </summary>
    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Every key press in the database name box goes through the shared KeyPressed helper in
    ''' Mayusculas mode.
    ''' </summary>
    Private Sub txtNombre_base_datos_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNombre_base_datos.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    ''' <summary>
    ''' Opens the picker at C:\ each time. Choosing a folder replaces the box text, while Cancel
    ''' leaves the current text unchanged.
    ''' </summary>
    Private Sub cmdBuscarFolder_Click(sender As Object, e As EventArgs) Handles cmdBuscarFolder.Click
        Dim dlg As New FolderBrowserDialog

        dlg.SelectedPath = "C:\"

        If dlg.ShowDialog() <> DialogResult.Cancel Then
            txtFolder.Text = dlg.SelectedPath
            dlg = Nothing
        End If

    End Sub
End Class
