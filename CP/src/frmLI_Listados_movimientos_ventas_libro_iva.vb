' Builds the monthly sales VAT book for the company selected by REGISTRO_CUIT and offers it in
' several forms: an on-screen grid with column totals, a pair of Crystal Reports (detailed and
' summary) shown in a viewer, an Excel workbook saved to disk, and PDF or XLSX files sent by
' e-mail. Every path first checks the period text with PeriodoOk and then reads the month and year
' from it. The grid and the Excel export both run the query text from SQL() with their own WHERE
' and ORDER BY appended. The reports are built by CrearReporteDetallado and CrearReporteResumido
' and get their data through their own database connections and the parameters they receive. The
' dt table and periodo_mostrado together record which period the grid currently shows, and leaving
' the period box with different text empties the grid rows.
Imports CrystalDecisions.CrystalReports.Engine
Imports System.IO
Imports CrystalDecisions.Shared
Imports GalteMex
Imports GalteMex.Module1
Imports GalteMex.LI_Module1
Imports GalteMex.mLI_TIPOS
Imports GalteMex.mSJ_TIPOS
Imports Melrilia_Logger.Module1

Public Class frmLI_Listados_movimientos_ventas_libro_iva

    ''' <summary>
    ''' Rows of the last on-screen query, bound to dg as its DataSource. It is emptied rather than
    ''' replaced on each new query or period change, so the grid stays bound to this same object.
    ''' </summary>
    Private dt As New DataTable
    Private BrowseFolders As New System.Windows.Forms.FolderBrowserDialog
    ''' <summary>
    ''' Reused by every Excel button click; its filter, default extension, file name and starting
    ''' folder are set again before each ShowDialog.
    ''' </summary>
    Private SaveDlg As New SaveFileDialog
    ''' <summary>
    ''' Period text whose rows are loaded in dt. It is set only after a completed query and compared
    ''' in txtPeriodo_LostFocus. It starts empty, so before the first query any non-empty period
    ''' text differs from it.
    ''' </summary>
    Private periodo_mostrado As String = ""

    ''' <summary>
    ''' Opens maximized and pre-fills the period box with the active period when LI_PERIODO_ACTIVO
    ''' returns a non-empty value; otherwise the box keeps its designer text.
    ''' </summary>
    Private Sub frmListados_movimientos_ventas_libro_iva_resumen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.WindowState = FormWindowState.Maximized

        Me.Width = 1113
        Me.Height = 580

        If LI_PERIODO_ACTIVO() <> "" Then
            txtPeriodo.Text = LI_PERIODO_ACTIVO()
        End If

    End Sub

    ''' <summary>
    ''' Loads the grid and totals for the typed period. Nothing is queried if PeriodoOk rejects the
    ''' text; focus goes back to the period box instead.
    ''' </summary>
    Private Sub PantallaToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PantallaToolStripButton.Click

        If Not PeriodoOk(txtPeriodo.Text) Then

            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPeriodo.Focus()
            Exit Sub

        End If

        '---------------------------------------------------------
        'Cargo informacion del reporte e imprimo
        dt.Rows.Clear()
        ' The connection is opened and disposed within the Using blocks. The adapter fills dt,
        ' which was emptied just before, so rows from a previous query do not remain.
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            cn.Open()

            ' The period text is read by position: characters 3 to 6 are the year and 0 to 1 the
            ' month, so a text such as 03/2024 gives @ANIO 2024 and @MES 03. Rows are ordered by
            ' date, then NUMERO1, comprobante type and NUMERO2, which is the order the grid shows.
            Using da As New SqlClient.SqlDataAdapter(SQL() & " WHERE LI_VENTAS_FACTURAS.REGISTRO_CUIT = @REGISTRO_CUIT AND YEAR(LI_VENTAS_FACTURAS.FECHA)= @ANIO AND MONTH(LI_VENTAS_FACTURAS.FECHA) = @MES ORDER BY LI_VENTAS_FACTURAS.FECHA, LI_VENTAS_FACTURAS.NUMERO1, LI_VENTAS_FACTURAS.TIPO_COMPROBANTE, LI_VENTAS_FACTURAS.NUMERO2", cn)

                ' REGISTRO_CUIT limits the rows to the selected company; the reports receive the
                ' same value as their REGISTRO_CUIT parameter.
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                da.SelectCommand.Parameters.AddWithValue("@ANIO", txtPeriodo.Text.Substring(3, 4))
                da.SelectCommand.Parameters.AddWithValue("@MES", txtPeriodo.Text.Substring(0, 2))
                da.Fill(dt)

            End Using

        End Using

        ' With AutoGenerateColumns off, only the designer's columns appear, and the many extra
        ' columns that SELECT * returns are not added to the grid.
        dg.AutoGenerateColumns = False

        dg.DataSource = dt

        ' The wait cursor is set after the query has already run, so it covers only the totaling
        ' below.
        Me.Cursor = Cursors.WaitCursor

        Dim IMPORTE_GRAVADO As Decimal
        Dim IMPORTE_EXENTO As Decimal
        Dim IMPORTE_IVA As Decimal
        Dim IMPORTE_NO_GRAVADO As Decimal
        Dim IMPORTE_PERCEPCION_IVA As Decimal
        Dim IMPORTE_PERCEPCION_IIBB As Decimal
        Dim monto_percepcion_municipal As Decimal
        Dim monto_percepcion_nacional As Decimal
        Dim importe_impuestos_internos As Decimal
        Dim monto_otros_tributos As Decimal
        Dim IMPORTE_TOTAL As Decimal

        IMPORTE_GRAVADO = 0
        IMPORTE_EXENTO = 0
        IMPORTE_IVA = 0
        IMPORTE_NO_GRAVADO = 0
        IMPORTE_PERCEPCION_IVA = 0
        IMPORTE_PERCEPCION_IIBB = 0
        monto_percepcion_municipal = 0
        monto_percepcion_nacional = 0
        importe_impuestos_internos = 0
        monto_otros_tributos = 0
        IMPORTE_TOTAL = 0

        ' Sums each amount over rows whose anulado flag is false. The monto_ columns are already
        ' zero for cancelled rows in SQL(). However, importe_impuestos_internos is the raw column
        ' from SELECT *, so for that total only this check keeps cancelled documents out. Example:
        ' a valid invoice with gravado 100 and a cancelled one with gravado 50 give a gravado
        ' total of 100.
        For Each row As DataRow In dt.Rows

            If Not CBool(row.Item("anulado")) Then

                IMPORTE_GRAVADO = IMPORTE_GRAVADO + CDec(row.Item("monto_gravado"))
                IMPORTE_EXENTO = IMPORTE_EXENTO + CDec(row.Item("monto_exento"))
                IMPORTE_IVA = IMPORTE_IVA + CDec(row.Item("monto_iva"))
                IMPORTE_NO_GRAVADO = IMPORTE_NO_GRAVADO + CDec(row.Item("monto_no_gravado"))
                IMPORTE_PERCEPCION_IVA = IMPORTE_PERCEPCION_IVA + CDec(row.Item("monto_percepcion_iva"))
                IMPORTE_PERCEPCION_IIBB = IMPORTE_PERCEPCION_IIBB + CDec(row.Item("monto_percepcion_iibb"))
                monto_percepcion_municipal = monto_percepcion_municipal + CDec(row.Item("monto_percepcion_municipal"))
                monto_percepcion_nacional = monto_percepcion_nacional + CDec(row.Item("monto_percepcion_nacional"))
                importe_impuestos_internos = importe_impuestos_internos + CDec(row.Item("importe_impuestos_internos"))
                monto_otros_tributos = monto_otros_tributos + CDec(row.Item("MONTO_OTROS_TRIBUTOS"))
                IMPORTE_TOTAL = IMPORTE_TOTAL + CDec(row.Item("monto_total"))

            End If

        Next

        ' Each total is shown with two decimals and thousands grouping. In a culture with comma
        ' grouping and a dot for decimals, 1234567.5 is shown as 1,234,567.50 and zero as 0.00.
        txtImporte_gravado.Text = Format(IMPORTE_GRAVADO, "#,###,##0.00")
        txtImporte_exento.Text = Format(IMPORTE_EXENTO, "#,###,##0.00")
        txtImporte_iva.Text = Format(IMPORTE_IVA, "#,###,##0.00")
        txtImporte_no_gravado.Text = Format(IMPORTE_NO_GRAVADO, "#,###,##0.00")
        txtImporte_percepcion_iva.Text = Format(IMPORTE_PERCEPCION_IVA, "#,###,##0.00")
        txtImporte_percepcion_iibb.Text = Format(IMPORTE_PERCEPCION_IIBB, "#,###,##0.00")
        txtImporte_percepcion_municipal.Text = Format(monto_percepcion_municipal, "#,###,##0.00")
        txtImporte_percepcion_nacional.Text = Format(monto_percepcion_nacional, "#,###,##0.00")
        txtImporte_impuestos_internos.Text = Format(importe_impuestos_internos, "#,###,##0.00")
        txtImporte_otros_no_gravados.Text = Format(monto_otros_tributos, "#,###,##0.00")
        txtImporte_total.Text = Format(IMPORTE_TOTAL, "#,###,##0.00")

        ' Counts grid rows, cancelled documents included, since the grid lists every row dt holds.
        RegistrosToolStripStatusLabel.Text = "REGISTROS: " & dg.Rows.Count

        Me.Cursor = Cursors.Default

        ' Recorded last, after the totals are shown, so LostFocus treats the grid as current only
        ' for the period that was actually loaded.
        periodo_mostrado = txtPeriodo.Text

    End Sub

    ''' <summary>
    ''' Selecting all text on focus lets the user type a new period over the old one.
    ''' </summary>
    Private Sub txtPeriodo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo.GotFocus

        txtPeriodo.SelectAll()

    End Sub

    ''' <summary>
    ''' Each key press goes through the shared KeyPressed helper with KeyPressedEnum.Entero before
    ''' it reaches the box.
    ''' </summary>
    Private Sub txtPeriodo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPeriodo.KeyPress

        KeyPressed(e, KeyPressedEnum.Entero)

    End Sub

    ''' <summary>
    ''' Leaving the box with text other than the loaded period empties dt, so the bound grid does
    ''' not show rows of one period under the text of another.
    ''' </summary>
    Private Sub txtPeriodo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo.LostFocus

        If txtPeriodo.Text <> periodo_mostrado Then
            dt.Rows.Clear()
        End If

    End Sub

    ''' <summary>
    ''' Builds the detailed report for the company's book format returned by
    ''' SELECT_LI_TIPO_FORMATO_LIBRO_IVA, either GENERAL or COOPERATIVAS. Any other format value
    ''' leaves reporte as Nothing, and Nothing is returned. membrete and numero_pagina pass straight
    ''' into the IMPRIMIR_MEMBRETE and PAGINA parameters.
    ''' </summary>
    Private Function CrearReporteDetallado(ByVal membrete As Boolean, ByVal numero_pagina As Integer) As ReportDocument

        Dim reporte As ReportDocument = Nothing

        Select Case oTABLA_CUIT.SELECT_LI_TIPO_FORMATO_LIBRO_IVA(REGISTRO_CUIT)

            Case LI_TiposformatoLibroIVAENUM.GENERAL

                reporte = New crLI_Listados_movimientos_ventas_libro_iva_general
                ' The connection and logon are set on the report's first data source before
                ' VerifyDatabase. This makes the report run against the server, database and
                ' credentials from the program settings instead of those stored in the report
                ' file.
                reporte.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
                reporte.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
                reporte.VerifyDatabase()
                ' Parameter names passed to SetParameterValue must match those defined in the
                ' report class exactly.
                reporte.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
                reporte.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
                reporte.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
                ' In this format, address, locality and province name are joined with nothing
                ' between them; the COOPERATIVAS detailed report puts " - " between them.
                reporte.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT) & oTABLA_CUIT.SELECT_LOCALIDAD(REGISTRO_CUIT) & oTIPOS_PROVINCIAS.SELECT_NOMBRE(oTABLA_CUIT.SELECT_CODIGO_PROVINCIA(REGISTRO_CUIT)))
                reporte.SetParameterValue("ACTIVIDAD_EMPRESA", oTABLA_CUIT.SELECT_ACTIVIDAD(REGISTRO_CUIT))
                reporte.SetParameterValue("NUMERO_INSCRIPCION_RPC_EMPRESA", oTABLA_CUIT.SELECT_NUMERO_INSCRIPCION_RPC(REGISTRO_CUIT))
                ' Natural persons get a LIBRO IVA VENTAS title and every other person type gets a
                ' SUBDIARIO IVA VENTAS title. For month 3 of 2024, the month part is the
                ' upper-cased description from oTIPOS_MES followed by DE 2024. Format with 0000
                ' pads a shorter year to four digits.
                If oTABLA_CUIT.SELECT_TIPO_PERSONA(REGISTRO_CUIT) = LI_TiposPersonaEnum.Fisica Then
                    reporte.SetParameterValue("TITULO1", "LIBRO IVA VENTAS MES DE: " & oTIPOS_MES.SELECT_DESCRIPCION(GetMesPeriodo(txtPeriodo.Text)).ToUpper & " DE " & Format(GetAnioPeriodo(txtPeriodo.Text), "0000"))
                Else
                    reporte.SetParameterValue("TITULO1", "SUBDIARIO IVA VENTAS MES DE: " & oTIPOS_MES.SELECT_DESCRIPCION(GetMesPeriodo(txtPeriodo.Text)).ToUpper & " DE " & Format(GetAnioPeriodo(txtPeriodo.Text), "0000"))
                End If
                ' ANIO and MES come from GetAnioPeriodo and GetMesPeriodo, not from the Substring
                ' reads used by the grid query.
                reporte.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
                reporte.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
                reporte.SetParameterValue("IMPRIMIR_MEMBRETE", membrete)
                reporte.SetParameterValue("PAGINA", numero_pagina)

            Case LI_TiposformatoLibroIVAENUM.COOPERATIVAS

                reporte = New crLI_Listados_movimientos_ventas_libro_iva_cooperativas
                reporte.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
                reporte.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
                reporte.VerifyDatabase()
                reporte.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
                reporte.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
                reporte.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
                reporte.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT) & " - " & oTABLA_CUIT.SELECT_LOCALIDAD(REGISTRO_CUIT) & " - " & oTIPOS_PROVINCIAS.SELECT_NOMBRE(oTABLA_CUIT.SELECT_CODIGO_PROVINCIA(REGISTRO_CUIT)))
                reporte.SetParameterValue("LI_COOP_NMP", oTABLA_CUIT.SELECT_LI_COOP_NMP(REGISTRO_CUIT))
                reporte.SetParameterValue("LI_COOP_NMN", oTABLA_CUIT.SELECT_LI_COOP_NMN(REGISTRO_CUIT))
                ' LI_NUMERO_HABILITACION_SEACMCEL is always sent as 0 for this report.
                reporte.SetParameterValue("LI_NUMERO_HABILITACION_SEACMCEL", 0)
                ' Both branches build the same MES DE title, so the person type does not change
                ' the text for this format.
                If oTABLA_CUIT.SELECT_TIPO_PERSONA(REGISTRO_CUIT) = LI_TiposPersonaEnum.Fisica Then
                    reporte.SetParameterValue("TITULO1", "MES DE: " & oTIPOS_MES.SELECT_DESCRIPCION(GetMesPeriodo(txtPeriodo.Text)).ToUpper & " DE " & Format(GetAnioPeriodo(txtPeriodo.Text), "0000"))
                Else
                    reporte.SetParameterValue("TITULO1", "MES DE: " & oTIPOS_MES.SELECT_DESCRIPCION(GetMesPeriodo(txtPeriodo.Text)).ToUpper & " DE " & Format(GetAnioPeriodo(txtPeriodo.Text), "0000"))
                End If
                reporte.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
                reporte.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
                reporte.SetParameterValue("IMPRIMIR_MEMBRETE", membrete)
                reporte.SetParameterValue("PAGINA", numero_pagina)

        End Select

        Return reporte

    End Function

    ''' <summary>
    ''' Builds the summary report for the same two formats. Unlike the detailed report, it takes no
    ''' page number and has a subreport named RESUMEN whose data source needs the same connection
    ''' and logon. It returns Nothing for any other format value.
    ''' </summary>
    Private Function CrearReporteResumido(ByVal membrete As Boolean) As ReportDocument

        Dim reporte As ReportDocument = Nothing

        Select Case oTABLA_CUIT.SELECT_LI_TIPO_FORMATO_LIBRO_IVA(REGISTRO_CUIT)

            Case LI_TiposformatoLibroIVAENUM.GENERAL

                reporte = New crLI_Listados_movimientos_ventas_libro_iva_general_resumen
                reporte.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
                reporte.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
                ' Crystal subreports keep their own data source connections, so setting only the
                ' main report's connection would leave RESUMEN on the connection stored in the
                ' report file.
                reporte.Subreports("RESUMEN").DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
                reporte.Subreports("RESUMEN").DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
                reporte.VerifyDatabase()
                reporte.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
                reporte.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
                reporte.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
                reporte.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT) & oTABLA_CUIT.SELECT_LOCALIDAD(REGISTRO_CUIT) & oTIPOS_PROVINCIAS.SELECT_NOMBRE(oTABLA_CUIT.SELECT_CODIGO_PROVINCIA(REGISTRO_CUIT)))
                reporte.SetParameterValue("ACTIVIDAD_EMPRESA", oTABLA_CUIT.SELECT_ACTIVIDAD(REGISTRO_CUIT))
                reporte.SetParameterValue("NUMERO_INSCRIPCION_RPC_EMPRESA", oTABLA_CUIT.SELECT_NUMERO_INSCRIPCION_RPC(REGISTRO_CUIT))
                If oTABLA_CUIT.SELECT_TIPO_PERSONA(REGISTRO_CUIT) = LI_TiposPersonaEnum.Fisica Then
                    reporte.SetParameterValue("TITULO1", "LIBRO IVA VENTAS MES DE: " & oTIPOS_MES.SELECT_DESCRIPCION(GetMesPeriodo(txtPeriodo.Text)).ToUpper & " DE " & Format(GetAnioPeriodo(txtPeriodo.Text), "0000"))
                Else
                    reporte.SetParameterValue("TITULO1", "SUBDIARIO IVA VENTAS MES DE: " & oTIPOS_MES.SELECT_DESCRIPCION(GetMesPeriodo(txtPeriodo.Text)).ToUpper & " DE " & Format(GetAnioPeriodo(txtPeriodo.Text), "0000"))
                End If
                reporte.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
                reporte.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
                reporte.SetParameterValue("IMPRIMIR_MEMBRETE", membrete)

            Case LI_TiposformatoLibroIVAENUM.COOPERATIVAS

                reporte = New crLI_Listados_movimientos_ventas_libro_iva_cooperativas_resumen
                reporte.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
                reporte.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
                reporte.Subreports("RESUMEN").DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
                reporte.Subreports("RESUMEN").DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
                reporte.VerifyDatabase()
                reporte.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
                reporte.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
                reporte.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
                reporte.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT) & oTABLA_CUIT.SELECT_LOCALIDAD(REGISTRO_CUIT) & oTIPOS_PROVINCIAS.SELECT_NOMBRE(oTABLA_CUIT.SELECT_CODIGO_PROVINCIA(REGISTRO_CUIT)))
                reporte.SetParameterValue("ACTIVIDAD_EMPRESA", oTABLA_CUIT.SELECT_ACTIVIDAD(REGISTRO_CUIT))
                reporte.SetParameterValue("NUMERO_INSCRIPCION_RPC_EMPRESA", oTABLA_CUIT.SELECT_NUMERO_INSCRIPCION_RPC(REGISTRO_CUIT))
                ' As in the detailed COOPERATIVAS report, both branches produce the same title.
                If oTABLA_CUIT.SELECT_TIPO_PERSONA(REGISTRO_CUIT) = LI_TiposPersonaEnum.Fisica Then
                    reporte.SetParameterValue("TITULO1", "MES DE: " & oTIPOS_MES.SELECT_DESCRIPCION(GetMesPeriodo(txtPeriodo.Text)).ToUpper & " DE " & Format(GetAnioPeriodo(txtPeriodo.Text), "0000"))
                Else
                    reporte.SetParameterValue("TITULO1", "MES DE: " & oTIPOS_MES.SELECT_DESCRIPCION(GetMesPeriodo(txtPeriodo.Text)).ToUpper & " DE " & Format(GetAnioPeriodo(txtPeriodo.Text), "0000"))
                End If
                reporte.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
                reporte.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
                reporte.SetParameterValue("IMPRIMIR_MEMBRETE", membrete)

        End Select

        Return reporte

    End Function

    ''' <summary>
    ''' Shows both reports in the viewer form for the typed period. The options dialog decides
    ''' whether the heading is printed and, only in that case, which number goes to the detailed
    ''' report's PAGINA parameter.
    ''' </summary>
    Private Sub ImpresoraToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImpresoraToolStripButton.Click

        If Not PeriodoOk(txtPeriodo.Text) Then

            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPeriodo.Focus()
            Exit Sub

        End If

        Dim numero_pagina As Integer
        Dim conMembrete As Boolean
        Dim salir As Boolean

        ' The dialog is used through its default instance, and its results are read before
        ' Dispose. After Dispose, the next reference creates a fresh instance with the designer's
        ' default control values.
        With frmLI_Listados_movimientos_ventas_libro_iva_imprimir

            .ShowDialog()

            If Not .cancelado Then
                If .opConMembrete.Checked Then
                    conMembrete = True
                    ' Read only when the heading option is checked; otherwise numero_pagina stays
                    ' 0.
                    numero_pagina = Integer.Parse(.txtNumero_pagina.Text)
                Else
                    conMembrete = False
                End If
                salir = False
            Else
                salir = True
            End If

            .Dispose()

        End With

        ' Cancelling the dialog ends here, before any report is created.
        If salir Then Exit Sub

        'imprimo
        Dim reporte_detallado As ReportDocument
        Dim reporte_resumido As ReportDocument

        'genero el reporte 
        reporte_detallado = CrearReporteDetallado(conMembrete, numero_pagina)
        reporte_resumido = CrearReporteResumido(conMembrete)

        ' crv1 receives the detailed report and crv2 the summary. The viewer takes this form's
        ' caption and is shown modeless, so this handler returns while the viewer stays open.
        frmReportesViewerConResumen.crv1.ReportSource = reporte_detallado
        frmReportesViewerConResumen.crv2.ReportSource = reporte_resumido
        frmReportesViewerConResumen.Text = Me.Text
        frmReportesViewerConResumen.Show()

    End Sub

    ''' <summary>
    ''' Saves the Excel export where the user chooses and then opens it. The suggested name puts the
    ''' year before the month: for 03/2024 it is LIBRO IVA PERIODO 2024-03.
    ''' </summary>
    Private Sub ExcelToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExcelToolStripButton.Click

        Dim nombre_archivo As String = ""

        If Not PeriodoOk(txtPeriodo.Text) Then

            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPeriodo.Focus()
            Exit Sub

        End If

        nombre_archivo = "LIBRO IVA PERIODO " & txtPeriodo.Text.Substring(3, 4) & "-" & txtPeriodo.Text.Substring(0, 2)

        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = nombre_archivo
        ' The dialog starts in the user's Personal (Documents) folder each time.
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)

        If SaveDlg.ShowDialog <> Windows.Forms.DialogResult.Cancel Then

            nombre_archivo = SaveDlg.FileName
            Me.Cursor = Cursors.WaitCursor

            ' Process.Start opens the saved workbook with the program associated with .xlsx. It is
            ' skipped when ExportarXLSX returns False after a failed save.
            If ExportarXLSX(nombre_archivo) Then
                'Abre el archivo
                Process.Start(nombre_archivo)
            End If

            Me.Cursor = Cursors.Default

        End If

    End Sub

    ''' <summary>
    ''' Writes the period's rows to a new Excel workbook, saves it to NombreArchivo and returns True
    ''' only when SaveAs succeeds. The rows are queried again instead of taken from dt, so the
    ''' export works without a prior grid query and is ordered by date then REGISTRO. A failed
    ''' SaveAs shows its message and returns False. An exception from the query or the sheet fill
    ''' passes through the Finally block to the caller.
    ''' </summary>
    Private Function ExportarXLSX(ByVal NombreArchivo As String) As Boolean

        Dim oClassListadosExcel As New ClassListadosExcel

        ' Each AgregarCampo call gives a result column from SQL(), its heading, an alignment, a
        ' flag and a format mask. The flag is True only for the amount columns, and the masks are
        ' 00000 and 00000000 for the two number columns. Column names must match names or aliases
        ' produced by SQL().
        oClassListadosExcel.AgregarCampo("CARACTER_ANULADO", "ANULADO", "IZQUIERDA", False, "")
        oClassListadosExcel.AgregarCampo("FECHA", "FECHA", "IZQUIERDA", False, "")
        oClassListadosExcel.AgregarCampo("DESCRIPCION_TIPO_COMPROBANTE", "TIPO DE COMPROBANTE", "IZQUIERDA", False, "")
        oClassListadosExcel.AgregarCampo("NUMERO1", "PUNTO DE VENTA", "IZQUIERDA", False, "00000")
        oClassListadosExcel.AgregarCampo("NUMERO2", "NUMERO DE COMPROBANTE", "IZQUIERDA", False, "00000000")
        oClassListadosExcel.AgregarCampo("NOMBRE", "NOMBRE", "IZQUIERDA", False, "")
        oClassListadosExcel.AgregarCampo("DESCRIPCION_TIPO_DOCUMENTO", "TIPO DE DOCUMENTO", "IZQUIERDA", False, "")
        oClassListadosExcel.AgregarCampo("NUMERO_DOCUMENTO", "NUMERO DE DOCUMENTO", "IZQUIERDA", False, "")
        oClassListadosExcel.AgregarCampo("DESCRIPCION_TIPO_CONDICION_IVA", "CONDICION IVA", "IZQUIERDA", False, "")
        oClassListadosExcel.AgregarCampo("MONTO_GRAVADO", "GRAVADO", "DERECHA", True, "###,###,##0.00")
        oClassListadosExcel.AgregarCampo("MONTO_EXENTO", "EXENTO", "DERECHA", True, "###,###,##0.00")
        oClassListadosExcel.AgregarCampo("MONTO_NO_GRAVADO", "NO GRAVADO", "DERECHA", True, "###,###,##0.00")
        oClassListadosExcel.AgregarCampo("MONTO_IVA", "IVA", "DERECHA", True, "###,###,##0.00")
        oClassListadosExcel.AgregarCampo("MONTO_PERCEPCION_IVA", "PERCEPCION IVA", "DERECHA", True, "###,###,##0.00")
        oClassListadosExcel.AgregarCampo("MONTO_PERCEPCION_IIBB", "PERCEPCION IIBB", "DERECHA", True, "###,###,##0.00")
        oClassListadosExcel.AgregarCampo("MONTO_PERCEPCION_MUNICIPAL", "PERCEPCION MUNICIPAL", "DERECHA", True, "###,###,##0.00")
        oClassListadosExcel.AgregarCampo("MONTO_PERCEPCION_NACIONAL", "PERCEPCION NACIONAL", "DERECHA", True, "###,###,##0.00")
        oClassListadosExcel.AgregarCampo("MONTO_IMPUESTOS_INTERNOS", "IMPUESTOS INTERNOS", "DERECHA", True, "###,###,##0.00")
        oClassListadosExcel.AgregarCampo("MONTO_OTROS_TRIBUTOS", "OTROS TRIBUTOS", "DERECHA", True, "###,###,##0.00")
        oClassListadosExcel.AgregarCampo("MONTO_TOTAL", "TOTAL", "DERECHA", True, "###,###,##0.00")

        Dim NewInstance As Microsoft.Office.Interop.Excel.Application
        Dim NewWorkBook As Microsoft.Office.Interop.Excel.Workbook = Nothing
        Dim NewWorkSheet As Microsoft.Office.Interop.Excel.Worksheet = Nothing
        Dim Retorno As Boolean

        'CREO UNA INSTANCIA DE EXCEL
        NewInstance = New Microsoft.Office.Interop.Excel.Application()

        Try

            'CREO EL NUEVO LIBRO
            NewWorkBook = NewInstance.Workbooks.Add()

            ' With alerts off, SaveAs overwrites an existing file at NombreArchivo without asking.
            NewInstance.DisplayAlerts = False

            'CREO LA NUEVA HOJA
            NewWorkSheet = CType(NewWorkBook.Sheets(1), Microsoft.Office.Interop.Excel.Worksheet)

            '---------------------------------------------------------
            'Cargo informacion del reporte e imprimo
            Dim NewDataTable As New DataTable
            Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                cn.Open()
                Using da As New SqlClient.SqlDataAdapter(SQL() & " WHERE LI_VENTAS_FACTURAS.REGISTRO_CUIT = @REGISTRO_CUIT AND YEAR(LI_VENTAS_FACTURAS.FECHA) = @ANIO AND MONTH(LI_VENTAS_FACTURAS.FECHA) = @MES ORDER BY LI_VENTAS_FACTURAS.FECHA, LI_VENTAS_FACTURAS.REGISTRO", cn)
                    da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    da.SelectCommand.Parameters.AddWithValue("@ANIO", txtPeriodo.Text.Substring(3, 4))
                    da.SelectCommand.Parameters.AddWithValue("@MES", txtPeriodo.Text.Substring(0, 2))
                    da.Fill(NewDataTable)
                End Using
            End Using

            ' The rows go to Imprimir together with the title LIBRO IVA VENTAS, an empty third
            ' argument and the period text.
            oClassListadosExcel.Imprimir(NewWorkSheet, "LIBRO IVA VENTAS", "", txtPeriodo.Text, NewDataTable)

            Me.Cursor = Cursors.Default

            ' Only SaveAs is caught here, so only a save failure turns into a False result with a
            ' message.
            Try

                NewWorkBook.SaveAs(NombreArchivo)

                Retorno = True

            Catch exc As Exception

                Retorno = False
                MessageBox.Show(exc.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End Try

        Finally

            ' The workbook is closed, Excel quit and the COM references released on every path,
            ' including when the query or the sheet fill throws.
            If NewWorkSheet IsNot Nothing AndAlso System.Runtime.InteropServices.Marshal.IsComObject(NewWorkSheet) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(NewWorkSheet)
            If NewWorkBook IsNot Nothing Then
                ' Closed with False so Excel neither saves again nor prompts; SaveAs has already
                ' written the file when it succeeded.
                NewWorkBook.Close(False)
                If System.Runtime.InteropServices.Marshal.IsComObject(NewWorkBook) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(NewWorkBook)
            End If
            NewInstance.Quit()
            If System.Runtime.InteropServices.Marshal.IsComObject(NewInstance) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(NewInstance)

            NewInstance = Nothing

        End Try

        ' Assigning to the function name sets the return value; Retorno is False unless SaveAs ran
        ' without throwing.
        ExportarXLSX = Retorno

    End Function

    ''' <summary>
    ''' Both Salir buttons only close the form.
    ''' </summary>
    Private Sub SalirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click

        Me.Close()

    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Exports the detailed and summary reports as PDF files and e-mails both. The steps run in a
    ''' fixed order: SMTP sender check, period check, print-options dialog, detailed PDF export,
    ''' summary PDF export only if the first succeeded, then the mail dialog and the send. Any
    ''' failure or cancel stops the chain, and files already written stay in PATH_MIS_DOCUMENTOS.
    ''' </summary>
    Private Sub EnviarEnFormatoPDFToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnviarEnFormatoPDFToolStripMenuItem.Click

        Dim numero_pagina As Integer
        Dim conMembrete As Boolean
        Dim Retorno As Boolean = True 'Asumo que no va a haber problema
        Dim salir As Boolean

        ' An empty SMTP sender address stops the process before anything is generated.
        If oPARAMETROS.SELECT_SMTP_EMAIL = "" Then

            MostrarError("No ha configurado los parámetros de SMTP para el envío de e-mails.", "EnvairEnFormatoPDF en ListadosMovimientosVentasLibroIVA.", "Ingrese por parámetros y configure lo referido a SMTP.", Nothing)
            Exit Sub

        End If

        If Not PeriodoOk(txtPeriodo.Text) Then

            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPeriodo.Focus()
            Exit Sub

        End If

        With frmLI_Listados_movimientos_ventas_libro_iva_imprimir

            .ShowDialog()

            If Not .cancelado Then
                If .opConMembrete.Checked Then
                    conMembrete = True
                    numero_pagina = Integer.Parse(.txtNumero_pagina.Text)
                Else
                    conMembrete = False
                End If
                salir = False
            Else
                salir = True
            End If

            .Dispose()

        End With

        If salir Then Exit Sub

        ' File names carry the year and then the two-digit month, for example
        ' LIBRO_IVA_DETALLADO_2024-03.pdf for 03/2024, so exporting again for the same period
        ' writes to the same path.
        Dim nombre_archivo_detallado As String = PATH_MIS_DOCUMENTOS & "\" & "LIBRO_IVA_DETALLADO_" & Format(GetAnioPeriodo(txtPeriodo.Text), "0000") & "-" & Format(GetMesPeriodo(txtPeriodo.Text), "00") & ".pdf"
        Dim nombre_archivo_resumido As String = PATH_MIS_DOCUMENTOS & "\" & "LIBRO_IVA_RESUMIDO_" & Format(GetAnioPeriodo(txtPeriodo.Text), "0000") & "-" & Format(GetMesPeriodo(txtPeriodo.Text), "00") & ".pdf"

        'Mostrar avance del proceso
        ProcesandoToolStripStatusLabel.Text = "Inicializando reportes..."
        Me.Cursor = Cursors.WaitCursor

        'imprimo
        Dim reporte_detallado As ReportDocument
        Dim reporte_resumido As ReportDocument

        ' Both reports are created before either export, so each one is closed and disposed on
        ' every path below, including the Else branch taken when the detailed export fails.
        reporte_detallado = CrearReporteDetallado(conMembrete, numero_pagina)
        reporte_resumido = CrearReporteResumido(conMembrete)

        Me.Cursor = Cursors.WaitCursor
        ProcesandoToolStripStatusLabel.Text = ""

        ' Create a new instance of DiskFileDestinationOptions.
        Dim objDiskOpts As New DiskFileDestinationOptions

        ' Set this according to your needs
        Dim formatOpts As New PdfRtfWordFormatOptions

        'Genero el libro de IVA detallado.
        Me.Cursor = Cursors.WaitCursor

        ProcesandoToolStripStatusLabel.Text = "Generando el archivo..."
        ' Refresh repaints the status strip right away, because the export runs on the UI thread
        ' and would otherwise hold back the repaint until it finishes.
        StatusStrip1.Refresh()

        ' Set the disk file options and export.
        objDiskOpts.DiskFileName = nombre_archivo_detallado
        With reporte_detallado.ExportOptions
            .ExportDestinationType = ExportDestinationType.DiskFile
            .ExportFormatType = ExportFormatType.PortableDocFormat
            .DestinationOptions = objDiskOpts
            .FormatOptions = formatOpts
        End With

        'Opciones de exportacion
        Try
            ' An export failure is reported through MostrarExepcion and sets Retorno to False,
            ' which skips the summary export and the mail.
            reporte_detallado.Export()
        Catch ex As Exception
            Dim titulo_error As String = "No se pudo generar el archivo Libro IVA detallado."
            Dim subtitulo_error As String = "EnviarEnFormatoPDF en Listados_movimientos_ventas_libro_iva."
            MostrarExepcion(titulo_error, subtitulo_error, ex, "")
            Retorno = False
        End Try

        ' The detailed report is released right after its export, whether or not the export
        ' succeeded.
        reporte_detallado.Close()
        reporte_detallado.Dispose()

        Me.Cursor = Cursors.Default

        If Retorno Then

            'Genero el libro de IVA resumido.
            Me.Cursor = Cursors.WaitCursor

            ProcesandoToolStripStatusLabel.Text = "Generando el libro de IVA resumido..."
            StatusStrip1.Refresh()

            ' Set the disk file options and export.
            objDiskOpts.DiskFileName = nombre_archivo_resumido
            With reporte_resumido.ExportOptions
                .ExportDestinationType = ExportDestinationType.DiskFile
                .ExportFormatType = ExportFormatType.PortableDocFormat
                .DestinationOptions = objDiskOpts
                .FormatOptions = formatOpts
            End With

            'Opciones de exportacion
            Try
                reporte_resumido.Export()
            Catch ex As Exception
                Dim titulo_error As String = "No se pudo generar el archivo Libro IVA resumido."
                Dim subtitulo_error As String = "EnviarEnFormatoPDF en Listados_movimientos_ventas_libro_iva."
                MostrarExepcion(titulo_error, subtitulo_error, ex, "")
                Retorno = False
            End Try

            reporte_resumido.Close()
            reporte_resumido.Dispose()

            Me.Cursor = Cursors.Default

            If Retorno Then

                ProcesandoToolStripStatusLabel.Text = ""
                StatusStrip1.Refresh()

                Dim address As String = ""
                Dim subject As String = ""
                Dim body As String = ""
                Dim envio_cancelado As Boolean

                ' The mail dialog is pre-filled with a subject naming the period and company and a
                ' body that repeats the subject; the user may edit all three fields. The values
                ' are read before Dispose.
                With frmSendMail

                    .txtDestinos.Text = ""
                    .txtSubject.Text = "Adjunto archivos de libro de iva correspondientes al período " & txtPeriodo.Text & " de " & oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT)
                    .txtBody.Text = .txtSubject.Text & vbCrLf & vbCrLf & "Enviado desde EC de Melrilia Software (c)"

                    .ShowDialog()

                    If Not .cancelado Then
                        address = .txtDestinos.Text
                        subject = .txtSubject.Text
                        body = .txtBody.Text
                        envio_cancelado = False
                    Else
                        envio_cancelado = True
                    End If

                    .Dispose()

                End With

                ' Cancelling here leaves both PDFs on disk without sending them.
                If envio_cancelado Then Exit Sub

                Me.Cursor = Cursors.WaitCursor
                ProcesandoToolStripStatusLabel.Text = "Enviando e-mail..."
                StatusStrip1.Refresh()

                Try
                    ' Sends from the configured SMTP account, with the company name as sender name
                    ' and both PDFs attached, detailed first. A send failure is shown to the user
                    ' and the PDFs remain on disk.
                    SEND_MAIL(oPARAMETROS.SELECT_SMTP_USUARIO, oPARAMETROS.SELECT_SMTP_PASSWORD, oPARAMETROS.SELECT_SMTP_HOST, oPARAMETROS.SELECT_SMTP_PUERTO, oPARAMETROS.SELECT_SMTP_ENABLE_SSL, address, oPARAMETROS.SELECT_SMTP_EMAIL, oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT), subject, body, {nombre_archivo_detallado, nombre_archivo_resumido})
                    MessageBox.Show("Los archivos han sido enviados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    MostrarExepcion("No se pudo entregar el e-mail.", "EnviarEnFormatoPDF en ListadosMovimientosVentasLibroIVA.", ex, "")
                End Try

                ProcesandoToolStripStatusLabel.Text = ""
                Me.Cursor = Cursors.Default

            End If

        Else

            ' Reached only when the detailed export failed; the unused summary report still has to
            ' be released.
            reporte_resumido.Close()
            reporte_resumido.Dispose()

        End If

    End Sub

    ''' <summary>
    ''' Follows the same flow as the PDF sender, but with a single workbook built by ExportarXLSX.
    ''' The workbook is saved as LIBRO_IVA_ followed by year-month and .xlsx in PATH_MIS_DOCUMENTOS
    ''' and is not opened. The mail step runs only when ExportarXLSX returns True.
    ''' </summary>
    Private Sub EnviarEnFormatoXLSXToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnviarEnFormatoXLSXToolStripMenuItem.Click

        If oPARAMETROS.SELECT_SMTP_EMAIL = "" Then

            MostrarError("No ha configurado los parámetros de SMTP para el envío de e-mails.", "EnvairEnFormatoPDF en ListadosMovimientosVentasLibroIVA.", "Ingrese por parámetros y configure lo referido a SMTP.", Nothing)
            Exit Sub

        End If

        If Not PeriodoOk(txtPeriodo.Text) Then

            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPeriodo.Focus()
            Exit Sub

        End If

        'Genero el libro de IVA
        Dim nombre_archivo As String = PATH_MIS_DOCUMENTOS & "\" & "LIBRO_IVA_" & Format(GetAnioPeriodo(txtPeriodo.Text), "0000") & "-" & Format(GetMesPeriodo(txtPeriodo.Text), "00") & ".xlsx"
        Me.Cursor = Cursors.WaitCursor

        ProcesandoToolStripStatusLabel.Text = "Generando archivo de Microsoft Excel..."
        StatusStrip1.Refresh()

        ' A False result means SaveAs failed and its message was already shown, so no mail is
        ' offered; a query failure raises an exception instead of returning.
        Dim Retorno As Boolean = ExportarXLSX(nombre_archivo)

        ProcesandoToolStripStatusLabel.Text = ""
        StatusStrip1.Refresh()

        Me.Cursor = Cursors.Default

        If Retorno Then

            Dim address As String = ""
            Dim subject As String = ""
            Dim body As String = ""
            Dim envio_cancelado As Boolean

            With frmSendMail

                .txtDestinos.Text = ""
                .txtSubject.Text = "Adjunto archivos de libro de iva correspondientes al período " & txtPeriodo.Text & " de " & oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT)
                .txtBody.Text = .txtSubject.Text & vbCrLf & vbCrLf & "Enviado desde EC de Melrilia Software (c)"

                .ShowDialog()

                If Not .cancelado Then
                    address = .txtDestinos.Text
                    subject = .txtSubject.Text
                    body = .txtBody.Text
                    envio_cancelado = False
                Else
                    envio_cancelado = True
                End If

                .Dispose()

            End With

            ' Cancelling the mail dialog keeps the workbook on disk and sends nothing.
            If envio_cancelado Then Exit Sub

            Me.Cursor = Cursors.WaitCursor
            ProcesandoToolStripStatusLabel.Text = "Enviando e-mail..."
            StatusStrip1.Refresh()
            Try
                ' Sends the single workbook as the only attachment.
                SEND_MAIL(oPARAMETROS.SELECT_SMTP_USUARIO, oPARAMETROS.SELECT_SMTP_PASSWORD, oPARAMETROS.SELECT_SMTP_HOST, oPARAMETROS.SELECT_SMTP_PUERTO, oPARAMETROS.SELECT_SMTP_ENABLE_SSL, address, oPARAMETROS.SELECT_SMTP_EMAIL, oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT), subject, body, {nombre_archivo})
                MessageBox.Show("Los archivos han sido enviados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MostrarExepcion("No se pudo entregar el e-mail.", "EnviarEnFormatoPDF en ListadosMovimientosVentasLibroIVA.", ex, "")
            End Try
            ProcesandoToolStripStatusLabel.Text = ""
            Me.Cursor = Cursors.Default

        End If

    End Sub

    ''' <summary>
    ''' Returns the shared SELECT used by the grid and the Excel export. It ends right after the
    ''' last join so callers can append their own WHERE and ORDER BY. SELECT * brings every column
    ''' of every joined table, and the aliases give unique names to the columns the grid, the totals
    ''' and the Excel layout read.
    ''' </summary>
    Private Function SQL() As String

        ' PERIODO pads the month to two digits: MES 3 and ANIO 2024 give RIGHT('003', 2) = 03, so
        ' the result is 03/2024, with LTRIM removing the leading spaces STR adds. Each MONTO_
        ' column is 0 unless ANULADO is 0. MONTO_PERCEPCION_IVA adds the two IVA perception
        ' columns, for example 10 + 2.5 = 12.5. The LEFT JOINs keep invoices that have no matching
        ' type row, and their descriptions then come back NULL.
        SQL = "SELECT *, " &
              "RIGHT('00' + LTRIM(STR(LI_VENTAS_FACTURAS.MES)), 2) + '/' + LTRIM(STR(LI_VENTAS_FACTURAS.ANIO)) AS PERIODO, " &
              "LI_VENTAS_FACTURAS.LETRA AS LETRA, " &
              "CASE WHEN LI_VENTAS_FACTURAS.ANULADO = 1 THEN 'X' ELSE '' END AS CARACTER_ANULADO, " &
              "LI_VENTAS_FACTURAS.DESCRIPCION AS DESCRIPCION, " &
              "LI_TIPOS_COMPROBANTE.DESCRIPCION AS DESCRIPCION_TIPO_COMPROBANTE, " &
              "LI_TIPOS_COMPROBANTE.DESCRIPCION_CORTA AS DESCRIPCION_CORTA_TIPO_COMPROBANTE, " &
              "LI_TIPOS_DOCUMENTO.DESCRIPCION AS DESCRIPCION_TIPO_DOCUMENTO, " &
              "LI_TIPOS_CONDICION_IVA.DESCRIPCION AS DESCRIPCION_TIPO_CONDICION_IVA, " &
              "LI_TIPOS_CONCEPTO_FE.DESCRIPCION AS DESCRIPCION_TIPO_CONCEPTO_FE, " &
              "LI_TIPOS_CONDICION_VENTA.DESCRIPCION AS DESCRIPCION_TIPO_CONDICION_VENTA, " &
              "TIPOS_PROVINCIA.NOMBRE AS NOMBRE_PROVINCIA, " &
              "CASE WHEN LI_VENTAS_FACTURAS.ANULADO = 0 THEN LI_VENTAS_FACTURAS.IMPORTE_GRAVADO ELSE 0 END AS MONTO_GRAVADO, " &
              "CASE WHEN LI_VENTAS_FACTURAS.ANULADO = 0 THEN LI_VENTAS_FACTURAS.IMPORTE_EXENTO ELSE 0 END AS MONTO_EXENTO, " &
              "CASE WHEN LI_VENTAS_FACTURAS.ANULADO = 0 THEN LI_VENTAS_FACTURAS.IMPORTE_IVA ELSE 0 END AS MONTO_IVA, " &
              "CASE WHEN LI_VENTAS_FACTURAS.ANULADO = 0 THEN LI_VENTAS_FACTURAS.IMPORTE_NO_GRAVADO ELSE 0 END AS MONTO_NO_GRAVADO, " &
              "CASE WHEN LI_VENTAS_FACTURAS.ANULADO = 0 THEN LI_VENTAS_FACTURAS.IMPORTE_PERCEPCION_IVA + LI_VENTAS_FACTURAS.IMPORTE_PERCEPCION_IVA_NO_CATEGORIZADO ELSE 0 END AS MONTO_PERCEPCION_IVA, " &
              "CASE WHEN LI_VENTAS_FACTURAS.ANULADO = 0 THEN LI_VENTAS_FACTURAS.IMPORTE_PERCEPCION_IIBB ELSE 0 END AS MONTO_PERCEPCION_IIBB, " &
              "CASE WHEN LI_VENTAS_FACTURAS.ANULADO = 0 THEN LI_VENTAS_FACTURAS.IMPORTE_PERCEPCION_MUNICIPAL ELSE 0 END AS MONTO_PERCEPCION_MUNICIPAL, " &
              "CASE WHEN LI_VENTAS_FACTURAS.ANULADO = 0 THEN LI_VENTAS_FACTURAS.IMPORTE_PERCEPCION_NACIONAL ELSE 0 END AS MONTO_PERCEPCION_NACIONAL, " &
              "CASE WHEN LI_VENTAS_FACTURAS.ANULADO = 0 THEN LI_VENTAS_FACTURAS.IMPORTE_IMPUESTOS_INTERNOS ELSE 0 END AS MONTO_IMPUESTOS_INTERNOS, " &
              "CASE WHEN LI_VENTAS_FACTURAS.ANULADO = 0 THEN LI_VENTAS_FACTURAS.IMPORTE_OTROS_TRIBUTOS ELSE 0 END AS MONTO_OTROS_TRIBUTOS, " &
              "CASE WHEN LI_VENTAS_FACTURAS.ANULADO = 0 THEN LI_VENTAS_FACTURAS.IMPORTE_TOTAL ELSE 0 END AS MONTO_TOTAL " &
              "FROM LI_VENTAS_FACTURAS " &
              "LEFT JOIN LI_TIPOS_COMPROBANTE ON LI_TIPOS_COMPROBANTE.TIPO = LI_VENTAS_FACTURAS.TIPO_COMPROBANTE " &
              "LEFT JOIN LI_TIPOS_DOCUMENTO ON LI_TIPOS_DOCUMENTO.TIPO = LI_VENTAS_FACTURAS.TIPO_DOCUMENTO " &
              "LEFT JOIN LI_TIPOS_CONDICION_IVA ON LI_TIPOS_CONDICION_IVA.TIPO = LI_VENTAS_FACTURAS.TIPO_CONDICION_IVA " &
              "LEFT JOIN LI_TIPOS_CONDICION_IIBB ON LI_TIPOS_CONDICION_IIBB.TIPO = LI_VENTAS_FACTURAS.TIPO_CONDICION_IIBB " &
              "LEFT JOIN LI_TIPOS_CONDICION_VENTA ON LI_TIPOS_CONDICION_VENTA.TIPO = LI_VENTAS_FACTURAS.CONDICION_VENTA " &
              "LEFT JOIN LI_TIPOS_CONCEPTO_FE ON LI_TIPOS_CONCEPTO_FE.TIPO = LI_VENTAS_FACTURAS.TIPO_CONCEPTO_FE " &
              "LEFT JOIN TIPOS_PROVINCIA ON TIPOS_PROVINCIA.CODIGO = LI_VENTAS_FACTURAS.CODIGO_PROVINCIA"

    End Function

End Class
