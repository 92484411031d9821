''' <summary>
''' Upgrade to version 16 that makes every amount column negative on sales invoices, and then on
''' their items, whose comprobante type has a negative SIGNO in LI_TIPOS_COMPROBANTE. Both updates
''' run in the caller's transaction, and the version is recorded at the end. Items find their type
''' through the header they belong to, matched on REGISTRO_CUIT and REGISTRO.
''' </summary>
Module mVERSION0016

    Public Sub VERSION0016(ByVal trs As SqlClient.SqlTransaction)

        Dim nVersion As Integer
        nVersion = 16

        ' FECHA EMISION 
        Dim dFechaEmision As New Date(2018, 12, 4)

        ' variables aux. 
        Dim dt As New DataTable

        ' PASAR A NEGATIVO CABECERAS ::: 
        Dim sSQL As String = "UPDATE LI_VENTAS_FACTURAS SET 
                              IMPORTE_GRAVADO = -ABS(IMPORTE_GRAVADO), 
                              IMPORTE_EXENTO = -ABS(IMPORTE_EXENTO),
                              IMPORTE_NO_GRAVADO = -ABS(IMPORTE_NO_GRAVADO),
                              IMPORTE_IVA = -ABS(IMPORTE_IVA),
                              IMPORTE_PERCEPCION_IVA_NO_CATEGORIZADO = -ABS(IMPORTE_PERCEPCION_IVA_NO_CATEGORIZADO),
                              IMPORTE_PERCEPCION_IVA = -ABS(IMPORTE_PERCEPCION_IVA),
                              IMPORTE_PERCEPCION_IIBB = -ABS(IMPORTE_PERCEPCION_IIBB),
                              IMPORTE_PERCEPCION_MUNICIPAL = -ABS(IMPORTE_PERCEPCION_MUNICIPAL),
                              IMPORTE_PERCEPCION_NACIONAL = -ABS(IMPORTE_PERCEPCION_NACIONAL),
                              IMPORTE_IMPUESTOS_INTERNOS = -ABS(IMPORTE_IMPUESTOS_INTERNOS),
                              IMPORTE_OTROS_TRIBUTOS = -ABS(IMPORTE_OTROS_TRIBUTOS),
                              IMPORTE_TOTAL = -ABS(IMPORTE_TOTAL) 
                              FROM LI_VENTAS_FACTURAS
                              INNER JOIN LI_TIPOS_COMPROBANTE ON LI_TIPOS_COMPROBANTE.TIPO = LI_VENTAS_FACTURAS.TIPO_COMPROBANTE 
                              WHERE (SELECT SIGNO FROM LI_TIPOS_COMPROBANTE WHERE TIPO = LI_VENTAS_FACTURAS.TIPO_COMPROBANTE) < 0"

        ' -ABS makes the change repeatable: 250 and -250 both end as -250, zero stays zero and
        ' NULL stays NULL. The scalar subquery in WHERE raises an error if a TIPO appears more
        ' than once in LI_TIPOS_COMPROBANTE. The inner join leaves out invoices whose type is
        ' missing.
        Using cmd As New SqlClient.SqlCommand(sSQL, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        ' PASAR A NEGATIVO ITEMS ::: 
        sSQL = "UPDATE LI_VENTAS_FACTURAS_ITEMS SET 
                              LI_VENTAS_FACTURAS_ITEMS.IMPORTE_GRAVADO = -ABS(LI_VENTAS_FACTURAS_ITEMS.IMPORTE_GRAVADO), 
                              LI_VENTAS_FACTURAS_ITEMS.IMPORTE_EXENTO = -ABS(LI_VENTAS_FACTURAS_ITEMS.IMPORTE_EXENTO),
                              LI_VENTAS_FACTURAS_ITEMS.IMPORTE_NO_GRAVADO = -ABS(LI_VENTAS_FACTURAS_ITEMS.IMPORTE_NO_GRAVADO),
                              LI_VENTAS_FACTURAS_ITEMS.IMPORTE_IVA = -ABS(LI_VENTAS_FACTURAS_ITEMS.IMPORTE_IVA),
                              LI_VENTAS_FACTURAS_ITEMS.IMPORTE_TOTAL = -ABS(LI_VENTAS_FACTURAS_ITEMS.IMPORTE_TOTAL) 
                              FROM LI_VENTAS_FACTURAS_ITEMS 
                              INNER JOIN LI_VENTAS_FACTURAS ON LI_VENTAS_FACTURAS.REGISTRO_CUIT = LI_VENTAS_FACTURAS_ITEMS.REGISTRO_CUIT AND LI_VENTAS_FACTURAS.REGISTRO = LI_VENTAS_FACTURAS_ITEMS.REGISTRO 
                              INNER JOIN LI_TIPOS_COMPROBANTE ON LI_TIPOS_COMPROBANTE.TIPO = LI_VENTAS_FACTURAS.TIPO_COMPROBANTE 
                              WHERE (SELECT SIGNO FROM LI_TIPOS_COMPROBANTE WHERE TIPO = LI_VENTAS_FACTURAS.TIPO_COMPROBANTE) < 0"

        ' Items take their sign from the header's comprobante type, not from the header amounts,
        ' so this update does not rely on the headers having been negated just before.
        Using cmd As New SqlClient.SqlCommand(sSQL, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        ' IDENTIFICAR VERSION ACTUALIZADA ::
        GalteMex.oVERSION.UPDATE_VERSION(trs, nVersion, dFechaEmision)

    End Sub

End Module
