''' <summary>
''' Shows a caller-supplied DataTable of imported rows sorted by NOMBRE, and reports through
''' cancelado whether the user chose to save, hiding rather than closing the form.
''' </summary>
Public Class frmLegajos_conceptos_fijos_por_concepto_importar_precio_xlsx

    ''' <summary>
    ''' Must be assigned before the form loads, since Load binds it directly.
    ''' </summary>
    Public dt As DataTable
    ''' <summary>
    ''' Starts True, so closing the window by other means reads as cancelled.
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
        Dim hayLibro As Boolean = False
        For Each rw As DataRow In dt.Rows
            ' An empty ESTADO marks a saveable row; at least one is required.
            If rw("ESTADO").ToString = "" Then
                hayLibro = True
                Exit For
            End If
        Next
        If Not hayLibro Then
            MessageBox.Show("No hay registros que puedan grabarse.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If
        cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

End Class
