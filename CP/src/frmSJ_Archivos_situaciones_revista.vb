' Shows every situation record in a grid and lets permitted users add, edit or delete them. The
' constructor loads all rows from oSJ_TABLA_GLOBAL_SITUACIONES_REVISTA.SQL into dtTABLA, which
' bsTABLA sorts and binds to dg1. After an insert or update, the saved row is read back with "
' WHERE CODIGO = n" and imported into dtTABLA, so the grid shows database values without a full
' reload. Add and edit go through the frmSJ_Archivos_situaciones_revista_grabar dialog, whose
' CANCELADO and txtDescripcion are read once it closes.
Imports GalteMex
Imports TellaNo

Public Class frmSJ_Archivos_situaciones_revista
    ''' <summary>
    ''' Holds the rows shown in the grid; the constructor fills it and Nuevo and Modificar import
    ''' rows back into it.
    ''' </summary>
    Private dtTABLA As New DataTable
    ''' <summary>
    ''' Sits between dtTABLA and dg1; its Sort on CODIGO is also the column that Find searches to
    ''' move the selection.
    ''' </summary>
    Private bsTABLA As New BindingSource

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

        If oSEGURIDAD_USUARIOS_GRUPOS.EXISTE(USUARIO, "SUPERVISORES") Then

            ' These three columns are visible only to members of SUPERVISORES; for everyone else
            ' they are hidden.
            dgcF_ALTA.Visible = True
            dgcF_MODI.Visible = True
            dgcUsuario.Visible = True

        Else

            dgcF_ALTA.Visible = False
            dgcF_MODI.Visible = False
            dgcUsuario.Visible = False

        End If

        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            cn.Open()

            ' Base query text; Nuevo and Modificar append a WHERE clause to this same text to
            ' reread one row.
            Dim SQL As String = oSJ_TABLA_GLOBAL_SITUACIONES_REVISTA.SQL

            Using da As New SqlClient.SqlDataAdapter(SQL, cn)

                da.Fill(dtTABLA)

                bsTABLA.DataSource = dtTABLA
                ' Sorting by CODIGO keeps the grid in code order, so an imported row appears in
                ' its sorted place.
                bsTABLA.Sort = "CODIGO"

                ' With auto-generation off, the grid shows only its designer columns, such as
                ' dgcCodigo.
                dg1.AutoGenerateColumns = False
                dg1.DataSource = bsTABLA

            End Using
        End Using
    End Sub

    Private Sub frmSM_Archivos_situaciones_revista_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        WindowState = FormWindowState.Maximized

    End Sub

    Private Sub frmSJ_Archivos_situaciones_revista_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Escape closes the form through the same handler as the exit button.
        If e.KeyCode = Keys.Escape Then

            SalirToolStripButton_Click(sender, e)

        End If

    End Sub

    Private Sub Totaliza()

        ' The count is taken from the grid's rows, not from dtTABLA.
        RegistrosToolStripStatusLabel.Text = "REGISTROS: " & dg1.Rows.Count

    End Sub

    Private Sub NuevoToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles NuevoToolStripButton.Click

        ' The add runs only when this permission check returns True; otherwise nothing happens.
        If oSeguridad.AGREGAR(USUARIO, "SUELDOS Y JORNALES", "ARCHIVOS", "SITUACIONES DE REVISTA") Then

            With frmSJ_Archivos_situaciones_revista_grabar

                .ShowDialog()

                If .CANCELADO = False Then

                    Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

                        cn.Open()

                        ' The transaction is passed to INSERT, which returns the new CODIGO. It is
                        ' committed before the reread so the SELECT on this connection sees the
                        ' row.
                        Dim tr As SqlClient.SqlTransaction = cn.BeginTransaction

                        Dim CODIGO As Int16 = oSJ_TABLA_GLOBAL_SITUACIONES_REVISTA.INSERT(tr, .txtDescripcion.Text)

                        tr.Commit()

                        ' For example, if INSERT returns 7, the query ends in " WHERE CODIGO = 7".
                        Dim SQL As String = oSJ_TABLA_GLOBAL_SITUACIONES_REVISTA.SQL & " WHERE " & _
                                            "CODIGO = " & CODIGO

                        Using da As New SqlClient.SqlDataAdapter(SQL, cn)

                            Dim dt As New DataTable
                            da.Fill(dt)

                            ' ImportRow copies the fetched row into dtTABLA, and Find then makes
                            ' it the current grid row.
                            dtTABLA.ImportRow(dt.Rows(0))
                            bsTABLA.Position = bsTABLA.Find("CODIGO", CODIGO)

                            Totaliza()

                        End Using
                    End Using

                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                End If

                ' Disposing the default instance means the next use of the dialog gets a new form,
                ' so no values carry over.
                .Dispose()

            End With
        End If
    End Sub

    Private Sub BorrarToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles BorrarToolStripButton.Click

        If oSeguridad.BORRAR(USUARIO, "SUELDOS Y JORNALES", "ARCHIVOS", "SITUACIONES DE REVISTA") Then

            If dg1.CurrentRow Is Nothing Then

                MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Else

                ' verifica si existe un registro dependiente en la tabla LEGAJOS

                If oSJ_TABLA_LEGAJOS.SELECT_COUNT_CODIGO_SITUACION(dg1.CurrentRow.Cells("dgcCodigo").Value, False) > 0 Then

                    MessageBox.Show("No puede eliminar el registro porque existen legajos que están vinculados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)

                Else

                    ' No existen registro dependientes en LEGAJOS. Borra el registro y lo quita del DataGridView

                    If MessageBox.Show("Ha seleccionado Borrar el registro. Está seguro?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then

                    Else

                        ' Nothing is passed as the transaction, so the delete runs on its own. The
                        ' key is read from the dgcCodigo cell.
                        oSJ_TABLA_GLOBAL_SITUACIONES_REVISTA.DELETE(Nothing, dg1.CurrentRow.Cells("dgcCodigo").Value)

                        ' Removing the grid row also removes it from the bound table, so no reload
                        ' is needed.
                        dg1.Rows.Remove(dg1.CurrentRow)

                        MessageBox.Show("El registro se ha borrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    End If

                End If

            End If

        End If

    End Sub

    Private Sub ModificarToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles ModificarToolStripButton.Click

        If oSeguridad.MODIFICAR(USUARIO, "SUELDOS Y JORNALES", "ARCHIVOS", "SITUACIONES DE REVISTA") Then

            If dg1.CurrentRow Is Nothing Then

                MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Else

                With frmSJ_Archivos_situaciones_revista_grabar

                    ' Busca el código en el dtTABLA 

                    Dim dr As DataRow = dtTABLA.Select("CODIGO = " & dg1.CurrentRow.Cells("dgcCodigo").Value.ToString)(0)

                    ' The code is given to the dialog before it opens and is read back afterward
                    ' for the UPDATE and the reread.
                    .PARAMETRO_CODIGO = dr.Item("CODIGO")

                    .ShowDialog()

                    If .CANCELADO = False Then

                        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

                            cn.Open()

                            Dim tr As SqlClient.SqlTransaction = cn.BeginTransaction

                            ' Saves the new description under the same code inside the
                            ' transaction, which is committed next.
                            oSJ_TABLA_GLOBAL_SITUACIONES_REVISTA.UPDATE(tr, .PARAMETRO_CODIGO, .txtDescripcion.Text)

                            tr.Commit()

                            ' The old row is dropped from the grid, and AcceptChanges removes it
                            ' from dtTABLA. The reread copy is then the only row with that code.
                            dg1.Rows.Remove(dg1.CurrentRow)
                            dtTABLA.AcceptChanges()

                            Dim SQL As String = oSJ_TABLA_GLOBAL_SITUACIONES_REVISTA.SQL & " WHERE CODIGO = " & .PARAMETRO_CODIGO

                            Using da As New SqlClient.SqlDataAdapter(SQL, cn)

                                Dim dt As New DataTable
                                da.Fill(dt)

                                dtTABLA.ImportRow(dt.Rows(0))
                                ' Selects the refreshed row in its sorted position.
                                bsTABLA.Position = bsTABLA.Find("CODIGO", .PARAMETRO_CODIGO)

                            End Using

                            MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                        End Using
                    End If

                    ' Same disposal as in Nuevo, so the next edit starts with a new form.
                    .Dispose()

                End With
            End If
        End If

    End Sub

    Private Sub SalirToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles SalirToolStripButton.Click

        ' Shared by the exit button and the Escape key.
        Me.Close()

    End Sub

End Class
