Imports System.Data.SqlClient
Imports GalteMex

Public Class frmListados_movimientos_liquidacion_exportarXLSX_abrir_registro
    ' Stays True unless Aceptar is pressed with a selection.
    Public cancelado As Boolean = True

    ' The saved templates are listed by name in SubItems(1).
    Private Sub frmListados_movimientos_liquidacion_exportarXLSX_abrir_registro_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Every template name is loaded in alphabetical order, and the adapter opens and closes
        ' the connection itself during Fill.
        Using da As New SqlDataAdapter("SELECT NOMBRE FROM SJ_TABLA_PLANTILLAS_XLSX ORDER BY NOMBRE", CADENA_CONEXION_SQLSERVER)
            Dim dt As New DataTable
            da.Fill(dt)
            For Each dr As DataRow In dt.Rows
                ' Column 0 gets empty text, so each name lands in SubItems(1), and the chosen
                ' template must be read from there, not from Text.
                lv.Items.Add("").SubItems.Add(dr("NOMBRE").ToString)
            Next
        End Using
    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        ' With nothing selected, the form stays open and cancelado is left unchanged.
        If lv.SelectedItems.Count = 0 Then
            MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        cancelado = False
        ' Hiding instead of closing keeps the selection and cancelado readable afterwards.
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub
End Class
