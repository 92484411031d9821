Imports GalteMex
Imports GalteMex.Module1
Imports TellaNo.oSeguridad

Partial Public Class frmSJ_Movimientos_liquidacion_legajos_conceptos
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Reloads the quantity entries of the shown period for the item code in the code box, joined
    ''' to SJ_TABLA_LEGAJOS for the employee name. Clearing the rows first means Fill does not pile
    ''' this period's rows on top of the previous ones. Because the join is an INNER JOIN, an entry
    ''' whose employee number has no matching SJ_TABLA_LEGAJOS row under the same REGISTRO_CUIT is
    ''' not shown.
    ''' </summary>
    Private Sub FillGridCantidad()

        dtCantidad.Rows.Clear()

        Using conn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            conn.Open()
            Using da As New SqlClient.SqlDataAdapter("SELECT *, SJ_TABLA_LEGAJOS.NOMBRE FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD INNER JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD.LEGAJO WHERE SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD.ANIO = @ANIO AND SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD.MES = @MES AND SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD.LIQUIDACION = @LIQUIDACION AND SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD.CODIGO = @CODIGO", conn)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                da.SelectCommand.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
                da.SelectCommand.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
                da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
                da.SelectCommand.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)
                ' A timeout of 0 lets this query run with no time limit. The Monto and Valido
                ' fills below keep the default timeout.
                da.SelectCommand.CommandTimeout = 0
                da.Fill(dtCantidad)

                ' The grid shows only its designer-defined columns, each bound to a table column
                ' through its DataPropertyName.
                dgCantidad.AutoGenerateColumns = False

                ' The grid is bound through bsCantidad sorted by NOMBRE, so rows appear by
                ' employee name whatever order Fill returned. ExportarExcel reads dg.Rows, so the
                ' exported sheet keeps this name order.
                bsCantidad.DataSource = dtCantidad
                bsCantidad.Sort = "NOMBRE"
                dgCantidad.DataSource = bsCantidad

            End Using
        End Using

        ' The tab caption carries the row count, for example 12 rows give "Cantidad (12)". An
        ' empty result restores the plain caption, so a stale count never stays on the tab.
        If dtCantidad.Rows.Count > 0 Then

            tc.TabPages("TabPageCantidad").Text = "Cantidad (" & dtCantidad.Rows.Count & ")"

        Else

            tc.TabPages("TabPageCantidad").Text = "Cantidad"

        End If

    End Sub


    ''' <summary>
    ''' Same load, binding and caption pattern as FillGridCantidad, applied to the amount table,
    ''' dtMonto, bsMonto and its tab.
    ''' </summary>
    Private Sub FillGridMonto()

        dtMonto.Rows.Clear()

        Using conn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            conn.Open()
            Using da As New SqlClient.SqlDataAdapter("SELECT *, SJ_TABLA_LEGAJOS.NOMBRE FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO INNER JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO.LEGAJO WHERE SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO.ANIO = @ANIO AND SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO.MES = @MES AND SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO.LIQUIDACION = @LIQUIDACION AND SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO.CODIGO = @CODIGO", conn)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                da.SelectCommand.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
                da.SelectCommand.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
                da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
                da.SelectCommand.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)
                da.Fill(dtMonto)

                dgMonto.AutoGenerateColumns = False

                bsMonto.DataSource = dtMonto
                bsMonto.Sort = "NOMBRE"
                dgMonto.DataSource = bsMonto

            End Using
        End Using

        If dtMonto.Rows.Count > 0 Then

            tc.TabPages("TabPageMonto").Text = "Monto (" & dtMonto.Rows.Count & ")"

        Else

            tc.TabPages("TabPageMonto").Text = "Monto"

        End If

    End Sub


    ''' <summary>
    ''' Same load, binding and caption pattern as FillGridCantidad, applied to the valid-flag table,
    ''' dtValido, bsValido and its tab.
    ''' </summary>
    Private Sub FillGridValido()

        dtValido.Rows.Clear()

        Using conn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            conn.Open()
            Using da As New SqlClient.SqlDataAdapter("SELECT *, SJ_TABLA_LEGAJOS.NOMBRE FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO INNER JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO.LEGAJO WHERE SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO.ANIO = @ANIO AND SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO.MES = @MES AND SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO.LIQUIDACION = @LIQUIDACION AND SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO.CODIGO = @CODIGO", conn)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                da.SelectCommand.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
                da.SelectCommand.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
                da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
                da.SelectCommand.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)
                da.Fill(dtValido)

                dgValido.AutoGenerateColumns = False

                bsValido.DataSource = dtValido
                bsValido.Sort = "NOMBRE"
                dgValido.DataSource = bsValido

            End Using
        End Using

        If dtValido.Rows.Count > 0 Then

            tc.TabPages("TabPageValido").Text = "Valido (" & dtValido.Rows.Count & ")"

        Else

            tc.TabPages("TabPageValido").Text = "Valido"

        End If

    End Sub


    ''' <summary>
    ''' Returns True only when the code box holds an integer that exists in the item table. On
    ''' either failure it shows the message, puts focus back on the code box and stops at the first
    ''' failing check.
    ''' </summary>
    Private Function ValidaDatos() As Boolean

        Dim codigo As Integer

        ' TryParse fails on empty text, non-digits and values outside the Integer range, so EXISTE
        ' below is only reached with a parsable code.
        If Not Integer.TryParse(txtCodigo.Text, codigo) Then

            MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Return False

        End If

        If Not oSJ_TABLA_CONCEPTOS.EXISTE(Integer.Parse(txtCodigo.Text)) Then

            MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Return False

        End If

        Return True


    End Function


    ''' <summary>
    ''' Returns the name of the worksheet to read from the given workbook. With several sheets the
    ''' user picks one from a list; with exactly one, its name is returned without asking. An empty
    ''' string comes back when the picker returns no name.
    ''' </summary>
    Private Function QueLibro(ArchivoXLS As String) As String

        Dim Libro As String = ""

        Dim objExcel As New Microsoft.Office.Interop.Excel.Application

        Dim bx As Microsoft.Office.Interop.Excel.Workbook = Nothing
        Try
        bx = objExcel.Workbooks.Open(ArchivoXLS)

        If (bx.Sheets.Count > 1) Then

            ' Sheet names are added to the picker's list in workbook order. The picker is a
            ' default instance that is disposed after use, so each call starts with an empty list.
            For Each h As Microsoft.Office.Interop.Excel.Worksheet In bx.Sheets
                With frmSJ_Buscar_libro_excel
                    .lb.Items.Add(h.Name)
                End With
            Next

            With frmSJ_Buscar_libro_excel
                .ShowDialog()

                If .Libro <> "" Then
                    Libro = .Libro
                End If

                .Dispose()
            End With

        Else
            ' A single-sheet workbook skips the picker entirely.
            Libro = CType(bx.Worksheets(1), Microsoft.Office.Interop.Excel.Worksheet).Name
        End If

        Finally
            ' The Finally runs whether Open throws or the sheet choice finishes, so Excel is
            ' always told to quit. If Open throws, bx is still Nothing and only Quit runs.
            If bx IsNot Nothing Then bx.Close()
            objExcel.Quit()
        End Try

        Return Libro

    End Function


    ''' <summary>
    ''' Lets the user pick a period from the search dialog. An empty result means nothing was
    ''' chosen, and the period box is left as it was.
    ''' </summary>
    Private Sub cmdBuscarPeriodo_Click(sender As Object, e As EventArgs) Handles cmdBuscarPeriodo.Click

        Dim PeriodoLiquidacion As String

        PeriodoLiquidacion = oSJ_Buscar_periodo.Buscar(True, False)

        If PeriodoLiquidacion <> "" Then

            txtPeriodo.Text = PeriodoLiquidacion

            ' Focus goes to the period box before SendTab so that, when focus then leaves it,
            ' txtPeriodo_LostFocus picks up and loads the new period.
            txtPeriodo.Focus()
            SendTab()

        End If

    End Sub

    Private Sub txtPeriodo_GotFocus(sender As Object, e As EventArgs) Handles txtPeriodo.GotFocus

        txtPeriodo.SelectAll()

    End Sub

    Private Sub txtPeriodo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPeriodo.KeyPress

        KeyPressed(e, KeyPressedEnum.Entero)

    End Sub

    ''' <summary>
    ''' Acts only when the text differs from periodo_mostrado, so leaving an unchanged period keeps
    ''' the code and the grids. Any change clears the code, both descriptions and the grids before
    ''' the new period is checked. An invalid period leaves everything cleared and periodo_mostrado
    ''' untouched, so the next exit tries again.
    ''' </summary>
    Private Sub txtPeriodo_LostFocus(sender As Object, e As EventArgs) Handles txtPeriodo.LostFocus

        If txtPeriodo.Text <> periodo_mostrado Then

            txtCodigo.Text = ""
            txtDescripcion.Text = ""
            txtDescripcion_periodo.Text = ""

            Limpiar()

            If PeriodoOk(txtPeriodo.Text) Then

                ' The label is set to the liquidation description and the employee group joined by
                ' " - ". The imports refuse to run while this label is empty.
                txtDescripcion_periodo.Text = oSJ_LIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) & " - " & oSJ_LIQUIDACIONES.GRUPO_LEGAJOS(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))

                ' Runs the code box's own focus-loss handling for the new period, after the code
                ' was cleared above.
                txtCodigo_LostFocus(sender, e)

                ' Recorded only after a valid period is loaded, which is what makes the comparison
                ' above skip repeated exits.
                periodo_mostrado = txtPeriodo.Text

            End If

        End If

    End Sub

    ''' <summary>
    ''' Adds an active-item entry for the current code to every employee chosen in the search form,
    ''' skipping employees that already have one for the period. Each employee is inserted in its
    ''' own connection and transaction, so a failure part way keeps the rows already committed.
    ''' Without add permission it does nothing.
    ''' </summary>
    Private Sub AgregarGrupoActivo()

        If AGREGAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") Then

            Dim dtLegajos As New DataTable


            With frmSJ_Buscar_legajos1

                ' The search opens with Activos checked and Bajas unchecked and locked, so the
                ' user cannot switch that filter.
                .chkActivos.Checked = True
                .chkBajas.Checked = False
                .chkBajas.Enabled = False

                .ShowDialog()

                If Not .CANCELADO Then

                    Using conn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                        conn.Open()

                        ' REGISTRO_CUIT and the search form's SQL_WHERE are appended to the text
                        ' after AND, so SQL_WHERE must hold a complete condition. Only the LEGAJO
                        ' column of the result is read below.
                        Using da As New SqlClient.SqlDataAdapter("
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
      LEFT JOIN SJ_TABLA_CONVENIOS ON SJ_TABLA_CONVENIOS.CODIGO = SJ_TABLA_CATEGORIAS.CODIGO_CONVENIO WHERE SJ_TABLA_LEGAJOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND " & .SQL_WHERE, conn)
                            da.Fill(dtLegajos)
                        End Using
                    End Using

                    With frmMovimientosPeriodosLiquidacionLegajos_Agregar_grupo_activo

                        .ShowDialog()

                        If Not .cancelado Then

                            Me.Cursor = Cursors.WaitCursor

                            Dim msgMostrado As Boolean
                            Dim respuesta As DialogResult
                            Dim registros_ingresados As Integer
                            Dim registros_duplicados As Integer

                            msgMostrado = True
                            registros_ingresados = 0
                            registros_duplicados = 0

                            For Each ro As DataRow In dtLegajos.Rows

                                ' Integer.Parse throws on non-numeric text, so the code box must
                                ' hold a valid integer before this runs.
                                If Not oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO.EXISTE(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), CLng(ro("legajo")), Integer.Parse(txtCodigo.Text)) Then

                                    Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                                        cn.Open()
                                        Dim Tx As SqlClient.SqlTransaction = cn.BeginTransaction

                                        ' The description is looked up from the item table, and
                                        ' the comment is read from the comment dialog while it
                                        ' still exists, before it is disposed below.
                                        oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO.INSERT(Tx, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), CLng(ro("legajo")), Integer.Parse(txtCodigo.Text), oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text)), frmMovimientosPeriodosLiquidacionLegajos_Agregar_grupo_activo.txtComentarios.Text)

                                        Tx.Commit()
                                    End Using

                                    registros_ingresados += 1

                                Else

                                    registros_duplicados += 1

                                    ' msgMostrado starts True. Answering No silences the later
                                    ' duplicate notices, but duplicates are still counted. With 10
                                    ' employees where 3 already have the entry, the final message
                                    ' reports 7 saved and 3 rejected.
                                    If msgMostrado Then

                                        respuesta = MessageBox.Show("El legajo " & ro("legajo").ToString & " - " & oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(CLng(ro("legajo"))) & " está duplicado." & vbNewLine & vbNewLine & "Desea recibir esta notificación en los demás casos?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

                                        If respuesta = DialogResult.No Then msgMostrado = False

                                    End If

                                End If

                            Next

                            ' Only the active grid is reloaded here, not all the grids.
                            FillGridActivo()

                            Me.Cursor = Cursors.Default

                            ' Lets the form repaint with the normal cursor before the modal
                            ' summary box appears.
                            Application.DoEvents()

                            MessageBox.Show("Proceso concluído." & vbNewLine & vbNewLine & registros_ingresados & " registros ha sido grabados" & vbNewLine & registros_duplicados & " registros han sido rechazados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)


                        End If

                        ' Disposing the comment dialog's default instance makes the next group add
                        ' open it empty.
                        .Dispose()

                    End With

                End If

                ' The search form is disposed even after a cancel, so the next call starts from
                ' its defaults.
                .Dispose()

            End With

        End If

    End Sub


End Class
