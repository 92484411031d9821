' Edits, totals and prints the monthly concepts of one employee and one code on this form.
' ModificarIncluir and ModificarValido send the grid's selected periods to a modal dialog. On
' confirmation, they update each period in one SQL transaction, move the row from the grid to its
' backing DataTable, and refresh the tab caption. The TotalizaSolapa routines put each DataTable's
' row count in its tab caption. The TotalizaBarra routines write a sum, or nothing, into the one
' shared status label. The Imprimir routines build a Crystal report with the current CUIT,
' employee and code, and show it in the shared viewer after freeing the previous report.
Imports GalteMex
Imports GalteMex.Module1
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class frmLegajos_conceptos_mensuales_por_legajo
    Inherits System.Windows.Forms.Form

#Region "Variables locales"
    'Datatables
#End Region

#Region "Rutinas Incluir"
    ''' <summary>
    ''' Saves the Incluir flag and comment chosen in the dialog for every selected period of this
    ''' employee and code, all in one transaction. Warns when the grid has no current or selected row.
    ''' </summary>
    Private Sub ModificarIncluir()
        'ARMADO DE CONTROL SI ES MARCADO O NO MARCADO
        If IsNothing(dgIncluir.CurrentRow) = True OrElse dgIncluir.SelectedRows.Count = 0 Then
            ' Both checks are needed: a grid can have a current cell while no full row is
            ' selected. The dialog reads whole selected rows, so it cannot open without at least
            ' one.
            MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' The dialog's fields are filled before ShowDialog. It is read again only after it
        ' returns, and it is always closed and disposed at the end of this block, whether
        ' confirmed or cancelled.
        With frmLegajosConceptosMensualesPorLegajoIncluir
            .PARAMETRO_LEGAJO = PARAMETRO_LEGAJO
            .CODIGO = Integer.Parse(txtCodigo.Text)
            ' The period range comes from the selection: the last entry of SelectedRows sets Desde
            ' and the first sets Hasta. Both boxes are then locked so the range cannot drift from
            ' the rows that will actually be updated.
            .txtDesde.Text = dgIncluir.SelectedRows(dgIncluir.SelectedRows.Count - 1).Cells("dgcPeriodoIncluir").Value.ToString
            .txtHasta.Text = dgIncluir.SelectedRows(0).Cells("dgcPeriodoIncluir").Value.ToString
            ' Index -1 clears any previous choice. Only index 1 is saved as True; index 0 or no
            ' choice at all both save False.
            .txtIncluir.SelectedIndex = -1
            .txtComentarios.Text = ""
            .txtDesde.Enabled = False
            .txtHasta.Enabled = False
            .ShowDialog()
            ' CANCELADO is False only when the user confirmed the dialog. Otherwise nothing is
            ' written and the dialog is just closed.
            If .CANCELADO = False Then
                ' Each period string is split into a year and a month by GetAnioPeriodo and
                ' GetMesPeriodo.
                Dim AnioDesde As Short = GetAnioPeriodo(.txtDesde.Text)
                Dim MesDesde As Short = GetMesPeriodo(.txtDesde.Text)

                Dim AnioHasta As Short = GetAnioPeriodo(.txtHasta.Text)
                Dim MesHasta As Short = GetMesPeriodo(.txtHasta.Text)

                ' Counts the months inclusively. For example, month 11 of one year to month 2 of
                ' the next gives a DateDiff of 3, plus 1 = 4 months.
                Dim CantidadMeses As Integer = DateDiff(DateInterval.Month, DateSerial(AnioDesde, MesDesde, 1), DateSerial(AnioHasta, MesHasta, 1)) + 1

                ' Every update and re-read below runs on this one connection and transaction.
                ' Commit is reached only after every selected row succeeds, so an exception in any
                ' row leaves the whole batch uncommitted.
                Using SqlConn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    SqlConn.Open()
                    Dim SqlTrans As SqlClient.SqlTransaction = SqlConn.BeginTransaction

                    ' For each selected period, the row is updated with the dialog's values,
                    ' removed from the grid, and read back from the database into dtIncluir.
                    For Each row As DataGridViewRow In dgIncluir.SelectedRows
                        ' The year and month parsed here, with the employee, the code and the grid
                        ' description, form the keys passed to the UPDATE call below.
                        Dim Anio As Short = GetAnioPeriodo(row.Cells("dgcPeriodoIncluir").Value.ToString)
                        Dim Mes As Short = GetMesPeriodo(row.Cells("dgcPeriodoIncluir").Value.ToString)

                        'PROCEDIMIENTO GRABAR
                        oSJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_INCLUIR.UPDATE(SqlTrans, PARAMETRO_LEGAJO, Anio, Mes, Integer.Parse(txtCodigo.Text), txtDescripcion.Text, IIf(.txtIncluir.SelectedIndex = 1, True, False), .txtComentarios.Text)

                        'Borro el registro del datagridview
                        dgIncluir.Rows.Remove(row)

                        'Leo el registro del la base de datos y la inserto en el datatable
                        Using oSqlDataAdapter As New SqlClient.SqlDataAdapter(oSJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_INCLUIR.SQL & " WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES AND CODIGO = @CODIGO", SqlTrans.Connection)
                            ' The connection has an active local transaction, so the select
                            ' command must join it to be allowed to run. Joining also lets the
                            ' select see the uncommitted update.
                            oSqlDataAdapter.SelectCommand.Transaction = SqlTrans
                            ' These five values together identify the single row just updated.
                            oSqlDataAdapter.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                            oSqlDataAdapter.SelectCommand.Parameters.AddWithValue("@LEGAJO", PARAMETRO_LEGAJO)
                            ' Year and month are widened with CInt, so AddWithValue infers an int
                            ' parameter rather than a smallint.
                            oSqlDataAdapter.SelectCommand.Parameters.AddWithValue("@ANIO", CInt(Anio))
                            oSqlDataAdapter.SelectCommand.Parameters.AddWithValue("@MES", CInt(Mes))
                            oSqlDataAdapter.SelectCommand.Parameters.AddWithValue("@CODIGO", Integer.Parse(txtCodigo.Text))
                            Dim dt As New DataTable
                            ' The re-read is expected to return the updated row. Only its first
                            ' row, dt.Rows(0), is imported into dtIncluir.
                            oSqlDataAdapter.Fill(dt)

                            'Inserto en el datatable
                            dtIncluir.ImportRow(dt.Rows(0))
                        End Using
                    Next

                    ' Commit happens once, after the loop, so all selected periods are saved
                    ' together or not at all.
                    SqlTrans.Commit()
                End Using
                ' The caption is refreshed only after the commit, so it reflects dtIncluir's final
                ' row count.
                TotalizaSolapaIncluir()
                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            ' Disposing the dialog means the next use of this default-instance form starts from a
            ' fresh dialog.
            .Close()
            .Dispose()
        End With
    End Sub
