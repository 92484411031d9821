' Collects the figures for a fuel purchase: the total, IIBB perception, ICL and DC amounts, the
' IVA and Ganancias percentages and a concept code. It reports through CANCELADO whether the user
' confirmed. On load it fills the amounts with zero and reads the last used percentages and fuel
' code for REGISTRO_CUIT from oTABLA_CUIT. Accepting validates the fields in a fixed order, writes
' those three values back so the next opening starts from them, and hides the form, which keeps
' the instance and its text boxes readable. ICL is derived as quantity times per-unit ICL, and DC
' as the internal tax total minus that ICL.
Imports Melrilia.Comun.Mensajes
Imports GalteMex
Imports Melrilia_Logger
Imports Sylania.Comun

Public Class frmLI_Movimientos_compras_facturas_asistente_combustibles

    ''' <summary>
    ''' Starts True and only cmdAceptar_Click sets it False, so closing the form any other way
    ''' reports a cancellation.
    ''' </summary>
    Public CANCELADO As Boolean = True

    Private Sub frmLI_Movimientos_compras_facturas_asistente_combustibles_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The mask "###,###,##0.00" keeps at least one integer digit and always two decimals, so 0
        ' shows as "0.00" and 1234.5 as "1,234.50" with the current culture's separators.
        txtImporte_total.Text = Format(0, "###,###,##0.00")
        txtImporte_percepcion_iibb.Text = Format(0, "###,###,##0.00")
        txtImporte_icl.Text = Format(0, "###,###,##0.00")
        txtImporte_dc.Text = Format(0, "###,###,##0.00")

        ' These defaults come from the last accepted values for the same REGISTRO_CUIT, saved back
        ' in cmdAceptar_Click.
        txtPorcentaje_iva.Text = Format(oTABLA_CUIT.SELECT_LI_PORCENTAJE_ICL_IVA(REGISTRO_CUIT), "###,###,##0.00")
        txtPorcentaje_ganancias.Text = Format(oTABLA_CUIT.SELECT_LI_PORCENTAJE_ICL_GANANCIAS(REGISTRO_CUIT), "###,###,##0.00")
        txtCodigo.Text = oTABLA_CUIT.SELECT_LI_CODIGO_COMBUSTIBLE(REGISTRO_CUIT)

        ' An unknown stored code leaves the description as it was, and cmdAceptar later rejects
        ' the code.
        If oLI_TABLA_CONCEPTOS.EXISTE(txtCodigo.Text) Then
            txtDescripcion.Text = oLI_TABLA_CONCEPTOS.SELECT_DESCRIPCION(txtCodigo.Text)
        End If

    End Sub

    ''' <summary>
    ''' Each check exits on the first bad field and focuses it, so nothing is saved unless every
    ''' field parses and the code exists.
    ''' </summary>
    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click

        'si el importe es incorrecto alerto
        Dim dec_importe As Decimal
        ' Decimal.TryParse with default styles accepts group separators, so "1,234.50" written by
        ' the LostFocus handlers parses back to 1234.5.
        If Not Decimal.TryParse(txtImporte_total.Text, dec_importe) Then
            MostrarError("Importe total inválido.", "MOVIMIENTOS > COMPROBANTES DE VENTA > ASISTENTE DE CARGA DE COMPRA DE COMBUSTIBLES", "", Nothing)
            txtImporte_total.Focus()
            Exit Sub
        End If

        'si el importe es incorrecto alerto
        Dim dec_importe_iibb As Decimal
        If Not Decimal.TryParse(txtImporte_percepcion_iibb.Text, dec_importe_iibb) Then
            MostrarError("Importe percepción IIBB inválido.", "MOVIMIENTOS > COMPROBANTES DE VENTA > ASISTENTE DE CARGA DE COMPRA DE COMBUSTIBLES", "", Nothing)
            txtImporte_percepcion_iibb.Focus()
            Exit Sub
        End If

        'si el importe es incorrecto alerto
        Dim dec_importe_icl As Decimal
        If Not Decimal.TryParse(txtImporte_icl.Text, dec_importe_icl) Then
            MostrarError("Importe icl inválido.", "MOVIMIENTOS > COMPROBANTES DE VENTA > ASISTENTE DE CARGA DE COMPRA DE COMBUSTIBLES", "", Nothing)
            txtImporte_icl.Focus()
            Exit Sub
        End If

        'si el importe es incorrecto alerto
        Dim dec_importe_dc As Decimal
        If Not Decimal.TryParse(txtImporte_dc.Text, dec_importe_dc) Then
            MostrarError("Importe dc inválido.", "MOVIMIENTOS > COMPROBANTES DE VENTA > ASISTENTE DE CARGA DE COMPRA DE COMBUSTIBLES", "", Nothing)
            txtImporte_dc.Focus()
            Exit Sub
        End If

        'si el importe es incorrecto alerto
        Dim dec_iva As Decimal
        ' Percentages are only checked as numbers; no range such as 0 to 100 is enforced.
        If Not Decimal.TryParse(txtPorcentaje_iva.Text, dec_iva) Then
            MostrarError("Porcentaje iva inválido.", "MOVIMIENTOS > COMPROBANTES DE VENTA > ASISTENTE DE CARGA DE COMPRA DE COMBUSTIBLES", "", Nothing)
            txtPorcentaje_iva.Focus()
            Exit Sub
        End If

        'si el importe es incorrecto alerto
        Dim dec_percepcion_ganancias As Decimal
        If Not Decimal.TryParse(txtPorcentaje_ganancias.Text, dec_percepcion_ganancias) Then
            MostrarError("Porcentaje ganancias inválido.", "MOVIMIENTOS > COMPROBANTES DE VENTA > ASISTENTE DE CARGA DE COMPRA DE COMBUSTIBLES", "", Nothing)
            txtPorcentaje_ganancias.Focus()
            Exit Sub
        End If

        ' existe el codigo?
        If Not oLI_TABLA_CONCEPTOS.EXISTE(txtCodigo.Text) Then
            MostrarError("Código inexistente .", "MOVIMIENTOS > COMPROBANTES DE VENTA > ASISTENTE DE CARGA DE COMPRA DE COMBUSTIBLES", "", Nothing)
            txtCodigo.Focus()
            Exit Sub
        End If

        'Guardo los porcentajes usados
        oTABLA_CUIT.UPDATE_LI_PORCENTAJE_ICL_GANANCIAS(REGISTRO_CUIT, dec_percepcion_ganancias)
        ' Only the two percentages and the code are persisted per REGISTRO_CUIT; the amounts stay
        ' in the text boxes and are not stored here.
        oTABLA_CUIT.UPDATE_LI_PORCENTAJE_ICL_IVA(REGISTRO_CUIT, dec_iva)
        oTABLA_CUIT.UPDATE_LI_CODIGO_COMBUSTIBLE(REGISTRO_CUIT, txtCodigo.Text)

        ' The flag must be cleared before hiding, because anything reading the form after Hide
        ' sees the flag as it was at that moment.
        CANCELADO = False
        Me.Hide()

    End Sub

    Private Sub cmdBuscarConcepto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarConcepto.Click

        ' muestro la grilla con los conceptos ocultos para que seleccione una
        Dim s_codigo As String = oLI_Buscar_conceptos.Buscar

        ' An empty result from the search leaves the current code and description untouched.
        If s_codigo <> "" Then

            txtCodigo.Text = s_codigo
            txtCodigo.Focus()

            ' Tabbing out of txtCodigo fires its LostFocus, which trims the chosen code and looks
            ' up its description.
            System.Windows.Forms.SendKeys.Send("{TAB}")

        End If
    End Sub

    Private Sub txtImporte_total_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImporte_total.GotFocus
        txtImporte_total.SelectAll()
    End Sub
    Private Sub txtImporte_dc_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImporte_dc.GotFocus
        txtImporte_dc.SelectAll()
    End Sub
    Private Sub txtImporte_icl_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImporte_icl.GotFocus
        txtImporte_icl.SelectAll()
    End Sub
    Private Sub txtPorcentaje_ganancias_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPorcentaje_ganancias.GotFocus
        txtPorcentaje_ganancias.SelectAll()
    End Sub
    Private Sub txtPorcentaje_iva_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPorcentaje_iva.GotFocus
        txtPorcentaje_iva.SelectAll()
    End Sub
    Private Sub txtCodigo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.GotFocus
        txtCodigo.SelectAll()
    End Sub
    Private Sub txtCodigo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo.KeyPress
        ' The code field uses the Entero mode of Module1.KeyPressed, while every amount and
        ' percentage field uses Dec.
        Module1.KeyPressed(e, KeyPressedEnum.Entero)
    End Sub
    Private Sub txtCodigo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.LostFocus
        ' Trimming before the lookup lets a code typed with spaces match. An empty or unknown code
        ' clears the description instead of keeping a stale one.
        txtCodigo.Text = txtCodigo.Text.Trim
        If Not oLI_TABLA_CONCEPTOS.EXISTE(txtCodigo.Text) Then
            txtDescripcion.Text = ""
        Else
            txtDescripcion.Text = oLI_TABLA_CONCEPTOS.SELECT_DESCRIPCION(txtCodigo.Text)
        End If
    End Sub

    Private Sub txtImporte_percepcion_iibb_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImporte_percepcion_iibb.GotFocus
        txtImporte_percepcion_iibb.SelectAll()
    End Sub
    Private Sub txtImporte_percepcion_iibb_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtImporte_percepcion_iibb.KeyPress
        Module1.KeyPressed(e, KeyPressedEnum.Dec)
    End Sub
    Private Sub txtImporte_dc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtImporte_dc.KeyPress
        Module1.KeyPressed(e, KeyPressedEnum.Dec)
    End Sub
    Private Sub txtImporte_icl_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtImporte_icl.KeyPress
        Module1.KeyPressed(e, KeyPressedEnum.Dec)
    End Sub
    Private Sub txtImporte_total_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtImporte_total.KeyPress
        Module1.KeyPressed(e, KeyPressedEnum.Dec)
    End Sub
    Private Sub txtPorcentaje_ganancias_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPorcentaje_ganancias.KeyPress
        Module1.KeyPressed(e, KeyPressedEnum.Dec)
    End Sub
    Private Sub txtPorcentaje_iva_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPorcentaje_iva.KeyPress
        Module1.KeyPressed(e, KeyPressedEnum.Dec)
    End Sub
    ''' <summary>
    ''' Unparseable text is left as typed, not reset to zero, so cmdAceptar can point out the bad
    ''' field.
    ''' </summary>
    Private Sub txtImporte_dc_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImporte_dc.LostFocus

        Dim dec_importe As Decimal

        If Decimal.TryParse(txtImporte_dc.Text, dec_importe) Then
            txtImporte_dc.Text = Format(dec_importe, "###,###,##0.00")
        Else
            Exit Sub
        End If
    End Sub
    Private Sub txtImporte_icl_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImporte_icl.LostFocus

        Dim dec_importe As Decimal

        If Decimal.TryParse(txtImporte_icl.Text, dec_importe) Then
            txtImporte_icl.Text = Format(dec_importe, "###,###,##0.00")
        Else
            Exit Sub
        End If
    End Sub
    Private Sub txtImporte_percepcion_iibb_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImporte_percepcion_iibb.LostFocus

        Dim dec_importe As Decimal

        If Decimal.TryParse(txtImporte_percepcion_iibb.Text, dec_importe) Then
            txtImporte_percepcion_iibb.Text = Format(dec_importe, "###,###,##0.00")
        Else
            Exit Sub
        End If
    End Sub
    Private Sub txtImporte_total_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImporte_total.LostFocus

        Dim dec_importe As Decimal

        If Decimal.TryParse(txtImporte_total.Text, dec_importe) Then
            txtImporte_total.Text = Format(dec_importe, "###,###,##0.00")
        Else
            Exit Sub
        End If
    End Sub
    Private Sub txtPorcentaje_ganancias_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPorcentaje_ganancias.LostFocus

        Dim dec_importe As Decimal

        If Decimal.TryParse(txtPorcentaje_ganancias.Text, dec_importe) Then
            txtPorcentaje_ganancias.Text = Format(dec_importe, "###,###,##0.00")
        Else
            Exit Sub
        End If
    End Sub
    Private Sub txtPorcentaje_iva_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPorcentaje_iva.LostFocus

        Dim dec_importe As Decimal

        If Decimal.TryParse(txtPorcentaje_iva.Text, dec_importe) Then
            txtPorcentaje_iva.Text = Format(dec_importe, "###,###,##0.00")
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' The quantity is not validated by cmdAceptar; it only feeds the ICL and DC calculation below.
    ''' </summary>
    Private Sub txtCantidad_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCantidad.GotFocus
        txtCantidad.SelectAll()
    End Sub

    Private Sub txtCantidad_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCantidad.KeyPress
        Module1.KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtCantidad_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCantidad.LostFocus

        Dim dec_cantidad1 As Decimal
        Dim dec_cantidad2 As Decimal

        ' Both quantity and per-unit ICL must parse; if either fails, ICL and DC keep their
        ' previous values. Example: 100 units at 1.5 gives ICL "150.00".
        If Decimal.TryParse(txtCantidad.Text, dec_cantidad1) AndAlso Decimal.TryParse(txtImporte_icl_x_unidad.Text, dec_cantidad2) Then

            txtImporte_icl.Text = Format(dec_cantidad1 * dec_cantidad2, "###,###,##0.00")

            'tambien calculo y completo los dc
            Dim dec_importe_impuestos_totales_internos As Decimal

            If Decimal.TryParse(txtImporte_impuesto_interno_total.Text, dec_importe_impuestos_totales_internos) Then
                ' DC is the internal tax total minus ICL, e.g. 200 - 150 = "50.00". ICL is read
                ' back from its freshly formatted text, so the subtraction uses the value rounded
                ' to two decimals. A total that does not parse leaves DC unchanged.
                txtImporte_dc.Text = Format(dec_importe_impuestos_totales_internos - Decimal.Parse(txtImporte_icl.Text), "###,###,##0.00")
            End If

        Else
            Exit Sub
        End If

    End Sub

    Private Sub txtImporte_icl_x_unidad_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImporte_icl_x_unidad.GotFocus
        txtImporte_icl_x_unidad.SelectAll()
    End Sub
    Private Sub txtImporte_icl_x_unidad_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtImporte_icl_x_unidad.KeyPress
        Module1.KeyPressed(e, KeyPressedEnum.Dec)
    End Sub
    ''' <summary>
    ''' Mirrors txtCantidad_LostFocus with the operands swapped, so leaving either input recomputes
    ''' ICL and DC.
    ''' </summary>
    Private Sub txtImporte_icl_x_unidad_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImporte_icl_x_unidad.LostFocus

        Dim dec_cantidad1 As Decimal
        Dim dec_cantidad2 As Decimal

        If Decimal.TryParse(txtImporte_icl_x_unidad.Text, dec_cantidad1) AndAlso Decimal.TryParse(txtCantidad.Text, dec_cantidad2) Then

            txtImporte_icl.Text = Format(dec_cantidad2 * dec_cantidad1, "###,###,##0.00")

            'tambien calculo y completo los dc
            Dim dec_importe_impuestos_totales_internos As Decimal

            If Decimal.TryParse(txtImporte_impuesto_interno_total.Text, dec_importe_impuestos_totales_internos) Then
                txtImporte_dc.Text = Format(dec_importe_impuestos_totales_internos - Decimal.Parse(txtImporte_icl.Text), "###,###,##0.00")
            End If

        Else
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' This field only filters keys. It has no LostFocus handler, so editing it alone neither
    ''' reformats it nor recomputes DC until quantity or per-unit ICL loses focus.
    ''' </summary>
    Private Sub txtImporte_impuesto_interno_total_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtImporte_impuesto_interno_total.KeyPress
        Module1.KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

End Class
