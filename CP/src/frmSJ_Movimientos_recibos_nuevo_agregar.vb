' Lets the user pick one liquidation concept by code and override its computed values. Typing or
' searching a code clones the concept from ColeccionConceptosLiquidacion into oConcepto. Each of
' the five values (importe, porcentaje, precio, cantidad, monto) is then either computed or held
' as an override in oConcepto's matching _..._manual field, where Decimal.MinValue means no
' override. Modificar buttons start an override, Borra buttons drop it, and leaving an enabled box
' stores its value; every change ends in Recalculo, which refreshes all five boxes. When txtCodigo
' is disabled on load, the caller must already have set oConcepto, and after the form hides the
' caller reads cancelado and oConcepto.
Imports GalteMex
Imports DorbeVik
Imports DorbeVik.M_CONCEPTOS

Public Class frmSJ_Movimientos_recibos_nuevo_agregar

    ''' <summary>
    ''' Only cmdAceptar_Click sets this to False, so cancelling or closing the form any other way
    ''' leaves it True.
    ''' </summary>
    Public cancelado As Boolean = True
    ''' <summary>
    ''' Working concept, Nothing until a known code is entered unless the caller assigns it first.
    ''' Only the Modificar buttons check it for Nothing; the Borra buttons stay hidden until an
    ''' override exists, so they too run only with a concept.
    ''' </summary>
    Public oConcepto As ClassConceptoLiquidacion

    ''' <summary>
    ''' Load first blanks and disables the five value boxes. A disabled txtCodigo marks edit mode:
    ''' the boxes are enabled to match the overrides already in oConcepto and filled with its
    ''' values.
    ''' </summary>
    Private Sub frmMovimientosLiquidacionIndividualAgregarConcepto_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Limpiar()

        If Me.txtCodigo.Enabled = False Then

            Habilitaciones()

            Recalculo()

        End If

    End Sub

    Private Sub cmdBuscarConcepto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarConcepto.Click

        Dim lcodigo As Integer

        ' SJ_Buscar_concepto returns 0 when nothing is picked, and in that case the form is left
        ' untouched.
        lcodigo = SJ_Buscar_concepto()

        If Not lcodigo = 0 Then

            ' Focus goes to txtCodigo before it is filled so that the TAB sent afterwards moves
            ' focus off the box and raises txtCodigo_LostFocus, which loads the concept and fills
            ' the value boxes.
            Me.txtCodigo.Focus()
            Me.txtCodigo.Text = lcodigo.ToString()
            Me.txtDescripcion.Text = oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(lcodigo)
            SendKeys.Send("{TAB}")

        End If

    End Sub

    Private Sub txtCodigo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.GotFocus

        ' Selecting all the text on entry lets a typed value replace the old one; the other value
        ' boxes do the same.
        Me.txtCodigo.SelectAll()

    End Sub

    Private Sub txtCodigo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo.KeyPress

        ' KeyPressed gets the event in Entero mode here and in Dec mode on the five value boxes.
        KeyPressed(e, KeyPressedEnum.Entero)

    End Sub

    Private Sub txtCodigo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.LostFocus

        ' The description is cleared first, so an unparsable or unknown code leaves it blank and
        ' leaves oConcepto as it was.
        Me.txtDescripcion.Text = ""

        Dim lcodigo As Integer

        If Integer.TryParse(Me.txtCodigo.Text, lcodigo) Then

            If oSJ_TABLA_CONCEPTOS.EXISTE(lcodigo) Then

                Me.txtDescripcion.Text = oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(lcodigo)

                ' Reentering a code replaces oConcepto with a fresh Clone from the collection, so
                ' overrides set on the previous object are not carried over.
                oConcepto = ColeccionConceptosLiquidacion(lcodigo).Clone

                oConcepto._activo_manual = 1

                oConcepto._incluir_manual = 1

                Habilitaciones()

                Recalculo()

            End If

        End If

    End Sub

    Private Sub txtImporte_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImporte.GotFocus

        Me.txtImporte.SelectAll()

    End Sub

    Private Sub txtImporte_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtImporte.KeyPress

        KeyPressed(e, KeyPressedEnum.Dec)

    End Sub

    Private Sub txtPorcentaje_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPorcentaje.GotFocus

        Me.txtPorcentaje.SelectAll()

    End Sub

    Private Sub txtPorcentaje_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPorcentaje.KeyPress

        KeyPressed(e, KeyPressedEnum.Dec)

    End Sub

    Private Sub txtPrecio_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCantidad.GotFocus

        Me.txtCantidad.SelectAll()

    End Sub

    Private Sub txtCantidad_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCantidad.GotFocus

        Me.txtCantidad.SelectAll()

    End Sub

    Private Sub txtCantidad_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCantidad.KeyPress

        KeyPressed(e, KeyPressedEnum.Dec)

    End Sub

    Private Sub txtMonto_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMonto.GotFocus

        Me.txtMonto.SelectAll()

    End Sub

    Private Sub txtMonto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMonto.KeyPress

        KeyPressed(e, KeyPressedEnum.Dec)

    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click

        cancelado = True

        Me.Hide()

    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click

        Dim codigo As Integer
        Dim importe As Decimal
        Dim porcentaje As Decimal
        Dim precio As Decimal
        Dim cantidad As Decimal
        Dim monto As Decimal

        ' Checks run top to bottom and stop at the first failure, focusing the box that failed.
        If Integer.TryParse(Me.txtCodigo.Text, codigo) = False Then

            MessageBox.Show("Código inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtCodigo.Focus()
            Exit Sub

        End If

        If oSJ_TABLA_CONCEPTOS.EXISTE(codigo) = False Then

            MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtCodigo.Focus()
            Exit Sub

        End If

        ' Every value box must hold a decimal, disabled ones included; Recalculo writes them with
        ' group separators, which Decimal.TryParse's default number style accepts.
        If Decimal.TryParse(Me.txtImporte.Text, importe) = False Then

            MessageBox.Show("Importe incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtImporte.Focus()
            Exit Sub

        End If

        If Decimal.TryParse(Me.txtPorcentaje.Text, porcentaje) = False Then

            MessageBox.Show("Porcentaje incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtPorcentaje.Focus()
            Exit Sub

        End If

        If Decimal.TryParse(Me.txtPrecio.Text, precio) = False Then

            MessageBox.Show("Precio incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtPrecio.Focus()
            Exit Sub

        End If

        If Decimal.TryParse(Me.txtCantidad.Text, cantidad) = False Then

            MessageBox.Show("Cantidad incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtCantidad.Focus()
            Exit Sub

        End If

        If Decimal.TryParse(Me.txtMonto.Text, monto) = False Then

            MessageBox.Show("Monto incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtMonto.Focus()
            Exit Sub

        End If

        ' Only in new mode, with an enabled code box, is the code checked against the collection;
        ' a concept whose Incluir is already 1 is rejected as already included.
        If Me.txtCodigo.Enabled Then

            If M_CONCEPTOS.ColeccionConceptosLiquidacion(codigo).Incluir = 1 Then

                MessageBox.Show("El concepto ya está incluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.txtCodigo.Focus()
                Exit Sub

            End If

        End If

        ' Marks the concept included and clears cancelado so the caller treats the result as
        ' accepted. Hide ends a ShowDialog call while keeping the form object and its public
        ' fields readable.
        oConcepto._incluir_manual = 1

        cancelado = False

        Me.Hide()

    End Sub

    Private Sub cmdBorraImporte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBorraImporte.Click

        ' Dropping an override: disabling the box and storing Decimal.MinValue makes
        ' Habilitaciones treat the value as computed, and Recalculo then shows the computed
        ' number. The other Borra handlers follow the same steps for their field.
        Me.txtImporte.Enabled = False
        Me.cmdBorraImporte.Visible = False
        oConcepto._importe_manual = Decimal.MinValue
        Recalculo()

    End Sub

    Private Sub cmdBorraPorcentaje_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBorraPorcentaje.Click

        Me.txtPorcentaje.Enabled = False
        Me.cmdBorraPorcentaje.Visible = False
        oConcepto._porcentaje_manual = Decimal.MinValue
        Recalculo()

    End Sub

    Private Sub cmdBorraPrecio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBorraPrecio.Click

        Me.txtPrecio.Enabled = False
        Me.cmdBorraPrecio.Visible = False
        oConcepto._precio_manual = Decimal.MinValue
        Recalculo()

    End Sub

    Private Sub cmdBorraCantidad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBorraCantidad.Click

        Me.txtCantidad.Enabled = False
        Me.cmdBorraCantidad.Visible = False
        oConcepto._cantidad_manual = Decimal.MinValue
        Recalculo()

    End Sub

    Private Sub cmdBorraMonto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBorraMonto.Click

        Me.txtMonto.Enabled = False
        Me.cmdBorraMonto.Visible = False
        oConcepto._monto_manual = Decimal.MinValue
        Recalculo()

    End Sub

    Private Sub txtPrecio_GotFocus1(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrecio.GotFocus

        Me.txtPrecio.SelectAll()

    End Sub

    Private Sub txtPrecio_KeyPress1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPrecio.KeyPress

        KeyPressed(e, KeyPressedEnum.Dec)

    End Sub

    Private Sub cmdModificarImporte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModificarImporte.Click

        If oConcepto Is Nothing Then Exit Sub

        ' Starting an override seeds _importe_manual with the currently computed Importe, so the
        ' figure does not change until the user edits it. The other Modificar handlers do the same
        ' for their field.
        Me.txtImporte.Enabled = True
        Me.cmdBorraImporte.Visible = True
        Me.txtImporte.Focus()
        oConcepto._importe_manual = oConcepto.Importe

    End Sub

    Private Sub cmdModificarPorcentaje_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModificarPorcentaje.Click

        If oConcepto Is Nothing Then Exit Sub

        Me.txtPorcentaje.Enabled = True
        Me.cmdBorraPorcentaje.Visible = True
        Me.txtPorcentaje.Focus()
        oConcepto._porcentaje_manual = oConcepto.Porcentaje

    End Sub

    Private Sub cmdModificarPrecio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModificarPrecio.Click

        If oConcepto Is Nothing Then Exit Sub

        Me.txtPrecio.Enabled = True
        Me.cmdBorraPrecio.Visible = True
        Me.txtPrecio.Focus()
        oConcepto._precio_manual = oConcepto.Precio

    End Sub

    Private Sub cmdModificarCantidad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModificarCantidad.Click

        If oConcepto Is Nothing Then Exit Sub

        Me.txtCantidad.Enabled = True
        Me.cmdBorraCantidad.Visible = True
        Me.txtCantidad.Focus()
        oConcepto._cantidad_manual = oConcepto.Cantidad

    End Sub

    Private Sub cmdModificarMonto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModificarMonto.Click

        If oConcepto Is Nothing Then Exit Sub

        Me.txtMonto.Enabled = True
        Me.cmdBorraMonto.Visible = True
        Me.txtMonto.Focus()
        oConcepto._monto_manual = oConcepto.Monto

    End Sub

    ''' <summary>
    ''' Blanks and disables the five value boxes and hides their clear buttons, without touching
    ''' oConcepto, the code or the description.
    ''' </summary>
    Private Sub Limpiar()

        Me.txtImporte.Text = ""
        Me.txtImporte.Enabled = False
        Me.cmdBorraImporte.Visible = False

        Me.txtPorcentaje.Text = ""
        Me.txtPorcentaje.Enabled = False
        Me.cmdBorraPorcentaje.Visible = False

        Me.txtPrecio.Text = ""
        Me.txtPrecio.Enabled = False
        Me.cmdBorraPrecio.Visible = False

        Me.txtCantidad.Text = ""
        Me.txtCantidad.Enabled = False
        Me.cmdBorraCantidad.Visible = False

        Me.txtMonto.Text = ""
        Me.txtMonto.Enabled = False
        Me.cmdBorraMonto.Visible = False

    End Sub

    ''' <summary>
    ''' True only when the code text is numeric and EXISTE finds it in the concept table. The value
    ''' boxes' LostFocus handlers use it so they act only on a known code.
    ''' </summary>
    Private Function CodigoValido() As Boolean

        If Not IsNumeric(Me.txtCodigo.Text) Then
            Return False

        ElseIf Not oSJ_TABLA_CONCEPTOS.EXISTE(Integer.Parse(Me.txtCodigo.Text)) Then
            Return False

        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Each box is editable, with its clear button shown, exactly when its _..._manual field
    ''' differs from Decimal.MinValue. Requires oConcepto to be set.
    ''' </summary>
    Private Sub Habilitaciones()

        If oConcepto._importe_manual <> Decimal.MinValue Then
            Me.txtImporte.Enabled = True
            Me.cmdBorraImporte.Visible = True
        Else
            Me.txtImporte.Enabled = False
            Me.cmdBorraImporte.Visible = False
        End If

        If oConcepto._porcentaje_manual <> Decimal.MinValue Then
            Me.txtPorcentaje.Enabled = True
            Me.cmdBorraPorcentaje.Visible = True
        Else
            Me.txtPorcentaje.Enabled = False
            Me.cmdBorraPorcentaje.Visible = False
        End If

        If oConcepto._precio_manual <> Decimal.MinValue Then
            Me.txtPrecio.Enabled = True
            Me.cmdBorraPrecio.Visible = True
        Else
            Me.txtPrecio.Enabled = False
            Me.cmdBorraPrecio.Visible = False
        End If

        If oConcepto._cantidad_manual <> Decimal.MinValue Then
            Me.txtCantidad.Enabled = True
            Me.cmdBorraCantidad.Visible = True
        Else
            Me.txtCantidad.Enabled = False
            Me.cmdBorraCantidad.Visible = False
        End If

        If oConcepto._monto_manual <> Decimal.MinValue Then
            Me.txtMonto.Enabled = True
            Me.cmdBorraMonto.Visible = True
        Else
            Me.txtMonto.Enabled = False
            Me.cmdBorraMonto.Visible = False
        End If

    End Sub

    Private Sub Recalculo()

        ' The five values are read only after oConcepto.ResetBuffer, and every box is rewritten,
        ' including boxes the user did not edit.
        oConcepto.ResetBuffer()

        ' Shows at least two and at most ten decimals with group separators, e.g. 1234.5 becomes
        ' 1,234.50 and 0.125 stays 0.125, using the current culture's separators.
        Me.txtImporte.Text = Format(oConcepto.Importe, "#,##0.00########")

        Me.txtPorcentaje.Text = Format(oConcepto.Porcentaje, "#,##0.00########")

        Me.txtPrecio.Text = Format(oConcepto.Precio, "#,##0.00########")

        Me.txtCantidad.Text = Format(oConcepto.Cantidad, "#,##0.00########")

        Me.txtMonto.Text = Format(oConcepto.Monto, "#,##0.00########")

    End Sub

    ''' <summary>
    ''' Leaving a box stores its text as the override only when the code is valid, the text is
    ''' numeric and the box is enabled, so computed values shown in disabled boxes never become
    ''' overrides. The four handlers below repeat this for their own field.
    ''' </summary>
    Private Sub txtImporte_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImporte.LostFocus

        If CodigoValido() Then

            If IsNumeric(Me.txtImporte.Text) Then

                If Me.txtImporte.Enabled Then

                    ' Decimal.Parse accepts the group separators Recalculo writes, so a value left
                    ' as Recalculo formatted it still parses.
                    oConcepto._importe_manual = Decimal.Parse(Me.txtImporte.Text)

                    Recalculo()

                End If

            End If

        End If

    End Sub

    Private Sub txtPorcentaje_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPorcentaje.LostFocus

        If CodigoValido() Then

            If IsNumeric(Me.txtPorcentaje.Text) Then

                If Me.txtPorcentaje.Enabled Then

                    oConcepto._porcentaje_manual = Decimal.Parse(Me.txtPorcentaje.Text)

                    Recalculo()

                End If

            End If

        End If

    End Sub

    Private Sub txtPrecio_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrecio.LostFocus

        If CodigoValido() Then

            If IsNumeric(Me.txtPrecio.Text) Then

                If Me.txtPrecio.Enabled Then

                    oConcepto._precio_manual = Decimal.Parse(Me.txtPrecio.Text)

                    Recalculo()

                End If

            End If

        End If

    End Sub

    Private Sub txtCantidad_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCantidad.LostFocus

        If CodigoValido() Then

            If IsNumeric(Me.txtCantidad.Text) Then

                If Me.txtCantidad.Enabled Then

                    oConcepto._cantidad_manual = Decimal.Parse(Me.txtCantidad.Text)

                    Recalculo()

                End If

            End If

        End If

    End Sub

    Private Sub txtMonto_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMonto.LostFocus

        If CodigoValido() Then

            If IsNumeric(Me.txtMonto.Text) Then

                If Me.txtMonto.Enabled Then

                    oConcepto._monto_manual = Decimal.Parse(Me.txtMonto.Text)

                    Recalculo()

                End If

            End If

        End If

    End Sub

    Private Sub txtCantidad_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCantidad.TextChanged

    End Sub
End Class
