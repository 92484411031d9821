' Shows a dialog where the user picks a concept code, sees its description, and confirms it only
' if the code passes validation. Both buttons hide the form instead of closing it. CANCELADO
' starts True and only the save button sets it False, so the caller reads it to know whether a
' valid code was confirmed.
Imports GalteMex
Imports Melrilia_Logger

Public Class frmLI_Herramientas_compras_importar_mis_comprobantes_afip_parametros_actualizar_codigo_concepto
    Public CANCELADO As Boolean = True

    Private Sub frmLI_Herramientas_compras_importar_mis_comprobantes_afip2_parametros_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub cmdBuscarConcepto_Click(sender As System.Object, e As System.EventArgs) Handles cmdBuscarConcepto.Click
        Dim strResultado As String
        strResultado = oLI_Buscar_conceptos.Buscar
        ' An empty search result leaves both text boxes unchanged.
        If strResultado <> "" Then
            Me.txtCodigo_concepto.Text = strResultado
            Me.txtDescripcion_concepto.Text = oLI_TABLA_CONCEPTOS.SELECT_DESCRIPCION(strResultado)
            Me.txtCodigo_concepto.Focus()
            ' Moving focus away with TAB fires LostFocus, which looks the description up again
            ' from the same code.
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub txtCodigo_concepto_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtCodigo_concepto.GotFocus
        Me.txtCodigo_concepto.SelectAll()
    End Sub

    Private Sub txtCodigo_concepto_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtCodigo_concepto.LostFocus
        ' Runs on every focus loss, so any text, including an empty box, is looked up.
        Me.txtDescripcion_concepto.Text = oLI_TABLA_CONCEPTOS.SELECT_DESCRIPCION(Me.txtCodigo_concepto.Text)
    End Sub

    Private Sub txtCodigo_concepto_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo_concepto.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub cmdGrabar_Click(sender As Object, e As System.EventArgs) Handles cmdGrabar.Click

        ' Existence is checked before the credit type; either failure leaves the form open and
        ' CANCELADO unchanged.
        If Not oLI_TABLA_CONCEPTOS.EXISTE(txtCodigo_concepto.Text) Then
            MostrarError("Concepto inexistente.", "HERRAMIENTAS > COMPRAS > IMPORTAR ARCHIVO DE MIS COMPROBANTES", "", Nothing)
            Exit Sub
        End If

        If oLI_TABLA_CONCEPTOS.SELECT_TIPO_CREDITO_FISCAL_IVA(txtCodigo_concepto.Text) = 0 Then
            MostrarError("El concepoto no tiene establecido un Tipo de crédito fiscal.", "HERRAMIENTAS > COMPRAS > Importar mis comprobantes de compra", "", Nothing)
            Exit Sub
        End If

        CANCELADO = False
        ' Hiding keeps the instance alive, so the caller can still read the code box and
        ' CANCELADO.
        Me.Hide()

    End Sub

    Private Sub cmdCancelar_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub
End Class
