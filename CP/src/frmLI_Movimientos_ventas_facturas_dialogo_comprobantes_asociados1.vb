''' <summary>
''' The vouchers a credit or debit note refers to. The caller hands in its data set; each voucher is added
''' through frmLI_Movimientos_ventas_facturas_dialogo_comprobantes_asociados2. A note needs at least one.
''' </summary>
Public Class frmLI_Movimientos_ventas_facturas_dialogo_comprobantes_asociados1

    Public CANCELADO As Boolean = True
    Public dsMovimientos_ventas_facturas_comprobantes_asociados As DataSetCP_Movimientos_ventas_facturas_comprobantes_asociados

    Private Sub frmLI_Movimientos_ventas_facturas_dialogo_comprobantes_asociados1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dg.DataSource = dsMovimientos_ventas_facturas_comprobantes_asociados.COMPROBANTES_ASOCIADOS
    End Sub

    Private Sub frmLI_Movimientos_ventas_facturas_dialogo_comprobantes_asociados1_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then
            cmdAceptar_Click(sender, e)
        ElseIf e.KeyCode = Keys.Insert Then
            cmdAgregar_Click(sender, e)
        End If
    End Sub

    Private Sub cmdAgregar_Click(sender As Object, e As EventArgs) Handles cmdAgregar.Click
        Dim oDialogo As frmLI_Movimientos_ventas_facturas_dialogo_comprobantes_asociados2 = New frmLI_Movimientos_ventas_facturas_dialogo_comprobantes_asociados2
        oDialogo.ShowDialog()
        If Not oDialogo.CANCELADOR Then
            Dim fila As DataSetCP_Movimientos_ventas_facturas_comprobantes_asociados.COMPROBANTES_ASOCIADOSRow = dsMovimientos_ventas_facturas_comprobantes_asociados.COMPROBANTES_ASOCIADOS.NewCOMPROBANTES_ASOCIADOSRow
            fila.TIPO = CShort(oDialogo.txtTipo.SelectedValue)
            fila.NUMERO1 = Short.Parse(oDialogo.txtNumero_de_punto_de_venta.Text)
            fila.NUMERO2 = Integer.Parse(oDialogo.txtNumero_de_comprobante.Text)
            fila.CUIT = oDialogo.txtNumero_cuit.Text
            Dim fecha As Date
            If Date.TryParse(oDialogo.txtFecha.Text, fecha) Then fila.FECHA = fecha
            dsMovimientos_ventas_facturas_comprobantes_asociados.COMPROBANTES_ASOCIADOS.AddCOMPROBANTES_ASOCIADOSRow(fila)
        End If
        oDialogo.Dispose()
    End Sub

    Private Sub cmdBorrar_Click(sender As Object, e As EventArgs) Handles cmdBorrar.Click
        If dg.CurrentRow IsNot Nothing Then
            dg.Rows.Remove(dg.CurrentRow)
            dsMovimientos_ventas_facturas_comprobantes_asociados.COMPROBANTES_ASOCIADOS.AcceptChanges()
        End If
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        If dsMovimientos_ventas_facturas_comprobantes_asociados.COMPROBANTES_ASOCIADOS.Count = 0 Then
            MessageBox.Show("Agregue el comprobante asociado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        CANCELADO = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub

End Class
