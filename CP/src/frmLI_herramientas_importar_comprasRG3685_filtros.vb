' A filter dialog validates its optional fields and then hides itself, so the form stays alive and
' its field values can still be read afterwards. Blank fields are skipped, and each filled field
' must parse as its numeric or date type. Aceptar sets CANCELADO to False only when every check
' passes, while Cancelar sets it back to True. The type-code field can be typed in or filled from
' a lookup.
Option Explicit On
Option Strict On

Imports Melrilia_Logger
Imports GalteMex

Public Class frmLI_herramientas_importar_comprasRG3685_filtros
    ''' <summary>
    ''' Starts as True and becomes False only at the end of a fully validated Aceptar click.
    ''' </summary>
    Public CANCELADO As Boolean = True


    Private Sub txtNumero_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNumero2.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub


    Private Sub txtNumero_documento_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNumero_documento.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtPunto_de_venta_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNumero1.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub
    Private Sub txtTipo_comprobante_KeyPress(sender As Object, e As KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order, and the first failure shows a message, focuses that field and
    ''' exits with CANCELADO unchanged. The parsed values are thrown away, because only validity is
    ''' checked here.
    ''' </summary>
    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click

        If txtNumero1.Text <> "" Then
            Dim Punto_de_venta As Integer
            If Integer.TryParse(txtNumero1.Text, Punto_de_venta) = False Then
                MessageBox.Show("Número de punto de venta incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtNumero1.Focus()
                Exit Sub
            End If
        End If

        If txtNumero2.Text <> "" Then
            Dim Numero_de_comprobante As Integer
            If Integer.TryParse(txtNumero2.Text, Numero_de_comprobante) = False Then
                MessageBox.Show("Número de comprobante incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtNumero2.Focus()
                Exit Sub
            End If
        End If

        If txtNumero_documento.Text <> "" Then
            Dim Numero_de_documento As Long
            ' Long is used here and not Integer: an 11-digit entry such as 20123456789 fails
            ' Integer.TryParse but passes Long.TryParse.
            If Long.TryParse(txtNumero_documento.Text, Numero_de_documento) = False Then
                MessageBox.Show("Número de documento incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtNumero_documento.Focus()
                Exit Sub
            End If
        End If


        ' The exact text "  /  /" counts as an unfilled date and is skipped, while partly typed
        ' text goes to Date.TryParse, which uses the current culture.
        If txtFecha_desde.Text <> "  /  /" Then
            Dim Fecha_desde As Date
            If Date.TryParse(txtFecha_desde.Text, Fecha_desde) = False Then
                MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtFecha_desde.Focus()
                Exit Sub
            End If
        End If

        If txtFecha_hasta.Text <> "  /  /" Then
            Dim Fecha_hasta As Date
            If Date.TryParse(txtFecha_hasta.Text, Fecha_hasta) = False Then
                MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtFecha_hasta.Focus()
                Exit Sub
            End If
        End If

        If txtTipo_comprobante_afip.Text <> "" Then
            Dim tipo As Short
            ' Short accepts at most 32767, so larger codes are rejected here.
            If Short.TryParse(txtTipo_comprobante_afip.Text, tipo) = False Then
                MostrarError("Tipo de comprobante inválido.", "HERRAMIENTAS > IMPORTAR > RG3685", "", Nothing)
                txtTipo_comprobante_afip.Focus()
                Exit Sub
            End If
        End If

        ' Reached only when every non-blank field has parsed.
        CANCELADO = False
        Hide()
    End Sub


    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Hide()
    End Sub

    Private Sub txtFecha_desde_KeyPress1(sender As Object, e As KeyPressEventArgs) Handles txtFecha_desde.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtFecha_hasta_KeyPress1(sender As Object, e As KeyPressEventArgs) Handles txtFecha_hasta.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub cmdBuscarTipoComprobante_Click(sender As Object, e As EventArgs) Handles cmdBuscarTipoComprobante.Click
        ' A return of 0 from Buscar ends the handler and leaves the field as it was.
        If oBuscarTiposComprobante.Buscar = 0 Then Exit Sub
        ' Writes the value that SELECT_TIPO_AFIP returns for the chosen TIPO, not the TIPO itself.
        txtTipo_comprobante_afip.Text = oLI_TIPOS_COMPROBANTE.SELECT_TIPO_AFIP(oBuscarTiposComprobante.TIPO).ToString
    End Sub

    Private Sub txtTipo_comprobante_afip_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTipo_comprobante_afip.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' Selecting all text on focus makes the next keystroke replace the current letter rather than
    ''' add to it.
    ''' </summary>
    Private Sub txtLetra_GotFocus(sender As Object, e As EventArgs) Handles txtLetra.GotFocus
        txtLetra.SelectAll()
    End Sub

    Private Sub txtLetra_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtLetra.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub
End Class
