' Adds one variable-concept entry for a single LEGAJO under the concept code in txtCodigo, for the
' period in txtPeriodo. There are five variants: amount, percentage, price, valid and active. Each
' variant follows the same steps: permission and data checks, a closed-period check, a modal entry
' dialog, an insert inside a transaction, and a re-read of the inserted row into that tab's
' DataTable. It then moves the binding source to the new row and refreshes the tab caption count
' and totals. The amount, percentage and price variants remember the last saved value in a
' form-level field and offer it as the default in the next dialog.
Imports System.Data.SqlClient
Imports GalteMex
Imports TellaNo

Partial Public Class frmSJ_Movimientos_liquidacion_legajos_conceptos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves a fixed amount for one LEGAJO. The new row is appended to dtMonto locally instead of
    ''' reloading the whole grid, so the grid, caption and totals stay consistent without another
    ''' full query.
    ''' </summary>
    Private Sub NuevoMonto()
        ' AndAlso short-circuits, so ValidaDatos only runs when the user has add permission for
        ' this menu entry. If either check fails, the method does nothing.
        If oSeguridad.AGREGAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") AndAlso ValidaDatos() Then
            ' The period text is split into year, month and settlement number on each use. A
            ' closed settlement blocks the dialog before any data is entered.
            If oSJ_LIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) Then
                MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' Uses the dialog form's default instance. It is closed and disposed at the end of
            ' every call, so the only value carried between calls is the pre-fill below.
            With frmSJ_Movimientos_liquidacion_legajos_conceptos_monto
                .PERIODO = txtPeriodo.Text
                .CODIGO = Integer.Parse(txtCodigo.Text)
                ' Decimal.MinValue serves as the "nothing saved yet" marker. The box is pre-filled
                ' only after an earlier successful save in this form.
                If _ultimo_monto <> Decimal.MinValue Then
                    ' The format gives at least two and at most six decimals with group
                    ' separators, for example 1234.5 becomes "1,234.50" and 0.125 becomes "0.125".
                    ' Separators follow the current culture.
                    .txtMonto.Text = Format(_ultimo_monto, "#,###,##0.00####")
                End If
                ' ShowDialog blocks until the dialog closes. Only after that are CANCELADO and the
                ' dialog's text boxes read.
                .ShowDialog()
                If .CANCELADO = False Then
                    ' The insert runs in its own transaction. If INSERT throws, Commit is skipped
                    ' and disposing the connection rolls the open transaction back.
                    Using CONEXION As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
                        CONEXION.Open()
                        Dim TRANSACCION As SqlTransaction = CONEXION.BeginTransaction
                        ' The concept description is looked up from the concept table by code and
                        ' stored with the row. The amount is parsed from the dialog's text, so it
                        ' must be valid decimal text in the current culture.
                        oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO.INSERT(TRANSACCION, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), Long.Parse(.txtLegajo.Text), Integer.Parse(txtCodigo.Text), oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text)), Decimal.Parse(.txtMonto.Text), .txtComentarios.Text)
                        TRANSACCION.Commit()
                    End Using
                    ' Re-reads the row just inserted by its period, LEGAJO and CODIGO, so the
                    ' local row carries whatever columns SQL_SELECT returns. Unlike the other four
                    ' variants, this filter also restricts by REGISTRO_CUIT.
                    Using ADAPTADOR As SqlDataAdapter = New SqlDataAdapter(oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO.SQL_SELECT & " WHERE SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO.MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO.LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " AND SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO.LEGAJO = " & Long.Parse(.txtLegajo.Text) & " AND SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO.CODIGO = " & Integer.Parse(txtCodigo.Text), CADENA_CONEXION_SQLSERVER)
                        Dim TABLA As DataTable = New DataTable
                        ADAPTADOR.Fill(TABLA)
                        ' Relies on the insert having produced a matching row. The first match is
                        ' copied into dtMonto with ImportRow, which keeps its values and row
                        ' state.
                        dtMonto.ImportRow(TABLA.Rows(0))
                    End Using
                    ' Find returns the first row whose LEGAJO matches. If several rows share that
                    ' LEGAJO, the cursor lands on the earliest one.
                    bsMonto.Position = bsMonto.Find("LEGAJO", Long.Parse(.txtLegajo.Text))
                    ' The caption shows the row count after the append, for example three existing
                    ' rows plus this one gives "Monto (4)".
                    tc.TabPages("TabPageMonto").Text = "Monto (" & dtMonto.Rows.Count & ")"
                    ' Totals are recomputed only after the new row is in dtMonto, so they include
                    ' it.
                    MuestraTotalesMonto()
                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' Updated only after a successful save. A cancelled dialog leaves the previous
                    ' default in place.
                    _ultimo_monto = Decimal.Parse(.txtMonto.Text)
                End If
                ' Runs whether or not the dialog was cancelled, so the next call always starts
                ' from a new dialog instance.
                .Close()
                .Dispose()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the amount variant, but against the percentage table, dtPorcentaje and
    ''' bsPorcentaje. The remembered value is _ultimo_porcentaje.
    ''' </summary>
    Private Sub NuevoPorcentaje()
        If oSeguridad.AGREGAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") AndAlso ValidaDatos() Then
            If oSJ_LIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) Then
                MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            With frmSJ_Movimientos_liquidacion_legajos_conceptos_porcentaje
                .PERIODO = txtPeriodo.Text
                .CODIGO = Integer.Parse(txtCodigo.Text)
                ' Pre-fills the percentage with the last saved one, formatted as in the amount
                ' variant, for example 12.5 becomes "12.50".
                If _ultimo_porcentaje <> Decimal.MinValue Then
                    .txtPorcentaje.Text = Format(_ultimo_porcentaje, "#,###,##0.00####")
                End If
                .ShowDialog()
                If .CANCELADO = False Then
                    Using CONEXION As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
                        CONEXION.Open()
                        Dim TRANSACCION As SqlTransaction = CONEXION.BeginTransaction
                        ' The percentage is parsed from the dialog's text and stored as a decimal
                        ' alongside the looked-up concept description.
                        oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE.INSERT(TRANSACCION, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), Long.Parse(.txtLegajo.Text), Integer.Parse(txtCodigo.Text), oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text)), Decimal.Parse(.txtPorcentaje.Text), .txtComentarios.Text)
                        TRANSACCION.Commit()
                    End Using
                    ' Re-reads the new row by period, LEGAJO and CODIGO only. No REGISTRO_CUIT
                    ' condition is added here.
                    Using ADAPTADOR As SqlDataAdapter = New SqlDataAdapter(oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE.SQL_SELECT & " WHERE SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE.ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " And SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE.MES = " & GetMesPeriodo(txtPeriodo.Text) & " And SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE.LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " And SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE.LEGAJO = " & Long.Parse(.txtLegajo.Text) & " And SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE.CODIGO = " & Integer.Parse(txtCodigo.Text), CADENA_CONEXION_SQLSERVER)
                        Dim TABLA As DataTable = New DataTable
                        ADAPTADOR.Fill(TABLA)
                        dtPorcentaje.ImportRow(TABLA.Rows(0))
                    End Using
                    ' Selects the first grid row whose LEGAJO matches the value just saved.
                    bsPorcentaje.Position = bsPorcentaje.Find("LEGAJO", Long.Parse(.txtLegajo.Text))
                    tc.TabPages("TabPagePorcentaje").Text = "Porcentaje (" & dtPorcentaje.Rows.Count & ")"
                    MuestraTotalesPorcentaje()
                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' Becomes the default percentage for the next entry made from this form.
                    _ultimo_porcentaje = Decimal.Parse(.txtPorcentaje.Text)
                End If
                .Close()
                .Dispose()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the amount variant, for a unit price stored in the price table and shown
    ''' through dtPrecio and bsPrecio.
    ''' </summary>
    Private Sub NuevoPrecio()
        If oSeguridad.AGREGAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") AndAlso ValidaDatos() Then
            If oSJ_LIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) Then
                MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            With frmSJ_Movimientos_liquidacion_legajos_conceptos_precio
                .PERIODO = txtPeriodo.Text
                .CODIGO = Integer.Parse(txtCodigo.Text)
                ' The price box is pre-filled only once _ultimo_precio holds a saved value, not
                ' the MinValue marker.
                If _ultimo_precio <> Decimal.MinValue Then
                    .txtPrecio.Text = Format(_ultimo_precio, "#,###,##0.00####")
                End If
                .ShowDialog()
                If .CANCELADO = False Then
                    Using CONEXION As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
                        CONEXION.Open()
                        Dim TRANSACCION As SqlTransaction = CONEXION.BeginTransaction
                        ' The price parsed from the dialog is stored with the concept description
                        ' looked up by code.
                        oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO.INSERT(TRANSACCION, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), Long.Parse(.txtLegajo.Text), Integer.Parse(txtCodigo.Text), oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text)), Decimal.Parse(.txtPrecio.Text), .txtComentarios.Text)
                        TRANSACCION.Commit()
                    End Using
                    ' Builds the same key filter as the other variants, split over several lines.
                    ' The line breaks and spaces have no effect on the SQL.
                    Dim SQL_STRING As String = oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO.SQL_SELECT & " " & vbCrLf &
                                               "                                WHERE " & vbCrLf &
                                               "                                SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO.ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND " & vbCrLf &
                                               "                                SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO.MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND " & vbCrLf &
                                               "                                SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO.LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " AND " & vbCrLf &
                                               "                                SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO.LEGAJO = " & Long.Parse(.txtLegajo.Text) & " AND " & vbCrLf &
                                               "                                SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO.CODIGO = " & Integer.Parse(txtCodigo.Text)

                    Using ADAPTADOR As SqlDataAdapter = New SqlDataAdapter(SQL_STRING, CADENA_CONEXION_SQLSERVER)
                        Dim TABLA As DataTable = New DataTable
                        ADAPTADOR.Fill(TABLA)
                        ' Only the first row returned is appended to dtPrecio. The filter uses the
                        ' full period, LEGAJO and concept key.
                        dtPrecio.ImportRow(TABLA.Rows(0))
                    End Using
                    ' Moves the price grid to the first row for this LEGAJO.
                    bsPrecio.Position = bsPrecio.Find("LEGAJO", Long.Parse(.txtLegajo.Text))
                    tc.TabPages("TabPagePrecio").Text = "Precio (" & dtPrecio.Rows.Count & ")"
                    MuestraTotalesPrecio()
                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' Stored only after a successful save and reused to pre-fill the next price
                    ' dialog.
                    _ultimo_precio = Decimal.Parse(.txtPrecio.Text)
                End If
                .Close()
                .Dispose()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Records that the concept applies to a LEGAJO without any numeric value. There is no pre-fill
    ''' and no remembered value, and the insert passes only the comments after the key and
    ''' description.
    ''' </summary>
    Private Sub NuevoValido()
        If oSeguridad.AGREGAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") AndAlso ValidaDatos() Then
            If oSJ_LIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) Then
                MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            With frmSJ_Movimientos_liquidacion_legajos_conceptos_valido
                .PERIODO = txtPeriodo.Text
                .CODIGO = Integer.Parse(txtCodigo.Text)
                ' The dialog only collects LEGAJO and comments. Its CANCELADO flag decides whether
                ' anything is written.
                .ShowDialog()
                If .CANCELADO = False Then
                    Using CONEXION As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
                        CONEXION.Open()
                        Dim TRANSACCION As SqlTransaction = CONEXION.BeginTransaction
                        ' Unlike the amount, percentage and price variants, no decimal is parsed
                        ' here, so only LEGAJO must be numeric text.
                        oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO.INSERT(TRANSACCION, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), Long.Parse(.txtLegajo.Text), Integer.Parse(txtCodigo.Text), oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text)), .txtComentarios.Text)
                        TRANSACCION.Commit()
                    End Using
                    ' Re-reads the inserted row by period, LEGAJO and CODIGO and appends the first
                    ' match to dtValido.
                    Using ADAPTADOR As SqlDataAdapter = New SqlDataAdapter(oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO.SQL_SELECT & " WHERE SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO.ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " And SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO.MES = " & GetMesPeriodo(txtPeriodo.Text) & " And SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO.LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " And SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO.LEGAJO = " & Long.Parse(.txtLegajo.Text) & " And SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO.CODIGO = " & Integer.Parse(txtCodigo.Text), CADENA_CONEXION_SQLSERVER)
                        Dim TABLA As DataTable = New DataTable
                        ADAPTADOR.Fill(TABLA)
                        dtValido.ImportRow(TABLA.Rows(0))
                    End Using
                    bsValido.Position = bsValido.Find("LEGAJO", Long.Parse(.txtLegajo.Text))
                    ' The caption becomes "Valido (n)" where n is the row count including the new
                    ' entry.
                    tc.TabPages("TabPageValido").Text = "Valido (" & dtValido.Rows.Count & ")"
                    MuestraTotalesValido()
                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
                .Close()
                .Dispose()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Active-flag variant. Checks permission first, then the closed period, then ValidaDatos, then
    ''' the closed period a second time before opening the dialog.
    ''' </summary>
    Private Sub NuevoActivo()
        If oSeguridad.AGREGAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") Then
            If oSJ_LIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) Then
                MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If ValidaDatos() Then
                ' This second check repeats the same query after ValidaDatos has run, just before
                ' the dialog is shown.
                If oSJ_LIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) Then
                    MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

                With frmSJ_Movimientos_liquidacion_legajos_conceptos_activo
                    ' The members periodo, codigo and cancelado are written in lower case here.
                    ' Visual Basic resolves names without regard to case.
                    .periodo = txtPeriodo.Text
                    .codigo = Integer.Parse(txtCodigo.Text)
                    .ShowDialog()
                    If .cancelado = False Then
                        Using CONEXION As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
                            CONEXION.Open()
                            Dim TRANSACCION As SqlTransaction = CONEXION.BeginTransaction
                            ' Like the valid variant, this stores only the key, the looked-up
                            ' description and the comments.
                            oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO.INSERT(TRANSACCION, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), Long.Parse(.txtLegajo.Text), Integer.Parse(txtCodigo.Text), oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text)), .txtComentarios.Text)
                            TRANSACCION.Commit()
                        End Using
                        Using ADAPTADOR As SqlDataAdapter = New SqlDataAdapter(oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO.SQL_SELECT & " WHERE SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO.ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " And SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO.MES = " & GetMesPeriodo(txtPeriodo.Text) & " And SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO.LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " And SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO.LEGAJO = " & Long.Parse(.txtLegajo.Text) & " And SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO.CODIGO = " & Integer.Parse(txtCodigo.Text), CADENA_CONEXION_SQLSERVER)
                            Dim TABLA As DataTable = New DataTable
                            ADAPTADOR.Fill(TABLA)
                            ' Appends the first re-read row to dtActivo, so the caption count and
                            ' totals below include it.
                            dtActivo.ImportRow(TABLA.Rows(0))
                        End Using
                        bsActivo.Position = bsActivo.Find("LEGAJO", Long.Parse(.txtLegajo.Text))
                        tc.TabPages("TabPageActivo").Text = "Activo (" & dtActivo.Rows.Count & ")"
                        MuestraTotalesActivo()
                        MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                    ' Closed and disposed even after a cancel, matching the other four variants.
                    .Close()
                    .Dispose()
                End With

            End If
        End If
    End Sub

    ''' <summary>
    ''' Closes this form from the toolbar button.
    ''' </summary>
    Private Sub SalirToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton1.Click
        Close()
    End Sub

End Class
