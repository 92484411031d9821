Imports GalteMex

''' <summary>
''' Builds a Crystal Reports withholding statement from the F1357 settlement rows stored for a list
''' of employees. Reporte runs one parameterized SQL query per employee in dtLegajos, filtered by
''' REGISTRO_CUIT, year and month, and appends every match to a single untyped table. It then walks
''' that table row by row. For each row it writes an F1357_LEGAJO header row and a fixed set of
''' F1357_LIQUIDACION lines into a new DataSetF1357, arranged in four numbered groups. The finished
''' dataset is bound to a new crF1357, the date, employer and period parameters are set, and the
''' report is returned to the caller.
''' </summary>
Public Class oMovimientosF1357Imprimir

    ''' <summary>
    ''' Builds the withholding statement for every employee in dtLegajos for the given year and
    ''' month, and returns it with its data source and header parameters already set. Each employee
    ''' gets one F1357_LEGAJO row and a fixed block of F1357_LIQUIDACION lines for each matching
    ''' F1357 row. An employee with no stored row for the period is left out of the report without
    ''' any error. An employee with several matching rows, or listed twice in dtLegajos, gets one
    ''' block per row.
    ''' </summary>
    Public Shared Function Reporte(ByVal dtLegajos As DataSetF1357.PARAMETRO_LEGAJOSDataTable, ByVal anio As Short, ByVal mes As Short) As crF1357
        ' A fresh dataset is built on each call, so no lines carry over from an earlier report.
        Dim D As New DataSetF1357

        ' One table is shared by every query. DataAdapter.Fill appends to it, so after the loop it
        ' holds the rows of all employees in dtLegajos order. If dtLegajos is empty, dt has no
        ' columns or rows and the report is returned with no detail lines.
        Dim dt As New DataTable
        ' Rows of dtLegajos are queried one after another. There is no Try block, so a query that
        ' throws, for example on a lost connection, ends Reporte at once and no report is
        ' returned.
        For c As Integer = 0 To dtLegajos.Count - 1
            ' Each employee is fetched with its own adapter, and the adapter is disposed by Using.
            ' Fill opens and closes the connection itself, so no connection stays open between
            ' iterations.
            Using da As New SqlClient.SqlDataAdapter("SELECT * FROM SJ_F1357 WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LEGAJO = @LEGAJO", CADENA_CONEXION_SQLSERVER)
                ' The filter uses the same REGISTRO_CUIT that later fills the employer name and
                ' CUIT parameters, so the header and the lines refer to the same employer.
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                ' AddWithValue takes the SQL type from the .NET type, so the Short anio and mes
                ' are sent as smallint values.
                da.SelectCommand.Parameters.AddWithValue("@ANIO", anio)
                ' Neither mes nor anio is checked against a range. Only rows stored with exactly
                ' this month and year match, so a period with no saved rows gives a report with no
                ' employee blocks.
                da.SelectCommand.Parameters.AddWithValue("@MES", mes)
                ' The employee number comes from the caller's typed PARAMETRO_LEGAJOS row, so the
                ' caller alone decides which employees appear and in what order.
                da.SelectCommand.Parameters.AddWithValue("@LEGAJO", dtLegajos(c).LEGAJO)
                ' Fill creates dt's columns from the SELECT * result when they are missing, and
                ' later calls only append rows. Column types therefore come from the database, and
                ' each column name read below must exist in SJ_F1357 under exactly that spelling.
                da.Fill(dt)
            End Using
        Next
        ' Each row of dt becomes one employee block of 72 lines: 32 earnings lines, 23 general
        ' deduction lines, 11 personal deduction lines and 6 tax lines. Adding or removing a line
        ' changes that count and shifts every later RENGLON.
        For l As Integer = 0 To dt.Rows.Count - 1
            ' The Object column value is converted implicitly to Long. A NULL LEGAJO throws
            ' InvalidCastException here and no report is produced.
            Dim legajo As Long = dt(l).Item("LEGAJO")

            ' The header row is added before the detail lines, and all detail lines below carry
            ' the same legajo value so they can be matched to it.
            Dim DR2 As DataSetF1357.F1357_LEGAJORow = D.F1357_LEGAJO.NewF1357_LEGAJORow
            DR2.LEGAJO = legajo
            ' Name and CUIL are looked up once per F1357 row. A duplicate match repeats these
            ' lookups and the header row.
            DR2.NOMBRE = oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(legajo)
            ' Both lookups use the employee number read back from the stored row, not the one in
            ' dtLegajos. The LEGAJO filter in the query makes the two values equal.
            DR2.CUIL = oSJ_TABLA_LEGAJOS.SELECT_CUIL(legajo)
            ' The header is added before any of its lines. If a column read further down throws, D
            ' already holds this header with only some of its lines, but the exception still
            ' leaves Reporte, so that partial dataset is never returned.
            D.F1357_LEGAJO.AddF1357_LEGAJORow(DR2)


            ' NewF1357_LIQUIDACIONRow builds a row with the table's columns but does not put it in
            ' the table. The row is therefore not counted by the Count read on the next line until
            ' it is added.
            Dim DR As DataSetF1357.F1357_LIQUIDACIONRow = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' Count is read before the row is added, so RENGLON is 1-based and runs across all
            ' employees instead of restarting for each one. With two employees, the first block
            ' uses 1 to 72 and the second starts at 73. The report's line order depends on this
            ' running sequence.
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            ' NUMERO_GRUPO and NUMERO_SUBGRUPO are stored as text, and each pair goes with the
            ' GRUPO and SUBGRUPO headings written next to it. A new line must repeat the number
            ' and heading of the block it joins, or it will be placed under a different heading.
            DR.NUMERO_GRUPO = "1"
            ' GRUPO is the printed heading of a group. The four groups written for each employee
            ' are numbered 1 to 4, in the order they are written.
            DR.GRUPO = "REMUNERACIONES"
            ' Subgroup numbers are local to their group. Group 1 uses 1, 2 and 3, while groups 2
            ' and 4 each start again at 1.
            DR.NUMERO_SUBGRUPO = "1"
            ' Subgroup 1 holds 18 lines, RENGLON 1 to 18 in the first employee's block. The first
            ' nine are ordinary or taxed amounts and the last nine are exempt amounts.
            DR.SUBGRUPO = "ABONADOS POR EL AGENTE DE RETENCION"
            ' CONCEPTO is the label printed beside the value. It is free text and does not have to
            ' match the name of the column that supplies VALOR.
            DR.CONCEPTO = "Remuneración bruta"
            ' SIMBOLO is "$" on every line of the block except the child count in group 3, which
            ' uses an empty string.
            DR.SIMBOLO = "$"
            ' VALOR is copied from the stored settlement column without any recalculation, so the
            ' printed figures are exactly what was saved for the period.
            DR.VALOR = dt(l).Item("REMUNERACION_BRUTA")
            ' Adding the row raises the table's Count by one, and that new Count gives the next
            ' line its RENGLON.
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            ' NewF1357_LIQUIDACIONRow returns a new row on every call. Reusing the DR variable
            ' therefore leaves the rows already added unchanged.
            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' For the first employee this line gets RENGLON 2. In the second employee's block it
            ' gets 74, because 72 lines already exist by then.
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            DR.NUMERO_GRUPO = "1"
            DR.GRUPO = "REMUNERACIONES"
            DR.NUMERO_SUBGRUPO = "1"
            DR.SUBGRUPO = "ABONADOS POR EL AGENTE DE RETENCION"
            ' The label and the stored column are named differently here (non-habitual against
            ' EVENTUAL), so searching for the label text will not lead to the column.
            DR.CONCEPTO = "Remuneraciones no habituales"
            DR.SIMBOLO = "$"
            ' Item(name) finds the column by name in the row. If the name is absent from the
            ' SJ_F1357 result, DataRow.Item throws ArgumentException and the whole report fails,
            ' not just this line.
            DR.VALOR = dt(l).Item("REMUNERACION_BRUTA_EVENTUAL")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            ' RENGLON follows the order in which rows are added. To change the printed order, move
            ' the whole group of statements for a line; editing RENGLON alone would be overwritten
            ' by the Count + 1 pattern.
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            DR.NUMERO_GRUPO = "1"
            DR.GRUPO = "REMUNERACIONES"
            DR.NUMERO_SUBGRUPO = "1"
            DR.SUBGRUPO = "ABONADOS POR EL AGENTE DE RETENCION"
            DR.CONCEPTO = "SAC primera cuota"
            DR.SIMBOLO = "$"
            ' The two SAC installments are RENGLON 3 and 4 in the first block, and each is read
            ' from its own stored column.
            DR.VALOR = dt(l).Item("REMUNERACION_SAC_1RACUOTA")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            DR.NUMERO_GRUPO = "1"
            DR.GRUPO = "REMUNERACIONES"
            DR.NUMERO_SUBGRUPO = "1"
            DR.SUBGRUPO = "ABONADOS POR EL AGENTE DE RETENCION"
            DR.CONCEPTO = "SAC segunda cuota"
            DR.SIMBOLO = "$"
            DR.VALOR = dt(l).Item("REMUNERACION_SAC_2DACUOTA")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            DR.NUMERO_GRUPO = "1"
            DR.GRUPO = "REMUNERACIONES"
            DR.NUMERO_SUBGRUPO = "1"
            DR.SUBGRUPO = "ABONADOS POR EL AGENTE DE RETENCION"
            ' From here to the cash-shortage line, each concept is the taxed part of an amount.
            ' The exempt part of the same concept appears later, among RENGLON 11 to 18 of the
            ' block.
            DR.CONCEPTO = "Horas extras remuneracion gravada"
            DR.SIMBOLO = "$"
            DR.VALOR = dt(l).Item("REMUNERACION_HORAS_EXTRAS")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            DR.NUMERO_GRUPO = "1"
            DR.GRUPO = "REMUNERACIONES"
            DR.NUMERO_SUBGRUPO = "1"
            DR.SUBGRUPO = "ABONADOS POR EL AGENTE DE RETENCION"
            DR.CONCEPTO = "Movilidad y viáticos remuneracion gravada"
            DR.SIMBOLO = "$"
            DR.VALOR = dt(l).Item("REMUNERACION_MOVILIDAD_VIATICOS")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            DR.NUMERO_GRUPO = "1"
            DR.GRUPO = "REMUNERACIONES"
            DR.NUMERO_SUBGRUPO = "1"
            DR.SUBGRUPO = "ABONADOS POR EL AGENTE DE RETENCION"
            DR.CONCEPTO = "Material didactico personal docente remuneracion gravada"
            DR.SIMBOLO = "$"
            DR.VALOR = dt(l).Item("REMUNERACION_MATERIAL_DIDACTICO")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            DR.NUMERO_GRUPO = "1"
            DR.GRUPO = "REMUNERACIONES"
            DR.NUMERO_SUBGRUPO = "1"
            DR.SUBGRUPO = "ABONADOS POR EL AGENTE DE RETENCION"
            DR.CONCEPTO = "Bonos de productividad gravados"
            DR.SIMBOLO = "$"
            DR.VALOR = dt(l).Item("REMUNERACION_BONOS_PRODUCTIVIDAD")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            DR.NUMERO_GRUPO = "1"
            DR.GRUPO = "REMUNERACIONES"
            DR.NUMERO_SUBGRUPO = "1"
            DR.SUBGRUPO = "ABONADOS POR EL AGENTE DE RETENCION"
            DR.CONCEPTO = "Fallos de caja gravados"
            DR.SIMBOLO = "$"
            DR.VALOR = dt(l).Item("REMUNERACION_FALLO_CAJA")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            DR.NUMERO_GRUPO = "1"
            DR.GRUPO = "REMUNERACIONES"
            DR.NUMERO_SUBGRUPO = "1"
            DR.SUBGRUPO = "ABONADOS POR EL AGENTE DE RETENCION"
            DR.CONCEPTO = "Remuneracion no alcanzada o exenta"
            DR.SIMBOLO = "$"
            ' This line, RENGLON 10 in the first block, opens the run of nine exempt amounts that
            ' closes subgroup 1.
            DR.VALOR = dt(l).Item("REMUNERACION_EXENTO")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            DR.NUMERO_GRUPO = "1"
            DR.GRUPO = "REMUNERACIONES"
            DR.NUMERO_SUBGRUPO = "1"
            DR.SUBGRUPO = "ABONADOS POR EL AGENTE DE RETENCION"
            DR.CONCEPTO = "Horas extras remuneracion exenta"
            DR.SIMBOLO = "$"
            DR.VALOR = dt(l).Item("REMUNERACION_HORAS_EXTRAS_EXENTO")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            DR.NUMERO_GRUPO = "1"
            DR.GRUPO = "REMUNERACIONES"
            DR.NUMERO_SUBGRUPO = "1"
            DR.SUBGRUPO = "ABONADOS POR EL AGENTE DE RETENCION"
            DR.CONCEPTO = "Movilidad y viáticos remuneracion exenta"
            DR.SIMBOLO = "$"
            DR.VALOR = dt(l).Item("REMUNERACION_MOVILIDAD_VIATICOS_EXENTO")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            DR.NUMERO_GRUPO = "1"
            DR.GRUPO = "REMUNERACIONES"
            DR.NUMERO_SUBGRUPO = "1"
            DR.SUBGRUPO = "ABONADOS POR EL AGENTE DE RETENCION"
            DR.CONCEPTO = "Material didáctico remuneracion exenta"
            DR.SIMBOLO = "$"
            DR.VALOR = dt(l).Item("REMUNERACION_MATERIAL_DIDACTICO_EXENTO")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            DR.NUMERO_GRUPO = "1"
            DR.GRUPO = "REMUNERACIONES"
            DR.NUMERO_SUBGRUPO = "1"
            DR.SUBGRUPO = "ABONADOS POR EL AGENTE DE RETENCION"
            DR.CONCEPTO = "Remuneracion exenta Ley 27.549"
            DR.SIMBOLO = "$"
            DR.VALOR = dt(l).Item("REMUNERACION_EXENTO_L27549")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            DR.NUMERO_GRUPO = "1"
            DR.GRUPO = "REMUNERACIONES"
            DR.NUMERO_SUBGRUPO = "1"
            DR.SUBGRUPO = "ABONADOS POR EL AGENTE DE RETENCION"
            DR.CONCEPTO = "Bonos de productividad exentos"
            DR.SIMBOLO = "$"
            DR.VALOR = dt(l).Item("REMUNERACION_BONOS_PRODUCTIVIDAD_EXENTO")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            DR.NUMERO_GRUPO = "1"
            DR.GRUPO = "REMUNERACIONES"
            DR.NUMERO_SUBGRUPO = "1"
            DR.SUBGRUPO = "ABONADOS POR EL AGENTE DE RETENCION"
            DR.CONCEPTO = "Fallos de caja exentos"
            DR.SIMBOLO = "$"
            DR.VALOR = dt(l).Item("REMUNERACION_FALLO_CAJA_EXENTO")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            DR.NUMERO_GRUPO = "1"
            DR.GRUPO = "REMUNERACIONES"
            DR.NUMERO_SUBGRUPO = "1"
            DR.SUBGRUPO = "ABONADOS POR EL AGENTE DE RETENCION"
            ' The two SAC-exempt lines are RENGLON 17 and 18 in the first employee's block, and
            ' they are the last lines of subgroup 1.
            DR.CONCEPTO = "1ra cuota SAC exento Ley 20685"
            DR.SIMBOLO = "$"
            DR.VALOR = dt(l).Item("REMUNERACION_SAC_1RACUOTA_EXENTO")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            DR.NUMERO_GRUPO = "1"
            DR.GRUPO = "REMUNERACIONES"
            DR.NUMERO_SUBGRUPO = "1"
            DR.SUBGRUPO = "ABONADOS POR EL AGENTE DE RETENCION"
            DR.CONCEPTO = "2da cuota SAC exento Ley 20685"
            DR.SIMBOLO = "$"
            DR.VALOR = dt(l).Item("REMUNERACION_SAC_2DACUOTA_EXENTO")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            DR.NUMERO_GRUPO = "1"
            DR.GRUPO = "REMUNERACIONES"
            ' Subgroup 2 reads the EMPLEADORES columns, which hold the amounts from the employee's
            ' other employment. The concepts follow the same order as subgroup 1, without the Ley
            ' 27.549, bonus, cash-shortage and SAC-exempt lines.
            DR.NUMERO_SUBGRUPO = "2"
            DR.SUBGRUPO = "OTROS EMPLEOS"
            DR.CONCEPTO = "Remuneración bruta"
            DR.SIMBOLO = "$"
            ' For the first employee this line is RENGLON 19. For the second employee it is 91,
            ' that is 72 + 19.
            DR.VALOR = dt(l).Item("REMUNERACION_EMPLEADORES_BRUTA")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            DR.NUMERO_GRUPO = "1"
            DR.GRUPO = "REMUNERACIONES"
            DR.NUMERO_SUBGRUPO = "2"
            DR.SUBGRUPO = "OTROS EMPLEOS"
            DR.CONCEPTO = "Remuneraciones no habituales"
            DR.SIMBOLO = "$"
            DR.VALOR = dt(l).Item("REMUNERACION_EMPLEADORES_BRUTA_EVENTUAL")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)


            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            DR.NUMERO_GRUPO = "1"
            DR.GRUPO = "REMUNERACIONES"
            DR.NUMERO_SUBGRUPO = "2"
            DR.SUBGRUPO = "OTROS EMPLEOS"
            DR.CONCEPTO = "SAC primera cuota"
            DR.SIMBOLO = "$"
            ' The column names are used exactly as stored in F1357. This one and the next are
            ' spelled differently from their subgroup 1 counterparts.
            DR.VALOR = dt(l).Item("REMUNERACION_EMPLEADORES_SAC_1RACUOTA")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            DR.NUMERO_GRUPO = "1"
            DR.GRUPO = "REMUNERACIONES"
            DR.NUMERO_SUBGRUPO = "2"
            DR.SUBGRUPO = "OTROS EMPLEOS"
            DR.CONCEPTO = "SAC segunda cuota"
            DR.SIMBOLO = "$"
            DR.VALOR = dt(l).Item("REMUNERACION_EMPLEADORES_SAC_2RACUOTA")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            DR.NUMERO_GRUPO = "1"
            DR.GRUPO = "REMUNERACIONES"
            DR.NUMERO_SUBGRUPO = "2"
            DR.SUBGRUPO = "OTROS EMPLEOS"
            ' Subgroup 2 reuses subgroup 1's labels word for word. On the report, only
            ' NUMERO_SUBGRUPO and SUBGRUPO tell the two apart.
            DR.CONCEPTO = "Horas extras remuneracion gravada"
            DR.SIMBOLO = "$"
            DR.VALOR = dt(l).Item("REMUNERACION_EMPLEADORES_HORAS_EXTRAS")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            DR.NUMERO_GRUPO = "1"
            DR.GRUPO = "REMUNERACIONES"
            DR.NUMERO_SUBGRUPO = "2"
            DR.SUBGRUPO = "OTROS EMPLEOS"
            DR.CONCEPTO = "Movilidad y viáticos remuneracion gravada"
            DR.SIMBOLO = "$"
            DR.VALOR = dt(l).Item("REMUNERACION_EMPLEADORES_MOVILIDAD_VIATICOS")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            DR.NUMERO_GRUPO = "1"
            DR.GRUPO = "REMUNERACIONES"
            DR.NUMERO_SUBGRUPO = "2"
            DR.SUBGRUPO = "OTROS EMPLEOS"
            DR.CONCEPTO = "Material didactico personal docente remuneracion gravada"
            DR.SIMBOLO = "$"
            DR.VALOR = dt(l).Item("REMUNERACION_EMPLEADORES_MATERIAL_DIDACTICO")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            DR.NUMERO_GRUPO = "1"
            DR.GRUPO = "REMUNERACIONES"
            DR.NUMERO_SUBGRUPO = "2"
            DR.SUBGRUPO = "OTROS EMPLEOS"
            DR.CONCEPTO = "Remuneracion no alcanzada o exenta"
            DR.SIMBOLO = "$"
            ' Subgroup 2 has 11 lines, RENGLON 19 to 29 in the first block, so this exempt line is
            ' RENGLON 26.
            DR.VALOR = dt(l).Item("REMUNERACION_EMPLEADORES_EXENTO")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            DR.NUMERO_GRUPO = "1"
            DR.GRUPO = "REMUNERACIONES"
            DR.NUMERO_SUBGRUPO = "2"
            DR.SUBGRUPO = "OTROS EMPLEOS"
            DR.CONCEPTO = "Horas extras remuneracion exenta"
            DR.SIMBOLO = "$"
            DR.VALOR = dt(l).Item("REMUNERACION_EMPLEADORES_HORAS_EXTRAS_EXENTO")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            DR.NUMERO_GRUPO = "1"
            DR.GRUPO = "REMUNERACIONES"
            DR.NUMERO_SUBGRUPO = "2"
            DR.SUBGRUPO = "OTROS EMPLEOS"
            DR.CONCEPTO = "Movilidad y viáticos remuneracion exenta"
            DR.SIMBOLO = "$"
            DR.VALOR = dt(l).Item("REMUNERACION_EMPLEADORES_MOVILIDAD_VIATICOS_EXENTO")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            DR.NUMERO_GRUPO = "1"
            DR.GRUPO = "REMUNERACIONES"
            DR.NUMERO_SUBGRUPO = "2"
            DR.SUBGRUPO = "OTROS EMPLEOS"
            DR.CONCEPTO = "Material didáctico remuneracion exenta"
            DR.SIMBOLO = "$"
            ' This is the last line of subgroup 2, RENGLON 29 in the first block. The totals that
            ' follow start at 30.
            DR.VALOR = dt(l).Item("REMUNERACION_EMPLEADORES_MATERIAL_DIDACTICO_EXENTO")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            DR.NUMERO_GRUPO = "1"
            DR.GRUPO = "REMUNERACIONES"
            ' The three totals come from stored columns and are not summed from the lines above.
            ' Changing a single line's source does not change the printed totals.
            DR.NUMERO_SUBGRUPO = "3"
            DR.SUBGRUPO = "TOTALES"
            DR.CONCEPTO = "TOTAL REMUNERACION GRAVADA"
            DR.SIMBOLO = "$"
            DR.VALOR = dt(l).Item("TOTAL_REMUNERACIONES_GRAVADO")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            DR.NUMERO_GRUPO = "1"
            DR.GRUPO = "REMUNERACIONES"
            DR.NUMERO_SUBGRUPO = "3"
            DR.SUBGRUPO = "TOTALES"
            DR.CONCEPTO = "TOTAL REMUNERACION EXENTA"
            DR.SIMBOLO = "$"
            ' The exempt total is RENGLON 31 of the first block. It sits between the taxed total
            ' and the overall total.
            DR.VALOR = dt(l).Item("TOTAL_REMUNERACIONES_EXENTO")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            DR.NUMERO_GRUPO = "1"
            DR.GRUPO = "REMUNERACIONES"
            DR.NUMERO_SUBGRUPO = "3"
            DR.SUBGRUPO = "TOTALES"
            DR.CONCEPTO = "TOTAL REMUNERACIONES"
            DR.SIMBOLO = "$"
            ' TOTAL REMUNERACIONES closes group 1 as RENGLON 32 of each block, which is 104 in the
            ' second employee's block.
            DR.VALOR = dt(l).Item("TOTAL_REMUNERACIONES")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            ' Group 2 starts at RENGLON 33 of each block. It has a single subgroup, numbered 1,
            ' whose heading repeats the group name.
            DR.NUMERO_GRUPO = "2"
            DR.GRUPO = "DEDUCCIONES GENERALES"
            DR.NUMERO_SUBGRUPO = "1"
            DR.SUBGRUPO = "DEDUCCIONES GENERALES"
            DR.CONCEPTO = "Aportes a fondos de jubilaciones, retiros, pensiones o subsidios que se destinen a cajas nacionales, provinciales o municipales"
            DR.SIMBOLO = "$"
            ' General deductions list the own-employment and other-employment amounts as separate
            ' lines, with the own-employment line first.
            DR.VALOR = dt(l).Item("DEDUCCION_JUBILACION")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            DR.NUMERO_GRUPO = "2"
            DR.GRUPO = "DEDUCCIONES GENERALES"
            DR.NUMERO_SUBGRUPO = "1"
            DR.SUBGRUPO = "DEDUCCIONES GENERALES"
            DR.CONCEPTO = "Aportes a fondos de jubilaciones, retiros, pensiones o subsidios que se destinen a cajas nacionales, provinciales o municipales por otros empleos"
            DR.SIMBOLO = "$"
            DR.VALOR = dt(l).Item("DEDUCCION_EMPLEADORES_JUBILACION")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            DR.NUMERO_GRUPO = "2"
            DR.GRUPO = "DEDUCCIONES GENERALES"
            DR.NUMERO_SUBGRUPO = "1"
            DR.SUBGRUPO = "DEDUCCIONES GENERALES"
            ' The first six general deduction lines come in own/other pairs: pension, health
            ' insurance and union dues. They are RENGLON 33 to 38 in the first block.
            DR.CONCEPTO = "Aportes a obras sociales"
            DR.SIMBOLO = "$"
            DR.VALOR = dt(l).Item("DEDUCCION_OBRA_SOCIAL")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            DR.NUMERO_GRUPO = "2"
            DR.GRUPO = "DEDUCCIONES GENERALES"
            DR.NUMERO_SUBGRUPO = "1"
            DR.SUBGRUPO = "DEDUCCIONES GENERALES"
            DR.CONCEPTO = "Aportes a obras sociales por otros empleos"
            DR.SIMBOLO = "$"
            DR.VALOR = dt(l).Item("DEDUCCION_EMPLEADORES_OBRA_SOCIAL")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            DR.NUMERO_GRUPO = "2"
            DR.GRUPO = "DEDUCCIONES GENERALES"
            DR.NUMERO_SUBGRUPO = "1"
            DR.SUBGRUPO = "DEDUCCIONES GENERALES"
            DR.CONCEPTO = "Cuota sindical"
            DR.SIMBOLO = "$"
            DR.VALOR = dt(l).Item("DEDUCCION_CUOTA_SINDICAL")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            DR.NUMERO_GRUPO = "2"
            DR.GRUPO = "DEDUCCIONES GENERALES"
            DR.NUMERO_SUBGRUPO = "1"
            DR.SUBGRUPO = "DEDUCCIONES GENERALES"
            DR.CONCEPTO = "Cuota sindical por otros empleos"
            DR.SIMBOLO = "$"
            DR.VALOR = dt(l).Item("DEDUCCION_EMPLEADORES_CUOTA_SINDICAL")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            DR.NUMERO_GRUPO = "2"
            DR.GRUPO = "DEDUCCIONES GENERALES"
            DR.NUMERO_SUBGRUPO = "1"
            DR.SUBGRUPO = "DEDUCCIONES GENERALES"
            DR.CONCEPTO = "Cuotas medico asistenciales"
            DR.SIMBOLO = "$"
            DR.VALOR = dt(l).Item("DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            DR.NUMERO_GRUPO = "2"
            DR.GRUPO = "DEDUCCIONES GENERALES"
            DR.NUMERO_SUBGRUPO = "1"
            DR.SUBGRUPO = "DEDUCCIONES GENERALES"
            DR.CONCEPTO = "Primas de seguro para el caso de muerte"
            DR.SIMBOLO = "$"
            DR.VALOR = dt(l).Item("DEDUCCION_SEGURO_VIDA")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            DR.NUMERO_GRUPO = "2"
            DR.GRUPO = "DEDUCCIONES GENERALES"
            DR.NUMERO_SUBGRUPO = "1"
            DR.SUBGRUPO = "DEDUCCIONES GENERALES"
            DR.CONCEPTO = "Primas por riezgo de muerte y de ahorro de seguros mixtos, excepto para los casos de seguros de retiro privados administrados por entidades sujetas al control de la Superintendencia de Seguros de la Nación"
            DR.SIMBOLO = "$"
            DR.VALOR = dt(l).Item("DEDUCCION_PLAN_RETIRO_PRIVADO")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            DR.NUMERO_GRUPO = "2"
            DR.GRUPO = "DEDUCCIONES GENERALES"
            DR.NUMERO_SUBGRUPO = "1"
            DR.SUBGRUPO = "DEDUCCIONES GENERALES"
            DR.CONCEPTO = "Cuota partes de fondos comunes de inversión constituidos con fines de retiro"
            DR.SIMBOLO = "$"
            DR.VALOR = dt(l).Item("DEDUCCION_CUOTAPARTES_FONDOS_INVERSION")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            DR.NUMERO_GRUPO = "2"
            DR.GRUPO = "DEDUCCIONES GENERALES"
            DR.NUMERO_SUBGRUPO = "1"
            DR.SUBGRUPO = "DEDUCCIONES GENERALES"
            DR.CONCEPTO = "Gastos de sepelio"
            DR.SIMBOLO = "$"
            DR.VALOR = dt(l).Item("DEDUCCION_GASTOS_SEPELIO")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            DR.NUMERO_GRUPO = "2"
            DR.GRUPO = "DEDUCCIONES GENERALES"
            DR.NUMERO_SUBGRUPO = "1"
            DR.SUBGRUPO = "DEDUCCIONES GENERALES"
            DR.CONCEPTO = "Gastos de amortización e intereses rodado para corredores y viajantes de comercio"
            DR.SIMBOLO = "$"
            DR.VALOR = dt(l).Item("DEDUCCION_GASTOS_AMORTIZACION_RODADOS")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            DR.NUMERO_GRUPO = "2"
            DR.GRUPO = "DEDUCCIONES GENERALES"
            DR.NUMERO_SUBGRUPO = "1"
            DR.SUBGRUPO = "DEDUCCIONES GENERALES"
            DR.CONCEPTO = "Donación a fiscos nacional, provinciales y municipales, y a instituciones comprendidas en el art. 20, inc. e) y f) de la ley"
            DR.SIMBOLO = "$"
            DR.VALOR = dt(l).Item("DEDUCCION_DONACIONES_FISCO")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            DR.NUMERO_GRUPO = "2"
            DR.GRUPO = "DEDUCCIONES GENERALES"
            DR.NUMERO_SUBGRUPO = "1"
            DR.SUBGRUPO = "DEDUCCIONES GENERALES"
            DR.CONCEPTO = "Descuentos oblligatorios establecidos porley nacional, provincia o municipal otros empleos"
            DR.SIMBOLO = "$"
            ' This line combines two stored columns into one amount. For example, 1500.50 own plus
            ' 200 from other employment prints 1700.50. CDec throws InvalidCastException if either
            ' column is NULL, which stops the whole report.
            DR.VALOR = CDec(dt(l).Item("DEDUCCION_OTROS_DESCUENTOS")) + CDec(dt(l).Item("DEDUCCION_EMPLEADORES_OTROS_DESCUENTOS"))
            ' This line is RENGLON 46 in the first block. It is the only line whose VALOR is
            ' computed instead of copied from a single column.
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            DR.NUMERO_GRUPO = "2"
            DR.GRUPO = "DEDUCCIONES GENERALES"
            DR.NUMERO_SUBGRUPO = "1"
            DR.SUBGRUPO = "DEDUCCIONES GENERALES"
            DR.CONCEPTO = "Honorarios por servicios de asistencia sanitaria, médica y paramédica"
            DR.SIMBOLO = "$"
            ' After the three own/other pairs at the top and the combined discount line, each
            ' remaining general deduction reads a single own-employment column.
            DR.VALOR = dt(l).Item("DEDUCCION_HONORARIOS_MEDICOS")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            DR.NUMERO_GRUPO = "2"
            DR.GRUPO = "DEDUCCIONES GENERALES"
            DR.NUMERO_SUBGRUPO = "1"
            DR.SUBGRUPO = "DEDUCCIONES GENERALES"
            DR.CONCEPTO = "Intereses por créditos hipotecarios"
            DR.SIMBOLO = "$"
            DR.VALOR = dt(l).Item("DEDUCCION_INTERESES_HIPOTECARIOS")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            DR.NUMERO_GRUPO = "2"
            DR.GRUPO = "DEDUCCIONES GENERALES"
            DR.NUMERO_SUBGRUPO = "1"
            DR.SUBGRUPO = "DEDUCCIONES GENERALES"
            DR.CONCEPTO = "Aportes al capital social o al fondo de riesgo de socios protectores de Sociedades de Garantía Recíproca"
            DR.SIMBOLO = "$"
            DR.VALOR = dt(l).Item("DEDUCCION_APORTES_CAPITAL_SOCIAL")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            DR.NUMERO_GRUPO = "2"
            DR.GRUPO = "DEDUCCIONES GENERALES"
            DR.NUMERO_SUBGRUPO = "1"
            DR.SUBGRUPO = "DEDUCCIONES GENERALES"
            DR.CONCEPTO = "Aportes a Cajas Complementarias de Previsión, Fondos Compensadores de Previsión o similares"
            DR.SIMBOLO = "$"
            DR.VALOR = dt(l).Item("DEDUCCION_APORTES_CAJA_PREVISION")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            DR.NUMERO_GRUPO = "2"
            DR.GRUPO = "DEDUCCIONES GENERALES"
            DR.NUMERO_SUBGRUPO = "1"
            DR.SUBGRUPO = "DEDUCCIONES GENERALES"
            DR.CONCEPTO = "Alquileres de inmuebles destinados a casa habitación"
            DR.SIMBOLO = "$"
            DR.VALOR = dt(l).Item("DEDUCCION_ALQUILER_VIVIENDA")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            DR.NUMERO_GRUPO = "2"
            DR.GRUPO = "DEDUCCIONES GENERALES"
            DR.NUMERO_SUBGRUPO = "1"
            DR.SUBGRUPO = "DEDUCCIONES GENERALES"
            DR.CONCEPTO = "Empleados del servicio doméstico"
            DR.SIMBOLO = "$"
            DR.VALOR = dt(l).Item("DEDUCCION_PERSONAL_DOMESTICO")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            DR.NUMERO_GRUPO = "2"
            DR.GRUPO = "DEDUCCIONES GENERALES"
            DR.NUMERO_SUBGRUPO = "1"
            DR.SUBGRUPO = "DEDUCCIONES GENERALES"
            DR.CONCEPTO = "Gastos de movilidad y viáticos y otras compensaciones análogas abonados por el empleador"
            DR.SIMBOLO = "$"
            DR.VALOR = dt(l).Item("DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            DR.NUMERO_GRUPO = "2"
            DR.GRUPO = "DEDUCCIONES GENERALES"
            DR.NUMERO_SUBGRUPO = "1"
            DR.SUBGRUPO = "DEDUCCIONES GENERALES"
            DR.CONCEPTO = "Gastos por adquisición de indumentaria y/o equipamiento de trabajo"
            DR.SIMBOLO = "$"
            ' This is the last itemized general deduction, RENGLON 54 in the first block, placed
            ' directly before the group total.
            DR.VALOR = dt(l).Item("DEDUCCION_GASTOS_INDUMENTARIA_TRABAJO")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            DR.NUMERO_GRUPO = "2"
            DR.GRUPO = "DEDUCCIONES GENERALES"
            DR.NUMERO_SUBGRUPO = "1"
            DR.SUBGRUPO = "DEDUCCIONES GENERALES"
            DR.CONCEPTO = "TOTAL DEDUCCIONES GENERALES"
            DR.SIMBOLO = "$"
            ' The group total is a stored column, printed as the last line of the general
            ' deductions block.
            DR.VALOR = dt(l).Item("TOTAL_DEDUCCIONES")
            ' This total is RENGLON 55 in the first block. The personal deductions start right
            ' after it at 56.
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            DR.NUMERO_GRUPO = "3"
            DR.GRUPO = "DEDUCCIONES PERSONALES"
            DR.NUMERO_SUBGRUPO = "2"
            DR.SUBGRUPO = "DEDUCCIONES PERSONALES"
            DR.CONCEPTO = "Ganancia no imponible"
            DR.SIMBOLO = "$"
            ' All personal deduction lines use group 3 with subgroup number 2.
            DR.VALOR = dt(l).Item("DEDUCCION_GNI")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            DR.NUMERO_GRUPO = "3"
            DR.GRUPO = "DEDUCCIONES PERSONALES"
            DR.NUMERO_SUBGRUPO = "2"
            DR.SUBGRUPO = "DEDUCCIONES PERSONALES"
            DR.CONCEPTO = "Deducción especial"
            DR.SIMBOLO = "$"
            DR.VALOR = dt(l).Item("DEDUCCION_ESPECIAL")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            DR.NUMERO_GRUPO = "3"
            DR.GRUPO = "DEDUCCIONES PERSONALES"
            DR.NUMERO_SUBGRUPO = "2"
            DR.SUBGRUPO = "DEDUCCIONES PERSONALES"
            DR.CONCEPTO = "deducción específica"
            DR.SIMBOLO = "$"
            DR.VALOR = dt(l).Item("DEDUCCION_ESPECIFICA")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            DR.NUMERO_GRUPO = "3"
            DR.GRUPO = "DEDUCCIONES PERSONALES"
            DR.NUMERO_SUBGRUPO = "2"
            DR.SUBGRUPO = "DEDUCCIONES PERSONALES"
            DR.CONCEPTO = "Cargas de familia"
            DR.SIMBOLO = "$"
            DR.VALOR = dt(l).Item("DEDUCCION_FAMILIARES")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            DR.NUMERO_GRUPO = "3"
            DR.GRUPO = "DEDUCCIONES PERSONALES"
            DR.NUMERO_SUBGRUPO = "2"
            DR.SUBGRUPO = "DEDUCCIONES PERSONALES"
            DR.CONCEPTO = "Cónyuge"
            DR.SIMBOLO = "$"
            DR.VALOR = dt(l).Item("DEDUCCION_CONYUGE")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            DR.NUMERO_GRUPO = "3"
            DR.GRUPO = "DEDUCCIONES PERSONALES"
            DR.NUMERO_SUBGRUPO = "2"
            DR.SUBGRUPO = "DEDUCCIONES PERSONALES"
            DR.CONCEPTO = "Cantidad de hijos e hijastros"
            ' This line holds a count of children and not an amount, so it carries no currency
            ' symbol.
            DR.SIMBOLO = ""
            ' The count goes into the same VALOR column as the amounts. It is RENGLON 61 of the
            ' first block.
            DR.VALOR = dt(l).Item("CANTIDAD_HIJOS")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            DR.NUMERO_GRUPO = "3"
            DR.GRUPO = "DEDUCCIONES PERSONALES"
            DR.NUMERO_SUBGRUPO = "2"
            DR.SUBGRUPO = "DEDUCCIONES PERSONALES"
            DR.CONCEPTO = "Deducción total hijos e hijastros"
            DR.SIMBOLO = "$"
            ' The children deduction amount is read as stored. It is not derived from the count on
            ' the line before it.
            DR.VALOR = dt(l).Item("DEDUCCION_HIJOS")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            ' DR2.LEGAJO was set from legajo above, so these lines link to the same employee as
            ' the rest of the block.
            DR.LEGAJO = DR2.LEGAJO
            DR.NUMERO_GRUPO = "3"
            DR.GRUPO = "DEDUCCIONES PERSONALES"
            DR.NUMERO_SUBGRUPO = "2"
            DR.SUBGRUPO = "DEDUCCIONES PERSONALES"
            DR.CONCEPTO = "Deducción especial incrementada Primera parte del penúltimo párrafo del inciso c) del artículo 30 de la ley del gravamen"
            DR.SIMBOLO = "$"
            ' The two increased special deduction lines are RENGLON 63 and 64 in the first block,
            ' and each is read from its own column.
            DR.VALOR = dt(l).Item("DEDUCCION_ESPECIAL_UNO_LEY20628")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = DR2.LEGAJO
            DR.NUMERO_GRUPO = "3"
            DR.GRUPO = "DEDUCCIONES PERSONALES"
            DR.NUMERO_SUBGRUPO = "2"
            DR.SUBGRUPO = "DEDUCCIONES PERSONALES"
            DR.CONCEPTO = "Deducción especial incrementada Segunda parte del penúltimo párrafo del inciso c) del artículo 30 de la ley del gravamen"
            DR.SIMBOLO = "$"
            DR.VALOR = dt(l).Item("DEDUCCION_ESPECIAL_DOS_LEY20628")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = DR2.LEGAJO
            DR.NUMERO_GRUPO = "3"
            DR.GRUPO = "DEDUCCIONES PERSONALES"
            DR.NUMERO_SUBGRUPO = "2"
            ' The SUBGRUPO text here differs from the other group 3 lines while NUMERO_SUBGRUPO
            ' stays 2. Anything that groups on the text will put this total under its own heading.
            DR.SUBGRUPO = "C TOTAL DEDUCCIONES PERSONALES"
            DR.CONCEPTO = "TOTAL DEDUCCIONES PERSONALES"
            DR.SIMBOLO = "$"
            ' The personal deductions total is read as stored, like the other totals, and is
            ' RENGLON 65 in the first block.
            DR.VALOR = dt(l).Item("TOTAL_DEDUCCIONES_PERSONALES")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            DR.NUMERO_GRUPO = "3"
            DR.GRUPO = "DEDUCCIONES PERSONALES"
            DR.NUMERO_SUBGRUPO = "2"
            DR.SUBGRUPO = "DEDUCCIONES PERSONALES"
            ' Net taxable remuneration is printed under group 3, after the personal deductions
            ' total and before the tax determination block.
            DR.CONCEPTO = "REMUNERACION NETA SUJETA A IMPUESTO"
            DR.SIMBOLO = "$"
            ' This is RENGLON 66 in the first block and the last line of group 3.
            DR.VALOR = dt(l).Item("IMPUESTO_REMUNERACION_NETA")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            ' Rates, tax, withholdings and the balance are all read as stored. Nothing in this
            ' block is derived from the lines above.
            DR.NUMERO_GRUPO = "4"
            DR.GRUPO = "DETERMINACION DEL IMPUESTO"
            DR.NUMERO_SUBGRUPO = "1"
            DR.SUBGRUPO = "DETERMINACION DEL IMPUESTO"
            DR.CONCEPTO = "Alícuota aplicable Artículo 90 Ley de Impuesto a las Ganancias"
            DR.SIMBOLO = "$"
            ' The two rate lines are RENGLON 67 and 68 of the first block. Each holds whatever its
            ' stored rate column contains, in the same VALOR column as the amounts.
            DR.VALOR = dt(l).Item("IMPUESTO_ALICUOTA_90")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            DR.NUMERO_GRUPO = "4"
            DR.GRUPO = "DETERMINACION DEL IMPUESTO"
            DR.NUMERO_SUBGRUPO = "1"
            DR.SUBGRUPO = "DETERMINACION DEL IMPUESTO"
            DR.CONCEPTO = "Alícuota aplicable sin incluir horas extras"
            DR.SIMBOLO = "$"
            DR.VALOR = dt(l).Item("IMPUESTO_ALICUOTA_SIN_HORAS")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            DR.NUMERO_GRUPO = "4"
            DR.GRUPO = "DETERMINACION DEL IMPUESTO"
            DR.NUMERO_SUBGRUPO = "1"
            DR.SUBGRUPO = "DETERMINACION DEL IMPUESTO"
            ' The determined tax, tax withheld, payments on account and balance follow in that
            ' fixed order as RENGLON 69 to 72. SALDO A PAGAR is therefore the last line of every
            ' employee block.
            DR.CONCEPTO = "IMPUESTO DETERMINADO"
            DR.SIMBOLO = "$"
            DR.VALOR = dt(l).Item("IMPUESTO_DETERMINADO")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            DR.NUMERO_GRUPO = "4"
            DR.GRUPO = "DETERMINACION DEL IMPUESTO"
            DR.NUMERO_SUBGRUPO = "1"
            DR.SUBGRUPO = "DETERMINACION DEL IMPUESTO"
            DR.CONCEPTO = "Impuesto retenido"
            DR.SIMBOLO = "$"
            DR.VALOR = dt(l).Item("IMPUESTO_RETENIDO")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            DR.NUMERO_GRUPO = "4"
            DR.GRUPO = "DETERMINACION DEL IMPUESTO"
            DR.NUMERO_SUBGRUPO = "1"
            DR.SUBGRUPO = "DETERMINACION DEL IMPUESTO"
            DR.CONCEPTO = "Pagos a cuenta"
            DR.SIMBOLO = "$"
            DR.VALOR = dt(l).Item("IMPUESTO_PAGOS_CUENTA")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)

            DR = D.F1357_LIQUIDACION.NewF1357_LIQUIDACIONRow
            DR.RENGLON = D.F1357_LIQUIDACION.Count + 1
            DR.LEGAJO = legajo
            DR.NUMERO_GRUPO = "4"
            DR.GRUPO = "DETERMINACION DEL IMPUESTO"
            DR.NUMERO_SUBGRUPO = "1"
            DR.SUBGRUPO = "DETERMINACION DEL IMPUESTO"
            DR.CONCEPTO = "SALDO A PAGAR"
            DR.SIMBOLO = "$"
            ' With n rows in dt, this final line of the last block has RENGLON 72 × n. For
            ' example, three rows give 216.
            DR.VALOR = dt(l).Item("IMPUESTO_SALDO")
            D.F1357_LIQUIDACION.AddF1357_LIQUIDACIONRow(DR)
        Next


        ' The report is bound to the whole dataset, so both the employee table and the line table
        ' are available to it.
        Dim crF As New crF1357
        ' SetDataSource runs only after both tables are complete. No rows are added to D after
        ' this point, so the report content is fixed here.
        crF.SetDataSource(D)
        ' Refresh and VerifyDatabase run before the parameters are set. In Crystal Reports a
        ' Refresh after SetParameterValue discards the values already given, and the report would
        ' then prompt for them.
        crF.Refresh()
        ' VerifyDatabase checks the report's table definitions against the dataset that was just
        ' bound.
        crF.VerifyDatabase()

        ' The print date is the local machine time at the moment the report is built.
        crF.SetParameterValue("FECHA", Date.Now)
        ' The employer name and CUIT are looked up from the same REGISTRO_CUIT used in the query.
        crF.SetParameterValue("NOMBRE_EMPLEADOR", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        ' Employer name and CUIT are fetched by two separate lookups, both keyed by REGISTRO_CUIT.
        ' The names passed to SetParameterValue must match parameter fields defined in crF1357.
        crF.SetParameterValue("CUIT_EMPLEADOR", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
        ' The period is written month first, with the month padded to two digits and the year to
        ' four. For example, mes 7 gives "07", and a year of 999 gives "0999".
        crF.SetParameterValue("PERIODO", Format(mes, "00") & "/" & Format(anio, "0000"))

        ' The report document is returned open, and the caller owns it and is responsible for
        ' disposing it.
        Return crF
    End Function

End Class
