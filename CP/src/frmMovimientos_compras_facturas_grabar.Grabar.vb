' Saves a purchase invoice typed on this form, as a new record when PARAMETRO_REGISTRO is zero or
' over the existing record otherwise. The save handler checks dates, numbers, combo selections and
' amounts in a fixed order, and stops at the first failure with a message and focus on the field
' that failed. It then checks for duplicates and asks for broker data for some voucher types. It
' derives the counterpart's IIBB condition and copies the grid items and tax rows into a fresh
' dataset. The invoice and the counterpart person are then written in one SQL Server transaction.
' The other handlers format and select the number and date boxes, confirm a cancel, and pass menu
' clicks to the toolbar handlers.
Option Explicit On 
Option Strict On

Imports Melrilia_Logger.Module1
Imports Fenix_Facturacion_Electronica.Module1
Imports GalteMex.Module1
Imports GalteMex

Imports System.Data.SqlClient

Partial Public Class frmMovimientos_compras_facturas_grabar
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each check exits before anything is written, and the connection opens only after every check
    ''' plus the demo and license tests pass, so an early Exit Sub leaves the database and
    ''' PARAMETRO_REGISTRO unchanged.
    ''' </summary>
    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click

        Dim dtFecha As DateTime
        If Not DateTime.TryParse(txtFecha.Text, dtFecha) Then
            MessageBox.Show("Fecha inválida.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha.Focus()
            Exit Sub
        End If
        ' A date that parses but whose year falls outside 1950 to 2050, for example one with a
        ' mistyped year, is refused here.
        If dtFecha.Year < 1950 Or dtFecha.Year > 2050 Then
            MostrarError("Revise la fecha del comprobante.", "MOVIMIENTOS > FACTURAS DE VENTA > Grabar")
            txtFecha.Focus()
            Exit Sub
        End If

        Dim dtFECHA_CONTABLE As DateTime
        If Not DateTime.TryParse(txtFecha_contable.Text, dtFECHA_CONTABLE) Then
            MessageBox.Show("Fecha inválida.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha_contable.Focus()
            Exit Sub
        End If
        If dtFECHA_CONTABLE.Year < 1950 Or dtFECHA_CONTABLE.Year > 2050 Then
            MostrarError("Revise la fecha contable.", "MOVIMIENTOS > FACTURAS DE VENTA > Grabar")
            txtFecha_contable.Focus()
            Exit Sub
        End If

        ' Equal dates pass; only an accounting date strictly earlier than the voucher date is
        ' refused.
        If dtFECHA_CONTABLE < dtFecha Then
            MostrarError("La fecha contable no puede ser anterior a la fecha del comprobante.", "MOVIMIENTOS > COMPROBANTES DE COMPRA > Grabar")
            Exit Sub
        End If

        ' The active period runs from day 1 of the activated month to DateSerial(year, month + 1,
        ' 0), where day 0 rolls back to the last day of the activated month; with month 12, month
        ' 13 day 0 becomes December 31 of the same year.
        If dtFECHA_CONTABLE < DateSerial(LI_ANIO_ACTIVADO, LI_MES_ACTIVADO, 1) _
            Or dtFECHA_CONTABLE > DateSerial(LI_ANIO_ACTIVADO, LI_MES_ACTIVADO + 1, 0) Then
            ' Out-of-period dates are allowed if the user answers Yes; the default button is No,
            ' so pressing Enter sends the user back to the accounting date.
            If MostrarPregunta("La fecha contable indicada está fuera del período activo." & vbNewLine & vbNewLine & "Ignorar y continuar?", "MOVIMIENTOS > COMPROBANTES DE COMPRA > Grabar", MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                txtFecha_contable.Focus()
                Exit Sub
            End If
        End If

        ' This check cannot be overridden, because the accounting year and month become the period
        ' columns of the saved record.
        If Not oLI_PERIODOS.EXISTE(CShort(dtFECHA_CONTABLE.Year), CShort(dtFECHA_CONTABLE.Month)) Then
            MessageBox.Show("El período referenciado por la fecha contable no existe.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha_contable.Focus()
            Exit Sub
        End If

        ' These parsed numbers feed the duplicate lookup further down; the INSERT and UPDATE calls
        ' parse the same text again.
        Dim INT_NUMERO1 As Integer
        If Not Integer.TryParse(txtNumero1.Text, INT_NUMERO1) Then
            MessageBox.Show("Número de comprobante inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNumero1.Focus()
            Exit Sub
        End If

        Dim INT_NUMERO2 As Integer
        If Not Integer.TryParse(txtNumero2.Text, INT_NUMERO2) Then
            MessageBox.Show("Número de comprobante inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNumero2.Focus()
            Exit Sub
        End If

        ' An empty selection in any of these combos stops the save, since their values are cast to
        ' enums and shorts when writing.
        If txtDescripcion_tipo_comprobante.SelectedValue Is Nothing Then
            MessageBox.Show("Tipo de comprobante inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtDescripcion_tipo_comprobante.Focus()
            Exit Sub
        End If

        If txtNombre.Text = "" Then
            MessageBox.Show("Indique el nombre o razón social.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNombre.Focus()
            Exit Sub
        End If

        If txtTipo_documento.SelectedValue Is Nothing Then
            MostrarError("Tipo de documento inválido.", "Grabar en Facturas de compra A.", "Seleccione el tipo de documento.")
            txtTipo_documento.Focus()
            Exit Sub
        End If

        ' Only CUIT-type documents go through CUITL_VALIDO; any other document type accepts
        ' whatever number is typed.
        If CShort(txtTipo_documento.SelectedValue) = CShort(mLI_TIPOS.LI_TiposDocumentoENUM.CUIT) Then
            If Not CUITL_VALIDO(txtNumero_documento.Text) Then
                MessageBox.Show("Cuit inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtNumero_documento.Focus()
                Exit Sub
            End If
        End If

        If IsNothing(txtTipo_condicion_iva.SelectedValue) Then
            MessageBox.Show("Seleccione la condición frente al IVA.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtTipo_condicion_iva.Focus()
            Exit Sub
        End If

        If txtCodigo_jurisdiccion.SelectedValue Is Nothing Then
            MessageBox.Show("Seleccione la jurisdicción.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo_jurisdiccion.Focus()
            Exit Sub
        End If

        If IsNothing(txtCondicion_venta.SelectedValue) Then
            MessageBox.Show("Seleccione la condición de venta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCondicion_venta.Focus()
            Exit Sub
        End If

        ' An empty regime code is stored as Short.MinValue, which lets the perception check below
        ' tell "not entered" from a typed zero.
        Dim SHORT_CODIGO_REGIMEN_PERCEPCION_IVA As Short
        If txtCodigo_regimen_percepcion_iva.Text <> "" Then
            If Not Short.TryParse(txtCodigo_regimen_percepcion_iva.Text, SHORT_CODIGO_REGIMEN_PERCEPCION_IVA) Then
                MostrarError("Código de percepción de IVA inválido.", "MOVIMIENTOS > COMPROBANTES DE COMPRA")
                txtCodigo_regimen_percepcion_iva.Focus()
                Exit Sub
            End If
        Else
            SHORT_CODIGO_REGIMEN_PERCEPCION_IVA = Short.MinValue
        End If

        ' Decimal.TryParse fails on an empty box, so each amount must hold a number, even if it is
        ' 0.
        Dim DECIMAL_IMPORTE_IMPUESTOS_INTERNOS As Decimal
        If Not Decimal.TryParse(txtImporte_impuestos_internos.Text, DECIMAL_IMPORTE_IMPUESTOS_INTERNOS) Then
            MessageBox.Show("Importe no válido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtImporte_impuestos_internos.Focus()
            Exit Sub
        End If

        Dim DECIMAL_IMPORTE_PERCEPCION_IVA As Decimal
        If Not Decimal.TryParse(txtImporte_percepcion_iva.Text, DECIMAL_IMPORTE_PERCEPCION_IVA) Then
            MessageBox.Show("Importe no válido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtImporte_percepcion_iva.Focus()
            Exit Sub
        End If

        Dim DECIMAL_IMPORTE_PERCEPCION_NACIONAL As Decimal
        If Not Decimal.TryParse(txtImporte_percepcion_nacional.Text, DECIMAL_IMPORTE_PERCEPCION_NACIONAL) Then
            MessageBox.Show("Importe no válido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtImporte_percepcion_nacional.Focus()
            Exit Sub
        End If

        Dim DECIMAL_IMPORTE_PERCEPCION_IIBB As Decimal
        If Not Decimal.TryParse(txtImporte_percepcion_iibb.Text, DECIMAL_IMPORTE_PERCEPCION_IIBB) Then
            MessageBox.Show("Importe no válido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtImporte_percepcion_iibb.Focus()
            Exit Sub
        End If

        Dim DECIMAL_IMPORTE_PERCEPCION_MUNICIPAL As Decimal
        If Not Decimal.TryParse(txtImporte_percepcion_municipal.Text, DECIMAL_IMPORTE_PERCEPCION_MUNICIPAL) Then
            MessageBox.Show("Importe no válido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtImporte_percepcion_municipal.Focus()
            Exit Sub
        End If

        ' With 150.00 of IVA perception and an empty code box the sentinel is still set and the
        ' save stops here; a zero perception needs no code.
        If DECIMAL_IMPORTE_PERCEPCION_IVA <> 0 And SHORT_CODIGO_REGIMEN_PERCEPCION_IVA = Short.MinValue Then
            MessageBox.Show("Debe indicar el código del régimen de percepción de IVA.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo_regimen_percepcion_iva.Focus()
            Exit Sub
        End If

        Dim DECIMAL_IMPORTE_PAGO_A_CUENTA_IVA As Decimal
        If Not Decimal.TryParse(txtImporte_pago_a_cuenta_iva.Text, DECIMAL_IMPORTE_PAGO_A_CUENTA_IVA) Then
            MessageBox.Show("Importe no válido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtImporte_pago_a_cuenta_iva.Focus()
            Exit Sub
        End If

        Dim DECIMAL_IMPORTE_OTROS_TRIBUTOS As Decimal
        If Not Decimal.TryParse(txtImporte_otros_tributos.Text, DECIMAL_IMPORTE_OTROS_TRIBUTOS) Then
            MostrarError("Importe incorrecto.", "Grabar comprobante de compra.")
            txtImporte_otros_tributos.Focus()
            Exit Sub
        End If

        ' A zero PARAMETRO_REGISTRO means a new invoice, and any stored invoice matching
        ' voucher-date year, voucher type, document type and number, and both voucher numbers
        ' blocks it.
        If PARAMETRO_REGISTRO = 0 Then
            If oLI_COMPRAS_FACTURAS.EXISTE(dtFecha.Year, CType(CShort(txtDescripcion_tipo_comprobante.SelectedValue), mLI_TIPOS.LI_TiposComprobanteVentaENUM), CType(CShort(txtTipo_documento.SelectedValue), mLI_TIPOS.LI_TiposDocumentoENUM), txtNumero_documento.Text, INT_NUMERO1, INT_NUMERO2) Then
                MostrarError("Factura existente.", "Grabar nueva factura.")
                Exit Sub
            End If
        Else
            ' When editing, REGISTRO returns the ID holding the same key, and zero counts as no
            ' match; editing record 57 and finding 57 passes, while finding 80 means another
            ' invoice already uses that key.
            Dim regID As Integer = oLI_COMPRAS_FACTURAS.REGISTRO(dtFecha.Year, CType(CShort(txtDescripcion_tipo_comprobante.SelectedValue), mLI_TIPOS.LI_TiposComprobanteVentaENUM), CType(CShort(txtTipo_documento.SelectedValue), mLI_TIPOS.LI_TiposDocumentoENUM), txtNumero_documento.Text, INT_NUMERO1, INT_NUMERO2)
            If regID <> 0 AndAlso regID <> PARAMETRO_REGISTRO Then
                MostrarError("Factura existente.", "Modificar factura.")
                Exit Sub
            End If
        End If

        ' The document number is required for every document type, not only for CUIT.
        If txtNumero_documento.Text = "" Then
            MostrarError("Falta el número de documento.", "MOVIMIENTOS > COMPRAS > FACTURA > Grabar")
            txtNumero_documento.Focus()
            Exit Sub
        End If

        ' SELECT_TIPO_AFIP maps the chosen voucher type to its AFIP code, and only the five codes
        ' listed here open the broker dialog.
        Dim SHORT_TIPO_AFIP_VENTA As Short
        SHORT_TIPO_AFIP_VENTA = oLI_TIPOS_COMPROBANTE.SELECT_TIPO_AFIP(CShort(txtDescripcion_tipo_comprobante.SelectedValue))
        If SHORT_TIPO_AFIP_VENTA = 33 Or SHORT_TIPO_AFIP_VENTA = 58 Or SHORT_TIPO_AFIP_VENTA = 59 Or SHORT_TIPO_AFIP_VENTA = 60 Or SHORT_TIPO_AFIP_VENTA = 63 Then
            ' The dialog is filled with the current broker fields, so a repeated save shows what
            ' was entered before.
            With frmLI_Movimientos_compras_facturas_grabar_datos_corredor
                .txtCUIT_Corredor.Text = CUIT_CORREDOR
                .txtDenominacion_corredor.Text = DENOMINACION_CORREDOR
                .txtIMPORTE_IVA_Comision.Text = Format(IMPORTE_IVA_COMISION, "###,###,##0.00")
                .ShowDialog()
                Dim SALIR As Boolean
                ' On confirm the commission IVA is read back. The broker CUIT and name come from
                ' the dialog only when both are filled. Otherwise both come from oTABLA_CUIT for
                ' REGISTRO_CUIT, with the name cut to its first 30 characters.
                If Not .CANCELADO Then
                    SALIR = False
                    IMPORTE_IVA_COMISION = Decimal.Parse(.txtIMPORTE_IVA_Comision.Text)
                    If .txtCUIT_Corredor.Text <> "" And .txtDenominacion_corredor.Text <> "" Then
                        DENOMINACION_CORREDOR = .txtDenominacion_corredor.Text
                        CUIT_CORREDOR = .txtCUIT_Corredor.Text
                    Else
                        DENOMINACION_CORREDOR = Strings.Left(oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT), 30)
                        CUIT_CORREDOR = oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT)
                    End If
                Else
                    SALIR = True
                End If
                ' The exit on cancel is deferred through SALIR so the dialog is disposed on both
                ' paths.
                .Dispose()
                If SALIR Then
                    Exit Sub
                End If
            End With
        End If

        ' A known person keeps the stored IIBB condition. For an unknown one, IVA condition
        ' responsable inscripto or no inscripto gives Inscripto and any other gives Otro, and that
        ' value is saved with the new person further down.
        Dim TIPO_CONDICION_IIBB As mLI_TIPOS.LI_TiposCondicionIIBBENUM
        If oLI_TABLA_PERSONAS.EXISTE(CType(CShort(txtTipo_documento.SelectedValue), mLI_TIPOS.LI_TiposDocumentoENUM), txtNumero_documento.Text) Then
            TIPO_CONDICION_IIBB = oLI_TABLA_PERSONAS.TIPO_CONDICION_IIBB(CType(CShort(txtTipo_documento.SelectedValue), mLI_TIPOS.LI_TiposDocumentoENUM), txtNumero_documento.Text)
        Else
            If CByte(txtTipo_condicion_iva.SelectedValue) = mLI_TIPOS.LI_TiposCondicionIVAENUM.ResponsableInscripto Or CByte(txtTipo_condicion_iva.SelectedValue) = mLI_TIPOS.LI_TiposCondicionIVAENUM.ResponsableNoInscripto Then
                TIPO_CONDICION_IIBB = mLI_TIPOS.LI_TiposCondicionIIBBENUM.Inscripto
            Else
                TIPO_CONDICION_IIBB = mLI_TIPOS.LI_TiposCondicionIIBBENUM.Otro
            End If
        End If

        ' The demo and license tests run after validation but before any data is copied or
        ' written, so a refused save leaves nothing half done.
        If EsUnDemo() Then
            MostrarError("Esta versión es un DEMO y no admite esta operación.")
            Exit Sub
        End If

        ' The license is checked against both the voucher date and the accounting date, and either
        ' one failing stops the save.
        If oControlLicencia.CONTROL_LICENCIA(dtFecha) = False Then
            Exit Sub
        End If
        If oControlLicencia.CONTROL_LICENCIA(dtFECHA_CONTABLE) = False Then
            Exit Sub
        End If

        Dim SIGNO_COMPROBANTE As mLI_TIPOS.LI_TiposSignoENUM
        SIGNO_COMPROBANTE = CType(oLI_TIPOS_COMPROBANTE.SELECT_SIGNO(CShort(txtDescripcion_tipo_comprobante.SelectedValue)), mLI_TIPOS.LI_TiposSignoENUM)

        ' The grid rows go into a new DataSetLI_COMPRAS_FACTURAS, the type INSERT and UPDATE take,
        ' so the save does not modify the screen's dataset.
        Dim dsLI_COMPRAS_FACTURAS_copia As DataSetLI_COMPRAS_FACTURAS
        dsLI_COMPRAS_FACTURAS_copia = New DataSetLI_COMPRAS_FACTURAS

        Dim i As Integer
        For i = 0 To dsLI_Movimientos_compras_facturas.ITEMS.Rows.Count - 1
            With CType(dsLI_Movimientos_compras_facturas.ITEMS.Rows.Item(i), DataSetLI_Movimientos_compras_facturas.ITEMSRow)
                Dim registroItem As DataSetLI_COMPRAS_FACTURAS.COMPRAS_FACTURAS_ITEMSRow
                registroItem = dsLI_COMPRAS_FACTURAS_copia.COMPRAS_FACTURAS_ITEMS.NewCOMPRAS_FACTURAS_ITEMSRow
                registroItem.RENGLON = CShort(i + 1)
                registroItem.CODIGO = .CODIGO
                registroItem.DESCRIPCION = .DESCRIPCION
                registroItem.TIPO_PORCENTAJE_IVA = .TIPO_PORCENTAJE_IVA
                registroItem.PORCENTAJE_IVA = .PORCENTAJE_IVA
                registroItem.IMPORTE_GRAVADO = .IMPORTE_GRAVADO
                registroItem.IMPORTE_EXENTO = .IMPORTE_EXENTO
                registroItem.IMPORTE_NO_GRAVADO = .IMPORTE_NO_GRAVADO
                registroItem.IMPORTE_IVA = .IMPORTE_IVA
                registroItem.IMPORTE_IVA_COMPUTABLE = .IMPORTE_IVA_COMPUTABLE
                registroItem.IMPORTE_TOTAL = .IMPORTE_TOTAL
                registroItem.TIPO_CREDITO_FISCAL_IVA = .TIPO_CREDITO_FISCAL_IVA
                dsLI_COMPRAS_FACTURAS_copia.COMPRAS_FACTURAS_ITEMS.AddCOMPRAS_FACTURAS_ITEMSRow(registroItem)
            End With
        Next

        ' Tax rows are copied whole with ImportRow, which keeps their values and row state, rather
        ' than field by field like the items.
        For Each ROW_COMPRAS_FACTURAS_IMPUESTOS As DataSetLI_Movimientos_compras_facturas.COMPRAS_FACTURAS_IMPUESTOSRow In dsLI_Movimientos_compras_facturas.COMPRAS_FACTURAS_IMPUESTOS
            dsLI_COMPRAS_FACTURAS_copia.COMPRAS_FACTURAS_IMPUESTOS.ImportRow(ROW_COMPRAS_FACTURAS_IMPUESTOS)
        Next

        ' The invoice and person writes share txSQLSERVER. If any call throws before Commit, the
        ' exception leaves this handler uncommitted and PARAMETRO_REGISTRO keeps its old value.
        Using cnSQLSERVER As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnSQLSERVER.Open()

            Dim txSQLSERVER As SqlTransaction
            txSQLSERVER = cnSQLSERVER.BeginTransaction

            ' INT_REGISTRO starts as the edited ID, so on UPDATE the assignment after Commit
            ' leaves PARAMETRO_REGISTRO as it was; on INSERT it receives the new ID.
            Dim INT_REGISTRO As Integer = PARAMETRO_REGISTRO

            ' The record's year and month are taken from the accounting date, not the voucher
            ' date, which is why the period checks above use dtFECHA_CONTABLE.
            If PARAMETRO_REGISTRO = 0 Then
                ' PARAMETRO_REGISTRO takes the new ID once the transaction commits, so a later
                ' save from this same instance goes through UPDATE.
                INT_REGISTRO = oLI_COMPRAS_FACTURAS.INSERT(txSQLSERVER, CShort(dtFECHA_CONTABLE.Year), CShort(dtFECHA_CONTABLE.Month), dtFecha, dtFECHA_CONTABLE, CShort(txtDescripcion_tipo_comprobante.SelectedValue), _
                                                        oLI_TIPOS_COMPROBANTE.SELECT_SIGNO(CShort(txtDescripcion_tipo_comprobante.SelectedValue)), _
                                                        oLI_TIPOS_COMPROBANTE.SELECT_LETRA(CShort(txtDescripcion_tipo_comprobante.SelectedValue)), Integer.Parse(txtNumero1.Text), Integer.Parse(txtNumero2.Text), CType(txtTipo_condicion_iva.SelectedValue, mLI_TIPOS.LI_TiposCondicionIVAENUM), _
                                                        CType(txtTipo_documento.SelectedValue, Short), txtNumero_documento.Text, _
                                                        txtNombre.Text, CType(txtCodigo_jurisdiccion.SelectedValue, Short), txtNumero_inscripto_iibb.Text, CType(txtCondicion_venta.SelectedValue, mLI_TIPOS.LI_TiposCondicionVentaENUM), _
                                                        Decimal.Parse(txtImporte_gravado.Text), Decimal.Parse(txtImporte_exento.Text), _
                                                        Decimal.Parse(txtImporte_no_gravado.Text), Decimal.Parse(txtImporte_iva.Text), Decimal.Parse(txtImporte_iva_computable.Text), _
                                                        DECIMAL_IMPORTE_IMPUESTOS_INTERNOS, DECIMAL_IMPORTE_PERCEPCION_IVA, DECIMAL_IMPORTE_PERCEPCION_NACIONAL, _
                                                        DECIMAL_IMPORTE_PERCEPCION_IIBB, DECIMAL_IMPORTE_PERCEPCION_MUNICIPAL, _
                                                        DECIMAL_IMPORTE_PAGO_A_CUENTA_IVA, DECIMAL_IMPORTE_OTROS_TRIBUTOS, _
                                                        Decimal.Parse(txtImporte_total.Text), txtDescripcion.Text, SHORT_CODIGO_REGIMEN_PERCEPCION_IVA, CUIT_CORREDOR, DENOMINACION_CORREDOR, IMPORTE_IVA_COMISION, _
                                                        mLI_TIPOS.LI_TiposCargaENUM.ManualUsuario, chkAnulado.Checked, dsLI_COMPRAS_FACTURAS_copia, 0)
            Else
                ' UPDATE takes the same values as INSERT plus the existing ID, without the load
                ' type and the trailing 0, so changing one argument list usually means changing
                ' the other.
                oLI_COMPRAS_FACTURAS.UPDATE(txSQLSERVER, PARAMETRO_REGISTRO, CShort(dtFECHA_CONTABLE.Year), CShort(dtFECHA_CONTABLE.Month), dtFecha, dtFECHA_CONTABLE, CShort(txtDescripcion_tipo_comprobante.SelectedValue), _
                                        oLI_TIPOS_COMPROBANTE.SELECT_SIGNO(CShort(txtDescripcion_tipo_comprobante.SelectedValue)), _
                                        oLI_TIPOS_COMPROBANTE.SELECT_LETRA(CShort(txtDescripcion_tipo_comprobante.SelectedValue)), Integer.Parse(txtNumero1.Text), Integer.Parse(txtNumero2.Text), CType(txtTipo_condicion_iva.SelectedValue, mLI_TIPOS.LI_TiposCondicionIVAENUM), _
                                        CType(txtTipo_documento.SelectedValue, Short), txtNumero_documento.Text, _
                                        txtNombre.Text, CShort(txtCodigo_jurisdiccion.SelectedValue), txtNumero_inscripto_iibb.Text, CType(txtCondicion_venta.SelectedValue, mLI_TIPOS.LI_TiposCondicionVentaENUM), _
                                        Decimal.Parse(txtImporte_gravado.Text), Decimal.Parse(txtImporte_exento.Text), _
                                        Decimal.Parse(txtImporte_no_gravado.Text), Decimal.Parse(txtImporte_iva.Text), Decimal.Parse(txtImporte_iva_computable.Text), _
                                        DECIMAL_IMPORTE_IMPUESTOS_INTERNOS, DECIMAL_IMPORTE_PERCEPCION_IVA, DECIMAL_IMPORTE_PERCEPCION_NACIONAL, _
                                        DECIMAL_IMPORTE_PERCEPCION_IIBB, DECIMAL_IMPORTE_PERCEPCION_MUNICIPAL, _
                                        DECIMAL_IMPORTE_PAGO_A_CUENTA_IVA, DECIMAL_IMPORTE_OTROS_TRIBUTOS, _
                                        Decimal.Parse(txtImporte_total.Text), txtDescripcion.Text, SHORT_CODIGO_REGIMEN_PERCEPCION_IVA, CUIT_CORREDOR, DENOMINACION_CORREDOR, IMPORTE_IVA_COMISION, chkAnulado.Checked, dsLI_COMPRAS_FACTURAS_copia)
            End If

            Dim regID_condiva As Integer
            ' The person is found by document type and number. A new one is inserted with name,
            ' both conditions, document and jurisdiction, and an existing one is overwritten with
            ' those same fields and blank strings for the rest.
            If Not oLI_TABLA_PERSONAS.EXISTE(CType(CShort(txtTipo_documento.SelectedValue), mLI_TIPOS.LI_TiposDocumentoENUM), txtNumero_documento.Text) Then
                regID_condiva = oLI_TABLA_PERSONAS.INSERT(txSQLSERVER, txtNombre.Text, CType(CByte(txtTipo_condicion_iva.SelectedValue), mLI_TIPOS.LI_TiposCondicionIVAENUM), TIPO_CONDICION_IIBB, CShort(txtTipo_documento.SelectedValue), txtNumero_documento.Text, "", "", "", "", "", "", "", CInt(txtCodigo_jurisdiccion.SelectedValue), "")
            Else
                regID_condiva = oLI_TABLA_PERSONAS.SELECT_REGISTRO(CType(CShort(txtTipo_documento.SelectedValue), mLI_TIPOS.LI_TiposDocumentoENUM), txtNumero_documento.Text)
                oLI_TABLA_PERSONAS.UPDATE(txSQLSERVER, regID_condiva, txtNombre.Text, CByte(txtTipo_condicion_iva.SelectedValue), TIPO_CONDICION_IIBB, CShort(txtTipo_documento.SelectedValue), txtNumero_documento.Text, "", "", "", "", "", "", "", CInt(txtCodigo_jurisdiccion.SelectedValue), "")
            End If

            txSQLSERVER.Commit()
            PARAMETRO_REGISTRO = INT_REGISTRO


        End Using

        ' Hiding instead of closing keeps the instance alive, with CANCELADO false and
        ' PARAMETRO_REGISTRO set, for the code that showed the form to read.
        MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        CANCELADO = False
        Me.Hide()

    End Sub

    ''' <summary>
    ''' Selecting all on focus lets a newly typed number replace the old one.
    ''' </summary>
    Private Sub txtNumero1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumero1.GotFocus
        txtNumero1.SelectAll()
    End Sub

    Private Sub txtNumero1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumero1.KeyPress
        KeyPressed(e, CP.KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' Parsing as Short means 12 becomes 00012, while values above 32767 or text that does not
    ''' parse stay as typed for the save checks to handle.
    ''' </summary>
    Private Sub txtNumero1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumero1.LostFocus
        Dim SHORT_NUMERO As Short

        If Not Short.TryParse(txtNumero1.Text, SHORT_NUMERO) Then
            Exit Sub
        End If

        txtNumero1.Text = Format(SHORT_NUMERO, "00000")

    End Sub

    Private Sub txtNumero2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumero2.GotFocus
        txtNumero2.SelectAll()
    End Sub

    Private Sub txtNumero2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumero2.KeyPress
        KeyPressed(e, CP.KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' Parsed as Long and padded to eight digits, so 345 becomes 00000345; text that does not parse
    ''' is left unchanged.
    ''' </summary>
    Private Sub txtNumero2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumero2.LostFocus
        Dim LONG_NUMERO As Long

        If Not Long.TryParse(txtNumero2.Text, LONG_NUMERO) Then
            Exit Sub
        End If
        txtNumero2.Text = Format(LONG_NUMERO, "00000000")

    End Sub

    ''' <summary>
    ''' Unlike the number boxes, the date box puts the caret at the start with nothing selected.
    ''' </summary>
    Private Sub txtFecha_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFecha.GotFocus
        txtFecha.SelectionStart = 0
        txtFecha.SelectionLength = 0
    End Sub

    ''' <summary>
    ''' The date box uses the same Entero key filter as the voucher number boxes.
    ''' </summary>
    Private Sub txtFecha_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFecha.KeyPress
        KeyPressed(e, CP.KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' The default answer is No. Yes sets CANCELADO to True and closes the form, while a successful
    ''' save sets it to False and only hides it.
    ''' </summary>
    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        If MessageBox.Show("Está seguro que desea cancelar el comprobante?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        CANCELADO = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' The picked date is written as dd/MM/yyyy for cmdGrabar_Click to parse with
    ''' DateTime.TryParse, and the sent TAB moves focus on as if the user had tabbed out of the box.
    ''' </summary>
    Private Sub dtpFecha_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpFecha.CloseUp
        txtFecha.Text = Format(dtpFecha.Value, "dd/MM/yyyy")
        ' Para automatizar el reemplazo de fechas de la liquidación IVA
        txtFecha.Focus()
        System.Windows.Forms.SendKeys.Send("{TAB}")
    End Sub

    ''' <summary>
    ''' Same flow for the accounting date, which feeds the period checks in the save handler.
    ''' </summary>
    Private Sub dtpFecha_contable_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpFecha_contable.CloseUp
        txtFecha_contable.Text = Format(dtpFecha_contable.Value, "dd/MM/yyyy")
        ' Para automatizar el reemplazo de fechas de la liquidación IVA
        txtFecha_contable.Focus()
        System.Windows.Forms.SendKeys.Send("{TAB}")
    End Sub


    ''' <summary>
    ''' The menu item calls the toolbar handler with the same sender and arguments, so both entry
    ''' points behave alike.
    ''' </summary>
    Private Sub AgregarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AgregarToolStripMenuItem.Click
        NuevoToolStripButton_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Same forwarding for the modify option, which keeps menu and toolbar in step.
    ''' </summary>
    Private Sub ModificarImporteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModificarImporteToolStripMenuItem.Click
        ModificarToolStripButton_Click(sender, e)
    End Sub

End Class
