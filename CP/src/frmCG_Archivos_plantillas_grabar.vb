Imports GalteMex
Imports Melrilia_Logger.Module1

''' <summary>
''' Name and fields of an entry template. PARAMETRO_REGISTRO = 0 means a new template. The caller reads CANCELADO,
''' txtNombre and dtREGISTROS (the fields, for oCG_TABLA_PLANTILLAS.INSERT or UPDATE) after ShowDialog.
''' </summary>
Public Class frmCG_Archivos_plantillas_grabar
    ''' <summary>
    ''' CANCELADO is set to False only in cmdGrabar, after both name checks pass. Cancelar and
    ''' Escape set it back to True.
    ''' </summary>
    Public CANCELADO As Boolean = True
    ''' <summary>
    ''' Both Load and cmdGrabar read this. A nonzero value makes Load fill the name and fields from
    ''' the database, and lets cmdGrabar skip the duplicate check while the name is unchanged.
    ''' </summary>
    Public PARAMETRO_REGISTRO As Integer = 0
    ''' <summary>
    ''' The field dialog receives this same table through PARAMETRO_DATATABLE_CAMPOS. Rows are
    ''' looked up with FindByNOMBRE, so NOMBRE is the table's key and each field name appears once.
    ''' </summary>
    Public dtREGISTROS As New DataSetCG_Archivos_plantillas.CAMPOSDataTable
    Private bsREGISTROS As New BindingSource

    Private Sub frmCG_Archivos_plantillas_grabar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Only an existing template has stored fields to load. A new one starts with an empty
        ' table.
        If PARAMETRO_REGISTRO <> 0 Then
            txtNombre.Text = oCG_TABLA_PLANTILLAS.SELECT_NOMBRE(PARAMETRO_REGISTRO)
            ' The select is narrowed to this company and this template, and Fill appends the
            ' matching rows into dtREGISTROS.
            Using da As New SqlClient.SqlDataAdapter(oCG_TABLA_PLANTILLAS_CAMPOS.SQL & " WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND REGISTRO = @REGISTRO", CADENA_CONEXION_SQLSERVER)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO", PARAMETRO_REGISTRO)
                da.Fill(dtREGISTROS)
            End Using
        End If
        bsREGISTROS.DataSource = dtREGISTROS
        ' Sorting the view by ORDEN shows the fields in entry order, whatever order they were
        ' filled or added in.
        bsREGISTROS.Sort = "ORDEN"
        dg.DataSource = bsREGISTROS
    End Sub

    Private Sub frmCG_Archivos_plantillas_grabar_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            cmdCancelar_Click(sender, e)
        End If
    End Sub

    Private Sub txtNombre_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNombre.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub cmdNuevo_Click(sender As Object, e As EventArgs) Handles cmdNuevo.Click
        With frmCG_Archivos_plantillas_campo
            .PARAMETRO_DATATABLE_CAMPOS = dtREGISTROS
            .ShowDialog()
            If Not .CANCELADO Then
                ' The new field gets the highest ORDEN plus one. With ORDEN 1, 2 and 5 present, it
                ' gets 6. On an empty table orden stays 0, so the first field gets 1. Gaps left by
                ' deletions are not reused.
                Dim orden As Short = 0
                ' cmdBorrar accepts its deletion at once, so the table holds no rows in Deleted
                ' state, whose ORDEN could not be read here.
                For Each row As DataSetCG_Archivos_plantillas.CAMPOSRow In dtREGISTROS
                    If row.ORDEN > orden Then orden = row.ORDEN
                Next
                Dim nuevo As DataSetCG_Archivos_plantillas.CAMPOSRow = dtREGISTROS.NewCAMPOSRow
                nuevo.NOMBRE = .txtNombre.Text
                nuevo.CODIGO_CUENTA = .txtCodigo_cuenta.Text
                nuevo.TIPO_IMPUTACION = .txtTipo_imputacion.SelectedValue
                nuevo.IMPORTE_INICIAL = Decimal.Parse(.txtImporte.Text)
                nuevo.ORDEN = orden + 1
                dtREGISTROS.AddCAMPOSRow(nuevo)
                ' Find searches the sorted view by NOMBRE, so the grid moves to the new row
                ' wherever ORDEN places it.
                bsREGISTROS.Position = bsREGISTROS.Find("NOMBRE", nuevo.NOMBRE)
            End If
            ' Disposing the default instance makes the next click create a fresh dialog with its
            ' fields and CANCELADO reset.
            .Dispose()
        End With
    End Sub

    Private Sub cmdModificar_Click(sender As Object, e As EventArgs) Handles cmdModificar.Click
        If dg.CurrentRow Is Nothing Then
            MostrarError("Seleccione un registro.", "ARCHIVOS > PLANTILLAS > CAMPOS > Modificar", "", Nothing)
            Exit Sub
        End If
        ' The dgcNombre cell holds the key, so the row found is the one shown as current and is
        ' edited in place.
        Dim row As DataSetCG_Archivos_plantillas.CAMPOSRow = dtREGISTROS.FindByNOMBRE(dg.CurrentRow.Cells("dgcNombre").Value.ToString)
        With frmCG_Archivos_plantillas_campo
            .PARAMETRO_DATATABLE_CAMPOS = dtREGISTROS
            .PARAMETRO_NOMBRE = row.NOMBRE
            .ShowDialog()
            ' Only account, imputation type and amount are copied back, so the NOMBRE key of an
            ' existing field never changes here.
            If Not .CANCELADO Then
                row.CODIGO_CUENTA = .txtCodigo_cuenta.Text
                row.TIPO_IMPUTACION = .txtTipo_imputacion.SelectedValue
                row.IMPORTE_INICIAL = Decimal.Parse(.txtImporte.Text)
            End If
            .Dispose()
        End With
    End Sub

    Private Sub cmdBorrar_Click(sender As Object, e As EventArgs) Handles cmdBorrar.Click
        If dg.CurrentRow Is Nothing Then
            MostrarError("Seleccione un registro.", "ARCHIVOS > PLANTILLAS > CAMPOS > Borrar", "", Nothing)
            Exit Sub
        End If
        ' The default button is No, so pressing Enter on the question does not delete.
        If MessageBox.Show("Está seguro que desea borrar el registro?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        dtREGISTROS.FindByNOMBRE(dg.CurrentRow.Cells("dgcNombre").Value.ToString).Delete()
        ' INSERT and UPDATE read every row, so the deletion is committed here.
        dtREGISTROS.AcceptChanges()
    End Sub

    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click
        ' The trimmed text is written back into the box because the caller reads txtNombre after
        ' the dialog closes.
        txtNombre.Text = txtNombre.Text.Trim
        If txtNombre.Text = "" Then
            MostrarError("Nombre inválido.", "ARCHIVOS > PLANTILLAS > Grabar", "", Nothing)
            txtNombre.Focus()
            Exit Sub
        End If
        ' A new name, or a changed one, must not belong to another template of the company.
        If (PARAMETRO_REGISTRO = 0 OrElse txtNombre.Text <> oCG_TABLA_PLANTILLAS.SELECT_NOMBRE(PARAMETRO_REGISTRO)) AndAlso oCG_TABLA_PLANTILLAS.EXISTE(txtNombre.Text) Then
            MostrarError("Plantilla existente.", "ARCHIVOS > PLANTILLAS > Grabar", "", Nothing)
            txtNombre.Focus()
            Exit Sub
        End If
        CANCELADO = False
        ' Hide rather than Close keeps txtNombre and dtREGISTROS readable by the caller.
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub
End Class
