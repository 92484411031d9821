Imports GalteMex
Imports Sylania_Mensajes_Pantalla
Imports System.Data.SqlClient

''' <summary>
''' Step 63 moves the ganancias type codes 40 to 43 onto 90 to 93 in the concept table and in stored
''' receipt concept lines, after reinitializing the ganancias type list.
''' </summary>
Class oVERSION63
    Private Shared numero_version As Integer = 63
    Private Shared fecha_version As Date = New Date(2020, 2, 7)
    Private Shared comentarios As String = "Campos EXCEDENTE de tabla SJ_GANANCIAS_ESCALA90 corregidas."


    ''' <summary>
    ''' All steps share the caller's transaction. Each table step runs only while that table's
    ''' recorded version is below 63, so a rerun skips finished tables. The global version is
    ''' written last, after every table step.
    ''' </summary>
    Public Shared Sub Actualizar(ByVal trs As SqlClient.SqlTransaction)
        Call SJ_TIPOS_CONCEPTO_GANANCIAS(trs)
        Call SJ_TABLA_CONCEPTOS(trs)
        Call SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS(trs)
        Call oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
    End Sub

    Private Shared Sub SJ_TIPOS_CONCEPTO_GANANCIAS(ByVal trs As SqlTransaction)
        ' SELECT_VERSION gives the version last stamped for the table. The step stamps 63 only
        ' after its own work, inside the same transaction.
        If oCP_TABLAS.SELECT_VERSION(trs, "SJ_TIPOS_CONCEPTO_GANANCIAS") < numero_version Then
            Call oSJ_TIPOS_CONCEPTO_GANANCIAS.INICIALIZA(trs)
            Call oCP_TABLAS.UPDATE(trs, "SJ_TIPOS_CONCEPTO_GANANCIAS", numero_version, fecha_version)
        End If
    End Sub

    Private Shared Sub SJ_TABLA_CONCEPTOS(ByVal trs As SqlTransaction)
        If oCP_TABLAS.SELECT_VERSION(trs, "SJ_TABLA_CONCEPTOS") < numero_version Then
            ' Codes 40, 41, 42 and 43 move to 90, 91, 92 and 93. No target code is also a source
            ' code, so the four updates give the same result in any order, and a row moved once is
            ' not matched again.
            Using cmd As SqlCommand = _
                New SqlCommand("UPDATE SJ_TABLA_CONCEPTOS SET TIPO_GANANCIAS = " & 90 & " WHERE TIPO_GANANCIAS = 40", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            Using cmd As SqlCommand = _
                New SqlCommand("UPDATE SJ_TABLA_CONCEPTOS SET TIPO_GANANCIAS = " & 91 & " WHERE TIPO_GANANCIAS = 41", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            Using cmd As SqlCommand = _
                New SqlCommand("UPDATE SJ_TABLA_CONCEPTOS SET TIPO_GANANCIAS = " & 92 & " WHERE TIPO_GANANCIAS = 42", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            Using cmd As SqlCommand = _
                New SqlCommand("UPDATE SJ_TABLA_CONCEPTOS SET TIPO_GANANCIAS = " & 93 & " WHERE TIPO_GANANCIAS = 43", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            Call oCP_TABLAS.UPDATE(trs, "SJ_TABLA_CONCEPTOS", numero_version, fecha_version)
        End If
    End Sub

    Private Shared Sub SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS(ByVal trs As SqlTransaction)
        If oCP_TABLAS.SELECT_VERSION(trs, "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS") < numero_version Then
            ' Stored receipt concept lines get the same remapping as the concept table, so codes
            ' on existing receipts stay consistent with the concept definitions.
            Using cmd As SqlCommand = _
                New SqlCommand("UPDATE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS SET TIPO_GANANCIAS = " & 90 & " WHERE TIPO_GANANCIAS = 40", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            Using cmd As SqlCommand = _
                New SqlCommand("UPDATE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS SET TIPO_GANANCIAS = " & 91 & " WHERE TIPO_GANANCIAS = 41", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            Using cmd As SqlCommand = _
                New SqlCommand("UPDATE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS SET TIPO_GANANCIAS = " & 92 & " WHERE TIPO_GANANCIAS = 42", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            Using cmd As SqlCommand = _
                New SqlCommand("UPDATE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS SET TIPO_GANANCIAS = " & 93 & " WHERE TIPO_GANANCIAS = 43", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            Call oCP_TABLAS.UPDATE(trs, "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS", numero_version, fecha_version)
        End If
    End Sub

End Class
