' Shows the accreditation lists stored for the current REGISTRO_CUIT in a grid and lets the user
' add, edit and delete them. The constructor fills dtTABLA once and binds it through bsTABLA,
' sorted by CODIGO, to dg1. Adding and editing both open the shared grabar dialog, read the code
' and description back from its text boxes, and write them in a transaction. They then re-read the
' saved row and import it into dtTABLA, so the grid shows the stored values. Deleting is refused
' while Legajos records still reference the code, and TOTALIZA refreshes the row count after each
' change.
Imports System.Data
Imports System.Data.SqlClient
Imports GalteMex
Imports Melrilia_Logger

Public Class frmSJ_Archivos_listas_acreditacion
    ''' <summary>
    ''' Rows for the current REGISTRO_CUIT; add and edit import refreshed rows here, so it stays the
    ''' grid's only data.
    ''' </summary>
    Private dtTABLA As New DataTable
    ''' <summary>
    ''' Keeps the rows ordered by CODIGO and lets Find move the grid cursor to a given code.
    ''' </summary>
    Private bsTABLA As New BindingSource

    Private Sub frmSM_Archivos_listas_acreditacion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub frmSJ_Archivos_listas_acreditacion_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' Escape takes the same closing path as the exit button.
        If e.KeyCode = Keys.Escape Then
            Me.SalirToolStripButton_Click(sender, e)

        End If
    End Sub

    Public Sub New()
        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        If oSEGURIDAD_USUARIOS_GRUPOS.EXISTE(USUARIO, "SUPERVISORES") = True Then
            Me.dgcF_ALTA.Visible = True
            Me.dgcF_MODI.Visible = True
            Me.dgcUSUARIO.Visible = True
        Else
            Me.dgcF_ALTA.Visible = False
            Me.dgcF_MODI.Visible = False
            Me.dgcUSUARIO.Visible = False
        End If

        Using CON As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            CON.Open()
            Dim SQL As String = "SELECT * FROM SJ_TABLA_LISTAS_ACREDITACION WHERE REGISTRO_CUIT = @REGISTRO_CUIT"
            Using DAP As New SqlDataAdapter(SQL, CON)
                DAP.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                DAP.Fill(dtTABLA)
                bsTABLA.DataSource = dtTABLA
                bsTABLA.Sort = "CODIGO"
                ' With auto-generation off, only the columns defined on dg1 appear; extra columns
                ' returned by SELECT * stay in the table unseen.
                dg1.AutoGenerateColumns = False
                dg1.DataSource = bsTABLA

            End Using
        End Using

        Call TOTALIZA()
    End Sub

    Private Sub TOTALIZA()
        ' Counts grid rows, so 12 loaded rows show "REGISTROS: 12".
        RegistrosToolStripStatusLabel.Text = "REGISTROS: " & dg1.Rows.Count
    End Sub

    Private Sub NuevoToolStripButton_Click(sender As Object, e As EventArgs) Handles NuevoToolStripButton.Click
        ' Without the add permission the click does nothing and shows no message.
        If TellaNo.oSeguridad.AGREGAR(USUARIO, "SUELDOS Y JORNALES", "ARCHIVOS", "LISTAS DE ACREDITACION") = True Then
            With frmSJ_Archivos_listas_acreditacion_grabar
                .ShowDialog()
                ' The dialog's text boxes are read after it closes, which is why Dispose waits
                ' until the end of the block.
                If .CANCELADO = False Then
                    Using CON As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                        CON.Open()
                        ' If INSERT throws, Commit is skipped and disposing the connection leaves
                        ' the insert uncommitted.
                        Dim TRANS As SqlTransaction = CON.BeginTransaction
                        ' Short.Parse throws on text that is not a whole number from -32768 to
                        ' 32767.
                        oSJ_TABLA_LISTAS_ACREDITACION.INSERT(TRANS, Short.Parse(.txtCodigo.Text), .txtDescripcion.Text)
                        TRANS.Commit()
                    End Using


                    ' Re-reading the saved row brings in every stored column, including ones the
                    ' dialog does not set.
                    Using CON As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                        CON.Open()
                        Dim SQL As String = "SELECT * FROM SJ_TABLA_LISTAS_ACREDITACION WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO"
                        Using DAP As New SqlDataAdapter(SQL, CON)
                            DAP.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                            DAP.SelectCommand.Parameters.AddWithValue("@CODIGO", Short.Parse(.txtCodigo.Text))
                            Dim DT As New DataTable
                            DAP.Fill(DT)
                            ' Rows(0) expects the read to find the row just saved; an empty result
                            ' throws.
                            dtTABLA.ImportRow(DT.Rows(0))
                            ' Moves the selection to the saved code, so after saving code 15 the
                            ' cursor lands on that row.
                            bsTABLA.Position = bsTABLA.Find("CODIGO", .txtCodigo.Text)
                            Call TOTALIZA()
                        End Using

                    End Using
                    Call TOTALIZA()

                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                End If
                .Dispose()
            End With
        End If

    End Sub

    Private Sub BorrarToolStripButton_Click(sender As Object, e As EventArgs) Handles BorrarToolStripButton.Click
        If TellaNo.oSeguridad.BORRAR(USUARIO, "SUELDOS Y JORNALES", "ARCHIVOS", "LISTAS DE ACREDITACION") = True Then

            If dg1.CurrentRow Is Nothing Then
                MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' The code comes from the selected row's dgcCodigo cell and is used for both the
            ' reference check and the delete.
            Dim PARAMETRO_CODIGO As Short = CShort(dg1.CurrentRow.Cells("dgcCodigo").Value)

            ' Any Legajos reference stops the delete before the user is asked to confirm.
            If oSJ_TABLA_LEGAJOS.SELECT_COUNT_LISTA_ACTEDITACION(PARAMETRO_CODIGO) > 0 Then
                MostrarError("Se encontraron referenicias en registros de Legajos.", "ARCHIVOS > LISTAS DE ACREDITACION > Borrar", "", Nothing)
                Exit Sub
            End If
            ' Button2 makes No the default, so pressing Enter does not delete.
            If MessageBox.Show("Ha seleccionado Borrar el registro. Está seguro?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            Call oSJ_TABLA_LISTAS_ACREDITACION.DELETE(PARAMETRO_CODIGO)

            ' Removing the grid row after the database delete keeps the view in step without
            ' reloading.
            dg1.Rows.Remove(dg1.CurrentRow)

            Call TOTALIZA()

            MessageBox.Show("El registro se ha borrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If
    End Sub

    Private Sub ModificarToolStripButton_Click(sender As Object, e As EventArgs) Handles ModificarToolStripButton.Click
        If TellaNo.oSeguridad.MODIFICAR(USUARIO, "SUELDOS Y JORNALES", "ARCHIVOS", "LISTAS DE ACREDITACION") = True Then

            If dg1.CurrentRow Is Nothing Then
                MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            With frmSJ_Archivos_listas_acreditacion_grabar
                ' The filter text is built from the cell, for example "CODIGO = 7", and the first
                ' match supplies the code.
                Dim dr = dtTABLA.Select("CODIGO = " & dg1.CurrentRow.Cells("dgcCodigo").Value.ToString)
                ' Set before ShowDialog so it is in place when the dialog opens.
                .PARAMETRO_CODIGO = CShort(dr(0)("codigo"))
                .ShowDialog()
                If .CANCELADO = False Then
                    Using CON As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                        CON.Open()
                        Dim TRANS As SqlTransaction = CON.BeginTransaction
                        oSJ_TABLA_LISTAS_ACREDITACION.UPDATE(TRANS, Short.Parse(.txtCodigo.Text), .txtDescripcion.Text)
                        TRANS.Commit()
                    End Using

                    ' The old row is dropped and AcceptChanges makes the removal final in dtTABLA;
                    ' the stored version is then imported in its place.
                    dg1.Rows.Remove(dg1.CurrentRow)
                    dtTABLA.AcceptChanges()

                    Using CON As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                        CON.Open()
                        Dim SQL As String = "SELECT * FROM SJ_TABLA_LISTAS_ACREDITACION WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO"
                        Using DAP As New SqlDataAdapter(SQL, CON)
                            DAP.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                            DAP.SelectCommand.Parameters.AddWithValue("@CODIGO", Short.Parse(.txtCodigo.Text))
                            Dim DT As New DataTable
                            DAP.Fill(DT)
                            dtTABLA.ImportRow(DT.Rows(0))
                            ' Returns the selection to the edited code after the re-import.
                            bsTABLA.Position = bsTABLA.Find("CODIGO", .txtCodigo.Text)

                        End Using

                    End Using

                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                End If
                .Dispose()
            End With
        End If

    End Sub

    Private Sub SalirToolStripButton_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton.Click
        ' Both the toolbar button and Escape close the form through cmdSalir_Click.
        cmdSalir_Click(sender, e)
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub
End Class
