Imports CrystalDecisions.CrystalReports.Engine
Imports GalteMex
Imports CrystalDecisions.Windows.Forms
Imports Melrilia_SJ
Imports System.Windows.Forms.ComboBox
Imports Melrilia_Logger

Partial Public Class frmLI_Listados_movimientos_ventas_facturas
    Inherits System.Windows.Forms.Form

    Private oExportarExcel As New ClassListadosExcel

    ' Esta consulta aplica la modificacion de cambio de filtros en la buscqueda.
    Private SQL_WHERE As String = CONST_WHERE_NULO
    Private lvActualizados As Boolean = False


#Region "SaveFileDialog para exportar el DataSet a xml"
    Private SaveDlg As SaveFileDialog = New SaveFileDialog()
#End Region

    Public Sub New()

        InitializeComponent()

        ' Each call names a source column and its header. Amount columns use right alignment and
        ' the ###,###,##0.00 mask, which shows 1234567.5 as 1,234,567.50.
        oExportarExcel.AgregarCampo("CARACTER_ANULADO", "ANULADO", "IZQUIERDA", False, "")
        oExportarExcel.AgregarCampo("FECHA", "FECHA", "IZQUIERDA", False, "")
        oExportarExcel.AgregarCampo("LETRA", "LETRA", "IZQUIERDA", False, "")
        oExportarExcel.AgregarCampo("NUMERO1", "NUMERO1", "IZQUIERDA", False, "")
        oExportarExcel.AgregarCampo("NUMERO2", "NUMERO_COMPROBANTE", "IZQUIERDA", False, "")
        oExportarExcel.AgregarCampo("NOMBRE", "NOMBRE", "IZQUIERDA", False, "")
        oExportarExcel.AgregarCampo("DESCRIPCION_TIPO_DOCUMENTO", "DESCRIPCION_TIPO_DOCUMENTO", "IZQUIERDA", False, "")
        oExportarExcel.AgregarCampo("NUMERO_DOCUMENTO", "NUMERO DOCUMENTO", "IZQUIERDA", False, "")
        oExportarExcel.AgregarCampo("TIPO_CONDICION_IVA", "CONDICION IVA", "IZQUIERDA", False, "")
        oExportarExcel.AgregarCampo("DESCRIPCION_TIPO_CONDICION_VENTA", "CONDICION DE VENTA", "IZQUIERDA", False, "")
        oExportarExcel.AgregarCampo("DESCRIPCION_TIPO_CONCEPTO_FE", "CONCEPTO", "IZQUIERDA", False, "")
        oExportarExcel.AgregarCampo("MONTO_GRAVADO", "GRAVADO", "DERECHA", True, "###,###,##0.00")
        oExportarExcel.AgregarCampo("MONTO_EXENTO", "EXENTO", "DERECHA", True, "###,###,##0.00")
        oExportarExcel.AgregarCampo("MONTO_NO_GRAVADO", "NO GRAVADO", "DERECHA", True, "###,###,##0.00")
        oExportarExcel.AgregarCampo("MONTO_IVA", "IVA", "DERECHA", True, "###,###,##0.00")
        oExportarExcel.AgregarCampo("MONTO_PERCEPCION_IVA", "PERCEPCION IVA", "DERECHA", True, "###,###,##0.00")
        oExportarExcel.AgregarCampo("MONTO_PERCEPCION_IIBB", "PERCEPCION IIBB", "DERECHA", True, "###,###,##0.00")
        oExportarExcel.AgregarCampo("MONTO_PERCEPCION_MUNICIPAL", "PERCEPCION MUNICIPAL", "DERECHA", True, "###,###,##0.00")
        oExportarExcel.AgregarCampo("IMPORTE_PERCEPCION_NACIONAL", "IMPORTE_PERCEPCION_NACIONAL", "DERECHA", True, "###,###,##0.00")
        oExportarExcel.AgregarCampo("MONTO_IMPUESTOS_INTERNOS", "IMPUESTOS INTERNOS", "DERECHA", True, "###,###,##0.00")

        oExportarExcel.AgregarCampo("MONTO_PERCEPCION_IVA_NO_CATEGORIZADO", "PERCEPCION IVA NO CATEGORIZADO", "DERECHA", True, "###,###,##0.00")
        oExportarExcel.AgregarCampo("IMPORTE_OTROS_TRIBUTOS", "OTROS TRIBUTOS", "DERECHA", True, "###,###,##0.00")
        oExportarExcel.AgregarCampo("MONTO_TOTAL", "TOTAL", "DERECHA", True, "###,###,##0.00")
        oExportarExcel.AgregarCampo("DESCRIPCION", "DESCRIPCION", "IZQUIERDA", False, "")

    End Sub

    ''' <summary>
    ''' Opens maximized and presets the range to the active accounting period.
    ''' </summary>
    Private Sub frmListadosMovimientosVentasFacturas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.WindowState = FormWindowState.Maximized

        ' Pone la fecha desde y hasta de acuerdo al periodo en el que se esta trabajando.
        If LI_PERIODO_ACTIVO() <> "" Then
            ' Start of the range is day 1 of the active period's month. The "/" in the format is
            ' the current culture's date separator. Without an active period, both date fields
            ' keep whatever they hold.
            txtFecha_desde.Text = DateSerial(GetAnioPeriodo(LI_PERIODO_ACTIVO()), GetMesPeriodo(LI_PERIODO_ACTIVO()), 1).ToString("dd/MM/yyyy")


            ' Day 0 of the next month is the last day of the active month, since DateSerial rolls
            ' the overflow over. Month 2 becomes day 0 of month 3, which is 28 or 29 February.
            ' Month 12 becomes day 0 of month 13, which is 31 December of the same year.
            txtFecha_hasta.Text = DateSerial(GetAnioPeriodo(LI_PERIODO_ACTIVO()), GetMesPeriodo(LI_PERIODO_ACTIVO()) + 1, 0).ToString("dd/MM/yyyy")
        End If

    End Sub

    Private Sub txtFecha_desde_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFecha_desde.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtFecha_hasta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFecha_hasta.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' Shows the listing for the active tab in a modal dialog, once both dates parse and, on
    ''' grouped tabs, at least one item is checked.
    ''' </summary>
    Private Sub PantallaToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PantallaToolStripButton.Click

        ' Valida las fechas.
        If Not Date.TryParse(txtFecha_desde.Text, Nothing) Then
            ' Only the format of each date is checked. A start date after the end date is passed
            ' on as is.
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtFecha_desde.Focus()
            Exit Sub
        End If

        If Not Date.TryParse(txtFecha_hasta.Text, Nothing) Then
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtFecha_hasta.Focus()
            Exit Sub
        End If

        ' Consulta por la tab activa.
        Select Case tc.SelectedTab.Name
            ' Branches match the designer Name of each tab. A tab renamed without updating these
            ' strings falls through every Case, and nothing is shown. The jurisdiction and
            ' province cases read .Name and follow a rename.
            Case "TabPageNoAgrupado"
                ' Carga y muestra la pantalla con el filtro para impresion.
                With frmLI_Listados_movimientos_ventas_facturas_pantalla_no_agrupado
                    ' Hands the current filter clause to the dialog, together with the date range
                    ' below.
                    .SQL_WHERE = SQL_WHERE
                    ' Estable el rango de fechas segun el seleccionado en el filtro.
                    .fecha_desde = DateTime.Parse(txtFecha_desde.Text)
                    ' DateTime.Parse uses the same current culture as the TryParse check above, so
                    ' it cannot throw here. The dd/MM/yyyy text only reads as day then month under
                    ' a day-first culture.
                    .fecha_hasta = DateTime.Parse(txtFecha_hasta.Text)

                    ' Verifica que haya filtro para mostrarlo en el titulo. 10/06/2008
                    If TituloFiltroToolStripStatusLabel.Text.Trim <> "" Then
                        ' The active filter is shown in the dialog title so the listing states
                        ' what it was limited to.
                        .Text = .Text & " - " & TituloFiltroToolStripStatusLabel.Text
                    End If

                    .ShowDialog()

                    ' The dialog is the form's default instance, so after Dispose the next access
                    ' creates a new one. Without this, the filter text appended to the title would
                    ' pile up on every call, and the previous parameters would still be set.
                    .Dispose()

                End With


            Case "TabPagePorPersona"
                ' A new table is built on each click, so rows checked for an earlier listing are
                ' not carried over.
                Dim parametro_datatable_personas As New DataSetLI_Listados_movimientos_ventas_facturas_por_persona.PERSONASDataTable


                ' Verifica que haya items marcados.
                If lvPersonas.CheckedItems.Count = 0 Then
                    ' Nothing is built or shown until at least one client is checked.
                    MessageBox.Show("Marque uno o más clientes.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)

                    Exit Sub
                Else
                    ' Agrega los clientes seleccionados al DataTable de los parámetros, para la pantalla que se llamará mas abajo.
                    For Each item As ListViewItem In lvPersonas.CheckedItems

                        Dim nuevaPersona As DataSetLI_Listados_movimientos_ventas_facturas_por_persona.PERSONASRow = parametro_datatable_personas.NewPERSONASRow

                        nuevaPersona.NOMBRE = item.SubItems(1).Text
                        ' Subitem indexes follow the column order of lvPersonas: 1 name, 2
                        ' document type, 3 its description, 4 number. Short.Parse throws if the
                        ' document type text is not a whole number from -32768 to 32767.
                        nuevaPersona.TIPO_DOCUMENTO = Short.Parse(item.SubItems(2).Text)
                        nuevaPersona.DESCRIPCION_TIPO_DOCUMENTO = item.SubItems(3).Text
                        nuevaPersona.NUMERO_DOCUMENTO = item.SubItems(4).Text

                        ' One row per checked client, in the order the items appear in the list.
                        parametro_datatable_personas.Rows.Add(nuevaPersona)
                    Next

                    ' Carga y muestra la pantalla con el filtro para impresion.
                    With frmLI_Listados_movimientos_ventas_facturas_pantalla_por_persona
                        .PARAMETRO_DATATABLE_PERSONAS = parametro_datatable_personas
                        .SQL_WHERE = SQL_WHERE
                        ' Estable el rango de fechas segun el seleccionado en el filtro.
                        .fecha_desde = DateTime.Parse(txtFecha_desde.Text)
                        .fecha_hasta = DateTime.Parse(txtFecha_hasta.Text)

                        ' Verifica que haya filtro para mostrarlo en el titulo. 10/06/2008
                        If TituloFiltroToolStripStatusLabel.Text.Trim <> "" Then
                            .Text = .Text & " - " & TituloFiltroToolStripStatusLabel.Text
                        End If

                        .ShowDialog()

                        .Dispose()
                    End With
                    Exit Sub
                End If

            Case "TabPagePorPuntoVenta"
                Dim parametros_datatable_puntos_venta As New DataSetLI_Listados_movimientos_ventas_facturas_por_punto_venta.PUNTOS_DE_VENTADataTable

                ' Verifica que haya items marcados.
                If lvPuntosDeVenta.CheckedItems.Count = 0 Then
                    MessageBox.Show("Marque uno o más puntos de venta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)

                    Exit Sub
                Else
                    ' Agrega los puntos de venta seleccionados al DataTable de los parámetros, para la pantalla que se llamará mas abajo.
                    For Each item As ListViewItem In lvPuntosDeVenta.CheckedItems
                        Dim punto_de_venta As DataSetLI_Listados_movimientos_ventas_facturas_por_punto_venta.PUNTOS_DE_VENTARow = parametros_datatable_puntos_venta.NewPUNTOS_DE_VENTARow

                        ' The value is set by column name, not through a typed property. The name
                        ' must stay a column of PUNTOS_DE_VENTA, or the assignment throws.
                        punto_de_venta("numero1") = item.SubItems(1).Text

                        parametros_datatable_puntos_venta.Rows.Add(punto_de_venta)
                    Next

                    ' Carga y muestra la pantalla con el filtro para impresion.
                    With frmLI_Listados_movimientos_ventas_facturas_pantalla_por_punto_venta
                        .PARAMETROS_DATATABLE_PUNTOS_VENTA = parametros_datatable_puntos_venta
                        .SQL_WHERE = SQL_WHERE
                        ' Estable el rango de fechas segun el seleccionado en el filtro.
                        .fecha_desde = DateTime.Parse(txtFecha_desde.Text)
                        .fecha_hasta = DateTime.Parse(txtFecha_hasta.Text)

                        ' Verifica que haya filtro para mostrarlo en el titulo. 10/06/2008
                        If TituloFiltroToolStripStatusLabel.Text.Trim <> "" Then
                            .Text = .Text & " - " & TituloFiltroToolStripStatusLabel.Text
                        End If

                        .ShowDialog()

                        .Dispose()
                    End With
                    Exit Sub
                End If

            Case "TabPagePorCondicionIVA"
                Dim parametro_datatable_tipos_condicion_iva As New DataSetLI_Listados_movimientos_ventas_facturas_por_condicion_iva.TIPOS_CONDICION_IVA_CLIENTEDataTable

                ' Verifica que haya items marcados.
                If lvCondicionIVA.CheckedItems.Count = 0 Then
                    MessageBox.Show("Marque uno o más condición en IVA.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)

                    Exit Sub
                Else
                    ' Agrega las condiciones en IVA seleccionadas al DataTable de los parámetros, para la pantalla que se llamará mas abajo.
                    For Each item As ListViewItem In lvCondicionIVA.CheckedItems

                        Dim nuevoTipoCondicionIVA As DataSetLI_Listados_movimientos_ventas_facturas_por_condicion_iva.TIPOS_CONDICION_IVA_CLIENTERow = parametro_datatable_tipos_condicion_iva.NewTIPOS_CONDICION_IVA_CLIENTERow

                        ' Convert.ToByte accepts only whole numbers from 0 to 255. An empty or
                        ' larger value in subitem 1 throws an exception and stops the listing.
                        nuevoTipoCondicionIVA.TIPO = Convert.ToByte(item.SubItems(1).Text)
                        nuevoTipoCondicionIVA.DESCRIPCION = item.SubItems(2).Text

                        parametro_datatable_tipos_condicion_iva.Rows.Add(nuevoTipoCondicionIVA)
                    Next

                    ' Carga y muestra la pantalla con el filtro para impresion.
                    With frmLI_Listados_movimientos_ventas_facturas_pantalla_por_condicion_iva
                        .PARAMETRO_DATATABLE_TIPOS_CONDICION_IVA = parametro_datatable_tipos_condicion_iva
                        .SQL_WHERE = SQL_WHERE
                        ' Estable el rango de fechas segun el seleccionado en el filtro.
                        .fecha_desde = DateTime.Parse(txtFecha_desde.Text)
                        .fecha_hasta = DateTime.Parse(txtFecha_hasta.Text)

                        ' Verifica que haya filtro para mostrarlo en el titulo. 10/06/2008
                        If TituloFiltroToolStripStatusLabel.Text.Trim <> "" Then
                            .Text = .Text & " - " & TituloFiltroToolStripStatusLabel.Text
                        End If

                        .ShowDialog()

                        .Dispose()
                    End With
                    Exit Sub
                End If


            Case "TabPagePorCondicionVenta"
                Dim parametro_datatable_tipos_condicion_venta As New DataSetLI_Listados_movimientos_ventas_facturas_por_condicion_venta.LI_TIPOS_CONDICION_VENTADataTable

                ' Verifica que haya items marcados.
                If lvCondicionVenta.CheckedItems.Count = 0 Then
                    MessageBox.Show("Marque una o más condiciones de venta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)

                    Exit Sub
                Else
                    ' Agrega las condiciones de venta seleccionadas al DataTable de los parámetros, para la pantalla que se llamará mas abajo.
                    For Each item As ListViewItem In lvCondicionVenta.CheckedItems

                        Dim nuevoTipoCondicionVenta As DataSetLI_Listados_movimientos_ventas_facturas_por_condicion_venta.LI_TIPOS_CONDICION_VENTARow = parametro_datatable_tipos_condicion_venta.NewLI_TIPOS_CONDICION_VENTARow

                        ' Same rule as the VAT status tab: subitem 1 must hold a whole number from
                        ' 0 to 255.
                        nuevoTipoCondicionVenta.TIPO = Convert.ToByte(item.SubItems(1).Text)
                        nuevoTipoCondicionVenta.DESCRIPCION = item.SubItems(2).Text

                        parametro_datatable_tipos_condicion_venta.Rows.Add(nuevoTipoCondicionVenta)
                    Next

                    ' Carga y muestra la pantalla con el filtro para impresion.
                    With frmLI_Listados_movimientos_ventas_facturas_pantalla_por_condicion_venta
                        .PARAMETRO_DATATABLE_TIPOS_CONDICION_VENTA = parametro_datatable_tipos_condicion_venta
                        .SQL_WHERE = SQL_WHERE
                        ' Estable el rango de fechas segun el seleccionado en el filtro.
                        .fecha_desde = DateTime.Parse(txtFecha_desde.Text)
                        .fecha_hasta = DateTime.Parse(txtFecha_hasta.Text)

                        ' Verifica que haya filtro para mostrarlo en el titulo. 10/06/2008
                        If TituloFiltroToolStripStatusLabel.Text.Trim <> "" Then
                            .Text = .Text & " - " & TituloFiltroToolStripStatusLabel.Text
                        End If

                        .ShowDialog()

                        .Dispose()
                    End With
                    Exit Sub
                End If


            ' The month screen receives the lvPorMes control itself, not a copy of the checked
            ' rows. It reads this form's current checks and subitems.
            Case "TabPagePorMes"

                ' Verifica que haya items marcados.
                If lvPorMes.CheckedItems.Count = 0 Then
                    MessageBox.Show("Marque uno o más meses.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)

                    Exit Sub
                Else
                    ' Carga y muestra la pantalla con el filtro para impresion.
                    With frmLI_Listados_movimientos_ventas_facturas_pantalla_por_mes
                        ' Carga los registros seleccionados del ListView
                        .PARAMETRO_LISTVIEW = lvPorMes

                        .SQL_WHERE = SQL_WHERE
                        ' Estable el rango de fechas segun el seleccionado en el filtro.
                        .fecha_desde = DateTime.Parse(txtFecha_desde.Text)
                        .fecha_hasta = DateTime.Parse(txtFecha_hasta.Text)

                        ' Verifica que haya filtro para mostrarlo en el titulo. 10/06/2008
                        If TituloFiltroToolStripStatusLabel.Text.Trim <> "" Then
                            .Text = .Text & " - " & TituloFiltroToolStripStatusLabel.Text
                        End If

                        .ShowDialog()

                        .Dispose()
                    End With
                    Exit Sub
                End If

            Case TabPagePorJurisdiccion.Name
                ' Permite filtrar las facturas de venta por jurisdicción.


                ' Verifica que haya items marcados.
                If LvPorJurisdiccion.CheckedItems.Count = 0 Then
                    MessageBox.Show("Marque uno o más provincias.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)

                    Exit Sub
                Else
                    ' Carga y muestra la pantalla con el filtro para impresion.
                    With frmLI_Listados_movimientos_ventas_facturas_pantalla_por_jurisdiccion
                        ' Carga los registros seleccionados del ListView
                        .lvPorJurisdicciones = LvPorJurisdiccion

                        ' Unlike the other tabs, this screen gets no SQL_WHERE and no fecha_desde
                        ' or fecha_hasta. It receives only the ListView and the text returned by
                        ' CONSULTA_SQL().
                        .PARAMETRO_SQL = CONSULTA_SQL()


                        ' Verifica que haya filtro para mostrarlo en el titulo. 10/06/2008
                        If TituloFiltroToolStripStatusLabel.Text.Trim <> "" Then
                            .Text = .Text & " - " & TituloFiltroToolStripStatusLabel.Text
                        End If

                        .ShowDialog()

                        .Dispose()
                    End With
                    Exit Sub
                End If

            Case TabPagePorProvincia.Name
                ' Verifica que haya items marcados.
                If lvPorProvincia.CheckedItems.Count = 0 Then
                    MessageBox.Show("Marque uno o más provincias.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)

                    Exit Sub
                Else
                    ' Carga y muestra la pantalla con el filtro para impresion.
                    With frmLI_Listados_movimientos_ventas_facturas_pantalla_por_provincia
                        ' Carga los registros seleccionados del ListView
                        .lvPorProvincias = lvPorProvincia

                        ' As with jurisdictions, only the ListView and the text from
                        ' CONSULTA_SQL() are passed here. No SQL_WHERE or date range is set.
                        .PARAMETRO_SQL = CONSULTA_SQL()


                        ' Verifica que haya filtro para mostrarlo en el titulo. 10/06/2008
                        If TituloFiltroToolStripStatusLabel.Text.Trim <> "" Then
                            .Text = .Text & " - " & TituloFiltroToolStripStatusLabel.Text
                        End If

                        .ShowDialog()

                        .Dispose()
                    End With
                    Exit Sub
                End If

        End Select

    End Sub

    Private Sub dtpHasta_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpHasta.CloseUp
        ' Writes the picked date in the same dd/MM/yyyy pattern used by the Load event.
        txtFecha_hasta.Text = Strings.Format(dtpHasta.Value, "dd/MM/yyyy")
        ' Picking a date does not move focus out of the text box, so the lost-focus handler is
        ' called by hand. That way a picked date goes through the same handling as a typed one.
        Call txtFecha_hasta_LostFocus(sender, e)
    End Sub

    Private Sub dtpDesde_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDesde.CloseUp
        ' Same as the end date: written as dd/MM/yyyy, then the lost-focus handler runs.
        txtFecha_desde.Text = Strings.Format(dtpDesde.Value, "dd/MM/yyyy")
        Call txtFecha_desde_LostFocus(sender, e)
    End Sub

    ''' <summary>
    ''' Prints the listing for the active tab without opening a screen. The dates are validated
    ''' first, under the same rules as the screen button.
    ''' </summary>
    Private Sub ImpresoraToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImpresoraToolStripButton.Click

        ' Verifica que sea una fecha
        If Not Date.TryParse(txtFecha_desde.Text, Nothing) Then
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtFecha_desde.Focus()
            Exit Sub
        End If

        If Not Date.TryParse(txtFecha_hasta.Text, Nothing) Then
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtFecha_hasta.Focus()
            Exit Sub
        End If

        ' Consulta por la tab activa.
        Select Case tc.SelectedTab.Name
            Case "TabPageNoAgrupado"
                ' The ungrouped listing takes no checked items. Every other tab has its own print
                ' routine.
                Imprimir()

            Case "TabPagePorPersona"
                Call ImprimirPorPersona()


            Case "TabPagePorPuntoVenta"
                Call ImprimirPuntoVenta()


            Case "TabPagePorCondicionIVA"
                Call ImprimirPorCondicionIVA()

            Case "TabPagePorCondicionVenta"
                Call ImprimirPorCondicionVenta()


            Case "TabPagePorMes"
                ImprimirPorMes()

            Case TabPagePorJurisdiccion.Name
                ' Permite filtrar las facturas de venta por jurisdicción.
                Call ImprimirPorJurisdiccion()


            Case TabPagePorProvincia.Name
                Call ImprimirPorProvincia()

        End Select


    End Sub

End Class
