' Dialog that collects either a fixed perception percentage or a method for calculating it,
' validates the choice on accept, and hides itself instead of closing. The outcome is exposed
' through the public CANCELADO field, and the entered values stay readable on the hidden form.
Imports Melrilia_Logger

Public Class frmHerramientas_importar_ventasRG3685_grabar
    ''' <summary>
    ''' Set to True by the cancel button and to False only after every accept check passes.
    ''' </summary>
    Public CANCELADO As Boolean

    Private Sub txtRegistro_actividad_KeyPress(sender As Object, e As KeyPressEventArgs)
        Call KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    ''' <summary>
    ''' A non-empty percentage must parse as a decimal. An empty one requires a calculation method
    ''' instead. For example, "abc" fails, and "" with neither option checked fails.
    ''' </summary>
    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click
        Dim _porcentaje As Decimal

        If txtPorcentaje_percepcion_iibb.Text <> "" Then
            If Decimal.TryParse(txtPorcentaje_percepcion_iibb.Text, _porcentaje) = False Then
                Call MostrarError("Porcentaje inválido.", "HERRAMIENTAS > IMPORTAR RG3685", "", Nothing)
                txtPorcentaje_percepcion_iibb.Focus()
                Exit Sub
            End If
        End If

        If txtPorcentaje_percepcion_iibb.Text = "" Then
            ' True only when neither option is checked.
            If (opImporte_gravado_mas_iva.Checked = True Or opImporte_gravado_unicamente.Checked = True) = False Then
                Call MostrarError("Debe indicar el méntodo usado para calcular el porcentaje de la percepción.", "HERRAMIENTAS > IMPORTAR RG3685", "", Nothing)
                Exit Sub
            End If
        End If

        Me.CANCELADO = False
        Me.Hide()
    End Sub

    Private Sub txtPorcentaje_percepcion_iibb_GotFocus(sender As Object, e As EventArgs) Handles txtPorcentaje_percepcion_iibb.GotFocus
        txtPorcentaje_percepcion_iibb.SelectAll()
    End Sub

    Private Sub txtPorcentaje_percepcion_iibb_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPorcentaje_percepcion_iibb.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    ''' <summary>
    ''' A typed percentage disables the method options, so a percentage and a method are never
    ''' entered together.
    ''' </summary>
    Private Sub txtPorcentaje_percepcion_iibb_LostFocus(sender As Object, e As EventArgs) Handles txtPorcentaje_percepcion_iibb.LostFocus
        If txtPorcentaje_percepcion_iibb.Text <> "" Then
            opImporte_gravado_mas_iva.Enabled = False
            opImporte_gravado_unicamente.Enabled = False
        Else
            opImporte_gravado_mas_iva.Enabled = True
            opImporte_gravado_unicamente.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The options are re-enabled here because clearing the text does not trigger LostFocus.
    ''' </summary>
    Private Sub cmdPorcentaje_automatico_Click(sender As Object, e As EventArgs) Handles cmdPorcentaje_automatico.Click
        opImporte_gravado_mas_iva.Enabled = True
        opImporte_gravado_unicamente.Enabled = True

        txtPorcentaje_percepcion_iibb.Text = ""
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        Me.CANCELADO = True
        Me.Hide()
    End Sub
End Class
