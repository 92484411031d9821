' Code-driven part of the form that shows the monthly concepts of one employee (PARAMETRO_LEGAJO)
' for one concept code, split into eight tabs, each with its own DataTable. When the code box
' loses focus, every table and tab is reset, then the description and all eight categories are
' loaded again for the typed code. The Nuevo routines open a modal editor for one category, then
' write one row per month of the chosen from/to range. After writing, they reload that category,
' refresh its totals and move its BindingSource to the first month written.
Imports CP.Module1
Imports GalteMex
Partial Public Class frmLegajos_conceptos_mensuales_por_legajo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Selecting the whole text lets a new code overwrite the old one instead of being appended to
    ''' it.
    ''' </summary>
    Private Sub txtCodigo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.GotFocus
        txtCodigo.SelectAll()
    End Sub

    Private Sub txtCodigo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo.KeyDown
        Select Case e.KeyCode
            ' F3 opens the concept search; marking the key handled keeps the text box from also
            ' processing it.
            Case Keys.F3
                e.Handled = True
                cmdBuscarConcepto_Click(sender, e)
            Case Else
        End Select
    End Sub

    Private Sub txtCodigo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo.KeyPress
        ' Each keystroke goes through the shared KeyPressed helper in its Entero mode.
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtCodigo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.LostFocus

        ' Clearing runs before the numeric check, so a blank or non-numeric code leaves every tab
        ' empty instead of showing data for the previous code.
        Limpiar()
        txtDescripcion.Text = ""
        If IsNumeric(txtCodigo.Text) = True Then
            txtDescripcion.Text = oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text))
            FillActivo()
            FillImporte()
            FillPorcentaje()
            FillPrecio()
            FillCantidad()
            FillMonto()
            FillIncluir()
            FillValido()
            ' Only after a successful load does the view return to the first tab.
            tc.SelectedIndex = 0
        End If

    End Sub

    ''' <summary>
    ''' Empties all eight tables and restores each tab caption to its base name. It then runs every
    ''' totals routine so the totals match the now-empty tables.
    ''' </summary>
    Private Sub Limpiar()

        dtActivo.Rows.Clear()
        dtImporte.Rows.Clear()
        dtPorcentaje.Rows.Clear()
        dtPrecio.Rows.Clear()
        dtCantidad.Rows.Clear()
        dtMonto.Rows.Clear()
        dtIncluir.Rows.Clear()
        dtValido.Rows.Clear()

        tc.TabPages("TabPageActivo").Text = "Activo"

        tc.TabPages("TabPageImporte").Text = "Importe"
        tc.TabPages("TabPagePorcentaje").Text = "Porcentaje"
        tc.TabPages("TabPagePrecio").Text = "Precio"
        tc.TabPages("TabPageCantidad").Text = "Cantidad"
        tc.TabPages("TabPageMonto").Text = "Monto"
        tc.TabPages("TabPageIncluir").Text = "Incluir"
        tc.TabPages("TabPageValido").Text = "Valido"

        TOTALIZA_ACTIVO()
        TotalizaSolapaCantidad()
        TotalizaSolapaImporte()
        TotalizaSolapaIncluir()
        TotalizaSolapaMonto()
        TotalizaSolapaPorcentaje()
        TotalizaSolapaPrecio()
        TotalizaSolapaValido()
    End Sub

    ''' <summary>
    ''' Adds an amount for a range of months. The ValidaDatos gate must pass before any dialog
    ''' opens.
    ''' </summary>
    Private Sub NuevoImporte()

        If ValidaDatos() = True Then

            ' This uses the form's default instance. Employee and concept are set before
            ' ShowDialog so the dialog opens already bound to them.
            With frmLegajosConceptosMensualesPorLegajoImporte
                .PARAMETRO_LEGAJO = PARAMETRO_LEGAJO
                .CODIGO = Integer.Parse(txtCodigo.Text)
                .ShowDialog()

                ' A dialog closed with ShowDialog is only hidden, not disposed, so its range,
                ' amount and comment fields can still be read here.
                If .CANCELADO = False Then

                    Dim ANIO As Int16 = GetAnioPeriodo(.txtDesde.Text)
                    Dim MES As Int16 = GetMesPeriodo(.txtDesde.Text)

                    Dim ANIO_HASTA As Int16 = GetAnioPeriodo(.txtHasta.Text)
                    Dim MES_HASTA As Int16 = GetMesPeriodo(.txtHasta.Text)

                    For I As Integer = 1 To DateDiff(DateInterval.Month, CDate(DateSerial(ANIO, MES, 1)), CDate(DateSerial(ANIO_HASTA, MES_HASTA, 1))) + 1

                        ' DateSerial carries a month past 12 into the next year. In the example,
                        ' month 13 becomes January and 14 becomes February of the following year.
                        Dim ANIO_PERIODO As Int16 = Year(DateSerial(ANIO, (MES + I) - 1, 1))
                        Dim MES_PERIODO As Int16 = Month(DateSerial(ANIO, (MES + I) - 1, 1))

                        ' Every month gets the same description, amount and comment. Only the year
                        ' and month change between inserts.
                        oSJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_IMPORTE.INSERT(
                            PARAMETRO_LEGAJO,
                            ANIO_PERIODO,
                            MES_PERIODO,
                            Integer.Parse(txtCodigo.Text),
                            txtDescripcion.Text,
                            Decimal.Parse(.txtImporte.Text),
                            .txtComentarios.Text)

                    Next

                    ' The reload must come before Find, or the rows just written would not be in
                    ' the table yet.
                    FillImporte()
                    TotalizaBarraImporte()
                    ' The search matches the PERIODO column against year/month text of the first
                    ' month written.
                    bsImporte.Position = bsImporte.Find("PERIODO", Format(DateSerial(ANIO, MES, 1), "yyyy/MM"))
                    TotalizaSolapaImporte()

                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                End If

                ' Disposing the default instance means the next call gets a freshly built dialog
                ' with empty fields.
                .Close()
                .Dispose()

            End With

        End If

    End Sub

    ''' <summary>
    ''' Same flow as NuevoImporte, but it writes percentages to the percentage table and refreshes
    ''' the percentage tab.
    ''' </summary>
    Private Sub NuevoPorcentaje()

        If ValidaDatos() = True Then

            With frmLegajosConceptosMensualesPorLegajoPorcentaje
                .PARAMETRO_LEGAJO = PARAMETRO_LEGAJO
                .CODIGO = Integer.Parse(txtCodigo.Text)
                .ShowDialog()

                If .CANCELADO = False Then

                    Dim ANIO As Int16 = GetAnioPeriodo(.txtDesde.Text)
                    Dim MES As Int16 = GetMesPeriodo(.txtDesde.Text)

                    Dim ANIO_HASTA As Int16 = GetAnioPeriodo(.txtHasta.Text)
                    Dim MES_HASTA As Int16 = GetMesPeriodo(.txtHasta.Text)

                    For I As Integer = 1 To DateDiff(DateInterval.Month, CDate(DateSerial(ANIO, MES, 1)), CDate(DateSerial(ANIO_HASTA, MES_HASTA, 1))) + 1

                        Dim ANIO_PERIODO As Int16 = Year(DateSerial(ANIO, (MES + I) - 1, 1))
                        Dim MES_PERIODO As Int16 = Month(DateSerial(ANIO, (MES + I) - 1, 1))

                        oSJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_PORCENTAJE.INSERT(
                            PARAMETRO_LEGAJO,
                            ANIO_PERIODO,
                            MES_PERIODO,
                            Integer.Parse(txtCodigo.Text),
                            txtDescripcion.Text, Decimal.Parse(.txtPorcentaje.Text),
                            .txtComentarios.Text)


                    Next

                    FillPorcentaje()
                    bsPorcentaje.Position = bsPorcentaje.Find("PERIODO", Format(DateSerial(ANIO, MES, 1), "yyyy/MM"))
                    TotalizaSolapaPorcentaje()
                    TotalizaBarraPorcentaje()
                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                End If

                .Close()
                .Dispose()

            End With

        End If

    End Sub

    ''' <summary>
    ''' Same flow as NuevoImporte, but it writes unit prices to the price table and refreshes the
    ''' price tab.
    ''' </summary>
    Private Sub NuevoPrecio()

        If ValidaDatos() = True Then

            With frmLegajosConceptosMensualesPorLegajoPrecio
                .PARAMETRO_LEGAJO = PARAMETRO_LEGAJO
                .CODIGO = Integer.Parse(txtCodigo.Text)
                .ShowDialog()

                If .CANCELADO = False Then

                    Dim ANIO As Int16 = GetAnioPeriodo(.txtDesde.Text)
                    Dim MES As Int16 = GetMesPeriodo(.txtDesde.Text)

                    Dim ANIO_HASTA As Int16 = GetAnioPeriodo(.txtHasta.Text)
                    Dim MES_HASTA As Int16 = GetMesPeriodo(.txtHasta.Text)

                    For I As Integer = 1 To DateDiff(DateInterval.Month, CDate(DateSerial(ANIO, MES, 1)), CDate(DateSerial(ANIO_HASTA, MES_HASTA, 1))) + 1

                        Dim ANIO_PERIODO As Int16 = Year(DateSerial(ANIO, (MES + I) - 1, 1))
                        Dim MES_PERIODO As Int16 = Month(DateSerial(ANIO, (MES + I) - 1, 1))

                        oSJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_PRECIO.INSERT(
                            PARAMETRO_LEGAJO,
                            ANIO_PERIODO,
                            MES_PERIODO,
                            Integer.Parse(txtCodigo.Text),
                            txtDescripcion.Text,
                            Decimal.Parse(.txtPrecio.Text),
                            .txtComentarios.Text)
                    Next

                    FillPrecio()
                    TotalizaBarraPrecio()
                    bsPrecio.Position = bsPrecio.Find("PERIODO", Format(DateSerial(ANIO, MES, 1), "yyyy/MM"))
                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                End If

                .Close()
                .Dispose()

            End With

        End If

    End Sub

    ''' <summary>
    ''' Same month-by-month flow, storing a yes/no flag per month instead of a number.
    ''' </summary>
    Private Sub NuevoIncluir()

        If ValidaDatos() = True Then

            With frmLegajosConceptosMensualesPorLegajoIncluir
                .PARAMETRO_LEGAJO = PARAMETRO_LEGAJO
                .CODIGO = Integer.Parse(txtCodigo.Text)
                .ShowDialog()

                If .CANCELADO = False Then

                    Dim ANIO As Int16 = GetAnioPeriodo(.txtDesde.Text)
                    Dim MES As Int16 = GetMesPeriodo(.txtDesde.Text)

                    Dim ANIO_HASTA As Int16 = GetAnioPeriodo(.txtHasta.Text)
                    Dim MES_HASTA As Int16 = GetMesPeriodo(.txtHasta.Text)

                    For I As Integer = 1 To DateDiff(DateInterval.Month, CDate(DateSerial(ANIO, MES, 1)), CDate(DateSerial(ANIO_HASTA, MES_HASTA, 1))) + 1

                        Dim ANIO_PERIODO As Int16 = Year(DateSerial(ANIO, (MES + I) - 1, 1))
                        Dim MES_PERIODO As Int16 = Month(DateSerial(ANIO, (MES + I) - 1, 1))

                        ' The flag is True only when the dialog's first list entry is chosen; any
                        ' other index stores False.
                        oSJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_INCLUIR.INSERT(
                            PARAMETRO_LEGAJO,
                            ANIO_PERIODO,
                            MES_PERIODO,
                            Integer.Parse(txtCodigo.Text),
                            txtDescripcion.Text,
                            CBool(IIf(.txtIncluir.SelectedIndex = 0, True, False)),
                            .txtComentarios.Text)
                    Next

                    FillIncluir()
                    TotalizaBarraIncluir()
                    bsIncluir.Position = bsIncluir.Find("PERIODO", Format(DateSerial(ANIO, MES, 1), "yyyy/MM"))
                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                End If

                ' Closed and disposed whether or not the dialog was cancelled, like the other
                ' Nuevo routines.
                .Close()
                .Dispose()

            End With

        End If
    End Sub

End Class
