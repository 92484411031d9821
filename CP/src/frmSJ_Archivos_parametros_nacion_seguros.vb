Imports System.Data.SqlClient
Imports GalteMex

''' <summary>
''' Edits the employer number stored for REGISTRO_CUIT, shown and saved as plain text.
''' </summary>
Public Class frmSJ_Archivos_parametros_nacion_seguros

    Private Sub frmSJ_Archivos_parametros_nacion_seguros_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load runs once per form instance, so this value is read only on the first show.
        txtNumero.Text = oTABLA_CUIT.SELECT_NUMERO_EMPLEADOR_NACION_SEGUROS(REGISTRO_CUIT)
    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        ' No check is made on the text, so an empty box or any characters are passed on as they
        ' are.
        oTABLA_CUIT.UPDATE_NUMERO_EMPLEADOR_NACION_SEGUROS(REGISTRO_CUIT, txtNumero.Text)

        MessageBox.Show("Los parámetros han sido grabados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Me.Hide()
    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Hide()
    End Sub

    ' KeyPreview is on, so F12 saves from any control.
    Private Sub frmSJ_Archivos_parametros_nacion_seguros_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then
            ' F12 goes through the same save path, with the message and the hide.
            cmdGrabar_Click(sender, e)
        End If
    End Sub
End Class
