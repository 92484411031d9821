Imports GalteMex

Class oVERSION0049
    Private Shared numero As Integer = 49
    Private Shared fecha_version As DateTime = #10/1/2019#
    Private Shared comentarios As String = "Campos para el Libro de Sueldos Digital."

    Public Shared Sub ACTUALIZAR(ByVal trs As SqlClient.SqlTransaction)
        oCP_TABLAS.CREATE(trs)

        Dim dt As New DataTable
        Using da As New SqlClient.SqlDataAdapter("SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_TYPE = 'BASE TABLE' ORDER BY TABLE_NAME", trs.Connection)
            da.SelectCommand.Transaction = trs
            da.Fill(dt)
        End Using

        For Each oRow As DataRow In dt.Rows
            oCP_TABLAS.INSERT(trs, oRow("TABLE_NAME").ToString, numero, #10/10/2019#)
        Next

        oVERSION.UPDATE_VERSION(trs, numero, fecha_version)
    End Sub

End Class
