' Lists purchase invoices of the current REGISTRO_CUIT whose accounting date falls between the two
' date boxes, in ungrouped form or grouped by person, IVA condition, sale condition, month or
' jurisdiction. The date boxes, the quick-filter menu items and the parametrized search set the
' range and the shared SQL_WHERE condition. RecargarListViews then fills the selected tab's
' checklist with the groups found in that range. The screen, printer and Excel buttons each switch
' on the selected tab and act only on checked groups. The screen button opens a preview form fed
' with CONSULTA_SQL, the printer button builds a detailed and a summary report from invoice keys,
' and the Excel button writes one worksheet per group through oExportarExcel.
Imports System.Data.SqlClient
Imports GalteMex
Imports Excel = Microsoft.Office.Interop.Excel

Public Class frmLI_Listados_movimientos_compras_facturas
    ''' <summary>
    ''' Holds the column layout set up in the constructor. Every Exportar* method reuses it through
    ''' Imprimir, so a column added here appears in all Excel exports.
    ''' </summary>
    Private oExportarExcel As New ClassListadosExcel
    ''' <summary>
    ''' Extra condition that every query in this form appends after " AND ", so it must always be a
    ''' complete boolean expression. It starts as mLI_CONS.CONST_WHERE_NULO and is replaced only by
    ''' the parametrized search in EstablecerFiltroToolStripMenuItem_Click.
    ''' </summary>
    Private SQL_WHERE As String = mLI_CONS.CONST_WHERE_NULO
    ''' <summary>
    ''' Set True when RecargarListViews finishes and set False by TextChanged on either date box.
    ''' The LostFocus handlers therefore reload once after an edit, not every time focus leaves a
    ''' date box.
    ''' </summary>
    Private lvActualizados As Boolean = False

    ''' <summary>
    ''' Registers the Excel export columns once per form instance. Each call passes the data column
    ''' name, the header text, an alignment, a Boolean that is True only for the amount columns, and
    ''' a format string.
    ''' </summary>
    Public Sub New()

        InitializeComponent()

        ' Dates use dd/MM/yyyy. NUMERO1 and NUMERO2 are zero-padded by their format strings, so 12
        ' shows as 00012 and 00000012.
        oExportarExcel.AgregarCampo("FECHA_CONTABLE", "FECHA CONTABLE", "IZQUIERDA", False, "dd/MM/yyyy")
        oExportarExcel.AgregarCampo("DESCRIPCION_TIPO_COMPROBANTE", "TIPO DE COMPROBANTE", "IZQUIERDA", False, "")
        oExportarExcel.AgregarCampo("FECHA", "FECHA", "IZQUIERDA", False, "dd/MM/yyyy")
        oExportarExcel.AgregarCampo("NUMERO1", "PUNTO VENTA", "IZQUIERDA", False, "00000")
        oExportarExcel.AgregarCampo("NUMERO2", "Nº COMPROBANTE", "IZQUIERDA", False, "00000000")
        oExportarExcel.AgregarCampo("NOMBRE", "NOMBRE", "IZQUIERDA", False, "")
        oExportarExcel.AgregarCampo("NUMERO_DOCUMENTO", "NUMERO DOCUMENTO", "IZQUIERDA", False, "")
        oExportarExcel.AgregarCampo("DESCRIPCION_TIPO_CONDICION_IVA", "CONDICION IVA", "IZQUIERDA", False, "")
        oExportarExcel.AgregarCampo("DESCRIPCION_TIPO_CONDICION_VENTA", "CONDICION VENTA", "IZQUIERDA", False, "")

        ' The amount columns share one format with digit grouping and two fixed decimals, so
        ' 1234.5 shows as 1,234.50 and zero as 0.00.
        oExportarExcel.AgregarCampo("IMPORTE_GRAVADO", "GRAVADO", "DERECHA", True, "###,###,##0.00")
        oExportarExcel.AgregarCampo("IMPORTE_IVA", "IVA", "DERECHA", True, "###,###,##0.00")
        oExportarExcel.AgregarCampo("IMPORTE_EXENTO", "EXENTO", "DERECHA", True, "###,###,##0.00")
        oExportarExcel.AgregarCampo("IMPORTE_NO_GRAVADO", "NO GRAVADO", "DERECHA", True, "###,###,##0.00")

        oExportarExcel.AgregarCampo("IMPORTE_PERCEPCION_IVA", "PERCEPCION IVA", "DERECHA", True, "###,###,##0.00")
        oExportarExcel.AgregarCampo("IMPORTE_PERCEPCION_IIBB", "PERCEPCION IIBB", "DERECHA", True, "###,###,##0.00")
        oExportarExcel.AgregarCampo("IMPORTE_PERCEPCION_MUNICIPAL", "PERCEPCION MUNICIPAL", "DERECHA", True, "###,###,##0.00")
        oExportarExcel.AgregarCampo("IMPORTE_PERCEPCION_NACIONAL", "PERCEPCION NACIONAL", "DERECHA", True, "###,###,##0.00")

        oExportarExcel.AgregarCampo("IMPORTE_IMPUESTOS_INTERNOS", "IMPUESTOS INTERNOS", "DERECHA", True, "###,###,##0.00")

        oExportarExcel.AgregarCampo("IMPORTE_TOTAL", "TOTAL", "DERECHA", True, "###,###,##0.00")
    End Sub

    ''' <summary>
    ''' When an active period exists, the range is prefilled with the whole month of that period.
    ''' Otherwise the date boxes keep their designer values.
    ''' </summary>
    Private Sub frmListados_movimientos_compras_facturas_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        WindowState = FormWindowState.Maximized
        Width = 1113
        Height = 580

        If LI_PERIODO_ACTIVO() <> "" Then
            ' DateSerial with day 1 gives the first day of the month returned by GetMesPeriodo for
            ' the year returned by GetAnioPeriodo.
            txtFecha_contable_desde.Text = DateSerial(GetAnioPeriodo(LI_PERIODO_ACTIVO()), GetMesPeriodo(LI_PERIODO_ACTIVO()), 1).ToString("dd/MM/yyyy")
            ' Day 0 of the following month rolls back to the last day of the period's month. For
            ' period 2/2024 this is DateSerial(2024, 3, 0) = 29/02/2024. For month 12 it is
            ' DateSerial(y, 13, 0) = 31/12/y.
            txtFecha_contable_hasta.Text = DateSerial(GetAnioPeriodo(LI_PERIODO_ACTIVO()), GetMesPeriodo(LI_PERIODO_ACTIVO()) + 1, 0).ToString("dd/MM/yyyy")
        End If
    End Sub

    ''' <summary>
    ''' Both date boxes pass keystrokes to the shared KeyPressed helper in its Entero mode.
    ''' </summary>
    Private Sub txtFecha_desde_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtFecha_contable_desde.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtFecha_hasta_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtFecha_contable_hasta.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' Validates both dates, then opens the preview form that matches the selected tab. Each
    ''' preview receives CONSULTA_SQL and, on the grouped tabs, this form's own ListView, so it
    ''' reads the checks as they are now.
    ''' </summary>
    Private Sub PantallaToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles PantallaToolStripButton.Click
        Dim dt As Date

        ' dt only receives the TryParse result and is then discarded. Passing this check matters
        ' because CONSULTA_SQL later calls Date.Parse on the same text with the same culture and
        ' would otherwise throw.
        If Not Date.TryParse(txtFecha_contable_desde.Text, dt) Then
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha_contable_desde.Focus()
            Return
        End If

        If Not Date.TryParse(txtFecha_contable_hasta.Text, dt) Then
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha_contable_hasta.Focus()
            Return
        End If

        ' The literal case labels must match the designer names of the tab pages. The jurisdiction
        ' case compares against TabPagePorJurisdiccion.Name instead. A tab that matches no case
        ' does nothing.
        Select Case tc.SelectedTab.Name
            Case "TabPageNoAgrupado"
                ' The With block uses the form's default instance. Dispose after ShowDialog makes
                ' the next click create a fresh instance.
                With frmLI_Listados_movimientos_compras_facturas_no_agrupado
                    .PARAMETRO_SQL = CONSULTA_SQL()
                    .ShowDialog()
                    .Dispose()
                End With
            Case "TabPagePorPersona"
                ' Refuses to open a grouped preview with no checked groups.
                If lvPorPersonas.CheckedItems.Count = 0 Then
                    MessageBox.Show("Marque uno o más clientes.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                End If
                With frmLI_Listados_movimientos_compras_facturas_por_persona
                    ' Hands over the ListView object itself, not a copy of its items.
                    .lvPorPersona = lvPorPersonas
                    .PARAMETRO_SQL = CONSULTA_SQL()
                    .ShowDialog()
                    .Dispose()
                End With
            Case "TabPagePorCondicionIVA"
                Dim dsListado As New DataSetListados_movimientos_compras_facturas_por_condicion_iva
                If lvPorCondicion_iva.CheckedItems.Count = 0 Then
                    MessageBox.Show("Marque uno o más condición en IVA.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                End If
                With frmLI_Listados_movimientos_compras_facturas_por_condicion_iva
                    .lvPorCondicionIVA = lvPorCondicion_iva
                    .PARAMETRO_SQL = CONSULTA_SQL()
                    .ShowDialog()
                    .Dispose()
                End With
            Case "TabPagePorCondicionVenta"
                Dim dsListado As New DataSetListados_movimientos_compras_facturas_por_condicion_venta
                If lvPorCondicion_venta.CheckedItems.Count = 0 Then
                    MessageBox.Show("Marque una o más condiciones de venta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                End If
                With frmLI_Listados_movimientos_compras_facturas_por_condicion_venta
                    .lvPorCondicionVenta = lvPorCondicion_venta
                    .PARAMETRO_SQL = CONSULTA_SQL()
                    .ShowDialog()
                    .Dispose()
                End With
            Case "TabPagePorMes"
                Dim dsListado As New DataSetListados_movimientos_compras_facturas_por_mes

                If lvPorMes.CheckedItems.Count = 0 Then
                    MessageBox.Show("Marque uno o más meses.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                End If
                With frmLI_Listados_movimientos_compras_facturas_por_mes
                    .lvPorMes = lvPorMes
                    .PARAMETRO_SQL = CONSULTA_SQL()
                    .ShowDialog()
                    .Dispose()
                End With
            Case TabPagePorJurisdiccion.Name
                If lvPorJurisdiccion.CheckedItems.Count = 0 Then
                    MessageBox.Show("Marque uno o más provincias.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                End If
                With frmLI_Listados_movimientos_compras_facturas_por_jurisdiccion
                    .lvPorJurisdiccion = lvPorJurisdiccion
                    .PARAMETRO_SQL = CONSULTA_SQL()
                    .ShowDialog()
                    .Dispose()
                End With
        End Select

    End Sub

    ''' <summary>
    ''' Copies the picked date into the text box and calls the LostFocus handler directly, because
    ''' picking a date does not move focus out of the text box. If the same date is picked again,
    ''' Text does not change, TextChanged does not fire, lvActualizados stays True, and no reload
    ''' happens.
    ''' </summary>
    Private Sub dtpHasta_CloseUp(sender As Object, e As System.EventArgs) Handles dtpHasta.CloseUp
        txtFecha_contable_hasta.Text = Format(dtpHasta.Value, "dd/MM/yyyy")
        Call txtFecha_hasta_LostFocus(sender, e)
    End Sub

    Private Sub dtpDesde_CloseUp(sender As Object, e As System.EventArgs) Handles dtpDesde.CloseUp
        txtFecha_contable_desde.Text = Format(dtpDesde.Value, "dd/MM/yyyy")
        Call txtFecha_desde_LostFocus(sender, e)
    End Sub

    ''' <summary>
    ''' Same date validation as the screen button, then dispatches to the Imprimir_* method for the
    ''' selected tab.
    ''' </summary>
    Private Sub ImpresoraToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles ImpresoraToolStripButton.Click
        Dim dt As Date

        If Not Date.TryParse(txtFecha_contable_desde.Text, dt) Then
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha_contable_desde.Focus()
            Return
        End If

        If Not Date.TryParse(txtFecha_contable_hasta.Text, dt) Then
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha_contable_hasta.Focus()
            Return
        End If

        Select Case tc.SelectedTab.Name
            Case "TabPageNoAgrupado"
                Imprimir_no_agrupado()
            Case "TabPagePorPersona"
                Imprimir_por_proveedor()
            Case "TabPagePorCondicionIVA"
                Imprimir_por_condicion_iva()
            Case "TabPagePorCondicionVenta"
                Imprimir_por_condicion_venta()
            Case "TabPagePorMes"
                Imprimir_por_mes()
            Case TabPagePorJurisdiccion.Name
                Imprimir_por_jurisdiccion()
        End Select
    End Sub

    ''' <summary>
    ''' Refills only the checklist of the selected tab, with every item checked. Lists on other tabs
    ''' stay as they were until their tab is selected, because tc_SelectedIndexChanged calls this
    ''' method. The ungrouped tab has no case here, so it only sets lvActualizados.
    ''' </summary>
    Private Sub RecargarListViews()
        Dim strSQL As String

        ' Exits quietly when either date is not valid, which leaves the lists and lvActualizados
        ' unchanged.
        If Not IsDate(txtFecha_contable_desde.Text) OrElse Not IsDate(txtFecha_contable_hasta.Text) Then
            Exit Sub
        End If

        Select Case tc.SelectedTab.Name
            Case "TabPagePorPersona"

                ' This list is cleared before its query runs, while the other tabs clear theirs
                ' after Fill. If this query throws, the person list is left empty.
                lvPorPersonas.Items.Clear()

                Dim dtTipos As New DataTable

                ' Groups on document type and number, so each person appears once. The LEFT JOINs
                ' keep invoices whose person or document type has no match; NOMBRE then comes back
                ' as DBNull and shows as an empty string. Dates are sent as quoted yyyyMMdd
                ' literals. These group queries do not test ANULADO, whereas CONSULTA_SQL keeps
                ' only ANULADO = 0.
                strSQL = "SELECT LI_COMPRAS_FACTURAS.TIPO_DOCUMENTO, LI_COMPRAS_FACTURAS.NUMERO_DOCUMENTO, LI_TABLA_PERSONAS.NOMBRE, LI_TIPOS_DOCUMENTO.DESCRIPCION AS DESCRIPCION_TIPO_DOCUMENTO FROM LI_COMPRAS_FACTURAS LEFT JOIN LI_TABLA_PERSONAS ON LI_TABLA_PERSONAS.TIPO_DOCUMENTO = LI_COMPRAS_FACTURAS.TIPO_DOCUMENTO AND LI_TABLA_PERSONAS.NUMERO_DOCUMENTO = LI_COMPRAS_FACTURAS.NUMERO_DOCUMENTO LEFT JOIN LI_TIPOS_DOCUMENTO ON LI_TIPOS_DOCUMENTO.TIPO = LI_COMPRAS_FACTURAS.TIPO_DOCUMENTO WHERE LI_COMPRAS_FACTURAS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LI_COMPRAS_FACTURAS.FECHA_CONTABLE >= '" & CDate(txtFecha_contable_desde.Text).ToString("yyyyMMdd") & "' AND LI_COMPRAS_FACTURAS.FECHA_CONTABLE <= '" & CDate(txtFecha_contable_hasta.Text).ToString("yyyyMMdd") & "' AND " & SQL_WHERE & " GROUP BY LI_COMPRAS_FACTURAS.TIPO_DOCUMENTO, LI_TIPOS_DOCUMENTO.DESCRIPCION, LI_COMPRAS_FACTURAS.NUMERO_DOCUMENTO, LI_TABLA_PERSONAS.NOMBRE ORDER BY LI_TABLA_PERSONAS.NOMBRE"

                Using adpTipos As New SqlClient.SqlDataAdapter(strSQL, CADENA_CONEXION_SQLSERVER)
                    adpTipos.Fill(dtTipos)
                End Using

                ' Column layout: the item text is empty, subitem 1 is NOMBRE, 2 TIPO_DOCUMENTO, 3
                ' the type description and 4 NUMERO_DOCUMENTO. Imprimir_por_proveedor and
                ' ExportarPorProveedor read subitems 2 and 4, so reordering these lines breaks
                ' their filters.
                For Each r As DataRow In dtTipos.Rows
                    With lvPorPersonas.Items.Add("")
                        .SubItems.Add(r("NOMBRE").ToString)
                        .SubItems.Add(r("TIPO_DOCUMENTO").ToString)
                        .SubItems.Add(r("DESCRIPCION_TIPO_DOCUMENTO").ToString)
                        .SubItems.Add(r("NUMERO_DOCUMENTO").ToString)
                        .Checked = True
                    End With
                Next
            Case "TabPagePorCondicionIVA"
                Dim dtTipos As New DataTable
                ' Produces one row per IVA condition code present in the range. Its description is
                ' empty when LI_TIPOS_CONDICION_IVA has no matching row.
                strSQL = "SELECT LI_COMPRAS_FACTURAS.TIPO_CONDICION_IVA AS TIPO, LI_TIPOS_CONDICION_IVA.DESCRIPCION AS DESCRIPCION FROM LI_COMPRAS_FACTURAS LEFT JOIN LI_TIPOS_CONDICION_IVA ON LI_TIPOS_CONDICION_IVA.TIPO = LI_COMPRAS_FACTURAS.TIPO_CONDICION_IVA WHERE LI_COMPRAS_FACTURAS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LI_COMPRAS_FACTURAS.FECHA_CONTABLE >= '" & CDate(txtFecha_contable_desde.Text).ToString("yyyyMMdd") & "' AND LI_COMPRAS_FACTURAS.FECHA_CONTABLE <= '" & CDate(txtFecha_contable_hasta.Text).ToString("yyyyMMdd") & "' AND " & SQL_WHERE & " GROUP BY LI_COMPRAS_FACTURAS.TIPO_CONDICION_IVA, LI_TIPOS_CONDICION_IVA.DESCRIPCION ORDER BY LI_COMPRAS_FACTURAS.TIPO_CONDICION_IVA"

                Using adpTipos As New SqlClient.SqlDataAdapter(strSQL, CADENA_CONEXION_SQLSERVER)
                    adpTipos.Fill(dtTipos)
                End Using

                lvPorCondicion_iva.Items.Clear()

                For Each r As DataRow In dtTipos.Rows
                    With lvPorCondicion_iva.Items.Add("")
                        ' Subitem 1 holds the code used as @TIPO_CONDICION_IVA when printing and
                        ' exporting. Subitem 2 holds the description used as the worksheet
                        ' subtitle.
                        .SubItems.Add(r("TIPO").ToString)
                        .SubItems.Add(r("DESCRIPCION").ToString)
                        .Checked = True
                    End With
                Next
            Case "TabPagePorCondicionVenta"
                Dim dtTipos As New DataTable
                ' Same pattern as the IVA list, keyed on CONDICION_VENTA and described from
                ' LI_TIPOS_CONDICION_VENTA.
                strSQL = "SELECT LI_COMPRAS_FACTURAS.CONDICION_VENTA AS TIPO, LI_TIPOS_CONDICION_VENTA.DESCRIPCION AS DESCRIPCION FROM LI_COMPRAS_FACTURAS LEFT JOIN LI_TIPOS_CONDICION_VENTA ON LI_TIPOS_CONDICION_VENTA.TIPO = LI_COMPRAS_FACTURAS.CONDICION_VENTA WHERE LI_COMPRAS_FACTURAS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LI_COMPRAS_FACTURAS.FECHA_CONTABLE >= '" & CDate(txtFecha_contable_desde.Text).ToString("yyyyMMdd") & "' AND LI_COMPRAS_FACTURAS.FECHA_CONTABLE <= '" & CDate(txtFecha_contable_hasta.Text).ToString("yyyyMMdd") & "' AND " & SQL_WHERE & " GROUP BY LI_COMPRAS_FACTURAS.CONDICION_VENTA, LI_TIPOS_CONDICION_VENTA.DESCRIPCION ORDER BY LI_COMPRAS_FACTURAS.CONDICION_VENTA"

                Using adpTipos As New SqlClient.SqlDataAdapter(strSQL, CADENA_CONEXION_SQLSERVER)
                    adpTipos.Fill(dtTipos)
                End Using
                lvPorCondicion_venta.Items.Clear()
                For Each r As DataRow In dtTipos.Rows
                    With lvPorCondicion_venta.Items.Add("")
                        .SubItems.Add(r("TIPO").ToString)
                        .SubItems.Add(r("DESCRIPCION").ToString)
                        .Checked = True
                    End With
                Next
            Case "TabPagePorMes"
                Dim dtTipos As New DataTable
                ' The first, unnamed column builds yyyy/MM and is used only for grouping and
                ' ordering, so months sort chronologically. PERIODO builds MM/yyyy for display.
                ' For March 2024, STR(3) is padded with spaces, LTRIM gives '3', '00' + '3' gives
                ' '003' and RIGHT 2 gives '03', so the columns read 2024/03 and 03/2024. Ordering
                ' by the yyyy/MM form keeps 12/2023 before 01/2024.
                strSQL = "SELECT 
                                 LTRIM(STR(YEAR(LI_COMPRAS_FACTURAS.FECHA_CONTABLE))) + '/' + RIGHT('00' + LTRIM(STR(MONTH(LI_COMPRAS_FACTURAS.FECHA_CONTABLE))), 2), 
                                 RIGHT('00' + LTRIM(STR(MONTH(LI_COMPRAS_FACTURAS.FECHA_CONTABLE))), 2) + '/' + LTRIM(STR(YEAR(LI_COMPRAS_FACTURAS.FECHA_CONTABLE))) AS PERIODO 
                                 FROM LI_COMPRAS_FACTURAS 
                                 WHERE 
                                 LI_COMPRAS_FACTURAS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND 
                                 LI_COMPRAS_FACTURAS.FECHA_CONTABLE >= '" & CDate(txtFecha_contable_desde.Text).ToString("yyyyMMdd") & "' AND 
                                 LI_COMPRAS_FACTURAS.FECHA_CONTABLE <= '" & CDate(txtFecha_contable_hasta.Text).ToString("yyyyMMdd") & "' AND " & SQL_WHERE & " 
                                 GROUP BY 
                                 LTRIM(STR(YEAR(LI_COMPRAS_FACTURAS.FECHA_CONTABLE))) + '/' + RIGHT('00' + LTRIM(STR(MONTH(LI_COMPRAS_FACTURAS.FECHA_CONTABLE))), 2),
                                 RIGHT('00' + LTRIM(STR(MONTH(LI_COMPRAS_FACTURAS.FECHA_CONTABLE))), 2) + '/' + LTRIM(STR(YEAR(LI_COMPRAS_FACTURAS.FECHA_CONTABLE))) 
                                 ORDER BY LTRIM(STR(YEAR(LI_COMPRAS_FACTURAS.FECHA_CONTABLE))) + '/' + RIGHT('00' + LTRIM(STR(MONTH(LI_COMPRAS_FACTURAS.FECHA_CONTABLE))), 2)"
                Using adpTipos As New SqlClient.SqlDataAdapter(strSQL, CADENA_CONEXION_SQLSERVER)
                    adpTipos.Fill(dtTipos)
                End Using
                lvPorMes.Items.Clear()
                For Each r As DataRow In dtTipos.Rows
                    With lvPorMes.Items.Add("")
                        ' The PERIODO text is passed back as @PERIODO and compared against the
                        ' same MM/yyyy expression in Imprimir_por_mes and ExportarPorMes. Both
                        ' expressions must produce identical text.
                        .SubItems.Add(r("PERIODO").ToString)
                        .Checked = True
                    End With
                Next
            Case TabPagePorJurisdiccion.Name
                Dim dt As New DataTable

                ' A NULL CODIGO_JURISDICCION is reported as code 0, and an unknown province name
                ' as '### INEXISTENTE ###', so invoices without a jurisdiction still form a
                ' selectable group. The print and export filters apply the same ISNULL(..., 0) so
                ' that choosing code 0 matches those rows.
                strSQL = "SELECT 
                  ISNULL(LI_COMPRAS_FACTURAS.CODIGO_JURISDICCION, 0) AS CODIGO, 
                  ISNULL(LI_TIPOS_PROVINCIA.NOMBRE, '### INEXISTENTE ###') AS NOMBRE
                  FROM LI_COMPRAS_FACTURAS 
                  LEFT JOIN LI_TIPOS_PROVINCIA ON 
                  LI_TIPOS_PROVINCIA.CODIGO = LI_COMPRAS_FACTURAS.CODIGO_JURISDICCION 
                  WHERE 
                  LI_COMPRAS_FACTURAS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND 
                  LI_COMPRAS_FACTURAS.FECHA_CONTABLE >= '" & Format(Date.Parse(txtFecha_contable_desde.Text), "yyyyMMdd") & "' AND 
                  LI_COMPRAS_FACTURAS.FECHA_CONTABLE <= '" & Format(Date.Parse(txtFecha_contable_hasta.Text), "yyyyMMdd") & "' AND " & SQL_WHERE & "
                  GROUP BY
                  ISNULL(LI_COMPRAS_FACTURAS.CODIGO_JURISDICCION, 0), 
                  LI_TIPOS_PROVINCIA.NOMBRE 
                  ORDER BY ISNULL(LI_COMPRAS_FACTURAS.CODIGO_JURISDICCION, 0)"

                Using adp As New SqlClient.SqlDataAdapter(strSQL, CADENA_CONEXION_SQLSERVER)
                    adp.Fill(dt)
                End Using

                lvPorJurisdiccion.Items.Clear()

                For Each r As DataRow In dt.Rows
                    With lvPorJurisdiccion.Items.Add("")
                        .SubItems.Add(r("CODIGO").ToString)
                        .SubItems.Add(r("NOMBRE").ToString)
                        .Checked = True
                    End With
                Next

        End Select

        ' Reached after any tab, including the ungrouped one. It stays True until a date box's
        ' text changes.
        lvActualizados = True
    End Sub
    ''' <summary>
    ''' Loads only the REGISTRO_CUIT and REGISTRO pairs of the non-voided invoices in range into
    ''' REGISTROS_FACTURAS. It then gives that table, the database logon and the parameters to the
    ''' ungrouped report and shows it in the viewer.
    ''' </summary>
    Private Sub Imprimir_no_agrupado()
        Dim oCR As New crLI_Listados_movimientos_compras_facturas_no_agrupado
        ' Here the query is inside the Try, so database errors are also shown in the message box.
        ' In the grouped Imprimir_* methods only the report setup is inside it.
        Try
            Dim DataSet As New DataSetLI_Listados_movimientos_compras_facturas_registros

            Using conn As New System.Data.SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                conn.Open()
                ' Repeats the range, ANULADO and SQL_WHERE conditions of CONSULTA_SQL, but selects
                ' just the key columns directly from the table.
                Dim strSQL As String = "SELECT REGISTRO_CUIT, REGISTRO FROM LI_COMPRAS_FACTURAS WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LI_COMPRAS_FACTURAS.ANULADO = 0 AND LI_COMPRAS_FACTURAS.FECHA_CONTABLE >= '" & Format(Date.Parse(txtFecha_contable_desde.Text), "yyyyMMdd") & "' AND LI_COMPRAS_FACTURAS.FECHA_CONTABLE <= '" & Format(Date.Parse(txtFecha_contable_hasta.Text), "yyyyMMdd") & "' AND " & SQL_WHERE & " ORDER BY LI_COMPRAS_FACTURAS.FECHA_CONTABLE, LI_COMPRAS_FACTURAS.REGISTRO"
                Using adp As New System.Data.SqlClient.SqlDataAdapter(strSQL, conn)
                    adp.Fill(DataSet.REGISTROS_FACTURAS)
                End Using
            End Using

            ' Configures the first DataSourceConnections entry, so the report must define at least
            ' one connection.
            oCR.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
            oCR.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
            ' The table name must match the one defined in the report, and the DataTable must have
            ' the columns the report expects.
            oCR.Database.Tables("REGISTROS_FACTURAS").SetDataSource(DataSet.REGISTROS_FACTURAS)
            oCR.VerifyDatabase()

            ' The report must define each parameter name set here. The dates are parsed again from
            ' the boxes, which the button handler has already validated.
            oCR.SetParameterValue("FECHA_DESDE", Date.Parse(txtFecha_contable_desde.Text))
            oCR.SetParameterValue("FECHA_HASTA", Date.Parse(txtFecha_contable_hasta.Text))

            oCR.SetParameterValue("TITULO", TituloToolStripStatusLabel.Text)
            oCR.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

            ' Show is modeless, so this method returns while the viewer stays open holding oCR.
            With frmReportesViewer
                .crv.ReportSource = oCR
                .Text = Me.Text
                .Show()
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Collects invoice keys for each checked person and feeds the same data to a detailed and a
    ''' summary report. All Fill calls append to one DataTable, so rows follow the check order of
    ''' the persons, each group ordered by date and REGISTRO.
    ''' </summary>
    Private Sub Imprimir_por_proveedor()
        If lvPorPersonas.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione los grupos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        Cursor = Cursors.WaitCursor
        Dim oCrDetallado As New crLI_Listados_movimientos_compras_facturas_por_persona_detallado
        Dim oCrResumido As New crLI_Listados_movimientos_compras_facturas_por_persona_resumido
        Dim dsListado As New DataSetLI_Listados_movimientos_compras_facturas_registros

        ' One connection is opened once and reused for every checked item. The Using block closes
        ' it before the reports are built.
        Using Conn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            Conn.Open()
            ' Recorrer el listview y agregar los datos al dataset
            For Each item As ListViewItem In lvPorPersonas.CheckedItems
                ' Wraps CONSULTA_SQL as derived table T, so its select list must expose
                ' TIPO_DOCUMENTO, NUMERO_DOCUMENTO, FECHA_CONTABLE, REGISTRO and REGISTRO_CUIT
                ' under those names. CONSULTA_SQL is rebuilt for each item.
                Dim strSQL As String = "SELECT 
                   REGISTRO_CUIT, 
                   REGISTRO 
                   FROM (" & CONSULTA_SQL() & ") AS T   
                   WHERE 
                   TIPO_DOCUMENTO = @TIPO_DOCUMENTO AND 
                   NUMERO_DOCUMENTO = @NUMERO_DOCUMENTO 
                   ORDER BY FECHA_CONTABLE, REGISTRO"
                Using adp As New SqlDataAdapter(strSQL, Conn)
                    ' Both values are taken as text from the list, subitems 2 and 4. AddWithValue
                    ' therefore sends them as string parameters, and SQL Server converts them for
                    ' the comparison.
                    adp.SelectCommand.Parameters.AddWithValue("@TIPO_DOCUMENTO", item.SubItems(2).Text)
                    adp.SelectCommand.Parameters.AddWithValue("@NUMERO_DOCUMENTO", item.SubItems(4).Text)
                    adp.Fill(dsListado.REGISTROS_FACTURAS)
                End Using
            Next
        End Using

        Try
        ' The detailed and summary reports receive identical connection settings, data and
        ' parameters. Only the report class differs.
        oCrDetallado.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
        oCrDetallado.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        oCrDetallado.Database.Tables("REGISTROS_FACTURAS").SetDataSource(dsListado.REGISTROS_FACTURAS)
        oCrDetallado.VerifyDatabase()
        oCrDetallado.SetParameterValue("FECHA_DESDE", Date.Parse(txtFecha_contable_desde.Text))
        oCrDetallado.SetParameterValue("FECHA_HASTA", Date.Parse(txtFecha_contable_hasta.Text))
        oCrDetallado.SetParameterValue("TITULO", TituloToolStripStatusLabel.Text)
        oCrDetallado.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

        oCrResumido.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
        oCrResumido.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        oCrResumido.Database.Tables("REGISTROS_FACTURAS").SetDataSource(dsListado.REGISTROS_FACTURAS)
        oCrResumido.VerifyDatabase()
        oCrResumido.SetParameterValue("FECHA_DESDE", Date.Parse(txtFecha_contable_desde.Text))
        oCrResumido.SetParameterValue("FECHA_HASTA", Date.Parse(txtFecha_contable_hasta.Text))
        oCrResumido.SetParameterValue("TITULO", TituloToolStripStatusLabel.Text)
        oCrResumido.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

        ' Both reports go into one viewer form with two viewer controls. Show is modeless, so the
        ' default cursor is restored right away.
        frmReportesViewerConResumen.crv1.ReportSource = oCrDetallado
        frmReportesViewerConResumen.crv2.ReportSource = oCrResumido
        frmReportesViewerConResumen.Text = Me.Text
        frmReportesViewerConResumen.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same flow as Imprimir_por_proveedor, filtering T by each checked IVA condition code from
    ''' subitem 1.
    ''' </summary>
    Private Sub Imprimir_por_condicion_iva()
        If lvPorCondicion_iva.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione los grupos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        Cursor = Cursors.WaitCursor
        Dim oCrDetallado As New crLI_Listados_movimientos_compras_facturas_por_condicion_iva_detallado
        Dim oCrResumido As New crLI_Listados_movimientos_compras_facturas_por_condicion_iva_resumido
        Dim dsListado As New DataSetLI_Listados_movimientos_compras_facturas_registros

        Using Conn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            Conn.Open()
            For Each item As ListViewItem In lvPorCondicion_iva.CheckedItems
                ' TIPO_CONDICION_IVA is read unqualified from T, so CONSULTA_SQL's select list
                ' must include it.
                Dim strSQL As String = "SELECT 
                REGISTRO_CUIT, 
                REGISTRO 
                FROM (" & CONSULTA_SQL() & ") AS T
                WHERE TIPO_CONDICION_IVA = @TIPO_CONDICION_IVA 
                ORDER BY 
                FECHA_CONTABLE, 
                REGISTRO"
                Using adp As New SqlDataAdapter(strSQL, Conn)
                    adp.SelectCommand.Parameters.AddWithValue("@TIPO_CONDICION_IVA", item.SubItems(1).Text)
                    adp.Fill(dsListado.REGISTROS_FACTURAS)
                End Using
            Next
        End Using

        Try
        oCrDetallado.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
        oCrDetallado.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        oCrDetallado.Database.Tables("REGISTROS_FACTURAS").SetDataSource(dsListado.REGISTROS_FACTURAS)
        oCrDetallado.VerifyDatabase()
        oCrDetallado.SetParameterValue("FECHA_DESDE", Date.Parse(txtFecha_contable_desde.Text))
        oCrDetallado.SetParameterValue("FECHA_HASTA", Date.Parse(txtFecha_contable_hasta.Text))
        oCrDetallado.SetParameterValue("TITULO", TituloToolStripStatusLabel.Text)
        oCrDetallado.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

        oCrResumido.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
        oCrResumido.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        oCrResumido.Database.Tables("REGISTROS_FACTURAS").SetDataSource(dsListado.REGISTROS_FACTURAS)
        oCrResumido.VerifyDatabase()
        oCrResumido.SetParameterValue("FECHA_DESDE", Date.Parse(txtFecha_contable_desde.Text))
        oCrResumido.SetParameterValue("FECHA_HASTA", Date.Parse(txtFecha_contable_hasta.Text))
        oCrResumido.SetParameterValue("TITULO", TituloToolStripStatusLabel.Text)
        oCrResumido.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

        frmReportesViewerConResumen.crv1.ReportSource = oCrDetallado
        frmReportesViewerConResumen.crv2.ReportSource = oCrResumido
        frmReportesViewerConResumen.Text = Me.Text
        ' ShowDialog blocks until the viewer is closed, so the wait cursor remains on this form
        ' until then.
        frmReportesViewerConResumen.ShowDialog()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same flow, filtering by jurisdiction code. Code 0 from the list matches invoices whose
    ''' CODIGO_JURISDICCION is NULL because of the ISNULL in the filter.
    ''' </summary>
    Private Sub Imprimir_por_jurisdiccion()
        If lvPorJurisdiccion.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione los grupos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        Cursor = Cursors.WaitCursor
        Dim oCrDetallado As New crLI_Listados_movimientos_compras_facturas_por_jurisdiccion_detallado
        Dim oCrResumido As New crLI_Listados_movimientos_compras_facturas_por_jurisdiccion_resumido
        Dim dsListado As New DataSetLI_Listados_movimientos_compras_facturas_registros

        Using Conn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            Conn.Open()
            For Each item As ListViewItem In lvPorJurisdiccion.CheckedItems
                ' Wraps ISNULL(CODIGO_JURISDICCION, 0) the same way as the list query, so NULL
                ' codes fall into group 0 here too.
                Dim strSQL As String = "SELECT 
                                 REGISTRO_CUIT, 
                                 REGISTRO 
                                 FROM (" & CONSULTA_SQL() & ") AS T  
                                 WHERE 
                                 ISNULL(CODIGO_JURISDICCION, 0) = @CODIGO_JURISDICCION 
                                 ORDER BY 
                                 FECHA_CONTABLE, 
                                 REGISTRO"
                Using adp As New SqlDataAdapter(strSQL, Conn)
                    ' The code comes from subitem 1 of the jurisdiction list.
                    adp.SelectCommand.Parameters.AddWithValue("@CODIGO_JURISDICCION", item.SubItems(1).Text)
                    adp.Fill(dsListado.REGISTROS_FACTURAS)
                End Using
            Next
        End Using

        Try
            oCrDetallado.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
            oCrDetallado.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
            oCrDetallado.Database.Tables("REGISTROS_FACTURAS").SetDataSource(dsListado.REGISTROS_FACTURAS)
            oCrDetallado.VerifyDatabase()
            oCrDetallado.SetParameterValue("FECHA_DESDE", Date.Parse(txtFecha_contable_desde.Text))
            oCrDetallado.SetParameterValue("FECHA_HASTA", Date.Parse(txtFecha_contable_hasta.Text))
            oCrDetallado.SetParameterValue("TITULO", TituloToolStripStatusLabel.Text)
            oCrDetallado.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

            oCrResumido.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
            oCrResumido.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
            oCrResumido.Database.Tables("REGISTROS_FACTURAS").SetDataSource(dsListado.REGISTROS_FACTURAS)
            oCrResumido.VerifyDatabase()
            oCrResumido.SetParameterValue("FECHA_DESDE", Date.Parse(txtFecha_contable_desde.Text))
            oCrResumido.SetParameterValue("FECHA_HASTA", Date.Parse(txtFecha_contable_hasta.Text))
            oCrResumido.SetParameterValue("TITULO", TituloToolStripStatusLabel.Text)
            oCrResumido.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

            frmReportesViewerConResumen.crv1.ReportSource = oCrDetallado
            frmReportesViewerConResumen.crv2.ReportSource = oCrResumido
            frmReportesViewerConResumen.Text = Me.Text
            ' ShowDialog keeps the wait cursor until the viewer closes.
            frmReportesViewerConResumen.ShowDialog()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same flow, filtering T by each checked sale condition code from subitem 1.
    ''' </summary>
    Private Sub Imprimir_por_condicion_venta()
        If lvPorCondicion_venta.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione los grupos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        Cursor = Cursors.WaitCursor
        Dim oCrDetallado As New crLI_Listados_movimientos_compras_facturas_por_condicion_venta_detallado
        Dim oCrResumido As New crLI_Listados_movimientos_compras_facturas_por_condicion_venta_resumido
        Dim dsListado As New DataSetLI_Listados_movimientos_compras_facturas_registros

        Using Conn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            Conn.Open()
            For Each item As ListViewItem In lvPorCondicion_venta.CheckedItems
                Dim strSQL As String = "SELECT 
                REGISTRO_CUIT, 
                REGISTRO 
                FROM (" & CONSULTA_SQL() & ") AS T
                WHERE CONDICION_VENTA = @CONDICION_VENTA 
                ORDER BY 
                FECHA_CONTABLE, 
                REGISTRO"
                Using adp As New SqlDataAdapter(strSQL, Conn)
                    adp.SelectCommand.Parameters.AddWithValue("@CONDICION_VENTA", item.SubItems(1).Text)
                    adp.Fill(dsListado.REGISTROS_FACTURAS)
                End Using
            Next
        End Using

        Try
            oCrDetallado.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
            oCrDetallado.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
            oCrDetallado.Database.Tables("REGISTROS_FACTURAS").SetDataSource(dsListado.REGISTROS_FACTURAS)
            oCrDetallado.VerifyDatabase()
            oCrDetallado.SetParameterValue("FECHA_DESDE", Date.Parse(txtFecha_contable_desde.Text))
            oCrDetallado.SetParameterValue("FECHA_HASTA", Date.Parse(txtFecha_contable_hasta.Text))
            oCrDetallado.SetParameterValue("TITULO", TituloToolStripStatusLabel.Text)
            oCrDetallado.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

            oCrResumido.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
            oCrResumido.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
            oCrResumido.Database.Tables("REGISTROS_FACTURAS").SetDataSource(dsListado.REGISTROS_FACTURAS)
            oCrResumido.VerifyDatabase()
            oCrResumido.SetParameterValue("FECHA_DESDE", Date.Parse(txtFecha_contable_desde.Text))
            oCrResumido.SetParameterValue("FECHA_HASTA", Date.Parse(txtFecha_contable_hasta.Text))
            oCrResumido.SetParameterValue("TITULO", TituloToolStripStatusLabel.Text)
            oCrResumido.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

            frmReportesViewerConResumen.crv1.ReportSource = oCrDetallado
            frmReportesViewerConResumen.crv2.ReportSource = oCrResumido
            frmReportesViewerConResumen.Text = Me.Text
            ' Unlike the IVA and jurisdiction reports, this viewer is modeless.
            frmReportesViewerConResumen.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same flow, selecting the rows of T whose accounting month, formatted as MM/yyyy, equals a
    ''' checked period.
    ''' </summary>
    Private Sub Imprimir_por_mes()
        If lvPorMes.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el/los meses.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        Cursor = Cursors.WaitCursor
        Dim oCrDetallado As New crLI_Listados_movimientos_compras_facturas_por_mes_detallado
        Dim oCrResumido As New crLI_Listados_movimientos_compras_facturas_por_mes_resumido
        Dim dsListado As New DataSetLI_Listados_movimientos_compras_facturas_registros

        Using Conn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            Conn.Open()
            For Each item As ListViewItem In lvPorMes.CheckedItems
                ' For item '03/2024' every row of T dated in March 2024 matches. T has already
                ' been clipped to the date range, so a range of 15/03/2024 to 10/04/2024 yields
                ' only 15 to 31 March for that item.
                Dim strSQL As String = "SELECT 
               REGISTRO_CUIT, 
               REGISTRO 
               FROM (" & CONSULTA_SQL() & ") AS T 
               WHERE RIGHT('00' + LTRIM(STR(MONTH(FECHA_CONTABLE))), 2) + '/' + LTRIM(STR(YEAR(FECHA_CONTABLE))) = @PERIODO 
               ORDER BY FECHA_CONTABLE, REGISTRO"
                Using adp As New SqlDataAdapter(strSQL, Conn)
                    adp.SelectCommand.Parameters.AddWithValue("@PERIODO", item.SubItems(1).Text)
                    adp.Fill(dsListado.REGISTROS_FACTURAS)
                End Using

            Next
        End Using

        Try
        oCrDetallado.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
        oCrDetallado.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        oCrDetallado.Database.Tables("REGISTROS_FACTURAS").SetDataSource(dsListado.REGISTROS_FACTURAS)
        oCrDetallado.VerifyDatabase()
        oCrDetallado.SetParameterValue("FECHA_DESDE", Date.Parse(txtFecha_contable_desde.Text))
        oCrDetallado.SetParameterValue("FECHA_HASTA", Date.Parse(txtFecha_contable_hasta.Text))
        oCrDetallado.SetParameterValue("TITULO", TituloToolStripStatusLabel.Text)
        oCrDetallado.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

        oCrResumido.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
        oCrResumido.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        oCrResumido.Database.Tables("REGISTROS_FACTURAS").SetDataSource(dsListado.REGISTROS_FACTURAS)
        oCrResumido.VerifyDatabase()
        oCrResumido.SetParameterValue("FECHA_DESDE", Date.Parse(txtFecha_contable_desde.Text))
        oCrResumido.SetParameterValue("FECHA_HASTA", Date.Parse(txtFecha_contable_hasta.Text))
        oCrResumido.SetParameterValue("TITULO", TituloToolStripStatusLabel.Text)
        oCrResumido.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

        frmReportesViewerConResumen.crv1.ReportSource = oCrDetallado
        frmReportesViewerConResumen.crv2.ReportSource = oCrResumido
        frmReportesViewerConResumen.Text = Me.Text
        frmReportesViewerConResumen.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' Reloads the list when the dates have changed since the last reload and both boxes parse.
    ''' Otherwise leaving the box does nothing.
    ''' </summary>
    Private Sub txtFecha_hasta_LostFocus(sender As Object, e As System.EventArgs) Handles txtFecha_contable_hasta.LostFocus
        Dim dt As Date

        If Not lvActualizados AndAlso Date.TryParse(txtFecha_contable_desde.Text, dt) AndAlso Date.TryParse(txtFecha_contable_hasta.Text, dt) Then
            RecargarListViews()
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the handler for the end date. Either box losing focus can trigger the reload.
    ''' </summary>
    Private Sub txtFecha_desde_LostFocus(sender As Object, e As System.EventArgs) Handles txtFecha_contable_desde.LostFocus
        Dim dt As Date

        If Not lvActualizados AndAlso Date.TryParse(txtFecha_contable_desde.Text, dt) AndAlso Date.TryParse(txtFecha_contable_hasta.Text, dt) Then
            RecargarListViews()
        End If
    End Sub

    ''' <summary>
    ''' Checks every item in the list of the selected tab only. The ungrouped tab has no case, so
    ''' nothing happens there.
    ''' </summary>
    Private Sub SeleccionarTodoToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles SeleccionarTodoToolStripButton.Click
        Select Case tc.SelectedTab.Name
            Case "TabPagePorPersona"
                For Each item As ListViewItem In lvPorPersonas.Items
                    item.Checked = True
                Next
            Case "TabPagePorCondicionIVA"
                For Each item As ListViewItem In lvPorCondicion_iva.Items
                    item.Checked = True
                Next
            Case "TabPagePorCondicionVenta"
                For Each item As ListViewItem In lvPorCondicion_venta.Items
                    item.Checked = True
                Next
            Case "TabPagePorMes"
                For Each item As ListViewItem In lvPorMes.Items
                    item.Checked = True
                Next
            Case TabPagePorJurisdiccion.Name
                For Each item As ListViewItem In lvPorJurisdiccion.Items
                    item.Checked = True
                Next
        End Select
    End Sub

    ''' <summary>
    ''' Unchecks every item in the selected tab's list. The print, screen and export actions then
    ''' refuse to run until at least one item is checked again.
    ''' </summary>
    Private Sub DeseleccionarTodoToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles DeseleccionarTodoToolStripButton.Click
        Select Case tc.SelectedTab.Name
            Case "TabPagePorPersona"
                For Each item As ListViewItem In lvPorPersonas.Items
                    item.Checked = False
                Next
            Case "TabPagePorCondicionIVA"
                For Each item As ListViewItem In lvPorCondicion_iva.Items
                    item.Checked = False
                Next
            Case "TabPagePorCondicionVenta"
                For Each item As ListViewItem In lvPorCondicion_venta.Items
                    item.Checked = False
                Next
            Case "TabPagePorMes"
                For Each item As ListViewItem In lvPorMes.Items
                    item.Checked = False
                Next
            Case TabPagePorJurisdiccion.Name
                For Each item As ListViewItem In lvPorJurisdiccion.Items
                    item.Checked = False
                Next
        End Select
    End Sub

    ''' <summary>
    ''' Validates with IsDate instead of TryParse and then dispatches to the Exportar* method for
    ''' the selected tab.
    ''' </summary>
    Private Sub ExcelToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles ExcelToolStripButton.Click

        If Not IsDate(txtFecha_contable_desde.Text) Then
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha_contable_desde.Focus()
            Return
        End If

        If Not IsDate(txtFecha_contable_hasta.Text) Then
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha_contable_hasta.Focus()
            Return
        End If

        Select Case tc.SelectedTab.Name
            Case "TabPageNoAgrupado"
                ExportarNoAgrupado()
            Case "TabPagePorPersona"
                ExportarPorProveedor()
            Case "TabPagePorCondicionIVA"
                ExportarCondicionIVA()
            Case "TabPagePorCondicionVenta"
                ExportarCondicionVenta()
            Case "TabPagePorMes"
                ExportarPorMes()
            Case TabPagePorJurisdiccion.Name
                ExportarPorJurisdiccion()
        End Select
    End Sub

    ''' <summary>
    ''' Asks for a file name, opens a new Excel instance through interop, writes one worksheet per
    ''' checked IVA condition, saves, closes Excel and opens the saved file.
    ''' </summary>
    Private Sub ExportarCondicionIVA()
        Dim exportar As Boolean = True
        Dim sArchivoSeleccionado As String = ""
        Dim oApp As Excel.Application
        Dim oLibro As Excel._Workbook
        Dim oHoja As Excel.Worksheet
        Dim dt As DataTable

        ' Returns before the save dialog when nothing is checked.
        If lvPorCondicion_iva.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione la condición de IVA.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        sArchivoSeleccionado = "COMPRAS POR CONDICION IVA"
        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = sArchivoSeleccionado
        ' Personal is the user's documents folder, so the dialog starts there with a suggested
        ' file name.
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)

        ' Any dialog result other than Cancel proceeds with the export.
        If SaveDlg.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
            sArchivoSeleccionado = SaveDlg.FileName
            ProcesandoToolStripStatusLabel.Text = "Procesando..."
            Cursor = Cursors.WaitCursor

            oApp = New Excel.Application
            oLibro = oApp.Workbooks.Add()
            ' Suppresses Excel prompts, such as the overwrite confirmation that SaveAs would
            ' otherwise show for an existing file.
            oApp.DisplayAlerts = False

            ' Indice is zero-based while Worksheets is one-based. A new workbook already holds
            ' some sheets, so existing ones are reused first and any further sheet is added after
            ' the current last one. With one default sheet and three items, Indice 0 uses sheet 1,
            ' Indice 1 adds after sheet 1 and Indice 2 adds after sheet 2.
            For Indice As Integer = 0 To lvPorCondicion_iva.CheckedItems.Count - 1
                With lvPorCondicion_iva.CheckedItems(Indice)

                    If oLibro.Worksheets.Count >= Indice + 1 Then
                        oHoja = oLibro.Worksheets.Item(Indice + 1)
                    Else
                        oHoja = oLibro.Worksheets.Add(, oLibro.Worksheets.Item(Indice))
                    End If

                    ' Sheets are named '1', '2' and so on in check order. The group itself appears
                    ' only in the subtitle written by Imprimir.
                    oHoja.Name = (Indice + 1).ToString
                    dt = New DataTable

                    ' Builds its own query from oLI_COMPRAS_FACTURAS.SQL instead of wrapping
                    ' CONSULTA_SQL. It repeats the same conditions, adds the group filter and
                    ' orders by date and REGISTRO. A fresh DataTable per sheet keeps groups from
                    ' mixing.
                    Using da As New SqlClient.SqlDataAdapter(oLI_COMPRAS_FACTURAS.SQL & " 
            WHERE 
            REGISTRO_CUIT = " & REGISTRO_CUIT & " AND 
            LI_COMPRAS_FACTURAS.ANULADO = 0 AND 
            LI_COMPRAS_FACTURAS.TIPO_CONDICION_IVA = @TIPO_CONDICION_IVA AND 
            FECHA_CONTABLE >= '" & Date.Parse(txtFecha_contable_desde.Text).ToString("yyyyMMdd") & "' AND 
            FECHA_CONTABLE <= '" & Date.Parse(txtFecha_contable_hasta.Text).ToString("yyyyMMdd") & "' AND " & SQL_WHERE & " 
            ORDER BY 
            FECHA_CONTABLE, 
            REGISTRO", CADENA_CONEXION_SQLSERVER)
                        da.SelectCommand.Parameters.AddWithValue("@TIPO_CONDICION_IVA", .SubItems(1).Text)
                        da.Fill(dt)
                    End Using
                    ' Imprimir receives the sheet, the report title, the IVA condition description
                    ' from subitem 2 as subtitle, the date-range line and the rows.
                    oExportarExcel.Imprimir(oHoja, "COMPRAS POR CONDICION IVA", .SubItems(2).Text, "DESDE: " & txtFecha_contable_desde.Text & " - HASTA: " & txtFecha_contable_hasta.Text, dt)
                End With
            Next

            ' The cursor is restored before saving, so an error message from SaveAs appears with
            ' the normal cursor.
            Cursor = Cursors.Default

            ' exportar records whether SaveAs succeeded. Only then is the file opened afterwards.
            Try
                oLibro.SaveAs(sArchivoSeleccionado)
                exportar = True
            Catch ex As Exception
                exportar = False
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            ' The workbook is closed and Excel quit whether or not the save worked. oApp = Nothing
            ' drops this form's reference to the Excel instance.
            oLibro.Close()

            oApp.Quit()
            oApp = Nothing

            If exportar Then
                ' Process.Start on a file path opens it with the application registered for its
                ' extension.
                Process.Start(sArchivoSeleccionado)
            End If

            ProcesandoToolStripStatusLabel.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Same workbook flow as ExportarCondicionIVA, with one sheet per checked person.
    ''' </summary>
    Private Sub ExportarPorProveedor()
        Dim exportar As Boolean = True
        Dim sArchivoSeleccionado As String = ""
        Dim oApp As Excel.Application
        Dim oLibro As Excel._Workbook
        Dim oHoja As Excel.Worksheet
        Dim dt As DataTable

        If lvPorPersonas.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione los clientes.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        sArchivoSeleccionado = "COMPRAS POR PROVEEDOR"
        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = sArchivoSeleccionado
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)

        If SaveDlg.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
            sArchivoSeleccionado = SaveDlg.FileName
            ProcesandoToolStripStatusLabel.Text = "Procesando..."
            Cursor = Cursors.WaitCursor

            oApp = New Excel.Application
            oLibro = oApp.Workbooks.Add()
            oApp.DisplayAlerts = False

            For Indice As Integer = 0 To lvPorPersonas.CheckedItems.Count - 1
                With lvPorPersonas.CheckedItems(Indice)

                    If oLibro.Worksheets.Count >= Indice + 1 Then
                        oHoja = oLibro.Worksheets.Item(Indice + 1)
                    Else
                        oHoja = oLibro.Worksheets.Add(, oLibro.Worksheets.Item(Indice))
                    End If

                    oHoja.Name = (Indice + 1).ToString
                    dt = New DataTable

                    ' Filters on TIPO_DOCUMENTO and NUMERO_DOCUMENTO unqualified, so those names
                    ' must be unambiguous in the FROM part of oLI_COMPRAS_FACTURAS.SQL.
                    Using da As New SqlClient.SqlDataAdapter(oLI_COMPRAS_FACTURAS.SQL & " WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LI_COMPRAS_FACTURAS.ANULADO = 0 AND TIPO_DOCUMENTO = @TIPO_DOCUMENTO AND NUMERO_DOCUMENTO = @NUMERO_DOCUMENTO AND FECHA_CONTABLE >= '" & Date.Parse(txtFecha_contable_desde.Text).ToString("yyyyMMdd") & "' AND FECHA_CONTABLE <= '" & Date.Parse(txtFecha_contable_hasta.Text).ToString("yyyyMMdd") & "' AND " & SQL_WHERE & " ORDER BY FECHA_CONTABLE, REGISTRO", CADENA_CONEXION_SQLSERVER)
                        da.SelectCommand.Parameters.AddWithValue("@TIPO_DOCUMENTO", .SubItems(2).Text)
                        da.SelectCommand.Parameters.AddWithValue("@NUMERO_DOCUMENTO", .SubItems(4).Text)
                        da.Fill(dt)
                    End Using
                    ' The subtitle joins NOMBRE, the document type description and the number, for
                    ' example a name followed by " - ", the type and the number.
                    oExportarExcel.Imprimir(oHoja, "LISTADOS DE COMPRAS POR PROVEEDOR", .SubItems(1).Text & " - " & .SubItems(3).Text & " " & .SubItems(4).Text, "DESDE: " & txtFecha_contable_desde.Text & " - HASTA: " & txtFecha_contable_hasta.Text, dt)
                End With
            Next

            Cursor = Cursors.Default

            Try
                oLibro.SaveAs(sArchivoSeleccionado)
                exportar = True
            Catch ex As Exception
                exportar = False
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            oLibro.Close()

            oApp.Quit()
            oApp = Nothing

            If exportar Then
                Process.Start(sArchivoSeleccionado)
            End If

            ProcesandoToolStripStatusLabel.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Same workbook flow, with one sheet per checked jurisdiction code.
    ''' </summary>
    Private Sub ExportarPorJurisdiccion()
        Dim exportar As Boolean = True
        Dim sArchivoSeleccionado As String = ""
        Dim oApp As Excel.Application
        Dim oLibro As Excel._Workbook
        Dim oHoja As Excel.Worksheet
        Dim dt As DataTable

        If lvPorJurisdiccion.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione las provincias.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        sArchivoSeleccionado = "COMPRAS POR JURISDICCION"
        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = sArchivoSeleccionado
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)

        If SaveDlg.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
            sArchivoSeleccionado = SaveDlg.FileName
            ProcesandoToolStripStatusLabel.Text = "Procesando..."
            Cursor = Cursors.WaitCursor

            oApp = New Excel.Application
            oLibro = oApp.Workbooks.Add()
            oApp.DisplayAlerts = False

            For Indice As Integer = 0 To lvPorJurisdiccion.CheckedItems.Count - 1
                With lvPorJurisdiccion.CheckedItems(Indice)

                    If oLibro.Worksheets.Count >= Indice + 1 Then
                        oHoja = oLibro.Worksheets.Item(Indice + 1)
                    Else
                        oHoja = oLibro.Worksheets.Add(, oLibro.Worksheets.Item(Indice))
                    End If

                    oHoja.Name = (Indice + 1).ToString
                    dt = New DataTable

                    ' ISNULL(CODIGO_JURISDICCION, 0) keeps group 0 matching invoices that have no
                    ' jurisdiction, as in the list and report queries.
                    Using da As New SqlClient.SqlDataAdapter(oLI_COMPRAS_FACTURAS.SQL & " WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LI_COMPRAS_FACTURAS.ANULADO = 0 AND ISNULL(CODIGO_JURISDICCION, 0) = @CODIGO_JURISDICCION AND FECHA_CONTABLE >= '" & Date.Parse(txtFecha_contable_desde.Text).ToString("yyyyMMdd") & "' AND FECHA_CONTABLE <= '" & Date.Parse(txtFecha_contable_hasta.Text).ToString("yyyyMMdd") & "' AND " & SQL_WHERE & " ORDER BY FECHA_CONTABLE, REGISTRO", CADENA_CONEXION_SQLSERVER)
                        da.SelectCommand.Parameters.AddWithValue("@CODIGO_JURISDICCION", .SubItems(1).Text)
                        da.Fill(dt)
                    End Using

                    ' The subtitle combines the code and the province name, including '###
                    ' INEXISTENTE ###' for unknown codes.
                    oExportarExcel.Imprimir(oHoja, "LISTADOS DE COMPRAS POR JURISDICCION", .SubItems(1).Text & " - " & .SubItems(2).Text, "DESDE: " & txtFecha_contable_desde.Text & " - HASTA: " & txtFecha_contable_hasta.Text, dt)

                End With
            Next

            Cursor = Cursors.Default

            Try
                oLibro.SaveAs(sArchivoSeleccionado)
                exportar = True
            Catch ex As Exception
                exportar = False
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            oLibro.Close()

            oApp.Quit()
            oApp = Nothing

            If exportar Then
                Process.Start(sArchivoSeleccionado)
            End If

            ProcesandoToolStripStatusLabel.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Same workbook flow, with one sheet per checked sale condition code.
    ''' </summary>
    Private Sub ExportarCondicionVenta()
        Dim exportar As Boolean = True
        Dim sArchivoSeleccionado As String = ""
        Dim oApp As Excel.Application
        Dim oLibro As Excel._Workbook
        Dim oHoja As Excel.Worksheet
        Dim dt As DataTable

        If lvPorCondicion_venta.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione la condición de IVA.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        sArchivoSeleccionado = "COMPRAS POR CONDICION DE VENTA"
        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = sArchivoSeleccionado
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)

        If SaveDlg.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
            sArchivoSeleccionado = SaveDlg.FileName
            ProcesandoToolStripStatusLabel.Text = "Procesando..."
            Cursor = Cursors.WaitCursor

            oApp = New Excel.Application
            oLibro = oApp.Workbooks.Add()
            oApp.DisplayAlerts = False

            For Indice As Integer = 0 To lvPorCondicion_venta.CheckedItems.Count - 1
                With lvPorCondicion_venta.CheckedItems(Indice)

                    If oLibro.Worksheets.Count >= Indice + 1 Then
                        oHoja = oLibro.Worksheets.Item(Indice + 1)
                    Else
                        oHoja = oLibro.Worksheets.Add(, oLibro.Worksheets.Item(Indice))
                    End If

                    oHoja.Name = (Indice + 1).ToString
                    dt = New DataTable

                    ' Filters on the table-qualified CONDICION_VENTA code taken from subitem 1.
                    Using da As New SqlClient.SqlDataAdapter(oLI_COMPRAS_FACTURAS.SQL & " WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LI_COMPRAS_FACTURAS.ANULADO = 0 AND LI_COMPRAS_FACTURAS.CONDICION_VENTA = @CONDICION_VENTA AND FECHA_CONTABLE >= '" & Date.Parse(txtFecha_contable_desde.Text).ToString("yyyyMMdd") & "' AND FECHA_CONTABLE <= '" & Date.Parse(txtFecha_contable_hasta.Text).ToString("yyyyMMdd") & "' AND " & SQL_WHERE & " ORDER BY FECHA_CONTABLE, REGISTRO", CADENA_CONEXION_SQLSERVER)
                        da.SelectCommand.Parameters.AddWithValue("@CONDICION_VENTA", .SubItems(1).Text)
                        da.Fill(dt)
                    End Using
                    ' The subtitle is the condition description from subitem 2.
                    oExportarExcel.Imprimir(oHoja, "LISTADOS DE COMPRAS POR ITEM POR CONDICION DE VENTA", .SubItems(2).Text, "DESDE: " & txtFecha_contable_desde.Text & " - HASTA: " & txtFecha_contable_hasta.Text, dt)
                End With
            Next

            Cursor = Cursors.Default

            Try
                oLibro.SaveAs(sArchivoSeleccionado)
                exportar = True
            Catch ex As Exception
                exportar = False
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            oLibro.Close()

            oApp.Quit()
            oApp = Nothing

            If exportar Then
                Process.Start(sArchivoSeleccionado)
            End If

            ProcesandoToolStripStatusLabel.Text = ""
        End If
    End Sub


    ''' <summary>
    ''' Same workbook flow, with one sheet per checked MM/yyyy period.
    ''' </summary>
    Private Sub ExportarPorMes()
        Dim exportar As Boolean = True
        Dim sArchivoSeleccionado As String = ""
        Dim oApp As Excel.Application
        Dim oLibro As Excel._Workbook
        Dim oHoja As Excel.Worksheet
        Dim dt As DataTable

        If lvPorMes.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el/los meses.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        sArchivoSeleccionado = "COMPRAS POR MES"
        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = sArchivoSeleccionado
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)

        If SaveDlg.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
            sArchivoSeleccionado = SaveDlg.FileName
            ProcesandoToolStripStatusLabel.Text = "Procesando..."
            Cursor = Cursors.WaitCursor

            oApp = New Excel.Application
            oLibro = oApp.Workbooks.Add()
            oApp.DisplayAlerts = False

            For Indice As Integer = 0 To lvPorMes.CheckedItems.Count - 1
                With lvPorMes.CheckedItems(Indice)

                    If oLibro.Worksheets.Count >= Indice + 1 Then
                        oHoja = oLibro.Worksheets.Item(Indice + 1)
                    Else
                        oHoja = oLibro.Worksheets.Add(, oLibro.Worksheets.Item(Indice))
                    End If

                    oHoja.Name = (Indice + 1).ToString
                    dt = New DataTable

                    ' The period expression must produce the same MM/yyyy text as PERIODO in
                    ' RecargarListViews. The date range still clips partial months at either end.
                    Using da As New SqlClient.SqlDataAdapter(oLI_COMPRAS_FACTURAS.SQL & " WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LI_COMPRAS_FACTURAS.ANULADO = 0 AND RIGHT('00' + LTRIM(STR(MONTH(FECHA_CONTABLE))), 2) + '/' + LTRIM(STR(YEAR(FECHA_CONTABLE))) = @PERIODO AND FECHA_CONTABLE >= '" & Date.Parse(txtFecha_contable_desde.Text).ToString("yyyyMMdd") & "' AND FECHA_CONTABLE <= '" & Date.Parse(txtFecha_contable_hasta.Text).ToString("yyyyMMdd") & "' AND " & SQL_WHERE & " ORDER BY FECHA_CONTABLE, REGISTRO", CADENA_CONEXION_SQLSERVER)
                        da.SelectCommand.Parameters.AddWithValue("@PERIODO", .SubItems(1).Text)
                        da.Fill(dt)
                    End Using
                    oExportarExcel.Imprimir(oHoja, "LISTADO DE COMPRAS POR MES", .SubItems(1).Text, "DESDE: " & txtFecha_contable_desde.Text & " - HASTA: " & txtFecha_contable_hasta.Text, dt)
                End With
            Next

            Cursor = Cursors.Default

            Try
                oLibro.SaveAs(sArchivoSeleccionado)
                exportar = True
            Catch ex As Exception
                exportar = False
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            oLibro.Close()

            oApp.Quit()
            oApp = Nothing

            If exportar Then
                Process.Start(sArchivoSeleccionado)
            End If

            ProcesandoToolStripStatusLabel.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Writes every non-voided invoice in range to the first sheet of a new workbook. No group
    ''' selection is needed, so there is no checked-item test.
    ''' </summary>
    Private Sub ExportarNoAgrupado()
        Dim exportar As Boolean = True
        Dim sArchivoSeleccionado As String = ""
        Dim oApp As Excel.Application
        Dim oLibro As Excel._Workbook
        Dim oHoja As Excel.Worksheet
        Dim dt As DataTable

        sArchivoSeleccionado = "COMPRAS NO AGRUPADO"
        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = sArchivoSeleccionado
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)

        If SaveDlg.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
            sArchivoSeleccionado = SaveDlg.FileName
            ProcesandoToolStripStatusLabel.Text = "Procesando..."
            Cursor = Cursors.WaitCursor

            oApp = New Excel.Application
            oLibro = oApp.Workbooks.Add()
            oApp.DisplayAlerts = False
            oHoja = oLibro.Sheets.Item(1)
            dt = New DataTable

            Using da As New SqlClient.SqlDataAdapter(oLI_COMPRAS_FACTURAS.SQL & " WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LI_COMPRAS_FACTURAS.ANULADO = 0 AND FECHA_CONTABLE >= '" & Date.Parse(txtFecha_contable_desde.Text).ToString("yyyyMMdd") & "' AND FECHA_CONTABLE <= '" & Date.Parse(txtFecha_contable_hasta.Text).ToString("yyyyMMdd") & "' AND " & SQL_WHERE & " ORDER BY FECHA_CONTABLE, REGISTRO", CADENA_CONEXION_SQLSERVER)
                da.Fill(dt)
            End Using
            ' Passes an empty subtitle because there is no group.
            oExportarExcel.Imprimir(oHoja, "LISTADO DE COMPRAS", "", "DESDE: " & txtFecha_contable_desde.Text & " - HASTA: " & txtFecha_contable_hasta.Text, dt)

            Cursor = Cursors.Default

            Try
                oLibro.SaveAs(sArchivoSeleccionado)
                exportar = True
            Catch ex As Exception
                exportar = False
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            oLibro.Close()

            oApp.Quit()
            oApp = Nothing

            If exportar Then
                Process.Start(sArchivoSeleccionado)
            End If

            ProcesandoToolStripStatusLabel.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Switching tabs reloads the new tab's list with every item checked, which discards earlier
    ''' manual unchecking on that tab.
    ''' </summary>
    Private Sub tc_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles tc.SelectedIndexChanged
        RecargarListViews()
    End Sub

    Private Sub SalirToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs the parametrized search dialog and, unless it was cancelled, adopts its dates and
    ''' SQL_WHERE, reloads the current list and asks for a title for the filtered listing.
    ''' </summary>
    Private Sub EstablecerFiltroToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles BuscarParametrizadoToolStripMenuItem.Click
        With frmLI_Buscar_compras_factura1
            .ShowDialog()

            If Not .CANCELADO Then

                ' Copies a date only when the search box holds something other than the literal '
                ' /  /', so an empty date there keeps the current range.
                If .txtFecha_desde.Text <> "  /  /" Then
                    txtFecha_contable_desde.Text = .txtFecha_desde.Text
                End If
                If .txtFecha_hasta.Text <> "  /  /" Then
                    txtFecha_contable_hasta.Text = .txtFecha_hasta.Text
                End If

                ' Replaces the previous condition entirely. Filters do not accumulate.
                SQL_WHERE = .SQL_WHERE
                ' Reloads explicitly, because no LostFocus follows this change and the dates may
                ' not have changed at all.
                RecargarListViews()

                ' A title is asked for only when a real condition was set. Cancelling that dialog,
                ' or setting the null condition, clears the title that the reports receive as
                ' TITULO.
                If .SQL_WHERE <> GalteMex.mLI_CONS.CONST_WHERE_NULO Then
                    With frmTituloFiltro
                        .ShowDialog()
                        If Not .cancelado Then
                            TituloToolStripStatusLabel.Text = .txtTituloFiltro.Text
                        Else
                            TituloToolStripStatusLabel.Text = ""
                        End If
                        .Dispose()
                    End With
                Else
                    TituloToolStripStatusLabel.Text = ""
                End If
            End If
            ' Disposing the search form makes the next use start from a new default instance.
            .Dispose()
        End With

    End Sub

    ''' <summary>
    ''' Any text change, typed or set in code, marks the lists as stale for the LostFocus handlers.
    ''' </summary>
    Private Sub txtFecha_hasta_TextChanged(sender As Object, e As System.EventArgs) Handles txtFecha_contable_hasta.TextChanged
        lvActualizados = False
    End Sub

    Private Sub txtFecha_desde_TextChanged(sender As Object, e As System.EventArgs) Handles txtFecha_contable_desde.TextChanged
        lvActualizados = False
    End Sub

    ''' <summary>
    ''' Sets both ends to today, a single-day range, and reloads directly because no LostFocus
    ''' follows.
    ''' </summary>
    Private Sub FiltroHoyToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles FiltroHoyToolStripMenuItem.Click
        txtFecha_contable_desde.Text = Format(Date.Today, "dd/MM/yyyy")
        txtFecha_contable_hasta.Text = Format(Date.Today, "dd/MM/yyyy")
        RecargarListViews()
    End Sub

    Private Sub FiltroEstaSemanaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles FiltroEstaSemanaToolStripMenuItem.Click
        ' DayOfWeek counts Sunday as 0, so the start is the Sunday on or before today and the end
        ' is the Saturday on or after today. For example, on Wednesday 13/03/2024 (DayOfWeek 3), the range is
        ' 10/03/2024 to 16/03/2024, both inclusive. DateSerial accepts a day of 0 or less and
        ' rolls it back into the previous month.
        txtFecha_contable_desde.Text = Format(DateSerial(Date.Today.Year, Date.Today.Month, Date.Today.Day - Date.Today.DayOfWeek), "dd/MM/yyyy")
        txtFecha_contable_hasta.Text = Format(DateSerial(Date.Today.Year, Date.Today.Month, Date.Today.Day - Date.Today.DayOfWeek + 6), "dd/MM/yyyy")
        RecargarListViews()
    End Sub

    Private Sub FiltroEsteMesToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles FiltroEsteMesToolStripMenuItem.Click
        ' Day 0 of the next month is the last day of the current one. In February 2023 this gives
        ' 01/02/2023 to 28/02/2023.
        txtFecha_contable_desde.Text = Format(DateSerial(Date.Today.Year, Date.Today.Month, 1), "dd/MM/yyyy")
        txtFecha_contable_hasta.Text = Format(DateSerial(Date.Today.Year, Date.Today.Month + 1, 0), "dd/MM/yyyy")
        RecargarListViews()
    End Sub

    Private Sub FiltroEsteAñoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles FiltroEsteAñoToolStripMenuItem.Click
        ' Covers the whole calendar year, 01/01 to 31/12 of the current year.
        txtFecha_contable_desde.Text = Format(DateSerial(Date.Today.Year, 1, 1), "dd/MM/yyyy")
        txtFecha_contable_hasta.Text = Format(DateSerial(Date.Today.Year, 12, 31), "dd/MM/yyyy")
        RecargarListViews()
    End Sub

    Private Sub cmdSalir_Click(sender As System.Object, e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Base query shared by the preview forms, through PARAMETRO_SQL, and by the grouped Imprimir_*
    ''' methods as derived table T. It has no ORDER BY, so it can be nested as a derived table.
    ''' Date.Parse throws on invalid text, so callers validate the dates first. It always ends with
    ''' SQL_WHERE.
    ''' </summary>
    Public Function CONSULTA_SQL() As String
        Return oLI_COMPRAS_FACTURAS.SQL & " 
                        WHERE 
                        LI_COMPRAS_FACTURAS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND 
                        LI_COMPRAS_FACTURAS.ANULADO = 0 AND 
                        LI_COMPRAS_FACTURAS.FECHA_CONTABLE >= '" & Format(Date.Parse(txtFecha_contable_desde.Text), "yyyyMMdd") & "' AND 
                        LI_COMPRAS_FACTURAS.FECHA_CONTABLE <= '" & Format(Date.Parse(txtFecha_contable_hasta.Text), "yyyyMMdd") & "' AND " & SQL_WHERE
    End Function
End Class
