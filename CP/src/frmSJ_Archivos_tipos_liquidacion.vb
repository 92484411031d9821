' Maintains a table of settlement types: the constructor loads every row from SQL Server into a
' DataTable that feeds the grid through a sorted BindingSource. The new and modify buttons open a
' shared edit dialog and write its values inside a transaction. They then re-query the single
' affected row by description and import it into the local table, so the grid matches the database
' without a full reload. Delete removes the row in the database first, then from the grid. Each
' action first checks the user's permission for this module.
Imports System.Data.SqlClient

Imports GalteMex
Imports GalteMex.mSJ_TIPOS
Imports TellaNo

Public Class frmSJ_Archivos_tipos_liquidacion
   ''' <summary>
   ''' In-memory copy of the table; inserts, updates and deletes patch it directly after each
   ''' database write.
   ''' </summary>
   Dim dtTABLA As New DataTable
   ''' <summary>
   ''' Sits between dtTABLA and the grid, supplying the DESCRIPCION sort and the Find used to
   ''' reselect rows.
   ''' </summary>
   Dim bsTABLA As New BindingSource

    Public Sub New()
        InitializeComponent()

        ' The creation date, modification date and user columns are shown only to members of the
        ' supervisor group.
        If oSEGURIDAD_USUARIOS_GRUPOS.EXISTE(USUARIO, "SUPERVISORES") Then
            dgcF_alta.Visible = True
            dgcF_modi.Visible = True
            dgcUsuario.Visible = True
        Else
            dgcF_alta.Visible = False
            dgcF_modi.Visible = False
            dgcUsuario.Visible = False
        End If

        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            cn.Open()

            Dim cSQL As String

            cSQL = oSJ_TABLA_GLOBAL_TIPOS_LIQUIDACION.SQL_SELECT

            Using da As New SqlDataAdapter(cSQL, cn)
                da.Fill(dtTABLA)

                bsTABLA.DataSource = dtTABLA
                ' Because the view is sorted, rows imported later take their alphabetical place
                ' and Find still returns the correct view index.
                bsTABLA.Sort = "DESCRIPCION"

                ' Only the designer-defined columns appear; each binds to its DataTable field by
                ' property name.
                dg.AutoGenerateColumns = False
                dg.DataSource = bsTABLA
            End Using
        End Using
    End Sub

    Private Sub frmSM_Archivos_tipos_liquidacion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized

        ' The label shows the grid's row count, so it is refreshed after every insert or delete.
        TOTALIZA()
    End Sub

    Private Sub frmSJ_Archivos_grupos_conceptos_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape reuses the exit button's handler, so both paths close the form the same way.
            SalirToolStripButton_Click(sender, e)
        End If
    End Sub

    Private Sub TOTALIZA()
        RegistrosToolStripStatusLabel.Text = "REGISTROS: " & dg.Rows.Count
    End Sub

    Private Sub NuevoToolStripButton_Click(sender As Object, e As EventArgs) Handles NuevoToolStripButton.Click
        If Not oSeguridad.AGREGAR(USUARIO, "SUELDOS Y JORNALES", "ARCHIVOS", "TIPOS DE LIQUIDACION") Then
            Exit Sub
        End If

        ' This uses the dialog's default instance; after the Dispose below, the next access
        ' creates a fresh one with empty fields.
        With frmSJ_Archivos_tipos_liquidacion_grabar

            .ShowDialog()

            If Not .cancelado Then
                Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cn.Open()
                    ' If INSERT throws, Commit is never reached and disposing the connection rolls
                    ' the work back.
                    Dim tr As SqlTransaction = cn.BeginTransaction

                    oSJ_TABLA_GLOBAL_TIPOS_LIQUIDACION.INSERT(tr,
                                                                  .txtDescripcion.Text,
                                                                  .txtClase.SelectedIndex,
                                                                  .chkLicencias.Checked,
                                                               .txtTipo_periodo_lsd.SelectedValue)

                    tr.Commit()

                    ' The new row is read back with a parameterized filter to pick up any values
                    ' the database fills in; the first match is imported.
                    Dim cSQL = oSJ_TABLA_GLOBAL_TIPOS_LIQUIDACION.SQL_SELECT & " WHERE DESCRIPCION = @DESCRIPCION"

                    Using da As New SqlDataAdapter(cSQL, cn)
                        da.SelectCommand.Parameters.AddWithValue("@DESCRIPCION", .txtDescripcion.Text)

                        Dim dtAUX As New DataTable

                        da.Fill(dtAUX)

                        dtTABLA.ImportRow(dtAUX.Rows(0))

                        ' Find returns the row's index in the sorted view, and setting Position
                        ' moves the grid selection onto it.
                        bsTABLA.Position = bsTABLA.Find("DESCRIPCION", .txtDescripcion.Text)

                        TOTALIZA()
                    End Using
                End Using

                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            .Dispose()
            .Close()
        End With
    End Sub

    Private Sub BorrarToolStripButton_Click(sender As Object, e As EventArgs) Handles BorrarToolStripButton.Click
        If Not oSeguridad.BORRAR(USUARIO, "SUELDOS Y JORNALES", "ARCHIVOS", "TIPOS DE LIQUIDACION") Then
            Exit Sub
        End If

        If dg.CurrentRow Is Nothing Then
            MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Exit Sub
        End If

        If MessageBox.Show("Ha seleccionado Borrar el registro. Está seguro?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Dim tr As SqlTransaction = cn.BeginTransaction

            ' The description in the selected grid row is the only value that identifies the
            ' record to delete.
            oSJ_TABLA_GLOBAL_TIPOS_LIQUIDACION.DELETE(tr, dg.CurrentRow.Cells("dgcDescripcion").Value.ToString)

            tr.Commit()
        End Using

        ' Removing the grid row deletes the bound DataRow; AcceptChanges then drops it from
        ' dtTABLA so no pending deletion remains.
        dg.Rows.Remove(dg.CurrentRow)

        dtTABLA.AcceptChanges()

        TOTALIZA()

        MessageBox.Show("El registro se ha borrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    Private Sub ModificarToolStripButton_Click(sender As Object, e As EventArgs) Handles ModificarToolStripButton.Click
        If Not oSeguridad.MODIFICAR(USUARIO, "SUELDOS Y JORNALES", "ARCHIVOS", "TIPOS DE LIQUIDACION") Then
            Exit Sub
        End If

        If dg.CurrentRow Is Nothing Then
            MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Exit Sub
        End If

        With frmSJ_Archivos_tipos_liquidacion_grabar

            Dim dr() As DataRow

            ' Single quotes are doubled for the filter expression, so a value such as O'Neil
            ' becomes 'O''Neil'.
            dr = dtTABLA.Select("DESCRIPCION = '" & dg.CurrentRow.Cells("dgcDescripcion").Value.ToString.Replace("'", "''") & "'")

            ' The dialog receives the selected description before it is shown.
            .parametro_descripcion = dr(0)("descripcion").ToString

            .ShowDialog()

            If Not .cancelado Then
                Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cn.Open()

                    Dim tr As SqlTransaction = cn.BeginTransaction

                    ' The dialog's description is passed as the first value; no separate original
                    ' description is sent.
                    oSJ_TABLA_GLOBAL_TIPOS_LIQUIDACION.UPDATE(tr, .txtDescripcion.Text,
                                                               .txtClase.SelectedIndex,
                                                               .chkLicencias.Checked,
                                                               .txtTipo_periodo_lsd.SelectedValue)
                    tr.Commit()

                    ' The old row is removed and the refreshed row is imported, so the sort places
                    ' it again even if its description changed.
                    dg.Rows.Remove(dg.CurrentRow)

                    dtTABLA.AcceptChanges()

                    Using da As New SqlDataAdapter(oSJ_TABLA_GLOBAL_TIPOS_LIQUIDACION.SQL_SELECT & " WHERE DESCRIPCION = @DESCRIPCION", cn)
                        da.SelectCommand.Parameters.AddWithValue("@DESCRIPCION", .txtDescripcion.Text)

                        Dim dtAUXILIAR As New DataTable

                        da.Fill(dtAUXILIAR)
                        dtTABLA.ImportRow(dtAUXILIAR.Rows(0))

                        ' The selection moves back to the updated row in its new sorted position.
                        bsTABLA.Position = bsTABLA.Find("DESCRIPCION", .txtDescripcion.Text)
                    End Using
                End Using

                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            .Dispose()
            .Close()
        End With
    End Sub

    Private Sub SalirToolStripButton_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub


End Class
