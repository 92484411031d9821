' Maintains the SUELDOS Y JORNALES category table through a maximized grid form. The constructor
' loads every category, joined with its convenio description, into a DataTable that a sorted
' BindingSource feeds to dg1. The toolbar handlers add, change or delete one record at a time, and
' each first asks oSeguridad for the matching permission. Add and change open the same editing
' form, write through oSJ_TABLA_CATEGORIAS inside a transaction, then re-read only the affected
' row so the in-memory table follows the database without a full reload. The search box filters
' the BindingSource, and TOTALIZA refreshes the record count after each change.
Imports GalteMex
Imports TellaNo
Imports Melrilia_Logger

Public Class frmSJ_Archivos_categorias
    ''' <summary>
    ''' Holds every loaded category row plus the computed TEXTO_BUSCAR and DESCRIPCION_CONVENIO
    ''' columns; the add, change and delete handlers patch it row by row instead of reloading it.
    ''' </summary>
    Dim dtTABLA_CATEGORIAS As New DataTable
    ''' <summary>
    ''' Sits between the table and dg1 so the CODIGO sort and the search filter apply without
    ''' altering the DataTable itself.
    ''' </summary>
    Dim bsTABLA_CATEGORIAS As New BindingSource

    Public Sub New()
        Me.InitializeComponent()
        ' Only users in the SUPERVISORES group see these three columns; for everyone else they are
        ' hidden.
        If GalteMex.oSEGURIDAD_USUARIOS_GRUPOS.EXISTE(USUARIO, "SUPERVISORES") Then
            dgcF_ALTA.Visible = True
            dgcF_MODI.Visible = True
            dgcUSUARIO.Visible = True
        Else
            dgcF_ALTA.Visible = False
            dgcF_MODI.Visible = False
            dgcUSUARIO.Visible = False
        End If
        Using SQL As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            SQL.Open()
            ' TEXTO_BUSCAR joins the code, stripped of STR's leading padding, to the description,
            ' so code 12 with description PEON yields 12PEON and one search matches either part.
            ' The LEFT JOIN keeps categories with no matching convenio, leaving
            ' DESCRIPCION_CONVENIO null for them.
            Dim selectCommand As String = "SELECT SJ_TABLA_CATEGORIAS.*, LTRIM(STR(SJ_TABLA_CATEGORIAS.CODIGO)) + SJ_TABLA_CATEGORIAS.DESCRIPCION AS TEXTO_BUSCAR, " & _
                                            "SJ_TABLA_CONVENIOS.DESCRIPCION AS DESCRIPCION_CONVENIO " & _
                                            "FROM SJ_TABLA_CATEGORIAS LEFT JOIN SJ_TABLA_CONVENIOS ON SJ_TABLA_CONVENIOS.CODIGO = SJ_TABLA_CATEGORIAS.CODIGO_CONVENIO"
            Using da As New SqlClient.SqlDataAdapter(selectCommand, SQL)
                da.Fill(dtTABLA_CATEGORIAS)
                bsTABLA_CATEGORIAS.DataSource = dtTABLA_CATEGORIAS
                bsTABLA_CATEGORIAS.Sort = "CODIGO"
                ' With auto generation off, only the columns already defined on the grid are
                ' shown, so extra query columns such as TEXTO_BUSCAR stay hidden.
                dg1.AutoGenerateColumns = False
                dg1.DataSource = bsTABLA_CATEGORIAS
            End Using
        End Using
        TOTALIZA()
    End Sub

    Private Sub frmSM_Archivos_convenios_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub frmSJ_Archivos_categorias_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form through the same path as the exit button.
        If e.KeyCode = Keys.Escape Then
            SalirToolStripButton_Click(sender, e)
        End If
    End Sub

    Private Sub TOTALIZA()
        ' Counts grid rows rather than table rows, so while a search filter is active the label
        ' shows only the matching records.
        RegistrosToolStripStatusLabel.Text = "REGISTROS: " & dg1.Rows.Count
    End Sub

    Private Sub NuevoToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles NuevoToolStripButton.Click
        If oSeguridad.AGREGAR(USUARIO, "SUELDOS Y JORNALES", "ARCHIVOS", "CATEGORIAS") Then
            ' The form name used as a value refers to its VB default instance; disposing it at the
            ' end means the next access creates a new instance.
            Dim newForm As frmSJ_Archivos_categorias_grabar = frmSJ_Archivos_categorias_grabar
            newForm.ShowDialog()
            ' CANCELADO, read after the modal dialog closes, decides whether anything is saved.
            If Not newForm.CANCELADO Then
                Using SQL As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    SQL.Open()
                    Dim trans As SqlClient.SqlTransaction = SQL.BeginTransaction   '--> Inicia la transaccion
                    ' Integer.Parse and Decimal.Parse throw on text that is not a number; that
                    ' happens before Commit, so the transaction is never committed.
                    oSJ_TABLA_CATEGORIAS.INSERT(trans, Integer.Parse(newForm.txtCodigo.Text), newForm.txtDescripcion.Text, Decimal.Parse(newForm.txtBasico.Text), newForm.txtCodigo_convenio.SelectedValue)
                    trans.Commit() '--> Compromete transaccion
                    ' Re-reads only the new row with the same joined query filtered by code, so
                    ' its search text and convenio description match what a full load would
                    ' produce.
                    Dim selectCommand As String = "SELECT SJ_TABLA_CATEGORIAS.*, LTRIM(STR(SJ_TABLA_CATEGORIAS.CODIGO)) + SJ_TABLA_CATEGORIAS.DESCRIPCION AS TEXTO_BUSCAR, " & _
                                            "SJ_TABLA_CONVENIOS.DESCRIPCION AS DESCRIPCION_CONVENIO " & _
                                            "FROM SJ_TABLA_CATEGORIAS LEFT JOIN SJ_TABLA_CONVENIOS ON SJ_TABLA_CONVENIOS.CODIGO = SJ_TABLA_CATEGORIAS.CODIGO_CONVENIO WHERE SJ_TABLA_CATEGORIAS.CODIGO = @CODIGO"
                    Using da As New SqlClient.SqlDataAdapter(selectCommand, SQL)
                        da.SelectCommand.Parameters.AddWithValue("@CODIGO", Integer.Parse(newForm.txtCodigo.Text))
                        Dim dt As New DataTable
                        da.Fill(dt)
                        ' ImportRow copies the fetched row into the bound table, the CODIGO sort
                        ' places it in order, and Find moves the grid selection onto it.
                        dtTABLA_CATEGORIAS.ImportRow(dt.Rows(0))
                        bsTABLA_CATEGORIAS.Position = bsTABLA_CATEGORIAS.Find("CODIGO", newForm.txtCodigo.Text)
                        TOTALIZA()
                    End Using
                    TOTALIZA()
                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End Using
            End If
            newForm.Dispose()
            newForm = Nothing
        End If
    End Sub

    Private Sub BorrarToolStripButton_Click(sender As Object, e As System.EventArgs) Handles BorrarToolStripButton.Click
        If oSeguridad.BORRAR(USUARIO, "SUELDOS Y JORNALES", "ARCHIVOS", "CATEGORIAS") Then
            If dg1.CurrentRow Is Nothing Then
                MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                ' The code is taken from the grid cell, so it identifies the record in both the
                ' database and the check below.
                Dim codigo As Integer = dg1.CurrentRow.Cells("dgcCodigo").Value
                ' Deletion is refused while any legajo still refers to this category, leaving both
                ' database and grid untouched.
                If oSJ_TABLA_LEGAJOS.SELECT_COUNT_CODIGO_CATEGORIA(codigo) > 0 Then
                    MostrarError("Se encontraron referenicias en registros de Legajos.", "ARCHIVOS > CATEGORIAS > Borrar", "", Nothing)
                    Exit Sub
                End If
                ' No is the default button, so pressing Enter cancels; any answer other than No
                ' goes ahead.
                If MessageBox.Show("Ha seleccionado Borrar el registro. Está seguro?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then
                    oSJ_TABLA_CATEGORIAS.DELETE(codigo)
                    ' Removing the bound grid row deletes the underlying DataRow, and
                    ' AcceptChanges then drops it from the table so it does not remain as a
                    ' deleted row.
                    dg1.Rows.Remove(dg1.CurrentRow)
                    dtTABLA_CATEGORIAS.AcceptChanges()
                    TOTALIZA()
                    MessageBox.Show("El registro se ha borrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        End If
    End Sub

    Private Sub ModificarToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles ModificarToolStripButton.Click
        If oSeguridad.MODIFICAR(USUARIO, "SUELDOS Y JORNALES", "ARCHIVOS", "CATEGORIAS") Then
            If dg1.CurrentRow Is Nothing Then
                MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                Dim editForm As frmSJ_Archivos_categorias_grabar = frmSJ_Archivos_categorias_grabar
                Dim row As DataRow
                ' Finds the DataRow by its code and takes the first match; it is kept so it can be
                ' removed once the update succeeds.
                row = dtTABLA_CATEGORIAS.Select("CODIGO = " & dg1.CurrentRow.Cells("dgcCodigo").Value.ToString)(0)
                editForm.PARAMETRO_CODIGO = row("codigo")
                editForm.ShowDialog()
                If Not editForm.CANCELADO Then
                    Using SQL As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                        SQL.Open()
                        Dim trans As SqlClient.SqlTransaction = SQL.BeginTransaction     '--> Inicia la transaccion
                        oSJ_TABLA_CATEGORIAS.UPDATE(trans, Integer.Parse(editForm.txtCodigo.Text), editForm.txtDescripcion.Text, Decimal.Parse(editForm.txtBasico.Text), editForm.txtCodigo_convenio.SelectedValue)
                        trans.Commit() '--> Compromete transaccion
                    End Using
                    ' The old row is dropped and a freshly read one imported in its place, so a
                    ' changed description or convenio also refreshes TEXTO_BUSCAR and
                    ' DESCRIPCION_CONVENIO, which the UPDATE call alone leaves stale in memory.
                    dtTABLA_CATEGORIAS.Rows.Remove(row)
                    Using SQL As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                        SQL.Open()
                        Dim selectCommand As String = "SELECT SJ_TABLA_CATEGORIAS.*, LTRIM(STR(SJ_TABLA_CATEGORIAS.CODIGO)) + SJ_TABLA_CATEGORIAS.DESCRIPCION AS TEXTO_BUSCAR, " & _
                                            "SJ_TABLA_CONVENIOS.DESCRIPCION AS DESCRIPCION_CONVENIO " & _
                                            "FROM SJ_TABLA_CATEGORIAS LEFT JOIN SJ_TABLA_CONVENIOS ON SJ_TABLA_CONVENIOS.CODIGO = SJ_TABLA_CATEGORIAS.CODIGO_CONVENIO WHERE SJ_TABLA_CATEGORIAS.CODIGO = @CODIGO"
                        Using da As New SqlClient.SqlDataAdapter(selectCommand, SQL)
                            da.SelectCommand.Parameters.AddWithValue("@CODIGO", Integer.Parse(editForm.txtCodigo.Text))
                            Dim dt As New DataTable
                            da.Fill(dt)
                            dtTABLA_CATEGORIAS.ImportRow(dt.Rows(0))
                            ' Moves the selection to the refreshed row, which the sort may have
                            ' placed at a different position.
                            bsTABLA_CATEGORIAS.Position = bsTABLA_CATEGORIAS.Find("CODIGO", editForm.txtCodigo.Text)
                        End Using
                        MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End Using
                End If
                editForm.Dispose()
                editForm = Nothing
            End If
        End If
    End Sub

    Private Sub SalirToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles SalirToolStripButton.Click
        cmdSalir_Click(sender, e)
    End Sub

    Private Sub cmdSalir_Click(sender As System.Object, e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    Private Sub txtBuscar_TextChanged(sender As Object, e As EventArgs) Handles txtBuscar.TextChanged
        ' Brackets, asterisks and percent signs are wrapped in brackets so the LIKE pattern
        ' matches them literally, and single quotes are doubled for the string literal; typing 10%
        ' gives TEXTO_BUSCAR LIKE '%10[%]%'. An empty box yields '%%', which shows every row.
        Dim filterString As String = "TEXTO_BUSCAR LIKE '%" & System.Text.RegularExpressions.Regex.Replace(txtBuscar.Text, "[\[\]\*%]", "[$0]").Replace("'", "''") & "%'"
        bsTABLA_CATEGORIAS.Filter = filterString
        TOTALIZA()
    End Sub

    Private Sub txtBuscar_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtBuscar.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub
End Class
