' Modal dialog that loads, edits and saves the purchase-import preferences stored for the current
' REGISTRO_CUIT: default concept code, the historical-data flag and how taxes are allocated. Load
' reads each preference and fills the controls. Accept validates the concept, writes the three
' preferences, clears CANCELADO and hides the form. Cancel sets CANCELADO and hides. The caller is
' expected to read CANCELADO after the form is hidden.
Imports GalteMex
Imports GalteMex.oTABLA_CUIT

Public Class frmLI_Herramientas_compras_importar_libro_iva_afip_parametros
    ''' <summary>
    ''' Starts True, so the dialog counts as cancelled unless the accept handler runs to its end.
    ''' </summary>
    Public CANCELADO As Boolean = True

    Private Sub frmLI_Herramientas_compras_importar_mis_comprobantes_afip2_parametros_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        chkHistorico.Checked = SELECT_LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_COMPRA_DATOS_HISTORICOS(REGISTRO_CUIT)

        txtCodigo_concepto.Text = SELECT_LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_COMPRA_CODIGO_CONCEPTO(REGISTRO_CUIT)
        ' The description comes from the stored code, not from the text box, though both hold the
        ' same value here.
        txtDescripcion_concepto.Text = oLI_TABLA_CONCEPTOS.SELECT_DESCRIPCION(SELECT_LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_COMPRA_CODIGO_CONCEPTO(REGISTRO_CUIT))

        ' Exactly one of the four radio buttons is checked for each known stored value; a value
        ' matching no case leaves the buttons in their designer state.
        Select Case SELECT_LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_COMPRA_TRIBUTOS(REGISTRO_CUIT)
            Case oTABLA_CUIT.TiposPreferenciaAfectacionTributo.PercepcionIIBB
                rbtTodo_iibb0.Checked = True
                rbtPercepcion_iva1.Checked = False
                rbtOtros_impuestos2.Checked = False
                rbtParametros_porcentaje3.Checked = False
            Case oTABLA_CUIT.TiposPreferenciaAfectacionTributo.PercepcionIVA
                rbtTodo_iibb0.Checked = False
                rbtPercepcion_iva1.Checked = True
                rbtOtros_impuestos2.Checked = False
                rbtParametros_porcentaje3.Checked = False
            Case oTABLA_CUIT.TiposPreferenciaAfectacionTributo.OtrosImpuestos
                rbtTodo_iibb0.Checked = False
                rbtPercepcion_iva1.Checked = False
                rbtOtros_impuestos2.Checked = True
                rbtParametros_porcentaje3.Checked = False
            Case oTABLA_CUIT.TiposPreferenciaAfectacionTributo.PorcentajesParametrizados
                rbtTodo_iibb0.Checked = False
                rbtPercepcion_iva1.Checked = False
                rbtOtros_impuestos2.Checked = False
                rbtParametros_porcentaje3.Checked = True
        End Select
    End Sub

    Private Sub cmdBuscarConcepto_Click(sender As Object, e As EventArgs) Handles cmdBuscarConcepto.Click
        Dim opcion As String
        opcion = oLI_Buscar_conceptos.Buscar()

        ' An empty result from the search means nothing was picked, so both fields keep their
        ' current text.
        If opcion <> "" Then
            txtCodigo_concepto.Text = opcion
            txtDescripcion_concepto.Text = oLI_TABLA_CONCEPTOS.SELECT_DESCRIPCION(opcion)
            ' Focusing the code box and then sending TAB moves focus off it, which fires LostFocus
            ' and refreshes the description again.
            txtCodigo_concepto.Focus()
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub txtCodigo_concepto_GotFocus(sender As Object, e As EventArgs) Handles txtCodigo_concepto.GotFocus
        txtCodigo_concepto.SelectAll()
    End Sub

    Private Sub txtCodigo_concepto_LostFocus(sender As Object, e As EventArgs) Handles txtCodigo_concepto.LostFocus
        ' Runs on every focus loss, so a typed code also shows its description; this is not
        ' validation, which happens only on accept.
        txtDescripcion_concepto.Text = oLI_TABLA_CONCEPTOS.SELECT_DESCRIPCION(txtCodigo_concepto.Text)
    End Sub

    Private Sub txtCodigo_concepto_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo_concepto.KeyPress
        ' Keystrokes are passed to the shared KeyPressed filter in Entero mode.
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        ' An empty code skips both checks and is saved as empty.
        If txtCodigo_concepto.Text <> "" Then
            If Not GalteMex.oLI_TABLA_CONCEPTOS.EXISTE(txtCodigo_concepto.Text) Then
                Melrilia_Logger.MostrarError(
                    "Concepto inexistente.",
                    "HERRAMIENTAS > COMPRAS > IMPORTAR ARCHIVO DE MIS COMPROBANTES", "", Nothing)
                Exit Sub
            End If

            ' A concept that exists but whose credit-type value is 0 is rejected, and nothing is
            ' saved.
            If GalteMex.oLI_TABLA_CONCEPTOS.SELECT_TIPO_CREDITO_FISCAL_IVA(txtCodigo_concepto.Text) = 0 Then
                Melrilia_Logger.MostrarError(
                    "El concepoto no tiene establecido un Tipo de crédito fiscal.",
                    "HERRAMIENTAS > COMPRAS > Importar mis comprobantes de compra", "", Nothing)
                Exit Sub
            End If
        End If

        ' The saves run only after validation passes, as three separate updates.
        UPDATE_LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_COMPRA_CODIGO_CONCEPTO(REGISTRO_CUIT, txtCodigo_concepto.Text)
        UPDATE_LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_COMPRA_DATOS_HISTORICOS(REGISTRO_CUIT, chkHistorico.Checked)

        ' The buttons are tested in order; if none is checked, the Else branch stores
        ' PorcentajesParametrizados.
        If rbtTodo_iibb0.Checked = True Then
            UPDATE_LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_COMPRA_TRIBUTOS(
                REGISTRO_CUIT, TiposPreferenciaAfectacionTributo.PercepcionIIBB)
        ElseIf rbtPercepcion_iva1.Checked = True Then
            UPDATE_LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_COMPRA_TRIBUTOS(
                REGISTRO_CUIT, TiposPreferenciaAfectacionTributo.PercepcionIVA)
        ElseIf rbtOtros_impuestos2.Checked = True Then
            UPDATE_LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_COMPRA_TRIBUTOS(
                REGISTRO_CUIT, TiposPreferenciaAfectacionTributo.OtrosImpuestos)
        Else
            UPDATE_LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_COMPRA_TRIBUTOS(
                REGISTRO_CUIT, TiposPreferenciaAfectacionTributo.PorcentajesParametrizados)
        End If

        CANCELADO = False

        ' Hiding instead of closing keeps the instance alive, so the caller can still read
        ' CANCELADO.
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        ' Reset to True because an earlier accept on a reused instance may have left it False.
        CANCELADO = True
        Me.Hide()
    End Sub

End Class
