Imports GalteMex

''' <summary>
''' The company's sales VAT book format (TABLA_CUITS.LI_TIPO_FORMATO_LIBRO_IVA): general or cooperatives.
''' </summary>
Public Class frmLI_Archivos_parametros_formato_libro_iva

    ''' <summary>
    ''' Starts True, so closing the form any way other than Grabar reads as cancelled. The caller
    ''' checks it after the form is hidden.
    ''' </summary>
    Public cancelado As Boolean = True

    ''' <summary>
    ''' Any stored format other than Cooperativas selects General. That way the form always opens
    ''' with exactly one option checked.
    ''' </summary>
    Private Sub frmLI_Archivos_parametros_formato_libro_iva_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If oTABLA_CUIT.SELECT_LI_TIPO_FORMATO_LIBRO_IVA(REGISTRO_CUIT) = mSJ_TIPOS.LI_TiposformatoLibroIVAENUM.Cooperativas Then
            opCooperativas.Checked = True
        Else
            opGeneral.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' The choice is written for REGISTRO_CUIT before the message appears. Hide rather than Close
    ''' keeps the instance and its cancelado flag readable by the caller.
    ''' </summary>
    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click
        If opCooperativas.Checked Then
            oTABLA_CUIT.UPDATE_LI_TIPO_FORMATO_LIBRO_IVA(REGISTRO_CUIT, mSJ_TIPOS.LI_TiposformatoLibroIVAENUM.Cooperativas)
        Else
            oTABLA_CUIT.UPDATE_LI_TIPO_FORMATO_LIBRO_IVA(REGISTRO_CUIT, mSJ_TIPOS.LI_TiposformatoLibroIVAENUM.General)
        End If
        MessageBox.Show("Los datos han sido grabados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

End Class
