' Maintains the concept records for the current REGISTRO_CUIT: a grid lists them, and users with
' the right permissions can add, edit or delete them. On load, dtRegistros is filled once and
' bound through bsRegistros to dg, and Totaliza shows the row count in the status bar. Adding and
' editing go through the frmLI_Archivos_conceptos_grabar dialog, write through oLI_TABLA_CONCEPTOS
' inside a committed transaction, and then re-read only the affected row into dtRegistros instead
' of reloading the whole table. Deleting first checks that no purchase invoice items reference the
' code.
Option Explicit On


Imports Melrilia_Logger
Imports TellaNo
Imports System.Data.SqlClient
Imports GalteMex

Public Class frmLI_Archivos_conceptos

    ''' <summary>
    ''' Local copy of the rows shown in the grid; each handler edits it in place so the grid stays
    ''' in step with the database without a full reload.
    ''' </summary>
    Dim dtRegistros As New DataTable
    ''' <summary>
    ''' Sits between dtRegistros and dg; its Sort keeps rows ordered by CODIGO, and Find locates a
    ''' row by code so the selection can move to a freshly saved record.
    ''' </summary>
    Dim bsRegistros As New BindingSource

    Private Sub frmArchivosItemsGastoI1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Width = 0
        Me.Height = 0


        Me.WindowState = FormWindowState.Maximized


        ' The three columns named below are shown only when the user belongs to the SUPERVISORES
        ' group.
        If oSEGURIDAD_USUARIOS_GRUPOS.EXISTE(USUARIO, "SUPERVISORES") Then
            dgcf_alta.Visible = True
            dgcf_modi.Visible = True
            dgcUsuario.Visible = True
        Else
            dgcf_alta.Visible = False
            dgcf_modi.Visible = False
            dgcUsuario.Visible = False
        End If


        Using oConexion As New SqlConnection(CADENA_CONEXION_SQLSERVER)

            oConexion.Open()

            Dim sql As String
            ' The base query of oLI_TABLA_CONCEPTOS is narrowed to the current REGISTRO_CUIT,
            ' which is passed as a parameter rather than joined into the SQL text.
            sql = oLI_TABLA_CONCEPTOS.SQL & " WHERE LI_TABLA_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT ORDER BY LI_TABLA_CONCEPTOS.CODIGO"
            Using oAdapter As New SqlDataAdapter(sql, oConexion)

                oAdapter.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                oAdapter.Fill(dtRegistros)

                bsRegistros.DataSource = dtRegistros
                bsRegistros.Sort = "CODIGO"
                ' Turning off automatic columns means only the columns defined on the grid are
                ' shown, and other code reaches them by name, such as dgcCodigo.
                dg.AutoGenerateColumns = False
                dg.DataSource = bsRegistros
            End Using
        End Using

        Totaliza()

    End Sub

    Private Sub NuevoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoToolStripButton.Click

        If oSeguridad.AGREGAR(USUARIO, "LIQUIDACION IVA", "ARCHIVOS", "CONCEPTOS DE GASTO") Then

            ' Creation is refused while the activities table has no rows, before the dialog opens.
            If (oLI_TABLA_ACTIVIDADES.SELECT_COUNT() = 0) Then
                Melrilia_Logger.Module1.MostrarError("No existen actividades.", "ARCHIVOS > CONCEPTOS> Nuevo", "", Nothing)
                Exit Sub
            End If

            ' Uses the dialog's default instance; the Dispose at the end makes the next access
            ' create a fresh form, so no values carry over between uses.
            With frmLI_Archivos_conceptos_grabar

                .ShowDialog()
                If Not .CANCELADO Then

                    Using oConexion As New SqlConnection(GalteMex.CADENA_CONEXION_SQLSERVER)

                        oConexion.Open()

                        Dim odbTransaction As SqlTransaction = oConexion.BeginTransaction

                        ' An empty activity selection (DBNull) is sent as Integer.MinValue. The
                        ' three type selectors go through CByte, so their values must lie in
                        ' 0–255, or the conversion throws before anything is written.
                        oLI_TABLA_CONCEPTOS.INSERT(odbTransaction, .txtCodigo.Text, .txtDescripcion.Text, CType(CByte(.txtTipo_porcentaje_iva.SelectedValue), mLI_TIPOS.LI_TiposPorcentajeIVAENUM), IIf(Not .txtRegistro_actividad.SelectedValue Is DBNull.Value, .txtRegistro_actividad.SelectedValue, Integer.MinValue), CType(CByte(.txtTipo_debito_fiscal_iva.SelectedValue), mLI_TIPOS.LI_TiposDebitoFiscalIVAENUM), CType(CByte(.txtTipo_credito_fiscal_iva.SelectedValue), mLI_TIPOS.LI_TiposCreditoFiscalIVAENUM), .txtCodigo_cuenta_compras.Text, .txtCodigo_cuenta_ventas.Text)

                        'Hacer COMMIT o ROLLBACK
                        odbTransaction.Commit()
                    End Using


                    ' Re-reads only the inserted row by REGISTRO_CUIT and CODIGO and imports it.
                    ' Rows(0) requires the query to return at least one row, or it throws.
                    Dim sql As String
                    sql = oLI_TABLA_CONCEPTOS.SQL & " WHERE LI_TABLA_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND LI_TABLA_CONCEPTOS.CODIGO = @CODIGO"
                    Using oAdapter As New SqlDataAdapter(sql, CADENA_CONEXION_SQLSERVER)

                        oAdapter.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                        oAdapter.SelectCommand.Parameters.AddWithValue("@CODIGO", .txtCodigo.Text)

                        Dim dt As New DataTable

                        oAdapter.Fill(dt)
                        dtRegistros.ImportRow(dt.Rows(0))

                        ' Find searches the sorted view and returns the row's index there, or -1
                        ' if no row matches, and setting Position moves the grid to that row.
                        bsRegistros.Position = bsRegistros.Find("CODIGO", .txtCodigo.Text)

                        Totaliza()

                    End Using

                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                End If

                .Dispose()

            End With
        End If
    End Sub

    Private Sub ModificarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModificarToolStripButton.Click

        If oSeguridad.MODIFICAR(USUARIO, "LIQUIDACION IVA", "ARCHIVOS", "CONCEPTOS DE GASTO") Then

            If (dg.CurrentRow Is Nothing) Then
                MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            With frmLI_Archivos_conceptos_grabar

                ' The dialog receives the code of the selected row before it is shown.
                .PARAMETRO_CODIGO = dg.CurrentRow.Cells("dgcCodigo").Value.ToString

                .ShowDialog()
                If Not .CANCELADO Then

                    Using oConexion As New SqlConnection(CADENA_CONEXION_SQLSERVER)

                        oConexion.Open()

                        Dim odbTransaction As SqlTransaction = oConexion.BeginTransaction

                        ' Passes the same values as the insert, with the same
                        ' DBNull-to-Integer.MinValue rule for the activity.
                        oLI_TABLA_CONCEPTOS.UPDATE(odbTransaction, .txtCodigo.Text, .txtDescripcion.Text, CByte(.txtTipo_porcentaje_iva.SelectedValue), IIf(Not .txtRegistro_actividad.SelectedValue Is DBNull.Value, .txtRegistro_actividad.SelectedValue, Integer.MinValue), CType(CByte(.txtTipo_debito_fiscal_iva.SelectedValue), mLI_TIPOS.LI_TiposDebitoFiscalIVAENUM), CType(CByte(.txtTipo_credito_fiscal_iva.SelectedValue), mLI_TIPOS.LI_TiposCreditoFiscalIVAENUM), .txtCodigo_cuenta_compras.Text, .txtCodigo_cuenta_ventas.Text)


                        'Hacer COMMIT o ROLLBACK
                        odbTransaction.Commit()

                    End Using

                    ' Removing the bound grid row marks its DataRow deleted, and AcceptChanges
                    ' drops it from dtRegistros, so the row re-read below replaces the old one
                    ' instead of appearing beside it.
                    dg.Rows.Remove(dg.CurrentRow)
                    dtRegistros.AcceptChanges()

                    Dim sql As String
                    ' Looks up the row by the code now in the dialog, so the row shown afterwards
                    ' is the one just saved.
                    sql = oLI_TABLA_CONCEPTOS.SQL & " WHERE LI_TABLA_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND LI_TABLA_CONCEPTOS.CODIGO = @CODIGO"
                    Using oAdapter As New SqlDataAdapter(sql, CADENA_CONEXION_SQLSERVER)

                        oAdapter.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                        oAdapter.SelectCommand.Parameters.AddWithValue("@CODIGO", .txtCodigo.Text)

                        Dim dt As New DataTable

                        oAdapter.Fill(dt)
                        dtRegistros.ImportRow(dt.Rows(0))

                        ' The row count is not refreshed here because one row was removed and one
                        ' added, leaving the total unchanged.
                        bsRegistros.Position = bsRegistros.Find("CODIGO", .txtCodigo.Text)

                    End Using

                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                End If

                .Dispose()

            End With
        End If

    End Sub

    Private Sub BorrarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrarToolStripButton.Click

        If oSeguridad.BORRAR(USUARIO, "LIQUIDACION IVA", "ARCHIVOS", "CONCEPTOS DE GASTO") Then

            If IsNothing(dg.CurrentRow) Then
                MessageBox.Show("No seleccionó el registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            '***************************************************
            'SI ES CLAVE DE UN DETALLE NO SE PUEDE BORRAR
            '***************************************************
            Using oConexion As New SqlConnection(CADENA_CONEXION_SQLSERVER)

                oConexion.Open()

                Dim vlr As Int64
                ' Looks for purchase invoice items with the same REGISTRO_CUIT and code; any count
                ' above zero stops the delete before the user is asked to confirm.
                Using oCommand As New SqlCommand("SELECT COUNT(*) FROM LI_COMPRAS_FACTURAS_ITEMS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO", oConexion)
                    oCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    oCommand.Parameters.AddWithValue("@CODIGO", dg.CurrentRow.Cells("dgcCodigo").Value.ToString)
                    vlr = Convert.ToInt64(oCommand.ExecuteScalar())
                    If vlr > 0 Then
                        MessageBox.Show("No se puede borrar el registro porque hay registros en Comprobantes de compras que referencian el código.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                End Using
            End Using

            ' The second button (No) is the default, so pressing Enter does not delete.
            If MessageBox.Show("Ha seleccionado Borrar el registro. Está seguro?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            Using oConexion As New SqlConnection(CADENA_CONEXION_SQLSERVER)

                oConexion.Open()

                Dim odbTransaction As SqlTransaction = oConexion.BeginTransaction

                ' DELETE receives only the code, taken again from the current grid row after the
                ' confirmation.
                oLI_TABLA_CONCEPTOS.DELETE(odbTransaction, dg.CurrentRow.Cells("dgcCodigo").Value.ToString)

                'Hacer COMMIT o ROLLBACK
                odbTransaction.Commit()

            End Using

            ' The grid row is removed only after the commit, and the status bar count is
            ' recalculated afterward.
            dg.Rows.Remove(dg.CurrentRow)
            Totaliza()

            MessageBox.Show("El registro se ha borrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If


    End Sub

    Private Sub SalirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click
        ' The toolbar button reuses the close button's handler, so both exits behave the same.
        cmdSalir_Click(sender, e)
    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    Private Sub Totaliza()

        ' Counts the grid's rows rather than dtRegistros, so the label matches what is displayed
        ' after each add or delete.
        Me.RegistrosToolStripStatusLabel.Text = "REGISTROS: " & dg.Rows.Count

    End Sub

End Class
