' Shows a caller-supplied table of imported rows sorted by NOMBRE and reports through cancelado
' whether the user accepted it, hiding instead of closing so the caller can still read it.
Imports System.Data.Odbc
Imports System.Windows.Forms
Public Class frmSJ_Movimientos_liquidacion_legajos_conceptos_importar_xlsx_monto

    Public dt As DataTable

    Public cancelado As Boolean = True

    Private Sub frmLegajosConceptosFijosPorConcepto_importar_xlsx_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim bs As New BindingSource

        ' dt must be assigned before the form loads, and it must have a NOMBRE column for the sort
        ' to work.
        bs.DataSource = dt
        bs.Sort = "NOMBRE"

        dg.AutoGenerateColumns = False
        dg.DataSource = bs
    End Sub

    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click
        Dim ok As Boolean = False

        For Each row As DataRow In dt.Rows
            ' Accepting needs at least one row whose ok column is true.
            If row.Item("ok") Then
                ok = True
                Exit For
            End If
        Next

        If Not ok Then
            MessageBox.Show("No hay registros que puedan grabarse.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' cancelado starts as True, so closing the window any other way counts as a cancel.
        cancelado = False

        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

End Class
