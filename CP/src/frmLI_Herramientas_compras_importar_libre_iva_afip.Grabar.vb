' Saves the imported purchase vouchers in the grid as purchase invoices, using one database
' transaction for the whole batch. GRABAR walks the grid and finds each row in ds.IMPORTADO by its
' RENGLON. It skips rows flagged X_ERRORR, builds a fresh DataSetLI_COMPRAS_FACTURAS for each
' remaining voucher and passes it to oLI_COMPRAS_FACTURAS.INSERT. A duplicate voucher, a totals
' mismatch or an exception rolls back everything, including vouchers already inserted earlier in
' the loop, and leaves ds.IMPORTADO as it was. Only after the commit are the saved rows removed
' from ds.IMPORTADO, so rows flagged as errors stay for the user to see.
Imports GalteMex
Imports Melrilia_Logger
Imports GalteMex.Module1
Imports GalteMex.mGeneral
Imports GalteMex.LI_Module1
Imports Melrilia_Encripta.Modulo

Imports Fenix_Mensajes_Pantalla.Module1
imports  Melrilia_HARDKey.Module1


Partial Public Class frmLI_Herramientas_compras_importar_libre_iva_afip
    Inherits System.Windows.Forms.Form

#Region "FUNCIONES PRIVADAS"

    ''' <summary>
    ''' Works in two phases. It validates and inserts every non-error voucher inside one
    ''' transaction, and then, only if that commits, prunes the saved rows from ds.IMPORTADO. Every
    ''' early Exit Sub ends inside the Using block, before the pruning loop, so a failed save keeps
    ''' the in-memory rows intact and the user can retry.
    ''' </summary>
    Private Sub GRABAR()
        ' Holds the rows selected for removal after the commit; it is filled only once the
        ' transaction has succeeded.
        Dim rowsIMPORTADO As DataRow()

        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            ' One transaction spans the whole grid. A rollback at any point also undoes invoices
            ' inserted in earlier iterations, so the import is all-or-nothing.
            Dim transaccion As SqlClient.SqlTransaction
            cn.Open()
            transaccion = cn.BeginTransaction()
            Try


                ' Iterates the visible grid rather than the dataset, so vouchers are saved in grid
                ' order. The grid cell dgcRenglon is the link back to the typed row.
                For I As Integer = 0 To dg.Rows.Count - 1
                    ' Per-voucher accumulators are reset on each iteration. IMPORTE_TOTAL_ITEMS
                    ' and IMPORTE_TOTAL_ITEMS_CONTROL are summed two ways for the self-check. The
                    ' two IVA totals become the header IVA amounts passed to INSERT in the
                    ' itemised branch.
                    Dim IMPORTE_TOTAL_ITEMS As Decimal = 0
                    Dim IMPORTE_TOTAL_ITEMS_CONTROL As Decimal = 0
                    Dim IMPORTE_TOTAL_IVA As Decimal = 0
                    Dim IMPORTE_TOTAL_IVA_COMPUTABLE As Decimal = 0

                    Dim RENGLON As Integer = dg.Rows(I).Cells(dgcRenglon.Name).Value

                    Dim myRowIMPORTADO As DataSetLI_Herramientas_compras_importar_libro_iva.IMPORTADORow
                    ' FindByRENGLON looks the row up by the table's key. If the grid holds a
                    ' RENGLON missing from ds.IMPORTADO it returns Nothing, the next line raises,
                    ' and the Catch rolls back the batch.
                    myRowIMPORTADO = ds.IMPORTADO.FindByRENGLON(RENGLON)

                    ' Rows already marked as errors during the import are neither saved nor
                    ' removed afterwards, so they remain listed after a successful save.
                    If myRowIMPORTADO.X_ERRORR = True Then
                        Continue For
                    End If
                    ' First duplicate check, run before any items are built. It passes the open
                    ' transaction, so a voucher repeated within the same batch is also caught once
                    ' its first copy has been inserted. On a hit the whole batch is rolled back.
                    If oLI_COMPRAS_FACTURAS.EXISTE(transaccion, LI_ANIO_ACTIVADO, myRowIMPORTADO.X_TIPO_COMPROBANTE, myRowIMPORTADO.X_TIPO_DOCUMENTO, myRowIMPORTADO.NUMERO_DOCUMENTO, myRowIMPORTADO.PUNTO_VENTA, myRowIMPORTADO.NUMERO) = True Then
                        mostrarerror("Se halló una situación inesperada encontrandose un comprobante que se intentaba grabar.", "HERRAMIENTAS > COMPRAS > IMPORTAR MIS COMPROBANTES DE COMPRA DE AFIP", "", Nothing)

                        transaccion.Rollback()
                        Exit Sub
                    End If


                    ' The letter and the sign of the voucher type are looked up once and passed to
                    ' INSERT in both branches below.
                    Dim TIPO_COMPROBANTE As String = oLI_TIPOS_COMPROBANTE.SELECT_LETRA(myRowIMPORTADO.X_TIPO_COMPROBANTE)
                    Dim SIGNO_TIPO_COMPROBANTE As Integer = oLI_TIPOS_COMPROBANTE.SELECT_SIGNO(myRowIMPORTADO.X_TIPO_COMPROBANTE)

                    ' A new dataset per voucher keeps items and taxes from leaking between
                    ' invoices. Its tables start empty, which the RENGLON numbering below relies
                    ' on.
                    Dim dsFACTURA As New DataSetLI_COMPRAS_FACTURAS
                    ' Voucher types that itemise IVA get one item per nonzero rate bucket plus
                    ' exempt and non-taxed items. The other types (see Else) get a single lump
                    ' item.
                    If oLI_TIPOS_COMPROBANTE.SELECT_DISCRIMINA_IVA(myRowIMPORTADO.X_TIPO_COMPROBANTE) Then
                        ' ITEMS EN CASO DE IVA DISCRIMINADO
                        If myRowIMPORTADO.IMPORTE_NETO_0000 <> 0 Then
                            Dim ROW_ITEMS As DataSetLI_COMPRAS_FACTURAS.COMPRAS_FACTURAS_ITEMSRow
                            ROW_ITEMS = dsFACTURA.COMPRAS_FACTURAS_ITEMS.NewCOMPRAS_FACTURAS_ITEMSRow

                            ' Item numbers are 1-based and follow the fixed bucket order 0, 2.5,
                            ' 5, 10.5, 21, 27, exempt, non-taxed, skipping zero buckets. For
                            ' example, a voucher with only 21% and exempt amounts gets items 1 and
                            ' 2.
                            ROW_ITEMS.RENGLON = dsFACTURA.COMPRAS_FACTURAS_ITEMS.Count + 1
                            ROW_ITEMS.CODIGO = myRowIMPORTADO.X_CODIGO_CONCEPTO
                            ROW_ITEMS.DESCRIPCION = oLI_TABLA_CONCEPTOS.SELECT_DESCRIPCION(myRowIMPORTADO.X_CODIGO_CONCEPTO)
                            ' The 0% bucket carries no IVA, so its total equals the net. It adds
                            ' nothing to the IVA accumulators, which is why those two sums are not
                            ' updated in this block.
                            ROW_ITEMS.TIPO_PORCENTAJE_IVA = mLI_TIPOS.LI_TiposPorcentajeIVAENUM.P0000
                            ROW_ITEMS.PORCENTAJE_IVA = 0
                            ROW_ITEMS.IMPORTE_GRAVADO = myRowIMPORTADO.IMPORTE_NETO_0000
                            ROW_ITEMS.IMPORTE_EXENTO = 0
                            ROW_ITEMS.IMPORTE_NO_GRAVADO = 0
                            ROW_ITEMS.IMPORTE_IVA = 0
                            ROW_ITEMS.IMPORTE_IVA_COMPUTABLE = 0
                            ROW_ITEMS.IMPORTE_TOTAL = myRowIMPORTADO.IMPORTE_NETO_0000
                            ROW_ITEMS.TIPO_CREDITO_FISCAL_IVA = oLI_TABLA_CONCEPTOS.SELECT_TIPO_CREDITO_FISCAL_IVA(myRowIMPORTADO.X_CODIGO_CONCEPTO)

                            dsFACTURA.COMPRAS_FACTURAS_ITEMS.AddCOMPRAS_FACTURAS_ITEMSRow(ROW_ITEMS)

                            ' The control sum rebuilds the item from its parts (gravado + exento +
                            ' no gravado + IVA). IMPORTE_TOTAL_ITEMS adds the stored total, and
                            ' the two are compared after all buckets are processed.
                            IMPORTE_TOTAL_ITEMS_CONTROL += ROW_ITEMS.IMPORTE_GRAVADO + ROW_ITEMS.IMPORTE_EXENTO + ROW_ITEMS.IMPORTE_NO_GRAVADO + ROW_ITEMS.IMPORTE_IVA
                            IMPORTE_TOTAL_ITEMS += ROW_ITEMS.IMPORTE_TOTAL
                        End If
                        If myRowIMPORTADO.IMPORTE_NETO_0250 <> 0 Then
                            Dim ROW_ITEMS As DataSetLI_COMPRAS_FACTURAS.COMPRAS_FACTURAS_ITEMSRow
                            ROW_ITEMS = dsFACTURA.COMPRAS_FACTURAS_ITEMS.NewCOMPRAS_FACTURAS_ITEMSRow

                            ROW_ITEMS.RENGLON = dsFACTURA.COMPRAS_FACTURAS_ITEMS.Count + 1
                            ROW_ITEMS.CODIGO = myRowIMPORTADO.X_CODIGO_CONCEPTO
                            ROW_ITEMS.DESCRIPCION = oLI_TABLA_CONCEPTOS.SELECT_DESCRIPCION(myRowIMPORTADO.X_CODIGO_CONCEPTO)
                            ROW_ITEMS.TIPO_PORCENTAJE_IVA = mLI_TIPOS.LI_TiposPorcentajeIVAENUM.P0250
                            ' The rate stored on the item is read from the rate table, while the
                            ' IVA amount below is computed from the fixed 2.5 factor.
                            ROW_ITEMS.PORCENTAJE_IVA = oLI_TIPOS_PORCENTAJE_IVA.SELECT_PORCENTAJE(mLI_TIPOS.LI_TiposPorcentajeIVAENUM.P0250)
                            ROW_ITEMS.IMPORTE_GRAVADO = myRowIMPORTADO.IMPORTE_NETO_0250
                            ROW_ITEMS.IMPORTE_EXENTO = 0
                            ROW_ITEMS.IMPORTE_NO_GRAVADO = 0
                            ' Example: a net of 1000 gives 1000 × 2.5 / 100 = 25 of IVA.
                            ROW_ITEMS.IMPORTE_IVA = myRowIMPORTADO.IMPORTE_NETO_0250 * 2.5D / 100

                            ' Whether IVA counts as computable depends on a flag of the activated
                            ' year and month, not on the voucher date. When the flag is set,
                            ' IMPORTE_IVA keeps its full value but the computable part is 0.
                            If oLI_PERIODOS.SELECT_NO_CALCULAR_IVA_COMPUTABLE(LI_ANIO_ACTIVADO, LI_MES_ACTIVADO) = False Then
                                ROW_ITEMS.IMPORTE_IVA_COMPUTABLE = myRowIMPORTADO.IMPORTE_NETO_0250 * 2.5D / 100
                            Else
                                ROW_ITEMS.IMPORTE_IVA_COMPUTABLE = 0
                            End If

                            ' Continuing the example: 1000 + 25 = 1025 as the item total, which
                            ' matches the control sum built from the parts.
                            ROW_ITEMS.IMPORTE_TOTAL = myRowIMPORTADO.IMPORTE_NETO_0250 + (myRowIMPORTADO.IMPORTE_NETO_0250 * 2.5D / 100)
                            ROW_ITEMS.TIPO_CREDITO_FISCAL_IVA = oLI_TABLA_CONCEPTOS.SELECT_TIPO_CREDITO_FISCAL_IVA(myRowIMPORTADO.X_CODIGO_CONCEPTO)
                            dsFACTURA.COMPRAS_FACTURAS_ITEMS.AddCOMPRAS_FACTURAS_ITEMSRow(ROW_ITEMS)

                            IMPORTE_TOTAL_ITEMS_CONTROL += ROW_ITEMS.IMPORTE_GRAVADO + ROW_ITEMS.IMPORTE_EXENTO + ROW_ITEMS.IMPORTE_NO_GRAVADO + ROW_ITEMS.IMPORTE_IVA
                            IMPORTE_TOTAL_ITEMS += ROW_ITEMS.IMPORTE_TOTAL
                            IMPORTE_TOTAL_IVA += ROW_ITEMS.IMPORTE_IVA
                            IMPORTE_TOTAL_IVA_COMPUTABLE += ROW_ITEMS.IMPORTE_IVA_COMPUTABLE
                        End If
                        If myRowIMPORTADO.IMPORTE_NETO_0500 <> 0 Then
                            Dim ROW_ITEMS As DataSetLI_COMPRAS_FACTURAS.COMPRAS_FACTURAS_ITEMSRow
                            ROW_ITEMS = dsFACTURA.COMPRAS_FACTURAS_ITEMS.NewCOMPRAS_FACTURAS_ITEMSRow

                            ROW_ITEMS.RENGLON = dsFACTURA.COMPRAS_FACTURAS_ITEMS.Count + 1
                            ROW_ITEMS.CODIGO = myRowIMPORTADO.X_CODIGO_CONCEPTO
                            ROW_ITEMS.DESCRIPCION = oLI_TABLA_CONCEPTOS.SELECT_DESCRIPCION(myRowIMPORTADO.X_CODIGO_CONCEPTO)
                            ROW_ITEMS.TIPO_PORCENTAJE_IVA = mLI_TIPOS.LI_TiposPorcentajeIVAENUM.P0500
                            ROW_ITEMS.PORCENTAJE_IVA = oLI_TIPOS_PORCENTAJE_IVA.SELECT_PORCENTAJE(mLI_TIPOS.LI_TiposPorcentajeIVAENUM.P0500)
                            ROW_ITEMS.IMPORTE_GRAVADO = myRowIMPORTADO.IMPORTE_NETO_0500
                            ROW_ITEMS.IMPORTE_EXENTO = 0
                            ROW_ITEMS.IMPORTE_NO_GRAVADO = 0
                            ' Example: a net of 200 gives 200 × 5 / 100 = 10 of IVA and an item
                            ' total of 210.
                            ROW_ITEMS.IMPORTE_IVA = myRowIMPORTADO.IMPORTE_NETO_0500 * 5 / 100

                            If oLI_PERIODOS.SELECT_NO_CALCULAR_IVA_COMPUTABLE(LI_ANIO_ACTIVADO, LI_MES_ACTIVADO) = False Then
                                ROW_ITEMS.IMPORTE_IVA_COMPUTABLE = myRowIMPORTADO.IMPORTE_NETO_0500 * 5 / 100
                            Else
                                ROW_ITEMS.IMPORTE_IVA_COMPUTABLE = 0
                            End If

                            ROW_ITEMS.IMPORTE_TOTAL = myRowIMPORTADO.IMPORTE_NETO_0500 + (myRowIMPORTADO.IMPORTE_NETO_0500 * 5 / 100)
                            ROW_ITEMS.TIPO_CREDITO_FISCAL_IVA = oLI_TABLA_CONCEPTOS.SELECT_TIPO_CREDITO_FISCAL_IVA(myRowIMPORTADO.X_CODIGO_CONCEPTO)
                            dsFACTURA.COMPRAS_FACTURAS_ITEMS.AddCOMPRAS_FACTURAS_ITEMSRow(ROW_ITEMS)

                            IMPORTE_TOTAL_ITEMS_CONTROL += ROW_ITEMS.IMPORTE_GRAVADO + ROW_ITEMS.IMPORTE_EXENTO + ROW_ITEMS.IMPORTE_NO_GRAVADO + ROW_ITEMS.IMPORTE_IVA
                            IMPORTE_TOTAL_ITEMS += ROW_ITEMS.IMPORTE_TOTAL
                            IMPORTE_TOTAL_IVA += ROW_ITEMS.IMPORTE_IVA
                            IMPORTE_TOTAL_IVA_COMPUTABLE += ROW_ITEMS.IMPORTE_IVA_COMPUTABLE
                        End If
                        If myRowIMPORTADO.IMPORTE_NETO_1050 <> 0 Then
                            Dim ROW_ITEMS As DataSetLI_COMPRAS_FACTURAS.COMPRAS_FACTURAS_ITEMSRow
                            ROW_ITEMS = dsFACTURA.COMPRAS_FACTURAS_ITEMS.NewCOMPRAS_FACTURAS_ITEMSRow

                            ROW_ITEMS.RENGLON = dsFACTURA.COMPRAS_FACTURAS_ITEMS.Count + 1
                            ROW_ITEMS.CODIGO = myRowIMPORTADO.X_CODIGO_CONCEPTO
                            ROW_ITEMS.DESCRIPCION = oLI_TABLA_CONCEPTOS.SELECT_DESCRIPCION(myRowIMPORTADO.X_CODIGO_CONCEPTO)
                            ROW_ITEMS.TIPO_PORCENTAJE_IVA = mLI_TIPOS.LI_TiposPorcentajeIVAENUM.P1050
                            ROW_ITEMS.PORCENTAJE_IVA = oLI_TIPOS_PORCENTAJE_IVA.SELECT_PORCENTAJE(mLI_TIPOS.LI_TiposPorcentajeIVAENUM.P1050)
                            ROW_ITEMS.IMPORTE_GRAVADO = myRowIMPORTADO.IMPORTE_NETO_1050
                            ROW_ITEMS.IMPORTE_EXENTO = 0
                            ROW_ITEMS.IMPORTE_NO_GRAVADO = 0
                            ' Example: a net of 1000 gives 105 of IVA and an item total of 1105.
                            ROW_ITEMS.IMPORTE_IVA = myRowIMPORTADO.IMPORTE_NETO_1050 * 10.5D / 100
                            If oLI_PERIODOS.SELECT_NO_CALCULAR_IVA_COMPUTABLE(LI_ANIO_ACTIVADO, LI_MES_ACTIVADO) = False Then
                                ROW_ITEMS.IMPORTE_IVA_COMPUTABLE = myRowIMPORTADO.IMPORTE_NETO_1050 * 10.5D / 100
                            Else
                                ROW_ITEMS.IMPORTE_IVA_COMPUTABLE = 0
                            End If
                            ROW_ITEMS.IMPORTE_TOTAL = myRowIMPORTADO.IMPORTE_NETO_1050 + (myRowIMPORTADO.IMPORTE_NETO_1050 * 10.5D / 100)
                            ROW_ITEMS.TIPO_CREDITO_FISCAL_IVA = oLI_TABLA_CONCEPTOS.SELECT_TIPO_CREDITO_FISCAL_IVA(myRowIMPORTADO.X_CODIGO_CONCEPTO)
                            dsFACTURA.COMPRAS_FACTURAS_ITEMS.AddCOMPRAS_FACTURAS_ITEMSRow(ROW_ITEMS)

                            IMPORTE_TOTAL_ITEMS_CONTROL += ROW_ITEMS.IMPORTE_GRAVADO + ROW_ITEMS.IMPORTE_EXENTO + ROW_ITEMS.IMPORTE_NO_GRAVADO + ROW_ITEMS.IMPORTE_IVA
                            IMPORTE_TOTAL_ITEMS += ROW_ITEMS.IMPORTE_TOTAL
                            IMPORTE_TOTAL_IVA += ROW_ITEMS.IMPORTE_IVA
                            IMPORTE_TOTAL_IVA_COMPUTABLE += ROW_ITEMS.IMPORTE_IVA_COMPUTABLE
                        End If
                        If myRowIMPORTADO.IMPORTE_NETO_2100 <> 0 Then
                            Dim ROW_ITEMS As DataSetLI_COMPRAS_FACTURAS.COMPRAS_FACTURAS_ITEMSRow
                            ROW_ITEMS = dsFACTURA.COMPRAS_FACTURAS_ITEMS.NewCOMPRAS_FACTURAS_ITEMSRow

                            ROW_ITEMS.RENGLON = dsFACTURA.COMPRAS_FACTURAS_ITEMS.Count + 1
                            ROW_ITEMS.CODIGO = myRowIMPORTADO.X_CODIGO_CONCEPTO
                            ROW_ITEMS.DESCRIPCION = oLI_TABLA_CONCEPTOS.SELECT_DESCRIPCION(myRowIMPORTADO.X_CODIGO_CONCEPTO)
                            ROW_ITEMS.TIPO_PORCENTAJE_IVA = mLI_TIPOS.LI_TiposPorcentajeIVAENUM.P2100
                            ROW_ITEMS.PORCENTAJE_IVA = oLI_TIPOS_PORCENTAJE_IVA.SELECT_PORCENTAJE(mLI_TIPOS.LI_TiposPorcentajeIVAENUM.P2100)
                            ROW_ITEMS.IMPORTE_GRAVADO = myRowIMPORTADO.IMPORTE_NETO_2100
                            ROW_ITEMS.IMPORTE_EXENTO = 0
                            ROW_ITEMS.IMPORTE_NO_GRAVADO = 0
                            ' Example: a net of 1000 gives 210 of IVA and an item total of 1210.
                            ' These two amounts are what the header checks further down compare
                            ' against.
                            ROW_ITEMS.IMPORTE_IVA = myRowIMPORTADO.IMPORTE_NETO_2100 * 21 / 100
                            If oLI_PERIODOS.SELECT_NO_CALCULAR_IVA_COMPUTABLE(LI_ANIO_ACTIVADO, LI_MES_ACTIVADO) = False Then
                                ROW_ITEMS.IMPORTE_IVA_COMPUTABLE = myRowIMPORTADO.IMPORTE_NETO_2100 * 21 / 100
                            Else
                                ROW_ITEMS.IMPORTE_IVA_COMPUTABLE = 0
                            End If

                            ROW_ITEMS.IMPORTE_TOTAL = myRowIMPORTADO.IMPORTE_NETO_2100 + (myRowIMPORTADO.IMPORTE_NETO_2100 * 21 / 100)
                            ROW_ITEMS.TIPO_CREDITO_FISCAL_IVA = oLI_TABLA_CONCEPTOS.SELECT_TIPO_CREDITO_FISCAL_IVA(myRowIMPORTADO.X_CODIGO_CONCEPTO)
                            dsFACTURA.COMPRAS_FACTURAS_ITEMS.AddCOMPRAS_FACTURAS_ITEMSRow(ROW_ITEMS)

                            IMPORTE_TOTAL_ITEMS_CONTROL += ROW_ITEMS.IMPORTE_GRAVADO + ROW_ITEMS.IMPORTE_EXENTO + ROW_ITEMS.IMPORTE_NO_GRAVADO + ROW_ITEMS.IMPORTE_IVA
                            IMPORTE_TOTAL_ITEMS += ROW_ITEMS.IMPORTE_TOTAL
                            IMPORTE_TOTAL_IVA += ROW_ITEMS.IMPORTE_IVA
                            IMPORTE_TOTAL_IVA_COMPUTABLE += ROW_ITEMS.IMPORTE_IVA_COMPUTABLE
                        End If
                        If myRowIMPORTADO.IMPORTE_NETO_2700 <> 0 Then
                            Dim ROW_ITEMS As DataSetLI_COMPRAS_FACTURAS.COMPRAS_FACTURAS_ITEMSRow
                            ROW_ITEMS = dsFACTURA.COMPRAS_FACTURAS_ITEMS.NewCOMPRAS_FACTURAS_ITEMSRow

                            ROW_ITEMS.RENGLON = dsFACTURA.COMPRAS_FACTURAS_ITEMS.Count + 1
                            ROW_ITEMS.CODIGO = myRowIMPORTADO.X_CODIGO_CONCEPTO
                            ROW_ITEMS.DESCRIPCION = oLI_TABLA_CONCEPTOS.SELECT_DESCRIPCION(myRowIMPORTADO.X_CODIGO_CONCEPTO)
                            ROW_ITEMS.TIPO_PORCENTAJE_IVA = mLI_TIPOS.LI_TiposPorcentajeIVAENUM.P2700
                            ROW_ITEMS.PORCENTAJE_IVA = oLI_TIPOS_PORCENTAJE_IVA.SELECT_PORCENTAJE(mLI_TIPOS.LI_TiposPorcentajeIVAENUM.P2700)
                            ROW_ITEMS.IMPORTE_GRAVADO = myRowIMPORTADO.IMPORTE_NETO_2700
                            ROW_ITEMS.IMPORTE_EXENTO = 0
                            ROW_ITEMS.IMPORTE_NO_GRAVADO = 0
                            ' Example: a net of 1000 gives 270 of IVA and an item total of 1270.
                            ROW_ITEMS.IMPORTE_IVA = myRowIMPORTADO.IMPORTE_NETO_2700 * 27 / 100
                            If oLI_PERIODOS.SELECT_NO_CALCULAR_IVA_COMPUTABLE(LI_ANIO_ACTIVADO, LI_MES_ACTIVADO) = False Then
                                ROW_ITEMS.IMPORTE_IVA_COMPUTABLE = myRowIMPORTADO.IMPORTE_NETO_2700 * 27 / 100
                            Else
                                ROW_ITEMS.IMPORTE_IVA_COMPUTABLE = 0
                            End If
                            ROW_ITEMS.IMPORTE_TOTAL = myRowIMPORTADO.IMPORTE_NETO_2700 + (myRowIMPORTADO.IMPORTE_NETO_2700 * 27 / 100)
                            ROW_ITEMS.TIPO_CREDITO_FISCAL_IVA = oLI_TABLA_CONCEPTOS.SELECT_TIPO_CREDITO_FISCAL_IVA(myRowIMPORTADO.X_CODIGO_CONCEPTO)
                            dsFACTURA.COMPRAS_FACTURAS_ITEMS.AddCOMPRAS_FACTURAS_ITEMSRow(ROW_ITEMS)

                            IMPORTE_TOTAL_ITEMS_CONTROL += ROW_ITEMS.IMPORTE_GRAVADO + ROW_ITEMS.IMPORTE_EXENTO + ROW_ITEMS.IMPORTE_NO_GRAVADO + ROW_ITEMS.IMPORTE_IVA
                            IMPORTE_TOTAL_ITEMS += ROW_ITEMS.IMPORTE_TOTAL
                            IMPORTE_TOTAL_IVA += ROW_ITEMS.IMPORTE_IVA
                            IMPORTE_TOTAL_IVA_COMPUTABLE += ROW_ITEMS.IMPORTE_IVA_COMPUTABLE
                        End If


                        ' Exempt amounts become an item with no IVA. Its rate still comes from the
                        ' table entry for Exento, and its total equals the exempt amount.
                        If myRowIMPORTADO.IMPORTE_EXENTO <> 0 Then
                            Dim ROW_ITEMS As DataSetLI_COMPRAS_FACTURAS.COMPRAS_FACTURAS_ITEMSRow
                            ROW_ITEMS = dsFACTURA.COMPRAS_FACTURAS_ITEMS.NewCOMPRAS_FACTURAS_ITEMSRow

                            ROW_ITEMS.RENGLON = dsFACTURA.COMPRAS_FACTURAS_ITEMS.Count + 1
                            ROW_ITEMS.CODIGO = myRowIMPORTADO.X_CODIGO_CONCEPTO
                            ROW_ITEMS.DESCRIPCION = oLI_TABLA_CONCEPTOS.SELECT_DESCRIPCION(myRowIMPORTADO.X_CODIGO_CONCEPTO)
                            ROW_ITEMS.TIPO_PORCENTAJE_IVA = mLI_TIPOS.LI_TiposPorcentajeIVAENUM.Exento
                            ROW_ITEMS.PORCENTAJE_IVA = oLI_TIPOS_PORCENTAJE_IVA.SELECT_PORCENTAJE(mLI_TIPOS.LI_TiposPorcentajeIVAENUM.Exento)
                            ROW_ITEMS.IMPORTE_GRAVADO = 0
                            ROW_ITEMS.IMPORTE_EXENTO = myRowIMPORTADO.IMPORTE_EXENTO
                            ROW_ITEMS.IMPORTE_NO_GRAVADO = 0
                            ROW_ITEMS.IMPORTE_IVA = 0
                            ROW_ITEMS.IMPORTE_IVA_COMPUTABLE = 0
                            ROW_ITEMS.IMPORTE_TOTAL = myRowIMPORTADO.IMPORTE_EXENTO
                            ROW_ITEMS.TIPO_CREDITO_FISCAL_IVA = oLI_TABLA_CONCEPTOS.SELECT_TIPO_CREDITO_FISCAL_IVA(myRowIMPORTADO.X_CODIGO_CONCEPTO)
                            dsFACTURA.COMPRAS_FACTURAS_ITEMS.AddCOMPRAS_FACTURAS_ITEMSRow(ROW_ITEMS)

                            IMPORTE_TOTAL_ITEMS_CONTROL += ROW_ITEMS.IMPORTE_GRAVADO + ROW_ITEMS.IMPORTE_EXENTO + ROW_ITEMS.IMPORTE_NO_GRAVADO + ROW_ITEMS.IMPORTE_IVA
                            IMPORTE_TOTAL_ITEMS += ROW_ITEMS.IMPORTE_TOTAL
                            IMPORTE_TOTAL_IVA += ROW_ITEMS.IMPORTE_IVA
                            IMPORTE_TOTAL_IVA_COMPUTABLE += ROW_ITEMS.IMPORTE_IVA_COMPUTABLE
                        End If
                        ' Non-taxed amounts follow the same pattern as exempt: no IVA, and a total
                        ' equal to the amount.
                        If myRowIMPORTADO.IMPORTE_NO_GRAVADO <> 0 Then
                            Dim ROW_ITEMS As DataSetLI_COMPRAS_FACTURAS.COMPRAS_FACTURAS_ITEMSRow
                            ROW_ITEMS = dsFACTURA.COMPRAS_FACTURAS_ITEMS.NewCOMPRAS_FACTURAS_ITEMSRow()

                            ROW_ITEMS.RENGLON = dsFACTURA.COMPRAS_FACTURAS_ITEMS.Count + 1
                            ROW_ITEMS.CODIGO = myRowIMPORTADO.X_CODIGO_CONCEPTO
                            ROW_ITEMS.DESCRIPCION = oLI_TABLA_CONCEPTOS.SELECT_DESCRIPCION(myRowIMPORTADO.X_CODIGO_CONCEPTO)
                            ROW_ITEMS.TIPO_PORCENTAJE_IVA = mLI_TIPOS.LI_TiposPorcentajeIVAENUM.No_gravado
                            ROW_ITEMS.PORCENTAJE_IVA = oLI_TIPOS_PORCENTAJE_IVA.SELECT_PORCENTAJE(mLI_TIPOS.LI_TiposPorcentajeIVAENUM.No_gravado)
                            ROW_ITEMS.IMPORTE_GRAVADO = 0
                            ROW_ITEMS.IMPORTE_EXENTO = 0
                            ROW_ITEMS.IMPORTE_NO_GRAVADO = myRowIMPORTADO.IMPORTE_NO_GRAVADO
                            ROW_ITEMS.IMPORTE_IVA = 0
                            ROW_ITEMS.IMPORTE_IVA_COMPUTABLE = 0
                            ROW_ITEMS.IMPORTE_TOTAL = myRowIMPORTADO.IMPORTE_NO_GRAVADO
                            ROW_ITEMS.TIPO_CREDITO_FISCAL_IVA = oLI_TABLA_CONCEPTOS.SELECT_TIPO_CREDITO_FISCAL_IVA(myRowIMPORTADO.X_CODIGO_CONCEPTO)
                            dsFACTURA.COMPRAS_FACTURAS_ITEMS.AddCOMPRAS_FACTURAS_ITEMSRow(ROW_ITEMS)

                            IMPORTE_TOTAL_ITEMS_CONTROL += ROW_ITEMS.IMPORTE_GRAVADO + ROW_ITEMS.IMPORTE_EXENTO + ROW_ITEMS.IMPORTE_NO_GRAVADO + ROW_ITEMS.IMPORTE_IVA
                            IMPORTE_TOTAL_ITEMS += ROW_ITEMS.IMPORTE_TOTAL
                            IMPORTE_TOTAL_IVA += ROW_ITEMS.IMPORTE_IVA
                            IMPORTE_TOTAL_IVA_COMPUTABLE += ROW_ITEMS.IMPORTE_IVA_COMPUTABLE
                        End If

                        ' The TIPO filter keeps at most one IIBB perception row per invoice. Only
                        ' IMPORTE_PERCEPCION_IIBB goes into this row; X_IMPORTE_PERCEPCION_IIBB is
                        ' instead added to the header figure passed to INSERT.
                        If dsFACTURA.COMPRAS_FACTURAS_IMPUESTOS.Select("TIPO = " & CByte(mLI_TIPOS.LI_TiposImpuestosENUM.PERCEPCION_IIBB).ToString).Count = 0 Then
                            If myRowIMPORTADO.IMPORTE_PERCEPCION_IIBB <> 0 Then
                                Dim ROW_COMPRAS_FACTURAS_IMPUESTOS As GalteMex.DataSetLI_COMPRAS_FACTURAS.COMPRAS_FACTURAS_IMPUESTOSRow
                                ROW_COMPRAS_FACTURAS_IMPUESTOS = dsFACTURA.COMPRAS_FACTURAS_IMPUESTOS.NewCOMPRAS_FACTURAS_IMPUESTOSRow
                                ROW_COMPRAS_FACTURAS_IMPUESTOS.RENGLON = dsFACTURA.COMPRAS_FACTURAS_IMPUESTOS.Rows.Count + 1
                                ROW_COMPRAS_FACTURAS_IMPUESTOS.TIPO = mLI_TIPOS.LI_TiposImpuestosENUM.PERCEPCION_IIBB
                                ROW_COMPRAS_FACTURAS_IMPUESTOS.DESCRIPCION = oLI_TIPOS_IMPUESTOS.SELECT_DESCRIPCION(mLI_TIPOS.LI_TiposImpuestosENUM.PERCEPCION_IIBB)
                                ' The jurisdiction comes from the imported row's
                                ' X_CODIGO_JURISDICCION, and the municipal jurisdiction is left
                                ' blank.
                                ROW_COMPRAS_FACTURAS_IMPUESTOS.TIPO_JURISDICCION_IIBB = myRowIMPORTADO.X_CODIGO_JURISDICCION
                                ROW_COMPRAS_FACTURAS_IMPUESTOS.JURISDICCION_MUNICIPAL = ""
                                ROW_COMPRAS_FACTURAS_IMPUESTOS.IMPORTE = myRowIMPORTADO.IMPORTE_PERCEPCION_IIBB
                                dsFACTURA.COMPRAS_FACTURAS_IMPUESTOS.AddCOMPRAS_FACTURAS_IMPUESTOSRow(ROW_COMPRAS_FACTURAS_IMPUESTOS)
                            End If
                        End If


                        ' Second duplicate check, made just before the insert. Unlike the first
                        ' one, its message names the RENGLON.
                        If oLI_COMPRAS_FACTURAS.EXISTE(transaccion, LI_ANIO_ACTIVADO, myRowIMPORTADO.X_TIPO_COMPROBANTE, myRowIMPORTADO.X_TIPO_DOCUMENTO, myRowIMPORTADO.NUMERO_DOCUMENTO, myRowIMPORTADO.PUNTO_VENTA, myRowIMPORTADO.NUMERO) = True Then
                            mostrarerror("Se halló una situación inesperada encontrandose un comprobante que se intentaba grabar - reglon #" & myRowIMPORTADO.RENGLON.ToString, "HERRAMIENTAS > COMPRAS > IMPORTAR MIS COMPROBANTES DE COMPRA DE AFIP", "", Nothing)

                            transaccion.Rollback()
                            Exit Sub
                        End If


                        '' control rapido de datos
                        If IMPORTE_TOTAL_ITEMS <> IMPORTE_TOTAL_ITEMS_CONTROL Then
                            ' Each item total is built as net plus IVA, so the two running sums
                            ' differ only if an item's parts and total disagree. This check runs
                            ' before INSERT, so the offending voucher is never written.
                            transaccion.Rollback()
                            mostrarerror("Se halló una situación inesperada al controlar los importes totales en Items - renglon # " & myRowIMPORTADO.RENGLON.ToString, "HERRAMIENTAS > VENTAS > IMPORTAR MIS COMPROBANTES DE COMPRA DE AFIP", "", Nothing)
                            Exit Sub
                        End If

                        ' Compares the header amounts with the item totals within a 1% relative
                        ' tolerance. For example, header 1000 + 211 against items 1210 gives
                        ' 1/1210 ≈ 0.0008 and passes. The check is skipped when the items total 0
                        ' (all buckets zero), which also avoids dividing by zero.
                        If IMPORTE_TOTAL_ITEMS <> 0 AndAlso Math.Abs((myRowIMPORTADO.IMPORTE_GRAVADO + myRowIMPORTADO.IMPORTE_EXENTO + myRowIMPORTADO.IMPORTE_NO_GRAVADO + myRowIMPORTADO.IMPORTE_IVA) - IMPORTE_TOTAL_ITEMS) / IMPORTE_TOTAL_ITEMS > 0.01 Then
                            transaccion.Rollback()
                            mostrarerror("Se halló una situación inesperada al controlar los gravado, exento, no gravado e iva - renglon # " & myRowIMPORTADO.RENGLON.ToString, "HERRAMIENTAS > VENTAS > IMPORTAR MIS COMPROBANTES DE COMPRA DE AFIP", "", Nothing)
                            Exit Sub
                        End If

                        ' Checks IMPORTE_TOTAL against the components plus taxes, perceptions and
                        ' the X_ extras, within 1% of IMPORTE_TOTAL. It applies only when
                        ' IMPORTE_TOTAL is nonzero and the first sum, which subtracts the X_
                        ' amounts, is nonzero. Example: components 1240 against a total of 1260
                        ' gives 20/1260 ≈ 0.016, so the check fails and the batch is rolled back.
                        If myRowIMPORTADO.IMPORTE_TOTAL <> 0 AndAlso myRowIMPORTADO.IMPORTE_GRAVADO + myRowIMPORTADO.IMPORTE_EXENTO + myRowIMPORTADO.IMPORTE_NO_GRAVADO + myRowIMPORTADO.IMPORTE_IVA + myRowIMPORTADO.IMPORTE_IMPUESTOS_INTERNOS + myRowIMPORTADO.IMPORTE_OTROS_TRIBUTOS + myRowIMPORTADO.IMPORTE_PERCEPCION_IVA + myRowIMPORTADO.IMPORTE_PERCEPCION_IIBB + myRowIMPORTADO.IMPORTE_PERCEPCION_MUNICIPAL + myRowIMPORTADO.IMPORTE_PERCEPCION_PERCEPCION_NACIONAL + myRowIMPORTADO.IMPORTE_OTROS_TRIBUTOS - myRowIMPORTADO.X_IMPORTE_PERCEPCION_IIBB - myRowIMPORTADO.X_IMPORTE_PERCEPCION_IVA - myRowIMPORTADO.X_IMPORTE_OTROS_TRIBUTOS <> 0 AndAlso _
                            Math.Abs(myRowIMPORTADO.IMPORTE_GRAVADO + myRowIMPORTADO.IMPORTE_EXENTO + myRowIMPORTADO.IMPORTE_NO_GRAVADO + myRowIMPORTADO.IMPORTE_IVA + myRowIMPORTADO.IMPORTE_IMPUESTOS_INTERNOS + myRowIMPORTADO.IMPORTE_OTROS_TRIBUTOS + myRowIMPORTADO.IMPORTE_PERCEPCION_IVA + myRowIMPORTADO.IMPORTE_PERCEPCION_IIBB + myRowIMPORTADO.IMPORTE_PERCEPCION_MUNICIPAL + myRowIMPORTADO.IMPORTE_PERCEPCION_PERCEPCION_NACIONAL + _
                            myRowIMPORTADO.X_IMPORTE_PERCEPCION_IIBB + myRowIMPORTADO.X_IMPORTE_PERCEPCION_IVA + myRowIMPORTADO.X_IMPORTE_OTROS_TRIBUTOS - myRowIMPORTADO.IMPORTE_TOTAL) / myRowIMPORTADO.IMPORTE_TOTAL > 0.01 Then
                            transaccion.Rollback()
                            mostrarerror("Se halló una situación inesperada al controlar los importes IMPORTE_TOTAL con la suma de importes gravado, exento, no gravado + iva + impuestos y percepciones - renglon # " & myRowIMPORTADO.RENGLON.ToString, "HERRAMIENTAS > VENTAS > IMPORTAR MIS COMPROBANTES DE COMPRA DE AFIP", "", Nothing)
                            Exit Sub
                        End If

                        ' With a zero total no ratio can be taken, so the components must sum to
                        ' exactly 0. There is no tolerance here. Passing this check leads to the
                        ' insert with the IVA totals accumulated from the items.
                        If myRowIMPORTADO.IMPORTE_TOTAL = 0 AndAlso myRowIMPORTADO.IMPORTE_GRAVADO + myRowIMPORTADO.IMPORTE_EXENTO + myRowIMPORTADO.IMPORTE_NO_GRAVADO + myRowIMPORTADO.IMPORTE_IVA + myRowIMPORTADO.IMPORTE_IMPUESTOS_INTERNOS + myRowIMPORTADO.IMPORTE_OTROS_TRIBUTOS + myRowIMPORTADO.IMPORTE_PERCEPCION_IVA + myRowIMPORTADO.IMPORTE_PERCEPCION_IIBB + myRowIMPORTADO.IMPORTE_PERCEPCION_MUNICIPAL + myRowIMPORTADO.IMPORTE_PERCEPCION_PERCEPCION_NACIONAL + myRowIMPORTADO.X_IMPORTE_PERCEPCION_IIBB + myRowIMPORTADO.X_IMPORTE_PERCEPCION_IVA + myRowIMPORTADO.X_IMPORTE_OTROS_TRIBUTOS - myRowIMPORTADO.IMPORTE_TOTAL <> 0 Then
                            transaccion.Rollback()
                            mostrarerror("Se halló una situación inesperada al controlar los importes IMPORTE_TOTAL con la suma de importes gravado, exento, no gravado + iva + impuestos y percepciones - renglon # " & myRowIMPORTADO.RENGLON.ToString, "HERRAMIENTAS > VENTAS > IMPORTAR MIS COMPROBANTES DE COMPRA DE AFIP", "", Nothing)
                            Exit Sub
                        End If
                        ' graba el comprobante
                        oLI_COMPRAS_FACTURAS.INSERT(transaccion, LI_ANIO_ACTIVADO, LI_MES_ACTIVADO, myRowIMPORTADO.FECHA, myRowIMPORTADO.FECHA_CONTABLE, myRowIMPORTADO.X_TIPO_COMPROBANTE, SIGNO_TIPO_COMPROBANTE, TIPO_COMPROBANTE, myRowIMPORTADO.PUNTO_VENTA, myRowIMPORTADO.NUMERO, myRowIMPORTADO.X_TIPO_CONDICION_IVA, myRowIMPORTADO.X_TIPO_DOCUMENTO, myRowIMPORTADO.NUMERO_DOCUMENTO, myRowIMPORTADO.NOMBRE, myRowIMPORTADO.X_CODIGO_JURISDICCION, "", mLI_TIPOS.LI_TiposCondicionVentaENUM.CuentaCorriente, _
                                                   myRowIMPORTADO.IMPORTE_GRAVADO, myRowIMPORTADO.IMPORTE_EXENTO, myRowIMPORTADO.IMPORTE_NO_GRAVADO, IMPORTE_TOTAL_IVA, IMPORTE_TOTAL_IVA_COMPUTABLE, myRowIMPORTADO.IMPORTE_IMPUESTOS_INTERNOS, myRowIMPORTADO.IMPORTE_PERCEPCION_IVA + myRowIMPORTADO.X_IMPORTE_PERCEPCION_IVA, myRowIMPORTADO.IMPORTE_PERCEPCION_PERCEPCION_NACIONAL, myRowIMPORTADO.IMPORTE_PERCEPCION_IIBB + myRowIMPORTADO.X_IMPORTE_PERCEPCION_IIBB, myRowIMPORTADO.IMPORTE_PERCEPCION_MUNICIPAL, 0, myRowIMPORTADO.IMPORTE_OTROS_TRIBUTOS + myRowIMPORTADO.X_IMPORTE_OTROS_TRIBUTOS, myRowIMPORTADO.IMPORTE_TOTAL, "IMPORTADO DE LIBRO IVA DIGITAL", 0, "", "", 0, mLI_TIPOS.LI_TiposCargaENUM.ImportadoLibroIva, False, dsFACTURA, 0)


                    Else
                        '' SI EL COMPROBANTE NO DISCRIMINABLE ENTONCES DEBERE CARGAR UN ITEMS CON EL TOTAL

                        ' para los calsos de combustibles donde no se discrimina el impuesto, el importe directamente incluye los impuestos
                        ' directamente sumo el iva al gravado e inserto un item con el total
                        ' tambien sumo para probar los impuestos (no suelen haber en clientes de Estación de servicio)
                        If myRowIMPORTADO.IMPORTE_TOTAL <> 0 Then
                            ' The single lump item is added only when IMPORTE_TOTAL is nonzero.
                            ' This branch runs neither the second duplicate check nor the totals
                            ' checks.
                            Dim ROW_ITEMS As DataSetLI_COMPRAS_FACTURAS.COMPRAS_FACTURAS_ITEMSRow
                            ROW_ITEMS = dsFACTURA.COMPRAS_FACTURAS_ITEMS.NewCOMPRAS_FACTURAS_ITEMSRow

                            ROW_ITEMS.RENGLON = dsFACTURA.COMPRAS_FACTURAS_ITEMS.Count + 1
                            ROW_ITEMS.CODIGO = myRowIMPORTADO.X_CODIGO_CONCEPTO
                            ROW_ITEMS.DESCRIPCION = oLI_TABLA_CONCEPTOS.SELECT_DESCRIPCION(myRowIMPORTADO.X_CODIGO_CONCEPTO)
                            ROW_ITEMS.TIPO_PORCENTAJE_IVA = mLI_TIPOS.LI_TiposPorcentajeIVAENUM.P0000  ' pongo 0 en items porque ingreso el total dle item directamente
                            ROW_ITEMS.PORCENTAJE_IVA = 0
                            ' The amounts are added as they are, cents included, so the item
                            ' matches the header gravado passed to INSERT.
                            ROW_ITEMS.IMPORTE_GRAVADO = myRowIMPORTADO.IMPORTE_GRAVADO + myRowIMPORTADO.IMPORTE_IVA + myRowIMPORTADO.IMPORTE_EXENTO + myRowIMPORTADO.IMPORTE_NO_GRAVADO ' lo unifico directamente en el gravado
                            ROW_ITEMS.IMPORTE_EXENTO = 0
                            ROW_ITEMS.IMPORTE_NO_GRAVADO = 0
                            ROW_ITEMS.IMPORTE_IVA = 0
                            ROW_ITEMS.IMPORTE_IVA_COMPUTABLE = 0
                            ' Example: gravado 1000, IVA 210 and exempt 50 give one item of 1260
                            ' with all other amounts at 0.
                            ROW_ITEMS.IMPORTE_TOTAL = myRowIMPORTADO.IMPORTE_GRAVADO + myRowIMPORTADO.IMPORTE_IVA + myRowIMPORTADO.IMPORTE_EXENTO + myRowIMPORTADO.IMPORTE_NO_GRAVADO
                            ROW_ITEMS.TIPO_CREDITO_FISCAL_IVA = oLI_TABLA_CONCEPTOS.SELECT_TIPO_CREDITO_FISCAL_IVA(myRowIMPORTADO.X_CODIGO_CONCEPTO)
                            ' The header passed to INSERT below mirrors the item. It gets the same
                            ' unified gravado with exempt, non-taxed and IVA set to 0, and
                            ' internal taxes, national and municipal perceptions also 0, while
                            ' IVA, IIBB and other-tax perceptions still add their X_ parts. The
                            ' load type recorded is ImportadoMisComprobantes, unlike
                            ' ImportadoLibroIva in the itemised branch.
                            dsFACTURA.COMPRAS_FACTURAS_ITEMS.AddCOMPRAS_FACTURAS_ITEMSRow(ROW_ITEMS)
                        End If

                        ' graba el comprobante
                        oLI_COMPRAS_FACTURAS.INSERT(transaccion, LI_ANIO_ACTIVADO, LI_MES_ACTIVADO, myRowIMPORTADO.FECHA, myRowIMPORTADO.FECHA_CONTABLE, myRowIMPORTADO.X_TIPO_COMPROBANTE, SIGNO_TIPO_COMPROBANTE, TIPO_COMPROBANTE, myRowIMPORTADO.PUNTO_VENTA, myRowIMPORTADO.NUMERO, myRowIMPORTADO.X_TIPO_CONDICION_IVA, myRowIMPORTADO.X_TIPO_DOCUMENTO, myRowIMPORTADO.NUMERO_DOCUMENTO, myRowIMPORTADO.NOMBRE, myRowIMPORTADO.X_CODIGO_JURISDICCION, "", mLI_TIPOS.LI_TiposCondicionVentaENUM.CuentaCorriente, _
                                                   myRowIMPORTADO.IMPORTE_GRAVADO + myRowIMPORTADO.IMPORTE_IVA + myRowIMPORTADO.IMPORTE_EXENTO + myRowIMPORTADO.IMPORTE_NO_GRAVADO, 0, 0, 0, 0, 0, myRowIMPORTADO.IMPORTE_PERCEPCION_IVA + myRowIMPORTADO.X_IMPORTE_PERCEPCION_IVA, 0, myRowIMPORTADO.IMPORTE_PERCEPCION_IIBB + myRowIMPORTADO.X_IMPORTE_PERCEPCION_IIBB, 0, 0, myRowIMPORTADO.IMPORTE_OTROS_TRIBUTOS + myRowIMPORTADO.X_IMPORTE_OTROS_TRIBUTOS, myRowIMPORTADO.IMPORTE_TOTAL, "IMPORTADO DE MIS COMPROBANTES CON CLAVE FISCAL", 0, "", "", 0, mLI_TIPOS.LI_TiposCargaENUM.ImportadoMisComprobantes, False, dsFACTURA, 0)
                    End If


                Next

            Catch ex As Exception
                ' Any failure, whether in lookups, item building or INSERT, is reported and rolls
                ' back the whole batch. Exiting here skips both the commit and the pruning of
                ' ds.IMPORTADO.
                mostrarExepcion("Excepción al grabar los registros.", "HERRAMIENTAS > COMPRAS > IMPORTAR MIS COMPROBANTES DE COMPRA DE AFIP", ex, "")
                transaccion.Rollback()

                Exit Sub
            End Try
            ' Reached only when every grid row was either skipped or inserted without hitting a
            ' check.
            transaccion.Commit()
        End Using

        ' Select returns an array snapshot, so removing rows from the table while looping over
        ' that array does not shift the loop. Rows with X_ERRORR = True stay in ds.IMPORTADO.
        rowsIMPORTADO = ds.IMPORTADO.Select("X_ERRORR = False")
        For I As Integer = 0 To rowsIMPORTADO.Count - 1
            ds.IMPORTADO.Rows.Remove(rowsIMPORTADO(I))
        Next

    End Sub


#End Region


End Class
