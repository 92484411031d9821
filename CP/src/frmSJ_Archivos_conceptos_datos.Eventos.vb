' Handles user events on a form for editing a concept's data. Cancel sets the CANCELADO flag and
' only hides the form, so the caller can still read the flag and the fields afterwards. Two period
' fields receive fallback values when left blank. Six formula text boxes each have a button that
' opens frmSJ_Buscar_funcion with modulo "CONCEPTOS" and splices the returned funcion text in at
' the caret or over the selection. The two SICOSS checkboxes exclude each other, and the
' observation box selects all text on focus and routes keystrokes through KeyPressed.
Partial Public Class frmSJ_Archivos_conceptos_datos
  Inherits System.Windows.Forms.Form

#Region "Inicio/Terminar"

#End Region

#Region "Botones"


  Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
    ' The flag is set before hiding so that a caller waiting on ShowDialog sees it as soon as
    ' control returns.
    CANCELADO = True
    Me.Hide()
  End Sub

#End Region

#Region "Eventos"

  Private Sub txtVigencia_desde_LostFocus(sender As Object, e As System.EventArgs) Handles txtVigencia_desde.LostFocus
    ' A text of only blanks and the slash means nothing was typed, so the start is set to
    ' "00/0000", the lowest value the pattern allows.
    If txtVigencia_desde.Text = "  /" Then
      txtVigencia_desde.Text = "00/0000"
    End If
  End Sub
  Private Sub txtVigencia_hasta_LostFocus(sender As Object, e As System.EventArgs) Handles txtVigencia_hasta.LostFocus
    ' A blank end is set to "99/9999", the highest value in the same pattern, leaving the range
    ' open-ended.
    If txtVigencia_hasta.Text = "  /" Then
      txtVigencia_hasta.Text = "99/9999"
    End If
  End Sub

  Private Sub cmdBuscarFuncionPorcentaje_Click(sender As Object, e As System.EventArgs) Handles cmdBuscarFuncionPorcentaje.Click
    ' The picker is shown modally, so funcion is read only after the user closes it; an empty
    ' funcion means nothing was chosen and the text is left unchanged.
    With frmSJ_Buscar_funcion
      .modulo = "CONCEPTOS"
      .ShowDialog()
      If .funcion <> "" Then
        If txtFormula_porcentaje.SelectionLength > 0 Then
          ' Left and Mid are 1-based, hence the +1. For example, with text "A+B", SelectionStart 0
          ' and SelectionLength 1, Left gives "" and Mid(text, 2) gives "+B", so the result is
          ' funcion followed by "+B" and the selected "A" is replaced.
          txtFormula_porcentaje.Text = Strings.Left(txtFormula_porcentaje.Text, txtFormula_porcentaje.SelectionStart) + .funcion + Mid(txtFormula_porcentaje.Text, txtFormula_porcentaje.SelectionStart + txtFormula_porcentaje.SelectionLength + 1)
        Else
          ' With no selection the new text goes in at the caret. For "A+B" with SelectionStart 2,
          ' Left gives "A+" and Mid(text, 3) gives "B", so funcion lands between them.
          txtFormula_porcentaje.Text = Strings.Left(txtFormula_porcentaje.Text, txtFormula_porcentaje.SelectionStart) + .funcion + Mid(txtFormula_porcentaje.Text, txtFormula_porcentaje.SelectionStart + 1)
        End If
      End If
      ' The picker is disposed after each use, so every button click works with a freshly opened
      ' picker.
      .Dispose()
    End With
  End Sub

  Private Sub cmdBuscarFuncionPrecio_Click(sender As Object, e As System.EventArgs) Handles cmdBuscarFuncionPrecio.Click
    ' Same picker-and-splice steps as the percentage formula, applied to the price formula.
    With frmSJ_Buscar_funcion
      .modulo = "CONCEPTOS"
      .ShowDialog()
      If .funcion <> "" Then
        If txtFormula_precio.SelectionLength > 0 Then
          txtFormula_precio.Text = Strings.Left(txtFormula_precio.Text, txtFormula_precio.SelectionStart) + .funcion + Mid(txtFormula_precio.Text, txtFormula_precio.SelectionStart + txtFormula_precio.SelectionLength + 1)
        Else
          txtFormula_precio.Text = Strings.Left(txtFormula_precio.Text, txtFormula_precio.SelectionStart) + .funcion + Mid(txtFormula_precio.Text, txtFormula_precio.SelectionStart + 1)
        End If
      End If
      .Dispose()
    End With
  End Sub

  ''' <summary>
  ''' Same picker-and-splice steps, applied to the quantity formula.
  ''' </summary>
  Private Sub cmdBuscarFuncionCantidad_Click(sender As Object, e As System.EventArgs) Handles cmdBuscarFuncionCantidad.Click
    With frmSJ_Buscar_funcion
      .modulo = "CONCEPTOS"
      .ShowDialog()
      If .funcion <> "" Then
        If txtFormula_cantidad.SelectionLength > 0 Then
          txtFormula_cantidad.Text = Strings.Left(txtFormula_cantidad.Text, txtFormula_cantidad.SelectionStart) + .funcion + Mid(txtFormula_cantidad.Text, txtFormula_cantidad.SelectionStart + txtFormula_cantidad.SelectionLength + 1)
        Else
          txtFormula_cantidad.Text = Strings.Left(txtFormula_cantidad.Text, txtFormula_cantidad.SelectionStart) + .funcion + Mid(txtFormula_cantidad.Text, txtFormula_cantidad.SelectionStart + 1)
        End If
      End If
      .Dispose()
    End With
  End Sub
  ''' <summary>
  ''' Same picker-and-splice steps, applied to the amount formula.
  ''' </summary>
  Private Sub cmdBuscarFuncionMonto_Click(sender As Object, e As System.EventArgs) Handles cmdBuscarFuncionMonto.Click
    With frmSJ_Buscar_funcion
      .modulo = "CONCEPTOS"
      .ShowDialog()
      If .funcion <> "" Then
        If txtFormula_monto.SelectionLength > 0 Then
          txtFormula_monto.Text = Strings.Left(txtFormula_monto.Text, txtFormula_monto.SelectionStart) + .funcion + Mid(txtFormula_monto.Text, txtFormula_monto.SelectionStart + txtFormula_monto.SelectionLength + 1)
        Else
          txtFormula_monto.Text = Strings.Left(txtFormula_monto.Text, txtFormula_monto.SelectionStart) + .funcion + Mid(txtFormula_monto.Text, txtFormula_monto.SelectionStart + 1)
        End If
      End If
      .Dispose()
    End With
  End Sub
  ''' <summary>
  ''' Same picker-and-splice steps, applied to the include formula.
  ''' </summary>
  Private Sub cmdBuscarFuncionIncluir_Click(sender As Object, e As System.EventArgs) Handles cmdBuscarFuncionIncluir.Click
    With frmSJ_Buscar_funcion
      .modulo = "CONCEPTOS"
      .ShowDialog()
      If .funcion <> "" Then
        If txtFormula_incluir.SelectionLength > 0 Then
          txtFormula_incluir.Text = Strings.Left(txtFormula_incluir.Text, txtFormula_incluir.SelectionStart) + .funcion + Mid(txtFormula_incluir.Text, txtFormula_incluir.SelectionStart + txtFormula_incluir.SelectionLength + 1)
        Else
          txtFormula_incluir.Text = Strings.Left(txtFormula_incluir.Text, txtFormula_incluir.SelectionStart) + .funcion + Mid(txtFormula_incluir.Text, txtFormula_incluir.SelectionStart + 1)
        End If
      End If
      .Dispose()
    End With
  End Sub

  ''' <summary>
  ''' Same picker-and-splice steps, applied to the valid formula.
  ''' </summary>
  Private Sub cmdBuscarFuncionValido_Click(sender As Object, e As System.EventArgs) Handles cmdBuscarFuncionValido.Click
    With frmSJ_Buscar_funcion
      .modulo = "CONCEPTOS"
      .ShowDialog()
      If .funcion <> "" Then
        If txtFormula_valido.SelectionLength > 0 Then
          txtFormula_valido.Text = Strings.Left(txtFormula_valido.Text, txtFormula_valido.SelectionStart) + .funcion + Mid(txtFormula_valido.Text, txtFormula_valido.SelectionStart + txtFormula_valido.SelectionLength + 1)
        Else
          txtFormula_valido.Text = Strings.Left(txtFormula_valido.Text, txtFormula_valido.SelectionStart) + .funcion + Mid(txtFormula_valido.Text, txtFormula_valido.SelectionStart + 1)
        End If
      End If
      .Dispose()
    End With
  End Sub

  Private Sub chkSICOSS_dias_trabajados_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkSICOSS_dias_trabajados.CheckedChanged
    ' Unchecking the other box raises its own CheckedChanged, but that handler acts only when its
    ' box is checked, so the two handlers cannot loop.
    If chkSICOSS_dias_trabajados.Checked Then
      chkSICOSS_Horas_trabajadas.Checked = False
    End If
  End Sub
  Private Sub chkSICOSS_Horas_trabajadas_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkSICOSS_Horas_trabajadas.CheckedChanged
    ' This mirrors the handler above, so at most one of the two boxes can be checked at a time.
    If chkSICOSS_Horas_trabajadas.Checked Then
      chkSICOSS_dias_trabajados.Checked = False
    End If
  End Sub

  Private Sub txtObservacion_GotFocus(sender As Object, e As System.EventArgs) Handles txtObservacion.GotFocus
    ' Selecting all on focus lets the first keystroke replace the whole observation.
    Me.txtObservacion.SelectAll()
  End Sub

  Private Sub txtObservacion_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtObservacion.KeyPress
    ' Every keystroke in the observation box is passed to KeyPressed with
    ' KeyPressedEnum.Mayusculas, which may change or suppress the key through e.
    Call KeyPressed(e, KeyPressedEnum.Mayusculas)
  End Sub

#End Region

End Class
