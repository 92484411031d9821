Imports System.Data.SqlClient
Imports GalteMex

''' <summary>
''' Edits the receipt format kept for REGISTRO_CUIT. It reads with TIPO_FORMATO_RECIBO and writes
''' with UPDATE_TIPO_FORMATO_RECIBO through oTABLA_CUIT.
''' </summary>
Public Class frmSJ_Archivos_parametros_formato_recibo

    Private Sub frmSJ_Archivos_parametros_formato_recibo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The list holds the values of mSJ_TIPOS.SJ_TiposformatoReciboENUM; the current one is selected.
        cboFormato.DataSource = [Enum].GetValues(GetType(mSJ_TIPOS.SJ_TiposformatoReciboENUM))
        cboFormato.SelectedItem = oTABLA_CUIT.TIPO_FORMATO_RECIBO(REGISTRO_CUIT)
    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        ' With no item chosen, the save stops here. CType of Nothing to an enum yields zero, so
        ' skipping this check would store that value.
        If cboFormato.SelectedIndex = -1 Then
            MessageBox.Show("Seleccione el formato.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            cboFormato.Focus()
            Exit Sub
        End If
        ' The cast works because every item in the list is a value of SJ_TiposformatoReciboENUM.
        oTABLA_CUIT.UPDATE_TIPO_FORMATO_RECIBO(REGISTRO_CUIT, CType(cboFormato.SelectedItem, mSJ_TIPOS.SJ_TiposformatoReciboENUM))

        MessageBox.Show("Los parámetros han sido grabados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' Load runs only on the first show of an instance, so reopening this hidden form shows the
        ' combo as it was left, not reloaded.
        Me.Hide()
    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Hide()
    End Sub

    ' KeyPreview is on, so F12 saves from any control.
    Private Sub frmSJ_Archivos_parametros_formato_recibo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then
            cmdGrabar_Click(sender, e)
        End If
    End Sub
End Class
