''' <summary>
''' Dialog showing a caller-supplied table sorted by NOMBRE, reporting through cancelado whether the
''' user confirmed; the caller sets dt before showing it and reads cancelado afterwards.
''' </summary>
Public Class frmLegajos_conceptos_fijos_por_concepto_importar_porcentaje_xlsx
    Public dt As DataTable
    ''' <summary>
    ''' Starts True, so closing the form without pressing either button reads as cancelled.
    ''' </summary>
    Public cancelado As Boolean = True

    Private Sub frmLegajos_conceptos_fijos_por_concepto_importar_porcentaje_xlsx_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim bs As New BindingSource

        bs.DataSource = dt
        bs.Sort = "NOMBRE"

        ' Only columns defined on the grid itself are shown.
        dg.AutoGenerateColumns = False
        dg.DataSource = bs
    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        Dim hay_reg_a_grabar As Boolean = False

        For Each row As DataRow In dt.Rows
            ' An empty or null ESTADO marks a row as savable; one such row is enough to confirm.
            If row("ESTADO").ToString = "" Then
                hay_reg_a_grabar = True
                Exit For
            End If
        Next

        If Not hay_reg_a_grabar Then
            MessageBox.Show("No hay registros que puedan grabarse.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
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
