Imports System.Data.SqlClient
Imports GalteMex

''' <summary>
''' Edits the two receipt legend texts stored for REGISTRO_CUIT. Both are loaded on open and both
''' are written on save.
''' </summary>
Public Class frmSJ_Archivos_parametros_leyendas_recibo

    Private Sub frmSJ_Archivos_parametros_leyendas_recibo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtLeyenda1.Text = oTABLA_CUIT.SELECT_SJ_LEYENDA_RECIBO1(REGISTRO_CUIT)
        txtLeyenda2.Text = oTABLA_CUIT.SELECT_SJ_LEYENDA_RECIBO2(REGISTRO_CUIT)
    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        ' Each legend is saved by its own call, first 1 then 2, with the text exactly as typed,
        ' empty included.
        oTABLA_CUIT.UPDATE_SJ_LEYENDAS_RECIBO1(REGISTRO_CUIT, txtLeyenda1.Text)
        oTABLA_CUIT.UPDATE_SJ_LEYENDAS_RECIBO2(REGISTRO_CUIT, txtLeyenda2.Text)

        MessageBox.Show("Los parámetros han sido grabados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' Because the form is only hidden, its Load does not run again on the next show, so the
        ' boxes keep what was last typed.
        Me.Hide()
    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Hide()
    End Sub

    ' KeyPreview is on, so F12 saves from any control.
    Private Sub frmSJ_Archivos_parametros_leyendas_recibo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then
            cmdGrabar_Click(sender, e)
        End If
    End Sub
End Class
