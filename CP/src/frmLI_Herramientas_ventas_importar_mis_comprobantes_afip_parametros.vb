' Lets the user pick one of four codes (0 to 3) for tributes when importing sales vouchers. On
' load it reads the stored code for the current REGISTRO_CUIT, and on accept it writes the chosen
' code back. The caller shows the form, then reads CANCELADO once the form hides.
Imports GalteMex

Public Class frmLI_Herramientas_ventas_importar_mis_comprobantes_afip_parametros
    ''' <summary>
    ''' Starts True, so closing the form without either button reads as cancelled; only the accept
    ''' handler sets False.
    ''' </summary>
    Public CANCELADO As Boolean = True

    Private Sub frmLI_Herramientas_compras_importar_mis_comprobantes_afip2_parametros_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A stored value outside 0 to 3 matches no case, leaving the radio buttons at their
        ' designer defaults.
        Select Case oTABLA_CUIT.SELECT_LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_VENTA_TRIBUTOS(REGISTRO_CUIT)
            Case 0
                Me.rbtTodo_iibb0.Checked = True
                Me.rbtPercepcion_iva1.Checked = False
                Me.rbtOtros_impuestos2.Checked = False
                Me.rbtParametros_porcentaje3.Checked = False
            Case 1
                Me.rbtTodo_iibb0.Checked = False
                Me.rbtPercepcion_iva1.Checked = True
                Me.rbtOtros_impuestos2.Checked = False
                Me.rbtParametros_porcentaje3.Checked = False
            Case 2
                Me.rbtTodo_iibb0.Checked = False
                Me.rbtPercepcion_iva1.Checked = False
                Me.rbtOtros_impuestos2.Checked = True
                Me.rbtParametros_porcentaje3.Checked = False
            Case 3
                Me.rbtTodo_iibb0.Checked = False
                Me.rbtPercepcion_iva1.Checked = False
                Me.rbtOtros_impuestos2.Checked = False
                Me.rbtParametros_porcentaje3.Checked = True
        End Select
    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        If Me.rbtTodo_iibb0.Checked = True Then
            oTABLA_CUIT.UPDATE_LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_VENTA_TRIBUTOS(REGISTRO_CUIT, 0)
        ElseIf Me.rbtPercepcion_iva1.Checked = True Then
            oTABLA_CUIT.UPDATE_LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_VENTA_TRIBUTOS(REGISTRO_CUIT, 1)
        ElseIf Me.rbtOtros_impuestos2.Checked = True Then
            oTABLA_CUIT.UPDATE_LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_VENTA_TRIBUTOS(REGISTRO_CUIT, 2)
        Else
            ' Reached when none of the first three buttons is checked, so an empty selection is
            ' saved as 3.
            oTABLA_CUIT.UPDATE_LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_VENTA_TRIBUTOS(REGISTRO_CUIT, 3)
        End If
        CANCELADO = False
        ' Hiding rather than closing keeps the instance alive for the caller to read CANCELADO.
        Me.Hide()
    End Sub
    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub
End Class
