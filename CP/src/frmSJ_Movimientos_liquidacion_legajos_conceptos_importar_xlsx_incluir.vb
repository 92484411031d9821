''' <summary>
''' Shows a caller-supplied DataTable sorted by NOMBRE and lets the user confirm or cancel. The
''' caller sets dt before showing the form, then reads cancelado once it hides; confirming needs at
''' least one row whose "ok" value is true.
''' </summary>
Public Class frmSJ_Movimientos_liquidacion_legajos_conceptos_importar_xlsx_incluir
    Public dt As DataTable
    ''' <summary>
    ''' Starts True, so dismissing the form without pressing Grabar reads as cancelled.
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
        Dim hay_registros As Boolean = False
        For Each r As DataRow In dt.Rows
            If CBool(r("ok")) Then
                hay_registros = True
                Exit For
            End If
        Next
        If hay_registros = False Then
            MessageBox.Show("No hay registros que puedan grabarse.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        cancelado = False
        ' Hides rather than closes, so the caller can still read the result.
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub
End Class
