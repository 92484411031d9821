''' <summary>
''' Lets the user pick a concept code, either from a search dialog or by typing digits, and shows
''' its description. On confirm it accepts the code only if the concept exists and has a fiscal
''' debit type set. It then clears CANCELADO and hides the form, so the caller can read the chosen
''' code and the flag afterwards.
''' </summary>
Public Class frmLI_Herramientas_ventas_importar_mis_comprobantes_afip_parametros_actualizar_codigo_concepto

    ''' <summary>
    ''' Starts True, so hiding the form without a successful confirm reads as cancelled.
    ''' </summary>
    Public CANCELADO As Boolean = True

    Private Sub frmLI_Herramientas_compras_importar_mis_comprobantes_afip2_parametros_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    Private Sub cmdBuscarConcepto_Click(sender As Object, e As EventArgs) Handles cmdBuscarConcepto.Click

        Dim cCodigoSeleccionado As String = oLI_Buscar_conceptos.Buscar

        ' An empty result means the search was dismissed without a choice, so the fields stay
        ' unchanged.
        If cCodigoSeleccionado <> "" Then
            Me.txtCodigo_concepto.Text = cCodigoSeleccionado
            Me.txtDescripcion_concepto.Text = GalteMex.oLI_TABLA_CONCEPTOS.SELECT_DESCRIPCION(cCodigoSeleccionado)
            Me.txtCodigo_concepto.Focus()
            ' Focusing the code box and sending TAB moves focus on to the next control.
            SendKeys.Send("{TAB}")
        End If

    End Sub

    Private Sub txtCodigo_concepto_GotFocus(sender As Object, e As EventArgs) Handles txtCodigo_concepto.GotFocus
        Me.txtCodigo_concepto.SelectAll()
    End Sub

    Private Sub txtCodigo_concepto_LostFocus(sender As Object, e As EventArgs) Handles txtCodigo_concepto.LostFocus
        ' Refreshes the description whenever the code box loses focus, so typed codes get one too.
        Me.txtDescripcion_concepto.Text = GalteMex.oLI_TABLA_CONCEPTOS.SELECT_DESCRIPCION(Me.txtCodigo_concepto.Text)
    End Sub

    Private Sub txtCodigo_concepto_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo_concepto.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click

        If Not GalteMex.oLI_TABLA_CONCEPTOS.EXISTE(Me.txtCodigo_concepto.Text) Then
            Melrilia_Logger.Module1.MostrarError("Concepto inexistente.", "HERRAMIENTAS > COMPRAS > IMPORTAR ARCHIVO DE MIS COMPROBANTES", "", Nothing)
            Exit Sub
        End If

        If GalteMex.oLI_TABLA_CONCEPTOS.SELECT_TIPO_DEBITO_FISCAL_IVA(Me.txtCodigo_concepto.Text) = GalteMex.mLI_TIPOS.LI_TiposDebitoFiscalIVAENUM.Nulo Then
            Melrilia_Logger.Module1.MostrarError("El concepoto no tiene establecido un Tipo de débito fiscal.", "HERRAMIENTAS > COMPRAS > Importar mis comprobantes de compra", "", Nothing)
            Exit Sub
        End If

        CANCELADO = False

        ' Hiding keeps the instance alive, so the caller can still read CANCELADO and the code
        ' box.
        Me.Hide()

    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub
End Class
