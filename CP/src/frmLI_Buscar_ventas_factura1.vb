' Search dialog that collects filter criteria for sales invoices and turns them into a SQL
' condition over LI_VENTAS_FACTURAS. The constructor fills five lookup lists from LI_TIPOS_*
' tables, each with an extra blank entry selected first, so no list filters by default. Accepting
' (button or F12) validates the numeric and date boxes, then appends one " AND ..." clause per
' filled field, strips the leading AND or falls back to CONST_WHERE_NULO, stores the text in
' SQL_WHERE, sets cancelado to False and hides. Cancel only sets cancelado to True and hides, so
' the two public fields carry the form's result.
Imports System.Data.SqlClient
Imports GalteMex

Public Class frmLI_Buscar_ventas_factura1

    ''' <summary>
    ''' Starts True and only a successful accept sets it False, so a dialog dismissed any other way
    ''' reads as cancelled.
    ''' </summary>
    Public cancelado As Boolean = True
    ''' <summary>
    ''' Condition text without the WHERE keyword; it is reset to empty at the start of each build,
    ''' so clauses from an earlier search never carry over.
    ''' </summary>
    Public SQL_WHERE As String = ""

    Public Sub New()
        Me.InitializeComponent()
        ' One connection serves all five lookup queries; the Using blocks close it and dispose
        ' each adapter even when a query throws.
        Using cn As New SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using da As New SqlDataAdapter("SELECT TIPO, DESCRIPCION FROM LI_TIPOS_COMPROBANTE", cn)
                Dim dt As New DataTable
                da.Fill(dt)
                ' The added row holds DBNull in TIPO and DESCRIPCION; an ascending sort on TIPO
                ' puts nulls first, so SelectedIndex 0 picks this blank row and cmdAceptar_Click
                ' reads its DBNull value as "no filter".
                Dim dr As DataRow = dt.NewRow
                dt.Rows.Add(dr)
                Dim bs As New BindingSource()
                bs.DataSource = dt
                bs.Sort = "TIPO"
                Me.txtTipo_comprobante.DataSource = bs
                Me.txtTipo_comprobante.ValueMember = "TIPO"
                Me.txtTipo_comprobante.DisplayMember = "DESCRIPCION"
                Me.txtTipo_comprobante.SelectedIndex = 0
            End Using

            ' Same blank-row pattern as above; each list gets its own DataTable and BindingSource,
            ' so changing one selection never moves another list.
            Using da As New SqlDataAdapter("SELECT TIPO, DESCRIPCION FROM LI_TIPOS_DOCUMENTO", cn)
                Dim dt As New DataTable
                da.Fill(dt)
                Dim dr As DataRow = dt.NewRow
                dt.Rows.Add(dr)
                Dim bs As New BindingSource()
                bs.DataSource = dt
                bs.Sort = "TIPO"
                Me.txtTipo_documento.DataSource = bs
                Me.txtTipo_documento.ValueMember = "TIPO"
                Me.txtTipo_documento.DisplayMember = "DESCRIPCION"
                Me.txtTipo_documento.SelectedIndex = 0
            End Using

            Using da As New SqlDataAdapter("SELECT TIPO, DESCRIPCION FROM LI_TIPOS_CONDICION_IVA", cn)
                Dim dt As New DataTable
                da.Fill(dt)
                Dim dr As DataRow = dt.NewRow
                dt.Rows.Add(dr)
                Dim bs As New BindingSource()
                bs.DataSource = dt
                bs.Sort = "TIPO"
                Me.txtTipo_condicion_iva.DataSource = bs
                Me.txtTipo_condicion_iva.ValueMember = "TIPO"
                Me.txtTipo_condicion_iva.DisplayMember = "DESCRIPCION"
                Me.txtTipo_condicion_iva.SelectedIndex = 0
            End Using

            Using da As New SqlDataAdapter("SELECT TIPO, DESCRIPCION FROM LI_TIPOS_CONDICION_VENTA", cn)
                Dim dt As New DataTable
                da.Fill(dt)
                Dim dr As DataRow = dt.NewRow
                dt.Rows.Add(dr)
                Dim bs As New BindingSource()
                bs.DataSource = dt
                bs.Sort = "TIPO"
                Me.txtCondicion_venta.DataSource = bs
                Me.txtCondicion_venta.ValueMember = "TIPO"
                Me.txtCondicion_venta.DisplayMember = "DESCRIPCION"
                Me.txtCondicion_venta.SelectedIndex = 0
            End Using

            Using da As New SqlDataAdapter("SELECT TIPO, DESCRIPCION FROM LI_TIPOS_CONCEPTO_FE", cn)
                Dim dt As New DataTable
                da.Fill(dt)
                Dim dr As DataRow = dt.NewRow
                dt.Rows.Add(dr)
                Dim bs As New BindingSource()
                bs.DataSource = dt
                bs.Sort = "TIPO"
                Me.txtConcepto.DataSource = bs
                Me.txtConcepto.ValueMember = "TIPO"
                Me.txtConcepto.DisplayMember = "DESCRIPCION"
                Me.txtConcepto.SelectedIndex = 0
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Every key handler passes the keystroke to the shared KeyPressed routine with a mode per
    ''' field: Otros for the lookup lists, Mayusculas for free text, Entero for numbers and dates.
    ''' </summary>
    Private Sub txtConcepto_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtConcepto.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtCondicion_iva_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTipo_condicion_iva.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtCondicion_venta_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCondicion_venta.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtDescripcion_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDescripcion.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    ''' <summary>
    ''' Despite its name this handles txtFecha_desde_desde; txtFecha_desde itself is handled by
    ''' txtFecha_desde_KeyPress1 further down.
    ''' </summary>
    Private Sub txtFecha_desde_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFecha_desde_desde.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' Handles txtFecha_desde_hasta, the upper bound of the FECHA_DESDE range, not txtFecha_hasta.
    ''' </summary>
    Private Sub txtFecha_hasta_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFecha_desde_hasta.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' Handles txtNumero2, the box whose value is matched against NUMERO2.
    ''' </summary>
    Private Sub txtNumero_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumero2.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtNumero_cliente_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.F3 Then
            e.Handled = True
            Me.cmdBuscarCliente_Click(sender, e)
        End If
    End Sub

    Private Sub txtNumero_cliente_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtNumero_documento_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumero_documento.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' Handles txtNumero1, which the validation message calls the point-of-sale number.
    ''' </summary>
    Private Sub txtPunto_de_venta_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumero1.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtTipo_comprobante_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTipo_comprobante.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtTipo_documento_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTipo_documento.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub


    ''' <summary>
    ''' Works in two phases: validation, where the first bad field shows an error, takes focus and
    ''' ends the method with SQL_WHERE and cancelado untouched; then building, which reads the same
    ''' controls again and adds a clause only for filled boxes and non-blank list entries.
    ''' </summary>
    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        Dim n1 As Integer
        ' n1 is not used later; the check only ensures that the text inserted unquoted into the
        ' NUMERO1 clause parses as an Integer.
        If Me.txtNumero1.Text <> "" Then
            If Not Integer.TryParse(Me.txtNumero1.Text, n1) Then
                MessageBox.Show("Número de punto de venta incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.txtNumero1.Focus()
                Exit Sub
            End If
        End If
        Dim n2 As Integer
        If Me.txtNumero2.Text <> "" Then
            If Not Integer.TryParse(Me.txtNumero2.Text, n2) Then
                MessageBox.Show("Número de comprobante incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.txtNumero2.Focus()
                Exit Sub
            End If
        End If
        ' Long rather than Integer, so document numbers above the Integer range still pass.
        Dim n3 As Long
        If Me.txtNumero_documento.Text <> "" Then
            If Not Long.TryParse(Me.txtNumero_documento.Text, n3) Then
                MessageBox.Show("Número de documento incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.txtNumero_documento.Focus()
                Exit Sub
            End If
        End If
        Dim d1 As Date
        ' A text of "  /  /" counts as an untyped date and skips the check; any other text must
        ' parse as a date in the current culture.
        If Me.txtFecha_desde.Text <> "  /  /" Then
            If Not Date.TryParse(Me.txtFecha_desde.Text, d1) Then
                MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.txtFecha_desde.Focus()
                Exit Sub
            End If
        End If
        Dim d2 As Date
        If Me.txtFecha_hasta.Text <> "  /  /" Then
            If Not Date.TryParse(Me.txtFecha_hasta.Text, d2) Then
                MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.txtFecha_hasta.Focus()
                Exit Sub
            End If
        End If
        ' The four period-date boxes are only validated here; the parsed value is discarded and
        ' the text is parsed again when its clause is built.
        If Me.txtFecha_desde_desde.Text <> "  /  /" Then
            Dim d As Date
            If Not Date.TryParse(Me.txtFecha_desde_desde.Text, d) Then
                MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.txtFecha_desde_desde.Focus()
                Exit Sub
            End If
        End If
        If Me.txtFecha_desde_hasta.Text <> "  /  /" Then
            Dim d As Date
            If Not Date.TryParse(Me.txtFecha_desde_hasta.Text, d) Then
                MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.txtFecha_desde_hasta.Focus()
                Exit Sub
            End If
        End If
        If Me.txtFecha_hasta_desde.Text <> "  /  /" Then
            Dim d As Date
            If Not Date.TryParse(Me.txtFecha_hasta_desde.Text, d) Then
                MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.txtFecha_hasta_desde.Focus()
                Exit Sub
            End If
        End If
        If Me.txtFecha_hasta_hasta.Text <> "  /  /" Then
            Dim d As Date
            If Not Date.TryParse(Me.txtFecha_hasta_hasta.Text, d) Then
                MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.txtFecha_hasta_hasta.Focus()
                Exit Sub
            End If
        End If
        ' Every clause below starts with " AND ", which the final Substring relies on.
        SQL_WHERE = ""
        If Me.txtNombre.Text <> "" Then
            ' Doubling single quotes keeps the name inside the SQL literal, e.g. A'B becomes A''B;
            ' the % on both sides makes it a contains-match.
            SQL_WHERE &= " AND LI_VENTAS_FACTURAS.NOMBRE LIKE '%" & Me.txtNombre.Text.Replace("'", "''") & "%'"
        End If
        If Me.txtNumero_documento.Text <> "" Then
            ' Contains-match on the document number, so 123 also finds 20123456; the text has
            ' already passed Long.TryParse.
            SQL_WHERE &= " AND LI_VENTAS_FACTURAS.NUMERO_DOCUMENTO LIKE '%" & Me.txtNumero_documento.Text & "%'"
        End If
        ' A blank list entry yields DBNull and adds no clause; any other TIPO is appended without
        ' quotes.
        If Me.txtTipo_comprobante.SelectedValue Is DBNull.Value Then
        Else
            SQL_WHERE &= " AND LI_VENTAS_FACTURAS.TIPO_COMPROBANTE = " & Me.txtTipo_comprobante.SelectedValue.ToString
        End If
        ' IsDate is false for the "  /  /" text, so an untyped date adds nothing; yyyyMMdd writes
        ' an eight-digit literal that SQL Server reads the same under any language setting.
        If IsDate(Me.txtFecha_desde.Text) Then
            SQL_WHERE &= " AND LI_VENTAS_FACTURAS.FECHA >= '" & Date.Parse(Me.txtFecha_desde.Text).ToString("yyyyMMdd") & "'"
        End If
        If IsDate(Me.txtFecha_hasta.Text) Then
            SQL_WHERE &= " AND LI_VENTAS_FACTURAS.FECHA <= '" & Date.Parse(Me.txtFecha_hasta.Text).ToString("yyyyMMdd") & "'"
        End If
        ' Exact match on the letter, with quotes doubled as for the name.
        If Me.txtLetra.Text <> "" Then
            SQL_WHERE &= " AND LI_VENTAS_FACTURAS.LETRA = '" & Me.txtLetra.Text.Replace("'", "''") & "'"
        End If
        ' NUMERO1 and NUMERO2 are compared for equality and inserted unquoted, relying on the
        ' Integer checks at the top.
        If Me.txtNumero1.Text <> "" Then
            SQL_WHERE &= " AND LI_VENTAS_FACTURAS.NUMERO1 = " & Me.txtNumero1.Text
        End If
        If Me.txtNumero2.Text <> "" Then
            SQL_WHERE &= " AND LI_VENTAS_FACTURAS.NUMERO2 = " & Me.txtNumero2.Text
        End If
        If Me.txtTipo_documento.SelectedValue Is DBNull.Value Then
        Else
            SQL_WHERE &= " AND LI_VENTAS_FACTURAS.TIPO_DOCUMENTO = " & Me.txtTipo_documento.SelectedValue.ToString
        End If
        If Me.txtTipo_condicion_iva.SelectedValue Is DBNull.Value Then
        Else
            SQL_WHERE &= " AND LI_VENTAS_FACTURAS.TIPO_CONDICION_IVA = " & Me.txtTipo_condicion_iva.SelectedValue.ToString
        End If
        If Me.txtCondicion_venta.SelectedValue Is DBNull.Value Then
        Else
            SQL_WHERE &= " AND LI_VENTAS_FACTURAS.CONDICION_VENTA = " & Me.txtCondicion_venta.SelectedValue.ToString
        End If

        If Me.txtConcepto.SelectedValue Is DBNull.Value Then
        Else
            SQL_WHERE &= " AND LI_VENTAS_FACTURAS.TIPO_CONCEPTO_FE = " & Me.txtConcepto.SelectedValue.ToString
        End If

        ' FECHA_DESDE and FECHA_HASTA each get their own range from two boxes; both bounds are
        ' inclusive and either may be left empty for an open end.
        If IsDate(Me.txtFecha_desde_desde.Text) Then
            SQL_WHERE &= " AND LI_VENTAS_FACTURAS.FECHA_DESDE >= '" & Date.Parse(Me.txtFecha_desde_desde.Text).ToString("yyyyMMdd") & "'"
        End If
        If IsDate(Me.txtFecha_desde_hasta.Text) Then
            SQL_WHERE &= " AND LI_VENTAS_FACTURAS.FECHA_DESDE <= '" & Date.Parse(Me.txtFecha_desde_hasta.Text).ToString("yyyyMMdd") & "'"
        End If
        If IsDate(Me.txtFecha_hasta_desde.Text) Then
            SQL_WHERE &= " AND LI_VENTAS_FACTURAS.FECHA_HASTA >= '" & Date.Parse(Me.txtFecha_hasta_desde.Text).ToString("yyyyMMdd") & "'"
        End If
        If IsDate(Me.txtFecha_hasta_hasta.Text) Then
            SQL_WHERE &= " AND LI_VENTAS_FACTURAS.FECHA_HASTA <= '" & Date.Parse(Me.txtFecha_hasta_hasta.Text).ToString("yyyyMMdd") & "'"
        End If

        ' Same contains-match and quote doubling as the name filter.
        If Me.txtDescripcion.Text <> "" Then
            SQL_WHERE &= " AND LI_VENTAS_FACTURAS.DESCRIPCION LIKE '%" & Me.txtDescripcion.Text.Replace("'", "''") & "%'"
        End If
        ' When both boxes are checked no ANULADO clause is added.
        If Me.chkAnulado.Checked = False Or Me.chkNoanulados.Checked = False Then
            SQL_WHERE &= " AND (LI_VENTAS_FACTURAS.ANULADO = 1 AND " & IIf(Me.chkAnulado.Checked, "TRUE", "FALSE").ToString & " OR LI_VENTAS_FACTURAS.ANULADO = 0 AND " & IIf(Me.chkNoanulados.Checked, "TRUE", "FALSE").ToString & ")"
        End If
        ' Substring(5) removes the leading " AND " of the first clause, e.g. " AND X = 1 AND Y =
        ' 2" becomes "X = 1 AND Y = 2".
        If SQL_WHERE <> "" Then
            SQL_WHERE = SQL_WHERE.Substring(5)
        Else
            SQL_WHERE = CONST_WHERE_NULO
        End If
        ' cancelado is set before hiding; Hide, not Close, keeps the instance and both public
        ' fields readable after the dialog returns.
        cancelado = False
        Me.Hide()
    End Sub

    ''' <summary>
    ''' ID_PERSONA starts at zero and goes to the contributor search; any nonzero value afterwards
    ''' is taken as a chosen person, whose document type and number then fill the document filters.
    ''' </summary>
    Private Sub cmdBuscarCliente_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBuscarCliente.Click
        Dim ID_PERSONA As Integer
        BuscarContribuyenteFacil(ID_PERSONA)
        If ID_PERSONA Then
            Me.txtTipo_documento.SelectedValue = oLI_TABLA_PERSONAS.SELECT_TIPO_DOCUMENTO(ID_PERSONA)
            Me.txtNumero_documento.Text = oLI_TABLA_PERSONAS.SELECT_NUMERO_DOCUMENTO(ID_PERSONA)
        End If
    End Sub

    ''' <summary>
    ''' SQL_WHERE keeps whatever the last successful accept built; only cancelado marks this
    ''' outcome.
    ''' </summary>
    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        Me.cancelado = True
        Me.Hide()
    End Sub

    Private Sub txtFecha_desde_KeyPress1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFecha_desde.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtFecha_hasta_KeyPress1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFecha_hasta.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtFecha_hasta_desde_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFecha_hasta_desde.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtFecha_hasta_hasta_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFecha_hasta_hasta.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' F12 runs the same validation and build as the accept button, with the same early exit on the
    ''' first bad field.
    ''' </summary>
    Private Sub frmBuscar_ventas_factura1_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then
            cmdAceptar_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Selecting the whole text on focus lets a typed letter replace the current one instead of
    ''' being appended.
    ''' </summary>
    Private Sub txtLetra_GotFocus(sender As Object, e As EventArgs) Handles txtLetra.GotFocus
        Me.txtLetra.SelectAll()
    End Sub

    Private Sub txtLetra_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtLetra.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtNombre_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNombre.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

End Class
