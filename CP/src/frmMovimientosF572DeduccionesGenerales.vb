' Lists one employee's F.572 general deduction rows for one year and concept, and lets the user
' add, edit or delete them through a modal edit form. The caller sets PARAMETRO_LEGAJO,
' PARAMETRO_ANIO, concepto and instructivo before showing the form, because Load uses them for the
' caption, the header and the query. Each button first checks a permission through oSeguridad,
' then writes through oSJ_TABLA_LEGAJOS_F572_DEDUCCIONES_GENERALES, then reloads the grid with
' FillDataGrid. The edit form reports whether the user saved or cancelled through its cancelado
' field.
Imports GalteMex
Imports TellaNo
Imports System.Data.SqlClient

Public Class frmMovimientosF572DeduccionesGenerales
    Public PARAMETRO_LEGAJO As Long
    Public PARAMETRO_ANIO As Short
    Public concepto As String
    Public instructivo As String

    Private Sub frmMovimientosF572CargasFamiliares_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "F.572 - " & concepto
        Me.txtInstructivo.Text = instructivo
        txtLegajo.Text = PARAMETRO_LEGAJO.ToString + " - " + oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(PARAMETRO_LEGAJO)
        FillDataGrid()
    End Sub
    ''' <summary>
    ''' Reloads the grid from the table, filtered by the module-level REGISTRO_CUIT, legajo, year
    ''' and concept, newest month first and then by date within a month.
    ''' </summary>
    Private Sub FillDataGrid()
        Using cnn As New SqlConnection(GalteMex.CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using da As New SqlDataAdapter("SELECT * FROM SJ_TABLA_LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND CONCEPTO = @CONCEPTO ORDER BY MES DESC, FECHA", cnn)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                da.SelectCommand.Parameters.AddWithValue("@LEGAJO", PARAMETRO_LEGAJO)
                da.SelectCommand.Parameters.AddWithValue("@ANIO", PARAMETRO_ANIO)
                ' A Nothing concept is sent as an empty string, so it matches only rows stored
                ' with an empty concept.
                da.SelectCommand.Parameters.AddWithValue("@CONCEPTO", If(concepto, ""))
                Dim dt As New DataTable
                da.Fill(dt)
                ' Only the designer columns are shown, and the handlers below read cells by those
                ' column names (dgcMes, dgcCUIT and so on).
                dg.AutoGenerateColumns = False
                dg.DataSource = dt
            End Using
        End Using
    End Sub

    Private Sub cmdAgregar_Click(sender As Object, e As EventArgs) Handles cmdAgregar.Click
        If oSeguridad.AGREGAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "GANANCIAS - F.572 - CARGA DE FORMULARIOS") Then
            ' Uses the edit form's default instance: fields are set before ShowDialog and its text
            ' boxes are read after it closes.
            With frmMovimientosF572DeduccionesGeneralesEditar
                .PARAMETRO_ANIO = PARAMETRO_ANIO
                .PARAMETRO_LEGAJO = PARAMETRO_LEGAJO
                .Text = Me.Text
                .concepto = concepto
                .ShowDialog()
                If Not .cancelado Then
                    ' The month, date and amount texts are parsed here, so the edit form must hold
                    ' parseable values whenever it is not cancelled; for example, "03" in txtMes
                    ' becomes month 3.
                    oSJ_TABLA_LEGAJOS_F572_DEDUCCIONES_GENERALES.INSERT(PARAMETRO_ANIO, Short.Parse(.txtMes.Text), PARAMETRO_LEGAJO, CDate(.txtFecha.Text), .txtNombre.Text, .txtCUIT.Text, .txtDomicilio.Text, Decimal.Parse(.txtMonto.Text), concepto, .txtComentarios.Text)
                    FillDataGrid()
                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
                ' After Dispose, the next reference to the default instance creates a fresh form,
                ' so no values carry over to the next add or edit.
                .Dispose()
            End With
        End If
    End Sub

    Private Sub cmdModificar_Click(sender As Object, e As EventArgs) Handles cmdModificar.Click
        If oSeguridad.MODIFICAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "GANANCIAS - F.572 - CARGA DE FORMULARIOS") Then
            ' With no row selected, the click does nothing and shows no message.
            If Not IsNothing(dg.CurrentRow) Then
                With frmMovimientosF572DeduccionesGeneralesEditar
                    .Text = Me.Text
                    .concepto = concepto
                    .PARAMETRO_ANIO = PARAMETRO_ANIO
                    .PARAMETRO_LEGAJO = PARAMETRO_LEGAJO
                    ' DELETE finds a row by year, month, legajo, CUIT and concept, so month and
                    ' CUIT are locked to keep the edited values matching the loaded row.
                    .txtMes.Enabled = False
                    .txtCUIT.Enabled = False
                    ' For example, month 3 is shown as "03" and an amount of 1500.5 as "1500.50".
                    .txtMes.Text = Format(dg.CurrentRow.Cells("dgcMes").Value, "00")
                    .txtNombre.Text = dg.CurrentRow.Cells("dgcNombre").Value.ToString
                    .txtCUIT.Text = dg.CurrentRow.Cells("dgcCUIT").Value.ToString
                    .txtDomicilio.Text = dg.CurrentRow.Cells("dgcDomicilio").Value.ToString
                    .txtMonto.Text = Format(CDec(dg.CurrentRow.Cells("dgcMonto").Value), "0.00")
                    ' CDate reads this text back using the current culture, so the round trip
                    ' depends on a day-first date format.
                    .txtFecha.Text = Format(CDate(dg.CurrentRow.Cells("dgcFecha").Value), "dd/MM/yyyy")
                    .txtComentarios.Text = dg.CurrentRow.Cells("dgcComentarios").Value.ToString

                    .ShowDialog()
                    If Not .cancelado Then
                        oSJ_TABLA_LEGAJOS_F572_DEDUCCIONES_GENERALES.UPDATE(PARAMETRO_ANIO, Short.Parse(.txtMes.Text), PARAMETRO_LEGAJO, CDate(.txtFecha.Text), .txtNombre.Text, .txtCUIT.Text, .txtDomicilio.Text, Decimal.Parse(.txtMonto.Text), concepto, .txtComentarios.Text)
                        FillDataGrid()
                        MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                    .Dispose()
                End With
            End If
        End If
    End Sub

    Private Sub cmdBorrar_Click(sender As Object, e As EventArgs) Handles cmdBorrar.Click
        If oSeguridad.BORRAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "GANANCIAS - F.572 - CARGA DE FORMULARIOS") Then
            If IsNothing(dg.CurrentRow) Then
                MessageBox.Show("No ha seleccionado un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                ' Only an explicit Yes deletes the row; No is the default button.
                If MessageBox.Show("Está seguro que desea eliminar el registro?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> System.Windows.Forms.DialogResult.No Then
                    oSJ_TABLA_LEGAJOS_F572_DEDUCCIONES_GENERALES.DELETE(PARAMETRO_ANIO, CShort(dg.CurrentRow.Cells("dgcMes").Value), PARAMETRO_LEGAJO, dg.CurrentRow.Cells("dgcCUIT").Value.ToString, concepto)
                    FillDataGrid()
                    MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        End If
    End Sub
End Class
