''' <summary>
''' Shows a caller-supplied DataTable in a grid sorted by NOMBRE so the user can confirm or cancel
''' the import; the caller sets dt before showing the form and reads cancelado once it hides.
''' </summary>
Public Class frmSJ_Movimientos_liquidacion_legajos_conceptos_importar_xlsx_porcentaje
    Public dt As DataTable
    ''' <summary>
    ''' Starts True, so any close other than a successful confirm reads as cancelled.
    ''' </summary>
    Public cancelado As Boolean = True

    Private Sub frmLegajosConceptosFijosPorConcepto_importar_xlsx_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim bs As New BindingSource
        bs.DataSource = dt
        bs.Sort = "NOMBRE"
        dg.AutoGenerateColumns = False
        dg.DataSource = bs
    End Sub

    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click
        Dim hay As Boolean = False
        ' Confirming needs at least one row whose ok column is true.
        For Each r As DataRow In dt.Rows
            If CBool(r("ok")) Then
                hay = True
                Exit For
            End If
        Next
        If Not hay Then
            MessageBox.Show("No hay registros que puedan grabarse.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Me.cancelado = False
        ' Hiding rather than closing leaves the instance readable by the caller.
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        Me.cancelado = True
        Me.Hide()
    End Sub
End Class
