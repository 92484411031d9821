''' <summary>
''' Shows the caller-set DataTable dt in a grid sorted by NOMBRE, so dt must be set before the form
''' loads. Saving needs at least one row with an empty ESTADO. Both buttons hide the form rather
''' than close it, so the caller can still read cancelado.
''' </summary>
Public Class frmLegajos_conceptos_fijos_por_concepto_importar_monto_xlsx
    'para comunicarse con frmLegajos_conceptos_fijos SIEMPRE
    Public dt As DataTable
    ''' <summary>
    ''' Stays True unless Grabar finds a savable row, so any other exit counts as a cancel.
    ''' </summary>
    Public cancelado As Boolean = True
    Private Sub frmLegajos_conceptos_fijos_por_concepto_importar_monto_xlsx_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim bn As BindingSource
        bn = New BindingSource
        bn.DataSource = dt
        bn.Sort = "NOMBRE"

        dg.AutoGenerateColumns = False
        dg.DataSource = bn
    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        Dim hayValidos As Boolean = False
        Dim r As DataRow
        For Each r In dt.Rows
            ' An empty ESTADO marks a row as savable, and one such row is enough to accept the
            ' save.
            If r.Item("ESTADO").ToString = "" Then
                hayValidos = True
                Exit For
            End If
        Next
        If hayValidos = False Then
            MessageBox.Show("No hay registros que puedan grabarse.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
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
