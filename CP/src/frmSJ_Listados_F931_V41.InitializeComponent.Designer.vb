Partial Class frmSJ_Listados_F931_V41

    ' The designer piece of this form holds only the field declarations; this builds them.

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.dgExportados = New System.Windows.Forms.DataGridView
        Me.dgErrores = New System.Windows.Forms.DataGridView
        Me.DataGridViewTextBoxColumn164 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewCheckBoxColumn10 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.DataGridViewTextBoxColumn165 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewCheckBoxColumn11 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.DataGridViewCheckBoxColumn12 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.DataGridViewTextBoxColumn166 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.dgLog = New System.Windows.Forms.DataGridView
        Me.Column62 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column63 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column61 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SaveDlg = New System.Windows.Forms.SaveFileDialog
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPageExportado = New System.Windows.Forms.TabPage
        Me.TabPageErrores = New System.Windows.Forms.TabPage
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.TabPageResumen = New System.Windows.Forms.TabPage
        Me.lv = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.lvcConcepto = New System.Windows.Forms.ColumnHeader
        Me.lvcResultado = New System.Windows.Forms.ColumnHeader
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.TabPagePadron = New System.Windows.Forms.TabPage
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripProgressBar = New System.Windows.Forms.ToolStripProgressBar
        Me.TabPageCUIL = New System.Windows.Forms.TabPage
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtNombre = New System.Windows.Forms.Label
        Me.txtCuil = New System.Windows.Forms.MaskedTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.TabPageAdvertencias = New System.Windows.Forms.TabPage
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lboxAdvertencias = New System.Windows.Forms.ListBox
        Me.TabPageOmitir931 = New System.Windows.Forms.TabPage
        Me.dgPadron = New System.Windows.Forms.DataGridView
        Me.WarningToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel
        Me.dgOmitidos = New System.Windows.Forms.DataGridView
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn28 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn29 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn30 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn31 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn32 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn33 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn34 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn35 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewCheckBoxColumn2 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.DataGridViewCheckBoxColumn3 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.DataGridViewTextBoxColumn36 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn37 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn38 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn39 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn40 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn41 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn58 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn59 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn60 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn61 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn62 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn63 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn64 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn65 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn66 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn67 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn68 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn69 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn70 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn71 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn72 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GenerarToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.CancelarToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.SalirToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.SuspendLayout()
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2, Me.ToolStripProgressBar, Me.WarningToolStripStatusLabel3})
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Text = "1"
        Me.TabControl1.Controls.Add(Me.TabPageExportado)
        Me.TabPageExportado.Name = "TabPageExportado"
        Me.TabPageExportado.Text = "Exportado"
        Me.TabPageExportado.Controls.Add(Me.dgExportados)
        Me.dgExportados.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Controls.Add(Me.TabPageErrores)
        Me.TabPageErrores.Name = "TabPageErrores"
        Me.TabPageErrores.Text = "Errores"
        Me.TabPageErrores.Controls.Add(Me.dgErrores)
        Me.dgErrores.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Controls.Add(Me.TabPageResumen)
        Me.TabPageResumen.Name = "TabPageResumen"
        Me.TabPageResumen.Text = "Resumen"
        Me.TabPageResumen.Controls.Add(Me.lv)
        Me.lv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Controls.Add(Me.TabPagePadron)
        Me.TabPagePadron.Name = "TabPagePadron"
        Me.TabPagePadron.Text = "Padron"
        Me.TabPagePadron.Controls.Add(Me.dgPadron)
        Me.dgPadron.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Controls.Add(Me.TabPageCUIL)
        Me.TabPageCUIL.Name = "TabPageCUIL"
        Me.TabPageCUIL.Text = "CUIL"
        Me.TabPageCUIL.Controls.Add(Me.GroupBox1)
        Me.TabControl1.Controls.Add(Me.TabPageAdvertencias)
        Me.TabPageAdvertencias.Name = "TabPageAdvertencias"
        Me.TabPageAdvertencias.Text = "Advertencias"
        Me.TabPageAdvertencias.Controls.Add(Me.lboxAdvertencias)
        Me.lboxAdvertencias.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Controls.Add(Me.TabPageOmitir931)
        Me.TabPageOmitir931.Name = "TabPageOmitir931"
        Me.TabPageOmitir931.Text = "Omitir931"
        Me.TabPageOmitir931.Controls.Add(Me.dgOmitidos)
        Me.dgOmitidos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgExportados.Name = "dgExportados"
        Me.dgExportados.AllowUserToAddRows = False
        Me.dgExportados.ReadOnly = True
        Me.dgErrores.Name = "dgErrores"
        Me.dgErrores.AllowUserToAddRows = False
        Me.dgErrores.ReadOnly = True
        Me.dgLog.Name = "dgLog"
        Me.dgLog.AllowUserToAddRows = False
        Me.dgLog.ReadOnly = True
        Me.dgPadron.Name = "dgPadron"
        Me.dgPadron.AllowUserToAddRows = False
        Me.dgPadron.ReadOnly = True
        Me.dgOmitidos.Name = "dgOmitidos"
        Me.dgOmitidos.AllowUserToAddRows = False
        Me.dgOmitidos.ReadOnly = True
        Me.lv.Name = "lv"
        Me.lv.View = System.Windows.Forms.View.Details
        Me.lv.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.lvcConcepto, Me.lvcResultado})
        Me.ColumnHeader1.Text = "ColumnHeader1"
        Me.ColumnHeader1.Width = 200
        Me.lvcConcepto.Text = "Concepto"
        Me.lvcConcepto.Width = 200
        Me.lvcResultado.Text = "Resultado"
        Me.lvcResultado.Width = 200
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Size = New System.Drawing.Size(500, 90)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.Label1.Location = New System.Drawing.Point(12, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.AutoSize = True
        Me.GroupBox1.Controls.Add(Me.txtCuil)
        Me.txtCuil.Location = New System.Drawing.Point(100, 20)
        Me.txtCuil.Name = "txtCuil"
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.Label2.Location = New System.Drawing.Point(12, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.AutoSize = True
        Me.GroupBox1.Controls.Add(Me.txtNombre)
        Me.txtNombre.Location = New System.Drawing.Point(100, 46)
        Me.txtNombre.Name = "txtNombre"
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.Label3.Location = New System.Drawing.Point(12, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.AutoSize = True
        Me.txtCuil.Mask = "00-00000000-0"
        Me.txtCuil.Size = New System.Drawing.Size(100, 20)
        Me.txtNombre.Size = New System.Drawing.Size(380, 20)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 560)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.KeyPreview = True
        Me.Name = "frmSJ_Listados_F931_V41"
        Me.Text = "F.931 - SICOSS"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
