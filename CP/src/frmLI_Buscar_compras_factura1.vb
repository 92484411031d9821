' Collects search filters for purchase invoices and turns them into a SQL condition over
' LI_COMPRAS_FACTURAS. The constructor loads three lookup combos from SQL Server over one shared
' connection, and adds a blank row to each so that "no filter" can be chosen. On accept, the
' numeric and date boxes are checked, a WHERE fragment is built into SQL_WHERE, CANCELADO is
' cleared and the form hides. Cancel sets CANCELADO and hides. Hiding rather than disposing leaves
' the instance and its two public fields readable after the form goes away.
Imports CP.Module1
Imports System.Data.SqlClient
Imports GalteMex.mLI_CONS
Imports GalteMex
Public Class frmLI_Buscar_compras_factura1
    'PARAMETROS DE SALIDA
    Public CANCELADO As Boolean = True
    ''' <summary>
    ''' Holds conditions joined by AND, with no leading WHERE keyword. For example, name ANA with
    ''' letter A gives "LI_COMPRAS_FACTURAS.NOMBRE LIKE '%ANA%' AND LI_COMPRAS_FACTURAS.LETRA =
    ''' 'A'".
    ''' </summary>
    Public SQL_WHERE As String = ""

    ''' <summary>
    ''' One connection is opened and reused by all three adapter fills, then disposed at the outer
    ''' End Using.
    ''' </summary>
    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Using CONEXION As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            CONEXION.Open()

            'PONER VALORES EN EL TIPO_COMPROBANTE
            Using ADAPTADOR As New SqlDataAdapter("SELECT TIPO, DESCRIPCION FROM LI_TIPOS_COMPROBANTE", CONEXION)
                Dim TABLA_COMBO As New DataTable
                ADAPTADOR.Fill(TABLA_COMBO)
                ' The added row has DBNull in both columns. That null TIPO is what
                ' cmdAceptar_Click treats as "no filter" for this combo.
                Dim FILA_BLANCO As DataRow = TABLA_COMBO.NewRow
                TABLA_COMBO.Rows.Add(FILA_BLANCO)

                Dim DATA_SOURCE As New BindingSource
                DATA_SOURCE.DataSource = TABLA_COMBO
                ' A DataView sorts DBNull before any value when ascending, so the blank row lands
                ' at index 0 for the SelectedIndex line below.
                DATA_SOURCE.Sort = "TIPO"
                Me.txtTipo_comprobante.DataSource = DATA_SOURCE
                Me.txtTipo_comprobante.ValueMember = "TIPO"
                Me.txtTipo_comprobante.DisplayMember = "DESCRIPCION"
                Me.txtTipo_comprobante.SelectedIndex = 0 'PARA QUE EL PRIMER ELEMENTO QUEDE EN BLANCO
            End Using

            'PONER VALORES EN EL TIPO_CONDICION_IVA
            Using ADAPTADOR As New SqlDataAdapter("SELECT TIPO, DESCRIPCION FROM LI_TIPOS_CONDICION_IVA", CONEXION)
                Dim TABLA_COMBO As New DataTable
                ADAPTADOR.Fill(TABLA_COMBO)
                Dim FILA_BLANCO As DataRow = TABLA_COMBO.NewRow
                TABLA_COMBO.Rows.Add(FILA_BLANCO)

                Dim DATA_SOURCE As New BindingSource
                DATA_SOURCE.DataSource = TABLA_COMBO
                ' Same sort trick as the comprobante combo: the blank row sorts first.
                DATA_SOURCE.Sort = "TIPO"
                Me.txtCondicion_iva.DataSource = DATA_SOURCE
                Me.txtCondicion_iva.ValueMember = "TIPO"
                Me.txtCondicion_iva.DisplayMember = "DESCRIPCION"
                Me.txtCondicion_iva.SelectedIndex = 0 'PARA QUE EL PRIMER ELEMENTO QUEDE EN BLANCO
            End Using

            'PONER VALORES EN EL TIPO_CONDICION_VENTA
            Using ADAPTADOR As New SqlDataAdapter("SELECT TIPO, DESCRIPCION FROM LI_TIPOS_CONDICION_VENTA", CONEXION)
                Dim TABLA_COMBO As New DataTable
                ADAPTADOR.Fill(TABLA_COMBO)
                Dim FILA_BLANCO As DataRow = TABLA_COMBO.NewRow
                TABLA_COMBO.Rows.Add(FILA_BLANCO)

                Dim DATA_SOURCE As New BindingSource
                DATA_SOURCE.DataSource = TABLA_COMBO
                ' Same sort trick: the blank row sorts first so index 0 is empty.
                DATA_SOURCE.Sort = "TIPO"
                Me.txtCondicion_venta.DataSource = DATA_SOURCE
                Me.txtCondicion_venta.ValueMember = "TIPO"
                Me.txtCondicion_venta.DisplayMember = "DESCRIPCION"
                Me.txtCondicion_venta.SelectedIndex = 0 'PARA QUE EL PRIMER ELEMENTO QUEDE EN BLANCO
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Forwards to the shared KeyPressed helper with its default mode.
    ''' </summary>
    Private Sub txtConcepto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        KeyPressed(e)
    End Sub

    ''' <summary>
    ''' The combos pass through KeyPressed with the default mode, like the other lookup fields.
    ''' </summary>
    Private Sub txtCondicion_iva_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCondicion_iva.KeyPress
        KeyPressed(e)
    End Sub

    Private Sub txtCondicion_venta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCondicion_venta.KeyPress
        KeyPressed(e)
    End Sub

    Private Sub txtDescripcion_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDescripcion.KeyPress
        ' Description, name and letter use Mayusculas mode, while the number and date boxes use
        ' Entero.
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtFecha_desde_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtFecha_hasta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtNumero_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumero2.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtNumero_proveedor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' F3 opens the person lookup. Handled is set so the key does nothing further in the box.
        If e.KeyCode = Keys.F3 Then
            e.Handled = True
            cmdBuscarProveedor_Click(sender, e)
        End If
    End Sub

    Private Sub txtNumero_proveedor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtNumero_documento_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumero_documento.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' Wired to txtNumero1, the point-of-sale box that cmdAceptar_Click validates.
    ''' </summary>
    Private Sub txtPunto_de_venta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumero1.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtTipo_comprobante_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTipo_comprobante.KeyPress
        KeyPressed(e)
    End Sub

    Private Sub txtTipo_documento_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        KeyPressed(e)
    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click

        'VALIDAR PUNTO DE VENTA
        Dim NUMERO1 As Integer
        ' An empty box means no filter. Only non-empty text that fails Int32 parsing is rejected,
        ' e.g. "12a".
        If txtNumero1.Text <> "" AndAlso Int32.TryParse(txtNumero1.Text, NUMERO1) = False Then
            MessageBox.Show("Número de punto de venta incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNumero1.Focus()
            Exit Sub
        End If

        'VALIDAR NUMERO DE COMPROBANTE
        Dim NUMERO2 As Integer
        If txtNumero2.Text <> "" AndAlso Int32.TryParse(txtNumero2.Text, NUMERO2) = False Then
            MessageBox.Show("Número de comprobante incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNumero2.Focus()
            Exit Sub
        End If

        'VALIDAR NUMERO DE DOCUMENTO
        Dim NUMERO_DOCUMENTO As Int64
        ' Int64 because document numbers can exceed Int32. An 11-digit number such as 20123456789
        ' is above 2,147,483,647.
        If txtNumero_documento.Text <> "" AndAlso Int64.TryParse(txtNumero_documento.Text, NUMERO_DOCUMENTO) = False Then
            MessageBox.Show("Número de documento incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNumero_documento.Focus()
            Exit Sub
        End If
        'VALIDAR FECHAS
        Dim FECHA_CONTABLE_DESDE As Date
        ' Text equal to "  /  /" is treated as an empty date box and skipped. Any other text must
        ' parse as a date or the accept stops here.
        If txtFecha_contable_desde.Text <> "  /  /" AndAlso Date.TryParse(txtFecha_contable_desde.Text, FECHA_CONTABLE_DESDE) = False Then
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha_contable_desde.Focus()
            Exit Sub
        End If

        Dim FECHA_CONTABLE_HASTA As Date
        If txtFecha_contable_hasta.Text <> "  /  /" AndAlso Date.TryParse(txtFecha_contable_hasta.Text, FECHA_CONTABLE_HASTA) = False Then
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha_contable_hasta.Focus()
            Exit Sub
        End If

        Dim FECHA_DESDE As Date
        If txtFecha_desde.Text <> "  /  /" AndAlso Date.TryParse(txtFecha_desde.Text, FECHA_DESDE) = False Then
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha_desde.Focus()
            Exit Sub
        End If

        Dim FECHA_HASTA As Date
        If txtFecha_hasta.Text <> "  /  /" AndAlso Date.TryParse(txtFecha_hasta.Text, FECHA_HASTA) = False Then
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha_hasta.Focus()
            Exit Sub
        End If

        'ARMAR LA CLAUSULA WHERE
        Me.SQL_WHERE = ""

        ' Single quotes are doubled for the SQL string literal, so O'HARA becomes O''HARA inside
        ' the LIKE pattern.
        If txtNombre.Text <> "" Then Me.SQL_WHERE &= " AND LI_COMPRAS_FACTURAS.NOMBRE LIKE '%" & txtNombre.Text.Replace("'", "''") & "%'"
        ' Matches the document number as a substring, so a number filled in by
        ' cmdBuscarProveedor_Click also matches longer values that contain it.
        If txtNumero_documento.Text <> "" Then Me.SQL_WHERE &= " AND LI_COMPRAS_FACTURAS.NUMERO_DOCUMENTO LIKE '%" & txtNumero_documento.Text & "%'"
        ' DBNull means the blank row is selected, so no condition is added. Otherwise the TIPO
        ' value is appended unquoted.
        If txtTipo_comprobante.SelectedValue IsNot DBNull.Value Then Me.SQL_WHERE &= " AND LI_COMPRAS_FACTURAS.TIPO_COMPROBANTE = " & txtTipo_comprobante.SelectedValue.ToString
        ' Bad non-empty text was already rejected above, so IsDate fails here only for an empty
        ' box. The yyyyMMdd form is a compact string of digits whose layout does not depend on the
        ' locale.
        If IsDate(txtFecha_contable_desde.Text) Then Me.SQL_WHERE &= " AND LI_COMPRAS_FACTURAS.FECHA_CONTABLE >= '" & Date.Parse(txtFecha_contable_desde.Text).ToString("yyyyMMdd") & "'"
        If IsDate(txtFecha_contable_hasta.Text) Then Me.SQL_WHERE &= " AND LI_COMPRAS_FACTURAS.FECHA_CONTABLE <= '" & Date.Parse(txtFecha_contable_hasta.Text).ToString("yyyyMMdd") & "'"
        If IsDate(txtFecha_desde.Text) Then Me.SQL_WHERE &= " AND LI_COMPRAS_FACTURAS.FECHA >= '" & Date.Parse(txtFecha_desde.Text).ToString("yyyyMMdd") & "'"
        If IsDate(txtFecha_hasta.Text) Then Me.SQL_WHERE &= " AND LI_COMPRAS_FACTURAS.FECHA <= '" & Date.Parse(txtFecha_hasta.Text).ToString("yyyyMMdd") & "'"
        If txtLetra.Text <> "" Then Me.SQL_WHERE &= " AND LI_COMPRAS_FACTURAS.LETRA = '" & txtLetra.Text.Replace("'", "''") & "'"
        ' This text already parsed as Int32 in the checks above, so it is appended unquoted as a
        ' number.
        If txtNumero1.Text <> "" Then Me.SQL_WHERE &= " AND LI_COMPRAS_FACTURAS.NUMERO1 = " & txtNumero1.Text
        If txtNumero2.Text <> "" Then Me.SQL_WHERE &= " AND LI_COMPRAS_FACTURAS.NUMERO2 = " & txtNumero2.Text
        If txtCondicion_iva.SelectedValue IsNot DBNull.Value Then Me.SQL_WHERE &= " AND LI_COMPRAS_FACTURAS.TIPO_CONDICION_IVA = " & txtCondicion_iva.SelectedValue.ToString
        If txtCondicion_venta.SelectedValue IsNot DBNull.Value Then Me.SQL_WHERE &= " AND LI_COMPRAS_FACTURAS.CONDICION_VENTA = " & txtCondicion_venta.SelectedValue.ToString
        If txtDescripcion.Text <> "" Then Me.SQL_WHERE &= " AND LI_COMPRAS_FACTURAS.DESCRIPCION LIKE '%" & txtDescripcion.Text.Replace("'", "''") & "%'"

        ' Every condition starts with " AND ", which is five characters, so Substring(5) drops
        ' only the first connector.
        If Me.SQL_WHERE <> "" Then
            'SACAR EL PRIMER AND
            Me.SQL_WHERE = SQL_WHERE.Substring(5)
        Else
            ' With no filters, the CONST_WHERE_NULO constant from mLI_CONS is used, so callers
            ' never receive an empty string.
            Me.SQL_WHERE = CONST_WHERE_NULO
        End If
        ' Cleared only after SQL_WHERE is complete, so a caller that sees False always has a
        ' finished condition.
        Me.CANCELADO = False
        Me.Hide()
    End Sub

    Private Sub cmdBuscarProveedor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarProveedor.Click
        Dim NUMERO_PERSONA As Integer
        ' NUMERO_PERSONA starts at 0. For an Integer, comparing with Nothing means comparing with
        ' 0, so the box changes only if the lookup leaves a nonzero number.
        mLI_Buscar_persona.BuscarContribuyenteFacil(NUMERO_PERSONA)
        If NUMERO_PERSONA <> Nothing Then
            ' The document number of the chosen person replaces whatever was typed. It then feeds
            ' the NUMERO_DOCUMENTO LIKE filter.
            txtNumero_documento.Text = oLI_TABLA_PERSONAS.SELECT_NUMERO_DOCUMENTO(NUMERO_PERSONA)
        End If
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        ' Reset to True even after an earlier accept, so reopening and cancelling is not read as a
        ' new search.
        Me.CANCELADO = True
        Me.Hide()
    End Sub

    Private Sub txtFecha_desde_KeyPress1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFecha_desde.KeyPress
        ' Keeps the issue-date boxes in Entero mode, the same as the numeric fields.
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtFecha_hasta_KeyPress1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFecha_hasta.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub


    Private Sub txtFecha_contable_hasta_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.txtFecha_contable_hasta.SelectAll()
    End Sub

    Private Sub txtFecha_contable_hasta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub


    Private Sub txtFecha_contable_desde_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.txtFecha_contable_desde.SelectAll()
    End Sub

    Private Sub txtFecha_contable_desde_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' Selecting all on focus lets typing replace the whole date instead of inserting into the
    ''' mask.
    ''' </summary>
    Private Sub txtFecha_contable_desde_GotFocus1(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFecha_contable_desde.GotFocus
        Me.txtFecha_contable_desde.SelectAll()
    End Sub

    Private Sub txtFecha_contable_desde_KeyPress1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFecha_contable_desde.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' Same select-all behaviour for the upper bound of the accounting date range.
    ''' </summary>
    Private Sub txtFecha_contable_hasta_GotFocus1(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFecha_contable_hasta.GotFocus
        Me.txtFecha_contable_hasta.SelectAll()
    End Sub

    Private Sub txtFecha_contable_hasta_KeyPress1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFecha_contable_hasta.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' A form-level KeyDown sees keys typed in child controls only when the form's KeyPreview is
    ''' enabled. F12 then runs the same validation and build as the Accept button.
    ''' </summary>
    Private Sub frmBuscar_compras_factura1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F12 Then
            cmdAceptar_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Selecting all on focus means a new letter replaces the old one.
    ''' </summary>
    Private Sub txtLetra_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLetra.GotFocus
        Me.txtLetra.SelectAll()
    End Sub

    Private Sub txtLetra_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLetra.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    ''' <summary>
    ''' The name is matched with LIKE '%...%', so the typed text in Mayusculas mode is searched as a
    ''' substring.
    ''' </summary>
    Private Sub txtNombre_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNombre.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub
End Class
