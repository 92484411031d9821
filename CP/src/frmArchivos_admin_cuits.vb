#Region "INFORMACION DEL PROGRAMA"
'   PROGRAMA: TOOL SISTEMAS
'   COMPROBANTE: ARCHIVOS - CUITS - MAESTROS

#End Region

Imports GalteMex
Imports TellaNo
Imports Melrilia_Logger

''' <summary>
''' Administracion de las CUITs como maestro
''' </summary>
''' <remarks></remarks>
Public Class frmArchivos_admin_cuits

    ''' <summary>
    ''' Nos indica si se ha cancelado o no el formulario
    ''' </summary>
    ''' <remarks></remarks>
    Public cancelado As Boolean = True
    ''' <summary>
    ''' Tablla con los datos del maestro de cuits
    ''' </summary>
    ''' <remarks></remarks>
    Dim dtCUITS As New DataTable
    ''' <summary>
    ''' Fuente de vincualción con la tabla y con el DataGridView
    ''' </summary>
    ''' <remarks></remarks>
    Dim bsEmpresas As New BindingSource
    ''' <summary>
    ''' Consulta SQL para obtener los datos
    ''' </summary>
    ''' <remarks></remarks>
    Dim SQLSelectEmpresas As String = "SELECT * FROM TABLA_CUITS"

    ''' <summary>
    ''' Loads only active CUITs. The primary key on "registro" is what lets Rows.Find locate rows in
    ''' Modificar and Desactivar, and what rejects a duplicate ImportRow. Errors are only shown, so
    ''' the form can still open with an empty grid.
    ''' </summary>
    Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

        Try
            Using oConn As New Data.SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                oConn.Open()

                ' Inactive CUITs are never loaded here; they are picked from the separate inactive
                ' list in Activar.
                Using daEmpresas As New Data.SqlClient.SqlDataAdapter(SQLSelectEmpresas & " WHERE ACTIVO = 1", oConn)
                    daEmpresas.Fill(dtCUITS)

                    'Defino la PK de la tabla
                    dtCUITS.PrimaryKey = New DataColumn() {dtCUITS.Columns("registro")}

                    'Unimos las fuentes de datos
                    bsEmpresas.DataSource = dtCUITS
                    'Ordenamos cada una de las fuentes
                    bsEmpresas.Sort = "NOMBRE"

                    'Configuracion del DataGridView
                    dg.AutoGenerateColumns = False
                    ' AutoGenerateColumns is False, so only the designer columns appear, bound by
                    ' their DataPropertyName.
                    dg.DataSource = bsEmpresas
                End Using
            End Using

        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Same exit path as the Salir button.
    ''' </summary>
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton3.Click
        cmdSalir_Click(sender, e)
    End Sub
    Private Sub cmdSalir_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSalir.Click
        cancelado = True
        ' Hidden rather than closed, so the caller can still read cancelado from this instance.
        Me.Hide()
    End Sub

    Private Sub ActivarToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActivarToolStripButton5.Click
        If oSeguridad.MODIFICAR(USUARIO, "LIQUIDACION IVA", "ARCHIVOS", "CUITS") = False Then Exit Sub

        ' Default instance of the dialog. It is disposed at the end so the next use starts with a
        ' fresh form.
        With frmArchivos_admin_cuits3_inactivas
            .ShowDialog()

            If .cancelado = False Then
                'Hacemos el UPDATE en la tabla
                oTABLA_CUIT.UPDATE_ACTIVAR(.registro)

                'Reinsertamos nuevamente al DataTable
                Using oConn As New Data.SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    oConn.Open()
                    ' Only the reactivated row is read back. Rows.Item(0) expects the query to
                    ' return it.
                    Using daEmpresas As New Data.SqlClient.SqlDataAdapter(SQLSelectEmpresas & " WHERE REGISTRO = " & CStr(.registro), oConn)
                        Dim dt As New DataTable
                        daEmpresas.Fill(dt)
                        dtCUITS.ImportRow(dt.Rows.Item(0))
                        'Buscamos el elemento y nos posicionamos en el mismo
                        bsEmpresas.Position = bsEmpresas.Find("REGISTRO", .registro)

                        MessageBox.Show("El registro ha sido activado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End Using
                End Using
            End If
            .Dispose()
        End With
    End Sub

    Private Sub NuevoToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoToolStripButton1.Click
        If oSeguridad.AGREGAR(USUARIO, "LIQUIDACION IVA", "ARCHIVOS", "CUITS") = False Then Exit Sub

        With frmArchivos_admin_cuits_grabar
            ' Zero marks a new record. The query below reads .registro back, so the dialog must
            ' leave it holding the saved key.
            .registro = 0   'Nuevo registro
            .ShowDialog()

            If .cancelado = False Then
                'Reinsertamos nuevamente al DataTable
                Using oConn As New Data.SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    oConn.Open()
                    Using daEmpresas As New Data.SqlClient.SqlDataAdapter(SQLSelectEmpresas & " WHERE REGISTRO = " & CStr(.registro), oConn)
                        Dim dt As New DataTable
                        daEmpresas.Fill(dt)
                        dtCUITS.ImportRow(dt.Rows.Item(0))
                        'Buscamos el elemento y nos posicionamos en el mismo
                        bsEmpresas.Position = bsEmpresas.Find("REGISTRO", .registro)

                        MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End Using
                End Using
            End If
            .Dispose()
        End With
    End Sub

    Private Sub ModificarToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModificarToolStripButton2.Click
        If oSeguridad.MODIFICAR(USUARIO, "LIQUIDACION IVA", "ARCHIVOS", "CUITS") = False Then Exit Sub

        If dg.CurrentRow Is Nothing Then
            MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        With frmArchivos_admin_cuits_grabar
            .registro = Convert.ToInt32(dg.CurrentRow.Cells("dgcRegistro").Value)
            .ShowDialog()

            If .cancelado = False Then
                'Reinsertamos nuevamente al DataTable
                dtCUITS.Rows.Remove(dtCUITS.Rows.Find(.registro))
                ' The old row was removed just before. Without that, importing the fresh copy
                ' would clash on the primary key.
                Using oConn As New Data.SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    oConn.Open()
                    Using daEmpresas As New Data.SqlClient.SqlDataAdapter(SQLSelectEmpresas & " WHERE REGISTRO = " & CStr(.registro), oConn)
                        Dim dt As New DataTable
                        daEmpresas.Fill(dt)
                        dtCUITS.ImportRow(dt.Rows.Item(0))
                        'Buscamos el elemento y nos posicionamos en el mismo
                        bsEmpresas.Position = bsEmpresas.Find("REGISTRO", .registro)

                        MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End Using
                End Using
            End If
            .Dispose()
        End With
    End Sub

    Private Sub BorrarToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrarToolStripButton3.Click
        If oSeguridad.BORRAR(USUARIO, "LIQUIDACION IVA", "ARCHIVOS", "CUITS") = False Then Exit Sub

        If dg.CurrentRow Is Nothing Then
            MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        MessageBox.Show("Ha seleccionado borrar una CUIT. En su lugar considere la posibilidad y conveniencia de Desactivarla.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Dim vResp As DialogResult
        vResp = MessageBox.Show("Borrar una CUIT implica perder todos sus configuraciones y movimientos tales como facturas, recibos, y toda otra inforamción que él contenga. " & vbNewLine & vbNewLine & _
                        "Está seguro que desea borrar la empresa de la base de datos?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

        ' The default button is No, and any answer other than No goes ahead with the delete.
        If vResp = Windows.Forms.DialogResult.No Then Exit Sub

        Cursor = Cursors.WaitCursor

        Try
            ' The selected records are read before any row goes: removing the current row makes the
            ' grid select the one that takes its place.
            For Each vRegistro As Integer In (From fila As DataGridViewRow In dg.SelectedRows Select Convert.ToInt32(fila.Cells("dgcRegistro").Value)).ToList()

                Using oConn As New Data.SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    ' Each CUIT is deleted in its own transaction. If one fails, the loop stops,
                    ' and the rows already deleted stay committed.
                    oConn.Open()
                    Dim oTrn As SqlClient.SqlTransaction
                    oTrn = oConn.BeginTransaction

                    oTABLA_CUIT.DELETE(oTrn, vRegistro)

                    oTrn.Commit()
                End Using

                ' Removed from the bound table, as Desactivar does, so the grid drops the row.
                dtCUITS.Rows.Remove(dtCUITS.Rows.Find(vRegistro))
            Next
            ' None stays selected once all are gone. (DataTable.AcceptChanges would select the current
            ' row again, and nothing is left for it to drop.)
            dg.ClearSelection()
        Catch ex As Exception
            MostrarExepcion("Error al borrar registros.", "ARCHIVOS > CUITS > Borrar", ex, "")
        End Try

        ' Reset after the Try, so an error still restores the cursor.
        Cursor = Cursors.Default
        ' If an error stopped the loop, rows are still selected, so the success message is not
        ' shown.
        If dg.SelectedRows.Count = 0 Then
            MessageBox.Show("La CUIT y todo su contenido ha sido eliminada.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub DesactivarToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DesactivarToolStripButton4.Click
        If oSeguridad.MODIFICAR(USUARIO, "LIQUIDACION IVA", "ARCHIVOS", "CUITS") = False Then Exit Sub

        If dg.CurrentRow Is Nothing Then
            MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        MessageBox.Show("Ha seleccionado desactivar una CUIT.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Dim vResp As DialogResult
        vResp = MessageBox.Show("Desactivar una CUIT implica que ya no la va a utilizar y es solo a los efectos de mejorar la presentación de la lista de CUITs." & vbNewLine & vbNewLine & _
                "Está seguro que desea ocultar la empresa de la base de datos?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

        If vResp = Windows.Forms.DialogResult.No Then Exit Sub

        ' Unlike Borrar, only the current row is deactivated, even when several are selected.
        Dim vRegistro As Integer = Convert.ToInt32(dg.CurrentRow.Cells("dgcRegistro").Value)

        'Hacemos el UPDATE en la tabla
        oTABLA_CUIT.UPDATE_DESACTIVAR(vRegistro)

        'Reinsertamos nuevamente al DataTable
        dtCUITS.Rows.Remove(dtCUITS.Rows.Find(vRegistro))

        MessageBox.Show("La empresa ha sido desactivada.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub CargarLogotipoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CargarLogotipoToolStripMenuItem.Click
        If dg.CurrentRow Is Nothing Then
            MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        With frmArchivos_parametros_logotipo
            ' The logo is tied to the internal record key, not to the CUIT text.
            .PARAMETRO_REGISTRO_CUIT = CInt(dg.CurrentRow.Cells("dgcRegistro").Value)
            .ShowDialog()
            .Dispose()
        End With

    End Sub

End Class
