''' <summary>
''' Lets the user search areas by code or by part of a description, then shows the matches in
''' frmBuscarArea2 for a pick. The form hides instead of closing, so the caller reads Codigo
''' afterwards, and Cancelado turns False only when a row is chosen.
''' </summary>
Public Class frmBuscarArea1
    Public Codigo As Short = 0
    Public Cancelado As Boolean = True

    Private Sub txtCodigo_GotFocus(sender As Object, e As System.EventArgs) Handles txtCodigo.GotFocus
        txtCodigo.SelectAll()
    End Sub

    Private Sub txtCodigo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtDescripcion_GotFocus(sender As Object, e As System.EventArgs) Handles txtDescripcion.GotFocus
        txtDescripcion.SelectAll()
    End Sub

    Private Sub txtDescripcion_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtDescripcion.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub cmdCancelar_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancelar.Click
        Me.Cancelado = True
        Me.Hide()
    End Sub

    Private Sub cmdBuscar_Click(sender As System.Object, e As System.EventArgs) Handles cmdBuscar.Click
        Dim cnn As New SqlClient.SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
        ' With both boxes empty, the condition 1=1 returns every area.
        Dim filtro As String = "1=1"

        ' A code takes precedence, so the description is ignored when both are filled.
        If txtCodigo.Text <> "" Then
            filtro = "CODIGO = @codigo"
        ElseIf txtDescripcion.Text <> "" Then
            ' The % on each side matches the text anywhere, e.g. AB matches XABY.
            filtro = "DESCRIPCION LIKE '%' + @descripcion + '%'"
        End If

        Dim da As New SqlClient.SqlDataAdapter( _
            "SELECT CODIGO, DESCRIPCION " & _
            "FROM SJ_TABLA_AREAS WHERE " & filtro & " ORDER BY CODIGO", cnn)
        ' Both parameters are always added, so whichever filter was chosen finds its value.
        da.SelectCommand.Parameters.AddWithValue("@codigo", txtCodigo.Text)
        da.SelectCommand.Parameters.AddWithValue("@descripcion", txtDescripcion.Text)
        Dim dt As New DataTable
        Try
            cnn.Open()
            da.Fill(dt)
        Finally
            cnn.Close()
        End Try

        ' Disposing this default instance at the end means the next search gets a new form.
        With frmBuscarArea2
            .dg.DataSource = dt
            .ShowDialog()
            If .Cancelado = False Then
                Me.Codigo = .Codigo
                Me.Cancelado = False
                Me.Hide()
            End If
            .Close()
            .Dispose()
        End With
    End Sub

    Private Sub frmBuscarArea1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' F12 runs the same search as the Buscar button.
        If e.KeyCode = Keys.F12 Then
            cmdBuscar_Click(sender, e)
        End If
    End Sub
End Class
