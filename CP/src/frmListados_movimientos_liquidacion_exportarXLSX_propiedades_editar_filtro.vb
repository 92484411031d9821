Public Class frmListados_movimientos_liquidacion_exportarXLSX_propiedades_editar_filtro
    ' The selected columns (CAMPO, LEYENDA, TIPO) the condition may name.
    Public arowsCamposSeleccionados As DataRow()
    ' Stays True unless Aceptar is pressed.
    Public PARAMETRO_CANCELADO As Boolean = True

    Private Sub frmListados_movimientos_liquidacion_exportarXLSX_propiedades_editar_filtro_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For Each dr As DataRow In arowsCamposSeleccionados
            cboCampo.Items.Add(dr("CAMPO").ToString)
        Next
    End Sub

    ' Adds the chosen column name, in brackets, at the caret of the condition.
    Private Sub cmdAgregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAgregar.Click
        If cboCampo.SelectedIndex = -1 Then Exit Sub
        txtCondicion.SelectedText = "[" & cboCampo.Text & "]"
        txtCondicion.Focus()
    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        PARAMETRO_CANCELADO = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        PARAMETRO_CANCELADO = True
        Me.Hide()
    End Sub
End Class
