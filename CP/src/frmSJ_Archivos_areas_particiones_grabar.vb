Imports GalteMex

Public Class frmSJ_Archivos_areas_particiones_grabar

    ''' <summary>
    ''' The area the partition belongs to, passed with the typed code to the duplicate lookup in
    ''' Grabar.
    ''' </summary>
    Public PARAMETRO_CODIGO_AREA As Short
    ''' <summary>
    ''' Zero, the default, opens the form for a new partition, and any other value opens it for
    ''' editing that code.
    ''' </summary>
    Public PARAMETRO_CODIGO_PARTICION As Short
    ' Stays True unless Grabar passes every check, so closing with Cancelar or ESC reports a cancel.
    Public cancelado As Boolean = True

    ' An edit comes with PARAMETRO_CODIGO_PARTICION set: the code is shown and locked.
    Private Sub frmSJ_Archivos_areas_particiones_grabar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If PARAMETRO_CODIGO_PARTICION <> 0 Then
            txtCodigo.Text = PARAMETRO_CODIGO_PARTICION.ToString
            txtCodigo.Enabled = False
        End If
    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        ' Val must land between 1 and Short.MaxValue, so for example 40000 is rejected here rather
        ' than overflowing Short.Parse below.
        If Not IsNumeric(txtCodigo.Text) OrElse Val(txtCodigo.Text) < 1 OrElse Val(txtCodigo.Text) > Short.MaxValue Then
            MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If
        ' Only a new entry, whose box is still enabled, is checked for duplicates, and the lookup
        ' pairs the code with the area.
        If txtCodigo.Enabled AndAlso oSJ_TABLA_AREAS_PARTICIONES.EXISTE(PARAMETRO_CODIGO_AREA, Short.Parse(txtCodigo.Text)) Then
            MessageBox.Show("Registro duplicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If
        If txtDescripcion.Text.Trim = "" Then
            MessageBox.Show("Falta la descripción.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtDescripcion.Focus()
            Exit Sub
        End If

        ' Hiding keeps the form alive, so the caller can still read the code and description after
        ' ShowDialog returns.
        cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

    ' KeyPreview is on, so F12 accepts from any control.
    Private Sub frmSJ_Archivos_areas_particiones_grabar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then
            cmdGrabar_Click(sender, e)
        End If
    End Sub
End Class
