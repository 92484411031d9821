' Lets the user pick a period range and choose, on three tabs, the areas, categories and situation
' codes to include in a general totals listing of payroll receipts, then shows it on screen,
' exports it or prints it. CargarLV fills the three check-box list views from the receipts of the
' current REGISTRO_CUIT in that range and checks every row. The Pantalla, Excel and Impresora
' toolbar handlers run the same permission and period checks, then dispatch on the selected tab's
' caption. The print path copies the checked codes into a typed DataSet that feeds a Crystal
' report, shown beside a second report in one viewer.
Imports System
Imports System.Windows.Forms.FileDialog
Imports System.Security.AccessControl
Imports System.Security.Permissions
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions
Imports System.Data.SqlClient
Imports CP.Module1
Imports CP.SHARED
Imports CP.Estructuras
Imports CP.BasesDeDatos
Imports System.IO.Compression
Imports GalteMex
Imports TellaNo

Partial Public Class frmSJ_Listados_movimientos_periodos_totales_generales
    Inherits System.Windows.Forms.Form

#Region "DEFINICIONES"




#End Region

#Region "RUTINAS GENERALES"

    ''' <summary>
    ''' Rebuilds the three selection lists from scratch. Each query returns one row per distinct
    ''' code among the receipts of REGISTRO_CUIT whose period lies in the typed range and that have
    ''' at least one concept line with TIPO &lt;= 9 for the same ANIO, MES, LIQUIDACION and LEGAJO.
    ''' The row carries the code and the description from the matching lookup table.
    ''' </summary>
    Private Sub CargarLV()
        Dim NO_CARGAR As Boolean = False

        Dim dtAreas As New DataTable
        Dim dtCategorias As New DataTable
        Dim dtSituacion As New DataTable
        Dim consulta_sql As String
        Dim oDataRow As DataRow


        ' Clearing first means repeated calls replace the current selection rather than append to
        ' it.
        lvAreas.Items.Clear()
        lvCategorias.Items.Clear()
        lvSituacion.Items.Clear()

        ' The wait cursor and progress bar cover only the three queries; both are reset before the
        ' list views are filled.
        Me.Cursor = Cursors.WaitCursor
        ProgressBarToolStripProgressBar1.Visible = True

        ' The period filter compares text: ANIO and MES become 'year/two-digit month', e.g. MES 4
        ' gives RIGHT('00' + '4', 2) = '04'. The zero padding keeps month 10 after month 4 in
        ' string order, and the values from GetPeriodoYYYYMM must be in that same form for >= and
        ' <= to act as a range. Areas are joined on both REGISTRO_CUIT and CODIGO, so each
        ' company's own area rows are used.
        consulta_sql = "SELECT SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA AS CODIGO, SJ_TABLA_AREAS.DESCRIPCION FROM SJ_LIQUIDACIONES_RECIBOS " &
                        "INNER JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA " &
                        "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @REGISTRO_CUIT AND LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) >= @DESDE AND LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) <= @HASTA AND EXISTS (SELECT * FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                        "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT " &
                        "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = SJ_LIQUIDACIONES_RECIBOS.MES " &
                        "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO " &
                        "AND TIPO <= 9) GROUP BY SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT, SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA, SJ_TABLA_AREAS.DESCRIPCION ORDER BY SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA"

        ' Fill opens and closes the adapter's connection itself; the Using block disposes the
        ' adapter once the rows are in the DataTable.
        Using tabla_areas As New SqlDataAdapter(consulta_sql, CADENA_CONEXION_SQLSERVER)
            tabla_areas.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            tabla_areas.SelectCommand.Parameters.AddWithValue("@DESDE", GetPeriodoYYYYMM(txtPeriodo_desde.Text))
            tabla_areas.SelectCommand.Parameters.AddWithValue("@HASTA", GetPeriodoYYYYMM(txtPeriodo_hasta.Text))
            tabla_areas.Fill(dtAreas)
        End Using

        ' Same filter as the area query, but SJ_TABLA_CATEGORIAS is joined on CODIGO alone, with
        ' no REGISTRO_CUIT condition.
        consulta_sql = "SELECT SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA AS CODIGO, SJ_TABLA_CATEGORIAS.DESCRIPCION FROM SJ_LIQUIDACIONES_RECIBOS " &
                        "INNER JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA " &
                        "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @REGISTRO_CUIT AND LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) >= @DESDE AND LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) <= @HASTA AND EXISTS (SELECT * FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                        "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT " &
                        "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = SJ_LIQUIDACIONES_RECIBOS.MES " &
                        "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO " &
                        "AND TIPO <= 9) GROUP BY SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT, SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA, SJ_TABLA_CATEGORIAS.DESCRIPCION ORDER BY SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA"

        Using tabla_categorias As New SqlDataAdapter(consulta_sql, CADENA_CONEXION_SQLSERVER)
            tabla_categorias.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            tabla_categorias.SelectCommand.Parameters.AddWithValue("@DESDE", GetPeriodoYYYYMM(txtPeriodo_desde.Text))
            tabla_categorias.SelectCommand.Parameters.AddWithValue("@HASTA", GetPeriodoYYYYMM(txtPeriodo_hasta.Text))
            tabla_categorias.Fill(dtCategorias)
        End Using

        ' Same filter again, grouped by situation code, with SJ_TABLA_SITUACIONES_REVISTA also
        ' joined on CODIGO alone.
        consulta_sql = "SELECT SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION AS CODIGO, SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION FROM SJ_LIQUIDACIONES_RECIBOS " &
                        "INNER JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION " &
                        "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @REGISTRO_CUIT AND LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) >= @DESDE AND LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) <= @HASTA AND EXISTS (SELECT * FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                        "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT " &
                        "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = SJ_LIQUIDACIONES_RECIBOS.MES " &
                        "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO " &
                        "AND TIPO <= 9) GROUP BY SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT, SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION, SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION ORDER BY SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION"

        Using tabla_situacion As New SqlDataAdapter(consulta_sql, CADENA_CONEXION_SQLSERVER)
            tabla_situacion.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            tabla_situacion.SelectCommand.Parameters.AddWithValue("@DESDE", GetPeriodoYYYYMM(txtPeriodo_desde.Text))
            tabla_situacion.SelectCommand.Parameters.AddWithValue("@HASTA", GetPeriodoYYYYMM(txtPeriodo_hasta.Text))
            tabla_situacion.Fill(dtSituacion)
        End Using

        ProgressBarToolStripProgressBar1.Visible = False
        Me.Cursor = Cursors.Default


        If Not NO_CARGAR Then
            For Each oDataRow In dtAreas.Rows

                ' The item's own text stays empty; the code goes to SubItems(1) and the
                ' description to SubItems(2). Imprimir_por_categoria reads the code back from
                ' SubItems(1), so this column order must be kept.
                With lvAreas.Items.Add("")
                    .SubItems.Add(oDataRow("codigo").ToString())
                    .SubItems.Add(oDataRow("descripcion").ToString())
                    ' Every row starts checked, so by default the listing includes every code
                    ' found in the period.
                    .Checked = True
                End With

            Next

            For Each oDataRow In dtCategorias.Rows

                With lvCategorias.Items.Add("")
                    .SubItems.Add(oDataRow("codigo").ToString())
                    .SubItems.Add(oDataRow("descripcion").ToString())
                    .Checked = True
                End With

            Next

            For Each oDataRow In dtSituacion.Rows

                With lvSituacion.Items.Add("")
                    .SubItems.Add(oDataRow("codigo").ToString())
                    .SubItems.Add(oDataRow("descripcion").ToString())
                    .Checked = True
                End With

            Next
        End If

    End Sub

