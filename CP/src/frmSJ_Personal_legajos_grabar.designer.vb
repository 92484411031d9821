Partial Class frmSJ_Personal_legajos_grabar
    Inherits System.Windows.Forms.Form

    'NOTE: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdGrabar = New System.Windows.Forms.Button()
        Me.tbControl = New System.Windows.Forms.TabControl()
        Me.TabGeneral = New System.Windows.Forms.TabPage()
        Me.txtTitulo = New System.Windows.Forms.ComboBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtObservaciones = New System.Windows.Forms.TextBox()
        Me.txCodigo_provincia = New System.Windows.Forms.ComboBox()
        Me.txtTipo_documento = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtNacionalidad = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtCP = New System.Windows.Forms.TextBox()
        Me.txtNumero_documento = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtLocalidad = New System.Windows.Forms.TextBox()
        Me.txtNacimiento = New System.Windows.Forms.MaskedTextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtDomicilio = New System.Windows.Forms.TextBox()
        Me.txtTipo_sexo = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtTipo_estado_civil = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TabPageDatosLaborales = New System.Windows.Forms.TabPage()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.txtAntiguedad_reconocida = New System.Windows.Forms.TextBox()
        Me.txtCodigo_situacion = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtTipo_condicion = New System.Windows.Forms.ComboBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtEgreso = New System.Windows.Forms.MaskedTextBox()
        Me.txtFecha_situacion = New System.Windows.Forms.MaskedTextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtIngreso = New System.Windows.Forms.MaskedTextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtCuil = New System.Windows.Forms.MaskedTextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtResolucion_situacion = New System.Windows.Forms.TextBox()
        Me.TabPageCategoria = New System.Windows.Forms.TabPage()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.txtFuncion = New System.Windows.Forms.ComboBox()
        Me.txtCodigo_categoria = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txtResolucion_categoria = New System.Windows.Forms.TextBox()
        Me.txtCodigo_particion = New System.Windows.Forms.ComboBox()
        Me.txtFecha_categoria = New System.Windows.Forms.MaskedTextBox()
        Me.txtDescripcion_categoria = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtCodigo_area = New System.Windows.Forms.ComboBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.cmdBuscarCategoria = New System.Windows.Forms.Button()
        Me.TabPageGrupos = New System.Windows.Forms.TabPage()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.lbxGrupos_legajos = New System.Windows.Forms.CheckedListBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.TabSICOSS1 = New System.Windows.Forms.TabPage()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.txtSICOSS_Codigo_zona = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.chkTrabajador_convencionado = New System.Windows.Forms.CheckBox()
        Me.chkSICOSS_scvo = New System.Windows.Forms.CheckBox()
        Me.txtSICOSS_Codigo_situacion = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.txtSICOSS_Omitir_931_observaciones = New System.Windows.Forms.TextBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.txtAdherentes_OS = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.chkSICOSS_Omitir_931 = New System.Windows.Forms.CheckBox()
        Me.txtSICOSS_Corresponde_reduccion = New System.Windows.Forms.CheckBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtSICOSS_Codigo_os = New System.Windows.Forms.TextBox()
        Me.txtSICOSS_Codigo_condicion = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtSICOSS_Localidad = New System.Windows.Forms.TextBox()
        Me.txtSICOSS_Codigo_siniestrado = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtSICOSS_codigo_contratacion = New System.Windows.Forms.TextBox()
        Me.txtSICOSS_Codigo_actividad = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.TabSICOSS2 = New System.Windows.Forms.TabPage()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.txtSICOSS_Forma_pago = New System.Windows.Forms.ComboBox()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.txtSICOSS_porc_td = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.txtSICOSS_porc_aporte_adicional_ss = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.TabPageDejos = New System.Windows.Forms.TabPage()
        Me.txtDejos_tipo_porcentaje = New System.Windows.Forms.ComboBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.txtDejos_tipo_funcion = New System.Windows.Forms.TextBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.txtDejos_numero_lugar_pago = New System.Windows.Forms.TextBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.TabPageUOCRA = New System.Windows.Forms.TabPage()
        Me.txtUOCRA_Categoria = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.chkUOCRA_Admin_publica_pcial = New System.Windows.Forms.CheckBox()
        Me.chkUOCRA = New System.Windows.Forms.CheckBox()
        Me.txtUOCRA_Convenio = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.txtUOCRA_Afiliado = New System.Windows.Forms.ComboBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.TabFormaPago = New System.Windows.Forms.TabPage()
        Me.txtCr_cbu = New System.Windows.Forms.TextBox()
        Me.txtCr_cuenta = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txtDescripcion_lista_acreditacion = New System.Windows.Forms.Label()
        Me.txtCodigo_lista_acreditacion = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtCaja_tipo = New System.Windows.Forms.TextBox()
        Me.label456 = New System.Windows.Forms.Label()
        Me.txtCr_sucursal = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.cmdBuscarCodigo_lista_aceditacion = New System.Windows.Forms.Button()
        Me.TabVarios = New System.Windows.Forms.TabPage()
        Me.chkFAECYS = New System.Windows.Forms.CheckBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.txtLeyenda_recibos = New System.Windows.Forms.TextBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.txtCorte_control = New System.Windows.Forms.TextBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.txtComentarios_vigencia = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtVigencia = New System.Windows.Forms.MaskedTextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TabPageFoto = New System.Windows.Forms.TabPage()
        Me.ToolStripImagen = New System.Windows.Forms.ToolStrip()
        Me.CambiarImagenToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.BorrarImagenToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.picFoto = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtLegajo = New System.Windows.Forms.TextBox()
        Me.txtNombre = New System.Windows.Forms.TextBox()
        Me.OpenDlg = New System.Windows.Forms.OpenFileDialog()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel2.SuspendLayout()
        Me.tbControl.SuspendLayout()
        Me.TabGeneral.SuspendLayout()
        Me.TabPageDatosLaborales.SuspendLayout()
        Me.TabPageCategoria.SuspendLayout()
        Me.TabPageGrupos.SuspendLayout()
        Me.TabSICOSS1.SuspendLayout()
        Me.TabSICOSS2.SuspendLayout()
        Me.TabPageDejos.SuspendLayout()
        Me.TabPageUOCRA.SuspendLayout()
        Me.TabFormaPago.SuspendLayout()
        Me.TabVarios.SuspendLayout()
        Me.TabPageFoto.SuspendLayout()
        Me.ToolStripImagen.SuspendLayout()
        CType(Me.picFoto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.Controls.Add(Me.cmdCancelar)
        Me.Panel2.Controls.Add(Me.cmdGrabar)
        Me.Panel2.Location = New System.Drawing.Point(0, 590)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1000, 50)
        Me.Panel2.TabIndex = 8
        '
        'cmdCancelar
        '
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Location = New System.Drawing.Point(133, 5)
        Me.cmdCancelar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(120, 34)
        Me.cmdCancelar.TabIndex = 1
        Me.cmdCancelar.Text = "&Cancelar         "
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'cmdGrabar
        '
        Me.cmdGrabar.Location = New System.Drawing.Point(5, 5)
        Me.cmdGrabar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdGrabar.Name = "cmdGrabar"
        Me.cmdGrabar.Size = New System.Drawing.Size(120, 34)
        Me.cmdGrabar.TabIndex = 0
        Me.cmdGrabar.Text = "&Grabar          "
        Me.cmdGrabar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdGrabar.UseVisualStyleBackColor = True
        '
        'tbControl
        '
        Me.tbControl.Controls.Add(Me.TabGeneral)
        Me.tbControl.Controls.Add(Me.TabPageDatosLaborales)
        Me.tbControl.Controls.Add(Me.TabPageCategoria)
        Me.tbControl.Controls.Add(Me.TabPageGrupos)
        Me.tbControl.Controls.Add(Me.TabSICOSS1)
        Me.tbControl.Controls.Add(Me.TabSICOSS2)
        Me.tbControl.Controls.Add(Me.TabPageDejos)
        Me.tbControl.Controls.Add(Me.TabPageUOCRA)
        Me.tbControl.Controls.Add(Me.TabFormaPago)
        Me.tbControl.Controls.Add(Me.TabVarios)
        Me.tbControl.Controls.Add(Me.TabPageFoto)
        Me.tbControl.Location = New System.Drawing.Point(7, 64)
        Me.tbControl.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tbControl.Name = "tbControl"
        Me.tbControl.SelectedIndex = 0
        Me.tbControl.Size = New System.Drawing.Size(977, 518)
        Me.tbControl.TabIndex = 2
        Me.tbControl.TabStop = False
        '
        'TabGeneral
        '
        Me.TabGeneral.Controls.Add(Me.txtTitulo)
        Me.TabGeneral.Controls.Add(Me.Label55)
        Me.TabGeneral.Controls.Add(Me.Label8)
        Me.TabGeneral.Controls.Add(Me.txtObservaciones)
        Me.TabGeneral.Controls.Add(Me.txCodigo_provincia)
        Me.TabGeneral.Controls.Add(Me.txtTipo_documento)
        Me.TabGeneral.Controls.Add(Me.Label19)
        Me.TabGeneral.Controls.Add(Me.Label4)
        Me.TabGeneral.Controls.Add(Me.txtNacionalidad)
        Me.TabGeneral.Controls.Add(Me.Label5)
        Me.TabGeneral.Controls.Add(Me.txtCP)
        Me.TabGeneral.Controls.Add(Me.txtNumero_documento)
        Me.TabGeneral.Controls.Add(Me.Label12)
        Me.TabGeneral.Controls.Add(Me.Label2)
        Me.TabGeneral.Controls.Add(Me.txtLocalidad)
        Me.TabGeneral.Controls.Add(Me.txtNacimiento)
        Me.TabGeneral.Controls.Add(Me.Label11)
        Me.TabGeneral.Controls.Add(Me.Label6)
        Me.TabGeneral.Controls.Add(Me.txtDomicilio)
        Me.TabGeneral.Controls.Add(Me.txtTipo_sexo)
        Me.TabGeneral.Controls.Add(Me.Label10)
        Me.TabGeneral.Controls.Add(Me.Label7)
        Me.TabGeneral.Controls.Add(Me.txtTipo_estado_civil)
        Me.TabGeneral.Controls.Add(Me.Label9)
        Me.TabGeneral.Location = New System.Drawing.Point(4, 25)
        Me.TabGeneral.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabGeneral.Name = "TabGeneral"
        Me.TabGeneral.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabGeneral.Size = New System.Drawing.Size(969, 489)
        Me.TabGeneral.TabIndex = 0
        Me.TabGeneral.Text = "General"
        Me.TabGeneral.UseVisualStyleBackColor = True
        '
        'txtTitulo
        '
        Me.txtTitulo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtTitulo.FormattingEnabled = True
        Me.txtTitulo.Items.AddRange(New Object() {"", "BASICO", "SECUNDARIO", "TERCIARIO", "UNIVERSITARIO", "UNIVERSITARIO 1-2", "UNIVERSITARIO 3-4", "UNIVERSITARIO 5-6"})
        Me.txtTitulo.Location = New System.Drawing.Point(236, 304)
        Me.txtTitulo.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtTitulo.Name = "txtTitulo"
        Me.txtTitulo.Size = New System.Drawing.Size(719, 24)
        Me.txtTitulo.TabIndex = 10
        '
        'Label55
        '
        Me.Label55.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label55.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.Label55.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label55.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.White
        Me.Label55.Location = New System.Drawing.Point(4, 373)
        Me.Label55.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(963, 28)
        Me.Label55.TabIndex = 10182
        Me.Label55.Text = "Observaciones"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.Location = New System.Drawing.Point(8, 308)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(58, 17)
        Me.Label8.TabIndex = 23
        Me.Label8.Text = "TITULO"
        '
        'txtObservaciones
        '
        Me.txtObservaciones.Location = New System.Drawing.Point(8, 405)
        Me.txtObservaciones.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtObservaciones.MaxLength = 512
        Me.txtObservaciones.Multiline = True
        Me.txtObservaciones.Name = "txtObservaciones"
        Me.txtObservaciones.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtObservaciones.Size = New System.Drawing.Size(947, 73)
        Me.txtObservaciones.TabIndex = 11
        '
        'txCodigo_provincia
        '
        Me.txCodigo_provincia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txCodigo_provincia.FormattingEnabled = True
        Me.txCodigo_provincia.Location = New System.Drawing.Point(428, 271)
        Me.txCodigo_provincia.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txCodigo_provincia.Name = "txCodigo_provincia"
        Me.txCodigo_provincia.Size = New System.Drawing.Size(527, 24)
        Me.txCodigo_provincia.TabIndex = 9
        '
        'txtTipo_documento
        '
        Me.txtTipo_documento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtTipo_documento.FormattingEnabled = True
        Me.txtTipo_documento.Location = New System.Drawing.Point(236, 12)
        Me.txtTipo_documento.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtTipo_documento.Name = "txtTipo_documento"
        Me.txtTipo_documento.Size = New System.Drawing.Size(721, 24)
        Me.txtTipo_documento.TabIndex = 0
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.Color.Navy
        Me.Label19.Location = New System.Drawing.Point(325, 274)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(81, 17)
        Me.Label19.TabIndex = 20
        Me.Label19.Text = "PROVINCIA"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(8, 20)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(134, 17)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "TIPO DOCUMENTO"
        '
        'txtNacionalidad
        '
        Me.txtNacionalidad.Location = New System.Drawing.Point(236, 176)
        Me.txtNacionalidad.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtNacionalidad.MaxLength = 40
        Me.txtNacionalidad.Name = "txtNacionalidad"
        Me.txtNacionalidad.Size = New System.Drawing.Size(721, 22)
        Me.txtNacionalidad.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(8, 49)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(163, 17)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "NUMERO DOCUMENTO"
        '
        'txtCP
        '
        Me.txtCP.Location = New System.Drawing.Point(236, 270)
        Me.txtCP.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCP.MaxLength = 4
        Me.txtCP.Name = "txtCP"
        Me.txtCP.Size = New System.Drawing.Size(65, 22)
        Me.txtCP.TabIndex = 8
        '
        'txtNumero_documento
        '
        Me.txtNumero_documento.Location = New System.Drawing.Point(236, 46)
        Me.txtNumero_documento.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtNumero_documento.MaxLength = 8
        Me.txtNumero_documento.Name = "txtNumero_documento"
        Me.txtNumero_documento.Size = New System.Drawing.Size(157, 22)
        Me.txtNumero_documento.TabIndex = 1
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.Navy
        Me.Label12.Location = New System.Drawing.Point(8, 273)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(122, 17)
        Me.Label12.TabIndex = 18
        Me.Label12.Text = "CODIGO POSTAL"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(8, 81)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(92, 17)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "NACIMIENTO"
        '
        'txtLocalidad
        '
        Me.txtLocalidad.Location = New System.Drawing.Point(236, 238)
        Me.txtLocalidad.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtLocalidad.MaxLength = 40
        Me.txtLocalidad.Name = "txtLocalidad"
        Me.txtLocalidad.Size = New System.Drawing.Size(721, 22)
        Me.txtLocalidad.TabIndex = 7
        '
        'txtNacimiento
        '
        Me.txtNacimiento.Location = New System.Drawing.Point(236, 78)
        Me.txtNacimiento.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtNacimiento.Mask = "00/00/0000"
        Me.txtNacimiento.Name = "txtNacimiento"
        Me.txtNacimiento.Size = New System.Drawing.Size(113, 22)
        Me.txtNacimiento.TabIndex = 2
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.Navy
        Me.Label11.Location = New System.Drawing.Point(8, 241)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(85, 17)
        Me.Label11.TabIndex = 16
        Me.Label11.Text = "LOCALIDAD"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(8, 113)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(46, 17)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "SEXO"
        '
        'txtDomicilio
        '
        Me.txtDomicilio.Location = New System.Drawing.Point(236, 206)
        Me.txtDomicilio.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDomicilio.MaxLength = 60
        Me.txtDomicilio.Name = "txtDomicilio"
        Me.txtDomicilio.Size = New System.Drawing.Size(721, 22)
        Me.txtDomicilio.TabIndex = 6
        '
        'txtTipo_sexo
        '
        Me.txtTipo_sexo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtTipo_sexo.FormattingEnabled = True
        Me.txtTipo_sexo.Location = New System.Drawing.Point(236, 110)
        Me.txtTipo_sexo.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtTipo_sexo.Name = "txtTipo_sexo"
        Me.txtTipo_sexo.Size = New System.Drawing.Size(721, 24)
        Me.txtTipo_sexo.TabIndex = 3
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Navy
        Me.Label10.Location = New System.Drawing.Point(8, 209)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(77, 17)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "DOMICILIO"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Navy
        Me.Label7.Location = New System.Drawing.Point(8, 180)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(109, 17)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "NACIONALIDAD"
        '
        'txtTipo_estado_civil
        '
        Me.txtTipo_estado_civil.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtTipo_estado_civil.FormattingEnabled = True
        Me.txtTipo_estado_civil.Location = New System.Drawing.Point(236, 143)
        Me.txtTipo_estado_civil.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtTipo_estado_civil.Name = "txtTipo_estado_civil"
        Me.txtTipo_estado_civil.Size = New System.Drawing.Size(721, 24)
        Me.txtTipo_estado_civil.TabIndex = 4
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(8, 148)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(101, 17)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "ESTADO CIVIL"
        '
        'TabPageDatosLaborales
        '
        Me.TabPageDatosLaborales.Controls.Add(Me.Label17)
        Me.TabPageDatosLaborales.Controls.Add(Me.Label18)
        Me.TabPageDatosLaborales.Controls.Add(Me.Label56)
        Me.TabPageDatosLaborales.Controls.Add(Me.txtAntiguedad_reconocida)
        Me.TabPageDatosLaborales.Controls.Add(Me.txtCodigo_situacion)
        Me.TabPageDatosLaborales.Controls.Add(Me.Label22)
        Me.TabPageDatosLaborales.Controls.Add(Me.txtTipo_condicion)
        Me.TabPageDatosLaborales.Controls.Add(Me.Label43)
        Me.TabPageDatosLaborales.Controls.Add(Me.Label20)
        Me.TabPageDatosLaborales.Controls.Add(Me.txtEgreso)
        Me.TabPageDatosLaborales.Controls.Add(Me.txtFecha_situacion)
        Me.TabPageDatosLaborales.Controls.Add(Me.Label15)
        Me.TabPageDatosLaborales.Controls.Add(Me.txtIngreso)
        Me.TabPageDatosLaborales.Controls.Add(Me.Label44)
        Me.TabPageDatosLaborales.Controls.Add(Me.Label14)
        Me.TabPageDatosLaborales.Controls.Add(Me.txtCuil)
        Me.TabPageDatosLaborales.Controls.Add(Me.Label13)
        Me.TabPageDatosLaborales.Controls.Add(Me.txtResolucion_situacion)
        Me.TabPageDatosLaborales.Location = New System.Drawing.Point(4, 25)
        Me.TabPageDatosLaborales.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPageDatosLaborales.Name = "TabPageDatosLaborales"
        Me.TabPageDatosLaborales.Size = New System.Drawing.Size(969, 489)
        Me.TabPageDatosLaborales.TabIndex = 7
        Me.TabPageDatosLaborales.Text = "Laborales"
        Me.TabPageDatosLaborales.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(0, 2)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(963, 28)
        Me.Label17.TabIndex = 10184
        Me.Label17.Text = "CUIL, Fechas y condición"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.Navy
        Me.Label18.Location = New System.Drawing.Point(7, 219)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(166, 17)
        Me.Label18.TabIndex = 13
        Me.Label18.Text = "SITUACION DE REVISTA"
        '
        'Label56
        '
        Me.Label56.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label56.BackColor = System.Drawing.SystemColors.Control
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label56.ForeColor = System.Drawing.Color.Black
        Me.Label56.Location = New System.Drawing.Point(0, 178)
        Me.Label56.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(963, 28)
        Me.Label56.TabIndex = 10183
        Me.Label56.Text = "Situación de revista"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAntiguedad_reconocida
        '
        Me.txtAntiguedad_reconocida.Location = New System.Drawing.Point(831, 44)
        Me.txtAntiguedad_reconocida.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtAntiguedad_reconocida.MaxLength = 15
        Me.txtAntiguedad_reconocida.Name = "txtAntiguedad_reconocida"
        Me.txtAntiguedad_reconocida.Size = New System.Drawing.Size(87, 22)
        Me.txtAntiguedad_reconocida.TabIndex = 4
        '
        'txtCodigo_situacion
        '
        Me.txtCodigo_situacion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtCodigo_situacion.FormattingEnabled = True
        Me.txtCodigo_situacion.Location = New System.Drawing.Point(264, 214)
        Me.txtCodigo_situacion.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCodigo_situacion.Name = "txtCodigo_situacion"
        Me.txtCodigo_situacion.Size = New System.Drawing.Size(653, 24)
        Me.txtCodigo_situacion.TabIndex = 5
        '
        'Label22
        '
        Me.Label22.ForeColor = System.Drawing.Color.Navy
        Me.Label22.Location = New System.Drawing.Point(641, 44)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(171, 25)
        Me.Label22.TabIndex = 21
        Me.Label22.Text = "ANTI. RECONOCIDA"
        '
        'txtTipo_condicion
        '
        Me.txtTipo_condicion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtTipo_condicion.FormattingEnabled = True
        Me.txtTipo_condicion.Location = New System.Drawing.Point(216, 78)
        Me.txtTipo_condicion.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtTipo_condicion.Name = "txtTipo_condicion"
        Me.txtTipo_condicion.Size = New System.Drawing.Size(347, 24)
        Me.txtTipo_condicion.TabIndex = 1
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.ForeColor = System.Drawing.Color.Navy
        Me.Label43.Location = New System.Drawing.Point(7, 251)
        Me.Label43.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(153, 17)
        Me.Label43.TabIndex = 25
        Me.Label43.Text = "FECHA DE SITUACION"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.Navy
        Me.Label20.Location = New System.Drawing.Point(12, 82)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(84, 17)
        Me.Label20.TabIndex = 17
        Me.Label20.Text = "CONDICION"
        '
        'txtEgreso
        '
        Me.txtEgreso.Location = New System.Drawing.Point(216, 137)
        Me.txtEgreso.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtEgreso.Mask = "00/00/0000"
        Me.txtEgreso.Name = "txtEgreso"
        Me.txtEgreso.Size = New System.Drawing.Size(113, 22)
        Me.txtEgreso.TabIndex = 3
        '
        'txtFecha_situacion
        '
        Me.txtFecha_situacion.Location = New System.Drawing.Point(264, 247)
        Me.txtFecha_situacion.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtFecha_situacion.Mask = "00/00/0000"
        Me.txtFecha_situacion.Name = "txtFecha_situacion"
        Me.txtFecha_situacion.Size = New System.Drawing.Size(113, 22)
        Me.txtFecha_situacion.TabIndex = 6
        '
        'Label15
        '
        Me.Label15.ForeColor = System.Drawing.Color.Navy
        Me.Label15.Location = New System.Drawing.Point(12, 140)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(145, 20)
        Me.Label15.TabIndex = 8
        Me.Label15.Text = "EGRESO"
        '
        'txtIngreso
        '
        Me.txtIngreso.Location = New System.Drawing.Point(216, 110)
        Me.txtIngreso.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtIngreso.Mask = "00/00/0000"
        Me.txtIngreso.Name = "txtIngreso"
        Me.txtIngreso.Size = New System.Drawing.Size(113, 22)
        Me.txtIngreso.TabIndex = 2
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.ForeColor = System.Drawing.Color.Navy
        Me.Label44.Location = New System.Drawing.Point(7, 287)
        Me.Label44.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(198, 17)
        Me.Label44.TabIndex = 26
        Me.Label44.Text = "RESOLUCION DE SITUACION"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.Navy
        Me.Label14.Location = New System.Drawing.Point(12, 114)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(143, 17)
        Me.Label14.TabIndex = 6
        Me.Label14.Text = "FECHA DE INGRESO"
        '
        'txtCuil
        '
        Me.txtCuil.Location = New System.Drawing.Point(216, 42)
        Me.txtCuil.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCuil.Mask = "00-00000000-0"
        Me.txtCuil.Name = "txtCuil"
        Me.txtCuil.Size = New System.Drawing.Size(113, 22)
        Me.txtCuil.TabIndex = 0
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.Navy
        Me.Label13.Location = New System.Drawing.Point(12, 49)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(38, 17)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "CUIL"
        '
        'txtResolucion_situacion
        '
        Me.txtResolucion_situacion.Location = New System.Drawing.Point(264, 279)
        Me.txtResolucion_situacion.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtResolucion_situacion.MaxLength = 15
        Me.txtResolucion_situacion.Name = "txtResolucion_situacion"
        Me.txtResolucion_situacion.Size = New System.Drawing.Size(249, 22)
        Me.txtResolucion_situacion.TabIndex = 7
        '
        'TabPageCategoria
        '
        Me.TabPageCategoria.Controls.Add(Me.Label47)
        Me.TabPageCategoria.Controls.Add(Me.txtFuncion)
        Me.TabPageCategoria.Controls.Add(Me.txtCodigo_categoria)
        Me.TabPageCategoria.Controls.Add(Me.Label51)
        Me.TabPageCategoria.Controls.Add(Me.Label52)
        Me.TabPageCategoria.Controls.Add(Me.Label40)
        Me.TabPageCategoria.Controls.Add(Me.txtResolucion_categoria)
        Me.TabPageCategoria.Controls.Add(Me.txtCodigo_particion)
        Me.TabPageCategoria.Controls.Add(Me.txtFecha_categoria)
        Me.TabPageCategoria.Controls.Add(Me.txtDescripcion_categoria)
        Me.TabPageCategoria.Controls.Add(Me.Label45)
        Me.TabPageCategoria.Controls.Add(Me.Label41)
        Me.TabPageCategoria.Controls.Add(Me.txtCodigo_area)
        Me.TabPageCategoria.Controls.Add(Me.Label53)
        Me.TabPageCategoria.Controls.Add(Me.cmdBuscarCategoria)
        Me.TabPageCategoria.Location = New System.Drawing.Point(4, 25)
        Me.TabPageCategoria.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPageCategoria.Name = "TabPageCategoria"
        Me.TabPageCategoria.Size = New System.Drawing.Size(969, 489)
        Me.TabPageCategoria.TabIndex = 12
        Me.TabPageCategoria.Text = "Categoría ..."
        Me.TabPageCategoria.UseVisualStyleBackColor = True
        '
        'Label47
        '
        Me.Label47.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label47.BackColor = System.Drawing.SystemColors.Control
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label47.ForeColor = System.Drawing.Color.Black
        Me.Label47.Location = New System.Drawing.Point(0, 0)
        Me.Label47.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(972, 28)
        Me.Label47.TabIndex = 10185
        Me.Label47.Text = "Categoría"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtFuncion
        '
        Me.txtFuncion.FormattingEnabled = True
        Me.txtFuncion.Location = New System.Drawing.Point(231, 142)
        Me.txtFuncion.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtFuncion.Name = "txtFuncion"
        Me.txtFuncion.Size = New System.Drawing.Size(709, 24)
        Me.txtFuncion.TabIndex = 3
        '
        'txtCodigo_categoria
        '
        Me.txtCodigo_categoria.Location = New System.Drawing.Point(232, 47)
        Me.txtCodigo_categoria.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCodigo_categoria.MaxLength = 8
        Me.txtCodigo_categoria.Name = "txtCodigo_categoria"
        Me.txtCodigo_categoria.Size = New System.Drawing.Size(108, 22)
        Me.txtCodigo_categoria.TabIndex = 0
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.ForeColor = System.Drawing.Color.Navy
        Me.Label51.Location = New System.Drawing.Point(12, 82)
        Me.Label51.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(137, 17)
        Me.Label51.TabIndex = 82
        Me.Label51.Text = "FECHA CATEGORIA"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.ForeColor = System.Drawing.Color.Navy
        Me.Label52.Location = New System.Drawing.Point(12, 114)
        Me.Label52.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(98, 17)
        Me.Label52.TabIndex = 81
        Me.Label52.Text = "RESOLUCION"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.ForeColor = System.Drawing.Color.Navy
        Me.Label40.Location = New System.Drawing.Point(12, 213)
        Me.Label40.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(81, 17)
        Me.Label40.TabIndex = 78
        Me.Label40.Text = "PARTICION"
        '
        'txtResolucion_categoria
        '
        Me.txtResolucion_categoria.Location = New System.Drawing.Point(232, 111)
        Me.txtResolucion_categoria.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtResolucion_categoria.MaxLength = 15
        Me.txtResolucion_categoria.Name = "txtResolucion_categoria"
        Me.txtResolucion_categoria.Size = New System.Drawing.Size(153, 22)
        Me.txtResolucion_categoria.TabIndex = 2
        '
        'txtCodigo_particion
        '
        Me.txtCodigo_particion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtCodigo_particion.FormattingEnabled = True
        Me.txtCodigo_particion.Location = New System.Drawing.Point(231, 206)
        Me.txtCodigo_particion.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCodigo_particion.Name = "txtCodigo_particion"
        Me.txtCodigo_particion.Size = New System.Drawing.Size(709, 24)
        Me.txtCodigo_particion.TabIndex = 5
        '
        'txtFecha_categoria
        '
        Me.txtFecha_categoria.Location = New System.Drawing.Point(232, 79)
        Me.txtFecha_categoria.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtFecha_categoria.Mask = "00/00/0000"
        Me.txtFecha_categoria.Name = "txtFecha_categoria"
        Me.txtFecha_categoria.Size = New System.Drawing.Size(108, 22)
        Me.txtFecha_categoria.TabIndex = 1
        '
        'txtDescripcion_categoria
        '
        Me.txtDescripcion_categoria.Location = New System.Drawing.Point(383, 47)
        Me.txtDescripcion_categoria.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.txtDescripcion_categoria.Name = "txtDescripcion_categoria"
        Me.txtDescripcion_categoria.Size = New System.Drawing.Size(416, 25)
        Me.txtDescripcion_categoria.TabIndex = 80
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.ForeColor = System.Drawing.Color.Navy
        Me.Label45.Location = New System.Drawing.Point(12, 180)
        Me.Label45.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(45, 17)
        Me.Label45.TabIndex = 77
        Me.Label45.Text = "AREA"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.ForeColor = System.Drawing.Color.Navy
        Me.Label41.Location = New System.Drawing.Point(12, 142)
        Me.Label41.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(69, 17)
        Me.Label41.TabIndex = 76
        Me.Label41.Text = "FUNCION"
        '
        'txtCodigo_area
        '
        Me.txtCodigo_area.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtCodigo_area.FormattingEnabled = True
        Me.txtCodigo_area.Location = New System.Drawing.Point(231, 172)
        Me.txtCodigo_area.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCodigo_area.Name = "txtCodigo_area"
        Me.txtCodigo_area.Size = New System.Drawing.Size(709, 24)
        Me.txtCodigo_area.TabIndex = 4
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.ForeColor = System.Drawing.Color.Navy
        Me.Label53.Location = New System.Drawing.Point(12, 50)
        Me.Label53.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(170, 17)
        Me.Label53.TabIndex = 79
        Me.Label53.Text = "CODIGO DE CATEGORIA"
        '
        'cmdBuscarCategoria
        '
        Me.cmdBuscarCategoria.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarCategoria.BackgroundImage = Global.CP.My.Resources.Resources.CP_09
        Me.cmdBuscarCategoria.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarCategoria.FlatAppearance.BorderSize = 0
        Me.cmdBuscarCategoria.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarCategoria.ImageKey = "(ninguno)"
        Me.cmdBuscarCategoria.Location = New System.Drawing.Point(348, 50)
        Me.cmdBuscarCategoria.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdBuscarCategoria.Name = "cmdBuscarCategoria"
        Me.cmdBuscarCategoria.Size = New System.Drawing.Size(27, 22)
        Me.cmdBuscarCategoria.TabIndex = 83
        Me.cmdBuscarCategoria.TabStop = False
        Me.cmdBuscarCategoria.UseVisualStyleBackColor = False
        '
        'TabPageGrupos
        '
        Me.TabPageGrupos.Controls.Add(Me.Label23)
        Me.TabPageGrupos.Controls.Add(Me.lbxGrupos_legajos)
        Me.TabPageGrupos.Controls.Add(Me.Label58)
        Me.TabPageGrupos.Location = New System.Drawing.Point(4, 25)
        Me.TabPageGrupos.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPageGrupos.Name = "TabPageGrupos"
        Me.TabPageGrupos.Size = New System.Drawing.Size(969, 489)
        Me.TabPageGrupos.TabIndex = 13
        Me.TabPageGrupos.Text = "Grupos de legajos"
        Me.TabPageGrupos.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(5, 455)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(638, 17)
        Me.Label23.TabIndex = 10187
        Me.Label23.Text = "Recuerde la existencia implícita del gurpo TODOS y que cada legajo nuevo pertenec" &
    "e a este grupo."
        '
        'lbxGrupos_legajos
        '
        Me.lbxGrupos_legajos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbxGrupos_legajos.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lbxGrupos_legajos.CheckOnClick = True
        Me.lbxGrupos_legajos.FormattingEnabled = True
        Me.lbxGrupos_legajos.Location = New System.Drawing.Point(4, 32)
        Me.lbxGrupos_legajos.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.lbxGrupos_legajos.Name = "lbxGrupos_legajos"
        Me.lbxGrupos_legajos.Size = New System.Drawing.Size(959, 374)
        Me.lbxGrupos_legajos.TabIndex = 10186
        '
        'Label58
        '
        Me.Label58.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label58.BackColor = System.Drawing.SystemColors.Control
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label58.ForeColor = System.Drawing.Color.Black
        Me.Label58.Location = New System.Drawing.Point(0, 0)
        Me.Label58.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(972, 28)
        Me.Label58.TabIndex = 10185
        Me.Label58.Text = "Grupos de legajos"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabSICOSS1
        '
        Me.TabSICOSS1.Controls.Add(Me.Label66)
        Me.TabSICOSS1.Controls.Add(Me.txtSICOSS_Codigo_zona)
        Me.TabSICOSS1.Controls.Add(Me.Label46)
        Me.TabSICOSS1.Controls.Add(Me.chkTrabajador_convencionado)
        Me.TabSICOSS1.Controls.Add(Me.chkSICOSS_scvo)
        Me.TabSICOSS1.Controls.Add(Me.txtSICOSS_Codigo_situacion)
        Me.TabSICOSS1.Controls.Add(Me.Label50)
        Me.TabSICOSS1.Controls.Add(Me.Label60)
        Me.TabSICOSS1.Controls.Add(Me.txtSICOSS_Omitir_931_observaciones)
        Me.TabSICOSS1.Controls.Add(Me.Label54)
        Me.TabSICOSS1.Controls.Add(Me.Label35)
        Me.TabSICOSS1.Controls.Add(Me.Label59)
        Me.TabSICOSS1.Controls.Add(Me.txtAdherentes_OS)
        Me.TabSICOSS1.Controls.Add(Me.Label34)
        Me.TabSICOSS1.Controls.Add(Me.chkSICOSS_Omitir_931)
        Me.TabSICOSS1.Controls.Add(Me.txtSICOSS_Corresponde_reduccion)
        Me.TabSICOSS1.Controls.Add(Me.Label28)
        Me.TabSICOSS1.Controls.Add(Me.txtSICOSS_Codigo_os)
        Me.TabSICOSS1.Controls.Add(Me.txtSICOSS_Codigo_condicion)
        Me.TabSICOSS1.Controls.Add(Me.Label33)
        Me.TabSICOSS1.Controls.Add(Me.Label29)
        Me.TabSICOSS1.Controls.Add(Me.txtSICOSS_Localidad)
        Me.TabSICOSS1.Controls.Add(Me.txtSICOSS_Codigo_siniestrado)
        Me.TabSICOSS1.Controls.Add(Me.Label32)
        Me.TabSICOSS1.Controls.Add(Me.Label30)
        Me.TabSICOSS1.Controls.Add(Me.txtSICOSS_codigo_contratacion)
        Me.TabSICOSS1.Controls.Add(Me.txtSICOSS_Codigo_actividad)
        Me.TabSICOSS1.Controls.Add(Me.Label31)
        Me.TabSICOSS1.Location = New System.Drawing.Point(4, 25)
        Me.TabSICOSS1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabSICOSS1.Name = "TabSICOSS1"
        Me.TabSICOSS1.Size = New System.Drawing.Size(969, 489)
        Me.TabSICOSS1.TabIndex = 5
        Me.TabSICOSS1.Text = "SICOSS (1)"
        Me.TabSICOSS1.UseVisualStyleBackColor = True
        '
        'Label66
        '
        Me.Label66.Location = New System.Drawing.Point(428, 150)
        Me.Label66.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(517, 55)
        Me.Label66.TabIndex = 10190
        Me.Label66.Text = "Este dato lo puede actualizar desde el menú Actualizaciones en la ventana de lega" &
    "jos ingresando por Situación de revista p/F931."
        '
        'txtSICOSS_Codigo_zona
        '
        Me.txtSICOSS_Codigo_zona.Location = New System.Drawing.Point(812, 272)
        Me.txtSICOSS_Codigo_zona.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSICOSS_Codigo_zona.MaxLength = 2
        Me.txtSICOSS_Codigo_zona.Name = "txtSICOSS_Codigo_zona"
        Me.txtSICOSS_Codigo_zona.Size = New System.Drawing.Size(132, 22)
        Me.txtSICOSS_Codigo_zona.TabIndex = 9
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.ForeColor = System.Drawing.Color.Navy
        Me.Label46.Location = New System.Drawing.Point(555, 276)
        Me.Label46.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(106, 17)
        Me.Label46.TabIndex = 10189
        Me.Label46.Text = "CODIGO ZONA"
        '
        'chkTrabajador_convencionado
        '
        Me.chkTrabajador_convencionado.AutoSize = True
        Me.chkTrabajador_convencionado.ForeColor = System.Drawing.Color.Navy
        Me.chkTrabajador_convencionado.Location = New System.Drawing.Point(277, 402)
        Me.chkTrabajador_convencionado.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkTrabajador_convencionado.Name = "chkTrabajador_convencionado"
        Me.chkTrabajador_convencionado.Size = New System.Drawing.Size(200, 21)
        Me.chkTrabajador_convencionado.TabIndex = 10187
        Me.chkTrabajador_convencionado.Text = "Trabajador convencionado"
        Me.chkTrabajador_convencionado.UseVisualStyleBackColor = True
        '
        'chkSICOSS_scvo
        '
        Me.chkSICOSS_scvo.AutoSize = True
        Me.chkSICOSS_scvo.ForeColor = System.Drawing.Color.Navy
        Me.chkSICOSS_scvo.Location = New System.Drawing.Point(277, 449)
        Me.chkSICOSS_scvo.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkSICOSS_scvo.Name = "chkSICOSS_scvo"
        Me.chkSICOSS_scvo.Size = New System.Drawing.Size(308, 21)
        Me.chkSICOSS_scvo.TabIndex = 10
        Me.chkSICOSS_scvo.Text = "Con cobertura de seguro de vida obligatorio"
        Me.chkSICOSS_scvo.UseVisualStyleBackColor = True
        '
        'txtSICOSS_Codigo_situacion
        '
        Me.txtSICOSS_Codigo_situacion.Location = New System.Drawing.Point(277, 150)
        Me.txtSICOSS_Codigo_situacion.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSICOSS_Codigo_situacion.Name = "txtSICOSS_Codigo_situacion"
        Me.txtSICOSS_Codigo_situacion.Size = New System.Drawing.Size(132, 22)
        Me.txtSICOSS_Codigo_situacion.TabIndex = 2
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.ForeColor = System.Drawing.Color.Navy
        Me.Label50.Location = New System.Drawing.Point(20, 154)
        Me.Label50.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(81, 17)
        Me.Label50.TabIndex = 17
        Me.Label50.Text = "SITUACION"
        '
        'Label60
        '
        Me.Label60.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label60.BackColor = System.Drawing.SystemColors.Control
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label60.ForeColor = System.Drawing.Color.Black
        Me.Label60.Location = New System.Drawing.Point(0, 107)
        Me.Label60.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(972, 28)
        Me.Label60.TabIndex = 10186
        Me.Label60.Text = "Datos para DDJJ 931"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSICOSS_Omitir_931_observaciones
        '
        Me.txtSICOSS_Omitir_931_observaciones.Location = New System.Drawing.Point(163, 64)
        Me.txtSICOSS_Omitir_931_observaciones.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSICOSS_Omitir_931_observaciones.MaxLength = 128
        Me.txtSICOSS_Omitir_931_observaciones.Name = "txtSICOSS_Omitir_931_observaciones"
        Me.txtSICOSS_Omitir_931_observaciones.Size = New System.Drawing.Size(781, 22)
        Me.txtSICOSS_Omitir_931_observaciones.TabIndex = 1
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.ForeColor = System.Drawing.Color.Navy
        Me.Label54.Location = New System.Drawing.Point(16, 68)
        Me.Label54.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(125, 17)
        Me.Label54.TabIndex = 19
        Me.Label54.Text = "OBSERVACIONES"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(424, 378)
        Me.Label35.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(174, 17)
        Me.Label35.TabIndex = 15
        Me.Label35.Text = "Se actualiza por familiares"
        '
        'Label59
        '
        Me.Label59.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label59.BackColor = System.Drawing.SystemColors.Control
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label59.ForeColor = System.Drawing.Color.Black
        Me.Label59.Location = New System.Drawing.Point(0, 0)
        Me.Label59.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(972, 28)
        Me.Label59.TabIndex = 10185
        Me.Label59.Text = "Omitir en 931"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAdherentes_OS
        '
        Me.txtAdherentes_OS.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtAdherentes_OS.Location = New System.Drawing.Point(277, 373)
        Me.txtAdherentes_OS.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.txtAdherentes_OS.Name = "txtAdherentes_OS"
        Me.txtAdherentes_OS.Size = New System.Drawing.Size(133, 25)
        Me.txtAdherentes_OS.TabIndex = 7
        Me.txtAdherentes_OS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.ForeColor = System.Drawing.Color.Navy
        Me.Label34.Location = New System.Drawing.Point(20, 377)
        Me.Label34.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(126, 17)
        Me.Label34.TabIndex = 13
        Me.Label34.Text = "ADHERENTES OS"
        '
        'chkSICOSS_Omitir_931
        '
        Me.chkSICOSS_Omitir_931.AutoSize = True
        Me.chkSICOSS_Omitir_931.ForeColor = System.Drawing.Color.Navy
        Me.chkSICOSS_Omitir_931.Location = New System.Drawing.Point(20, 34)
        Me.chkSICOSS_Omitir_931.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkSICOSS_Omitir_931.Name = "chkSICOSS_Omitir_931"
        Me.chkSICOSS_Omitir_931.Size = New System.Drawing.Size(206, 21)
        Me.chkSICOSS_Omitir_931.TabIndex = 0
        Me.chkSICOSS_Omitir_931.Text = "OMITIR EXPORTAR AL 931"
        Me.chkSICOSS_Omitir_931.UseVisualStyleBackColor = True
        '
        'txtSICOSS_Corresponde_reduccion
        '
        Me.txtSICOSS_Corresponde_reduccion.AutoSize = True
        Me.txtSICOSS_Corresponde_reduccion.ForeColor = System.Drawing.Color.Navy
        Me.txtSICOSS_Corresponde_reduccion.Location = New System.Drawing.Point(628, 449)
        Me.txtSICOSS_Corresponde_reduccion.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSICOSS_Corresponde_reduccion.Name = "txtSICOSS_Corresponde_reduccion"
        Me.txtSICOSS_Corresponde_reduccion.Size = New System.Drawing.Size(178, 21)
        Me.txtSICOSS_Corresponde_reduccion.TabIndex = 11
        Me.txtSICOSS_Corresponde_reduccion.Text = "Corresponde reducción"
        Me.txtSICOSS_Corresponde_reduccion.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.ForeColor = System.Drawing.Color.Navy
        Me.Label28.Location = New System.Drawing.Point(20, 185)
        Me.Label28.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(84, 17)
        Me.Label28.TabIndex = 0
        Me.Label28.Text = "CONDICION"
        '
        'txtSICOSS_Codigo_os
        '
        Me.txtSICOSS_Codigo_os.Location = New System.Drawing.Point(277, 341)
        Me.txtSICOSS_Codigo_os.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSICOSS_Codigo_os.MaxLength = 6
        Me.txtSICOSS_Codigo_os.Name = "txtSICOSS_Codigo_os"
        Me.txtSICOSS_Codigo_os.Size = New System.Drawing.Size(132, 22)
        Me.txtSICOSS_Codigo_os.TabIndex = 8
        '
        'txtSICOSS_Codigo_condicion
        '
        Me.txtSICOSS_Codigo_condicion.Location = New System.Drawing.Point(277, 181)
        Me.txtSICOSS_Codigo_condicion.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSICOSS_Codigo_condicion.Name = "txtSICOSS_Codigo_condicion"
        Me.txtSICOSS_Codigo_condicion.Size = New System.Drawing.Size(132, 22)
        Me.txtSICOSS_Codigo_condicion.TabIndex = 3
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.ForeColor = System.Drawing.Color.Navy
        Me.Label33.Location = New System.Drawing.Point(20, 347)
        Me.Label33.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(159, 17)
        Me.Label33.TabIndex = 10
        Me.Label33.Text = "CODIGO OBRA SOCIAL"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.ForeColor = System.Drawing.Color.Navy
        Me.Label29.Location = New System.Drawing.Point(20, 217)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(159, 17)
        Me.Label29.TabIndex = 2
        Me.Label29.Text = "CODIGO SINIESTRADO"
        '
        'txtSICOSS_Localidad
        '
        Me.txtSICOSS_Localidad.Location = New System.Drawing.Point(277, 309)
        Me.txtSICOSS_Localidad.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSICOSS_Localidad.MaxLength = 50
        Me.txtSICOSS_Localidad.Name = "txtSICOSS_Localidad"
        Me.txtSICOSS_Localidad.Size = New System.Drawing.Size(667, 22)
        Me.txtSICOSS_Localidad.TabIndex = 7
        '
        'txtSICOSS_Codigo_siniestrado
        '
        Me.txtSICOSS_Codigo_siniestrado.Location = New System.Drawing.Point(277, 213)
        Me.txtSICOSS_Codigo_siniestrado.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSICOSS_Codigo_siniestrado.Name = "txtSICOSS_Codigo_siniestrado"
        Me.txtSICOSS_Codigo_siniestrado.Size = New System.Drawing.Size(132, 22)
        Me.txtSICOSS_Codigo_siniestrado.TabIndex = 4
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.ForeColor = System.Drawing.Color.Navy
        Me.Label32.Location = New System.Drawing.Point(20, 315)
        Me.Label32.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(85, 17)
        Me.Label32.TabIndex = 8
        Me.Label32.Text = "LOCALIDAD"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.ForeColor = System.Drawing.Color.Navy
        Me.Label30.Location = New System.Drawing.Point(20, 249)
        Me.Label30.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(138, 17)
        Me.Label30.TabIndex = 4
        Me.Label30.Text = "CODIGO ACTIVIDAD"
        '
        'txtSICOSS_codigo_contratacion
        '
        Me.txtSICOSS_codigo_contratacion.Location = New System.Drawing.Point(277, 277)
        Me.txtSICOSS_codigo_contratacion.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSICOSS_codigo_contratacion.Name = "txtSICOSS_codigo_contratacion"
        Me.txtSICOSS_codigo_contratacion.Size = New System.Drawing.Size(132, 22)
        Me.txtSICOSS_codigo_contratacion.TabIndex = 6
        '
        'txtSICOSS_Codigo_actividad
        '
        Me.txtSICOSS_Codigo_actividad.Location = New System.Drawing.Point(277, 245)
        Me.txtSICOSS_Codigo_actividad.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSICOSS_Codigo_actividad.Name = "txtSICOSS_Codigo_actividad"
        Me.txtSICOSS_Codigo_actividad.Size = New System.Drawing.Size(132, 22)
        Me.txtSICOSS_Codigo_actividad.TabIndex = 5
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.ForeColor = System.Drawing.Color.Navy
        Me.Label31.Location = New System.Drawing.Point(20, 281)
        Me.Label31.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(225, 17)
        Me.Label31.TabIndex = 6
        Me.Label31.Text = "COD. MODALIDAD DE CONTRAT."
        '
        'TabSICOSS2
        '
        Me.TabSICOSS2.Controls.Add(Me.Label74)
        Me.TabSICOSS2.Controls.Add(Me.txtSICOSS_Forma_pago)
        Me.TabSICOSS2.Controls.Add(Me.Label73)
        Me.TabSICOSS2.Controls.Add(Me.txtSICOSS_porc_td)
        Me.TabSICOSS2.Controls.Add(Me.Label37)
        Me.TabSICOSS2.Controls.Add(Me.Label62)
        Me.TabSICOSS2.Controls.Add(Me.txtSICOSS_porc_aporte_adicional_ss)
        Me.TabSICOSS2.Controls.Add(Me.Label16)
        Me.TabSICOSS2.Controls.Add(Me.Label61)
        Me.TabSICOSS2.Location = New System.Drawing.Point(4, 25)
        Me.TabSICOSS2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabSICOSS2.Name = "TabSICOSS2"
        Me.TabSICOSS2.Size = New System.Drawing.Size(969, 489)
        Me.TabSICOSS2.TabIndex = 9
        Me.TabSICOSS2.Text = "SICOSS (2)"
        Me.TabSICOSS2.UseVisualStyleBackColor = True
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.ForeColor = System.Drawing.Color.Navy
        Me.Label74.Location = New System.Drawing.Point(16, 272)
        Me.Label74.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(124, 17)
        Me.Label74.TabIndex = 10190
        Me.Label74.Text = "FORMA DE PAGO"
        '
        'txtSICOSS_Forma_pago
        '
        Me.txtSICOSS_Forma_pago.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtSICOSS_Forma_pago.FormattingEnabled = True
        Me.txtSICOSS_Forma_pago.Location = New System.Drawing.Point(239, 268)
        Me.txtSICOSS_Forma_pago.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSICOSS_Forma_pago.Name = "txtSICOSS_Forma_pago"
        Me.txtSICOSS_Forma_pago.Size = New System.Drawing.Size(389, 24)
        Me.txtSICOSS_Forma_pago.TabIndex = 10189
        '
        'Label73
        '
        Me.Label73.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label73.BackColor = System.Drawing.SystemColors.Control
        Me.Label73.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label73.ForeColor = System.Drawing.Color.Black
        Me.Label73.Location = New System.Drawing.Point(16, 224)
        Me.Label73.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(935, 28)
        Me.Label73.TabIndex = 10188
        Me.Label73.Text = "Forma de pago"
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSICOSS_porc_td
        '
        Me.txtSICOSS_porc_td.Location = New System.Drawing.Point(288, 171)
        Me.txtSICOSS_porc_td.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSICOSS_porc_td.Name = "txtSICOSS_porc_td"
        Me.txtSICOSS_porc_td.Size = New System.Drawing.Size(132, 22)
        Me.txtSICOSS_porc_td.TabIndex = 1
        Me.txtSICOSS_porc_td.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.ForeColor = System.Drawing.Color.Navy
        Me.Label37.Location = New System.Drawing.Point(12, 175)
        Me.Label37.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(233, 17)
        Me.Label37.TabIndex = 0
        Me.Label37.Text = "CONTRIB. TAREA DIFERENCIA (%)"
        '
        'Label62
        '
        Me.Label62.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label62.BackColor = System.Drawing.SystemColors.Control
        Me.Label62.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label62.ForeColor = System.Drawing.Color.Black
        Me.Label62.Location = New System.Drawing.Point(16, 122)
        Me.Label62.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(935, 28)
        Me.Label62.TabIndex = 10187
        Me.Label62.Text = "Contribuciones"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSICOSS_porc_aporte_adicional_ss
        '
        Me.txtSICOSS_porc_aporte_adicional_ss.Location = New System.Drawing.Point(239, 69)
        Me.txtSICOSS_porc_aporte_adicional_ss.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSICOSS_porc_aporte_adicional_ss.Name = "txtSICOSS_porc_aporte_adicional_ss"
        Me.txtSICOSS_porc_aporte_adicional_ss.Size = New System.Drawing.Size(132, 22)
        Me.txtSICOSS_porc_aporte_adicional_ss.TabIndex = 0
        Me.txtSICOSS_porc_aporte_adicional_ss.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.Navy
        Me.Label16.Location = New System.Drawing.Point(12, 76)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(153, 17)
        Me.Label16.TabIndex = 10
        Me.Label16.Text = "PORC. AP. ADICIONAL"
        '
        'Label61
        '
        Me.Label61.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label61.BackColor = System.Drawing.SystemColors.Control
        Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label61.ForeColor = System.Drawing.Color.Black
        Me.Label61.Location = New System.Drawing.Point(16, 25)
        Me.Label61.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(935, 28)
        Me.Label61.TabIndex = 10186
        Me.Label61.Text = "Seguridad Social"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPageDejos
        '
        Me.TabPageDejos.Controls.Add(Me.txtDejos_tipo_porcentaje)
        Me.TabPageDejos.Controls.Add(Me.Label67)
        Me.TabPageDejos.Controls.Add(Me.Label68)
        Me.TabPageDejos.Controls.Add(Me.txtDejos_tipo_funcion)
        Me.TabPageDejos.Controls.Add(Me.Label69)
        Me.TabPageDejos.Controls.Add(Me.txtDejos_numero_lugar_pago)
        Me.TabPageDejos.Controls.Add(Me.Label57)
        Me.TabPageDejos.Location = New System.Drawing.Point(4, 25)
        Me.TabPageDejos.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPageDejos.Name = "TabPageDejos"
        Me.TabPageDejos.Size = New System.Drawing.Size(969, 489)
        Me.TabPageDejos.TabIndex = 14
        Me.TabPageDejos.Text = "Dejos"
        Me.TabPageDejos.UseVisualStyleBackColor = True
        '
        'txtDejos_tipo_porcentaje
        '
        Me.txtDejos_tipo_porcentaje.FormattingEnabled = True
        Me.txtDejos_tipo_porcentaje.Location = New System.Drawing.Point(237, 43)
        Me.txtDejos_tipo_porcentaje.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDejos_tipo_porcentaje.Name = "txtDejos_tipo_porcentaje"
        Me.txtDejos_tipo_porcentaje.Size = New System.Drawing.Size(703, 24)
        Me.txtDejos_tipo_porcentaje.TabIndex = 0
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.ForeColor = System.Drawing.Color.Navy
        Me.Label67.Location = New System.Drawing.Point(12, 50)
        Me.Label67.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(177, 17)
        Me.Label67.TabIndex = 10190
        Me.Label67.Text = "REGIMEN DE JUBILACION"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.ForeColor = System.Drawing.Color.Navy
        Me.Label68.Location = New System.Drawing.Point(12, 78)
        Me.Label68.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(151, 17)
        Me.Label68.TabIndex = 10191
        Me.Label68.Text = "CODIGO DE FUNCION"
        '
        'txtDejos_tipo_funcion
        '
        Me.txtDejos_tipo_funcion.Location = New System.Drawing.Point(237, 74)
        Me.txtDejos_tipo_funcion.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDejos_tipo_funcion.MaxLength = 2
        Me.txtDejos_tipo_funcion.Name = "txtDejos_tipo_funcion"
        Me.txtDejos_tipo_funcion.Size = New System.Drawing.Size(180, 22)
        Me.txtDejos_tipo_funcion.TabIndex = 1
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.ForeColor = System.Drawing.Color.Navy
        Me.Label69.Location = New System.Drawing.Point(12, 110)
        Me.Label69.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(138, 17)
        Me.Label69.TabIndex = 10192
        Me.Label69.Text = "CODIGO DE LUGAR"
        '
        'txtDejos_numero_lugar_pago
        '
        Me.txtDejos_numero_lugar_pago.Location = New System.Drawing.Point(237, 106)
        Me.txtDejos_numero_lugar_pago.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDejos_numero_lugar_pago.MaxLength = 2
        Me.txtDejos_numero_lugar_pago.Name = "txtDejos_numero_lugar_pago"
        Me.txtDejos_numero_lugar_pago.Size = New System.Drawing.Size(180, 22)
        Me.txtDejos_numero_lugar_pago.TabIndex = 2
        '
        'Label57
        '
        Me.Label57.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label57.BackColor = System.Drawing.SystemColors.Control
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label57.ForeColor = System.Drawing.Color.Black
        Me.Label57.Location = New System.Drawing.Point(0, 0)
        Me.Label57.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(972, 28)
        Me.Label57.TabIndex = 10186
        Me.Label57.Text = "Dejos"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPageUOCRA
        '
        Me.TabPageUOCRA.Controls.Add(Me.txtUOCRA_Categoria)
        Me.TabPageUOCRA.Controls.Add(Me.Label42)
        Me.TabPageUOCRA.Controls.Add(Me.chkUOCRA_Admin_publica_pcial)
        Me.TabPageUOCRA.Controls.Add(Me.chkUOCRA)
        Me.TabPageUOCRA.Controls.Add(Me.txtUOCRA_Convenio)
        Me.TabPageUOCRA.Controls.Add(Me.Label38)
        Me.TabPageUOCRA.Controls.Add(Me.txtUOCRA_Afiliado)
        Me.TabPageUOCRA.Controls.Add(Me.Label36)
        Me.TabPageUOCRA.Location = New System.Drawing.Point(4, 25)
        Me.TabPageUOCRA.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPageUOCRA.Name = "TabPageUOCRA"
        Me.TabPageUOCRA.Size = New System.Drawing.Size(969, 489)
        Me.TabPageUOCRA.TabIndex = 15
        Me.TabPageUOCRA.Text = "UOCRA"
        Me.TabPageUOCRA.UseVisualStyleBackColor = True
        '
        'txtUOCRA_Categoria
        '
        Me.txtUOCRA_Categoria.Location = New System.Drawing.Point(148, 156)
        Me.txtUOCRA_Categoria.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtUOCRA_Categoria.Name = "txtUOCRA_Categoria"
        Me.txtUOCRA_Categoria.Size = New System.Drawing.Size(132, 22)
        Me.txtUOCRA_Categoria.TabIndex = 3
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.ForeColor = System.Drawing.Color.Navy
        Me.Label42.Location = New System.Drawing.Point(17, 160)
        Me.Label42.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(88, 17)
        Me.Label42.TabIndex = 23
        Me.Label42.Text = "CATEGORIA"
        '
        'chkUOCRA_Admin_publica_pcial
        '
        Me.chkUOCRA_Admin_publica_pcial.AutoSize = True
        Me.chkUOCRA_Admin_publica_pcial.ForeColor = System.Drawing.Color.Navy
        Me.chkUOCRA_Admin_publica_pcial.Location = New System.Drawing.Point(148, 207)
        Me.chkUOCRA_Admin_publica_pcial.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkUOCRA_Admin_publica_pcial.Name = "chkUOCRA_Admin_publica_pcial"
        Me.chkUOCRA_Admin_publica_pcial.Size = New System.Drawing.Size(235, 21)
        Me.chkUOCRA_Admin_publica_pcial.TabIndex = 4
        Me.chkUOCRA_Admin_publica_pcial.Text = "Administración pública provincial"
        Me.chkUOCRA_Admin_publica_pcial.UseVisualStyleBackColor = True
        '
        'chkUOCRA
        '
        Me.chkUOCRA.AutoSize = True
        Me.chkUOCRA.ForeColor = System.Drawing.Color.Navy
        Me.chkUOCRA.Location = New System.Drawing.Point(21, 23)
        Me.chkUOCRA.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkUOCRA.Name = "chkUOCRA"
        Me.chkUOCRA.Size = New System.Drawing.Size(255, 21)
        Me.chkUOCRA.TabIndex = 0
        Me.chkUOCRA.Text = "Incluir estos datos de DDJJ UOCRA"
        Me.chkUOCRA.UseVisualStyleBackColor = True
        '
        'txtUOCRA_Convenio
        '
        Me.txtUOCRA_Convenio.Location = New System.Drawing.Point(148, 116)
        Me.txtUOCRA_Convenio.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtUOCRA_Convenio.Name = "txtUOCRA_Convenio"
        Me.txtUOCRA_Convenio.Size = New System.Drawing.Size(132, 22)
        Me.txtUOCRA_Convenio.TabIndex = 2
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.ForeColor = System.Drawing.Color.Navy
        Me.Label38.Location = New System.Drawing.Point(17, 116)
        Me.Label38.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(80, 17)
        Me.Label38.TabIndex = 22
        Me.Label38.Text = "CONVENIO"
        '
        'txtUOCRA_Afiliado
        '
        Me.txtUOCRA_Afiliado.FormattingEnabled = True
        Me.txtUOCRA_Afiliado.Items.AddRange(New Object() {"", "S", "N"})
        Me.txtUOCRA_Afiliado.Location = New System.Drawing.Point(148, 75)
        Me.txtUOCRA_Afiliado.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtUOCRA_Afiliado.MaxLength = 1
        Me.txtUOCRA_Afiliado.Name = "txtUOCRA_Afiliado"
        Me.txtUOCRA_Afiliado.Size = New System.Drawing.Size(331, 24)
        Me.txtUOCRA_Afiliado.TabIndex = 1
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.ForeColor = System.Drawing.Color.Navy
        Me.Label36.Location = New System.Drawing.Point(17, 79)
        Me.Label36.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(69, 17)
        Me.Label36.TabIndex = 20
        Me.Label36.Text = "AFILIADO"
        '
        'TabFormaPago
        '
        Me.TabFormaPago.Controls.Add(Me.txtCr_cbu)
        Me.TabFormaPago.Controls.Add(Me.txtCr_cuenta)
        Me.TabFormaPago.Controls.Add(Me.Label48)
        Me.TabFormaPago.Controls.Add(Me.Label49)
        Me.TabFormaPago.Controls.Add(Me.txtDescripcion_lista_acreditacion)
        Me.TabFormaPago.Controls.Add(Me.txtCodigo_lista_acreditacion)
        Me.TabFormaPago.Controls.Add(Me.Label27)
        Me.TabFormaPago.Controls.Add(Me.Label63)
        Me.TabFormaPago.Controls.Add(Me.Label26)
        Me.TabFormaPago.Controls.Add(Me.txtCaja_tipo)
        Me.TabFormaPago.Controls.Add(Me.label456)
        Me.TabFormaPago.Controls.Add(Me.txtCr_sucursal)
        Me.TabFormaPago.Controls.Add(Me.Label25)
        Me.TabFormaPago.Controls.Add(Me.cmdBuscarCodigo_lista_aceditacion)
        Me.TabFormaPago.Location = New System.Drawing.Point(4, 25)
        Me.TabFormaPago.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabFormaPago.Name = "TabFormaPago"
        Me.TabFormaPago.Size = New System.Drawing.Size(969, 489)
        Me.TabFormaPago.TabIndex = 4
        Me.TabFormaPago.Text = "Pago/acreditacion"
        Me.TabFormaPago.UseVisualStyleBackColor = True
        '
        'txtCr_cbu
        '
        Me.txtCr_cbu.Location = New System.Drawing.Point(204, 128)
        Me.txtCr_cbu.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCr_cbu.MaxLength = 22
        Me.txtCr_cbu.Name = "txtCr_cbu"
        Me.txtCr_cbu.Size = New System.Drawing.Size(211, 22)
        Me.txtCr_cbu.TabIndex = 110
        '
        'txtCr_cuenta
        '
        Me.txtCr_cuenta.Location = New System.Drawing.Point(204, 80)
        Me.txtCr_cuenta.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCr_cuenta.MaxLength = 15
        Me.txtCr_cuenta.Name = "txtCr_cuenta"
        Me.txtCr_cuenta.Size = New System.Drawing.Size(211, 22)
        Me.txtCr_cuenta.TabIndex = 100
        '
        'Label48
        '
        Me.Label48.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label48.BackColor = System.Drawing.SystemColors.Control
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label48.ForeColor = System.Drawing.Color.Black
        Me.Label48.Location = New System.Drawing.Point(1, 186)
        Me.Label48.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(972, 28)
        Me.Label48.TabIndex = 10202
        Me.Label48.Text = "Lista de acreditación"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.ForeColor = System.Drawing.Color.Navy
        Me.Label49.Location = New System.Drawing.Point(16, 239)
        Me.Label49.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(217, 17)
        Me.Label49.TabIndex = 10199
        Me.Label49.Text = "LISTA DE ACRED. DE SUELDOS"
        '
        'txtDescripcion_lista_acreditacion
        '
        Me.txtDescripcion_lista_acreditacion.Location = New System.Drawing.Point(457, 238)
        Me.txtDescripcion_lista_acreditacion.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.txtDescripcion_lista_acreditacion.Name = "txtDescripcion_lista_acreditacion"
        Me.txtDescripcion_lista_acreditacion.Size = New System.Drawing.Size(399, 25)
        Me.txtDescripcion_lista_acreditacion.TabIndex = 10200
        '
        'txtCodigo_lista_acreditacion
        '
        Me.txtCodigo_lista_acreditacion.Location = New System.Drawing.Point(304, 235)
        Me.txtCodigo_lista_acreditacion.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCodigo_lista_acreditacion.MaxLength = 8
        Me.txtCodigo_lista_acreditacion.Name = "txtCodigo_lista_acreditacion"
        Me.txtCodigo_lista_acreditacion.Size = New System.Drawing.Size(108, 22)
        Me.txtCodigo_lista_acreditacion.TabIndex = 120
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.ForeColor = System.Drawing.Color.Navy
        Me.Label27.Location = New System.Drawing.Point(20, 137)
        Me.Label27.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(124, 17)
        Me.Label27.TabIndex = 6
        Me.Label27.Text = "NUMERO DE CBU"
        '
        'Label63
        '
        Me.Label63.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label63.BackColor = System.Drawing.SystemColors.Control
        Me.Label63.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label63.ForeColor = System.Drawing.Color.Black
        Me.Label63.Location = New System.Drawing.Point(0, 6)
        Me.Label63.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(972, 28)
        Me.Label63.TabIndex = 10187
        Me.Label63.Text = "Cuenta de acreditación"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.ForeColor = System.Drawing.Color.Navy
        Me.Label26.Location = New System.Drawing.Point(20, 84)
        Me.Label26.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(106, 17)
        Me.Label26.TabIndex = 4
        Me.Label26.Text = "Nº DE CUENTA"
        '
        'txtCaja_tipo
        '
        Me.txtCaja_tipo.Enabled = False
        Me.txtCaja_tipo.Location = New System.Drawing.Point(659, 52)
        Me.txtCaja_tipo.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCaja_tipo.MaxLength = 1
        Me.txtCaja_tipo.Name = "txtCaja_tipo"
        Me.txtCaja_tipo.Size = New System.Drawing.Size(287, 22)
        Me.txtCaja_tipo.TabIndex = 2
        Me.txtCaja_tipo.Text = "4 - Caja de ahorro"
        '
        'label456
        '
        Me.label456.AutoSize = True
        Me.label456.ForeColor = System.Drawing.Color.Navy
        Me.label456.Location = New System.Drawing.Point(528, 60)
        Me.label456.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.label456.Name = "label456"
        Me.label456.Size = New System.Drawing.Size(40, 17)
        Me.label456.TabIndex = 2
        Me.label456.Text = "TIPO"
        '
        'txtCr_sucursal
        '
        Me.txtCr_sucursal.Location = New System.Drawing.Point(204, 50)
        Me.txtCr_sucursal.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCr_sucursal.MaxLength = 3
        Me.txtCr_sucursal.Name = "txtCr_sucursal"
        Me.txtCr_sucursal.Size = New System.Drawing.Size(83, 22)
        Me.txtCr_sucursal.TabIndex = 0
        Me.txtCr_sucursal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.ForeColor = System.Drawing.Color.Navy
        Me.Label25.Location = New System.Drawing.Point(20, 55)
        Me.Label25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(82, 17)
        Me.Label25.TabIndex = 0
        Me.Label25.Text = "SUCURSAL"
        '
        'cmdBuscarCodigo_lista_aceditacion
        '
        Me.cmdBuscarCodigo_lista_aceditacion.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarCodigo_lista_aceditacion.BackgroundImage = Global.CP.My.Resources.Resources.CP_09
        Me.cmdBuscarCodigo_lista_aceditacion.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarCodigo_lista_aceditacion.FlatAppearance.BorderSize = 0
        Me.cmdBuscarCodigo_lista_aceditacion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarCodigo_lista_aceditacion.ImageKey = "CP 09.ico"
        Me.cmdBuscarCodigo_lista_aceditacion.Location = New System.Drawing.Point(421, 238)
        Me.cmdBuscarCodigo_lista_aceditacion.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdBuscarCodigo_lista_aceditacion.Name = "cmdBuscarCodigo_lista_aceditacion"
        Me.cmdBuscarCodigo_lista_aceditacion.Size = New System.Drawing.Size(27, 22)
        Me.cmdBuscarCodigo_lista_aceditacion.TabIndex = 10201
        Me.cmdBuscarCodigo_lista_aceditacion.TabStop = False
        Me.cmdBuscarCodigo_lista_aceditacion.UseVisualStyleBackColor = False
        '
        'TabVarios
        '
        Me.TabVarios.Controls.Add(Me.chkFAECYS)
        Me.TabVarios.Controls.Add(Me.Label75)
        Me.TabVarios.Controls.Add(Me.Label72)
        Me.TabVarios.Controls.Add(Me.txtLeyenda_recibos)
        Me.TabVarios.Controls.Add(Me.Label71)
        Me.TabVarios.Controls.Add(Me.Label70)
        Me.TabVarios.Controls.Add(Me.txtCorte_control)
        Me.TabVarios.Controls.Add(Me.Label65)
        Me.TabVarios.Controls.Add(Me.Label64)
        Me.TabVarios.Controls.Add(Me.txtComentarios_vigencia)
        Me.TabVarios.Controls.Add(Me.Label24)
        Me.TabVarios.Controls.Add(Me.txtVigencia)
        Me.TabVarios.Controls.Add(Me.Label39)
        Me.TabVarios.Controls.Add(Me.Label21)
        Me.TabVarios.Location = New System.Drawing.Point(4, 25)
        Me.TabVarios.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabVarios.Name = "TabVarios"
        Me.TabVarios.Size = New System.Drawing.Size(969, 489)
        Me.TabVarios.TabIndex = 6
        Me.TabVarios.Text = "Varios"
        Me.TabVarios.UseVisualStyleBackColor = True
        '
        'chkFAECYS
        '
        Me.chkFAECYS.AutoSize = True
        Me.chkFAECYS.Location = New System.Drawing.Point(8, 348)
        Me.chkFAECYS.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkFAECYS.Name = "chkFAECYS"
        Me.chkFAECYS.Size = New System.Drawing.Size(214, 21)
        Me.chkFAECYS.TabIndex = 10197
        Me.chkFAECYS.Text = "Incluir en nomina de FAECYS"
        Me.chkFAECYS.UseVisualStyleBackColor = True
        '
        'Label75
        '
        Me.Label75.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label75.BackColor = System.Drawing.SystemColors.Control
        Me.Label75.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label75.ForeColor = System.Drawing.Color.Black
        Me.Label75.Location = New System.Drawing.Point(0, 315)
        Me.Label75.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(972, 28)
        Me.Label75.TabIndex = 10196
        Me.Label75.Text = "FAECYS"
        Me.Label75.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.ForeColor = System.Drawing.Color.Navy
        Me.Label72.Location = New System.Drawing.Point(12, 276)
        Me.Label72.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(72, 17)
        Me.Label72.TabIndex = 10195
        Me.Label72.Text = "LEYENDA"
        '
        'txtLeyenda_recibos
        '
        Me.txtLeyenda_recibos.Location = New System.Drawing.Point(176, 272)
        Me.txtLeyenda_recibos.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtLeyenda_recibos.MaxLength = 80
        Me.txtLeyenda_recibos.Name = "txtLeyenda_recibos"
        Me.txtLeyenda_recibos.Size = New System.Drawing.Size(775, 22)
        Me.txtLeyenda_recibos.TabIndex = 3
        '
        'Label71
        '
        Me.Label71.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label71.BackColor = System.Drawing.SystemColors.Control
        Me.Label71.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label71.ForeColor = System.Drawing.Color.Black
        Me.Label71.Location = New System.Drawing.Point(-3, 229)
        Me.Label71.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(972, 28)
        Me.Label71.TabIndex = 10194
        Me.Label71.Text = "Leyenda en recibos"
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.ForeColor = System.Drawing.Color.Navy
        Me.Label70.Location = New System.Drawing.Point(12, 178)
        Me.Label70.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(151, 17)
        Me.Label70.TabIndex = 10193
        Me.Label70.Text = "CORTE DE CONTROL"
        '
        'txtCorte_control
        '
        Me.txtCorte_control.Location = New System.Drawing.Point(176, 175)
        Me.txtCorte_control.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCorte_control.MaxLength = 6
        Me.txtCorte_control.Name = "txtCorte_control"
        Me.txtCorte_control.Size = New System.Drawing.Size(108, 22)
        Me.txtCorte_control.TabIndex = 2
        Me.txtCorte_control.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label65
        '
        Me.Label65.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label65.BackColor = System.Drawing.SystemColors.Control
        Me.Label65.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label65.ForeColor = System.Drawing.Color.Black
        Me.Label65.Location = New System.Drawing.Point(0, 135)
        Me.Label65.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(972, 28)
        Me.Label65.TabIndex = 10190
        Me.Label65.Text = "Corte de control"
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.ForeColor = System.Drawing.Color.Navy
        Me.Label64.Location = New System.Drawing.Point(16, 94)
        Me.Label64.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(109, 17)
        Me.Label64.TabIndex = 10189
        Me.Label64.Text = "COMENTARIOS"
        '
        'txtComentarios_vigencia
        '
        Me.txtComentarios_vigencia.Location = New System.Drawing.Point(168, 90)
        Me.txtComentarios_vigencia.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtComentarios_vigencia.MaxLength = 255
        Me.txtComentarios_vigencia.Name = "txtComentarios_vigencia"
        Me.txtComentarios_vigencia.Size = New System.Drawing.Size(783, 22)
        Me.txtComentarios_vigencia.TabIndex = 1
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(268, 49)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(381, 17)
        Me.Label24.TabIndex = 2
        Me.Label24.Text = "Indique hata qué mes los datos consignados serán válidos."
        '
        'txtVigencia
        '
        Me.txtVigencia.Location = New System.Drawing.Point(168, 46)
        Me.txtVigencia.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtVigencia.Mask = "00/0000"
        Me.txtVigencia.Name = "txtVigencia"
        Me.txtVigencia.Size = New System.Drawing.Size(81, 22)
        Me.txtVigencia.TabIndex = 0
        '
        'Label39
        '
        Me.Label39.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label39.BackColor = System.Drawing.SystemColors.Control
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(4, 0)
        Me.Label39.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(963, 28)
        Me.Label39.TabIndex = 10188
        Me.Label39.Text = "Vigencia"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.ForeColor = System.Drawing.Color.Navy
        Me.Label21.Location = New System.Drawing.Point(13, 49)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(71, 17)
        Me.Label21.TabIndex = 0
        Me.Label21.Text = "VIGENCIA"
        '
        'TabPageFoto
        '
        Me.TabPageFoto.Controls.Add(Me.ToolStripImagen)
        Me.TabPageFoto.Controls.Add(Me.picFoto)
        Me.TabPageFoto.Location = New System.Drawing.Point(4, 25)
        Me.TabPageFoto.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPageFoto.Name = "TabPageFoto"
        Me.TabPageFoto.Size = New System.Drawing.Size(969, 489)
        Me.TabPageFoto.TabIndex = 11
        Me.TabPageFoto.Text = "Foto"
        Me.TabPageFoto.UseVisualStyleBackColor = True
        '
        'ToolStripImagen
        '
        Me.ToolStripImagen.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStripImagen.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CambiarImagenToolStripButton1, Me.ToolStripSeparator1, Me.BorrarImagenToolStripButton2})
        Me.ToolStripImagen.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripImagen.Name = "ToolStripImagen"
        Me.ToolStripImagen.Size = New System.Drawing.Size(969, 27)
        Me.ToolStripImagen.TabIndex = 3
        Me.ToolStripImagen.Text = "ToolStrip1"
        '
        'CambiarImagenToolStripButton1
        '
        Me.CambiarImagenToolStripButton1.Image = Global.CP.My.Resources.Resources.videocamera
        Me.CambiarImagenToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CambiarImagenToolStripButton1.Name = "CambiarImagenToolStripButton1"
        Me.CambiarImagenToolStripButton1.Size = New System.Drawing.Size(143, 24)
        Me.CambiarImagenToolStripButton1.Text = "&Cambiar imágen"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 27)
        '
        'BorrarImagenToolStripButton2
        '
        Me.BorrarImagenToolStripButton2.Image = Global.CP.My.Resources.Resources.delete
        Me.BorrarImagenToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BorrarImagenToolStripButton2.Name = "BorrarImagenToolStripButton2"
        Me.BorrarImagenToolStripButton2.Size = New System.Drawing.Size(74, 24)
        Me.BorrarImagenToolStripButton2.Text = "&Borrar"
        '
        'picFoto
        '
        Me.picFoto.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picFoto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picFoto.Location = New System.Drawing.Point(7, 34)
        Me.picFoto.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.picFoto.Name = "picFoto"
        Me.picFoto.Size = New System.Drawing.Size(955, 447)
        Me.picFoto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picFoto.TabIndex = 0
        Me.picFoto.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(16, 18)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(105, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Nº DE LEGAJO"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(235, 18)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(152, 17)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "APELLIDO Y NOMBRE"
        '
        'txtLegajo
        '
        Me.txtLegajo.Location = New System.Drawing.Point(125, 15)
        Me.txtLegajo.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtLegajo.Name = "txtLegajo"
        Me.txtLegajo.Size = New System.Drawing.Size(101, 22)
        Me.txtLegajo.TabIndex = 0
        '
        'txtNombre
        '
        Me.txtNombre.Location = New System.Drawing.Point(400, 15)
        Me.txtNombre.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtNombre.MaxLength = 40
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(441, 22)
        Me.txtNombre.TabIndex = 1
        '
        'OpenDlg
        '
        Me.OpenDlg.FileName = "OpenFileDialog1"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 638)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 19, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(1000, 29)
        Me.StatusStrip1.TabIndex = 11
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(87, 24)
        Me.ToolStripStatusLabel1.Text = "ESC -> Salir"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(118, 24)
        Me.ToolStripStatusLabel2.Text = "F12 -> Terminar"
        '
        'frmSJ_Personal_legajos_grabar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(1000, 667)
        Me.Controls.Add(Me.txtNombre)
        Me.Controls.Add(Me.txtLegajo)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.tbControl)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MaximizeBox = False
        Me.Name = "frmSJ_Personal_legajos_grabar"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Legajos"
        Me.Panel2.ResumeLayout(False)
        Me.tbControl.ResumeLayout(False)
        Me.TabGeneral.ResumeLayout(False)
        Me.TabGeneral.PerformLayout()
        Me.TabPageDatosLaborales.ResumeLayout(False)
        Me.TabPageDatosLaborales.PerformLayout()
        Me.TabPageCategoria.ResumeLayout(False)
        Me.TabPageCategoria.PerformLayout()
        Me.TabPageGrupos.ResumeLayout(False)
        Me.TabPageGrupos.PerformLayout()
        Me.TabSICOSS1.ResumeLayout(False)
        Me.TabSICOSS1.PerformLayout()
        Me.TabSICOSS2.ResumeLayout(False)
        Me.TabSICOSS2.PerformLayout()
        Me.TabPageDejos.ResumeLayout(False)
        Me.TabPageDejos.PerformLayout()
        Me.TabPageUOCRA.ResumeLayout(False)
        Me.TabPageUOCRA.PerformLayout()
        Me.TabFormaPago.ResumeLayout(False)
        Me.TabFormaPago.PerformLayout()
        Me.TabVarios.ResumeLayout(False)
        Me.TabVarios.PerformLayout()
        Me.TabPageFoto.ResumeLayout(False)
        Me.TabPageFoto.PerformLayout()
        Me.ToolStripImagen.ResumeLayout(False)
        Me.ToolStripImagen.PerformLayout()
        CType(Me.picFoto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
