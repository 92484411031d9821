' Migrates the database to version 15 by repairing existing sales documents and then stamping the
' version, all within the caller's transaction. Two passes work the same way: one query loads
' every all-zero item of a qualifying document joined to its header, and a loop issues an item
' update and a header update for each loaded row. The first pass handles TIPO_COMPROBANTE 1; the
' second handles TIPO_COMPROBANTE 3 and negates the value. Both passes share one DataTable, which
' is emptied between them.
Imports GalteMex
Imports System.Data.SqlClient

Module mVERSION0015

    ''' <summary>
    ''' Repairs sales documents whose header total is nonzero while every item has every amount at
    ''' zero; a document with an item that carries an amount is left as it is. The header total is copied into IMPORTE_GRAVADO and IMPORTE_TOTAL. Type 1 keeps the
    ''' sign; type 3 is written negated.
    ''' </summary>
    Public Sub VERSION0015(ByVal trs As SqlTransaction)

        Dim nVersion As Integer = 15
        Dim dFechaVersion As Date = #12/03/2018#

        'Actualizo las facturas cuyo importe gravado es cero y que no tiene items
        Dim strSelect As String
        Dim dtFacturas As New DataTable

        '*****************************************************************************
        'Aca actualizo los comprobantes de facturas A, B y C
        '*****************************************************************************
        strSelect = "SELECT *, LI_VENTAS_FACTURAS.IMPORTE_TOTAL AS IMPORTE_TOTAL_FACTURA " &
                        "FROM LI_VENTAS_FACTURAS_ITEMS " &
                        "INNER JOIN LI_VENTAS_FACTURAS " &
                        "ON LI_VENTAS_FACTURAS.REGISTRO_CUIT = LI_VENTAS_FACTURAS_ITEMS.REGISTRO_CUIT " &
                        "AND LI_VENTAS_FACTURAS.REGISTRO = LI_VENTAS_FACTURAS_ITEMS.REGISTRO " &
                    "WHERE " &
                            "(SELECT TIPO_COMPROBANTE FROM LI_VENTAS_FACTURAS WHERE REGISTRO_CUIT = LI_VENTAS_FACTURAS_ITEMS.REGISTRO_CUIT AND REGISTRO = LI_VENTAS_FACTURAS_ITEMS.REGISTRO) = " & 1 & " " &
                                "AND LI_VENTAS_FACTURAS_ITEMS.IMPORTE_GRAVADO = 0 " &
                                "AND LI_VENTAS_FACTURAS_ITEMS.IMPORTE_EXENTO = 0 " &
                                "AND LI_VENTAS_FACTURAS_ITEMS.IMPORTE_NO_GRAVADO = 0 " &
                                "AND LI_VENTAS_FACTURAS_ITEMS.IMPORTE_TOTAL = 0 " &
                                "AND LI_VENTAS_FACTURAS.IMPORTE_TOTAL <> 0 " &
                                "AND NOT EXISTS (SELECT * FROM LI_VENTAS_FACTURAS_ITEMS AS OTROS WHERE OTROS.REGISTRO_CUIT = LI_VENTAS_FACTURAS_ITEMS.REGISTRO_CUIT AND OTROS.REGISTRO = LI_VENTAS_FACTURAS_ITEMS.REGISTRO AND (OTROS.IMPORTE_GRAVADO <> 0 OR OTROS.IMPORTE_EXENTO <> 0 OR OTROS.IMPORTE_NO_GRAVADO <> 0 OR OTROS.IMPORTE_TOTAL <> 0))"
        ' SELECT * over the join returns both tables' REGISTRO_CUIT, REGISTRO and amount columns.
        ' Fill gives the repeated names new ones, so the header total is read through the
        ' IMPORTE_TOTAL_FACTURA alias. The bare key names resolve to the item's columns, which
        ' equal the header's because of the join.
        Using da As New SqlClient.SqlDataAdapter(strSelect, trs.Connection)
            ' The adapter's command has to be enlisted in trs; SqlClient refuses to execute a
            ' command on a connection with a pending local transaction otherwise.
            da.SelectCommand.Transaction = trs
            da.Fill(dtFacturas)
        End Using

        'recorro las facturas obtenidas y actualizo
        For i = 0 To dtFacturas.Rows.Count - 1 Step +1
            'Actualizo el item
            Dim strUpdate As String
            ' Repeating the all-zero condition leaves items that already carry an amount
            ' untouched, and this matches nothing for later rows of a document whose zero items
            ' were already filled. It writes to every all-zero item of the document at once, so a
            ' document with two such items gives both the full header total.
            strUpdate = "UPDATE LI_VENTAS_FACTURAS_ITEMS SET IMPORTE_GRAVADO = @IMPORTE, IMPORTE_TOTAL = @IMPORTE WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND REGISTRO = @REGISTRO AND IMPORTE_GRAVADO = 0 AND IMPORTE_EXENTO = 0 AND IMPORTE_NO_GRAVADO = 0 AND IMPORTE_TOTAL = 0"
            Using cmd As New SqlClient.SqlCommand(strUpdate, trs.Connection, trs)
                ' The query requires the header total to be nonzero, so this value is never NULL
                ' and CDec never receives DBNull.
                cmd.Parameters.AddWithValue("@IMPORTE", CDec(dtFacturas.Rows(i)("IMPORTE_TOTAL_FACTURA")))
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", dtFacturas.Rows(i)("REGISTRO_CUIT"))
                cmd.Parameters.AddWithValue("@REGISTRO", dtFacturas.Rows(i)("REGISTRO"))
                cmd.ExecuteNonQuery()
            End Using
            'actualizo la cabecera
            strUpdate = "UPDATE LI_VENTAS_FACTURAS SET IMPORTE_GRAVADO = @IMPORTE, IMPORTE_TOTAL = @IMPORTE WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND REGISTRO = @REGISTRO"
            ' Runs once per loaded row, so a document with several zero items gets the same header
            ' update repeatedly; for type 1 the result is identical each time.
            Using cmd As New SqlClient.SqlCommand(strUpdate, trs.Connection, trs)
                cmd.Parameters.AddWithValue("@IMPORTE", CDec(dtFacturas.Rows(i)("IMPORTE_TOTAL_FACTURA")))
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", dtFacturas.Rows(i)("REGISTRO_CUIT"))
                cmd.Parameters.AddWithValue("@REGISTRO", dtFacturas.Rows(i)("REGISTRO"))
                cmd.ExecuteNonQuery()
            End Using
        Next

        'vacio la tabla
        dtFacturas.Clear()

        '*****************************************************************************
        'Aca actualizo los comprobantes Nota de Credito A, B y C
        '*****************************************************************************
        strSelect = "SELECT *, LI_VENTAS_FACTURAS.IMPORTE_TOTAL AS IMPORTE_TOTAL_FACTURA " &
                        "FROM LI_VENTAS_FACTURAS_ITEMS " &
                        "INNER JOIN LI_VENTAS_FACTURAS " &
                        "ON LI_VENTAS_FACTURAS.REGISTRO_CUIT = LI_VENTAS_FACTURAS_ITEMS.REGISTRO_CUIT " &
                        "AND LI_VENTAS_FACTURAS.REGISTRO = LI_VENTAS_FACTURAS_ITEMS.REGISTRO " &
                    "WHERE " &
                            "(SELECT TIPO_COMPROBANTE FROM LI_VENTAS_FACTURAS WHERE REGISTRO_CUIT = LI_VENTAS_FACTURAS_ITEMS.REGISTRO_CUIT AND REGISTRO = LI_VENTAS_FACTURAS_ITEMS.REGISTRO) = " & 3 & " " &
                                "AND LI_VENTAS_FACTURAS_ITEMS.IMPORTE_GRAVADO = 0 " &
                                "AND LI_VENTAS_FACTURAS_ITEMS.IMPORTE_EXENTO = 0 " &
                                "AND LI_VENTAS_FACTURAS_ITEMS.IMPORTE_NO_GRAVADO = 0 " &
                                "AND LI_VENTAS_FACTURAS_ITEMS.IMPORTE_TOTAL = 0 " &
                                "AND LI_VENTAS_FACTURAS.IMPORTE_TOTAL <> 0 " &
                                "AND NOT EXISTS (SELECT * FROM LI_VENTAS_FACTURAS_ITEMS AS OTROS WHERE OTROS.REGISTRO_CUIT = LI_VENTAS_FACTURAS_ITEMS.REGISTRO_CUIT AND OTROS.REGISTRO = LI_VENTAS_FACTURAS_ITEMS.REGISTRO AND (OTROS.IMPORTE_GRAVADO <> 0 OR OTROS.IMPORTE_EXENTO <> 0 OR OTROS.IMPORTE_NO_GRAVADO <> 0 OR OTROS.IMPORTE_TOTAL <> 0))"
        ' After the Clear, Fill reuses the existing columns and adds only the type 3 rows.
        Using da As New SqlClient.SqlDataAdapter(strSelect, trs.Connection)
            da.SelectCommand.Transaction = trs
            da.Fill(dtFacturas)
        End Using

        'recorro las facturas obtenidas y actualizo
        For i = 0 To dtFacturas.Rows.Count - 1 Step +1
            'Actualizo el item
            Dim strUpdate As String
            ' Negation happens in SQL, applied to the header total read into the DataTable. For
            ' example, a header total of 150 makes both the item and the header -150.
            strUpdate = "UPDATE LI_VENTAS_FACTURAS_ITEMS SET IMPORTE_GRAVADO = -1 * @IMPORTE, IMPORTE_TOTAL = -1 * @IMPORTE WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND REGISTRO = @REGISTRO AND IMPORTE_GRAVADO = 0 AND IMPORTE_EXENTO = 0 AND IMPORTE_NO_GRAVADO = 0 AND IMPORTE_TOTAL = 0"
            Using cmd As New SqlClient.SqlCommand(strUpdate, trs.Connection, trs)
                cmd.Parameters.AddWithValue("@IMPORTE", CDec(dtFacturas.Rows(i)("IMPORTE_TOTAL_FACTURA")))
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", dtFacturas.Rows(i)("REGISTRO_CUIT"))
                cmd.Parameters.AddWithValue("@REGISTRO", dtFacturas.Rows(i)("REGISTRO"))
                cmd.ExecuteNonQuery()
            End Using
            'actualizo la cabecera
            strUpdate = "UPDATE LI_VENTAS_FACTURAS SET IMPORTE_GRAVADO = -1 * @IMPORTE, IMPORTE_TOTAL = -1 * @IMPORTE WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND REGISTRO = @REGISTRO"
            ' @IMPORTE comes from the loaded snapshot, not the current header. Repeating this for
            ' another row of the same document therefore writes -150 again rather than flipping
            ' the value back to 150.
            Using cmd As New SqlClient.SqlCommand(strUpdate, trs.Connection, trs)
                cmd.Parameters.AddWithValue("@IMPORTE", CDec(dtFacturas.Rows(i)("IMPORTE_TOTAL_FACTURA")))
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", dtFacturas.Rows(i)("REGISTRO_CUIT"))
                cmd.Parameters.AddWithValue("@REGISTRO", dtFacturas.Rows(i)("REGISTRO"))
                cmd.ExecuteNonQuery()
            End Using
        Next

        'Aca abajo es donde tenemos que actualizar siempre !! Cada vez que hay una modificación en la BD !!
        oVERSION.UPDATE_VERSION(trs, nVersion, dFechaVersion)

    End Sub

End Module
