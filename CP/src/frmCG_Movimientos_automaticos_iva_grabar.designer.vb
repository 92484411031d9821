<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCG_Movimientos_automaticos_iva_grabar
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCG_Movimientos_automaticos_iva_grabar))
    Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
    Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
    Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
    Me.CalculosToolStripButton1 = New System.Windows.Forms.ToolStripButton()
    Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
    Me.ImprimirToolStripButton = New System.Windows.Forms.ToolStripButton()
    Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
    Me.GrabarToolStripButton = New System.Windows.Forms.ToolStripButton()
    Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
    Me.SalirToolStripButton = New System.Windows.Forms.ToolStripButton()
    Me.txtPeriodo = New System.Windows.Forms.MaskedTextBox()
    Me.Label8 = New System.Windows.Forms.Label()
    Me.lv = New System.Windows.Forms.ListView()
    Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
    Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
    Me.Label1 = New System.Windows.Forms.Label()
    Me.dg1 = New System.Windows.Forms.DataGridView()
    Me.dgcNumero = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.dg2 = New System.Windows.Forms.DataGridView()
    Me.dgcOrden = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.Label3 = New System.Windows.Forms.Label()
    Me.cmdBuscarPeriodo = New System.Windows.Forms.Button()
    Me.Panel1 = New System.Windows.Forms.Panel()
    Me.txtTotal_haber = New System.Windows.Forms.Label()
    Me.txtTotal_debe = New System.Windows.Forms.Label()
    Me.Label16 = New System.Windows.Forms.Label()
    Me.Label4 = New System.Windows.Forms.Label()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
    Me.StatusStrip1.SuspendLayout()
    Me.ToolStrip1.SuspendLayout()
    CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.dg2, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.Panel1.SuspendLayout()
    Me.SuspendLayout()
    '
    'StatusStrip1
    '
    Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel2})
    Me.StatusStrip1.Location = New System.Drawing.Point(0, 594)
    Me.StatusStrip1.Name = "StatusStrip1"
    Me.StatusStrip1.Size = New System.Drawing.Size(951, 22)
    Me.StatusStrip1.TabIndex = 14
    Me.StatusStrip1.Text = "StatusStrip1"
    '
    'ToolStripStatusLabel2
    '
    Me.ToolStripStatusLabel2.BackColor = System.Drawing.SystemColors.Control
    Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
    Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(68, 17)
    Me.ToolStripStatusLabel2.Text = "ESC -> Salir"
    '
    'ToolStrip1
    '
    Me.ToolStrip1.AutoSize = False
    Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CalculosToolStripButton1, Me.ToolStripSeparator1, Me.ImprimirToolStripButton, Me.ToolStripSeparator2, Me.GrabarToolStripButton, Me.ToolStripSeparator4, Me.SalirToolStripButton})
    Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
    Me.ToolStrip1.Name = "ToolStrip1"
    Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
    Me.ToolStrip1.Size = New System.Drawing.Size(951, 25)
    Me.ToolStrip1.TabIndex = 17
    Me.ToolStrip1.Text = "ToolStrip1"
    '
    'CalculosToolStripButton1
    '
    Me.CalculosToolStripButton1.Image = My.Resources.Resources.Media_01
    Me.CalculosToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.CalculosToolStripButton1.Name = "CalculosToolStripButton1"
    Me.CalculosToolStripButton1.Size = New System.Drawing.Size(81, 22)
    Me.CalculosToolStripButton1.Text = "&Calculos..."
    '
    'ToolStripSeparator1
    '
    Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
    Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
    '
    'ImprimirToolStripButton
    '
    Me.ImprimirToolStripButton.Image = CType(resources.GetObject("ImprimirToolStripButton.Image"), System.Drawing.Image)
    Me.ImprimirToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ImprimirToolStripButton.Name = "ImprimirToolStripButton"
    Me.ImprimirToolStripButton.Size = New System.Drawing.Size(73, 22)
    Me.ImprimirToolStripButton.Text = "&Imprimir"
    '
    'ToolStripSeparator2
    '
    Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
    Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
    '
    'GrabarToolStripButton
    '
    Me.GrabarToolStripButton.Image = My.Resources.Resources.disk_blue
    Me.GrabarToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.GrabarToolStripButton.Name = "GrabarToolStripButton"
    Me.GrabarToolStripButton.Size = New System.Drawing.Size(62, 22)
    Me.GrabarToolStripButton.Text = "&Grabar"
    '
    'ToolStripSeparator4
    '
    Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
    Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
    '
    'SalirToolStripButton
    '
    Me.SalirToolStripButton.Image = My.Resources.Resources.shell32_2211
    Me.SalirToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.SalirToolStripButton.Name = "SalirToolStripButton"
    Me.SalirToolStripButton.Size = New System.Drawing.Size(49, 22)
    Me.SalirToolStripButton.Text = "&Salir"
    '
    'txtPeriodo
    '
    Me.txtPeriodo.Location = New System.Drawing.Point(93, 37)
    Me.txtPeriodo.Mask = "00/0000"
    Me.txtPeriodo.Name = "txtPeriodo"
    Me.txtPeriodo.Size = New System.Drawing.Size(61, 20)
    Me.txtPeriodo.TabIndex = 0
    '
    'Label8
    '
    Me.Label8.AutoSize = True
    Me.Label8.BackColor = System.Drawing.Color.Transparent
    Me.Label8.ForeColor = System.Drawing.Color.Navy
    Me.Label8.Location = New System.Drawing.Point(6, 40)
    Me.Label8.Name = "Label8"
    Me.Label8.Size = New System.Drawing.Size(56, 13)
    Me.Label8.TabIndex = 10201
    Me.Label8.Text = "PERIODO"
    '
    'lv
    '
    Me.lv.Activation = System.Windows.Forms.ItemActivation.OneClick
    Me.lv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.lv.CheckBoxes = True
    Me.lv.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader4, Me.ColumnHeader2})
    Me.lv.FullRowSelect = True
    Me.lv.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
    Me.lv.HideSelection = False
    Me.lv.Location = New System.Drawing.Point(0, 94)
    Me.lv.Name = "lv"
    Me.lv.Size = New System.Drawing.Size(951, 106)
    Me.lv.TabIndex = 10204
    Me.lv.UseCompatibleStateImageBehavior = False
    Me.lv.View = System.Windows.Forms.View.Details
    '
    'ColumnHeader1
    '
    Me.ColumnHeader1.Text = ""
    Me.ColumnHeader1.Width = 30
    '
    'ColumnHeader4
    '
    Me.ColumnHeader4.Text = "CONCEPTO"
    Me.ColumnHeader4.Width = 327
    '
    'Label1
    '
    Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.Label1.BackColor = System.Drawing.SystemColors.Control
    Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label1.Location = New System.Drawing.Point(0, 203)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(951, 23)
    Me.Label1.TabIndex = 10206
    Me.Label1.Text = "ASIENTOS"
    Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'dg1
    '
    Me.dg1.AllowUserToAddRows = False
    Me.dg1.AllowUserToDeleteRows = False
    Me.dg1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.dg1.BackgroundColor = System.Drawing.Color.White
    Me.dg1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
    DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
    DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
    DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
    DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
    Me.dg1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
    Me.dg1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.dg1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcNumero, Me.Column1, Me.Column2, Me.Column5})
    Me.dg1.Location = New System.Drawing.Point(0, 228)
    Me.dg1.Name = "dg1"
    Me.dg1.ReadOnly = True
    Me.dg1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
    Me.dg1.Size = New System.Drawing.Size(951, 118)
    Me.dg1.TabIndex = 10205
    '
    'dgcNumero
    '
    Me.dgcNumero.DataPropertyName = "NUMERO"
    Me.dgcNumero.HeaderText = "NUMERO"
    Me.dgcNumero.Name = "dgcNumero"
    Me.dgcNumero.ReadOnly = True
    '
    'Column1
    '
    Me.Column1.DataPropertyName = "FECHA"
    DataGridViewCellStyle2.Format = "dd/MM/yyyy"
    Me.Column1.DefaultCellStyle = DataGridViewCellStyle2
    Me.Column1.HeaderText = "FECHA"
    Me.Column1.Name = "Column1"
    Me.Column1.ReadOnly = True
    '
    'Column2
    '
    Me.Column2.DataPropertyName = "DESCRIPCION"
    Me.Column2.HeaderText = "DESCRIPCION"
    Me.Column2.Name = "Column2"
    Me.Column2.ReadOnly = True
    Me.Column2.Width = 400
    '
    'Column5
    '
    Me.Column5.HeaderText = ""
    Me.Column5.Name = "Column5"
    Me.Column5.ReadOnly = True
    Me.Column5.Width = 1000
    '
    'dg2
    '
    Me.dg2.AllowUserToAddRows = False
    Me.dg2.AllowUserToDeleteRows = False
    Me.dg2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.dg2.BackgroundColor = System.Drawing.Color.White
    Me.dg2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.dg2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.dg2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcOrden, Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.Column3, Me.Column4, Me.Column6})
    Me.dg2.Location = New System.Drawing.Point(0, 375)
    Me.dg2.Name = "dg2"
    Me.dg2.ReadOnly = True
    Me.dg2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
    Me.dg2.Size = New System.Drawing.Size(951, 152)
    Me.dg2.TabIndex = 10207
    '
    'dgcOrden
    '
    Me.dgcOrden.DataPropertyName = "ORDEN"
    Me.dgcOrden.HeaderText = "ORDEN"
    Me.dgcOrden.Name = "dgcOrden"
    Me.dgcOrden.ReadOnly = True
    Me.dgcOrden.Visible = False
    '
    'DataGridViewTextBoxColumn1
    '
    Me.DataGridViewTextBoxColumn1.DataPropertyName = "CODIGO"
    Me.DataGridViewTextBoxColumn1.HeaderText = "CODIGO"
    Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
    Me.DataGridViewTextBoxColumn1.ReadOnly = True
    '
    'DataGridViewTextBoxColumn2
    '
    Me.DataGridViewTextBoxColumn2.DataPropertyName = "DESCRIPCION"
    Me.DataGridViewTextBoxColumn2.HeaderText = "DESCRIPCION"
    Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
    Me.DataGridViewTextBoxColumn2.ReadOnly = True
    Me.DataGridViewTextBoxColumn2.Width = 300
    '
    'Column3
    '
    Me.Column3.DataPropertyName = "IMPORTE_DEBE"
    DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
    DataGridViewCellStyle3.Format = "#,###,##0.00;#,###,##0.00; "
    Me.Column3.DefaultCellStyle = DataGridViewCellStyle3
    Me.Column3.HeaderText = "DEBE"
    Me.Column3.Name = "Column3"
    Me.Column3.ReadOnly = True
    '
    'Column4
    '
    Me.Column4.DataPropertyName = "IMPORTE_HABER"
    DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
    DataGridViewCellStyle4.Format = "#,###,##0.00;#,###,##0.00; "
    Me.Column4.DefaultCellStyle = DataGridViewCellStyle4
    Me.Column4.HeaderText = "HABER"
    Me.Column4.Name = "Column4"
    Me.Column4.ReadOnly = True
    '
    'Column6
    '
    Me.Column6.HeaderText = ""
    Me.Column6.Name = "Column6"
    Me.Column6.ReadOnly = True
    Me.Column6.Width = 300
    '
    'Label3
    '
    Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.Label3.BackColor = System.Drawing.SystemColors.Control
    Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label3.Location = New System.Drawing.Point(1, 349)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(951, 23)
    Me.Label3.TabIndex = 10208
    Me.Label3.Text = "IMPUTACIONES"
    Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'cmdBuscarPeriodo
    '
    Me.cmdBuscarPeriodo.BackColor = System.Drawing.Color.Transparent
    Me.cmdBuscarPeriodo.BackgroundImage = My.Resources.Resources.CP_09
    Me.cmdBuscarPeriodo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
    Me.cmdBuscarPeriodo.FlatAppearance.BorderSize = 0
    Me.cmdBuscarPeriodo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.cmdBuscarPeriodo.ImageKey = "CP 09.ico"
    Me.cmdBuscarPeriodo.Location = New System.Drawing.Point(160, 38)
    Me.cmdBuscarPeriodo.Name = "cmdBuscarPeriodo"
    Me.cmdBuscarPeriodo.Size = New System.Drawing.Size(20, 18)
    Me.cmdBuscarPeriodo.TabIndex = 10202
    Me.cmdBuscarPeriodo.TabStop = False
    Me.cmdBuscarPeriodo.UseVisualStyleBackColor = False
    '
    'Panel1
    '
    Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.Panel1.BackColor = System.Drawing.SystemColors.Control
    Me.Panel1.Controls.Add(Me.txtTotal_haber)
    Me.Panel1.Controls.Add(Me.txtTotal_debe)
    Me.Panel1.Controls.Add(Me.Label16)
    Me.Panel1.Controls.Add(Me.Label4)
    Me.Panel1.Location = New System.Drawing.Point(0, 533)
    Me.Panel1.Name = "Panel1"
    Me.Panel1.Size = New System.Drawing.Size(952, 58)
    Me.Panel1.TabIndex = 10210
    '
    'txtTotal_haber
    '
    Me.txtTotal_haber.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.txtTotal_haber.BackColor = System.Drawing.SystemColors.MenuHighlight
    Me.txtTotal_haber.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.txtTotal_haber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtTotal_haber.ForeColor = System.Drawing.Color.White
    Me.txtTotal_haber.Location = New System.Drawing.Point(844, 27)
    Me.txtTotal_haber.Name = "txtTotal_haber"
    Me.txtTotal_haber.Size = New System.Drawing.Size(100, 25)
    Me.txtTotal_haber.TabIndex = 10198
    Me.txtTotal_haber.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'txtTotal_debe
    '
    Me.txtTotal_debe.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.txtTotal_debe.BackColor = System.Drawing.SystemColors.MenuHighlight
    Me.txtTotal_debe.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.txtTotal_debe.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtTotal_debe.ForeColor = System.Drawing.Color.White
    Me.txtTotal_debe.Location = New System.Drawing.Point(740, 27)
    Me.txtTotal_debe.Name = "txtTotal_debe"
    Me.txtTotal_debe.Size = New System.Drawing.Size(100, 25)
    Me.txtTotal_debe.TabIndex = 10196
    Me.txtTotal_debe.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label16
    '
    Me.Label16.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.Label16.BackColor = System.Drawing.Color.White
    Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label16.ForeColor = System.Drawing.Color.Navy
    Me.Label16.Location = New System.Drawing.Point(740, 8)
    Me.Label16.Name = "Label16"
    Me.Label16.Size = New System.Drawing.Size(100, 41)
    Me.Label16.TabIndex = 10197
    Me.Label16.Text = "DEBE"
    Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
    '
    'Label4
    '
    Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.Label4.BackColor = System.Drawing.Color.White
    Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label4.ForeColor = System.Drawing.Color.Navy
    Me.Label4.Location = New System.Drawing.Point(844, 8)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(100, 41)
    Me.Label4.TabIndex = 10199
    Me.Label4.Text = "HABER"
    Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
    '
    'Label2
    '
    Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.Label2.BackColor = System.Drawing.SystemColors.Control
    Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label2.Location = New System.Drawing.Point(0, 68)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(951, 23)
    Me.Label2.TabIndex = 10209
    Me.Label2.Text = "OPCIONES"
    Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'ColumnHeader2
    '
    Me.ColumnHeader2.Text = "OBSERVACIONES"
    Me.ColumnHeader2.Width = 576
    '
    'frmCG_Movimientos_automaticos_iva_grabar
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.White
    Me.ClientSize = New System.Drawing.Size(951, 616)
    Me.Controls.Add(Me.Panel1)
    Me.Controls.Add(Me.Label2)
    Me.Controls.Add(Me.dg2)
    Me.Controls.Add(Me.Label3)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.dg1)
    Me.Controls.Add(Me.lv)
    Me.Controls.Add(Me.cmdBuscarPeriodo)
    Me.Controls.Add(Me.txtPeriodo)
    Me.Controls.Add(Me.Label8)
    Me.Controls.Add(Me.ToolStrip1)
    Me.Controls.Add(Me.StatusStrip1)
    Me.KeyPreview = True
    Me.MinimizeBox = False
    Me.Name = "frmCG_Movimientos_automaticos_iva_grabar"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "Importar desde IVA"
    Me.StatusStrip1.ResumeLayout(False)
    Me.StatusStrip1.PerformLayout()
    Me.ToolStrip1.ResumeLayout(False)
    Me.ToolStrip1.PerformLayout()
    CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.dg2, System.ComponentModel.ISupportInitialize).EndInit()
    Me.Panel1.ResumeLayout(False)
    Me.ResumeLayout(False)
    Me.PerformLayout()

End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents GrabarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SalirToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents CalculosToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdBuscarPeriodo As System.Windows.Forms.Button
    Friend WithEvents txtPeriodo As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ImprimirToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lv As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dg1 As System.Windows.Forms.DataGridView
    Friend WithEvents dgcNumero As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2 As System.Windows.Forms.DataGridView
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtTotal_haber As System.Windows.Forms.Label
    Friend WithEvents txtTotal_debe As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dgcOrden As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
End Class
