' A Windows Forms dialog for entering or editing one row of LI_TABLA_PERSONAS. The constructor
' fills four lookup combo boxes from SQL Server. Load then shows the stored row when REGISTRO is
' nonzero. Grabar, or F12, runs a chain of checks on names, tax condition and document type, and
' the first failure stops the chain. On success the form does no insert or update here: it sets
' CANCELADO to False and hides itself, so the entered values stay in the hidden form's controls.
' REGISTRO must be set before the form loads, because Load reads it.
Imports GalteMex
Imports GalteMex.mLI_TIPOS
Imports GalteMex.oLI_TABLA_PERSONAS
Imports Melrilia_Logger

Public Class frmLI_Archivos_personas_grabar
    ''' <summary>
    ''' Starts True, so closing the window any way other than a successful Grabar reports
    ''' cancellation; only cmdGrabar_Click sets it to False.
    ''' </summary>
    Public CANCELADO As Boolean = True
    ''' <summary>
    ''' Zero means a new person. Any other value is the REGISTRO key of an existing row: Load
    ''' displays it through Mostrar, and Grabar then skips the duplicate check.
    ''' </summary>
    Public REGISTRO As Integer

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

        Using CNN As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            ' One open connection serves all four lookup queries and is disposed when the
            ' constructor ends.
            CNN.Open()

            'TIPOS DE DOCUMENTO
            Using DADOCUMENTOS As New SqlClient.SqlDataAdapter("SELECT TIPO, DESCRIPCION FROM LI_TIPOS_DOCUMENTO ORDER BY TIPO", CNN)
                Dim TABLADOCUMENTOS As New DataTable
                DADOCUMENTOS.Fill(TABLADOCUMENTOS)
                txtTipo_documento.DataSource = TABLADOCUMENTOS
                txtTipo_documento.ValueMember = "TIPO"
                txtTipo_documento.DisplayMember = "DESCRIPCION"
                ' Resetting to -1 after binding leaves no selection, so SelectedValue is Nothing;
                ' cmdGrabar_Click treats Nothing as a missing choice.
                txtTipo_documento.SelectedIndex = -1
            End Using

            'CONDICION DE IVA
            Using DATIPOS_CONDICION_IVA As New SqlClient.SqlDataAdapter("SELECT TIPO, DESCRIPCION FROM LI_TIPOS_CONDICION_IVA ORDER BY TIPO", CNN)
                Dim TABLATIPOS_CONDICION_IVA As New DataTable
                DATIPOS_CONDICION_IVA.Fill(TABLATIPOS_CONDICION_IVA)
                txtCondicion_iva.ValueMember = "TIPO"
                txtCondicion_iva.DisplayMember = "DESCRIPCION"
                txtCondicion_iva.DataSource = TABLATIPOS_CONDICION_IVA
                ' Setting -1 raises SelectedIndexChanged with SelectedValue Nothing, and
                ' txtCondicion_iva_SelectedIndexChanged returns early on that, leaving the IIBB
                ' combo untouched.
                txtCondicion_iva.SelectedIndex = -1
            End Using

            'CONDICION EN IIBB
            Using DATIPOS_CONDICION_IIBB As New SqlClient.SqlDataAdapter("SELECT TIPO, DESCRIPCION FROM LI_TIPOS_CONDICION_IIBB ORDER BY TIPO", CNN)
                Dim TABLATIPOS_CONDICION_IIBB As New DataTable
                DATIPOS_CONDICION_IIBB.Fill(TABLATIPOS_CONDICION_IIBB)
                txtTipo_condicion_iibb.DataSource = TABLATIPOS_CONDICION_IIBB
                txtTipo_condicion_iibb.ValueMember = "TIPO"
                txtTipo_condicion_iibb.DisplayMember = "DESCRIPCION"
                txtTipo_condicion_iibb.SelectedIndex = -1
            End Using

            'PROVINCIA
            Using DAProvincias As New SqlClient.SqlDataAdapter("SELECT CODIGO, NOMBRE FROM LI_TIPOS_PROVINCIA ORDER BY NOMBRE", CNN)
                Dim TABLAProvincias As New DataTable
                DAProvincias.Fill(TABLAProvincias)
                ' A blank row with every column DBNull lets the province stay unchosen. Its
                ' SelectedValue is DBNull.Value, not Nothing, which is why the province check in
                ' cmdGrabar_Click tests for DBNull.Value.
                Dim FILAVACIA As DataRow = TABLAProvincias.NewRow()
                TABLAProvincias.Rows.Add(FILAVACIA)
                Dim PROVINCIAS2 As BindingSource = New BindingSource()
                PROVINCIAS2.DataSource = TABLAProvincias
                ' Sorting goes through a BindingSource view by NOMBRE. The blank row has a null
                ' NOMBRE, so it sorts ahead of the named provinces, and Load's SelectedIndex = 0
                ' selects that empty entry.
                PROVINCIAS2.Sort = "NOMBRE"
                txtCodigo_provincia.DataSource = PROVINCIAS2
                txtCodigo_provincia.ValueMember = "CODIGO"
                txtCodigo_provincia.DisplayMember = "NOMBRE"
            End Using
        End Using


    End Sub


    Private Sub frmArchivosClientes2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' For a new record the province starts blank. For an existing one, Mostrar then overwrites
        ' this and every other field from the database.
        txtCodigo_provincia.SelectedIndex = 0
        If REGISTRO <> 0 Then
            Mostrar()
        End If
    End Sub


    Private Sub frmArchivos_clientes2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' F12 runs exactly the same checks as the Grabar button; cmdGrabar_Click does not use the
        ' event arguments passed to it.
        If e.KeyCode = Keys.F12 Then
            cmdGrabar_Click(sender, e)
        End If


    End Sub

    ''' <summary>
    ''' Each GotFocus handler in this form selects the field's whole text, so typing replaces the
    ''' old value instead of appending to it.
    ''' </summary>
    Private Sub txtCP_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCP.GotFocus
        txtCP.SelectAll()
    End Sub

    Private Sub txtDomicilio_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCalle.GotFocus
        txtCalle.SelectAll()
    End Sub

    Private Sub txtLocalidad_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLocalidad.GotFocus
        txtLocalidad.SelectAll()
    End Sub

    Private Sub txtNombre_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNombre.GotFocus
        txtNombre.SelectAll()
    End Sub

    Private Sub txtNumero_documento_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumero_documento.GotFocus
        txtNumero_documento.SelectAll()
    End Sub

    ''' <summary>
    ''' Keystroke filtering goes to the shared KeyPressed helper with one mode per field: Entero for
    ''' the IVA and document-type combos, Otros for the free-text fields and the other combos, and
    ''' Mayusculas for the IIBB number, house number, floor and flat.
    ''' </summary>
    Private Sub txtCondicion_iva_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCondicion_iva.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtCP_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCP.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtDomicilio_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCalle.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtLocalidad_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLocalidad.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtNombre_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNombre.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtNumero_documento_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumero_documento.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtProvincia_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo_provincia.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtTipo_documento_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTipo_documento.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub


    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        ' Cancel closes the form, while a successful Grabar only hides it; CANCELADO stays True on
        ' this path.
        CANCELADO = True
        Me.Close()
    End Sub


    ''' <summary>
    ''' Reads the row whose REGISTRO matches, using a parameter rather than text concatenation. Text
    ''' columns go through ToString, so a DBNull becomes an empty string. Combo boxes receive the
    ''' raw column values through SelectedValue, which selects the list entry whose TIPO or CODIGO
    ''' equals them.
    ''' </summary>
    Private Sub Mostrar()
        Using CNN As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            CNN.Open()
            Using CM As New SqlClient.SqlCommand("SELECT * FROM LI_TABLA_PERSONAS WHERE REGISTRO = @REGISTRO", CNN)
                CM.Parameters.AddWithValue("@REGISTRO", REGISTRO)
                Dim RD As SqlClient.SqlDataReader
                RD = CM.ExecuteReader
                ' Only the first matching row is read into the controls.
                RD.Read()
                txtNombre.Text = RD.Item("nombre").ToString
                txtTipo_documento.SelectedValue = RD.Item("tipo_documento")
                txtNumero_documento.Text = RD.Item("numero_documento").ToString
                txtCondicion_iva.SelectedValue = RD.Item("TIPO_CONDICION_IVA")
                txtTipo_condicion_iibb.SelectedValue = RD.Item("TIPO_CONDICION_IIBB")
                txtNumero_insciibb.Text = RD.Item("NUMERO_INSCRIPTO_IIBB").ToString

                txtCalle.Text = RD.Item("calle").ToString
                txtNumero_casa.Text = RD.Item("numero_casa").ToString
                txtPiso.Text = RD.Item("piso").ToString
                txtDpto.Text = RD.Item("dpto").ToString
                txtLocalidad.Text = RD.Item("localidad").ToString
                txtCP.Text = RD.Item("cp").ToString
                txtCodigo_provincia.SelectedValue = RD.Item("codigo_provincia")

                txtCodigo_concepto_compra.Text = RD.Item("CODIGO_CONCEPTO_COMPRA").ToString

                RD.Close()
            End Using
        End Using
    End Sub


    ''' <summary>
    ''' Checks run in a fixed order. The first failure shows a message, usually moves focus to the
    ''' offending field, and exits, so later rules never see input that an earlier rule rejected.
    ''' </summary>
    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click

        If txtNombre.Text.Trim = "" Then
            MessageBox.Show("Falta el nombre.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNombre.Focus()
            Exit Sub
        End If

        ' The IVA condition and document type are tested for Nothing before any enum cast below,
        ' so those casts never run on an empty selection.
        If txtCondicion_iva.SelectedValue Is Nothing Then
            MessageBox.Show("Indique la condición frente al IVA.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCondicion_iva.Focus()
            Exit Sub
        End If

        If txtTipo_documento.SelectedValue Is Nothing Then
            MessageBox.Show("Seleccione el tipo de documento.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtTipo_documento.Focus()
            Exit Sub
        End If

        'VERIFICAR QUE LA CONDICION ANTE EL IVA Y EL TIPO DE DOCUMENTO SEAN COMPATIBLES
        Select Case CType(txtCondicion_iva.SelectedValue, mLI_TIPOS.LI_TiposCondicionIVAENUM)
            ' Responsable inscripto, monotributo and exento all require CUIT. For example, exento
            ' with a DNI-type document is rejected here. IVA conditions not listed in either case
            ' pass this block unchecked.
            Case LI_TiposCondicionIVAENUM.ResponsableInscripto, LI_TiposCondicionIVAENUM.Monotributo, LI_TiposCondicionIVAENUM.Exento
                If CType(txtTipo_documento.SelectedValue, LI_TiposDocumentoENUM) <> LI_TiposDocumentoENUM.CUIT Then
                    MostrarError("Tipo de documento incompatible para responsable inscripto.", "Grabar cliente.", "", Nothing)
                    Exit Sub
                End If
            ' A consumidor final may use any document type except CUIT or CUIL.
            Case LI_TiposCondicionIVAENUM.ConsumidorFinal
                If CType(txtTipo_documento.SelectedValue, LI_TiposDocumentoENUM) = LI_TiposDocumentoENUM.CUIT Or CType(txtTipo_documento.SelectedValue, LI_TiposDocumentoENUM) = LI_TiposDocumentoENUM.CUIL Then
                    MostrarError("Tipo de documento incompatible para consumidor final.", "Grabar cliente.", "", Nothing)
                    Exit Sub
                End If
        End Select

        'VALIDAR EL DNI
        If CType(txtTipo_documento.SelectedValue, LI_TiposDocumentoENUM) = LI_TiposDocumentoENUM.Sin_identificar And txtNumero_documento.Text <> "" Then
            ' The Sin_identificar type must come with an empty number field. The LostFocus handler
            ' trims the text, so a field holding only spaces counts as empty once focus has left
            ' it.
            MessageBox.Show("No puede indicar un número de documento para tipos de documento sin identificar.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtNumero_documento.Focus()
            Exit Sub
        End If

        'VALIDAR EL CUIT/CUIL
        If CType(txtTipo_documento.SelectedValue, LI_TiposDocumentoENUM) = LI_TiposDocumentoENUM.CUIT Or CType(txtTipo_documento.SelectedValue, LI_TiposDocumentoENUM) = LI_TiposDocumentoENUM.CUIL Then
            ' CUIT and CUIL numbers must also pass CUITL_VALIDO before they can be saved.
            If Not CUITL_VALIDO(txtNumero_documento.Text) Then
                MessageBox.Show("CUIT/CUIL inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtNumero_documento.Focus()
                Exit Sub
            End If
        End If

        'CONDICION EN IIBB
        If txtTipo_condicion_iibb.SelectedValue Is Nothing Then
            ' This is tested after the document checks. For a consumidor final the IVA handler has
            ' already forced this combo to Otro.
            MessageBox.Show("Indique la condición frente a Ingresos Brutos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtTipo_condicion_iibb.Focus()
            Exit Sub
        End If

        'CONTROLO QUE ME HAYA INDICADO LA PROVINCIA
        If txtCodigo_provincia.SelectedValue Is DBNull.Value And CType(txtCondicion_iva.SelectedValue, mLI_TIPOS.LI_TiposCondicionIVAENUM) <> mLI_TIPOS.LI_TiposCondicionIVAENUM.ConsumidorFinal Then
            ' The province may stay blank (DBNull) only for a consumidor final; every other IVA
            ' condition needs a real province code.
            MessageBox.Show("Indique la provincia de residencia del cliente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo_provincia.Focus()
            Exit Sub
        End If


        'controlo que si es consumidor final tiene que ser DNI mayor o igual a 0
        If CType(txtCondicion_iva.SelectedValue, mLI_TIPOS.LI_TiposCondicionIVAENUM) = LI_TiposCondicionIVAENUM.ConsumidorFinal And CType(txtTipo_documento.SelectedValue, LI_TiposDocumentoENUM) = LI_TiposDocumentoENUM.CUIT Then
            MostrarError("Tipo de documento incompatible con la condición frente al IVA.", "Grabar cliente.", "Para consumidores finales debe elegir un tipo de documento distinto a CUIT.", Nothing)
            txtTipo_documento.Focus()
            Exit Sub
        End If

        'CONTROLO QUE NO HAYA UN REGISTRO EXISTENTE 
        If REGISTRO = 0 Then
            ' The duplicate lookup on document type and number runs only for new records, so
            ' editing an existing person never collides with its own row.
            If EXISTE(CType(txtTipo_documento.SelectedValue, LI_TiposDocumentoENUM), txtNumero_documento.Text) = True Then
                MessageBox.Show("Contribuyente existente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtNumero_documento.Focus()
                Exit Sub
            End If
        End If

        'TRATAMIENTO DE CODIGO POSTAL
        If txtCodigo_provincia.SelectedValue IsNot DBNull.Value Then
            Dim CODIGO_PROVINCIA As Short = CShort(txtCodigo_provincia.SelectedValue)
        End If


        ' Hiding rather than closing keeps the form instance and the values in its controls
        ' available after the dialog ends, and CANCELADO = False marks them as validated.
        CANCELADO = False
        Me.Hide()


    End Sub

    Private Sub txtNumero_insciibb_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumero_insciibb.GotFocus
        txtNumero_insciibb.SelectAll()
    End Sub

    Private Sub txtNumero_insciibb_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumero_insciibb.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtNumero_casa_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumero_casa.GotFocus
        txtNumero_casa.SelectAll()
    End Sub

    Private Sub txtNumero_casa_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumero_casa.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtPiso_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPiso.GotFocus
        txtPiso.SelectAll()
    End Sub

    Private Sub txtPiso_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPiso.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtDpto_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDpto.GotFocus
        txtDpto.SelectAll()
    End Sub

    Private Sub txtDpto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDpto.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub


    ''' <summary>
    ''' Choosing consumidor final forces IIBB to Otro and locks the combo. Any other IVA condition
    ''' unlocks it but keeps whatever IIBB value is currently selected.
    ''' </summary>
    Private Sub txtCondicion_iva_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCondicion_iva.SelectedIndexChanged
        ' SelectedValue is Nothing during binding and after the constructor's reset to -1, so
        ' those changes are ignored here.
        If txtCondicion_iva.SelectedValue Is Nothing Then Exit Sub

        If CType(txtCondicion_iva.SelectedValue, LI_TiposCondicionIVAENUM) = LI_TiposCondicionIVAENUM.ConsumidorFinal Then
            txtTipo_condicion_iibb.SelectedValue = LI_TiposCondicionIIBBENUM.Otro
            txtTipo_condicion_iibb.Enabled = False
        Else
            txtTipo_condicion_iibb.Enabled = True
        End If
    End Sub

    Private Sub txtTipo_condicion_iibb_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTipo_condicion_iibb.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtNumero_documento_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumero_documento.LostFocus
        ' Trimming on exit means the duplicate check, the CUIT/CUIL check and the Sin_identificar
        ' check see the number without surrounding spaces whenever focus has left this field.
        txtNumero_documento.Text = txtNumero_documento.Text.Trim
    End Sub
End Class
