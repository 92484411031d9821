Imports System.Data.SqlClient

''' <summary>
''' Step 62 loads the concept types, then moves receipt concepts to the new TIPO_GANANCIAS codes.
''' </summary>
Class oVERSION62

    ''' <summary>
    ''' Serves as both the threshold and the stamp. Each step compares its table's recorded version
    ''' with 62 and, after running, records 62 with fecha_version, so a table already at 62 or above
    ''' is skipped.
    ''' </summary>
    Private Shared numero_version As Integer = 62
    Private Shared fecha_version As DateTime = #2/5/2020#
    Private Shared comentarios As String = "Campos EXCEDENTE de tabla SJ_GANANCIAS_ESCALA90 corregidas."


    ''' <summary>
    ''' The concept types are loaded before either concept table is remapped. Each step is guarded
    ''' by its own table key, so on a rerun any step whose key already holds 62 is skipped while the
    ''' others still run.
    ''' </summary>
    Public Shared Sub Actualizar(ByVal trs As SqlClient.SqlTransaction)

        SJ_TIPOS_CONCEPTO_GANANCIAS(trs)

        SJ_TABLA_CONCEPTOS(trs)

        SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS(trs)

        ' Runs even when all three steps were skipped, so the overall version becomes 62
        ' regardless.
        GalteMex.oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
    End Sub

    Private Shared Sub SJ_TIPOS_CONCEPTO_GANANCIAS(ByVal trs As SqlClient.SqlTransaction)

        ' INICIALIZA runs only while the recorded version is below 62. Raising it afterwards keeps
        ' a rerun from loading the types again.
        If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "SJ_TIPOS_CONCEPTO_GANANCIAS") < numero_version Then

            GalteMex.oSJ_TIPOS_CONCEPTO_GANANCIAS.INICIALIZA(trs)

            GalteMex.oCP_TABLAS.UPDATE(trs, "SJ_TIPOS_CONCEPTO_GANANCIAS", numero_version, fecha_version)
        End If
    End Sub

    ''' <summary>
    ''' Applies the same old-to-new TIPO_GANANCIAS mapping as SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS,
    ''' but to the concept table itself and under its own version key. The two tables are therefore
    ''' tracked independently, and either one can be remapped while the other is already at 62.
    ''' </summary>
    Private Shared Sub SJ_TABLA_CONCEPTOS(ByVal trs As SqlClient.SqlTransaction)

        If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "SJ_TABLA_CONCEPTOS") < numero_version Then


            ' The number is concatenated into the SQL text, so this becomes SET TIPO_GANANCIAS =
            ' 10 WHERE TIPO_GANANCIAS = 10. It writes back the value the row already holds and
            ' leaves the data unchanged; the same applies to 90 through 93 and 101.
            Using cmd As New SqlClient.SqlCommand("UPDATE SJ_TABLA_CONCEPTOS SET TIPO_GANANCIAS = " & 10 & " WHERE TIPO_GANANCIAS = 10", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            ' A concept with code 20 becomes 30. The later statements look only for 24, 21, 23, 22
            ' and the identity codes, so the row is not moved again.
            Using cmd As New SqlClient.SqlCommand("UPDATE SJ_TABLA_CONCEPTOS SET TIPO_GANANCIAS = " & 30 & " WHERE TIPO_GANANCIAS = 20", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            ' Code 24 also becomes 30. After this step, rows that held 20 and rows that held 24
            ' carry the same code and can no longer be told apart.
            Using cmd As New SqlClient.SqlCommand("UPDATE SJ_TABLA_CONCEPTOS SET TIPO_GANANCIAS = " & 30 & " WHERE TIPO_GANANCIAS = 24", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            Using cmd As New SqlClient.SqlCommand("UPDATE SJ_TABLA_CONCEPTOS SET TIPO_GANANCIAS = " & 31 & " WHERE TIPO_GANANCIAS = 21", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            Using cmd As New SqlClient.SqlCommand("UPDATE SJ_TABLA_CONCEPTOS SET TIPO_GANANCIAS = " & 32 & " WHERE TIPO_GANANCIAS = 23", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            Using cmd As New SqlClient.SqlCommand("UPDATE SJ_TABLA_CONCEPTOS SET TIPO_GANANCIAS = " & 34 & " WHERE TIPO_GANANCIAS = 22", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            Using cmd As New SqlClient.SqlCommand("UPDATE SJ_TABLA_CONCEPTOS SET TIPO_GANANCIAS = " & 90 & " WHERE TIPO_GANANCIAS = 90", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            Using cmd As New SqlClient.SqlCommand("UPDATE SJ_TABLA_CONCEPTOS SET TIPO_GANANCIAS = " & 91 & " WHERE TIPO_GANANCIAS = 91", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            Using cmd As New SqlClient.SqlCommand("UPDATE SJ_TABLA_CONCEPTOS SET TIPO_GANANCIAS = " & 92 & " WHERE TIPO_GANANCIAS = 92", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            Using cmd As New SqlClient.SqlCommand("UPDATE SJ_TABLA_CONCEPTOS SET TIPO_GANANCIAS = " & 93 & " WHERE TIPO_GANANCIAS = 93", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            Using cmd As New SqlClient.SqlCommand("UPDATE SJ_TABLA_CONCEPTOS SET TIPO_GANANCIAS = " & 101 & " WHERE TIPO_GANANCIAS = 101", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using


            ' Stamped only after every remap statement has run in the same transaction. If any
            ' statement throws, nothing reaches this line and the version is not recorded.
            GalteMex.oCP_TABLAS.UPDATE(trs, "SJ_TABLA_CONCEPTOS", numero_version, fecha_version)
        End If
    End Sub

    ''' <summary>
    ''' Old to new codes: 20 and 24 both become 30, 21 becomes 31, 23 becomes 32 and 22 becomes 34.
    ''' Codes 10, 90 to 93 and 101 are written back with the same value.
    ''' </summary>
    Private Shared Sub SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS(ByVal trs As SqlClient.SqlTransaction)
        ' Its key differs from SJ_TABLA_CONCEPTOS, so receipt concepts are remapped even when the
        ' concept table was already stamped, and the reverse also holds.
        If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS") < numero_version Then

            ' No new code is also an old one, so each row moves at most once and the order of
            ' these statements does not change the result.
            Using cmd As New SqlClient.SqlCommand("UPDATE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS SET TIPO_GANANCIAS = " & 10 & " WHERE TIPO_GANANCIAS = 10", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            ' Example: a receipt concept with code 20 matches here and becomes 30. No later WHERE
            ' clause tests for 30, so it keeps that value.
            Using cmd As New SqlClient.SqlCommand("UPDATE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS SET TIPO_GANANCIAS = " & 30 & " WHERE TIPO_GANANCIAS = 20", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            Using cmd As New SqlClient.SqlCommand("UPDATE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS SET TIPO_GANANCIAS = " & 30 & " WHERE TIPO_GANANCIAS = 24", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            Using cmd As New SqlClient.SqlCommand("UPDATE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS SET TIPO_GANANCIAS = " & 31 & " WHERE TIPO_GANANCIAS = 21", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            Using cmd As New SqlClient.SqlCommand("UPDATE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS SET TIPO_GANANCIAS = " & 32 & " WHERE TIPO_GANANCIAS = 23", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            Using cmd As New SqlClient.SqlCommand("UPDATE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS SET TIPO_GANANCIAS = " & 34 & " WHERE TIPO_GANANCIAS = 22", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            Using cmd As New SqlClient.SqlCommand("UPDATE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS SET TIPO_GANANCIAS = " & 90 & " WHERE TIPO_GANANCIAS = 90", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            Using cmd As New SqlClient.SqlCommand("UPDATE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS SET TIPO_GANANCIAS = " & 91 & " WHERE TIPO_GANANCIAS = 91", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            Using cmd As New SqlClient.SqlCommand("UPDATE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS SET TIPO_GANANCIAS = " & 92 & " WHERE TIPO_GANANCIAS = 92", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            Using cmd As New SqlClient.SqlCommand("UPDATE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS SET TIPO_GANANCIAS = " & 93 & " WHERE TIPO_GANANCIAS = 93", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            Using cmd As New SqlClient.SqlCommand("UPDATE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS SET TIPO_GANANCIAS = " & 101 & " WHERE TIPO_GANANCIAS = 101", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using


            ' Raising this version is what stops the remap being applied again.
            GalteMex.oCP_TABLAS.UPDATE(trs, "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS", numero_version, fecha_version)
        End If
    End Sub


End Class
