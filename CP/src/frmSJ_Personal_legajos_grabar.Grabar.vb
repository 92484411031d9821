' Validates a personnel file (legajo) entry form and then saves it to SQL Server, inserting a new
' record or updating an existing one. cmdGrabar_Click first checks every tab of the form in a
' fixed order, switching to the tab that holds a bad field and stopping at the first failure. It
' then turns the control values into typed locals, using Short.MinValue, Integer.MinValue or
' Nothing for fields left blank, and writes them through the oSJ_TABLA_* helpers. The write runs
' inside SqlTransaction objects. PARAMETRO_LEGAJO = 0 selects the insert path, and any other value
' selects the update path. A second, separate transaction then passes the same data to
' UPDATE_CUIL, and an optional FAECYS dialog follows before the form hides.
Imports System.Data.SqlClient
Imports GalteMex
Imports GalteMex.mSJ_TIPOS
Imports Melrilia_Logger
Partial Public Class frmSJ_Personal_legajos_grabar
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs only when the user clicks Grabar, and does all of its work in order. Validation exits
    ''' at the first bad field. Confirmation prompts can also exit when the user answers No. After
    ''' those come value conversion, an optional reentry dialog, the main insert or update
    ''' transaction, the CUIL transaction and the FAECYS dialog. Nothing is written to the database
    ''' until every check and prompt has passed.
    ''' </summary>
    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click

        ' Typed copies of the form values. They are filled either by the TryParse calls during
        ' validation or in the conversion block before the database writes.
        Dim LEGAJO As Integer
        Dim INGRESO As Date
        Dim Pegreso As Date
        Dim Ncodigo_categoria As Integer
        Dim Ncodigo_area As Short
        Dim Ncodigo_particion As Short
        Dim Fcategoria As Date
        Dim Ncodigo_lista_acreditacion As Short
        Dim Ddejos_tipo_porcentaje As Byte
        Dim Ndejos_tipo_modulo As Short
        Dim Ncodigo_unidad_proceso As Short
        Dim SICOSS_Codigo_situacion As Short
        Dim SICOSS_Codigo_condicion As Short
        Dim SICOSS_Codigo_siniestrado As Short
        Dim SICOSS_Codigo_actividad As Short
        Dim SICOSS_codigo_contratacion As Short
        ' Both SICOSS percentages are required, because an empty box fails Decimal.TryParse below.
        Dim SICOSS_porc_td As Decimal
        Dim SICOSS_porc_aporte_adicional_ss As Decimal
        Dim SICOSS_Codigo_zona As Short
        Dim SICOSS_Forma_pago As Byte
        Dim UOCRA_Convenio As Integer
        Dim UOCRA_Categoria As Integer
        Dim Nsituacion_revista As Short
        Dim Ndia_inicio_condicion As Short
        Dim Ncodigo_condicion As Short
        ' Filled only by the reentry dialog when an inactive legajo is edited. They feed the
        ' SICOSS history insert on the update path.
        Dim CambioSituacionRevistaFecha As Date
        Dim CambioSituacionRevistaCodigo As Integer

        'VERIFICAR CAMPOS IMPRESCINBLES
        If Integer.TryParse(txtLegajo.Text, LEGAJO) = False Then
            ' Each failed check moves the tab control to the page that holds the offending field,
            ' shows a message, focuses the field and leaves the handler without saving.
            tbControl.SelectedIndex = 0
            MessageBox.Show("Legajo incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Exit Sub
        End If

        If Trim(txtNombre.Text) = "" Then
            tbControl.SelectedIndex = 0
            MessageBox.Show("Nombre incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNombre.Focus()
            Exit Sub
        End If

        If txtTipo_documento.Text = "" Then
            tbControl.SelectedIndex = 0
            MessageBox.Show("Tipo de documento incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtTipo_documento.Focus()
            Exit Sub
        End If

        ' IsNumeric accepts any numeric text. The CUIL comparison further down relies on this
        ' number through Val.
        If IsNumeric(txtNumero_documento.Text) = False Then
            tbControl.SelectedIndex = 0
            MessageBox.Show("Número de documento incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNumero_documento.Focus()
            Exit Sub
        End If

        If Trim(txtNombre.Text) = "" Then
            tbControl.SelectedIndex = 0
            MessageBox.Show("Nombre incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            tbControl.SelectedIndex = 0
            txtNombre.Focus()
            Exit Sub
        End If

        ' "__/__/____" is the text of the unfilled mask, so an empty birth date is allowed. It is
        ' converted to Nothing further down.
        If (txtNacimiento.Text <> "__/__/____" AndAlso IsDate(txtNacimiento.Text) = False) Then
            tbControl.SelectedIndex = 0
            MessageBox.Show("La fecha de nacimiento es incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNacimiento.Focus()
            Exit Sub
        End If

        If Trim(txtTipo_sexo.Text) = "" Then
            tbControl.SelectedIndex = 0
            MessageBox.Show("Sexo incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtTipo_sexo.Focus()
            Exit Sub
        End If

        If Trim(txtTipo_estado_civil.Text) = "" Then
            tbControl.SelectedIndex = 0
            MessageBox.Show("Estado civil incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtTipo_estado_civil.Focus()
            Exit Sub
        End If

        ' The province is passed to the writes as SelectedValue. Here it is only checked for
        ' non-empty text.
        If txCodigo_provincia.Text = "" Then
            tbControl.SelectedIndex = 0
            MessageBox.Show("Seleccione una provincia.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txCodigo_provincia.Focus()
            Exit Sub
        End If

        If txtCuil.Text <> "  -        -" Then
            ' The masked CUIL is rebuilt into plain digits from positions 1-2, 4-11 and the last
            ' character. For example, "20-12345678-3" becomes "20123456783" before CUITL_VALIDO
            ' checks it.
            If (CUITL_VALIDO(Microsoft.VisualBasic.Left(txtCuil.Text, 2) & Microsoft.VisualBasic.Mid(txtCuil.Text, 4, 8) &
                    Microsoft.VisualBasic.Right(txtCuil.Text, 1))) = False Then
                tbControl.SelectedIndex = 1
                MessageBox.Show("CUIL inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCuil.Focus()
                Exit Sub
            Else
                ' The 8 middle digits of the CUIL must equal the document number as numbers.
                ' Because Val is used, leading zeros do not matter, so "01234567" matches 1234567.
                If Val(Microsoft.VisualBasic.Mid(txtCuil.Text, 4, 8)) <> Val(txtNumero_documento.Text) Then
                    tbControl.SelectedIndex = 1
                    MessageBox.Show("El número de CUIL ingresado no coincide con el DNI.", "ATENCION",
                        MessageBoxButtons.OK, MessageBoxIcon.Error)
                    txtCuil.Focus()
                    Exit Sub
                End If
            End If

        End If


        'VALIDAR SEGUNDO TAB

        'MENSAJE PARA QUE NO HAYA CONTROLES VACIOS

        If IsNothing(txtTipo_condicion.SelectedValue) Then
            ' SelectedValue is Nothing when no item of the condition combo is chosen.
            tbControl.SelectedIndex = 1
            MessageBox.Show("Condición incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtTipo_condicion.Focus()
            Exit Sub
        End If

        ' The ingreso date is required. Its parsed value is reused later for the SICOSS history
        ' record and prefills the reentry dialog.
        If (Date.TryParse(txtIngreso.Text, INGRESO) = False) Then
            tbControl.SelectedIndex = 1
            MessageBox.Show("Fecha de ingreso inválida.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtIngreso.Focus()
            Exit Sub
        End If

        ' "  /  /" is the blank mask, so the egreso date is optional. When it is blank, Pegreso
        ' becomes Nothing, which is the default Date value.
        If (txtEgreso.Text <> "  /  /") Then
            If (Date.TryParse(txtEgreso.Text, Pegreso) = False) Then
                tbControl.SelectedIndex = 0
                MessageBox.Show("La fecha de egreso es incorrecta.", "ATENCION", MessageBoxButtons.OK,
                                MessageBoxIcon.Error)
                txtEgreso.Focus()
                Exit Sub
            End If
        Else
            Pegreso = Nothing
        End If


        ' An empty recognized-seniority box is written back as "0" on the form itself, so the
        ' IsNumeric check and Decimal.Parse below both succeed. For example, "" becomes "0", which
        ' becomes 0D.
        If (txtAntiguedad_reconocida.Text = "") Then
            txtAntiguedad_reconocida.Text = "0"
        End If

        If IsNumeric(txtAntiguedad_reconocida.Text) = False Then
            tbControl.SelectedIndex = 0
            MessageBox.Show("Antiguedad acumulada incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtAntiguedad_reconocida.Focus()
            Exit Sub
        End If

        ' The situación de revista combo must have a selection. Its value is later narrowed to a
        ' Byte for CODIGO_SITUACION.
        If (IsNothing(txtCodigo_situacion.SelectedValue)) Then
            tbControl.SelectedIndex = 1
            MessageBox.Show("Situación de revista incorrecto.", "ATENCION", MessageBoxButtons.OK,
                            MessageBoxIcon.Error)
            txtCodigo_situacion.Focus()
            Exit Sub
        End If

        ' The situation date is optional. When text is present, it must be a valid date; when
        ' blank, it becomes Nothing further down.
        If (txtFecha_situacion.Text <> "  /  /") Then
            If (IsDate(txtFecha_situacion.Text) = False) Then
                MessageBox.Show("Fecha de situación incorrecta.", "ATENCION", MessageBoxButtons.OK,
                                MessageBoxIcon.Error)
                txtFecha_situacion.Focus()
                Exit Sub
            End If
        End If


        'VALIDAR TERCER TAB

        'MENSAJE PARA QUE NO HAYA CONTROLES VACIOS

        If (Integer.TryParse(txtCodigo_categoria.Text, Ncodigo_categoria) = False) Then
            ' The category code must be an integer and must also exist in the category table, so
            ' two separate checks apply.
            tbControl.SelectedIndex = 2
            MostrarError("Categoría inválida.", "Cargos.")
            txtCodigo_categoria.Focus()
            Exit Sub
        Else
            If (GalteMex.oSJ_TABLA_CATEGORIAS.EXISTE(Ncodigo_categoria) = False) Then
                MessageBox.Show("Código de categoría inexistente.", "ATENCION", MessageBoxButtons.OK,
                                MessageBoxIcon.Error)
                tbControl.SelectedIndex = 2
                txtCodigo_categoria.Focus()
                Exit Sub
            End If
        End If

        ' The area is validated before the partition, because the partition lookup needs the area
        ' code read here.
        If (txtCodigo_area.SelectedValue Is Nothing) Then
            tbControl.SelectedIndex = 2
            MostrarError("Código de área inválido.", "Legajos.")
            txtCodigo_area.Focus()
            Exit Sub
        Else
            ' SelectedValue is converted implicitly to Short. The area code must exist in the
            ' areas table.
            Ncodigo_area = txtCodigo_area.SelectedValue
            If (GalteMex.oSJ_TABLA_AREAS.EXISTE(Ncodigo_area) = False) Then
                tbControl.SelectedIndex = 2
                MessageBox.Show("Código de área inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCodigo_area.Focus()
                Exit Sub
            End If
        End If

        If (txtCodigo_particion.SelectedValue Is Nothing) Then
            tbControl.SelectedIndex = 2
            MostrarError("Código de partición inválido.", "Legajos.")
            txtCodigo_particion.Focus()
            Exit Sub
        Else
            Ncodigo_particion = txtCodigo_particion.SelectedValue
            ' A partition is valid only together with its area, so the lookup takes the pair
            ' (Ncodigo_area, Ncodigo_particion).
            If (GalteMex.oSJ_TABLA_AREAS_PARTICIONES.EXISTE(Ncodigo_area, Ncodigo_particion) = False) Then
                tbControl.SelectedIndex = 2
                MessageBox.Show("Código de partición de área inexistente.", "ATENCION", MessageBoxButtons.OK,
                                MessageBoxIcon.Error)
                txtCodigo_particion.Focus()
                Exit Sub
            End If
        End If

        ' A blank category date is allowed at this point but triggers a Yes/No warning further
        ' down. It becomes Nothing here.
        If (txtFecha_categoria.Text <> "  /  /") Then
            If (Date.TryParse(txtFecha_categoria.Text, Fcategoria) = False) Then
                MessageBox.Show("Fecha de categoría incorrecta.", "ATENCION", MessageBoxButtons.OK,
                                MessageBoxIcon.Error)
                tbControl.SelectedIndex = 2
                txtFecha_categoria.Focus()
                Exit Sub
            End If
        Else
            Fcategoria = Nothing
        End If

        ' The accreditation list is optional. When given, it must parse as Short and exist in its
        ' table; otherwise the value becomes Short.MinValue further down.
        If (txtCodigo_lista_acreditacion.Text <> "") Then
            If (Short.TryParse(txtCodigo_lista_acreditacion.Text, Ncodigo_lista_acreditacion) = False) Then
                tbControl.SelectedIndex = 8
                MostrarError("Código de lista de acreditación inválido.", "Cargos")
                txtCodigo_lista_acreditacion.Focus()
                Exit Sub
            End If
            If (GalteMex.oSJ_TABLA_LISTAS_ACREDITACION.EXISTE(Ncodigo_lista_acreditacion) = False) Then
                tbControl.SelectedIndex = 8
                MostrarError("Código de lista de acreditación inexistente.", "Legajos")
                txtCodigo_lista_acreditacion.Focus()
                Exit Sub
            End If
        End If

        ' The Dejos percentage type is optional. When a value is selected, it must exist in its
        ' table; when nothing is selected, it is set to 0 further down.
        If Not txtDejos_tipo_porcentaje.SelectedValue Is Nothing Then
            Ddejos_tipo_porcentaje = txtDejos_tipo_porcentaje.SelectedValue
            If (GalteMex.oSJ_TIPOS_PORCENTAJE_DEJOS.EXISTE(Ddejos_tipo_porcentaje) = False) Then
                tbControl.SelectedIndex = 6
                MessageBox.Show("Código de régimen de jubilación inexistente.", "ATENCION",
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtDejos_tipo_porcentaje.Focus()
                Exit Sub
            End If
        End If

        ' The Dejos function and payment place are optional Short fields. A blank box is stored as
        ' Short.MinValue further down.
        If (txtDejos_tipo_funcion.Text <> "") Then
            If Not (Short.TryParse(txtDejos_tipo_funcion.Text, Ndejos_tipo_modulo)) Then
                tbControl.SelectedIndex = 6
                MostrarError("Código de función Dejos incorrecta.", "Legajos.")
                txtDejos_tipo_funcion.Focus()
                Exit Sub
            End If
        End If

        If (txtDejos_numero_lugar_pago.Text <> "") Then
            If Not (Short.TryParse(txtDejos_numero_lugar_pago.Text, Ncodigo_unidad_proceso)) Then
                tbControl.SelectedIndex = 6
                MostrarError("Lugar de pago Dejos incorrecto.", "Legajos.")
                txtDejos_numero_lugar_pago.Focus()
                Exit Sub
            End If
        End If

        'TAB SICOSS 1
        'CONTROLES PARA VERIFICAR QUE LOS CÓDIGOS DE SUBGRUPOS NO ESTÉN ALTERADOS (VACÍOS)

        If txtSICOSS_Codigo_situacion.Text <> "" Then
            ' Each SICOSS code box may be blank, which is stored as Short.MinValue. If it holds
            ' text, that text must parse as Short. For new legajos, the situation code text is
            ' overwritten with "1" before conversion.
            If Short.TryParse(txtSICOSS_Codigo_situacion.Text, SICOSS_Codigo_situacion) = False Then
                tbControl.SelectedTab = TabSICOSS1
                MostrarError("Código de situación SICOSS no válido.", "Legajos")
                txtSICOSS_Codigo_situacion.Focus()
                Exit Sub
            End If
        Else
            SICOSS_Codigo_condicion = Short.MinValue
        End If

        If txtSICOSS_Codigo_condicion.Text <> "" Then
            If Short.TryParse(txtSICOSS_Codigo_condicion.Text, SICOSS_Codigo_condicion) = False Then
                tbControl.SelectedTab = TabSICOSS1
                MostrarError("Código de condición SICOSS no válido.", "Legajos")
                txtSICOSS_Codigo_condicion.Focus()
                Exit Sub
            End If

        Else
            SICOSS_Codigo_condicion = Short.MinValue
        End If

        If txtSICOSS_Codigo_siniestrado.Text <> "" Then
            If Short.TryParse(txtSICOSS_Codigo_siniestrado.Text, SICOSS_Codigo_siniestrado) = False Then
                tbControl.SelectedTab = TabSICOSS1
                MostrarError("Código de siniestrado SICOSS no válido.", "Legajos")
                txtSICOSS_Codigo_siniestrado.Focus()
                Exit Sub
            End If
        Else
            SICOSS_Codigo_siniestrado = Short.MinValue
        End If

        If txtSICOSS_Codigo_actividad.Text <> "" Then
            If Short.TryParse(txtSICOSS_Codigo_actividad.Text, SICOSS_Codigo_actividad) = False Then
                tbControl.SelectedTab = TabSICOSS1
                MostrarError("Código de actividad SICOSS no válido.", "Legajos")
                txtSICOSS_Codigo_actividad.Focus()
                Exit Sub
            End If
        Else
            SICOSS_Codigo_actividad = Short.MinValue
        End If


        If txtSICOSS_codigo_contratacion.Text <> "" Then
            If Short.TryParse(txtSICOSS_codigo_contratacion.Text, SICOSS_codigo_contratacion) = False Then
                tbControl.SelectedTab = TabSICOSS1
                MostrarError("Código de contratación SICOSS no válido.", "Legajos")
                txtSICOSS_codigo_contratacion.Focus()
                Exit Sub
            End If
        Else
            SICOSS_codigo_contratacion = Short.MinValue
        End If

        ' The health-fund code must be numeric, and an empty box fails. Only the check uses Long;
        ' the value is later written as the original text.
        If Long.TryParse(txtSICOSS_Codigo_os.Text, Nothing) = False Then
            tbControl.SelectedTab = TabSICOSS1
            MostrarError("Código de obra social inválido.", "Legajos")
            txtSICOSS_Codigo_os.Focus()
            Exit Sub
        End If

        ' Empty or non-numeric percentage text is rejected. The same text is parsed again with
        ' Decimal.Parse before the write.
        If Decimal.TryParse(txtSICOSS_porc_td.Text, SICOSS_porc_td) = False Then
            tbControl.SelectedIndex = 5
            MostrarError("Porcentaje de tarea diferencia incorrecta SICOSS.", "Legajos")
            txtSICOSS_porc_td.Focus()
            Exit Sub
        End If

        If Decimal.TryParse(txtSICOSS_porc_aporte_adicional_ss.Text, SICOSS_porc_aporte_adicional_ss) = False Then
            tbControl.SelectedIndex = 5
            MostrarError("Porcentaje adicional no válido.", "Legajos")
            txtSICOSS_porc_aporte_adicional_ss.Focus()
            Exit Sub
        End If

        ' Choosing to omit the 931 requires a reason in the observations box.
        If chkSICOSS_Omitir_931.Checked And txtSICOSS_Omitir_931_observaciones.Text = "" Then
            tbControl.SelectedIndex = 5
            MessageBox.Show("Indique el motivo por el cual debe omitirse el 931.", "ATENCION",
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtSICOSS_Omitir_931_observaciones.Focus()
            Exit Sub
        End If

        ' The zone code is optional. When blank, it is stored as Short.MinValue.
        If (txtSICOSS_Codigo_zona.Text = "") = False Then
            If Short.TryParse(txtSICOSS_Codigo_zona.Text, SICOSS_Codigo_zona) = False Then
                tbControl.SelectedIndex = 5
                MessageBox.Show("Código de zona para 931 inválido.", "ATENCION", MessageBoxButtons.OK,
                                MessageBoxIcon.Error)
                txtSICOSS_Codigo_zona.Focus()
                Exit Sub
            End If
        Else
            SICOSS_Codigo_zona = Short.MinValue
        End If

        ' CHEQUEAR EXISTE 
        If Me.PARAMETRO_LEGAJO = 0 And oSJ_TABLA_LEGAJOS.EXISTE(Long.Parse(txtLegajo.Text)) Then
            ' On a new legajo (PARAMETRO_LEGAJO = 0), a legajo number that already exists blocks
            ' the save.
            MessageBox.Show("Legajo duplicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtLegajo.Focus()
            Exit Sub
        End If

        ' The document type must have a selected value, because it is cast to
        ' SJ_TiposDocumentoENUN for the writes.
        If Me.txtTipo_documento.SelectedValue Is Nothing Then
            Me.tbControl.SelectedIndex = 0
            MostrarError("Falta el tipo de documento.", "Legajos")
            Me.txtTipo_documento.Focus()
            Exit Sub
        End If

        ' For new legajos, a document number already on file produces an error message and then a
        ' Yes/No question. Answering Yes lets the same person be saved under a second legajo.
        If Me.PARAMETRO_LEGAJO = 0 And oSJ_TABLA_LEGAJOS.EXISTE_NUMERO_DOCUMENTO(Me.txtTipo_documento.SelectedValue, Me.txtNumero_documento.Text) Then
            Me.tbControl.SelectedIndex = 0
            MostrarError("El número de documento ya está cargado.", "PERSONAL > LEGAJOS > Grabar")


            ' The default button is No, so pressing Enter cancels the save.
            If MostrarPregunta(
                "El número de documento ya fue ingresado." & vbCrLf &
                vbCrLf &
                "En ciertos casos puede necesitar ingresar la misma persona en dos categorías. Si este es el caso puede ignorar y continuar." &
                "Ignorar y continuar?", "PERSONAL > LEGAJOS > Grabar",
                MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Me.txtNumero_documento.Focus()
                Exit Sub
            End If
        End If


        ' A missing category date is only a warning. Answering No returns to the category tab,
        ' while Yes saves with a Nothing date.
        If (Me.txtFecha_categoria.Text = "  /  /") Then
            If (MessageBox.Show("No ha ingresado la fecha de vigencia de la categoría." & vbCrLf & vbCrLf &
                                "Ignorar y continuar?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Warning,
                                MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No) Then
                Me.tbControl.SelectedIndex = 2
                Me.txtFecha_categoria.Focus()
                Exit Sub
            End If
        End If

        If Me.lbxGrupos_legajos.Items.Count > 0 And Me.lbxGrupos_legajos.CheckedItems.Count = 0 Then
            tbControl.SelectedIndex = 3
            If (MessageBox.Show(
                "No ha establecido la pertenencia a un grupo de liquidación. Recuerde que todos los legajos pertenecen de igual forma al grupo TODOS." &
                vbCrLf &
                vbCrLf & "Ingnora esta advertencia y continúa?", "ATENCION", MessageBoxButtons.YesNo,
                MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No) Then
                Exit Sub
            End If
        End If

        ' UOCRA data is validated only when the UOCRA box is checked. Affiliation must be exactly
        ' "S" or "N", and agreement and category must be integers.
        If (Me.chkUOCRA.Checked) Then
            If (Me.txtUOCRA_Afiliado.Text <> "S") And (Me.txtUOCRA_Afiliado.Text <> "N") Then
                MostrarError("Tipo de afiliación UOCRA inválido. Solo S o N", "ARCHIVOS > PERSONAL > GRABAR")
                Me.tbControl.SelectedTab = Me.TabPageUOCRA
                Me.txtUOCRA_Afiliado.Focus()
                Exit Sub
            End If

            If (Integer.TryParse(txtUOCRA_Convenio.Text, UOCRA_Convenio) = False) Then
                MostrarError("Número de convenio UOCRA inválido.", "ARCHIVOS > PERSONAL > GRABAR")
                Me.tbControl.SelectedTab = Me.TabPageUOCRA
                Me.txtUOCRA_Convenio.Focus()
                Exit Sub
            End If

            If (Integer.TryParse(txtUOCRA_Categoria.Text, UOCRA_Categoria) = False) Then
                MostrarError("Número de categoria gremial UOCRA inválido.", "ARCHIVOS > PERSONAL > GRABAR")
                Me.tbControl.SelectedTab = Me.TabPageUOCRA
                Me.txtUOCRA_Categoria.Focus()
                Exit Sub
            End If
        End If

        ' "  /" is the blank mask of txtVigencia. An unfilled mask is written as an empty string.
        Dim comentarios_vigencia As String
        If (Me.txtVigencia.Text <> "  /") Then
            comentarios_vigencia = Me.txtVigencia.Text
        Else
            comentarios_vigencia = ""
        End If

        ' New legajos always start with SICOSS situation code "1". The box text is replaced here,
        ' after validation, and parsed further down.
        If Me.PARAMETRO_LEGAJO = 0 Then
            txtSICOSS_Codigo_situacion.Text = "1"
        End If

        ' Index 0 of the payment-method combo is rejected. Any other index is stored directly as
        ' the SICOSS payment code.
        If Me.txtSICOSS_Forma_pago.SelectedIndex = 0 Then
            tbControl.SelectedTab = TabSICOSS2
            MostrarError("Forma de pago invlálida.", "ARCHIVOS > PERSONAL > GRABAR")
            txtSICOSS_Forma_pago.Focus()
            Exit Sub
        Else
            SICOSS_Forma_pago = Me.txtSICOSS_Forma_pago.SelectedIndex
        End If

        ' Index 3 is the option that the message describes as credit to an account, so a CBU must
        ' be entered for it.
        If (SICOSS_Forma_pago = 3) AndAlso Me.txtCr_cbu.Text = "" Then
            tbControl.SelectedTab = TabFormaPago
            MostrarError("La forma de pago indicada es acreditación en cuenta pero no estableció la CBU.",
                         "ARCHIVOS > PERSONAL > GRABAR")
            txtCr_cbu.Focus()
            Exit Sub
        End If

        'SI LOS COMBOS SE ENCUENTRAN SIN SELECCIONAR SE SIGINFICA QUE ES NUL
        If txtDejos_tipo_porcentaje.SelectedValue Is Nothing Then
            ' Leftover blank optional fields get their sentinel values: 0 for the Dejos
            ' percentage, and Short.MinValue for the Dejos function and payment place.
            Ddejos_tipo_porcentaje = 0
        End If

        If Me.txtDejos_tipo_funcion.Text = "" Then
            Ndejos_tipo_modulo = Short.MinValue
        End If

        If Me.txtDejos_numero_lugar_pago.Text = "" Then
            Ncodigo_unidad_proceso = Short.MinValue
        End If

        Dim NOMBRE As String = Me.txtNombre.Text

        ' The combo values are converted implicitly to the enum types that the table helpers
        ' expect.
        Dim TIPO_DOCUMENTO As SJ_TiposDocumentoENUN = Me.txtTipo_documento.SelectedValue

        Dim NUMERO_DOCUMENTO As String = Me.txtNumero_documento.Text

        Dim NACIMIENTO As Date
        ' An invalid birth date was already rejected during validation, so a non-date here can
        ' only be the blank mask, which becomes Nothing.
        If IsDate(Me.txtNacimiento.Text) Then
            NACIMIENTO = Me.txtNacimiento.Text
        Else
            NACIMIENTO = Nothing
        End If

        Dim SEXO As SJ_TiposSexoENUN = Me.txtTipo_sexo.SelectedValue

        Dim NACIONALIDAD As String = Me.txtNacionalidad.Text

        Dim ESTADO_CIVIL As SJ_TiposEstadoCivilENUM = Me.txtTipo_estado_civil.SelectedValue

        Dim TITULO As String = Me.txtTitulo.Text

        Dim DOMICILIO As String = Me.txtDomicilio.Text

        Dim LOCALIDAD As String = Me.txtLocalidad.Text

        Dim CODIGO_POSTAL As String = Me.txtCP.Text

        Dim CUIL As String
        ' The 11-digit CUIL is rebuilt from mask positions 1-2, 4-11 and 13. A blank mask gives an
        ' empty string.
        If Me.txtCuil.Text <> "  -        -" Then
            CUIL = Microsoft.VisualBasic.Mid(Me.txtCuil.Text, 1, 2) & Microsoft.VisualBasic.Mid(Me.txtCuil.Text, 4, 8) &
                   Microsoft.VisualBasic.Mid(Me.txtCuil.Text, 13, 1)
        Else
            CUIL = ""
        End If

        ' INGRESO is assigned again from the text by implicit conversion. The text already passed
        ' Date.TryParse.
        INGRESO = Me.txtIngreso.Text

        If IsDate(txtEgreso.Text) Then
            Pegreso = Me.txtEgreso.Text
        Else
            Pegreso = Nothing
        End If


        Dim TIPO_CONDICION As SJ_TiposCondicionENUM = Me.txtTipo_condicion.SelectedValue

        ' Decimal.Parse cannot fail here, because the text was forced to "0" or checked with
        ' IsNumeric.
        Dim ANTIGUEDAD_ACUMULADA As Decimal = Decimal.Parse(Me.txtAntiguedad_reconocida.Text)

        ' The situation combo value is narrowed to Byte. A value above 255 would raise an overflow
        ' exception at this point.
        Dim CODIGO_SITUACION As Byte = Me.txtCodigo_situacion.SelectedValue

        Dim FECHA_SITUACION As Date
        If IsDate(txtFecha_situacion.Text) Then
            FECHA_SITUACION = Me.txtFecha_situacion.Text
        Else
            FECHA_SITUACION = Nothing
        End If

        Dim RESOLUCION_SITUACION As String = Me.txtResolucion_situacion.Text

        Dim CR_Cbu As String = Me.txtCr_cbu.Text

        'VARIABLES SICOSS
        If txtSICOSS_Codigo_situacion.Text <> "" Then
            ' Short.Parse is safe to call here, because the text was checked or set to "1". Blank
            ' text gives Short.MinValue, matching the other optional SICOSS codes.
            SICOSS_Codigo_situacion = Short.Parse(Me.txtSICOSS_Codigo_situacion.Text)
        Else
            SICOSS_Codigo_situacion = Short.MinValue
        End If

        Dim SICOSS_Localidad As String = Me.txtSICOSS_Localidad.Text

        ' Kept as the original text, even though validation only required that it parse as Long.
        Dim SICOSS_Codigo_os As String = Me.txtSICOSS_Codigo_os.Text

        Dim Trabajador_convencionado As Boolean = Me.chkTrabajador_convencionado.Checked

        Dim SICOSS_Corresponde_reduccion As Boolean = Me.txtSICOSS_Corresponde_reduccion.Checked

        Dim SICOSS_scvo As Boolean = Me.chkSICOSS_scvo.Checked

        SICOSS_porc_td = Decimal.Parse(Me.txtSICOSS_porc_td.Text)

        SICOSS_porc_aporte_adicional_ss = Decimal.Parse(Me.txtSICOSS_porc_aporte_adicional_ss.Text)


        ' Nsituacion_revista is fixed at 1. Ndia_inicio_condicion and Ncodigo_condicion are never
        ' assigned in this method, so they reach the writes as 0.
        Nsituacion_revista = 1

        ' The list value is parsed again here because blank text must become Short.MinValue rather
        ' than the 0 left by the skipped TryParse.
        If txtCodigo_lista_acreditacion.Text <> "" Then
            Ncodigo_lista_acreditacion = Short.Parse(Me.txtCodigo_lista_acreditacion.Text)
        Else
            Ncodigo_lista_acreditacion = Short.MinValue
        End If

        ' With UOCRA off, the agreement and category become Integer.MinValue and the affiliation
        ' box is cleared. The writes therefore receive blank UOCRA data.
        If chkUOCRA.Checked = False Then
            UOCRA_Convenio = Integer.MinValue
            UOCRA_Categoria = Integer.MinValue
            txtUOCRA_Afiliado.Text = ""
        End If

        ' The name stays empty, and the other change fields keep their defaults, unless the
        ' reentry dialog below fills them.
        Dim CambioSituacionRevistaNombre As String = ""

        ' True when editing a legajo that SELECT_ACTIVO reports as active. When this is False on
        ' the update path, the handler writes a new SICOSS history row and sets the legajo active.
        Dim ReingresoNuevoDeRevista As Boolean = PARAMETRO_LEGAJO <> 0 AndAlso oSJ_TABLA_LEGAJOS.SELECT_ACTIVO(PARAMETRO_LEGAJO)

        ' Editing an inactive legajo counts as a reentry. Before saving, the user must confirm a
        ' new situación de revista in a separate dialog.
        If PARAMETRO_LEGAJO <> 0 AndAlso oSJ_TABLA_LEGAJOS.SELECT_ACTIVO(PARAMETRO_LEGAJO) = False Then

            Dim msgTexto As String = "Al tratarse de un reingreso es preciso un nuevo registro de situación de revista para la declaración jurada F931."
            MostrarInformacion(msgTexto, "PERSONAL > LEGAJOS > Grabar")

            Dim frmDDJJReingreso As frmSJ_Personal_legajos_historial_situacion_sicoss_grabar

            ' Uses the default form instance. It is prefilled with the ingreso date, code 1 and
            ' "ACTIVO", which the user can change.
            frmDDJJReingreso = frmSJ_Personal_legajos_historial_situacion_sicoss_grabar
            frmDDJJReingreso.LEGAJO = PARAMETRO_LEGAJO
            frmDDJJReingreso.txtFecha.Text = txtIngreso.Text
            frmDDJJReingreso.txtCodigo.Text = "1"
            frmDDJJReingreso.txtDetalle.Text = "ACTIVO"
            frmDDJJReingreso.ShowDialog()

            Dim CANCELADO As Boolean

            ' On acceptance, the dialog's date, code and detail are read back for the history
            ' insert. Cancelling the dialog aborts the whole save.
            If (frmDDJJReingreso.CANCELADO = False) Then
                CANCELADO = False
                CambioSituacionRevistaFecha = Date.Parse(frmDDJJReingreso.txtFecha.Text)
                CambioSituacionRevistaCodigo = Short.Parse(frmDDJJReingreso.txtCodigo.Text)
                CambioSituacionRevistaNombre = frmDDJJReingreso.txtDetalle.Text
                CANCELADO = frmDDJJReingreso.CANCELADO
            Else
                CANCELADO = True
            End If

            ' The default instance is disposed after its values have been copied, so the next
            ' access creates a fresh form.
            frmDDJJReingreso.Dispose()
            frmDDJJReingreso = Nothing

            If CANCELADO Then
                Exit Sub
            End If

        End If

        ' PARAMETRO_LEGAJO = 0 means a new legajo, and any other value means an update of the
        ' legajo held in PARAMETRO_LEGAJO.
        If Me.PARAMETRO_LEGAJO = 0 Then

            Using SQL_CONNECTION As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                SQL_CONNECTION.Open()

                Dim oTRANSACCION As SqlTransaction
                ' All new-legajo rows go through one transaction. If any insert throws, Commit is
                ' not reached and the connection is disposed with the transaction uncommitted.
                oTRANSACCION = SQL_CONNECTION.BeginTransaction

                '* ----------------------------------------------------------------------------------------------
                '*
                '* GRABAR NUEVO LEGAJO
                '*
                '* ----------------------------------------------------------------------------------------------
                oSJ_TABLA_LEGAJOS.INSERT(oTRANSACCION, LEGAJO, NOMBRE, TIPO_DOCUMENTO,
                                         NUMERO_DOCUMENTO,
                                         NACIMIENTO,
                                         SEXO,
                                         NACIONALIDAD,
                                         ESTADO_CIVIL,
                                         TITULO,
                                         DOMICILIO,
                                         LOCALIDAD,
                                         CODIGO_POSTAL,
                                         Me.txCodigo_provincia.SelectedValue,
                                         CUIL,
                                         INGRESO,
                                         Pegreso,
                                         TIPO_CONDICION,
                                         ANTIGUEDAD_ACUMULADA,
                                         CODIGO_SITUACION,
                                         FECHA_SITUACION,
                                         RESOLUCION_SITUACION,
                                         Ncodigo_categoria,
                                         Fcategoria,
                                         Me.txtResolucion_categoria.Text,
                                         Ncodigo_area,
                                         Ncodigo_particion,
                                         Me.txtFuncion.Text,
                                         Me.txtCorte_control.Text,
                                         Ncodigo_unidad_proceso,
                                         Ndejos_tipo_modulo, Ddejos_tipo_porcentaje,
                                         Ncodigo_lista_acreditacion,
                                         Me.txtCr_sucursal.Text, Me.txtCr_cuenta.Text, CR_Cbu,
                                         SICOSS_Codigo_situacion,
                                         SICOSS_Codigo_condicion,
                                         SICOSS_Codigo_siniestrado, SICOSS_Codigo_actividad,
                                         SICOSS_codigo_contratacion,
                                         SICOSS_Localidad, SICOSS_Codigo_os,
                                         Trabajador_convencionado, SICOSS_Corresponde_reduccion,
                                         SICOSS_scvo,
                                         SICOSS_porc_td, SICOSS_porc_aporte_adicional_ss,
                                         SICOSS_Codigo_zona,
                                         SICOSS_Forma_pago,
                                         Me.chkSICOSS_Omitir_931.Checked, Me.txtSICOSS_Omitir_931_observaciones.Text,
                                         Nsituacion_revista, Ndia_inicio_condicion, Ncodigo_condicion,
                                         Me.txtObservaciones.Text, comentarios_vigencia, Me.txtComentarios_vigencia.Text,
                                         Me.txtLeyenda_recibos.Text,
                                         chkUOCRA.Checked, txtUOCRA_Afiliado.Text,
                                         UOCRA_Convenio,
                                         chkUOCRA_Admin_publica_pcial.Checked,
                                         UOCRA_Categoria,
                                         FOTO)


                '*
                '* GRABAR EL REGISTRO DEL HISTORIAL PARA SICOSS
                '*
                oSJ_TABLA_LEGAJOS_HISTORIAL_SITUACION_SICOSS.INSERT(oTRANSACCION, Long.Parse(Me.txtLegajo.Text), CDate(Me.txtIngreso.Text), 1, "ACTIVO")

                '*
                '* GRABAR GRUPO DE LIQUIDACION TODOS
                '*
                oSJ_TABLA_LEGAJOS_GRUPOS_LIQUIDACION.INSERT(oTRANSACCION, Long.Parse(Me.txtLegajo.Text), "TODOS")

                For Each G As String In Me.lbxGrupos_legajos.CheckedItems
                    oSJ_TABLA_LEGAJOS_GRUPOS_LIQUIDACION.INSERT(oTRANSACCION, Long.Parse(Me.txtLegajo.Text), G)
                Next

                ' The legajo row, the initial SICOSS history row (ingreso date, code 1, "ACTIVO")
                ' and the group rows are committed together.
                oTRANSACCION.Commit()
            End Using

            ' From this point, the form's PARAMETRO_LEGAJO holds the new number, so a later save
            ' from this instance takes the update path.
            PARAMETRO_LEGAJO = LEGAJO

        Else

            Using SQL_CONNECTION As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                SQL_CONNECTION.Open()

                Dim FECHA_INGRESO_LEGAJO As Date

                Using SQL_Command As New SqlCommand("SELECT FECHA_INGRESO" &
                    " FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO", SQL_CONNECTION)
                    SQL_Command.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    SQL_Command.Parameters.AddWithValue("@LEGAJO", LEGAJO)

                    FECHA_INGRESO_LEGAJO = SQL_Command.ExecuteScalar
                End Using

                ' The update, the group replacement and the optional history rows share this one
                ' transaction.
                Dim oTRANSACCION As SqlTransaction
                oTRANSACCION = SQL_CONNECTION.BeginTransaction

                ' Takes the same argument list as INSERT, minus the SICOSS history and groups,
                ' which are handled separately below.
                oSJ_TABLA_LEGAJOS.UPDATE(oTRANSACCION, LEGAJO, NOMBRE, TIPO_DOCUMENTO,
                                         NUMERO_DOCUMENTO,
                                         NACIMIENTO, SEXO, NACIONALIDAD,
                                         ESTADO_CIVIL, TITULO,
                                         DOMICILIO, LOCALIDAD, CODIGO_POSTAL,
                                         Me.txCodigo_provincia.SelectedValue,
                                         CUIL, INGRESO, Pegreso, TIPO_CONDICION,
                                         ANTIGUEDAD_ACUMULADA,
                                         CODIGO_SITUACION, FECHA_SITUACION,
                                         RESOLUCION_SITUACION,
                                         Ncodigo_categoria, Fcategoria, Me.txtResolucion_categoria.Text,
                                         Ncodigo_area,
                                         Ncodigo_particion, Me.txtFuncion.Text,
                                         Me.txtCorte_control.Text,
                                         Ncodigo_unidad_proceso, Ndejos_tipo_modulo, Ddejos_tipo_porcentaje,
                                         Ncodigo_lista_acreditacion,
                                         Me.txtCr_sucursal.Text, Me.txtCr_cuenta.Text, CR_Cbu,
                                         SICOSS_Codigo_situacion,
                                         SICOSS_Codigo_condicion,
                                         SICOSS_Codigo_siniestrado, SICOSS_Codigo_actividad,
                                         SICOSS_codigo_contratacion,
                                         SICOSS_Localidad, SICOSS_Codigo_os,
                                         Trabajador_convencionado,
                                         SICOSS_Corresponde_reduccion, SICOSS_scvo,
                                         SICOSS_porc_td, SICOSS_porc_aporte_adicional_ss,
                                         SICOSS_Codigo_zona,
                                         SICOSS_Forma_pago,
                                         Me.chkSICOSS_Omitir_931.Checked, Me.txtSICOSS_Omitir_931_observaciones.Text,
                                         Nsituacion_revista, Ndia_inicio_condicion, Ncodigo_condicion,
                                         Me.txtObservaciones.Text, comentarios_vigencia, Me.txtComentarios_vigencia.Text,
                                         Me.txtLeyenda_recibos.Text,
                                         chkUOCRA.Checked, txtUOCRA_Afiliado.Text, UOCRA_Convenio,
                                         chkUOCRA_Admin_publica_pcial.Checked,
                                         UOCRA_Categoria,
                                         FOTO)

                Using SQL_Command As New SqlCommand("DELETE FROM SJ_TABLA_LEGAJOS_GRUPOS_LIQUIDACION WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO", SQL_CONNECTION, oTRANSACCION)
                    SQL_Command.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    SQL_Command.Parameters.AddWithValue("@LEGAJO", PARAMETRO_LEGAJO)
                    SQL_Command.ExecuteNonQuery()
                End Using

                '*
                '* GRABAR GRUPO DE LIQUIDACION TODOS
                '*
                oSJ_TABLA_LEGAJOS_GRUPOS_LIQUIDACION.INSERT(oTRANSACCION, Long.Parse(Me.txtLegajo.Text), "TODOS")

                For Each G As String In Me.lbxGrupos_legajos.CheckedItems
                    oSJ_TABLA_LEGAJOS_GRUPOS_LIQUIDACION.INSERT(oTRANSACCION, Long.Parse(Me.txtLegajo.Text), G)
                Next

                ' Runs only in the reentry case, using the values from the reentry dialog. After
                ' the history row, the legajo's SICOSS situation code and active flag are updated.
                If ReingresoNuevoDeRevista = False Then
                    oSJ_TABLA_LEGAJOS_HISTORIAL_SITUACION_SICOSS.INSERT(oTRANSACCION,
                                                                        LEGAJO,
                                                                        CambioSituacionRevistaFecha, CambioSituacionRevistaCodigo, CambioSituacionRevistaNombre)
                    oSJ_TABLA_LEGAJOS.UPDATE_TABLA_LEGAJOS_SICOSS_CODIGO_SITUACION(oTRANSACCION, LEGAJO)
                    oSJ_TABLA_LEGAJOS.UPDATE_SET_ACTIVO(oTRANSACCION, LEGAJO, True)
                End If
                ' Nothing from the update path is stored until this Commit succeeds.
                oTRANSACCION.Commit()
            End Using
        End If

        ' Runs after either branch in its own transaction, so it commits or fails independently of
        ' the legajo save above. It receives the CUIL together with the personal, SICOSS and UOCRA
        ' values.
        Using SQL_CONNECTION As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            SQL_CONNECTION.Open()

            Dim oTRANSACCION As SqlTransaction
            oTRANSACCION = SQL_CONNECTION.BeginTransaction

            '*
            '* GRABAR CUIL
            '*
            oSJ_TABLA_LEGAJOS.UPDATE_CUIL(oTRANSACCION, CUIL,
                                            NOMBRE, TIPO_DOCUMENTO, NUMERO_DOCUMENTO,
                                            NACIMIENTO, SEXO, NACIONALIDAD,
                                            ESTADO_CIVIL, TITULO,
                                            DOMICILIO, LOCALIDAD, CODIGO_POSTAL,
                                            Me.txCodigo_provincia.SelectedValue,
                                            INGRESO, Pegreso, TIPO_CONDICION,
                                            ANTIGUEDAD_ACUMULADA, SICOSS_Codigo_situacion,
                                            SICOSS_Codigo_condicion,
                                            SICOSS_Codigo_siniestrado, SICOSS_Codigo_actividad,
                                            SICOSS_codigo_contratacion,
                                            SICOSS_Localidad, SICOSS_Codigo_os,
                                            Trabajador_convencionado,
                                            SICOSS_Corresponde_reduccion, SICOSS_scvo,
                                            SICOSS_porc_td, SICOSS_porc_aporte_adicional_ss,
                                            SICOSS_Codigo_zona,
                                            SICOSS_Forma_pago,
                                            Me.chkSICOSS_Omitir_931.Checked, Me.txtSICOSS_Omitir_931_observaciones.Text,
                                            Nsituacion_revista, Ndia_inicio_condicion, Ncodigo_condicion,
                                            chkUOCRA.Checked,
                                            txtUOCRA_Afiliado.Text, UOCRA_Convenio,
                                            chkUOCRA_Admin_publica_pcial.Checked,
                                            UOCRA_Categoria,
                                            FOTO)

            oTRANSACCION.Commit()
        End Using

        ' The FAECYS dialog is opened only after all database writes have committed, and it
        ' receives the saved legajo number.
        If chkFAECYS.Checked Then
            Dim FrmFaecys As frmSJ_Personal_legajos_grabar_faecys = frmSJ_Personal_legajos_grabar_faecys
            FrmFaecys.LEGAJO = LEGAJO
            FrmFaecys.ShowDialog()
            FrmFaecys.Dispose()
        End If

        ' Clears the form-level CANCELADO flag before hiding, marking that the save ran to
        ' completion.
        CANCELADO = False
        Me.Hide()

    End Sub

End Class
