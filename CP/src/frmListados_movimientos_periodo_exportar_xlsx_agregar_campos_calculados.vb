''' <summary>
''' Lets the user pick one calculated field from a fixed list and reports the result through the
''' public cancelado flag. Load fills txtTipo with a two-row table that shows LEYENDA and returns
''' CAMPO. Both buttons hide the form instead of closing it, so the caller can still read cancelado
''' and the selection.
''' </summary>
Public Class frmListados_movimientos_periodo_exportar_xlsx_agregar_campos_calculados
    ' Stays True unless Aceptar is pressed with a field chosen.
    Public cancelado As Boolean = True

    ' The values are the calculated fields the export templates compute (CAMPO_CALCULADO).
    Private Sub frmListados_movimientos_periodo_exportar_xlsx_agregar_campos_calculados_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dt As New DataTable
        dt.Columns.Add("CAMPO", GetType(String))
        dt.Columns.Add("LEYENDA", GetType(String))
        dt.Rows.Add("NETO", "NETO")
        dt.Rows.Add("COMPROMISO", "COMPROMISO")
        txtTipo.DisplayMember = "LEYENDA"
        txtTipo.ValueMember = "CAMPO"
        txtTipo.DataSource = dt
    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        ' SelectedIndex is -1 when nothing is chosen, so the form stays open and cancelado is left
        ' unchanged.
        If txtTipo.SelectedIndex = -1 Then
            MessageBox.Show("Seleccione el campo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtTipo.Focus()
            Exit Sub
        End If

        cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub
End Class
