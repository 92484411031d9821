' Keeps monthly income-tax bracket rows in SJ_GANANCIAS_ESCALA90 for the year typed in
' txtEjercicio, keyed by a PERIODO text of year, slash and two-digit month. Choosing a month in
' the list view loads that month's rows into the grid. The buttons can seed a year with zeroed
' rows, copy the previous year month by month, delete the whole year, or edit the current grid row
' through a dialog form. Each write action first checks AGREGAR, BORRAR or MODIFICAR with the
' current user and stops if it returns False, then requires a numeric year. EjercicioInicializado
' decides whether the year already has rows, and every database call opens its own connection.
Option Explicit On

Imports System.Data.SqlClient
Imports TellaNo.oSeguridad
Imports GalteMex
Imports GalteMex.Module1

Public Class frmSJ_Archivos_ganancias_tramos_imposicion

    Private Sub frmArchivosGananciasTramosImposicion_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Both zero and -32768 are treated as no active year, so the box is left empty.
        If SJ_Module1.SJ_ANIO_ACTIVADO <> 0 AndAlso SJ_Module1.SJ_ANIO_ACTIVADO <> -32768 Then
            txtEjercicio.Text = SJ_Module1.SJ_ANIO_ACTIVADO.ToString
        End If
    End Sub

    Private Sub txtEjercicio_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtEjercicio.GotFocus
        txtEjercicio.SelectAll()
    End Sub

    Private Sub txtEjercicio_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtEjercicio.KeyPress
        ' Keystrokes go through the shared KeyPressed filter in its integer mode.
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtEjercicio_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtEjercicio.LostFocus
        ' The grid is cleared first so it never keeps showing rows from the previous year, and it
        ' stays empty when the text is not numeric.
        dg.DataSource = Nothing
        If Not IsNumeric(txtEjercicio.Text) Then
            Exit Sub
        End If

        ' Clearing and then reselecting the first item makes SelectedIndexChanged fire even if
        ' that item was already selected, which reloads the first month for the new year.
        lv.SelectedItems.Clear()
        lv.Items(0).Selected = True
    End Sub

    Private Sub frmSJ_Archivos_ganancias_tramos_imposicion_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' ESC
        If e.KeyCode = Keys.Escape Then
            ' Escape reuses the Salir handler, so both close the form the same way.
            cmdSalir_Click(sender, e)
            Exit Sub
        End If
    End Sub

    Private Sub ListView1_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles lv.SelectedIndexChanged
        dg.DataSource = Nothing
        ' Clearing the selection also raises this event with no items selected, which leaves the
        ' grid empty.
        If lv.SelectedItems.Count = 0 Then Exit Sub
        ' Passing 0 means no row is repositioned after loading.
        FillDataGrid(0)
    End Sub

    Private Sub FillDataGrid(renglon As Integer)
        Using oConnection As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            oConnection.Open()
            Using adapter As New SqlDataAdapter("SELECT * FROM SJ_GANANCIAS_ESCALA90 WHERE PERIODO = @PERIODO ORDER BY HASTA", oConnection)
                ' The period is the year text, a slash and the second subitem of the chosen month,
                ' so that subitem must use the same two-digit month text the other actions write.
                adapter.SelectCommand.Parameters.AddWithValue("@PERIODO", txtEjercicio.Text & "/" & lv.SelectedItems(0).SubItems(1).Text)
                Dim dt As New DataTable
                adapter.Fill(dt)
                ' Only the designer-defined columns are shown, so a new table column appears only
                ' once a grid column is bound to it.
                dg.AutoGenerateColumns = False
                ' The view sort overrides the SQL ORDER BY for display, and DataView.Find searches
                ' on this sort column.
                dt.DefaultView.Sort = "RENGLON"
                dg.DataSource = dt.DefaultView
                ' Find returns a position in the sorted view, which matches the grid row index
                ' because the grid is bound to that same view.
                If renglon <> 0 Then dg.CurrentCell = dg.Rows(dt.DefaultView.Find(renglon)).Cells(0)
            End Using
        End Using
    End Sub

    Private Sub cmdInicializarEjercicio_Click(sender As Object, e As System.EventArgs) Handles cmdInicializarEjercicio.Click
        If Not AGREGAR(USUARIO, "SUELDOS Y JORNALES", "ARCHIVOS", "GANANCIAS - TRAMOS DE IMPOSICION") Then Exit Sub

        If Not IsNumeric(txtEjercicio.Text) Then
            MessageBox.Show("Número de ejercicio incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtEjercicio.Focus()
            Exit Sub
        End If

        ' The year is refused if it has any row at all, which prevents a second set of rows for
        ' the same periods.
        If EjercicioInicializado() Then
            MessageBox.Show("El ejercicio ya está inicializado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The default button is No, so pressing Enter cancels.
        If MessageBox.Show("Está seguro que desea inicializar el ejercicio?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub

        Using oConnection2 As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            oConnection2.Open()
            ' This writes 12 months times 7 rows, 84 inserts in all, each with zeroed amounts.
            ' Format gives "03" for month 3, which keeps the first four characters of PERIODO
            ' equal to the year.
            For mes As Integer = 1 To 12
                For renglon As Integer = 1 To 7
                    Using oCommand2 As New SqlCommand("INSERT INTO SJ_GANANCIAS_ESCALA90 (PERIODO, RENGLON, HASTA, MONTO, PORCENTAJE, EXCEDENTE) VALUES (@PERIODO, @RENGLON, 0,0,0,0)", oConnection2)
                        oCommand2.Parameters.AddWithValue("@PERIODO", txtEjercicio.Text & "/" & Format(mes, "00"))
                        oCommand2.Parameters.AddWithValue("@RENGLON", renglon)
                        oCommand2.ExecuteNonQuery()
                    End Using
                Next
            Next
        End Using
        MessageBox.Show("El ejercicio ha sido iniciliazado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub cmdImportarAnterior_Click(sender As Object, e As System.EventArgs) Handles cmdImportarAnterior.Click
        If Not AGREGAR(USUARIO, "SUELDOS Y JORNALES", "ARCHIVOS", "GANANCIAS - TRAMOS DE IMPOSICION") Then Exit Sub

        If Not IsNumeric(txtEjercicio.Text) Then
            MessageBox.Show("Número de ejercicio incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtEjercicio.Focus()
            Exit Sub
        End If

        If EjercicioInicializado() Then
            MessageBox.Show("El ejercicio ya está inicializado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The source year is the typed year minus one.
        Dim ejercicio_anterior As Integer = Integer.Parse(txtEjercicio.Text) - 1
        Using oConnection As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            oConnection.Open()
            For mes As Integer = 1 To 12
                ' INSERT ... SELECT copies every row of the same month from the previous year
                ' under the new period. A month with no previous rows adds nothing.
                Using oCommand As New SqlCommand("INSERT SJ_GANANCIAS_ESCALA90 (PERIODO, RENGLON, HASTA, MONTO, PORCENTAJE, EXCEDENTE) " & _
                                                 "SELECT @PERIODO, RENGLON, HASTA, MONTO, PORCENTAJE, EXCEDENTE " &
                                                 "FROM SJ_GANANCIAS_ESCALA90 WHERE PERIODO = @PERIODO_ANTERIOR", oConnection)
                    oCommand.Parameters.AddWithValue("@PERIODO", txtEjercicio.Text & "/" & Format(mes, "00"))
                    oCommand.Parameters.AddWithValue("@PERIODO_ANTERIOR", LTrim(ejercicio_anterior.ToString) & "/" & Format(mes, "00"))
                    oCommand.ExecuteNonQuery()
                End Using
            Next
        End Using
        MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub cmdEliminarDatos_Click(sender As Object, e As System.EventArgs) Handles cmdEliminarDatos.Click
        If Not BORRAR(USUARIO, "SUELDOS Y JORNALES", "ARCHIVOS", "GANANCIAS - TRAMOS DE IMPOSICION") Then Exit Sub

        ' El ejercicio tiene que ser numerico
        If Not IsNumeric(txtEjercicio.Text) Then
            MessageBox.Show("Número de ejercicio incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtEjercicio.Focus()
            Exit Sub
        End If

        ' Si el ejercicio no estaba inicializado salgo (aunque abajo se da el mismo codigo si no hay reg, para mostrar el msg)
        If Not EjercicioInicializado() Then
            MessageBox.Show("No hay datos en el ejercicio.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Using oConnection As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            oConnection.Open()
            ' The whole year is removed by comparing the first four characters of PERIODO, so only
            ' a four-digit year text can match.
            Using oCommand As New SqlCommand("DELETE FROM SJ_GANANCIAS_ESCALA90 WHERE LEFT(PERIODO, 4) = @EJERCICIO", oConnection)
                oCommand.Parameters.AddWithValue("@EJERCICIO", txtEjercicio.Text)
                oCommand.ExecuteNonQuery()
            End Using
        End Using
        ' The grid is cleared because its rows no longer exist in the table.
        dg.DataSource = Nothing
        MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Counts rows whose PERIODO begins with the typed year. A single row in any month is enough to
    ''' return True, so a partly filled year counts as initialized.
    ''' </summary>
    Private Function EjercicioInicializado() As Boolean
        ' Saberr si ya tiene algún registro
        Using oConnection1 As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            oConnection1.Open()
            Using oCommand1 As New SqlCommand("SELECT COUNT(*) FROM SJ_GANANCIAS_ESCALA90 WHERE LEFT(PERIODO,4) = @EJERCICIO", oConnection1)
                oCommand1.Parameters.AddWithValue("@EJERCICIO", txtEjercicio.Text)
                If CInt(oCommand1.ExecuteScalar) > 0 Then
                    Return True
                Else
                    Return False
                End If
            End Using
        End Using
    End Function

    Private Sub cmdModificarTramo_Click(sender As Object, e As System.EventArgs) Handles cmdModificarTramo.Click
        If Not MODIFICAR(USUARIO, "SUELDOS Y JORNALES", "ARCHIVOS", "GANANCIAS - TRAMOS DE IMPOSICION") Then Exit Sub

        ' CurrentRow is Nothing while the grid is unbound or empty.
        If IsNothing(dg.CurrentRow) Then
            MessageBox.Show("Seleccione un mes y el tramo antes de modificarlo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Uses the default My.Forms instance and pre-fills it with two-decimal text.
        With My.Forms.frmSJ_Archivos_ganancias_tramos_imposicion_datos
            .txtHasta.Text = Format(CDec(dg.CurrentRow.Cells("dgcHasta").Value), "0.00")
            .txtMonto.Text = Format(CDec(dg.CurrentRow.Cells("dgcMonto").Value), "0.00")
            .txtPorcentaje.Text = Format(CDec(dg.CurrentRow.Cells("dgcPorcentaje").Value), "0.00")
            .txtExcedente.Text = Format(CDec(dg.CurrentRow.Cells("dgcExcedente").Value), "0.00")
            .ShowDialog()

            ' cancelado is read after ShowDialog returns and tells whether the user confirmed the
            ' edit.
            If Not .cancelado Then
                ' The row is identified by period and RENGLON, and the four edited texts are
                ' parsed as Decimal.
                Call oSJ_GANANCIAS_ESCALA90.UPDATE(txtEjercicio.Text & "/" & lv.SelectedItems(0).SubItems(1).Text, CShort(dg.CurrentRow.Cells("dgcRenglon").Value), Decimal.Parse(.txtHasta.Text), Decimal.Parse(.txtMonto.Text), Decimal.Parse(.txtPorcentaje.Text), Decimal.Parse(.txtExcedente.Text))
                ' The reload receives the edited RENGLON so the same row becomes current again
                ' after the grid is rebound.
                FillDataGrid(CShort(dg.CurrentRow.Cells("dgcRenglon").Value))
                MessageBox.Show("Registro grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            ' Disposing the default instance makes My.Forms create a fresh dialog on the next
            ' edit.
            .Dispose()
        End With
    End Sub

    Private Sub cmdSalir_Click(sender As System.Object, e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

End Class
