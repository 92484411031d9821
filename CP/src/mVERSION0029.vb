Module mVERSION0029

    Public Sub VERSION0029(ByVal trs As SqlClient.SqlTransaction)

        Dim nVersion As Integer
        nVersion = 29

        ' FECHA EMISION 
        Dim dFechaEmision As New Date(2019, 3, 21)

        ' LISTADO PARA AGENTES DE RETENCION Y PERCEPCION DE INGRESOS BRUTOS
        TIPOS_JURISDICCION(trs)

        ' IDENTIFICAR VERSION ACTUALIZADA ::
        GalteMex.oVERSION.UPDATE_VERSION(trs, nVersion, dFechaEmision)

    End Sub

    Private Sub TIPOS_JURISDICCION(ByVal trs As SqlClient.SqlTransaction)

        ' DROP fails if the table is missing, which aborts the whole upgrade. Any rows it held are
        ' lost, and the table is then rebuilt empty by CREATE.
        Using cmd As New SqlClient.SqlCommand("DROP TABLE LI_TIPOS_JURISDICCION_CM", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        GalteMex.oLI_TIPOS_JURISDICCION_CM.CREATE(trs)

    End Sub

End Module
