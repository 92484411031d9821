Imports GalteMex

''' <summary>
''' The class keeps no fields, so Reporte is called without an instance and successive calls share
''' no state of their own. What does carry over between calls are the outside values read along the
''' way: the connection string, the employee lookups, the selected REGISTRO_CUIT and M_PERIODO. Each
''' of these is read at the moment the call reaches it.
''' </summary>
Public Class oListadosRecibosF1357

    ''' <summary>
    ''' Builds a Crystal report for the employees listed in dtLegajos, with one statement per stored
    ''' settlement row found. The database is queried once per listed employee, and nothing is
    ''' written.
    ''' </summary>
    Public Shared Function Reporte(ByVal dtLegajos As DataSetReciboF1357.PARAMETRO_LEGAJOSDataTable) As crReciboF1357

        ' The report binds to this typed DataSet. F1357_LEGAJOS holds one header per statement,
        ' and F1357_LIQUIDACION holds its lines.
        Dim dsRep As New DataSetReciboF1357
        ' One table collects the settlement rows of every requested employee, and each Fill below
        ' appends to it. The first Fill creates its columns from the SELECT * result. If dtLegajos
        ' is empty, no Fill runs, the table stays without columns or rows, and the report is built
        ' with no statements.
        Dim dt As New DataTable

        ' An empty dtLegajos skips this loop entirely.
        For i = 0 To dtLegajos.Count - 1

            ' There is one adapter and one query per requested employee. Every column name read
            ' further down must exist in SJ_LIQUIDACIONES_RECIBOS_GANANCIAS, since SELECT * is the
            ' only source of the columns.
            Using da As New SqlClient.SqlDataAdapter("SELECT * FROM SJ_LIQUIDACIONES_RECIBOS_GANANCIAS WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND LEGAJO = @LEGAJO", CADENA_CONEXION_SQLSERVER)
                ' AddWithValue takes the SQL type from the .NET type of each value, so the four
                ' parameters follow the column types of PARAMETRO_LEGAJOS.
                da.SelectCommand.Parameters.AddWithValue("@ANIO", dtLegajos.Item(i).ANIO)
                ' SqlClient binds parameters by name, so the order of these four Add calls does
                ' not matter. Each name must still match its @ marker in the SELECT text exactly,
                ' because a marker left without a parameter makes Fill fail with a SqlException
                ' instead of returning rows.
                da.SelectCommand.Parameters.AddWithValue("@MES", dtLegajos.Item(i).MES)
                ' With LIQUIDACION in the filter, a request row selects only the rows stored for
                ' one settlement run of that year and month. How many rows one key returns depends
                ' on the table, and every returned row becomes a separate statement further down.
                da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", dtLegajos.Item(i).LIQUIDACION)
                ' The four values are read from row i on each pass, so one request table may mix
                ' different years, months or runs for different employees. Each request row costs
                ' its own round trip, and its rows land in dt in request order.
                da.SelectCommand.Parameters.AddWithValue("@LEGAJO", dtLegajos.Item(i).LEGAJO)
                ' Fill only appends, because dt has no primary key to merge on. An employee listed
                ' twice in dtLegajos therefore gets two identical statements. A key that matches
                ' no settlement row adds nothing, and that employee is left out of the report
                ' without any error. Fill opens and closes the connection itself on each call.
                da.Fill(dt)
            End Using

        Next

        ' This loop runs over the fetched settlement rows, not over dtLegajos. The number of
        ' statements equals the number of rows the queries returned, in the order they were
        ' appended.
        For i = 0 To dt.Rows.Count - 1

            ' The cell is converted implicitly, so a NULL LEGAJO raises InvalidCastException here
            ' and stops the whole report.
            Dim LEGAJO As Long = dt(i)("LEGAJO")

            ' Each settlement row gets one F1357_LEGAJOS header. Its ANIO, MES and LIQUIDACION
            ' come from the stored settlement, not from dtLegajos.
            Dim rowLEGAJOS As DataSetReciboF1357.F1357_LEGAJOSRow = dsRep.F1357_LEGAJOS.NewF1357_LEGAJOSRow
            ' The header's LEGAJO is converted again from the cell rather than copied from the
            ' Long above. Since the WHERE matched this cell with "=", its value equals the
            ' employee number requested for it.
            rowLEGAJOS.LEGAJO = dt(i)("LEGAJO")
            ' ANIO, MES and LIQUIDACION were also compared with "=" in the WHERE, so a fetched row
            ' cannot hold NULL in them, and each equals the value of the request row that fetched
            ' it. Because Fill appends in request order, the headers follow the order of
            ' dtLegajos.
            rowLEGAJOS.ANIO = dt(i)("ANIO")
            rowLEGAJOS.MES = dt(i)("MES")
            rowLEGAJOS.LIQUIDACION = dt(i)("LIQUIDACION")
            ' Name and CUIL come from the employee master as it is when the report runs, not from
            ' the stored settlement.
            rowLEGAJOS.NOMBRE = oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(LEGAJO)
            ' Both lookups run once per fetched settlement row, not once per employee, so an
            ' employee fetched twice is looked up twice. Both values are set before the Add that
            ' follows, so the header is complete when it enters the table.
            rowLEGAJOS.CUIL = oSJ_TABLA_LEGAJOS.SELECT_CUIL(LEGAJO)
            ' The header enters F1357_LEGAJOS before any of its lines, so the table always holds
            ' exactly one header per settlement row processed so far. The 72 lines added next all
            ' repeat this header's four key values.
            dsRep.F1357_LEGAJOS.AddF1357_LEGAJOSRow(rowLEGAJOS)

            'GRUPO 1 REMUNERACIONES
            '1.1.1.a ABONADOS POR EL AGENTE DE RETENCION

            'Remuneracion bruta
            Dim rowLIQUIDACION As DataSetReciboF1357.F1357_LIQUIDACIONRow = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' RENGLON is taken from the row count before the Add below, so it is a running 1-based
            ' number over the whole table, not a per-employee one. Every block adds its line
            ' unconditionally, zero amounts included, so each statement has exactly 72 lines. The
            ' first employee gets 1 to 72, the second 73 to 144, and so on. Adding, removing or
            ' moving a block changes the number of every later line, including those of the
            ' employees that follow.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            ' ANIO, MES, LIQUIDACION and LEGAJO are the only fields tying a line to its header
            ' row, so every block copies all four from rowLEGAJOS.
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            ' The group and subgroup numbers are set as text, with their labels in GRUPO and
            ' SUBGRUPO. A new line must repeat the exact number and label pair of the section it
            ' belongs to.
            rowLIQUIDACION.NUMERO_GRUPO = "1"
            ' Group "1", labelled REMUNERACIONES, covers positions 1 to 32 of each statement
            ' across three subgroups: "1" for this employer with 18 lines, "2" for other
            ' employments with 11 lines, and "3" for the three totals.
            rowLIQUIDACION.GRUPO = "REMUNERACIONES"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "1"
            ' Positions 1 to 10 hold taxable items and positions 11 to 18 hold exempt ones, yet
            ' both runs share NUMERO_SUBGRUPO "1" and this SUBGRUPO text. Only the CONCEPTO text
            ' and the order separate them on the report.
            rowLIQUIDACION.SUBGRUPO = "ABONADOS POR EL AGENTE DE RETENCION"
            ' The same label reappears at position 19 in subgroup 2, and other labels repeat there
            ' too, so CONCEPTO alone never identifies a line. Within one statement the position
            ' does, and across statements the four key fields together with the position do.
            rowLIQUIDACION.CONCEPTO = "Remuneración bruta"
            ' SIMBOLO is a literal set inside each block, so a new block must set it itself. The
            ' two tax-rate lines near the end also receive "$" under this same pattern.
            rowLIQUIDACION.SIMBOLO = "$"
            ' Each amount is read from the settlement row by its exact column name. A name missing
            ' from the SELECT * result throws ArgumentException. The stored value is printed as it
            ' is, with no rounding or recalculation here.
            rowLIQUIDACION.VALOR = dt(i)("REMUNERACION_BRUTA")
            ' This Add is what advances the numbering. For the first statement this line takes
            ' RENGLON 1 and leaves Count at 1, so the next block computes 2.
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            'Remuneraciones no habituales
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' Each block asks for a fresh row and reassigns the variable, and the previous row is
            ' kept because the table already holds it. Skipping the NewF1357_LIQUIDACIONRow call
            ' and adding the old row again would make the Add throw ArgumentException, since a
            ' DataRow can belong to a table only once. This is position 2 of each statement.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "1"
            rowLIQUIDACION.GRUPO = "REMUNERACIONES"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "1"
            rowLIQUIDACION.SUBGRUPO = "ABONADOS POR EL AGENTE DE RETENCION"
            rowLIQUIDACION.CONCEPTO = "Remuneraciones no habituales"
            rowLIQUIDACION.SIMBOLO = "$"
            ' The other-employer twin of this amount, at position 20, reads
            ' REMUNERACION_EMPLEADORES_BRUTA_EVENTUAL. That is this column's name with EMPLEADORES
            ' inserted after REMUNERACION.
            rowLIQUIDACION.VALOR = dt(i)("REMUNERACION_BRUTA_EVENTUAL")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            'SAC primera cuota
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' Position 3. NUMERO_GRUPO is set before ANIO here, unlike in the neighbouring blocks.
            ' The order has no effect, because nothing reads the row before the Add at the end of
            ' the block.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            rowLIQUIDACION.NUMERO_GRUPO = "1"
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.GRUPO = "REMUNERACIONES"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "1"
            rowLIQUIDACION.SUBGRUPO = "ABONADOS POR EL AGENTE DE RETENCION"
            rowLIQUIDACION.CONCEPTO = "SAC primera cuota"
            rowLIQUIDACION.SIMBOLO = "$"
            ' The exempt share of this instalment is not netted out here. It prints on its own at
            ' position 17, from the column of the same name with _EXENTO appended.
            rowLIQUIDACION.VALOR = dt(i)("REMUNERACION_SAC_1RACUOTA")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            'SAC segunda cuota
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' Position 4. For the second statement in the table this block yields RENGLON 76, that
            ' is 72 + 4.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "1"
            rowLIQUIDACION.GRUPO = "REMUNERACIONES"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "1"
            rowLIQUIDACION.SUBGRUPO = "ABONADOS POR EL AGENTE DE RETENCION"
            rowLIQUIDACION.CONCEPTO = "SAC segunda cuota"
            rowLIQUIDACION.SIMBOLO = "$"
            ' The matching other-employer column at position 22 is spelled
            ' REMUNERACION_EMPLEADORES_SAC_2RACUOTA rather than with _2DACUOTA. Names therefore
            ' cannot be derived by pattern between the two subgroups, and each must be copied
            ' exactly as the table has it.
            rowLIQUIDACION.VALOR = dt(i)("REMUNERACION_SAC_2DACUOTA")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            'Horas extras remuneracion gravada
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' Position 5 is the first of five taxable items that also have an exempt line later in
            ' this subgroup: overtime at 5 and 11, travel at 6 and 12, teaching material at 7 and
            ' 13, productivity bonuses at 8 and 15, and cash shortages at 9 and 16.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "1"
            rowLIQUIDACION.GRUPO = "REMUNERACIONES"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "1"
            rowLIQUIDACION.SUBGRUPO = "ABONADOS POR EL AGENTE DE RETENCION"
            rowLIQUIDACION.CONCEPTO = "Horas extras remuneracion gravada"
            rowLIQUIDACION.SIMBOLO = "$"
            ' The taxable and exempt overtime amounts are separate columns printed on separate
            ' lines. Nothing here adds them together or checks one against the other.
            rowLIQUIDACION.VALOR = dt(i)("REMUNERACION_HORAS_EXTRAS")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            'Movilidad y viáticos remuneracion gravada
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' Position 6. Its exempt counterpart reads the same column name with _EXENTO appended.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "1"
            rowLIQUIDACION.GRUPO = "REMUNERACIONES"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "1"
            rowLIQUIDACION.SUBGRUPO = "ABONADOS POR EL AGENTE DE RETENCION"
            rowLIQUIDACION.CONCEPTO = "Movilidad y viáticos remuneracion gravada"
            rowLIQUIDACION.SIMBOLO = "$"
            rowLIQUIDACION.VALOR = dt(i)("REMUNERACION_MOVILIDAD_VIATICOS")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            'Material didactico personal docente remuneracion gravada
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' Position 7. The taxable label here names teaching staff, while the exempt label at
            ' position 13 is shorter and accented, so the two texts differ by more than the
            ' taxable or exempt word.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "1"
            rowLIQUIDACION.GRUPO = "REMUNERACIONES"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "1"
            rowLIQUIDACION.SUBGRUPO = "ABONADOS POR EL AGENTE DE RETENCION"
            rowLIQUIDACION.CONCEPTO = "Material didactico personal docente remuneracion gravada"
            rowLIQUIDACION.SIMBOLO = "$"
            rowLIQUIDACION.VALOR = dt(i)("REMUNERACION_MATERIAL_DIDACTICO")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            'Bonos de productividad gravados
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' Position 8. Productivity bonuses, and the cash shortages that follow, exist only for
            ' this employer, and subgroup 2 has no lines for either.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "1"
            rowLIQUIDACION.GRUPO = "REMUNERACIONES"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "1"
            rowLIQUIDACION.SUBGRUPO = "ABONADOS POR EL AGENTE DE RETENCION"
            rowLIQUIDACION.CONCEPTO = "Bonos de productividad gravados"
            rowLIQUIDACION.SIMBOLO = "$"
            rowLIQUIDACION.VALOR = dt(i)("REMUNERACION_BONOS_PRODUCTIVIDAD")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            'Fallos de caja gravados
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' Position 9, the last named taxable item of this employer before the
            ' not-covered-or-exempt line.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "1"
            rowLIQUIDACION.GRUPO = "REMUNERACIONES"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "1"
            rowLIQUIDACION.SUBGRUPO = "ABONADOS POR EL AGENTE DE RETENCION"
            rowLIQUIDACION.CONCEPTO = "Fallos de caja gravados"
            rowLIQUIDACION.SIMBOLO = "$"
            rowLIQUIDACION.VALOR = dt(i)("REMUNERACION_FALLO_CAJA")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            'Remuneracion no alcanzada o exenta
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' Position 10. Its amount, REMUNERACION_EXENTO, is the not-covered-or-exempt
            ' remuneration, yet it is placed with the taxable run, before the heading that starts
            ' the exempt items.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "1"
            rowLIQUIDACION.GRUPO = "REMUNERACIONES"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "1"
            rowLIQUIDACION.SUBGRUPO = "ABONADOS POR EL AGENTE DE RETENCION"
            rowLIQUIDACION.CONCEPTO = "Remuneracion no alcanzada o exenta"
            rowLIQUIDACION.SIMBOLO = "$"
            rowLIQUIDACION.VALOR = dt(i)("REMUNERACION_EXENTO")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            '1.1.2.a ABONADOS POR EL AGENTE DE RETENCION
            'Horas extras remuneracion exenta
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' Position 11, the first of the exempt run. It keeps NUMERO_SUBGRUPO "1" and the same
            ' SUBGRUPO text as the taxable lines above.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "1"
            rowLIQUIDACION.GRUPO = "REMUNERACIONES"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "1"
            rowLIQUIDACION.SUBGRUPO = "ABONADOS POR EL AGENTE DE RETENCION"
            rowLIQUIDACION.CONCEPTO = "Horas extras remuneracion exenta"
            rowLIQUIDACION.SIMBOLO = "$"
            rowLIQUIDACION.VALOR = dt(i)("REMUNERACION_HORAS_EXTRAS_EXENTO")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            'Movilidad y viáticos remuneracion exenta
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' Position 12, the exempt twin of the taxable travel line at position 6.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "1"
            rowLIQUIDACION.GRUPO = "REMUNERACIONES"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "1"
            rowLIQUIDACION.SUBGRUPO = "ABONADOS POR EL AGENTE DE RETENCION"
            rowLIQUIDACION.CONCEPTO = "Movilidad y viáticos remuneracion exenta"
            rowLIQUIDACION.SIMBOLO = "$"
            rowLIQUIDACION.VALOR = dt(i)("REMUNERACION_MOVILIDAD_VIATICOS_EXENTO")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            'Material didáctico remuneracion exenta
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' Position 13, the exempt twin of the taxable teaching-material line at position 7.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "1"
            rowLIQUIDACION.GRUPO = "REMUNERACIONES"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "1"
            rowLIQUIDACION.SUBGRUPO = "ABONADOS POR EL AGENTE DE RETENCION"
            rowLIQUIDACION.CONCEPTO = "Material didáctico remuneracion exenta"
            rowLIQUIDACION.SIMBOLO = "$"
            rowLIQUIDACION.VALOR = dt(i)("REMUNERACION_MATERIAL_DIDACTICO_EXENTO")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            'Remuneracion exenta Ley 27.549
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' Position 14. This exempt amount has neither a taxable twin nor an other-employer
            ' counterpart in subgroup 2.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "1"
            rowLIQUIDACION.GRUPO = "REMUNERACIONES"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "1"
            rowLIQUIDACION.SUBGRUPO = "ABONADOS POR EL AGENTE DE RETENCION"
            rowLIQUIDACION.CONCEPTO = "Remuneracion exenta Ley 27.549"
            rowLIQUIDACION.SIMBOLO = "$"
            rowLIQUIDACION.VALOR = dt(i)("REMUNERACION_EXENTO_L27549")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            'Bonos de productividad exentos
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' Position 15, the exempt twin of the productivity bonuses at position 8.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "1"
            rowLIQUIDACION.GRUPO = "REMUNERACIONES"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "1"
            rowLIQUIDACION.SUBGRUPO = "ABONADOS POR EL AGENTE DE RETENCION"
            rowLIQUIDACION.CONCEPTO = "Bonos de productividad exentos"
            rowLIQUIDACION.SIMBOLO = "$"
            rowLIQUIDACION.VALOR = dt(i)("REMUNERACION_BONOS_PRODUCTIVIDAD_EXENTO")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            'Fallos de caja exentos
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' Position 16, the exempt twin of the cash shortages at position 9.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "1"
            rowLIQUIDACION.GRUPO = "REMUNERACIONES"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "1"
            rowLIQUIDACION.SUBGRUPO = "ABONADOS POR EL AGENTE DE RETENCION"
            rowLIQUIDACION.CONCEPTO = "Fallos de caja exentos"
            rowLIQUIDACION.SIMBOLO = "$"
            rowLIQUIDACION.VALOR = dt(i)("REMUNERACION_FALLO_CAJA_EXENTO")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            'Sac 1mera cuota exento
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' Position 17. The printed label is the CONCEPTO set below, not the heading comment
            ' above it, and the amount comes from REMUNERACION_SAC_1RACUOTA_EXENTO.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "1"
            rowLIQUIDACION.GRUPO = "REMUNERACIONES"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "1"
            rowLIQUIDACION.SUBGRUPO = "ABONADOS POR EL AGENTE DE RETENCION"
            rowLIQUIDACION.CONCEPTO = "1ra cuota SAC exento Ley 20685"
            rowLIQUIDACION.SIMBOLO = "$"
            rowLIQUIDACION.VALOR = dt(i)("REMUNERACION_SAC_1RACUOTA_EXENTO")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            'Sac 2da cuota exento
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' Position 18 closes subgroup 1, and after this Add the first statement holds 18
            ' lines.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "1"
            rowLIQUIDACION.GRUPO = "REMUNERACIONES"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "1"
            rowLIQUIDACION.SUBGRUPO = "ABONADOS POR EL AGENTE DE RETENCION"
            rowLIQUIDACION.CONCEPTO = "2da cuota SAC exento Ley 20685"
            rowLIQUIDACION.SIMBOLO = "$"
            rowLIQUIDACION.VALOR = dt(i)("REMUNERACION_SAC_2DACUOTA_EXENTO")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            '2.1.b OTROS EMPLEOS
            'Remuneracion bruta
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' Other employers' amounts use subgroup 2. This set has no bonus, cash-shortage or
            ' exempt SAC lines, so it has 11 lines against 18 in subgroup 1.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            ' Position 19. The other-employer amounts sit on the same settlement row as this
            ' employer's, so they need no further query and reuse the key values from rowLEGAJOS.
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "1"
            rowLIQUIDACION.GRUPO = "REMUNERACIONES"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "2"
            rowLIQUIDACION.SUBGRUPO = "OTROS EMPLEOS"
            rowLIQUIDACION.CONCEPTO = "Remuneración bruta"
            rowLIQUIDACION.SIMBOLO = "$"
            ' Every other-employer remuneration column is named REMUNERACION_EMPLEADORES_ followed
            ' by the item. This subgroup therefore reads a separate set of columns from the one
            ' above, even where the labels are identical.
            rowLIQUIDACION.VALOR = dt(i)("REMUNERACION_EMPLEADORES_BRUTA")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            'Remuneraciones no habituales
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' Position 20, the non-habitual pay from other employments.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "1"
            rowLIQUIDACION.GRUPO = "REMUNERACIONES"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "2"
            rowLIQUIDACION.SUBGRUPO = "OTROS EMPLEOS"
            rowLIQUIDACION.CONCEPTO = "Remuneraciones no habituales"
            rowLIQUIDACION.SIMBOLO = "$"
            rowLIQUIDACION.VALOR = dt(i)("REMUNERACION_EMPLEADORES_BRUTA_EVENTUAL")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            'SAC primera cuota
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' Position 21, the first SAC instalment from other employments. Subgroup 2 has no
            ' exempt SAC lines, so neither instalment has a twin further down.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "1"
            rowLIQUIDACION.GRUPO = "REMUNERACIONES"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "2"
            rowLIQUIDACION.SUBGRUPO = "OTROS EMPLEOS"
            rowLIQUIDACION.CONCEPTO = "SAC primera cuota"
            rowLIQUIDACION.SIMBOLO = "$"
            rowLIQUIDACION.VALOR = dt(i)("REMUNERACION_EMPLEADORES_SAC_1RACUOTA")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            'SAC segunda cuota
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' Position 22. Its amount column uses the _2RACUOTA spelling.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "1"
            rowLIQUIDACION.GRUPO = "REMUNERACIONES"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "2"
            rowLIQUIDACION.SUBGRUPO = "OTROS EMPLEOS"
            rowLIQUIDACION.CONCEPTO = "SAC segunda cuota"
            rowLIQUIDACION.SIMBOLO = "$"
            rowLIQUIDACION.VALOR = dt(i)("REMUNERACION_EMPLEADORES_SAC_2RACUOTA")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            'Horas extras remuneracion gravada
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' Position 23, the taxable overtime from other employments, with its exempt twin at
            ' position 27.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "1"
            rowLIQUIDACION.GRUPO = "REMUNERACIONES"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "2"
            rowLIQUIDACION.SUBGRUPO = "OTROS EMPLEOS"
            rowLIQUIDACION.CONCEPTO = "Horas extras remuneracion gravada"
            rowLIQUIDACION.SIMBOLO = "$"
            rowLIQUIDACION.VALOR = dt(i)("REMUNERACION_EMPLEADORES_HORAS_EXTRAS")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            'Movilidad y viáticos remuneracion gravada
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' Position 24, the taxable travel from other employments, with its exempt twin at
            ' position 28.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "1"
            rowLIQUIDACION.GRUPO = "REMUNERACIONES"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "2"
            rowLIQUIDACION.SUBGRUPO = "OTROS EMPLEOS"
            rowLIQUIDACION.CONCEPTO = "Movilidad y viáticos remuneracion gravada"
            rowLIQUIDACION.SIMBOLO = "$"
            rowLIQUIDACION.VALOR = dt(i)("REMUNERACION_EMPLEADORES_MOVILIDAD_VIATICOS")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            'Material didactico personal docente remuneracion gravada
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' Position 25. The label is identical to the one at position 7, so only the subgroup
            ' fields tell the two apart.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "1"
            rowLIQUIDACION.GRUPO = "REMUNERACIONES"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "2"
            rowLIQUIDACION.SUBGRUPO = "OTROS EMPLEOS"
            rowLIQUIDACION.CONCEPTO = "Material didactico personal docente remuneracion gravada"
            rowLIQUIDACION.SIMBOLO = "$"
            rowLIQUIDACION.VALOR = dt(i)("REMUNERACION_EMPLEADORES_MATERIAL_DIDACTICO")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            'Remuneracion no alcanzada o exenta
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' Position 26 ends the taxable run of subgroup 2, in the same way that position 10
            ' ends the taxable run of subgroup 1.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "1"
            rowLIQUIDACION.GRUPO = "REMUNERACIONES"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "2"
            rowLIQUIDACION.SUBGRUPO = "OTROS EMPLEOS"
            rowLIQUIDACION.CONCEPTO = "Remuneracion no alcanzada o exenta"
            rowLIQUIDACION.SIMBOLO = "$"
            rowLIQUIDACION.VALOR = dt(i)("REMUNERACION_EMPLEADORES_EXENTO")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            '2.2.b OTROS EMPLEOS
            'Horas extras remuneracion exenta
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' Position 27. Subgroup 2 has three exempt lines (overtime, travel and teaching
            ' material), against eight exempt lines in subgroup 1.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "1"
            rowLIQUIDACION.GRUPO = "REMUNERACIONES"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "2"
            rowLIQUIDACION.SUBGRUPO = "OTROS EMPLEOS"
            rowLIQUIDACION.CONCEPTO = "Horas extras remuneracion exenta"
            rowLIQUIDACION.SIMBOLO = "$"
            rowLIQUIDACION.VALOR = dt(i)("REMUNERACION_EMPLEADORES_HORAS_EXTRAS_EXENTO")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            'Movilidad y viáticos remuneracion exenta
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' Position 28, the exempt travel from other employments.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "1"
            rowLIQUIDACION.GRUPO = "REMUNERACIONES"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "2"
            rowLIQUIDACION.SUBGRUPO = "OTROS EMPLEOS"
            rowLIQUIDACION.CONCEPTO = "Movilidad y viáticos remuneracion exenta"
            rowLIQUIDACION.SIMBOLO = "$"
            rowLIQUIDACION.VALOR = dt(i)("REMUNERACION_EMPLEADORES_MOVILIDAD_VIATICOS_EXENTO")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            'Material didáctico remuneracion exenta
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' Position 29 closes subgroup 2, and the first statement now holds 29 lines.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "1"
            rowLIQUIDACION.GRUPO = "REMUNERACIONES"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "2"
            rowLIQUIDACION.SUBGRUPO = "OTROS EMPLEOS"
            rowLIQUIDACION.CONCEPTO = "Material didáctico remuneracion exenta"
            rowLIQUIDACION.SIMBOLO = "$"
            rowLIQUIDACION.VALOR = dt(i)("REMUNERACION_EMPLEADORES_MATERIAL_DIDACTICO_EXENTO")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            'SUMA DE LAS LIQUIDACIONES DEL AGENTE DE RETENCION Y OTROS EMPLEOS
            '3 TOTAL REMUNERACIONES
            'Remuneraciones gravadas
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' The three totals are read from stored columns, not summed from the lines above. They
            ' agree with the detail only if the stored settlement does.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            ' Position 30. Subgroup "3" stays inside group "1", so the three totals print under
            ' REMUNERACIONES rather than as a group of their own.
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "1"
            rowLIQUIDACION.GRUPO = "REMUNERACIONES"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "3"
            rowLIQUIDACION.SUBGRUPO = "TOTALES"
            rowLIQUIDACION.CONCEPTO = "TOTAL REMUNERACION GRAVADA"
            rowLIQUIDACION.SIMBOLO = "$"
            ' Only the total columns feed these three lines. A different value in a detail column
            ' changes its own line but leaves the totals as stored.
            rowLIQUIDACION.VALOR = dt(i)("TOTAL_REMUNERACIONES_GRAVADO")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            'Remuneraciones exentos
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' Position 31, the exempt total, read from TOTAL_REMUNERACIONES_EXENTO.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "1"
            rowLIQUIDACION.GRUPO = "REMUNERACIONES"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "3"
            rowLIQUIDACION.SUBGRUPO = "TOTALES"
            rowLIQUIDACION.CONCEPTO = "TOTAL REMUNERACION EXENTA"
            rowLIQUIDACION.SIMBOLO = "$"
            rowLIQUIDACION.VALOR = dt(i)("TOTAL_REMUNERACIONES_EXENTO")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)


            'Total remuneraciones
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' Position 32, the last line of group 1.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "1"
            rowLIQUIDACION.GRUPO = "REMUNERACIONES"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "3"
            rowLIQUIDACION.SUBGRUPO = "TOTALES"
            rowLIQUIDACION.CONCEPTO = "TOTAL REMUNERACIONES"
            rowLIQUIDACION.SIMBOLO = "$"
            rowLIQUIDACION.VALOR = dt(i)("TOTAL_REMUNERACIONES")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            'GRUPO 2 DEDUCCIONES GENERALES
            'DEDUCCIONES GENERALES TOTALES
            'DEDUCCIONES GENERALES

            'Jubilación
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' Position 33, the first of group 2. Group 2 runs to position 56 with 24 lines, all in
            ' subgroup "1", whose text repeats the group name.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "2"
            rowLIQUIDACION.GRUPO = "DEDUCCIONES GENERALES"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "1"
            rowLIQUIDACION.SUBGRUPO = "DEDUCCIONES GENERALES"
            rowLIQUIDACION.CONCEPTO = "Aportes a fondos de jubilaciones, retiros, pensiones o subsidios que se destinen a cajas nacionales, provinciales o municipales"
            rowLIQUIDACION.SIMBOLO = "$"
            ' These are the pension contributions for this employer. The other-employer share
            ' follows on its own line rather than being added in, unlike the obligatory discounts
            ' further down.
            rowLIQUIDACION.VALOR = dt(i)("DEDUCCION_JUBILACION")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            'Jubilacion EMPLEADOR
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' Each contribution from other employers gets its own line, right after the matching
            ' line for this employer.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "2"
            rowLIQUIDACION.GRUPO = "DEDUCCIONES GENERALES"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "1"
            rowLIQUIDACION.SUBGRUPO = "DEDUCCIONES GENERALES"
            rowLIQUIDACION.CONCEPTO = "Aportes a fondos de jubilaciones, retiros, pensiones o subsidios que se destinen a cajas nacionales, provinciales o municipales por otros empleos"
            rowLIQUIDACION.SIMBOLO = "$"
            rowLIQUIDACION.VALOR = dt(i)("DEDUCCION_EMPLEADORES_JUBILACION")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            'Obra Social
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' Position 35, the health-insurance contributions for this employer.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "2"
            rowLIQUIDACION.GRUPO = "DEDUCCIONES GENERALES"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "1"
            rowLIQUIDACION.SUBGRUPO = "DEDUCCIONES GENERALES"
            rowLIQUIDACION.CONCEPTO = "Aportes a obras sociales"
            rowLIQUIDACION.SIMBOLO = "$"
            ' DEDUCCION_OBRA_SOCIAL holds this employer's amount only. Its twin reads
            ' DEDUCCION_EMPLEADORES_OBRA_SOCIAL, which follows the same EMPLEADORES naming as the
            ' remuneration columns.
            rowLIQUIDACION.VALOR = dt(i)("DEDUCCION_OBRA_SOCIAL")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            'Obra Social EMPLEADOR
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' Position 36, the other-employment share of health-insurance contributions.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "2"
            rowLIQUIDACION.GRUPO = "DEDUCCIONES GENERALES"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "1"
            rowLIQUIDACION.SUBGRUPO = "DEDUCCIONES GENERALES"
            rowLIQUIDACION.CONCEPTO = "Aportes a obras sociales por otros empleos"
            rowLIQUIDACION.SIMBOLO = "$"
            rowLIQUIDACION.VALOR = dt(i)("DEDUCCION_EMPLEADORES_OBRA_SOCIAL")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            'Cuota Sindical
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' Position 37, the union dues for this employer.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "2"
            rowLIQUIDACION.GRUPO = "DEDUCCIONES GENERALES"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "1"
            rowLIQUIDACION.SUBGRUPO = "DEDUCCIONES GENERALES"
            rowLIQUIDACION.CONCEPTO = "Cuota sindical"
            rowLIQUIDACION.SIMBOLO = "$"
            rowLIQUIDACION.VALOR = dt(i)("DEDUCCION_CUOTA_SINDICAL")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            'Cuota Sindical EMPLEADOR
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' Position 38, the third and last deduction that has its own other-employer line.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "2"
            rowLIQUIDACION.GRUPO = "DEDUCCIONES GENERALES"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "1"
            rowLIQUIDACION.SUBGRUPO = "DEDUCCIONES GENERALES"
            rowLIQUIDACION.CONCEPTO = "Cuota sindical por otros empleos"
            rowLIQUIDACION.SIMBOLO = "$"
            rowLIQUIDACION.VALOR = dt(i)("DEDUCCION_EMPLEADORES_CUOTA_SINDICAL")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            'Cuotas medico asistenciales
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' Position 39. From here through position 55, each line reads one own-employer column,
            ' except position 47, which adds two.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "2"
            rowLIQUIDACION.GRUPO = "DEDUCCIONES GENERALES"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "1"
            rowLIQUIDACION.SUBGRUPO = "DEDUCCIONES GENERALES"
            rowLIQUIDACION.CONCEPTO = "Cuotas medico asistenciales"
            rowLIQUIDACION.SIMBOLO = "$"
            rowLIQUIDACION.VALOR = dt(i)("DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            'Primas de seguros
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' Position 40, the life-insurance premiums from DEDUCCION_SEGURO_VIDA.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "2"
            rowLIQUIDACION.GRUPO = "DEDUCCIONES GENERALES"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "1"
            rowLIQUIDACION.SUBGRUPO = "DEDUCCIONES GENERALES"
            rowLIQUIDACION.CONCEPTO = "Primas de seguro para el caso de muerte"
            rowLIQUIDACION.SIMBOLO = "$"
            rowLIQUIDACION.VALOR = dt(i)("DEDUCCION_SEGURO_VIDA")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            'Aportes a planes de seguros de retiro privado
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' Position 41. DEDUCCION_PLAN_RETIRO_PRIVADO is a different column from the
            ' DEDUCCION_PLAN_RETIRO_PRIVADO_SSN read next, and the two print as separate lines.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "2"
            rowLIQUIDACION.GRUPO = "DEDUCCIONES GENERALES"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "1"
            rowLIQUIDACION.SUBGRUPO = "DEDUCCIONES GENERALES"
            ' Labels are printed exactly as written here. Changing the text changes only what the
            ' statement shows, never the amount or the position.
            rowLIQUIDACION.CONCEPTO = "Primas por riezgo de muerte y de ahorro de seguros mixtos, excepto para los casos de seguros de retiro privados administrados por entidades sujetas al control de la Superintendencia de Seguros de la Nación"
            rowLIQUIDACION.SIMBOLO = "$"
            rowLIQUIDACION.VALOR = dt(i)("DEDUCCION_PLAN_RETIRO_PRIVADO")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            'Seguro de retiro privado
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' Position 42, from DEDUCCION_PLAN_RETIRO_PRIVADO_SSN.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "2"
            rowLIQUIDACION.GRUPO = "DEDUCCIONES GENERALES"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "1"
            rowLIQUIDACION.SUBGRUPO = "DEDUCCIONES GENERALES"
            rowLIQUIDACION.CONCEPTO = "Aportes a planes de seguro de retivo privados administrados por entidades sujetas al control de la Superintendencia de Seguros de la Nación"
            rowLIQUIDACION.SIMBOLO = "$"
            rowLIQUIDACION.VALOR = dt(i)("DEDUCCION_PLAN_RETIRO_PRIVADO_SSN")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            'Fondos Comunes de Inversión
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' Position 43, the retirement-fund units.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "2"
            rowLIQUIDACION.GRUPO = "DEDUCCIONES GENERALES"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "1"
            rowLIQUIDACION.SUBGRUPO = "DEDUCCIONES GENERALES"
            rowLIQUIDACION.CONCEPTO = "Cuota partes de fondos comunes de inversión constituidos con fines de retiro"
            rowLIQUIDACION.SIMBOLO = "$"
            rowLIQUIDACION.VALOR = dt(i)("DEDUCCION_CUOTAPARTES_FONDOS_INVERSION")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            'Gastos de sepelio
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' Position 44, the funeral expenses.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "2"
            rowLIQUIDACION.GRUPO = "DEDUCCIONES GENERALES"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "1"
            rowLIQUIDACION.SUBGRUPO = "DEDUCCIONES GENERALES"
            rowLIQUIDACION.CONCEPTO = "Gastos de sepelio"
            rowLIQUIDACION.SIMBOLO = "$"
            rowLIQUIDACION.VALOR = dt(i)("DEDUCCION_GASTOS_SEPELIO")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            'Gastos de rodados
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' Position 45, the vehicle amortization and interest.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "2"
            rowLIQUIDACION.GRUPO = "DEDUCCIONES GENERALES"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "1"
            rowLIQUIDACION.SUBGRUPO = "DEDUCCIONES GENERALES"
            rowLIQUIDACION.CONCEPTO = "Gastos de amortización e intereses rodado para corredores y viajantes de comercio"
            rowLIQUIDACION.SIMBOLO = "$"
            rowLIQUIDACION.VALOR = dt(i)("DEDUCCION_GASTOS_AMORTIZACION_RODADOS")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            'Donacion
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' Position 46, the donations.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "2"
            rowLIQUIDACION.GRUPO = "DEDUCCIONES GENERALES"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "1"
            rowLIQUIDACION.SUBGRUPO = "DEDUCCIONES GENERALES"
            rowLIQUIDACION.CONCEPTO = "Donación a fiscos nacional, provinciales y municipales, y a instituciones comprendidas en el art. 20, inc. e) y f) de la ley"
            rowLIQUIDACION.SIMBOLO = "$"
            rowLIQUIDACION.VALOR = dt(i)("DEDUCCION_DONACIONES_FISCO")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            'Descuentos oblligatorios establecidos por ley nacional, provincial o municipal
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' Position 47, the only line of group 2 whose amount is a sum.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "2"
            rowLIQUIDACION.GRUPO = "DEDUCCIONES GENERALES"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "1"
            rowLIQUIDACION.SUBGRUPO = "DEDUCCIONES GENERALES"
            ' The label speaks of other employments, yet the amount set below also includes this
            ' employer's discounts.
            rowLIQUIDACION.CONCEPTO = "Descuentos oblligatorios establecidos porley nacional, provincia o municipal otros empleos"
            rowLIQUIDACION.SIMBOLO = "$"
            ' This is the only line that adds two columns: the own employer's and the other
            ' employers' obligatory discounts share one line. CDec throws InvalidCastException if
            ' either column is NULL, so both must hold a number. For example, 1500 and 250 print
            ' as 1750.
            rowLIQUIDACION.VALOR = CDec(dt(i)("DEDUCCION_OTROS_DESCUENTOS")) + CDec(dt(i)("DEDUCCION_EMPLEADORES_OTROS_DESCUENTOS"))
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            ''''Deducciones pendientes
            'Honorarios medicos
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' Position 48, the first of the deductions under the heading comment above. They print
            ' in the same subgroup as the rest of group 2.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "2"
            rowLIQUIDACION.GRUPO = "DEDUCCIONES GENERALES"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "1"
            rowLIQUIDACION.SUBGRUPO = "DEDUCCIONES GENERALES"
            rowLIQUIDACION.CONCEPTO = "Honorarios por servicios de asistencia sanitaria, médica y paramédica"
            rowLIQUIDACION.SIMBOLO = "$"
            rowLIQUIDACION.VALOR = dt(i)("DEDUCCION_HONORARIOS_MEDICOS")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            'Intereses créditos hipotecarios
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' Position 49, the mortgage interest.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "2"
            rowLIQUIDACION.GRUPO = "DEDUCCIONES GENERALES"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "1"
            rowLIQUIDACION.SUBGRUPO = "DEDUCCIONES GENERALES"
            rowLIQUIDACION.CONCEPTO = "Intereses por créditos hipotecarios"
            rowLIQUIDACION.SIMBOLO = "$"
            rowLIQUIDACION.VALOR = dt(i)("DEDUCCION_INTERESES_HIPOTECARIOS")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            'Aportes socios protectores SGR
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' Position 50, the contributions to mutual guarantee companies.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "2"
            rowLIQUIDACION.GRUPO = "DEDUCCIONES GENERALES"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "1"
            rowLIQUIDACION.SUBGRUPO = "DEDUCCIONES GENERALES"
            rowLIQUIDACION.CONCEPTO = "Aportes al capital social o al fondo de riesgo de socios protectores de Sociedades de Garantía Recíproca"
            rowLIQUIDACION.SIMBOLO = "$"
            rowLIQUIDACION.VALOR = dt(i)("DEDUCCION_APORTES_CAPITAL_SOCIAL")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            'Aportes caja previsional
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' Position 51, the complementary pension funds.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "2"
            rowLIQUIDACION.GRUPO = "DEDUCCIONES GENERALES"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "1"
            rowLIQUIDACION.SUBGRUPO = "DEDUCCIONES GENERALES"
            rowLIQUIDACION.CONCEPTO = "Aportes a Cajas Complementarias de Previsión, Fondos Compensadores de Previsión o similares"
            rowLIQUIDACION.SIMBOLO = "$"
            rowLIQUIDACION.VALOR = dt(i)("DEDUCCION_APORTES_CAJA_PREVISION")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            'Alquileres vivienda
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' Position 52, the housing rent.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "2"
            rowLIQUIDACION.GRUPO = "DEDUCCIONES GENERALES"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "1"
            rowLIQUIDACION.SUBGRUPO = "DEDUCCIONES GENERALES"
            rowLIQUIDACION.CONCEPTO = "Alquileres de inmuebles destinados a casa habitación"
            rowLIQUIDACION.SIMBOLO = "$"
            rowLIQUIDACION.VALOR = dt(i)("DEDUCCION_ALQUILER_VIVIENDA")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            'Empleados domestico
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' Position 53, the domestic staff.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "2"
            rowLIQUIDACION.GRUPO = "DEDUCCIONES GENERALES"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "1"
            rowLIQUIDACION.SUBGRUPO = "DEDUCCIONES GENERALES"
            rowLIQUIDACION.CONCEPTO = "Empleados del servicio doméstico"
            rowLIQUIDACION.SIMBOLO = "$"
            rowLIQUIDACION.VALOR = dt(i)("DEDUCCION_PERSONAL_DOMESTICO")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            'Viaticos movilidad
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' Position 54, the travel expenses paid by the employer, from
            ' DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "2"
            rowLIQUIDACION.GRUPO = "DEDUCCIONES GENERALES"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "1"
            rowLIQUIDACION.SUBGRUPO = "DEDUCCIONES GENERALES"
            rowLIQUIDACION.CONCEPTO = "Gastos de movilidad y viáticos y otras compensaciones análogas abonados por el empleador"
            rowLIQUIDACION.SIMBOLO = "$"
            rowLIQUIDACION.VALOR = dt(i)("DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            'Indumentaria
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' Position 55, the work clothing and equipment, the last detail line of group 2.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "2"
            rowLIQUIDACION.GRUPO = "DEDUCCIONES GENERALES"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "1"
            rowLIQUIDACION.SUBGRUPO = "DEDUCCIONES GENERALES"
            rowLIQUIDACION.CONCEPTO = "Gastos por adquisición de indumentaria y/o equipamiento de trabajo"
            rowLIQUIDACION.SIMBOLO = "$"
            rowLIQUIDACION.VALOR = dt(i)("DEDUCCION_GASTOS_INDUMENTARIA_TRABAJO")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            'Deducciones generales
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' Position 56 closes group 2. It keeps subgroup "1" like the detail lines, so only its
            ' CONCEPTO and its place mark it as the total.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "2"
            rowLIQUIDACION.GRUPO = "DEDUCCIONES GENERALES"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "1"
            rowLIQUIDACION.SUBGRUPO = "DEDUCCIONES GENERALES"
            rowLIQUIDACION.CONCEPTO = "TOTAL DEDUCCIONES GENERALES"
            rowLIQUIDACION.SIMBOLO = "$"
            ' TOTAL_DEDUCCIONES is read as stored and placed as the last line of group 2.
            rowLIQUIDACION.VALOR = dt(i)("TOTAL_DEDUCCIONES")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            'GRUPO 3 DEDUCCIONES PERSONALES
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' Position 57, the first of group 3, which holds 11 lines up to position 67.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "3"
            rowLIQUIDACION.GRUPO = "DEDUCCIONES PERSONALES"
            ' Every group 3 line uses subgroup "2", so a new personal-deduction line needs the
            ' same number to sit with them.
            rowLIQUIDACION.NUMERO_SUBGRUPO = "2"
            rowLIQUIDACION.SUBGRUPO = "DEDUCCIONES PERSONALES"
            rowLIQUIDACION.CONCEPTO = "Ganancia no imponible"
            rowLIQUIDACION.SIMBOLO = "$"
            ' The non-taxable minimum is printed as stored. The group 3 total at position 66 comes
            ' from its own column, so the detail lines and that total are not checked against each
            ' other here.
            rowLIQUIDACION.VALOR = dt(i)("DEDUCCION_GNI")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            'Deducción especial/especifica 
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' Position 58, the special deduction from DEDUCCION_ESPECIAL.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "3"
            rowLIQUIDACION.GRUPO = "DEDUCCIONES PERSONALES"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "2"
            rowLIQUIDACION.SUBGRUPO = "DEDUCCIONES PERSONALES"
            rowLIQUIDACION.CONCEPTO = "Deducción especial"
            rowLIQUIDACION.SIMBOLO = "$"
            rowLIQUIDACION.VALOR = dt(i)("DEDUCCION_ESPECIAL")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            ' Position 59, the specific deduction from DEDUCCION_ESPECIFICA. This block has no
            ' heading comment and follows the special deduction directly.
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "3"
            rowLIQUIDACION.GRUPO = "DEDUCCIONES PERSONALES"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "2"
            rowLIQUIDACION.SUBGRUPO = "DEDUCCIONES PERSONALES"
            rowLIQUIDACION.CONCEPTO = "deducción específica"
            rowLIQUIDACION.SIMBOLO = "$"
            rowLIQUIDACION.VALOR = dt(i)("DEDUCCION_ESPECIFICA")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            'Cargas de familia, hijos y conyuge
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' Position 60, the family dependants from DEDUCCION_FAMILIARES. Separate lines for
            ' spouse and children follow it.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "3"
            rowLIQUIDACION.GRUPO = "DEDUCCIONES PERSONALES"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "2"
            rowLIQUIDACION.SUBGRUPO = "DEDUCCIONES PERSONALES"
            rowLIQUIDACION.CONCEPTO = "Cargas de familia"
            rowLIQUIDACION.SIMBOLO = "$"
            rowLIQUIDACION.VALOR = dt(i)("DEDUCCION_FAMILIARES")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            ' Position 61, the spouse deduction from DEDUCCION_CONYUGE.
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "3"
            rowLIQUIDACION.GRUPO = "DEDUCCIONES PERSONALES"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "2"
            rowLIQUIDACION.SUBGRUPO = "DEDUCCIONES PERSONALES"
            rowLIQUIDACION.CONCEPTO = "Cónyuge"
            rowLIQUIDACION.SIMBOLO = "$"
            rowLIQUIDACION.VALOR = dt(i)("DEDUCCION_CONYUGE")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            'Hijos
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' Position 62, the children count.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "3"
            rowLIQUIDACION.GRUPO = "DEDUCCIONES PERSONALES"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "2"
            rowLIQUIDACION.SUBGRUPO = "DEDUCCIONES PERSONALES"
            rowLIQUIDACION.CONCEPTO = "Cantidad de hijos e hijastros"
            ' This line holds a count, not an amount, so SIMBOLO is left empty even though VALOR
            ' is the same field used for money. Two children print as 2, next to the money total
            ' on the following line.
            rowLIQUIDACION.SIMBOLO = ""
            ' CANTIDAD_HIJOS goes into the same VALOR field as the amounts, so it is converted to
            ' that field's type. The count and the money are told apart only by SIMBOLO and
            ' CONCEPTO.
            rowLIQUIDACION.VALOR = dt(i)("CANTIDAD_HIJOS")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            ' This is the money total for the children counted on the line above.
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' Position 63, the children deduction in money.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "3"
            rowLIQUIDACION.GRUPO = "DEDUCCIONES PERSONALES"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "2"
            rowLIQUIDACION.SUBGRUPO = "DEDUCCIONES PERSONALES"
            rowLIQUIDACION.CONCEPTO = "Deducción total hijos e hijastros"
            rowLIQUIDACION.SIMBOLO = "$"
            ' DEDUCCION_HIJOS is read as stored. Nothing here multiplies the count on the line
            ' above by any amount.
            rowLIQUIDACION.VALOR = dt(i)("DEDUCCION_HIJOS")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            ' The two parts of the increased special deduction get separate lines, each from its
            ' own column.
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' Position 64, the first part of the increased special deduction, from
            ' DEDUCCION_ESPECIAL_UNO_LEY20628.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "3"
            rowLIQUIDACION.GRUPO = "DEDUCCIONES PERSONALES"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "2"
            rowLIQUIDACION.SUBGRUPO = "DEDUCCIONES PERSONALES"
            rowLIQUIDACION.CONCEPTO = "Deducción especial incrementada Primera parte del penúltimo párrafo del inciso c) del artículo 30 de la ley del gravamen"
            rowLIQUIDACION.SIMBOLO = "$"
            rowLIQUIDACION.VALOR = dt(i)("DEDUCCION_ESPECIAL_UNO_LEY20628")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            ' Position 65, the second part, from DEDUCCION_ESPECIAL_DOS_LEY20628. It carries no
            ' heading comment and follows the first part directly.
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "3"
            rowLIQUIDACION.GRUPO = "DEDUCCIONES PERSONALES"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "2"
            rowLIQUIDACION.SUBGRUPO = "DEDUCCIONES PERSONALES"
            rowLIQUIDACION.CONCEPTO = "Deducción especial incrementada Segunda parte del penúltimo párrafo del inciso c) del artículo 30 de la ley del gravamen"
            rowLIQUIDACION.SIMBOLO = "$"
            rowLIQUIDACION.VALOR = dt(i)("DEDUCCION_ESPECIAL_DOS_LEY20628")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            'Total deducciones personales
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' Position 66, the total of group 3.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "3"
            rowLIQUIDACION.GRUPO = "DEDUCCIONES PERSONALES"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "2"
            ' This SUBGRUPO text differs from the "DEDUCCIONES PERSONALES" used by the rest of
            ' group 3, while NUMERO_SUBGRUPO stays "2". Anything keyed on the SUBGRUPO text
            ' therefore treats this line apart from its neighbours.
            rowLIQUIDACION.SUBGRUPO = "C TOTAL DEDUCCIONES PERSONALES"
            rowLIQUIDACION.CONCEPTO = "TOTAL DEDUCCIONES PERSONALES"
            rowLIQUIDACION.SIMBOLO = "$"
            ' TOTAL_DEDUCCIONES_PERSONALES is read as stored, like the totals of groups 1 and 2.
            rowLIQUIDACION.VALOR = dt(i)("TOTAL_DEDUCCIONES_PERSONALES")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            'Remuneracion neta sujeta a impuesto
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' Net taxable remuneration is filed under group 3, after its total, and is read as
            ' stored rather than derived from the totals.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            ' Position 67, the last line of group 3, placed after the group's total.
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "3"
            rowLIQUIDACION.GRUPO = "DEDUCCIONES PERSONALES"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "2"
            rowLIQUIDACION.SUBGRUPO = "DEDUCCIONES PERSONALES"
            rowLIQUIDACION.CONCEPTO = "REMUNERACION NETA SUJETA A IMPUESTO"
            rowLIQUIDACION.SIMBOLO = "$"
            rowLIQUIDACION.VALOR = dt(i)("IMPUESTO_REMUNERACION_NETA")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            'GRUPO 4 DETERMINACION DEL IMPUESTO
            'Alicuota Art 90
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' Group 4 has a single subgroup, and its five lines close every statement.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            ' Position 68, the first of group 4.
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "4"
            rowLIQUIDACION.GRUPO = "DETERMINACION DEL IMPUESTO"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "1"
            rowLIQUIDACION.SUBGRUPO = "DETERMINACION DEL IMPUESTO"
            rowLIQUIDACION.CONCEPTO = "Alícuota aplicable Artículo 90 Ley de Impuesto a las Ganancias"
            rowLIQUIDACION.SIMBOLO = "$"
            ' The rate columns are copied into VALOR unchanged, with no scaling to or from a
            ' percentage here.
            rowLIQUIDACION.VALOR = dt(i)("IMPUESTO_ALICUOTA_90")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            'Alicuota sin incluir horas extras
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' Position 69, the rate without overtime, from IMPUESTO_ALICUOTA_SIN_HORAS.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "4"
            rowLIQUIDACION.GRUPO = "DETERMINACION DEL IMPUESTO"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "1"
            rowLIQUIDACION.SUBGRUPO = "DETERMINACION DEL IMPUESTO"
            rowLIQUIDACION.CONCEPTO = "Alícuota aplicable sin incluir horas extras"
            rowLIQUIDACION.SIMBOLO = "$"
            rowLIQUIDACION.VALOR = dt(i)("IMPUESTO_ALICUOTA_SIN_HORAS")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            'Impuesto determinado
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' Position 70, the determined tax.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "4"
            rowLIQUIDACION.GRUPO = "DETERMINACION DEL IMPUESTO"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "1"
            rowLIQUIDACION.SUBGRUPO = "DETERMINACION DEL IMPUESTO"
            rowLIQUIDACION.CONCEPTO = "IMPUESTO DETERMINADO"
            rowLIQUIDACION.SIMBOLO = "$"
            ' IMPUESTO_DETERMINADO is read straight from the row, like the withheld and balance
            ' amounts that follow it.
            rowLIQUIDACION.VALOR = dt(i)("IMPUESTO_DETERMINADO")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            'Impuesto retenido
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' The "Impuesto retenido" label is filled from IMPUESTO_PAGOS_CUENTA.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            ' Position 71, the withheld tax.
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "4"
            rowLIQUIDACION.GRUPO = "DETERMINACION DEL IMPUESTO"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "1"
            rowLIQUIDACION.SUBGRUPO = "DETERMINACION DEL IMPUESTO"
            rowLIQUIDACION.CONCEPTO = "Impuesto retenido"
            rowLIQUIDACION.SIMBOLO = "$"
            rowLIQUIDACION.VALOR = dt(i)("IMPUESTO_PAGOS_CUENTA")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

            'Saldo a pagar
            rowLIQUIDACION = dsRep.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' SALDO A PAGAR is IMPUESTO_SALDO as stored. Nothing here derives it from the
            ' determined and withheld lines, so with 12000 determined and 9000 withheld the line
            ' shows whatever the table holds rather than a computed 3000.
            rowLIQUIDACION.RENGLON = dsRep.F1357_LIQUIDACION.Count + 1
            ' Position 72, the last line of each statement. Once this Add runs, Count is 72 times
            ' the settlement rows processed, so after three rows it is 216 and the next statement
            ' starts at 217.
            rowLIQUIDACION.ANIO = rowLEGAJOS.ANIO
            rowLIQUIDACION.MES = rowLEGAJOS.MES
            rowLIQUIDACION.LIQUIDACION = rowLEGAJOS.LIQUIDACION
            rowLIQUIDACION.LEGAJO = rowLEGAJOS.LEGAJO
            rowLIQUIDACION.NUMERO_GRUPO = "4"
            rowLIQUIDACION.GRUPO = "DETERMINACION DEL IMPUESTO"
            rowLIQUIDACION.NUMERO_SUBGRUPO = "1"
            rowLIQUIDACION.SUBGRUPO = "DETERMINACION DEL IMPUESTO"
            rowLIQUIDACION.CONCEPTO = "SALDO A PAGAR"
            rowLIQUIDACION.SIMBOLO = "$"
            rowLIQUIDACION.VALOR = dt(i)("IMPUESTO_SALDO")
            dsRep.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(rowLIQUIDACION)

        Next

        ' Assigning to the function name sets the return value. The document is returned
        ' undisposed, so disposing it falls to the caller.
        Reporte = New crReciboF1357
        ' The data source is bound first, because Refresh and VerifyDatabase work on the bound
        ' DataSet.
        Reporte.SetDataSource(dsRep)
        ' Refresh runs only after SetDataSource, so it works on dsRep with every header and line
        ' already in place.
        Reporte.Refresh()
        ' It runs once per call, on the bound and refreshed DataSet, before any parameter is set.
        Reporte.VerifyDatabase()

        ' Parameters are set after Refresh because a Crystal Reports refresh clears parameter
        ' values that were already assigned. FECHA is the moment the report is built, not the
        ' period being reported.
        Reporte.SetParameterValue("FECHA", Date.Now)
        ' The employer name and CUIT come from the currently selected REGISTRO_CUIT, not from the
        ' settlement rows, so every statement in one call carries the same employer.
        Reporte.SetParameterValue("NOMBRE_EMPLEADOR", GalteMex.oTABLA_CUIT.SELECT_NOMBRE(GalteMex.REGISTRO_CUIT))
        ' The name and the CUIT come from two separate lookups keyed by the same
        ' GalteMex.REGISTRO_CUIT. Each is read when its line runs, so both describe whichever
        ' employer is selected at the end of the build.
        Reporte.SetParameterValue("CUIT_EMPLEADOR", GalteMex.oTABLA_CUIT.SELECT_CUIT(GalteMex.REGISTRO_CUIT))
        ' PERIODO comes from the shared M_PERIODO, not from the ANIO and MES of the rows printed,
        ' so it can differ from the period of the statements. The month is zero-padded to two
        ' digits and the year to four, so month 7 prints as "07".
        Reporte.SetParameterValue("PERIODO", Format(DorbeVik.M_PERIODO.MES, "00") & "/" & Format(DorbeVik.M_PERIODO.ANIO, "0000"))

    End Function
End Class
