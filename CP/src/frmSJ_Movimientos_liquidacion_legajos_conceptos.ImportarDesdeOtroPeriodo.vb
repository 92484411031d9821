' Four routines copy per-employee variable concept rows from another payroll period into the
' period and concept code currently on this form, one routine per target table: INCLUIR, MONTO,
' PORCENTAJE and PRECIO. Each one runs the same steps. It checks the AGREGAR permission, validates
' the period and code text and asks for confirmation when the target grid already holds rows. It
' then picks the source period through oSJ_Buscar_periodo and collects the source code (and, for
' the three value tables, the source field) in a modal dialog. Next it deletes the target rows for
' the current period and code and inserts rows selected from the source period, then reloads the
' matching grid. The MONTO, PORCENTAJE and PRECIO routines run the delete and insert inside one
' transaction and build bracketed table and column names with IdentificadorSql; the INCLUIR
' routine runs its two commands without a transaction and uses fixed names.
Partial Public Class frmSJ_Movimientos_liquidacion_legajos_conceptos
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Copies the INCLUIR value of every legajo row from a chosen source period and concept code
    ''' into the current period and code, using the code-only dialog, so the column copied is always
    ''' INCLUIR.
    ''' </summary>
    Private Sub ImportarDesdeOtroPeriodoIncluir()
        ' When AGREGAR returns False the empty Then branch is taken and the routine ends without
        ' doing anything further.
        If oSeguridad.AGREGAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = False Then

        Else
            ' The period text must pass PeriodoOk here because GetAnioPeriodo, GetMesPeriodo and
            ' GetLiquidacionPeriodo split that same text later to build the WHERE clauses.
            If PeriodoOk(txtPeriodo.Text) = False Then
                MessageBox.Show("Período incorrecto.", "ATENCION",
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Exclamation)
                txtPeriodo.Focus()
                Return
            End If

            ' Integer.TryParse runs before the Integer.Parse calls below, so text that is not a
            ' whole number gets a message instead of an exception.
            Dim codigoActual As Integer
            If Integer.TryParse(txtCodigo.Text, codigoActual) = False Then
                MessageBox.Show("Código incorrecto.", "ATENCION",
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Error)
                txtCodigo.Focus()
                Return
            End If

            ' Only the target code is looked up in the concepts table; the source code typed into
            ' the dialog is not checked against it.
            If oSJ_TABLA_CONCEPTOS.EXISTE(Integer.Parse(txtCodigo.Text)) = False Then
                MessageBox.Show("Código inexistente.", "ATENCION",
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Error)
                txtCodigo.Focus()
                Return
            End If

            ' A non-empty dtIncluir means the user may be about to lose rows. Button2 (No) is the
            ' default, so pressing Enter keeps the current data.
            If dtIncluir.Rows.Count > 0 Then
                Dim r As DialogResult
                r = MessageBox.Show("Perderá la información actualmente guardada, continúa?", "ATENCION",
                            MessageBoxButtons.YesNo,
                            MessageBoxIcon.Question,
                            MessageBoxDefaultButton.Button2)
                If r = Windows.Forms.DialogResult.No Then Exit Sub
            End If

            ' An empty result from Buscar means no period was chosen. Otherwise ANIO, MES and
            ' LIQUIDACION on oSJ_Buscar_periodo hold the source period used in the self-copy test
            ' and in the SELECT below.
            If oSJ_Buscar_periodo.Buscar(True, True) = "" Then Exit Sub

            ' The dialog is preloaded with the target code and description, so the user only
            ' changes what differs for the source. Its cancelado flag is read after ShowDialog
            ' returns.
            With frmSJ_Movimientos_liquidacion_legajos_conceptos_dialogo_codigo
                .txtCodigo.Text = txtCodigo.Text
                .txtDescripcion.Text = txtDescripcion.Text
                .ShowDialog()
                If .cancelado = True Then
                Else

                    ' A copy is refused only when code, year, month and liquidation all match. For
                    ' example, target code 120 in MES 3, LIQUIDACION 1 with source code 120 from
                    ' the same period is rejected, while code 120 from MES 2 passes. VB's And
                    ' evaluates every operand, so a non-numeric dialog code throws here in
                    ' Integer.Parse.
                    If (Integer.Parse(.txtCodigo.Text) = Integer.Parse(txtCodigo.Text)) And
                        (oSJ_Buscar_periodo.ANIO = GetAnioPeriodo(txtPeriodo.Text)) And
                        (oSJ_Buscar_periodo.MES = GetMesPeriodo(txtPeriodo.Text)) And
                        (oSJ_Buscar_periodo.LIQUIDACION = GetLiquidacionPeriodo(txtPeriodo.Text)) Then
                        MessageBox.Show("El concepto no se puede copiar a sí mismo.", "ATENCION",
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Error)
                        ' The jump skips all database work but still reaches the Dispose call at
                        ' salir.
                        GoTo salir
                    End If

                    Using cnMySQL As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                        cnMySQL.Open()

                        ' Deleting the target rows first makes the insert replace the period's
                        ' rows for this code instead of adding to them, so running the import
                        ' twice leaves a single copy.
                        Using cm As New SqlClient.SqlCommand("DELETE FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " AND CODIGO = " & txtCodigo.Text, cnMySQL)
                            cm.ExecuteNonQuery()
                        End Using

                        ' Each matching source row yields one target row. REGISTRO_CUIT, LEGAJO,
                        ' INCLUIR and COMENTARIOS are copied, while ANIO, MES, LIQUIDACION and
                        ' CODIGO are rewritten to the target values. DESCRIPCION comes from the
                        ' form, F_ALTA is the current time as a yyyyMMdd HH:mm:ss literal and
                        ' F_MODI is NULL. If the source has no rows, nothing is inserted and the
                        ' target is left empty after the delete.
                        Using cm As New SqlClient.SqlCommand("
                     INSERT INTO SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR (
                     REGISTRO_CUIT, 
                     ANIO, 
                     MES, 
                     LIQUIDACION, 
                     LEGAJO, 
                     CODIGO, 
                     DESCRIPCION, 
                     INCLUIR, 
                     COMENTARIOS, 
                     F_ALTA, 
                     F_MODI, 
                     USUARIO) 
                     SELECT 
                     REGISTRO_CUIT, " & GetAnioPeriodo(txtPeriodo.Text) & ", " & GetMesPeriodo(txtPeriodo.Text) & ", " & GetLiquidacionPeriodo(txtPeriodo.Text) & ", 
                     LEGAJO, " & txtCodigo.Text & ", @DESCRIPCION, 
                     INCLUIR, 
                     COMENTARIOS, '" & Format(DateTime.Now, "yyyyMMdd HH:mm:ss") & "', 
                     NULL, @USUARIO 
                     FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR 
                     WHERE 
                     REGISTRO_CUIT = " & REGISTRO_CUIT & " AND 
                     ANIO =  " & oSJ_Buscar_periodo.ANIO & " AND 
                     MES = " & oSJ_Buscar_periodo.MES & " AND 
                     LIQUIDACION = " & oSJ_Buscar_periodo.LIQUIDACION & " AND 
                     CODIGO = @CODIGO_ORIGEN", cnMySQL)
                            ' The source code goes in as a parameter. It already parsed at the
                            ' self-copy test, so this parse succeeds.
                            cm.Parameters.AddWithValue("@CODIGO_ORIGEN", Integer.Parse(.txtCodigo.Text))
                            cm.Parameters.AddWithValue("@DESCRIPCION", txtDescripcion.Text)
                            cm.Parameters.AddWithValue("@USUARIO", USUARIO)
                            cm.ExecuteNonQuery()
                        End Using

                        ' Reloading the grid makes dtIncluir reflect the rows just inserted.
                        FillGridIncluir()


                        MessageBox.Show("Proceso concluído.", "ATENCION",
                                            MessageBoxButtons.OK,
                                            MessageBoxIcon.Information)

                    End Using
' Here salir sits inside the Else branch, so a cancelled dialog skips Dispose. In the other three
' routines the label follows End If and is reached on cancel as well.
salir:
                    .Dispose()
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Fills the MONTO column of the target code from a field the user picks in the copy-field
    ''' dialog. The field starts as "MONTO", and the source table name is built from whatever field
    ''' the dialog returns.
    ''' </summary>
    Private Sub ImportarDesdeOtroPeriodoMonto()
        If oSeguridad.AGREGAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = False Then

        Else
            If PeriodoOk(txtPeriodo.Text) = False Then
                MessageBox.Show("Período incorrecto.", "ATENCION",
                                    MessageBoxButtons.OK,
                                MessageBoxIcon.Exclamation)
                txtPeriodo.Focus()
                Return
            End If

            ' Passing Nothing as the output argument discards the parsed value, so this call only
            ' validates the text; Integer.Parse below does the conversion.
            If Integer.TryParse(txtCodigo.Text, Nothing) = False Then
                MessageBox.Show("Código incorrecto.", "ATENCION",
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Error)
                txtCodigo.Focus()
                Return
            End If

            If oSJ_TABLA_CONCEPTOS.EXISTE(Integer.Parse(txtCodigo.Text)) = False Then
                MessageBox.Show("Código inexistente.", "ATENCION",
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Error)
                txtCodigo.Focus()
                Return
            End If

            ' dtMonto is the table checked here, so the warning depends only on the MONTO grid,
            ' not on the other concept grids.
            If dtMonto.Rows.Count > 0 Then
                Dim r As DialogResult
                r = MessageBox.Show("Perderá la información actualmente guardada, continúa?", "ATENCION",
                            MessageBoxButtons.YesNo,
                            MessageBoxIcon.Question,
                            MessageBoxDefaultButton.Button2)
                If r = Windows.Forms.DialogResult.No Then Exit Sub
            End If

            If oSJ_Buscar_periodo.Buscar(True, True) = "" Then Exit Sub

            With frmSJ_Movimientos_liquidacion_legajos_conceptos_dialogo_copiar_campo
                ' Presetting the field to MONTO makes a plain amount-to-amount copy the default.
                .txtCampo.Text = "MONTO"
                .txtCodigo.Text = txtCodigo.Text
                .txtDescripcion.Text = txtDescripcion.Text
                .ShowDialog()
                If .cancelado = True Then
                Else

                    ' The field is part of the test because the source table depends on it.
                    ' Copying PRECIO of code 120 into MONTO of code 120 in the same period reads a
                    ' different table and is allowed; only MONTO onto itself is rejected.
                    If (Long.Parse(.txtCodigo.Text) = Long.Parse(txtCodigo.Text)) And
                        (oSJ_Buscar_periodo.ANIO = GetAnioPeriodo(txtPeriodo.Text)) And
                        (oSJ_Buscar_periodo.MES = GetMesPeriodo(txtPeriodo.Text)) And
                        (oSJ_Buscar_periodo.LIQUIDACION = GetLiquidacionPeriodo(txtPeriodo.Text)) And
                        (.txtCampo.Text = "MONTO") Then
                        MessageBox.Show("El concepto no se puede copiar a sí mismo.", "ATENCION",
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Error)
                        GoTo salir
                    End If

                    Using cnMySQL As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                        cnMySQL.Open()
                        ' Both commands below receive tr, because a SqlCommand on a connection
                        ' with a pending local transaction must be enlisted in it to execute.
                        Dim tr As SqlClient.SqlTransaction = cnMySQL.BeginTransaction

                        ' The delete runs inside the transaction, so the old MONTO rows stay
                        ' visible to others until Commit and return if the insert fails.
                        Using cm As New SqlClient.SqlCommand("DELETE FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " AND CODIGO = " & txtCodigo.Text, cnMySQL, tr)
                            cm.ExecuteNonQuery()
                        End Using
                        Dim sSQL As String
                        ' Both the source column and the source table come from the chosen field.
                        ' With "PRECIO", the select reads [PRECIO] from
                        ' [SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO] and stores the values in
                        ' MONTO. The field text is quoted as an identifier, not passed as a
                        ' parameter, because parameters cannot name columns or tables. Long.Parse
                        ' throws on a non-numeric source code before anything is inserted; the
                        ' delete above is then rolled back with the uncommitted transaction.
                        sSQL = "
                     INSERT INTO 
                     SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO (
                     REGISTRO_CUIT,
                     ANIO, 
                     MES, 
                     LIQUIDACION, 
                     LEGAJO, 
                     CODIGO, 
                     DESCRIPCION, 
                     MONTO, 
                     COMENTARIOS, 
                     F_ALTA, 
                     F_MODI, 
                     USUARIO) 
                     SELECT 
                     REGISTRO_CUIT, " & GetAnioPeriodo(txtPeriodo.Text) & ", " & GetMesPeriodo(txtPeriodo.Text) & ", " & GetLiquidacionPeriodo(txtPeriodo.Text) & ", 
                     LEGAJO, " & txtCodigo.Text & ", @DESCRIPCION, " & IdentificadorSql(.txtCampo.Text) & ", 
                     COMENTARIOS, '" & Format(DateTime.Now, "yyyyMMdd HH:mm:ss") & "', 
                     NULL, @USUARIO 
                     FROM " & IdentificadorSql("SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_" & .txtCampo.Text) & " 
                     WHERE 
                     REGISTRO_CUIT = " & REGISTRO_CUIT & " AND 
                     ANIO =  " & oSJ_Buscar_periodo.ANIO & " AND 
                     MES = " & oSJ_Buscar_periodo.MES & " AND 
                     LIQUIDACION = " & oSJ_Buscar_periodo.LIQUIDACION & " AND 
                     CODIGO = " & Long.Parse(.txtCodigo.Text)
                        ' Only the description and user are parameters; the period values, target
                        ' code and source code are already part of sSQL.
                        Using cm As New SqlClient.SqlCommand(sSQL, cnMySQL, tr)
                            cm.Parameters.AddWithValue("@DESCRIPCION", txtDescripcion.Text)
                            cm.Parameters.AddWithValue("@USUARIO", USUARIO)
                            cm.ExecuteNonQuery()
                        End Using
                        ' Commit comes after both commands succeed, so the delete and insert
                        ' become visible together. The grid reload comes after it and reads
                        ' committed data.
                        tr.Commit()

                        FillGridMonto()

                        MessageBox.Show("Proceso concluído.", "ATENCION",
                                            MessageBoxButtons.OK,
                                            MessageBoxIcon.Information)

                    End Using
                End If
salir:
                ' This point is reached after cancellation, after a refused self-copy and after a
                ' successful import.
                .Dispose()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the MONTO routine, targeting the PORCENTAJE table and column, with the dialog's
    ''' field starting at "PORCENTAJE".
    ''' </summary>
    Private Sub ImportarDesdeOtroPeriodoPorcentaje()
        If oSeguridad.AGREGAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = False Then

        Else
            If PeriodoOk(txtPeriodo.Text) = False Then
                MessageBox.Show("Período incorrecto.", "ATENCION",
                                    MessageBoxButtons.OK,
                                MessageBoxIcon.Exclamation)
                txtPeriodo.Focus()
                Return
            End If

            ' The parse result is discarded here too; only whether the text is a valid Integer
            ' matters.
            If Integer.TryParse(txtCodigo.Text, Nothing) = False Then
                MessageBox.Show("Código incorrecto.", "ATENCION",
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Error)
                txtCodigo.Focus()
                Return
            End If

            If oSJ_TABLA_CONCEPTOS.EXISTE(Integer.Parse(txtCodigo.Text)) = False Then
                MessageBox.Show("Código inexistente.", "ATENCION",
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Error)
                txtCodigo.Focus()
                Return
            End If

            ' dtPorcentaje decides whether the loss-of-data warning is shown for this routine.
            If dtPorcentaje.Rows.Count > 0 Then
                Dim r As DialogResult
                r = MessageBox.Show("Perderá la información actualmente guardada, continúa?", "ATENCION",
                            MessageBoxButtons.YesNo,
                            MessageBoxIcon.Question,
                            MessageBoxDefaultButton.Button2)
                If r = Windows.Forms.DialogResult.No Then Exit Sub
            End If

            If oSJ_Buscar_periodo.Buscar(True, True) = "" Then Exit Sub

            With frmSJ_Movimientos_liquidacion_legajos_conceptos_dialogo_copiar_campo
                .txtCampo.Text = "PORCENTAJE"
                .txtCodigo.Text = txtCodigo.Text
                .txtDescripcion.Text = txtDescripcion.Text
                .ShowDialog()
                If .cancelado = True Then
                Else

                    ' Self-copy means same code, same source period and the field still set to
                    ' PORCENTAJE. Any other field reads another table and may be copied into the
                    ' same code and period.
                    If (Long.Parse(.txtCodigo.Text) = Long.Parse(txtCodigo.Text)) And
                        (oSJ_Buscar_periodo.ANIO = GetAnioPeriodo(txtPeriodo.Text)) And
                        (oSJ_Buscar_periodo.MES = GetMesPeriodo(txtPeriodo.Text)) And
                        (oSJ_Buscar_periodo.LIQUIDACION = GetLiquidacionPeriodo(txtPeriodo.Text)) And
                        (.txtCampo.Text = "PORCENTAJE") Then
                        MessageBox.Show("El concepto no se puede copiar a sí mismo.", "ATENCION",
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Error)
                        GoTo salir
                    End If


                    Using cnMySQL As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                        cnMySQL.Open()
                        ' The transaction groups the delete and insert so that a failure in either
                        ' one leaves the target rows unchanged once the connection is disposed.
                        Dim tr As SqlClient.SqlTransaction = cnMySQL.BeginTransaction

                        ' The delete is scoped to the target period and code only, so PORCENTAJE
                        ' rows of other codes in the same period are kept.
                        Using cm As New SqlClient.SqlCommand("DELETE FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " AND CODIGO = " & txtCodigo.Text, cnMySQL, tr)
                            cm.ExecuteNonQuery()
                        End Using

                        ' With the field set to "MONTO", this insert reads [MONTO] from
                        ' [SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO] and writes those values into
                        ' PORCENTAJE for each legajo of the source period.
                        Using cm As New SqlClient.SqlCommand("
                     INSERT INTO 
                     SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE (
                     REGISTRO_CUIT,
                     ANIO, 
                     MES, 
                     LIQUIDACION, 
                     LEGAJO, 
                     CODIGO, 
                     DESCRIPCION, 
                     PORCENTAJE, 
                     COMENTARIOS, 
                     F_ALTA, 
                     F_MODI, 
                     USUARIO
                     ) 
                     SELECT 
                     REGISTRO_CUIT, " & GetAnioPeriodo(txtPeriodo.Text) & ", " & GetMesPeriodo(txtPeriodo.Text) & ", " & GetLiquidacionPeriodo(txtPeriodo.Text) & ", 
                     LEGAJO, " & txtCodigo.Text & ", @DESCRIPCION, " & IdentificadorSql(.txtCampo.Text) & ", 
                     COMENTARIOS, '" & Format(DateTime.Now, "yyyyMMdd HH:mm:ss") & "', 
                     NULL, @USUARIO 
                     FROM " & IdentificadorSql("SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_" & .txtCampo.Text) & " 
                     WHERE 
                     REGISTRO_CUIT = " & REGISTRO_CUIT & " AND 
                     ANIO =  " & oSJ_Buscar_periodo.ANIO & " AND 
                     MES = " & oSJ_Buscar_periodo.MES & " AND 
                     LIQUIDACION = " & oSJ_Buscar_periodo.LIQUIDACION & " AND 
                     CODIGO = " & Long.Parse(.txtCodigo.Text), cnMySQL, tr)
                            cm.Parameters.AddWithValue("@DESCRIPCION", txtDescripcion.Text)
                            cm.Parameters.AddWithValue("@USUARIO", USUARIO)
                            cm.ExecuteNonQuery()
                        End Using
                        ' Nothing is persisted before this Commit; an exception before it skips
                        ' the grid reload and the success message.
                        tr.Commit()

                        ' Reloading refreshes dtPorcentaje, which the next import's warning check
                        ' reads.
                        FillGridPorcentaje()

                        MessageBox.Show("Proceso concluído.", "ATENCION",
                                            MessageBoxButtons.OK,
                                            MessageBoxIcon.Information)

                    End Using
                End If
salir:
                ' As in the other value routines, the dialog is disposed on every path that
                ' reaches past ShowDialog.
                .Dispose()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the MONTO routine, targeting the PRECIO table and column, with the dialog's
    ''' field starting at "PRECIO".
    ''' </summary>
    Private Sub ImportarDesdeOtroPeriodoPrecio()
        If oSeguridad.AGREGAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = False Then

        Else
            If PeriodoOk(txtPeriodo.Text) = False Then
                MessageBox.Show("Período incorrecto.", "ATENCION",
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Exclamation)
                txtPeriodo.Focus()
                Return
            End If

            ' Validation only; the value is parsed again for EXISTE and the self-copy test.
            If Integer.TryParse(txtCodigo.Text, Nothing) = False Then
                MessageBox.Show("Código incorrecto.", "ATENCION",
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Error)
                txtCodigo.Focus()
                Return
            End If

            If oSJ_TABLA_CONCEPTOS.EXISTE(Integer.Parse(txtCodigo.Text)) = False Then
                MessageBox.Show("Código inexistente.", "ATENCION",
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Error)
                txtCodigo.Focus()
                Return
            End If

            ' dtPrecio decides whether the loss-of-data warning is shown for this routine.
            If dtPrecio.Rows.Count > 0 Then
                Dim r As DialogResult
                r = MessageBox.Show("Perderá la información actualmente guardada, continúa?", "ATENCION",
                                MessageBoxButtons.YesNo,
                                MessageBoxIcon.Question,
                                MessageBoxDefaultButton.Button2)
                If r = Windows.Forms.DialogResult.No Then Exit Sub
            End If

            If oSJ_Buscar_periodo.Buscar(True, True) = "" Then Exit Sub

            With frmSJ_Movimientos_liquidacion_legajos_conceptos_dialogo_copiar_campo
                .txtCampo.Text = "PRECIO"
                .txtCodigo.Text = txtCodigo.Text
                .txtDescripcion.Text = txtDescripcion.Text
                .ShowDialog()
                If .cancelado = True Then
                Else

                    ' Rejected only when the PRECIO field is copied onto the same code in the same
                    ' period; choosing MONTO or PORCENTAJE as the source passes.
                    If (Long.Parse(.txtCodigo.Text) = Long.Parse(txtCodigo.Text)) And
                        (oSJ_Buscar_periodo.ANIO = GetAnioPeriodo(txtPeriodo.Text)) And
                        (oSJ_Buscar_periodo.MES = GetMesPeriodo(txtPeriodo.Text)) And
                        (oSJ_Buscar_periodo.LIQUIDACION = GetLiquidacionPeriodo(txtPeriodo.Text)) And
                        (.txtCampo.Text = "PRECIO") Then
                        MessageBox.Show("El concepto no se puede copiar a sí mismo.", "ATENCION",
                                        MessageBoxButtons.OK,
                                        MessageBoxIcon.Error)
                        GoTo salir
                    End If

                    Using cnMySQL As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                        cnMySQL.Open()
                        ' Delete and insert share this transaction and are committed together
                        ' below.
                        Dim tr As SqlClient.SqlTransaction = cnMySQL.BeginTransaction

                        ' Rows for other codes and other periods in the PRECIO table are not
                        ' touched by this delete.
                        Using cm As New SqlClient.SqlCommand("DELETE FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " AND CODIGO = " & txtCodigo.Text, cnMySQL, tr)
                            cm.ExecuteNonQuery()
                        End Using


                        ' Unless the dialog changed the field, the column and source table are
                        ' [PRECIO] and [SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO], so matching
                        ' rows are copied unchanged apart from the period, code, description,
                        ' dates and user.
                        Using cm As New SqlClient.SqlCommand("
                     INSERT INTO 
                     SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO (
                     REGISTRO_CUIT, 
                     ANIO, 
                     MES, 
                     LIQUIDACION, 
                     LEGAJO, 
                     CODIGO, 
                     DESCRIPCION, 
                     PRECIO, 
                     COMENTARIOS, 
                     F_ALTA, 
                     F_MODI, 
                     USUARIO) 
                     SELECT 
                     REGISTRO_CUIT, " & GetAnioPeriodo(txtPeriodo.Text) & ", " & GetMesPeriodo(txtPeriodo.Text) & ", " & GetLiquidacionPeriodo(txtPeriodo.Text) & ", 
                     LEGAJO, " & txtCodigo.Text & ", @DESCRIPCION, " & IdentificadorSql(.txtCampo.Text) & ", 
                     COMENTARIOS, '" & Format(DateTime.Now, "yyyyMMdd HH:mm:ss") & "', 
                     NULL, @USUARIO 
                     FROM " & IdentificadorSql("SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_" & .txtCampo.Text) & " 
                     WHERE 
                     REGISTRO_CUIT = " & REGISTRO_CUIT & " AND 
                     ANIO =  " & oSJ_Buscar_periodo.ANIO & " AND 
                     MES = " & oSJ_Buscar_periodo.MES & " AND 
                     LIQUIDACION = " & oSJ_Buscar_periodo.LIQUIDACION & " AND 
                     CODIGO = " & Long.Parse(.txtCodigo.Text), cnMySQL, tr)
                            cm.Parameters.AddWithValue("@DESCRIPCION", txtDescripcion.Text)
                            cm.Parameters.AddWithValue("@USUARIO", USUARIO)
                            cm.ExecuteNonQuery()
                        End Using
                        ' Commit runs only if both commands succeeded; otherwise disposing the
                        ' connection discards the pending delete.
                        tr.Commit()

                        FillGridPrecio()

                        MessageBox.Show("Proceso concluído.", "ATENCION",
                                            MessageBoxButtons.OK,
                                            MessageBoxIcon.Information)

                    End Using
                End If
salir:
                ' Reached after cancellation, after a refused self-copy and after a successful
                ' import.
                .Dispose()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Makes a bracketed SQL Server identifier. The name is trimmed and each closing bracket is
    ''' doubled so it cannot end the identifier early: "MONTO " becomes "[MONTO]" and "A]B" becomes
    ''' "[A]]B]". A Nothing argument throws when Trim is called.
    ''' </summary>
    Private Shared Function IdentificadorSql(nombre As String) As String
        Return "[" & nombre.Trim().Replace("]", "]]") & "]"
    End Function
End Class