#End Region
#Region "Rutinas Valido"
    ''' <summary>
    ''' Follows the same steps as ModificarIncluir for the Valido tab. The dialog collects only a
    ''' comment, which is saved for each selected period, and updated rows are read back into
    ''' dtValido.
    ''' </summary>
    Private Sub ModificarValido()
        'ARMADO DE CONTROL SI ES MARCADO O NO MARCADO
        If IsNothing(dgValido.CurrentRow) = True OrElse dgValido.SelectedRows.Count = 0 Then
            MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        With frmLegajosConceptosMensualesPorLegajoValido
            .PARAMETRO_LEGAJO = PARAMETRO_LEGAJO
            .CODIGO = Integer.Parse(txtCodigo.Text)
            ' As in ModificarIncluir, the last selected row sets Desde and the first sets Hasta,
            ' and both boxes are locked afterwards.
            .txtDesde.Text = dgValido.SelectedRows(dgValido.SelectedRows.Count - 1).Cells("dgcPeriodoValido").Value.ToString
            .txtHasta.Text = dgValido.SelectedRows(0).Cells("dgcPeriodoValido").Value.ToString
            .txtComentarios.Text = ""
            .txtDesde.Enabled = False
            .txtHasta.Enabled = False
            .ShowDialog()
            If .CANCELADO = False Then
                Dim AnioDesde As Short = GetAnioPeriodo(.txtDesde.Text)
                Dim MesDesde As Short = GetMesPeriodo(.txtDesde.Text)

                Dim AnioHasta As Short = GetAnioPeriodo(.txtHasta.Text)
                Dim MesHasta As Short = GetMesPeriodo(.txtHasta.Text)

                ' Inclusive month count, computed the same way as in ModificarIncluir.
                Dim CantidadMeses As Integer = DateDiff(DateInterval.Month, DateSerial(AnioDesde, MesDesde, 1), DateSerial(AnioHasta, MesHasta, 1)) + 1

                ' One transaction covers all selected periods. The select below must be enlisted
                ' in it.
                Using SqlConn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    SqlConn.Open()
                    Dim SqlTrans As SqlClient.SqlTransaction = SqlConn.BeginTransaction

                    ' Each selected row is updated, removed from dgValido, and re-imported into
                    ' dtValido from the database.
                    For Each row As DataGridViewRow In dgValido.SelectedRows
                        Dim Anio As Short = GetAnioPeriodo(row.Cells("dgcPeriodoValido").Value.ToString)
                        Dim Mes As Short = GetMesPeriodo(row.Cells("dgcPeriodoValido").Value.ToString)

                        'PROCEDIMIENTO GRABAR
                        oSJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_VALIDO.UPDATE(SqlTrans, PARAMETRO_LEGAJO, Anio, Mes, Integer.Parse(txtCodigo.Text), txtDescripcion.Text, .txtComentarios.Text)

                        'Borro el registro del datagridview
                        dgValido.Rows.Remove(row)

                        'Leo el registro del la base de datos y la inserto en el datatable
                        Using oSqlDataAdapter As New SqlClient.SqlDataAdapter(oSJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_VALIDO.SQL & " WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES AND CODIGO = @CODIGO", SqlTrans.Connection)
                            ' The select must use the same transaction as the pending update, or
                            ' it cannot run on this connection.
                            oSqlDataAdapter.SelectCommand.Transaction = SqlTrans
                            oSqlDataAdapter.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                            oSqlDataAdapter.SelectCommand.Parameters.AddWithValue("@LEGAJO", PARAMETRO_LEGAJO)
                            oSqlDataAdapter.SelectCommand.Parameters.AddWithValue("@ANIO", CInt(Anio))
                            oSqlDataAdapter.SelectCommand.Parameters.AddWithValue("@MES", CInt(Mes))
                            oSqlDataAdapter.SelectCommand.Parameters.AddWithValue("@CODIGO", Integer.Parse(txtCodigo.Text))
                            Dim dt As New DataTable
                            ' The first row returned is imported into dtValido at the next step.
                            oSqlDataAdapter.Fill(dt)

                            'Inserto en el datatable
                            dtValido.ImportRow(dt.Rows(0))
                        End Using
                    Next

                    ' Commits all selected periods at once.
                    SqlTrans.Commit()
                End Using
                ' Updates the Valido tab caption to dtValido's new row count.
                TotalizaSolapaValido()
                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            ' Closes and disposes the dialog whether or not it was confirmed.
            .Close()
            .Dispose()
        End With
    End Sub
#End Region
#Region "Rutinas Importe"
    ''' <summary>
    ''' Puts the row count in the tab caption, for example 3 rows gives "Importe (3)". With no rows,
    ''' the caption is just "Importe".
    ''' </summary>
    Private Sub TotalizaSolapaImporte()
        If dtImporte.Rows.Count > 0 Then
            tc.TabPages("TabPageImporte").Text = "Importe (" & dtImporte.Rows.Count & ")"
        Else
            tc.TabPages("TabPageImporte").Text = "Importe"
        End If
    End Sub

#End Region
#Region "Rutinas Monto"
    ''' <summary>
    ''' Monto tab caption with the dtMonto row count in parentheses when it is above zero.
    ''' </summary>
    Private Sub TotalizaSolapaMonto()
        If dtMonto.Rows.Count > 0 Then
            tc.TabPages("TabPageMonto").Text = "Monto (" & dtMonto.Rows.Count & ")"
        Else
            tc.TabPages("TabPageMonto").Text = "Monto"
        End If
    End Sub
