' Replaces a search string with a replacement string in all seven formula columns of every row in
' SJ_TABLA_CONCEPTOS, using the text from txtBuscar and txtReemplazo. After a warning and a
' confirmation prompt, one connection runs seven UPDATE statements inside a single transaction and
' commits only after all of them succeed. The wait cursor is shown during the work and reset on
' both the success and the error path.
Imports GalteMex.Module1
Imports System.Data.SqlClient
Imports Melrilia_Logger.Module1

Public Class frmHerramientasTablaConceptosReemplazarFormula

    ''' <summary>
    ''' The warning is only informational; the confirmation prompt that follows is what actually
    ''' gates the operation.
    ''' </summary>
    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click
        MostrarExclamacion("Está por actualizar las fórmulas de todos los conceptos" &
                           " reemplazando la cadena de búsqueda con la de reemplazo.",
                           "HERRAMIENTAS > CONCEPTOS > Reemplazar fórmulas")
        ' Button2 makes "No" the preselected answer, so a stray Enter key cancels before any
        ' database work starts.
        If MostrarPregunta("Desea realmente realizar la operación de reemplazo ?",
                           "HERRAMIENTAS > CONCEPTOS > Reemplazar fórmulas",
                           MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
        Cursor = Cursors.WaitCursor
        Try
        ' If any statement throws, Commit is never reached, and disposing the connection rolls
        ' back the pending transaction, so no column is left half-updated.
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Dim sqlTran As SqlTransaction = cn.BeginTransaction()
            ' There is no WHERE clause, so every row is touched, and REPLACE matches substrings:
            ' with search "A" and replacement "X", the formula "AB*A" becomes "XB*X". Rows whose
            ' column is NULL stay NULL.
            Using sqlCmd As SqlCommand = New SqlCommand("UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_IMPORTE = REPLACE(FORMULA_IMPORTE, @buscar, @reemplazo)", sqlTran.Connection, sqlTran)
                sqlCmd.Parameters.AddWithValue("@buscar", txtBuscar.Text)
                sqlCmd.Parameters.AddWithValue("@reemplazo", txtReemplazo.Text)
                ' The UPDATE runs only for its side effect, and the returned value is ignored.
                sqlCmd.ExecuteScalar()
            End Using
            Using sqlCmd As SqlCommand = New SqlCommand("UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_PORCENTAJE = REPLACE(FORMULA_PORCENTAJE, @buscar, @reemplazo)", sqlTran.Connection, sqlTran)
                sqlCmd.Parameters.AddWithValue("@buscar", txtBuscar.Text)
                sqlCmd.Parameters.AddWithValue("@reemplazo", txtReemplazo.Text)
                sqlCmd.ExecuteScalar()
            End Using
            Using sqlCmd As SqlCommand = New SqlCommand("UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_PRECIO = REPLACE(FORMULA_PRECIO, @buscar, @reemplazo)", sqlTran.Connection, sqlTran)
                sqlCmd.Parameters.AddWithValue("@buscar", txtBuscar.Text)
                sqlCmd.Parameters.AddWithValue("@reemplazo", txtReemplazo.Text)
                sqlCmd.ExecuteScalar()
            End Using
            Using sqlCmd As SqlCommand = New SqlCommand("UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_CANTIDAD = REPLACE(FORMULA_CANTIDAD, @buscar, @reemplazo)", sqlTran.Connection, sqlTran)
                sqlCmd.Parameters.AddWithValue("@buscar", txtBuscar.Text)
                sqlCmd.Parameters.AddWithValue("@reemplazo", txtReemplazo.Text)
                sqlCmd.ExecuteScalar()
            End Using
            Using sqlCmd As SqlCommand = New SqlCommand("UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_MONTO = REPLACE(FORMULA_MONTO, @buscar, @reemplazo)", sqlTran.Connection, sqlTran)
                sqlCmd.Parameters.AddWithValue("@buscar", txtBuscar.Text)
                sqlCmd.Parameters.AddWithValue("@reemplazo", txtReemplazo.Text)
                sqlCmd.ExecuteScalar()
            End Using
            Using sqlCmd As SqlCommand = New SqlCommand("UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_VALIDO = REPLACE(FORMULA_VALIDO, @buscar, @reemplazo)", sqlTran.Connection, sqlTran)
                sqlCmd.Parameters.AddWithValue("@buscar", txtBuscar.Text)
                sqlCmd.Parameters.AddWithValue("@reemplazo", txtReemplazo.Text)
                sqlCmd.ExecuteScalar()
            End Using
            Using sqlCmd As SqlCommand = New SqlCommand("UPDATE SJ_TABLA_CONCEPTOS SET FORMULA_INCLUIR = REPLACE(FORMULA_INCLUIR, @buscar, @reemplazo)", sqlTran.Connection, sqlTran)
                sqlCmd.Parameters.AddWithValue("@buscar", txtBuscar.Text)
                sqlCmd.Parameters.AddWithValue("@reemplazo", txtReemplazo.Text)
                sqlCmd.ExecuteScalar()
            End Using
            ' Commit is reached only after all seven columns have been updated, making the
            ' replacement all-or-nothing across the table.
            sqlTran.Commit()
        End Using
            Cursor = Cursors.Default
            MostrarInformacion("Proceso concluído.",
                               "HERRAMIENTAS > CONCEPTOS > Reemplazar fórmulas")
        Catch ex As Exception
            ' The cursor is reset here as well, because the success path's reset is skipped when
            ' an exception jumps straight to this handler.
            Cursor = Cursors.Default
            MostrarExclamacion(ex.Message,
                               "HERRAMIENTAS > CONCEPTOS > Reemplazar fórmulas")
        End Try
    End Sub
End Class
