''' <summary>
''' Shows every concept ordered by code in a grid and hides rather than closes, so the caller can
''' read the choice afterwards: codigo holds the first cell of the current row, and cancelado is
''' False only after an accept. Clicking accept and pressing Enter in the grid take the same path.
''' </summary>
Public Class frmSJ_BuscarConceptos2
    ''' <summary>
    ''' Starts True so the form reads as cancelled if it is hidden without an accept.
    ''' </summary>
    Public cancelado As Boolean = True
    Public codigo As Integer
    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        If Me.dg.CurrentRow Is Nothing Then Exit Sub
        cancelado = False
        ' Assumes the first column holds an integer code; Integer.Parse throws otherwise.
        codigo = Integer.Parse(Me.dg.CurrentRow.Cells(0).Value.ToString())
        Me.Hide()
    End Sub
    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub
    Private Sub dg_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles dg.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Stops the grid from acting on Enter itself, so the row that is read is the one the
            ' user saw selected.
            e.SuppressKeyPress = True
            Me.cmdAceptar_Click(sender, e)
        End If

    End Sub


    Private Sub frmBuscarConceptos2_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The grid shows every concept; its columns are bound by DataPropertyName.
        Dim dt As New DataTable
        Using da As New SqlClient.SqlDataAdapter("SELECT * FROM SJ_TABLA_CONCEPTOS ORDER BY CODIGO", CADENA_CONEXION_SQLSERVER)
            da.Fill(dt)
        End Using
        Me.dg.AutoGenerateColumns = False
        Me.dg.DataSource = dt
        RegistrosToolStripStatusLabel.Text = "REGISTROS: " + Me.dg.Rows.Count.ToString
    End Sub
End Class