#End Region
#Region "Rutinas Porcentaje"
    ''' <summary>
    ''' Porcentaje tab caption with the dtPorcentaje row count when it is above zero.
    ''' </summary>
    Private Sub TotalizaSolapaPorcentaje()
        If dtPorcentaje.Rows.Count > 0 Then
            tc.TabPages("TabPagePorcentaje").Text = "Porcentaje (" & dtPorcentaje.Rows.Count & ")"
        Else
            tc.TabPages("TabPagePorcentaje").Text = "Porcentaje"
        End If
    End Sub
#End Region
#Region "Rutinas Precio"
    ''' <summary>
    ''' Precio tab caption with the dtPrecio row count when it is above zero.
    ''' </summary>
    Private Sub TotalizaSolapaPrecio()
        If dtPrecio.Rows.Count > 0 Then
            tc.TabPages("TabPagePrecio").Text = "Precio (" & dtPrecio.Rows.Count & ")"
        Else
            tc.TabPages("TabPagePrecio").Text = "Precio"
        End If
    End Sub
#End Region
#Region "Rutinas Cantidad"
    ''' <summary>
    ''' Cantidad tab caption with the dtCantidad row count when it is above zero.
    ''' </summary>
    Private Sub TotalizaSolapaCantidad()
        If dtCantidad.Rows.Count > 0 Then
            tc.TabPages("TabPageCantidad").Text = "Cantidad (" & dtCantidad.Rows.Count & ")"
        Else
            tc.TabPages("TabPageCantidad").Text = "Cantidad"
        End If
    End Sub
    ''' <summary>
    ''' Sums the cantidad column as Decimal, so every row must hold a value CDec can convert. For
    ''' example, 1.5 + 2.25 shows "TOTAL: 3.75". An empty table shows "TOTAL: 0.00".
    ''' </summary>
    Private Sub TotalizaBarraCantidad()
        Dim Total As Decimal = 0
        For Each row As DataRow In dtCantidad.Rows
            Total += CDec(row("cantidad"))
        Next
        ' Format with "0.00" rounds to two decimals, so 3.456 shows as 3.46. This label is shared
        ' by every TotalizaBarra routine; the last one called sets it.
        TotalToolStripStatusLabel3.Text = "TOTAL: " & Format(Total, "0.00")
    End Sub
#End Region
#Region "Rutinas Monto"
    ''' <summary>
    ''' Same summing as TotalizaBarraCantidad, over the monto column of dtMonto.
    ''' </summary>
    Private Sub TotalizaBarraMonto()
        Dim Total As Decimal = 0
        For Each row As DataRow In dtMonto.Rows
            Total += CDec(row("monto"))
        Next
        TotalToolStripStatusLabel3.Text = "TOTAL: " & Format(Total, "0.00")
    End Sub
