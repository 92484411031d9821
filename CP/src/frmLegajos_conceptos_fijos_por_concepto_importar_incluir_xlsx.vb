''' <summary>
''' Shows a caller-supplied table of imported rows, sorted by NOMBRE, and lets the user confirm or
''' cancel. The caller sets dt before the form loads, then reads cancelado once the form hides
''' itself. Confirming needs at least one row with an empty ESTADO.
''' </summary>
Public Class frmLegajos_conceptos_fijos_por_concepto_importar_incluir_xlsx

    Public dt As System.Data.DataTable
    ''' <summary>
    ''' Starts as True, so leaving without confirming reads as a cancel.
    ''' </summary>
    Public cancelado As Boolean = True
    Private Sub frmLegajos_conceptos_fijos_por_concepto_importar_incluir_xlsx_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim dts As New BindingSource

        dts.DataSource = dt
        dts.Sort = "NOMBRE"

        ' Only columns already defined on the grid are shown, bound through the sorted view.
        dg.AutoGenerateColumns = False
        dg.DataSource = dts

    End Sub

    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click
        Dim hayOk As Boolean = False

        For Each dr As DataRow In dt.Rows
            ' A row counts as recordable when ESTADO is empty, and one such row is enough to
            ' continue.
            If dr("ESTADO").ToString = "" Then
                hayOk = True
                Exit For
            End If
        Next
        If hayOk = False Then
            MessageBox.Show("No hay registros que puedan grabarse.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        cancelado = False
        ' Hiding rather than closing keeps the form and dt available for the caller to read.
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub
End Class
