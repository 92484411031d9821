' Collects optional filters for a sales import (point of sale, voucher number, document number, a
' date range, voucher type and letter) and reports whether the user accepted them. Key handlers
' restrict what each box accepts, and the Accept handler parses every non-empty entry, refocusing
' the first bad box and stopping there. The parsed values live only in locals, so the entries stay
' in the text boxes. Both buttons hide the form rather than close it, leaving CANCELADO and the
' controls readable after it returns.
Imports Melrilia_Logger
Imports GalteMex

Public Class frmLI_herramientas_importar_ventasRG3685_filtros
    ''' <summary>
    ''' Starts as True, so any way of leaving the form other than a successful Accept reads as
    ''' cancelled.
    ''' </summary>
    Public CANCELADO As Boolean = True

    ''' <summary>
    ''' txtNumero2 holds the voucher number and txtNumero1 the point of sale, whatever the handler
    ''' names say.
    ''' </summary>
    Private Sub txtNumero_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumero2.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub
    Private Sub txtNumero_documento_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumero_documento.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub
    Private Sub txtPunto_de_venta_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumero1.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub
    Private Sub txtTipo_comprobante_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub


    Private Sub cmdAceptar_Click(sender As Object, e As System.EventArgs) Handles cmdAceptar.Click
        Dim oFecha_Desde As Date
        Dim oFecha_Hasta As Date
        Dim oNumero_documento As Long
        Dim oPunto_de_venta As Integer
        Dim oNumero_comprobante As Integer

        Dim oTipo_comprobante As Short
        '__________________________________________________________________________________

        If txtNumero1.Text <> "" Then
            If Not Integer.TryParse(txtNumero1.Text, oPunto_de_venta) Then
                MessageBox.Show("Número de punto de venta incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtNumero1.Focus()
                Exit Sub
            End If
        End If

        If txtNumero2.Text <> "" Then
            If Not Integer.TryParse(txtNumero2.Text, oNumero_comprobante) Then
                MessageBox.Show("Número de comprobante incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtNumero2.Focus()
                Exit Sub
            End If
        End If

        If txtNumero_documento.Text <> "" Then
            If Not Long.TryParse(txtNumero_documento.Text, oNumero_documento) Then
                MessageBox.Show("Número de documento incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtNumero_documento.Focus()
                Exit Sub
            End If
        End If
        '__________________________________________________________________________________
        If txtFecha_desde.Text <> "  /  /" Then
            If Not Date.TryParse(txtFecha_desde.Text, oFecha_Desde) Then
                MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtFecha_desde.Focus()
                Exit Sub
            End If
        End If

        If txtFecha_hasta.Text <> "  /  /" Then
            If Not Date.TryParse(txtFecha_hasta.Text, oFecha_Hasta) Then
                MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtFecha_hasta.Focus()
                Exit Sub
            End If
        End If
        '__________________________________________________________________________________

        If txtTipo_comprobante_afip.Text <> "" Then
            ' Unlike the other checks, this one reports through MostrarError, passing the menu
            ' path as context.
            If Not Short.TryParse(txtTipo_comprobante_afip.Text, oTipo_comprobante) Then
                MostrarError("Tipo de comprobante inválido.", "HERRAMIENTAS > IMPORTAR > RG3685", "", Nothing)
                txtTipo_comprobante_afip.Focus()
                Exit Sub
            End If
        End If

        ' Reached only when every filled box parsed, so CANCELADO is False only after valid input.
        CANCELADO = False
        Me.Hide()
    End Sub
    Private Sub cmdCancelar_Click(sender As Object, e As System.EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub
    Private Sub txtFecha_desde_KeyPress1(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtFecha_desde.KeyPress
        ' Only digit keys are allowed here because the date box's mask supplies the slashes.
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub
    Private Sub txtFecha_hasta_KeyPress1(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtFecha_hasta.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub
    Private Sub cmdBuscarTipoComprobante_Click(sender As Object, e As EventArgs) Handles cmdBuscarTipoComprobante.Click
        ' Only a True result from Buscar changes the box. The chosen TIPO is passed through
        ' SELECT_TIPO_AFIP, and its result is written as text so the Accept handler's
        ' Short.TryParse can check it.
        If oBuscarTiposComprobante.Buscar() Then
            txtTipo_comprobante_afip.Text = oLI_TIPOS_COMPROBANTE.SELECT_TIPO_AFIP(oBuscarTiposComprobante.TIPO).ToString()
        End If
    End Sub
    Private Sub txtTipo_comprobante_afip_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtTipo_comprobante_afip.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub
    Private Sub txtLetra_GotFocus(sender As Object, e As System.EventArgs) Handles txtLetra.GotFocus

        ' Selecting the whole text on focus lets a typed letter replace the current one.
        txtLetra.SelectAll()

    End Sub
    Private Sub txtLetra_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtLetra.KeyPress

        ' Mayusculas mode is used for the letter box, unlike the numeric boxes, which use Entero.
        KeyPressed(e, KeyPressedEnum.Mayusculas)

    End Sub


End Class