#End Region

#Region "CONTROLES"


#End Region

#Region "MENU"

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Shows the listing on screen for the selected tab. Captions are upper-cased before matching,
    ''' so their designer casing does not matter here, but the accented letters in the Case strings
    ''' must still match exactly.
    ''' </summary>
    Private Sub PantallaToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PantallaToolStripButton.Click
        Dim pestaña_seleccionada As String

        ' All three output buttons check the same permission key; a refusal ends the handler with
        ' no message from this code.
        If Not oSeguridad.IMPRIMIR(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "PERIODOS - TOTALES GENERALES") Then
            Exit Sub
        End If

        ' Both ends of the range are validated before anything runs; the first failure shows a
        ' message and moves focus to the offending box.
        If Not PeriodoOk(txtPeriodo_desde.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPeriodo_desde.Focus()
            Exit Sub
        End If

        If Not PeriodoOk(txtPeriodo_hasta.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPeriodo_hasta.Focus()
            Exit Sub
        End If


        ' A caption that matches none of the three Case strings makes the handler end without
        ' doing anything.
        pestaña_seleccionada = tc.TabPages(tc.SelectedIndex).Text.ToUpper
        Select Case pestaña_seleccionada
            Case "AGRUPADO POR ÁREA"
                If lvAreas.CheckedItems.Count = 0 Then
                    MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

                ' The screen form receives the raw period text, not the GetPeriodoYYYYMM form,
                ' plus copies of the checked rows.
                With frmSJ_Listados_movimientos_periodoS_totales_generales_pantalla_area
                    .desde = txtPeriodo_desde.Text
                    .hasta = txtPeriodo_hasta.Text

                    ' Items are cloned because a ListViewItem can belong to only one ListView;
                    ' adding the original would fail while it is still in lvAreas.
                    For Each lvi As ListViewItem In lvAreas.CheckedItems
                        .lv.Items.Add(CType(lvi.Clone, ListViewItem))
                    Next
                    ' ShowDialog blocks until the screen form closes. Dispose then discards the
                    ' default instance, so the next use gets a fresh form with an empty lv instead
                    ' of adding to the old rows.
                    .ShowDialog()
                    .Dispose()
                End With


            Case "AGRUPADO POR CATEGORÍA"
                If lvCategorias.CheckedItems.Count = 0 Then
                    MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

                With frmSJ_Listados_movimientos_periodos_totales_generales_pantalla_pantalla_categoria
                    .desde = txtPeriodo_desde.Text
                    .hasta = txtPeriodo_hasta.Text

                    For Each lvi As ListViewItem In lvCategorias.CheckedItems
                        .lv.Items.Add(CType(lvi.Clone, ListViewItem))
                    Next
                    .ShowDialog()
                    .Dispose()
                End With

            Case "AGRUPADO POR SITUACIÓN DE REVISTA"
                If lvSituacion.CheckedItems.Count = 0 Then
                    MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

                With frmSJ_Listados_movimientos_periodos_totales_generales_pantalla_situacion
                    .desde = txtPeriodo_desde.Text
                    .hasta = txtPeriodo_hasta.Text

                    For Each lvi As ListViewItem In lvSituacion.CheckedItems
                        .lv.Items.Add(CType(lvi.Clone, ListViewItem))
                    Next
                    .ShowDialog()
                    .Dispose()
                End With

        End Select

    End Sub

    ''' <summary>
    ''' Excel export for the selected tab. Unlike the screen and print handlers, this one compares
    ''' the caption without ToUpper, so it must match the Case strings letter for letter, including
    ''' case and accents; any other caption does nothing.
    ''' </summary>
    Private Sub ExcelToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExcelToolStripButton.Click
        Dim pestaña_seleccionada As String

        If Not oSeguridad.IMPRIMIR(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "PERIODOS - TOTALES GENERALES") Then
            Exit Sub
        End If

        If Not PeriodoOk(txtPeriodo_desde.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPeriodo_desde.Focus()
            Exit Sub
        End If

        If Not PeriodoOk(txtPeriodo_hasta.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPeriodo_hasta.Focus()
            Exit Sub
        End If

        pestaña_seleccionada = tc.TabPages(tc.SelectedIndex).Text
        Select Case pestaña_seleccionada
            Case "Agrupado por área"
                Exportar_por_area()
            Case "Agrupado por categoría"
                Exportar_por_categoria()
            Case "Agrupado por situación de revista"
                Exportar_por_situacion()
        End Select
    End Sub

    ''' <summary>
    ''' Print path: the same permission and period checks as the screen handler, then one of three
    ''' report builders chosen by upper-cased tab caption. Imprimir_por_categoria repeats the
    ''' empty-selection check itself.
    ''' </summary>
    Private Sub ImpresoraToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImpresoraToolStripButton.Click
        Dim pestaña_seleccionada As String

        If Not oSeguridad.IMPRIMIR(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "PERIODOS - TOTALES GENERALES") Then
            Exit Sub
        End If

        If Not PeriodoOk(txtPeriodo_desde.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPeriodo_desde.Focus()
            Exit Sub
        End If

        If Not PeriodoOk(txtPeriodo_hasta.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPeriodo_hasta.Focus()
            Exit Sub
        End If

        pestaña_seleccionada = tc.TabPages(tc.SelectedIndex).Text.ToUpper
        Select Case pestaña_seleccionada
            Case "AGRUPADO POR ÁREA"
                Imprimir_area()

            Case "AGRUPADO POR CATEGORÍA"
                Imprimir_por_categoria()

            Case "AGRUPADO POR SITUACIÓN DE REVISTA"
                Imprimir_por_situacion()
        End Select

    End Sub


#End Region

#Region "IMPRESION"


    ''' <summary>
    ''' Builds two Crystal reports for one viewer. The category report goes in crv1 and is bound to
    ''' a table of the checked category codes. A general totals report goes in crv2 and receives the
    ''' same parameters but no category table.
    ''' </summary>
    Private Sub Imprimir_por_categoria()
        Dim oDataSetSJ_Listados_movimientos_periodos_totales_generales As DataSetSJ_Listados_movimientos_periodos_totales_generales
        Dim oDataRowCategorias As DataSetSJ_Listados_movimientos_periodos_totales_generales.CATEGORIASRow
        Dim oReporteCategoria As crSJ_Movimientos_periodo_totales_generales_categoria


        ' This check matters even when called from the print handler, which does not test the
        ' selection before dispatching.
        If lvCategorias.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        ' A new typed DataSet on each call, so the CATEGORIAS table holds only the codes checked
        ' at this moment.
        oDataSetSJ_Listados_movimientos_periodos_totales_generales = New DataSetSJ_Listados_movimientos_periodos_totales_generales

        For Each lvi As ListViewItem In lvCategorias.CheckedItems
            oDataRowCategorias = oDataSetSJ_Listados_movimientos_periodos_totales_generales.CATEGORIAS.NewCATEGORIASRow
            ' The code text from SubItems(1) is parsed to Integer before it is stored, so
            ' CATEGORIAS holds numeric codes rather than the list view's strings.
            oDataRowCategorias("CODIGO") = Integer.Parse(lvi.SubItems(1).Text)
            oDataSetSJ_Listados_movimientos_periodos_totales_generales.CATEGORIAS.AddCATEGORIASRow(oDataRowCategorias)
        Next


        oReporteCategoria = New crSJ_Movimientos_periodo_totales_generales_categoria
        ' Each report's first data source connection is pointed at the configured server, database
        ' and login before the report is refreshed or verified.
        oReporteCategoria.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
        oReporteCategoria.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        ' The in-memory CATEGORIAS table is bound before Refresh and VerifyDatabase, so the
        ' checked codes are in place when the report checks its data sources.
        oReporteCategoria.Database.Tables("CATEGORIAS").SetDataSource(oDataSetSJ_Listados_movimientos_periodos_totales_generales.Tables("CATEGORIAS"))
        oReporteCategoria.Refresh()
        oReporteCategoria.VerifyDatabase()
        ' Company name, address and CUIT come from oTABLA_CUIT for the current REGISTRO_CUIT.
        oReporteCategoria.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        oReporteCategoria.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        oReporteCategoria.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        oReporteCategoria.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
        ' The period goes in as separate year and month parameters, split from each text box by
        ' GetAnioPeriodo and GetMesPeriodo.
        oReporteCategoria.SetParameterValue("ANIO_DESDE", GetAnioPeriodo(txtPeriodo_desde.Text))
        oReporteCategoria.SetParameterValue("MES_DESDE", GetMesPeriodo(txtPeriodo_desde.Text))
        oReporteCategoria.SetParameterValue("ANIO_HASTA", GetAnioPeriodo(txtPeriodo_hasta.Text))
        oReporteCategoria.SetParameterValue("MES_HASTA", GetMesPeriodo(txtPeriodo_hasta.Text))
        frmSJ_ReportesViewerTotalesGenerales.crv1.ReportSource = oReporteCategoria


        ' The second report gets the same connection setup and parameters as the first, but no
        ' CATEGORIAS table is bound to it here.
        Dim oReporteCategoria2 As crSJ_Movimientos_periodo_totales_generales
        oReporteCategoria2 = New crSJ_Movimientos_periodo_totales_generales
        oReporteCategoria2.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
        oReporteCategoria2.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        oReporteCategoria2.Refresh()
        oReporteCategoria2.VerifyDatabase()
        oReporteCategoria2.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        oReporteCategoria2.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        oReporteCategoria2.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        oReporteCategoria2.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
        oReporteCategoria2.SetParameterValue("ANIO_DESDE", GetAnioPeriodo(txtPeriodo_desde.Text))
        oReporteCategoria2.SetParameterValue("MES_DESDE", GetMesPeriodo(txtPeriodo_desde.Text))
        oReporteCategoria2.SetParameterValue("ANIO_HASTA", GetAnioPeriodo(txtPeriodo_hasta.Text))
        oReporteCategoria2.SetParameterValue("MES_HASTA", GetMesPeriodo(txtPeriodo_hasta.Text))
        frmSJ_ReportesViewerTotalesGenerales.crv2.ReportSource = oReporteCategoria2

        ' The viewer caption joins this form's title and the tab caption, e.g. "<form title> -
        ' Agrupado por categoría".
        frmSJ_ReportesViewerTotalesGenerales.Text = Me.Text & " - " & tc.TabPages(tc.SelectedIndex).Text
        ' Modal: the wait cursor set earlier stays on this form until the viewer is closed, and
        ' only then is it reset.
        frmSJ_ReportesViewerTotalesGenerales.ShowDialog()

        Me.Cursor = Cursors.Default
    End Sub


#End Region

End Class
