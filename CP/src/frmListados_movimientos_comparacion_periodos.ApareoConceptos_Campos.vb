' Compares one legajo's concept lines in an earlier payroll period, taken from txtPeriodo, with
' the active period, and drives the grids that show the result. ApareoConceptos reads both periods
' ordered by code and walks the two readers together like a merge. It files each code as removed
' (BAJAS), added (ALTAS) or changed (MODIFICACIONES) into tables of the shared dsCompara dataset:
' tables ending in 1 keep one row per concept code, tables ending in 2 keep one row per
' occurrence, and MODIFICACIONES_CONCEPTOS3 keeps one row per changed field. The SelectionChanged
' handlers filter and sort those tables into the detail grids, so dsCompara must be filled before
' the user browses them.
Imports GalteMex

Partial Public Class frmListados_movimientos_comparacion_periodos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds every result table written by ApareoConceptos; rows accumulate across calls for
    ''' different legajos, and the grid handlers below filter its DefaultViews.
    ''' </summary>
    Private dsCompara As DataSetSJ_Listados_comparacion_periodos
    ''' <summary>
    ''' The period text that txtPeriodo_LostFocus compares against; only a different text clears the
    ''' grids.
    ''' </summary>
    Dim periodo_referencia As String

    Friend WithEvents dgPadronAltas As System.Windows.Forms.DataGridView
    Friend WithEvents dgPadronBajas As System.Windows.Forms.DataGridView
    Friend WithEvents dgPadronModificaciones1 As System.Windows.Forms.DataGridView
    Friend WithEvents dgPadronModificaciones2 As System.Windows.Forms.DataGridView
    Friend WithEvents dgConceptos_altas1 As System.Windows.Forms.DataGridView
    Friend WithEvents dgConceptos_altas2 As System.Windows.Forms.DataGridView
    Friend WithEvents dgConceptos_modificaciones3 As System.Windows.Forms.DataGridView
    Friend WithEvents dgConceptos_bajas2 As System.Windows.Forms.DataGridView
    Friend WithEvents dgConceptos_bajas1 As System.Windows.Forms.DataGridView
    Friend WithEvents dgConceptos_modificaciones2 As System.Windows.Forms.DataGridView
    Friend WithEvents dgConceptos_modificaciones1 As System.Windows.Forms.DataGridView
    Friend WithEvents txtDescripcion As System.Windows.Forms.Label

    ''' <summary>
    ''' Each call handles a single legajo and adds to dsCompara without clearing it, so a full
    ''' comparison is one call per legajo on the same dataset.
    ''' </summary>
    Private Sub ApareoConceptos(ByVal legajo As Long)
        Dim fin_cabeceras1 As Boolean = False
        Dim fin_cabeceras2 As Boolean = False

        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Dim dtr1 As SqlClient.SqlDataReader
            Dim dtr2 As SqlClient.SqlDataReader

            'Carga los datos del periodo anterior (parametro)
            Using cms1 As New SqlClient.SqlCommand("SELECT SJ_LIQUIDACIONES_RECIBOS.LEGAJO, SJ_LIQUIDACIONES_RECIBOS.NOMBRE, SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA, SJ_LIQUIDACIONES_RECIBOS.DESCRIPCION_CATEGORIA, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.DESCRIPCION, TIPOS_CONCEPTO.DESCRIPCION AS TIPO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.IMPORTE, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.PORCENTAJE, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.PRECIO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO INNER JOIN TIPOS_CONCEPTO ON TIPOS_CONCEPTO.TIPO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = @LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = @LEGAJO ORDER BY SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO", cn)
                cms1.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                ' The earlier period comes from the text box, split into year, month and
                ' liquidation number; the current period below comes from the SJ_*_ACTIVADO values
                ' instead.
                cms1.Parameters.AddWithValue("@ANIO", CInt(GetAnioPeriodo(txtPeriodo.Text)))
                cms1.Parameters.AddWithValue("@MES", CInt(GetMesPeriodo(txtPeriodo.Text)))
                cms1.Parameters.AddWithValue("@LIQUIDACION", CInt(GetLiquidacionPeriodo(txtPeriodo.Text)))
                cms1.Parameters.AddWithValue("@LEGAJO", legajo)
                ' The reader stays in use after the command's Using block ends; disposing the
                ' command does not close it, and it is closed with the connection at the outer End
                ' Using.
                dtr1 = cms1.ExecuteReader()
            End Using

            'Carga los datos del periodo actual (en el que esta trabajando)
            Using cms2 As New SqlClient.SqlCommand("SELECT SJ_LIQUIDACIONES_RECIBOS.LEGAJO, SJ_LIQUIDACIONES_RECIBOS.NOMBRE, SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA, SJ_LIQUIDACIONES_RECIBOS.DESCRIPCION_CATEGORIA, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.DESCRIPCION, TIPOS_CONCEPTO.DESCRIPCION AS TIPO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.IMPORTE, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.PORCENTAJE, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.PRECIO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO INNER JOIN TIPOS_CONCEPTO ON TIPOS_CONCEPTO.TIPO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = @LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = @LEGAJO ORDER BY SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO", cn)
                cms2.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cms2.Parameters.AddWithValue("@ANIO", CInt(SJ_ANIO_ACTIVADO))
                cms2.Parameters.AddWithValue("@MES", CInt(SJ_MES_ACTIVADO))
                cms2.Parameters.AddWithValue("@LIQUIDACION", CInt(SJ_LIQUIDACION_ACTIVADO))
                cms2.Parameters.AddWithValue("@LEGAJO", legajo)
                dtr2 = cms2.ExecuteReader()
            End Using

            ' Primes each reader onto its first row; an empty result sets its end flag, so the
            ' merge loop is skipped and the other side falls entirely into the tail loops below.
            If Not dtr1.Read() Then
                fin_cabeceras1 = True
            End If

            If Not dtr2.Read() Then
                fin_cabeceras2 = True
            End If

            ' Runs only while both readers have a current row. Both queries sort by CODIGO, and
            ' the merge relies on that order matching the CInt comparisons below.
            Do While Not (fin_cabeceras1 Or fin_cabeceras2)
                ' Worked case: previous codes 100, 200, 300 and current codes 100, 250, 300.
                ' 100=100 is compared and both advance; 200<250 makes 200 a baja and advances only
                ' the previous side; 300>250 makes 250 an alta and advances only the current side;
                ' 300=300 is compared, and both readers end.
                If CInt(dtr1("codigo")) < CInt(dtr2("codigo")) Then
                    'Agrega los datos a la tabla de bajas
                    'Primero comprueba si ya tiene agregado el concepto
                    If IsNothing(dsCompara.BAJAS_CONCEPTOS1.FindByCODIGO(CInt(dtr1("codigo")))) Then
                        'Si no lo tiene , agrega los datos a la tabla de bajas
                        Dim nueva_fila As DataSetSJ_Listados_comparacion_periodos.BAJAS_CONCEPTOS1Row = dsCompara.BAJAS_CONCEPTOS1.NewBAJAS_CONCEPTOS1Row
                        ' Copies by column name, so every column of the target table must exist in
                        ' the reader's SELECT list, or the lookup throws.
                        For atributo_fila = 0 To dsCompara.BAJAS_CONCEPTOS1.Columns.Count - 1
                            nueva_fila.Item(atributo_fila) = dtr1(dsCompara.BAJAS_CONCEPTOS1.Columns(atributo_fila).ColumnName)
                        Next
                        dsCompara.BAJAS_CONCEPTOS1.Rows.Add(nueva_fila)
                    End If
                    ' The occurrence table gets a row every time, with no duplicate check, so the
                    ' same code removed for several legajos gives several rows here but only one
                    ' in BAJAS_CONCEPTOS1.
                    Dim nueva_fila_consulta_bajas As DataSetSJ_Listados_comparacion_periodos.BAJAS_CONCEPTOS2Row = dsCompara.BAJAS_CONCEPTOS2.NewBAJAS_CONCEPTOS2Row
                    For atributo_fila = 0 To dsCompara.BAJAS_CONCEPTOS2.Columns.Count - 1
                        nueva_fila_consulta_bajas.Item(atributo_fila) = dtr1(dsCompara.BAJAS_CONCEPTOS2.Columns(atributo_fila).ColumnName)
                    Next
                    dsCompara.BAJAS_CONCEPTOS2.Rows.Add(nueva_fila_consulta_bajas)
                    ' Only the previous-period reader advances, because the current row of dtr2
                    ' has a higher code and may still match a later row of dtr1.
                    If Not dtr1.Read() Then
                        fin_cabeceras1 = True
                    End If
                ElseIf CInt(dtr1("codigo")) > CInt(dtr2("codigo")) Then
                    ' Mirror of the baja branch: the current period has a code the previous one
                    ' lacks, and values come from dtr2.
                    If IsNothing(dsCompara.ALTAS_CONCEPTOS1.FindByCODIGO(CInt(dtr2("codigo")))) Then
                        'Si no lo tiene , agrega los datos a la tabla de altas
                        Dim nueva_fila As DataSetSJ_Listados_comparacion_periodos.ALTAS_CONCEPTOS1Row = dsCompara.ALTAS_CONCEPTOS1.NewALTAS_CONCEPTOS1Row
                        For atributo_fila = 0 To dsCompara.ALTAS_CONCEPTOS1.Columns.Count - 1
                            nueva_fila.Item(atributo_fila) = dtr2(dsCompara.ALTAS_CONCEPTOS1.Columns(atributo_fila).ColumnName)
                        Next
                        dsCompara.ALTAS_CONCEPTOS1.Rows.Add(nueva_fila)
                    End If
                    Dim nueva_fila_consulta_altas As DataSetSJ_Listados_comparacion_periodos.ALTAS_CONCEPTOS2Row = dsCompara.ALTAS_CONCEPTOS2.NewALTAS_CONCEPTOS2Row
                    For atributo_fila = 0 To dsCompara.ALTAS_CONCEPTOS2.Columns.Count - 1
                        nueva_fila_consulta_altas.Item(atributo_fila) = dtr2(dsCompara.ALTAS_CONCEPTOS2.Columns(atributo_fila).ColumnName)
                    Next
                    dsCompara.ALTAS_CONCEPTOS2.Rows.Add(nueva_fila_consulta_altas)

                    ' Only the current-period reader advances, so dtr1 keeps its higher code for
                    ' the next comparison.
                    If Not dtr2.Read() Then
                        fin_cabeceras2 = True
                    End If
                Else
                    'Compara los datos de los campos seleccionados por el usuario
                    Dim modifica_reg = False
                    ' Only fields whose Comparar flag is set, as chosen in the fields dialog, can
                    ' produce a modification.
                    For Each campo_comparacion As cCamposComparacion In CamposConcepto
                        ' And does not short-circuit, so both readers are indexed by Nombre even
                        ' for unchecked fields, and every name in CamposConcepto must be a column
                        ' of the query. Values are compared as text, and a DB null becomes an
                        ' empty string, so null and "" count as equal.
                        If campo_comparacion.Comparar And dtr1(campo_comparacion.Nombre).ToString <> dtr2(campo_comparacion.Nombre).ToString Then

                            'Agrega a la tabla original de modificaciones

                            Dim nueva_fila_modif As DataSetSJ_Listados_comparacion_periodos.MODIFICACIONES_CONCEPTOS3Row = dsCompara.MODIFICACIONES_CONCEPTOS3.NewMODIFICACIONES_CONCEPTOS3Row

                            ' One row per differing field: if IMPORTE and CANTIDAD both changed
                            ' for code 100, two rows are added, each with the field name and its
                            ' old and new text. They are later filtered by CODIGO and LEGAJO.
                            nueva_fila_modif.Item("codigo") = dtr2("codigo")
                            nueva_fila_modif.Item("legajo") = dtr2("legajo")
                            nueva_fila_modif.Item("campo") = campo_comparacion.Nombre
                            nueva_fila_modif.Item("valor_actual") = dtr2(campo_comparacion.Nombre).ToString
                            nueva_fila_modif.Item("valor_anterior") = dtr1(campo_comparacion.Nombre).ToString

                            dsCompara.MODIFICACIONES_CONCEPTOS3.Rows.Add(nueva_fila_modif)

                            modifica_reg = True

                        End If
                    Next

                    ' The per-concept and per-occurrence rows are added once per matched code,
                    ' however many fields differed.
                    If modifica_reg Then

                        If IsNothing(dsCompara.MODIFICACIONES_CONCEPTOS1.FindByCODIGO(CInt(dtr2("codigo")))) Then
                            'Si no lo tiene , agrega los datos a la tabla de modificaciones
                            Dim nueva_fila As DataSetSJ_Listados_comparacion_periodos.MODIFICACIONES_CONCEPTOS1Row = dsCompara.MODIFICACIONES_CONCEPTOS1.NewMODIFICACIONES_CONCEPTOS1Row
                            For atributo_fila = 0 To dsCompara.MODIFICACIONES_CONCEPTOS1.Columns.Count - 1
                                nueva_fila.Item(atributo_fila) = dtr2(dsCompara.MODIFICACIONES_CONCEPTOS1.Columns(atributo_fila).ColumnName)
                            Next
                            dsCompara.MODIFICACIONES_CONCEPTOS1.Rows.Add(nueva_fila)
                        End If

                        'Agrega los datos del legajo a la tabla original de modificaciones
                        Dim nueva_fila_consulta_modif As DataSetSJ_Listados_comparacion_periodos.MODIFICACIONES_CONCEPTOS2Row = dsCompara.MODIFICACIONES_CONCEPTOS2.NewMODIFICACIONES_CONCEPTOS2Row
                        For atributo_fila = 0 To dsCompara.MODIFICACIONES_CONCEPTOS2.Columns.Count - 1
                            nueva_fila_consulta_modif.Item(atributo_fila) = dtr2(dsCompara.MODIFICACIONES_CONCEPTOS2.Columns(atributo_fila).ColumnName)
                        Next
                        dsCompara.MODIFICACIONES_CONCEPTOS2.Rows.Add(nueva_fila_consulta_modif)

                    End If

                    ' On equal codes both readers advance together; either one running out ends
                    ' the merge loop.
                    If Not dtr1.Read() Then
                        fin_cabeceras1 = True
                    End If

                    If Not dtr2.Read() Then
                        fin_cabeceras2 = True
                    End If

                End If
            Loop

            'Las cabeceras 1 es mas larga que las cabeceras 2, estos son los conceptos que se dieron de baja:
            'los tenia en el periodo anterior y no en el actual
            If Not fin_cabeceras1 Then
                ' Whatever is left in the previous-period reader has no counterpart in the current
                ' period, so each remaining row is filed as a baja the same way as in the merge
                ' loop.
                Do While Not fin_cabeceras1
                    If IsNothing(dsCompara.BAJAS_CONCEPTOS1.FindByCODIGO(CInt(dtr1("codigo")))) Then
                        'Si no lo tiene , agrega los datos a la tabla de bajas
                        Dim nueva_fila As DataSetSJ_Listados_comparacion_periodos.BAJAS_CONCEPTOS1Row = dsCompara.BAJAS_CONCEPTOS1.NewBAJAS_CONCEPTOS1Row
                        For atributo_fila = 0 To dsCompara.BAJAS_CONCEPTOS1.Columns.Count - 1
                            nueva_fila.Item(atributo_fila) = dtr1(dsCompara.BAJAS_CONCEPTOS1.Columns(atributo_fila).ColumnName)
                        Next
                        dsCompara.BAJAS_CONCEPTOS1.Rows.Add(nueva_fila)
                    End If
                    Dim nueva_fila_consulta_altas As DataSetSJ_Listados_comparacion_periodos.BAJAS_CONCEPTOS2Row = dsCompara.BAJAS_CONCEPTOS2.NewBAJAS_CONCEPTOS2Row
                    For atributo_fila = 0 To dsCompara.BAJAS_CONCEPTOS2.Columns.Count - 1
                        nueva_fila_consulta_altas.Item(atributo_fila) = dtr1(dsCompara.BAJAS_CONCEPTOS2.Columns(atributo_fila).ColumnName)
                    Next
                    dsCompara.BAJAS_CONCEPTOS2.Rows.Add(nueva_fila_consulta_altas)
                    ' Stops after the last remaining previous-period row; at most one of the two
                    ' tail loops has rows to process.
                    If Not dtr1.Read() Then
                        fin_cabeceras1 = True
                    End If
                Loop
            End If
            'Las cabeceras 2 es mas larga que las cabeceras 1, estos son los conceptos que se dieron de alta en la actualidad 
            'y en el periodo anterior no tenia
            If Not fin_cabeceras2 Then
                ' Whatever is left in the current-period reader had no counterpart before, so each
                ' remaining row is filed as an alta.
                Do While Not fin_cabeceras2
                    If IsNothing(dsCompara.ALTAS_CONCEPTOS1.FindByCODIGO(CInt(dtr2("codigo")))) Then
                        'Si no lo tiene , agrega los datos a la tabla de altas
                        Dim nueva_fila As DataSetSJ_Listados_comparacion_periodos.ALTAS_CONCEPTOS1Row = dsCompara.ALTAS_CONCEPTOS1.NewALTAS_CONCEPTOS1Row
                        For atributo_fila = 0 To dsCompara.ALTAS_CONCEPTOS1.Columns.Count - 1
                            nueva_fila.Item(atributo_fila) = dtr2(dsCompara.ALTAS_CONCEPTOS1.Columns(atributo_fila).ColumnName)
                        Next
                        dsCompara.ALTAS_CONCEPTOS1.Rows.Add(nueva_fila)
                    End If
                    Dim nueva_fila_consulta_altas As DataSetSJ_Listados_comparacion_periodos.ALTAS_CONCEPTOS2Row = dsCompara.ALTAS_CONCEPTOS2.NewALTAS_CONCEPTOS2Row
                    For atributo_fila = 0 To dsCompara.ALTAS_CONCEPTOS2.Columns.Count - 1
                        nueva_fila_consulta_altas.Item(atributo_fila) = dtr2(dsCompara.ALTAS_CONCEPTOS2.Columns(atributo_fila).ColumnName)
                    Next
                    dsCompara.ALTAS_CONCEPTOS2.Rows.Add(nueva_fila_consulta_altas)
                    If Not dtr2.Read() Then
                        fin_cabeceras2 = True
                    End If
                Loop
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Re-sorts the detail grid by its second column whenever the selection in the summary grid
    ''' changes.
    ''' </summary>
    Private Sub dgConceptos_altas1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgConceptos_altas1.SelectionChanged

        ' Any exception from the sort, such as a grid with fewer than two columns, is discarded,
        ' so a selection change never raises.
        Try
            dgConceptos_altas2.Sort(dgConceptos_altas2.Columns(1), System.ComponentModel.ListSortDirection.Ascending)
        Catch ex As Exception

        End Try

    End Sub

    Private Sub dgConceptos_bajas1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgConceptos_bajas1.SelectionChanged

        Try
            dgConceptos_bajas2.Sort(dgConceptos_bajas2.Columns(1), System.ComponentModel.ListSortDirection.Ascending)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Shows, for the concept code selected in the first modifications grid, its per-legajo rows
    ''' from MODIFICACIONES_CONCEPTOS2.
    ''' </summary>
    Private Sub dgConceptos_modificaciones1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgConceptos_modificaciones1.SelectionChanged

        'Borra las otras datagrids
        dgConceptos_modificaciones2.DataSource = Nothing

        ' Each level is checked separately because CurrentRow or its first cell value can be
        ' Nothing, for example while the grid is being rebound or emptied.
        If Not IsNothing(dgConceptos_modificaciones1.CurrentRow) Then
            If Not IsNothing(dgConceptos_modificaciones1.CurrentRow.Cells(0)) Then
                If Not IsNothing(dgConceptos_modificaciones1.CurrentRow.Cells(0).Value) Then
                    ' Cell 0 must hold the numeric code; it is concatenated unquoted into the
                    ' filter, so a non-numeric value would make the filter expression invalid.
                    dsCompara.MODIFICACIONES_CONCEPTOS2.DefaultView.RowFilter = "CODIGO = " & dgConceptos_modificaciones1.CurrentRow.Cells(0).Value.ToString
                    ' Columns are not generated from the view, so the grid keeps its designed
                    ' columns, and Columns(1) used by the sort must exist there.
                    dgConceptos_modificaciones2.AutoGenerateColumns = False
                    dgConceptos_modificaciones2.DataSource = dsCompara.MODIFICACIONES_CONCEPTOS2.DefaultView
                    dgConceptos_modificaciones2.Sort(dgConceptos_modificaciones2.Columns(1), System.ComponentModel.ListSortDirection.Ascending)
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Shows the field-level changes for the code selected in grid 1 and the legajo selected in
    ''' grid 2, read from MODIFICACIONES_CONCEPTOS3.
    ''' </summary>
    Private Sub dgConceptos_modificaciones2_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgConceptos_modificaciones2.SelectionChanged

        'Borra las otras datagrids
        dgConceptos_modificaciones3.DataSource = Nothing

        If Not IsNothing(dgConceptos_modificaciones1.CurrentRow) Then
            ' AndAlso stops at the first Nothing, so the Cells(0).Value reads never run on a
            ' missing current row.
            If Not IsNothing(dgConceptos_modificaciones2.CurrentRow) AndAlso Not IsNothing(dgConceptos_modificaciones1.CurrentRow.Cells(0).Value) AndAlso Not IsNothing(dgConceptos_modificaciones2.CurrentRow.Cells(0).Value) Then
                ' Treats cell 0 of grid 2 as the legajo; both values go unquoted into the filter,
                ' so both must be numeric text.
                dsCompara.MODIFICACIONES_CONCEPTOS3.DefaultView.RowFilter = "CODIGO = " & dgConceptos_modificaciones1.CurrentRow.Cells(0).Value.ToString & " AND LEGAJO = " & dgConceptos_modificaciones2.CurrentRow.Cells(0).Value.ToString
                dgConceptos_modificaciones3.AutoGenerateColumns = False
                dgConceptos_modificaciones3.DataSource = dsCompara.MODIFICACIONES_CONCEPTOS3.DefaultView
            End If
        End If

    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Close()
    End Sub

    Private Sub cmdPadronImprimirBajas_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmdPadronImprimirModificaciones_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmdConceptosImprimirAltas_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmdConceptosImprimirModificaciones_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmdConceptosImprimirBajas_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtPeriodo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo.LostFocus
        ' Equal text leaves the grids and description untouched; any other text empties every
        ' result grid, so results from one period are never shown under another.
        If txtPeriodo.Text <> periodo_referencia Then
            dgPadronAltas.DataSource = Nothing
            dgPadronBajas.DataSource = Nothing
            dgPadronModificaciones1.DataSource = Nothing
            dgPadronModificaciones2.DataSource = Nothing


            dgConceptos_altas1.DataSource = Nothing
            dgConceptos_altas2.DataSource = Nothing

            dgConceptos_bajas1.DataSource = Nothing
            dgConceptos_bajas2.DataSource = Nothing

            dgConceptos_modificaciones1.DataSource = Nothing
            dgConceptos_modificaciones2.DataSource = Nothing
            dgConceptos_modificaciones3.DataSource = Nothing

            ' The description is refreshed only for a period that PeriodoOk accepts; otherwise it
            ' keeps its previous text.
            If PeriodoOk(txtPeriodo.Text) Then
                txtDescripcion.Text = oSJ_LIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))
                ' The comments are appended after " - " only when they are not empty.
                If oSJ_LIQUIDACIONES.SELECT_COMENTARIOS(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) <> "" Then
                    txtDescripcion.Text &= " - " & oSJ_LIQUIDACIONES.SELECT_COMENTARIOS(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))
                End If
            End If
        End If
    End Sub

    Private Sub SalirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

    Private Sub CamposToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CamposToolStripButton.Click
        ' Uses the My.Forms default instance. Because it is disposed at the end, the next click
        ' gets a fresh instance whose lists start empty, which keeps list indexes in step with the
        ' collections.
        Dim dialog_seleccion_campos As frmListados_movimientos_comparacion_periodos_seleccion_campos = My.Forms.frmListados_movimientos_comparacion_periodos_seleccion_campos

        'Carga los campos actuales
        For Each campos_elegir As cCamposComparacion In CamposPadron
            ' Each item is shown checked according to the field's current Comparar flag.
            dialog_seleccion_campos.txtCamposLegajos.Items.Add(campos_elegir.Nombre, campos_elegir.Comparar)
        Next

        For Each campos_elegir As cCamposComparacion In CamposConcepto
            dialog_seleccion_campos.txtCamposConceptos.Items.Add(campos_elegir.Nombre, campos_elegir.Comparar)
        Next

        dialog_seleccion_campos.ShowDialog()

        ' A cancelled dialog leaves every Comparar flag as it was.
        If Not dialog_seleccion_campos.cancelado Then
            For indice_campos = 0 To dialog_seleccion_campos.txtCamposLegajos.Items.Count - 1
                ' List items start at index 0 while the collections are read from 1, so list item
                ' n maps to member n+1, in the order the loops above added them.
                CType(CamposPadron(indice_campos + 1), cCamposComparacion).Comparar = dialog_seleccion_campos.txtCamposLegajos.GetItemChecked(indice_campos)
            Next

            For indice_campos = 0 To dialog_seleccion_campos.txtCamposConceptos.Items.Count - 1
                CType(CamposConcepto(indice_campos + 1), cCamposComparacion).Comparar = dialog_seleccion_campos.txtCamposConceptos.GetItemChecked(indice_campos)
            Next

        End If

        ' The instance is disposed here because ShowDialog does not dispose the form when it
        ' closes.
        dialog_seleccion_campos.Dispose()
        dialog_seleccion_campos = Nothing
    End Sub

End Class
