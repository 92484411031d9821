' Maintains the SJ_TABLA_CONVENIOS table from a grid window. The constructor loads every row into
' a local DataTable, which a sorted BindingSource feeds to dg1. The new and modify buttons collect
' values through the frmSJ_Archivos_convenios_grabar dialog and write them to the database inside
' a committed transaction. They then fetch the stored row and merge it into the local table, so
' the grid changes without a full reload. Delete is refused while categories still reference the
' selected code.
Imports System.Data.SqlClient
Imports GalteMex
Imports TellaNo
Public Class frmSJ_Archivos_convenios

    ''' <summary>
    ''' Local copy of the table; every grid change below is made on this copy after the database
    ''' write succeeds.
    ''' </summary>
    Private dtTABLA_CONVENIOS As New DataTable
    ''' <summary>
    ''' Sorted by CODIGO, so rows imported later appear in code order rather than at the end.
    ''' </summary>
    Private bsTABLA_CONVENIOS As New BindingSource

    Private Sub frmSM_Archivos_convenios_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '-------------------------------------------------------------------------
        Me.WindowState = FormWindowState.Maximized
        ' Runs in Load rather than in the constructor, after the binding set up in New has
        ' produced the grid rows.
        TOTALIZA()

    End Sub
    Public Sub New()

        ' Llamada necesaria para diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

        If oSEGURIDAD_USUARIOS_GRUPOS.EXISTE(USUARIO, "SUPERVISORES") = True Then
            dgcF_alta.Visible = True
            dgcF_modi.Visible = True
            dgcUsuario.Visible = True
        Else
            dgcF_alta.Visible = False
            dgcF_modi.Visible = False
            dgcUsuario.Visible = False
        End If

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)

            '-------------------------------------------------------------------------------------------------
            cn.Open()
            Dim consulta As String = "SELECT * FROM SJ_TABLA_CONVENIOS"
            '-------------------------------------------------------------------------------------------------
            Using da As New SqlDataAdapter(consulta, cn)

                da.Fill(dtTABLA_CONVENIOS)

                bsTABLA_CONVENIOS.DataSource = dtTABLA_CONVENIOS
                bsTABLA_CONVENIOS.Sort = "CODIGO"

                '-------------------------------------------------------------------------------------------------
                dg1.AutoGenerateColumns = False
                dg1.DataSource = bsTABLA_CONVENIOS
            End Using
        End Using
    End Sub

    Private Sub frmSJ_Archivos_convenios_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Escape follows the same path as the exit button and closes the form.
        If e.KeyCode = Keys.Escape Then
            SalirToolStripButton_Click(sender, e)
        End If
    End Sub

    Private Sub TOTALIZA()
        ' Counts grid rows, which reflect the BindingSource view of the local table.
        RegistrosToolStripStatusLabel.Text = "REGISTROS: " & dg1.Rows.Count
    End Sub

    Private Sub NuevoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoToolStripButton.Click

        ' Stops silently when the user lacks add permission; any message is left to oSeguridad.
        If oSeguridad.AGREGAR(USUARIO, "SUELDOS Y JORNALES", "ARCHIVOS", "CONVENIOS") = False Then Exit Sub

        '------------------------------------------------------------------------------------------------------------------------------

        With frmSJ_Archivos_convenios_grabar
            .ShowDialog()

            ' CANCELADO is read from the dialog after it closes; only a confirmed dialog leads to
            ' a database write.
            If .CANCELADO = False Then

                Using cn1 As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cn1.Open()
                    Dim tr1 As SqlTransaction

                    tr1 = cn1.BeginTransaction
                    'Actualiza DB------------------------------------------------------------------------------------------------
                    oSJ_TABLA_CONVENIOS.INSERT(tr1, Integer.Parse(.txtCodigo.Text), .txtDescripcion.Text, .txtSICOSS_Unidad_tiempo.SelectedIndex)
                    '------------------------------------------------------------------------------------------------------------
                    tr1.Commit()
                End Using

                Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cn.Open()
                    Dim consulta As String = "SELECT * FROM SJ_TABLA_CONVENIOS WHERE CODIGO = @CODIGO"

                    Using da As New SqlDataAdapter(consulta, cn)
                        da.SelectCommand.Parameters.AddWithValue("@CODIGO", Integer.Parse(.txtCodigo.Text))

                        Dim dt1 As New DataTable
                        da.Fill(dt1)

                        ' Assumes the row just inserted is returned at index 0. ImportRow adds it
                        ' to the local table, and the BindingSource sort places it by code.
                        dtTABLA_CONVENIOS.ImportRow(dt1.Rows(0))

                        ' Moves the grid selection to the new code, for example 12, so the
                        ' inserted row is current.
                        bsTABLA_CONVENIOS.Position = bsTABLA_CONVENIOS.Find("CODIGO", .txtCodigo.Text)
                        TOTALIZA()

                    End Using
                End Using
                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            ' Disposes the dialog instance so the next use starts with empty fields.
            .Dispose()
        End With

    End Sub

    Private Sub BorrarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrarToolStripButton.Click

        If oSeguridad.BORRAR(USUARIO, "SUELDOS Y JORNALES", "ARCHIVOS", "CONVENIOS") = False Then Exit Sub

        If dg1.CurrentRow Is Nothing Then
            MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        '----------------------------------------------------------------------------------------------------------------------------
        If oSJ_TABLA_CATEGORIAS.CALCULAR_COUNT_CODIGO_CONVENIO(dg1.CurrentRow.Cells("dgcCodigo").Value) > 0 Then
            MessageBox.Show("No puede eliminar el registro porque existen categorias que están vinculados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        '------------------------------------------------------------------------------------------------------------------------------
        If MessageBox.Show("Ha seleccionado Borrar el registro. Está seguro?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        '------------------------------------------------------------------------------------------------------------------------------
        oSJ_TABLA_CONVENIOS.DELETE(dg1.CurrentRow.Cells("dgcCodigo").Value)
        '------------------------------------------------------------------------------------------------------------------------------

        dg1.Rows.Remove(dg1.CurrentRow)
        ' AcceptChanges makes the row removed from the grid final in the local table, so it is not
        ' kept as a pending deletion.
        dtTABLA_CONVENIOS.AcceptChanges()
        TOTALIZA()

        MessageBox.Show("El registro se ha borrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    Private Sub ModificarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModificarToolStripButton.Click

        If oSeguridad.MODIFICAR(USUARIO, "SUELDOS Y JORNALES", "ARCHIVOS", "CONVENIOS") = False Then Exit Sub

        If dg1.CurrentRow Is Nothing Then
            MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        With frmSJ_Archivos_convenios_grabar
            ' Locates the local DataRow for the selected code; the code value is concatenated into
            ' the filter expression.
            Dim row As DataRow = dtTABLA_CONVENIOS.Select("CODIGO = " & dg1.CurrentRow.Cells("dgcCodigo").Value.ToString)(0)

            ' Tells the dialog which convenio to edit before it is shown.
            .PARAMETRO_CODIGO = row.Item("CODIGO")

            .ShowDialog()

            If .CANCELADO = False Then

                Using cn1 As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cn1.Open()
                    Dim tr1 As SqlTransaction

                    tr1 = cn1.BeginTransaction
                    'Actualiza DB------------------------------------------------------------------------------------------------
                    Call oSJ_TABLA_CONVENIOS.UPDATE(tr1, Integer.Parse(.txtCodigo.Text), .txtDescripcion.Text, .txtSICOSS_Unidad_tiempo.SelectedIndex)
                    '------------------------------------------------------------------------------------------------------------
                    tr1.Commit()
                End Using

                ' Drops the stale local row, then re-imports the stored version. This leaves the
                ' row count unchanged, so TOTALIZA is not called here.
                dg1.Rows.Remove(dg1.CurrentRow)
                dtTABLA_CONVENIOS.AcceptChanges()

                Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cn.Open()
                    Dim consulta As String = "SELECT * FROM SJ_TABLA_CONVENIOS WHERE CODIGO = @CODIGO"

                    Using da As New SqlDataAdapter(consulta, cn)
                        da.SelectCommand.Parameters.AddWithValue("@CODIGO", Integer.Parse(.txtCodigo.Text))

                        Dim dt1 As New DataTable
                        da.Fill(dt1)

                        dtTABLA_CONVENIOS.ImportRow(dt1.Rows(0))

                        ' Reselects the edited row after the re-import, because the sort may have
                        ' moved it.
                        bsTABLA_CONVENIOS.Position = bsTABLA_CONVENIOS.Find("CODIGO", .txtCodigo.Text)

                    End Using
                End Using
            End If
            .Dispose()
        End With

    End Sub

    Private Sub SalirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click
        ' Both exit controls end in the same Close call.
        cmdSalir_Click(sender, e)
    End Sub


    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

End Class
