Imports System.Data.SqlClient
Imports GalteMex

''' <summary>
''' Form that picks the concept stored as the current REGISTRO_CUIT's DEJOS non-remunerative
''' concept. The description box doubles as the record of whether the code exists.
''' </summary>
Public Class frmSJ_Archivos_parametros_dejos

    Private Sub frmSJ_Archivos_parametros_dejos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtCodigo.Text = oTABLA_CUIT.SELECT_DEJOS_CONCEPTO_NO_REMUNERATIVO(REGISTRO_CUIT).ToString
        ' The handler is called directly so the saved code's description appears as soon as the
        ' form opens.
        txtCodigo_LostFocus(sender, e)
    End Sub

    Private Sub txtCodigo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.LostFocus
        ' Clearing first means a non-numeric or unknown code leaves the description empty. Grabar
        ' treats that as a missing concept.
        txtDescripcion.Text = ""
        If IsNumeric(txtCodigo.Text) AndAlso oSJ_TABLA_CONCEPTOS.EXISTE(Integer.Parse(txtCodigo.Text)) Then
            txtDescripcion.Text = oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text))
        End If
    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        ' An empty description means the code has no matching concept, so nothing is saved.
        If txtDescripcion.Text = "" Then
            MessageBox.Show("Concepto inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If
        ' The code has passed IsNumeric and EXISTE through the LostFocus handler.
        oTABLA_CUIT.UPDATE_DEJOS_CONCEPTO_NO_REMUNERATIVO(REGISTRO_CUIT, Integer.Parse(txtCodigo.Text))

        MessageBox.Show("Los parámetros han sido grabados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Me.Hide()
    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        ' Hiding discards any code typed but not saved.
        Me.Hide()
    End Sub

    ' KeyPreview is on, so F12 saves from any control.
    Private Sub frmSJ_Archivos_parametros_dejos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then
            cmdGrabar_Click(sender, e)
        End If
    End Sub
End Class