#End Region
#Region "Rutinas Importe"
    ''' <summary>
    ''' Same summing, over the importe column of dtImporte.
    ''' </summary>
    Private Sub TotalizaBarraImporte()
        Dim Total As Decimal = 0
        For Each row As DataRow In dtImporte.Rows
            Total += CDec(row("importe"))
        Next
        TotalToolStripStatusLabel3.Text = "TOTAL: " & Format(Total, "0.00")
    End Sub
#End Region
#Region "Rutinas Porcentaje"
    ''' <summary>
    ''' Same summing, over the porcentaje column of dtPorcentaje. The result is a plain sum of the
    ''' row values.
    ''' </summary>
    Private Sub TotalizaBarraPorcentaje()
        Dim Total As Decimal = 0
        For Each row As DataRow In dtPorcentaje.Rows
            Total += CDec(row("porcentaje"))
        Next
        TotalToolStripStatusLabel3.Text = "TOTAL: " & Format(Total, "0.00")
    End Sub
#End Region
#Region "Rutinas Precio"


    ''' <summary>
    ''' Same summing, over the precio column of dtPrecio.
    ''' </summary>
    Private Sub TotalizaBarraPrecio()
        Dim Total As Decimal = 0
        For Each row As DataRow In dtPrecio.Rows
            Total += CDec(row("precio"))
        Next
        TotalToolStripStatusLabel3.Text = "TOTAL: " & Format(Total, "0.00")
    End Sub
