Imports GalteMex

''' <summary>
''' Whether the sales and purchase line dialogs work out the VAT from the taxed amount and the rate
''' (PARAMETROS: LI_CALCULO_IVA_VENTAS_AUTOMATICO, LI_CALCULO_IVA_COMPRAS_AUTOMATICO).
''' </summary>
Public Class frmArchivos_parametros_calculo_IVA_automatico

    Public cancelado As Boolean = True

    Private Sub frmArchivos_parametros_calculo_IVA_automatico_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        chkVentas.Checked = oPARAMETROS.SELECT_LI_CALCULO_IVA_VENTAS_AUTOMATICO()
        chkCompras.Checked = oPARAMETROS.SELECT_LI_CALCULO_IVA_COMPRAS_AUTOMATICO()
    End Sub

    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click
        oPARAMETROS.UPDATE_LI_CALCULO_IVA_VENTAS_AUTOMATICO(chkVentas.Checked)
        oPARAMETROS.UPDATE_LI_CALCULO_IVA_COMPRAS_AUTOMATICO(chkCompras.Checked)
        MessageBox.Show("Los datos han sido grabados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

End Class
