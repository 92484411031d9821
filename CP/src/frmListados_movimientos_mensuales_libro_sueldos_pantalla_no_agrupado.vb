' Shows, for one year and month, the pay receipts of the current company registration, with a
' details grid and totals for the receipt the user selects. On load, dg1 is filled with the
' receipts that have at least one concept of tipo 1 to 7. Each change of the current cell in dg1
' runs a second query for that receipt's concepts. The concepts are copied into an in-memory table
' whose ORDEN column groups them by tipo and then by codigo. They are summed per tipo into the six
' total boxes.
Imports System.Data.SqlClient

Imports GalteMex.Module1

Public Class frmListados_movimientos_mensuales_libro_sueldos_pantalla_no_agrupado

	''' <summary>
	''' The caller must set this and PARAMETRO_MES before the form loads, because both queries read
	''' them. They are sent to SQL Server as Int32.
	''' </summary>
	Public PARAMETRO_ANIO As Int16
	Public PARAMETRO_MES As Int16

	Private Sub frmListadosMovimientosMensualesLibroSueldos_pantalla_noagrupado_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

		Dim t1 As DataTable = New DataTable

		Dim registros As Integer


		' Only the designer's columns are shown. dg1_CurrentCellChanged reads the receipt key from
		' its dgcLegajo and dgcLiquidacion cells.
		dg1.AutoGenerateColumns = False
		dg1.DataSource = Nothing

		' The DESCRIPCION alias keeps the settlement's description apart from any DESCRIPCION in
		' the receipt table. The EXISTS filter applies the same TIPO <= 7 rule as the details
		' query, so no receipt is listed with an empty details grid.
		Dim Consulta_sql As String = "SELECT *, " & _
					"SJ_LIQUIDACIONES.DESCRIPCION AS DESCRIPCION_LIQUIDACION " & _
			"FROM SJ_LIQUIDACIONES_RECIBOS " & _
				"INNER JOIN SJ_LIQUIDACIONES ON " & _
					"SJ_LIQUIDACIONES.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND " & _
					"SJ_LIQUIDACIONES.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND " & _
					"SJ_LIQUIDACIONES.MES = SJ_LIQUIDACIONES_RECIBOS.MES AND " & _
					"SJ_LIQUIDACIONES.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION " & _
			"WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @REGISTRO_CUIT AND " & _
				  "SJ_LIQUIDACIONES_RECIBOS.ANIO = @ANIO AND " & _
				  "SJ_LIQUIDACIONES_RECIBOS.MES = @MES AND " & _
				  "EXISTS (" & _
					"SELECT * " & _
						"FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
						"WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND " & _
							  "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND " & _
							  "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = SJ_LIQUIDACIONES_RECIBOS.MES AND " & _
							  "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND " & _
							  "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO AND " & _
							  "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 7" & _
					") " & _
			"ORDER BY SJ_LIQUIDACIONES_RECIBOS.NOMBRE, " & _
					 "SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION"

		Using adp1 As SqlDataAdapter = New SqlDataAdapter(Consulta_sql, CADENA_CONEXION_SQLSERVER)

			adp1.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
			adp1.SelectCommand.Parameters.AddWithValue("@ANIO", CInt(PARAMETRO_ANIO))
			adp1.SelectCommand.Parameters.AddWithValue("@MES", CInt(PARAMETRO_MES))

			registros = adp1.Fill(t1)

			dg1.DataSource = t1

		End Using

		' Shows the count of rows loaded for the month, which is 0 when nothing matches.
		RegistrosToolStripStatusLabel.Text = "REGISTROS: " & t1.Rows.Count.ToString

	End Sub

	Private Sub dg1_CurrentCellChanged(sender As Object, e As System.EventArgs) Handles dg1.CurrentCellChanged


		' Grid and totals are cleared first, so they stay blank when dg1 has no current row, for
		' example after an empty load.
		dg2.AutoGenerateColumns = False
		dg2.DataSource = Nothing

		txtTotal_remunerativo.Text = ""
		txtTotal_sac.Text = ""
		txtTotal_noremunerativo.Text = ""
		txtTotal_asignacionfamiliar.Text = ""
		txtTotal_retencion.Text = ""
		txtTotal_neto.Text = ""


		' The query below runs again on every current-cell change, including a move between
		' columns of the same row.
		If IsNothing(dg1.CurrentRow) = False Then

			Dim Consulta_sql As String

			Consulta_sql = "SELECT * " & _
				 "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
				 "WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND " & _
					   "LEGAJO = @LEGAJO AND " & _
					   "ANIO = @ANIO AND " & _
					   "MES = @MES AND " & _
					   "LIQUIDACION = @LIQUIDACION AND TIPO <= 7"

			Dim t1 As DataTable = New DataTable

			Cursor = Cursors.WaitCursor


			Using adp As SqlDataAdapter = New SqlDataAdapter(Consulta_sql, CADENA_CONEXION_SQLSERVER)

				adp.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
				' With the company, year and month, these two cells pick out exactly one receipt.
				adp.SelectCommand.Parameters.AddWithValue("@LEGAJO", dg1.CurrentRow.Cells("dgcLegajo").Value)
				adp.SelectCommand.Parameters.AddWithValue("@ANIO", CInt(PARAMETRO_ANIO))
				adp.SelectCommand.Parameters.AddWithValue("@MES", CInt(PARAMETRO_MES))
				adp.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", dg1.CurrentRow.Cells("dgcLiquidacion").Value)

				adp.Fill(t1)

			End Using

			Cursor = Cursors.Default

			Dim t As DataTable

			Dim total_remunerativo As Decimal = 0 'TIPO 1
			Dim total_remunerativo_suma_monto As Decimal = 0 'TIPO 2 PARA RESTAR DEL remunerativo
			Dim total_sac As Decimal = 0 'TIPO 3
			Dim total_noremunerativo_01 As Decimal = 0 'TIPO 4
			Dim total_noremunerativo_02 As Decimal = 0 'TIPO 5
			Dim total_asignacionfamiliar As Decimal = 0 'TIPO 6
			Dim total_retencion As Decimal = 0 'TIPO 7

			t = New DataTable

			t.Columns.Add("ORDEN", GetType(Integer))
			t.Columns.Add("CODIGO", GetType(Integer))
			t.Columns.Add("DESCRIPCION", GetType(String))
			t.Columns.Add("CANTIDAD", GetType(Decimal))
			t.Columns.Add("UNITARIO", GetType(Decimal))
			t.Columns.Add("REMUNERATIVO", GetType(Decimal))
			t.Columns.Add("SAC", GetType(Decimal))
			t.Columns.Add("NO_REMUNERATIVO", GetType(Decimal))
			t.Columns.Add("ASIGNACION_FAMILIAR", GetType(Decimal))
			t.Columns.Add("RETENCION", GetType(Decimal))
			t.Columns.Add("CONTRIBUCION", GetType(Decimal))
			t.Columns.Add("PROVISION_SAC", GetType(Decimal))

			For Each r2 As DataRow In t1.Rows

				Dim nuevaFila As DataRow

				nuevaFila = t.NewRow

				' The lowercase names work because DataRow column lookup ignores case.
				nuevaFila("codigo") = r2("codigo")


				nuevaFila("descripcion") = r2("descripcion")

				' The same CANTIDAD column holds either the quantity or the percentage, depending
				' on the concept's print flag.
				If r2("print_cantidad") Then
					nuevaFila("cantidad") = r2("cantidad")
				Else
					nuevaFila("cantidad") = r2("porcentaje")
				End If

				' When print_precio is false, UNITARIO stays DBNull and shows empty.
				If r2("print_precio") Then
					nuevaFila("unitario") = r2("precio")
				End If

				' Rows sort by ORDEN: tipo picks a block of ten million and codigo orders items
				' inside it. For example, tipo 2 with codigo 150 gives 10000150. A codigo of
				' 10000000 or more would spill into the next block.
				nuevaFila("orden") = 10000000 * (CInt(r2("tipo")) - 1) + CLng(r2("codigo"))

				' Each tipo fills one amount column and one running total. The ORDEN values set
				' for tipo 3 to 7 equal the ones from the general formula, for example 20000000 +
				' codigo for tipo 3.
				Select Case CUShort(r2("tipo"))

					Case 1
						nuevaFila("remunerativo") = r2("monto")
						total_remunerativo += CDec(r2("monto"))
					Case 2
						' Tipo 2 amounts are shown negative in the same REMUNERATIVO column. Their
						' positive sum is subtracted from the remunerative total below.
						nuevaFila("remunerativo") = -CDec(r2("monto"))
						total_remunerativo_suma_monto += CDec(r2("monto"))
					Case 3
						nuevaFila("orden") = 20000000 + CLng(r2("codigo"))
						nuevaFila("sac") = r2("monto")
						total_sac += CDec(r2("monto"))
					Case 4
						nuevaFila("orden") = 30000000 + CLng(r2("codigo"))
						nuevaFila("no_remunerativo") = r2("monto")
						total_noremunerativo_01 += CDec(r2("monto"))
					Case 5
						nuevaFila("orden") = 40000000 + CLng(r2("codigo"))
						nuevaFila("no_remunerativo") = r2("monto")
						total_noremunerativo_02 += CDec(r2("monto"))
					Case 6
						nuevaFila("orden") = 50000000 + CLng(r2("codigo"))
						nuevaFila("asignacion_familiar") = r2("monto")
						total_asignacionfamiliar += CDec(r2("monto"))
					Case 7
						nuevaFila("orden") = 60000000 + CLng(r2("codigo"))
						nuevaFila("retencion") = r2("monto")
						total_retencion += CDec(r2("monto"))

				End Select

				t.Rows.Add(nuevaFila)

			Next

			Dim bs As BindingSource

			bs = New BindingSource()
			bs.DataSource = t

			dg2.AutoGenerateColumns = False
			dg2.DataSource = bs

			' The sort applies to the BindingSource view of the table. Rows arrive in query order
			' and are shown grouped by tipo.
			bs.Sort = "ORDEN"

			' Example: tipo 1 concepts of 100000 and tipo 2 of 5000 show 95,000.00, with
			' separators that depend on the current culture.
			txtTotal_remunerativo.Text = Format(total_remunerativo - total_remunerativo_suma_monto, "#,###,##0.00")
			txtTotal_sac.Text = Format(total_sac, "#,###,##0.00")
			txtTotal_noremunerativo.Text = Format(total_noremunerativo_01 + total_noremunerativo_02, "#,###,##0.00")
			txtTotal_asignacionfamiliar.Text = Format(total_asignacionfamiliar, "#,###,##0.00")
			txtTotal_retencion.Text = Format(total_retencion, "#,###,##0.00")

			' Net is remunerative minus tipo 2, plus SAC, both non-remunerative sums and family
			' allowances, minus withholdings. Example: 95000 + 8000 SAC − 11000 withheld gives
			' 92,000.00.
			txtTotal_neto.Text = Format(total_remunerativo - total_remunerativo_suma_monto + total_sac + total_noremunerativo_01 + total_noremunerativo_02 + total_asignacionfamiliar - total_retencion, "#,###,##0.00")

		End If

	End Sub

	Private Sub cmdSalir_Click(sender As System.Object, e As System.EventArgs) Handles cmdSalir.Click

		Me.Close()

	End Sub

End Class
