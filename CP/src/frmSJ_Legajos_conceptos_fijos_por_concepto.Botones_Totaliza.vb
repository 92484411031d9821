' Toolbar and key handlers for the fixed-concepts form. The add, import and export buttons each
' check the user's add permission for the PERSONAL > CONCEPTOS FIJOS option and require the
' concept code box to hold an integer. Each then calls the routine that matches the tab selected
' in tb, in this order: Vigencia, Importe, Porcentaje, Precio, Cantidad, Monto, Incluir, Valido.
' The concept lookup fills the code and description boxes. TOTALIZA refreshes the tab captions and
' totals from the eight DataTables, and Escape closes the form.
Imports System.Data.SqlClient
Imports Fenix.Clases
Imports TellaNo.oSeguridad
Imports GalteMex
Imports Fenix.Controles
Imports Fenix_Mensajes_Pantalla.oMensajes
Imports Melrilia_Logger.Module1

Partial Public Class frmSJ_Legajos_conceptos_fijos_por_concepto
    Inherits System.Windows.Forms.Form

    Private Sub GrupoToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GrupoToolStripButton2.Click
        ' If the permission check fails, the handler ends silently without showing any message.
        If (AGREGAR(USUARIO, "SUELDOS Y JORNALES", "PERSONAL", "CONCEPTOS FIJOS")) Then

            Dim cantidadValor As Integer
            ' The parsed number only decides whether to continue. Text such as "", "12a" or "1.5"
            ' fails TryParse, so the user sees the error and focus returns to the code box.
            If Not (Integer.TryParse(txtCodigo.Text, cantidadValor)) Then
                MostrarError("Código inválido.", "PERSONAL > CONCEPTOS FIJOS", "", Nothing)
                txtCodigo.Focus()
                Exit Sub
            End If

            ' Each index selects the add routine for its tab. An index outside 0–7 matches no
            ' case, so nothing is added.
            Select Case (tb.SelectedIndex)
                Case 0
                    AgregarGrupoVigencia()
                Case 1
                    AgregarGrupoImporte()
                Case 2
                    AgregarGrupoPorcentaje()
                Case 3
                    AgregarGrupoPrecio()
                Case 4
                    AgregarGrupoCantidad()
                Case 5
                    AgregarGrupoMonto()
                Case 6
                    AgregarGrupoIncluir()
                Case 7
                    AgregarGrupoValido()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Uses the same permission and code checks as the add button, but dispatches to the per-tab
    ''' import routines.
    ''' </summary>
    Private Sub ImportarExcelToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportarExcelToolStripButton1.Click
        If (AGREGAR(USUARIO, "SUELDOS Y JORNALES", "PERSONAL", "CONCEPTOS FIJOS")) Then

            Dim cantidadValor As Integer
            If Not (Integer.TryParse(txtCodigo.Text, cantidadValor)) Then
                MostrarError("Código inválido.", "PERSONAL > CONCEPTOS FIJOS", "", Nothing)
                txtCodigo.Focus()
                Exit Sub
            End If

            ' Uses the same index-to-tab order as the add button, so tab positions must stay
            ' aligned across all three dispatchers.
            Select Case (tb.SelectedIndex)
                Case 0
                    ImportarExcelVigencia()
                Case 1
                    ImportarExcelImporte()
                Case 2
                    ImportarExcelPorcentaje()
                Case 3
                    ImportarExcelPrecio()
                Case 4
                    ImportarExcelCantidad()
                Case 5
                    ImportarExcelMonto()
                Case 6
                    ImportarExcelIncluir()
                Case 7
                    ImportarExcelValido()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Export also requires the add permission and a numeric code before any per-tab export runs.
    ''' </summary>
    Private Sub ExportarExcelToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportarExcelToolStripButton2.Click
        If (AGREGAR(USUARIO, "SUELDOS Y JORNALES", "PERSONAL", "CONCEPTOS FIJOS")) Then
            Dim cantidadValor As Integer
            If Not (Integer.TryParse(txtCodigo.Text, cantidadValor)) Then
                MostrarError("Código inválido.", "PERSONAL > CONCEPTOS FIJOS", "", Nothing)
                txtCodigo.Focus()
                Exit Sub
            End If

            Select Case (tb.SelectedIndex)
                Case 0
                    ExportarExcelVigencia()
                Case 1
                    ExportarExcelImporte()
                Case 2
                    ExportarExcelPorcentaje()
                Case 3
                    ExportarExcelPrecio()
                Case 4
                    ExportarExcelCantidad()
                Case 5
                    ExportarExcelMonto()
                Case 6
                    ExportarExcelIncluir()
                Case 7
                    ExportarExcelValido()
            End Select
        End If
    End Sub

    Private Sub SalirToolStripButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SalirToolStripButton1.Click
        ' Delegates to cmdSalir_Click so the toolbar exit and the exit button behave the same way.
        cmdSalir_Click(sender, e)
    End Sub

    Private Sub cmdBuscarConcepto_Click(sender As Object, e As EventArgs) Handles cmdBuscarConcepto.Click
        ' A returned value of 0 means no concept was chosen, and both text boxes are left
        ' unchanged.
        Dim codigoSeleccionado As Integer = mSJBuscar_archivos_concepto.SJ_Buscar_concepto
        If (codigoSeleccionado <> 0) Then
            txtCodigo.Text = codigoSeleccionado.ToString
            txtDescripcion.Text = oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(codigoSeleccionado)
            ' Focus goes back to the code box first, so SendTab acts starting from that control.
            txtCodigo.Focus()
            SendTab()
        End If
    End Sub

    Private Sub txtCodigo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigo.KeyDown
        If (e.KeyCode = Keys.F3) Then

            ' Marking the key as handled stops further processing of F3 for the text box before
            ' the lookup opens.
            e.Handled = True
            cmdBuscarConcepto_Click(sender, e)
        End If
    End Sub

    Private Sub txtCodigo_GotFocus(sender As Object, e As EventArgs) Handles txtCodigo.GotFocus
        ' Selecting the whole code means the next typed value replaces it instead of being
        ' appended.
        txtCodigo.SelectAll()
    End Sub

    Private Sub txtCodigo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo.KeyPress
        ' Keystrokes are filtered through Module1.KeyPressed in its Entero mode.
        Module1.KeyPressed(e, Module1.KeyPressedEnum.Entero)
    End Sub

    Private Sub TOTALIZA()
        ' Each caption shows its row count only when the table has rows. For example, three rows
        ' in dtVigencia give "Vigencia (3)", and an empty table leaves just "Vigencia". Tabs are
        ' looked up by their page Name, so renaming a page changes the key used here.
        If (dtVigencia.Rows.Count > 0) Then
            tb.TabPages(TabPageVigencia.Name).Text = "Vigencia" & " (" & dtVigencia.Rows.Count & ")"
        Else
            tb.TabPages(TabPageVigencia.Name).Text = "Vigencia"
        End If

        If (dtImporte.Rows.Count > 0) Then
            tb.TabPages(TabPageImporte.Name).Text = "Importe" & " (" & dtImporte.Rows.Count & ")"
        Else
            tb.TabPages(TabPageImporte.Name).Text = "Importe"
        End If

        If (dtCantidad.Rows.Count > 0) Then
            tb.TabPages(TabPageCantidad.Name).Text = "Cantidad" & " (" & dtCantidad.Rows.Count & ")"
        Else
            tb.TabPages(TabPageCantidad.Name).Text = "Cantidad"
        End If

        If (dtIncluir.Rows.Count > 0) Then
            tb.TabPages(TabPageIncluir.Name).Text = "Incluir" & " (" & dtIncluir.Rows.Count & ")"
        Else
            tb.TabPages(TabPageIncluir.Name).Text = "Incluir"
        End If

        If (dtMonto.Rows.Count > 0) Then
            tb.TabPages(TabPageMonto.Name).Text = "Monto" & " (" & dtMonto.Rows.Count & ")"
        Else
            tb.TabPages(TabPageMonto.Name).Text = "Monto"
        End If

        If (dtPorcentaje.Rows.Count > 0) Then
            tb.TabPages(TabPagePorcentaje.Name).Text = "Porcentaje" & " (" & dtPorcentaje.Rows.Count & ")"
        Else
            tb.TabPages(TabPagePorcentaje.Name).Text = "Porcentaje"
        End If

        If (dtPrecio.Rows.Count > 0) Then
            tb.TabPages(TabPagePrecio.Name).Text = "Precio" & " (" & dtPrecio.Rows.Count & ")"
        Else
            tb.TabPages(TabPagePrecio.Name).Text = "Precio"
        End If

        If (dtValido.Rows.Count > 0) Then
            tb.TabPages(TabPageValido.Name).Text = "Valido" & " (" & dtValido.Rows.Count & ")"
        Else
            tb.TabPages(TabPageValido.Name).Text = "Valido"
        End If

        'TOTAL IMPORTE
        Dim total As Decimal = 0
        ' The single accumulator is reset before each column is summed. CDec fails on a DBNull
        ' cell, so every row needs a value in the summed column.
        For Each fila As DataRow In dtImporte.Rows
            total = total + CDec(fila.Item("IMPORTE"))
        Next
        ' The format groups thousands and keeps two decimals. For example, 1234.5 shows as
        ' "1,234.50" and an empty table shows "0.00", with separators following the current
        ' culture.
        txtTotalImporte.Text = Format(total, "#,###,##0.00")

        'TOTAL PORCENTAJE
        total = 0
        For Each fila As DataRow In dtPorcentaje.Rows
            total = total + CDec(fila.Item("PORCENTAJE"))
        Next
        txtTotalPorcentaje.Text = Format(total, "#,###,##0.00")

        'TOTAL PRECIO
        total = 0
        For Each fila As DataRow In dtPrecio.Rows
            total = total + CDec(fila.Item("PRECIO"))
        Next
        txtTotalPrecio.Text = Format(total, "#,###,##0.00")

        'TOTAL CANTIDAD
        total = 0
        For Each fila As DataRow In dtCantidad.Rows
            total = total + CDec(fila.Item("CANTIDAD"))
        Next
        txtTotalCantidad.Text = Format(total, "#,###,##0.00")

        'TOTAL MONTO
        total = 0
        ' Only Importe, Porcentaje, Precio, Cantidad and Monto are totalled. Incluir, Valido and
        ' Vigencia get a row count in their caption and no total.
        For Each fila As DataRow In dtMonto.Rows
            total = total + CDec(fila.Item("MONTO"))
        Next
        txtTotalMonto.Text = Format(total, "#,###,##0.00")

    End Sub

    Private Sub frmSJ_Legajos_conceptos_fijos_por_concepto_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Pressing Escape closes the form the same way as the exit button, through the form's
        ' normal Close.
        If (e.KeyCode = Keys.Escape) Then Me.Close()
    End Sub

End Class
