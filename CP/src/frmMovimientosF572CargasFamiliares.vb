Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports GalteMex

''' <summary>
''' Form that lists one employee record's F.572 family deduction rows for one year. The caller must
''' set PARAMETRO_LEGAJO and PARAMETRO_ANIO before showing it, because Load reads them at once.
''' Adding, modifying and deleting go through the editor dialog and
''' oSJ_TABLA_LEGAJOS_F572_DEDUCCIONES_FAMILIA, and each change that goes through reloads the grid
''' with FillDataGrid.
''' </summary>
Public Class frmMovimientosF572CargasFamiliares
    ''' <summary>
    ''' Together with the global REGISTRO_CUIT, these two values scope the grid query and the year
    ''' copy, and they are passed to the insert, update and delete calls.
    ''' </summary>
    Public PARAMETRO_LEGAJO As Long
    Public PARAMETRO_ANIO As Short


    Private Sub frmMovimientosF572CargasFamiliares_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The header shows the record number, a dash, then the name looked up from that number,
        ' for example "125 - " followed by the name.
        txtLegajo.Text = PARAMETRO_LEGAJO.ToString & " - " & oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(PARAMETRO_LEGAJO)
        Call FillDataGrid()
    End Sub

    ''' <summary>
    ''' Reloads the rows for the current REGISTRO_CUIT, record and year, latest month first. It
    ''' binds a new DataTable each time, so a refresh replaces the previous contents instead of
    ''' merging with them. It is called from Load and after each change.
    ''' </summary>
    Private Sub FillDataGrid()
        Using oCnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            oCnn.Open()
            Using oDa As New SqlDataAdapter("SELECT * FROM SJ_TABLA_LEGAJOS_F572_DEDUCCIONES_FAMILIA WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @ANIO ORDER BY MES DESC", oCnn)
                oDa.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                oDa.SelectCommand.Parameters.AddWithValue("@LEGAJO", PARAMETRO_LEGAJO)
                oDa.SelectCommand.Parameters.AddWithValue("@ANIO", PARAMETRO_ANIO)
                Dim oDt As New DataTable
                oDa.Fill(oDt)
                ' With auto-generation off, the grid shows only its designer columns, such as
                ' dgcMes and dgcDNI. The other handlers read cells by those names, so each
                ' column's binding must match a table column.
                dg.AutoGenerateColumns = False
                dg.DataSource = oDt
            End Using
        End Using
    End Sub

    Private Sub cmdAgregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAgregar.Click
        ' The user needs add permission on this menu path; without it the click does nothing.
        If TellaNo.oSeguridad.AGREGAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "GANANCIAS - F.572 - CARGA DE FORMULARIOS") Then
            ' The editor's default instance receives the year and record before it opens. It is
            ' disposed afterwards, so the next use gets a new instance with empty fields rather
            ' than the last entry.
            With frmMovimientosF572CargasFamiliaresEditar
                .PARAMETRO_ANIO = PARAMETRO_ANIO
                .PARAMETRO_LEGAJO = PARAMETRO_LEGAJO
                .ShowDialog()
                If .CANCELADO = False Then
                    ' The editor's text is converted here: the month with Short.Parse and the
                    ' dates with CDate under the current culture, the same culture that reads the
                    ' dd/MM/yyyy text the modify handler writes.
                    oSJ_TABLA_LEGAJOS_F572_DEDUCCIONES_FAMILIA.INSERT(PARAMETRO_ANIO, Short.Parse(.txtMes.Text), PARAMETRO_LEGAJO, CDate(.txtFecha.Text), .txtNombre.Text, .txtDNI.Text, CDate(.txtNacimiento.Text), .txtParentesco.Text, .chkIncapacitado.Checked, CDate(.txtFecha_alta.Text), CDate(.txtFecha_baja.Text), .txtComentarios.Text)
                    Call Me.FillDataGrid()
                End If
                .Dispose()
            End With
        End If
    End Sub

    Private Sub cmdModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModificar.Click
        If TellaNo.oSeguridad.MODIFICAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "GANANCIAS - F.572 - CARGA DE FORMULARIOS") Then
            ' With no selected row, modify does nothing and shows no message.
            If Not IsNothing(dg.CurrentRow) Then
                With frmMovimientosF572CargasFamiliaresEditar
                    .PARAMETRO_ANIO = PARAMETRO_ANIO
                    .PARAMETRO_LEGAJO = PARAMETRO_LEGAJO
                    ' The month is written as two digits, so 3 becomes "03"; Short.Parse turns it
                    ' back into 3 on save.
                    .txtMes.Text = Format(dg.CurrentRow.Cells("dgcMes").Value, "00")
                    .txtNombre.Text = dg.CurrentRow.Cells("dgcNombre").Value.ToString
                    .txtDNI.Text = dg.CurrentRow.Cells("dgcDNI").Value.ToString
                    .txtNacimiento.Text = Format(CDate(dg.CurrentRow.Cells("dgcNacimiento").Value), "dd/MM/yyyy")
                    .txtParentesco.Text = dg.CurrentRow.Cells("dgcParentesco").Value.ToString
                    .chkIncapacitado.Checked = CBool(dg.CurrentRow.Cells("dgcIncapacitado").Value)
                    .txtFecha_alta.Text = Format(CDate(dg.CurrentRow.Cells("dgcFecha_alta").Value), "dd/MM/yyyy")
                    .txtFecha_baja.Text = Format(CDate(dg.CurrentRow.Cells("dgcFecha_baja").Value), "dd/MM/yyyy")
                    .txtFecha.Text = Format(CDate(dg.CurrentRow.Cells("dgcFecha").Value), "dd/MM/yyyy")
                    ' DNI, start date and end date are locked. With the year and record, these are
                    ' the values the delete call uses to pick a row, so they stay as loaded while
                    ' editing.
                    .txtDNI.Enabled = False
                    .txtFecha_alta.Enabled = False
                    .txtFecha_baja.Enabled = False
                    .txtComentarios.Text = dg.CurrentRow.Cells("dgcComentarios").Value.ToString

                    .ShowDialog()
                    If .CANCELADO = False Then
                        ' Only the update is guarded. On an error the message is shown and the
                        ' grid is not reloaded.
                        Try
                            oSJ_TABLA_LEGAJOS_F572_DEDUCCIONES_FAMILIA.UPDATE(PARAMETRO_ANIO, Short.Parse(.txtMes.Text), PARAMETRO_LEGAJO, CDate(.txtFecha.Text), .txtNombre.Text, .txtDNI.Text, CDate(.txtNacimiento.Text), .txtParentesco.Text, .chkIncapacitado.Checked, CDate(.txtFecha_alta.Text), CDate(.txtFecha_baja.Text), .txtComentarios.Text)
                            Call FillDataGrid()
                            MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Catch ex As Exception
                            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                    End If
                    .Dispose()
                End With
            End If
        End If
    End Sub

    Private Sub cmdBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBorrar.Click
        If TellaNo.oSeguridad.BORRAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "GANANCIAS - F.572 - CARGA DE FORMULARIOS") Then
            ' Delete needs a selected row, because its key values are read from that row.
            If IsNothing(dg.CurrentRow) Then
                MessageBox.Show("No ha seleccionado un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' The second button, No, is the default, so pressing Enter does not delete.
            If MessageBox.Show("Está seguro que desea eliminar el registro?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            ' The row to delete is identified by year, record, DNI, start date and end date, all
            ' taken from the selected grid row.
            oSJ_TABLA_LEGAJOS_F572_DEDUCCIONES_FAMILIA.DELETE(PARAMETRO_ANIO, PARAMETRO_LEGAJO, dg.CurrentRow.Cells("dgcDNI").Value.ToString, CDate(dg.CurrentRow.Cells("dgcFecha_alta").Value), CDate(dg.CurrentRow.Cells("dgcFecha_baja").Value))
            Call FillDataGrid()
        End If
    End Sub

    Private Sub cmdCopiarEjercicioAnterior_Click(sender As Object, e As EventArgs) Handles cmdCopiarEjercicioAnterior.Click
        ' Copying replaces the whole year's rows, so the user needs both add and delete
        ' permission.
        If Not (TellaNo.oSeguridad.AGREGAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "GANANCIAS - F.572 - CARGA DE FORMULARIOS") AndAlso TellaNo.oSeguridad.BORRAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "GANANCIAS - F.572 - CARGA DE FORMULARIOS")) Then Exit Sub
        With frmMovimientosF572CargasFamiliaresCopiarEjercicioAnterior
            .ShowDialog()
            If Not .CANCELADO Then
                Using oCnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                    oCnn.Open()

                    ' The delete and the insert share one transaction, so the target year's rows
                    ' are removed only if the copy inserts at least one row.
                    Dim oTX As SqlTransaction = oCnn.BeginTransaction

                    ' Clears every row of the target year for this record before the copy.
                    Using oCmd As New SqlCommand("DELETE FROM SJ_TABLA_LEGAJOS_F572_DEDUCCIONES_FAMILIA WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @ANIO", oTX.Connection, oTX)
                        oCmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                        oCmd.Parameters.AddWithValue("@LEGAJO", PARAMETRO_LEGAJO)
                        oCmd.Parameters.AddWithValue("@ANIO", PARAMETRO_ANIO)
                        oCmd.ExecuteNonQuery()
                    End Using

                    ' INSERT ... SELECT copies each row of the source year into the target year as
                    ' month 1. FECHA and FECHA_ALTA are set to 1 January of the target year and
                    ' FECHA_BAJA to 31 December. The comment column records the source year as
                    ' typed.
                    Dim oSQL As String = "INSERT INTO SJ_TABLA_LEGAJOS_F572_DEDUCCIONES_FAMILIA " &
                            "(REGISTRO_CUIT, " &
                            "LEGAJO, " &
                            "ANIO, " &
                            "MES, " &
                            "FECHA, " &
                            "NOMBRE, " &
                            "DNI, " &
                            "NACIMIENTO, " &
                            "PARENTESCO, " &
                            "INCAPACITADO, " &
                            "FECHA_ALTA, " &
                            "FECHA_BAJA, " &
                            "COMENTARIOS) " &
                            "SELECT REGISTRO_CUIT, " &
                            "LEGAJO, " &
                            "@ANIO, " &
                            "1, " &
                            "@FECHA_INICIO, " &
                            "NOMBRE, " &
                            "DNI, " &
                            "NACIMIENTO, " &
                            "PARENTESCO, " &
                            "INCAPACITADO, " &
                            "@FECHA_INICIO, " &
                            "@FECHA_FIN, " &
                            "'Importado del año ' + @ANIO_ORIGEN" &
                            " FROM SJ_TABLA_LEGAJOS_F572_DEDUCCIONES_FAMILIA " &
                            "WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @ANIO_ORIGEN"
                    Using oCmd As New SqlCommand(oSQL, oTX.Connection, oTX)
                        oCmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                        oCmd.Parameters.AddWithValue("@LEGAJO", PARAMETRO_LEGAJO)
                        oCmd.Parameters.AddWithValue("@ANIO", PARAMETRO_ANIO)
                        oCmd.Parameters.AddWithValue("@FECHA_INICIO", DateSerial(PARAMETRO_ANIO, 1, 1))
                        oCmd.Parameters.AddWithValue("@FECHA_FIN", DateSerial(PARAMETRO_ANIO, 12, 31))
                        ' The source year is passed as the typed text and serves both as the year
                        ' filter and in the comment text.
                        oCmd.Parameters.AddWithValue("@ANIO_ORIGEN", .txtAnio.Text)
                        Dim vcRowsCopied As Integer = oCmd.ExecuteNonQuery
                        ' If the source year has no rows, the rollback undoes the earlier delete
                        ' and the target year stays as it was. The grid reloads in both cases.
                        If vcRowsCopied > 0 Then oTX.Commit() Else oTX.Rollback()
                        FillDataGrid()
                        If vcRowsCopied > 0 Then
                            MessageBox.Show("Los registros han sido copiados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Else
                            MessageBox.Show("No se encontraron registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    End Using

                End Using
            End If
            ' The dialog is disposed so that the next copy opens a new instance.
            .Dispose()
        End With
    End Sub
End Class
