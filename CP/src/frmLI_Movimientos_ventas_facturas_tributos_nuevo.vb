' A modal dialog that collects one tax line for a sales invoice: the tax type, an optional
' provincial jurisdiction code, a municipal jurisdiction, the taxable base, the rate and the
' amount. The constructor fills the type and municipal lists from SQL Server. The field handlers
' format the numbers and look up jurisdiction names. The caller sets the PARAMETRO fields before
' showing the dialog. cmdAceptar_Click validates every field and clears cancelado. Because both
' buttons call Hide rather than Close, the caller can still read cancelado and the control values
' afterwards.
Imports GalteMex
Imports Melrilia_Logger.Module1


Public Class frmLI_Movimientos_ventas_facturas_tributos_nuevo

    ''' <summary>
    ''' Starts as True, so closing the window or pressing Cancelar leaves the result cancelled. Only
    ''' a fully validated cmdAceptar_Click sets it to False.
    ''' </summary>
    Public cancelado As Boolean = True
    ''' <summary>
    ''' A value of 0 means there is no point of sale. txtTipo_SelectedIndexChanged then skips
    ''' prefilling the jurisdiction code.
    ''' </summary>
    Public PARAMETRO_PUNTO_VENTA As Integer = 0
    ''' <summary>
    ''' Checked in cmdAceptar_Click, where a PERCEPCION_IIBB tax is rejected unless this is CUIT.
    ''' </summary>
    Public PARAMETRO_TIPO_DOCUMENTO As mLI_TIPOS.LI_TiposDocumentoENUM

    Public Sub New()
        MyBase.New()
        InitializeComponent()

        ' LTRIM(STR(TIPO)) strips the left padding that STR adds, so type 3 with description X
        ' shows as "3 - X", while TIPO stays the bound value.
        Using oda As New SqlClient.SqlDataAdapter("SELECT TIPO, LTRIM(STR(TIPO)) + ' - ' + DESCRIPCION AS DESCRIPCION FROM LI_TIPOS_IMPUESTOS", CADENA_CONEXION_SQLSERVER)
            Dim odt As New DataTable

            oda.Fill(odt)

            Me.txtTipo.ValueMember = "TIPO"
            Me.txtTipo.DisplayMember = "DESCRIPCION"
            Dim obs As New BindingSource
            obs.DataSource = odt
            Me.txtTipo.DataSource = obs

            ' Starts with no type selected, so cmdAceptar_Click forces a choice.
            ' SelectedIndexChanged sees a Nothing value here and exits before any prefill.
            Me.txtTipo.SelectedIndex = -1

        End Using

        ' GROUP BY returns each distinct non-blank municipal jurisdiction already used under the
        ' current REGISTRO_CUIT, offered as the previous choices.
        Using oda As New SqlClient.SqlDataAdapter("SELECT JURISDICCION_MUNICIPAL FROM LI_VENTAS_FACTURAS_IMPUESTOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND JURISDICCION_MUNICIPAL <> '' GROUP BY JURISDICCION_MUNICIPAL", CADENA_CONEXION_SQLSERVER)

            oda.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)

            Dim odt As New DataTable

            oda.Fill(odt)

            ' Adds an all-null row so the user can leave the municipal jurisdiction blank.
            ' Ascending sort places the null first, so SelectedIndex 0 selects that blank entry.
            odt.Rows.Add(odt.NewRow)

            Dim obs As New BindingSource
            obs.DataSource = odt
            obs.Sort = "JURISDICCION_MUNICIPAL"
            Me.txtJurisdiccion_municipal.DataSource = obs
            Me.txtJurisdiccion_municipal.DisplayMember = "JURISDICCION_MUNICIPAL"

            Me.txtJurisdiccion_municipal.DataSource = obs

            Me.txtJurisdiccion_municipal.SelectedIndex = 0

        End Using

        ' Seeds the three numeric boxes with 0 in the same pattern that the LostFocus handlers
        ' reapply.
        txtAlicuota.Text = Format(0, "###,###,##0.00")
        txtBase_imponible.Text = Format(0, "###,###,##0.00")
        txtImporte.Text = Format(0, "###,###,##0.00")

    End Sub


    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click

        cancelado = True
        Me.Hide()

    End Sub

    ''' <summary>
    ''' Validates in a fixed order: type, optional jurisdiction code, base, rate, amount, the zero
    ''' checks, and then the IIBB/CUIT rule. Each failure focuses the offending control and leaves
    ''' the dialog open, with cancelado unchanged.
    ''' </summary>
    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        If Me.txtTipo.SelectedIndex = -1 Then
            MostrarError("Seleccione el tipo de impuesto.", "MOVIMIENTOS > VENTAS > FACTURAS > Impuestos", "", Nothing)
            Me.txtTipo.Focus()
            Exit Sub
        End If

        Dim SHORT_JURISDICCION As Short

        ' An empty code is allowed. A non-empty one must parse as a Short and also exist in the
        ' provinces table.
        If Me.txtCodigo_jurisdiccion.Text <> "" Then
            If Not Short.TryParse(Me.txtCodigo_jurisdiccion.Text, SHORT_JURISDICCION) Then
                MostrarError("Código de jurisdicción inválido.", "MOVIMIENOTS > VENTAS > FACTURAS > TRIBUTOS", "", Nothing)
                Me.txtCodigo_jurisdiccion.Focus()
                Exit Sub
            End If

            If Not GalteMex.oTIPOS_PROVINCIAS.EXISTE(SHORT_JURISDICCION) Then
                MostrarError("Código de jurisdicción inexistente.", "MOVIMIENTOS > VENTAS > FACTURAS > TRIBUTOS", "", Nothing)
                Me.txtCodigo_jurisdiccion.Focus()
                Exit Sub
            End If
        End If

        Dim decImporte, decBase_imponible As Decimal
        If Decimal.TryParse(Me.txtBase_imponible.Text, decBase_imponible) = False Then
            MessageBox.Show("Base imponible inválida.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtBase_imponible.Focus()
            Exit Sub
        End If

        Dim singAlicuota As Single
        ' The rate is parsed as Single here, while its LostFocus handler parses it as Decimal.
        ' Both accept the formatted text such as 21.00.
        If Single.TryParse(Me.txtAlicuota.Text, singAlicuota) = False Then
            MessageBox.Show("Alícuota inválida.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtAlicuota.Focus()
            Exit Sub
        End If

        If Decimal.TryParse(Me.txtImporte.Text, decImporte) = False Then
            MessageBox.Show("Importe inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtImporte.Focus()
            Exit Sub
        End If

        ' A zero amount is a hard error. A zero base or rate below only warns, and defaults to No
        ' so that Enter does not skip the warning.
        If decImporte = 0 Then
            MessageBox.Show("El importe es cero." & vbCrLf, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtImporte.Focus()
            Exit Sub
        End If

        If decBase_imponible = 0 Then
            If MessageBox.Show("La base es cero." & vbCrLf & "Ignorar y continuar?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Me.txtBase_imponible.Focus()
                Exit Sub
            End If
        End If

        If singAlicuota = 0 Then
            If MessageBox.Show("La alícuota es cero." & vbCrLf & "Ignorar y continuar?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Me.txtAlicuota.Focus()
                Exit Sub
            End If
        End If

        ' Short.MinValue marks an absent code, the same marker txtTipo_SelectedIndexChanged treats
        ' as "no jurisdiction" from the point of sale.
        If Me.txtCodigo_jurisdiccion.Text = "" Then
            SHORT_JURISDICCION = Short.MinValue
        End If

        ' The selected TIPO is converted to Byte to compare it with the tax-type enum.
        ' PERCEPCION_IIBB is accepted only for CUIT documents.
        If CByte(txtTipo.SelectedValue) = mLI_TIPOS.LI_TiposImpuestosENUM.PERCEPCION_IIBB Then
            If Me.PARAMETRO_TIPO_DOCUMENTO <> LI_TiposDocumentoENUM.CUIT Then
                MostrarError("Tipo documento debe ser CUIT.", "MOVIMIENTOS > VENTAS > FACTURAS > Impuestos > Aceptar", "", Nothing)
                Me.txtTipo.Focus()
                Exit Sub
            End If
        End If

        cancelado = False
        ' Hiding keeps the form instance and its entered values alive for the caller.
        Me.Hide()

    End Sub

    ''' <summary>
    ''' The three numeric boxes share the Dec key filter of KeyPressed.
    ''' </summary>
    Private Sub txtAlicuota_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAlicuota.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtBase_imponible_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBase_imponible.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtImporte_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtImporte.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    ''' <summary>
    ''' F12 runs the same validation path as the Aceptar button.
    ''' </summary>
    Private Sub frmMovimientos_ventas_facturas_dialogo_impuestos_editar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F12 Then
            Call cmdAceptar_Click(sender, e)
        End If
    End Sub


    Private Sub txtTipo_impuesto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTipo.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub


    Private Sub txtTipo_jurisdiccion_iibb_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub


    ''' <summary>
    ''' Municipal jurisdiction uses the Mayusculas filter, in line with the stored values listed in
    ''' the combo.
    ''' </summary>
    Private Sub txtJurisdiccion_municipal_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtJurisdiccion_municipal.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtTipo_jurisdiccion_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo_jurisdiccion.GotFocus
        txtCodigo_jurisdiccion.SelectAll()
    End Sub

    Private Sub txtTipo_jurisdiccion_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo_jurisdiccion.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' Buscar returning nonzero means a jurisdiction was chosen. The code and its name are then
    ''' copied into the two boxes.
    ''' </summary>
    Private Sub cmdBuscarJurisdiccion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBuscarJurisdiccion.Click
        If (oBuscar_tipos_jurisdiccion.Buscar() <> 0) Then
            Me.txtCodigo_jurisdiccion.Text = oBuscar_tipos_jurisdiccion.TIPO.ToString()
            Me.txtDescripcion_jurisdiccion.Text = oLI_TIPOS_PROVINCIAS.SELECT_NOMBRE(oBuscar_tipos_jurisdiccion.TIPO)
            Me.txtCodigo_jurisdiccion.Focus()
        End If
    End Sub

    ''' <summary>
    ''' After the F3 search, the TAB moves focus on, which fires LostFocus and re-resolves the
    ''' description from the code now in the box.
    ''' </summary>
    Private Sub txtTipo_jurisdiccion_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo_jurisdiccion.KeyDown
        If e.KeyCode = Keys.F3 Then
            Call cmdBuscarJurisdiccion_Click(sender, e)
            SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' Clears the description for non-numeric or unknown codes, so it never keeps the name of an
    ''' earlier valid code.
    ''' </summary>
    Private Sub txtTipo_jurisdiccion_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo_jurisdiccion.LostFocus
        Dim short_tipo As Short
        If Not Short.TryParse(Me.txtCodigo_jurisdiccion.Text, short_tipo) Then
            Me.txtDescripcion_jurisdiccion.Text = ""
        Else
            If Not GalteMex.oTIPOS_PROVINCIAS.EXISTE(short_tipo) Then
                Me.txtDescripcion_jurisdiccion.Text = ""
            Else
                Me.txtDescripcion_jurisdiccion.Text = GalteMex.oTIPOS_PROVINCIAS.SELECT_NOMBRE(short_tipo)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reformats valid input with group separators and two decimals, for example 1234.5 becomes
    ''' 1,234.50 under a culture using comma grouping. Invalid text is left as typed for
    ''' cmdAceptar_Click to reject.
    ''' </summary>
    Private Sub txtBase_imponible_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBase_imponible.LostFocus
        Dim decBase_imponible As Decimal
        If Decimal.TryParse(Me.txtBase_imponible.Text, decBase_imponible) Then
            Me.txtBase_imponible.Text = Format(decBase_imponible, "###,###,##0.00")
        End If
    End Sub

    Private Sub txtAlicuota_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAlicuota.LostFocus
        Dim decAlicuota As Decimal
        If Decimal.TryParse(Me.txtAlicuota.Text, decAlicuota) Then
            Me.txtAlicuota.Text = Format(decAlicuota, "###,###,##0.00")
        End If
    End Sub

    Private Sub txtImporte_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImporte.LostFocus
        Dim decImporte As Decimal
        If Decimal.TryParse(Me.txtImporte.Text, decImporte) Then
            Me.txtImporte.Text = Format(decImporte, "###,###,##0.00")
        End If
    End Sub

    ''' <summary>
    ''' Selecting everything on entry lets a new value replace the formatted one in a single typing.
    ''' </summary>
    Private Sub txtBase_imponible_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBase_imponible.GotFocus
        txtBase_imponible.SelectAll()
    End Sub

    Private Sub txtAlicuota_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAlicuota.GotFocus
        txtAlicuota.SelectAll()
    End Sub

    ''' <summary>
    ''' When the chosen type is PERCEPCION_IIBB and a point of sale was given, prefills the
    ''' jurisdiction from that point of sale. A Short.MinValue result means none is configured, and
    ''' whatever the user typed is kept.
    ''' </summary>
    Private Sub txtTipo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTipo.SelectedIndexChanged

        If txtTipo.SelectedValue Is Nothing Then
            Exit Sub
        End If

        If Me.PARAMETRO_PUNTO_VENTA = 0 Then
            Exit Sub
        End If

        If CByte(txtTipo.SelectedValue) = mLI_TIPOS.LI_TiposImpuestosENUM.PERCEPCION_IIBB Then
            Dim short_cj As Short = oLI_TABLA_PUNTOS_VENTA.SELECT_CODIGO_JURISDICCION(Me.PARAMETRO_PUNTO_VENTA)
            If short_cj <> Short.MinValue Then
                Me.txtCodigo_jurisdiccion.Text = short_cj.ToString()
                Me.txtDescripcion_jurisdiccion.Text = oTIPOS_PROVINCIAS.SELECT_NOMBRE(short_cj)
            End If
        End If

    End Sub

End Class
