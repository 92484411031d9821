' Shows the SICOSS situation history of one employee record (LEGAJO) under the current
' REGISTRO_CUIT, newest date first, and lets the user add or delete entries. Each add or delete
' writes the history row and refreshes the record's current situation code in one transaction. It
' then repeats the same write for every other record with the same CUIL under that REGISTRO_CUIT,
' each in its own transaction. The grid is bound through bs to dtRegistros, which is updated by
' hand after each change instead of being reloaded.
Imports System.Data
Imports System.Data.SqlClient
Imports GalteMex
Imports TellaNo
Public Class frmSJ_Personal_legajos_historial_situacion_sicoss

    ''' <summary>
    ''' Set by the caller before the form loads, because the load query and every insert and delete
    ''' filter on it.
    ''' </summary>
    Public LEGAJO As Long

    ''' <summary>
    ''' Binds dtRegistros to the grid; its FECHA DESC sort also places imported rows in date order.
    ''' </summary>
    Private bs As New BindingSource
    Private dtRegistros As New DataTable

    Private Sub frmSJ_Personal_legajos_historial_situacion_sicoss_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The base query only gains a filter here; the ordering comes from bs.Sort, not from SQL.
        Dim SQL As String = oSJ_TABLA_LEGAJOS_HISTORIAL_SITUACION_SICOSS.SQL & " WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO"
        Using da As New SqlDataAdapter(SQL, CADENA_CONEXION_SQLSERVER)
            da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            da.SelectCommand.Parameters.AddWithValue("@LEGAJO", LEGAJO)
            da.Fill(dtRegistros)
            bs.DataSource = dtRegistros
            bs.Sort = "FECHA DESC"
            ' Turned off so only the designer's columns appear, including dgcFecha, which the
            ' delete handler reads.
            dg.AutoGenerateColumns = False
            dg.DataSource = bs
        End Using

    End Sub

    Private Sub NuevoToolStripButton_Click(sender As Object, e As EventArgs) Handles NuevoToolStripButton.Click
        If oSeguridad.MODIFICAR(USUARIO, "SUELDOS Y JORNALES", "PERSONAL", "LEGAJOS") Then
            ' Uses the default instance of the input form, so its CANCELADO flag and text boxes
            ' can still be read after ShowDialog returns.
            With frmSJ_Personal_legajos_historial_situacion_sicoss_grabar
                .LEGAJO = LEGAJO
                .ShowDialog()
                If Not .CANCELADO Then

                    Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                        cn.Open()
                        Dim tr As SqlTransaction = cn.BeginTransaction
                        ' The insert and the code refresh share one transaction, so the record's
                        ' current code is committed only together with the new history row.
                        oSJ_TABLA_LEGAJOS_HISTORIAL_SITUACION_SICOSS.INSERT(tr, LEGAJO, Date.Parse(frmSJ_Personal_legajos_historial_situacion_sicoss_grabar.txtFecha.Text), Short.Parse(frmSJ_Personal_legajos_historial_situacion_sicoss_grabar.txtCodigo.Text), frmSJ_Personal_legajos_historial_situacion_sicoss_grabar.txtDetalle.Text)
                        oSJ_TABLA_LEGAJOS.UPDATE_TABLA_LEGAJOS_SICOSS_CODIGO_SITUACION(tr, LEGAJO)
                        tr.Commit()

                        ' Re-reads only the row just inserted, found by its date, and imports the
                        ' first result into the bound table instead of reloading the whole
                        ' history.
                        Dim SQL As String = oSJ_TABLA_LEGAJOS_HISTORIAL_SITUACION_SICOSS.SQL & " WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND FECHA = @FECHA"
                        Using da As New SqlDataAdapter(SQL, CADENA_CONEXION_SQLSERVER)
                            da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                            da.SelectCommand.Parameters.AddWithValue("@LEGAJO", LEGAJO)
                            da.SelectCommand.Parameters.AddWithValue("@FECHA", Date.Parse(frmSJ_Personal_legajos_historial_situacion_sicoss_grabar.txtFecha.Text))
                            Dim dt As New DataTable
                            da.Fill(dt)
                            dtRegistros.ImportRow(dt.Rows(0))
                        End Using

                        ' Find searches the sorted view, so the index is a view position. For
                        ' example, a date later than all existing entries gives 0, the top row
                        ' under FECHA DESC.
                        bs.Position = bs.Find("FECHA", Date.Parse(frmSJ_Personal_legajos_historial_situacion_sicoss_grabar.txtFecha.Text))
                    End Using

                    'BUSCO EL CUIL DEL LEGAJO
                    Dim CUIL As String = oSJ_TABLA_LEGAJOS.SELECT_CUIL(LEGAJO)

                    ' TRAER LOS REGISTROS CON EL MISMO CUIL
                    Dim dtLegajo As New DataTable
                    ' Returns every record with this CUIL, including the current one, which the
                    ' loop below skips because it was already written.
                    Using daLegajo As New SqlDataAdapter("SELECT * FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CUIL = @CUIL", CADENA_CONEXION_SQLSERVER)
                        daLegajo.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                        daLegajo.SelectCommand.Parameters.AddWithValue("@CUIL", CUIL)
                        daLegajo.Fill(dtLegajo)
                    End Using

                    ' Each sibling record gets the same date, code and detail, in its own
                    ' transaction, so one sibling's commit does not depend on another's.
                    For Each drLegajo As DataRow In dtLegajo.Rows
                        If CLng(drLegajo("LEGAJO")) <> LEGAJO Then
                            Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                                cn.Open()
                                Dim tr As SqlTransaction = cn.BeginTransaction
                                oSJ_TABLA_LEGAJOS_HISTORIAL_SITUACION_SICOSS.INSERT(tr, drLegajo("LEGAJO"), Date.Parse(frmSJ_Personal_legajos_historial_situacion_sicoss_grabar.txtFecha.Text), Short.Parse(frmSJ_Personal_legajos_historial_situacion_sicoss_grabar.txtCodigo.Text), frmSJ_Personal_legajos_historial_situacion_sicoss_grabar.txtDetalle.Text)
                                oSJ_TABLA_LEGAJOS.UPDATE_TABLA_LEGAJOS_SICOSS_CODIGO_SITUACION(tr, drLegajo("LEGAJO"))
                                tr.Commit()
                            End Using
                        End If
                    Next

                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                End If
                ' Runs whether or not the dialog was cancelled, so the next use of the default
                ' instance starts from a fresh form.
                .Close()
                .Dispose()
            End With
        End If
    End Sub

    Private Sub BorrarToolStripButton_Click(sender As Object, e As EventArgs) Handles BorrarToolStripButton.Click
        If oSeguridad.MODIFICAR(USUARIO, "SUELDOS Y JORNALES", "PERSONAL", "LEGAJOS") Then
            ' CurrentRow is Nothing when the grid has no rows, so there is nothing to delete.
            If IsNothing(dg.CurrentRow) = False Then
                'ESTO DEBE PREGUNTAR SI QUIERE BORRAR EL REGISTRO Y BORRARLO DEL DATA TABLE
                If dg.Rows.Count = 1 Then
                    MessageBox.Show("No puede eliminar todas las situaciones de revista.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                ' No is the default button, so pressing Enter cancels the delete.
                If MessageBox.Show("Está seguro de borrar la situación señalada?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
                ' The date from the selected grid row, together with LEGAJO, picks the history row
                ' to delete. The same date is then used for the sibling records.
                Dim FECHA As Date = Date.Parse(dg.CurrentRow.Cells("dgcFecha").Value.ToString)
                Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cn.Open()
                    Dim tr As SqlTransaction = cn.BeginTransaction
                    oSJ_TABLA_LEGAJOS_HISTORIAL_SITUACION_SICOSS.DELETE(tr, LEGAJO, FECHA)
                    oSJ_TABLA_LEGAJOS.UPDATE_TABLA_LEGAJOS_SICOSS_CODIGO_SITUACION(tr, LEGAJO)
                    tr.Commit()
                    ' Removing a row from the bound grid deletes its DataRow from dtRegistros.
                    ' AcceptChanges then removes the row marked Deleted, so the table matches the
                    ' database.
                    dg.Rows.Remove(dg.CurrentRow)
                    dtRegistros.AcceptChanges()
                    MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End Using

                'BUSCO EL CUIL DEL LEGAJO
                Dim CUIL As String = oSJ_TABLA_LEGAJOS.SELECT_CUIL(LEGAJO)

                ' TRAER LOS REGISTROS CON EL MISMO CUIL
                Dim dtLegajo As New DataTable
                Using daLegajo As New SqlDataAdapter("SELECT * FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CUIL = @CUIL", CADENA_CONEXION_SQLSERVER)
                    daLegajo.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    daLegajo.SelectCommand.Parameters.AddWithValue("@CUIL", CUIL)
                    daLegajo.Fill(dtLegajo)
                End Using

                ' Deletes the entry with the same date from each sibling record and refreshes that
                ' record's current code, each in its own transaction.
                For Each drLegajo As DataRow In dtLegajo.Rows
                    If CLng(drLegajo("LEGAJO")) <> LEGAJO Then
                        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                            cn.Open()
                            Dim tr As SqlTransaction = cn.BeginTransaction
                            oSJ_TABLA_LEGAJOS_HISTORIAL_SITUACION_SICOSS.DELETE(tr, drLegajo("LEGAJO"), FECHA)
                            oSJ_TABLA_LEGAJOS.UPDATE_TABLA_LEGAJOS_SICOSS_CODIGO_SITUACION(tr, drLegajo("LEGAJO"))
                            tr.Commit()
                        End Using
                    End If
                Next

            End If
        End If
    End Sub

    Private Sub SalirToolStripButton_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shows in the status bar how many history rows dtRegistros holds.
    ''' </summary>
    Private Sub TOTALIZA()
        RegistrosToolStripStatusLabel.Text = dtRegistros.Rows.Count.ToString
    End Sub

    ''' <summary>
    ''' Lets Escape close the form, the same as the exit button.
    ''' </summary>
    Private Sub frmSJ_Personal_legajos_historial_situacion_sicoss_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

End Class
