' Refreshes LI_TIPOS_IMPUTACION_CONTABLE through its class and, for each TABLA_CUITS row, adds a
' COMPRAS entry of type OtrosTributos. It then records version 74. Each of the two steps is
' guarded by its registry version being below 74.
Imports GalteMex

Public Class oVERSION74
    Private Shared numero_version As Integer = 74
    Private Shared fecha_version As DateTime = #8/27/2020#
    Private Shared comentarios As String = "Nuevos tipos de comprobantes."

    Public Shared Sub Actualizar(trs As SqlClient.SqlTransaction)

        LI_TIPOS_IMPUTACION_CONTABLE(trs)
        LI_TABLA_IMPUTACIONES_CONTABLES(trs)

        oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
    End Sub

    Private Shared Sub LI_TIPOS_IMPUTACION_CONTABLE(trs As SqlClient.SqlTransaction)
        If oCP_TABLAS.SELECT_VERSION(trs, "LI_TIPOS_IMPUTACION_CONTABLE") < numero_version Then
            oLI_TIPOS_IMPUTACION_CONTABLE.INICIALIZA(trs)
            oCP_TABLAS.UPDATE(trs, "LI_TIPOS_IMPUTACION_CONTABLE", numero_version, fecha_version)
        End If
    End Sub

    Private Shared Sub LI_TABLA_IMPUTACIONES_CONTABLES(trs As SqlClient.SqlTransaction)
        If oCP_TABLAS.SELECT_VERSION(trs, "LI_TABLA_IMPUTACIONES_CONTABLES") < numero_version Then
            Using ad As New SqlClient.SqlDataAdapter("SELECT * FROM TABLA_CUITS", trs.Connection)
                ' The connection has a pending transaction, so SqlClient requires the adapter's
                ' select command to carry trs before Fill can run.
                ad.SelectCommand.Transaction = trs
                Dim dt As New DataTable
                ad.Fill(dt)

                For f As Integer = 0 To dt.Rows.Count - 1
                    ' REGISTRO_CUIT is assigned just before each INSERT, which takes no row number
                    ' of its own. With three rows, three INSERTs run, each after its own
                    ' assignment. An empty table runs none but still stamps the registry.
                    REGISTRO_CUIT = CInt(dt.Rows(f)("REGISTRO"))
                    oLI_TABLA_IMPUTACIONES_CONTABLES.INSERT(trs, "COMPRAS", mLI_TIPOS.LI_TiposImputacionContableComprasENUM.OtrosTributos, Nothing)
                Next
            End Using

            oCP_TABLAS.UPDATE(trs, "LI_TABLA_IMPUTACIONES_CONTABLES", numero_version, fecha_version)
        End If
    End Sub

End Class
