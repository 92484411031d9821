' Builds the payroll-book listing for one liquidation period and shows it as a preview form, a
' Crystal Reports viewer or an e-mailed PDF. The listing has four layouts: ungrouped, or grouped
' by area, category or employment situation. The user enters a period in txtPeriodo, and CargarLV
' fills three checklists with the codes that actually occur in that liquidation. Preview copies
' the checked items into a separate form. Print and e-mail build a ReportDocument through the
' Crear* functions, which read the same period text, the checked codes and the
' MEMBRETE/PAGINA_INICIAL letterhead settings. Every action therefore depends on txtPeriodo
' holding a period that GetAnioPeriodo, GetMesPeriodo and GetLiquidacionPeriodo can split.
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient
Imports CrystalDecisions.Shared
Imports GalteMex
Imports Melrilia_Logger

''' <summary>
''' Throughout the form, tab index 0 is the ungrouped listing, 1 is by area (lvAreas), 2 is by
''' category (lvCategorias) and 3 is by situation (lvSituacion). Every Select Case on
''' tc.SelectedIndex relies on this mapping, so reordering the tabs means changing each of those
''' blocks.
''' </summary>
Public Class frmListados_movimientos_liquidacion_libro_sueldos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' MEMBRETE and PAGINA_INICIAL keep their values between actions. Until the letterhead dialog
    ''' has been confirmed once, they are False and 1.
    ''' </summary>
    Private MEMBRETE As Boolean
    Private PAGINA_INICIAL As Integer = 1

    ''' <summary>
    ''' The form is placed at the top-left corner and then maximized. The period is prefilled and
    ''' the lists loaded only when a year is active. Otherwise the box and all three lists stay
    ''' empty until the user enters a period.
    ''' </summary>
    Private Sub frmListadosMovimientosLibroSueldos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        Me.WindowState = FormWindowState.Maximized

        If SJ_ANIO_ACTIVADO <> 0 Then
            ' The active period is followed by the liquidation number padded to two digits, so
            ' liquidation 3 adds the suffix "-03".
            txtPeriodo.Text = SJ_PERIODO_ACTIVO() & "-" & Format(SJ_LIQUIDACION_ACTIVADO, "00")
            Call CargarLV()
        End If
    End Sub

    ''' <summary>
    ''' Runs three queries with identical filters: this REGISTRO_CUIT, year, month and liquidation,
    ''' and only receipts that have at least one concept row with TIPO &lt;= 7. GROUP BY turns the
    ''' receipts into one row per code and description, ordered by code. The area join also matches
    ''' REGISTRO_CUIT, while the category and situation joins match on code alone. Each list is
    ''' cleared before it is refilled, so repeated calls never duplicate entries.
    ''' </summary>
    Private Sub CargarLV()
        lvAreas.Items.Clear()
        lvCategorias.Items.Clear()
        lvSituacion.Items.Clear()

        Dim dtAreas As New DataTable
        Dim dtCategorias As New DataTable
        Dim dtSituaciones As New DataTable
        Dim bError As Boolean = False

        Me.Cursor = Cursors.WaitCursor
        Dim consulta As String = "SELECT SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA AS CODIGO, SJ_TABLA_AREAS.DESCRIPCION FROM SJ_LIQUIDACIONES_RECIBOS " & _
                           "INNER JOIN SJ_TABLA_AREAS " & _
                               "ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND " & _
                               "SJ_TABLA_AREAS.CODIGO = SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA " & _
                               "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = @ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = @MES AND " & _
                               "SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = @LIQUIDACION AND " & _
                               "EXISTS (SELECT * FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = SJ_LIQUIDACIONES_RECIBOS.MES AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 7) " & _
                               "GROUP BY SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA, SJ_TABLA_AREAS.DESCRIPCION ORDER BY SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA"

        ' The period text is parsed again for every query. CInt fails if the period parts are not
        ' numeric, which is why the LostFocus caller runs PeriodoOk first and the Load caller only
        ' runs when an active period exists.
        Using da As New SqlDataAdapter(consulta, CADENA_CONEXION_SQLSERVER)
            da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            da.SelectCommand.Parameters.AddWithValue("@ANIO", CInt(GetAnioPeriodo(txtPeriodo.Text)))
            da.SelectCommand.Parameters.AddWithValue("@MES", CInt(GetMesPeriodo(txtPeriodo.Text)))
            da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", CInt(GetLiquidacionPeriodo(txtPeriodo.Text)))
            da.Fill(dtAreas)
        End Using

        consulta = "SELECT SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA AS CODIGO, SJ_TABLA_CATEGORIAS.DESCRIPCION FROM SJ_LIQUIDACIONES_RECIBOS " & _
                           "INNER JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA " & _
                           "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = @ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = @MES AND " & _
                           "SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = @LIQUIDACION AND " & _
                           "EXISTS (SELECT * FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = SJ_LIQUIDACIONES_RECIBOS.MES AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 7) " & _
                           "GROUP BY SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA, SJ_TABLA_CATEGORIAS.DESCRIPCION ORDER BY SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA"

        Using da As New SqlDataAdapter(consulta, CADENA_CONEXION_SQLSERVER)
            da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            da.SelectCommand.Parameters.AddWithValue("@ANIO", CInt(GetAnioPeriodo(txtPeriodo.Text)))
            da.SelectCommand.Parameters.AddWithValue("@MES", CInt(GetMesPeriodo(txtPeriodo.Text)))
            da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", CInt(GetLiquidacionPeriodo(txtPeriodo.Text)))
            da.Fill(dtCategorias)
        End Using

        consulta = "SELECT SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION AS CODIGO, SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION FROM SJ_LIQUIDACIONES_RECIBOS " & _
                          "INNER JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION " & _
                           "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = @ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = @MES AND " & _
                           "SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = @LIQUIDACION AND " & _
                           "EXISTS (SELECT * FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = SJ_LIQUIDACIONES_RECIBOS.MES AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 7) " & _
                           "GROUP BY SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION, SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION ORDER BY SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION"

        Using da As New SqlDataAdapter(consulta, CADENA_CONEXION_SQLSERVER)
            da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            da.SelectCommand.Parameters.AddWithValue("@ANIO", CInt(GetAnioPeriodo(txtPeriodo.Text)))
            da.SelectCommand.Parameters.AddWithValue("@MES", CInt(GetMesPeriodo(txtPeriodo.Text)))
            da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", CInt(GetLiquidacionPeriodo(txtPeriodo.Text)))
            da.Fill(dtSituaciones)
        End Using

        Me.Cursor = Cursors.Default


        With dtAreas
            If Not bError Then
                For Each row As DataRow In .Rows
                    ' The item's own text stays empty. The code goes into SubItems(1) and the
                    ' description into SubItems(2), and the Crear* functions read the code back
                    ' from SubItems(1) when building the report filter.
                    Dim AelementoX As ListViewItem = lvAreas.Items.Add("")
                    AelementoX.SubItems.Add(row.Item("codigo").ToString)
                    AelementoX.SubItems.Add(row.Item("descripcion").ToString)
                    ' Every code starts checked, so by default the grouped listing includes
                    ' everything found in the period.
                    AelementoX.Checked = True
                Next
            End If

        End With

        With dtCategorias
            If Not bError Then
                For Each row As DataRow In .Rows
                    Dim AelementoX As ListViewItem = lvCategorias.Items.Add("")
                    AelementoX.SubItems.Add(row.Item("codigo").ToString)
                    AelementoX.SubItems.Add(row.Item("descripcion").ToString)
                    AelementoX.Checked = True
                Next
            End If
        End With
        With dtSituaciones
            If Not bError Then
                For Each row As DataRow In .Rows
                    Dim AelementoX As ListViewItem = lvSituacion.Items.Add("")
                    AelementoX.SubItems.Add(row.Item("codigo").ToString)
                    AelementoX.SubItems.Add(row.Item("descripcion").ToString)
                    AelementoX.Checked = True
                Next
            End If
        End With

    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    Private Sub SalirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        cmdSalir_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Validates the period first, then opens the preview form for the current tab. The ungrouped
    ''' preview receives only year, month and liquidation. The grouped previews also need at least
    ''' one checked item, which they receive in their own lv list.
    ''' </summary>
    Private Sub PantallaToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PantallaToolStripButton.Click
        If Not PeriodoOk(txtPeriodo.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPeriodo.Focus()
            Return
        End If

        Select Case tc.SelectedIndex
            Case 0
                ' The With block uses the form's default instance. Disposing it after the modal
                ' dialog closes makes the next access create a fresh form, so items copied into
                ' its lv list never pile up across previews.
                With frmListados_movimientos_liquidacion_libro_sueldos_pantalla_no_agrupado
                    .PARAMETRO_ANIO = GetAnioPeriodo(txtPeriodo.Text)
                    .PARAMETRO_MES = GetMesPeriodo(txtPeriodo.Text)
                    .PARAMETRO_LIQUIDACION = GetLiquidacionPeriodo(txtPeriodo.Text)
                    .ShowDialog()
                    .Dispose()
                End With
            Case 1
                'AGRUPADO POR AREA
                If lvAreas.CheckedItems.Count = 0 Then
                    MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return

                End If
                With frmListados_movimientos_liquidacion_libro_sueldos_pantalla_area
                    .PARAMETRO_ANIO = GetAnioPeriodo(txtPeriodo.Text)
                    .PARAMETRO_MES = GetMesPeriodo(txtPeriodo.Text)
                    .PARAMETRO_LIQUIDACION = GetLiquidacionPeriodo(txtPeriodo.Text)
                    For Each li As ListViewItem In lvAreas.CheckedItems
                        ' A ListViewItem can belong to only one ListView at a time, so each
                        ' checked item is cloned before it is added to the preview form's list.
                        ' The checklist on this form keeps its own items.
                        .lv.Items.Add(CType(li.Clone, ListViewItem))
                    Next
                    .ShowDialog()
                    .Dispose()
                End With
            Case 2
                If lvCategorias.CheckedItems.Count = 0 Then
                    MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return

                End If
                With frmListados_movimientos_liquidacion_libro_sueldos_pantalla_categoria
                    .PARAMETRO_ANIO = GetAnioPeriodo(txtPeriodo.Text)
                    .PARAMETRO_MES = GetMesPeriodo(txtPeriodo.Text)
                    .PARAMETRO_LIQUIDACION = GetLiquidacionPeriodo(txtPeriodo.Text)
                    For Each li As ListViewItem In lvCategorias.CheckedItems
                        .lv.Items.Add(CType(li.Clone, ListViewItem))
                    Next
                    .ShowDialog()
                    .Dispose()
                End With
            Case 3
                If lvSituacion.CheckedItems.Count = 0 Then
                    MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return

                End If
                With frmListados_movimientos_liquidacion_libro_sueldos_pantalla_situacion
                    .PARAMETRO_ANIO = GetAnioPeriodo(txtPeriodo.Text)
                    .PARAMETRO_MES = GetMesPeriodo(txtPeriodo.Text)
                    .PARAMETRO_LIQUIDACION = GetLiquidacionPeriodo(txtPeriodo.Text)
                    For Each li As ListViewItem In lvSituacion.CheckedItems
                        .lv.Items.Add(CType(li.Clone, ListViewItem))
                    Next
                    .ShowDialog()
                    .Dispose()
                End With
        End Select
    End Sub

    ''' <summary>
    ''' The ungrouped tab (index 0) has no checklist, so the button does nothing there.
    ''' </summary>
    Private Sub SeleccionarTodoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SeleccionarTodoToolStripButton.Click
        Select Case tc.SelectedIndex
            Case 1
                For Each Li As ListViewItem In lvAreas.Items
                    Li.Checked = True
                Next
            Case 2
                For Each Li As ListViewItem In lvCategorias.Items
                    Li.Checked = True
                Next
            Case 3
                For Each Li As ListViewItem In lvSituacion.Items
                    Li.Checked = True
                Next
        End Select
    End Sub

    ''' <summary>
    ''' Prints in three steps: the period is validated, the letterhead dialog sets MEMBRETE and
    ''' PAGINA_INICIAL, and the routine for the current tab builds the report and shows it.
    ''' Cancelling the dialog leaves the previous letterhead settings unchanged and prints nothing.
    ''' </summary>
    Private Sub ImpresoraToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImpresoraToolStripButton.Click
        If Not PeriodoOk(txtPeriodo.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPeriodo.Focus()
            Return
        End If

        Dim bCancelado As Boolean
        With frmListados_movimientos_liquidacion_libro_sueldos_mebrete
            .ShowDialog()
            If Not .cancelado Then
                If .opConMembrete.Checked Then
                    MEMBRETE = True
                    ' The starting page number is read from the dialog's text box, so a
                    ' non-numeric entry makes Integer.Parse throw a FormatException here.
                    PAGINA_INICIAL = Integer.Parse(.txtNumero.Text)
                Else
                    MEMBRETE = False
                    PAGINA_INICIAL = 1
                End If
                bCancelado = False
            Else
                bCancelado = True
            End If
            ' The cancel result is saved in bCancelado before Dispose, so the decision to go on
            ' can be made after the dialog is gone.
            .Dispose()
        End With
        If bCancelado Then
            Exit Sub
        End If

        Select Case tc.SelectedIndex
            Case 0
                Call Imprimir_no_agrupado()
            Case 1
                Call Imprimir_por_area()
            Case 2
                Call Imprimir_por_categoria()
            Case 3
                Call Imprimir_por_situacion_revista()

        End Select
    End Sub

    ''' <summary>
    ''' No selection check is needed here, because the ungrouped report has no checklist. The viewer
    ''' is shown modeless and keeps the report as its ReportSource, so the document is not disposed
    ''' here.
    ''' </summary>
    Private Sub Imprimir_no_agrupado()
        Me.Cursor = Cursors.WaitCursor
        Dim cr As ReportDocument
        cr = CrearReportDocumentNoAgrupado()
        frmReportesViewer.crv.ReportSource = cr
        ' The viewer caption joins this form's title and the tab text, for example "<form title> -
        ' <tab title>".
        frmReportesViewer.Text = Me.Text & " - " & tc.TabPages(tc.SelectedIndex).Text
        frmReportesViewer.Show()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Builds the ungrouped Crystal report. The main report and the CONCEPTOS subreport each get
    ''' the configured server, database and login. Then the report is refreshed and verified, and
    ''' only after that are its parameters filled. The e-mail path reuses this function, so the
    ''' print and PDF outputs stay the same.
    ''' </summary>
    Private Function CrearReportDocumentNoAgrupado() As ReportDocument
        Dim cr As New crLibro_sueldos_liquidacion_no_agrupado

        cr.DataSourceConnections(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
        cr.DataSourceConnections(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)

        ' The subreport has its own data source connection, so it must be redirected separately
        ' from the main report.
        cr.Subreports("CONCEPTOS").DataSourceConnections(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
        cr.Subreports("CONCEPTOS").DataSourceConnections(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)

        cr.Refresh()
        cr.VerifyDatabase()

        ' These parameter names must match the parameter fields defined in the report. The company
        ' name, address, CUIT and book title are looked up from oTABLA_CUIT on every call, so they
        ' follow the selected REGISTRO_CUIT.
        cr.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        cr.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        cr.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        cr.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
        cr.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
        cr.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
        cr.SetParameterValue("LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
        ' All four report builders pass IMPRIMIR_TOTAL_MES as True.
        cr.SetParameterValue("IMPRIMIR_TOTAL_MES", True)
        cr.SetParameterValue("MEMBRETE", MEMBRETE)
        cr.SetParameterValue("PAGINA_INICIAL", PAGINA_INICIAL)
        cr.SetParameterValue("TITULO_LIBRO_SUELDOS", oTABLA_CUIT.SELECT_TITULO_LIBRO_SUELDOS(REGISTRO_CUIT))
        cr.SetParameterValue("NOMBRE_SOFTWARE", Windows.Forms.Application.ProductName)

        ' The page orientation comes from the company's payroll-book format setting: Vertical
        ' prints portrait, and any other value prints landscape.
        If oTABLA_CUIT.SELECT_SJ_TIPO_FORMATO_LIBRO_SUELDOS(REGISTRO_CUIT) = SJ_TiposFormatoLibroSueldosENUM.Vertical Then
            cr.PrintOptions.PaperOrientation = PaperOrientation.Portrait
        Else
            cr.PrintOptions.PaperOrientation = PaperOrientation.Landscape
        End If

        Return cr
    End Function

    ''' <summary>
    ''' The checked-items check is repeated here because the print path does not go through the
    ''' preview button's validation.
    ''' </summary>
    Private Sub Imprimir_por_area()
        If lvAreas.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        Me.Cursor = Cursors.WaitCursor
        Dim cr As ReportDocument
        cr = CrearReportDocumentPorArea()
        frmReportesViewer.crv.ReportSource = cr
        frmReportesViewer.Text = Me.Text & " - " & tc.TabPages(tc.SelectedIndex).Text
        frmReportesViewer.Show()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Copies the code of each checked area into the AREAS table of an in-memory typed dataset,
    ''' then hands that table to the report's AREAS table. The report reads this table alongside its
    ''' database tables, so only the checked areas appear.
    ''' </summary>
    Private Function CrearReportDocumentPorArea() As ReportDocument
        Dim dsTabla As New DataSetSJ_Listados_movimientos_libro_sueldos
        For Each li As ListViewItem In lvAreas.CheckedItems
            Dim ner As DataSetSJ_Listados_movimientos_libro_sueldos.AREASRow
            ner = dsTabla.AREAS.NewAREASRow()
            ' Codes are parsed as Int16, so a code outside the range -32768 to 32767, or a
            ' non-numeric code, throws here.
            ner.CODIGO = Int16.Parse(li.SubItems(1).Text)
            dsTabla.AREAS.AddAREASRow(ner)
        Next
        Dim cr As New crLibro_sueldos_liquidacion_agrupado_area
        If oTABLA_CUIT.SELECT_SJ_TIPO_FORMATO_LIBRO_SUELDOS(REGISTRO_CUIT) = SJ_TiposFormatoLibroSueldosENUM.Vertical Then
            cr.PrintOptions.PaperOrientation = PaperOrientation.Portrait
        Else
            cr.PrintOptions.PaperOrientation = PaperOrientation.Landscape
        End If
        cr.DataSourceConnections(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
        cr.DataSourceConnections(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)

        ' SetDataSource replaces the report's AREAS table with the in-memory rows, while the other
        ' tables keep reading through the SQL Server connection set above.
        cr.Database.Tables("AREAS").SetDataSource(dsTabla.AREAS)

        cr.Refresh()
        cr.VerifyDatabase()

        cr.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        cr.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        cr.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        cr.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
        cr.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
        cr.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
        cr.SetParameterValue("LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
        cr.SetParameterValue("IMPRIMIR_TOTAL_MES", True)
        cr.SetParameterValue("MEMBRETE", MEMBRETE)
        cr.SetParameterValue("PAGINA_INICIAL", PAGINA_INICIAL)
        cr.SetParameterValue("TITULO_LIBRO_SUELDOS", oTABLA_CUIT.SELECT_TITULO_LIBRO_SUELDOS(REGISTRO_CUIT))
        cr.SetParameterValue("NOMBRE_SOFTWARE", Windows.Forms.Application.ProductName)
        If oTABLA_CUIT.SELECT_SJ_TIPO_FORMATO_LIBRO_SUELDOS(REGISTRO_CUIT) = SJ_TiposFormatoLibroSueldosENUM.Vertical Then
            cr.PrintOptions.PaperOrientation = PaperOrientation.Portrait
        Else
            cr.PrintOptions.PaperOrientation = PaperOrientation.Landscape
        End If
        Return cr
    End Function

    ''' <summary>
    ''' Works the same way as the area routine, using the category checklist and report.
    ''' </summary>
    Private Sub Imprimir_por_categoria()
        If lvCategorias.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        Me.Cursor = Cursors.WaitCursor
        Dim cr As ReportDocument
        cr = CrearReportDocumentPorCategoria()
        frmReportesViewer.crv.ReportSource = cr
        frmReportesViewer.Text = Me.Text & " - " & tc.TabPages(tc.SelectedIndex).Text
        frmReportesViewer.Show()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same pattern as the area builder: the checked category codes go into the dataset's
    ''' CATEGORIAS table, which feeds the report table of the same name.
    ''' </summary>
    Private Function CrearReportDocumentPorCategoria() As ReportDocument
        Dim dsTabla As New DataSetSJ_Listados_movimientos_libro_sueldos
        For Each li As ListViewItem In lvCategorias.CheckedItems
            Dim ner As DataSetSJ_Listados_movimientos_libro_sueldos.CATEGORIASRow
            ner = dsTabla.CATEGORIAS.NewCATEGORIASRow()
            ner.CODIGO = Int16.Parse(li.SubItems(1).Text)
            dsTabla.CATEGORIAS.AddCATEGORIASRow(ner)
        Next
        Dim cr As New crLibro_sueldos_liquidacion_agrupado_categoria
        If oTABLA_CUIT.SELECT_SJ_TIPO_FORMATO_LIBRO_SUELDOS(REGISTRO_CUIT) = SJ_TiposFormatoLibroSueldosENUM.Vertical Then
            cr.PrintOptions.PaperOrientation = PaperOrientation.Portrait
        Else
            cr.PrintOptions.PaperOrientation = PaperOrientation.Landscape
        End If
        cr.DataSourceConnections(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
        cr.DataSourceConnections(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)

        cr.Database.Tables("CATEGORIAS").SetDataSource(dsTabla.CATEGORIAS)

        cr.Refresh()
        cr.VerifyDatabase()

        cr.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        cr.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        cr.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        cr.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
        cr.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
        cr.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
        cr.SetParameterValue("LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
        cr.SetParameterValue("IMPRIMIR_TOTAL_MES", True)
        cr.SetParameterValue("MEMBRETE", MEMBRETE)
        cr.SetParameterValue("PAGINA_INICIAL", PAGINA_INICIAL)
        cr.SetParameterValue("TITULO_LIBRO_SUELDOS", oTABLA_CUIT.SELECT_TITULO_LIBRO_SUELDOS(REGISTRO_CUIT))
        cr.SetParameterValue("NOMBRE_SOFTWARE", Windows.Forms.Application.ProductName)
        If oTABLA_CUIT.SELECT_SJ_TIPO_FORMATO_LIBRO_SUELDOS(REGISTRO_CUIT) = SJ_TiposFormatoLibroSueldosENUM.Vertical Then
            cr.PrintOptions.PaperOrientation = PaperOrientation.Portrait
        Else
            cr.PrintOptions.PaperOrientation = PaperOrientation.Landscape
        End If
        Return cr
    End Function

    ''' <summary>
    ''' Works the same way as the area routine, using the situation checklist and report.
    ''' </summary>
    Private Sub Imprimir_por_situacion_revista()
        If lvSituacion.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        Me.Cursor = Cursors.WaitCursor
        Dim cr As ReportDocument
        cr = CrearReportDocumentPorSituacion()
        frmReportesViewer.crv.ReportSource = cr
        frmReportesViewer.Text = Me.Text & " - " & tc.TabPages(tc.SelectedIndex).Text
        frmReportesViewer.Show()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same pattern as the area builder, using the SITUACIONES_REVISTA table for the checked
    ''' situation codes.
    ''' </summary>
    Private Function CrearReportDocumentPorSituacion() As ReportDocument
        Dim dsTabla As New DataSetSJ_Listados_movimientos_libro_sueldos
        For Each li As ListViewItem In lvSituacion.CheckedItems
            Dim ner As DataSetSJ_Listados_movimientos_libro_sueldos.SITUACIONES_REVISTARow
            ner = dsTabla.SITUACIONES_REVISTA.NewSITUACIONES_REVISTARow()
            ner.CODIGO = Int16.Parse(li.SubItems(1).Text)
            dsTabla.SITUACIONES_REVISTA.AddSITUACIONES_REVISTARow(ner)
        Next
        Dim cr As New crLibro_sueldos_liquidacion_agrupado_situacion
        If oTABLA_CUIT.SELECT_SJ_TIPO_FORMATO_LIBRO_SUELDOS(REGISTRO_CUIT) = SJ_TiposFormatoLibroSueldosENUM.Vertical Then
            cr.PrintOptions.PaperOrientation = PaperOrientation.Portrait
        Else
            cr.PrintOptions.PaperOrientation = PaperOrientation.Landscape
        End If
        cr.DataSourceConnections(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
        cr.DataSourceConnections(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)

        cr.Database.Tables("SITUACIONES_REVISTA").SetDataSource(dsTabla.SITUACIONES_REVISTA)

        cr.Refresh()
        cr.VerifyDatabase()

        cr.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        cr.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        cr.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        cr.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
        cr.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
        cr.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
        cr.SetParameterValue("LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
        cr.SetParameterValue("IMPRIMIR_TOTAL_MES", True)
        cr.SetParameterValue("MEMBRETE", MEMBRETE)
        cr.SetParameterValue("PAGINA_INICIAL", PAGINA_INICIAL)
        cr.SetParameterValue("TITULO_LIBRO_SUELDOS", oTABLA_CUIT.SELECT_TITULO_LIBRO_SUELDOS(REGISTRO_CUIT))
        cr.SetParameterValue("NOMBRE_SOFTWARE", Windows.Forms.Application.ProductName)
        If oTABLA_CUIT.SELECT_SJ_TIPO_FORMATO_LIBRO_SUELDOS(REGISTRO_CUIT) = SJ_TiposFormatoLibroSueldosENUM.Vertical Then
            cr.PrintOptions.PaperOrientation = PaperOrientation.Portrait
        Else
            cr.PrintOptions.PaperOrientation = PaperOrientation.Landscape
        End If
        Return cr
    End Function

    ''' <summary>
    ''' Mirrors the select-all button. The ungrouped tab has no list, so it does nothing there.
    ''' </summary>
    Private Sub DeseleccionarTodoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeseleccionarTodoToolStripButton.Click
        Select Case tc.SelectedIndex
            Case 1
                For Each Li As ListViewItem In lvAreas.Items
                    Li.Checked = False
                Next
            Case 2
                For Each Li As ListViewItem In lvCategorias.Items
                    Li.Checked = False
                Next
            Case 3
                For Each Li As ListViewItem In lvSituacion.Items
                    Li.Checked = False
                Next
        End Select
    End Sub

    ''' <summary>
    ''' An empty result means the search was closed without choosing a period, and the current text
    ''' is kept. Focusing the box before SendTab means that, when focus leaves it, LostFocus reloads
    ''' the lists for the new period.
    ''' </summary>
    Private Sub cmdBuscarPeriodo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarPeriodo.Click
        Dim s As String = oSJ_Buscar_periodo.Buscar(True, True)
        If s <> "" Then
            txtPeriodo.Text = s
            txtPeriodo.Focus()
            SendTab()
        End If

    End Sub

    ''' <summary>
    ''' Selecting all the text when the box gets focus means typing replaces the whole period
    ''' instead of adding to it.
    ''' </summary>
    Private Sub txtPeriodo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo.GotFocus
        txtPeriodo.SelectAll()
    End Sub

    ''' <summary>
    ''' F3 in the period box opens the same period search as the button.
    ''' </summary>
    Private Sub txtPeriodo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPeriodo.KeyDown
        If e.KeyCode = Keys.F3 Then
            Call cmdBuscarPeriodo_Click(sender, e)
        End If

    End Sub

    Private Sub txtPeriodo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPeriodo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' The lists are cleared on every exit from the box, but only refilled when the period is
    ''' valid. An invalid period therefore leaves all three lists empty, and the grouped print and
    ''' preview then stop at the "Seleccione el contenido." message.
    ''' </summary>
    Private Sub txtPeriodo_LostFocus1(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo.LostFocus
        lvAreas.Items.Clear()
        lvCategorias.Items.Clear()
        lvSituacion.Items.Clear()

        If PeriodoOk(txtPeriodo.Text) Then
            Call CargarLV()
        End If

    End Sub

    Private Sub SalirToolStripButton_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Exports the given report to a PDF under PATH_MIS_DOCUMENTOS, lets the user edit the
    ''' recipients, subject and body, and sends the PDF as an attachment. It returns False if the
    ''' export fails or the mail dialog is cancelled. When it gets as far as sending, it returns
    ''' True, because a send error is reported through MostrarExepcion and not through the result.
    ''' </summary>
    Private Function EnviarMAIL(ByVal cr As ReportDocument) As Boolean
        ProcesoToolStripStatusLabel2.Text = "Creando el reporte..."

        Dim bCancelado As Boolean
        Me.Cursor = Cursors.WaitCursor

        Dim bProcesado As Boolean = True
        Dim nombre_archivo As String = ""

        ' The file name holds only the year (four digits) and month (two digits); month 4 becomes
        ' "04". Different liquidations or groupings of the same month therefore write to the same
        ' file and overwrite the earlier export.
        nombre_archivo = PATH_MIS_DOCUMENTOS & "\" & "LIBRO_DE_SUELDOS_" & Format(GetAnioPeriodo(txtPeriodo.Text), "0000") & "-" & Format(GetMesPeriodo(txtPeriodo.Text), "00") & ".pdf"

        Dim diskOpts As New DiskFileDestinationOptions()
        Dim formatOpts As New PdfRtfWordFormatOptions()
        diskOpts.DiskFileName = nombre_archivo
        ' The export settings are kept on the report itself, so the single Export call below
        ' writes a PDF to disk at nombre_archivo.
        With cr.ExportOptions
            .ExportDestinationType = ExportDestinationType.DiskFile
            .ExportFormatType = ExportFormatType.PortableDocFormat
            .DestinationOptions = diskOpts
            .FormatOptions = formatOpts
        End With

        Me.Cursor = Cursors.WaitCursor
        ProcesoToolStripStatusLabel2.Text = ""
        ProcesoToolStripStatusLabel2.Text = "Exportando a PDF..."
        Me.Cursor = Cursors.WaitCursor
        Try
            cr.Export()
        Catch ex As Exception
            bProcesado = False
            MostrarExepcion("No se pudo generar el archivo PDF.", "EnviarEnFormatoPDF en Libro de sueldos del menú Listados.", ex, "")
        End Try
        Me.Cursor = Cursors.Default
        ProcesoToolStripStatusLabel2.Text = ""

        ' If the export failed, the mail dialog is never shown.
        If Not bProcesado Then
            Return False
        End If

        Dim envia_mail_a As String = ""
        Dim envia_mail_asunto As String = ""
        Dim envia_mail_mensaje As String = ""

        ' The recipients are prefilled with the last address saved in oTABLA_CUIT.MAIL_DESTINO.
        ' The subject combines the period text with the liquidation description, and the body
        ' starts as a copy of the subject.
        With frmSendMail
            .txtDestinos.Text = oTABLA_CUIT.MAIL_DESTINO
            .txtSubject.Text = "Adjunto archivos libro de sueldo correspondientes al período " & txtPeriodo.Text & " " & oSJ_LIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))
            .txtBody.Text = .txtSubject.Text
            .ShowDialog()
            If Not .cancelado Then
                envia_mail_a = .txtDestinos.Text
                envia_mail_asunto = .txtSubject.Text
                ' A fixed signature line is appended after the dialog closes, so the user never
                ' sees it in the editable body.
                envia_mail_mensaje = .txtBody.Text & vbCrLf & vbCrLf & "Enviado desde SM de Melrilia Software (c)"
                bCancelado = False
            Else
                bCancelado = True
            End If
            .Dispose()
        End With

        If bCancelado Then
            Return False
        End If

        ProcesoToolStripStatusLabel2.Text = "Enviando e-mail..."
        Me.Cursor = Cursors.WaitCursor
        Try
            ' The SMTP user, password, host, port, SSL flag and sender address are read from
            ' oPARAMETROS at send time. The sender's display name is the company name, and the
            ' exported PDF is the only attachment.
            SEND_MAIL(oPARAMETROS.SELECT_SMTP_USUARIO,
                            oPARAMETROS.SELECT_SMTP_PASSWORD,
                            oPARAMETROS.SELECT_SMTP_HOST,
                            oPARAMETROS.SELECT_SMTP_PUERTO,
                            oPARAMETROS.SELECT_SMTP_ENABLE_SSL,
                            envia_mail_a,
                            oPARAMETROS.SELECT_SMTP_EMAIL,
                            oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT),
                            envia_mail_asunto,
                            envia_mail_mensaje,
                            {nombre_archivo})

            ' The recipients are saved as the next default only after SEND_MAIL returns without an
            ' exception.
            oTABLA_CUIT.MAIL_DESTINO = envia_mail_a

            MessageBox.Show("Los archivos han sido enviados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MostrarExepcion("No se pudo entregar el e-mail.", "EnviarEnFormatoPDF en ListadosMovimientosVentasLibroIVA.", ex, "")
        End Try

        ProcesoToolStripStatusLabel2.Text = ""

        Me.Cursor = Cursors.Default

        Return True
    End Function

    ''' <summary>
    ''' Unlike printing and on-screen preview, this path doesn't check the period or the checked
    ''' items and doesn't show the letterhead dialog. It uses the MEMBRETE and PAGINA_INICIAL from
    ''' the last print, or False and 1 if nothing has been printed yet.
    ''' </summary>
    Private Sub EnviarEnFormatoPDFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EnviarEnFormatoPDFToolStripMenuItem.Click
        ' Each Using disposes the report once EnviarMAIL returns. By then the PDF has been written
        ' and either sent or abandoned, so nothing still needs the document.
        Select Case tc.SelectedIndex
            Case 0 ' No agrupado
                Using cr As ReportDocument = CrearReportDocumentNoAgrupado()
                    EnviarMAIL(cr)
                End Using

            Case 1 'Agrupado por área
                Using cr As ReportDocument = CrearReportDocumentPorArea()
                    EnviarMAIL(cr)
                End Using

            Case 2 ' agrupado por categoría
                Using cr As ReportDocument = CrearReportDocumentPorCategoria()
                    EnviarMAIL(cr)
                End Using

            Case 3 'Agrupado por situación de revista
                Using cr As ReportDocument = CrearReportDocumentPorSituacion()
                    EnviarMAIL(cr)
                End Using

        End Select

    End Sub
End Class
