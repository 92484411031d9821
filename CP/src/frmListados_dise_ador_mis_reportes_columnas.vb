''' <summary>
''' Dialog for editing one column of a user-built report: formula, format, three title lines, length
''' and alignment. The caller sets indice before the form loads, shows it, then reads CANCELADO;
''' both buttons only hide the form, so its control values stay available to the caller. The formula
''' can be test-compiled through the shared oCompiladorReportes object, and a function picker can
''' splice a function name into it at the caret.
''' </summary>
Public Class frmListados_diseñador_mis_reportes_columnas
    ''' <summary>
    ''' Starts True, so closing the window without cmdAceptar counts as cancelled; only a cmdAceptar
    ''' that passes every check sets it False.
    ''' </summary>
    Public CANCELADO As Boolean = True

    Private Sub txtAlin_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAlin.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtFormato_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFormato.GotFocus
        txtFormato.SelectAll()
    End Sub

    Private Sub txtFormato_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFormato.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtFormula_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFormula.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtTitulo1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTitulo1.GotFocus
        txtTitulo1.SelectAll()
    End Sub

    Private Sub txtTitulo1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTitulo1.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtTitulo2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTitulo2.GotFocus
        txtTitulo2.SelectAll()
    End Sub

    Private Sub txtTitulo2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTitulo2.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtTitulo3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTitulo3.GotFocus
        txtTitulo3.SelectAll()
    End Sub

    Private Sub txtTitulo3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTitulo3.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtLongitud_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLongitud.GotFocus
        txtLongitud.SelectAll()
    End Sub

    Private Sub txtLongitud_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLongitud.KeyPress
        ' Only the length box uses the Dec key filter, but cmdAceptar still rejects any text
        ' Integer.TryParse refuses, such as "12.5".
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        ' Each failed check shows its message, focuses the field and leaves the dialog open with
        ' CANCELADO unchanged.
        If Trim(txtFormula.Text) = "" Then
            MessageBox.Show("Falta la fórmula.", "ATENCINO", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFormula.Focus()
            Exit Sub
        End If
        Dim longitud As Integer
        If Integer.TryParse(txtLongitud.Text, longitud) = False Then
            MessageBox.Show("Longitud invlálida.", "ATENCINO", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLongitud.Focus()
            Exit Sub
        End If
        ' Index -1 (nothing chosen) and index 0 are both rejected, so the first list entry can't
        ' be accepted as an alignment.
        If txtAlin.SelectedIndex < 1 Then
            MessageBox.Show("Seleccione el tipo de alineado.", "ATENCINO", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtAlin.Focus()
            Exit Sub
        End If
        ' The formula is not compiled here; only cmdValida_importe compiles it.
        CANCELADO = False
        Me.Hide()
    End Sub

    Private Sub cmdValida_importe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdValida_importe.Click
        If ValidarFormula() = True Then
            MessageBox.Show("La fómula está correcta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ' Shows the error texts that ValidarFormula appended to sbErroresCompilacion.
            MessageBox.Show(oCompiladorReportes.sbErroresCompilacion.ToString, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Function ValidarFormula() As Boolean
        Dim I As Integer
        ' Start the compiler, generate source for column indice around the formula, compile it
        ' with cpar, then end the compiler on both outcomes; each error is appended with two line
        ' breaks after it.
        Call oCompiladorReportes.IniciaCompilador()
        Call oCompiladorReportes.GeneraClaseColumnaReporteDinamico(indice, txtFormula.Text)
        oCompiladorReportes.cres = oCompiladorReportes.cp.CompileAssemblyFromSource(oCompiladorReportes.cpar, oCompiladorReportes.sbCodigoDinamico.ToString)
        If oCompiladorReportes.cres.Errors.Count > 0 Then
            For I = 0 To oCompiladorReportes.cres.Errors.Count - 1
                oCompiladorReportes.sbErroresCompilacion.Append(oCompiladorReportes.cres.Errors(I).ErrorText + vbNewLine + vbNewLine)
            Next
            ValidarFormula = False
        Else
            ValidarFormula = True
        End If
        Call oCompiladorReportes.TerminaCompilador()
    End Function

    ''' <summary>
    ''' Column number set by the caller before Load; indice = 3 shows "COL(3)" and is passed to the
    ''' code generator.
    ''' </summary>
    Public indice As Integer

    Private Sub frmReportesXMLDisenioColumnas_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        txtIndice.Text = "COL(" & indice & ")"
    End Sub

    Private Sub cmdBuscarFuncionFormula_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarFuncionFormula.Click
        Dim frm As frmBuscarFuncion
        ' My.Forms default instance; after Dispose, the next access to My.Forms.frmBuscarFuncion
        ' creates a new one. An empty funcion means nothing was picked.
        frm = My.Forms.frmBuscarFuncion
        frm.modulo = "REPORTES"
        frm.ShowDialog()
        If frm.funcion <> "" Then
            ' SelectionStart is 0-based and Mid is 1-based. For "A+B" with "+" selected (start 1,
            ' length 1): Left gives "A", Mid(text, 3) gives "B", result "A" & funcion & "B". With
            ' no selection and the caret at 1, the result is "A" & funcion & "+B".
            If txtFormula.SelectionLength > 0 Then
                txtFormula.Text = Strings.Left(txtFormula.Text, txtFormula.SelectionStart) & frm.funcion & Mid(txtFormula.Text, txtFormula.SelectionStart + txtFormula.SelectionLength + 1)
            Else
                txtFormula.Text = Strings.Left(txtFormula.Text, txtFormula.SelectionStart) & frm.funcion & Mid(txtFormula.Text, txtFormula.SelectionStart + 1)
            End If
        End If
        frm.Dispose()
        frm = Nothing
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        ' Set explicitly because an earlier cmdAceptar on the same instance may have left it
        ' False.
        CANCELADO = True
        Me.Hide()
    End Sub
End Class
