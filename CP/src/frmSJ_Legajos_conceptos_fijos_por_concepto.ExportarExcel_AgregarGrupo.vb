Imports GalteMex
Imports DorbeVik
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop
Imports System.Environment

Partial Public Class frmSJ_Legajos_conceptos_fijos_por_concepto
    Inherits System.Windows.Forms.Form

    Private Sub ExportarExcel(ByVal Nombre As String, ByVal dtDetalles As DataTable, ByVal dg As DataGridView)

        Dim oExcel As Excel.Application
        Dim oBooK As Excel.Workbook
        Dim oSheet As Excel.Worksheet
        Dim oBorders, oBorders2, oBorders3 As Excel.Border
        Dim path, Archivo As String


        Archivo = Nombre & ".XLSX"


        With SaveDlg
            .Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
            .DefaultExt = "XLSX"
            .FileName = Archivo
            .InitialDirectory = System.Environment.GetFolderPath(SpecialFolder.MyDocuments)

            ' Any result other than Cancel goes on with the export, using the file name the dialog
            ' returned.
            If (.ShowDialog() <> DialogResult.Cancel) Then
                path = SaveDlg.FileName
                Me.Cursor = Cursors.WaitCursor

                'Creando el libro y la hoja temporal
                oExcel = New Excel.Application
                oBooK = oExcel.Workbooks.Add
                ' Excel collections are 1-based, so Worksheets(1) is the first sheet of the new
                ' workbook.
                oSheet = oBooK.Worksheets(1)

                'Configurando la cabecera 
                With oSheet
                    .Name = "Hoja1"
                    .Cells(1, 1) = oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT)
                    .Cells(2, 1) = oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT)
                    .Cells(3, 1) = oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT)

                    .Cells(5, 1) = "CONCEPTOS VARIABLES - " & Nombre
                    .Range(.Cells(5, 1), .Cells(5, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle
                    ' Format "00" pads month and liquidation number to two digits, so month 3
                    ' prints as "03" and liquidation 1 as "01".
                    .Cells(8, 1) = "LIQUIDACION: " & SJ_ANIO_ACTIVADO.ToString & "/" & Format(SJ_MES_ACTIVADO, "00") & " - " & Format(SJ_LIQUIDACION_ACTIVADO, "00") & "-" & oSJ_LIQUIDACIONES.SELECT_DESCRIPCION(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, SJ_LIQUIDACION_ACTIVADO)
                End With

                'Creando la cabecera de las columnas
                Dim iRow = 9

                For j = 1 To dg.Columns.Count
                    ' A hidden column leaves its header cell blank rather than shifting later
                    ' headers left, so sheet columns stay aligned with grid columns.
                    If dg.Columns(j - 1).Visible() Then
                        oSheet.Cells(iRow, j) = dg.Columns(j - 1).HeaderText
                    End If
                Next

                'Formateando el look de las cabeceras del Grid
                With oSheet.Range(oSheet.Cells(iRow, 1), oSheet.Cells(iRow, dg.Columns.Count))
                    ' Top vertical alignment keeps header text at the top of row iRow when header
                    ' cells differ in height.
                    .VerticalAlignment = Excel.XlVAlign.xlVAlignTop

                    'Atributos del borde superior
                    oBorders = (.Borders(Excel.XlBordersIndex.xlEdgeTop))
                    oBorders.LineStyle = Excel.XlLineStyle.xlContinuous
                    oBorders.ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic

                    'Atributos del borde inferior
                    oBorders2 = .Borders(Excel.XlBordersIndex.xlEdgeBottom)
                    oBorders2.LineStyle = Excel.XlLineStyle.xlContinuous
                    oBorders2.ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
                End With

                'Llenando la tabla con los datos del Grid 
                For i = 0 To dg.Rows.Count - 1
                    For j = 0 To dg.Columns.Count - 1
                        ' Data cells map grid column j to sheet column j + 1, the same positions
                        ' the header loop uses. The first data row is iRow + 1, right under the
                        ' header.
                        oSheet.Cells(iRow + 1 + i, j + 1) = dg.Rows(i).Cells(j).Value
                    Next
                Next

                'Formación de Sumas Automáticas en todas las columnas numéricas en el pié del Grid
                For j = 0 To dg.Columns.Count - 1
                    If dg.Columns(j).Visible Then
                        ' Only Decimal, Double and Single columns get a total; Integer columns are
                        ' right-aligned further down but never summed. The lookup by
                        ' DataPropertyName requires each visible grid column to be bound to a
                        ' column of dtDetalles.
                        If dtDetalles.Columns(dg.Columns(j).DataPropertyName).DataType Is GetType(Decimal) Or dtDetalles.Columns(dg.Columns(j).DataPropertyName).DataType Is GetType(Double) Or dtDetalles.Columns(dg.Columns(j).DataPropertyName).DataType Is GetType(Single) Then


                            ' Worked example with iRow 9 and three rows: data sits in sheet rows
                            ' 10 to 12, the total goes in row 13, and R[-3]C:R[-1]C reaches from
                            ' row 10 down to row 12, just above itself.
                            oSheet.Range(oSheet.Cells(iRow + dtDetalles.Rows.Count + 1, j + 1), oSheet.Cells(iRow + dtDetalles.Rows.Count + 1, j + 1)).FormulaR1C1 = "=SUM(R[" & "-" & dtDetalles.Rows.Count & "]C:R[-1]C)"
                            ' The total always gets two decimals, whatever format the data cells
                            ' above it use.
                            oSheet.Range(oSheet.Cells(iRow + dtDetalles.Rows.Count + 1, j + 1), oSheet.Cells(iRow + dtDetalles.Rows.Count + 1, j + 1)).NumberFormat = "###,###,##0.00"

                        End If
                    End If
                Next

                'Seteando los formatos aplicados en el grid a las columnas de la hoja excel
                For j = 0 To dg.Columns.Count - 1

                    ' This loop also visits hidden columns, so every grid column, hidden or not,
                    ' must have a DataPropertyName found in dtDetalles.
                    If dtDetalles.Columns(dg.Columns(j).DataPropertyName).DataType Is GetType(Decimal) Or dtDetalles.Columns(dg.Columns(j).DataPropertyName).DataType Is GetType(Double) Or dtDetalles.Columns(dg.Columns(j).DataPropertyName).DataType Is GetType(Single) Then
                        ' The sheet reuses the grid column's format string. An empty Format leaves
                        ' Excel's default in place.
                        oSheet.Range(oSheet.Cells(iRow + 1, j + 1), oSheet.Cells(iRow + dtDetalles.Rows.Count, j + 1)).NumberFormat = dg.Columns(j).DefaultCellStyle.Format
                        ' The header cell at iRow is included in the range, so numeric headers
                        ' line up with their figures.
                        oSheet.Range(oSheet.Cells(iRow, j + 1), oSheet.Cells(iRow + dtDetalles.Rows.Count, j + 1)).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                    ElseIf dtDetalles.Columns(dg.Columns(j).DataPropertyName).DataType Is GetType(Integer) Then
                        oSheet.Range(oSheet.Cells(iRow, j + 1), oSheet.Cells(iRow + dtDetalles.Rows.Count, j + 1)).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                    End If

                    ' Wrapping is turned off from the header down to the last data row, so the
                    ' AutoFit below widens columns instead of growing rows.
                    oSheet.Range(oSheet.Cells(iRow, j + 1), oSheet.Cells(iRow + dtDetalles.Rows.Count, j + 1)).WrapText = False

                Next

                'Atributos del borde inferior
                oBorders3 = oSheet.Range(oSheet.Cells(iRow + 1 + dg.Rows.Count - 1, 1), oSheet.Cells(iRow + 1 + dg.Rows.Count - 1, dg.Columns.Count)).Borders(Excel.XlBordersIndex.xlEdgeBottom)
                ' The bottom border goes on the last data row, iRow + dg.Rows.Count. With three
                ' rows that is 9 + 3 = 12. The totals row is placed from dtDetalles.Rows.Count
                ' instead, so both row positions agree only while the grid shows exactly the
                ' table's rows.
                oBorders3.LineStyle = Excel.XlLineStyle.xlContinuous
                oBorders3.ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic


                'Haciendo que el ancho de las columnas de la hoja electrónica 
                'se ensanchen automáticamente de acuerdo con los datos
                oSheet.Range(oSheet.Cells(iRow, 1), oSheet.Cells(iRow + dtDetalles.Rows.Count + 1, oSheet.Columns.Count)).Columns.AutoFit()

                ' The cursor is restored before SaveAs so that an error message is not shown under
                ' the wait cursor.
                Me.Cursor = Cursors.Default

                Dim bEjecucionExitosa As Boolean

                ' A failed save is reported here, and the code still goes on to close the workbook
                ' and quit Excel.
                Try
                    'Guardando el libro dentro del directorio especificado
                    oBooK.SaveAs(path)
                    bEjecucionExitosa = True
                Catch oException As Exception
                    bEjecucionExitosa = False
                    MessageBox.Show(oException.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try


                'Cerrando el libro y la hoja
                oBooK.Close()

                'Finalizar la ejecución de la hoja electrónica
                oExcel.Quit()
                oExcel = Nothing


                ' This message appears even when saving failed. The file is opened with its
                ' associated program only after a successful save.
                MessageBox.Show("Exportación concluída.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                If bEjecucionExitosa = True Then
                    System.Diagnostics.Process.Start(path)
                End If

            End If

        End With
    End Sub

    Private Sub ExportarExcelVigencia()
        ' An empty table stops here, before Excel is started or the save dialog is shown.
        If dtVigencia.Rows.Count = 0 Then
            MessageBox.Show("No hay registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Integer.Parse throws if txtCodigo does not hold a whole number. The code is parsed
        ' twice, once for the name and once for the description lookup.
        ExportarExcel("VIGENCIA " & Integer.Parse(txtCodigo.Text) & " - " & oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text)), dtVigencia, dgVigencia)
    End Sub

    Private Sub ExportarExcelImporte()
        If dtImporte.Rows.Count = 0 Then
            MessageBox.Show("No hay registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ExportarExcel("IMPORTE " & Integer.Parse(txtCodigo.Text) & " - " & oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text)), dtImporte, dgImporte)
    End Sub

    Private Sub ExportarExcelPorcentaje()
        If dtPorcentaje.Rows.Count = 0 Then
            MessageBox.Show("No hay registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ExportarExcel("PORCENTAJE " & Integer.Parse(txtCodigo.Text) & " - " & oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text)), dtPorcentaje, dgPorcentaje)
    End Sub

    Private Sub ExportarExcelPrecio()
        If dtPrecio.Rows.Count = 0 Then
            MessageBox.Show("No hay registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ExportarExcel("PRECIO " & Integer.Parse(txtCodigo.Text) & " - " & oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text)), dtPrecio, dgPrecio)
    End Sub

    Private Sub ExportarExcelCantidad()
        If dtCantidad.Rows.Count = 0 Then
            MessageBox.Show("No hay registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ExportarExcel("CANTIDAD " & Integer.Parse(txtCodigo.Text) & " - " & oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text)), dtCantidad, dgCantidad)
    End Sub

    Private Sub ExportarExcelMonto()
        If dtMonto.Rows.Count = 0 Then
            MessageBox.Show("No hay registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ExportarExcel("MONTO " & Integer.Parse(txtCodigo.Text) & " - " & oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text)), dtMonto, dgMonto)
    End Sub

    Private Sub ExportarExcelIncluir()
        If dtIncluir.Rows.Count = 0 Then
            MessageBox.Show("No hay registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ExportarExcel("INCLUIR " & Integer.Parse(txtCodigo.Text) & " - " & oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text)), dtIncluir, dgIncluir)
    End Sub

    Private Sub ExportarExcelValido()
        If dtValido.Rows.Count = 0 Then
            MessageBox.Show("No hay registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ExportarExcel("VALIDO " & Integer.Parse(txtCodigo.Text) & " - " & oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text)), dtValido, dgValido)
    End Sub

    Private Sub AgregarGrupoVigencia()
        Dim dtLegajos As DataTable

        With frmSJ_Buscar_grupo_legajos1
            .ShowDialog()
            ' The group search runs first. Cancelling it skips the data dialog entirely, but the
            ' search form is still disposed below.
            If Not .CANCELADO Then

                dtLegajos = .dtLegajos

                With frmLegajos_conceptos_fijos_por_concepto_agregar_grupo_vigencia
                    .ShowDialog()
                    If Not .cancelado Then

                        Me.Cursor = Cursors.WaitCursor

                        'Al quedar Verdadera, mostrará una última pregunta al encontrar legajos no activos o duplicados para el concepto en curso en la lista
                        Dim AUN_PREGUNTAR As Boolean = True
                        Dim ACEPTADAS As Integer = 0
                        Dim RECHAZADAS As Integer = 0
                        For Each dr As DataRow In dtLegajos.Rows

                            ' An employee file that already has this concept is never overwritten.
                            ' It is only counted as rejected.
                            If oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.EXISTE(dr("legajo"), Integer.Parse(txtCodigo.Text)) = False Then
                                'Agrego la derecha del concepto a todos los legajos de la lista por Insert directo. 
                                Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                                    ' Each legajo gets its own connection and transaction,
                                    ' committed at once. If a later insert fails, the rows already
                                    ' written stay in the database.
                                    cn.Open()
                                    Dim tr As SqlClient.SqlTransaction

                                    tr = cn.BeginTransaction
                                    ' Dates, message and comments are passed as the raw text from
                                    ' the dialog.
                                    oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.INSERT(tr, dr("legajo"), Integer.Parse(txtCodigo.Text), .txtDesde.Text, .txtHasta.Text, .txtMensaje.Text, .txtComentarios.Text)
                                    tr.Commit()

                                End Using

                                ACEPTADAS += 1

                            Else
                                ' Rejection depends only on EXISTE. No other check on the employee
                                ' file is made here.
                                RECHAZADAS += 1

                                'Si todavía se le puede preguntar qué hacer con los duplicados
                                If AUN_PREGUNTAR Then
                                    'Pregunto si a los demás ya no preguntar y los rechazo a todos los demás que vengan rechazados 
                                    '(así uno tilda "sí" y ya no le vuelve a preguntar y rechaza a todo el resto sin volverlo a molestar)
                                    If MessageBox.Show("El legajo " & dr("legajo").ToString & " - " & oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(dr("legajo")) & " está duplicado." & vbNewLine & vbNewLine & "Desea recibir esta notificación en los demás casos?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                                        ' Only a No answer stops the prompts. Later duplicates are
                                        ' still rejected and counted, just silently.
                                        AUN_PREGUNTAR = False
                                    End If
                                End If
                            End If
                        Next

                        'Recargo así el DataGrid con los datos de la BBDD actualizados
                        FillGridVigencia()

                        Me.Cursor = Cursors.Default

                        ' ACEPTADAS + RECHAZADAS always equals the number of rows in dtLegajos.
                        MessageBox.Show("Proceso concluído." & vbNewLine & vbNewLine & ACEPTADAS & " registros ha sido grabados" & vbNewLine & RECHAZADAS & " registros han sido rechazados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    End If

                    ' The data dialog is disposed whether the user confirmed it or cancelled it.
                    .Dispose()
                End With

            End If

            ' The search form is disposed on both paths, including after a cancel.
            .Dispose()
        End With

    End Sub

    Private Sub AgregarGrupoCantidad()
        Dim dtLegajos As DataTable

        With frmSJ_Buscar_grupo_legajos1
            .ShowDialog()
            If Not .CANCELADO Then

                dtLegajos = .dtLegajos

                With frmLegajos_conceptos_fijos_por_concepto_agregar_grupo_cantidad
                    .ShowDialog()
                    If Not .cancelado Then

                        Me.Cursor = Cursors.WaitCursor

                        'Al quedar Verdadera, mostrará una última pregunta al encontrar legajos no activos o duplicados para el concepto en curso en la lista
                        Dim AUN_PREGUNTAR As Boolean = True
                        Dim ACEPTADAS As Integer = 0
                        Dim RECHAZADAS As Integer = 0
                        For Each dr As DataRow In dtLegajos.Rows

                            ' Same rule as for vigencia: an existing legajo and concept pair is
                            ' left unchanged and counted as rejected.
                            If oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.EXISTE(dr("legajo"), Integer.Parse(txtCodigo.Text)) = False Then
                                'Agrego la derecha del concepto a todos los legajos de la lista por Insert directo. 
                                Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                                    cn.Open()
                                    Dim tr As SqlClient.SqlTransaction

                                    tr = cn.BeginTransaction
                                    ' Decimal.Parse runs inside the loop, once per new legajo.
                                    ' Text that does not parse throws at the first legajo that
                                    ' needs an insert, before anything from this batch is written.
                                    oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.INSERT(tr, dr("legajo"), Integer.Parse(txtCodigo.Text), Decimal.Parse(.txtCantidad.Text), .txtComentarios.Text)
                                    tr.Commit()

                                End Using

                                ACEPTADAS += 1

                            Else
                                RECHAZADAS += 1

                                'Si todavía se le puede preguntar qué hacer con los duplicados
                                If AUN_PREGUNTAR Then
                                    'Pregunto si a los demás ya no preguntar y los rechazo a todos los demás que vengan rechazados 
                                    '(así uno tilda "sí" y ya no le vuelve a preguntar y rechaza a todo el resto sin volverlo a molestar)
                                    If MessageBox.Show("El legajo " & dr("legajo").ToString & " - " & oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(dr("legajo")) & " está duplicado." & vbNewLine & vbNewLine & "Desea recibir esta notificación en los demás casos?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                                        AUN_PREGUNTAR = False
                                    End If
                                End If
                            End If
                        Next

                        'Recargo así el DataGrid con los datos de la BBDD actualizados
                        FillGridCantidad()

                        Me.Cursor = Cursors.Default

                        MessageBox.Show("Proceso concluído." & vbNewLine & vbNewLine & ACEPTADAS & " registros ha sido grabados" & vbNewLine & RECHAZADAS & " registros han sido rechazados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    End If

                    .Dispose()
                End With

            End If

            .Dispose()
        End With
    End Sub

    Private Sub AgregarGrupoImporte()
        Dim dtLegajos As DataTable

        With frmSJ_Buscar_grupo_legajos1
            .ShowDialog()
            If Not .CANCELADO Then

                dtLegajos = .dtLegajos

                With frmLegajos_conceptos_fijos_por_concepto_agregar_grupo_importe
                    .ShowDialog()
                    If Not .cancelado Then

                        Me.Cursor = Cursors.WaitCursor

                        'Al quedar Verdadera, mostrará una última pregunta al encontrar legajos no activos o duplicados para el concepto en curso en la lista
                        Dim AUN_PREGUNTAR As Boolean = True
                        Dim ACEPTADAS As Integer = 0
                        Dim RECHAZADAS As Integer = 0
                        For Each dr As DataRow In dtLegajos.Rows

                            ' Same rule as for vigencia: an existing legajo and concept pair is
                            ' left unchanged and counted as rejected.
                            If oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.EXISTE(dr("legajo"), Integer.Parse(txtCodigo.Text)) = False Then
                                'Agrego la derecha del concepto a todos los legajos de la lista por Insert directo. 
                                Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                                    cn.Open()
                                    Dim tr As SqlClient.SqlTransaction

                                    tr = cn.BeginTransaction
                                    ' Decimal.Parse runs inside the loop, once per new legajo.
                                    ' Text that does not parse throws at the first legajo that
                                    ' needs an insert, before anything from this batch is written.
                                    oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.INSERT(tr, dr("legajo"), Integer.Parse(txtCodigo.Text), Decimal.Parse(.txtImporte.Text), .txtComentarios.Text)
                                    tr.Commit()

                                End Using

                                ACEPTADAS += 1

                            Else
                                RECHAZADAS += 1

                                'Si todavía se le puede preguntar qué hacer con los duplicados
                                If AUN_PREGUNTAR Then
                                    'Pregunto si a los demás ya no preguntar y los rechazo a todos los demás que vengan rechazados 
                                    '(así uno tilda "sí" y ya no le vuelve a preguntar y rechaza a todo el resto sin volverlo a molestar)
                                    If MessageBox.Show("El legajo " & dr("legajo").ToString & " - " & oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(dr("legajo")) & " está duplicado." & vbNewLine & vbNewLine & "Desea recibir esta notificación en los demás casos?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                                        AUN_PREGUNTAR = False
                                    End If
                                End If
                            End If
                        Next

                        'Recargo así el DataGrid con los datos de la BBDD actualizados
                        FillGridImporte()

                        Me.Cursor = Cursors.Default

                        MessageBox.Show("Proceso concluído." & vbNewLine & vbNewLine & ACEPTADAS & " registros ha sido grabados" & vbNewLine & RECHAZADAS & " registros han sido rechazados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    End If

                    .Dispose()
                End With

            End If

            .Dispose()
        End With
    End Sub

End Class
