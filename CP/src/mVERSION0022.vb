' Upgrade to version 22 that rebuilds LI_VENTAS_FACTURAS_IMPUESTOS and
' LI_COMPRAS_FACTURAS_IMPUESTOS from the perception amounts stored on the invoice headers. Both
' tables are emptied first, so the result does not depend on earlier content and a rerun adds no
' duplicates. Each header then yields up to two rows: RENGLON 2 with TIPO 2 for a nonzero IIBB
' perception, and RENGLON 3 with TIPO 3 for a nonzero municipal perception. All statements share
' the caller's transaction, which ends with the version stamp.
Imports Sylania

Module mVERSION0022

    Public Sub VERSION0022(ByVal trs As SqlClient.SqlTransaction)

        Dim nVersion As Integer
        nVersion = 22

        ' FECHA EMISION 
        Dim dFechaEmision As New Date(2019, 2, 9)

        ' CORRER SQL DEFINITIVO [ NO PARA LIQUIDACION DEFINITIVA ] :::
        Using cmd As New SqlClient.SqlCommand("DELETE FROM LI_VENTAS_FACTURAS_IMPUESTOS", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        Using cmd As New SqlClient.SqlCommand("DELETE FROM LI_COMPRAS_FACTURAS_IMPUESTOS", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        Dim sSQL As String

        ' IMPUESTOS PARA VENTAS ::: 
        ' PERCEPCIONES DE IIBB ::
        sSQL = "
         INSERT INTO LI_VENTAS_FACTURAS_IMPUESTOS 
         (
         REGISTRO_CUIT, 
         REGISTRO, 
         RENGLON, 
         TIPO, 
         DESCRIPCION, 
         TIPO_JURISDICCION_IIBB, 
         JURISDICCION_MUNICIPAL, 
         BASE_IMPONIBLE, 
         ALICUOTA, 
         IMPORTE
         )
         SELECT 
         LI_VENTAS_FACTURAS.REGISTRO_CUIT, 
         LI_VENTAS_FACTURAS.REGISTRO, 
         2, 
         2, 
         'PERCEPCION IIBB', 
         LI_VENTAS_FACTURAS.CODIGO_PROVINCIA, 
         '', 
         LI_VENTAS_FACTURAS.IMPORTE_GRAVADO, 
         3.31, 
         LI_VENTAS_FACTURAS.IMPORTE_PERCEPCION_IIBB 
         FROM LI_VENTAS_FACTURAS 
         WHERE IMPORTE_PERCEPCION_IIBB <> 0"

        ' Sales IIBB rows take the jurisdiction from CODIGO_PROVINCIA, the base from
        ' IMPORTE_GRAVADO and a fixed ALICUOTA of 3.31 that is not derived from the amounts. A
        ' header with gravado 1000 and perception 50 still gets 3.31. NULL perceptions are skipped
        ' because NULL <> 0 is not true.
        Using cmd As New SqlClient.SqlCommand(sSQL, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        ' PERCEPCIONES DE MUNICIPALES ::
        sSQL = "
         INSERT INTO LI_VENTAS_FACTURAS_IMPUESTOS 
         (
         REGISTRO_CUIT, 
         REGISTRO, 
         RENGLON, 
         TIPO, 
         DESCRIPCION, 
         TIPO_JURISDICCION_IIBB, 
         JURISDICCION_MUNICIPAL, 
         BASE_IMPONIBLE, 
         ALICUOTA, 
         IMPORTE
         )
         SELECT 
         LI_VENTAS_FACTURAS.REGISTRO_CUIT, 
         LI_VENTAS_FACTURAS.REGISTRO, 
         3, 
         3, 
         'PERCEPCION MUNICIPAL', 
         NULL,
         '', 
         0, 
         0, 
         LI_VENTAS_FACTURAS.IMPORTE_PERCEPCION_MUNICIPAL 
         FROM LI_VENTAS_FACTURAS 
         WHERE IMPORTE_PERCEPCION_MUNICIPAL <> 0"

        ' Sales municipal rows carry a NULL IIBB jurisdiction, an empty municipal jurisdiction and
        ' zero base and rate, keeping only the perception amount.
        Using cmd As New SqlClient.SqlCommand(sSQL, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        ' IMPUESTOS PARA COMPRAS ::: 
        ' PERCEPCIONES DE IIBB ::
        sSQL = "
         INSERT INTO LI_COMPRAS_FACTURAS_IMPUESTOS 
         (
         REGISTRO_CUIT, 
         REGISTRO, 
         RENGLON, 
         TIPO, 
         DESCRIPCION, 
         TIPO_JURISDICCION_IIBB, 
         JURISDICCION_MUNICIPAL, 
         BASE_IMPONIBLE, 
         ALICUOTA, 
         IMPORTE
         )
         SELECT 
         LI_COMPRAS_FACTURAS.REGISTRO_CUIT, 
         LI_COMPRAS_FACTURAS.REGISTRO, 
         2, 
         2, 
         'PERCEPCION IIBB', 
         LI_COMPRAS_FACTURAS.CODIGO_JURISDICCION, 
         '', 
         LI_COMPRAS_FACTURAS.IMPORTE_GRAVADO, 
         3.31, 
         LI_COMPRAS_FACTURAS.IMPORTE_PERCEPCION_IIBB 
         FROM LI_COMPRAS_FACTURAS 
         WHERE IMPORTE_PERCEPCION_IIBB <> 0"

        ' Purchase IIBB rows mirror the sales ones but read the jurisdiction from
        ' CODIGO_JURISDICCION.
        Using cmd As New SqlClient.SqlCommand(sSQL, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        ' PERCEPCIONES DE MUNICIPALES ::
        sSQL = "
         INSERT INTO LI_COMPRAS_FACTURAS_IMPUESTOS 
         (
         REGISTRO_CUIT, 
         REGISTRO, 
         RENGLON, 
         TIPO, 
         DESCRIPCION, 
         TIPO_JURISDICCION_IIBB, 
         JURISDICCION_MUNICIPAL, 
         BASE_IMPONIBLE, 
         ALICUOTA, 
         IMPORTE
         )
         SELECT 
         LI_COMPRAS_FACTURAS.REGISTRO_CUIT, 
         LI_COMPRAS_FACTURAS.REGISTRO, 
         3, 
         3, 
         'PERCEPCION MUNICIPAL', 
         NULL, 
         '', 
         LI_COMPRAS_FACTURAS.IMPORTE_GRAVADO, 
         0, 
         LI_COMPRAS_FACTURAS.IMPORTE_PERCEPCION_MUNICIPAL 
         FROM LI_COMPRAS_FACTURAS 
         WHERE IMPORTE_PERCEPCION_MUNICIPAL <> 0"

        ' Unlike the sales case, purchase municipal rows keep IMPORTE_GRAVADO as the base while
        ' the rate stays 0.
        Using cmd As New SqlClient.SqlCommand(sSQL, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        ' IDENTIFICAR VERSION ACTUALIZADA ::
        GalteMex.oVERSION.UPDATE_VERSION(trs, nVersion, dFechaEmision)

    End Sub

End Module