#End Region

    ''' <summary>
    ''' Valido tab caption with the dtValido row count when it is above zero.
    ''' </summary>
    Private Sub TotalizaSolapaValido()
        If dtValido.Rows.Count > 0 Then
            tc.TabPages("TabPageValido").Text = "Valido (" & dtValido.Rows.Count & ")"
        Else
            tc.TabPages("TabPageValido").Text = "Valido"
        End If
    End Sub

    ''' <summary>
    ''' No column is summed for Valido, so the shared label is cleared instead of keeping another
    ''' tab's total.
    ''' </summary>
    Private Sub TotalizaBarraValido()
        TotalToolStripStatusLabel3.Text = ""
    End Sub
    ''' <summary>
    ''' Incluir tab caption with the dtIncluir row count when it is above zero.
    ''' </summary>
    Private Sub TotalizaSolapaIncluir()
        If dtIncluir.Rows.Count > 0 Then
            tc.TabPages("TabPageIncluir").Text = "Incluir (" & dtIncluir.Rows.Count & ")"
        Else
            tc.TabPages("TabPageIncluir").Text = "Incluir"
        End If
    End Sub

    ''' <summary>
    ''' Clears the shared total label, since Incluir has no summed column.
    ''' </summary>
    Private Sub TotalizaBarraIncluir()
        TotalToolStripStatusLabel3.Text = ""
    End Sub
    ''' <summary>
    ''' Activo tab caption with the dtActivo row count when it is above zero.
    ''' </summary>
    Private Sub TOTALIZA_ACTIVO()
        If dtActivo.Rows.Count > 0 Then
            tc.TabPages("TabPageActivo").Text = "Activo (" & dtActivo.Rows.Count & ")"
        Else
            tc.TabPages("TabPageActivo").Text = "Activo"
        End If
    End Sub

    ''' <summary>
    ''' Clears the shared total label, since Activo has no summed column.
    ''' </summary>
    Private Sub TotalizaBarraActivo()
        TotalToolStripStatusLabel3.Text = ""
    End Sub

#Region "Rutinas Imprimir"
    ''' <summary>
    ''' Closes and disposes the report currently shown in the shared viewer, if any.
    ''' </summary>
    Private Sub LiberarReporteAnterior()
        ' TryCast yields Nothing when the viewer has no report or holds something other than a
        ' ReportDocument. In that case nothing is freed.
        Dim oAnterior As ReportDocument = TryCast(frmReportesViewer.crv.ReportSource, ReportDocument)
        If oAnterior IsNot Nothing Then
            ' The source is detached before Close and Dispose, so the viewer never points at a
            ' disposed report.
            frmReportesViewer.crv.ReportSource = Nothing
            oAnterior.Close()
            oAnterior.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Points the report's first data source at the configured server and database. The False
    ''' argument means SQL login rather than integrated security, and the credentials come from
    ''' SetLogon. The report is refreshed and verified, then its parameters are set before it is
    ''' handed to the shared viewer.
    ''' </summary>
    Private Sub ImprimirImporte()
        Dim oReporte As New crLegajosConceptosMensualesPorLegajoImporte
        oReporte.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, False)
        oReporte.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        oReporte.Refresh()
        oReporte.VerifyDatabase()

        oReporte.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        oReporte.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        oReporte.SetParameterValue("LEGAJO", PARAMETRO_LEGAJO)
        oReporte.SetParameterValue("CODIGO", txtCodigo.Text)

        ' The previous report is freed before the new one is assigned, so the single shared viewer
        ' holds only one open report at a time.
        LiberarReporteAnterior()
        frmReportesViewer.crv.ReportSource = oReporte
        frmReportesViewer.Text = Me.Text & " - Importe"
        ' Show is non-modal and reuses the same viewer form; only its title changes to name the
        ' tab printed.
        frmReportesViewer.Show()
    End Sub

    ''' <summary>
    ''' Same steps as ImprimirImporte, using the Porcentaje report.
    ''' </summary>
    Private Sub ImprimirPorcentaje()
        Dim oReporte As New crLegajosConceptosMensualesPorLegajoPorcentaje
        oReporte.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, False)
        oReporte.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        oReporte.Refresh()
        oReporte.VerifyDatabase()

        oReporte.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        oReporte.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        oReporte.SetParameterValue("LEGAJO", PARAMETRO_LEGAJO)
        oReporte.SetParameterValue("CODIGO", txtCodigo.Text)

        LiberarReporteAnterior()
        frmReportesViewer.crv.ReportSource = oReporte
        frmReportesViewer.Text = Me.Text & " - Porcentaje"
        frmReportesViewer.Show()
    End Sub

    ''' <summary>
    ''' Same steps as ImprimirImporte, using the Cantidad report.
    ''' </summary>
    Private Sub ImprimirCantidad()
        Dim oReporte As New crLegajosConceptosMensualesPorLegajoCantidad
        oReporte.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, False)
        oReporte.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        oReporte.Refresh()
        oReporte.VerifyDatabase()

        oReporte.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        oReporte.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        oReporte.SetParameterValue("LEGAJO", PARAMETRO_LEGAJO)
        oReporte.SetParameterValue("CODIGO", txtCodigo.Text)

        LiberarReporteAnterior()
        frmReportesViewer.crv.ReportSource = oReporte
        frmReportesViewer.Text = Me.Text & " - Cantidad"
        frmReportesViewer.Show()
    End Sub

    ''' <summary>
    ''' Same steps as ImprimirImporte, using the Incluir report.
    ''' </summary>
    Private Sub ImprimirIncluir()
        Dim oReporte As New crLegajosConceptosMensualesPorLegajoIncluir
        oReporte.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, False)
        oReporte.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        oReporte.Refresh()
        oReporte.VerifyDatabase()

        oReporte.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        oReporte.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        oReporte.SetParameterValue("LEGAJO", PARAMETRO_LEGAJO)
        oReporte.SetParameterValue("CODIGO", txtCodigo.Text)

        LiberarReporteAnterior()
        frmReportesViewer.crv.ReportSource = oReporte
        frmReportesViewer.Text = Me.Text & " - Incluir"
        frmReportesViewer.Show()
    End Sub

    ''' <summary>
    ''' Same steps as ImprimirImporte, using the Monto report.
    ''' </summary>
    Private Sub ImprimirMonto()
        Dim oReporte As New crLegajosConceptosMensualesPorLegajoMonto
        oReporte.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, False)
        oReporte.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        oReporte.Refresh()
        oReporte.VerifyDatabase()

        oReporte.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        oReporte.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        oReporte.SetParameterValue("LEGAJO", PARAMETRO_LEGAJO)
        oReporte.SetParameterValue("CODIGO", txtCodigo.Text)

        LiberarReporteAnterior()
        frmReportesViewer.crv.ReportSource = oReporte
        frmReportesViewer.Text = Me.Text & " - Monto"
        frmReportesViewer.Show()
    End Sub

    ''' <summary>
    ''' Same steps as ImprimirImporte, using the Precio report class.
    ''' </summary>
    Private Sub ImprimirPrecio()
        Dim oReporte As New crLegajosConceptosMensualesPorLegajopPrecio
        oReporte.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, False)
        oReporte.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        oReporte.Refresh()
        oReporte.VerifyDatabase()

        oReporte.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        oReporte.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        oReporte.SetParameterValue("LEGAJO", PARAMETRO_LEGAJO)
        oReporte.SetParameterValue("CODIGO", txtCodigo.Text)

        LiberarReporteAnterior()
        frmReportesViewer.crv.ReportSource = oReporte
        frmReportesViewer.Text = Me.Text & " - Precio"
        frmReportesViewer.Show()
    End Sub

    ''' <summary>
    ''' Same steps as ImprimirImporte, using the Valido report.
    ''' </summary>
    Private Sub ImprimirValido()
        Dim oReporte As New crLegajosConceptosMensualesPorLegajoValido
        oReporte.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, False)
        oReporte.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        oReporte.Refresh()
        oReporte.VerifyDatabase()

        oReporte.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        oReporte.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        oReporte.SetParameterValue("LEGAJO", PARAMETRO_LEGAJO)
        oReporte.SetParameterValue("CODIGO", txtCodigo.Text)

        LiberarReporteAnterior()
        frmReportesViewer.crv.ReportSource = oReporte
        frmReportesViewer.Text = Me.Text & " - Valido"
        frmReportesViewer.Show()
    End Sub
#End Region

End Class
