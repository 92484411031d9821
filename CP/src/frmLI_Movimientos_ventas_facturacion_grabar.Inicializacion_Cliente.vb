' Sets up an invoice entry form for sales. The constructor fills the lookup combo boxes from SQL
' Server tables and binds the items grid to an in-memory dataset. Load then takes one of two
' paths. When PARAMETRO_REGISTRO is nonzero, it reloads the stored invoice header, its items, its
' taxes and its associated vouchers, applying the voucher type's sign to every amount, and calls
' TOTALIZA. Otherwise it proposes the next voucher number from the last invoice stored for
' REGISTRO_CUIT. The customer search and MostrarContribuyente fill the customer fields, and the
' renglon counter numbers the item rows.
Imports System.Data.SqlClient
Imports GalteMex.mLI_TIPOS
Imports GalteMex

Partial Public Class frmLI_Movimientos_ventas_facturacion_grabar
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Public flag the caller can read once the form closes; it starts True, and none of the
    ''' methods here change it.
    ''' </summary>
    Public cancelado As Boolean = True

    ''' <summary>
    ''' Keyboard shortcuts: F12 runs the save click handler and Escape runs the cancel handler,
    ''' passing this key event's arguments through.
    ''' </summary>
    Private Sub frmLI_Movimientos_ventas_facturacion_grabar_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then
            cmdGrabar_Click(sender, e)

        ElseIf e.KeyCode = Keys.Escape Then
            cmdCancelar_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Holds the ITEMS table shown in the grid and the VENTAS_FACTURAS_IMPUESTOS table that Load
    ''' fills. The form-level bs below binds ITEMS; the constructor's local bs variables shadow it
    ''' only inside their Using blocks.
    ''' </summary>
    Dim dsLI_Movimientos_ventas_facturas As New DataSetLI_Movimientos_ventas_facturas
    Dim bs As New BindingSource

    Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Offers a blank entry and a fixed name as quick choices, while the combo still accepts
        ' any typed name.
        txtNombre.Items.Add("")
        txtNombre.Items.Add("CONSUMIDOR FINAL")
        txtNombre.SelectedItem = 0

        ' Shows totals with digit grouping and two decimals; for example, 1234567.5 displays as
        ' 1,234,567.50 under a culture that groups with commas.
        dgcImporte_total.DefaultCellStyle.Format = "###,###,##0.00"

        ' The SQL pads the TIPO_AFIP code to three digits in front of the description, so code 6
        ' gives "006 - " followed by its description. Sorting on DESCRIPCION therefore orders the
        ' list by that padded code. Selecting value -1 at the end leaves the combo with no chosen
        ' type.
        Using da As New SqlClient.SqlDataAdapter("SELECT TIPO, RIGHT('000' + LTRIM(STR(TIPO_AFIP)), 3) + ' - ' + DESCRIPCION AS DESCRIPCION, TIPO_AFIP FROM LI_TIPOS_COMPROBANTE", CADENA_CONEXION_SQLSERVER)
            Dim dt As New DataTable
            da.Fill(dt)
            Dim bs As New BindingSource
            bs.DataSource = dt
            txtDescripcion_tipo_comprobante.ValueMember = "TIPO"
            txtDescripcion_tipo_comprobante.DisplayMember = "DESCRIPCION"
            txtDescripcion_tipo_comprobante.DataSource = bs
            bs.Sort = "DESCRIPCION"
            txtDescripcion_tipo_comprobante.SelectedValue = -1
        End Using

        Using da As New SqlClient.SqlDataAdapter("SELECT TIPO, DESCRIPCION FROM LI_TIPOS_CONCEPTO_FE", CADENA_CONEXION_SQLSERVER)
            Dim dt As New DataTable
            da.Fill(dt)
            ' Appends an empty row so that no concept can be chosen. A null TIPO sorts first in an
            ' ascending DataView sort, so index 0 is that blank row. Its DBNull value then makes
            ' txtConcepto_SelectedIndexChanged keep the date fields disabled.
            dt.Rows.Add(dt.NewRow)
            Dim bs As New BindingSource
            bs.DataSource = dt
            txtConcepto.ValueMember = "TIPO"
            txtConcepto.DisplayMember = "DESCRIPCION"
            bs.Sort = "TIPO"
            txtConcepto.DataSource = bs
            txtConcepto.SelectedIndex = 0
        End Using

        ' Document types are bound with nothing selected, so MostrarContribuyente needs the user
        ' or the search to pick one first.
        Using da As New SqlClient.SqlDataAdapter("SELECT TIPO, DESCRIPCION FROM LI_TIPOS_DOCUMENTO ORDER BY TIPO", CADENA_CONEXION_SQLSERVER)
            Dim dt As New DataTable

            da.Fill(dt)

            Dim bs As New BindingSource

            bs.DataSource = dt

            txtTipo_documento.DataSource = bs
            txtTipo_documento.ValueMember = "TIPO"
            txtTipo_documento.DisplayMember = "DESCRIPCION"
            bs.Sort = "TIPO"
            txtTipo_documento.SelectedIndex = -1
        End Using

        ' VAT conditions sorted by TIPO, with the lowest code selected by default.
        Using da As New SqlClient.SqlDataAdapter("SELECT TIPO, DESCRIPCION FROM LI_TIPOS_CONDICION_IVA", CADENA_CONEXION_SQLSERVER)
            Dim dt As New DataTable
            da.Fill(dt)
            Dim bs As New BindingSource
            bs.DataSource = dt
            txtTipo_condicion_iva.DataSource = bs
            txtTipo_condicion_iva.ValueMember = "TIPO"
            txtTipo_condicion_iva.DisplayMember = "DESCRIPCION"
            bs.Sort = "TIPO"
            txtTipo_condicion_iva.SelectedIndex = 0
        End Using

        ' Sale conditions get no explicit selection, so the combo keeps whatever row binding
        ' leaves current.
        Using da As New SqlClient.SqlDataAdapter("SELECT TIPO, DESCRIPCION FROM LI_TIPOS_CONDICION_VENTA", CADENA_CONEXION_SQLSERVER)
            Dim dt As New DataTable
            da.Fill(dt)
            Dim bs As New BindingSource
            bs.DataSource = dt
            txtCondicion_venta.DataSource = bs
            txtCondicion_venta.ValueMember = "TIPO"
            txtCondicion_venta.DisplayMember = "DESCRIPCION"
            bs.Sort = "TIPO"
        End Using

        ' Provinces get a blank row that sorts first by NOMBRE. Setting SelectedValue to DBNull
        ' selects that blank, so "no province" is the default.
        Using daLocalidad As New SqlClient.SqlDataAdapter("SELECT CODIGO, NOMBRE FROM LI_TIPOS_PROVINCIA ORDER BY NOMBRE", CADENA_CONEXION_SQLSERVER)
            Dim dtLocalidad As New DataTable
            daLocalidad.Fill(dtLocalidad)

            Dim drLocalidadPrimera As DataRow
            drLocalidadPrimera = dtLocalidad.NewRow
            dtLocalidad.Rows.Add(drLocalidadPrimera)

            Dim bsLocalidad As New BindingSource
            bsLocalidad.DataSource = dtLocalidad
            bsLocalidad.Sort = "NOMBRE"
            txtCodigo_jurisdiccion.DataSource = bsLocalidad
            txtCodigo_jurisdiccion.ValueMember = "CODIGO"
            txtCodigo_jurisdiccion.DisplayMember = "NOMBRE"
            txtCodigo_jurisdiccion.SelectedValue = DBNull.Value
        End Using


        ' With AutoGenerateColumns off, the grid shows only its designer columns, fed from ITEMS
        ' through the form-level BindingSource.
        bs.DataSource = dsLI_Movimientos_ventas_facturas.ITEMS

        dg.AutoGenerateColumns = False
        dg.DataSource = bs

    End Sub

    Dim dsVENTAS_FACTURAS As New DataSetLI_VENTAS_FACTURAS


    Private Sub frmLI_Movimientos_ventas_facturacion_grabar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Every amount box starts at 0.00, so a new invoice shows zeros until items are totalled.
        txtImporte_gravado.Text = Format(0, "###,###,##0.00")
        txtImporte_exento.Text = Format(0, "###,###,##0.00")
        txtImporte_no_gravado.Text = Format(0, "###,###,##0.00")
        txtImporte_iva.Text = Format(0, "###,###,##0.00")
        txtImporte_percepcion_iva.Text = Format(0, "###,###,##0.00")
        txtImporte_percepcion_nacional.Text = Format(0, "###,###,##0.00")
        txtImporte_percepcion_iibb.Text = Format(0, "###,###,##0.00")
        txtImporte_percepcion_municipal.Text = Format(0, "###,###,##0.00")
        txtImporte_impuestos_internos.Text = Format(0, "###,###,##0.00")
        txtImporte_otros_tributos.Text = Format(0, "###,###,##0.00")
        txtImporte_total.Text = Format(0, "###,###,##0.00")


        ' Tooltips show only when the local configuration's TOOLTIP setting equals 1.
        ToolTip1.Active = oConfiguracionLocal.TOOLTIP = 1

        ' The service date fields start disabled; txtConcepto_SelectedIndexChanged enables them
        ' for service concepts.
        txtFecha_desde.Enabled = False
        txtFecha_hasta.Enabled = False
        txtFecha_vencimiento_pago.Enabled = False
        ' Prefills the active month and year and leaves the day blank for the user; month 3, for
        ' example, gives "  /03/" followed by the four-digit year.
        txtFecha.Text = "  /" & Format(LI_MES_ACTIVADO, "00") & "/" & Format(LI_ANIO_ACTIVADO, "0000")

        ' A nonzero PARAMETRO_REGISTRO selects an existing invoice, keyed by REGISTRO_CUIT plus
        ' REGISTRO, to be shown for editing instead of a new one.
        If PARAMETRO_REGISTRO <> 0 Then
            Using sqlcon As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                sqlcon.Open()
                Dim TOTAL_PESOS As Decimal
                Dim sqlSTR As String
                Dim signo As Integer

                sqlSTR = "SELECT * 
                                 FROM LI_VENTAS_FACTURAS 
                                 WHERE 
                                 REGISTRO_CUIT = " & REGISTRO_CUIT & " AND 
                                 REGISTRO = " & PARAMETRO_REGISTRO
                Using sqlcmd As New SqlCommand(sqlSTR, sqlcon)
                    Dim dr As SqlDataReader
                    dr = sqlcmd.ExecuteReader

                    dr.Read()

                    ' The voucher type's sign is applied to every stored amount loaded below, for
                    ' the header, the items and the taxes alike. With sign -1, a stored -121.00
                    ' displays as 121.00.
                    signo = oLI_TIPOS_COMPROBANTE.SELECT_SIGNO(dr("TIPO_COMPROBANTE"))
                    txtTipo_comprobante_afip.Text = oLI_TIPOS_COMPROBANTE.SELECT_TIPO_AFIP(dr("TIPO_COMPROBANTE")).ToString.Trim

                    ' A combo's SelectedValue finds a row only when the value's type matches the
                    ' bound column's, hence the explicit Short conversion.
                    txtDescripcion_tipo_comprobante.SelectedValue = CShort(dr("TIPO_COMPROBANTE"))

                    txtFecha.Text = Format(dr("FECHA"), "dd/MM/yyyy")
                    txtNumero1.Text = Format(dr("NUMERO1"), "00000")
                    txtNumero2.Text = Format(dr("NUMERO2"), "00000000")
                    txtNumero2_hasta.Text = Format(dr("NUMERO2_HASTA"), "00000000")

                    txtTipo_documento.SelectedValue = dr("TIPO_DOCUMENTO")
                    txtNumero_documento.Text = dr("numero_documento").ToString
                    txtNombre.Text = dr("nombre").ToString
                    txtTipo_condicion_iva.SelectedValue = dr("TIPO_CONDICION_IVA")

                    txtCodigo_jurisdiccion.SelectedValue = dr("codigo_provincia")

                    txtCondicion_venta.SelectedValue = dr("condicion_venta")
                    txtConcepto.SelectedValue = dr("tipo_concepto_fe")
                    ' The service period and payment due dates are optional; a null column leaves
                    ' its box empty.
                    If Not IsDBNull(dr("fecha_desde")) Then
                        txtFecha_desde.Text = Format(dr("fecha_desde"), "dd/MM/yyyy")
                    End If

                    If Not IsDBNull(dr("fecha_hasta")) Then
                        txtFecha_hasta.Text = Format(dr("fecha_hasta"), "dd/MM/yyyy")
                    End If

                    If Not IsDBNull(dr("fecha_vence")) Then
                        txtFecha_vencimiento_pago.Text = Format(dr("fecha_vence"), "dd/MM/yyyy")
                    End If

                    txtImporte_gravado.Text = Format(CDec(dr("importe_gravado")) * signo, "###,###,##0.00")
                    txtImporte_exento.Text = Format(CDec(dr("importe_exento")) * signo, "###,###,##0.00")
                    txtImporte_no_gravado.Text = Format(CDec(dr("importe_no_gravado")) * signo, "###,###,##0.00")
                    txtImporte_iva.Text = Format(CDec(dr("importe_iva")) * signo, "###,###,##0.00")
                    ' The VAT perception box shows the sum of two stored columns. For example,
                    ' 10.00 plus 2.50 shows as 12.50, then multiplied by the sign.
                    txtImporte_percepcion_iva.Text = Format((CDec(dr("importe_percepcion_iva")) + CDec(dr("importe_percepcion_iva_no_categorizado"))) * signo, "###,###,##0.00")
                    txtImporte_percepcion_nacional.Text = Format(CDec(dr("importe_percepcion_nacional")) * signo, "###,###,##0.00")
                    txtImporte_percepcion_iibb.Text = Format(CDec(dr("importe_percepcion_iibb")) * signo, "###,###,##0.00")
                    txtImporte_percepcion_municipal.Text = Format(CDec(dr("importe_percepcion_municipal")) * signo, "###,###,##0.00")
                    txtImporte_impuestos_internos.Text = Format(CDec(dr("importe_impuestos_internos")) * signo, "###,###,##0.00")
                    txtImporte_otros_tributos.Text = Format(CDec(dr("importe_otros_tributos")) * signo, "###,###,##0.00")
                    txtImporte_total.Text = Format(CDec(dr("importe_total")) * signo, "###,###,##0.00")

                    txtDescripcion.Text = dr("DESCRIPCION").ToString

                    chkAnulado.Checked = dr("ANULADO")

                    dr.Close()
                End Using

                Dim sqlSTRItems As String = "SELECT LI_VENTAS_FACTURAS_ITEMS.* FROM LI_VENTAS_FACTURAS_ITEMS WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND REGISTRO = " & PARAMETRO_REGISTRO

                Using sqldaItems As New SqlDataAdapter(sqlSTRItems, sqlcon)
                    Dim dtItems As New DataSetLI_VENTAS_FACTURAS.VENTAS_FACTURAS_ITEMSDataTable
                    sqldaItems.Fill(dtItems)
                    ' The sign is applied to the item amounts in memory before they are copied, so
                    ' the grid shows them with the same sign convention as the header.
                    For Each dr As DataSetLI_VENTAS_FACTURAS.VENTAS_FACTURAS_ITEMSRow In dtItems.Rows
                        dr.IMPORTE_GRAVADO = dr.IMPORTE_GRAVADO * signo
                        dr.IMPORTE_EXENTO = dr.IMPORTE_EXENTO * signo
                        dr.IMPORTE_NO_GRAVADO = dr.IMPORTE_NO_GRAVADO * signo
                        dr.IMPORTE_IVA = dr.IMPORTE_IVA * signo
                        dr.IMPORTE_TOTAL = dr.IMPORTE_TOTAL * signo
                    Next

                    ' Each stored item is copied into the form's ITEMS table. RENGLON is
                    ' renumbered from the shared renglon counter, so three items become rows 1, 2
                    ' and 3 whatever their stored numbers. Rows added later continue from 4.
                    For iItems As Integer = 0 To dtItems.Rows.Count - 1
                        Dim dr As DataSetLI_VENTAS_FACTURAS.VENTAS_FACTURAS_ITEMSRow

                        dr = dtItems.Rows(iItems)

                        Dim drNEW As DataSetLI_Movimientos_ventas_facturas.ITEMSRow = dsLI_Movimientos_ventas_facturas.ITEMS.NewITEMSRow
                        renglon += 1
                        drNEW.RENGLON = renglon

                        drNEW.CODIGO = dr.CODIGO
                        drNEW.DESCRIPCION = dr.DESCRIPCION

                        drNEW.TIPO_PORCENTAJE_IVA = dr.TIPO_PORCENTAJE_IVA
                        drNEW.PORCENTAJE_IVA = dr.PORCENTAJE_IVA
                        ' Only the VAT rate type is stored on the item, so its display text is
                        ' looked up here.
                        drNEW.DESCRIPCION_TIPO_PORCENTAJE_IVA = oLI_TIPOS_PORCENTAJE_IVA.SELECT_DESCRIPCION(dr.TIPO_PORCENTAJE_IVA)

                        drNEW.IMPORTE_GRAVADO = dr.IMPORTE_GRAVADO
                        drNEW.IMPORTE_EXENTO = dr.IMPORTE_EXENTO
                        drNEW.IMPORTE_NO_GRAVADO = dr.IMPORTE_NO_GRAVADO
                        drNEW.IMPORTE_IVA = dr.IMPORTE_IVA

                        drNEW.IMPORTE_TOTAL = dr.IMPORTE_TOTAL

                        drNEW.REGISTRO_ACTIVIDAD = dr.REGISTRO_ACTIVIDAD
                        drNEW.TIPO_DEBITO_FISCAL_IVA = dr.TIPO_DEBITO_FISCAL_IVA
                        drNEW.TIPO_TRATAMIENTO_FISCAL_CM = dr.TIPO_TRATAMIENTO_FISCAL_CM

                        dsLI_Movimientos_ventas_facturas.ITEMS.AddITEMSRow(drNEW)
                    Next
                End Using
                Dim sqlSTR_IMPUESTOS As String

                sqlSTR_IMPUESTOS = "SELECT * 
                                  FROM LI_VENTAS_FACTURAS_IMPUESTOS 
                                  WHERE 
                                  REGISTRO_CUIT = " & REGISTRO_CUIT & " AND 
                                  REGISTRO = " & PARAMETRO_REGISTRO &
                                  " ORDER BY RENGLON"

                ' The taxes are filled straight into the form dataset's table in RENGLON order,
                ' and then their base and amount get the same sign treatment as the header.
                Using sqldaIMPUESTOS As New SqlDataAdapter(sqlSTR_IMPUESTOS, CADENA_CONEXION_SQLSERVER)
                    Dim dtIMPUESTO As New DataTable

                    sqldaIMPUESTOS.Fill(dsLI_Movimientos_ventas_facturas.VENTAS_FACTURAS_IMPUESTOS)

                    For Each dr As DataSetLI_Movimientos_ventas_facturas.VENTAS_FACTURAS_IMPUESTOSRow In dsLI_Movimientos_ventas_facturas.VENTAS_FACTURAS_IMPUESTOS
                        dr.BASE_IMPONIBLE = dr.BASE_IMPONIBLE * signo
                        dr.IMPORTE = dr.IMPORTE * signo
                    Next
                End Using

                ' Associated vouchers are loaded with parameters into the dataset declared below,
                ' reusing the open connection.
                Using da As New SqlClient.SqlDataAdapter(oLI_VENTAS_FACTURAS_COMPROBANTES_ASOCIADOS.SQL & " WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND REGISTRO = @REGISTRO", sqlcon)
                    da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    da.SelectCommand.Parameters.AddWithValue("@REGISTRO", PARAMETRO_REGISTRO)
                    da.Fill(dsMovimientos_ventas_facturas_comprobantes_asociados.COMPROBANTES_ASOCIADOS)
                End Using

            End Using

            ' Totals are recomputed only after the items and taxes are in place. Exit Sub then
            ' skips the new-invoice numbering below.
            TOTALIZA()

            Exit Sub

        End If

        ' New invoice: reads the row with the highest REGISTRO for this CUIT to propose the same
        ' voucher type and point of sale, plus the next number. For example, a last NUMERO2_HASTA
        ' of 41 gives "00000042" in both number boxes. With no prior invoice, these fields stay
        ' empty.
        Using sqlcon As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            sqlcon.Open()
            Dim sqlSTR As String

            sqlSTR = "SELECT TOP 1 * 
                                 FROM LI_VENTAS_FACTURAS 
                                 WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " 
                                 ORDER BY REGISTRO DESC"
            Using sqlcmd As New SqlCommand(sqlSTR, sqlcon)
                Dim dr As SqlDataReader
                dr = sqlcmd.ExecuteReader

                If dr.Read Then
                    txtDescripcion_tipo_comprobante.SelectedValue = CShort(dr("TIPO_COMPROBANTE"))
                    txtNumero1.Text = Format(dr("NUMERO1"), "00000")
                    txtNumero2.Text = Format(CInt(dr("NUMERO2_HASTA")) + 1, "00000000")
                    txtNumero2_hasta.Text = Format(CInt(dr("NUMERO2_HASTA")) + 1, "00000000")
                End If

                dr.Close()
            End Using
        End Using

    End Sub

    ''' <summary>
    ''' These KeyPress handlers pass each key to the shared KeyPressed routine with the input mode
    ''' named by the enum member. The GotFocus handlers select all the text so that typing replaces
    ''' it.
    ''' </summary>
    Private Sub txtCondicion_iva_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTipo_condicion_iva.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtNombre_GotFocus(sender As Object, e As EventArgs) Handles txtNombre.GotFocus
        txtNombre.SelectAll()
    End Sub

    Private Sub txtNombre_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNombre.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtNumero_documento_GotFocus(sender As Object, e As EventArgs) Handles txtNumero_documento.GotFocus
        txtNumero_documento.SelectAll()

    End Sub

    Private Sub txtNumero_documento_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNumero_documento.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtTipo_documento_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTipo_documento.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtCondicion_venta_KeyPress1(sender As Object, e As KeyPressEventArgs) Handles txtCondicion_venta.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtConcepto_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtConcepto.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    ''' <summary>
    ''' Runs during data binding as well as on user changes. SelectedValue can be Nothing before
    ''' ValueMember takes effect, and DBNull for the blank row. Either way the dates stay as they
    ''' are or get disabled. Only the Servicios and ProductoServicios concepts enable the three
    ''' service date fields.
    ''' </summary>
    Private Sub txtConcepto_SelectedIndexChanged(sender As Object, e As EventArgs) Handles txtConcepto.SelectedIndexChanged
        If txtConcepto.SelectedValue Is Nothing Then
            Exit Sub
        End If
        If txtConcepto.SelectedValue Is DBNull.Value Then
            txtFecha_desde.Enabled = False
            txtFecha_hasta.Enabled = False
            txtFecha_vencimiento_pago.Enabled = False
            Exit Sub
        End If

        If DirectCast(txtConcepto.SelectedValue, LI_TiposConceptoFEENUM) = LI_TiposConceptoFEENUM.Servicios Or DirectCast(txtConcepto.SelectedValue, LI_TiposConceptoFEENUM) = LI_TiposConceptoFEENUM.ProductoServicios Then
            txtFecha_desde.Enabled = True
            txtFecha_hasta.Enabled = True
            txtFecha_vencimiento_pago.Enabled = True
        Else
            txtFecha_desde.Enabled = False
            txtFecha_hasta.Enabled = False
            txtFecha_vencimiento_pago.Enabled = False

        End If

    End Sub

    Private Sub txtFecha_desde_GotFocus(sender As Object, e As EventArgs) Handles txtFecha_desde.GotFocus
        txtFecha_desde.SelectAll()
    End Sub

    Private Sub txtFecha_hasta_GotFocus(sender As Object, e As EventArgs) Handles txtFecha_hasta.GotFocus
        txtFecha_hasta.SelectAll()
    End Sub

    Private Sub txtFecha_vencimiento_pago_GotFocus(sender As Object, e As EventArgs) Handles txtFecha_vencimiento_pago.GotFocus
        txtFecha_vencimiento_pago.SelectAll()
    End Sub

    Private Sub txtFecha_desde_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFecha_desde.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtFecha_hasta_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFecha_hasta.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtFecha_vencimiento_pago_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFecha_vencimiento_pago.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub
    ''' <summary>
    ''' Looks up the person by document type and number and copies the name, VAT condition and
    ''' province when a match exists. When nothing matches, the fields are left untouched. A
    ''' document type must be selected first, because its SelectedValue is converted to text.
    ''' </summary>
    Private Sub MostrarContribuyente()
        Using sqlcon As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            sqlcon.Open()
            Using sqlcmd As New SqlCommand("SELECT * FROM LI_TABLA_PERSONAS WHERE TIPO_DOCUMENTO = @TIPO_DOCUMENTO AND NUMERO_DOCUMENTO = @NUMERO_DOCUMENTO", sqlcon)
                sqlcmd.Parameters.AddWithValue("@TIPO_DOCUMENTO", txtTipo_documento.SelectedValue.ToString)
                sqlcmd.Parameters.AddWithValue("@NUMERO_DOCUMENTO", txtNumero_documento.Text)
                Dim dr As SqlDataReader
                dr = sqlcmd.ExecuteReader
                If dr.Read Then
                    txtNombre.Text = dr("nombre").ToString
                    txtTipo_condicion_iva.SelectedValue = dr("TIPO_CONDICION_IVA")
                    txtCodigo_jurisdiccion.SelectedValue = dr("CODIGO_PROVINCIA")
                End If
                dr.Close()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' A value of 0 means nothing was chosen; the value changes only if BuscarContribuyenteFacil
    ''' sets it through its argument. The returned key is used to fetch the document type and
    ''' number, and then MostrarContribuyente fills the rest.
    ''' </summary>
    Private Sub cmdBuscarCliente_Click(sender As Object, e As EventArgs) Handles cmdBuscarCliente.Click
        Dim LI_tipo_documento As Integer
        BuscarContribuyenteFacil(LI_tipo_documento)

        If LI_tipo_documento <> 0 Then
            txtTipo_documento.SelectedValue = oLI_TABLA_PERSONAS.SELECT_TIPO_DOCUMENTO(LI_tipo_documento)
            txtNumero_documento.Text = oLI_TABLA_PERSONAS.SELECT_NUMERO_DOCUMENTO(LI_tipo_documento)
            MostrarContribuyente()
            ' Focusing the document type combo and sending TAB moves focus on to the next control
            ' in tab order.
            txtTipo_documento.Focus()
            SendKeys.Send("{TAB}")

        End If

    End Sub

    ''' <summary>
    ''' Shared line counter: Load's item copy increments it, and RENGLON numbers continue from its
    ''' last value.
    ''' </summary>
    Dim renglon As Short = 0
    Dim SUMA_IMPORTE_DESCUENTO As Decimal = 0

    ''' <summary>
    ''' Filled by Load with the vouchers associated with an existing invoice.
    ''' </summary>
    Dim dsMovimientos_ventas_facturas_comprobantes_asociados As New DataSetCP_Movimientos_ventas_facturas_comprobantes_asociados

    ''' <summary>
    ''' As a field initializer, this query runs while the form is constructed, using whatever
    ''' REGISTRO_CUIT holds at that moment.
    ''' </summary>
    Dim drowTABLA_CUITS As DataRow = oTABLA_CUIT.SELECT_ALL(REGISTRO_CUIT)

End Class
