''' <summary>
''' Brings the database up to version 1233 inside the caller's transaction. Actualizar first creates
''' the LI_VENTAS_FACTURAS_COMPROBANTES_ASOCIADOS table when its catalogue version is below 1233,
''' and then records 1233 as the global version through UPDATE_VERSION. Every step uses trs, so the
''' owner of that transaction decides whether the change is kept.
''' </summary>
Public Class oVERSION1233

#Region "Propiedades comunes a todas las versiones"

    Private Shared numero_version As Integer = 1233
    Private Shared fecha_version As Date = #3/16/2022#
    Private Shared comentarios As String = "Nueva tabla de comprobantes relacionados para Notas de Crédito"

#End Region

#Region "Actualizar"
    Public Shared Sub Actualizar(ByVal trs As SqlClient.SqlTransaction)


        LI_VENTAS_FACTURAS_COMPROBANTES_ASOCIADOS(trs)

        ' The global version is stamped only after the table step returns, so an exception there
        ' means this call never runs.
        GalteMex.oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
    End Sub
#End Region

#Region "Actualización de tablas SQL SERVER"

    Private Shared Sub LI_VENTAS_FACTURAS_COMPROBANTES_ASOCIADOS(ByVal trs As SqlClient.SqlTransaction)
        ' The table is registered at VERSION_CODIGO_FUENTE and its date instead of 1233. Later
        ' checks on this table therefore compare against the running code's version.
        If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "LI_VENTAS_FACTURAS_COMPROBANTES_ASOCIADOS") < numero_version Then
            GalteMex.oLI_VENTAS_FACTURAS_COMPROBANTES_ASOCIADOS.CREATE(trs)
            GalteMex.oCP_TABLAS.INSERT(trs, "LI_VENTAS_FACTURAS_COMPROBANTES_ASOCIADOS", GalteMex.oVERSION.VERSION_CODIGO_FUENTE, GalteMex.oVERSION.CONST_FECHA_VERSION_CODIGO_FUENTE)
        End If
    End Sub

#End Region
End Class
