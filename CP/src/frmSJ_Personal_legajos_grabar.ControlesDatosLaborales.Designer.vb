Partial Class frmSJ_Personal_legajos_grabar
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtNombre As System.Windows.Forms.TextBox
    Friend WithEvents txtSICOSS_Codigo_situacion As System.Windows.Forms.TextBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents txtObservaciones As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents txCodigo_provincia As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TabVarios As System.Windows.Forms.TabPage
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtComentarios_vigencia As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtVigencia As System.Windows.Forms.MaskedTextBox
    Friend WithEvents TabPageDatosLaborales As System.Windows.Forms.TabPage
    Friend WithEvents txtTitulo As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtResolucion_situacion As System.Windows.Forms.TextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents txtFecha_situacion As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents txtAntiguedad_reconocida As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtTipo_condicion As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtCodigo_situacion As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtEgreso As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtIngreso As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtCuil As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TabSICOSS2 As System.Windows.Forms.TabPage
    Friend WithEvents txtSICOSS_porc_aporte_adicional_ss As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtSICOSS_porc_td As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents chkSICOSS_scvo As System.Windows.Forms.CheckBox
    Friend WithEvents txtCorte_control As System.Windows.Forms.TextBox
    Friend WithEvents TabPageFoto As System.Windows.Forms.TabPage
    Friend WithEvents picFoto As System.Windows.Forms.PictureBox
    Friend WithEvents OpenDlg As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents txtSICOSS_Omitir_931_observaciones As System.Windows.Forms.TextBox
    Friend WithEvents chkSICOSS_Omitir_931 As System.Windows.Forms.CheckBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label

End Class
