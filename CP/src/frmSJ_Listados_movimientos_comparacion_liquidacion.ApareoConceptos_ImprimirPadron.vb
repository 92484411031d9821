Partial Public Class frmSJ_Listados_movimientos_comparacion_liquidacion
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Matches the pay concepts of one employee (legajo) between the period typed in txtPeriodo,
    ''' read by lector_actual, and the active payroll, read by lector_anterior, and appends the
    ''' results to dsCompara. Codes found only in the typed period go to the BAJAS_CONCEPTOS tables.
    ''' Codes found only in the active payroll go to ALTAS_CONCEPTOS. Codes in both with a differing
    ''' compared field go to MODIFICACIONES_CONCEPTOS. It runs once per matched employee, so the *1
    ''' tables gather one row per code across all employees and the *2 tables one row per employee
    ''' occurrence.
    ''' </summary>
    Private Sub ApareoConceptos(ByVal legajo As Long)
        ' Each flag turns True when its reader has no more rows, and the main loop runs only while
        ' both are False.
        Dim fin_actual As Boolean = False
        Dim fin_anterior As Boolean = False
        Dim SQL_actual As String
        Dim SQL_anterior As String

        ' Both readers below stay open together on this one connection, which SqlClient allows
        ' only when CADENA_CONEXION_SQLSERVER enables multiple active result sets.
        Using local_connection As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            local_connection.Open()

            ' ORDER BY CODIGO is what the merge below relies on. Rows are copied into the dataset
            ' tables by ColumnName, so every column name of those tables must appear in this
            ' select list, including the TIPO alias.
            SQL_actual = "SELECT SJ_LIQUIDACIONES_RECIBOS.LEGAJO, " & _
                                "SJ_LIQUIDACIONES_RECIBOS.NOMBRE, " & _
                                "SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA, " & _
                                "SJ_LIQUIDACIONES_RECIBOS.DESCRIPCION_CATEGORIA, " & _
                                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, " & _
                                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO, " & _
                                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.DESCRIPCION, " & _
                                "SJ_TIPOS_CONCEPTO.DESCRIPCION AS TIPO, " & _
                                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.IMPORTE, " & _
                                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.PORCENTAJE, " & _
                                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.PRECIO, " & _
                                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD " & _
                            "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                            "INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON " & _
                                    "SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND " & _
                                    "SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND " & _
                                    "SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND " & _
                                    "SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " & _
                            "INNER JOIN SJ_TIPOS_CONCEPTO ON SJ_TIPOS_CONCEPTO.TIPO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO " & _
                            "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND " & _
                            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND " & _
                            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES AND " & _
                            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = @LIQUIDACION AND " & _
                            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = @LEGAJO " & _
                            "ORDER BY SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO"

            ' The select list must stay the same as SQL_actual, because the field comparison reads
            ' the same column names from both readers.
            SQL_anterior = "SELECT SJ_LIQUIDACIONES_RECIBOS.LEGAJO, " & _
                                "SJ_LIQUIDACIONES_RECIBOS.NOMBRE, " & _
                                "SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA, " & _
                                "SJ_LIQUIDACIONES_RECIBOS.DESCRIPCION_CATEGORIA, " & _
                                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, " & _
                                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO, " & _
                                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.DESCRIPCION, " & _
                                "SJ_TIPOS_CONCEPTO.DESCRIPCION AS TIPO, " & _
                                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.IMPORTE, " & _
                                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.PORCENTAJE, " & _
                                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.PRECIO, " & _
                                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD " & _
                            "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                            "INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON " & _
                                    "SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND " & _
                                    "SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND " & _
                                    "SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND " & _
                                    "SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " & _
                            "INNER JOIN SJ_TIPOS_CONCEPTO ON SJ_TIPOS_CONCEPTO.TIPO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO " & _
                            "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND " & _
                            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND " & _
                            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES AND " & _
                            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = @LIQUIDACION AND " & _
                            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = @LEGAJO " & _
                            "ORDER BY SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO"

            ' Declared outside the command blocks because each reader is used after its command
            ' has been disposed.
            Dim lector_actual As SqlClient.SqlDataReader
            Dim lector_anterior As SqlClient.SqlDataReader

            Using comando_actual As SqlClient.SqlCommand = New SqlClient.SqlCommand(SQL_actual, local_connection)
                comando_actual.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                ' The typed period is split into year, month and payroll number, which must name
                ' an existing payroll for any rows to come back.
                comando_actual.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
                comando_actual.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
                comando_actual.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
                comando_actual.Parameters.AddWithValue("@LEGAJO", legajo)
                ' The reader remains usable after End Using disposes the command, since it belongs
                ' to the still-open connection.
                lector_actual = comando_actual.ExecuteReader
            End Using

            Using comando_anterior As SqlClient.SqlCommand = New SqlClient.SqlCommand(SQL_anterior, local_connection)
                comando_anterior.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                ' This side is the active payroll held in SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO and
                ' SJ_LIQUIDACION_ACTIVADO.
                comando_anterior.Parameters.AddWithValue("@ANIO", SJ_ANIO_ACTIVADO)
                comando_anterior.Parameters.AddWithValue("@MES", SJ_MES_ACTIVADO)
                comando_anterior.Parameters.AddWithValue("@LIQUIDACION", SJ_LIQUIDACION_ACTIVADO)
                comando_anterior.Parameters.AddWithValue("@LEGAJO", legajo)
                lector_anterior = comando_anterior.ExecuteReader
            End Using

            ' Primes each reader on its first row. An empty side sets its end flag at once, so the
            ' main loop is skipped and every row of the other side falls to the tail loops.
            If lector_actual.Read = False Then fin_actual = True
            If lector_anterior.Read = False Then fin_anterior = True

            ' Worked example: typed-period codes 100, 200, 300 and active codes 100, 250, 300. 100
            ' = 100 compares fields and advances both readers. 200 < 250 records 200 in BAJAS and
            ' moves the typed side to 300. 300 > 250 records 250 in ALTAS and moves the active
            ' side to 300. 300 = 300 compares fields, both readers end and no tail loop runs.
            Do While Not fin_actual And Not fin_anterior
                ' CInt needs every CODIGO to be numeric and within Integer range. A lower code on
                ' the typed-period side is missing from the active payroll, so it is filed under
                ' BAJAS.
                If CInt(lector_actual.Item("codigo")) < CInt(lector_anterior.Item("codigo")) Then
                    'El concepto que se quedó en el mes actual no está en el mes anterior, es un concepto dado de alta
                    Dim fila2 As DataSetSJ_ComparacionLiquidacion.BAJAS_CONCEPTOS2Row

                    ' FindByCODIGO shows BAJAS_CONCEPTOS1 is keyed by CODIGO. The header row is
                    ' added only the first time a code appears for any employee, because a second
                    ' Add with the same key would throw.
                    If IsNothing(dsCompara.BAJAS_CONCEPTOS1.FindByCODIGO(lector_actual.Item("codigo"))) Then
                        'Si el concepto alta no se cargó, entonces se carga 
                        Dim fila As DataSetSJ_ComparacionLiquidacion.BAJAS_CONCEPTOS1Row = dsCompara.BAJAS_CONCEPTOS1.NewBAJAS_CONCEPTOS1Row
                        For i As Integer = 0 To dsCompara.BAJAS_CONCEPTOS1.Columns.Count - 1
                            ' Looks up the reader by the table's ColumnName, so a table column
                            ' with no matching query column makes the indexer throw.
                            fila(i) = lector_actual(dsCompara.BAJAS_CONCEPTOS1.Columns(i).ColumnName)
                        Next
                        dsCompara.BAJAS_CONCEPTOS1.Rows.Add(fila)
                    End If

                    ' A detail row is added for every occurrence, which gives the per-employee
                    ' list shown under each code.
                    fila2 = dsCompara.BAJAS_CONCEPTOS2.NewBAJAS_CONCEPTOS2Row
                    For i As Integer = 0 To dsCompara.BAJAS_CONCEPTOS2.Columns.Count - 1
                        fila2(i) = lector_actual(dsCompara.BAJAS_CONCEPTOS2.Columns(i).ColumnName)
                    Next
                    dsCompara.BAJAS_CONCEPTOS2.Rows.Add(fila2)

                    ' Only the typed-period reader advances, so the same active row is compared
                    ' again with the next typed code.
                    If lector_actual.Read = False Then fin_actual = True
                ElseIf CInt(lector_actual.Item("codigo")) > CInt(lector_anterior.Item("codigo")) Then
                    'El concepto que se quedó en el mes actual no está en el mes anterior, es un concepto dado de alta
                    Dim fila2 As DataSetSJ_ComparacionLiquidacion.ALTAS_CONCEPTOS2Row

                    ' A higher typed-period code means the active payroll holds a code absent from
                    ' the typed period. It is recorded in the ALTAS tables with the active
                    ' payroll's values.
                    If IsNothing(dsCompara.ALTAS_CONCEPTOS1.FindByCODIGO(lector_anterior.Item("codigo"))) Then
                        'Si el concepto alta no se cargó, entonces se carga 
                        Dim fila As DataSetSJ_ComparacionLiquidacion.ALTAS_CONCEPTOS1Row = dsCompara.ALTAS_CONCEPTOS1.NewALTAS_CONCEPTOS1Row
                        For i As Integer = 0 To dsCompara.ALTAS_CONCEPTOS1.Columns.Count - 1
                            fila(i) = lector_anterior(dsCompara.ALTAS_CONCEPTOS1.Columns(i).ColumnName)
                        Next
                        dsCompara.ALTAS_CONCEPTOS1.Rows.Add(fila)
                    End If

                    fila2 = dsCompara.ALTAS_CONCEPTOS2.NewALTAS_CONCEPTOS2Row
                    For i As Integer = 0 To dsCompara.ALTAS_CONCEPTOS2.Columns.Count - 1
                        fila2(i) = lector_anterior(dsCompara.ALTAS_CONCEPTOS2.Columns(i).ColumnName)
                    Next
                    dsCompara.ALTAS_CONCEPTOS2.Rows.Add(fila2)

                    ' Only the active reader advances, so the current typed-period row waits for
                    ' the next comparison.
                    If lector_anterior.Read = False Then fin_anterior = True
                Else
                    'Los conceptos coinciden, entonces hay que analizar si coinciden todos los campos:
                    '--------------------------------------
                    Dim huboModificacion As Boolean = False

                    ' Equal codes: each field of CamposConcepto with Comparar set is compared as
                    ' text, so DBNull and an empty string count as equal.
                    For Each campo As cCamposComparacion In CamposConcepto
                        ' VB's And does not short-circuit, so campo.Nombre is read from both
                        ' readers even when Comparar is False. Every Nombre in CamposConcepto must
                        ' therefore be a column of both queries.
                        If campo.Comparar And lector_actual.Item(campo.Nombre).ToString <> lector_anterior.Item(campo.Nombre).ToString Then
                            Dim filatemp As DataSetSJ_ComparacionLiquidacion.MODIFICACIONES_CONCEPTOS3Row = dsCompara.MODIFICACIONES_CONCEPTOS3.NewMODIFICACIONES_CONCEPTOS3Row
                            ' Detail rows carry codigo and legajo because
                            ' dgConceptos_modificaciones2_SelectionChanged filters
                            ' MODIFICACIONES_CONCEPTOS3 on both.
                            filatemp("codigo") = lector_anterior("codigo")
                            filatemp("legajo") = lector_anterior("legajo")
                            filatemp("campo") = campo.Nombre
                            ' valor_actual takes the active payroll's value and valor_anterior the
                            ' typed period's value, the same way the employee-field comparison
                            ' fills these fields.
                            filatemp("valor_actual") = lector_anterior(campo.Nombre).ToString
                            filatemp("valor_anterior") = lector_actual(campo.Nombre).ToString
                            dsCompara.MODIFICACIONES_CONCEPTOS3.Rows.Add(filatemp)

                            huboModificacion = True
                        End If
                    Next

                    ' Header and per-employee rows are added only when at least one field
                    ' differed. The per-field detail rows above are already in
                    ' MODIFICACIONES_CONCEPTOS3.
                    If huboModificacion Then
                        ' Keyed by CODIGO, so the header is added once per code across employees,
                        ' filled from the active payroll row.
                        If IsNothing(dsCompara.MODIFICACIONES_CONCEPTOS1.FindByCODIGO(lector_anterior.Item("codigo"))) Then
                            Dim filatemp1 As DataSetSJ_ComparacionLiquidacion.MODIFICACIONES_CONCEPTOS1Row = dsCompara.MODIFICACIONES_CONCEPTOS1.NewMODIFICACIONES_CONCEPTOS1Row
                            For i As Integer = 0 To dsCompara.MODIFICACIONES_CONCEPTOS1.Columns.Count - 1
                                filatemp1(i) = lector_anterior(dsCompara.MODIFICACIONES_CONCEPTOS1.Columns(i).ColumnName)
                            Next
                            dsCompara.MODIFICACIONES_CONCEPTOS1.Rows.Add(filatemp1)
                        End If

                        Dim filatemp As DataSetSJ_ComparacionLiquidacion.MODIFICACIONES_CONCEPTOS2Row = dsCompara.MODIFICACIONES_CONCEPTOS2.NewMODIFICACIONES_CONCEPTOS2Row
                        For i As Integer = 0 To dsCompara.MODIFICACIONES_CONCEPTOS2.Columns.Count - 1
                            filatemp(i) = lector_anterior(dsCompara.MODIFICACIONES_CONCEPTOS2.Columns(i).ColumnName)
                        Next
                        dsCompara.MODIFICACIONES_CONCEPTOS2.Rows.Add(filatemp)
                    End If

                    '--------------------------------------
                    'Avanzar al siguiente concepto
                    If lector_actual.Read = False Then fin_actual = True
                    ' Matching codes use up one row from each reader before the next comparison.
                    If lector_anterior.Read = False Then fin_anterior = True
                End If
            Loop

            ' Leaving the main loop means at least one side is exhausted, so at most one of the
            ' two tail loops has rows to add. The remaining typed-period codes all go to BAJAS,
            ' starting with the row already read.
            If fin_actual = False Then
                'Lee todos los conceptos agregados
                Do While fin_actual = False
                    Dim fila As DataSetSJ_ComparacionLiquidacion.BAJAS_CONCEPTOS1Row
                    Dim fila2 As DataSetSJ_ComparacionLiquidacion.BAJAS_CONCEPTOS2Row

                    If IsNothing(dsCompara.BAJAS_CONCEPTOS1.FindByCODIGO(lector_actual.Item("codigo"))) Then
                        'Si el concepto alta no se cargó, entonces se carga 
                        fila = dsCompara.BAJAS_CONCEPTOS1.NewBAJAS_CONCEPTOS1Row
                        For i As Integer = 0 To dsCompara.BAJAS_CONCEPTOS1.Columns.Count - 1
                            fila(i) = lector_actual(dsCompara.BAJAS_CONCEPTOS1.Columns(i).ColumnName)
                        Next
                        dsCompara.BAJAS_CONCEPTOS1.Rows.Add(fila)
                    End If

                    fila2 = dsCompara.BAJAS_CONCEPTOS2.NewBAJAS_CONCEPTOS2Row
                    For i As Integer = 0 To dsCompara.BAJAS_CONCEPTOS2.Columns.Count - 1
                        fila2(i) = lector_actual(dsCompara.BAJAS_CONCEPTOS2.Columns(i).ColumnName)
                    Next
                    dsCompara.BAJAS_CONCEPTOS2.Rows.Add(fila2)

                    If lector_actual.Read = False Then fin_actual = True
                Loop
            End If

            ' The remaining active-payroll codes all go to ALTAS, with the same once-per-code
            ' header rule.
            If fin_anterior = False Then
                'Lee todos los conceptos dados de baja
                Do While fin_anterior = False
                    Dim fila As DataSetSJ_ComparacionLiquidacion.ALTAS_CONCEPTOS1Row
                    Dim fila2 As DataSetSJ_ComparacionLiquidacion.ALTAS_CONCEPTOS2Row

                    If IsNothing(dsCompara.ALTAS_CONCEPTOS1.FindByCODIGO(lector_anterior.Item("codigo"))) Then
                        'Si el concepto alta no se cargó, entonces se carga 
                        fila = dsCompara.ALTAS_CONCEPTOS1.NewALTAS_CONCEPTOS1Row
                        For i As Integer = 0 To dsCompara.ALTAS_CONCEPTOS1.Columns.Count - 1
                            fila(i) = lector_anterior(dsCompara.ALTAS_CONCEPTOS1.Columns(i).ColumnName)
                        Next
                        dsCompara.ALTAS_CONCEPTOS1.Rows.Add(fila)
                    End If

                    fila2 = dsCompara.ALTAS_CONCEPTOS2.NewALTAS_CONCEPTOS2Row
                    For i As Integer = 0 To dsCompara.ALTAS_CONCEPTOS2.Columns.Count - 1
                        fila2(i) = lector_anterior(dsCompara.ALTAS_CONCEPTOS2.Columns(i).ColumnName)
                    Next
                    dsCompara.ALTAS_CONCEPTOS2.Rows.Add(fila2)

                    If lector_anterior.Read = False Then fin_anterior = True
                Loop
            End If
        End Using

    End Sub

    ''' <summary>
    ''' Nothing is needed here: dgConceptos_altas2 follows this grid's selection through the
    ''' ALTAS_CONCEPTOS1 relation it is bound to after the comparison.
    ''' </summary>
    Private Sub dgConceptos_altas1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgConceptos_altas1.SelectionChanged

    End Sub

    ''' <summary>
    ''' Nothing is needed here: dgConceptos_bajas2 follows this grid through the BAJAS_CONCEPTOS1
    ''' relation.
    ''' </summary>
    Private Sub dgConceptos_bajas1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgConceptos_bajas1.SelectionChanged


    End Sub

    ''' <summary>
    ''' dgConceptos_modificaciones2 is not bound through a relation, so this handler filters
    ''' MODIFICACIONES_CONCEPTOS2 by hand to the code in the first cell of the selected row.
    ''' </summary>
    Private Sub dgConceptos_modificaciones1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgConceptos_modificaciones1.SelectionChanged
        ' Unbinding first leaves grid 2 empty whenever no row, cell or value is selected.
        dgConceptos_modificaciones2.DataSource = Nothing

        If Not IsNothing(dgConceptos_modificaciones1.CurrentRow) Then
            If Not IsNothing(dgConceptos_modificaciones1.CurrentRow.Cells(0)) Then
                If Not IsNothing(dgConceptos_modificaciones1.CurrentRow.Cells(0).Value) Then
                    ' The value is inserted without quotes, so the filter treats CODIGO as a
                    ' number. The filter remains on the table's shared DefaultView until the next
                    ' selection replaces it.
                    dsCompara.MODIFICACIONES_CONCEPTOS2.DefaultView.RowFilter = "CODIGO = " & dgConceptos_modificaciones1.CurrentRow.Cells(0).Value.ToString
                    'Es necesario este autogenerate tambien puesto que se tocó el source del grid en tiempo de diseño.
                    dgConceptos_modificaciones2.AutoGenerateColumns = False
                    dgConceptos_modificaciones2.DataSource = dsCompara.MODIFICACIONES_CONCEPTOS2.DefaultView
                    dgConceptos_modificaciones2.Sort(dgConceptos_modificaciones2.Columns(1), ComponentModel.ListSortDirection.Ascending)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the differing fields for one code and one employee by filtering
    ''' MODIFICACIONES_CONCEPTOS3. The result is rebuilt whenever grid 2's selection changes.
    ''' </summary>
    Private Sub dgConceptos_modificaciones2_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgConceptos_modificaciones2.SelectionChanged
        'Carga el modificador de CONCEPTOS (consulto si el-
        'grid 1 esta cargado contodas las filas)
        dgConceptos_modificaciones3.DataSource = Nothing

        ' Both grids need a current row: the code comes from grid 1's first cell and the employee
        ' from grid 2's first cell.
        If Not IsNothing(dgConceptos_modificaciones1.CurrentRow) Then
            If Not IsNothing(dgConceptos_modificaciones2.CurrentRow) Then
                ' Both first cells must hold values here. They are inserted unquoted into the
                ' filter and read as numbers, matching the codigo and legajo stored in the detail
                ' rows.
                dsCompara.MODIFICACIONES_CONCEPTOS3.DefaultView.RowFilter = "CODIGO = " & dgConceptos_modificaciones1.CurrentRow.Cells(0).Value.ToString & " AND LEGAJO = " & dgConceptos_modificaciones2.CurrentRow.Cells(0).Value.ToString
                'Es necesario este autogenerate tambien puesto que se tocó el source del grid en tiempo de diseño.
                dgConceptos_modificaciones3.AutoGenerateColumns = False
                dgConceptos_modificaciones3.DataSource = dsCompara.MODIFICACIONES_CONCEPTOS3.DefaultView
            End If
        End If
    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The Alta report is built only when oSeguridad.IMPRIMIR grants printing of this listing to
    ''' USUARIO.
    ''' </summary>
    Private Sub cmdPadronImprimirAltas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPadronImprimirAltas.Click
        If oSeguridad.IMPRIMIR(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "COMPARACION DE LIQUIDACIONES") Then
            Dim oRPT As New crComparacionLiquidacionAltaLegajos
            ' The description and comments of the active payroll feed the PERIODO_ACTUAL header.
            Dim descripcion_liquidacion As String = oSJ_LIQUIDACIONES.SELECT_DESCRIPCION(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, SJ_LIQUIDACION_ACTIVADO)
            Dim comentarios_liquidacion As String = oSJ_LIQUIDACIONES.SELECT_COMENTARIOS(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, SJ_LIQUIDACION_ACTIVADO)

            ' The report reads the whole dsCompara, so it prints whatever the last comparison left
            ' in it.
            oRPT.SetDataSource(dsCompara)
            oRPT.Refresh()

            oRPT.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
            oRPT.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
            oRPT.SetParameterValue("PERIODO_REFERENCIA", txtPeriodo.Text & " - " & txtDescripcion.Text)
            ' Format pads the payroll number to two digits, so payroll 3 appears as "03" between
            ' the active period and its description and comments.
            oRPT.SetParameterValue("PERIODO_ACTUAL", SJ_PERIODO_ACTIVO() & " - " & Format(SJ_LIQUIDACION_ACTIVADO, "00") & " - " & descripcion_liquidacion & " - " & comentarios_liquidacion)

            ' ShowDialog blocks until the viewer closes. ReportSource is then cleared before Close
            ' and Dispose, so the shared viewer form keeps no reference to the disposed report.
            frmReportesViewer.crv.ReportSource = oRPT
            frmReportesViewer.WindowState = FormWindowState.Maximized
            frmReportesViewer.Text = "Alta de legajos"
            frmReportesViewer.ShowDialog()
            frmReportesViewer.crv.ReportSource = Nothing
            oRPT.Close()
            oRPT.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Prints the removed-employees report with the same headers as the Alta printout, calling
    ''' VerifyDatabase after Refresh.
    ''' </summary>
    Private Sub cmdPadronImprimirBajas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPadronImprimirBajas.Click
        Dim oRPT As New crComparacionLiquidacionBajaLegajos
        Dim descripcion_liquidacion As String = oSJ_LIQUIDACIONES.SELECT_DESCRIPCION(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, SJ_LIQUIDACION_ACTIVADO)
        Dim comentarios_liquidacion As String = oSJ_LIQUIDACIONES.SELECT_COMENTARIOS(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, SJ_LIQUIDACION_ACTIVADO)

        oRPT.SetDataSource(dsCompara)
        oRPT.Refresh()
        oRPT.VerifyDatabase()

        oRPT.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        oRPT.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        oRPT.SetParameterValue("PERIODO_REFERENCIA", txtPeriodo.Text & " - " & txtDescripcion.Text)
        oRPT.SetParameterValue("PERIODO_ACTUAL", SJ_PERIODO_ACTIVO() & " - " & Format(SJ_LIQUIDACION_ACTIVADO, "00") & " - " & descripcion_liquidacion & " - " & comentarios_liquidacion)

        frmReportesViewer.crv.ReportSource = oRPT
        frmReportesViewer.WindowState = FormWindowState.Maximized
        frmReportesViewer.Text = "Bajas de legajos"
        frmReportesViewer.ShowDialog()
        frmReportesViewer.crv.ReportSource = Nothing
        oRPT.Close()
        oRPT.Dispose()
    End Sub

    ''' <summary>
    ''' Prints the changed-employees report from the same dsCompara and headers, following the same
    ''' show, detach and dispose order.
    ''' </summary>
    Private Sub cmdPadronImprimirModificaciones_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPadronImprimirModificaciones.Click
        Dim oRPT As New crComparacionLiquidacionModificacionesLegajos
        Dim descripcion_liquidacion As String = oSJ_LIQUIDACIONES.SELECT_DESCRIPCION(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, SJ_LIQUIDACION_ACTIVADO)
        Dim comentarios_liquidacion As String = oSJ_LIQUIDACIONES.SELECT_COMENTARIOS(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, SJ_LIQUIDACION_ACTIVADO)

        oRPT.SetDataSource(dsCompara)
        oRPT.Refresh()
        oRPT.VerifyDatabase()

        oRPT.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        oRPT.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        oRPT.SetParameterValue("PERIODO_REFERENCIA", txtPeriodo.Text & " - " & txtDescripcion.Text)
        oRPT.SetParameterValue("PERIODO_ACTUAL", SJ_PERIODO_ACTIVO() & " - " & Format(SJ_LIQUIDACION_ACTIVADO, "00") & " - " & descripcion_liquidacion & " - " & comentarios_liquidacion)

        frmReportesViewer.crv.ReportSource = oRPT
        frmReportesViewer.WindowState = FormWindowState.Maximized
        frmReportesViewer.Text = "Modificaciones de legajos"
        frmReportesViewer.ShowDialog()
        frmReportesViewer.crv.ReportSource = Nothing
        oRPT.Close()
        oRPT.Dispose()
    End Sub

End Class
