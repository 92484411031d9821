' Handles per-field input behaviour for the personnel record form, plus a few lookups tied to
' those fields. Focus handlers select a box's whole text on entry. Keystroke handlers pass each
' KeyPressEventArgs to the shared KeyPressed routine, with a mode chosen per field. Leave-focus
' handlers either normalise a numeric entry or refresh a description box from a code lookup.
' Choosing an area reloads the partition combo from SQL Server, scoped by REGISTRO_CUIT and the
' selected area code, while the photo buttons keep the FOTO byte array and the picFoto image in
' step.
Option Explicit On
Option Strict On

Imports GalteMex
Imports Fenix_Mensajes_Pantalla

Partial Public Class frmSJ_Personal_legajos_grabar
    Inherits System.Windows.Forms.Form

#Region "Validaciones de Textbox"

    ''' <summary>
    ''' Selecting all text on entry lets the first keystroke replace the whole value instead of
    ''' inserting into it; the other GotFocus handlers in this region repeat this for their own
    ''' controls.
    ''' </summary>
    Private Sub txtCr_sucursal_GotFocus(sender As Object, e As System.EventArgs) Handles txtCr_sucursal.GotFocus
        Me.txtCr_sucursal.SelectAll()
    End Sub

    ''' <summary>
    ''' Each KeyPress handler in this region does nothing but forward the event to KeyPressed with
    ''' one KeyPressedEnum mode, so changing what a field accepts means changing the mode passed,
    ''' not the handler body.
    ''' </summary>
    Private Sub txtCr_sucursal_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCr_sucursal.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' The text is reformatted only when it parses as a Short. Any other text stays as typed.
    ''' </summary>
    Private Sub txtCr_sucursal_LostFocus(sender As Object, e As System.EventArgs) Handles txtCr_sucursal.LostFocus
        Dim Valor As Short

        ' Examples: "7" becomes "007" and "45" becomes "045", while "1234" stays "1234" because
        ' the pattern only sets a minimum width; "40000" fails TryParse, as Short tops out at
        ' 32767, and is left as typed.
        If Short.TryParse(Me.txtCr_sucursal.Text, Valor) Then
            Me.txtCr_sucursal.Text = Format(Valor, "000")
        End If
    End Sub

    Private Sub txtAntiguedad_reconocida_GotFocus(sender As Object, e As System.EventArgs) Handles txtAntiguedad_reconocida.GotFocus
        Me.txtAntiguedad_reconocida.SelectAll()
    End Sub

    Private Sub txtNumero_documento_GotFocus(sender As Object, e As System.EventArgs) Handles txtNumero_documento.GotFocus
        Me.txtNumero_documento.SelectAll()
    End Sub

    Private Sub txtNacimiento_GotFocus(sender As Object, e As System.EventArgs) Handles txtNacimiento.GotFocus
        Me.txtNacimiento.SelectAll()
    End Sub

    Private Sub txtNacionalidad_GotFocus(sender As Object, e As System.EventArgs) Handles txtNacionalidad.GotFocus
        Me.txtNacionalidad.SelectAll()
    End Sub

    Private Sub txtDomicilio_GotFocus(sender As Object, e As System.EventArgs) Handles txtDomicilio.GotFocus
        Me.txtDomicilio.SelectAll()
    End Sub

    Private Sub txtLocalidad_GotFocus(sender As Object, e As System.EventArgs) Handles txtLocalidad.GotFocus
        Me.txtLocalidad.SelectAll()
    End Sub

    Private Sub txtCP_GotFocus(sender As Object, e As System.EventArgs) Handles txtCP.GotFocus
        Me.txtCP.SelectAll()
    End Sub

    Private Sub txtCuil_GotFocus(sender As Object, e As System.EventArgs) Handles txtCuil.GotFocus
        Me.txtCuil.SelectAll()
    End Sub

    Private Sub txtIngreso_GotFocus(sender As Object, e As System.EventArgs) Handles txtIngreso.GotFocus
        Me.txtIngreso.SelectAll()
    End Sub

    Private Sub txtEgreso_GotFocus(sender As Object, e As System.EventArgs) Handles txtEgreso.GotFocus
        Me.txtEgreso.SelectAll()
    End Sub

    Private Sub txtResolucion_situacion_GotFocus(sender As Object, e As System.EventArgs) Handles txtResolucion_situacion.GotFocus
        Me.txtResolucion_situacion.SelectAll()
    End Sub

    Private Sub txtCr_cbu_GotFocus(sender As Object, e As System.EventArgs)
        Me.txtCr_cbu.SelectAll()
    End Sub

    Private Sub txtCr_cuenta_GotFocus(sender As Object, e As System.EventArgs) Handles txtCr_cuenta.GotFocus
        Me.txtCr_cuenta.SelectAll()
    End Sub

    Private Sub txtSICOSS_Codigo_actividad_GotFocus(sender As Object, e As System.EventArgs) Handles txtSICOSS_Codigo_actividad.GotFocus
        Me.txtSICOSS_Codigo_actividad.SelectAll()
    End Sub

    Private Sub txtSICOSS_Codigo_condicion_GotFocus(sender As Object, e As System.EventArgs) Handles txtSICOSS_Codigo_condicion.GotFocus
        Me.txtSICOSS_Codigo_condicion.SelectAll()
    End Sub

    Private Sub txtSICOSS_codigo_contratacion_GotFocus(sender As Object, e As System.EventArgs) Handles txtSICOSS_codigo_contratacion.GotFocus
        Me.txtSICOSS_codigo_contratacion.SelectAll()
    End Sub

    Private Sub txtSICOSS_Codigo_os_GotFocus(sender As Object, e As System.EventArgs) Handles txtSICOSS_Codigo_os.GotFocus
        Me.txtSICOSS_Codigo_os.SelectAll()
    End Sub

    Private Sub txtSICOSS_Codigo_siniestrado_GotFocus(sender As Object, e As System.EventArgs) Handles txtSICOSS_Codigo_siniestrado.GotFocus
        Me.txtSICOSS_Codigo_siniestrado.SelectAll()
    End Sub

    Private Sub txtSICOSS_Localidad_GotFocus(sender As Object, e As System.EventArgs) Handles txtSICOSS_Localidad.GotFocus
        Me.txtSICOSS_Localidad.SelectAll()
    End Sub

    Private Sub txtSICOSS_porc_td_GotFocus(sender As Object, e As System.EventArgs) Handles txtSICOSS_porc_td.GotFocus
        Me.txtSICOSS_porc_td.SelectAll()
    End Sub

    Private Sub txtLegajo_GotFocus(sender As Object, e As System.EventArgs) Handles txtLegajo.GotFocus
        Me.txtLegajo.SelectAll()
    End Sub

    ''' <summary>
    ''' Dec mode is used here and on both SICOSS percentage boxes; those two are also reformatted
    ''' when they lose focus, while this box is not.
    ''' </summary>
    Private Sub txtAntiguedad_reconocida_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtAntiguedad_reconocida.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtCP_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCP.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtCr_cbu_KeyPress(sender As Object, e As KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtCr_cuenta_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCr_cuenta.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtCuil_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCuil.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtDomicilio_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDomicilio.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtEgreso_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtEgreso.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtFecha_situacion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFecha_situacion.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtIngreso_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtIngreso.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtLegajo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtLegajo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtLocalidad_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtLocalidad.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtNacimiento_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNacimiento.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtNacionalidad_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNacionalidad.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtNumero_documento_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNumero_documento.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtResolucion_situacion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtResolucion_situacion.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtSICOSS_Codigo_actividad_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSICOSS_Codigo_actividad.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtSICOSS_Codigo_condicion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSICOSS_Codigo_condicion.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtSICOSS_codigo_contratacion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSICOSS_codigo_contratacion.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtSICOSS_Codigo_os_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSICOSS_Codigo_os.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtSICOSS_Codigo_siniestrado_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSICOSS_Codigo_siniestrado.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtSICOSS_Localidad_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSICOSS_Localidad.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtSICOSS_porc_td_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSICOSS_porc_td.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    ''' <summary>
    ''' The Handles clause, not the method name, decides which control is served: this one is wired
    ''' to txtTipo_condicion, and several below follow the same pattern (txtSituacion to
    ''' txtCodigo_situacion, txtSexo to txtTipo_sexo, txtProvincia to txCodigo_provincia).
    ''' </summary>
    Private Sub txtCondicion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTipo_condicion.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtSituacion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo_situacion.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtTipo_documento_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTipo_documento.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtTitulo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTitulo.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtSexo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTipo_sexo.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtEstado_civil_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTipo_estado_civil.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtSICOSS_Corresponde_reduccion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSICOSS_Corresponde_reduccion.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    ''' <summary>
    ''' A check box goes through the same KeyPressed routine as the text boxes, with mode Otros.
    ''' </summary>
    Private Sub chkSICOSS_scvo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles chkSICOSS_scvo.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    ''' <summary>
    ''' Wired to txtSICOSS_porc_aporte_adicional_ss despite the shorter method name; the same
    ''' control's two-decimal formatting on leave is handled further down.
    ''' </summary>
    Private Sub txtSicoss_porc_adicional_ss_GotFocus(sender As Object, e As EventArgs) Handles txtSICOSS_porc_aporte_adicional_ss.GotFocus
        Me.txtSICOSS_porc_aporte_adicional_ss.SelectAll()
    End Sub

    Private Sub txtSicoss_porc_adicional_ss_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSICOSS_porc_aporte_adicional_ss.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtVigencia_GotFocus(sender As Object, e As System.EventArgs) Handles txtVigencia.GotFocus
        Me.txtVigencia.SelectAll()
    End Sub

    Private Sub txtVigencia_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtVigencia.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtComentarios_vigencia_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtComentarios_vigencia.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtProvincia_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txCodigo_provincia.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtSICOSS_Omitir_931_observaciones_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSICOSS_Omitir_931_observaciones.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    ''' <summary>
    ''' Loads an image file chosen by the user into FOTO and shows it in picFoto; cancelling or an
    ''' empty file name returns before anything changes, so the current photo stays.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles CambiarImagenToolStripButton1.Click
        OpenDlg.Filter = "Archivos de imágen|*.jpg;*.png;*.bmp"
        OpenDlg.DefaultExt = "JPG"
        ' Clearing FileName keeps the dialog from opening with the previous selection and gives
        ' the empty-name check below a known starting value.
        OpenDlg.FileName = ""

        Try
            If OpenDlg.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub

            If OpenDlg.FileName = "" Then Exit Sub
            Dim fi As New IO.FileInfo(OpenDlg.FileName)
            ' ReDim takes an upper bound, so FOTO gets fi.Length + 1 elements; for a 1000-byte
            ' file that is indexes 0 to 1000. A file larger than Integer.MaxValue bytes makes CInt
            ' throw, which lands in the Catch.
            ReDim FOTO(CInt((fi.Length)))
            Using fs As New IO.FileStream(OpenDlg.FileName, IO.FileMode.Open, IO.FileAccess.Read)
                fs.Read(FOTO, 0, CInt((fi.Length)))
                ' The MemoryStream is left outside the Using block: an image from Image.FromStream
                ' needs its stream open for as long as the image is used, so disposing it here
                ' would break later drawing of picFoto. Only the FileStream is disposed, since its
                ' bytes are already copied into FOTO.
                picFoto.Image = Image.FromStream(New IO.MemoryStream(FOTO, 0, CInt((fi.Length))))
            End Using

        Catch ex As Exception
            ' Any failure while opening, reading or decoding, such as a file that is not a valid
            ' image, is reported here instead of propagating out of the click handler.
            Melrilia_Logger.MostrarExepcion("No se pudo obtener la foto.", "", ex, "")
        End Try
    End Sub

    Private Sub BorrarImagenToolStripButton2_Click(sender As Object, e As EventArgs) Handles BorrarImagenToolStripButton2.Click
        ' The bytes and the shown picture are cleared together so the stored photo and the display
        ' stay in step.
        FOTO = Nothing
        picFoto.Image = Nothing
    End Sub

    Private Sub txtDEJOS_tipo_porcentaje_GotFocus(sender As Object, e As EventArgs) Handles txtDejos_tipo_porcentaje.GotFocus
        txtDejos_tipo_porcentaje.SelectAll()
    End Sub

    Private Sub txtDEJOS_tipo_porcentaje_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDejos_tipo_porcentaje.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtFecha_categoria_GotFocus(sender As Object, e As EventArgs) Handles txtFecha_categoria.GotFocus
        txtFecha_categoria.SelectAll()
    End Sub

    ''' <summary>
    ''' Wired to txtCodigo_categoria; the KeyPress and LostFocus handlers with the same method
    ''' prefix serve that control too.
    ''' </summary>
    Private Sub txtCategoria1_GotFocus(sender As Object, e As EventArgs) Handles txtCodigo_categoria.GotFocus
        txtCodigo_categoria.SelectAll()
    End Sub

    Private Sub txtCategoria1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo_categoria.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtCategoria1_LostFocus(sender As Object, e As EventArgs) Handles txtCodigo_categoria.LostFocus
        ' Clearing first means an empty or non-numeric code, or one beyond Integer range, leaves
        ' the description blank instead of showing the previous category's text.
        txtDescripcion_categoria.Text = ""

        Dim Codigo As Integer

        If Integer.TryParse(txtCodigo_categoria.Text, Codigo) Then
            txtDescripcion_categoria.Text = oSJ_TABLA_CATEGORIAS.SELECT_DESCRIPCION(Codigo)
        End If
    End Sub

    Private Sub txtFecha_categoria_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFecha_categoria.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtResolucion_categoria_GotFocus(sender As Object, e As EventArgs) Handles txtResolucion_categoria.GotFocus
        txtResolucion_categoria.SelectAll()
    End Sub

    Private Sub txtResolucion_categoria_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtResolucion_categoria.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    ''' <summary>
    ''' txtCodigo_area is used as a bound combo (see its SelectedIndexChanged handler below) but
    ''' still passes keystrokes through KeyPressed with mode Otros, as does txtCodigo_particion.
    ''' </summary>
    Private Sub txtArea_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo_area.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtParticion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo_particion.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    ''' <summary>
    ''' Wired to txtDejos_tipo_funcion; its KeyPress handler, with mode Entero, appears a few
    ''' methods further down.
    ''' </summary>
    Private Sub txtDEJOS_Codigo_funcion1_GotFocus(sender As Object, e As EventArgs) Handles txtDejos_tipo_funcion.GotFocus
        txtDejos_tipo_funcion.SelectAll()
    End Sub

    Private Sub txtCorte_control_GotFocus(sender As Object, e As EventArgs) Handles txtCorte_control.GotFocus
        txtCorte_control.SelectAll()
    End Sub

    Private Sub txtCorte_control_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCorte_control.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    ''' <summary>
    ''' Wired to txtDejos_numero_lugar_pago despite the method name.
    ''' </summary>
    Private Sub txtDejos_lugar_pago1_GotFocus(sender As Object, e As EventArgs) Handles txtDejos_numero_lugar_pago.GotFocus
        txtDejos_numero_lugar_pago.SelectAll()
    End Sub

    Private Sub txtDejos_lugar_pago1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDejos_numero_lugar_pago.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtDEJOS_Codigo_funcion1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDejos_tipo_funcion.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' Rebuilds the partition combo for the area just chosen, listing only partitions whose
    ''' REGISTRO_CUIT and CODIGO match the current values.
    ''' </summary>
    Private Sub txtCodigo_area_SelectedIndexChanged(sender As Object, e As EventArgs) Handles txtCodigo_area.SelectedIndexChanged
        ' Unbinding first means that when no area is selected, the partition combo is left empty
        ' instead of keeping the previous area's partitions.
        Me.txtCodigo_particion.DataSource = Nothing

        If Me.txtCodigo_area.SelectedValue IsNot Nothing Then
            Using SQLConexion As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                SQLConexion.Open()
                ' The display text is prefixed with the area code padded to two digits: STR(7)
                ' gives a right-aligned "7", LTRIM strips the padding, "00" + "7" is "007" and
                ' RIGHT(..., 2) yields "07", so a row reads "07 - " followed by its description.
                ' REGISTRO_CUIT and the area code are passed as parameters, not spliced into the
                ' SQL text.
                Using Adaptador As New SqlClient.SqlDataAdapter("SELECT CODIGO_PARTICION, RIGHT('00' + LTRIM(STR(CODIGO)), 2) + ' - ' + DESCRIPCION AS DESCRIPCION FROM SJ_TABLA_AREAS_PARTICIONES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO", SQLConexion)
                    Dim Tabla As New DataTable

                    Adaptador.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    Adaptador.SelectCommand.Parameters.AddWithValue("@CODIGO", Me.txtCodigo_area.SelectedValue)

                    Adaptador.Fill(Tabla)

                    Dim BindingSource As New BindingSource

                    BindingSource.DataSource = Tabla
                    ' Sorting by CODIGO_PARTICION orders the list by partition value, not by the
                    ' display text.
                    BindingSource.Sort = "CODIGO_PARTICION"

                    Me.txtCodigo_particion.DataSource = BindingSource

                    Me.txtCodigo_particion.DisplayMember = "DESCRIPCION"
                    Me.txtCodigo_particion.ValueMember = "CODIGO_PARTICION"
                    ' Binding a data source to a combo selects its first item automatically;
                    ' resetting to -1 leaves no partition chosen until the user picks one.
                    Me.txtCodigo_particion.SelectedIndex = -1
                End Using
            End Using
        End If
    End Sub

    Private Sub cmdBuscarCategoria_Click(sender As Object, e As EventArgs) Handles cmdBuscarCategoria.Click
        Dim Codigo_categoria As Integer

        ' A result of 0 is treated as no selection and leaves both category boxes untouched.
        Codigo_categoria = oSJ_Buscar_categoria.Buscar
        If Codigo_categoria <> 0 Then
            Me.txtCodigo_categoria.Text = Codigo_categoria.ToString
            ' The description is filled directly here, so it does not depend on the code box's
            ' LostFocus lookup having run.
            Me.txtDescripcion_categoria.Text = oSJ_TABLA_CATEGORIAS.SELECT_DESCRIPCION(Codigo_categoria)
            Me.txtCodigo_categoria.Focus()
            SendTab()
        End If
    End Sub

    ''' <summary>
    ''' txtFuncion is also a combo (it has SelectedIndexChanged); typed text goes through KeyPressed
    ''' with mode Mayusculas and is cut to 30 characters on leave.
    ''' </summary>
    Private Sub txtFuncion_KeyPress1(sender As Object, e As KeyPressEventArgs) Handles txtFuncion.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub cmdBuscarCodigo_lista_aceditacion_Click(sender As Object, e As EventArgs) Handles cmdBuscarCodigo_lista_aceditacion.Click
        Dim Formulario As frmSJ_Buscar_lista_acreditacion

        ' My.Forms returns the project's default instance. Because it is disposed at the end, the
        ' next access creates a fresh form, so CANCELADO and CODIGO from this search do not carry
        ' over into the next one.
        Formulario = My.Forms.frmSJ_Buscar_lista_acreditacion
        Formulario.ShowDialog()

        ' CODIGO is only read when the search was not cancelled; a cancelled search leaves both
        ' list boxes as they were.
        If Formulario.CANCELADO = False Then
            Me.txtCodigo_lista_acreditacion.Text = Formulario.CODIGO.ToString
            Me.txtDescripcion_lista_acreditacion.Text = oSJ_TABLA_LISTAS_ACREDITACION.SELECT_DESCRIPCION(Formulario.CODIGO)
            Me.txtCodigo_lista_acreditacion.Focus()
            SendTab()
        End If

        Formulario.Dispose()
        Formulario = Nothing
    End Sub

    Private Sub txtCodigo_lista_acreditacion_GotFocus(sender As Object, e As EventArgs) Handles txtCodigo_lista_acreditacion.GotFocus
        Me.txtCodigo_lista_acreditacion.SelectAll()

    End Sub

    Private Sub txtCodigo_lista_acreditacion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo_lista_acreditacion.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtCodigo_lista_acreditacion_LostFocus(sender As Object, e As EventArgs) Handles txtCodigo_lista_acreditacion.LostFocus
        Dim Codigo As Short

        ' Parsing as Short limits accepted codes to -32768 to 32767, so "40000" and "ABC" both
        ' take the Else branch and blank the description.
        If Short.TryParse(Me.txtCodigo_lista_acreditacion.Text, Codigo) Then

            ' EXISTE is checked first, so a well-formed but unknown code blanks the description
            ' instead of being passed to SELECT_DESCRIPCION.
            If oSJ_TABLA_LISTAS_ACREDITACION.EXISTE(Codigo) Then
                Me.txtDescripcion_lista_acreditacion.Text = oSJ_TABLA_LISTAS_ACREDITACION.SELECT_DESCRIPCION(Codigo)
            Else
                Me.txtDescripcion_lista_acreditacion.Text = ""
            End If

        Else
            Me.txtDescripcion_lista_acreditacion.Text = ""
        End If
    End Sub

    Private Sub txtLeyenda_recibos_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtLeyenda_recibos.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtSICOSS_porc_aporte_adicional_ss_LostFocus(sender As Object, e As EventArgs) Handles txtSICOSS_porc_aporte_adicional_ss.LostFocus
        Dim Valor As Decimal

        ' Normalises to two decimals using the current culture's number format: "3.5" becomes
        ' "3.50" and "12.3456" rounds to "12.35"; text that does not parse is left as typed.
        If Decimal.TryParse(Me.txtSICOSS_porc_aporte_adicional_ss.Text, Valor) Then
            Me.txtSICOSS_porc_aporte_adicional_ss.Text = Format(Valor, "0.00")
        End If
    End Sub

    Private Sub txtSICOSS_porc_td_LostFocus(sender As Object, e As EventArgs) Handles txtSICOSS_porc_td.LostFocus
        Dim Valor As Decimal

        ' Same two-decimal normalisation as the additional-contribution percentage box, applied to
        ' this box's own text.
        If Decimal.TryParse(Me.txtSICOSS_porc_td.Text, Valor) Then
            Me.txtSICOSS_porc_td.Text = Format(Valor, "0.00")
        End If
    End Sub

    Private Sub txtUOCRA_Afiliado_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtUOCRA_Afiliado.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtUOCRA_Convenio_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtUOCRA_Convenio.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtUOCRA_Categoria_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtUOCRA_Categoria.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtSICOSS_Codigo_zona_GotFocus(sender As Object, e As EventArgs) Handles txtSICOSS_Codigo_zona.GotFocus
        Me.txtSICOSS_Codigo_zona.SelectAll()
    End Sub

    Private Sub txtSICOSS_Codigo_zona_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSICOSS_Codigo_zona.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtSICOSS_Forma_pago_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSICOSS_Forma_pago.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtFuncion_SelectedIndexChanged(sender As Object, e As EventArgs) Handles txtFuncion.SelectedIndexChanged

    End Sub

    Private Sub txtFuncion_LostFocus(sender As Object, e As EventArgs) Handles txtFuncion.LostFocus
        ' Keeps only the first 30 characters, whether the text was typed or picked from the list;
        ' text of 30 characters or fewer is returned unchanged by Strings.Left.
        txtFuncion.Text = Strings.Left(txtFuncion.Text, 30)
    End Sub

#End Region

End Class
