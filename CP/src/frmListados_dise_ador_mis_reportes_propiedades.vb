' Dialog for editing a designed report's properties: line spacing, margin, font, a "cuando"
' formula, sort fields, parameters and group breaks (cortes). The form hides itself rather than
' closing, so the caller can read cancelado and the controls afterwards. Aceptar checks the
' numeric boxes and compiles the formula through the shared oCompiladorReportes before it clears
' cancelado. Parameter and break editing open sub-dialogs fed from ListaCampos, so the caller must
' assign it before those buttons are used. The sort list and the break list are cross-checked so
' that a field is not both a break and an explicitly ordered field.
Imports System.Windows.Forms
Public Class frmListados_diseñador_mis_reportes_propiedades

    ''' <summary>
    ''' Starts True, so hiding the form any way other than Aceptar leaves the result marked as
    ''' cancelled.
    ''' </summary>
    Public cancelado As Boolean = True

    ''' <summary>
    ''' Checks run in order: spacing, margin, formula, font size. The first failure shows a message,
    ''' focuses the offending box and leaves the dialog open. The formula check compiles code, so it
    ''' is the costly step.
    ''' </summary>
    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click

        If Not IsNumeric(txtInterlineado.Text) Then
            MessageBox.Show("Interlineado incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtInterlineado.Focus()
            Exit Sub
        End If

        If Not IsNumeric(txtMargenX.Text) Then
            MessageBox.Show("Márgen incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtMargenX.Focus()
            Exit Sub
        End If


        ' On failure, the text shown is whatever ValidarFormula appended to sbErroresCompilacion.
        If Not ValidarFormula() Then
            MessageBox.Show(oCompiladorReportes.sbErroresCompilacion.ToString, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtCuando.Focus()
            Exit Sub
        End If

        If Not IsNumeric(txtTamanoFuente.Text) Then
            MessageBox.Show("Tamaño de fuente incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtTamanoFuente.Focus()
            Exit Sub
        End If

        ' This is the only place that sets cancelado to False.
        cancelado = False
        Me.Hide()

    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click

        cancelado = True
        Me.Hide()

    End Sub

    ''' <summary>
    ''' Selecting all on focus lets a typed value replace the old one.
    ''' </summary>
    Private Sub txtInterlineado_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInterlineado.GotFocus

        txtInterlineado.SelectAll()

    End Sub

    Private Sub txtInterlineado_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInterlineado.KeyPress
        ' Keystroke filtering is delegated to the shared KeyPressed helper in its decimal mode.
        ' The margin and font size boxes use it the same way.
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    ''' <summary>
    ''' Lets the user test the formula without closing the dialog. It uses the same compile path as
    ''' Aceptar.
    ''' </summary>
    Private Sub cmdValida_cuando_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdValida_cuando.Click

        If ValidarFormula() Then
            MessageBox.Show("La fómula está correcta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show(oCompiladorReportes.sbErroresCompilacion.ToString, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End If

    End Sub

    ''' <summary>
    ''' Wraps the txtCuando text in generated source and compiles it in memory with the compiler's
    ''' CodeDom provider cp and parameters cpar. Each error text is appended with a blank line
    ''' between entries. The result is True only when the error count is zero. IniciaCompilador must
    ''' run before the source is generated, and TerminaCompilador runs on both outcomes.
    ''' </summary>
    Private Function ValidarFormula() As Boolean
        oCompiladorReportes.IniciaCompilador()
        oCompiladorReportes.GenerarClassFuncionDetalleCuandoReporteDinamico(Me.txtCuando.Text)
        oCompiladorReportes.cres = oCompiladorReportes.cp.CompileAssemblyFromSource(oCompiladorReportes.cpar, oCompiladorReportes.sbCodigoDinamico.ToString)

        If oCompiladorReportes.cres.Errors.Count > 0 Then
            For i As Integer = 0 To oCompiladorReportes.cres.Errors.Count - 1
                oCompiladorReportes.sbErroresCompilacion.Append(oCompiladorReportes.cres.Errors(i).ErrorText & vbNewLine & vbNewLine)
            Next
            ValidarFormula = False
        Else
            ValidarFormula = True
        End If

        oCompiladorReportes.TerminaCompilador()

    End Function

    ''' <summary>
    ''' Moves the selected field from the available list to the ordered list. It refuses when any
    ''' break row's column 1, which holds the field title, matches the field.
    ''' </summary>
    Private Sub cmdDerechaOrderBy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDerechaOrderBy.Click
        Dim sCampo As String
        Dim i As Integer

        If lbCamposOrderBy1.SelectedIndex < 0 Then Exit Sub
        sCampo = lbCamposOrderBy1.Text

        For i = 0 To lvCortes.Items.Count - 1
            If lvCortes.Items.Item(i).SubItems(1).Text = sCampo Then
                MessageBox.Show("El campo forma parte del agrupamiento y por ende es campo ordenado.", "ATENCION", MessageBoxButtons.OK)
                Exit Sub
            End If
        Next

        ' The item is removed by object rather than by index. It is appended at the end of
        ' lbCamposOrderBy2, so that list keeps the order in which fields were moved.
        lbCamposOrderBy1.Items.Remove(lbCamposOrderBy1.Items(lbCamposOrderBy1.SelectedIndex))
        lbCamposOrderBy2.Items.Add(sCampo)

    End Sub

    ''' <summary>
    ''' Moving a field back to the available list needs no check.
    ''' </summary>
    Private Sub cmdIzquierdaOrderBy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIzquierdaOrderBy.Click
        Dim sCampo As String

        If lbCamposOrderBy2.SelectedIndex < 0 Then Exit Sub
        sCampo = lbCamposOrderBy2.Text

        lbCamposOrderBy2.Items.Remove(lbCamposOrderBy2.Items(lbCamposOrderBy2.SelectedIndex))
        lbCamposOrderBy1.Items.Add(sCampo)

    End Sub

    ''' <summary>
    ''' A Collection of cCampoRecibo keyed by field title, since the parameter handlers look up Tipo
    ''' with the title as key. It must be set before any parameter or break button is pressed,
    ''' because those handlers enumerate it.
    ''' </summary>
    Public ListaCampos As Collection

    Private Sub cmdAgregarParametro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAgregarParametro.Click
        ' Uses the form's default instance. Disposing it at the end makes the next access create a
        ' fresh form, so its field combo is not filled twice.
        Dim frm As frmListados_diseñador_mis_reportes_propiedades_parametro = frmListados_diseñador_mis_reportes_propiedades_parametro
        Dim lvi As ListViewItem, oCampo As cCampoRecibo

        For Each oCampo In ListaCampos
            frm.txtCampo.Items.Add(oCampo.Titulo_campo)
        Next

        frm.ShowDialog()

        ' Row layout: Text is the field, then column 1 operator, column 2 legend, column 3 type
        ' and column 4 √/X for mandatory. The type lookup requires that the chosen field text is a
        ' key in ListaCampos.
        If Not frm.cancelado Then
            lvi = lvParametros.Items.Add(frm.txtCampo.Text)
            lvi.SubItems.Add(frm.txtOperador.Text)
            lvi.SubItems.Add(frm.txtLeyenda.Text)
            lvi.SubItems.Add(CType(ListaCampos.Item(frm.txtCampo.Text), cCampoRecibo).Tipo)
            If frm.chkObligatorio.Checked Then
                lvi.SubItems.Add("√")
            Else
                lvi.SubItems.Add("X")
            End If
        End If

        frm.Dispose()
        frm = Nothing

    End Sub

    ''' <summary>
    ''' Prefills the parameter dialog from the selected row, using the same column layout that
    ''' cmdAgregarParametro writes.
    ''' </summary>
    Private Sub cmdModificarParametro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModificarParametro.Click
        Dim frm As frmListados_diseñador_mis_reportes_propiedades_parametro, oCampo As cCampoRecibo, iPos As Integer, lvi As ListViewItem

        If lvParametros.SelectedItems.Count = 0 Then Exit Sub
        frm = frmListados_diseñador_mis_reportes_propiedades_parametro
        For Each oCampo In ListaCampos
            frm.txtCampo.Items.Add(oCampo.Titulo_campo)
        Next
        frm.txtCampo.Text = lvParametros.SelectedItems(0).Text
        frm.txtOperador.Text = lvParametros.SelectedItems(0).SubItems(1).Text
        frm.txtLeyenda.Text = lvParametros.SelectedItems(0).SubItems(2).Text
        If lvParametros.SelectedItems(0).SubItems(4).Text = "√" Then
            frm.chkObligatorio.Checked = True
        Else
            frm.chkObligatorio.Checked = False
        End If

        frm.ShowDialog()

        If Not frm.cancelado Then
            ' The index is read before Remove, because the selection disappears with the removed
            ' item. Reinserting at that index keeps the parameter order.
            iPos = lvParametros.SelectedIndices(0)
            lvParametros.Items.Remove(lvParametros.SelectedItems(0))
            lvi = lvParametros.Items.Insert(iPos, frm.txtCampo.Text, frm.txtCampo.Text, 0)
            lvi.Text = frm.txtCampo.Text
            lvi.SubItems.Add(frm.txtOperador.Text)
            lvi.SubItems.Add(frm.txtLeyenda.Text)
            lvi.SubItems.Add(CType(ListaCampos.Item(frm.txtCampo.Text), cCampoRecibo).Tipo)
            If frm.chkObligatorio.Checked Then
                lvi.SubItems.Add("√")
            Else
                lvi.SubItems.Add("X")
            End If
        End If

        frm.Dispose()
        frm = Nothing

    End Sub

    Private Sub cmdQuitarParametro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdQuitarParametro.Click

        If lvParametros.SelectedItems.Count = 0 Then Exit Sub
        lvParametros.Items.Remove(lvParametros.SelectedItems(0))

    End Sub

    ''' <summary>
    ''' Offers only fields not yet used as breaks. Find matches the item key, and each break row is
    ''' added with its field title as key.
    ''' </summary>
    Private Sub cmdAgregarCorte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAgregarCorte.Click
        Dim frm As frmListados_diseñador_mis_reportes_propiedades_cortes = frmListados_diseñador_mis_reportes_propiedades_cortes, oCampo As cCampoRecibo
        Dim lvi As ListViewItem, iCont As Integer

        For Each oCampo In ListaCampos
            If lvCortes.Items.Find(oCampo.Titulo_campo, False).Count = 0 Then
                frm.txtCampo.Items.Add(oCampo.Titulo_campo)
            End If
        Next

        frm.ListaCampos = ListaCampos
        frm.ShowDialog()

        If Not frm.cancelado Then
            ' Refuses a field already in the ordered list. The dialog is disposed before leaving
            ' so the default instance is not reused stale.
            For iCont = 0 To lbCamposOrderBy2.Items.Count - 1
                If lbCamposOrderBy2.Items(iCont).ToString = frm.txtCampo.Text Then
                    MessageBox.Show("El campo no está disponible porque forma parte de la lista de campos para ordenar.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    frm.Dispose()
                    frm = Nothing
                    Exit Sub
                End If
            Next
            ' The key is the field title and the visible text is blank. Columns are: 1 field, 2
            ' legend, 3 print title, 4 repeat title on each page, 5 print totals, 6 page break.
            ' For example, a break on "Zona" with only totals checked gives subitems "Zona",
            ' legend, "X", "X", "√", "X".
            lvi = lvCortes.Items.Add(frm.txtCampo.Text, "", 0)
            lvi.SubItems.Add(frm.txtCampo.Text)
            lvi.SubItems.Add(frm.txtLeyenda.Text)
            If frm.chkImprimir_titulo.Checked Then
                lvi.SubItems.Add("√")
            Else
                lvi.SubItems.Add("X")
            End If
            If frm.chkRepetir_titulo_cada_hoja.Checked Then
                lvi.SubItems.Add("√")
            Else
                lvi.SubItems.Add("X")
            End If
            If frm.chkImprimir_totales.Checked Then
                lvi.SubItems.Add("√")
            Else
                lvi.SubItems.Add("X")
            End If
            If frm.chkSalto_pagina.Checked Then
                lvi.SubItems.Add("√")
            Else
                lvi.SubItems.Add("X")
            End If
        End If

        frm.Dispose()
        frm = Nothing

    End Sub

    ''' <summary>
    ''' Edits the selected break in place through the same sub-dialog.
    ''' </summary>
    Private Sub cmdModificarCorte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModificarCorte.Click
        Dim frm As frmListados_diseñador_mis_reportes_propiedades_cortes, iPos As Integer, lvi As ListViewItem, oCampo As cCampoRecibo
        If lvCortes.SelectedItems.Count = 0 Then Exit Sub
        frm = frmListados_diseñador_mis_reportes_propiedades_cortes
        ' The row's own field is added first, because the filter below excludes every field
        ' already used as a break, including this one.
        frm.txtCampo.Items.Add(lvCortes.SelectedItems(0).SubItems(1).Text)

        For Each oCampo In ListaCampos
            ' Passing True also searches subitems, and column 1 of every row holds the field title
            ' too.
            If lvCortes.Items.Find(oCampo.Titulo_campo, True).Count = 0 Then
                frm.txtCampo.Items.Add(oCampo.Titulo_campo)
            End If
        Next

        frm.txtCampo.Text = lvCortes.SelectedItems(0).SubItems(1).Text
        frm.txtLeyenda.Text = lvCortes.SelectedItems(0).SubItems(2).Text
        If lvCortes.SelectedItems(0).SubItems(3).Text = "√" Then
            frm.chkImprimir_titulo.Checked = True
        Else
            frm.chkImprimir_titulo.Checked = False
        End If
        If lvCortes.SelectedItems(0).SubItems(4).Text = "√" Then
            frm.chkRepetir_titulo_cada_hoja.Checked = True
        Else
            frm.chkRepetir_titulo_cada_hoja.Checked = False
        End If
        If lvCortes.SelectedItems(0).SubItems(5).Text = "√" Then
            frm.chkImprimir_totales.Checked = True
        Else
            frm.chkImprimir_totales.Checked = False
        End If
        If lvCortes.SelectedItems(0).SubItems(6).Text = "√" Then
            frm.chkSalto_pagina.Checked = True
        Else
            frm.chkSalto_pagina.Checked = False
        End If

        frm.ListaCampos = ListaCampos
        frm.ShowDialog()

        If Not frm.cancelado Then
            ' Reinserts at the original index with the same key and column layout as
            ' cmdAgregarCorte, so the break order is kept.
            iPos = lvCortes.SelectedIndices(0)
            lvCortes.Items.Remove(lvCortes.SelectedItems(0))
            lvi = lvCortes.Items.Insert(iPos, frm.txtCampo.Text, "", 0)
            lvi.SubItems.Add(frm.txtCampo.Text)
            lvi.SubItems.Add(frm.txtLeyenda.Text)
            If frm.chkImprimir_titulo.Checked Then
                lvi.SubItems.Add("√")
            Else
                lvi.SubItems.Add("X")
            End If
            If frm.chkRepetir_titulo_cada_hoja.Checked Then
                lvi.SubItems.Add("√")
            Else
                lvi.SubItems.Add("X")
            End If
            If frm.chkImprimir_totales.Checked Then
                lvi.SubItems.Add("√")
            Else
                lvi.SubItems.Add("X")
            End If
            If frm.chkSalto_pagina.Checked Then
                lvi.SubItems.Add("√")
            Else
                lvi.SubItems.Add("X")
            End If
        End If

        frm.Dispose()
        frm = Nothing

    End Sub

    ''' <summary>
    ''' Removing a break makes its field available again to both the break dialog and the ordered
    ''' list.
    ''' </summary>
    Private Sub cmdQuitarCorte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdQuitarCorte.Click

        If lvCortes.SelectedItems.Count = 0 Then Exit Sub

        lvCortes.Items.Remove(lvCortes.SelectedItems(0))

    End Sub

    Private Sub frmInformesXMLDisenio_Propiedades_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' InitializeComponent must run before txtFuente is filled, because it creates that combo. The
    ''' combo then lists the name of each installed font family.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Dim cls As New Drawing.Text.InstalledFontCollection
        Dim clsCN As Drawing.FontFamily

        InitializeComponent()

        For Each clsCN In cls.Families
            Me.txtFuente.Items.Add(clsCN.Name)
        Next

    End Sub

    Private Sub txtTamanoFuente_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTamanoFuente.GotFocus

        txtTamanoFuente.SelectAll()

    End Sub

    Private Sub txtTamanoFuente_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTamanoFuente.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    ''' <summary>
    ''' Opens the function picker for the "REPORTES" module. An empty funcion means nothing was
    ''' chosen.
    ''' </summary>
    Private Sub cmdBuscarFuncionCuando_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarFuncionCuando.Click
        Dim frm As frmBuscarFuncion

        frm = frmBuscarFuncion

        frm.modulo = "REPORTES"

        frm.ShowDialog()

        If frm.funcion <> "" Then
            ' Mid is 1-based, hence the +1. For example, with text "A + B" and "B" selected (start
            ' 4, length 1), Left gives "A + " and Mid from 6 gives "", so the selection is
            ' replaced. With no selection and the caret at 2, Left gives "A " and Mid from 3 gives
            ' "+ B", so the function is inserted at the caret.
            If txtCuando.SelectionLength > 0 Then
                txtCuando.Text = Microsoft.VisualBasic.Left(txtCuando.Text, txtCuando.SelectionStart) + _
                                frm.funcion + Mid(txtCuando.Text, txtCuando.SelectionStart + txtCuando.SelectionLength + 1)
            Else
                txtCuando.Text = Microsoft.VisualBasic.Left(txtCuando.Text, txtCuando.SelectionStart) + _
                                frm.funcion + Mid(txtCuando.Text, txtCuando.SelectionStart + 1)
            End If
        End If

        frm.Dispose()
        frm = Nothing

    End Sub

    Private Sub txtMargenX_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMargenX.GotFocus
        txtMargenX.SelectAll()
    End Sub

    Private Sub txtMargenX_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMargenX.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    ''' <summary>
    ''' Normalizes a valid margin to two decimals, so "3.5" becomes "3.50" using the current
    ''' culture's decimal separator. Non-numeric text is left for Aceptar to reject.
    ''' </summary>
    Private Sub txtMargenX_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMargenX.LostFocus
        If IsNumeric(txtMargenX.Text) Then
            txtMargenX.Text = Format(CType(txtMargenX.Text, Single), "0.00")
        End If
    End Sub

End Class
