' Applies the schema and data changes for version 1001 on the caller's transaction. Actualizar
' runs four table steps in a fixed order and then records 1001 through oVERSION.UPDATE_VERSION.
' Each step first reads the version stored for its table in the registry kept by oCP_TABLAS. It
' does its work only when that version is below 1001 and then writes a version back, so rerunning
' the upgrade skips steps already applied. The last step rebuilds the 2022 monthly tables under
' the SJ_GANANCIAS prefix, with amounts that accumulate month by month.
Imports GalteMex

Public Class oVERSION1001

	''' <summary>
	''' Each step's gate compares against this value. The steps that call oCP_TABLAS.UPDATE, and
	''' UPDATE_VERSION, also stamp it together with fecha_version.
	''' </summary>
	Private Shared numero_version As Integer = 1001
	Private Shared fecha_version As DateTime = #2022-01-19#
	Private Shared comentarios As String = "Calculo ganancias 2022"

	Public Shared Sub Actualizar(ByVal trs As SqlClient.SqlTransaction)

		SJ_LIQUIDACIONES_RECIBOS_GANANCIAS(trs)
		SJ_F1357(trs)
		SJ_TABLA_RG_5076_ENERO_2022(trs)
		SJ_TABLAS_GANANCIAS(trs)

		' This runs only after all four steps return, so if a step throws, this method does not
		' advance the global version to 1001.
		oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)

	End Sub

	Private Shared Sub SJ_LIQUIDACIONES_RECIBOS_GANANCIAS(ByVal trs As SqlClient.SqlTransaction)

		' Each new MONEY column is added by its own command and then set to 0 by a separate
		' command. The column must exist before the UPDATE is compiled, and the UPDATE turns the
		' NULLs that existing rows receive into zero.
		If oCP_TABLAS.SELECT_VERSION(trs, "SJ_LIQUIDACIONES_RECIBOS_GANANCIAS") < numero_version Then

			Using sqlc As New SqlClient.SqlCommand("ALTER TABLE SJ_LIQUIDACIONES_RECIBOS_GANANCIAS ADD REMUNERACION_BONOS_PRODUCTIVIDAD MONEY", trs.Connection, trs)
				sqlc.ExecuteNonQuery()
			End Using

			Using sqlc As New SqlClient.SqlCommand("UPDATE SJ_LIQUIDACIONES_RECIBOS_GANANCIAS SET REMUNERACION_BONOS_PRODUCTIVIDAD = 0", trs.Connection, trs)
				sqlc.ExecuteNonQuery()
			End Using

			Using sqlc As New SqlClient.SqlCommand("ALTER TABLE SJ_LIQUIDACIONES_RECIBOS_GANANCIAS ADD REMUNERACION_FALLO_CAJA MONEY", trs.Connection, trs)
				sqlc.ExecuteNonQuery()
			End Using

			Using sqlc As New SqlClient.SqlCommand("UPDATE SJ_LIQUIDACIONES_RECIBOS_GANANCIAS SET REMUNERACION_FALLO_CAJA = 0", trs.Connection, trs)
				sqlc.ExecuteNonQuery()
			End Using

			Using sqlc As New SqlClient.SqlCommand("ALTER TABLE SJ_LIQUIDACIONES_RECIBOS_GANANCIAS ADD REMUNERACION_EXENTO_L27549 MONEY", trs.Connection, trs)
				sqlc.ExecuteNonQuery()
			End Using

			Using sqlc As New SqlClient.SqlCommand("UPDATE SJ_LIQUIDACIONES_RECIBOS_GANANCIAS SET REMUNERACION_EXENTO_L27549 = 0", trs.Connection, trs)
				sqlc.ExecuteNonQuery()
			End Using

			Using sqlc As New SqlClient.SqlCommand("ALTER TABLE SJ_LIQUIDACIONES_RECIBOS_GANANCIAS ADD REMUNERACION_BONOS_PRODUCTIVIDAD_EXENTO MONEY", trs.Connection, trs)
				sqlc.ExecuteNonQuery()
			End Using

			Using sqlc As New SqlClient.SqlCommand("UPDATE SJ_LIQUIDACIONES_RECIBOS_GANANCIAS SET REMUNERACION_BONOS_PRODUCTIVIDAD_EXENTO = 0", trs.Connection, trs)
				sqlc.ExecuteNonQuery()
			End Using

			Using sqlc As New SqlClient.SqlCommand("ALTER TABLE SJ_LIQUIDACIONES_RECIBOS_GANANCIAS ADD REMUNERACION_FALLO_CAJA_EXENTO MONEY", trs.Connection, trs)
				sqlc.ExecuteNonQuery()
			End Using

			Using sqlc As New SqlClient.SqlCommand("UPDATE SJ_LIQUIDACIONES_RECIBOS_GANANCIAS SET REMUNERACION_FALLO_CAJA_EXENTO = 0", trs.Connection, trs)
				sqlc.ExecuteNonQuery()
			End Using

			Using sqlc As New SqlClient.SqlCommand("ALTER TABLE SJ_LIQUIDACIONES_RECIBOS_GANANCIAS ADD DEDUCCION_ESPECIAL_UNO_LEY20628 MONEY", trs.Connection, trs)
				sqlc.ExecuteNonQuery()
			End Using

			Using sqlc As New SqlClient.SqlCommand("UPDATE SJ_LIQUIDACIONES_RECIBOS_GANANCIAS SET DEDUCCION_ESPECIAL_UNO_LEY20628 = 0", trs.Connection, trs)
				sqlc.ExecuteNonQuery()
			End Using

			Using sqlc As New SqlClient.SqlCommand("ALTER TABLE SJ_LIQUIDACIONES_RECIBOS_GANANCIAS ADD DEDUCCION_ESPECIAL_DOS_LEY20628 MONEY", trs.Connection, trs)
				sqlc.ExecuteNonQuery()
			End Using

			Using sqlc As New SqlClient.SqlCommand("UPDATE SJ_LIQUIDACIONES_RECIBOS_GANANCIAS SET DEDUCCION_ESPECIAL_DOS_LEY20628 = 0", trs.Connection, trs)
				sqlc.ExecuteNonQuery()
			End Using

			Using sqlc As New SqlClient.SqlCommand("ALTER TABLE SJ_LIQUIDACIONES_RECIBOS_GANANCIAS ADD INCREMENTO_DEDUCCION_ESPECIAL_UNO_LEY20628 MONEY", trs.Connection, trs)
				sqlc.ExecuteNonQuery()
			End Using

			' Both INCREMENTO columns are added before either is zeroed. The order within this
			' pair does not matter as long as each ADD runs before its UPDATE.
			Using sqlc As New SqlClient.SqlCommand("ALTER TABLE SJ_LIQUIDACIONES_RECIBOS_GANANCIAS ADD INCREMENTO_DEDUCCION_ESPECIAL_DOS_LEY20628 MONEY", trs.Connection, trs)
				sqlc.ExecuteNonQuery()
			End Using

			Using sqlc As New SqlClient.SqlCommand("UPDATE SJ_LIQUIDACIONES_RECIBOS_GANANCIAS SET INCREMENTO_DEDUCCION_ESPECIAL_UNO_LEY20628 = 0", trs.Connection, trs)
				sqlc.ExecuteNonQuery()
			End Using

			Using sqlc As New SqlClient.SqlCommand("UPDATE SJ_LIQUIDACIONES_RECIBOS_GANANCIAS SET INCREMENTO_DEDUCCION_ESPECIAL_DOS_LEY20628 = 0", trs.Connection, trs)
				sqlc.ExecuteNonQuery()
			End Using

			Using sqlc As New SqlClient.SqlCommand("ALTER TABLE SJ_LIQUIDACIONES_RECIBOS_GANANCIAS ADD ORDEN INT", trs.Connection, trs)
				sqlc.ExecuteNonQuery()
			End Using

			' This seeds the new ORDEN column from each row's existing LIQUIDACION value, so every
			' existing row starts with ORDEN equal to its LIQUIDACION.
			Using sqlc As New SqlClient.SqlCommand("UPDATE SJ_LIQUIDACIONES_RECIBOS_GANANCIAS SET ORDEN = LIQUIDACION", trs.Connection, trs)
				sqlc.ExecuteNonQuery()
			End Using

			' The registry is stamped last, so it shows 1001 only after every column above has
			' been added. A failure partway through leaves the stored version lower.
			oCP_TABLAS.UPDATE(trs, "SJ_LIQUIDACIONES_RECIBOS_GANANCIAS", numero_version, fecha_version)

		End If

	End Sub

	Private Shared Sub SJ_F1357(ByVal trs As SqlClient.SqlTransaction)

		If oCP_TABLAS.SELECT_VERSION(trs, "SJ_F1357") < numero_version Then

			' The registry row for the old name F1357 is removed, and a row for SJ_F1357 is
			' inserted after the rename, so the registry follows the table to its new name. The
			' new row is stamped with VERSION_CODIGO_FUENTE rather than 1001.
			oCP_TABLAS.DELETE(trs, "F1357")

			Using sqlc As New SqlClient.SqlCommand("SP_RENAME 'F1357', 'SJ_F1357'", trs.Connection, trs)
				sqlc.ExecuteNonQuery()
			End Using

			oCP_TABLAS.INSERT(trs, "SJ_F1357", oVERSION.VERSION_CODIGO_FUENTE, oVERSION.CONST_FECHA_VERSION_CODIGO_FUENTE)

		End If

	End Sub

	Private Shared Sub SJ_TABLA_RG_5076_ENERO_2022(ByVal trs As SqlClient.SqlTransaction)

		' This step makes no schema change. It only adds a registry row for the table, stamped
		' with VERSION_CODIGO_FUENTE.
		If oCP_TABLAS.SELECT_VERSION(trs, "SJ_TABLA_RG_5076_ENERO_2022") < numero_version Then

			'implemento la tabla estatica y la cargo en codigo fuente
			oCP_TABLAS.INSERT(trs, "SJ_TABLA_RG_5076_ENERO_2022", oVERSION.VERSION_CODIGO_FUENTE, oVERSION.CONST_FECHA_VERSION_CODIGO_FUENTE)

		End If

	End Sub

	Private Shared Sub SJ_TABLAS_GANANCIAS(ByVal trs As SqlClient.SqlTransaction)

		If oCP_TABLAS.SELECT_VERSION(trs, "SJ_TABLAS_GANANCIAS") < numero_version Then

			' Existing deduction rows keep NULL in HIJO_INCAPACITADO, since no UPDATE follows the
			' ADD.
			Using sqlc As New SqlClient.SqlCommand("ALTER TABLE SJ_GANANCIAS_DEDUCCIONES ADD HIJO_INCAPACITADO MONEY", trs.Connection, trs)
				sqlc.ExecuteNonQuery()
			End Using

			' This adds a 2022 row through oSJ_GANANCIAS_TOPES_ANUALES, and the deletes below do
			' not touch that table.
			oSJ_GANANCIAS_TOPES_ANUALES.INSERT(trs, "2022", 5)

			'elimino para reconfigurar
			Using sqlc As New SqlClient.SqlCommand("DELETE FROM SJ_GANANCIAS_DEDUCCIONES WHERE LEFT(PERIODO, 4) = '2022'", trs.Connection, trs)
				' These deletes clear every 2022 period from the three monthly tables, so the
				' loops below write all twelve months into tables that hold no older 2022 rows.
				' Periods are strings such as 2022/03, so LEFT(PERIODO, 4) selects the year.
				sqlc.ExecuteNonQuery()
			End Using
			Using sqlc As New SqlClient.SqlCommand("DELETE FROM SJ_GANANCIAS_ESCALA90 WHERE LEFT(PERIODO, 4) = '2022'", trs.Connection, trs)
				sqlc.ExecuteNonQuery()
			End Using
			Using sqlc As New SqlClient.SqlCommand("DELETE FROM SJ_GANANCIAS_TOPES_DEDUCCIONES WHERE LEFT(PERIODO, 4) = '2022'", trs.Connection, trs)
				sqlc.ExecuteNonQuery()
			End Using

			Dim i As Integer
			For i = 1 To 12
				' Each month gets the annual figure divided by 12 and multiplied by the month
				' number, so amounts accumulate through the year. For March (i = 3), the first
				' amount is 252564.84 / 12 = 21047.07, times 3 = 63141.21, and December reaches
				' the full 252564.84. Format(i, "00") pads the month so the period reads 2022/03.
				oSJ_GANANCIAS_DEDUCCIONES.INSERT(trs, "2022" & "/" & Format(i, "00"), CDec(252564.84D / 12) * i, CDec(235457.25D / 12) * i, CDec(118741.97D / 12) * i, CDec(237483.94D / 12) * i, 0, CDec(1212311.24D / 12) * i)
			Next

			For i = 1 To 12
				' The limits use the same cumulative scheme. The last argument reuses the
				' 252564.84 annual figure that opens each deductions row above. The values 5, 5
				' and 20000 are written unchanged every month.
				oSJ_GANANCIAS_TOPES_DEDUCCIONES.INSERT(trs, "2022" & "/" & Format(i, "00"), 5, 5, CDec(24000D / 12) * i, CDec(996.12D / 12) * i, 20000, CDec(252564.84D / 12) * i)
			Next

			For i = 1 To 12

				' The first row gets 0 in the fourth position. Every other row gets one of the
				' annual figures below, prorated by month.
				Dim Hasta_15_porcient As Decimal = 0

				Dim EXENTO As Decimal = 4860.1D
				Dim _15_Porcient_1_a_5 As Decimal = 13608.28D
				Dim _15_Porcient_6_a_10 As Decimal = 25272.52D
				Dim _15_Porcient_11_a_15 As Decimal = 39852.82D
				Dim _15_Porcient_16_a_20 As Decimal = 76789.58D
				Dim _15_Porcient_21_a_25 As Decimal = 121502.5D
				Dim _15_Porcient_26_a_30 As Decimal = 226480.66D
				Dim _15_Porcient_31_en_adelante As Decimal = 347011.16D

				' Nine rows are written per month, numbered 1 to 9. Each row's last argument
				' repeats the upper limit of the row before; for example, row 2 starts at 97202 /
				' 12 * i, where row 1 ends. The fifth argument rises from 5 to 35 across the nine
				' rows.
				oSJ_GANANCIAS_ESCALA90.INSERT(trs, "2022" & "/" & Format(i, "00"), 1, CDec(97202 / 12 * i), Hasta_15_porcient, 5, 0)
				oSJ_GANANCIAS_ESCALA90.INSERT(trs, "2022" & "/" & Format(i, "00"), 2, CDec(194404.01 / 12 * i), CDec(EXENTO / 12) * i, 9, CDec(97202D / 12) * i)
				oSJ_GANANCIAS_ESCALA90.INSERT(trs, "2022" & "/" & Format(i, "00"), 3, CDec(291606.01 / 12 * i), CDec(_15_Porcient_1_a_5 / 12) * i, 12, CDec(194404.01D / 12) * i)
				oSJ_GANANCIAS_ESCALA90.INSERT(trs, "2022" & "/" & Format(i, "00"), 4, CDec(388808.02 / 12 * i), CDec(_15_Porcient_6_a_10 / 12) * i, 15, CDec(291606.01D / 12) * i)
				oSJ_GANANCIAS_ESCALA90.INSERT(trs, "2022" & "/" & Format(i, "00"), 5, CDec(583212.02 / 12 * i), CDec(_15_Porcient_11_a_15 / 12) * i, 19, CDec(388808.02D / 12) * i)
				oSJ_GANANCIAS_ESCALA90.INSERT(trs, "2022" & "/" & Format(i, "00"), 6, CDec(777616.02 / 12 * i), CDec(_15_Porcient_16_a_20 / 12) * i, 23, CDec(583212.02D / 12) * i)
				oSJ_GANANCIAS_ESCALA90.INSERT(trs, "2022" & "/" & Format(i, "00"), 7, CDec(1166424.03 / 12 * i), CDec(_15_Porcient_21_a_25 / 12) * i, 27, CDec(777616.02D / 12) * i)
				oSJ_GANANCIAS_ESCALA90.INSERT(trs, "2022" & "/" & Format(i, "00"), 8, CDec(1555232.07 / 12 * i), CDec(_15_Porcient_26_a_30 / 12) * i, 31, CDec(1166424.03D / 12) * i)
				' The top row's limit of 999999999 is not prorated, so it is the same in every
				' month and leaves that row open-ended.
				oSJ_GANANCIAS_ESCALA90.INSERT(trs, "2022" & "/" & Format(i, "00"), 9, 999999999, CDec(_15_Porcient_31_en_adelante / 12) * i, 35, CDec(1555232.07D / 12) * i)
			Next

			' The registry is stamped only after all twelve months of all three tables have been
			' written.
			oCP_TABLAS.UPDATE(trs, "SJ_TABLAS_GANANCIAS", numero_version, fecha_version)
		End If
	End Sub

End Class
