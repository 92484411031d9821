' A dialog that collects the details of an associated voucher: a type, a point of sale, a number,
' an optional date and a CUIT. The constructor loads the voucher types from LI_TIPOS_COMPROBANTE
' and prefills the CUIT. The input boxes select their text on focus, filter keystrokes, and
' zero-pad the numbers when they lose focus. Aceptar, or F12, validates the fields in order and
' then sets CANCELADOR to False. Cancelar sets it to True. Both only hide the form, so the caller
' can still read CANCELADOR and the field values.
Imports GalteMex
Imports Melrilia_Logger
Imports System.Data.SqlClient

Public Class frmLI_Movimientos_ventas_facturas_dialogo_comprobantes_asociados2
    ''' <summary>
    ''' Starts as True, so closing the dialog any way other than a successful Aceptar reads as
    ''' cancelled.
    ''' </summary>
    Public CANCELADOR As Boolean = True


    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Dim dt As New DataTable
        ' The adapter opens and closes the connection itself while it fills the table of voucher
        ' types.
        Using da As New SqlDataAdapter("SELECT TIPO, DESCRIPCION AS DESCRIPCION FROM LI_TIPOS_COMPROBANTE", CADENA_CONEXION_SQLSERVER)
            da.Fill(dt)
        End Using
        Dim bs As New BindingSource
        bs.DataSource = dt
        ' The list is sorted by TIPO code; the combo shows DESCRIPCION and gives TIPO as
        ' SelectedValue.
        bs.Sort = "TIPO"
        txtTipo.DataSource = bs
        txtTipo.DisplayMember = "DESCRIPCION"
        txtTipo.ValueMember = "TIPO"

        ' The CUIT is prefilled from oTABLA_CUIT for REGISTRO_CUIT, and the user can still edit
        ' it.
        txtNumero_cuit.Text = oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT)
    End Sub


    Private Sub txtNumero_de_comprobante_GotFocus(sender As Object, e As EventArgs) Handles txtNumero_de_comprobante.GotFocus
        txtNumero_de_comprobante.SelectAll()
    End Sub

    Private Sub txtNumero_de_comprobante_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNumero_de_comprobante.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub


    Private Sub txtNumero_de_comprobante_LostFocus(sender As Object, e As EventArgs) Handles txtNumero_de_comprobante.LostFocus
        Dim vtaHasta As Long
        If Long.TryParse(txtNumero_de_comprobante.Text, vtaHasta) Then
            ' Left-pads to eight digits, so 123 becomes 00000123; text that does not parse is left
            ' as typed and is rejected later in cmdAceptar_Click.
            txtNumero_de_comprobante.Text = Format(vtaHasta, "00000000")
        End If
    End Sub


    Private Sub txtNumero_de_punto_de_venta_GotFocus(sender As Object, e As EventArgs) Handles txtNumero_de_punto_de_venta.GotFocus
        txtNumero_de_punto_de_venta.SelectAll()
    End Sub

    Private Sub txtNumero_de_punto_de_venta_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNumero_de_punto_de_venta.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub


    Private Sub txtNumero_de_punto_de_venta_LostFocus(sender As Object, e As EventArgs) Handles txtNumero_de_punto_de_venta.LostFocus
        Dim vtaHasta As Long
        If Long.TryParse(txtNumero_de_punto_de_venta.Text, vtaHasta) Then
            ' Left-pads to five digits, so 7 becomes 00007; unparsable text is left for
            ' cmdAceptar_Click to reject.
            txtNumero_de_punto_de_venta.Text = Format(vtaHasta, "00000")
        End If
    End Sub


    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        ' The checks run in order: type, number, point of sale, date. The first failure focuses
        ' its field and exits without changing CANCELADOR.
        If txtTipo.SelectedIndex = -1 Then
            MessageBox.Show("Seleccoine un tipo de comprobante.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtTipo.Focus()
            Exit Sub
        End If
        Dim vtaHastaCOMPROBANTE As Long
        If Not Long.TryParse(txtNumero_de_comprobante.Text, vtaHastaCOMPROBANTE) Then
            MessageBox.Show("Número de comprobante incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNumero_de_comprobante.Focus()
            Exit Sub
        End If
        Dim vtaHastaPVTA As Long
        If Not Long.TryParse(txtNumero_de_punto_de_venta.Text, vtaHastaPVTA) Then
            MessageBox.Show("Número de punto de venta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNumero_de_punto_de_venta.Focus()
            Exit Sub
        End If
        Dim dtFECHA As Date
        ' A date box holding only "  /  /" counts as no date and is accepted; any other text must
        ' parse as a date.
        If txtFecha.Text <> "  /  /" Then
            If Not Date.TryParse(txtFecha.Text, dtFECHA) Then
                MostrarError("Error en la fecha.", "MOVIMIENTOS > FACTURACION > Comprobantes asociados.", "", Nothing)
                txtFecha.Focus()
                Exit Sub
            End If
        End If
        CANCELADOR = False
        ' Hide keeps the form and its values alive for the caller, which decides from CANCELADOR
        ' whether to use them.
        Me.Hide()
    End Sub


    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        CANCELADOR = True
        Me.Hide()
    End Sub

    Private Sub txtTipo_comprobante_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTipo.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub


    Private Sub frmMovimientos_ventas_facturas_dialogo_comprobantes_asociados2_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' F12 runs the same validation as clicking Aceptar.
        If e.KeyCode = Keys.F12 Then cmdAceptar_Click(sender, e)
    End Sub

    Private Sub txtNumero_cuit_GotFocus(sender As Object, e As EventArgs) Handles txtNumero_cuit.GotFocus
        txtNumero_cuit.SelectAll()
    End Sub

    Private Sub txtNumero_cuit_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNumero_cuit.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtFecha_GotFocus(sender As Object, e As EventArgs) Handles txtFecha.GotFocus
        txtFecha.SelectAll()
    End Sub

    Private Sub txtFecha_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFecha.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub dtpFecha_CloseUp(sender As Object, e As EventArgs) Handles dtpFecha.CloseUp
        ' Copies the picked date into txtFecha as dd/MM/yyyy. The focus and TAB then move the
        ' cursor past the date field.
        txtFecha.Text = Format(dtpFecha.Value, "dd/MM/yyyy")
        txtFecha.Focus()
        SendKeys.Send("{TAB}")
    End Sub

End Class
