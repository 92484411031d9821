Imports GalteMex
Imports Sylania_Mensajes_Pantalla
Imports System.Data.SqlClient

''' <summary>
''' Step 64 adds a flag column to TABLA_CUITS and reinitializes two type lists. It also creates the
''' receipts ganancias table and rebuilds one year's ganancias reference rows: caps, deductions,
''' scale and deduction caps.
''' </summary>
Class oVERSION64
    Private Shared numero_version As Integer = 64
    Private Shared fecha_version As Date = New Date(2020, 2, 5)
    Private Shared comentarios As String = "Adaptación versión 42 del formato 931."


    ''' <summary>
    ''' Each call is guarded by its own table's recorded version and runs inside the caller's
    ''' transaction.
    ''' </summary>
    Public Shared Sub Actualizar(ByVal trs As SqlClient.SqlTransaction)
        Call TABLA_CUITS(trs)
        Call SM_TIPOS_CONCEPTOS_SICOSS(trs)
        Call SJ_TIPOS_CONCEPTO_GANANCIAS(trs)
        Call SJ_LIQUIDACIONES_RECIBOS_GANANCIAS(trs)
        Call SJ_GANANCIAS_TOPES_ANUALES(trs)
        Call SJ_GANANCIAS_DEDUCCIONES(trs)
        Call SJ_GANANCIAS_ESCALA90(trs)
        Call SJ_GANANCIAS_TOPES_DEDUCCIONES(trs)
        ' The global version is recorded only after every table step above has run.
        Call oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
    End Sub

    Private Shared Sub TABLA_CUITS(ByVal trs As SqlTransaction)
        If oCP_TABLAS.SELECT_VERSION(trs, "TABLA_CUITS") < numero_version Then
            ' The column is added and filled in separate commands because SQL Server resolves
            ' column names when a batch is compiled, so a single batch could not update a column
            ' it adds. Existing rows get 0 instead of NULL.
            Using cmd As SqlCommand = _
               New SqlCommand("ALTER TABLE TABLA_CUITS ADD SJ_GANANCIAS_CALCULAR BIT", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            Using cmd As SqlCommand = _
               New SqlCommand("UPDATE TABLA_CUITS SET SJ_GANANCIAS_CALCULAR = 0", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            Call oCP_TABLAS.UPDATE(trs, "TABLA_CUITS", numero_version, fecha_version)
        End If
    End Sub

    Private Shared Sub SM_TIPOS_CONCEPTOS_SICOSS(ByVal trs As SqlTransaction)
        If oCP_TABLAS.SELECT_VERSION(trs, "SM_TIPOS_CONCEPTOS_SICOSS") < numero_version Then
            Call oSJ_TIPOS_CONCEPTO_SICOSS.INICIALIZA(trs)
            Call oCP_TABLAS.UPDATE(trs, "SM_TIPOS_CONCEPTOS_SICOSS", numero_version, fecha_version)
        End If
    End Sub

    Private Shared Sub CG_ASIENTOS(ByVal trs As SqlTransaction)
        If oCP_TABLAS.SELECT_VERSION(trs, "CG_ASIENTOS") < numero_version Then
            Using cmd As SqlCommand = _
               New SqlCommand("ALTER TABLE CG_ASIENTOS ALTER COLUMN DESCRIPCION NVARCHAR(128)", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            Call oCP_TABLAS.UPDATE(trs, "CG_ASIENTOS", numero_version, fecha_version)
        End If
    End Sub

    Private Shared Sub SJ_TIPOS_CONCEPTO_GANANCIAS(ByVal trs As SqlTransaction)
        If oCP_TABLAS.SELECT_VERSION(trs, "SJ_TIPOS_CONCEPTO_GANANCIAS") < numero_version Then
            Call oSJ_TIPOS_CONCEPTO_GANANCIAS.INICIALIZA(trs)
            Call oCP_TABLAS.UPDATE(trs, "SJ_TIPOS_CONCEPTO_GANANCIAS", numero_version, fecha_version)
        End If
    End Sub

    Private Shared Sub SJ_LIQUIDACIONES_RECIBOS_GANANCIAS(ByVal trs As SqlTransaction)
        If oCP_TABLAS.SELECT_VERSION(trs, "SJ_LIQUIDACIONES_RECIBOS_GANANCIAS") < numero_version Then
            ' The table is created by this step, so its tracking row is inserted rather than
            ' updated.
            Call oSJ_LIQUIDACIONES_RECIBOS_GANANCIAS.CREATE(trs)
            Call oCP_TABLAS.INSERT(trs, "SJ_LIQUIDACIONES_RECIBOS_GANANCIAS", numero_version, fecha_version)
        End If
    End Sub

    Private Shared Sub SJ_GANANCIAS_TOPES_ANUALES(ByVal trs As SqlTransaction)
        If oCP_TABLAS.SELECT_VERSION(trs, "SJ_GANANCIAS_TOPES_ANUALES") < numero_version Then
            ' Deleting the year's rows first keeps the insert from duplicating rows that may
            ' already exist for that year.
            Using cmd As SqlCommand = _
               New SqlCommand("DELETE FROM SJ_GANANCIAS_TOPES_ANUALES WHERE EJERCICIO = '2020'", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            Call oSJ_GANANCIAS_TOPES_ANUALES.INSERT(trs, "2020", 5)
            Call oCP_TABLAS.UPDATE(trs, "SJ_GANANCIAS_TOPES_ANUALES", numero_version, fecha_version)
        End If
    End Sub

    Private Shared Sub SJ_GANANCIAS_DEDUCCIONES(ByVal trs As SqlTransaction)
        If oCP_TABLAS.SELECT_VERSION(trs, "SJ_GANANCIAS_DEDUCCIONES") < numero_version Then
            Using cmd As SqlCommand = _
               New SqlCommand("DELETE FROM SJ_GANANCIAS_DEDUCCIONES WHERE LEFT(PERIODO, 4) = '2020'", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            ' HIJO_INCAPACITADO comes with version 1001, so the table of this step has no such column.
            For i As Integer = 1 To 12
                Using cmd As SqlCommand = _
                   New SqlCommand("INSERT INTO SJ_GANANCIAS_DEDUCCIONES (PERIODO, MINIMO, CONYUGE, HIJO, FAMILIAR, ESPECIAL) VALUES (@PERIODO, @MINIMO, @CONYUGE, @HIJO, 0, @ESPECIAL)", trs.Connection, trs)
                    ' PERIODO is the year, a slash and the two-digit month, so month 3 ends in
                    ' /03. Its first four characters match the LEFT(PERIODO, 4) delete above.
                    cmd.Parameters.AddWithValue("@PERIODO", "2020" & "/" & Format(i, "00"))
                    ' The amounts are cumulative: one twelfth of the yearly figure times the
                    ' month. For month 3, MINIMO is 123861.17 / 12 * 3 = 30965.2925. Decimal
                    ' literals keep this arithmetic in Decimal rather than Double.
                    cmd.Parameters.AddWithValue("@MINIMO", (123861.17D / 12D) * i)
                    cmd.Parameters.AddWithValue("@CONYUGE", (115471.38D / 12D) * i)
                    cmd.Parameters.AddWithValue("@HIJO", (58232.65D / 12D) * i)
                    cmd.Parameters.AddWithValue("@ESPECIAL", (594533.62D / 12D) * i)
                    cmd.ExecuteNonQuery()
                End Using
            Next
            Call oCP_TABLAS.UPDATE(trs, "SJ_GANANCIAS_DEDUCCIONES", numero_version, fecha_version)
        End If
    End Sub

    Private Shared Sub SJ_GANANCIAS_ESCALA90(ByVal trs As SqlTransaction)
        If oCP_TABLAS.SELECT_VERSION(trs, "SJ_GANANCIAS_ESCALA90") < numero_version Then
            ' The whole table is dropped and recreated, so rows for every period are lost, not
            ' just this year's. Only the twelve months inserted below remain.
            Using cmd As SqlCommand = _
               New SqlCommand("DROP TABLE SJ_GANANCIAS_ESCALA90", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            Call oSJ_GANANCIAS_ESCALA90.CREATE(trs)
            ' Each month gets nine rows, numbered 1 to 9. The third, fourth and sixth arguments
            ' grow with the month, while the fifth stays the same. For month 2, row 2 gets 7944.86
            ' * 2 = 15889.72, then 2383.46 / 12 * 2 ≈ 397.24, then 9, then 2753.3175 * 2 =
            ' 5506.635.
            For periodo As Integer = 1 To 12
                Dim excedente As Decimal
                excedente = 0
                ' For every month, row 1 has 0 as its fourth and last arguments.
                Call oSJ_GANANCIAS_ESCALA90.INSERT(trs, "2020" & "/" & Format(periodo, "00"), 1, 3974.9300000000003 * periodo, excedente, 5, 0)
                excedente = 2383.46D
                ' excedente is Decimal, so its monthly share stays Decimal. The other literals are
                ' Double, and so are their products.
                Call oSJ_GANANCIAS_ESCALA90.INSERT(trs, "2020" & "/" & Format(periodo, "00"), 2, 7944.860000000001 * periodo, (excedente / 12) * periodo, 9, (2753.3174999999997 * periodo))
                excedente = 6673.68D
                Call oSJ_GANANCIAS_ESCALA90.INSERT(trs, "2020" & "/" & Format(periodo, "00"), 3, 11917.29 * periodo, (excedente / 12) * periodo, 12, (5506.634166666667 * periodo))
                excedente = 12393.98D
                Call oSJ_GANANCIAS_ESCALA90.INSERT(trs, "2020" & "/" & Format(periodo, "00"), 4, 15889.720833333333 * periodo, (excedente / 12) * periodo, 15, (8259.951666666666 * periodo))
                excedente = 19544.36D
                Call oSJ_GANANCIAS_ESCALA90.INSERT(trs, "2020" & "/" & Format(periodo, "00"), 5, 23834.58 * periodo, (excedente / 12) * periodo, 19, (11013.269166666667 * periodo))
                excedente = 37658.64D
                Call oSJ_GANANCIAS_ESCALA90.INSERT(trs, "2020" & "/" & Format(periodo, "00"), 6, 31779.440000000002 * periodo, (excedente / 12) * periodo, 23, (16519.903333333332 * periodo))
                excedente = 59586.45D
                Call oSJ_GANANCIAS_ESCALA90.INSERT(trs, "2020" & "/" & Format(periodo, "00"), 7, 47669.16 * periodo, (excedente / 12) * periodo, 27, (22026.537500000002 * periodo))
                excedente = 111069.14D
                Call oSJ_GANANCIAS_ESCALA90.INSERT(trs, "2020" & "/" & Format(periodo, "00"), 8, 63558.88083333333 * periodo, (excedente / 12) * periodo, 31, (33039.806666666664 * periodo))
                excedente = 170178.9D
                ' Row 9 passes 999999999 unscaled as its third argument, unlike rows 1 to 8, which
                ' multiply by the month.
                Call oSJ_GANANCIAS_ESCALA90.INSERT(trs, "2020" & "/" & Format(periodo, "00"), 9, 999999999, (excedente / 12) * periodo, 35, (44053.075833333336 * periodo))
            Next
            Call oCP_TABLAS.UPDATE(trs, "SJ_GANANCIAS_ESCALA90", numero_version, fecha_version)
        End If
    End Sub

    Private Shared Sub SJ_GANANCIAS_TOPES_DEDUCCIONES(ByVal trs As SqlTransaction)
        If oCP_TABLAS.SELECT_VERSION(trs, "SJ_GANANCIAS_TOPES_DEDUCCIONES") < numero_version Then
            ' This follows the same delete-then-insert pattern as the deductions step. In each
            ' month the two 5s and the 20000 are fixed. The other three amounts are yearly figures
            ' divided by 12 and multiplied by the month, so month 6 gives 18000 / 12 * 6 = 9000.
            Using cmd As SqlCommand = _
               New SqlCommand("DELETE FROM SJ_GANANCIAS_TOPES_DEDUCCIONES WHERE LEFT(PERIODO, 4) = '2020'", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            For i As Integer = 1 To 12
                Call oSJ_GANANCIAS_TOPES_DEDUCCIONES.INSERT(trs, "2020" & "/" & Format(i, "00"), 5, 5, (18000D / 12D) * i, (996.12D / 12D) * i, 20000, (85848.99D / 12D) * i)
            Next
            Call oCP_TABLAS.UPDATE(trs, "SJ_GANANCIAS_TOPES_DEDUCCIONES", numero_version, fecha_version)
        End If
    End Sub

End Class
