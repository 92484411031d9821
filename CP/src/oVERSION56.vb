' Builds the per-table version tracking that the other upgrade steps read, when it does not exist
' yet. It seeds the tracking with every base table in the database at version 56, then records
' global version 56.
Imports System.Data.SqlClient

Class oVERSION56

    Private Shared numero_version As Integer = 56
    Private Shared fecha_version As DateTime = #12/5/2019#
    Private Shared comentarios As String = "Nuevos comprobantes de factura de créito electrónica."


    Public Shared Sub Actualizar(ByVal trs As SqlClient.SqlTransaction)


        If Not GalteMex.oSQLServerManagement.TABLA_EXISTE(trs, "CP_TABLAS") Then

            GalteMex.oCP_TABLAS.CREATE(trs)

            Dim dt As New DataTable

            Using da As New SqlClient.SqlDataAdapter("SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_TYPE = 'BASE TABLE' ORDER BY TABLE_NAME", trs.Connection)
                ' The adapter's SelectCommand must join the open transaction, because SqlClient
                ' refuses to run a command on a connection that has a pending local transaction.
                da.SelectCommand.Transaction = trs
                da.Fill(dt)
            End Using

            For Each dr As DataRow In dt.Rows
                GalteMex.oCP_TABLAS.INSERT(trs, dr("TABLE_NAME").ToString, numero_version, fecha_version)
            Next

        End If

        GalteMex.oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
    End Sub

End Class
