' Handles events of the sales invoice entry form: keystroke filtering on a few fields, a taxes
' dialog and a registry lookup that fills in the customer. The taxes dialog works on a copy of the
' form's VENTAS_FACTURAS_IMPUESTOS table, and only when it is not cancelled are the form's rows
' replaced and totals recomputed through TOTALIZA. The registry lookup runs only after
' ValidaCertificadoX509 succeeds, then copies name, CUIT and VAT condition from the returned
' person. The TextChanged handlers cascade, so editing txtNumero1 clears txtNumero2, which in turn
' clears txtNumero2_hasta.
Imports System.Windows.Forms
Imports Melrilia_Logger
Imports GalteMex
Imports FE

Partial Public Class frmLI_Movimientos_ventas_facturacion_grabar
    Inherits System.Windows.Forms.Form

    Private Sub txtTipo_comprobante_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTipo_comprobante_afip.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub
    Private Sub txtDescripcion_tipo_afip_comprobante_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDescripcion_tipo_comprobante.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub


    Private Sub frmLI_Movimientos_ventas_facturacion_grabar_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Any resize, including maximize or minimize, is turned back into the Normal window state.
        Me.WindowState = FormWindowState.Normal
    End Sub

    Private Sub ImpuestosToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImpuestosToolStripButton1.Click
        Dim PuntoVenta As Integer

        ' Three checks run in order, each stopping with a message and focus on the field: the
        ' point of sale must parse as an integer, exist in oLI_TABLA_PUNTOS_VENTA, and a document
        ' type must be selected.
        If Integer.TryParse(Me.txtNumero1.Text, PuntoVenta) = False Then
            MostrarError("Antes de ingresar impuestos debe indicar el número de punto de venta.",
                               "MOVIMIENTOS > VENTAS > FACTURAS > Impuestos", "", Nothing)
            txtNumero1.Focus()
            Exit Sub
        End If


        If oLI_TABLA_PUNTOS_VENTA.EXISTE(PuntoVenta) = False Then
            MostrarError("Punto de venta inexistente en la tabla de puntos de venta.",
                               "MOVIMIENTOS > VENTAS > FACTURAS > Impuestos", "", Nothing)
            txtNumero1.Focus()
            Exit Sub
        End If
        If Me.txtTipo_documento.SelectedValue Is Nothing Then
            MostrarError("Tipo documento inválido.",
                               "MOVIMIENTOS > VENTAS > FACTURAS > Impuestos", "", Nothing)
            txtTipo_documento.Focus()
            Exit Sub
        End If


        With frmLI_Movimientos_ventas_facturas_tributos
            ' Passing a copy keeps the form's table unchanged if the dialog is cancelled.
            .PARAMETRO_VENTAS_FACTURAS_IMPUESTOS = DirectCast(dsLI_Movimientos_ventas_facturas.VENTAS_FACTURAS_IMPUESTOS.Copy, DataSetLI_Movimientos_ventas_facturas.VENTAS_FACTURAS_IMPUESTOSDataTable)
            .PARAMETRO_PUNTO_VENTA = PuntoVenta
            .PARAMETRO_TIPO_DOCUMENTO = CType(txtTipo_documento.SelectedValue, mLI_TIPOS.LI_TiposDocumentoENUM)
            .ShowDialog()

            If Not .CANCELADO Then


                ' Clear followed by ImportRow replaces the whole set rather than merging, so rows
                ' deleted in the dialog disappear here too; TOTALIZA then recalculates from the
                ' new rows.
                dsLI_Movimientos_ventas_facturas.VENTAS_FACTURAS_IMPUESTOS.Clear()
                For I As Integer = 0 To .PARAMETRO_VENTAS_FACTURAS_IMPUESTOS.Rows.Count - 1
                    dsLI_Movimientos_ventas_facturas.VENTAS_FACTURAS_IMPUESTOS.ImportRow(.PARAMETRO_VENTAS_FACTURAS_IMPUESTOS(I))
                Next

                TOTALIZA()
            End If

            .Dispose()
        End With
    End Sub

    Private Sub txtImporte_percepcion_iva_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImporte_percepcion_iva.GotFocus
        ' Selecting all on focus lets typed digits replace the previous amount instead of
        ' appending to it.
        Me.txtImporte_percepcion_iva.SelectAll()
    End Sub
    Private Sub txtImporte_percepcion_nacional_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImporte_percepcion_nacional.GotFocus
        Me.txtImporte_percepcion_nacional.SelectAll()
    End Sub
    Private Sub WSConstanciaInscripcionToolStripButton1_Click(sender As Object, e As EventArgs) Handles WSConstanciaInscripcionToolStripButton1.Click

        ' The lookup is skipped entirely when certificate validation returns False.
        If ValidaCertificadoX509("MOVIMIENTOS > VENTAS > FACTURAS > WS Constancia de inscripción.") = False Then Exit Sub

        With frmIVA_Buscar_padronA5
            .ShowDialog()
            If Not .CANCELADO Then
                With .PERSONA5
                    ' The name is built as surname, comma, given name; for apellido "Perez" and
                    ' nombre "Ana" it yields "Perez, Ana".
                    txtNombre.Text = .datosGenerales.apellido & ", " & .datosGenerales.nombre
                    txtTipo_documento.SelectedValue = mLI_TIPOS.LI_TiposDocumentoENUM.CUIT
                    txtNumero_documento.Text = .datosGenerales.idPersona.ToString.Trim
                    ' Nulo marks that no condition was recognized yet; if it stays Nulo the
                    ' current combo selection is left as it was.
                    Dim TipoCondicionIVA As mLI_TIPOS.LI_TiposCondicionIVAENUM = mLI_TIPOS.LI_TiposCondicionIVAENUM.Nulo
                    If Not .datosMonotributo Is Nothing Then
                        For Each impuesto In .datosMonotributo.impuesto

                            ' Impuesto 20 in the monotributo data sets Monotributo and ends the
                            ' search, and the general regime is then not examined.
                            If impuesto.idImpuesto = 20 Then
                                TipoCondicionIVA = mLI_TIPOS.LI_TiposCondicionIVAENUM.Monotributo 'monotributo, servicios a RI.
                                Exit For
                            End If
                        Next
                    End If

                    If TipoCondicionIVA = mLI_TIPOS.LI_TiposCondicionIVAENUM.Nulo AndAlso .datosRegimenGeneral IsNot Nothing Then
                        For Each impuesto As WSPadronA5.impuesto In .datosRegimenGeneral.impuesto
                            ' The first of 30, 32 or 33 in list order decides the condition; other
                            ' ids are passed over.
                            Select Case impuesto.idImpuesto
                                Case 30
                                    TipoCondicionIVA = mLI_TIPOS.LI_TiposCondicionIVAENUM.ResponsableInscripto
                                    Exit For
                                Case 32
                                    TipoCondicionIVA = mLI_TIPOS.LI_TiposCondicionIVAENUM.EXENTO
                                    Exit For
                                Case 33
                                    TipoCondicionIVA = mLI_TIPOS.LI_TiposCondicionIVAENUM.MONOTRIBUTO
                                    Exit For
                            End Select

                        Next
                    End If

                    If Not TipoCondicionIVA = mLI_TIPOS.LI_TiposCondicionIVAENUM.Nulo Then
                        txtTipo_condicion_iva.SelectedValue = TipoCondicionIVA
                    End If

                End With
            End If
            .Dispose()
        End With

    End Sub

    Private Sub txtNumero1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumero1.TextChanged
        ' Clearing txtNumero2 raises its own TextChanged, which then clears txtNumero2_hasta as
        ' well.
        Me.txtNumero2.Text = ""
    End Sub
    Private Sub txtNumero2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumero2.TextChanged
        Me.txtNumero2_hasta.Text = ""
    End Sub
    Private Sub txtDescripcion_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDescripcion.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub
End Class
