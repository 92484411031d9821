' Runs a batch payroll liquidation for the active period held in the module-level globals
' (REGISTRO_CUIT, SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, SJ_LIQUIDACION_ACTIVADO). On load it reads
' the liquidation header and splits the employees of the selected group into already saved,
' pending and excluded lists. The liquidate button compiles the dynamic calculation code through
' oCompiladorLiquidacion, then evaluates every concept in
' M_CONCEPTOS.ColeccionConceptosLiquidacion for each pending employee in turn. Each employee that
' passes is saved in its own transaction: receipt header, concepts, family members and income-tax
' results. Load must run first, because it creates the columns of TablaConceptos and dtErrores and
' fills the pending grid that the run reads.
Imports System.Data.SqlClient
Imports GalteMex
Imports DorbeVik

Public Class frmSJ_Movimientos_recibos_liquidacion_global

    ''' <summary>
    ''' Set to True once any employee is saved during a run, and never set back to False inside this
    ''' form.
    ''' </summary>
    Public ACTUALZIAR_DATAGRID As Boolean = False

    ''' <summary>
    ''' Holds the concept-level error for the employee being liquidated. Liquidar clears it at the
    ''' start and treats any non-empty value as a failure that is written to dtErrores.
    ''' </summary>
    Dim MENSAJE_ERROR As String

    ''' <summary>
    ''' Used only for its schema, which Load builds. Liquidar clones it for each employee, so every
    ''' employee starts with an empty table with these columns, and no rows are ever added to this
    ''' table itself.
    ''' </summary>
    Dim TablaConceptos As New DataTable

    ''' <summary>
    ''' Collects one row per failed employee during a run. cmdLiquidar_Click clears it before the
    ''' loop and binds it to dgErrores at the end.
    ''' </summary>
    Dim dtErrores As New DataTable
    Dim dtExclusiones As DataTable
    ''' <summary>
    ''' True while the liquidation loop runs. The loop pumps messages with DoEvents, so without this
    ''' flag the form could be closed halfway through.
    ''' </summary>
    Dim flag_liquidando As Boolean = False
    ''' <summary>
    ''' Set by cmdCancelar_Click and read only after an employee finishes, so a cancel never
    ''' interrupts an employee mid-calculation.
    ''' </summary>
    Dim cancelar As Boolean = False

    ''' <summary>
    ''' Refuses to close the form while flag_liquidando is set. The close request is cancelled, not
    ''' queued.
    ''' </summary>
    Private Sub frmMovimientosLiquidacionGlobal_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If flag_liquidando Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Expects the active liquidation row to exist, because the result of Read is not checked
    ''' before its fields are read. A null FECHA_LIQUIDACION is shown as the mask "__/__/____",
    ''' which IsDate rejects, so cmdLiquidar_Click refuses to run for that period.
    ''' </summary>
    Private Sub frmMovimientosLiquidacionGlobal1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Panel1.Visible = True
        Panel2.Visible = False
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlCommand("SELECT * FROM SJ_LIQUIDACIONES WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & SJ_ANIO_ACTIVADO & " AND MES = " & SJ_MES_ACTIVADO & " AND LIQUIDACION = " & SJ_LIQUIDACION_ACTIVADO, cn)
                Dim dr As SqlDataReader = cmd.ExecuteReader
                dr.Read()
                txtPeriodo.Text = SJ_PERIODO_ACTIVO()
                txtLiquidacion.Text = dr("LIQUIDACION").ToString
                txtTipo.Text = dr("TIPO_LIQUIDACION").ToString
                txtDescripcion.Text = dr("DESCRIPCION").ToString
                If Not IsDBNull(dr("FECHA_LIQUIDACION")) Then
                    txtFecha_liquidacion.Text = Format(dr("FECHA_LIQUIDACION"), "dd/MM/yyyy")
                Else
                    txtFecha_liquidacion.Text = "__/__/____"
                End If
                txtGrupo_legajos.Text = dr("GRUPO_LEGAJOS").ToString
                txtObservaciones.Text = dr("COMENTARIOS").ToString
                chkCerrado.Checked = CBool(dr("CERRADO"))
                ' FECHA_PAGO is shown as dd/MM/yyyy text, and GrabaRecibos parses this text back
                ' with Date.Parse for every receipt it saves.
                txtFecha_pago.Text = Format(dr("FECHA_PAGO"), "dd/MM/yyyy")
                dr.Close()
            End Using
        End Using
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            ' The licencias flag is looked up by the type description taken from the header. If no
            ' type matches, the box stays unchecked, which makes MostrarRecuento apply the
            ' unpaid-leave exclusion.
            Using cmd As New SqlCommand("SELECT LICENCIAS FROM SJ_TABLA_TIPOS_LIQUIDACION WHERE DESCRIPCION = @DESCRIPCION", cn)
                cmd.Parameters.AddWithValue("@DESCRIPCION", txtTipo.Text)
                Dim dr As SqlDataReader = cmd.ExecuteReader
                If dr.Read Then
                    chkLicencias.Checked = CBool(dr("licencias"))
                Else
                    chkLicencias.Checked = False
                End If
                dr.Close()
            End Using
        End Using
        ' Repaints the form before the slow count so the header fields are visible while the wait
        ' cursor shows.
        Me.Refresh()
        Me.Cursor = Cursors.WaitCursor
        ' MostrarRecuento runs before the TablaConceptos columns below exist, which is fine
        ' because it does not use them.
        MostrarRecuento()
        Me.Cursor = Cursors.Default
        'Creamos la tabla DT_CONCEPTO
        TablaConceptos.TableName = "CONCEPTOS"
        ' These column names are the ones Liquidar fills and GrabaRecibos reads back. Liquidar and
        ' GrabaRecibos use lowercase names, which still resolve because DataRow column lookup by
        ' name ignores case. CODIGO_CUENTA is never filled, so it stays DBNull.
        TablaConceptos.Columns.Add(New DataColumn("CODIGO", GetType(Int64)))
        TablaConceptos.Columns.Add(New DataColumn("DESCRIPCION", GetType(String)))
        TablaConceptos.Columns.Add(New DataColumn("TIPO", GetType(String)))
        TablaConceptos.Columns.Add(New DataColumn("CODIGO_CUENTA", GetType(String)))
        TablaConceptos.Columns.Add(New DataColumn("IMPORTE", GetType(Double)))
        TablaConceptos.Columns.Add(New DataColumn("PORCENTAJE", GetType(Double)))
        TablaConceptos.Columns.Add(New DataColumn("PRECIO", GetType(Double)))
        TablaConceptos.Columns.Add(New DataColumn("CANTIDAD", GetType(Double)))
        TablaConceptos.Columns.Add(New DataColumn("MONTO", GetType(Double)))
        TablaConceptos.Columns.Add(New DataColumn("PRINT_PORCENTAJE", GetType(Boolean)))
        TablaConceptos.Columns.Add(New DataColumn("PRINT_PRECIO", GetType(Boolean)))
        TablaConceptos.Columns.Add(New DataColumn("PRINT_CANTIDAD", GetType(Boolean)))
        TablaConceptos.Columns.Add(New DataColumn("TIPO_GANANCIAS", GetType(Byte)))
        TablaConceptos.Columns.Add(New DataColumn("PRORRATEAR_GANANCIAS", GetType(Boolean)))
        TablaConceptos.Columns.Add(New DataColumn("CALCULO_ACTIVO", GetType(Int16)))
        TablaConceptos.Columns.Add(New DataColumn("CALCULO_MONTO", GetType(Int16)))
        TablaConceptos.Columns.Add(New DataColumn("CALCULO_IMPORTE", GetType(Int16)))
        TablaConceptos.Columns.Add(New DataColumn("CALCULO_PORCENTAJE", GetType(Int16)))
        TablaConceptos.Columns.Add(New DataColumn("CALCULO_PRECIO", GetType(Int16)))
        TablaConceptos.Columns.Add(New DataColumn("CALCULO_CANTIDAD", GetType(Int16)))
        TablaConceptos.Columns.Add(New DataColumn("CALCULO_VALIDO", GetType(Int16)))
        ' Created only here, so dtErrores has its columns only after Load has run.
        dtErrores.Columns.Add(New DataColumn("LEGAJO", GetType(Int64)))
        dtErrores.Columns.Add(New DataColumn("NOMBRE", GetType(String)))
        dtErrores.Columns.Add(New DataColumn("COMENTARIOS", GetType(String)))
    End Sub

    ''' <summary>
    ''' Reads FECHA_DESDE of the active liquidation on a fresh connection each time it is called.
    ''' Callers in loops pay a round trip per call.
    ''' </summary>
    Private Function periodo_desde() As Date
        periodo_desde = Nothing
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlCommand("SELECT * FROM SJ_LIQUIDACIONES WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & SJ_ANIO_ACTIVADO & " AND MES = " & SJ_MES_ACTIVADO & " AND LIQUIDACION = " & SJ_LIQUIDACION_ACTIVADO, cn)
                Dim dr As SqlDataReader = cmd.ExecuteReader
                dr.Read()
                periodo_desde = CDate(dr("FECHA_DESDE"))
                dr.Close()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Same as periodo_desde, but returns FECHA_HASTA. MostrarRecuento uses both to test entry,
    ''' exit and leave dates against the period.
    ''' </summary>
    Private Function periodo_hasta() As Date
        periodo_hasta = Nothing
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlCommand("SELECT * FROM SJ_LIQUIDACIONES WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & SJ_ANIO_ACTIVADO & " AND MES = " & SJ_MES_ACTIVADO & " AND LIQUIDACION = " & SJ_LIQUIDACION_ACTIVADO, cn)
                Dim dr As SqlDataReader = cmd.ExecuteReader
                dr.Read()
                periodo_hasta = CDate(dr("FECHA_HASTA"))
                dr.Close()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Counts receipts for this employee in the active liquidation and returns True when there is
    ''' at least one. MostrarRecuento uses it to exclude employees already processed.
    ''' </summary>
    Private Function EXISTE_PERIODO_RECIBOS_X_LEGAJO(ByVal legajo As Int64) As Boolean
        EXISTE_PERIODO_RECIBOS_X_LEGAJO = False
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlCommand("SELECT COUNT(*) FROM SJ_LIQUIDACIONES_RECIBOS WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LEGAJO = " & legajo & " AND ANIO = " & SJ_ANIO_ACTIVADO & " AND MES = " & SJ_MES_ACTIVADO & " AND LIQUIDACION = " & SJ_LIQUIDACION_ACTIVADO, cn)
                Return (CLng(cmd.ExecuteScalar) > 0)
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Refuses to run when the period is closed or has no liquidation date. It then compiles the
    ''' calculation code, liquidates each pending employee in area and partition order, and finally
    ''' rebuilds the lists.
    ''' </summary>
    Private Sub cmdLiquidar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLiquidar.Click
        If chkCerrado.Checked Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' Each receipt is saved with the liquidation date, so a period without one stops here.
        If Not IsDate(txtFecha_liquidacion.Text) Then
            MessageBox.Show("Falta la fecha de liquidación.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' If compilation fails, its errors are shown and TerminaCompilador is called before
        ' exiting. The catch block and the normal end also call TerminaCompilador, so each of
        ' these paths releases the compiler.
        Call oCompiladorLiquidacion.IniciaCompilador()
        Call oCompiladorLiquidacion.GenerarCodigoDinamico()
        If Not oCompiladorLiquidacion.CompilarCodigoDinamico Then
            MessageBox.Show(oCompiladorLiquidacion.sbErroresCompilacion.ToString, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Call oCompiladorLiquidacion.TerminaCompilador()
            Exit Sub
        End If

        ' These are set up once per run, before the loop. Liquidar calls ResetColeccionConceptos
        ' after each employee.
        oCompiladorLiquidacion.IniciaParametrosGenerales()
        oCompiladorLiquidacion.IniciarColeccionConceptosLiquidacion()

        dtErrores.Rows.Clear()

        ' TOTAL and CONTADOR include rows already saved, so progress counts from them. Example:
        ' with 10 saved and 30 pending, TOTAL is 40 and CONTADOR starts at 10. After the first
        ' employee, the bar is at 11, pending shows 29 and the percentage is Fix(11/40*100) = 27
        ' %.
        Dim TOTAL As Integer = dgGrabados.Rows.Count + dgPendientes.Rows.Count
        Dim CONTADOR As Integer = dgGrabados.Rows.Count
        Dim ENTREGADOS As Integer = dgGrabados.Rows.Count
        Dim ERRORES As Integer = 0
        pb1.Minimum = 0
        pb1.Maximum = TOTAL
        pb1.Value = 0
        txtGrabados.Text = "0"
        txtPendientes.Text = "0"
        txtErrores.Text = "0"
        ' The flag is raised before the panels switch, so the close guard is active for the whole
        ' loop.
        flag_liquidando = True
        cancelar = False

        Panel1.Visible = False
        Panel2.Visible = True

        Dim cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
        cn.Open()
        Dim ORDEN As DataRow()
        ' Copies the pending view and sorts it by CODIGO_AREA, CODIGO_PARTICION, so employees are
        ' processed in that order rather than in the name order shown in the grid.
        ORDEN = CType(dgPendientes.DataSource, DataView).ToTable.Select("", "CODIGO_AREA, CODIGO_PARTICION")
        Try
            For i As Integer = 0 To ORDEN.Length - 1
                Dim dr As DataRow = ORDEN(i)
                ' Liquidar returns True only when the receipt was saved. Every other outcome has
                ' already added a row to dtErrores.
                If Liquidar(CType(dr("legajo"), Int64)) Then
                    ENTREGADOS = ENTREGADOS + 1
                    txtGrabados.Text = ENTREGADOS.ToString
                    ACTUALZIAR_DATAGRID = True
                Else
                    ERRORES = ERRORES + 1
                    txtErrores.Text = ERRORES.ToString
                End If
                CONTADOR = CONTADOR + 1
                pb1.Value = CONTADOR
                txtPendientes.Text = CStr(TOTAL - CONTADOR)
                txtPorcentaje.Text = Fix(CONTADOR / TOTAL * 100).ToString & " %"
                ' DoEvents lets the Cancel click be handled. cancelar is tested only after the
                ' current employee is fully processed.
                Application.DoEvents()
                If cancelar Then Exit For
            Next
        Catch ex As Exception
            cn.Close()
            Panel1.Visible = True
            Panel2.Visible = False
            flag_liquidando = False
            Call oCompiladorLiquidacion.TerminaCompilador()
            MessageBox.Show(ex.Message, "ATENCION")
            Exit Sub
        End Try

        Panel1.Visible = True
        Panel2.Visible = False

        cn.Close()
        flag_liquidando = False
        Call oCompiladorLiquidacion.TerminaCompilador()
        ' After a normal end, the error grid is bound and MostrarRecuento reloads the lists, so
        ' employees saved in this run now appear in dgGrabados from the receipts table.
        If dtErrores.Rows.Count > 0 Then
            MessageBox.Show("Se han encontrado " & dtErrores.Rows.Count & " errores.", "ATENCION", MessageBoxButtons.OK)
        End If
        dgErrores.DataSource = dtErrores.DefaultView
        Me.Cursor = Cursors.WaitCursor
        MostrarRecuento()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Loads the employee into the compiler, then walks every concept. Active, in-force concepts
    ''' with Incluir = 1 are evaluated into a row of a per-employee table. The checks run in this
    ''' order: MENSAJE_ERROR, then FALLA_CALCULO (using FALLA_MENSAJE), then an empty table, then
    ''' NETO() &gt;= 0 to save; a negative NETO() records an error. It returns True only when
    ''' GrabaRecibos was called.
    ''' </summary>
    Private Function Liquidar(ByVal legajo As Int64) As Boolean
        Dim ColLiquidacion As New Collection

        Dim Aplicacion_concepto As Int16
        Dim COLUMNA1 As Decimal '' Importe (Remunerativo) o cantidad de horas extras (no Remunerativo)
        Dim COLUMNA2 As Decimal '' Porcentaje de antiguedad
        Dim COLUMNA3 As Decimal '' Basico para calcular
        Dim COLUMNA4 As Decimal '' Cantidad de items para calcular la base. Horas exra o kilometros recorridos
        Dim COLUMNA5 As Decimal '' Total calculado
        Dim renglones_calculo As Integer = 0

        oCompiladorLiquidacion.LoadLegajo(legajo)

        ' FALLA_CALCULO is reset for each employee and tested after every concept value is read,
        ' so evaluation stops at the first concept whose calculation leaves it set.
        FALLA_CALCULO = False
        MENSAJE_ERROR = ""

        ' The bar on the progress form is sized to the concept count. It can stop short of Maximum
        ' when the loop exits early on an error.
        frmSJ_Movimientos_recibos_liquidacion_global_progreso.pb2.Minimum = 0
        frmSJ_Movimientos_recibos_liquidacion_global_progreso.pb2.Maximum = M_CONCEPTOS.ColeccionConceptosLiquidacion.Count
        frmSJ_Movimientos_recibos_liquidacion_global_progreso.pb2.Step = 1
        frmSJ_Movimientos_recibos_liquidacion_global_progreso.pb2.Value = 0

        ' Clone copies columns only, giving this employee an empty table.
        Dim tabla_concepto_x_legajo As DataTable = TablaConceptos.Clone
        For Each oConcepto As ClassConceptoLiquidacion In M_CONCEPTOS.ColeccionConceptosLiquidacion.Values
            ' ********************************************************************************************************************************
            ' IMPORTE, PORCENTAJE Y PRECIO SE CACLULAN A LA VIGENCIA DE LA LIQUIDACION EN CUALQUIER TIPO EN CUALQUIER TIPO 
            With oConcepto
                If .Activo Then
                    ' Programación que verifica el vencimiento de la vigencia del concepto sólo si está activado
                    If GetPeriodoYYYYMM(.vigencia_conceptos_fijos_hasta) < Format(SJ_ANIO_ACTIVADO, "0000") & "/" & Format(SJ_MES_ACTIVADO, "00") Then
                        FALLA_CALCULO = True
                        MENSAJE_ERROR = "La vigencia del concepto " & .Codigo & " - " & .descripcion & " se estableció hasta " & .vigencia_conceptos_fijos_hasta & " en conceptos fijos y ya ha expirado." & .vigencia_conceptos_fijos_mensaje
                        Exit For
                    End If
                    If GetPeriodoYYYYMM(.vigencia_conceptos_hasta) < Format(SJ_ANIO_ACTIVADO, "0000") & "/" & Format(SJ_MES_ACTIVADO, "00") Then
                        FALLA_CALCULO = True
                        MENSAJE_ERROR = "La vigencia del concepto " & .Codigo & " - " & .descripcion & " se estableció hasta " & .vigencia_conceptos_hasta & " en conceptos y ya ha expirado."
                        Exit For
                    End If
                    ' A start date after the active period does not fail the employee. It only
                    ' zeroes _incluir, so Incluir below is read as not 1 and the concept is
                    ' skipped.
                    If GetPeriodoYYYYMM(.vigencia_conceptos_fijos_desde) > Format(SJ_ANIO_ACTIVADO, "0000") & "/" & Format(SJ_MES_ACTIVADO, "00") Then
                        oConcepto._incluir = 0
                    End If
                    If GetPeriodoYYYYMM(.vigencia_conceptos_desde) > Format(SJ_ANIO_ACTIVADO, "0000") & "/" & Format(SJ_MES_ACTIVADO, "00") Then
                        oConcepto._incluir = 0
                    End If
                    ' Only the value 1 puts the concept on the receipt. Any other value skips it
                    ' without an error.
                    Aplicacion_concepto = oConcepto.Incluir
                    If FALLA_CALCULO Then Exit For
                    If Aplicacion_concepto = 1 Then
                        ' The five values are read in this fixed order, and FALLA_CALCULO is
                        ' checked after each one, so a failure stops before later values of the
                        ' same concept are read.
                        COLUMNA1 = oConcepto.ValorImporte
                        If FALLA_CALCULO Then Exit For
                        COLUMNA2 = oConcepto.ValorPorcentaje
                        If FALLA_CALCULO Then Exit For
                        COLUMNA3 = oConcepto.ValorPrecio
                        If FALLA_CALCULO Then Exit For
                        COLUMNA4 = oConcepto.ValorCantidad
                        If FALLA_CALCULO Then Exit For
                        COLUMNA5 = oConcepto.ValorMonto
                        If FALLA_CALCULO Then Exit For
                        ' An invalid concept sets MENSAJE_ERROR but not FALLA_CALCULO. The
                        ' MENSAJE_ERROR branch after the loop records it with the concept code
                        ' appended.
                        If oConcepto.Valido = 0 Then
                            MENSAJE_ERROR = oConcepto.mensaje_valido & " en el código " & oConcepto.Codigo & " - " & oConcepto.descripcion
                            Exit For
                        End If

                        ' Incluimos el concepto al recibo
                        Dim rw As DataRow = tabla_concepto_x_legajo.NewRow
                        ' Each field is copied as the concept reports it. GrabaRecibos later
                        ' converts the calculo_* values and tipo_ganancias with CByte, so they
                        ' must fit in 0 to 255.
                        rw("codigo") = oConcepto.Codigo
                        rw("descripcion") = oConcepto.descripcion
                        rw("tipo") = oConcepto.tipo
                        rw("importe") = COLUMNA1
                        rw("porcentaje") = COLUMNA2
                        rw("precio") = COLUMNA3
                        rw("cantidad") = COLUMNA4
                        rw("monto") = COLUMNA5
                        rw("print_porcentaje") = oConcepto.print_porcentaje
                        rw("print_precio") = oConcepto.print_precio
                        rw("print_cantidad") = oConcepto.print_cantidad
                        rw("tipo_ganancias") = oConcepto.tipo_ganancias
                        rw("prorratear_ganancias") = oConcepto.prorratear_ganancias
                        rw("calculo_activo") = oConcepto.__calculo_activo
                        rw("calculo_monto") = oConcepto.__calculo_monto
                        rw("calculo_importe") = oConcepto.__calculo_importe
                        rw("calculo_porcentaje") = oConcepto.__calculo_porcentaje
                        rw("calculo_precio") = oConcepto.__calculo_precio
                        rw("calculo_cantidad") = oConcepto.__calculo_cantidad
                        rw("calculo_valido") = oConcepto.__calculo_valido

                        tabla_concepto_x_legajo.Rows.Add(rw)
                    End If
                End If
            End With
            ' Counts every concept visited, inactive and skipped ones included, so the bar follows
            ' the loop rather than the included concepts.
            renglones_calculo = renglones_calculo + 1
            frmSJ_Movimientos_recibos_liquidacion_global_progreso.pb2.Value = renglones_calculo
            Application.DoEvents()
        Next

        ' MENSAJE_ERROR wins over FALLA_CALCULO when both are set, so a concept-level message is
        ' recorded instead of FALLA_MENSAJE.
        If MENSAJE_ERROR <> "" Then
            Dim rw As DataRow = dtErrores.NewRow
            rw("legajo") = legajo
            rw("nombre") = oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(legajo)
            rw("comentarios") = MENSAJE_ERROR
            dtErrores.Rows.Add(rw)
            Liquidar = False
        ElseIf FALLA_CALCULO Then
            Dim rw As DataRow = dtErrores.NewRow
            rw("legajo") = legajo
            rw("nombre") = oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(legajo)
            rw("comentarios") = FALLA_MENSAJE
            dtErrores.Rows.Add(rw)
            Liquidar = False
        ElseIf tabla_concepto_x_legajo.Rows.Count = 0 Then
            Dim rw As DataRow = dtErrores.NewRow
            rw("legajo") = legajo
            rw("nombre") = oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(legajo)
            rw("comentarios") = "No hay conceptos incluídos"
            dtErrores.Rows.Add(rw)
            Liquidar = False
        ElseIf NETO() >= 0 Then
            GrabaRecibos(legajo, tabla_concepto_x_legajo)
            Liquidar = True
        Else
            Dim rw As DataRow = dtErrores.NewRow
            rw("legajo") = legajo
            rw("nombre") = oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(legajo)
            rw("comentarios") = "El Neto resultó menor a cero"
            dtErrores.Rows.Add(rw)
            Liquidar = False
        End If

        ' Runs after every branch of the If chain, so the next employee starts from reset concepts
        ' unless an exception left Liquidar early.
        oCompiladorLiquidacion.ResetColeccionConceptos()
    End Function

    ''' <summary>
    ''' Calculates income tax first when the company requires it: Final for a FINAL liquidation,
    ''' Anual for any other type in month 12, Nulo otherwise. It then writes header, concepts,
    ''' family members and tax results in one transaction on a single connection.
    ''' </summary>
    Private Sub GrabaRecibos(ByVal legajo As Int64, ByVal ConceptosRecibo As DataTable)
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Dim oConceptoGanancias As ClassGanancias = Nothing
            If oTABLA_CUIT.SELECT_GANANCIAS_CALCULAR(REGISTRO_CUIT) Then
                oConceptoGanancias = New ClassGanancias
                If oSJ_LIQUIDACIONES.SELECT_TIPO_LIQUIDACION(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, SJ_LIQUIDACION_ACTIVADO) <> "FINAL" Then
                    If SJ_MES_ACTIVADO < 12 Then
                        oConceptoGanancias.Calcular(legajo, SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, mSJ_TIPOS.TiposLiquidacionGananciasENUM.Nulo, M_CONCEPTOS.ColeccionConceptosLiquidacion)
                    Else
                        oConceptoGanancias.Calcular(legajo, SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, mSJ_TIPOS.TiposLiquidacionGananciasENUM.Anual, M_CONCEPTOS.ColeccionConceptosLiquidacion)
                    End If
                Else
                    oConceptoGanancias.Calcular(legajo, SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, mSJ_TIPOS.TiposLiquidacionGananciasENUM.Final, M_CONCEPTOS.ColeccionConceptosLiquidacion)
                End If
            End If

            ' Everything for this employee goes through this transaction. If any insert throws,
            ' Commit is never reached, and disposing the connection rolls the uncommitted work
            ' back, so the employee is saved completely or not at all.
            Dim Transaccion As SqlTransaction = cn.BeginTransaction

            ' NETO() and COMPROMISO() are evaluated again here for the header. The liquidation
            ' date text was already validated by IsDate in cmdLiquidar_Click.
            Call oSJ_LIQUIDACIONES_RECIBOS.INSERT(Transaccion, SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, SJ_LIQUIDACION_ACTIVADO, legajo, CDate(txtFecha_liquidacion.Text), NETO(), COMPROMISO(), Date.Parse(txtFecha_pago.Text))
            '' Tomamos los conceptos para grabarlos.
            Dim INCLUYO_BONIFICACIONES As Boolean = False
            ' Numeric values round-trip through ToString and Decimal.Parse. Both use the current
            ' culture, so the decimal separator matches.
            For Each row As DataRow In ConceptosRecibo.Rows
                Call oSJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.INSERT(Transaccion, SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, SJ_LIQUIDACION_ACTIVADO, legajo, Integer.Parse(row("codigo").ToString), row("descripcion").ToString, CType(CByte(row("tipo")), mSJ_TIPOS.SJ_TiposConceptoENUM), Decimal.Parse(row("importe").ToString), Decimal.Parse(row("porcentaje").ToString), Decimal.Parse(row("precio").ToString), Decimal.Parse(row("cantidad").ToString), Decimal.Parse(row("monto").ToString), CType(row("print_porcentaje"), Boolean), CType(row("print_cantidad"), Boolean), CType(row("print_precio"), Boolean), CByte(row("tipo_ganancias")), CType(row("prorratear_ganancias"), Boolean), CByte(row("calculo_activo")), CByte(row("calculo_monto")), CByte(row("calculo_importe")), CByte(row("calculo_porcentaje")), CByte(row("calculo_precio")), CByte(row("calculo_cantidad")), CByte(row("calculo_valido")))
                ' A concept whose tipo is 6 makes the family members below be copied to the
                ' receipt. Several such concepts still copy them only once.
                If CByte(row("tipo")) = 6 Then
                    INCLUYO_BONIFICACIONES = True
                End If
            Next

            If INCLUYO_BONIFICACIONES Then
                ' Runs on the same connection with the open transaction passed in, which SqlClient
                ' requires while a transaction is active on the connection.
                Using cm As New SqlCommand("SELECT * FROM SJ_TABLA_LEGAJOS_FAMILIARES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ACTIVO = 1 AND LEGAJO = @LEGAJO", cn, Transaccion)
                    cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    cm.Parameters.AddWithValue("@LEGAJO", legajo)
                    Dim dr As SqlDataReader = cm.ExecuteReader
                    While dr.Read
                        ' Both sides are six-digit yyyyMM text, so string order matches period
                        ' order. A member whose alta month is later than the active period is
                        ' skipped.
                        If Format(CDate(dr("alta")), "yyyyMM") <= (Format(SJ_ANIO_ACTIVADO, "0000") & Format(SJ_MES_ACTIVADO, "00")) Then
                            Dim fecha_nacimiento As Date
                            ' A null birth date becomes Nothing, which is Date.MinValue for a Date
                            ' variable. A null document number is saved as 0.
                            If Not IsDBNull(dr("FECHA_NACIMIENTO")) Then
                                fecha_nacimiento = CDate(dr("FECHA_NACIMIENTO"))
                            Else
                                fecha_nacimiento = Nothing
                            End If
                            Dim numero_documento As Int64 = 0
                            If Not IsDBNull(dr("NUMERO_DOCUMENTO")) Then
                                numero_documento = CLng(dr("NUMERO_DOCUMENTO"))
                            End If
                            Call oSJ_LIQUIDACIONES_RECIBOS_FAMILIARES.INSERT(Transaccion, SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, SJ_LIQUIDACION_ACTIVADO, Convert.ToInt64(dr("legajo")), dr("nombre").ToString, dr("apellido_casado").ToString, dr("tipo_documento").ToString, numero_documento, fecha_nacimiento, CType(CByte(dr("TIPO_SEXO")), mSJ_TIPOS.SJ_TiposSexoENUN), dr("nacionalidad").ToString, CType(dr("TIPO_PARENTESCO"), mSJ_TIPOS.TiposSJParentescoENUM), CType(CByte(dr("TIPO_NIVEL_ESCOLAR")), mSJ_TIPOS.TiposSJNivelEscolarENUM), dr("anio_lectivo").ToString, CShort(dr("tipo_constancia_escolar")), CType(CByte(dr("TIPO_SALUD")), mSJ_TIPOS.SJ_TiposSaludENUM), CBool(dr("adherente_os")), CBool(dr("adherente_sf")))
                        End If
                    End While
                    dr.Close()
                End Using
            End If

            'sub clase ganancias
            If Not oConceptoGanancias Is Nothing Then
                oSJ_LIQUIDACIONES_RECIBOS_GANANCIAS.INSERT(Transaccion, SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, SJ_LIQUIDACION_ACTIVADO, legajo, oConceptoGanancias.RESULTADO_REMUNERACION_BRUTA, oConceptoGanancias.RESULTADO_REMUNERACION_BRUTA_EVENTUAL, oConceptoGanancias.RESULTADO_REMUNERACION_SAC_1RACUOTA, oConceptoGanancias.RESULTADO_REMUNERACION_SAC_2DACUOTA, oConceptoGanancias.RESULTADO_REMUNERACION_HORAS_EXTRAS, oConceptoGanancias.RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS, oConceptoGanancias.RESULTADO_REMUNERACION_MATERIAL_DIDACTICO, oConceptoGanancias.RESULTADO_REMUNERACION_BONOS_PRODUCTIVIDAD, oConceptoGanancias.RESULTADO_REMUNERACION_FALLO_CAJA, oConceptoGanancias.RESULTADO_REMUNERACION_EXENTO, oConceptoGanancias.RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO, oConceptoGanancias.RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO, oConceptoGanancias.RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO, oConceptoGanancias.RESULTADO_REMUNERACION_EXENTO_L27549, oConceptoGanancias.RESULTADO_REMUNERACION_BONOS_PRODUCTIVIDAD_EXENTO, oConceptoGanancias.RESULTADO_REMUNERACION_FALLO_CAJA_EXENTO, oConceptoGanancias.RESULTADO_REMUNERACION_SAC_1RACUOTA_EXENTO, oConceptoGanancias.RESULTADO_REMUNERACION_SAC_2DACUOTA_EXENTO, oConceptoGanancias.RESULTADO_REMUNERACION_EMPLEADORES_BRUTA, oConceptoGanancias.RESULTADO_REMUNERACION_EMPLEADORES_BRUTA_EVENTUAL, oConceptoGanancias.RESULTADO_REMUNERACION_EMPLEADORES_SAC_1RACUOTA, oConceptoGanancias.RESULTADO_REMUNERACION_EMPLEADORES_SAC_2DACUOTA, oConceptoGanancias.RESULTADO_REMUNERACION_HORAS_EXTRAS_EMPLEADORES, oConceptoGanancias.RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EMPLEADORES, oConceptoGanancias.RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EMPLEADORES, oConceptoGanancias.RESULTADO_REMUNERACION_EXENTO_EMPLEADORES, oConceptoGanancias.RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO_EMPLEADORES, oConceptoGanancias.RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO_EMPLEADORES, oConceptoGanancias.RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO_EMPLEADORES, oConceptoGanancias.RESULTADO_TOTAL_REMUNERACION_GRAVADA, oConceptoGanancias.RESULTADO_TOTAL_REMUNERACION_EXENTA, oConceptoGanancias.RESULTADO_TOTAL_REMUNERACION_GRAVADA + oConceptoGanancias.RESULTADO_TOTAL_REMUNERACION_EXENTA, oConceptoGanancias.RESULTADO_DEDUCCION_JUBILACION, oConceptoGanancias.RESULTADO_DEDUCCION_OBRA_SOCIAL, oConceptoGanancias.RESULTADO_DEDUCCION_CUOTA_SINDICAL, oConceptoGanancias.RESULTADO_DEDUCCION_OTROS_DESCUENTOS, oConceptoGanancias.RESULTADO_DEDUCCION_JUBILACION_EMPLEADORES, oConceptoGanancias.RESULTADO_DEDUCCION_OBRA_SOCIAL_EMPLEADORES, oConceptoGanancias.RESULTADO_DEDUCCION_CUOTA_SINDICAL_EMPLEADORES, oConceptoGanancias.RESULTADO_DEDUCCION_OTROS_DESCUENTOS_EMPLEADORES, oConceptoGanancias.RESULTADO_DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES, oConceptoGanancias.RESULTADO_DEDUCCION_SEGURO_VIDA, oConceptoGanancias.RESULTADO_DEDUCCION_PLAN_RETIRO_PRIVADO, oConceptoGanancias.RESULTADO_DEDUCCION_CUOTAPARTES_FONDOS_INVERSION, oConceptoGanancias.RESULTADO_DEDUCCION_GASTOS_SEPELIO, oConceptoGanancias.RESULTADO_DEDUCCION_GASTOS_AMORTIZACION_RODADOS, oConceptoGanancias.RESULTADO_DEDUCCION_DONACIONES_FISCO, oConceptoGanancias.RESULTADO_DEDUCCION_HONORARIOS_MEDICOS, oConceptoGanancias.RESULTADO_DEDUCCION_INTERESES_HIPOTECARIOS, oConceptoGanancias.RESULTADO_DEDUCCION_APORTES_CAPITAL_SOCIAL, oConceptoGanancias.RESULTADO_DEDUCCION_APORTES_CAJA_PREVISION, oConceptoGanancias.RESULTADO_DEDUCCION_ALQUILER_VIVIENDA, oConceptoGanancias.RESULTADO_DEDUCCION_PERSONAL_DOMESTICO, oConceptoGanancias.RESULTADO_DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR, oConceptoGanancias.RESULTADO_DEDUCCION_GASTOS_INDUMENTARIA_TRABAJO, oConceptoGanancias.RESULTADO_TOTAL_DEDUCCION_GENERAL, oConceptoGanancias.RESULTADO_DEDUCCION_GNI, oConceptoGanancias.RESULTADO_DEDUCCION_ESPECIAL, oConceptoGanancias.RESULTADO_DEDUCCION_ESPECIAL_UNO_LEY20628, oConceptoGanancias.RESULTADO_DEDUCCION_ESPECIAL_DOS_LEY20628, oConceptoGanancias.RESULTADO_DEDUCCION_ESPECIFICA, oConceptoGanancias.RESULTADO_DEDUCCION_FAMILIARES, oConceptoGanancias.RESULTADO_DEDUCCION_CONYUGE, oConceptoGanancias.RESULTADO_CANTIDAD_HIJOS, oConceptoGanancias.RESULTADO_DEDUCCION_HIJOS, oConceptoGanancias.RESULTADO_TOTAL_DEDUCCION_PERSONAL, oConceptoGanancias.RESULTADO_IMPUESTO_REMUNERACION_NETA, oConceptoGanancias.RESULTADO_IMPUESTO_ALICUOTA_90, oConceptoGanancias.RESULTADO_IMPUESTO_ALICUOTA_SIN_HORAS, oConceptoGanancias.RESULTADO_IMPUESTO_DETERMINADO, oConceptoGanancias.RESULTADO_IMPUESTO_RETENIDO, oConceptoGanancias.RESULTADO_IMPUESTO_PAGOS_CUENTA, oConceptoGanancias.RESULTADO_IMPUESTO_SALDO, oConceptoGanancias.RESULTADO_INCREMENTO_DEDUCCION_ESPECIAL_UNO_LEY20628, oConceptoGanancias.RESULTADO_INCREMENTO_DEDUCCION_ESPECIAL_DOS_LEY20628)
            End If

            ' Committing here makes the receipt visible to EXISTE_PERIODO_RECIBOS_X_LEGAJO and to
            ' the grabados query in MostrarRecuento.
            Transaccion.Commit()
        End Using
    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Lists saved receipts for the active liquidation, then checks every active employee of the
    ''' group who has no receipt according to EXISTE. Those checks are, in order: entry after the
    ''' period, exit before it, expired legajo vigencia, unpaid leave covering all active days
    ''' (skipped when licencias is checked), and an existing receipt. Employees that pass go to
    ''' pending with their area and partition; the rest go to exclusions with the reason.
    ''' </summary>
    Private Sub MostrarRecuento()
        Dim dtPendientes As New DataTable
        dtPendientes.Columns.Add(New DataColumn("LEGAJO", GetType(Int64)))
        dtPendientes.Columns.Add(New DataColumn("NOMBRE", GetType(String)))
        dtPendientes.Columns.Add(New DataColumn("CODIGO_AREA", GetType(Int16)))
        dtPendientes.Columns.Add(New DataColumn("CODIGO_PARTICION", GetType(Int16)))

        ' This local table, not the field of the same name, is the one filled and bound to
        ' dgExclusiones.
        Dim dtExclusiones As New DataTable
        dtExclusiones.Columns.Add(New DataColumn("LEGAJO", GetType(Int64)))
        dtExclusiones.Columns.Add(New DataColumn("NOMBRE", GetType(String)))
        dtExclusiones.Columns.Add(New DataColumn("COMENTARIOS", GetType(String)))

        dgGrabados.AutoGenerateColumns = False
        dgPendientes.AutoGenerateColumns = False

        Using cn As New SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using daGrabados As New SqlClient.SqlDataAdapter("SELECT SJ_LIQUIDACIONES_RECIBOS.LEGAJO, SJ_LIQUIDACIONES_RECIBOS.NOMBRE, SJ_LIQUIDACIONES_RECIBOS.FECHA FROM SJ_LIQUIDACIONES_RECIBOS WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & SJ_ANIO_ACTIVADO & " AND MES = " & SJ_MES_ACTIVADO & " AND LIQUIDACION = " & SJ_LIQUIDACION_ACTIVADO & " ORDER BY SJ_LIQUIDACIONES_RECIBOS.NOMBRE", cn)
                Dim dt As New DataTable
                daGrabados.Fill(dt)
                dgGrabados.DataSource = dt.DefaultView
            End Using
        End Using

        Using cn As New SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Dim Seleccion As String
            ' The EXISTS subquery keeps only employees assigned to the header's GRUPO_LEGAJOS,
            ' which is passed as a parameter.
            Seleccion = "SELECT LEGAJO, VIGENCIA, COMENTARIOS_VIGENCIA, FECHA_INGRESO, FECHA_EGRESO, CODIGO_AREA, CODIGO_PARTICION FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ACTIVO = 1 AND EXISTS (SELECT * FROM SJ_TABLA_LEGAJOS_GRUPOS_LIQUIDACION WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LEGAJO = SJ_TABLA_LEGAJOS.LEGAJO AND SJ_TABLA_LEGAJOS_GRUPOS_LIQUIDACION.GRUPO_LEGAJOS = @GRUPO_LEGAJOS) ORDER BY NOMBRE"
            Using cm As New SqlCommand(Seleccion, cn)
                cm.Parameters.AddWithValue("@GRUPO_LEGAJOS", txtGrupo_legajos.Text)
                Dim dr As SqlDataReader = cm.ExecuteReader
                While dr.Read
                    Dim INCLUIR As Boolean = True
                    Dim LEYENDA As String = ""
                    ' Employees for whom EXISTE returns True appear in neither pending nor
                    ' exclusions. They are listed only in the saved grid.
                    If oSJ_LIQUIDACIONES_RECIBOS.EXISTE(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, SJ_LIQUIDACION_ACTIVADO, CLng(dr("legajo"))) = False Then
                        If CDate(dr("FECHA_INGRESO")) > periodo_hasta() Then
                            LEYENDA = "Fecha de Ingreso fuera de término. Aún no ingresado"
                            INCLUIR = False
                        End If
                        If INCLUIR Then
                            If Not IsDBNull(dr("FECHA_EGRESO")) Then
                                If CDate(dr("FECHA_EGRESO")) < periodo_desde() Then ' Controlamos que la fecha_egreso sea mayor a la fecha del periodo a liquidar.
                                    LEYENDA = "Fecha de Egreso fuera de término. Expiró"
                                    INCLUIR = False
                                End If
                            End If
                        End If
                        ' This check runs even when an earlier check already excluded the
                        ' employee, so an expired vigencia overwrites the earlier reason in
                        ' LEYENDA.
                        If dr("VIGENCIA").ToString <> "" Then
                            If GetPeriodoYYYYMM(dr("vigencia").ToString) < GetPeriodoYYYYMM(txtPeriodo.Text) Then
                                LEYENDA = "La vigencia del legajo expiró. " & dr("comentarios_vigencia").ToString
                                INCLUIR = False
                            End If
                        End If
                        If INCLUIR = True And Not chkLicencias.Checked Then
                            ' Excludes when unpaid leave days reach the active days. Example: 30
                            ' of 30 days is excluded, 10 of 30 is kept. This line calls
                            ' periodo_desde and periodo_hasta twice each, so one employee can cost
                            ' up to six header queries.
                            If mSJ_FUNCIONES_LEGAJOS.DiasLicenciaSinGoce(CLng(dr("legajo")), periodo_desde, periodo_hasta) >= mSJ_FUNCIONES_LEGAJOS.DiasActivoLegajo(CLng(dr("legajo")), periodo_desde, periodo_hasta) Then
                                LEYENDA = "Legajo con licencia y/o suspención sin goce de haberes"
                                INCLUIR = False
                            End If
                        End If
                        If INCLUIR Then
                            ' Checks the receipts table directly, so an employee processed after
                            ' EXISTE was evaluated is still reported as already processed.
                            If EXISTE_PERIODO_RECIBOS_X_LEGAJO(CLng(dr("legajo"))) Then
                                LEYENDA = "El legajo ya fue procesado"
                                INCLUIR = False
                            End If
                        End If
                        If INCLUIR Then
                            Dim rw As DataRow = dtPendientes.NewRow
                            rw("legajo") = CLng(dr("legajo"))
                            rw("nombre") = oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(CLng(dr("legajo")))
                            rw("codigo_area") = dr("codigo_area")
                            rw("codigo_particion") = dr("codigo_particion")
                            dtPendientes.Rows.Add(rw)
                        Else
                            Dim rwE As DataRow = dtExclusiones.NewRow
                            rwE("legajo") = CLng(dr("legajo"))
                            rwE("nombre") = oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(CLng(dr("legajo")))
                            rwE("comentarios") = LEYENDA
                            dtExclusiones.Rows.Add(rwE)
                        End If
                    End If
                End While
            End Using
        End Using
        dgPendientes.DataSource = dtPendientes.DefaultView
        dgExclusiones.DataSource = dtExclusiones.DefaultView
        ' The saved and pending counts come from the bound grids, while the exclusions count comes
        ' from the table itself.
        txtGrabados.Text = dgGrabados.Rows.Count.ToString
        txtPendientes.Text = dgPendientes.Rows.Count.ToString
        txtExclusiones.Text = dtExclusiones.Rows.Count.ToString
        ' The message appears whenever exclusions exist, both on load and after each run.
        If dtExclusiones.Rows.Count > 0 Then
            MessageBox.Show("Se encontraron " & dtExclusiones.Rows.Count.ToString & " exclusiones.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Only raises the flag. The liquidation loop stops after finishing the employee in progress,
    ''' and TerminaCompilador and the refresh still run.
    ''' </summary>
    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        cancelar = True
    End Sub
End Class
