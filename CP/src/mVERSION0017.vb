Module mVERSION0017

    Public Sub VERSION0017(ByVal trs As SqlClient.SqlTransaction)

        Dim nVersion As Integer
        nVersion = 17

        ' FECHA EMISION 
        Dim dFechaEmision As New Date(2018, 12, 5)

        ' ACTUALIZAR HISTORIAL DE MOVIMIENTO SICOSS DE LEGAJOS ::
        Using da As New SqlClient.SqlDataAdapter("SELECT * FROM SJ_TABLA_LEGAJOS", trs.Connection)

            ' SqlClient rejects a command on a connection with an open transaction unless that
            ' transaction is assigned to it.
            da.SelectCommand.Transaction = trs
            Dim dt As New DataTable
            da.Fill(dt)

            For Each Row As DataRow In dt.Rows
                ' INSERT takes no CUIT argument. The shared REGISTRO_CUIT is set for each row and
                ' keeps the last row's value after the loop.
                GalteMex.Module1.REGISTRO_CUIT = CInt(Row.Item("REGISTRO_CUIT"))
                ' Each employee record gets one situation-1 "ACTIVO" entry dated at hire. CDate on
                ' a NULL FECHA_INGRESO throws and aborts the upgrade.
                GalteMex.oSJ_TABLA_LEGAJOS_HISTORIAL_SITUACION_SICOSS.INSERT(trs, CInt(Row.Item("LEGAJO")), CDate(Row.Item("FECHA_INGRESO")), 1, "ACTIVO")
            Next

        End Using

        ' AGREGA PARA FLAG PARA QUE SE USA COMO CONCEPTO PARA HORAS TRABAJADAS PARA EL SICOSS ::

        Using cmd As New SqlClient.SqlCommand("ALTER TABLE SJ_TABLA_CONCEPTOS ADD SICOSS_HORAS_TRABAJADAS BIT", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        ' The added BIT column is NULL for existing rows, so it is set to 0 in a separate batch.
        Using cmd As New SqlClient.SqlCommand("UPDATE SJ_TABLA_CONCEPTOS SET SICOSS_HORAS_TRABAJADAS = 0", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        ' AGREGA CODIGO DE ZONA CÓDIGO ZONA EN LEGAJOS ::

        Using cmd As New SqlClient.SqlCommand("ALTER TABLE SJ_TABLA_LEGAJOS ADD SICOSS_CODIGO_ZONA SMALLINT", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        ' Every existing employee record starts with zone code 66.
        Using cmd As New SqlClient.SqlCommand("UPDATE SJ_TABLA_LEGAJOS SET SICOSS_CODIGO_ZONA = 66", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        ' ACTUALIZAR TABLAS DE TIPOS FALTANTES ::
        ' DECLARACION JURADA 931 SICOSS ::
        GalteMex.oSJ_TIPOS_CONCEPTO_SICOSS.INICIALIZA(trs)

        ' IDENTIFICAR VERSION ACTUALIZADA ::
        GalteMex.oVERSION.UPDATE_VERSION(trs, nVersion, dFechaEmision)

    End Sub

End Module
