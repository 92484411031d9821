''' <summary>
''' Replaces leftover NULLs in the five import-preference columns of TABLA_CUITS with defaults, then
''' records 1241 as the database version.
''' </summary>
Public Class oVERSION1241

#Region "Propiedades comunes a todas las versiones"

    Private Shared numero_version As Integer = 1241
    Private Shared fecha_version As Date = #5/16/2023#
    Private Shared comentarios As String = ""

#End Region

#Region "Actualizar"
    Public Shared Sub Actualizar(ByVal trs As SqlClient.SqlTransaction)

        TABLA_CUITS(trs)

        GalteMex.oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
    End Sub
#End Region

#Region "Actualización de tablas SQL SERVER"

    Private Shared Sub TABLA_CUITS(ByVal trs As SqlClient.SqlTransaction)
        If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "TABLA_CUITS") < numero_version Then

            ' Each UPDATE touches only rows still NULL, so preferences already set are kept. A row
            ' holding 2 in LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_VENTA_TRIBUTOS stays 2, while a
            ' NULL one becomes 0. These are the five columns oVERSION1234 adds to TABLA_CUITS,
            ' with the same defaults: 0 for flags and counters and '' for the concept code.
            Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("UPDATE TABLA_CUITS SET LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_VENTA_DATOS_HISTORICOS_HISTORICOS = 0 WHERE LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_VENTA_DATOS_HISTORICOS_HISTORICOS IS NULL", trs.Connection, trs)
                cmd.ExecuteScalar()
            End Using

            Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("UPDATE TABLA_CUITS SET LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_VENTA_TRIBUTOS = 0 WHERE LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_VENTA_TRIBUTOS IS NULL", trs.Connection, trs)
                cmd.ExecuteScalar()
            End Using
            Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("UPDATE TABLA_CUITS SET LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_COMPRA_DATOS_HISTORICOS = 0 WHERE LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_COMPRA_DATOS_HISTORICOS IS NULL", trs.Connection, trs)
                cmd.ExecuteScalar()
            End Using
            Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("UPDATE TABLA_CUITS SET LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_COMPRA_CODIGO_CONCEPTO = '' WHERE LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_COMPRA_CODIGO_CONCEPTO IS NULL", trs.Connection, trs)
                cmd.ExecuteScalar()
            End Using
            Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("UPDATE TABLA_CUITS SET LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_COMPRA_TRIBUTOS = 0 WHERE LI_PREFERENCIAS_IMPORTAR_COMPROBANTES_COMPRA_TRIBUTOS IS NULL", trs.Connection, trs)
                cmd.ExecuteScalar()
            End Using

            ' Gated like the other steps, so the backfill runs once: afterwards the stored version
            ' for TABLA_CUITS is 1241 and a rerun skips it.
            GalteMex.oCP_TABLAS.UPDATE(trs, "TABLA_CUITS", numero_version, fecha_version)
        End If
    End Sub

#Region "Código estático para actualizaciones"

#End Region
#End Region
End Class
