' Edits one legajo's validity entry for the concept in txtCodigo, moves the end date of that
' concept's vigencia rows, opens a Crystal report for each tab, and empties the tab tables.
' ModificarValido and EstablecerNuevaVigencia each take input from a modal dialog, write to SQL
' Server, refresh the matching in-memory table and then call TOTALIZA. The seven Imprimir methods
' share one sequence: point the report's first data source at the configured server and login, set
' the company, CUIT and concept parameters, release whatever report the shared viewer held, and
' show the new one. ModificarValido, EstablecerNuevaVigencia and every Imprimir method parse
' txtCodigo as an Integer, so a non-numeric code throws FormatException before any database or
' report work.
Imports System.Data.SqlClient
Imports GalteMex
Imports GalteMex.Module1

Partial Public Class frmSJ_Legajos_conceptos_fijos_por_concepto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Edits the selected dgValido row through the validity dialog. On confirmation the grid row is
    ''' removed, the database row is updated in a transaction, and a freshly joined copy is re-read
    ''' and imported so the concept, category, area and situation descriptions are current. A
    ''' cancelled dialog leaves both the grid and the database untouched.
    ''' </summary>
    Private Sub ModificarValido()
        With frmLegajos_conceptos_fijos_por_concepto_valido
            .codigo = Integer.Parse(txtCodigo.Text)
            .txtLegajo.Text = dgValido.CurrentRow.Cells("dgcValidoLegajo").Value.ToString
            .txtNombre.Text = dgValido.CurrentRow.Cells("dgcValidoNombre").Value.ToString
            .txtValido.SelectedIndex = IIf(CBool(dgValido.CurrentRow.Cells("dgcValidoValido").Value) = True, 0, 1)
            .txtComentarios.Text = dgValido.CurrentRow.Cells("dgcValidoComentarios").Value.ToString
            ' Legajo and its search button are locked so the key sent to UPDATE and to the re-read
            ' at 35 is that of the row being edited.
            .txtLegajo.Enabled = False
            .cmdBuscarLegajo.Enabled = False
            .ShowDialog()
            If Not .cancelado Then
                ' When the grid is bound to dtValido, removing the row and then calling
                ' AcceptChanges leaves no Deleted copy behind. The ImportRow at 41 then adds a
                ' single live row for this legajo.
                dgValido.Rows.Remove(dgValido.CurrentRow)
                dtValido.AcceptChanges()

                Using oCONEXION As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
                    oCONEXION.Open()
                    Dim oTRANSACTION As SqlTransaction
                    oTRANSACTION = oCONEXION.BeginTransaction()
                    ' Runs inside the transaction; if it throws, Commit is skipped and disposing
                    ' the connection rolls the work back.
                    oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.UPDATE(oTRANSACTION,
                                                                    Long.Parse(.txtLegajo.Text),
                                                                    Integer.Parse(txtCodigo.Text),
                                                                    IIf(.txtValido.SelectedIndex = 0, True, False),
                                                                    .txtComentarios.Text)
                    oTRANSACTION.Commit()
                End Using

                ' LEFT JOINs keep the row even when a concept, legajo, category, area or situation
                ' is missing, giving NULL descriptions instead. The three parameters pin the
                ' result to one CUIT, concept and legajo.
                Using CMD As SqlDataAdapter = New SqlDataAdapter("SELECT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.*, SJ_TABLA_CONCEPTOS.DESCRIPCION, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO LEFT JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.CODIGO LEFT JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.LEGAJO LEFT JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION WHERE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.CODIGO = @CODIGO AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.LEGAJO = @LEGAJO", CADENA_CONEXION_SQLSERVER)
                    CMD.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    CMD.SelectCommand.Parameters.AddWithValue("@CODIGO", Integer.Parse(txtCodigo.Text))
                    CMD.SelectCommand.Parameters.AddWithValue("@LEGAJO", Long.Parse(.txtLegajo.Text))
                    Dim TABLA As New DataTable
                    CMD.Fill(TABLA)
                    ' Rows(0) assumes the re-read found the row; an empty result throws
                    ' IndexOutOfRangeException here, after the update has already been committed.
                    dtValido.ImportRow(TABLA.Rows(0))
                    bsValido.Sort = "NOMBRE"
                    ' Sorting by NOMBRE and then finding the LEGAJO moves the cursor onto the
                    ' imported row, wherever the sort placed it.
                    bsValido.Position = bsValido.Find("LEGAJO", .txtLegajo.Text)
                End Using
                TOTALIZA()
                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            ' Runs on both branches, so the dialog is closed and released after every use.
            .Close()
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' After a second confirmation, sets a new HASTA on each vigencia row of this concept that
    ''' currently ends on the dialog's old date. It then reports how many rows changed.
    ''' </summary>
    Private Sub EstablecerNuevaVigencia()
        With frmLegajos_conceptos_fijos_vigencia_cambiar_vigencia_hasta
            .ShowDialog()
            If Not .cancelado Then
                ' Button2 makes No the default answer, so pressing Enter does not apply the
                ' change.
                If MessageBox.Show("Está seguro que desea cambiar la vigencia ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Hand, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                    Using CN As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
                        CN.Open()
                        Dim CD As Integer
                        ' The filter is on concept and old HASTA only, so all legajos sharing that
                        ' end date change together and each receives the same MENSAJE.
                        Using CMD As SqlCommand = New SqlCommand("UPDATE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA SET HASTA = @NUEVO_HASTA, MENSAJE = @MENSAJE WHERE HASTA = @HASTA AND CODIGO = @CODIGO", CN)
                            CMD.Parameters.AddWithValue("@CODIGO", Integer.Parse(txtCodigo.Text))
                            CMD.Parameters.AddWithValue("@NUEVO_HASTA", .txtNuevoHasta.Text)
                            CMD.Parameters.AddWithValue("@MENSAJE", .txtMensaje.Text)
                            CMD.Parameters.AddWithValue("@HASTA", .txtHasta.Text)
                            ' The affected-row count is shown at 70; zero means no row of this
                            ' concept ended on the given date.
                            CD = CMD.ExecuteNonQuery
                        End Using
                        ' The grid is reloaded from the database rather than patched, since any
                        ' number of rows may have changed.
                        FillGridVigencia()
                        TOTALIZA()
                        MessageBox.Show(CD & " registros han sido actualizados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End Using
                End If
            End If
            ' Disposed whether the user cancelled the dialog, declined the confirmation or applied
            ' the change.
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Shows the vigencia report for the current concept. The other Imprimir methods repeat these
    ''' steps with a different report class and caption suffix.
    ''' </summary>
    Private Sub ImprimirVigencia()
        Dim frm As New crLegajos_conceptos_fijos_vigencia
        ' Only the first data source is repointed, to the server, database and SQL login from the
        ' shared settings; False turns off integrated security, so the logon below is used.
        frm.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, False)
        frm.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        ' Refresh and VerifyDatabase run after the logon so the report checks its tables through
        ' the new connection, before any parameter is assigned.
        frm.Refresh()
        frm.VerifyDatabase()
        frm.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        frm.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        frm.SetParameterValue("CODIGO", Integer.Parse(txtCodigo.Text))
        ' The previous report is released before this one is assigned, so the shared viewer holds
        ' one open document from these methods at a time.
        LiberarReporteAnterior()
        frmReportesViewer.crv.ReportSource = frm
        frmReportesViewer.Text = Me.Text & " - Vigencia"
        frmReportesViewer.Show()
    End Sub

    ''' <summary>
    ''' Same steps for the importe report; REGISTRO_CUIT is set before NOMBRE_EMPRESA here, which
    ''' changes nothing because each parameter is set by name.
    ''' </summary>
    Private Sub ImprimirImporte()
        Dim frm As New crLegajos_conceptos_fijos_importe
        frm.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, False)
        frm.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        frm.Refresh()
        frm.VerifyDatabase()
        frm.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        frm.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        frm.SetParameterValue("CODIGO", Integer.Parse(txtCodigo.Text))
        LiberarReporteAnterior()
        frmReportesViewer.crv.ReportSource = frm
        frmReportesViewer.Text = Me.Text & " - Importe"
        frmReportesViewer.Show()
    End Sub

    ''' <summary>
    ''' Same steps for the porcentaje report; only the report class and the caption suffix differ.
    ''' </summary>
    Private Sub ImprimirPorcentaje()
        Dim frm As New crLegajos_conceptos_fijos_porcentaje
        frm.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, False)
        frm.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        frm.Refresh()
        frm.VerifyDatabase()
        frm.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        frm.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        frm.SetParameterValue("CODIGO", Integer.Parse(txtCodigo.Text))
        LiberarReporteAnterior()
        frmReportesViewer.crv.ReportSource = frm
        frmReportesViewer.Text = Me.Text & " - Porcentaje"
        frmReportesViewer.Show()
    End Sub

    ''' <summary>
    ''' Same steps for the precio report, with its own caption suffix so the viewer window shows
    ''' which tab was printed.
    ''' </summary>
    Private Sub ImprimirPrecio()
        Dim frm As New crLegajos_conceptos_fijos_precio
        frm.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, False)
        frm.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        frm.Refresh()
        frm.VerifyDatabase()
        frm.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        frm.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        frm.SetParameterValue("CODIGO", Integer.Parse(txtCodigo.Text))
        LiberarReporteAnterior()
        frmReportesViewer.crv.ReportSource = frm
        frmReportesViewer.Text = Me.Text & " - Precio"
        frmReportesViewer.Show()
    End Sub

    ''' <summary>
    ''' Same steps for the cantidad report.
    ''' </summary>
    Private Sub ImprimirCantidad()
        Dim frm As New crLegajos_conceptos_fijos_cantidad
        frm.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, False)
        frm.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        frm.Refresh()
        frm.VerifyDatabase()
        frm.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        frm.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        frm.SetParameterValue("CODIGO", Integer.Parse(txtCodigo.Text))
        LiberarReporteAnterior()
        frmReportesViewer.crv.ReportSource = frm
        frmReportesViewer.Text = Me.Text & " - Cantidad"
        frmReportesViewer.Show()
    End Sub

    ''' <summary>
    ''' Same steps for the monto report.
    ''' </summary>
    Private Sub ImprimirMonto()
        Dim frm As New crLegajos_conceptos_fijos_monto
        frm.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, False)
        frm.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        frm.Refresh()
        frm.VerifyDatabase()
        frm.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        frm.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        frm.SetParameterValue("CODIGO", Integer.Parse(txtCodigo.Text))
        LiberarReporteAnterior()
        frmReportesViewer.crv.ReportSource = frm
        frmReportesViewer.Text = Me.Text & " - Monto"
        frmReportesViewer.Show()
    End Sub

    ''' <summary>
    ''' Same steps for the incluir report.
    ''' </summary>
    Private Sub ImprimirIncluir()
        Dim frm As New crLegajos_conceptos_fijos_incluir
        frm.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, False)
        frm.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        frm.Refresh()
        frm.VerifyDatabase()
        frm.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        frm.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        frm.SetParameterValue("CODIGO", Integer.Parse(txtCodigo.Text))
        LiberarReporteAnterior()
        frmReportesViewer.crv.ReportSource = frm
        frmReportesViewer.Text = Me.Text & " - Incluir"
        frmReportesViewer.Show()
    End Sub

    ''' <summary>
    ''' Same steps for the válido report; the caption keeps the accented suffix.
    ''' </summary>
    Private Sub ImprimirValido()
        Dim frm As New crLegajos_conceptos_fijos_valido
        frm.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, False)
        frm.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        frm.Refresh()
        frm.VerifyDatabase()
        frm.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        frm.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        frm.SetParameterValue("CODIGO", Integer.Parse(txtCodigo.Text))
        LiberarReporteAnterior()
        frmReportesViewer.crv.ReportSource = frm
        frmReportesViewer.Text = Me.Text & " - Válido"
        frmReportesViewer.Show()
    End Sub

    ''' <summary>
    ''' Frees the report the viewer currently shows. TryCast yields Nothing for an empty viewer or
    ''' for a source that is not a ReportDocument, and then nothing is done.
    ''' </summary>
    Private Sub LiberarReporteAnterior()
        Dim anterior As CrystalDecisions.CrystalReports.Engine.ReportDocument = TryCast(frmReportesViewer.crv.ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument)
        If anterior IsNot Nothing Then
            ' The viewer's source is cleared before Close and Dispose so the viewer never keeps a
            ' reference to a disposed document.
            frmReportesViewer.crv.ReportSource = Nothing
            anterior.Close()
            anterior.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Empties all seven tab tables while keeping their columns, then calls TOTALIZA, as every
    ''' other change to these tables in this file does.
    ''' </summary>
    Private Sub Limpiar()
        dtVigencia.Rows.Clear()
        dtImporte.Rows.Clear()
        dtPorcentaje.Rows.Clear()
        dtPrecio.Rows.Clear()
        dtCantidad.Rows.Clear()
        dtIncluir.Rows.Clear()
        dtValido.Rows.Clear()
        TOTALIZA()
    End Sub
End Class
