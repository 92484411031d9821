''' <summary>
''' Dialog for setting up a report grouping break: the user picks a field from ListaCampos, types an
''' optional legend formula and chooses whether the title prints and repeats on each sheet.
''' ValidaLeyenda checks the legend. It has oCompiladorReportes generate source code for the chosen
''' field and the legend text, compiles that code at run time and collects the compiler errors,
''' which the buttons then show. The caller fills ListaCampos and the field list before showing the
''' form. Afterwards it reads cancelado and the control values, because the dialog hides itself
''' instead of closing.
''' </summary>
Public Class frmListados_diseñador_mis_reportes_propiedades_cortes

    ''' <summary>
    ''' Stays True unless Aceptar passes every check, so any exit other than a successful Aceptar
    ''' counts as a cancel.
    ''' </summary>
    Public cancelado As Boolean = True
    ''' <summary>
    ''' ValidaLeyenda looks this up by the combo's text, so its keys must match the entries in
    ''' txtCampo and its items must be cCampoRecibo.
    ''' </summary>
    Public ListaCampos As Collection

    Private Sub cmdAceptar_Click(sender As System.Object, e As System.EventArgs) Handles cmdAceptar.Click
        If txtCampo.SelectedIndex = -1 Then
            MessageBox.Show("Debe seleccionar el campo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCampo.Focus()
            Exit Sub
        End If

        If chkImprimir_titulo.Checked AndAlso ValidaLeyenda() = False Then
            MessageBox.Show(oCompiladorReportes.sbErroresCompilacion.ToString, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLeyenda.Focus()
            Exit Sub
        End If

        ' Repeats the disabling from chkImprimir_titulo_CheckedChanged, so the caller never reads
        ' a set repeat flag while the title is off.
        If chkImprimir_titulo.Checked = False Then
            chkRepetir_titulo_cada_hoja.Checked = False
        End If


        If txtLeyenda.Text <> "" Then
            If ValidaLeyenda() = False Then
                MessageBox.Show(oCompiladorReportes.sbErroresCompilacion.ToString, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtLeyenda.Focus()
                Exit Sub
            End If
        End If

        cancelado = False
        ' Hiding rather than closing keeps the controls readable by the caller.
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

    Private Sub cmdValida_titulo_Click(sender As System.Object, e As System.EventArgs) Handles cmdValida_leyenda.Click
        If txtCampo.SelectedIndex = -1 Then
            MessageBox.Show("Debe seleccionar el campo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCampo.Focus()
            Exit Sub
        End If

        If ValidaLeyenda() = True Then
            MessageBox.Show("La fómula está correcta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        MessageBox.Show(oCompiladorReportes.sbErroresCompilacion.ToString, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)

    End Sub

    Private Function ValidaLeyenda() As Boolean
        ' Each check opens a new compiler session, and both result branches end it with
        ' TerminaCompilador.
        oCompiladorReportes.IniciaCompilador()
        oCompiladorReportes.GenerarClassFuncionLeyendaGrupo(DirectCast(ListaCampos.Item(txtCampo.Text), cCampoRecibo).Nombre_campo, txtLeyenda.Text)

        oCompiladorReportes.cres = oCompiladorReportes.cp.CompileAssemblyFromSource(oCompiladorReportes.cpar, {oCompiladorReportes.sbCodigoDinamico.ToString})

        If oCompiladorReportes.cres.Errors.Count > 0 Then
            For x As Integer = 0 To (oCompiladorReportes.cres.Errors.Count - 1)
                ' The errors are separated by blank lines so that callers can show the whole list
                ' in one message box.
                oCompiladorReportes.sbErroresCompilacion.Append(oCompiladorReportes.cres.Errors.Item(x).ErrorText + vbNewLine + vbNewLine)
            Next
            oCompiladorReportes.TerminaCompilador()
            Return False
        Else
            oCompiladorReportes.TerminaCompilador()
            Return True
        End If


    End Function
    Private Sub txtTitulo_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtLeyenda.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub cmdBuscarFuncionLeyenda_Click(sender As System.Object, e As System.EventArgs) Handles cmdBuscarFuncionLeyenda.Click
        With frmBuscarFuncion
            .modulo = "REPORTES"
            .ShowDialog()
            If .funcion <> "" Then
                If txtLeyenda.SelectionLength > 0 Then
                    ' SelectionStart is 0-based and Mid is 1-based, so for "ABCDEF" with start 2
                    ' and length 2, this builds "AB" + function + Mid(text, 5) = "EF", which
                    ' replaces "CD".
                    txtLeyenda.Text = Microsoft.VisualBasic.Left(txtLeyenda.Text, txtLeyenda.SelectionStart) & .funcion & Mid(txtLeyenda.Text, txtLeyenda.SelectionStart + txtLeyenda.SelectionLength + 1)
                Else
                    ' With no selection the function is inserted at the caret, for example "AB" +
                    ' function + "CDEF" when the caret is at position 2.
                    txtLeyenda.Text = Microsoft.VisualBasic.Left(txtLeyenda.Text, txtLeyenda.SelectionStart) & .funcion & Mid(txtLeyenda.Text, txtLeyenda.SelectionStart + 1)
                End If
            End If
            .Dispose()
        End With
    End Sub

    Private Sub chkImprimir_titulo_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkImprimir_titulo.CheckedChanged
        If chkImprimir_titulo.Checked = True Then
            chkRepetir_titulo_cada_hoja.Enabled = True
        Else
            chkRepetir_titulo_cada_hoja.Enabled = False
        End If
    End Sub

End Class
