' Lists one employee's F.572 "other employers" rows for one year and lets the user add, edit or
' delete them through a modal edit form. The caller must set PARAMETRO_LEGAJO and PARAMETRO_ANIO
' before showing the form, because Load uses both for the header and the grid. Each button first
' asks oSeguridad for the matching permission. It then passes the edit form's text boxes to
' oSJ_TABLA_LEGAJOS_F572_OTROS_EMPLEADORES and reloads the grid from the database.
Imports System.Data.SqlClient
Imports GalteMex
Imports GalteMex.Module1
Imports TellaNo

Public Class frmMovimientosF572OtrosEmpleadores
    ''' <summary>
    ''' Employee number and year set by the caller before the form loads; they filter the grid query
    ''' and are passed to every insert, update and delete.
    ''' </summary>
    Public PARAMETRO_LEGAJO As Long
    Public PARAMETRO_ANIO As Short

    Private Sub frmMovimientosF572CargasFamiliares_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Header text is the number plus the name looked up for it, e.g. 123 gives "123 - "
        ' followed by that name.
        txtLegajo.Text = PARAMETRO_LEGAJO.ToString & " - " & oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(PARAMETRO_LEGAJO)
        Me.FillDataGrid()
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from a new DataTable on each call, so earlier contents are replaced rather
    ''' than merged. Rows are limited to the global REGISTRO_CUIT, the employee and the year, with
    ''' the latest month first and dates ascending within a month.
    ''' </summary>
    Private Sub FillDataGrid()
        Using cnx As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnx.Open()
            Using da As New SqlClient.SqlDataAdapter("SELECT * FROM SJ_TABLA_LEGAJOS_F572_OTROS_EMPLEADORES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @ANIO ORDER BY MES DESC, FECHA", cnx)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                da.SelectCommand.Parameters.AddWithValue("@LEGAJO", PARAMETRO_LEGAJO)
                da.SelectCommand.Parameters.AddWithValue("@ANIO", PARAMETRO_ANIO)
                Dim dt As New DataTable
                da.Fill(dt)
                ' With auto-generation off, only the designer columns (dgcMes, dgcCUIT and so on)
                ' appear; the handlers below read cells by those names.
                dg.AutoGenerateColumns = False
                dg.DataSource = dt
            End Using
        End Using
    End Sub

    Private Sub cmdAgregar_Click(sender As Object, e As EventArgs) Handles cmdAgregar.Click
        If oSeguridad.AGREGAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "GANANCIAS - F.572 - CARGA DE FORMULARIOS") Then
            ' Uses the edit form's default instance; the Dispose below makes the next access
            ' create a fresh instance with empty fields.
            With frmMovimientosF572OtrosEmpleadoresEditar
                .PARAMETRO_ANIO = PARAMETRO_ANIO
                .PARAMETRO_LEGAJO = PARAMETRO_LEGAJO
                .ShowDialog()
                ' CANCELADO is set by the edit form; nothing is saved when it is true.
                ' Decimal.Parse and CDate throw on text they cannot parse, and nothing here
                ' catches that.
                If Not (.CANCELADO) Then
                    ' Arguments go as year, month, employee, date, name, CUIT, address, the two
                    ' gross amounts, then each retention pair (ju, os, sv, gr) as 1 then 2, and ga
                    ' last.
                    oSJ_TABLA_LEGAJOS_F572_OTROS_EMPLEADORES.INSERT(PARAMETRO_ANIO, .txtMes.Text, PARAMETRO_LEGAJO, CDate(.txtFecha.Text), .txtNombre.Text, .txtCuit.Text, .txtDomicilio.Text, Decimal.Parse(.txtBruto1.Text), Decimal.Parse(.txtBruto2.Text), Decimal.Parse(.txtRetencion_ju1.Text), Decimal.Parse(.txtRetencion_ju2.Text), Decimal.Parse(.txtRetencion_os1.Text), Decimal.Parse(.txtRetencion_os2.Text), Decimal.Parse(.txtRetencion_sv1.Text), Decimal.Parse(.txtRetencion_sv2.Text), Decimal.Parse(.txtRetencion_gr1.Text), Decimal.Parse(.txtRetencion_gr2.Text), Decimal.Parse(.txtRetencion_ga.Text), .txtComentarios.Text)
                    Me.FillDataGrid()
                End If
                .Dispose()
            End With
        End If
    End Sub

    Private Sub cmdModificar_Click(sender As Object, e As EventArgs) Handles cmdModificar.Click
        If oSeguridad.MODIFICAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "GANANCIAS - F.572 - CARGA DE FORMULARIOS") Then
            ' With no selected row this handler does nothing and shows no message.
            If Not IsNothing(dg.CurrentRow) Then
                With frmMovimientosF572OtrosEmpleadoresEditar
                    .Text = Me.Text
                    .PARAMETRO_ANIO = PARAMETRO_ANIO
                    .PARAMETRO_LEGAJO = PARAMETRO_LEGAJO
                    ' Month and CUIT are locked because, with year and employee, they are the four
                    ' values cmdBorrar passes to DELETE to identify a row.
                    .txtMes.Enabled = False
                    .txtCuit.Enabled = False
                    ' Pads the month to two digits, e.g. 3 becomes "03".
                    .txtMes.Text = Format(dg.CurrentRow.Cells("dgcMes").Value, "00")
                    .txtNombre.Text = dg.CurrentRow.Cells("dgcNombre").Value.ToString
                    .txtCuit.Text = dg.CurrentRow.Cells("dgcCUIT").Value.ToString
                    .txtDomicilio.Text = dg.CurrentRow.Cells("dgcDomicilio").Value.ToString
                    ' Date is shown as dd/MM/yyyy and read back with CDate when saving.
                    .txtFecha.Text = Format(CDate(dg.CurrentRow.Cells("dgcFecha").Value), "dd/MM/yyyy")
                    ' Amounts are shown with two decimals, e.g. 1234.5 becomes "1234.50"; CDec
                    ' fails on a null cell.
                    .txtBruto1.Text = Format(CDec(dg.CurrentRow.Cells("dgcBruto1").Value), "0.00")
                    .txtBruto2.Text = Format(CDec(dg.CurrentRow.Cells("dgcBruto2").Value), "0.00")
                    .txtRetencion_ju1.Text = Format(CDec(dg.CurrentRow.Cells("dgcRetencion_ju1").Value), "0.00")
                    .txtRetencion_os1.Text = Format(CDec(dg.CurrentRow.Cells("dgcRetencion_os1").Value), "0.00")
                    .txtRetencion_sv1.Text = Format(CDec(dg.CurrentRow.Cells("dgcRetencion_sv1").Value), "0.00")
                    .txtRetencion_gr1.Text = Format(CDec(dg.CurrentRow.Cells("dgcRetencion_gr1").Value), "0.00")
                    .txtRetencion_ga.Text = Format(CDec(dg.CurrentRow.Cells("dgcRetencion_gr1").Value), "0.00")
                    .txtRetencion_ju2.Text = Format(CDec(dg.CurrentRow.Cells("dgcRetencion_ju2").Value), "0.00")
                    .txtRetencion_os2.Text = Format(CDec(dg.CurrentRow.Cells("dgcRetencion_os2").Value), "0.00")
                    .txtRetencion_sv2.Text = Format(CDec(dg.CurrentRow.Cells("dgcRetencion_sv2").Value), "0.00")
                    .txtRetencion_gr2.Text = Format(CDec(dg.CurrentRow.Cells("dgcRetencion_gr2").Value), "0.00")
                    .txtRetencion_ga.Text = Format(CDec(dg.CurrentRow.Cells("dgcRetencion_ga").Value), "0.00")
                    .txtComentarios.Text = dg.CurrentRow.Cells("dgcComentarios").Value.ToString
                    .ShowDialog()
                    If Not (.CANCELADO) Then
                        oSJ_TABLA_LEGAJOS_F572_OTROS_EMPLEADORES.UPDATE(PARAMETRO_ANIO, .txtMes.Text, PARAMETRO_LEGAJO, CDate(.txtFecha.Text), .txtNombre.Text, .txtCuit.Text, .txtDomicilio.Text, Decimal.Parse(.txtBruto1.Text), Decimal.Parse(.txtBruto2.Text), Decimal.Parse(.txtRetencion_ju1.Text), Decimal.Parse(.txtRetencion_ju2.Text), Decimal.Parse(.txtRetencion_os1.Text), Decimal.Parse(.txtRetencion_os2.Text), Decimal.Parse(.txtRetencion_sv1.Text), Decimal.Parse(.txtRetencion_sv2.Text), Decimal.Parse(.txtRetencion_gr1.Text), Decimal.Parse(.txtRetencion_gr2.Text), Decimal.Parse(.txtRetencion_ga.Text), .txtComentarios.Text)
                        Me.FillDataGrid()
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
                ' Button2 (No) is the default, and any answer other than No goes on to delete.
                If MessageBox.Show("Está seguro que desea eliminar el registro?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then
                    ' The month cell is converted to Short, and the CUIT is passed as text.
                    oSJ_TABLA_LEGAJOS_F572_OTROS_EMPLEADORES.DELETE(PARAMETRO_ANIO, CShort(dg.CurrentRow.Cells("dgcMes").Value), PARAMETRO_LEGAJO, dg.CurrentRow.Cells("dgcCUIT").Value.ToString)
                    Me.FillDataGrid()
                    MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        End If
    End Sub
End Class
