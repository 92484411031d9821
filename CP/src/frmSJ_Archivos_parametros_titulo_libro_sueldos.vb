Imports System.Data.SqlClient
Imports GalteMex

''' <summary>
''' Edits the payroll-book title stored for REGISTRO_CUIT as free text.
''' </summary>
Public Class frmSJ_Archivos_parametros_titulo_libro_sueldos

    Private Sub frmSJ_Archivos_parametros_titulo_libro_sueldos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The title is read by SELECT_TITULO_LIBRO_SUELDOS but written by
        ' UPDATE_SJ_TITULO_LIBRO_SUELDOS. Both take the same REGISTRO_CUIT.
        txtTitulo.Text = oTABLA_CUIT.SELECT_TITULO_LIBRO_SUELDOS(REGISTRO_CUIT)
    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        ' The text is saved unchecked, so an empty title is stored as empty.
        oTABLA_CUIT.UPDATE_SJ_TITULO_LIBRO_SUELDOS(REGISTRO_CUIT, txtTitulo.Text)

        MessageBox.Show("Los parámetros han sido grabados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' Hiding keeps the instance, so a later show skips Load and keeps the last text.
        Me.Hide()
    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Hide()
    End Sub

    ' KeyPreview is on, so F12 saves from any control.
    Private Sub frmSJ_Archivos_parametros_titulo_libro_sueldos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then
            cmdGrabar_Click(sender, e)
        End If
    End Sub
End Class
