Imports GalteMex

''' <summary>
''' The perception percentages (gross income, and VAT at the 21% rate) the import of purchases from a
''' spreadsheet applies (TABLA_CUITS.LI_PORCENTAJE_PERCEPCION_IIBB, LI_PORCENTAJE_PERCEPCION_IVA_2100).
''' </summary>
Public Class frmArchivos_parametros_percepciones_importacion_xlsx

    ''' <summary>
    ''' Stays True unless cmdGrabar finishes both updates, which lets the caller tell a save from a
    ''' cancel after the form hides.
    ''' </summary>
    Public cancelado As Boolean = True

    Private Sub frmArchivos_parametros_percepciones_importacion_xlsx_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Both percentages belong to the current REGISTRO_CUIT and are shown with two decimals;
        ' for example, 3.5 becomes "3.50" and 0 becomes "0.00".
        txtPorcentaje_percepcion_iibb.Text = Format(oTABLA_CUIT.SELECT_LI_PORCENTAJE_PERCEPCION_IIBB(REGISTRO_CUIT), "##0.00")
        txtPorcentaje_percepcion_iva_2100.Text = Format(oTABLA_CUIT.SELECT_LI_PORCENTAJE_PERCEPCION_IVA_2100(REGISTRO_CUIT), "##0.00")
    End Sub

    Private Sub txtPorcentajes_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPorcentaje_percepcion_iibb.KeyPress, txtPorcentaje_percepcion_iva_2100.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click
        Dim iibb, iva As Decimal
        ' Accepts 0 through 100 inclusive. Both TryParse and Format use the current culture, so
        ' the decimal separator shown by Load is the one accepted here.
        If Not Decimal.TryParse(txtPorcentaje_percepcion_iibb.Text, iibb) OrElse iibb < 0 OrElse iibb > 100 Then
            MessageBox.Show("Porcentaje incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPorcentaje_percepcion_iibb.Focus()
            Exit Sub
        End If
        If Not Decimal.TryParse(txtPorcentaje_percepcion_iva_2100.Text, iva) OrElse iva < 0 OrElse iva > 100 Then
            MessageBox.Show("Porcentaje incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPorcentaje_percepcion_iva_2100.Focus()
            Exit Sub
        End If
        ' Both values are validated before either is written, so a bad second field leaves the
        ' stored IIBB percentage untouched.
        oTABLA_CUIT.UPDATE_LI_PORCENTAJE_PERCEPCION_IIBB(REGISTRO_CUIT, iibb)
        oTABLA_CUIT.UPDATE_LI_PORCENTAJE_PERCEPCION_IVA_2100(REGISTRO_CUIT, iva)
        MessageBox.Show("Los datos han sido grabados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

End Class
