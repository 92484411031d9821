' Shows the formula table (name and formula) in a grid and lets the user add, change and delete
' entries. The constructor fills dtTABLA once from the query in oSJ_TABLA_FORMULAS and binds it to
' dg1 through bsTABLA, sorted by NOMBRE. Add and modify open the data dialog, write through
' oSJ_TABLA_FORMULAS, then read back just the saved row by name and import it into dtTABLA, so the
' grid updates without a full reload. Delete removes the row from the database and from the grid.
Imports System.Data.SqlClient
Imports GalteMex
Imports Melrilia_Logger
Public Class frmSJ_Archivos_conceptos_formulas
    Sub New()

        ' Llamada requerida por el diseñador.
        InitializeComponent()
        ' The audit columns (creation, modification, user) are shown only to members of the
        ' SUPERVISORES group.
        If GalteMex.oSEGURIDAD_USUARIOS_GRUPOS.EXISTE(USUARIO, "SUPERVISORES") = True Then
            dgcF_ALTA.Visible = True
            dgcF_MODI.Visible = True
            dgcUSUARIO.Visible = True
        Else
            dgcF_ALTA.Visible = False
            dgcF_MODI.Visible = False
            dgcUSUARIO.Visible = False
        End If
        ' The data loads in the constructor, so the grid is filled before Load runs.
        Using CN As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            CN.Open()

            Dim SQL As String = oSJ_TABLA_FORMULAS.SQL
            Using DAT As New SqlDataAdapter(SQL, CN)

                DAT.Fill(dtTABLA)
                bsTABLA.DataSource = dtTABLA
                bsTABLA.Sort = "NOMBRE"
                ' Only the columns defined in the designer are shown; extra query columns stay
                ' hidden.
                dg1.AutoGenerateColumns = False
                dg1.DataSource = bsTABLA
            End Using
        End Using
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub
    ''' <summary>
    ''' dtTABLA and bsTABLA are shared by every handler, which adds and removes rows through them.
    ''' </summary>
    Dim dtTABLA As New DataTable
    Dim bsTABLA As New BindingSource
    Private Sub frmSJ_Archivos_conceptos_formulas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        WindowState = FormWindowState.Maximized
    End Sub

    Private Sub frmSJ_Archivos_conceptos_formulas_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape reuses the exit button's handler, which closes the form.
            SalirToolStripButton_Click(sender, e)
        End If
    End Sub

    Private Sub NuevoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoToolStripButton.Click
        With My.Forms.frmSJ_Archivos_conceptos_formulas_datos
            ' An empty name is passed here; the modify handler passes the selected row's name
            ' instead.
            .PARAMETRO_NOMBRE = ""

            .ShowDialog()

            If .CANCELADO = False Then
                oSJ_TABLA_FORMULAS.INSERT(.txtNombre.Text, .txtFormula.Text)
                Using CN As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                    CN.Open()
                    Using DAT As New SqlDataAdapter("SELECT * FROM SJ_TABLA_FORMULAS WHERE NOMBRE = @NOMBRE", CN)
                        DAT.SelectCommand.Parameters.AddWithValue("@NOMBRE", .txtNombre.Text)
                        Dim DT As New DataTable
                        DAT.Fill(DT)
                        ' The imported row takes its place in the grid through the NOMBRE sort.
                        dtTABLA.ImportRow(DT.Rows(0))
                        ' Find gives the row's index in the sorted view, and setting Position
                        ' selects it.
                        bsTABLA.Position = bsTABLA.Find("NOMBRE", .txtNombre.Text)
                    End Using
                End Using
                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            ' Disposing the default instance makes the next My.Forms access create a new dialog.
            .Dispose()
        End With

    End Sub

    Private Sub BorrarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrarToolStripButton.Click
        If dg1.CurrentRow Is Nothing Then
            MessageBox.Show("Debe seleccionar un registro.", _
             "ATENCION", _
             MessageBoxButtons.OK, _
             MessageBoxIcon.Error)
            Exit Sub
        End If

        If MessageBox.Show("Está seguro que desea eliminar el registro?", _
             "ATENCION", _
             MessageBoxButtons.YesNo, _
             MessageBoxIcon.Question, _
             MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

        ' The record is deleted by the name shown in the dgcNombre cell.
        oSJ_TABLA_FORMULAS.DELETE(dg1.CurrentRow.Cells("dgcNombre").Value.ToString)
        dg1.Rows.Remove(dg1.CurrentRow)
        MessageBox.Show("El registro ha sido borrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub

    Private Sub ModificarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModificarToolStripButton.Click

        If dg1.CurrentRow Is Nothing Then
            MostrarError("Seleccione un registro.", "Formulas", "", Nothing)
            Exit Sub
        End If
        ' The old name is kept before the dialog opens, because the user may change it and UPDATE
        ' needs the original key.
        Dim xNOMBRE As String = dg1.CurrentRow.Cells("dgcNombre").Value.ToString

        With My.Forms.frmSJ_Archivos_conceptos_formulas_datos
            .PARAMETRO_NOMBRE = dg1.CurrentRow.Cells("dgcNombre").Value.ToString
            .ShowDialog()

            If .CANCELADO = False Then
                ' The old row is removed so that the freshly read row replaces it instead of
                ' appearing twice.
                dg1.Rows.Remove(dg1.CurrentRow)
                oSJ_TABLA_FORMULAS.UPDATE(xNOMBRE, .txtNombre.Text, .txtFormula.Text)
                Using CN As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                    CN.Open()
                    Using DAT As New SqlDataAdapter("SELECT * FROM SJ_TABLA_FORMULAS WHERE NOMBRE = @NOMBRE", CN)
                        DAT.SelectCommand.Parameters.AddWithValue("@NOMBRE", .txtNombre.Text)
                        Dim DT As New DataTable
                        DAT.Fill(DT)
                        ' If the name was changed, the row is read back under the new name.
                        dtTABLA.ImportRow(DT.Rows(0))
                        bsTABLA.Position = bsTABLA.Find("NOMBRE", .txtNombre.Text)
                    End Using
                End Using

            End If
            .Dispose()
        End With

    End Sub

    Private Sub SalirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

End Class
