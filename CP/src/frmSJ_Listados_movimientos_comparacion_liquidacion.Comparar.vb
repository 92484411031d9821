' Compares the payroll liquidation typed as a period in txtPeriodo against the currently active
' liquidation, employee by employee, and fills a fresh dsCompara dataset with the differences. The
' click handler first rejects the active period itself and any period that oSJ_LIQUIDACIONES does
' not report as existing. It then counts both sets of receipts to size the progress bar and opens
' two readers ordered by LEGAJO, which it walks together in a single merge pass. Employees found
' only in the compared period go to BAJAS_PADRON, those found only in the active one go to
' ALTAS_PADRON, and employees in both get field-by-field differences plus a call to
' ApareoConceptos. Finally the grids are bound to the dataset's tables and relations, and the
' compared period is kept in periodo_referencia.
Imports GalteMex
Imports GalteMex.SJ_Module1
Imports GalteMex.Module1

Partial Public Class frmSJ_Listados_movimientos_comparacion_liquidacion
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole comparison on the UI thread. Application.DoEvents inside the loops keeps the
    ''' progress form painted, and the button stays disabled meanwhile so a second click cannot
    ''' start an overlapping pass.
    ''' </summary>
    Private Sub CompararToolStripButton_Click(sender As Object, e As EventArgs) Handles CompararToolStripButton.Click
        ' A period is rejected only when year, month and liquidation number all match the active
        ' ones. The same year and month with liquidation 2 against an active 1 is accepted. Plain
        ' And evaluates every getter even after an earlier part already differs.
        If GetAnioPeriodo(txtPeriodo.Text) = SJ_ANIO_ACTIVADO _
            And GetMesPeriodo(txtPeriodo.Text) = SJ_MES_ACTIVADO And GetLiquidacionPeriodo(txtPeriodo.Text) = SJ_LIQUIDACION_ACTIVADO Then
            MessageBox.Show("Está intentando comparar contra la misma liquidación activa.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPeriodo.Focus()
            Exit Sub
        End If

        ' Existence is checked before any connection is opened, so an unknown period leaves
        ' dsCompara and the current grids untouched.
        If Not oSJ_LIQUIDACIONES.EXISTE(GalteMex.Module1.GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) Then
            MessageBox.Show("Período inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPeriodo.Focus()
            Exit Sub
        End If

        ' Each flag turns True once its reader has no more rows. The merge loop stops as soon as
        ' either flag is set, and the drain loops after it consume whatever the other reader still
        ' holds.
        Dim fin_liquidacion2 As Boolean = False
        Dim fin_liquidacion_activada As Boolean = False

        ' A new dataset replaces the previous one, so rows from an earlier comparison are never
        ' mixed in. The grids keep showing the old dataset until they are rebound at the end.
        dsCompara = New DataSetSJ_ComparacionLiquidacion

        ' The Finally below re-enables the button even when a query or a conversion throws. In
        ' that case the exception leaves the method before the progress form is closed and the
        ' grids are rebound.
        CompararToolStripButton.Enabled = False
        Try
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            ' Calculo la cota de la barra de progreso.
            Dim cantidad_registros_liquidacion2 As Integer = 0
            Dim cantidad_registros_liquidacion_activada As Integer = 0

            ' Counts the receipts of the compared period. With 3 rows there and 4 in the active
            ' liquidation, the bar's maximum becomes 7, which i reaches exactly when every row of
            ' both readers has been consumed.
            Using cmdCantidadRegistros As New SqlClient.SqlCommand("SELECT COUNT(*) FROM SJ_LIQUIDACIONES_RECIBOS " & _
                                                                   "WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO" & _
                                                                   " AND MES = @MES" & _
                                                                   " AND LIQUIDACION = @LIQUIDACION", cn)
                cmdCantidadRegistros.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmdCantidadRegistros.Parameters.AddWithValue("@ANIO", CInt(GetAnioPeriodo(txtPeriodo.Text)))
                cmdCantidadRegistros.Parameters.AddWithValue("@MES", CInt(GetMesPeriodo(txtPeriodo.Text)))
                cmdCantidadRegistros.Parameters.AddWithValue("@LIQUIDACION", CInt(GetLiquidacionPeriodo(txtPeriodo.Text)))

                cantidad_registros_liquidacion2 = cmdCantidadRegistros.ExecuteScalar

            End Using

            ' Same count for the active liquidation, using the activated year, month and
            ' liquidation number instead of the typed period.
            Using cmdCantidadRegistros As New SqlClient.SqlCommand("SELECT COUNT(*) FROM SJ_LIQUIDACIONES_RECIBOS " & _
                                                                   "WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO" & _
                                                                   " AND MES = @MES" & _
                                                                   " AND LIQUIDACION = @LIQUIDACION", cn)
                cmdCantidadRegistros.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmdCantidadRegistros.Parameters.AddWithValue("@ANIO", CInt(SJ_ANIO_ACTIVADO))
                cmdCantidadRegistros.Parameters.AddWithValue("@MES", CInt(SJ_MES_ACTIVADO))
                cmdCantidadRegistros.Parameters.AddWithValue("@LIQUIDACION", CInt(SJ_LIQUIDACION_ACTIVADO))

                cantidad_registros_liquidacion_activada = cmdCantidadRegistros.ExecuteScalar

            End Using


            Dim cantidad_registros_total As Integer = cantidad_registros_liquidacion2 + cantidad_registros_liquidacion_activada

            frmProgreso.pb.Minimum = 0
            frmProgreso.pb.Maximum = cantidad_registros_total

            ' TopMost keeps the progress window above this form while the loops run.
            frmProgreso.Show()
            frmProgreso.TopMost = True

            Dim i As Integer = 0

            Dim datareader_liquidacion2 As SqlClient.SqlDataReader

            ' Both selects are identical except for their parameters. The copy loops look up
            ' aliases such as [TIPO DOCUMENTO] through each dataset column's Caption, so renaming
            ' an alias or a caption makes the copy fail with a missing-column error.
            Using cmdLiquidacion2 As New SqlClient.SqlCommand("SELECT LEGAJO, NOMBRE, TIPO_DOCUMENTO AS [TIPO DOCUMENTO], NUMERO_DOCUMENTO AS [NUMERO DOCUMENTO], SJ_TIPOS_SEXO.DESCRIPCION AS SEXO, SJ_TIPOS_ESTADO_CIVIL.DESCRIPCION AS [ESTADO CIVIL], TITULO, FECHA_INGRESO, FECHA_EGRESO, ANTIGUEDAD_RECONOCIDA AS [ANTIGUEDAD RECONOCIDA], SJ_TIPOS_CONDICION.DESCRIPCION AS CONDICION, CODIGO_SITUACION AS [CODIGO SITUACION], DESCRIPCION_SITUACION AS [DESCRIPCION SITUACION], ANTIGUEDAD, CUIL, SJ_TIPOS_PORCENTAJE_DEJOS.DESCRIPCION AS [REGIMEN JUBILATORIO], CODIGO_CATEGORIA AS [CODIGO CATEGORIA], DESCRIPCION_CATEGORIA AS [DESCRIPCION CATEGORIA], FECHA_CATEGORIA AS [FECHA CATEGORIA], CODIGO_CONVENIO AS [CODIGO CONVENIO], DESCRIPCION_CONVENIO AS [DESCRIPCION CONVENIO], FUNCION, CODIGO_PARTICION AS [CODIGO PARTICION], DESCRIPCION_PARTICION AS [DESCRIPCION PARTICION], CODIGO_AREA AS [CODIGO AREA], DESCRIPCION_AREA AS [DESCRIPCION AREA], CORTE_CONTROL AS [CORTE CONTROL], BASICO, NETO FROM SJ_LIQUIDACIONES_RECIBOS LEFT JOIN SJ_TIPOS_SEXO ON SJ_TIPOS_SEXO.TIPO = SJ_LIQUIDACIONES_RECIBOS.TIPO_SEXO LEFT JOIN SJ_TIPOS_ESTADO_CIVIL ON SJ_TIPOS_ESTADO_CIVIL.TIPO = SJ_LIQUIDACIONES_RECIBOS.TIPO_ESTADO_CIVIL LEFT JOIN SJ_TIPOS_CONDICION ON SJ_TIPOS_CONDICION.TIPO = SJ_LIQUIDACIONES_RECIBOS.TIPO_CONDICION LEFT JOIN SJ_TIPOS_PORCENTAJE_DEJOS ON SJ_TIPOS_PORCENTAJE_DEJOS.TIPO = SJ_LIQUIDACIONES_RECIBOS.DEJOS_TIPO_PORCENTAJE WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION ORDER BY LEGAJO", cn)
                cmdLiquidacion2.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmdLiquidacion2.Parameters.AddWithValue("@ANIO", CInt(GetAnioPeriodo(txtPeriodo.Text)))
                cmdLiquidacion2.Parameters.AddWithValue("@MES", CInt(GetMesPeriodo(txtPeriodo.Text)))
                cmdLiquidacion2.Parameters.AddWithValue("@LIQUIDACION", CInt(GetLiquidacionPeriodo(txtPeriodo.Text)))
                datareader_liquidacion2 = cmdLiquidacion2.ExecuteReader
            End Using


            Dim datareader_liquidacion_activada As SqlClient.SqlDataReader

            ' A second reader is opened on the same connection while the first is still open. SQL
            ' Server accepts this only when the connection string enables multiple active result
            ' sets.
            Using cmdLiquidacion_activada As New SqlClient.SqlCommand("SELECT LEGAJO, NOMBRE, TIPO_DOCUMENTO AS [TIPO DOCUMENTO], NUMERO_DOCUMENTO AS [NUMERO DOCUMENTO], SJ_TIPOS_SEXO.DESCRIPCION AS SEXO, SJ_TIPOS_ESTADO_CIVIL.DESCRIPCION AS [ESTADO CIVIL], TITULO, FECHA_INGRESO, FECHA_EGRESO, ANTIGUEDAD_RECONOCIDA AS [ANTIGUEDAD RECONOCIDA], SJ_TIPOS_CONDICION.DESCRIPCION AS CONDICION, CODIGO_SITUACION AS [CODIGO SITUACION], DESCRIPCION_SITUACION AS [DESCRIPCION SITUACION], ANTIGUEDAD, CUIL, SJ_TIPOS_PORCENTAJE_DEJOS.DESCRIPCION AS [REGIMEN JUBILATORIO], CODIGO_CATEGORIA AS [CODIGO CATEGORIA], DESCRIPCION_CATEGORIA AS [DESCRIPCION CATEGORIA], FECHA_CATEGORIA AS [FECHA CATEGORIA], CODIGO_CONVENIO AS [CODIGO CONVENIO], DESCRIPCION_CONVENIO AS [DESCRIPCION CONVENIO], FUNCION, CODIGO_PARTICION AS [CODIGO PARTICION], DESCRIPCION_PARTICION AS [DESCRIPCION PARTICION], CODIGO_AREA AS [CODIGO AREA], DESCRIPCION_AREA AS [DESCRIPCION AREA], CORTE_CONTROL AS [CORTE CONTROL], BASICO, NETO FROM SJ_LIQUIDACIONES_RECIBOS LEFT JOIN SJ_TIPOS_SEXO ON SJ_TIPOS_SEXO.TIPO = SJ_LIQUIDACIONES_RECIBOS.TIPO_SEXO LEFT JOIN SJ_TIPOS_ESTADO_CIVIL ON SJ_TIPOS_ESTADO_CIVIL.TIPO = SJ_LIQUIDACIONES_RECIBOS.TIPO_ESTADO_CIVIL LEFT JOIN SJ_TIPOS_CONDICION ON SJ_TIPOS_CONDICION.TIPO = SJ_LIQUIDACIONES_RECIBOS.TIPO_CONDICION LEFT JOIN SJ_TIPOS_PORCENTAJE_DEJOS ON SJ_TIPOS_PORCENTAJE_DEJOS.TIPO = SJ_LIQUIDACIONES_RECIBOS.DEJOS_TIPO_PORCENTAJE WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION ORDER BY LEGAJO", cn)
                cmdLiquidacion_activada.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmdLiquidacion_activada.Parameters.AddWithValue("@ANIO", CInt(SJ_ANIO_ACTIVADO))
                cmdLiquidacion_activada.Parameters.AddWithValue("@MES", CInt(SJ_MES_ACTIVADO))
                cmdLiquidacion_activada.Parameters.AddWithValue("@LIQUIDACION", CInt(SJ_LIQUIDACION_ACTIVADO))
                datareader_liquidacion_activada = cmdLiquidacion_activada.ExecuteReader
            End Using

            ' Each reader is advanced once up front so the loop starts with a current, not yet
            ' consumed row on both sides. An empty period sets its flag at once, and the merge
            ' loop is skipped.
            If Not datareader_liquidacion2.Read Then
                fin_liquidacion2 = True
            End If

            If Not datareader_liquidacion_activada.Read Then
                fin_liquidacion_activada = True
            End If


            ' Merge pass over two streams sorted by LEGAJO: the smaller legajo is consumed alone,
            ' and equal legajos are consumed together. This relies on ORDER BY LEGAJO giving the
            ' same order as the numeric CLng comparison.
            Do Until fin_liquidacion2 Or fin_liquidacion_activada

                ' A smaller legajo on the compared side means that employee has no receipt in the
                ' active liquidation, so it is recorded as a baja. Example: compared 10, 12
                ' against active 12 gives 10 as a baja, after which the two 12s match.
                If CLng(datareader_liquidacion2("legajo")) < CLng(datareader_liquidacion_activada("legajo")) Then

                    Dim nuevoREG As DataSetSJ_ComparacionLiquidacion.BAJAS_PADRONRow
                    nuevoREG = dsCompara.BAJAS_PADRON.NewBAJAS_PADRONRow

                    ' Copies by column position c, reading each value from the reader by that
                    ' column's Caption. Every column of BAJAS_PADRON therefore needs a caption
                    ' equal to one of the select's column names.
                    For c As Integer = 0 To dsCompara.BAJAS_PADRON.Columns.Count - 1
                        nuevoREG(c) = datareader_liquidacion2(dsCompara.BAJAS_PADRON.Columns.Item(c).Caption)
                    Next

                    dsCompara.BAJAS_PADRON.Rows.Add(nuevoREG)

                    If Not datareader_liquidacion2.Read Then
                        fin_liquidacion2 = True
                    End If

                    ' One row consumed from one reader moves the progress by one.
                    i = i + 1

                ElseIf CLng(datareader_liquidacion2("legajo")) > CLng(datareader_liquidacion_activada("legajo")) Then

                    ' Here the active side holds a legajo the compared period lacks, so it is an
                    ' alta, copied from the active reader. Only that reader advances.
                    Dim nuevoREG As DataSetSJ_ComparacionLiquidacion.ALTAS_PADRONRow
                    nuevoREG = dsCompara.ALTAS_PADRON.NewALTAS_PADRONRow

                    For c As Integer = 0 To dsCompara.ALTAS_PADRON.Columns.Count - 1
                        nuevoREG(c) = datareader_liquidacion_activada(dsCompara.ALTAS_PADRON.Columns.Item(c).Caption)
                    Next

                    dsCompara.ALTAS_PADRON.Rows.Add(nuevoREG)
                    If Not datareader_liquidacion_activada.Read Then
                        fin_liquidacion_activada = True
                    End If

                    i = i + 1

                Else

                    ' Set when at least one compared field differs, so exactly one
                    ' MODIFICACIONES_PADRON1 row is written per changed employee, however many of
                    ' its fields changed.
                    Dim BajaLegajo As Boolean = False

                    For Each oAux As cCamposComparacion In CamposPadron
                        ' Values are compared as text, so DBNull and an empty string count as
                        ' equal. Fields with Comparar False never produce a row, although plain
                        ' And still reads them from both readers. Each difference becomes one
                        ' MODIFICACIONES_PADRON2 row holding LEGAJO and the field name.
                        If oAux.Comparar And datareader_liquidacion2(oAux.Nombre).ToString <> datareader_liquidacion_activada(oAux.Nombre).ToString Then
                            Dim nuevoREG As DataSetSJ_ComparacionLiquidacion.MODIFICACIONES_PADRON2Row
                            nuevoREG = dsCompara.MODIFICACIONES_PADRON2.NewMODIFICACIONES_PADRON2Row

                            nuevoREG("LEGAJO") = datareader_liquidacion_activada("LEGAJO")
                            nuevoREG("CAMPO") = oAux.Nombre

                            ' Dates are written as dd/MM/yyyy, and a null date is written as an
                            ' empty string. valor_actual always comes from the active liquidation
                            ' and valor_anterior from the compared one.
                            If oAux.Tipo = GetType(Date) Then
                                If Not IsDBNull(datareader_liquidacion_activada(oAux.Nombre)) Then
                                    nuevoREG("valor_actual") = Format(datareader_liquidacion_activada(oAux.Nombre), "dd/MM/yyyy")
                                Else
                                    nuevoREG("valor_actual") = ""
                                End If
                                If Not IsDBNull(datareader_liquidacion2(oAux.Nombre)) Then
                                    nuevoREG("valor_anterior") = Format(datareader_liquidacion2(oAux.Nombre), "dd/MM/yyyy")
                                Else
                                    nuevoREG("valor_anterior") = ""
                                End If
                            Else

                                nuevoREG("valor_actual") = datareader_liquidacion_activada(oAux.Nombre).ToString
                                nuevoREG("valor_anterior") = datareader_liquidacion2(oAux.Nombre).ToString
                            End If
                            dsCompara.MODIFICACIONES_PADRON2.Rows.Add(nuevoREG)
                            BajaLegajo = True
                        End If
                    Next

                    ' The parent row copies the active liquidation's data for the employee. Its
                    ' field differences appear under it through the
                    ' MODIFICACIONES_PADRON1_MODIFICACIONES_PADRON2 relation bound at the end.
                    If BajaLegajo Then
                        Dim nuevoREG As DataSetSJ_ComparacionLiquidacion.MODIFICACIONES_PADRON1Row
                        nuevoREG = dsCompara.MODIFICACIONES_PADRON1.NewMODIFICACIONES_PADRON1Row

                        For c As Integer = 0 To dsCompara.MODIFICACIONES_PADRON1.Columns.Count - 1
                            nuevoREG(c) = datareader_liquidacion_activada(dsCompara.MODIFICACIONES_PADRON1.Columns.Item(c).Caption)
                        Next
                        dsCompara.MODIFICACIONES_PADRON1.Rows.Add(nuevoREG)
                    End If

                    ' Called only for employees present in both liquidations, and before either
                    ' reader advances, because the legajo is read from the current row.
                    ApareoConceptos(CLng(datareader_liquidacion2("legajo")))

                    If Not datareader_liquidacion2.Read Then
                        fin_liquidacion2 = True
                    End If

                    If Not datareader_liquidacion_activada.Read Then
                        fin_liquidacion_activada = True
                    End If

                    ' Both readers advanced, so progress moves by two, which keeps i equal to the
                    ' number of rows consumed.
                    i = i + 2

                End If

                ' DoEvents lets the progress bar repaint and the form process pending messages
                ' between steps.
                frmProgreso.pb.Value = i
                Application.DoEvents()

            Loop

            ' When the active side ran out first, the compared reader still holds a current row
            ' that has not been consumed. Do ... Loop While handles that row before calling Read
            ' again, and every remaining employee is a baja.
            If fin_liquidacion2 = False Then

                Do
                    Dim nuevoREG As DataSetSJ_ComparacionLiquidacion.BAJAS_PADRONRow
                    nuevoREG = dsCompara.BAJAS_PADRON.NewBAJAS_PADRONRow

                    For c As Integer = 0 To dsCompara.BAJAS_PADRON.Columns.Count - 1
                        nuevoREG(c) = datareader_liquidacion2(dsCompara.BAJAS_PADRON.Columns.Item(c).Caption)
                    Next

                    dsCompara.BAJAS_PADRON.Rows.Add(nuevoREG)
                    i = i + 1

                    frmProgreso.pb.Value = i
                    Application.DoEvents()

                Loop While datareader_liquidacion2.Read

            End If

            ' Symmetric drain for the active reader: its remaining rows, starting with the current
            ' one, are altas. At most one of the two drains runs, since the merge loop ends only
            ' once a flag is set.
            If fin_liquidacion_activada = False Then

                Do
                    Dim nuevoREG As DataSetSJ_ComparacionLiquidacion.ALTAS_PADRONRow
                    nuevoREG = dsCompara.ALTAS_PADRON.NewALTAS_PADRONRow

                    For c As Integer = 0 To dsCompara.ALTAS_PADRON.Columns.Count - 1
                        nuevoREG(c) = datareader_liquidacion_activada(dsCompara.ALTAS_PADRON.Columns.Item(c).Caption)
                    Next

                    dsCompara.ALTAS_PADRON.Rows.Add(nuevoREG)
                    i = i + 1

                    frmProgreso.pb.Value = i
                    Application.DoEvents()

                Loop While datareader_liquidacion_activada.Read

            End If


        End Using
        Finally
            CompararToolStripButton.Enabled = True
        End Try

        ' Reached only after a successful pass; an exception skips the closing and everything
        ' below.
        frmProgreso.Close()
        frmProgreso.Dispose()


        'Altas
        dgPadronAltas.AutoGenerateColumns = False
        ' Altas and bajas are shown sorted by NOMBRE through each table's DefaultView, while the
        ' rows themselves stay in legajo order.
        dsCompara.ALTAS_PADRON.DefaultView.Sort = "NOMBRE"
        dgPadronAltas.DataSource = dsCompara.ALTAS_PADRON.DefaultView


        'Bajas
        dgPadronBajas.AutoGenerateColumns = False
        dsCompara.BAJAS_PADRON.DefaultView.Sort = "NOMBRE"
        dgPadronBajas.DataSource = dsCompara.BAJAS_PADRON.DefaultView


        'Modificaciones
        dgPadronModificaciones1.AutoGenerateColumns = False
        ' Master grid of changed employees, sorted on its third column. With AutoGenerateColumns
        ' off, only the designer-defined columns appear.
        dgPadronModificaciones1.DataSource = dsCompara
        dgPadronModificaciones1.DataMember = "MODIFICACIONES_PADRON1"
        dgPadronModificaciones1.Sort(dgPadronModificaciones1.Columns.Item(2), System.ComponentModel.ListSortDirection.Ascending)

        dgPadronModificaciones2.AutoGenerateColumns = False
        ' An empty parent has no current row to relate (Mono throws "list position"): the grid stays
        ' unbound then. The same holds for the other related grids below.
        dgPadronModificaciones2.DataSource = If(dsCompara.MODIFICACIONES_PADRON1.Rows.Count > 0, dsCompara, Nothing)
        ' The DataMember path names the parent table and then the relation, so this grid shows
        ' only the field differences of the row selected in dgPadronModificaciones1.
        dgPadronModificaciones2.DataMember = "MODIFICACIONES_PADRON1.MODIFICACIONES_PADRON1_MODIFICACIONES_PADRON2"

        'Altas de conceptos
        dgConceptos_altas1.AutoGenerateColumns = False
        dgConceptos_altas1.DataSource = dsCompara
        dgConceptos_altas1.DataMember = "ALTAS_CONCEPTOS1"
        dgConceptos_altas1.Sort(dgConceptos_altas1.Columns.Item(0), System.ComponentModel.ListSortDirection.Ascending)

        dgConceptos_altas2.AutoGenerateColumns = False
        ' Same master/detail arrangement for concept additions, with the detail grid sorted on its
        ' second column.
        dgConceptos_altas2.DataSource = If(dsCompara.ALTAS_CONCEPTOS1.Rows.Count > 0, dsCompara, Nothing)
        dgConceptos_altas2.DataMember = "ALTAS_CONCEPTOS1.ALTAS_CONCEPTOS1_ALTAS_CONCEPTOS2"
        dgConceptos_altas2.Sort(dgConceptos_altas2.Columns.Item(1), System.ComponentModel.ListSortDirection.Ascending)

        'Bajas de conceptos
        dgConceptos_bajas1.AutoGenerateColumns = False
        dgConceptos_bajas1.DataSource = dsCompara
        dgConceptos_bajas1.DataMember = "BAJAS_CONCEPTOS1"
        dgConceptos_bajas1.Sort(dgConceptos_bajas1.Columns.Item(0), System.ComponentModel.ListSortDirection.Ascending)

        dgConceptos_bajas2.AutoGenerateColumns = False
        dgConceptos_bajas2.DataSource = If(dsCompara.BAJAS_CONCEPTOS1.Rows.Count > 0, dsCompara, Nothing)
        dgConceptos_bajas2.DataMember = "BAJAS_CONCEPTOS1.BAJAS_CONCEPTOS1_BAJAS_CONCEPTOS2"
        dgConceptos_bajas2.Sort(dgConceptos_bajas2.Columns.Item(0), System.ComponentModel.ListSortDirection.Ascending)

        'Modificaciones
        dgConceptos_modificaciones1.AutoGenerateColumns = False
        ' Concept modifications are shown in a single grid, with no detail level bound here.
        dgConceptos_modificaciones1.DataSource = dsCompara
        dgConceptos_modificaciones1.DataMember = "MODIFICACIONES_CONCEPTOS1"
        dgConceptos_modificaciones1.Sort(dgConceptos_modificaciones1.Columns.Item(0), System.ComponentModel.ListSortDirection.Ascending)

        ' Stored only once the comparison and rebinding are complete, so it names the period whose
        ' results the grids now show.
        periodo_referencia = txtPeriodo.Text

        MessageBox.Show("Comparación concluída.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

End Class
