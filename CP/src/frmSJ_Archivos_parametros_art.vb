Imports System.Data.SqlClient
Imports GalteMex

''' <summary>
''' Form that edits three ART values of the current REGISTRO_CUIT and saves them directly.
''' </summary>
Public Class frmSJ_Archivos_parametros_art

    Private Sub frmSJ_Archivos_parametros_art_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each value is shown with two decimals, so 2.5 appears as "2.50".
        txtFFE.Text = Format(oTABLA_CUIT.SELECT_ART_FFE(REGISTRO_CUIT), "0.00")
        txtFijo.Text = Format(oTABLA_CUIT.SELECT_ART_FIJO(REGISTRO_CUIT), "0.00")
        txtPorcentaje.Text = Format(oTABLA_CUIT.SELECT_ART_PORCENTAJE(REGISTRO_CUIT), "0.00")
    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        ' The three boxes are checked in order and share one message. Focus marks the first bad
        ' box.
        If Not IsNumeric(txtFFE.Text) Then
            MessageBox.Show("Importe incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFFE.Focus()
            Exit Sub
        End If
        If Not IsNumeric(txtFijo.Text) Then
            MessageBox.Show("Importe incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFijo.Focus()
            Exit Sub
        End If
        If Not IsNumeric(txtPorcentaje.Text) Then
            MessageBox.Show("Importe incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPorcentaje.Focus()
            Exit Sub
        End If
        ' All three values are saved in one UPDATE_ART call, with no transaction opened here.
        ' Decimal.Parse keeps the typed digits exactly.
        oTABLA_CUIT.UPDATE_ART(REGISTRO_CUIT, Decimal.Parse(txtFFE.Text), Decimal.Parse(txtFijo.Text), Decimal.Parse(txtPorcentaje.Text))

        MessageBox.Show("Los parámetros han sido grabados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Me.Hide()
    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        ' Salir hides without saving anything typed.
        Me.Hide()
    End Sub

    ' KeyPreview is on, so F12 saves from any control.
    Private Sub frmSJ_Archivos_parametros_art_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then
            cmdGrabar_Click(sender, e)
        End If
    End Sub
End Class
