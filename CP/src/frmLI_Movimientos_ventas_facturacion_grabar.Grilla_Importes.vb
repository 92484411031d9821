' Handles the events of the sales invoice entry form. Header fields such as point of sale, voucher
' numbers, date, document and voucher type are padded, looked up or cross-filled when they lose
' focus. Invoice lines in dsLI_Movimientos_ventas_facturas.ITEMS are added, edited and removed
' through one of two concept dialogs, chosen by the VAT condition of the active period. Every
' change to the lines or to the manual tax boxes ends in TOTALIZA, which rebuilds the subtotal and
' total boxes. Shared state includes the form-level renglon line counter, the bs binding source
' behind the grid and the cancelado flag.
Imports GalteMex
Imports GalteMex.mLI_TIPOS

Partial Public Class frmLI_Movimientos_ventas_facturacion_grabar
    Inherits System.Windows.Forms.Form

#Region "ROUTINAS DEL FORM"

    ''' <summary>
    ''' Selecting all text on focus makes typing replace the whole number instead of inserting into
    ''' it. The other numeric boxes below do the same.
    ''' </summary>
    Private Sub txtNumero1_GotFocus(sender As Object, e As EventArgs) Handles txtNumero1.GotFocus
        txtNumero1.SelectAll()
    End Sub

    Private Sub txtNumero1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNumero1.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' Pads a valid point-of-sale number to five digits, so 12 becomes 00012. Text that does not
    ''' parse is left as typed. When the point of sale exists and no jurisdiction is chosen yet, the
    ''' jurisdiction is filled from that point of sale's record.
    ''' </summary>
    Private Sub txtNumero1_LostFocus(sender As Object, e As EventArgs) Handles txtNumero1.LostFocus
        Dim nNumero_punto_venta As Integer
        If Integer.TryParse(txtNumero1.Text, nNumero_punto_venta) Then

            txtNumero1.Text = Format(nNumero_punto_venta, "00000")

            If oLI_TABLA_PUNTOS_VENTA.EXISTE(nNumero_punto_venta) Then

                ' Only a jurisdiction still at DBNull is filled, so a jurisdiction the user
                ' already chose is never overwritten.
                If txtCodigo_jurisdiccion.SelectedValue Is DBNull.Value Then

                    ' The code treats -32768 from this lookup as having no jurisdiction to copy.
                    ' The lookup runs twice, once to test it and once to assign it.
                    If oLI_TABLA_PUNTOS_VENTA.SELECT_CODIGO_JURISDICCION(nNumero_punto_venta) <> -32768 Then
                        txtCodigo_jurisdiccion.SelectedValue = oLI_TABLA_PUNTOS_VENTA.SELECT_CODIGO_JURISDICCION(nNumero_punto_venta)
                    End If

                End If

            End If

        End If
    End Sub

    Private Sub txtNumero2_GotFocus(sender As Object, e As EventArgs) Handles txtNumero2.GotFocus
        txtNumero2.SelectAll()
    End Sub

    Private Sub txtNumero2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNumero2.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' Pads the first voucher number to eight digits, so 345 becomes 00000345. The copy into the
    ''' empty "hasta" box happens after the padding, so a single-voucher range gets the same padded
    ''' text at both ends.
    ''' </summary>
    Private Sub txtNumero2_LostFocus(sender As Object, e As EventArgs) Handles txtNumero2.LostFocus
        Dim nNumero_comprobante As Long
        If Long.TryParse(txtNumero2.Text, nNumero_comprobante) Then
            txtNumero2.Text = Format(nNumero_comprobante, "00000000")

            If txtNumero2_hasta.Text = "" Then
                txtNumero2_hasta.Text = txtNumero2.Text
            End If

        End If
    End Sub

    ''' <summary>
    ''' Places the caret at the start of the date with nothing selected, rather than selecting the
    ''' whole text as the number boxes do.
    ''' </summary>
    Private Sub txtFecha_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFecha.GotFocus
        txtFecha.SelectionStart = 0
        txtFecha.SelectionLength = 0
    End Sub

    Private Sub txtFecha_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFecha.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub


    ' ROUTINAS DEL FORMULARIO


    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click

        ' Button2 is the default, so pressing Enter answers No and keeps the voucher.
        Dim res = MessageBox.Show("Está seguro que desea cancelar el comprobante?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

        If res = Windows.Forms.DialogResult.No Then Exit Sub

        ' The form is only hidden, not closed, so its fields and the cancelado flag remain
        ' available to whatever displayed it.
        cancelado = True
        Me.Hide()

    End Sub

    ''' <summary>
    ''' Copies the picked date as dd/MM/yyyy, then focuses txtFecha and sends TAB. Focus therefore
    ''' moves on to the next control, which also runs txtFecha_LostFocus on the new text.
    ''' </summary>
    Private Sub dtpFecha_CloseUp(sender As Object, e As EventArgs) Handles dtpFecha.CloseUp

        txtFecha.Text = Format(dtpFecha.Value, "dd/MM/yyyy")
        txtFecha.Focus()

        System.Windows.Forms.SendKeys.Send("{TAB}")

    End Sub

    ''' <summary>
    ''' The context-menu items delegate to the toolbar handlers, so both entry points share one
    ''' implementation.
    ''' </summary>
    Private Sub AgregarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AgregarToolStripMenuItem.Click
        NuevoToolStripButton_Click(sender, e)
    End Sub

    Private Sub ModificarImporteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ModificarImporteToolStripMenuItem.Click
        ModificarToolStripButton_Click(sender, e)
    End Sub

    Private Sub BorrarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles QuitarToolStripMenuItem.Click
        QuitarToolStripButton_Click(sender, e)
    End Sub


    ''' <summary>
    ''' The TypeOf check lets the CShort conversions run only when the selected value is an Int16.
    ''' Only identified document types enable the number box. When a person with this type and
    ''' number exists, MostrarContribuyente is called, which is the same lookup
    ''' txtNumero_documento_LostFocus performs.
    ''' </summary>
    Private Sub txtTipo_documento_SelectedIndexChanged(sender As Object, e As EventArgs) Handles txtTipo_documento.SelectedIndexChanged

        If TypeOf txtTipo_documento.SelectedValue Is Int16 Then

            If CShort(txtTipo_documento.SelectedValue) <> LI_TiposDocumentoENUM.SIN_IDENTIFICAR Then
                txtNumero_documento.Enabled = True
            Else
                txtNumero_documento.Enabled = False
            End If

            If txtTipo_documento.SelectedValue IsNot Nothing Then

                txtNumero_documento.Text = txtNumero_documento.Text.Trim

                If CShort(txtTipo_documento.SelectedValue) <> LI_TiposDocumentoENUM.SIN_IDENTIFICAR Then

                    If oLI_TABLA_PERSONAS.EXISTE(CShort(txtTipo_documento.SelectedValue), txtNumero_documento.Text) Then
                        MostrarContribuyente()
                    End If

                End If

            End If

        End If
    End Sub


#Region "GRILLA"


    ''' <summary>
    ''' Adds an invoice line. The dialog depends on the VAT condition of the active year and month.
    ''' Responsable Inscripto gets the dialog with separate gravado, exento, no gravado, IVA and
    ''' total amounts; every other condition gets a single-amount dialog. Nothing is added if the
    ''' dialog reports CANCELADO.
    ''' </summary>
    Private Sub NuevoToolStripButton_Click(sender As Object, e As EventArgs) Handles NuevoToolStripButton.Click

        If oLI_PERIODOS.SELECT_TIPO_CONDICION_IVA(LI_ANIO_ACTIVADO, LI_MES_ACTIVADO) = LI_TiposCondicionIVAENUM.ResponsableInscripto Then

            Dim fgvio As frmLI_Movimientos_ventas_facturas_grabar_concepto_con_iva = My.Forms.frmLI_Movimientos_ventas_facturas_grabar_concepto_con_iva

            fgvio.ShowDialog()

            If fgvio.CANCELADO = False Then

                renglon += 1

                Dim dRow As DataSetLI_Movimientos_ventas_facturas.ITEMSRow

                ' NewITEMSRow only creates a row with the table's schema. The row is not part of
                ' ITEMS until AddITEMSRow below.
                dRow = dsLI_Movimientos_ventas_facturas.ITEMS.NewITEMSRow

                dRow.RENGLON = renglon
                dRow.CODIGO = fgvio.txtCodigo.Text
                dRow.DESCRIPCION = fgvio.txtDescripcion.Text

                ' The description and percentage are both looked up from the IVA type code picked
                ' in the dialog, so the row keeps the code, its text and its rate together.
                dRow.TIPO_PORCENTAJE_IVA = CByte(fgvio.txtTipo_porcentaje_iva.SelectedValue)
                dRow.DESCRIPCION_TIPO_PORCENTAJE_IVA = oLI_TIPOS_PORCENTAJE_IVA.SELECT_DESCRIPCION(CByte(fgvio.txtTipo_porcentaje_iva.SelectedValue))
                dRow.PORCENTAJE_IVA = oLI_TIPOS_PORCENTAJE_IVA.SELECT_PORCENTAJE(CByte(fgvio.txtTipo_porcentaje_iva.SelectedValue))

                ' Decimal.Parse uses the current culture and accepts grouping separators, so
                ' amounts formatted like 1,234.50 read back as 1234.50. Text that does not parse
                ' throws here.
                dRow.IMPORTE_GRAVADO = Decimal.Parse(fgvio.txtImporte_gravado.Text)
                dRow.IMPORTE_EXENTO = Decimal.Parse(fgvio.txtImporte_exento.Text)
                dRow.IMPORTE_NO_GRAVADO = Decimal.Parse(fgvio.txtImporte_no_gravado.Text)
                dRow.IMPORTE_IVA = Decimal.Parse(fgvio.txtImporte_iva.Text)
                dRow.IMPORTE_TOTAL = Decimal.Parse(fgvio.txtImporte_total.Text)

                dRow.TIPO_DEBITO_FISCAL_IVA = CByte(fgvio.txtTipo_debito_fiscal_iva.SelectedValue)
                dRow.TIPO_TRATAMIENTO_FISCAL_CM = fgvio.PARAMETRO_TIPO_TRATAMIENTO_FISCAL_CM

                dRow.REGISTRO_ACTIVIDAD = CInt(fgvio.txtRegistro_actividad.SelectedValue)

                dsLI_Movimientos_ventas_facturas.ITEMS.AddITEMSRow(dRow)

                ' Points bs at the last index, which is where the new row lands in the table, so
                ' the grid shows the added line.
                bs.Position = dsLI_Movimientos_ventas_facturas.ITEMS.Rows.Count - 1

                Call TOTALIZA()

            End If

            ' Disposing the My.Forms default instance makes the next access build a fresh dialog,
            ' so values typed for this line do not carry over to the next one.
            fgvio.Dispose()
            fgvio = Nothing

        Else

            Dim fgvio As frmLI_Movimientos_ventas_facturas_grabar_concepto_sin_iva = My.Forms.frmLI_Movimientos_ventas_facturas_grabar_concepto_sin_iva

            fgvio.ShowDialog()

            If fgvio.CANCELADO = False Then

                renglon += 1

                Dim dRow As DataSetLI_Movimientos_ventas_facturas.ITEMSRow

                dRow = dsLI_Movimientos_ventas_facturas.ITEMS.NewITEMSRow

                dRow.RENGLON = renglon
                dRow.CODIGO = fgvio.txtCodigo.Text
                dRow.DESCRIPCION = fgvio.txtDescripcion.Text

                ' Without the IVA breakdown, the line gets IVA type 0 and zero rate. The single
                ' amount goes into both gravado and total, so an amount of 100 gives gravado 100,
                ' total 100 and IVA 0.
                dRow.TIPO_PORCENTAJE_IVA = 0
                dRow.DESCRIPCION_TIPO_PORCENTAJE_IVA = oLI_TIPOS_PORCENTAJE_IVA.SELECT_DESCRIPCION(0)
                dRow.PORCENTAJE_IVA = 0

                dRow.IMPORTE_GRAVADO = Decimal.Parse(fgvio.txtImporte.Text)
                dRow.IMPORTE_EXENTO = 0
                dRow.IMPORTE_NO_GRAVADO = 0
                dRow.IMPORTE_IVA = 0
                dRow.IMPORTE_TOTAL = Decimal.Parse(fgvio.txtImporte.Text)

                dRow.TIPO_DEBITO_FISCAL_IVA = 0
                dRow.TIPO_TRATAMIENTO_FISCAL_CM = fgvio.PARAMETRO_TIPO_TRATAMIENTO_FISCAL_CM

                dRow.REGISTRO_ACTIVIDAD = CInt(fgvio.txtRegistro_actividad.SelectedValue)

                dsLI_Movimientos_ventas_facturas.ITEMS.AddITEMSRow(dRow)

                bs.Position = dsLI_Movimientos_ventas_facturas.ITEMS.Rows.Count - 1

                Call TOTALIZA()

            End If

            fgvio.Dispose()
            fgvio = Nothing

        End If


    End Sub

    ''' <summary>
    ''' Edits the selected line. The row is found by the RENGLON number in the grid's dgcRenglon
    ''' cell, loaded into the dialog and written back only if the dialog is not cancelled. The
    ''' dialog is chosen by the period's VAT condition at edit time, not by the dialog that created
    ''' the row.
    ''' </summary>
    Private Sub ModificarToolStripButton_Click(sender As Object, e As EventArgs) Handles ModificarToolStripButton.Click

        ' This local renglon hides the form-level counter, so editing never changes the next line
        ' number.
        Dim renglon As Int16

        If dg.CurrentRow Is Nothing Then
            MessageBox.Show("Seleccione un renglón.", "ATENCINO", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else


            renglon = dg.CurrentRow.Cells("dgcRenglon").Value

            ' The filter compares RENGLON to the number as quoted text and takes the first match.
            ' Numbers are unique while only NuevoToolStripButton_Click assigns them.
            Dim drES As DataSetLI_Movimientos_ventas_facturas.ITEMSRow = dsLI_Movimientos_ventas_facturas.ITEMS.Select("RENGLON = '" + renglon.ToString + "'")(0)

            If oLI_PERIODOS.SELECT_TIPO_CONDICION_IVA(LI_ANIO_ACTIVADO, LI_MES_ACTIVADO) = LI_TiposCondicionIVAENUM.ResponsableInscripto Then

                Dim fgvio As frmLI_Movimientos_ventas_facturas_grabar_concepto_con_iva = My.Forms.frmLI_Movimientos_ventas_facturas_grabar_concepto_con_iva

                fgvio.txtCodigo.Text = drES.CODIGO
                fgvio.txtDescripcion.Text = drES.DESCRIPCION

                fgvio.txtTipo_porcentaje_iva.SelectedValue = drES.TIPO_PORCENTAJE_IVA
                ' Amounts are shown with the same ###,###,##0.00 grouping used for the totals.
                ' Decimal.Parse reads them back in the same culture when saving.
                fgvio.txtImporte_gravado.Text = Format(drES.IMPORTE_GRAVADO, "###,###,##0.00")
                fgvio.txtImporte_exento.Text = Format(drES.IMPORTE_EXENTO, "###,###,##0.00")
                fgvio.txtImporte_no_gravado.Text = Format(drES.IMPORTE_NO_GRAVADO, "###,###,##0.00")
                fgvio.txtImporte_iva.Text = Format(drES.IMPORTE_IVA, "###,###,##0.00")
                fgvio.txtImporte_total.Text = Format(drES.IMPORTE_TOTAL, "###,###,##0.00")

                fgvio.txtRegistro_actividad.SelectedValue = drES.REGISTRO_ACTIVIDAD
                fgvio.txtTipo_debito_fiscal_iva.SelectedValue = drES.TIPO_DEBITO_FISCAL_IVA
                fgvio.PARAMETRO_TIPO_TRATAMIENTO_FISCAL_CM = drES.TIPO_TRATAMIENTO_FISCAL_CM

                fgvio.ShowDialog()

                If fgvio.CANCELADO = False Then

                    drES.CODIGO = fgvio.txtCodigo.Text
                    drES.DESCRIPCION = fgvio.txtDescripcion.Text

                    drES.TIPO_PORCENTAJE_IVA = CByte(fgvio.txtTipo_porcentaje_iva.SelectedValue)
                    drES.DESCRIPCION_TIPO_PORCENTAJE_IVA = oLI_TIPOS_PORCENTAJE_IVA.SELECT_DESCRIPCION(CByte(fgvio.txtTipo_porcentaje_iva.SelectedValue))
                    drES.PORCENTAJE_IVA = oLI_TIPOS_PORCENTAJE_IVA.SELECT_PORCENTAJE(CByte(fgvio.txtTipo_porcentaje_iva.SelectedValue))

                    drES.IMPORTE_GRAVADO = Decimal.Parse(fgvio.txtImporte_gravado.Text)
                    drES.IMPORTE_EXENTO = Decimal.Parse(fgvio.txtImporte_exento.Text)
                    drES.IMPORTE_NO_GRAVADO = Decimal.Parse(fgvio.txtImporte_no_gravado.Text)
                    drES.IMPORTE_IVA = Decimal.Parse(fgvio.txtImporte_iva.Text)
                    drES.IMPORTE_TOTAL = Decimal.Parse(fgvio.txtImporte_total.Text)

                    drES.TIPO_DEBITO_FISCAL_IVA = CByte(fgvio.txtTipo_debito_fiscal_iva.SelectedValue)
                    drES.REGISTRO_ACTIVIDAD = CInt(fgvio.txtRegistro_actividad.SelectedValue)
                    drES.TIPO_TRATAMIENTO_FISCAL_CM = fgvio.PARAMETRO_TIPO_TRATAMIENTO_FISCAL_CM

                    Call TOTALIZA()

                End If

                fgvio.Dispose()
                fgvio = Nothing


            Else

                Dim fgvio As frmLI_Movimientos_ventas_facturas_grabar_concepto_sin_iva = My.Forms.frmLI_Movimientos_ventas_facturas_grabar_concepto_sin_iva

                fgvio.txtCodigo.Text = drES.CODIGO
                fgvio.txtDescripcion.Text = drES.DESCRIPCION
                ' The single-amount dialog is shown IMPORTE_TOTAL. On saving, that amount becomes
                ' both gravado and total, and exento, no gravado and IVA are reset to zero, so any
                ' earlier breakdown of the row is replaced.
                fgvio.txtImporte.Text = Format(drES.IMPORTE_TOTAL, "###,###,##0.00")
                fgvio.txtRegistro_actividad.SelectedValue = drES.REGISTRO_ACTIVIDAD
                fgvio.PARAMETRO_TIPO_TRATAMIENTO_FISCAL_CM = drES.TIPO_TRATAMIENTO_FISCAL_CM

                fgvio.ShowDialog()

                If fgvio.CANCELADO = False Then

                    drES.CODIGO = fgvio.txtCodigo.Text
                    drES.DESCRIPCION = fgvio.txtDescripcion.Text
                    drES.TIPO_PORCENTAJE_IVA = 0
                    drES.DESCRIPCION_TIPO_PORCENTAJE_IVA = oLI_TIPOS_PORCENTAJE_IVA.SELECT_DESCRIPCION(0)
                    drES.PORCENTAJE_IVA = 0
                    drES.IMPORTE_GRAVADO = Decimal.Parse(fgvio.txtImporte.Text)
                    drES.IMPORTE_EXENTO = 0
                    drES.IMPORTE_NO_GRAVADO = 0
                    drES.IMPORTE_IVA = 0
                    drES.IMPORTE_TOTAL = Decimal.Parse(fgvio.txtImporte.Text)

                    drES.TIPO_DEBITO_FISCAL_IVA = 0
                    drES.REGISTRO_ACTIVIDAD = fgvio.txtRegistro_actividad.SelectedValue
                    drES.TIPO_TRATAMIENTO_FISCAL_CM = fgvio.PARAMETRO_TIPO_TRATAMIENTO_FISCAL_CM

                    Call TOTALIZA()

                End If

                fgvio.Dispose()
                fgvio = Nothing

            End If

        End If

    End Sub


    ''' <summary>
    ''' Removes the selected line at once, with no confirmation, then recalculates totals. The
    ''' renglon counter is not decreased, so later lines keep their numbers.
    ''' </summary>
    Private Sub QuitarToolStripButton_Click(sender As Object, e As EventArgs) Handles QuitarToolStripButton.Click

        If dg.CurrentRow IsNot Nothing Then

            Dim renglon As Int16 = dg.CurrentRow.Cells("dgcRenglon").Value

            Dim drES As DataSetLI_Movimientos_ventas_facturas.ITEMSRow = dsLI_Movimientos_ventas_facturas.ITEMS.Select("RENGLON = '" + renglon.ToString + "'")(0)

            dsLI_Movimientos_ventas_facturas.ITEMS.Rows.Remove(drES)

            Call TOTALIZA()

        End If

    End Sub

    Private Sub txtProvincia_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo_jurisdiccion.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtCondicion_iva_SelectedIndexChanged(sender As Object, e As EventArgs) Handles txtTipo_condicion_iva.SelectedIndexChanged

        If txtTipo_condicion_iva.DisplayMember = "" Then Exit Sub

        Select Case txtTipo_condicion_iva.SelectedValue
        End Select

    End Sub

    Private Sub txtImporte_impuestos_internos_GotFocus(sender As Object, e As EventArgs) Handles txtImporte_impuestos_internos.GotFocus
        txtImporte_impuestos_internos.SelectAll()
    End Sub

    Private Sub txtImporte_otros_tributos_GotFocus(sender As Object, e As EventArgs) Handles txtImporte_otros_tributos.GotFocus
        txtImporte_otros_tributos.SelectAll()
    End Sub


    Private Sub txtImporte_impuestos_internos_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtImporte_impuestos_internos.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    ''' <summary>
    ''' Reformats the internal-taxes amount and recalculates. Text that does not parse is left as
    ''' typed and the totals are not refreshed from here.
    ''' </summary>
    Private Sub txtImporte_impuestos_internos_LostFocus(sender As Object, e As EventArgs) Handles txtImporte_impuestos_internos.LostFocus

        Dim ndImporte_impuestos_internos As Decimal

        If Decimal.TryParse(txtImporte_impuestos_internos.Text, ndImporte_impuestos_internos) Then

            txtImporte_impuestos_internos.Text = Format(ndImporte_impuestos_internos, "###,###,##0.00")

            TOTALIZA()

        End If

    End Sub

    Private Sub txtImporte_otros_tributos_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtImporte_otros_tributos.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    ''' <summary>
    ''' Same pattern as internal taxes: reformat, then total, but only when the text parses.
    ''' </summary>
    Private Sub txtImporte_otros_tributos_LostFocus(sender As Object, e As EventArgs) Handles txtImporte_otros_tributos.LostFocus

        Dim ndImporte_otros_tributos As Decimal

        If Decimal.TryParse(txtImporte_otros_tributos.Text, ndImporte_otros_tributos) Then
            txtImporte_otros_tributos.Text = Format(ndImporte_otros_tributos, "###,###,##0.00")
            TOTALIZA()
        End If

    End Sub

    Private Sub txtImporte_percepcion_iva_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtImporte_percepcion_iva.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    ''' <summary>
    ''' Same pattern for the IVA perception box. TOTALIZA reads this box again by text, so what
    ''' matters is the formatted string left here.
    ''' </summary>
    Private Sub txtImporte_percepcion_iva_LostFocus(sender As Object, e As EventArgs) Handles txtImporte_percepcion_iva.LostFocus

        Dim ndImporte_percepcion_iva As Decimal

        If Decimal.TryParse(txtImporte_percepcion_iva.Text, ndImporte_percepcion_iva) Then
            txtImporte_percepcion_iva.Text = Format(ndImporte_percepcion_iva, "###,###,##0.00")
            TOTALIZA()
        End If

    End Sub


    ''' <summary>
    ''' Same pattern for the national perception box, one of the four boxes that TOTALIZA needs
    ''' parseable before it shows a total.
    ''' </summary>
    Private Sub txtImporte_percepcion_nacional_LostFocus(sender As Object, e As EventArgs) Handles txtImporte_percepcion_nacional.LostFocus

        Dim ndImporte_percepcion_nacional As Decimal

        If Decimal.TryParse(txtImporte_percepcion_nacional.Text, ndImporte_percepcion_nacional) Then
            txtImporte_percepcion_nacional.Text = Format(ndImporte_percepcion_nacional, "###,###,##0.00")
            TOTALIZA()
        End If

    End Sub

    Private Sub txtImporte_percepcion_nacional_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtImporte_percepcion_nacional.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub


    Private Sub txtNumero2_hasta_GotFocus(sender As Object, e As EventArgs) Handles txtNumero2_hasta.GotFocus
        txtNumero2_hasta.SelectAll()
    End Sub

    Private Sub txtNumero2_hasta_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNumero2_hasta.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub


    ''' <summary>
    ''' Pads the "hasta" voucher number to eight digits, like txtNumero2, so both ends of the range
    ''' share one format.
    ''' </summary>
    Private Sub txtNumero2_hasta_LostFocus(sender As Object, e As EventArgs) Handles txtNumero2_hasta.LostFocus
        Dim nNumero_comprobante As Long
        If Long.TryParse(txtNumero2_hasta.Text, nNumero_comprobante) Then
            txtNumero2_hasta.Text = Format(nNumero_comprobante, "00000000")
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds every amount box. The gravado, exento, no gravado and IVA amounts are summed over
    ''' all ITEMS rows. IIBB and municipal perceptions are summed from VENTAS_FACTURAS_IMPUESTOS by
    ''' TIPO. The four manually typed boxes are added last. With gravado 1000, IVA 210, IIBB 30 and
    ''' the manual boxes at 0.00, the total is 1,240.00.
    ''' </summary>
    Private Sub TOTALIZA()

        ' Clearing first means that if any manual box fails to parse, the total stays blank rather
        ' than showing a stale figure.
        txtImporte_total.Text = ""

        Dim ndImporte_gravado As New Decimal()
        Dim ndImporte_exento As New Decimal
        Dim ndImporte_no_gravado As New Decimal
        Dim ndImporte_iva As New Decimal
        Dim ndImporte_percepcion_iibb As New Decimal
        Dim ndImporte_percepcion_municipal As New Decimal

        For Each drES As DataSetLI_Movimientos_ventas_facturas.ITEMSRow In dsLI_Movimientos_ventas_facturas.ITEMS

            ndImporte_gravado = ndImporte_gravado + drES.IMPORTE_GRAVADO
            ndImporte_exento = ndImporte_exento + drES.IMPORTE_EXENTO
            ndImporte_no_gravado = ndImporte_no_gravado + drES.IMPORTE_NO_GRAVADO
            ndImporte_iva = ndImporte_iva + drES.IMPORTE_IVA

        Next

        For Each drVFI As DataSetLI_Movimientos_ventas_facturas.VENTAS_FACTURAS_IMPUESTOSRow In dsLI_Movimientos_ventas_facturas.VENTAS_FACTURAS_IMPUESTOS

            ' Rows of any other TIPO are skipped and do not reach the total.
            Select Case drVFI.TIPO

                Case LI_TiposImpuestosENUM.PERCEPCION_IIBB

                    ndImporte_percepcion_iibb = ndImporte_percepcion_iibb + drVFI.IMPORTE

                Case LI_TiposImpuestosENUM.PERCEPCION_MUNICIPAL

                    ndImporte_percepcion_municipal = ndImporte_percepcion_municipal + drVFI.IMPORTE

            End Select

        Next

        txtImporte_gravado.Text = Format(ndImporte_gravado, "###,###,##0.00")
        txtImporte_exento.Text = Format(ndImporte_exento, "###,###,##0.00")
        txtImporte_no_gravado.Text = Format(ndImporte_no_gravado, "###,###,##0.00")
        txtImporte_iva.Text = Format(ndImporte_iva, "###,###,##0.00")
        txtImporte_percepcion_iibb.Text = Format(ndImporte_percepcion_iibb, "###,###,##0.00")
        txtImporte_percepcion_municipal.Text = Format(ndImporte_percepcion_municipal, "###,###,##0.00")


        Dim ndImporte_percepcion_nacional As Decimal
        Dim ndImporte_percepcion_iva As Decimal
        Dim ndImporte_impuestos_internos As Decimal
        Dim ndImporte_otros_tributos As Decimal


        ' All four manual boxes must parse before the total is written. An empty box fails
        ' TryParse, so one blank box leaves the total blank even though the subtotals above were
        ' updated.
        If Decimal.TryParse(txtImporte_percepcion_nacional.Text, ndImporte_percepcion_nacional) Then

            If Decimal.TryParse(txtImporte_percepcion_iva.Text, ndImporte_percepcion_iva) Then

                If Decimal.TryParse(txtImporte_impuestos_internos.Text, ndImporte_impuestos_internos) Then

                    If Decimal.TryParse(txtImporte_otros_tributos.Text, ndImporte_otros_tributos) Then

                        txtImporte_total.Text = Format(ndImporte_gravado + ndImporte_exento + ndImporte_no_gravado + ndImporte_iva + ndImporte_percepcion_iva + ndImporte_percepcion_nacional + ndImporte_percepcion_iibb + ndImporte_percepcion_municipal + ndImporte_impuestos_internos + ndImporte_otros_tributos, "###,###,##0.00")

                    End If

                End If

            End If

        End If


    End Sub

    ''' <summary>
    ''' Trims the number and, for identified document types, calls MostrarContribuyente when a
    ''' person with this type and number already exists. The same check runs when the document type
    ''' changes.
    ''' </summary>
    Private Sub txtNumero_documento_LostFocus(sender As Object, e As EventArgs) Handles txtNumero_documento.LostFocus

        If txtTipo_documento.SelectedValue IsNot Nothing Then

            txtNumero_documento.Text = txtNumero_documento.Text.Trim

            If CShort(txtTipo_documento.SelectedValue) <> LI_TiposDocumentoENUM.SIN_IDENTIFICAR Then

                If oLI_TABLA_PERSONAS.EXISTE(CShort(txtTipo_documento.SelectedValue), txtNumero_documento.Text) Then
                    MostrarContribuyente()
                End If

            End If

        End If
    End Sub

    Private Sub txtTipo_condicion_iibb_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTipo_condicion_iva.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtFecha_LostFocus(sender As Object, e As EventArgs) Handles txtFecha.LostFocus


        ' Characters 3 and 4 are the month of a dd/MM/yyyy text. Two spaces there are replaced
        ' with the active month, padded to two digits. Day 05 with a blank month and active month
        ' 3 becomes 05/03/ followed by whatever year was typed.
        If txtFecha.Text.Substring(3, 2) = "  " Then ' SI EL USUARIO NO INGRESA EL MES, TOMA EL MES ACTIVADO

            txtFecha.Text = txtFecha.Text.Substring(0, 2) + "/" + Format(LI_MES_ACTIVADO, "00") + "/" + txtFecha.Text.Substring(6)

        End If

        ' Substring(6) is empty only when the text is exactly six characters long, such as 05/03/.
        ' In that case the active year is appended as four digits.
        If txtFecha.Text.Substring(6) = "" Then ' SI EL USUARIO NO INGRESA EL AÑO, TOMA EL AÑO ACTIVADO

            txtFecha.Text = txtFecha.Text.Substring(0, 2) + "/" + txtFecha.Text.Substring(3, 2) + "/" + Format(LI_ANIO_ACTIVADO, "0000")

        End If


    End Sub

    ''' <summary>
    ''' F3 in the document number opens the customer search. Handled stops the key from being
    ''' processed further.
    ''' </summary>
    Private Sub txtNumero_documento_KeyDown(sender As Object, e As KeyEventArgs) Handles txtNumero_documento.KeyDown
        If e.KeyCode = Keys.F3 Then
            e.Handled = True
            cmdBuscarCliente_Click(sender, e)
        End If
    End Sub
    ''' <summary>
    ''' Insert adds a line, Delete removes the current one and Enter edits it. Only Insert marks the
    ''' key as handled.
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
    ''' Index 1 of the name list is treated as a final consumer. The document is cleared and set to
    ''' SIN_IDENTIFICAR, the name and VAT condition are fixed, and the three fields are locked.
    ''' Choosing any other entry unlocks them. Setting txtTipo_documento here can also trigger its
    ''' SelectedIndexChanged handler.
    ''' </summary>
    Private Sub txtNombre_SelectedIndexChanged(sender As Object, e As EventArgs) Handles txtNombre.SelectedIndexChanged

        If txtNombre.SelectedIndex = 1 Then
            txtNumero_documento.Text = ""
            txtTipo_documento.SelectedValue = LI_TiposDocumentoENUM.SIN_IDENTIFICAR
            txtNombre.Text = "CONSUMIDOR FINAL"
            txtTipo_condicion_iva.SelectedValue = LI_TiposCondicionIVAENUM.ConsumidorFinal
            txtNumero_documento.Enabled = False
            txtTipo_documento.Enabled = False
            txtTipo_condicion_iva.Enabled = False
        Else
            txtNumero_documento.Enabled = True
            txtTipo_documento.Enabled = True
            txtTipo_condicion_iva.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' The border toggles with focus to show when the grid holds the keyboard.
    ''' </summary>
    Private Sub dg_GotFocus(sender As Object, e As EventArgs) Handles dg.GotFocus
        dg.BorderStyle = BorderStyle.FixedSingle
    End Sub

    Private Sub dg_LostFocus(sender As Object, e As EventArgs) Handles dg.LostFocus
        dg.BorderStyle = BorderStyle.None
    End Sub

    ''' <summary>
    ''' Opens the voucher-type search. Only a successful search selects the found type and moves
    ''' focus to it.
    ''' </summary>
    Private Sub cmdBuscarTipoComprobante_Click(sender As Object, e As EventArgs) Handles cmdBuscarTipoComprobante.Click
        If oBuscarTiposComprobante.Buscar() Then
            txtDescripcion_tipo_comprobante.SelectedValue = oBuscarTiposComprobante.TIPO
            txtDescripcion_tipo_comprobante.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Keeps the AFIP code box in step with the chosen voucher type, clearing it when nothing is
    ''' selected.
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
    ''' Works the other way, from a typed AFIP code to the internal voucher type. A code the lookup
    ''' reports as -32768, or text that is not a Short, clears the selection. If the selection
    ''' changes, the handler above runs and rewrites the code box from it, so an unknown code can
    ''' end up cleared.
    ''' </summary>
    Private Sub txtTipo_comprobante_LostFocus(sender As Object, e As EventArgs) Handles txtTipo_comprobante_afip.LostFocus

        txtTipo_comprobante_afip.Text = txtTipo_comprobante_afip.Text.Trim

        Dim pCodigoAFIP As Short
        If Short.TryParse(txtTipo_comprobante_afip.Text, pCodigoAFIP) Then

            If oLI_TIPOS_COMPROBANTE.SELECT_TIPO(pCodigoAFIP) = -32768 Then

                txtDescripcion_tipo_comprobante.SelectedIndex = -1

            Else

                txtDescripcion_tipo_comprobante.SelectedValue = oLI_TIPOS_COMPROBANTE.SELECT_TIPO(pCodigoAFIP)

            End If

        Else
            txtDescripcion_tipo_comprobante.SelectedIndex = -1
        End If
    End Sub

#End Region

#End Region


End Class
