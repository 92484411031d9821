Imports System.Data.SqlClient

Imports GalteMex
Imports TellaNo

Partial Public Class frmSJ_Movimientos_liquidacion_legajos_conceptos
    Inherits System.Windows.Forms.Form

    ' Group add for the value tabs, in the way of AgregarGrupoValido: pick the legajos, ask the
    ' value once, and add a row for each legajo that has none for this period and concept.
    Private Sub AgregarGrupoImporte()
        ' BuscarGrupoLegajos returns Nothing both when the user lacks add permission and when the
        ' search is cancelled, so neither case opens the value dialog. A search that matches no
        ' legajos returns an empty table instead, so the dialog still opens and the summary
        ' reports 0 saved and 0 rejected.
        Dim dtLegajo As DataTable = BuscarGrupoLegajos()
        If dtLegajo Is Nothing Then Exit Sub

        ' This is a default form instance that is disposed at the end of the block, so each group
        ' add starts from a fresh dialog without the value or comments typed last time.
        With frmLegajos_conceptos_fijos_por_concepto_agregar_grupo_importe
            .ShowDialog()
            ' On cancel nothing is written, the grid is not refreshed and no summary appears, but
            ' the dialog is still disposed below.
            If Not .cancelado Then
                Cursor = Cursors.WaitCursor
                ' c counts the rows inserted and d counts the legajos skipped because they already
                ' have a row. Both start at zero on each run.
                Dim c, d As Integer
                ' Starts True so the first duplicate is always reported. After the user answers No
                ' it stays False for the rest of this loop only, and the next group add asks
                ' again.
                Dim PREGUNTAR_DUPLICADOS As Boolean = True
                For Each row As DataRow In dtLegajo.Rows
                    ' The key is the year, month and liquidation number parsed from txtPeriodo,
                    ' plus the legajo and the concept code from txtCodigo. The check runs outside
                    ' the insert's transaction, one legajo at a time.
                    If Not oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE.EXISTE(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), CLng(row("legajo")), Integer.Parse(txtCodigo.Text)) Then
                        ' Each inserted row gets its own connection and transaction, committed
                        ' right after the insert. If a later legajo throws, the rows already
                        ' committed for earlier legajos stay saved. For example, in a group of
                        ' five where the third insert fails, two rows remain.
                        Using SQLConexion As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                            SQLConexion.Open()
                            Dim SQLTransaccion As SqlTransaction = SQLConexion.BeginTransaction()
                            ' The concept description is looked up again for every row and stored
                            ' with it. The value is parsed from the dialog text with
                            ' Decimal.Parse, so it follows the current culture's number format.
                            ' The comments are stored as typed.
                            oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE.INSERT(SQLTransaccion, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), CLng(row("legajo")), Integer.Parse(txtCodigo.Text), oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text)), Decimal.Parse(.txtImporte.Text), .txtComentarios.Text)
                            SQLTransaccion.Commit()
                        End Using
                        c += 1
                    Else
                        d += 1
                        PREGUNTAR_DUPLICADOS = PreguntarDuplicado(PREGUNTAR_DUPLICADOS, CLng(row("legajo")))
                    End If
                Next
                ' The grid is refreshed once after the whole loop, so the new rows appear together
                ' rather than one by one.
                FillGridImporte()
                Cursor = Cursors.Default
                ' With ten legajos in the group, three of which already had a row, this reports 7
                ' saved and 3 rejected.
                MessageBox.Show("Proceso concluído." & vbNewLine & vbNewLine & c & " registros ha sido grabados" & vbNewLine & d & " registros han sido rechazados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' This has the same flow as AgregarGrupoImporte, but it uses the percentage dialog, the
    ''' percentage table and txtPorcentaje as the value.
    ''' </summary>
    Private Sub AgregarGrupoPorcentaje()
        Dim dtLegajo As DataTable = BuscarGrupoLegajos()
        If dtLegajo Is Nothing Then Exit Sub

        ' The percentage is parsed exactly as typed and no range is enforced here.
        With frmLegajos_conceptos_fijos_por_concepto_agregar_grupo_porcentaje
            .ShowDialog()
            If Not .cancelado Then
                Cursor = Cursors.WaitCursor
                Dim c, d As Integer
                Dim PREGUNTAR_DUPLICADOS As Boolean = True
                For Each row As DataRow In dtLegajo.Rows
                    If Not oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE.EXISTE(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), CLng(row("legajo")), Integer.Parse(txtCodigo.Text)) Then
                        Using SQLConexion As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                            SQLConexion.Open()
                            Dim SQLTransaccion As SqlTransaction = SQLConexion.BeginTransaction()
                            oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE.INSERT(SQLTransaccion, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), CLng(row("legajo")), Integer.Parse(txtCodigo.Text), oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text)), Decimal.Parse(.txtPorcentaje.Text), .txtComentarios.Text)
                            SQLTransaccion.Commit()
                        End Using
                        c += 1
                    Else
                        d += 1
                        PREGUNTAR_DUPLICADOS = PreguntarDuplicado(PREGUNTAR_DUPLICADOS, CLng(row("legajo")))
                    End If
                Next
                FillGridPorcentaje()
                Cursor = Cursors.Default
                MessageBox.Show("Proceso concluído." & vbNewLine & vbNewLine & c & " registros ha sido grabados" & vbNewLine & d & " registros han sido rechazados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' This has the same flow as AgregarGrupoImporte, but it uses the price dialog and table, with
    ''' txtPrecio as the value.
    ''' </summary>
    Private Sub AgregarGrupoPrecio()
        Dim dtLegajo As DataTable = BuscarGrupoLegajos()
        If dtLegajo Is Nothing Then Exit Sub

        With frmLegajos_conceptos_fijos_por_concepto_agregar_grupo_precio
            .ShowDialog()
            If Not .cancelado Then
                Cursor = Cursors.WaitCursor
                Dim c, d As Integer
                Dim PREGUNTAR_DUPLICADOS As Boolean = True
                For Each row As DataRow In dtLegajo.Rows
                    If Not oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO.EXISTE(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), CLng(row("legajo")), Integer.Parse(txtCodigo.Text)) Then
                        Using SQLConexion As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                            SQLConexion.Open()
                            Dim SQLTransaccion As SqlTransaction = SQLConexion.BeginTransaction()
                            oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO.INSERT(SQLTransaccion, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), CLng(row("legajo")), Integer.Parse(txtCodigo.Text), oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text)), Decimal.Parse(.txtPrecio.Text), .txtComentarios.Text)
                            SQLTransaccion.Commit()
                        End Using
                        c += 1
                    Else
                        d += 1
                        PREGUNTAR_DUPLICADOS = PreguntarDuplicado(PREGUNTAR_DUPLICADOS, CLng(row("legajo")))
                    End If
                Next
                FillGridPrecio()
                Cursor = Cursors.Default
                MessageBox.Show("Proceso concluído." & vbNewLine & vbNewLine & c & " registros ha sido grabados" & vbNewLine & d & " registros han sido rechazados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' This has the same flow as AgregarGrupoImporte, but it uses the quantity dialog and table.
    ''' The quantity is parsed as a Decimal, so fractional amounts pass through.
    ''' </summary>
    Private Sub AgregarGrupoCantidad()
        Dim dtLegajo As DataTable = BuscarGrupoLegajos()
        If dtLegajo Is Nothing Then Exit Sub

        With frmLegajos_conceptos_fijos_por_concepto_agregar_grupo_cantidad
            .ShowDialog()
            If Not .cancelado Then
                Cursor = Cursors.WaitCursor
                Dim c, d As Integer
                Dim PREGUNTAR_DUPLICADOS As Boolean = True
                For Each row As DataRow In dtLegajo.Rows
                    If Not oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD.EXISTE(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), CLng(row("legajo")), Integer.Parse(txtCodigo.Text)) Then
                        Using SQLConexion As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                            SQLConexion.Open()
                            Dim SQLTransaccion As SqlTransaction = SQLConexion.BeginTransaction()
                            oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD.INSERT(SQLTransaccion, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), CLng(row("legajo")), Integer.Parse(txtCodigo.Text), oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text)), Decimal.Parse(.txtCantidad.Text), .txtComentarios.Text)
                            SQLTransaccion.Commit()
                        End Using
                        c += 1
                    Else
                        d += 1
                        PREGUNTAR_DUPLICADOS = PreguntarDuplicado(PREGUNTAR_DUPLICADOS, CLng(row("legajo")))
                    End If
                Next
                FillGridCantidad()
                Cursor = Cursors.Default
                MessageBox.Show("Proceso concluído." & vbNewLine & vbNewLine & c & " registros ha sido grabados" & vbNewLine & d & " registros han sido rechazados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' This has the same flow as AgregarGrupoImporte, but it uses the amount dialog and table, with
    ''' txtMonto as the value.
    ''' </summary>
    Private Sub AgregarGrupoMonto()
        Dim dtLegajo As DataTable = BuscarGrupoLegajos()
        If dtLegajo Is Nothing Then Exit Sub

        With frmLegajos_conceptos_fijos_por_concepto_agregar_grupo_monto
            .ShowDialog()
            If Not .cancelado Then
                Cursor = Cursors.WaitCursor
                Dim c, d As Integer
                Dim PREGUNTAR_DUPLICADOS As Boolean = True
                For Each row As DataRow In dtLegajo.Rows
                    If Not oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO.EXISTE(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), CLng(row("legajo")), Integer.Parse(txtCodigo.Text)) Then
                        Using SQLConexion As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                            SQLConexion.Open()
                            Dim SQLTransaccion As SqlTransaction = SQLConexion.BeginTransaction()
                            oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO.INSERT(SQLTransaccion, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), CLng(row("legajo")), Integer.Parse(txtCodigo.Text), oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text)), Decimal.Parse(.txtMonto.Text), .txtComentarios.Text)
                            SQLTransaccion.Commit()
                        End Using
                        c += 1
                    Else
                        d += 1
                        PREGUNTAR_DUPLICADOS = PreguntarDuplicado(PREGUNTAR_DUPLICADOS, CLng(row("legajo")))
                    End If
                Next
                FillGridMonto()
                Cursor = Cursors.Default
                MessageBox.Show("Proceso concluído." & vbNewLine & vbNewLine & c & " registros ha sido grabados" & vbNewLine & d & " registros han sido rechazados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' This has the same flow as the value tabs, except that the stored value is a Boolean rather
    ''' than a parsed number.
    ''' </summary>
    Private Sub AgregarGrupoIncluir()
        Dim dtLegajo As DataTable = BuscarGrupoLegajos()
        If dtLegajo Is Nothing Then Exit Sub

        With frmLegajos_conceptos_fijos_por_concepto_agregar_grupo_incluir
            .ShowDialog()
            If Not .CANCELADO Then
                Cursor = Cursors.WaitCursor
                Dim c, d As Integer
                Dim PREGUNTAR_DUPLICADOS As Boolean = True
                For Each row As DataRow In dtLegajo.Rows
                    If Not oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR.EXISTE(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), CLng(row("legajo")), Integer.Parse(txtCodigo.Text)) Then
                        Using SQLConexion As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                            SQLConexion.Open()
                            Dim SQLTransaccion As SqlTransaction = SQLConexion.BeginTransaction()
                            ' The flag is True only when the first entry of txtIncluir is
                            ' selected. Any other entry, or no selection (index -1), stores False.
                            oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR.INSERT(SQLTransaccion, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), CLng(row("legajo")), Integer.Parse(txtCodigo.Text), oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text)), .txtIncluir.SelectedIndex = 0, .txtComentarios.Text)
                            SQLTransaccion.Commit()
                        End Using
                        c += 1
                    Else
                        d += 1
                        PREGUNTAR_DUPLICADOS = PreguntarDuplicado(PREGUNTAR_DUPLICADOS, CLng(row("legajo")))
                    End If
                Next
                FillGridIncluir()
                Cursor = Cursors.Default
                MessageBox.Show("Proceso concluído." & vbNewLine & vbNewLine & c & " registros ha sido grabados" & vbNewLine & d & " registros han sido rechazados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Asks for the group with frmSJ_Buscar_legajos1 (active legajos only) and returns its legajos,
    ''' or Nothing when the search is cancelled or the user may not add.
    ''' </summary>
    Private Function BuscarGrupoLegajos() As DataTable
        ' The permission is checked before any dialog opens. When it is denied the function
        ' returns silently, and the caller treats that like a cancelled search.
        If (Not oSeguridad.AGREGAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO")) Then Return Nothing

        ' The table is filled only when the search is accepted. On cancel it is replaced by
        ' Nothing, which is the signal the callers test.
        Dim dtLegajo As New DataTable
        With frmSJ_Buscar_legajos1
            ' The search is forced to active legajos, and the bajas box is disabled so the user
            ' cannot widen the group to legajos that have left.
            .chkActivos.Checked = True
            .chkBajas.Checked = False
            .chkBajas.Enabled = False
            .ShowDialog()
            If Not .CANCELADO Then
                ' The search form's SQL_WHERE text is appended after the CUIT filter. The LEFT
                ' JOINs let that condition refer to category and convenio columns while still
                ' keeping legajos that have no category. Only the legajo table's columns are
                ' selected, so the callers' row("legajo") comes from that table.
                Using da As New SqlDataAdapter("SELECT SJ_TABLA_LEGAJOS.* FROM SJ_TABLA_LEGAJOS LEFT JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA LEFT JOIN SJ_TABLA_CONVENIOS ON SJ_TABLA_CONVENIOS.CODIGO = SJ_TABLA_CATEGORIAS.CODIGO_CONVENIO WHERE SJ_TABLA_LEGAJOS.REGISTRO_CUIT = @REGISTRO_CUIT AND " & .SQL_WHERE, CADENA_CONEXION_SQLSERVER)
                    ' The CUIT is the only bound parameter. Every other filter arrives inside
                    ' SQL_WHERE.
                    da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    ' The adapter opens and closes its own connection for the fill, since none is
                    ' passed to it.
                    da.Fill(dtLegajo)
                End Using
            Else
                dtLegajo = Nothing
            End If
            ' CANCELADO and SQL_WHERE are read before this Dispose. Reading them afterwards would
            ' reach a new default instance instead of the one the user filled in.
            .Dispose()
        End With
        Return dtLegajo
    End Function

    ''' <summary>
    ''' Tells of a legajo that already has a row, until the user asks not to be told again.
    ''' </summary>
    Private Function PreguntarDuplicado(preguntar As Boolean, legajo As Long) As Boolean
        ' Once the user has declined further notices, this returns False without showing anything,
        ' so the flag stays off for the rest of the loop.
        If Not preguntar Then Return False
        ' Answering Yes keeps the notices on and answering No turns them off. The message only
        ' informs, since the legajo is skipped and counted as rejected either way. The name is
        ' looked up again for each duplicate shown.
        Return MessageBox.Show("El legajo " & legajo.ToString & " - " & oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(legajo) & " está duplicado." & vbNewLine & vbNewLine & "Desea recibir esta notificación en los demás casos?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.No
    End Function
End Class
