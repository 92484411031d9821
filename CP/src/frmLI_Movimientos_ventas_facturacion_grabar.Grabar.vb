' Validates the sales invoice entry form and saves it to SQL Server when the save button is
' pressed. The handler runs a long chain of guard checks; each one shows a message, focuses the
' offending control and leaves without saving. Only when all of them pass, and the user accepts
' (or is never asked about) the compatibility and numbering warnings, does it copy the editor's
' rows into dsVENTAS_FACTURAS and write everything in one transaction. PARAMETRO_REGISTRO selects
' the path: zero means a new invoice, which is inserted, and any other value is the id of the
' record being edited, which is updated. After the commit the saved id is stored in
' PARAMETRO_REGISTRO, cancelado is cleared and the form hides.
Imports System.Data.SqlClient
Imports GalteMex
Imports Melrilia_Logger
Partial Public Class frmLI_Movimientos_ventas_facturacion_grabar
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles the save button. Every early Exit Sub leaves the database untouched and the form
    ''' open. Nothing is written until the transaction near the end, and the person record is
    ''' upserted in that same transaction, so the invoice and the client data are committed
    ''' together.
    ''' </summary>
    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click
        Dim UNA_FECHA_COMPROBANTE As Date

        'VALIDAR CAMPOS
        If Not DateTime.TryParse(txtFecha.Text, UNA_FECHA_COMPROBANTE) Then
            MostrarError("Fecha inválida.", "MOVIMIENTOS > FACTURAS DE VENTA > Grabar", "", Nothing)
            txtFecha.Focus()
            Exit Sub
        End If
        'VALIDAR FECHA
        If UNA_FECHA_COMPROBANTE.Year < 1950 Or UNA_FECHA_COMPROBANTE.Year > 2050 Then
            MostrarError("Revise la fecha.", "MOVIMIENTOS > FACTURAS DE VENTA > Grabar", "", Nothing)
            txtFecha.Focus()
            Exit Sub
        End If
        'VERIFICAR QUE LA FECHA INDICADA SE ENCUENTRE DENTRO DEL PERÍODO ACTIVO
        If UNA_FECHA_COMPROBANTE < DateSerial(LI_ANIO_ACTIVADO, LI_MES_ACTIVADO, 1) Or UNA_FECHA_COMPROBANTE > DateSerial(LI_ANIO_ACTIVADO, LI_MES_ACTIVADO + 1, 0) Then
            MostrarError("La fecha indicada está fuera del período activo.", "MOVIMIENTOS > COMPROBANTES DE VENTA > Grabar", "", Nothing)
            txtFecha.Focus()
            Exit Sub
        End If

        Dim NUMERO1 As Integer
        ' The point of sale must be an integer and must exist in the points-of-sale table. Because
        ' of the ElseIf, the table lookup only runs once the parse has succeeded.
        If Not Integer.TryParse(txtNumero1.Text, NUMERO1) Then
            MessageBox.Show("Número de comprobante incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNumero1.Focus()
            Exit Sub
        ElseIf Not oLI_TABLA_PUNTOS_VENTA.EXISTE(NUMERO1) Then
            MessageBox.Show("El número de punto de venta no existe en la tabla de Puntos de Venta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNumero1.Focus()
            Exit Sub
        End If

        ' NUMERO2_DESDE and NUMERO2_HASTA bound the range of voucher numbers that this one record
        ' covers. Both are stored by INSERT and UPDATE.
        Dim NUMERO2_DESDE As Integer
        If Not Integer.TryParse(txtNumero2.Text, NUMERO2_DESDE) Then
            MessageBox.Show("Número de comprobante incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNumero2.Focus()
            Exit Sub
        End If
        Dim NUMERO2_HASTA As Integer
        If Not Integer.TryParse(txtNumero2_hasta.Text, NUMERO2_HASTA) Then
            MessageBox.Show("Número hasta incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNumero2_hasta.Focus()
            Exit Sub
        End If

        'VALIDAR NUMERO 2 DESDE - HASTA
        If NUMERO2_HASTA < NUMERO2_DESDE Then
            MostrarError("Número hasta supera al númdero desde.", "MOVIMIENTOS > FACTURAS > Grabar", "", Nothing)
            txtNumero2_hasta.Focus()
            Exit Sub
        End If

        'ORIGEN DEL MOVIMIENTO
        If txtDescripcion_tipo_comprobante.SelectedValue Is Nothing Then
            MessageBox.Show("Tipo de comprobante inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtDescripcion_tipo_comprobante.Focus()
            Exit Sub
        End If
        ' Only an empty string fails here; a name made of spaces passes.
        If txtNombre.Text = "" Then
            MessageBox.Show("Indique el nombre.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNombre.Focus()
            Exit Sub
        End If

            If txtTipo_documento.SelectedValue Is Nothing Then
                MessageBox.Show("Seleccione el tipo de documento.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtTipo_documento.Focus()
                Exit Sub
            End If

        If IsNothing(txtTipo_condicion_iva.SelectedValue) Then
            MessageBox.Show("Seleccione la condición frente al IVA.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtTipo_condicion_iva.Focus()
            Exit Sub
        End If

        ' Jurisdiction is compared with DBNull.Value, not Nothing, so the case rejected here is an
        ' item whose bound value is a database null.
        If txtCodigo_jurisdiccion.SelectedValue Is DBNull.Value Then
            MessageBox.Show("Seleccione la jurisdiccion.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo_jurisdiccion.Focus()
            Exit Sub
        End If

        If IsNothing(txtCondicion_venta.SelectedValue) Then
            MessageBox.Show("Seleccione la condición de venta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCondicion_venta.Focus()
            Exit Sub
        End If

        ' Document type 1 requires the number to pass CUITL_VALIDO. And does not short-circuit, so
        ' CUITL_VALIDO is called whatever the type.
        If CType(txtTipo_documento.SelectedValue, Short) = 1 And Not CUITL_VALIDO(txtNumero_documento.Text) Then
            MessageBox.Show("CUIT inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNumero_documento.Focus()
            Exit Sub
        End If
        ' Type 99 is the only document type allowed an empty number, matching the hint in the
        ' message. It is also the type whose number is blanked before saving and for which no
        ' person record is written.
        If CType(txtTipo_documento.SelectedValue, Short) <> 99 And txtNumero_documento.Text = "" Then
            MostrarError("Falta el número de documento.", "MOVIMIENTOS > VENTAS > FACTURAS > Grabar", "Si no posee debe indicar Sin identificar.", Nothing)
            txtNumero_documento.Focus()
            Exit Sub
        End If

        Dim runFECHA_DESDE As Date
        Dim runFECHA_HASTA As Date
        Dim runFECHA_VENCIMIENTO_PAGO As Date
        ' Concept values 2 and 3 need a service period: both period dates must parse, and desde
        ' may not come after hasta (equal is fine). The payment due date may stay invalid if the
        ' user confirms; it is then stored as Date.MinValue further down. For other concepts the
        ' dates keep their default, which is also Date.MinValue.
        If Not txtConcepto.SelectedValue Is DBNull.Value Then
            If CType(txtConcepto.SelectedValue, Byte) = 3 Or CType(txtConcepto.SelectedValue, Byte) = 2 Then
                If Not DateTime.TryParse(txtFecha_desde.Text, runFECHA_DESDE) Then
                    MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    txtFecha_desde.Focus()
                    Exit Sub
                End If
                If Not DateTime.TryParse(txtFecha_hasta.Text, runFECHA_HASTA) Then
                    MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    txtFecha_hasta.Focus()
                    Exit Sub
                End If
                If Not DateTime.TryParse(txtFecha_vencimiento_pago.Text, runFECHA_VENCIMIENTO_PAGO) Then
                    If MostrarPregunta("La fecha de vencimiento de pago es inválida." + vbNewLine + vbNewLine + "Ignorar y continuar?", "MOVIMIENTOS > VENTAS > COMPROBANTES DE VENTAS > Grabar", MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                        txtFecha_vencimiento_pago.Focus()
                        Exit Sub
                    End If
                End If
                If runFECHA_DESDE > runFECHA_HASTA Then
                    MessageBox.Show("Fecha desde mayor a fecha hasta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    txtFecha_desde.Focus()
                    Exit Sub
                End If
            End If
        Else
            ' With no concept selected the dates are set to Date.MinValue explicitly. All three
            ' are assigned again before saving, so the values set in this block only matter for
            ' this validation pass.
            runFECHA_DESDE = Date.MinValue
            runFECHA_HASTA = Date.MinValue
            runFECHA_VENCIMIENTO_PAGO = Date.MinValue
        End If


        ' Parsed tax amounts. The save call re-parses the text boxes directly, so these variables
        ' serve to confirm that each box holds a number.
        Dim runIMPORTE_PERCEPCION_IVA As Decimal
        Dim runIMPORTE_PERCEPCION_NACIONAL As Decimal
        Dim runIMPORTE_PERCEPCION_IIBB As Decimal
        Dim runIMPORTE_PERCEPCION_MUNICIPAL As Decimal
        Dim runIMPORTE_IMPUESTOS_INTERNOS As Decimal
        Dim runIMPORTE_OTROS_TRIBUTOS As Decimal

        Dim runJURISDICCION As Short

        Dim runTIPO_CONDICION_IIBB As mLI_TIPOS.LI_TiposCondicionIIBBENUM
        Dim runCONCEPTO As mLI_TIPOS.LI_TiposConceptoFEENUM

        ' Duplicate check. For a new invoice, a match on type, point of sale, starting number and
        ' year blocks the save; the type is resolved from the AFIP code box through SELECT_TIPO.
        ' When editing, SELECT_REGISTRO returns the id of the record holding the same key. A
        ' result of 0, or the edited id itself, lets the save proceed, and any other id blocks it:
        ' editing record 40 with a lookup returning 52 stops, while a lookup returning 40
        ' continues.
        If PARAMETRO_REGISTRO = 0 Then
            If oLI_VENTAS_FACTURAS.EXISTE(oLI_TIPOS_COMPROBANTE.SELECT_TIPO(Short.Parse(txtTipo_comprobante_afip.Text)), NUMERO1, NUMERO2_DESDE, Year(UNA_FECHA_COMPROBANTE)) Then
                MostrarError("Factura existente.", "Grabar nueva factura de venta.", "", Nothing)
                Exit Sub
            End If
        Else
            Dim runREGISTRO As Integer
            runREGISTRO = oLI_VENTAS_FACTURAS.SELECT_REGISTRO(Year(UNA_FECHA_COMPROBANTE), CType(txtDescripcion_tipo_comprobante.SelectedValue, Short), NUMERO1, NUMERO2_DESDE)
            If runREGISTRO <> 0 Then
                If runREGISTRO <> PARAMETRO_REGISTRO Then
                    MostrarError("Factura existente.", "Modificar factura de venta.", "", Nothing)
                    Exit Sub
                End If
            End If
        End If

        ' The six tax amounts must each parse as Decimal. The ElseIf chain stops at, and focuses,
        ' the first box that fails.
        If Not Decimal.TryParse(txtImporte_percepcion_iva.Text, runIMPORTE_PERCEPCION_IVA) Then
            MostrarError("Importe incorrecto.", "Grabar comprobante de venta.", "", Nothing)
            txtImporte_percepcion_iva.Focus()
            Exit Sub

        ElseIf Not Decimal.TryParse(txtImporte_percepcion_nacional.Text, runIMPORTE_PERCEPCION_NACIONAL) Then
            MostrarError("Importe incorrecto.", "Grabar comprobante de venta.", "", Nothing)
            txtImporte_percepcion_nacional.Focus()
            Exit Sub

        ElseIf Not Decimal.TryParse(txtImporte_percepcion_iibb.Text, runIMPORTE_PERCEPCION_IIBB) Then
            MostrarError("Importe incorrecto.", "Grabar comprobante de venta.", "", Nothing)
            txtImporte_percepcion_iibb.Focus()
            Exit Sub

        ElseIf Not Decimal.TryParse(txtImporte_percepcion_municipal.Text, runIMPORTE_PERCEPCION_MUNICIPAL) Then
            MostrarError("Importe incorrecto.", "Grabar comprobante de venta.", "", Nothing)
            txtImporte_percepcion_municipal.Focus()
            Exit Sub

        ElseIf Not Decimal.TryParse(txtImporte_impuestos_internos.Text, runIMPORTE_IMPUESTOS_INTERNOS) Then
            MostrarError("Importe incorrecto.", "Grabar comprobante de venta.", "", Nothing)
            txtImporte_impuestos_internos.Focus()
            Exit Sub

        ElseIf Not Decimal.TryParse(txtImporte_otros_tributos.Text, runIMPORTE_OTROS_TRIBUTOS) Then
            MostrarError("Importe incorrecto.", "Grabar comprobante de venta.", "", Nothing)
            txtImporte_otros_tributos.Focus()
            Exit Sub
        End If

        'VERIFICAR QUE LA FECHA DEL COMPROBANTE ESTE DENTRO DEL PERIODO ACTIVO
        If UNA_FECHA_COMPROBANTE.Year <> oConfiguracionLocalCUIT.LI_ANIO Or UNA_FECHA_COMPROBANTE.Month <> oConfiguracionLocalCUIT.LI_MES Then
            MostrarError("La fecha está fuera del período activo." + vbNewLine +
                         "Sólo puede ingresar fechas que estén dentro del período activado.", "ATENCION", "", Nothing)
            Exit Sub
        End If

        ' Compatibility warning between the client's IVA condition and the voucher letter. Because
        ' the chain short-circuits, the question only appears when the client is
        ' ResponsableInscripto or ResponsableNoInscripto and the letter is A or M. Answering No
        ' skips the whole save block with no further message, since this If has no Else.
        If Not (CType(txtTipo_condicion_iva.SelectedValue, Byte) <> mLI_TIPOS.LI_TiposCondicionIVAENUM.ResponsableInscripto And CType(txtTipo_condicion_iva.SelectedValue, Byte) <> mLI_TIPOS.LI_TiposCondicionIVAENUM.ResponsableNoInscripto) OrElse Not (oLI_TIPOS_COMPROBANTE.SELECT_LETRA(CType(txtDescripcion_tipo_comprobante.SelectedValue, Short)) = "A" Or oLI_TIPOS_COMPROBANTE.SELECT_LETRA(CType(txtDescripcion_tipo_comprobante.SelectedValue, Short)) = "M") OrElse Windows.Forms.MessageBox.Show(
                 "El tipo de comprobante y la condición en IVA del cliente no son compatibles." + vbNewLine + vbNewLine +
                 "Ignorar y continuar?", "ATENCION",
                 MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.No Then
            ' Second compatibility warning, this one using the IVA condition of the activated
            ' period. It is asked only when the period and the client are both
            ' ResponsableInscripto and the letter is neither A nor M. Answering No again ends the
            ' handler silently.
            If oLI_PERIODOS.SELECT_TIPO_CONDICION_IVA(LI_ANIO_ACTIVADO, LI_MES_ACTIVADO) <> mLI_TIPOS.LI_TiposCondicionIVAENUM.ResponsableInscripto OrElse CType(txtTipo_condicion_iva.SelectedValue, Byte) <> mLI_TIPOS.LI_TiposCondicionIVAENUM.ResponsableInscripto OrElse Not (oLI_TIPOS_COMPROBANTE.SELECT_LETRA(CType(txtDescripcion_tipo_comprobante.SelectedValue, Short)) <> "A" And oLI_TIPOS_COMPROBANTE.SELECT_LETRA(CType(txtDescripcion_tipo_comprobante.SelectedValue, Short)) <> "M") OrElse Windows.Forms.MessageBox.Show(
                    "El tipo de comprobante y la condición en IVA del cliente no son compatibles." + vbNewLine + vbNewLine +
                    "Ignorar y continuar?", "ATENCION",
                    MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.No Then
                ' Voucher types with a negative sign open the associated-vouchers dialog. The
                ' dialog receives this form's associated-vouchers dataset, whose rows are later
                ' imported into dsVENTAS_FACTURAS. CANCELADO is read before Dispose so the result
                ' is kept once the dialog is released, and a cancel aborts the save.
                If oLI_TIPOS_COMPROBANTE.SELECT_SIGNO(CType(txtDescripcion_tipo_comprobante.SelectedValue, Short)) < 0 Then
                    With frmLI_Movimientos_ventas_facturas_dialogo_comprobantes_asociados1
                        .dsMovimientos_ventas_facturas_comprobantes_asociados = Me.dsMovimientos_ventas_facturas_comprobantes_asociados
                        .ShowDialog()
                        Dim FUE_CANCELADO As Boolean = .CANCELADO
                        .Dispose()
                        If FUE_CANCELADO Then Exit Sub
                    End With
                End If
                ' The selected value is converted implicitly to Short.
                runJURISDICCION = txtCodigo_jurisdiccion.SelectedValue
                'DATOS DEL CLIENTE
                If oLI_TABLA_PERSONAS.EXISTE(CType(txtTipo_documento.SelectedValue, Short), txtNumero_documento.Text) Then
                    runTIPO_CONDICION_IIBB = oLI_TABLA_PERSONAS.TIPO_CONDICION_IIBB(CType(txtTipo_documento.SelectedValue, Short), txtNumero_documento.Text)
                Else
                    'DETECTAR EL IVA - CONTADO - INSCRIPTO - EXCENTO
                    If CType(txtTipo_condicion_iva.SelectedValue, Byte) = mLI_TIPOS.LI_TiposCondicionIVAENUM.ResponsableInscripto Or CType(txtTipo_condicion_iva.SelectedValue, Byte) = mLI_TIPOS.LI_TiposCondicionIVAENUM.ResponsableNoInscripto Then
                        runTIPO_CONDICION_IIBB = mLI_TIPOS.LI_TiposCondicionIIBBENUM.Inscripto
                    Else
                        runTIPO_CONDICION_IIBB = mLI_TIPOS.LI_TiposCondicionIIBBENUM.Otro
                    End If
                End If

                oLI_TIPOS_COMPROBANTE.SELECT_SIGNO(CType(txtDescripcion_tipo_comprobante.SelectedValue, Short))
                If DirectCast(txtCondicion_venta.SelectedValue, mLI_TIPOS.LI_TiposCondicionVentaENUM) = mLI_TIPOS.LI_TiposCondicionVentaENUM.Contado Then
                    Decimal.Parse(txtImporte_total.Text)
                End If

                ' Concept and period dates are set again from the controls. Concepts 2 and 3
                ' already passed TryParse above, so these conversions only see text that parsed
                ' successfully. Any other concept, or no concept (stored as Nulo), saves
                ' Date.MinValue for both dates.
                If Not txtConcepto.SelectedValue Is DBNull.Value Then
                    runCONCEPTO = CType(txtConcepto.SelectedValue, mLI_TIPOS.LI_TiposConceptoFEENUM)
                    If CType(txtConcepto.SelectedValue, Byte) = 2 Or CType(txtConcepto.SelectedValue, Byte) = 3 Then
                        runFECHA_DESDE = txtFecha_desde.Text
                        runFECHA_HASTA = DateTime.Parse(txtFecha_hasta.Text)
                    Else
                        runFECHA_DESDE = Date.MinValue
                        runFECHA_HASTA = Date.MinValue
                    End If
                Else
                    runCONCEPTO = mLI_TIPOS.LI_TiposConceptoFEENUM.Nulo
                    runFECHA_DESDE = Date.MinValue
                    runFECHA_HASTA = Date.MinValue
                End If

                ' The literal "  /  /" is the date box holding only its separators. That text, or
                ' any other unparsable text, saves Date.MinValue as the due date.
                If txtFecha_vencimiento_pago.Text = "  /  /" OrElse Not DateTime.TryParse(txtFecha_vencimiento_pago.Text, runFECHA_VENCIMIENTO_PAGO) Then
                    runFECHA_VENCIMIENTO_PAGO = Date.MinValue
                End If

                ' The number of an unidentified document is cleared, so the saved record carries
                ' an empty number whatever was typed.
                If CType(txtTipo_documento.SelectedValue, Short) = 99 Then
                    txtNumero_documento.Text = ""
                End If

                'Verificar que el número de comprobante no exceda al próximo en orden creciente
                Using NUMERO_CONSECUTIVO_SQL As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                    NUMERO_CONSECUTIVO_SQL.Open()
                    Dim NUMERO_CONSECUTIVO_SQLSTR As String = "SELECT TOP 1 * 
                              FROM LI_VENTAS_FACTURAS 
                              WHERE 
                              REGISTRO_CUIT = @REGISTRO_CUIT AND 
                              TIPO_COMPROBANTE = @TIPO_COMPROBANTE AND 
                              NUMERO1 = @NUMERO1 
                              ORDER BY NUMERO2 DESC"
                    Using NUMERO_CONSECUTIVO_SQLCOMMAND As New SqlCommand(NUMERO_CONSECUTIVO_SQLSTR, NUMERO_CONSECUTIVO_SQL)
                        NUMERO_CONSECUTIVO_SQLCOMMAND.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                        NUMERO_CONSECUTIVO_SQLCOMMAND.Parameters.AddWithValue("@TIPO_COMPROBANTE", txtDescripcion_tipo_comprobante.SelectedValue)
                        NUMERO_CONSECUTIVO_SQLCOMMAND.Parameters.AddWithValue("@NUMERO1", NUMERO1)
                        Dim NUMERO_CONSECUTIVO_READER As SqlDataReader = NUMERO_CONSECUTIVO_SQLCOMMAND.ExecuteReader()
                        If NUMERO_CONSECUTIVO_READER.Read Then
                            If Integer.Parse(txtNumero2.Text) > CInt(NUMERO_CONSECUTIVO_READER("NUMERO2_HASTA")) + 1 Then 'Es mayor en más de 1 al ultimo valor.
                                If MessageBox.Show("Ha indicado un número de comprobante que excede al próximo en orden creciente." + vbNewLine + vbNewLine + "Ignorar y continuar?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Error, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                                    Exit Sub
                                End If
                            End If
                        End If
                        NUMERO_CONSECUTIVO_READER.Close()
                    End Using
                End Using

                ' The editor's datasets are copied into dsVENTAS_FACTURAS, the dataset passed to
                ' INSERT or UPDATE. Each target table is cleared first, so a repeated save does
                ' not accumulate rows. Items are rebuilt column by column as typed rows, while
                ' taxes and associated vouchers use ImportRow, which copies both the values and
                ' the row state.
                With dsLI_Movimientos_ventas_facturas
                    'PASAR LOS ITEMS
                    dsVENTAS_FACTURAS.VENTAS_FACTURAS_ITEMS.Clear()
                    For Each FILA In .ITEMS
                        Dim myRow As DataSetLI_VENTAS_FACTURAS.VENTAS_FACTURAS_ITEMSRow = dsVENTAS_FACTURAS.VENTAS_FACTURAS_ITEMS.NewVENTAS_FACTURAS_ITEMSRow
                        myRow.RENGLON = FILA.RENGLON
                        myRow.CODIGO = FILA.CODIGO
                        myRow.DESCRIPCION = FILA.DESCRIPCION
                        myRow.TIPO_PORCENTAJE_IVA = FILA.TIPO_PORCENTAJE_IVA
                        myRow.PORCENTAJE_IVA = FILA.PORCENTAJE_IVA
                        myRow.IMPORTE_GRAVADO = FILA.IMPORTE_GRAVADO
                        myRow.IMPORTE_EXENTO = FILA.IMPORTE_EXENTO
                        myRow.IMPORTE_NO_GRAVADO = FILA.IMPORTE_NO_GRAVADO
                        myRow.IMPORTE_IVA = FILA.IMPORTE_IVA
                        myRow.IMPORTE_TOTAL = FILA.IMPORTE_TOTAL
                        myRow.REGISTRO_ACTIVIDAD = FILA.REGISTRO_ACTIVIDAD
                        myRow.TIPO_DEBITO_FISCAL_IVA = FILA.TIPO_DEBITO_FISCAL_IVA
                        myRow.TIPO_TRATAMIENTO_FISCAL_CM = FILA.TIPO_TRATAMIENTO_FISCAL_CM
                        dsVENTAS_FACTURAS.VENTAS_FACTURAS_ITEMS.AddVENTAS_FACTURAS_ITEMSRow(myRow)
                    Next
                    'PASAR LAS RETENCIONES
                    dsVENTAS_FACTURAS.VENTAS_FACTURAS_IMPUESTOS.Clear()
                    For Each FILA In .VENTAS_FACTURAS_IMPUESTOS
                        dsVENTAS_FACTURAS.VENTAS_FACTURAS_IMPUESTOS.ImportRow(FILA)
                    Next
                    'PASAR LOS COMPROBANTES ASOCIADOS
                    dsVENTAS_FACTURAS.VENTAS_FACTURAS_COMPROBANTES_ASOCIADOS.Clear()
                    For Each FILA In dsMovimientos_ventas_facturas_comprobantes_asociados.COMPROBANTES_ASOCIADOS
                        dsVENTAS_FACTURAS.VENTAS_FACTURAS_COMPROBANTES_ASOCIADOS.ImportRow(FILA)
                    Next
                End With

                ' Demo installations only get a message and stay on the form. When
                ' CONTROL_LICENCIA returns False for the voucher date, this handler writes nothing
                ' and shows no message of its own.
                If EsUnDemo() Then
                    MostrarError("Esta versión es un DEMO y no admite esta operación.", "", "", Nothing)
                ElseIf oControlLicencia.CONTROL_LICENCIA(UNA_FECHA_COMPROBANTE) Then
                    Using CONEXION_SQLSERVER As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                        CONEXION_SQLSERVER.Open()
                        ' One transaction covers the invoice and the person record. If any call
                        ' throws before Commit, disposing the connection at the end of the Using
                        ' block rolls back the pending transaction.
                        Dim oTRANSACTION As SqlTransaction = CONEXION_SQLSERVER.BeginTransaction
                        Dim MICUIT_REGISTRO As Integer
                        ' INSERT returns the new record id, which goes into PARAMETRO_REGISTRO only
                        ' once committed. From then on the form treats this invoice as an existing
                        ' record; after a rollback the next save inserts it again.
                        Dim runREGISTRO_GRABADO As Integer = PARAMETRO_REGISTRO
                        ' INSERT receives values that UPDATE does not: the company's IVA condition
                        ' from drowTABLA_CUITS, the letter and sign of the voucher type, the load
                        ' type ManualUsuario and a trailing 0. Both calls read the amounts
                        ' straight from the text boxes, so a box that fails Decimal.Parse throws
                        ' inside the transaction.
                        If PARAMETRO_REGISTRO = 0 Then
                            'INSERTAR
                            runREGISTRO_GRABADO = oLI_VENTAS_FACTURAS.INSERT(oTRANSACTION, UNA_FECHA_COMPROBANTE.Year, UNA_FECHA_COMPROBANTE.Month, UNA_FECHA_COMPROBANTE, CType(drowTABLA_CUITS("TIPO_CONDICION_IVA"), Byte), CType(txtDescripcion_tipo_comprobante.SelectedValue, Short), oLI_TIPOS_COMPROBANTE.SELECT_LETRA(CType(txtDescripcion_tipo_comprobante.SelectedValue, Short)), oLI_TIPOS_COMPROBANTE.SELECT_SIGNO(CType(txtDescripcion_tipo_comprobante.SelectedValue, Short)), NUMERO1, NUMERO2_DESDE, NUMERO2_HASTA, DirectCast(txtTipo_condicion_iva.SelectedValue, mLI_TIPOS.LI_TiposCondicionIVAENUM), runTIPO_CONDICION_IIBB, CType(txtTipo_documento.SelectedValue, Short), txtNumero_documento.Text, txtNombre.Text, runJURISDICCION, DirectCast(txtCondicion_venta.SelectedValue, mLI_TIPOS.LI_TiposCondicionVentaENUM), runCONCEPTO, runFECHA_DESDE, runFECHA_HASTA, runFECHA_VENCIMIENTO_PAGO, DESCUENTO, SUMA_IMPORTE_DESCUENTO, Decimal.Parse(txtImporte_gravado.Text), Decimal.Parse(txtImporte_exento.Text), Decimal.Parse(txtImporte_no_gravado.Text), Decimal.Parse(txtImporte_iva.Text), Decimal.Parse(txtImporte_impuestos_internos.Text), 0, Decimal.Parse(txtImporte_percepcion_iva.Text), Decimal.Parse(txtImporte_percepcion_iibb.Text), Decimal.Parse(txtImporte_percepcion_municipal.Text), Decimal.Parse(txtImporte_percepcion_nacional.Text), Decimal.Parse(txtImporte_otros_tributos.Text), Decimal.Parse(txtImporte_total.Text), txtDescripcion.Text, mLI_TIPOS.LI_TiposCargaENUM.ManualUsuario, chkAnulado.Checked, dsVENTAS_FACTURAS, 0)
                        Else
                            'MODIFICACION
                            oLI_VENTAS_FACTURAS.UPDATE(oTRANSACTION, PARAMETRO_REGISTRO, UNA_FECHA_COMPROBANTE.Year, UNA_FECHA_COMPROBANTE.Month, UNA_FECHA_COMPROBANTE, CType(txtDescripcion_tipo_comprobante.SelectedValue, Short), NUMERO1, NUMERO2_DESDE, NUMERO2_HASTA, DirectCast(txtTipo_condicion_iva.SelectedValue, mLI_TIPOS.LI_TiposCondicionIVAENUM), runTIPO_CONDICION_IIBB, CType(txtTipo_documento.SelectedValue, Short), txtNumero_documento.Text, txtNombre.Text, runJURISDICCION, DirectCast(txtCondicion_venta.SelectedValue, mLI_TIPOS.LI_TiposCondicionVentaENUM), runCONCEPTO, runFECHA_DESDE, runFECHA_HASTA, runFECHA_VENCIMIENTO_PAGO, DESCUENTO, SUMA_IMPORTE_DESCUENTO, Decimal.Parse(txtImporte_gravado.Text), Decimal.Parse(txtImporte_exento.Text), Decimal.Parse(txtImporte_no_gravado.Text), Decimal.Parse(txtImporte_iva.Text), Decimal.Parse(txtImporte_impuestos_internos.Text), 0, Decimal.Parse(txtImporte_percepcion_iva.Text), Decimal.Parse(txtImporte_percepcion_iibb.Text), Decimal.Parse(txtImporte_percepcion_municipal.Text), Decimal.Parse(txtImporte_percepcion_nacional.Text), Decimal.Parse(txtImporte_otros_tributos.Text), Decimal.Parse(txtImporte_total.Text), txtDescripcion.Text, chkAnulado.Checked, dsVENTAS_FACTURAS)
                        End If
                        'GRABAR NUEVO CLIENTE SI FUERA NECESARIO
                        If CType(txtTipo_documento.SelectedValue, Short) <> 99 Then
                            ' For identified documents the person table is kept in step with the
                            ' invoice. A new document number is inserted with the name, the IVA
                            ' and IIBB conditions and the jurisdiction. An existing one is looked
                            ' up by id and overwritten with the same data, with blank strings
                            ' filling the remaining fields.
                            If Not oLI_TABLA_PERSONAS.EXISTE(CType(txtTipo_documento.SelectedValue, Short), txtNumero_documento.Text) Then
                                MICUIT_REGISTRO = oLI_TABLA_PERSONAS.INSERT(oTRANSACTION, txtNombre.Text, CType(txtTipo_condicion_iva.SelectedValue, Byte), runTIPO_CONDICION_IIBB, CType(txtTipo_documento.SelectedValue, Short), txtNumero_documento.Text, "", "", "", "", "", "", "", CInt(txtCodigo_jurisdiccion.SelectedValue), "")
                            Else
                                MICUIT_REGISTRO = oLI_TABLA_PERSONAS.SELECT_REGISTRO(CType(txtTipo_documento.SelectedValue, Short), txtNumero_documento.Text)
                                oLI_TABLA_PERSONAS.UPDATE(oTRANSACTION, MICUIT_REGISTRO, txtNombre.Text, CType(txtTipo_condicion_iva.SelectedValue, Byte), runTIPO_CONDICION_IIBB, CType(txtTipo_documento.SelectedValue, Short), txtNumero_documento.Text, "", "", "", "", "", "", "", CInt(txtCodigo_jurisdiccion.SelectedValue), "")
                            End If
                        Else
                            ' Unidentified documents (type 99) write no person record.
                            MICUIT_REGISTRO = 0
                        End If
                        ' Commit comes before PARAMETRO_REGISTRO is set, so a failure leaves the
                        ' form in its previous insert or edit mode. For an edit, the value written
                        ' back is the same id.
                        oTRANSACTION.Commit()
                        PARAMETRO_REGISTRO = runREGISTRO_GRABADO
                    End Using
                    ' On success, cancelado is cleared and the form hides instead of closing, so
                    ' the instance and its fields remain readable by the code that showed it.
                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    cancelado = False
                    Me.Hide()
                End If
            End If
        End If
    End Sub
End Class
