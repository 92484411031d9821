''' <summary>
''' Picker that lists the users whose EMAIL is set, sorted by name. It leaves the chosen address in
''' mail and sets Cancelado to False, and the caller reads both after the form hides.
''' </summary>
Public Class frmBuscarLibretaMails
    ''' <summary>
    ''' The address book: the e-mail addresses of the program's users.
    ''' </summary>
    Public mail As String = ""
    Public Cancelado As Boolean = True

    Private Sub frmBuscarLibretaMails_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Dim cnn As New SqlClient.SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
        ' Rows with a NULL EMAIL are dropped too, since NULL <> '' is not true. The "EMAIL" cell
        ' name in cmdAceptar comes from this column name.
        Dim da As New SqlClient.SqlDataAdapter("SELECT NOMBRE, EMAIL FROM SEGURIDAD_USUARIOS WHERE EMAIL <> '' ORDER BY NOMBRE", cnn)
        Dim dt As New DataTable
        cnn.Open()
        da.Fill(dt)
        cnn.Close()
        dg.DataSource = dt
    End Sub

    Private Sub cmdAceptar_Click(sender As System.Object, e As System.EventArgs) Handles cmdAceptar.Click
        If dg.CurrentRow Is Nothing Then Exit Sub
        Me.mail = dg.CurrentRow.Cells("EMAIL").Value.ToString
        Me.Cancelado = False
        Me.Hide()
    End Sub

    Private Sub dg_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg.CellDoubleClick
        ' A negative RowIndex means the header was double-clicked, which selects nothing.
        If e.RowIndex >= 0 Then cmdAceptar_Click(sender, e)
    End Sub

    Private Sub cmdCancelar_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancelar.Click
        Me.Cancelado = True
        Me.Hide()
    End Sub
End Class
