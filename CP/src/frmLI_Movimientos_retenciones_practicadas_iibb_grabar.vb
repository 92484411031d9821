' Dialog for entering or viewing one IIBB withholding: when PARAMETRO_REGISTRO is nonzero, Load
' fills the text boxes from the matching LI_RETENCIONES_PRACTICADAS_IIBB row. The key handlers
' limit what each box accepts. cmdAceptar checks the fields in a fixed order and clears CANCELADO
' only when every check passes. Both buttons only hide the form, so the caller reads CANCELADO and
' the box contents afterwards; nothing here writes to the database.
#Region " IMPORTS "

Imports Melrilia_Logger

#End Region

Partial Public Class frmLI_Movimientos_retenciones_practicadas_iibb_grabar

    Public signo As Integer
    ''' <summary>
    ''' Must be set before the form is first shown, because Load reads it once; zero skips loading
    ''' and leaves every box empty.
    ''' </summary>
    Public PARAMETRO_REGISTRO As Integer = 0  'NO TIENE PARAMETRO DE REGISTRO POR QUE ES UN MOVIMIENTO NUEVO.

    ''' <summary>
    ''' Starts True and only cmdAceptar sets it False, so any way of leaving the dialog that skips a
    ''' fully valid Aceptar reads as cancelled.
    ''' </summary>
    Public CANCELADO As Boolean = True

    ''' <summary>
    ''' Looks up the row by the global REGISTRO_CUIT plus PARAMETRO_REGISTRO, so the same registro
    ''' number under another CUIT is never loaded.
    ''' </summary>
    Private Sub frmMovimientos_retenciones_sufridas_iva_grabar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        'si el parametro de registro NO es cero, se trata de un movimiento existente.
        If (PARAMETRO_REGISTRO <> 0) Then

            'creamos la conexion.
            Using sdrConexion As New SqlClient.SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)

                'abrimos la conexion.
                sdrConexion.Open()

                'creamos el comando.
                Using sdrOrden As New SqlClient.SqlCommand("SELECT * " & _
                                                           "FROM LI_RETENCIONES_PRACTICADAS_IIBB " & _
                                                           "WHERE REGISTRO_CUIT = @REGISTRO_CUIT " & _
                                                           "AND REGISTRO = @REGISTRO", sdrConexion)

                    ' Parameters keep both values out of the SQL text itself.
                    Call sdrOrden.Parameters.AddWithValue("@REGISTRO_CUIT", GalteMex.Module1.REGISTRO_CUIT)
                    Call sdrOrden.Parameters.AddWithValue("@REGISTRO", PARAMETRO_REGISTRO)

                    ' Only the first row is read; the pair of keys is expected to identify a
                    ' single movement.
                    Dim drRegistro_movimiento_movimientos_retenciones_sufridas_iva As SqlClient.SqlDataReader = sdrOrden.ExecuteReader

                    'leemos el DataReader.
                    Call drRegistro_movimiento_movimientos_retenciones_sufridas_iva.Read()

                    ' The date is shown as a two-digit day, a two-digit month and a four-digit
                    ' year, the same shape dtpFecha_CloseUp writes.
                    Me.txtFecha.Text = Format(drRegistro_movimiento_movimientos_retenciones_sufridas_iva.Item("FECHA"), "dd/MM/yyyy")
                    Me.txtNombre.Text = drRegistro_movimiento_movimientos_retenciones_sufridas_iva.Item("NOMBRE").ToString
                    Me.txtNumero_documento.Text = drRegistro_movimiento_movimientos_retenciones_sufridas_iva.Item("NUMERO_DOCUMENTO").ToString
                    Me.txtDomicilio.Text = drRegistro_movimiento_movimientos_retenciones_sufridas_iva.Item("DOMICILIO").ToString
                    Me.txtNumero_certificado.Text = drRegistro_movimiento_movimientos_retenciones_sufridas_iva.Item("NUMERO_CERTIFICADO").ToString

                    'importe neto con 2 decimales.
                    Me.txtImporte_neto.Text = Format(drRegistro_movimiento_movimientos_retenciones_sufridas_iva.Item("IMPORTE_NETO"), "###,###,##0.00")

                    'porcentaje con 2 decimales.
                    Me.txtPorcentaje.Text = Format(drRegistro_movimiento_movimientos_retenciones_sufridas_iva.Item("PORCENTAJE"), "###,###,##0.00")

                    'cerramos el DataReader.
                    Call drRegistro_movimiento_movimientos_retenciones_sufridas_iva.Close()

                End Using

            End Using

        End If

    End Sub

    ''' <summary>
    ''' Despite its name this handles txtPorcentaje, passing each key to the shared KeyPressed
    ''' helper in decimal mode.
    ''' </summary>
    Private Sub txtImporte_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPorcentaje.KeyPress

        'permitir solo numeros y backspace.
        Call KeyPressed(e, KeyPressedEnum.Dec)

    End Sub

    Private Sub txtNumero_certificado_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumero_certificado.KeyPress

        'pasar a mayusculas.
        Call KeyPressed(e, KeyPressedEnum.Mayusculas)

    End Sub

    ''' <summary>
    ''' Each check shows a message, moves focus to the offending box and exits. The first failure
    ''' wins, so later fields are not checked until earlier ones are fixed.
    ''' </summary>
    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click

        'controlamos que sea una fecha valida.
        Dim dtmFecha As Date
        ' Date.TryParse follows the current culture, so the day/month order typed must match the
        ' machine's settings.
        If Not Date.TryParse(Me.txtFecha.Text, dtmFecha) Then

            Call MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Call Me.txtFecha.Focus()

            Exit Sub

        End If

        'controlamos que haya numero de documento.
        If Me.txtNumero_documento.Text = "" Then

            Call MessageBox.Show("Número de documento inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Call Me.txtNumero_documento.Focus()

            Exit Sub

        End If
        'controlamos el CUIT/CUIL.
        If Not CUITL_VALIDO(txtNumero_documento.Text) Then

            Call MessageBox.Show("CUIT inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Call Me.txtNumero_documento.Focus()

            Exit Sub

        End If

        'controlamos el importe neto.
        Dim decImporte_total As Decimal
        ' Decimal.TryParse accepts group separators, so the text produced by the "###,###,##0.00"
        ' format in Load parses back to the same value.
        If Not Decimal.TryParse(Me.txtImporte_neto.Text, decImporte_total) Then

            Call MostrarError("Importe neto inválido.", "MOVIMIENTOS > RETENCIONES PRACTICADAS IIBB > Aceptar", "", Nothing)

            Call Me.txtImporte_neto.Focus()

            Exit Sub

        End If

        'controlamos el porcentaje.
        Dim decPorcentaje As Decimal
        ' Reached only when the amount is valid; only the upper bound of the percentage is checked
        ' below.
        If Not Decimal.TryParse(Me.txtPorcentaje.Text, decPorcentaje) Then

            Call MostrarError("Porcentaje inválido.", "MOVIMIENTOS > RETENCIONES PRACTICADAS IIBB > Aceptar", "", Nothing)

            Call Me.txtPorcentaje.Focus()

            Exit Sub

        End If

        'No admitir porcentajes mayores de 100.
        If decPorcentaje > 100 Then

            ' Exactly 100 still passes; only values above it are refused.
            Call MostrarError("No se admiten porcentajes usperiores a 100.", "MOVIMIENTOS > RETENCIONES PRACTICADAS IIBB > Aceptar", "", Nothing)

            Call Me.txtPorcentaje.Focus()

            Exit Sub

        End If

        'controlamos la constancia de retencion.
        Dim lngNumeroConstancia As Long
        ' The certificate must be a whole number within Long range: "00123" is accepted as 123,
        ' while any letter fails even though the box upper-cases input.
        If Not Long.TryParse(Me.txtNumero_certificado.Text, lngNumeroConstancia) Then

            Call MessageBox.Show("Número de constancia inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Call Me.txtNumero_certificado.Focus()

            Exit Sub

        End If

        'chequeamos que la fecha no sea anterior al periodo activado del libro.
        If Format(dtmFecha, "yyyyMM") < Format(GalteMex.LI_Module1.LI_ANIO_ACTIVADO, "0000") & Format(GalteMex.LI_Module1.LI_MES_ACTIVADO, "00") Then

            ' Reached when the movement's year and month, both written as six fixed-width digits,
            ' sort before the active period. For example, year 2021 month 3 gives "202103", which
            ' is less than "202104" for an active month 4, so the date is refused. Fixed width
            ' makes the string order match the numeric order.
            Call MessageBox.Show("La fecha es anterior al período activo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Call Me.txtFecha.Focus()

            Exit Sub

        End If

        'el movimiento es aceptado por el usuario.
        Me.CANCELADO = False

        'ocultamos la ventana.
        Call Me.Hide()

    End Sub

    ''' <summary>
    ''' Hides instead of closing, so the caller can still read CANCELADO.
    ''' </summary>
    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click

        'el movimiento es cancelado por el usuario.
        Me.CANCELADO = True

        'ocultamos la ventana.
        Call Me.Hide()

    End Sub

    ''' <summary>
    ''' After leaving the percentage box, a parsable value is rewritten with group separators and
    ''' two decimals, e.g. 21.5 becomes 21.50. Unparsable text is left as typed, for cmdAceptar to
    ''' reject.
    ''' </summary>
    Private Sub txtImporte_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPorcentaje.LostFocus

        Dim decNumero As Decimal

        If Decimal.TryParse(Me.txtPorcentaje.Text, decNumero) Then

            'mostramos el numero en el cuadro de texto de salida.
            Me.txtPorcentaje.Text = Format(decNumero, "#,###,###,##0.00")

        End If

    End Sub

#Region " FECHA "

    ''' <summary>
    ''' Copies the picked date into txtFecha, then sends TAB so focus moves on to the next control
    ''' in tab order.
    ''' </summary>
    Private Sub dtpFecha_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpFecha.CloseUp

        Me.txtFecha.Text = Format(Me.dtpFecha.Value, "dd/MM/yyyy")

        Call Me.txtFecha.Focus()

        Call System.Windows.Forms.SendKeys.Send("{TAB}")

    End Sub

    ''' <summary>
    ''' Selecting everything on focus lets new typing replace the old date.
    ''' </summary>
    Private Sub txtFecha_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtFecha.GotFocus

        'seleccionamos todo el texto.
        Call Me.txtFecha.SelectAll()

    End Sub

    ''' <summary>
    ''' Digit-only mode, so a date typed by hand relies on whatever separators this mode lets
    ''' through for Date.TryParse to succeed.
    ''' </summary>
    Private Sub txtFecha_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtFecha.KeyPress

        'permitir solo numeros y backspace.
        Call KeyPressed(e, KeyPressedEnum.Entero)

    End Sub

#End Region

#Region " CONTROL DE DOCUMENTO "

    ''' <summary>
    ''' Select-all on focus, so a new number overwrites the old one.
    ''' </summary>
    Private Sub txtNumero_documento_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNumero_documento.GotFocus

        'seleccionamos todo el texto.
        Call Me.txtNumero_documento.SelectAll()

    End Sub

    ''' <summary>
    ''' Digits only, matching what CUITL_VALIDO checks in cmdAceptar.
    ''' </summary>
    Private Sub txtNumero_documento_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumero_documento.KeyPress

        'permitir solo numeros y backspace.
        Call KeyPressed(e, KeyPressedEnum.Entero)

    End Sub

#End Region

#Region " CONTROL DE NOMBRE "

    Private Sub txtNombre_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNombre.GotFocus

        'seleccionamos todo el texto.
        Call Me.txtNombre.SelectAll()

    End Sub

    ''' <summary>
    ''' The name is stored upper-cased, since every key goes through the Mayusculas mode.
    ''' </summary>
    Private Sub txtNombre_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNombre.KeyPress

        'pasar a mayusculas.
        Call KeyPressed(e, KeyPressedEnum.Mayusculas)

    End Sub

#End Region

#Region " CONTROL DE DOMICILIO "

    Private Sub txtDomicilio_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDomicilio.GotFocus

        'seleccionamos todo el texto.
        Call Me.txtDomicilio.SelectAll()

    End Sub

    ''' <summary>
    ''' The address is upper-cased key by key, the same as the name.
    ''' </summary>
    Private Sub txtDomicilio_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDomicilio.KeyPress

        'pasar a mayusculas.
        Call KeyPressed(e, KeyPressedEnum.Mayusculas)

    End Sub

#End Region

#Region " CONTROLES DE IMPORTE "

    ''' <summary>
    ''' Bound to txtImporte_neto despite the handler's name.
    ''' </summary>
    Private Sub txtImporte_total_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtImporte_neto.GotFocus

        'seleccionamos todo el texto.
        Call Me.txtImporte_neto.SelectAll()

    End Sub

    ''' <summary>
    ''' Decimal-mode keys for the net amount, which cmdAceptar then parses with Decimal.TryParse.
    ''' </summary>
    Private Sub txtImporte_total_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtImporte_neto.KeyPress

        'permitir solo numeros y backspace.
        Call KeyPressed(e, KeyPressedEnum.Dec)

    End Sub

#End Region

End Class
