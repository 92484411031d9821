' Handles the events of a purchase-invoice entry form: adding, editing and deleting item lines
' through modal dialogs, keeping the header totals current, looking up the supplier, keeping the
' voucher type code and description in sync, and deriving the accounting date. The form-level
' state is the ITEMS and COMPRAS_FACTURAS_IMPUESTOS tables of dsLI_Movimientos_compras_facturas,
' the renglon counter that numbers new lines, and the bsITEMS binding source. Every handler that
' changes an item or a tax amount ends by calling TOTALIZA, which rebuilds all total boxes from
' those tables and text boxes. A valid voucher type code must be entered before items can be added
' or edited, because the voucher letter decides which dialog is used.
Imports System.Data.SqlClient
Imports System.IO.Compression
Imports GalteMex
Imports GalteMex.mLI_TIPOS
Imports GalteMex.mLI_JURISDICCIONES
Imports GalteMex.mLI_PERSONAS

Partial Public Class frmMovimientos_compras_facturas_grabar
    Inherits Form

    ''' <summary>
    ''' Edits the selected item line. A voucher whose letter isn't C opens the detailed dialog with
    ''' every amount and IVA field prefilled. A C voucher opens the single-amount dialog. Changes
    ''' are written back to the row only when the dialog isn't cancelled, and totals are then
    ''' recomputed.
    ''' </summary>
    Private Sub ModificarToolStripButton_Click(sender As Object, e As EventArgs) Handles ModificarToolStripButton.Click
        ' Without a current row there is no RENGLON to look up, so the edit stops here.
        If dg.CurrentRow Is Nothing Then
            MessageBox.Show("Seleccione un renglón.", "ATENCINO", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' This guard and the parse below match NuevoToolStripButton_Click. Without a numeric code,
        ' SELECT_TIPO cannot resolve the voucher letter that picks the dialog.
        If txtTipo_comprobante_afip.Text = "" Then
            Melrilia_Logger.MostrarError("Indique el tipo de comprobante.", "MOVIMIENTOS > COMPROBANTES DE COMPRA > Agregar ítem.", "", Nothing)
            txtTipo_comprobante_afip.Focus()
            Exit Sub
        End If

        Dim iAFIP As Short
        If Not Short.TryParse(txtTipo_comprobante_afip.Text, iAFIP) Then
            Melrilia_Logger.MostrarError("Tipo de comprobante inválido.", "MOVIMIENTOS > COMPROBANTES DE COMPRA > Agregar ítem.", "", Nothing)
            txtTipo_comprobante_afip.Focus()
            Exit Sub
        End If

        Dim iCOMPROBANTE As mLI_TIPOS.LI_TiposComprobanteVentaENUM = oLI_TIPOS_COMPROBANTE.SELECT_TIPO(iAFIP)
        Dim i As Integer = dg.CurrentRow.Cells("dgcRenglon").Value
        ' The row is found by its RENGLON key, read from the grid cell, rather than by grid index,
        ' so it still matches after the grid is sorted.
        Dim r As DataSetLI_Movimientos_compras_facturas.ITEMSRow = dsLI_Movimientos_compras_facturas.ITEMS.FindByRENGLON(i)
        If oLI_TIPOS_COMPROBANTE.SELECT_LETRA(iCOMPROBANTE) <> "C" Then
            With frmLI_Movimientos_compras_facturas_grabar_concepto_A
                .txtCodigo.Text = r.CODIGO
                .txtDescripcion.Text = oLI_TABLA_CONCEPTOS.SELECT_DESCRIPCION(r.CODIGO)
                .txtTipo_porcentaje_iva.SelectedValue = r.TIPO_PORCENTAJE_IVA
                ' Amounts are shown with group separators. Decimal.Parse uses the default Number
                ' style, which accepts those separators when the text is read back on accept.
                .txtImporte_gravado.Text = Format(r.IMPORTE_GRAVADO, "###,###,##0.00")
                .txtImporte_exento.Text = Format(r.IMPORTE_EXENTO, "###,###,##0.00")
                .txtImporte_no_gravado.Text = Format(r.IMPORTE_NO_GRAVADO, "###,###,##0.00")
                .txtImporte_iva.Text = Format(r.IMPORTE_IVA, "###,###,##0.00")
                .txtImporte_iva_computable.Text = Format(r.IMPORTE_IVA_COMPUTABLE, "###,###,##0.00")
                .txtImporte_total.Text = Format(r.IMPORTE_TOTAL, "###,###,##0.00")
                .txtTipo_credito_fiscal_iva.SelectedValue = r.TIPO_CREDITO_FISCAL_IVA

                ' ShowDialog is modal, so CANCELADO is read only after the user has closed the
                ' dialog.
                .ShowDialog()

                If Not .CANCELADO Then
                    r.CODIGO = .txtCodigo.Text
                    r.DESCRIPCION = .txtDescripcion.Text
                    r.TIPO_PORCENTAJE_IVA = .txtTipo_porcentaje_iva.SelectedValue
                    ' The IVA percentage and its description are always derived from the chosen
                    ' rate type, not typed in, so the three fields cannot disagree.
                    r.PORCENTAJE_IVA = oLI_TIPOS_PORCENTAJE_IVA.SELECT_PORCENTAJE(.txtTipo_porcentaje_iva.SelectedValue)
                    r.DESCRIPCION_TIPO_PORCENTAJE_IVA = oLI_TIPOS_PORCENTAJE_IVA.SELECT_DESCRIPCION(.txtTipo_porcentaje_iva.SelectedValue)
                    ' Decimal.Parse throws on text that isn't a number, so an accepted dialog must
                    ' leave valid amounts in every box.
                    r.IMPORTE_GRAVADO = Decimal.Parse(.txtImporte_gravado.Text)
                    r.IMPORTE_EXENTO = Decimal.Parse(.txtImporte_exento.Text)
                    r.IMPORTE_NO_GRAVADO = Decimal.Parse(.txtImporte_no_gravado.Text)
                    r.IMPORTE_IVA = Decimal.Parse(.txtImporte_iva.Text)
                    r.IMPORTE_IVA_COMPUTABLE = Decimal.Parse(.txtImporte_iva_computable.Text)
                    r.IMPORTE_TOTAL = Decimal.Parse(.txtImporte_total.Text)
                    r.TIPO_CREDITO_FISCAL_IVA = .txtTipo_credito_fiscal_iva.SelectedValue

                    TOTALIZA()
                End If

                ' The dialog is disposed after each use, so the next access starts from a fresh
                ' instance. NuevoToolStripButton_Click relies on this to show empty fields.
                .Dispose()
            End With
        Else
            ' C vouchers carry one amount. It becomes both the taxed and the total amount, and
            ' every IVA figure is forced to zero.
            With frmLI_Movimientos_compras_facturas_grabar_concepto_CB
                .txtImporte.Text = Format(r.IMPORTE_TOTAL, "###,###,##0.00")
                .txtCodigo.Text = r.CODIGO
                .txtDescripcion.Text = oLI_TABLA_CONCEPTOS.SELECT_DESCRIPCION(r.CODIGO)
                .txtImporte.Text = Format(r.IMPORTE_TOTAL, "###,###,##0.00")
                .ShowDialog()

                If Not .CANCELADO Then
                    r.CODIGO = .txtCodigo.Text
                    r.DESCRIPCION = .txtDescripcion.Text
                    ' Example: entering 1,500.00 stores IMPORTE_GRAVADO 1500 and IMPORTE_TOTAL
                    ' 1500, with IVA, exempt and untaxed amounts all 0 and the rate type
                    ' NO_GRAVADO.
                    r.IMPORTE_GRAVADO = Decimal.Parse(.txtImporte.Text)
                    r.IMPORTE_EXENTO = 0
                    r.IMPORTE_NO_GRAVADO = 0
                    r.TIPO_PORCENTAJE_IVA = LI_TiposPorcentajeIVAENUM.NO_GRAVADO
                    r.TIPO_CREDITO_FISCAL_IVA = mLI_TIPOS.LI_TiposCreditoFiscalIVAENUM.OtrosConcetos
                    r.PORCENTAJE_IVA = 0
                    r.DESCRIPCION_TIPO_PORCENTAJE_IVA = oLI_TIPOS_PORCENTAJE_IVA.SELECT_DESCRIPCION(LI_TiposPorcentajeIVAENUM.NO_GRAVADO)
                    r.IMPORTE_IVA = 0
                    r.IMPORTE_IVA_COMPUTABLE = 0
                    r.IMPORTE_TOTAL = Decimal.Parse(.txtImporte.Text)
                    TOTALIZA()
                End If

                .Dispose()
            End With
        End If
    End Sub

    ''' <summary>
    ''' After the line is removed, TOTALIZA recomputes the totals from the remaining item rows. The
    ''' renglon counter is not decremented, so later lines never reuse a number.
    ''' </summary>
    Private Sub BorrarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BorrarToolStripMenuItem.Click
        If dg.CurrentRow IsNot Nothing Then
            dg.Rows.Remove(dg.CurrentRow)
            TOTALIZA()
        End If
    End Sub


    Private Sub txtDescripcion_tipo_comprobante_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDescripcion_tipo_comprobante.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    ''' <summary>
    ''' Only integer keystrokes are accepted, matching the Short.TryParse checks applied to this
    ''' code elsewhere.
    ''' </summary>
    Private Sub txtTipo_comprobante_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTipo_comprobante_afip.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtImporte_otros_tributos_GotFocus(sender As Object, e As EventArgs) Handles txtImporte_otros_tributos.GotFocus
        txtImporte_otros_tributos.SelectAll()
    End Sub

    Private Sub txtImporte_otros_tributos_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtImporte_otros_tributos.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    ''' <summary>
    ''' A parseable amount is reformatted and the totals are recomputed. Text that doesn't parse is
    ''' left as typed and TOTALIZA is skipped, so the total stays at its previous value.
    ''' </summary>
    Private Sub txtImporte_otros_tributos_LostFocus(sender As Object, e As EventArgs) Handles txtImporte_otros_tributos.LostFocus
        Dim o As Decimal
        If Decimal.TryParse(txtImporte_otros_tributos.Text, o) Then
            txtImporte_otros_tributos.Text = Format(o, "###,###,##0.00")
            TOTALIZA()
        End If
    End Sub

    ''' <summary>
    ''' Adds a new item line. It uses the same voucher type guards and letter-based choice of dialog
    ''' as the edit handler, but opens the dialog empty.
    ''' </summary>
    Private Sub NuevoToolStripButton_Click(sender As Object, e As EventArgs) Handles NuevoToolStripButton1.Click
        If txtTipo_comprobante_afip.Text = "" Then
            Melrilia_Logger.MostrarError("Indique el tipo de comprobante.", "MOVIMIENTOS > COMPROBANTES DE COMPRA > Agregar ítem.", "", Nothing)
            txtTipo_comprobante_afip.Focus()
            Exit Sub
        End If

        Dim iAFIP As Short
        If Not Short.TryParse(txtTipo_comprobante_afip.Text, iAFIP) Then
            Melrilia_Logger.MostrarError("Tipo de comprobante inválido.", "MOVIMIENTOS > COMPROBANTES DE COMPRA > Agregar ítem.", "", Nothing)
            txtTipo_comprobante_afip.Focus()
            Exit Sub
        End If
        Dim iCOMPROBANTE As mLI_TIPOS.LI_TiposComprobanteVentaENUM = oLI_TIPOS_COMPROBANTE.SELECT_TIPO(iAFIP)
        If oLI_TIPOS_COMPROBANTE.SELECT_LETRA(iCOMPROBANTE) <> "C" Then
            With frmLI_Movimientos_compras_facturas_grabar_concepto_A
                .ShowDialog()

                If Not .CANCELADO Then
                    Dim rNuevoITEM As DataSetLI_Movimientos_compras_facturas.ITEMSRow = dsLI_Movimientos_compras_facturas.ITEMS.NewITEMSRow
                    ' renglon is a form-level counter. Each new line takes the next value, so a
                    ' RENGLON stays unique even after deletions.
                    renglon += 1
                    rNuevoITEM.RENGLON = renglon
                    rNuevoITEM.CODIGO = .txtCodigo.Text
                    rNuevoITEM.DESCRIPCION = .txtDescripcion.Text
                    rNuevoITEM.TIPO_PORCENTAJE_IVA = .txtTipo_porcentaje_iva.SelectedValue
                    rNuevoITEM.PORCENTAJE_IVA = oLI_TIPOS_PORCENTAJE_IVA.SELECT_PORCENTAJE(.txtTipo_porcentaje_iva.SelectedValue)
                    rNuevoITEM.DESCRIPCION_TIPO_PORCENTAJE_IVA = oLI_TIPOS_PORCENTAJE_IVA.SELECT_DESCRIPCION(.txtTipo_porcentaje_iva.SelectedValue)
                    rNuevoITEM.TIPO_CREDITO_FISCAL_IVA = .txtTipo_credito_fiscal_iva.SelectedValue
                    rNuevoITEM.IMPORTE_GRAVADO = Decimal.Parse(.txtImporte_gravado.Text)
                    rNuevoITEM.IMPORTE_EXENTO = Decimal.Parse(.txtImporte_exento.Text)
                    rNuevoITEM.IMPORTE_NO_GRAVADO = Decimal.Parse(.txtImporte_no_gravado.Text)
                    rNuevoITEM.IMPORTE_IVA = Decimal.Parse(.txtImporte_iva.Text)
                    rNuevoITEM.IMPORTE_IVA_COMPUTABLE = Decimal.Parse(.txtImporte_iva_computable.Text)
                    rNuevoITEM.IMPORTE_TOTAL = Decimal.Parse(.txtImporte_total.Text)
                    dsLI_Movimientos_compras_facturas.ITEMS.AddITEMSRow(rNuevoITEM)
                    ' Find returns the index of the row just added, so the grid selection moves to
                    ' the new line.
                    bsITEMS.Position = bsITEMS.Find("RENGLON", renglon)
                    TOTALIZA()
                End If

                .Dispose()
            End With
        Else
            With frmLI_Movimientos_compras_facturas_grabar_concepto_CB
                .ShowDialog()

                If Not .CANCELADO Then
                    ' The C-voucher line is built as in the edit handler: the single amount goes
                    ' into both gravado and total, and all IVA fields are zero.
                    Dim rNUEVO_ITEM_COMPROBANTE_CARGA_MASIVA As DataSetLI_Movimientos_compras_facturas.ITEMSRow = dsLI_Movimientos_compras_facturas.ITEMS.NewITEMSRow
                    renglon += 1
                    rNUEVO_ITEM_COMPROBANTE_CARGA_MASIVA.RENGLON = renglon
                    rNUEVO_ITEM_COMPROBANTE_CARGA_MASIVA.CODIGO = .txtCodigo.Text
                    rNUEVO_ITEM_COMPROBANTE_CARGA_MASIVA.DESCRIPCION = .txtDescripcion.Text
                    rNUEVO_ITEM_COMPROBANTE_CARGA_MASIVA.TIPO_PORCENTAJE_IVA = mLI_TIPOS.LI_TiposPorcentajeIVAENUM.NO_GRAVADO
                    rNUEVO_ITEM_COMPROBANTE_CARGA_MASIVA.PORCENTAJE_IVA = 0
                    rNUEVO_ITEM_COMPROBANTE_CARGA_MASIVA.DESCRIPCION_TIPO_PORCENTAJE_IVA = oLI_TIPOS_PORCENTAJE_IVA.SELECT_DESCRIPCION(mLI_TIPOS.LI_TiposPorcentajeIVAENUM.NO_GRAVADO)
                    rNUEVO_ITEM_COMPROBANTE_CARGA_MASIVA.TIPO_CREDITO_FISCAL_IVA = mLI_TIPOS.LI_TiposCreditoFiscalIVAENUM.OtrosConcetos
                    rNUEVO_ITEM_COMPROBANTE_CARGA_MASIVA.IMPORTE_GRAVADO = Decimal.Parse(.txtImporte.Text)
                    rNUEVO_ITEM_COMPROBANTE_CARGA_MASIVA.IMPORTE_EXENTO = 0
                    rNUEVO_ITEM_COMPROBANTE_CARGA_MASIVA.IMPORTE_NO_GRAVADO = 0
                    rNUEVO_ITEM_COMPROBANTE_CARGA_MASIVA.IMPORTE_IVA = 0
                    rNUEVO_ITEM_COMPROBANTE_CARGA_MASIVA.IMPORTE_IVA_COMPUTABLE = 0
                    rNUEVO_ITEM_COMPROBANTE_CARGA_MASIVA.IMPORTE_TOTAL = Decimal.Parse(.txtImporte.Text)
                    dsLI_Movimientos_compras_facturas.ITEMS.AddITEMSRow(rNUEVO_ITEM_COMPROBANTE_CARGA_MASIVA)
                    bsITEMS.Position = bsITEMS.Find("RENGLON", renglon)
                    TOTALIZA()
                End If

                .Dispose()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Despite the no_gravado name, this handler and the two below are wired to the internal-taxes
    ''' box.
    ''' </summary>
    Private Sub txtImporte_no_gravado_GotFocus(sender As Object, e As EventArgs) Handles txtImporte_impuestos_internos.GotFocus
        txtImporte_impuestos_internos.SelectAll()
    End Sub

    Private Sub txtImporte_percepcion_municipal_KeyPress(sender As Object, e As KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtImporte_no_gravado_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtImporte_impuestos_internos.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtImporte_percepcion_iibb_KeyPress(sender As Object, e As KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtImporte_pago_a_cuenta_iva_GotFocus(sender As Object, e As EventArgs) Handles txtImporte_pago_a_cuenta_iva.GotFocus
        txtImporte_pago_a_cuenta_iva.SelectAll()
    End Sub

    ''' <summary>
    ''' Same rule as the other amount boxes: only a parseable value is reformatted and triggers
    ''' TOTALIZA.
    ''' </summary>
    Private Sub txtImporte_no_gravado_LostFocus(sender As Object, e As EventArgs) Handles txtImporte_impuestos_internos.LostFocus
        Dim o As Decimal
        If Decimal.TryParse(txtImporte_impuestos_internos.Text, o) Then
            txtImporte_impuestos_internos.Text = Format(o, "###,###,##0.00")
            TOTALIZA()
        End If
    End Sub

    Private Sub txtImporte_pago_a_cuenta_iva_LostFocus(sender As Object, e As EventArgs) Handles txtImporte_pago_a_cuenta_iva.LostFocus
        Dim o As Decimal
        If Decimal.TryParse(txtImporte_pago_a_cuenta_iva.Text, o) Then
            txtImporte_pago_a_cuenta_iva.Text = Format(o, "###,###,##0.00")
            TOTALIZA()
        End If
    End Sub
    Private Sub txtImporte_percepcion_iibb_LostFocus(sender As Object, e As EventArgs)
        Dim o As Decimal
        If Decimal.TryParse(txtImporte_percepcion_iibb.Text, o) Then
            txtImporte_percepcion_iibb.Text = Format(o, "###,###,##0.00")
            TOTALIZA()
        End If
    End Sub

    Private Sub txtImporte_percepcion_municipal_LostFocus(sender As Object, e As EventArgs)
        Dim o As Decimal
        If Decimal.TryParse(txtImporte_percepcion_municipal.Text, o) Then
            txtImporte_percepcion_municipal.Text = Format(o, "###,###,##0.00")
            TOTALIZA()
        End If
    End Sub

    ''' <summary>
    ''' Places the caret at the start with nothing selected, unlike the amount boxes, which select
    ''' their whole content on focus.
    ''' </summary>
    Private Sub txtFecha_contable_GotFocus(sender As Object, e As EventArgs) Handles txtFecha_contable.GotFocus
        txtFecha_contable.SelectionStart = 0
        txtFecha_contable.SelectionLength = 0
    End Sub

    Private Sub txtFecha_contable_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFecha_contable.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)

    End Sub

    Private Sub txtCodigo_jurisdiccion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo_jurisdiccion.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtNumero_insciibb_GotFocus(sender As Object, e As EventArgs) Handles txtNumero_inscripto_iibb.GotFocus
        txtNumero_inscripto_iibb.SelectAll()
    End Sub

    Private Sub txtNumero_insciibb_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNumero_inscripto_iibb.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtCodigo_regimen_percepcion_iva_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo_regimen_percepcion_iva.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtTipo_documento_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTipo_documento.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    ''' <summary>
    ''' Rebuilds every total box. Item rows supply gravado, exento, no gravado, IVA and computable
    ''' IVA. The tax table supplies only IIBB and municipal perceptions. The five remaining tax
    ''' amounts are parsed from their text boxes. The grand total adds everything except computable
    ''' IVA. Example: gravado 1000, IVA 210, IIBB perception 30 and the other boxes at 0.00 gives
    ''' 1,240.00.
    ''' </summary>
    Private Sub TOTALIZA()
        ' The total is cleared first, so it stays blank whenever any of the typed tax boxes fails
        ' to parse.
        txtImporte_total.Text = ""
        Dim gravado As Decimal = 0
        Dim exento As Decimal = 0
        Dim no_gravado As Decimal = 0
        Dim iva As Decimal = 0
        Dim iva_computable As Decimal = 0
        ' The variables declared without an initializer are assigned by the TryParse calls below
        ' before they are used in the sum.
        Dim percepcion_iva As Decimal
        Dim percepcion_nacional_iva As Decimal
        Dim percepcion_nacional_iibb As Decimal = 0
        Dim percepcion_municipal As Decimal = 0
        Dim impuestos_internos As Decimal
        Dim pago_a_cuenta_iva As Decimal
        Dim otros_tributos As Decimal
        For Each i As DataSetLI_Movimientos_compras_facturas.ITEMSRow In dsLI_Movimientos_compras_facturas.ITEMS
            gravado += i.IMPORTE_GRAVADO
            exento += i.IMPORTE_EXENTO
            no_gravado += i.IMPORTE_NO_GRAVADO
            iva += i.IMPORTE_IVA
            iva_computable += i.IMPORTE_IVA_COMPUTABLE
        Next
        ' Only the PERCEPCION_IIBB and PERCEPCION_MUNICIPAL tax types are summed. Any other type
        ' in the table does not affect these totals.
        For Each i As DataSetLI_Movimientos_compras_facturas.COMPRAS_FACTURAS_IMPUESTOSRow In dsLI_Movimientos_compras_facturas.COMPRAS_FACTURAS_IMPUESTOS
            Select Case i.TIPO
                Case mLI_TIPOS.LI_TiposImpuestosENUM.PERCEPCION_IIBB
                    percepcion_nacional_iibb += i.IMPORTE
                Case mLI_TIPOS.LI_TiposImpuestosENUM.PERCEPCION_MUNICIPAL
                    percepcion_municipal += i.IMPORTE
            End Select
        Next
        txtImporte_gravado.Text = Format(gravado, "###,###,##0.00")
        txtImporte_exento.Text = Format(exento, "###,###,##0.00")
        txtImporte_no_gravado.Text = Format(no_gravado, "###,###,##0.00")
        txtImporte_iva.Text = Format(iva, "###,###,##0.00")
        txtImporte_iva_computable.Text = Format(iva_computable, "###,###,##0.00")

        ' These two boxes are overwritten from the tax table on every call, so anything typed into
        ' them is replaced.
        txtImporte_percepcion_iibb.Text = Format(percepcion_nacional_iibb, "###,###,##0.00")
        txtImporte_percepcion_municipal.Text = Format(percepcion_municipal, "###,###,##0.00")
        ' AndAlso stops at the first box that fails to parse, and an empty box fails. The total is
        ' written only when all five boxes hold numbers.
        If (Decimal.TryParse(txtImporte_percepcion_nacional.Text, percepcion_nacional_iva) AndAlso Decimal.TryParse(txtImporte_percepcion_iva.Text, percepcion_iva) AndAlso Decimal.TryParse(txtImporte_impuestos_internos.Text, impuestos_internos) _
            AndAlso Decimal.TryParse(txtImporte_pago_a_cuenta_iva.Text, pago_a_cuenta_iva) AndAlso Decimal.TryParse(txtImporte_otros_tributos.Text, otros_tributos)) Then
            txtImporte_total.Text = Format(gravado + exento + no_gravado + iva + percepcion_iva + percepcion_nacional_iva + percepcion_nacional_iibb + percepcion_municipal + impuestos_internos + pago_a_cuenta_iva + otros_tributos, "###,###,##0.00")
        End If
    End Sub

    ''' <summary>
    ''' IDPERSONA stays 0 unless the search chooses a person, and 0 means nothing was chosen. After
    ''' filling the type and number, focus is set on the type box and a Tab is sent to move to the
    ''' next control.
    ''' </summary>
    Private Sub cmdBuscarProveedor_Click(sender As Object, e As EventArgs) Handles cmdBuscarProveedor.Click
        Dim IDPERSONA As Integer
        mLI_Buscar_persona.BuscarContribuyenteFacil(IDPERSONA)
        If IDPERSONA <> 0 Then
            txtTipo_documento.SelectedValue = oLI_TABLA_PERSONAS.SELECT_TIPO_DOCUMENTO(IDPERSONA)
            txtNumero_documento.Text = oLI_TABLA_PERSONAS.SELECT_NUMERO_DOCUMENTO(IDPERSONA)
            MostrarContribuyente()
            txtTipo_documento.Focus()
            SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' Loads name, IVA condition, jurisdiction and IIBB registration for the person matching the
    ''' form's document type and number, using parameters rather than string concatenation. Only the
    ''' first matching row is read. If none matches, the fields keep their current values. A
    ''' document type must be selected, because its SelectedValue is converted with ToString.
    ''' </summary>
    Private Sub MostrarContribuyente()
        Using CONEXION_Melrilia As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            CONEXION_Melrilia.Open()

            Using COMANDO_SQL As New SqlCommand("SELECT * FROM LI_TABLA_PERSONAS WHERE TIPO_DOCUMENTO = @TIPO_DOCUMENTO AND NUMERO_DOCUMENTO = @NUMERO_DOCUMENTO", CONEXION_Melrilia)
                COMANDO_SQL.Parameters.AddWithValue("@TIPO_DOCUMENTO", txtTipo_documento.SelectedValue.ToString)
                COMANDO_SQL.Parameters.AddWithValue("@NUMERO_DOCUMENTO", txtNumero_documento.Text)
                Dim READER As SqlDataReader = COMANDO_SQL.ExecuteReader
                If READER.Read() Then
                    txtNombre.Text = READER("nombre").ToString
                    txtTipo_condicion_iva.SelectedValue = READER("TIPO_CONDICION_IVA")
                    txtCodigo_jurisdiccion.SelectedValue = READER("CODIGO_PROVINCIA")
                    txtNumero_inscripto_iibb.Text = READER("NUMERO_INSCRIPTO_IIBB").ToString
                End If

                ' The reader is closed explicitly because it sits outside a Using block, and it
                ' must close before the connection is disposed.
                READER.Close()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' The accounting date must fall in the active period. When the document date is in the active
    ''' year and month it is copied. Otherwise the first day of the active period is used, so a date
    ''' in any other month becomes day 01 of the active month and year. Text that doesn't parse as a
    ''' date leaves the accounting date unchanged.
    ''' </summary>
    Private Sub txtFecha_LostFocus(sender As Object, e As EventArgs) Handles txtFecha.LostFocus
        Dim dFecha As Date
        If Date.TryParse(txtFecha.Text, dFecha) Then
            If Format(dFecha, "yyyyMM") = Format(DateSerial(LI_ANIO_ACTIVADO, LI_MES_ACTIVADO, 1), "yyyyMM") Then
                txtFecha_contable.Text = txtFecha.Text
            Else
                txtFecha_contable.Text = Format(DateSerial(LI_ANIO_ACTIVADO, LI_MES_ACTIVADO, 1), "dd/MM/yyyy")
            End If
        End If
    End Sub

    Private Sub txtCodigo_regimen_percepcion_iva_GotFocus(sender As Object, e As EventArgs) Handles txtCodigo_regimen_percepcion_iva.GotFocus
        txtCodigo_regimen_percepcion_iva.SelectAll()
    End Sub

    ''' <summary>
    ''' The number is trimmed before the existence check. The supplier's data is loaded only for an
    ''' identified document type and a person who already exists.
    ''' </summary>
    Private Sub txtNumero_documento_LostFocus(sender As Object, e As EventArgs) Handles txtNumero_documento.LostFocus
        If Not txtTipo_documento.SelectedValue Is Nothing Then
            txtNumero_documento.Text = txtNumero_documento.Text.Trim

            If CShort(txtTipo_documento.SelectedValue) <> LI_TiposDocumentoENUM.SIN_IDENTIFICAR AndAlso oLI_TABLA_PERSONAS.EXISTE(CShort(txtTipo_documento.SelectedValue), txtNumero_documento.Text) Then
                MostrarContribuyente()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Acts only when SelectedValue holds a Short. The number box is enabled for every type except
    ''' SIN_IDENTIFICAR, and the lookup then runs as in txtNumero_documento_LostFocus.
    ''' </summary>
    Private Sub txtTipo_documento_SelectedIndexChanged(sender As Object, e As EventArgs) Handles txtTipo_documento.SelectedIndexChanged
        If TypeOf (txtTipo_documento.SelectedValue) Is Short Then
            If CShort(txtTipo_documento.SelectedValue) <> LI_TiposDocumentoENUM.SIN_IDENTIFICAR Then
                txtNumero_documento.Enabled = True
            Else
                txtNumero_documento.Enabled = False
            End If

            If Not txtTipo_documento.SelectedValue Is Nothing Then
                txtNumero_documento.Text = txtNumero_documento.Text.Trim

                If CShort(txtTipo_documento.SelectedValue) <> LI_TiposDocumentoENUM.SIN_IDENTIFICAR AndAlso oLI_TABLA_PERSONAS.EXISTE(CShort(txtTipo_documento.SelectedValue), txtNumero_documento.Text) Then
                    MostrarContribuyente()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' F3 in the document number box opens the same supplier search as the button.
    ''' </summary>
    Private Sub txtNumero_documento_KeyDown(sender As Object, e As KeyEventArgs) Handles txtNumero_documento.KeyDown
        If e.KeyCode = Keys.F3 Then
            e.Handled = True
            cmdBuscarProveedor_Click(sender, e)
        End If
    End Sub

    Private Sub txtImporte_pago_a_cuenta_iva_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtImporte_pago_a_cuenta_iva.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    ''' <summary>
    ''' Keyboard shortcuts for the item grid: Insert adds a line, Delete removes the current line
    ''' and Enter edits its amounts.
    ''' </summary>
    Private Sub dg_KeyDown(sender As Object, e As KeyEventArgs) Handles dg.KeyDown
        If e.KeyCode = Keys.Insert Then
            e.Handled = True
            NuevoToolStripButton_Click(sender, e)
        ElseIf e.KeyCode = Keys.Delete Then
            BorrarToolStripMenuItem_Click(sender, e)
        ElseIf e.KeyCode = Keys.Enter Then
            ModificarImporteToolStripMenuItem_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' The border acts as a focus indicator. It is shown while the grid has focus and removed when
    ''' focus leaves.
    ''' </summary>
    Private Sub dg_GotFocus(sender As Object, e As EventArgs) Handles dg.GotFocus
        dg.BorderStyle = BorderStyle.FixedSingle
    End Sub

    Private Sub dg_LostFocus(sender As Object, e As EventArgs) Handles dg.LostFocus
        dg.BorderStyle = BorderStyle.None
    End Sub

    ''' <summary>
    ''' Setting SelectedValue raises SelectedIndexChanged on the description combo, and that handler
    ''' fills the numeric code box.
    ''' </summary>
    Private Sub cmdBuscarTipoComprobante_Click(sender As Object, e As EventArgs) Handles cmdBuscarTipoComprobante.Click
        If oBuscarTiposComprobante.Buscar() Then
            txtDescripcion_tipo_comprobante.SelectedValue = oBuscarTiposComprobante.TIPO
            txtDescripcion_tipo_comprobante.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Keeps the numeric code in step with the description combo. No selection clears the code, and
    ''' a selection shows its code from SELECT_TIPO_AFIP.
    ''' </summary>
    Private Sub txtTipo_comprobante_SelectedIndexChanged(sender As Object, e As EventArgs) Handles txtDescripcion_tipo_comprobante.SelectedIndexChanged
        If txtDescripcion_tipo_comprobante.SelectedValue Is Nothing Then
            txtTipo_comprobante_afip.Text = ""
        Else
            txtTipo_comprobante_afip.Text = oLI_TIPOS_COMPROBANTE.SELECT_TIPO_AFIP(CShort(txtDescripcion_tipo_comprobante.SelectedValue)).ToString
        End If
    End Sub

    Private Sub txtTipo_comprobante_GotFocus(sender As Object, e As EventArgs) Handles txtTipo_comprobante_afip.GotFocus
        txtTipo_comprobante_afip.SelectAll()
    End Sub

    ''' <summary>
    ''' Maps a typed code back to the description combo. A code that doesn't parse, or that
    ''' SELECT_TIPO maps to Otro, clears the selection. When that actually changes the index, the
    ''' handler above blanks the code box.
    ''' </summary>
    Private Sub txtTipo_comprobante_LostFocus(sender As Object, e As EventArgs) Handles txtTipo_comprobante_afip.LostFocus
        txtTipo_comprobante_afip.Text = txtTipo_comprobante_afip.Text.Trim

        Dim iAFIP As Short
        If Not Short.TryParse(txtTipo_comprobante_afip.Text, iAFIP) Then
            txtDescripcion_tipo_comprobante.SelectedIndex = -1
            Exit Sub
        End If

        If oLI_TIPOS_COMPROBANTE.SELECT_TIPO(iAFIP) = LI_TiposComprobanteVentaENUM.Otro Then
            txtDescripcion_tipo_comprobante.SelectedIndex = -1
            Exit Sub
        End If

        txtDescripcion_tipo_comprobante.SelectedValue = oLI_TIPOS_COMPROBANTE.SELECT_TIPO(iAFIP)
    End Sub

    ''' <summary>
    ''' Every resize forces the Normal window state, so maximizing or minimizing is immediately
    ''' undone.
    ''' </summary>
    Private Sub frmMovimientos_compras_facturas_grabar_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Me.WindowState = FormWindowState.Normal
    End Sub

End Class
