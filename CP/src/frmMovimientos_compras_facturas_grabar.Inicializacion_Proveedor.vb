' Fills the lookup combo boxes once when the form is built, then on load either prepares an empty
' entry or reloads a saved purchase invoice for editing. For a saved invoice it reads the header,
' the item lines and the tax lines from SQL Server, keyed by REGISTRO_CUIT and PARAMETRO_REGISTRO.
' Stored amounts are multiplied by the voucher type's sign before they are shown. Item lines are
' copied into the form's typed dataset, which bsITEMS exposes to the grid. The combos must be
' bound in the constructor before Load assigns their SelectedValue, and TOTALIZA runs only after
' items and taxes are both loaded.
Imports System.Data.SqlClient
Imports GalteMex

Partial Public Class frmMovimientos_compras_facturas_grabar
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Public so code holding the form can read it after it closes; it starts as True.
    ''' </summary>
    Public CANCELADO As Boolean = True

    Dim fe_numero_comprobante As Long = 0
    Dim registro_enviando_fe As Long = 0

    ''' <summary>
    ''' True only while the constructor is binding the combo boxes; it becomes False once binding
    ''' and grid setup begin.
    ''' </summary>
    Dim flag_new As Boolean = True
    ''' <summary>
    ''' Typed dataset owned by this form: ITEMS holds the grid lines and COMPRAS_FACTURAS_IMPUESTOS
    ''' holds the tax lines of the invoice being edited.
    ''' </summary>
    Dim dsLI_Movimientos_compras_facturas As New DataSetLI_Movimientos_compras_facturas
    Dim bsITEMS As New BindingSource
    Dim renglon As Integer = 0
    'El corredor
    Dim DENOMINACION_CORREDOR As String = ""
    ''' <summary>
    ''' The broker fields are kept only in memory. In this code they are filled from the saved
    ''' header and are not bound to any control.
    ''' </summary>
    Dim CUIT_CORREDOR As String = ""
    Dim IMPORTE_IVA_COMISION As Decimal = 0
    ''' <summary>
    ''' Binds the five lookup combos over one open connection, then sets the grid's number formats
    ''' and binds the grid to the ITEMS table.
    ''' </summary>
    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Inicializar cualquier elemento necesario después de InitializeComponent().
        'Le pasamos los tipos de comprobante
        Using oSQLCon As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            oSQLCon.Open()

            ' Builds the display text as the AFIP code padded to three digits, a dash, and the
            ' description. For TIPO_AFIP 1, STR gives a right-aligned '1', LTRIM strips the
            ' padding, '000' + '1' = '0001', and RIGHT keeps '001'.
            Using oSQLDataAdapter As New SqlDataAdapter("SELECT TIPO, RIGHT('000' + LTRIM(STR(TIPO_AFIP)), 3) + ' - ' + DESCRIPCION AS DESCRIPCION, TIPO_AFIP FROM LI_TIPOS_COMPROBANTE", oSQLCon)
                Dim oDataTable As New DataTable
                oSQLDataAdapter.Fill(oDataTable)

                Dim oBindingSource As New BindingSource
                oBindingSource.DataSource = oDataTable

                txtDescripcion_tipo_comprobante.ValueMember = "TIPO"
                txtDescripcion_tipo_comprobante.DisplayMember = "DESCRIPCION"
                txtDescripcion_tipo_comprobante.DataSource = oBindingSource

                ' Because the padded AFIP code leads the text, sorting by DESCRIPCION orders the
                ' list by that code.
                oBindingSource.Sort = "DESCRIPCION"

                ' Assigning a value that matches no row leaves the combo with nothing selected,
                ' unless some TIPO is -1.
                txtDescripcion_tipo_comprobante.SelectedValue = -1

            End Using

            Using oSQLDataAdapter As New SqlDataAdapter("SELECT TIPO, DESCRIPCION FROM LI_TIPOS_DOCUMENTO ORDER BY TIPO", oSQLCon)

                Dim oDataTable As New DataTable

                oSQLDataAdapter.Fill(oDataTable)

                txtTipo_documento.DataSource = oDataTable
                txtTipo_documento.ValueMember = "TIPO"
                txtTipo_documento.DisplayMember = "DESCRIPCION"

                txtTipo_documento.SelectedIndex = -1

            End Using

            'Le pasamos los tipos de condición de IVA
            Using oSQLDataAdapter As New SqlDataAdapter("SELECT TIPO, DESCRIPCION FROM LI_TIPOS_CONDICION_IVA", oSQLCon)

                Dim oDataTable As New DataTable

                oSQLDataAdapter.Fill(oDataTable)

                Dim oBindingSource As New BindingSource
                oBindingSource.DataSource = oDataTable

                ' The IVA conditions are listed by their code, not alphabetically.
                oBindingSource.Sort = "TIPO"

                txtTipo_condicion_iva.ValueMember = "TIPO"
                txtTipo_condicion_iva.DisplayMember = "DESCRIPCION"

                txtTipo_condicion_iva.DataSource = oBindingSource
                txtTipo_condicion_iva.SelectedIndex = -1

            End Using

            'Le pasamos los tipos de condición de venta
            Using oSQLDataadapter As New SqlDataAdapter("SELECT TIPO, DESCRIPCION FROM LI_TIPOS_CONDICION_VENTA", oSQLCon)

                Dim oDataTable As New DataTable
                oSQLDataadapter.Fill(oDataTable)

                Dim oBindingSource As New BindingSource

                oBindingSource.DataSource = oDataTable

                txtCondicion_venta.DataSource = oBindingSource

                txtCondicion_venta.ValueMember = "TIPO"
                txtCondicion_venta.DisplayMember = "DESCRIPCION"

                ' Unlike the other combos, this one is not reset to -1, so it keeps whichever row
                ' binding made current.
                oBindingSource.Sort = "TIPO"

            End Using

            'Le pasamos las provincias
            Using odt As New SqlDataAdapter("SELECT CODIGO, NOMBRE FROM LI_TIPOS_PROVINCIA ORDER BY NOMBRE", oSQLCon)

                Dim dt As New DataTable

                odt.Fill(dt)

                Dim obs As New BindingSource
                obs.DataSource = dt

                ' The query already orders by NOMBRE; the BindingSource sort keeps the same order
                ' in the view.
                obs.Sort = "NOMBRE"

                txtCodigo_jurisdiccion.DataSource = obs
                txtCodigo_jurisdiccion.ValueMember = "CODIGO"
                txtCodigo_jurisdiccion.DisplayMember = "NOMBRE"

                txtCodigo_jurisdiccion.SelectedIndex = -1

            End Using

        End Using

        flag_new = False

        ' Shows grid amounts with group separators and two decimals, for example 1234567.5 as
        ' 1,234,567.50 with the current culture's separator symbols.
        dgcImporte_gravado.DefaultCellStyle.Format = "###,###,##0.00"
        dgcImporte_exento.DefaultCellStyle.Format = "###,###,##0.00"
        dgcImporte_no_gravado.DefaultCellStyle.Format = "###,###,##0.00"
        dgcImporte_iva.DefaultCellStyle.Format = "###,###,##0.00"
        dgcImporte_total.DefaultCellStyle.Format = "###,###,##0.00"

        bsITEMS.DataSource = dsLI_Movimientos_compras_facturas.ITEMS
        ' With auto-generation off, only the designer's columns appear, and each must point at an
        ' ITEMS column by name.
        dg.AutoGenerateColumns = False
        dg.DataSource = bsITEMS

    End Sub

    ''' <summary>
    ''' Resets every amount box to a formatted zero, so the totals start from a known value before
    ''' any saved data is loaded.
    ''' </summary>
    Private Sub frmMovimientos_compras_facturas_grabar_Load(sender As Object, e As EventArgs) Handles Me.Load

        txtImporte_gravado.Text = Format(0, "###,###,##0.00")
        txtImporte_exento.Text = Format(0, "###,###,##0.00")
        txtImporte_no_gravado.Text = Format(0, "###,###,##0.00")
        txtImporte_iva.Text = Format(0, "###,###,##0.00")
        txtImporte_iva_computable.Text = Format(0, "###,###,##0.00")
        txtImporte_percepcion_iva.Text = Format(0, "###,###,##0.00")
        txtImporte_percepcion_nacional.Text = Format(0, "###,###,##0.00")
        txtImporte_percepcion_iibb.Text = Format(0, "###,###,##0.00")
        txtImporte_percepcion_municipal.Text = Format(0, "###,###,##0.00")
        txtImporte_impuestos_internos.Text = Format(0, "###,###,##0.00")
        txtImporte_pago_a_cuenta_iva.Text = Format(0, "###,###,##0.00")
        txtImporte_otros_tributos.Text = Format(0, "###,###,##0.00")
        txtImporte_total.Text = Format(0, "###,###,##0.00")

        ' Leaves the day blank and fills in the two-digit active month and the four-digit active
        ' year, so the user types only the day.
        txtFecha.Text = "  " & "/" & Format(LI_MES_ACTIVADO, "00") & "/" & Format(LI_ANIO_ACTIVADO, "0000")

        ' A nonzero PARAMETRO_REGISTRO means an existing invoice is being edited; zero leaves the
        ' form as a new, empty entry.
        If PARAMETRO_REGISTRO <> 0 Then
            'Leemos el registro original
            Dim signo_comprobante As Integer

            'Leemos los datos del comprobante: encabezado
            Using oSQLCon As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                oSQLCon.Open()

                Dim oSQLCmp As String = "SELECT * FROM LI_COMPRAS_FACTURAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND REGISTRO = @REGISTRO"

                Using oSQLCommand As New SqlCommand(oSQLCmp, oSQLCon)
                    oSQLCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    oSQLCommand.Parameters.AddWithValue("@REGISTRO", PARAMETRO_REGISTRO)
                    Dim oSQLReader As SqlDataReader = oSQLCommand.ExecuteReader
                    ' Moves to the single header row for this key, and every field below is read
                    ' from that row.
                    oSQLReader.Read()

                    ' The combo is selected by the internal TIPO, while the separate text box
                    ' shows that type's AFIP code from the lookup.
                    txtTipo_comprobante_afip.Text = oLI_TIPOS_COMPROBANTE.SELECT_TIPO_AFIP(CShort(oSQLReader.Item("TIPO_COMPROBANTE"))).ToString.Trim
                    txtDescripcion_tipo_comprobante.SelectedValue = CShort(oSQLReader.Item("TIPO_COMPROBANTE"))

                    txtFecha.Text = Format(oSQLReader.Item("fecha"), "dd/MM/yyyy")
                    txtFecha_contable.Text = Format(oSQLReader.Item("fecha_contable"), "dd/MM/yyyy")

                    ' Pads the point of sale to five digits and the number to eight, so 12 shows
                    ' as 00012 and 345 as 00000345.
                    txtNumero1.Text = Format(oSQLReader.Item("numero1"), "00000")
                    txtNumero2.Text = Format(oSQLReader.Item("numero2"), "00000000")

                    txtTipo_documento.SelectedValue = oSQLReader.Item("tipo_documento")
                    txtNumero_documento.Text = oSQLReader.Item("numero_documento").ToString
                    txtNombre.Text = oSQLReader.Item("nombre").ToString

                    txtTipo_condicion_iva.SelectedValue = oSQLReader.Item("TIPO_CONDICION_IVA")
                    txtCodigo_jurisdiccion.SelectedValue = oSQLReader.Item("codigo_jurisdiccion")
                    txtNumero_inscripto_iibb.Text = oSQLReader.Item("NUMERO_INSCRIPTO_IIBB").ToString

                    txtCondicion_venta.SelectedValue = oSQLReader.Item("condicion_venta")

                    txtCodigo_regimen_percepcion_iva.Text = oSQLReader.Item("CODIGO_REGIMEN_PERCEPCION_IVA").ToString

                    DENOMINACION_CORREDOR = oSQLReader.Item("DENOMINACION_CORREDOR").ToString
                    CUIT_CORREDOR = oSQLReader.Item("CUIT_CORREDOR").ToString
                    ' This column must not be null, because DBNull cannot convert to Decimal.
                    IMPORTE_IVA_COMISION = oSQLReader.Item("IMPORTE_IVA_COMISION")

                    ' The voucher type's sign is applied to every amount loaded below. For
                    ' example, a sign of -1 turns a stored 150 into -150.00.
                    signo_comprobante = oLI_TIPOS_COMPROBANTE.SELECT_SIGNO(CShort(oSQLReader.Item("tipo_comprobante")))

                    txtImporte_percepcion_iva.Text = Format(Decimal.Multiply(signo_comprobante, oSQLReader.Item("importe_percepcion_iva")), "###,###,##0.00")
                    txtImporte_percepcion_nacional.Text = Format(Decimal.Multiply(signo_comprobante, oSQLReader.Item("importe_percepcion_nacional")), "###,###,##0.00")
                    txtImporte_percepcion_iibb.Text = Format(Decimal.Multiply(signo_comprobante, oSQLReader.Item("importe_percepcion_iibb")), "###,###,##0.00")
                    txtImporte_percepcion_municipal.Text = Format(Decimal.Multiply(signo_comprobante, oSQLReader.Item("importe_percepcion_municipal")), "###,###,##0.00")
                    txtImporte_impuestos_internos.Text = Format(Decimal.Multiply(signo_comprobante, oSQLReader.Item("importe_impuestos_internos")), "###,###,##0.00")
                    txtImporte_pago_a_cuenta_iva.Text = Format(Decimal.Multiply(signo_comprobante, oSQLReader.Item("importe_pago_a_cuenta_iva")), "###,###,##0.00")

                    ' The operands are in the other order from the lines above, but the product is
                    ' the same.
                    txtImporte_otros_tributos.Text = Format(Decimal.Multiply(oSQLReader.Item("importe_otros_tributos"), signo_comprobante), "###,###,##0.00")


                    txtDescripcion.Text = oSQLReader.Item("DESCRIPCION").ToString

                    ' ANULADO must be a non-null bit, because it is assigned directly to Checked.
                    chkAnulado.Checked = oSQLReader.Item("ANULADO")

                    ' The reader must be closed here, because the item query below reuses the same
                    ' connection.
                    oSQLReader.Close()
                End Using


                Dim oSQLCmp1 As String = "SELECT * FROM LI_COMPRAS_FACTURAS_ITEMS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND REGISTRO = @REGISTRO"

                Using odt As New SqlDataAdapter(oSQLCmp1, oSQLCon)
                    odt.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    odt.SelectCommand.Parameters.AddWithValue("@REGISTRO", PARAMETRO_REGISTRO)

                    ' Items are first read into the saved-invoice table type and then copied row
                    ' by row into the form's ITEMS table. The copy adds the IVA rate description
                    ' and applies the sign.
                    Dim dt As New DataSetLI_COMPRAS_FACTURAS.COMPRAS_FACTURAS_ITEMSDataTable

                    odt.Fill(dt)

                    For i As Integer = 0 To dt.Rows.Count - 1

                        ' Lines are numbered 1..n in the order the server returns them, because
                        ' the item query has no ORDER BY.
                        renglon += 1

                        Dim dr As DataSetLI_COMPRAS_FACTURAS.COMPRAS_FACTURAS_ITEMSRow = dt.Rows(i)
                        Dim drNew As DataSetLI_Movimientos_compras_facturas.ITEMSRow = dsLI_Movimientos_compras_facturas.ITEMS.NewITEMSRow

                        drNew.CODIGO = dr.CODIGO
                        drNew.DESCRIPCION = dr.DESCRIPCION
                        drNew.TIPO_PORCENTAJE_IVA = dr.TIPO_PORCENTAJE_IVA

                        ' The rate description is looked up from the rate type, since the copy
                        ' takes it from no stored column.
                        drNew.DESCRIPCION_TIPO_PORCENTAJE_IVA = oLI_TIPOS_PORCENTAJE_IVA.SELECT_DESCRIPCION(dr.TIPO_PORCENTAJE_IVA)
                        drNew.PORCENTAJE_IVA = dr.PORCENTAJE_IVA
                        drNew.IMPORTE_GRAVADO = Decimal.Multiply(dr.IMPORTE_GRAVADO, signo_comprobante)
                        drNew.IMPORTE_NO_GRAVADO = Decimal.Multiply(dr.IMPORTE_NO_GRAVADO, signo_comprobante)
                        drNew.IMPORTE_EXENTO = Decimal.Multiply(dr.IMPORTE_EXENTO, signo_comprobante)
                        drNew.IMPORTE_IVA = Decimal.Multiply(dr.IMPORTE_IVA, signo_comprobante)
                        drNew.IMPORTE_IVA_COMPUTABLE = Decimal.Multiply(dr.IMPORTE_IVA_COMPUTABLE, signo_comprobante)
                        drNew.IMPORTE_TOTAL = Decimal.Multiply(dr.IMPORTE_TOTAL, signo_comprobante)
                        drNew.TIPO_CREDITO_FISCAL_IVA = dr.TIPO_CREDITO_FISCAL_IVA

                        drNew.RENGLON = renglon

                        dsLI_Movimientos_compras_facturas.ITEMS.Rows.Add(drNew)

                    Next i

                End Using

            End Using

            'Leemos los datos del comprobante: impuestos
            Dim oSQLCmp2 As String = "SELECT * 
                               FROM LI_COMPRAS_FACTURAS_IMPUESTOS 
                               WHERE 
                               REGISTRO_CUIT = @REGISTRO_CUIT AND 
                               REGISTRO = @REGISTRO ORDER BY RENGLON"

            ' Given a connection string, the adapter opens and closes its own connection for the
            ' Fill. The tax rows go straight into the form's table, ordered by RENGLON.
            Using oSqlDataAdapter As New SqlDataAdapter(oSQLCmp2, CADENA_CONEXION_SQLSERVER)
                oSqlDataAdapter.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                oSqlDataAdapter.SelectCommand.Parameters.AddWithValue("@REGISTRO", PARAMETRO_REGISTRO)
                oSqlDataAdapter.Fill(dsLI_Movimientos_compras_facturas.COMPRAS_FACTURAS_IMPUESTOS)

                For Each oRow As DataSetLI_Movimientos_compras_facturas.COMPRAS_FACTURAS_IMPUESTOSRow In dsLI_Movimientos_compras_facturas.COMPRAS_FACTURAS_IMPUESTOS
                    ' The sign is applied in place after Fill, which leaves these rows in the
                    ' Modified state.
                    oRow.IMPORTE = Decimal.Multiply(oRow.IMPORTE, signo_comprobante)
                Next

            End Using

            'Actualizamos todos los calculos
            TOTALIZA()

        End If

        ' With None, clicking Cancel does not close the dialog by itself, so closing is left to
        ' its Click handler.
        cmdCancelar.DialogResult = Windows.Forms.DialogResult.None

    End Sub

    ''' <summary>
    ''' Without Ctrl, F12 calls the save handler and Escape calls the cancel handler. With Ctrl, F1
    ''' calls CompraDeCombustibleToolStripMenuItem_Click. The KeyEventArgs is passed on as plain
    ''' EventArgs.
    ''' </summary>
    Private Sub frmMovimientos_compras_facturas_grabar_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        If e.Control = False Then

            Select Case e.KeyCode

                Case Keys.F12

                    cmdGrabar_Click(sender, e)

                Case Keys.Escape

                    cmdCancelar_Click(sender, e)

            End Select

        Else

            Select Case e.KeyCode

                Case Keys.F1

                    CompraDeCombustibleToolStripMenuItem_Click(sender, e)

            End Select

        End If

    End Sub

    ''' <summary>
    ''' Despite its name, this handles the IVA condition combo, and its keystrokes go through the
    ''' shared KeyPressed filter in Otros mode.
    ''' </summary>
    Private Sub txtCondicion_iva_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTipo_condicion_iva.KeyPress

        KeyPressed(e, KeyPressedEnum.Otros)

    End Sub

    ''' <summary>
    ''' Selecting all text on focus means typing replaces the current value instead of appending to
    ''' it.
    ''' </summary>
    Private Sub txtNombre_GotFocus(sender As Object, e As EventArgs) Handles txtNombre.GotFocus

        txtNombre.SelectAll()

    End Sub

    Private Sub txtNombre_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNombre.KeyPress

        ' Keystrokes in the name box go through KeyPressed in Mayusculas mode.
        KeyPressed(e, KeyPressedEnum.Mayusculas)

    End Sub

    Private Sub txtNumero_documento_GotFocus(sender As Object, e As EventArgs) Handles txtNumero_documento.GotFocus

        txtNumero_documento.SelectAll()

    End Sub

    Private Sub txtNumero_documento_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNumero_documento.KeyPress

        KeyPressed(e, KeyPressedEnum.Otros)

    End Sub

    Private Sub txtCondicion_venta_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCondicion_venta.KeyPress

        KeyPressed(e, KeyPressedEnum.Otros)

    End Sub

    ''' <summary>
    ''' Clears only the supplier identity, tax and jurisdiction fields. Document type, invoice
    ''' number, date, amounts and grid lines are left as they are.
    ''' </summary>
    Private Sub LimpiarPantalla()

        txtNumero_documento.Text = ""
        txtNombre.Text = ""

        txtTipo_condicion_iva.SelectedIndex = -1
        txtCondicion_venta.SelectedIndex = -1

        txtCodigo_jurisdiccion.SelectedIndex = -1

        txtNumero_inscripto_iibb.Text = ""

    End Sub

End Class
