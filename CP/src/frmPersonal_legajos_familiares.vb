' Lists the family members recorded under one LEGAJO and lets the user add, edit or delete them.
' The caller sets LEGAJO before the form loads, and FillDataGrid then reads the matching rows for
' that LEGAJO and the module-wide REGISTRO_CUIT into a DataTable shown through a BindingSource.
' Adding and editing pass LEGAJO to the detail form, reload the grid if the dialog was not
' cancelled, and move to the saved document number. Deleting removes the database record and then
' drops the same row from the DataTable without reloading.
Imports System.Data.SqlClient
Imports GalteMex.Module1
Imports GalteMex
Public Class frmPersonal_legajos_familiares
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Must be set before the form is shown, because FillDataGrid filters on it during Load.
    ''' </summary>
    Public LEGAJO As Long

    Dim dt As New DataTable
    Dim bs As New BindingSource
    Private fecha_hasta_edad As Date

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Only members of the SUPERVISORES group see the creation date, modification date and user
        ' columns.
        If oSEGURIDAD_USUARIOS_GRUPOS.EXISTE(USUARIO, "SUPERVISORES") Then
            dgcf_alta.Visible = True
            dgcf_modi.Visible = True
            dgcUsuario.Visible = True
        Else
            dgcf_alta.Visible = False
            dgcf_modi.Visible = False
            dgcUsuario.Visible = False
        End If
    End Sub
    Private Sub frmPersonalLegajosFamiliares1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FillDataGrid()
    End Sub
    Private Sub NuevoToolStripButton_Click(sender As Object, e As EventArgs) Handles NuevoToolStripButton.Click
        With frmPersonal_legajos_familiares_datos
            .LEGAJO = LEGAJO
            ' A new record gets an empty document number; Modificar passes the selected row's
            ' number instead.
            .NUMERO_DOCUMENTO = ""

            .ShowDialog()

            If Not .CANCELADO Then
                FillDataGrid()
                ' After reloading, the grid selects the row whose NUMERO_DOCUMENTO matches the
                ' value typed in the detail form.
                bs.Position = bs.Find("NUMERO_DOCUMENTO", Integer.Parse(.txtNumero_documento.Text))
                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            .Close()
        End With
    End Sub
    Private Sub ModificarToolStripButton_Click(sender As Object, e As EventArgs) Handles ModificarToolStripButton.Click
        If Not IsNothing(dg.CurrentRow) Then
            With frmPersonal_legajos_familiares_datos
                .LEGAJO = LEGAJO
                .NUMERO_DOCUMENTO = dg.CurrentRow.Cells("dgcNumero_documento").Value.ToString

                .ShowDialog()

                If Not .CANCELADO Then
                    FillDataGrid()
                    bs.Position = bs.Find("NUMERO_DOCUMENTO", .txtNumero_documento.Text)
                    MessageBox.Show("El registro ha sido actualizado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
                .Close()
            End With
        End If
    End Sub
    Private Sub BorrarToolStripButton_Click(sender As Object, e As EventArgs) Handles BorrarToolStripButton.Click
        If Not IsNothing(dg.CurrentRow) Then
            ' No is the default button, so pressing Enter leaves the record in place.
            If MessageBox.Show("Está seguro que desea borrar el registro?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.No Then
                Try
                    ' The database delete runs first; if it throws, the catch shows the message
                    ' and the row stays in the grid.
                    oSJ_TABLA_LEGAJOS_FAMILIARES.DELETE(LEGAJO, dg.CurrentRow.Cells("dgcNumero_documento").Value.ToString)
                    ' The row is removed from the DataTable directly, so the grid updates through
                    ' the BindingSource without a new query.
                    dt.Rows.Remove(CType(dg.CurrentRow.DataBoundItem, DataRowView).Row)

                    MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
        End If
    End Sub
    Private Sub SalirToolStripButton_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

    Private Sub FillDataGrid()
        Dim query As String

        query = "SELECT *, " &
        "SJ_TIPOS_DOCUMENTO.DESCRIPCION AS DESCRIPCION_TIPO_DOCUMENTO, " &
        " SJ_TIPOS_SEXO.DESCRIPCION AS DESCRIPCION_TIPO_SEXO, " &
        " SJ_TIPOS_PARENTESCO.DESCRIPCION AS DESCRIPCION_TIPO_PARENTESCO, " &
        " SJ_TIPOS_NIVEL_ESCOLAR.DESCRIPCION AS DESCRIPCION_TIPO_NIVEL_ESCOLAR, " &
        " SJ_TIPOS_CONSTANCIA_ESCOLAR.DESCRIPCION AS DESCRIPCION_TIPO_CONSTANCIA_ESCOLAR, " &
        "SJ_TIPOS_SALUD.DESCRIPCION AS DESCRIPCION_TIPO_SALUD " &
        "FROM ((((((SJ_TABLA_LEGAJOS_FAMILIARES " &
        "LEFT JOIN SJ_TIPOS_DOCUMENTO ON SJ_TIPOS_DOCUMENTO.TIPO = SJ_TABLA_LEGAJOS_FAMILIARES.TIPO_DOCUMENTO) " &
        "LEFT JOIN SJ_TIPOS_SEXO ON SJ_TIPOS_SEXO.TIPO = SJ_TABLA_LEGAJOS_FAMILIARES.TIPO_SEXO) " &
        "LEFT JOIN SJ_TIPOS_PARENTESCO ON SJ_TIPOS_PARENTESCO.TIPO = SJ_TABLA_LEGAJOS_FAMILIARES.TIPO_PARENTESCO) " &
        "LEFT JOIN SJ_TIPOS_NIVEL_ESCOLAR ON SJ_TIPOS_NIVEL_ESCOLAR.TIPO = SJ_TABLA_LEGAJOS_FAMILIARES.TIPO_NIVEL_ESCOLAR) " &
        "LEFT JOIN SJ_TIPOS_CONSTANCIA_ESCOLAR ON SJ_TIPOS_CONSTANCIA_ESCOLAR.TIPO = SJ_TABLA_LEGAJOS_FAMILIARES.TIPO_CONSTANCIA_ESCOLAR) " &
        "LEFT JOIN SJ_TIPOS_SALUD ON SJ_TIPOS_SALUD.TIPO = SJ_TABLA_LEGAJOS_FAMILIARES.TIPO_SALUD) " &
        "WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO"

        Using cnn As New SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            ' The LEFT JOINs keep a family member even when a type code has no lookup row, in
            ' which case its description column is null.
            Using da As New SqlDataAdapter(query, cnn)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", GalteMex.Module1.REGISTRO_CUIT)
                da.SelectCommand.Parameters.AddWithValue("@LEGAJO", LEGAJO)

                ' Clearing first stops a refill after an edit from adding the rows again beside
                ' the old ones.
                dt.Rows.Clear()
                da.Fill(dt)

                bs.DataSource = dt
                ' The sort is applied again on every refill, so the newest birth date is listed
                ' first.
                bs.Sort = "FECHA_NACIMIENTO DESC"

                ' Only the columns defined on the grid are shown, and they are bound by name to
                ' the query's columns.
                dg.AutoGenerateColumns = False
                dg.DataSource = bs
            End Using
        End Using
    End Sub
End Class
