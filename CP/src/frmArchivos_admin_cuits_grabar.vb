' Edits one row of TABLA_CUITS in a dialog. The constructor binds the province, IVA condition and
' person-type combos to their lookup tables. Load fills the controls from the row whose key is in
' registro, where 0 means a new row, and cmdAceptar_Click validates the input, writes it and hides
' the form. The caller sets registro before showing the form and afterwards reads cancelado and
' registro to learn whether a row was saved and which one. A new row is written inside one SQL
' transaction together with a default activity, concept, area and partition, so either all of them
' are stored or none. The remaining handlers select text on focus, filter keystrokes through the
' shared KeyPressed helper and trim text when a box loses focus.
Imports GalteMex.oTABLA_CUIT
Imports System.Data.SqlClient
Imports GalteMex
Imports Melrilia_Encripta_Lib
Imports Sylania_Hardware_FingerPrint
Imports Melrilia_Logger.Module1
Imports TellaNo.mUsuarios
Imports TellaNo

Public Class frmArchivos_admin_cuits_grabar


    ''' <summary>
    ''' Starts True, so closing the form in any way other than a successful save reports a cancel;
    ''' only cmdAceptar_Click sets it to False.
    ''' </summary>
    Public cancelado As Boolean = True
    ''' <summary>
    ''' Key of the TABLA_CUITS row to edit; 0 selects add mode in both Load and cmdAceptar_Click.
    ''' </summary>
    Public registro As Integer

    ''' <summary>
    ''' The combos are bound here, before Load runs, so the SelectedValue assignments in Load can
    ''' find the rows read from the lookup tables.
    ''' </summary>
    Sub New()


        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Using CN As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            ' One connection serves all three lookup queries and is closed by the outer Using.
            CN.Open()

            Using da As New SqlDataAdapter("SELECT * FROM LI_TIPOS_PROVINCIA", CN)
                Dim dt As New DataTable
                da.Fill(dt)
                ' A BindingSource lets the list be sorted by NOMBRE without an ORDER BY in the
                ' query.
                Dim bs As New BindingSource
                bs.DataSource = dt
                bs.Sort = "NOMBRE"

                txtCodigo_provincia.DataSource = bs
                txtCodigo_provincia.DisplayMember = "NOMBRE"
                txtCodigo_provincia.ValueMember = "CODIGO"
                ' Index -1 leaves nothing selected, so SelectedValue stays Nothing until the user
                ' picks an item; this is how the save checks detect an untouched combo.
                txtCodigo_provincia.SelectedIndex = -1
            End Using


            ' Same pattern for the IVA conditions: the combo shows DESCRIPCION and its value is
            ' TIPO.
            Using da As New SqlDataAdapter("SELECT * FROM LI_TIPOS_CONDICION_IVA", CN)
                Dim dt As New DataTable
                da.Fill(dt)
                Dim bs As New BindingSource
                bs.DataSource = dt
                bs.Sort = "DESCRIPCION"

                txtCondicion_iva.DataSource = bs
                txtCondicion_iva.DisplayMember = "DESCRIPCION"
                txtCondicion_iva.ValueMember = "TIPO"
                txtCondicion_iva.SelectedIndex = -1
            End Using

            Using da As New SqlDataAdapter("SELECT * FROM LI_TIPOS_PERSONA", CN)
                Dim dt As New DataTable
                da.Fill(dt)
                Dim bs As New BindingSource
                bs.DataSource = dt
                ' Items are sorted by the TIPO code rather than by the DESCRIPCION text that is
                ' displayed, so the list appears in code order.
                bs.Sort = "TIPO"

                txtTipo_persona.DataSource = bs
                txtTipo_persona.DisplayMember = "DESCRIPCION"
                txtTipo_persona.ValueMember = "TIPO"
                txtTipo_persona.SelectedIndex = -1
            End Using
        End Using
    End Sub

    Private Sub frmEmpresas_editar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Add mode leaves every control empty.
        If registro = 0 Then

        Else
            Using CN As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                CN.Open()

                Using CM As New SqlCommand("SELECT * FROM TABLA_CUITS WHERE REGISTRO = @REGISTRO", CN)
                    CM.Parameters.AddWithValue("@REGISTRO", registro)
                    Dim dr As SqlDataReader = CM.ExecuteReader
                    ' If no row matches the key, the form opens blank while registro keeps its
                    ' value, so a later save still takes the UPDATE path for that key.
                    If Not dr.Read() Then dr.Close() : Exit Sub

                    txtNombre.Text = dr.Item("nombre").ToString
                    txtCuit.Text = dr.Item("cuit").ToString
                    ' The raw column value is assigned so that it matches the combo's TIPO
                    ' ValueMember.
                    txtCondicion_iva.SelectedValue = dr.Item("TIPO_CONDICION_IVA")
                    txtNumero_ingresos_brutos.Text = dr.Item("numero_ingresos_brutos").ToString
                    ' A NULL start date leaves the box empty, and the IsDate check in
                    ' cmdAceptar_Click then blocks the save until a date is typed.
                    If dr.Item("fecha_inicio_actividad") IsNot DBNull.Value Then
                        ' The date is written as day/month/year and read back on save with IsDate
                        ' and Date.Parse, both of which use the current culture.
                        txtFecha_inicio_actividad.Text = Format(dr.Item("fecha_inicio_actividad"), "dd/MM/yyyy")
                    End If
                    txtActividad.Text = dr.Item("actividad").ToString
                    txtDireccion.Text = dr.Item("DIRECCION").ToString
                    txtLocalidad.Text = dr.Item("localidad").ToString
                    txtNumero_inscripcion_rpc.Text = dr.Item("numero_inscripcion_rpc").ToString
                    txtCP.Text = dr.Item("cp").ToString
                    txtCodigo_provincia.SelectedValue = dr.Item("codigo_provincia")
                    txtTipo_persona.SelectedValue = dr.Item("TIPO_PERSONA")

                    dr.Close()
                End Using
            End Using
        End If
    End Sub

    Private Sub txtActividad_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtActividad.KeyPress
        ' Keystrokes go through the shared KeyPressed helper in Otros mode; the other KeyPress
        ' handlers differ only in the mode they pass.
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtCodigo_provincia_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo_provincia.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtCondicion_iva_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCondicion_iva.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtCP_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCP.GotFocus
        ' Selecting all the text on focus lets typing replace the old value; the other GotFocus
        ' handlers do the same for their own boxes.
        txtCP.SelectAll()
    End Sub

    Private Sub txtCP_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCP.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtCuit_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCuit.GotFocus
        txtCuit.SelectAll()
    End Sub

    Private Sub txtCuit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCuit.KeyPress
        ' The CUIT box uses Entero mode, the same mode as the start-date box.
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtDomicilio_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtFecha_inicio_actividad_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFecha_inicio_actividad.GotFocus
        txtFecha_inicio_actividad.SelectAll()
    End Sub

    Private Sub txtFecha_inicio_actividad_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFecha_inicio_actividad.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtLeyenda_factura2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtLocalidad_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLocalidad.GotFocus
        txtLocalidad.SelectAll()
    End Sub

    Private Sub txtLocalidad_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLocalidad.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtNombre_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNombre.GotFocus
        txtNombre.SelectAll()
    End Sub

    Private Sub txtNombre_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNombre.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtNumero_ingresos_brutos_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumero_ingresos_brutos.GotFocus
        txtNumero_ingresos_brutos.SelectAll()
    End Sub

    Private Sub txtNumero_ingresos_brutos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumero_ingresos_brutos.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtLeyenda_contacto2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtNombre_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNombre.LostFocus
        ' Trimming here turns a name of only spaces into an empty string, so the empty-name check
        ' on save rejects it whenever focus left the box before the save.
        txtNombre.Text = txtNombre.Text.Trim
    End Sub

    Private Sub txtCP_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCP.LostFocus
        ' CP, CUIT, Localidad and Ingresos brutos are trimmed the same way, so their empty checks
        ' also catch input made only of spaces.
        txtCP.Text = txtCP.Text.Trim
    End Sub

    Private Sub txtCuit_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCuit.LostFocus
        txtCuit.Text = txtCuit.Text.Trim
    End Sub

    Private Sub txtLocalidad_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLocalidad.LostFocus
        txtLocalidad.Text = txtLocalidad.Text.Trim
    End Sub

    Private Sub txtNumero_ingresos_brutos_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumero_ingresos_brutos.LostFocus
        txtNumero_ingresos_brutos.Text = txtNumero_ingresos_brutos.Text.Trim
    End Sub

    ''' <summary>
    ''' The checks run in a fixed order and stop at the first failure, showing a message and moving
    ''' focus to that control; nothing is written unless every check passes.
    ''' </summary>
    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click


        If txtNombre.Text = "" Then
            MessageBox.Show("Falta el nombre.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNombre.Focus()
            Exit Sub
        End If

        ' A CUIT that fails CUITL_VALIDO is still accepted when it equals CONST_DEMO_CUIT, which
        ' lets the demo data through.
        If CUITL_VALIDO(txtCuit.Text) = False Then
            If txtCuit.Text <> CONST_DEMO_CUIT Then
                MessageBox.Show("Cuit invalido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCuit.Focus()
                Exit Sub
            End If
        End If

        If txtCondicion_iva.SelectedValue Is Nothing Then
            MessageBox.Show("Condición en IVA no válido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCondicion_iva.Focus()
            Exit Sub
        End If

        If txtNumero_ingresos_brutos.Text = "" Then
            MessageBox.Show("Número en Ingresos Brutos no válido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNumero_ingresos_brutos.Focus()
            Exit Sub
        End If

        ' Passing IsDate here means that Date.Parse on the same text in the save call below can
        ' succeed under the same culture.
        If IsDate(txtFecha_inicio_actividad.Text) = False Then
            MessageBox.Show("Fecha de inicio de actividad no válido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha_inicio_actividad.Focus()
            Exit Sub
        End If

        If txtActividad.Text = "" Then
            MessageBox.Show("Indique la actividad.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtActividad.Focus()
            Exit Sub
        End If

        If txtLocalidad.Text = "" Then
            MessageBox.Show("Indique la localidad.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLocalidad.Focus()
            Exit Sub
        End If

        If txtCP.Text = "" Then
            MessageBox.Show("Indique el código postal.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCP.Focus()
            Exit Sub
        End If

        If txtCodigo_provincia.SelectedValue Is Nothing Then
            MessageBox.Show("Indique la provincia.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo_provincia.Focus()
            Exit Sub
        End If


        ' A new row must have an unused CUIT, and EXISTE rejects a duplicate before any
        ' transaction opens; in edit mode a duplicate only produces a warning.
        If registro = 0 Then
            If EXISTE(txtCuit.Text) Then
                MessageBox.Show("El CUIT ingresado ya fue dado de alta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCuit.Focus()
                Exit Sub
            End If
        Else
            ' Example: editing row 5 with a CUIT that SELECT_REGISTRO maps to row 8 asks for
            ' confirmation, with No as the default button; a result of 0 (no match) or 5 (this
            ' same row) passes without a prompt.
            If SELECT_REGISTRO(txtCuit.Text) <> 0 And registro <> SELECT_REGISTRO(txtCuit.Text) Then
                If MessageBox.Show("El CUIT ingresado corresponde a una empresa que ya fue dada de alta." & vbCrLf & "Ignorar y continuar?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                    txtCuit.Focus()
                    Exit Sub
                End If
            End If
        End If

        ' This check runs after the duplicate test and reports through MostrarError with a section
        ' caption instead of MessageBox.
        If txtTipo_persona.SelectedValue Is Nothing Then
            MostrarError("Indique el tipo de persona.", "ARCHIVOS > TABLA DE CUITS", "", Nothing)
            txtTipo_persona.Focus()
            Exit Sub
        End If

        Using CN As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            CN.Open()
            ' Every write below goes through TR, so the CUIT row and its default records are
            ' committed together.
            Dim TR As SqlTransaction = CN.BeginTransaction
            Dim nuevoRegistro As Integer = registro

            If registro = 0 Then
                ' INSERT returns the new key, which replaces the 0 in registro once the transaction
                ' commits. After a successful save, registro holds the id of the saved row for the caller.
                nuevoRegistro = INSERT(TR, txtNombre.Text, txtCondicion_iva.SelectedValue, txtCuit.Text, txtNumero_inscripcion_rpc.Text, txtNumero_ingresos_brutos.Text, txtCoop_nmp.Text, txtCoop_nmn.Text, Date.Parse(txtFecha_inicio_actividad.Text), txtActividad.Text, txtDireccion.Text, txtLocalidad.Text, txtCP.Text, CShort(txtCodigo_provincia.SelectedValue), txtTipo_persona.SelectedValue, 0, Integer.MinValue)
                ' REGISTRO_CUIT is set to the new key before the default records are inserted, so
                ' anything that reads it during those inserts sees the new row.
                REGISTRO_CUIT = nuevoRegistro

                '-------------------------------------------------------------------------------------------------------------------------------------
                '                                           SE CREA UN REGISTRO BASICO DE ACTIVIDAD
                '-------------------------------------------------------------------------------------------------------------------------------------
                oLI_TABLA_ACTIVIDADES.INSERT(TR, "ACTIVIDAD UNICA", mLI_TIPOS.LI_TiposRegimenIIBBENUM.Local, 0, 0, "")

                '-------------------------------------------------------------------------------------------------------------------------------------
                '                                           SE CREA UN REGISTRO BASICO DE CONCEPTO
                '-------------------------------------------------------------------------------------------------------------------------------------
                oLI_TABLA_CONCEPTOS.INSERT(TR, "10", "CONCEPTO UNICO", mLI_TIPOS.LI_TiposPorcentajeIVAENUM.P2100, Integer.MinValue, mLI_TIPOS.LI_TiposDebitoFiscalIVAENUM.VentaCosasMuebles, mLI_TIPOS.LI_TiposCreditoFiscalIVAENUM.CompraBienesExeptoBienesUso, "", "")

                '-------------------------------------------------------------------------------------------------------------------------------------
                '                                           SE CREA UN EL AREA INICIAL
                '-------------------------------------------------------------------------------------------------------------------------------------
                oSJ_TABLA_AREAS.INSERT(tr, 1, "AREA 1")

                '-------------------------------------------------------------------------------------------------------------------------------------
                '                                           SE CREA UN PARTICION INICAL EN EL AREA 1
                '-------------------------------------------------------------------------------------------------------------------------------------
                oSJ_TABLA_AREAS_PARTICIONES.INSERT(tr, 1, 1, "PARTICION 1")


            Else
                ' Edit mode rewrites only the existing row and adds no default records; the
                ' province value is converted with CShort, and the combo check above ensures it is
                ' not Nothing.
                oTABLA_CUIT.UPDATE(TR, registro, txtNombre.Text, txtCondicion_iva.SelectedValue, txtCuit.Text, txtNumero_inscripcion_rpc.Text, txtNumero_ingresos_brutos.Text, txtCoop_nmp.Text, txtCoop_nmn.Text, Date.Parse(txtFecha_inicio_actividad.Text), txtActividad.Text, txtDireccion.Text, txtLocalidad.Text, txtCP.Text, CShort(txtCodigo_provincia.SelectedValue), txtTipo_persona.SelectedValue)
            End If
            ' If any call above throws, Commit is skipped and closing the connection at End Using
            ' rolls back the open transaction, so registro keeps its earlier value.
            TR.Commit()
            registro = nuevoRegistro
        End Using

        MessageBox.Show("El registro ha sido grabado." & vbCrLf & vbCrLf & "Nota: Como parte del alta de la CUIT se incluyeron registros por defecto en distintas talbas y que pueden modificadas mas tarde por el usuario.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        ' Hide is used instead of Close so the form stays alive and the caller can still read
        ' cancelado and registro.
        cancelado = False
        Me.Hide()

    End Sub

    Private Sub txtNumero_inscripcion_rpc_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumero_inscripcion_rpc.GotFocus
        txtNumero_inscripcion_rpc.SelectAll()
    End Sub

    Private Sub txtNumero_inscripcion_rpc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumero_inscripcion_rpc.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtLeyenda_otros1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    ''' <summary>
    ''' Fills the form with fixed sample values and then runs the normal save path, so the same
    ''' checks and inserts apply.
    ''' </summary>
    Private Sub cmdDemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtNombre.Text = "DEMO"
        ' The demo CUIT is the one value that the CUIT check accepts without passing CUITL_VALIDO.
        txtCuit.Text = CONST_DEMO_CUIT
        txtCondicion_iva.SelectedValue = mLI_TIPOS.LI_TiposCondicionIVAENUM.ResponsableInscripto
        ' Ingresos brutos reuses the CUIT text so that its non-empty check passes.
        txtNumero_ingresos_brutos.Text = txtCuit.Text
        txtFecha_inicio_actividad.Text = "01/01/2014"
        txtActividad.Text = "ESTUDIO CONTABLE"
        txtLocalidad.Text = "EL DORADO"
        txtNumero_inscripcion_rpc.Text = "1234567"
        txtCP.Text = "9999"
        txtCodigo_provincia.SelectedValue = 902S

        ' The person type is not set here, so the save completes only if one was already selected.
        cmdAceptar_Click(sender, e)
    End Sub

    Private Sub txtTorre_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtManzana_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtSector_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtCalle_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtNumero_casa_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtPiso_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtDpto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtDireccion_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDireccion.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtCoop_nmn_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCoop_nmn.GotFocus
        txtCoop_nmn.SelectAll()
    End Sub

    Private Sub txtCoop_nmp_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCoop_nmp.GotFocus
        txtCoop_nmp.SelectAll()
    End Sub

    Private Sub txtCoop_nmp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCoop_nmp.KeyPress
        ' The cooperative boxes are never checked on save; their text is passed to INSERT or
        ' UPDATE as typed.
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtCoop_nmn_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCoop_nmn.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub
End Class
