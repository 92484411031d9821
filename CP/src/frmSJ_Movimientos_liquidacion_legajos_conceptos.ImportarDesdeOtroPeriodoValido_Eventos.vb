' Handlers for a payroll form that edits variable concepts per employee file (legajo), one grid
' tab per kind of value. The main routine copies one concept's rows in the valid table from
' another period into the current one. It checks permission, the period, the code and the user's
' confirmation, then asks for a source period and a source code. It then deletes and re-inserts on
' one connection, in that order, and refreshes the grid. Other handlers refresh totals when the
' tab changes, map Insert and Delete keys on two grids, and open an import-from-receipts dialog
' for the current tab's field.
Imports TellaNo
Imports GalteMex
Imports Melrilia_Logger

Partial Public Class frmSJ_Movimientos_liquidacion_legajos_conceptos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Replaces the current period's valid rows for the entered code with copies of the rows for a
    ''' chosen code in a chosen period.
    ''' </summary>
    Private Sub ImportarDesdeOtroPeriodoValido()
        ' Without add permission the method ends with no message.
        If oSeguridad.AGREGAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") Then
            If PeriodoOk(txtPeriodo.Text) Then

            Else
                MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtPeriodo.Focus()
                Exit Sub
            End If
            ' The parsed value is discarded, so this only confirms that the Integer.Parse calls
            ' further down cannot throw.
            If Integer.TryParse(txtCodigo.Text, Nothing) Then
            Else
                MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCodigo.Focus()
                Exit Sub
            End If
            'verifico que exista el código
            If oSJ_TABLA_CONCEPTOS.EXISTE(Integer.Parse(txtCodigo.Text)) Then
            Else
                MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCodigo.Focus()
                Exit Sub
            End If

            ' Confirmation is asked only when the grid already holds rows, because only then is
            ' there data for the later DELETE to remove.
            If dtValido.Rows.Count > 0 Then
                If MessageBox.Show("Perderá la información actualmente guardada, continúa?",
                                   "ATENCION", MessageBoxButtons.YesNo,
                                   MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If
            ' An empty result means no period was picked. Otherwise the ANIO, MES and LIQUIDACION
            ' read from the same object below describe the source period.
            Dim r As String = oSJ_Buscar_periodo.Buscar(True, True)
            If r = "" Then
                Exit Sub
            End If
            ' The dialog starts with the current code, so by default the copy comes from the same
            ' concept in another period, but the user may pick a different source code.
            With frmSJ_Movimientos_liquidacion_legajos_conceptos_dialogo_codigo
                .txtCodigo.Text = txtCodigo.Text
                .txtDescripcion.Text = txtDescripcion.Text
                .ShowDialog()
                If .cancelado Then
                Else
                    ' Copying onto the same code and period is refused because the DELETE below
                    ' runs first and would remove the very rows the INSERT then selects, leaving
                    ' nothing. Non-short-circuit And evaluates every comparison, and the code text
                    ' is already known to parse.
                    If (Integer.Parse(.txtCodigo.Text) = Integer.Parse(txtCodigo.Text)) And oSJ_Buscar_periodo.ANIO = GetAnioPeriodo(txtPeriodo.Text) _
                   And oSJ_Buscar_periodo.MES = GetMesPeriodo(txtPeriodo.Text) _
                   And oSJ_Buscar_periodo.LIQUIDACION = GetLiquidacionPeriodo(txtPeriodo.Text) Then
                        MessageBox.Show("El concepto no se puede copiar a sí mismo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Else
                        Using con As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

                            con.Open()
                            ' Clears the target period and code first, so rerunning the copy does
                            ' not duplicate rows per legajo.
                            Dim d As String = "DELETE FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO " _
                            & "WHERE REGISTRO_CUIT = " & REGISTRO_CUIT _
                            & " AND ANIO = " & GetAnioPeriodo(txtPeriodo.Text) _
                            & " AND MES = " & GetMesPeriodo(txtPeriodo.Text) _
                            & " AND LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) _
                            & " AND CODIGO = " & txtCodigo.Text
                            Using cmdBORRAR As New SqlClient.SqlCommand(d, con)
                                cmdBORRAR.ExecuteNonQuery()
                            End Using
                            ' Each source row keeps its REGISTRO_CUIT, LEGAJO and COMENTARIOS. It
                            ' takes the current period, code, description and user, and gets the
                            ' current time as F_ALTA with F_MODI left NULL. If the source has no
                            ' rows, the target stays empty after the delete.
                            Dim s As String = "
                     INSERT INTO 
                     SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO (
                     REGISTRO_CUIT, 
                     ANIO, 
                     MES, 
                     LIQUIDACION, 
                     LEGAJO, 
                     CODIGO, 
                     DESCRIPCION, 
                     COMENTARIOS, 
                     F_ALTA, 
                     F_MODI, 
                     USUARIO) 
                     SELECT 
                     REGISTRO_CUIT, " & GetAnioPeriodo(txtPeriodo.Text) & ", " & GetMesPeriodo(txtPeriodo.Text) & ", " & GetLiquidacionPeriodo(txtPeriodo.Text) & ", 
                     LEGAJO, " & txtCodigo.Text & ", @DESCRIPCION, 
                     COMENTARIOS, '" & Format(Date.Now, "yyyyMMdd HH:mm:ss") & "', 
                     NULL, @USUARIO 
                     FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO 
                     WHERE 
                     REGISTRO_CUIT = " & REGISTRO_CUIT & " AND 
                     ANIO =  " & oSJ_Buscar_periodo.ANIO & " AND 
                     MES = " & oSJ_Buscar_periodo.MES & " AND 
                     LIQUIDACION = " & oSJ_Buscar_periodo.LIQUIDACION & " AND 
                     CODIGO = " & .txtCodigo.Text
                            Using cmd As New SqlClient.SqlCommand(s, con)
                                cmd.Parameters.AddWithValue("@DESCRIPCION", txtDescripcion.Text)
                                cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
                                cmd.ExecuteNonQuery()
                            End Using
                            ' Reloads the valid grid so it shows the inserted rows.
                            FillGridValido()
                            MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End Using
                    End If
                    ' Reached only when the dialog was not cancelled.
                    .Dispose()
                End If
            End With
        End If


    End Sub

    Private Sub tc_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tc.SelectedIndexChanged
        ' Tab index maps to one grid: 0 to 7 are active, amount, percentage, price, quantity,
        ' total, include and valid. Each case recomputes that tab's totals and gives its grid
        ' focus.
        Select Case tc.SelectedIndex
            Case 0
                MuestraTotalesActivo()
                dgActivo.Focus()
            Case 1
                MuestraTotalesImporte()
                dgImporte.Focus()
            Case 2
                MuestraTotalesPorcentaje()
                dgPorcentaje.Focus()
            Case 3
                MuestraTotalesPrecio()
                dgPrecio.Focus()
            Case 4
                MuestraTotalesCantidad()
                dgCantidad.Focus()
            Case 5
                MuestraTotalesMonto()
                dgMonto.Focus()
            Case 6
                MuestraTotalesIncluir()
                dgIncluir.Focus()
            Case 7
                MuestraTotalesValido()
                dgValido.Focus()

        End Select
    End Sub

    Private Sub txtCodigo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigo.TextChanged

    End Sub

    ''' <summary>
    ''' Insert adds a row and Delete removes one in the active grid.
    ''' </summary>
    Private Sub dgActivo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgActivo.KeyDown
        If e.KeyCode = Keys.Insert Then
            NuevoActivo()
        ElseIf e.KeyCode = Keys.Delete Then
            BorrarActivo()
        End If
    End Sub

    ''' <summary>
    ''' Same key mapping for the quantity grid.
    ''' </summary>
    Private Sub dgCantidad_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgCantidad.KeyDown
        If e.KeyCode = Keys.Insert Then
            NuevoCantidad()
        ElseIf e.KeyCode = Keys.Delete Then
            BorrarCantidad()
        End If
    End Sub

    ''' <summary>
    ''' Checks that the code is non-empty, numeric and existing before the import dialog opens,
    ''' showing errors through MostrarError instead of message boxes.
    ''' </summary>
    Private Sub DesdeLosRecibosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DesdeLosRecibosToolStripMenuItem.Click
        If txtCodigo.Text = "" Then
            MostrarError("Indique el código.", "MOVIMIENTOS > LIQUIDACION > CONCEPTOS", "", Nothing)
            txtCodigo.Focus()
            Exit Sub
        End If
        Dim c As Integer
        If Integer.TryParse(txtCodigo.Text, c) Then

        Else
            MostrarError("Código inválido.", "MOVIMIENTOS > LIQUIDACION > CONCEPTOS", "", Nothing)
            txtCodigo.Focus()
            Exit Sub
        End If

        If oSJ_TABLA_CONCEPTOS.EXISTE(c) Then
        Else
            MostrarError("Código inexistente.", "MOVIMIENTOS > LIQUIDACION > CONCEPTOS", "", Nothing)
            txtCodigo.Focus()
            Exit Sub
        End If


        With frmSJ_Movimientos_liquidacion_legajos_conceptos_importar_recibos
            ' The field passed depends on the selected tab, so the import fills whichever value
            ' kind is on screen.
            .PARAMETRO_CAMPO = CAMPOS(tc.SelectedIndex)


            .PARAMETRO_CODIGO = c
            .ShowDialog()
            If .CANCELADO Then
            Else
                ' After a completed import, re-runs the code field's lost-focus handler so the
                ' form reacts as if the code had just been entered again.
                txtCodigo_LostFocus(sender, e)
            End If
            .Dispose()
        End With


    End Sub
End Class
