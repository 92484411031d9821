' Adds handlers to the purchase invoice entry form for editing its tax rows, tidying the two
' perception amount boxes, filling supplier data from a registry lookup, and loading a fuel
' purchase through a helper wizard. Each dialog is opened as a modal default instance from
' My.Forms, read only when its CANCELADO flag is False, then disposed. Results go into the shared
' dataset dsLI_Movimientos_compras_facturas (its ITEMS and COMPRAS_FACTURAS_IMPUESTOS tables) and
' into the form's amount boxes, after which TOTALIZA is called. The fuel wizard requires a chosen
' jurisdiction and empty item and tax tables, and it advances the form's renglon counter.
Imports GalteMex
Imports Melrilia_Logger

Partial Public Class frmMovimientos_compras_facturas_grabar
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Lets the user edit the invoice's taxes in a separate dialog that works on a copy of the
    ''' table, so cancelling leaves the form's own rows untouched.
    ''' </summary>
    Private Sub ImpuestosToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles ImpuestosToolStripButton1.Click
        Dim frmLI_Movimientos_compras_facturas_tributos As frmLI_Movimientos_compras_facturas_tributos = My.Forms.frmLI_Movimientos_compras_facturas_tributos
        frmLI_Movimientos_compras_facturas_tributos.PARAMETRO_COMPRAS_FACTURAS_IMPUESTOS = dsLI_Movimientos_compras_facturas.COMPRAS_FACTURAS_IMPUESTOS.Copy
        frmLI_Movimientos_compras_facturas_tributos.ShowDialog()

        ' On acceptance the form's table is emptied and refilled row by row from the dialog's
        ' edited copy; ImportRow keeps each row's values and row state, and TOTALIZA then runs on
        ' the new set.
        If Not frmLI_Movimientos_compras_facturas_tributos.CANCELADO Then
            dsLI_Movimientos_compras_facturas.COMPRAS_FACTURAS_IMPUESTOS.Clear()
            For I = 0 To frmLI_Movimientos_compras_facturas_tributos.PARAMETRO_COMPRAS_FACTURAS_IMPUESTOS.Rows.Count - 1
                dsLI_Movimientos_compras_facturas.COMPRAS_FACTURAS_IMPUESTOS.ImportRow(frmLI_Movimientos_compras_facturas_tributos.PARAMETRO_COMPRAS_FACTURAS_IMPUESTOS(I))
            Next
            TOTALIZA()
        End If

        ' Disposing the default instance makes the next My.Forms access build a fresh dialog, so
        ' no edits from this run carry over to the next one.
        frmLI_Movimientos_compras_facturas_tributos.Dispose()
        frmLI_Movimientos_compras_facturas_tributos = Nothing

    End Sub

    Private Sub txtImporte_percepcion_iva_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtImporte_percepcion_iva.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    ''' <summary>
    ''' When the box loses focus, readable text is rewritten with two decimals and group separators
    ''' (1234.5 becomes 1,234.50 under a comma-grouping culture) and TOTALIZA runs; unparsable text
    ''' is left as typed and totals are not recomputed.
    ''' </summary>
    Private Sub txtImporte_percepcion_iva_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtImporte_percepcion_iva.LostFocus
        Dim decResult As Decimal
        Dim flag As Boolean = Decimal.TryParse(Me.txtImporte_percepcion_iva.Text, decResult)
        If (flag) Then
            Me.txtImporte_percepcion_iva.Text = Format(decResult, "###,###,##0.00")
            TOTALIZA()
        End If
    End Sub

    ''' <summary>
    ''' Selecting everything on entry lets a new amount replace the formatted one instead of being
    ''' appended to it.
    ''' </summary>
    Private Sub txtImporte_percepcion_iva_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtImporte_percepcion_iva.GotFocus
        txtImporte_percepcion_iva.SelectAll()
    End Sub

    ''' <summary>
    ''' Same normalisation as the IVA perception box; the fuel wizard also writes this box directly,
    ''' and setting Text that way does not raise this handler.
    ''' </summary>
    Private Sub txtImporte_percepcion_nacional_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtImporte_percepcion_nacional.LostFocus
        Dim decResult As Decimal
        Dim flag As Boolean = Decimal.TryParse(Me.txtImporte_percepcion_nacional.Text, decResult)
        If (flag) Then
            Me.txtImporte_percepcion_nacional.Text = Format(decResult, "###,###,##0.00")
            TOTALIZA()
        End If
    End Sub

    Private Sub txtImporte_percepcion_nacional_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtImporte_percepcion_nacional.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtImporte_percepcion_nacional_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtImporte_percepcion_nacional.GotFocus
        txtImporte_percepcion_nacional.SelectAll()
    End Sub

    ''' <summary>
    ''' Fills the supplier's name, document type, number and IVA condition from a registry lookup;
    ''' nothing happens unless ValidaCertificadoX509 returns True, and the lookup dialog is only
    ''' created and disposed inside that branch.
    ''' </summary>
    Private Sub WSConstanciaInscripcionToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles WSConstanciaInscripcionToolStripButton1.Click

        If ValidaCertificadoX509("MOVIMIENTOS > VENTAS > FACTURAS > WS Constancia de inscripción.") Then
            Dim frmIVA_Buscar_padronA5 As frmIVA_Buscar_padronA5 = My.Forms.frmIVA_Buscar_padronA5
            frmIVA_Buscar_padronA5.ShowDialog()

            If Not frmIVA_Buscar_padronA5.CANCELADO Then
                With frmIVA_Buscar_padronA5.PERSONA5
                    ' The name is built as surname, comma and given name; the document type is
                    ' always set to CUIT and the number is the person's id as text.
                    txtNombre.Text = .datosGenerales.apellido & ", " & .datosGenerales.nombre
                    txtTipo_documento.SelectedValue = CShort(mLI_TIPOS.LI_TiposDocumentoENUM.CUIT)
                    txtNumero_documento.Text = .datosGenerales.idPersona.ToString.Trim

                    ' Nulo marks that no condition has been found yet; it decides both whether the
                    ' general regime list is searched and whether the combo is changed at the end.
                    Dim TiposCondicionIVA As mLI_TIPOS.LI_TiposCondicionIVAENUM = mLI_TIPOS.LI_TiposCondicionIVAENUM.Nulo

                    ' A monotributo entry with impuesto id 20 wins over anything in the general
                    ' regime, because the second search only runs while the condition is still
                    ' Nulo.
                    If Not .datosMonotributo Is Nothing Then
                        For Each impuesto As FE.WSPadronA5.impuesto In .datosMonotributo.impuesto
                            If impuesto.idImpuesto = 20 Then
                                TiposCondicionIVA = mLI_TIPOS.LI_TiposCondicionIVAENUM.Monotributo
                                Exit For
                            End If
                        Next
                    End If

                    If TiposCondicionIVA = mLI_TIPOS.LI_TiposCondicionIVAENUM.Nulo AndAlso Not .datosRegimenGeneral Is Nothing Then
                        ' The first of ids 30, 32 or 33 met in list order decides the condition,
                        ' and other ids are skipped; for example a list holding 32 and then 30
                        ' gives Exento.
                        For Each impuesto As FE.WSPadronA5.impuesto In .datosRegimenGeneral.impuesto
                            Select Case impuesto.idImpuesto
                                Case 30
                                    TiposCondicionIVA = mLI_TIPOS.LI_TiposCondicionIVAENUM.ResponsableInscripto
                                    Exit For
                                Case 32
                                    TiposCondicionIVA = mLI_TIPOS.LI_TiposCondicionIVAENUM.Exento
                                    Exit For
                                Case 33
                                    TiposCondicionIVA = mLI_TIPOS.LI_TiposCondicionIVAENUM.ResponsableNoInscripto
                                    Exit For
                            End Select
                        Next
                    End If

                    ' If no matching id was found, the IVA condition combo keeps whatever it
                    ' already showed.
                    If TiposCondicionIVA <> mLI_TIPOS.LI_TiposCondicionIVAENUM.Nulo Then
                        txtTipo_condicion_iva.SelectedValue = CByte(TiposCondicionIVA)
                    End If

                End With
            End If

            frmIVA_Buscar_padronA5.Dispose()
            frmIVA_Buscar_padronA5 = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Turns the fuel wizard's totals into one 21% IVA item, one IIBB perception tax row, and
    ''' values for the pago a cuenta IVA, national perception and internal tax boxes.
    ''' </summary>
    Private Sub CompraDeCombustibleToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CompraDeCombustibleToolStripMenuItem.Click
        Dim frmLI_Movimientos_compras_facturas_asistente_combustibles As frmLI_Movimientos_compras_facturas_asistente_combustibles
        Dim TOTAL_GRAVADO As Decimal
        Dim renCFI As DataSetLI_Movimientos_compras_facturas.COMPRAS_FACTURAS_IMPUESTOSRow

        ' A jurisdiction is required because it becomes TIPO_JURISDICCION_IIBB of the perception
        ' row added below.
        If txtCodigo_jurisdiccion.SelectedValue Is Nothing Then
            MessageBox.Show("Seleccione la jurisdicción antes de proseguir.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo_jurisdiccion.Focus()
            Exit Sub
        End If

        ' The wizard only builds a document from scratch: existing items or taxes abort it so that
        ' nothing is mixed or duplicated.
        If dsLI_Movimientos_compras_facturas.ITEMS.Count > 0 Then
            MostrarError("Ya existen renglones de items cargados.", "MOVIMIENTOS > COMPROBANTES DE COMPRA > Asistente de carga de compra de combustibles.", "", Nothing)
            Exit Sub
        End If

        If dsLI_Movimientos_compras_facturas.COMPRAS_FACTURAS_IMPUESTOS.Count > 0 Then
            MostrarError("Ya existen impuestos cargados.", "MOVIMIENTOS > COMPROBANTES DE COMPRA > Asistente de carga de compra de combustibles.", "", Nothing)
            Exit Sub
        End If

        dsLI_Movimientos_compras_facturas.COMPRAS_FACTURAS_IMPUESTOS.Clear()

        frmLI_Movimientos_compras_facturas_asistente_combustibles = My.Forms.frmLI_Movimientos_compras_facturas_asistente_combustibles
        frmLI_Movimientos_compras_facturas_asistente_combustibles.ShowDialog()

        If Not frmLI_Movimientos_compras_facturas_asistente_combustibles.CANCELADO Then

            ' The taxed base is the total minus ICL, DC and IIBB perception, with 21% IVA then
            ' taken out: total 1500, ICL 200, DC 50 and IIBB 40 give 1210, and 1210 / 1.21 = 1000.
            ' Decimal.Parse throws if any of these wizard fields is not a number under the current
            ' culture.
            TOTAL_GRAVADO = Decimal.Parse(frmLI_Movimientos_compras_facturas_asistente_combustibles.txtImporte_total.Text) - Decimal.Parse(frmLI_Movimientos_compras_facturas_asistente_combustibles.txtImporte_icl.Text) - Decimal.Parse(frmLI_Movimientos_compras_facturas_asistente_combustibles.txtImporte_dc.Text) - Decimal.Parse(frmLI_Movimientos_compras_facturas_asistente_combustibles.txtImporte_percepcion_iibb.Text)
            TOTAL_GRAVADO = TOTAL_GRAVADO / 1.21D

            'Carga el item
            Dim renITEMS As DataSetLI_Movimientos_compras_facturas.ITEMSRow
            renITEMS = dsLI_Movimientos_compras_facturas.ITEMS.NewITEMSRow
            ' renglon is the form's item counter; incrementing it first gives the new row the next
            ' number, and bsITEMS.Find then moves the binding source onto that row.
            renglon += 1 : renITEMS.RENGLON = renglon
            renITEMS.CODIGO = frmLI_Movimientos_compras_facturas_asistente_combustibles.txtCodigo.Text
            renITEMS.DESCRIPCION = frmLI_Movimientos_compras_facturas_asistente_combustibles.txtDescripcion.Text
            renITEMS.TIPO_PORCENTAJE_IVA = mLI_TIPOS.LI_TiposPorcentajeIVAENUM.P2100
            renITEMS.DESCRIPCION_TIPO_PORCENTAJE_IVA = oLI_TIPOS_PORCENTAJE_IVA.SELECT_DESCRIPCION(mLI_TIPOS.LI_TiposPorcentajeIVAENUM.P2100)
            renITEMS.PORCENTAJE_IVA = oLI_TIPOS_PORCENTAJE_IVA.SELECT_PORCENTAJE(mLI_TIPOS.LI_TiposPorcentajeIVAENUM.P2100)
            renITEMS.TIPO_CREDITO_FISCAL_IVA = mLI_TIPOS.LI_TiposCreditoFiscalIVAENUM.CompraBienesExeptoBienesUso
            ' Only the taxed amount is rounded to two decimals; both IVA fields take 21% of the
            ' unrounded base (1000 gives 210), and the row total equals the taxed amount.
            renITEMS.IMPORTE_GRAVADO = Redondeo(TOTAL_GRAVADO, 2)
            renITEMS.IMPORTE_EXENTO = 0
            renITEMS.IMPORTE_NO_GRAVADO = 0
            renITEMS.IMPORTE_IVA = (TOTAL_GRAVADO * 21 / 100)
            renITEMS.IMPORTE_IVA_COMPUTABLE = (TOTAL_GRAVADO * 21 / 100)
            renITEMS.IMPORTE_TOTAL = renITEMS.IMPORTE_GRAVADO
            dsLI_Movimientos_compras_facturas.ITEMS.AddITEMSRow(renITEMS)
            bsITEMS.Position = bsITEMS.Find("RENGLON", renglon)

            'RENUMERA LOS IMPUESTOS
            For I = 0 To dsLI_Movimientos_compras_facturas.COMPRAS_FACTURAS_IMPUESTOS.Count - 1
                dsLI_Movimientos_compras_facturas.COMPRAS_FACTURAS_IMPUESTOS(I).RENGLON = I + 1
            Next

            'Carga los impuestos
            renCFI = dsLI_Movimientos_compras_facturas.COMPRAS_FACTURAS_IMPUESTOS.NewCOMPRAS_FACTURAS_IMPUESTOSRow
            ' The tax table was checked empty above, so this perception row gets renglon 1 and
            ' carries the full IIBB amount typed in the wizard.
            renCFI.RENGLON = dsLI_Movimientos_compras_facturas.COMPRAS_FACTURAS_IMPUESTOS.Count + 1
            renCFI.TIPO = mLI_TIPOS.LI_TiposImpuestosENUM.PERCEPCION_IIBB
            renCFI.DESCRIPCION = oLI_TIPOS_IMPUESTOS.SELECT_DESCRIPCION(mLI_TIPOS.LI_TiposImpuestosENUM.PERCEPCION_IIBB)
            renCFI.TIPO_JURISDICCION_IIBB = CType(txtCodigo_jurisdiccion.SelectedValue, Int16)
            renCFI.JURISDICCION_MUNICIPAL = ""
            renCFI.IMPORTE = Decimal.Parse(frmLI_Movimientos_compras_facturas_asistente_combustibles.txtImporte_percepcion_iibb.Text)
            dsLI_Movimientos_compras_facturas.COMPRAS_FACTURAS_IMPUESTOS.AddCOMPRAS_FACTURAS_IMPUESTOSRow(renCFI)


            ' Pago a cuenta IVA and national perception are percentages of ICL, and internal taxes
            ' are ICL plus DC minus both: ICL 200, DC 50, IVA 10% and ganancias 5% give 20.00,
            ' 10.00 and 220.00. The third line parses back the two formatted boxes just written.
            txtImporte_pago_a_cuenta_iva.Text = Format(((Decimal.Parse(frmLI_Movimientos_compras_facturas_asistente_combustibles.txtImporte_icl.Text) * Decimal.Parse(frmLI_Movimientos_compras_facturas_asistente_combustibles.txtPorcentaje_iva.Text)) / 100), "###,###,##0.00")
            txtImporte_percepcion_nacional.Text = Format(((Decimal.Parse(frmLI_Movimientos_compras_facturas_asistente_combustibles.txtImporte_icl.Text) * Decimal.Parse(frmLI_Movimientos_compras_facturas_asistente_combustibles.txtPorcentaje_ganancias.Text)) / 100), "###,###,##0.00")
            txtImporte_impuestos_internos.Text = Format(((Decimal.Parse(frmLI_Movimientos_compras_facturas_asistente_combustibles.txtImporte_icl.Text) + Decimal.Parse(frmLI_Movimientos_compras_facturas_asistente_combustibles.txtImporte_dc.Text)) - Decimal.Parse(txtImporte_pago_a_cuenta_iva.Text) - Decimal.Parse(txtImporte_percepcion_nacional.Text)), "###,###,##0.00")

            TOTALIZA()

        End If

        frmLI_Movimientos_compras_facturas_asistente_combustibles.Dispose()
        frmLI_Movimientos_compras_facturas_asistente_combustibles = Nothing
    End Sub

    Private Sub txtDescripcion_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtDescripcion.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

End Class
