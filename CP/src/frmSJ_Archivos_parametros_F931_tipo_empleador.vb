Imports System.Data.SqlClient
Imports GalteMex

''' <summary>
''' Form that edits the F931 employer type of the current REGISTRO_CUIT and saves it directly. It
''' has no cancel flag.
''' </summary>
Public Class frmSJ_Archivos_parametros_F931_tipo_empleador

    Private Sub frmSJ_Archivos_parametros_F931_tipo_empleador_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtTipo.Text = oTABLA_CUIT.SJ_SICOSS_TIPO_EMPLEADOR(REGISTRO_CUIT).ToString
    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        ' The accepted range is 0 to 255, so "300" or "-1" is refused. The value is then saved as
        ' a Short.
        If Not IsNumeric(txtTipo.Text) OrElse Val(txtTipo.Text) < 0 OrElse Val(txtTipo.Text) > 255 Then
            MessageBox.Show("Tipo de empleador incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtTipo.Focus()
            Exit Sub
        End If
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            ' If the update throws, Commit is skipped and disposing the connection rolls the
            ' change back.
            Dim tr As SqlTransaction = cn.BeginTransaction
            oTABLA_CUIT.UPDATE_TIPO_SJ_SICOSS_TIPO_EMPLEADOR(tr, REGISTRO_CUIT, Short.Parse(txtTipo.Text))
            tr.Commit()
        End Using

        MessageBox.Show("Los parámetros han sido grabados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Me.Hide()
    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        ' Salir only hides the form, so unsaved edits in txtTipo are dropped.
        Me.Hide()
    End Sub

    ' KeyPreview is on, so F12 saves from any control.
    Private Sub frmSJ_Archivos_parametros_F931_tipo_empleador_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then
            cmdGrabar_Click(sender, e)
        End If
    End Sub
End Class
