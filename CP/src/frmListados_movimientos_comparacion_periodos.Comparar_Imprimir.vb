' Compares the payroll liquidation typed in txtPeriodo (the reference) with the active liquidation
' held in SJ_Module1, and prints the differences. The comparison reads both periods' receipts from
' SJ_LIQUIDACIONES_RECIBOS ordered by LEGAJO and merges the two streams. Each legajo found only in
' the reference becomes a baja, each one found only in the active period becomes an alta, and each
' legajo in both periods is checked field by field and passed to ApareoConceptos. The results
' collect in the shared dsCompara dataset, which feeds the grids and every Imprimir report.
' Printing therefore shows whatever the last comparison left in dsCompara.
Imports GalteMex
Imports GalteMex.Module1
Imports GalteMex.SJ_Module1
Imports System.Data.SqlClient


Partial Public Class frmListados_movimientos_comparacion_periodos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' tc picks the legajos page (index 0) or the conceptos page (index 1), and tc1 and tc2 pick
    ''' alta (0) or baja (1) within each page; ToolStripButton1_Click uses these indexes to choose
    ''' which report to print.
    ''' </summary>
    Friend WithEvents tc As System.Windows.Forms.TabControl
    Friend WithEvents tc1 As System.Windows.Forms.TabControl
    Friend WithEvents tc2 As System.Windows.Forms.TabControl

    ''' <summary>
    ''' Builds a new comparison in dsCompara by walking two LEGAJO-ordered readers in step. Both
    ''' readers must be in the same ascending order for the merge to be correct. A progress bar is
    ''' sized from the row counts and advanced once per row consumed. After the merge, the grids are
    ''' rebound to the new tables.
    ''' </summary>
    Private Sub CompararToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CompararToolStripButton.Click
        ' Rejects the comparison only when the year, month and liquidation number all equal the
        ' active ones. A period with the same year and month but another liquidation number still
        ' passes.
        If GalteMex.Module1.GetAnioPeriodo(Me.txtPeriodo.Text) = SJ_Module1.SJ_ANIO_ACTIVADO And _
        GalteMex.Module1.GetMesPeriodo(Me.txtPeriodo.Text) = SJ_Module1.SJ_MES_ACTIVADO And _
        GalteMex.Module1.GetLiquidacionPeriodo(Me.txtPeriodo.Text) = SJ_Module1.SJ_LIQUIDACION_ACTIVADO Then
            MessageBox.Show("Está intentando comparar contra la misma liquidación activa.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtPeriodo.Focus()
            Exit Sub
        End If

        ' Checks that the reference liquidation exists before any query runs; otherwise both
        ' readers would be built for a period with no data.
        If Not oSJ_LIQUIDACIONES.EXISTE( _
        GalteMex.Module1.GetAnioPeriodo(Me.txtPeriodo.Text), _
        GalteMex.Module1.GetMesPeriodo(Me.txtPeriodo.Text), _
        GalteMex.Module1.GetLiquidacionPeriodo(Me.txtPeriodo.Text)) Then
            MessageBox.Show("Período inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtPeriodo.Focus()
            Exit Sub
        End If

        Dim fin_registros_referencia As Boolean = False
        Dim fin_registros_actual As Boolean = False


        ' The button stays disabled while the merge runs. Application.DoEvents inside the loops
        ' processes UI clicks, and disabling the button keeps this handler from starting again
        ' mid-comparison; the Finally block re-enables it even if an exception is thrown.
        Me.CompararToolStripButton.Enabled = False
        ' A fresh dataset is needed because every branch below only appends rows; reusing the old
        ' one would mix in the previous comparison's results.
        dsCompara = New DataSetSJ_Listados_comparacion_periodos ' Limpio cualquier comparación de servicio previa.
        Try
        Using cnn As New SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
            cnn.Open()


            Dim registros_referencia, registros_actuales, total_registros, barra As Int32

            registros_referencia = 0
            registros_actuales = 0

            ' Counts the reference rows so the progress bar maximum is known before reading. For
            ' example, 120 reference rows plus 125 active rows give a Maximum of 245.
            Using cmd As SqlCommand = New SqlCommand("SELECT COUNT(*) FROM SJ_LIQUIDACIONES_RECIBOS" & _
            " WHERE REGISTRO_CUIT = @REGISTRO_CUIT" & _
            " AND ANIO = @ANIO" & _
            " AND MES = @MES" & _
            " AND LIQUIDACION = @LIQUIDACION", cnn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@ANIO", GalteMex.Module1.GetAnioPeriodo(Me.txtPeriodo.Text))
                cmd.Parameters.AddWithValue("@MES", GalteMex.Module1.GetMesPeriodo(Me.txtPeriodo.Text))
                cmd.Parameters.AddWithValue("@LIQUIDACION", GalteMex.Module1.GetLiquidacionPeriodo(Me.txtPeriodo.Text))

                registros_referencia = cmd.ExecuteScalar

            End Using

            ' Same count for the active liquidation, using the SJ_Module1 values instead of the
            ' parsed text box.
            Using cmd As SqlCommand = New SqlCommand("SELECT COUNT(*) FROM SJ_LIQUIDACIONES_RECIBOS" & _
            " WHERE REGISTRO_CUIT = @REGISTRO_CUIT" & _
            " AND ANIO = @ANIO" & _
            " AND MES = @MES" & _
            " AND LIQUIDACION = @LIQUIDACION", cnn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@ANIO", SJ_Module1.SJ_ANIO_ACTIVADO)
                cmd.Parameters.AddWithValue("@MES", SJ_Module1.SJ_MES_ACTIVADO)
                cmd.Parameters.AddWithValue("@LIQUIDACION", SJ_Module1.SJ_LIQUIDACION_ACTIVADO)

                registros_actuales = cmd.ExecuteScalar

            End Using

            total_registros = registros_referencia + registros_actuales

            frmProgreso.pb.Minimum = 0
            frmProgreso.pb.Maximum = total_registros
            frmProgreso.Show()
            frmProgreso.TopMost = True

            ' barra rises by 1 for each row that becomes an alta or baja and by 2 for each matched
            ' pair, so after both tails it reaches total_registros (245 in the example).
            barra = 0

            Dim drPadronReferencia As SqlDataReader
            Dim drPadronActual As SqlDataReader

            ' The aliases with spaces are needed because the copy loops look up reader fields by
            ' the dataset column Caption; a caption with no matching column here would fail at
            ' lookup. ORDER BY LEGAJO is what makes the merge below valid.
            Using sqlcmd_referencia As New SqlCommand("SELECT LEGAJO, NOMBRE, TIPO_DOCUMENTO AS [TIPO DOCUMENTO], NUMERO_DOCUMENTO AS [NUMERO DOCUMENTO], SEXO, ESTADO_CIVIL AS [ESTADO CIVIL], TITULO, FECHA_INGRESO, FECHA_EGRESO, ANTIGUEDAD_RECONOCIDA AS [ANTIGUEDAD RECONOCIDA], CONDICION, CODIGO_SITUACION AS [CODIGO SITUACION], DESCRIPCION_SITUACION AS [DESCRIPCION SITUACION], ANTIGUEDAD, CUIL, DEJOS_TIPO_PORCENTAJE AS [REGIMEN JUBILATORIO], CODIGO_CATEGORIA AS [CODIGO CATEGORIA], DESCRIPCION_CATEGORIA AS [DESCRIPCION CATEGORIA], FECHA_CATEGORIA AS [FECHA CATEGORIA], CODIGO_CONVENIO AS [CODIGO CONVENIO], DESCRIPCION_CONVENIO AS [DESCRIPCION CONVENIO], FUNCION, CODIGO_PARTICION AS [CODIGO PARTICION], DESCRIPCION_PARTICION AS [DESCRIPCION PARTICION], CODIGO_AREA AS [CODIGO AREA], DESCRIPCION_AREA AS [DESCRIPCION AREA], CORTE_CONTROL AS [CORTE CONTROL], BASICO, NETO FROM SJ_LIQUIDACIONES_RECIBOS" & _
            " WHERE REGISTRO_CUIT = @REGISTRO_CUIT" & _
            " AND ANIO = @ANIO" & _
            " AND MES = @MES" & _
            " AND LIQUIDACION = @LIQUIDACION" & _
                        " ORDER BY LEGAJO", cnn)
                sqlcmd_referencia.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                sqlcmd_referencia.Parameters.AddWithValue("@ANIO", GalteMex.Module1.GetAnioPeriodo(Me.txtPeriodo.Text))
                sqlcmd_referencia.Parameters.AddWithValue("@MES", GalteMex.Module1.GetMesPeriodo(Me.txtPeriodo.Text))
                sqlcmd_referencia.Parameters.AddWithValue("@LIQUIDACION", GalteMex.Module1.GetLiquidacionPeriodo(Me.txtPeriodo.Text))

                drPadronReferencia = sqlcmd_referencia.ExecuteReader

            End Using

            ' Identical select for the active liquidation; its column list has to stay in step
            ' with the reference query, because the same table captions are read from both
            ' readers.
            Using sqlcmd_actual As New SqlCommand("SELECT LEGAJO, NOMBRE, TIPO_DOCUMENTO AS [TIPO DOCUMENTO], NUMERO_DOCUMENTO AS [NUMERO DOCUMENTO], SEXO, ESTADO_CIVIL AS [ESTADO CIVIL], TITULO, FECHA_INGRESO, FECHA_EGRESO, ANTIGUEDAD_RECONOCIDA AS [ANTIGUEDAD RECONOCIDA], CONDICION, CODIGO_SITUACION AS [CODIGO SITUACION], DESCRIPCION_SITUACION AS [DESCRIPCION SITUACION], ANTIGUEDAD, CUIL, DEJOS_TIPO_PORCENTAJE AS [REGIMEN JUBILATORIO], CODIGO_CATEGORIA AS [CODIGO CATEGORIA], DESCRIPCION_CATEGORIA AS [DESCRIPCION CATEGORIA], FECHA_CATEGORIA AS [FECHA CATEGORIA], CODIGO_CONVENIO AS [CODIGO CONVENIO], DESCRIPCION_CONVENIO AS [DESCRIPCION CONVENIO], FUNCION, CODIGO_PARTICION AS [CODIGO PARTICION], DESCRIPCION_PARTICION AS [DESCRIPCION PARTICION], CODIGO_AREA AS [CODIGO AREA], DESCRIPCION_AREA AS [DESCRIPCION AREA], CORTE_CONTROL AS [CORTE CONTROL], BASICO, NETO FROM SJ_LIQUIDACIONES_RECIBOS" & _
            " WHERE REGISTRO_CUIT = @REGISTRO_CUIT" & _
            " AND ANIO = @ANIO" & _
            " AND MES = @MES" & _
            " AND LIQUIDACION = @LIQUIDACION" & _
            " ORDER BY LEGAJO", cnn)
                sqlcmd_actual.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                sqlcmd_actual.Parameters.AddWithValue("@ANIO", SJ_Module1.SJ_ANIO_ACTIVADO)
                sqlcmd_actual.Parameters.AddWithValue("@MES", SJ_Module1.SJ_MES_ACTIVADO)
                sqlcmd_actual.Parameters.AddWithValue("@LIQUIDACION", SJ_Module1.SJ_LIQUIDACION_ACTIVADO)

                drPadronActual = sqlcmd_actual.ExecuteReader

            End Using

            ' Priming reads put each reader on its first row. If either period is empty, the main
            ' loop is skipped and one of the tail loops moves the whole other set; for example, an
            ' empty reference makes every active row an alta.
            If Not drPadronReferencia.Read Then
                fin_registros_referencia = True
            End If
            If Not drPadronActual.Read Then
                fin_registros_actual = True
            End If

            ' Runs only while both readers hold an unprocessed current row. Trace: reference
            ' legajos 3, 5 and active legajos 5, 7. Legajo 3 is lower, so it becomes a baja and
            ' only the reference reader advances. The two 5s match, so they are compared and both
            ' readers advance. The reference reader then ends, which stops this loop, and the tail
            ' loop turns 7 into an alta.
            Do While Not (fin_registros_referencia Or fin_registros_actual)
                ' The legajos are compared as Long values, so the database ordering of LEGAJO has
                ' to agree with numeric order; otherwise matching legajos would be reported as an
                ' alta and a baja.
                If CLng(drPadronReferencia("legajo")) < CLng(drPadronActual("legajo")) Then

                    '**************************************************************
                    ' REGISTRO DADO DE BAJA.
                    '**************************************************************
                    Dim newrow = dsCompara.BAJAS_PADRON.NewBAJAS_PADRONRow
                    ' Fills the row column by column, taking each value from the reader field
                    ' whose name equals that column's Caption.
                    For i As Int32 = 0 To dsCompara.BAJAS_PADRON.Columns.Count - 1
                        newrow.Item(i) = drPadronReferencia.Item(dsCompara.BAJAS_PADRON.Columns(i).Caption)
                    Next
                    dsCompara.BAJAS_PADRON.Rows.Add(newrow)
                    '**************************************************************

                    If Not drPadronReferencia.Read Then
                        fin_registros_referencia = True
                    End If

                    barra += 1
                ElseIf CLng(drPadronReferencia("legajo")) > CLng(drPadronActual("legajo")) Then

                    '**************************************************************
                    ' REGISTRO DADO DE ALTA.
                    '**************************************************************
                    Dim newrow = dsCompara.ALTAS_PADRON.NewALTAS_PADRONRow
                    For i As Int32 = 0 To dsCompara.ALTAS_PADRON.Columns.Count - 1
                        newrow.Item(i) = drPadronActual.Item(dsCompara.ALTAS_PADRON.Columns(i).Caption)
                    Next
                    dsCompara.ALTAS_PADRON.Rows.Add(newrow)
                    '**************************************************************

                    If Not drPadronActual.Read Then
                        fin_registros_actual = True
                    End If

                    barra += 1
                Else

                    '**************************************************************
                    ' REGISTRO QUE EXISTE EN AMBOS PERÍODOS.
                    '**************************************************************
                    Dim Modifico_legajo As Boolean = False
                    ' Only fields flagged Comparar are checked. The values are compared as
                    ' strings, so DBNull and an empty string both become "" and do not count as a
                    ' change.
                    For Each cc As cCamposComparacion In CamposPadron
                        If cc.Comparar = True And drPadronReferencia(cc.Nombre).ToString <> drPadronActual(cc.Nombre).ToString Then
                            ' Each differing field adds one MODIFICACIONES_PADRON2 row carrying
                            ' the legajo, the field name and both values. These rows are what the
                            ' detail grid shows under the legajo's header row.
                            Dim newrow = dsCompara.MODIFICACIONES_PADRON2.NewMODIFICACIONES_PADRON2Row
                            newrow.Item("legajo") = drPadronActual.Item("legajo")
                            newrow.Item("campo") = cc.Nombre
                            ' Date fields are shown as dd/MM/yyyy and a null date as an empty
                            ' string. Other types use ToString, so a number keeps its default text
                            ' form.
                            If cc.Tipo Is GetType(System.DateTime) Then
                                If Not IsDBNull(drPadronActual.Item(cc.Nombre)) Then
                                    newrow.Item("valor_actual") = Format(drPadronActual.Item(cc.Nombre), "dd/MM/yyyy")
                                Else
                                    newrow.Item("valor_actual") = ""
                                End If
                                If Not IsDBNull(drPadronReferencia.Item(cc.Nombre)) Then
                                    newrow.Item("valor_anterior") = Format(drPadronReferencia.Item(cc.Nombre), "dd/MM/yyyy")
                                Else
                                    newrow.Item("valor_anterior") = ""
                                End If
                            Else
                                newrow.Item("valor_actual") = drPadronActual.Item(cc.Nombre).ToString
                                newrow.Item("valor_anterior") = drPadronReferencia.Item(cc.Nombre).ToString
                            End If

                            dsCompara.MODIFICACIONES_PADRON2.Rows.Add(newrow)
                            Modifico_legajo = True
                        End If
                    Next
                    ' A single MODIFICACIONES_PADRON1 header row is added per legajo, and only if
                    ' at least one field differed. It copies the active-period values by Caption,
                    ' just like the alta and baja rows.
                    If Modifico_legajo Then
                        Dim newrow = dsCompara.MODIFICACIONES_PADRON1.NewMODIFICACIONES_PADRON1Row
                        For i As Int32 = 0 To dsCompara.MODIFICACIONES_PADRON1.Columns.Count - 1
                            newrow.Item(i) = drPadronActual.Item(dsCompara.MODIFICACIONES_PADRON1.Columns(i).Caption)
                        Next
                        dsCompara.MODIFICACIONES_PADRON1.Rows.Add(newrow)
                    End If
                    '**************************************************************


                    ApareoConceptos(drPadronReferencia("legajo"))

                    If Not drPadronReferencia.Read Then
                        fin_registros_referencia = True
                    End If
                    If Not drPadronActual.Read Then
                        fin_registros_actual = True
                    End If

                    ' Adds two because one row was consumed from each reader.
                    barra += 2
                End If

                frmProgreso.pb.Value = barra
                ' Lets the progress form repaint between rows; without it the bar would not update
                ' until the loop ended.
                Application.DoEvents()
            Loop


            ' En el loop anterior se comparó hasta que llegó al final de aquel archivo
            ' que posea registros de la liquidación activa. Eso quiere decir que todos los registros
            ' resntantes se trata de registros (legajos) que han sido dados de baja, y que estaban 
            ' en el archivo que posee los registros de la liquidación con la que se está comparando
            ' la liquidación activa.

            If Not fin_registros_referencia Then

                ' Do…Loop While runs the body before reading, because the reader is already on a
                ' row that the main loop left unprocessed.
                Do
                    Dim newrow = dsCompara.BAJAS_PADRON.NewBAJAS_PADRONRow
                    For i As Int32 = 0 To dsCompara.BAJAS_PADRON.Columns.Count - 1
                        newrow.Item(i) = drPadronReferencia.Item(dsCompara.BAJAS_PADRON.Columns(i).Caption)
                    Next
                    dsCompara.BAJAS_PADRON.Rows.Add(newrow)

                    barra = barra + 1
                    frmProgreso.pb.Value = barra
                    Application.DoEvents()
                Loop While drPadronReferencia.Read

            End If

            ' En el loop anterior se comparó hasta que llegó al final del archivo que posea
            ' registros de la liquidación con la que se está comparando la liquidación activa.
            ' Eso quiere decir que todos los registros restantes se trata de registros (legajos)
            ' que han sido dados de alta, y que no están en el archivo de la liquidación con la 
            ' que se está comparando la liquidación activa.

            If Not fin_registros_actual Then

                ' Same pattern for the remaining active rows: the current row is written before
                ' the next Read.
                Do
                    Dim newrow = dsCompara.ALTAS_PADRON.NewALTAS_PADRONRow
                    For i As Int32 = 0 To dsCompara.ALTAS_PADRON.Columns.Count - 1
                        newrow.Item(i) = drPadronActual.Item(dsCompara.ALTAS_PADRON.Columns(i).Caption)
                    Next
                    dsCompara.ALTAS_PADRON.Rows.Add(newrow)

                    barra = barra + 1
                    frmProgreso.pb.Value = barra
                    Application.DoEvents()
                Loop While drPadronActual.Read

            End If

        End Using
        Finally
            ' Runs on both success and exception, so a failed query does not leave the button
            ' disabled.
            Me.CompararToolStripButton.Enabled = True
        End Try

        ' The progress form is closed only after the Try block completes; on an exception the
        ' handler leaves before reaching here.
        frmProgreso.Close()
        frmProgreso.Dispose()






        ' Column generation is off so the designer-defined columns bind by name. Altas and bajas
        ' are sorted by NOMBRE through the DefaultView, while the merge built them in LEGAJO
        ' order.
        Me.dgPadronAltas.AutoGenerateColumns = False
        dsCompara.ALTAS_PADRON.DefaultView.Sort = "NOMBRE"
        Me.dgPadronAltas.DataSource = dsCompara.ALTAS_PADRON.DefaultView


        Me.dgPadronBajas.AutoGenerateColumns = False
        dsCompara.BAJAS_PADRON.DefaultView.Sort = "NOMBRE"
        Me.dgPadronBajas.DataSource = dsCompara.BAJAS_PADRON.DefaultView

        Me.dgPadronModificaciones1.AutoGenerateColumns = False
        ' Binding to the dataset with a DataMember, instead of to the table itself, lets the
        ' second grid follow the relation path. That grid then shows only the field changes of the
        ' row selected in this one.
        Me.dgPadronModificaciones1.DataSource = dsCompara
        Me.dgPadronModificaciones1.DataMember = "MODIFICACIONES_PADRON1"
        ' Sorts by the grid's third designer column, so reordering the designer columns changes
        ' the sort key.
        Me.dgPadronModificaciones1.Sort(Me.dgPadronModificaciones1.Columns(2), System.ComponentModel.ListSortDirection.Ascending)

        Me.dgPadronModificaciones2.AutoGenerateColumns = False
        Me.dgPadronModificaciones2.DataSource = dsCompara
        ' The DataMember is the relation path from MODIFICACIONES_PADRON1, which makes this a
        ' detail view of the header grid.
        Me.dgPadronModificaciones2.DataMember = "MODIFICACIONES_PADRON1.MODIFICACIONES_PADRON1_MODIFICACIONES_PADRON2"

        ' ALTAS_CONCEPTOS1 and the tables below are not filled in this handler; they are read from
        ' dsCompara as it stands after ApareoConceptos has run.
        Me.dgConceptos_altas1.AutoGenerateColumns = False
        Me.dgConceptos_altas1.DataSource = dsCompara
        Me.dgConceptos_altas1.DataMember = "ALTAS_CONCEPTOS1"
        Me.dgConceptos_altas1.Sort(Me.dgConceptos_altas1.Columns(0), System.ComponentModel.ListSortDirection.Ascending)

        Me.dgConceptos_altas2.AutoGenerateColumns = False
        Me.dgConceptos_altas2.DataSource = dsCompara
        ' Child grid filtered through the ALTAS_CONCEPTOS1_ALTAS_CONCEPTOS2 relation and sorted by
        ' its second column.
        Me.dgConceptos_altas2.DataMember = "ALTAS_CONCEPTOS1.ALTAS_CONCEPTOS1_ALTAS_CONCEPTOS2"
        Me.dgConceptos_altas2.Sort(Me.dgConceptos_altas2.Columns(1), System.ComponentModel.ListSortDirection.Ascending)

        Me.dgConceptos_bajas1.AutoGenerateColumns = False
        Me.dgConceptos_bajas1.DataSource = dsCompara
        Me.dgConceptos_bajas1.DataMember = "BAJAS_CONCEPTOS1"
        Me.dgConceptos_bajas1.Sort(Me.dgConceptos_bajas1.Columns(0), System.ComponentModel.ListSortDirection.Ascending)

        Me.dgConceptos_bajas2.AutoGenerateColumns = False
        Me.dgConceptos_bajas2.DataSource = dsCompara
        ' Same master–detail binding for concept bajas, sorted by the first column.
        Me.dgConceptos_bajas2.DataMember = "BAJAS_CONCEPTOS1.BAJAS_CONCEPTOS1_BAJAS_CONCEPTOS2"
        Me.dgConceptos_bajas2.Sort(Me.dgConceptos_bajas2.Columns(0), System.ComponentModel.ListSortDirection.Ascending)

        Me.dgConceptos_modificaciones1.AutoGenerateColumns = False
        Me.dgConceptos_modificaciones1.DataSource = dsCompara
        Me.dgConceptos_modificaciones1.DataMember = "MODIFICACIONES_CONCEPTOS1"
        Me.dgConceptos_modificaciones1.Sort(Me.dgConceptos_modificaciones1.Columns(0), System.ComponentModel.ListSortDirection.Ascending)


        ' Seteo el valor de la referencia, que pasó a ser actual.

        periodo_referencia = Me.txtPeriodo.Text

        MessageBox.Show("Comparación concluída.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' Chooses a report from the selected tab pair: tc 0 prints legajo altas or bajas, and tc 1
    ''' prints concept altas or bajas. Any other index combination prints nothing.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Select Case Me.tc.SelectedIndex
            Case 0
                Select Case Me.tc1.SelectedIndex
                    Case 0
                        ImprimirAltaLegajos()
                    Case 1
                        ImprimirBajaLegajos()
                End Select

            Case 1
                Select Case Me.tc2.SelectedIndex
                    Case 0
                        ImprimirAltaConceptos()
                    Case 1
                        ImprimirBajaConceptos()
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Each Imprimir method follows the same order. It fetches the active liquidation's description
    ''' and comments, binds dsCompara, sets the header parameters, shows the viewer modally and then
    ''' releases the report.
    ''' </summary>
    Private Sub ImprimirAltaLegajos()

        Dim oReporte As New crListados_movimientos_comparacion_periodos_altas_legajos

        ' Description and comments are read for the active liquidation only; the reference side
        ' uses the text of txtPeriodo and txtDescripcion instead.
        Dim liquidacion As String = oSJ_LIQUIDACIONES.SELECT_DESCRIPCION(SJ_Module1.SJ_ANIO_ACTIVADO, SJ_Module1.SJ_MES_ACTIVADO, SJ_Module1.SJ_LIQUIDACION_ACTIVADO)
        Dim comentario As String = oSJ_LIQUIDACIONES.SELECT_COMENTARIOS(SJ_Module1.SJ_ANIO_ACTIVADO, SJ_Module1.SJ_MES_ACTIVADO, SJ_Module1.SJ_LIQUIDACION_ACTIVADO)

        ' The whole dataset is handed over, and the report reads the table it was designed on.
        oReporte.SetDataSource(dsCompara)
        oReporte.Refresh()


        oReporte.SetParameterValue("NOMBRE_EMPRESA", GalteMex.oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        oReporte.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        oReporte.SetParameterValue("PERIODO_REFERENCIA", Me.txtPeriodo.Text & " - " & Me.txtDescripcion.Text)
        ' Builds the active-period header. With liquidation number 3, the text is
        ' SJ_PERIODO_ACTIVO, then " - 03 - ", then the description, " - " and the comments,
        ' because Format pads the number to two digits.
        oReporte.SetParameterValue("PERIODO_ACTUAL", SJ_Module1.SJ_PERIODO_ACTIVO & " - " & Format(SJ_Module1.SJ_LIQUIDACION_ACTIVADO, "00") & " - " & liquidacion & " - " & comentario)

        ' ShowDialog blocks until the viewer closes. The ReportSource is then cleared before Close
        ' and Dispose, so the shared viewer form holds no disposed report.
        frmReportesViewer.crv.ReportSource = oReporte
        frmReportesViewer.Text = "Alta de legajos"
        frmReportesViewer.ShowDialog()
        frmReportesViewer.crv.ReportSource = Nothing
        oReporte.Close()
        oReporte.Dispose()

    End Sub

    ''' <summary>
    ''' Same flow as the altas report, bound to the legajo-bajas report and followed by
    ''' VerifyDatabase after Refresh.
    ''' </summary>
    Private Sub ImprimirBajaLegajos()

        Dim oReporte As New crListados_movimientos_comparacion_periodos_bajas_legajos

        Dim liquidacion As String = oSJ_LIQUIDACIONES.SELECT_DESCRIPCION(SJ_Module1.SJ_ANIO_ACTIVADO, SJ_Module1.SJ_MES_ACTIVADO, SJ_Module1.SJ_LIQUIDACION_ACTIVADO)
        Dim comentario As String = oSJ_LIQUIDACIONES.SELECT_COMENTARIOS(SJ_Module1.SJ_ANIO_ACTIVADO, SJ_Module1.SJ_MES_ACTIVADO, SJ_Module1.SJ_LIQUIDACION_ACTIVADO)

        oReporte.SetDataSource(dsCompara)
        oReporte.Refresh()
        oReporte.VerifyDatabase()

        oReporte.SetParameterValue("NOMBRE_EMPRESA", GalteMex.oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        oReporte.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        oReporte.SetParameterValue("PERIODO_REFERENCIA", Me.txtPeriodo.Text & " - " & Me.txtDescripcion.Text)
        oReporte.SetParameterValue("PERIODO_ACTUAL", SJ_Module1.SJ_PERIODO_ACTIVO & " - " & Format(SJ_Module1.SJ_LIQUIDACION_ACTIVADO, "00") & " - " & liquidacion & " - " & comentario)

        frmReportesViewer.crv.ReportSource = oReporte
        frmReportesViewer.Text = "Bajas de legajos"
        frmReportesViewer.ShowDialog()
        frmReportesViewer.crv.ReportSource = Nothing
        oReporte.Close()
        oReporte.Dispose()

    End Sub

    ''' <summary>
    ''' Prints the legajo modifications report with the same parameters and viewer handling as the
    ''' other Imprimir methods.
    ''' </summary>
    Private Sub ImprimirModificacionLegajos()

        Dim oReporte As New crListados_movimientos_comparacion_periodos_modificacion_legajos

        Dim liquidacion As String = oSJ_LIQUIDACIONES.SELECT_DESCRIPCION(SJ_Module1.SJ_ANIO_ACTIVADO, SJ_Module1.SJ_MES_ACTIVADO, SJ_Module1.SJ_LIQUIDACION_ACTIVADO)
        Dim comentario As String = oSJ_LIQUIDACIONES.SELECT_COMENTARIOS(SJ_Module1.SJ_ANIO_ACTIVADO, SJ_Module1.SJ_MES_ACTIVADO, SJ_Module1.SJ_LIQUIDACION_ACTIVADO)

        oReporte.SetDataSource(dsCompara)
        oReporte.Refresh()
        oReporte.VerifyDatabase()

        oReporte.SetParameterValue("NOMBRE_EMPRESA", GalteMex.oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        oReporte.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        oReporte.SetParameterValue("PERIODO_REFERENCIA", Me.txtPeriodo.Text & " - " & Me.txtDescripcion.Text)
        oReporte.SetParameterValue("PERIODO_ACTUAL", SJ_Module1.SJ_PERIODO_ACTIVO & " - " & Format(SJ_Module1.SJ_LIQUIDACION_ACTIVADO, "00") & " - " & liquidacion & " - " & comentario)

        frmReportesViewer.crv.ReportSource = oReporte
        frmReportesViewer.Text = "Modificaciones de legajos"
        frmReportesViewer.ShowDialog()
        frmReportesViewer.crv.ReportSource = Nothing
        oReporte.Close()
        oReporte.Dispose()

    End Sub

    ''' <summary>
    ''' Prints the concept-altas report; the header parameters are built just as for the legajo
    ''' reports.
    ''' </summary>
    Private Sub ImprimirAltaConceptos()
        Dim oReporte As New crListados_movimientos_comparacion_periodos_altas_conceptos

        Dim liquidacion As String = oSJ_LIQUIDACIONES.SELECT_DESCRIPCION(SJ_Module1.SJ_ANIO_ACTIVADO, SJ_Module1.SJ_MES_ACTIVADO, SJ_Module1.SJ_LIQUIDACION_ACTIVADO)
        Dim comentario As String = oSJ_LIQUIDACIONES.SELECT_COMENTARIOS(SJ_Module1.SJ_ANIO_ACTIVADO, SJ_Module1.SJ_MES_ACTIVADO, SJ_Module1.SJ_LIQUIDACION_ACTIVADO)

        oReporte.SetDataSource(dsCompara)
        oReporte.Refresh()
        oReporte.VerifyDatabase()

        oReporte.SetParameterValue("NOMBRE_EMPRESA", GalteMex.oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        oReporte.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        oReporte.SetParameterValue("PERIODO_REFERENCIA", Me.txtPeriodo.Text & " - " & Me.txtDescripcion.Text)
        oReporte.SetParameterValue("PERIODO_ACTUAL", SJ_Module1.SJ_PERIODO_ACTIVO & " - " & Format(SJ_Module1.SJ_LIQUIDACION_ACTIVADO, "00") & " - " & liquidacion & " - " & comentario)

        frmReportesViewer.crv.ReportSource = oReporte
        frmReportesViewer.Text = "Alta de conceptos"
        frmReportesViewer.ShowDialog()
        frmReportesViewer.crv.ReportSource = Nothing
        oReporte.Close()
        oReporte.Dispose()
    End Sub


End Class
