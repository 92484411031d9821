' A dialog that collects one tax line for a purchase invoice: the tax type, an optional provincial
' jurisdiction code, an optional municipal jurisdiction and a non-zero amount. The constructor
' fills the tax-type list, and the municipal list with names already used for the current
' REGISTRO_CUIT. Accept validates the inputs in order, stopping at the first failure, and only
' then clears cancelado. Both buttons hide the form rather than close it, so the instance, its
' controls and cancelado stay readable afterwards.
Imports GalteMex
Imports Melrilia_Logger.Module1
Imports Melrilia
Imports System.Data.SqlClient

Public Class frmLI_Movimientos_compras_facturas_tributos_nuevo

    ''' <summary>
    ''' Starts True, so a dialog dismissed any way other than a successful Accept reads as
    ''' cancelled.
    ''' </summary>
    Public cancelado As Boolean = True


    Sub New()

        InitializeComponent()

        ' STR pads the number to ten characters and LTRIM strips the padding, so type 3 shows as
        ' "3 - " followed by its description.
        Using da_tipos As New SqlDataAdapter("SELECT TIPO, LTRIM(STR(TIPO)) + ' - ' + DESCRIPCION AS DESCRIPCION FROM LI_TIPOS_IMPUESTOS", CADENA_CONEXION_SQLSERVER)
            Dim dt_tipos As New DataTable

            da_tipos.Fill(dt_tipos)

            txtTipo.ValueMember = "TIPO"
            txtTipo.DisplayMember = "DESCRIPCION"
            Dim bs_tipos As New BindingSource
            bs_tipos.DataSource = dt_tipos
            txtTipo.DataSource = bs_tipos
            ' Starts with no selection so the user must choose a type; Accept rejects index -1.
            txtTipo.SelectedIndex = -1
        End Using


        Using ADJURISDICCION_MUNICIPAL As New SqlDataAdapter("SELECT JURISDICCION_MUNICIPAL FROM LI_COMPRAS_FACTURAS_IMPUESTOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND JURISDICCION_MUNICIPAL <> '' GROUP BY JURISDICCION_MUNICIPAL", CADENA_CONEXION_SQLSERVER)

            ADJURISDICCION_MUNICIPAL.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)

            Dim DTJURISDICCION_MUNICIPAL As New DataTable

            ADJURISDICCION_MUNICIPAL.Fill(DTJURISDICCION_MUNICIPAL)

            ' Adds one empty row so the municipal jurisdiction can be left blank. With the sort
            ' below, this null row comes ahead of the names, so index 0 selects the blank entry.
            DTJURISDICCION_MUNICIPAL.Rows.Add(DTJURISDICCION_MUNICIPAL.NewRow)

            Dim BSJURISDICCION_MUNICIPAL As New BindingSource

            BSJURISDICCION_MUNICIPAL.DataSource = DTJURISDICCION_MUNICIPAL
            BSJURISDICCION_MUNICIPAL.Sort = "JURISDICCION_MUNICIPAL"
            txtJurisdiccion_municipal.DataSource = BSJURISDICCION_MUNICIPAL
            txtJurisdiccion_municipal.DisplayMember = "JURISDICCION_MUNICIPAL"

            txtJurisdiccion_municipal.DataSource = BSJURISDICCION_MUNICIPAL
            txtJurisdiccion_municipal.SelectedIndex = 0
        End Using

        ' Shows "0.00" so the amount box starts in the same format that txtImporte_LostFocus
        ' applies.
        txtImporte.Text = Format(0, "###,###,##0.00")


    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click

        If txtTipo.SelectedIndex = -1 Then
            MostrarError("Seleccione el tipo de impuesto.", "MOVIMIENTOS > VENTAS > FACTURAS > Impuestos")
            txtTipo.Focus()
            Exit Sub
        End If

        Dim lngCodigo_jurisdiccion As Int16

        If txtCodigo_jurisdiccion.Text <> "" Then

            ' Fails for non-numeric text and for values outside the Int16 range of -32768 to
            ' 32767.
            If Not Int16.TryParse(txtCodigo_jurisdiccion.Text, lngCodigo_jurisdiccion) Then
                MostrarError("Código de jurisdicción inválido.", "MOVIMIENOTS > VENTAS > FACTURAS > TRIBUTOS")
                txtCodigo_jurisdiccion.Focus()
                Exit Sub
            End If

            If Not oTIPOS_PROVINCIAS.EXISTE(lngCodigo_jurisdiccion) Then
                MostrarError("Código de jurisdicción inexistente.", "MOVIMIENTOS > VENTAS > FACTURAS > TRIBUTOS")
                txtCodigo_jurisdiccion.Focus()
                Exit Sub
            End If

        End If

        ' The agreement check runs only when that table has rows and a code was entered. With an
        ' empty table, any jurisdiction passes.
        If txtCodigo_jurisdiccion.Text <> "" AndAlso oLI_TABLA_JURISDICCIONES_CM.SELECT_COUNT > 0 Then
            ' Reuses the value parsed above. Reaching this line requires non-empty text, which has
            ' already passed TryParse.
            If Not oLI_TABLA_JURISDICCIONES_CM.EXISTE(lngCodigo_jurisdiccion) Then
                MostrarError("La jurisdicción indicada no existe en la tabla de Jurisdicciones del Convenio Multilateral.", "MOVIMIENTOS > COMPRAS > FACTURAS > TRIBUTOS > Nuevo",
                               "Si está inscripto en la jurisdicción debe actualizar la tabla de Jurisdicciones del convenio multilateral ingresando por el menú Archivos, caso contrario no puede tomar el crédito fiscal.")
                txtCodigo_jurisdiccion.Focus()
                Exit Sub
            End If
        End If

        Dim dcmPercepcion As Decimal

        ' Decimal.TryParse accepts thousands separators by default, so a value that
        ' txtImporte_LostFocus formatted as "1,234.50" parses back to 1234.5.
        If Not Decimal.TryParse(txtImporte.Text, dcmPercepcion) Then
            MostrarError("Importe inválido.", "MOVIMIENTOS > COMPRAS > FACTURAS > TRIBUTOS")
            txtImporte.Focus()
            Exit Sub
        End If

        ' Only zero is rejected here. Negative amounts pass this check.
        If dcmPercepcion = 0 Then
            MessageBox.Show("El importe es cero." & Chr(13) + Chr(10), "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtImporte.Focus()
            Exit Sub
        End If

        If txtCodigo_jurisdiccion.Text = "" Then lngCodigo_jurisdiccion = -32768

        ' Cleared only after every check has passed, so a visible error always leaves the dialog
        ' counted as cancelled.
        cancelado = False
        Me.Hide()

    End Sub

    Private Sub txtImporte_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtImporte.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub frmMovimientos_ventas_facturas_dialogo_impuestos_editar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F12 runs the same validation path as clicking Accept.
        If e.KeyCode = Keys.F12 Then
            cmdAceptar_Click(sender, e)
        End If
    End Sub

    Private Sub txtTipo_impuesto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTipo.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtJurisdiccion_municipal_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtJurisdiccion_municipal.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtTipo_jurisdiccion_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo_jurisdiccion.GotFocus
        txtCodigo_jurisdiccion.SelectAll()
    End Sub

    Private Sub txtTipo_jurisdiccion_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo_jurisdiccion.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub cmdBuscarJurisdiccion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarJurisdiccion.Click
        ' A zero result from the search leaves the code and description unchanged.
        If oBuscar_tipos_jurisdiccion.Buscar = 0 Then Exit Sub

        txtCodigo_jurisdiccion.Text = oBuscar_tipos_jurisdiccion.TIPO.ToString
        txtDescripcion_jurisdiccion.Text = oLI_TIPOS_PROVINCIAS.SELECT_NOMBRE(oBuscar_tipos_jurisdiccion.TIPO)
        txtCodigo_jurisdiccion.Focus()

    End Sub

    Private Sub txtTipo_jurisdiccion_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo_jurisdiccion.KeyDown
        If e.KeyCode = Keys.F3 Then
            Call cmdBuscarJurisdiccion_Click(sender, e)
            ' Moves focus off the code box, which runs txtTipo_jurisdiccion_LostFocus and
            ' refreshes the description from the chosen code.
            SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' Keeps the description in step with the typed code. Unparsable or unknown codes blank it
    ''' instead of leaving a stale name.
    ''' </summary>
    Private Sub txtTipo_jurisdiccion_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo_jurisdiccion.LostFocus

        Dim lngTIPO_Jurisdiccion As Int16

        If Not Int16.TryParse(txtCodigo_jurisdiccion.Text, lngTIPO_Jurisdiccion) Then
            txtDescripcion_jurisdiccion.Text = ""
            Exit Sub
        End If

        If Not oTIPOS_PROVINCIAS.EXISTE(lngTIPO_Jurisdiccion) Then
            txtDescripcion_jurisdiccion.Text = ""
            Exit Sub
        End If

        txtDescripcion_jurisdiccion.Text = oTIPOS_PROVINCIAS.SELECT_NOMBRE(lngTIPO_Jurisdiccion)

    End Sub

    Private Sub txtImporte_LostFocus(sender As Object, e As EventArgs) Handles txtImporte.LostFocus
        Dim dcm_importe As Decimal
        ' Reformats only parsable text, so invalid input stays visible for Accept to report. For
        ' example, 1234.5 becomes "1,234.50", with separators taken from the current culture.
        If Decimal.TryParse(txtImporte.Text, dcm_importe) Then
            txtImporte.Text = Format(dcm_importe, "###,###,##0.00")
        End If
    End Sub
End Class
