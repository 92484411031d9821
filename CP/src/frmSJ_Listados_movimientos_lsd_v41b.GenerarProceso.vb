' Builds the digital payroll-book listing for the active CUIT and period. The Generar button asks
' for a group, clears the working tables and calls PROCESO, which selects the legajos employed
' during the active month and passes each one to PROCESO_ADD. The handler then splits the rows of
' dtPADRON into exported, omitted and error rows, totals them, labels the tree, binds the summary
' and writes the text file. The visibility of the Cancelar button doubles as the running flag:
' PROCESO stops when it is hidden, and the file is written only while it stays visible.
Imports System.Data.SqlClient

Partial Public Class frmSJ_Listados_movimientos_lsd_v41b
    Inherits System.Windows.Forms.Form

    Private Sub frmSJ_ListadosMovimientosLSD_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The employer type is looked up once, when the form loads, for the current REGISTRO_CUIT.
        TIPO_EMPLEADOR = oTABLA_CUIT.SJ_SICOSS_TIPO_EMPLEADOR(REGISTRO_CUIT)

    End Sub

    Private Sub GenerarToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GenerarToolStripButton1.Click

        '//
        '// Selecciona el grupo
        '//

        With frmSJ_ListadosMovimientosGenerarLSDGrupo

            .ShowDialog()

            If Not (.CANCELADO) Then

                ' The group number is the 1-based position of the chosen row in the dialog's list,
                ' so picking the second row gives "2", which PROCESO treats specially.
                txtGrupo.Text = (.lv.SelectedItems(0).Index + 1).ToString

                txtGrupo_descripcion.Text = (.lv.SelectedItems(0).Index + 1) & " - " & .lv.SelectedItems(0).SubItems(1).Text

            Else

                ' Cancelling the dialog empties both fields, so the empty-description check below
                ' ends the handler without processing.
                txtGrupo.Text = ""

                txtGrupo_descripcion.Text = ""

            End If

            ' The dialog is disposed only after its selection has been read from .lv.
            .Dispose()

        End With

        '//
        '// comienza el proceso...
        '//

        If txtGrupo_descripcion.Text = "" Then Exit Sub

        ' Clearing every working table keeps rows from a previous run out of this one.
        dtLEGAJOS.Rows.Clear()

        dtPADRON.Rows.Clear()

        dtEXPORTAR.Rows.Clear()

        dtOMITIDOS.Rows.Clear()

        dtERRORES.Rows.Clear()

        dtOBSERVACIONES.Rows.Clear()

        ' Hiding Generar and Salir and showing Cancelar marks the run as in progress; PROCESO
        ' tests Cancelar's visibility, and so does the save step.
        GenerarToolStripButton1.Visible = False

        SalirToolStripButton1.Visible = False

        CancelarToolStripButton1.Visible = True

        PROCESO()

        '//
        '// aceptados y omitidos 931
        '//

        Dim RENGLON As Integer = 0

        For I As Integer = 0 To dtPADRON.Count - 1

            With dtPADRON(I)

                ' Rows are routed in priority order: omitted first, then invalid, and only the
                ' rest are exported. A row that is both omitted and invalid lands in dtOMITIDOS
                ' only.
                If .OMITIR931 Then

                    dtOMITIDOS.ImportRow(dtPADRON(I))

                ElseIf Not .VALIDO Then

                    dtERRORES.ImportRow(dtPADRON(I))

                Else

                    RENGLON = RENGLON + 1

                    dtEXPORTAR.ImportRow(dtPADRON(I))

                    ' RENGLON numbers the exported rows consecutively from 1, skipping omitted and
                    ' error rows; padron rows that are valid, omitted and valid get 1 and 2.
                    dtEXPORTAR(dtEXPORTAR.Count - 1).RENGLON = RENGLON

                End If

            End With

        Next

        TOTALIZA()

        '//
        '// Sitúa la cantidad nodos
        '//

        tv.Nodes.Find("NodoPadron", True)(0).Text = "Padrón (" & dtPADRON.Rows.Count.ToString & ")"

        tv.Nodes.Find("NodoPadronExportar", True)(0).Text = "Padrón para exportar (" & dtEXPORTAR.Rows.Count.ToString & ")"

        tv.Nodes.Find("NodoPadronErrores", True)(0).Text = "Padrón con errores (" & dtERRORES.Rows.Count.ToString & ")"

        tv.Nodes.Find("NodoObservaciones", True)(0).Text = "Observaciones (" & dtOBSERVACIONES.Rows.Count.ToString & ")"

        tv.ExpandAll()

        TabControl1.SelectedTab = TabPageExploradoes

        '//
        '// Totales
        '//

        Dim bs As New BindingSource
        bs.DataSource = dtRESUMEN
        dgResumen.AutoGenerateColumns = False
        dgResumen.DataSource = bs

        '//
        '// graba los registros en archivo txt
        '//
        If CancelarToolStripButton1.Visible Then
            ' Saving is enabled only when the run was not cancelled, and the text file is written
            ' only if at least one row was accepted.
            GrabarToolStripButton1.Enabled = True
            If dtEXPORTAR.Count > 0 Then
                GRABAR_TXT()
            End If
        End If

        '//
        '// actualiza botoón
        '//

        GenerarToolStripButton1.Visible = True

        SalirToolStripButton1.Visible = True

        CancelarToolStripButton1.Visible = False

        '//
        '// mensage final
        '//

        If dtERRORES.Count > 0 Then
            MostrarError("Se han encotrado legajos con errores. Puede ingresar a los explorardores para inspeccionar el padrón, los aceptados y los errores.", "LISTADOS > MOVIMIENTOS > LIBRO DE SUELDO DIGITAL", "", Nothing)
        End If

    End Sub

    Private Sub PROCESO()

        ' The flag is reset so that a value left from a previous run does not stop this one.
        error_critico = False

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)

            cn.Open()

            Dim SJ_ANIO_MES_PRIMER_DIA_MES As Date = DateSerial(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, 1)
            ' Day 0 of the following month is the last day of the active month, so @HASTA is the
            ' month's last day; month 12 becomes DateSerial(year, 13, 0), the last day of
            ' December.
            Dim SJ_ANIO_MES_PRIMER_DIA_PROXIMO_MES As Date = DateSerial(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO + 1, 0)

            '//
            '// LEGAJOS A PROCESAR
            '//

            Dim dtELEGIBLES As New DataTable

            ' Selects legajos employed at any point in the month: those who joined by its last day
            ' and had not left before its first. A null egreso is treated as a far-future date, so
            ' current employees qualify.
            Using da As New SqlClient.SqlDataAdapter(
                "
         SELECT 
         LEGAJO 
         FROM SJ_TABLA_LEGAJOS 
         WHERE 
         REGISTRO_CUIT = @REGISTRO_CUIT AND
         FECHA_INGRESO <= @HASTA AND
         ISNULL(FECHA_EGRESO, CONVERT(date, '20991231')) >= @DESDE 
         ORDER BY CUIL", CADENA_CONEXION_SQLSERVER)

                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                da.SelectCommand.Parameters.AddWithValue("@DESDE", SJ_ANIO_MES_PRIMER_DIA_MES)
                da.SelectCommand.Parameters.AddWithValue("@HASTA", SJ_ANIO_MES_PRIMER_DIA_PROXIMO_MES)
                da.Fill(dtELEGIBLES)

            End Using

            For I As Integer = 0 To dtELEGIBLES.Rows.Count - 1

                ' Legajos that have a receipt in the active liquidation are added first, in CUIL
                ' order.
                If oSJ_LIQUIDACIONES_RECIBOS.EXISTE(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, SJ_LIQUIDACION_ACTIVADO, dtELEGIBLES.Rows(I).Item("LEGAJO")) Then

                    dtLEGAJOS.AddLEGAJOSRow(dtLEGAJOS.NewLEGAJOSRow)

                    dtLEGAJOS(dtLEGAJOS.Count - 1).LEGAJO = dtELEGIBLES.Rows(I).Item("LEGAJO")

                End If

            Next

            ' For group 2, legajos without a monthly receipt for the period are appended as well.
            If CInt(txtGrupo.Text) = 2 Then

                For I As Integer = 0 To dtELEGIBLES.Rows.Count - 1

                    If Not oSJ_LIQUIDACIONES_RECIBOS.EXISTE_MENSUAL(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, dtELEGIBLES.Rows(I).Item("LEGAJO")) Then

                        dtLEGAJOS.AddLEGAJOSRow(dtLEGAJOS.NewLEGAJOSRow)

                        dtLEGAJOS(dtLEGAJOS.Count - 1).LEGAJO = dtELEGIBLES.Rows(I).Item("LEGAJO")

                    End If

                Next

            End If

            ToolStripProgressBar.Minimum = 0

            ' Maximum equals the legajo count, so the value I + 1 reaches it on the last legajo.
            ToolStripProgressBar.Maximum = dtLEGAJOS.Count

            '//
            '// procceso de carga
            '//

            For I As Integer = 0 To dtLEGAJOS.Count - 1

                ' This is checked before each legajo. Leaving here still lets the handler split
                ' and show the rows gathered so far, but it skips saving.
                If Not CancelarToolStripButton1.Visible Then
                    Exit Sub
                End If

                PROCESO_ADD(dtLEGAJOS(I).LEGAJO, False)

                ' DoEvents lets the form repaint and handle a Cancelar click between legajos.
                Application.DoEvents()

                ToolStripProgressBar.Value = I + 1

                ' The loop stops after the legajo during which error_critico became set; Exit Sub
                ' inside Using still closes the connection.
                If error_critico Then
                    Exit Sub
                End If

            Next

        End Using

    End Sub

End Class
