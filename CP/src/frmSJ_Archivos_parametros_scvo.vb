Imports System.Data.SqlClient
Imports GalteMex

''' <summary>
''' Edits an amount stored for REGISTRO_CUIT, shown with two decimals and saved as a Decimal.
''' </summary>
Public Class frmSJ_Archivos_parametros_scvo

    Private Sub frmSJ_Archivos_parametros_scvo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' "0.00" rounds to two places for display. For example, 12.5 shows as "12.50" and 3.456 as
        ' "3.46".
        txtImporte.Text = Format(oTABLA_CUIT.SELECT_IMPORTE_SCVO(REGISTRO_CUIT), "0.00")
    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        ' Decimal.Parse throws on text that is not a number, so this check stops such text first
        ' and puts the focus back in the box.
        If Not IsNumeric(txtImporte.Text) Then
            MessageBox.Show("Importe incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtImporte.Focus()
            Exit Sub
        End If
        ' Parse and the Format on load both follow the current culture, so the text shown on load
        ' converts back.
        oTABLA_CUIT.UPDATE_IMPORTE_SCVO(REGISTRO_CUIT, Decimal.Parse(txtImporte.Text))

        MessageBox.Show("Los parámetros han sido grabados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Me.Hide()
    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Hide()
    End Sub

    ' KeyPreview is on, so F12 saves from any control.
    Private Sub frmSJ_Archivos_parametros_scvo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then
            cmdGrabar_Click(sender, e)
        End If
    End Sub
End Class
