' Builds the digital payroll book listing for the active month. The user picks a group in a
' dialog, PROCESO collects the matching legajos and calls PROCESO_ADD once per distinct CUIL, and
' the click handler then sorts the rows of dtPADRON into omitted, erroneous and exportable tables.
' The visibility of the Cancel button serves as the run flag: PROCESO checks it between legajos,
' and the click handler checks it again before saving. Afterwards the totals, the tree counts and
' the summary grid are refreshed, and the text file is written only when the run was not
' cancelled.
Imports Melrilia_SJ_Codigo_estatico_liquidacion
Imports Melrilia_Logger
Imports GalteMex

Partial Public Class frmSJ_Listados_movimientos_lsd_docentes
    Inherits System.Windows.Forms.Form

    Private Sub frmSJ_ListadosMovimientosLSD_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' The employer type is read once from the CUIT record in REGISTRO_CUIT and kept in
        ' TIPO_EMPLEADOR for later steps.
        TIPO_EMPLEADOR = oTABLA_CUIT.SJ_SICOSS_TIPO_EMPLEADOR(REGISTRO_CUIT)

    End Sub

    Private Sub GenerarToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GenerarToolStripButton1.Click

        Dim oFormTiposLiquidaciones As frmSJ_ListadosMovimientosGenerarLSDGrupo
        oFormTiposLiquidaciones = frmSJ_ListadosMovimientosGenerarLSDGrupo

        oFormTiposLiquidaciones.ShowDialog()

        If oFormTiposLiquidaciones.CANCELADO = False Then

            ' The group number is the 1-based position of the chosen row, so the second item
            ' yields 2, which PROCESO treats specially; when the dialog was not cancelled, a row
            ' must be selected or this line fails.
            txtGrupo.Text = oFormTiposLiquidaciones.lv.SelectedItems(0).Index + 1
            txtGrupo_descripcion.Text = (oFormTiposLiquidaciones.lv.SelectedItems(0).Index + 1) & " - " & oFormTiposLiquidaciones.lv.SelectedItems(0).SubItems(1).Text

        Else

            txtGrupo.Text = ""
            txtGrupo_descripcion.Text = ""

        End If

        oFormTiposLiquidaciones.Dispose()
        oFormTiposLiquidaciones = Nothing

        ' An empty description means the dialog was cancelled, so the previous results are left
        ' untouched.
        If txtGrupo_descripcion.Text = "" Then
            Exit Sub
        End If

        ' All result tables are emptied so a new run never mixes its rows with those of an earlier
        ' run.
        dtLEGAJOS.Rows.Clear()
        dtPADRON.Rows.Clear()
        dtEXPORTAR.Rows.Clear()
        dtOMITIDOS.Rows.Clear()
        dtERRORES.Rows.Clear()
        dtOBSERVACIONES.Rows.Clear()

        ' While the run lasts only Cancel is shown, and its visibility is later read as proof that
        ' the run was not cancelled.
        GenerarToolStripButton1.Visible = False
        SalirToolStripButton1.Visible = False

        CancelarToolStripButton1.Visible = True

        PROCESO()

        Dim iCONTADOR As Integer = 0

        ' Each padrón row lands in exactly one table, and OMITIR931 takes precedence over VALIDO.
        ' Only exported rows get RENGLON, numbered by their own count, so valid, invalid, valid
        ' gives RENGLON 1 and 2.
        For dx As Integer = 0 To dtPADRON.Count - 1

            With dtPADRON.Item(dx)

                If .OMITIR931 = True Then

                    dtOMITIDOS.ImportRow(dtPADRON.Item(dx))

                Else

                    If .VALIDO = False Then

                        dtERRORES.ImportRow(dtPADRON.Item(dx))

                    Else

                        iCONTADOR += 1

                        dtEXPORTAR.ImportRow(dtPADRON.Item(dx))
                        dtEXPORTAR.Item(dtEXPORTAR.Count - 1).RENGLON = iCONTADOR


                    End If

                End If

            End With

        Next

        TOTALIZA()

        tv.Nodes.Find("NodoPadron", True)(0).Text = "Padrón (" & dtPADRON.Rows.Count.ToString & ")"
        tv.Nodes.Find("NodoPadronExportar", True)(0).Text = "Padrón para exportar (" & dtEXPORTAR.Rows.Count.ToString & ")"
        tv.Nodes.Find("NodoPadronErrores", True)(0).Text = "Padrón con errores (" & dtERRORES.Rows.Count.ToString & ")"
        tv.Nodes.Find("NodoObservaciones", True)(0).Text = "Observaciones (" & dtOBSERVACIONES.Rows.Count.ToString & ")"
        tv.ExpandAll()

        TabControl1.SelectedTab = TabPageExploradoes

        Dim BindingSource1 As New BindingSource
        BindingSource1.DataSource = dtRESUMEN

        dgResumen.AutoGenerateColumns = False
        dgResumen.DataSource = BindingSource1

        ' If Cancel was hidden during the run, the partial result is still shown, but the save
        ' button is not enabled and no text file is written.
        If CancelarToolStripButton1.Visible = True Then
            GrabarToolStripButton1.Enabled = True
            GRABAR_TXT()
        End If

        GenerarToolStripButton1.Visible = True
        SalirToolStripButton1.Visible = True

        CancelarToolStripButton1.Visible = False

        If dtERRORES.Count > 0 Then

            MostrarError("Se han encotrado legajos con errores. Puede ingresar a los explorardores para inspeccionar el padrón, los aceptados y los errores.", "LISTADOS > MOVIMIENTOS > LIBRO DE SUELDO DIGITAL", "", Nothing)

        End If

    End Sub

    Private Sub PROCESO()

        ' The range covers the whole active month because day 0 of the next month is the last day
        ' of this one; month 2 in a leap year gives the 1st through the 29th.
        Dim oDESDE As Date = DateSerial(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, 1)
        Dim oHASTA As Date = DateSerial(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO + 1, 0)

        Using oConnection As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            oConnection.Open()

            Dim dtLEGAJOS_tmp As New DataTable

            Dim sSQL As String

            ' Selects legajos employed at any point in the month: hired by its last day and not
            ' gone before its first day. A NULL FECHA_EGRESO counts as still employed.
            sSQL = "
         SELECT 
         LEGAJO, 
         CUIL 
         FROM SJ_TABLA_LEGAJOS 
         WHERE 
         REGISTRO_CUIT = @REGISTRO_CUIT AND 
         FECHA_INGRESO <= @ULTIMA_FECHA AND 
         ISNULL(FECHA_EGRESO, @ULTIMA_FECHA) >= @PRIMER_FECHA ORDER BY LEGAJO"

            Using oDataAdapter As New SqlClient.SqlDataAdapter(sSQL, oConnection)

                oDataAdapter.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                oDataAdapter.SelectCommand.Parameters.AddWithValue("@PRIMER_FECHA", oDESDE)
                oDataAdapter.SelectCommand.Parameters.AddWithValue("@ULTIMA_FECHA", oHASTA)
                oDataAdapter.Fill(dtLEGAJOS_tmp)

            End Using

            For dx As Integer = 0 To dtLEGAJOS_tmp.Rows.Count - 1

                ' The first pass keeps only legajos that have a receipt in the active liquidation
                ' of the period.
                If oSJ_LIQUIDACIONES_RECIBOS.EXISTE(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, SJ_LIQUIDACION_ACTIVADO, dtLEGAJOS_tmp.Rows(dx).Item("LEGAJO")) = True Then

                    dtLEGAJOS.AddLEGAJOSRow(dtLEGAJOS.NewLEGAJOSRow)
                    dtLEGAJOS.Item(dtLEGAJOS.Count - 1).LEGAJO = dtLEGAJOS_tmp.Rows(dx).Item("LEGAJO")
                    ' A NULL CUIL becomes an empty string, and such legajos are keyed by LEGAJO in
                    ' the check below.
                    dtLEGAJOS.Item(dtLEGAJOS.Count - 1).CUIL = dtLEGAJOS_tmp.Rows(dx).Item("CUIL").ToString

                End If

            Next

            ' Group 2 also appends every legajo with no monthly receipt. These come after the
            ' first pass, so a legajo found in both passes keeps its first entry through the key
            ' check below.
            If CInt(txtGrupo.Text) = 2 Then

                For dx As Integer = 0 To dtLEGAJOS_tmp.Rows.Count - 1

                    If oSJ_LIQUIDACIONES_RECIBOS.EXISTE_MENSUAL(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, dtLEGAJOS_tmp.Rows(dx).Item("LEGAJO")) = False Then

                        dtLEGAJOS.AddLEGAJOSRow(dtLEGAJOS.NewLEGAJOSRow)
                        dtLEGAJOS.Item(dtLEGAJOS.Count - 1).LEGAJO = dtLEGAJOS_tmp.Rows(dx).Item("LEGAJO")
                        dtLEGAJOS.Item(dtLEGAJOS.Count - 1).CUIL = dtLEGAJOS_tmp.Rows(dx).Item("CUIL").ToString

                    End If

                Next

            End If

            ToolStripProgressBar.Minimum = 0
            ' The maximum counts all legajos, including those skipped by the key check, so the bar
            ' still ends full.
            ToolStripProgressBar.Maximum = dtLEGAJOS.Count

            Dim oCUIL As New List(Of String)

            For dx As Integer = 0 To dtLEGAJOS.Count - 1

                With dtLEGAJOS.Item(dx)


                    ' Exit Sub leaves through the Using block, so the connection is closed even
                    ' when the run is cancelled.
                    If CancelarToolStripButton1.Visible = False Then
                        Exit Sub
                    Else

                        ' PROCESO_ADD runs once per CUIL, or once per legajo when the CUIL is empty.
                        ' The first legajo in dtLEGAJOS order wins, and later ones with the same
                        ' key are skipped.
                        Dim sCLAVE As String = If(.CUIL = "", "LEGAJO:" & .LEGAJO.ToString, .CUIL)

                        If oCUIL.Contains(sCLAVE) = False Then

                            PROCESO_ADD(dtLEGAJOS.Item(dx).LEGAJO, False)
                            oCUIL.Add(sCLAVE)

                        End If


                        ' DoEvents lets the form repaint and handle a Cancel click between
                        ' legajos; otherwise the visibility check above could not see a click made
                        ' during the loop.
                        Application.DoEvents()

                        ToolStripProgressBar.Value = dx + 1

                    End If

                End With

            Next dx

        End Using


    End Sub


End Class
