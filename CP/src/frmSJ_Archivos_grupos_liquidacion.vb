Imports GalteMex
Imports Melrilia_Logger

Public Class frmSJ_Archivos_grupos_liquidacion
    Private dtREGISTROS As New DataTable
    Private bsREGISTROS As New BindingSource

    Public Sub New()

        InitializeComponent()

        ' Only members of SUPERVISORES see the creation, modification and user columns. All other
        ' users get those three columns hidden.
        If GalteMex.oSEGURIDAD_USUARIOS_GRUPOS.EXISTE(USUARIO, "SUPERVISORES") = True Then
            dgcF_ALTA.Visible = True
            dgcF_modi.Visible = True
            dgcUsuario.Visible = True
        Else
            dgcF_ALTA.Visible = False
            dgcF_modi.Visible = False
            dgcUsuario.Visible = False
        End If

        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Dim SQL As String = "SELECT * FROM SJ_TABLA_GRUPOS_LIQUIDACION WHERE REGISTRO_CUIT = @REGISTRO_CUIT"
            Using da As New SqlClient.SqlDataAdapter(SQL, cn)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                ' Fill leaves the loaded rows Unchanged, so the later AcceptChanges calls only
                ' settle the deletions made here.
                da.Fill(dtREGISTROS)

                bsREGISTROS.DataSource = dtREGISTROS
                ' Sorting on DESCRIPCION is what lets Find locate a row by its text after an
                ' insert or update.
                bsREGISTROS.Sort = "DESCRIPCION"

                dg.AutoGenerateColumns = False
                dg.DataSource = bsREGISTROS
            End Using
        End Using
    End Sub
    Private Sub frmSM_Archivos_tipos_liquidacion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
        Me.Top = 0
        Me.Left = 0
        ' The count is taken once the grid holds the rows loaded in the constructor.
        Totaliza()
    End Sub

    Private Sub frmSJ_Archivos_grupos_legajos_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub


    Private Sub Totaliza()
        ' Reports dg.Rows.Count, so it must be called after every change to the bound rows to stay
        ' current.
        RegistrosToolStripStatusLabel.Text = "REGISTROS: " & dg.Rows.Count
    End Sub
    Private Sub NuevoToolStripButton_Click(sender As Object, e As EventArgs) Handles NuevoToolStripButton.Click
        If TellaNo.oSeguridad.AGREGAR(USUARIO, "SUELDOS Y JORNALES", "ARCHIVOS", "GRUPOS DE LIQUIDACION") = True Then
            ' This refers to the default instance of the dialog form. The Dispose further down
            ' makes the next use build a fresh instance, with cancelado and parametro_descripcion
            ' at their initial values.
            With frmSJ_Archivos_grupos_liquidacion_grabar

                .ShowDialog()

                If .cancelado = False Then

                    Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                        cn.Open()
                        Dim tr As SqlClient.SqlTransaction

                        tr = cn.BeginTransaction()
                        GalteMex.oSJ_TABLA_GRUPOS_LIQUIDACION.INSERT(tr, .txtDescripcion.Text)
                        tr.Commit()
                    End Using

                    ' The inserted row is read back by CUIT and description rather than built
                    ' locally, so it carries every column the database filled in.
                    Dim SQL As String = "SELECT * FROM SJ_TABLA_GRUPOS_LIQUIDACION WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND DESCRIPCION = @DESCRIPCION"
                    Using da As New SqlClient.SqlDataAdapter(SQL, CADENA_CONEXION_SQLSERVER)
                        da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                        da.SelectCommand.Parameters.AddWithValue("@DESCRIPCION", .txtDescripcion.Text)
                        'DataSets del sistema
                        Dim dt As New DataTable
                        da.Fill(dt)

                        ' This assumes the select returned at least one row. ImportRow keeps the
                        ' Unchanged state, so the row does not appear as a pending insert.
                        dtREGISTROS.ImportRow(dt.Rows(0))

                        ' For example, if the new text sorts third, Find returns 2 and the new row
                        ' becomes current.
                        bsREGISTROS.Position = bsREGISTROS.Find("DESCRIPCION", .txtDescripcion.Text)
                        Totaliza()
                    End Using
                End If

                .Dispose()
            End With
        End If
    End Sub

    Private Sub BorrarToolStripButton_Click(sender As Object, e As EventArgs) Handles BorrarToolStripButton.Click
        If TellaNo.oSeguridad.BORRAR(USUARIO, "SUELDOS Y JORNALES", "ARCHIVOS", "GRUPOS DE LIQUIDACION") = True Then
            If dg.CurrentRow Is Nothing Then
                MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                Exit Sub
            End If
            ' The description is read before any check because every following step, including
            ' SELECT_COUNT and DELETE, is keyed on it.
            Dim descripcion = dg.CurrentRow.Cells("dgcDescripcion").Value.ToString

            If descripcion = "TODOS" Then
                MostrarError("No se puede eliminar, es un registro protegido por el Sistema.", "ARCHIVOS > GRUPOS DE LIQUIDACION > Borrar", "", Nothing)
                Exit Sub
            End If

            ' Deletion stops while SELECT_COUNT reports any row that still references this
            ' description.
            If GalteMex.oSJ_TABLA_LEGAJOS_GRUPOS_LIQUIDACION.SELECT_COUNT(descripcion) > 0 Then
                MostrarError("Se encontraron uno o más legajos relacionados.", "ARCHIVOS > GRUPOS DE LIQUIDACION > Borrar", "", Nothing)
                Exit Sub
            End If

            ' Button2 makes No the default, so pressing Enter does not delete the row.
            If MessageBox.Show("Ha seleccionado Borrar el registro. Está seguro?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                cn.Open()
                Dim tr As SqlClient.SqlTransaction = cn.BeginTransaction()
                GalteMex.oSJ_TABLA_GRUPOS_LIQUIDACION.DELETE(tr, dg.CurrentRow.Cells("dgcDescripcion").Value.ToString())
                tr.Commit()
            End Using

            dg.Rows.Remove(dg.CurrentRow)
            ' Removing the bound row leaves the DataRow marked Deleted. AcceptChanges then
            ' discards it for good.
            dtREGISTROS.AcceptChanges()
            Totaliza()

            MessageBox.Show("El registro se ha borrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If
    End Sub

    Private Sub ModificarToolStripButton_Click(sender As Object, e As EventArgs) Handles ModificarToolStripButton.Click
        If TellaNo.oSeguridad.MODIFICAR(USUARIO, "SUELDOS Y JORNALES", "ARCHIVOS", "GRUPOS DE LIQUIDACION") = True Then
            If dg.CurrentRow Is Nothing Then
                MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                Exit Sub
            End If

            ' The description is taken from the first cell by position, so that column must stay
            ' first in dg.
            Dim DESCRIPCION = dg.CurrentRow.Cells(0).Value.ToString

            If DESCRIPCION = "TODOS" Then
                MostrarError("No se puede modificar, es un registro protegido por el Sistema.", "ARCHIVOS > GRUPOS DE LIQUIDACION > Borrar", "", Nothing)
                Exit Sub
            End If

            With frmSJ_Archivos_grupos_liquidacion_grabar
                .parametro_descripcion = DESCRIPCION
                .ShowDialog()

                If .cancelado = False Then
                    Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                        cn.Open()
                        Dim tr As SqlClient.SqlTransaction

                        tr = cn.BeginTransaction()
                        ' The old description identifies the row, and the text from the dialog
                        ' becomes its new value.
                        GalteMex.oSJ_TABLA_GRUPOS_LIQUIDACION.UPDATE(tr, DESCRIPCION, .txtDescripcion.Text)
                        tr.Commit()
                    End Using

                    ' The old row is dropped once the update is committed. The renamed row read
                    ' back below takes its place in sorted order.
                    dg.Rows.Remove(dg.CurrentRow)
                    ' AcceptChanges commits the pending removal before the renamed row is
                    ' imported.
                    dtREGISTROS.AcceptChanges()

                    '--------------------------------------------------------
                    Using da As New SqlClient.SqlDataAdapter("SELECT * FROM SJ_TABLA_GRUPOS_LIQUIDACION WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND DESCRIPCION = @DESCRIPCION", CADENA_CONEXION_SQLSERVER)
                        da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                        da.SelectCommand.Parameters.AddWithValue("@DESCRIPCION", .txtDescripcion.Text)
                        'DataSets del sistema
                        Dim dt As New DataTable

                        da.Fill(dt)

                        ' One row was removed and one is imported, so the total stays the same and
                        ' Totaliza is not called again.
                        dtREGISTROS.ImportRow(dt.Rows(0))

                        bsREGISTROS.Position = bsREGISTROS.Find("DESCRIPCION", .txtDescripcion.Text)
                    End Using
                    '--------------------------------------------------------
                    MessageBox.Show("El registro se ha grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

                .Dispose()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Closes the form, the same as pressing Escape in the KeyDown handler.
    ''' </summary>
    Private Sub SalirToolStripButton_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

End Class
