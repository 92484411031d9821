''' <summary>
''' Displays the rows of dt, sorted by NOMBRE, so the user can confirm or cancel an import. The
''' caller fills dt before the form loads and reads cancelado once it hides. Confirming needs at
''' least one row with an empty ESTADO.
''' </summary>
Public Class frmLegajos_conceptos_fijos_por_concepto_importar_importe_xlsx
    Public dt As DataTable
    ''' <summary>
    ''' Stays True unless confirming succeeds, so any other way out reads as cancelled.
    ''' </summary>
    Public cancelado As Boolean = True
    Private Sub frmLegajos_conceptos_fijos_por_concepto_importar_importe_xlsx_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim bd As New BindingSource
        bd.DataSource = dt
        bd.Sort = "NOMBRE"
        dg.AutoGenerateColumns = False
        dg.DataSource = bd
    End Sub
    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click
        Dim hayOk As Boolean = False
        For Each r As DataRow In dt.Rows
            ' An empty ESTADO marks a row that can be saved, and one such row is enough to allow
            ' confirming.
            If r.Item("ESTADO").ToString = "" Then hayOk = True : Exit For
        Next
        If Not hayOk Then MessageBox.Show("No hay registros que puedan grabarse.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
        cancelado = False
        Me.Hide()
    End Sub
    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub
End Class
