''' <summary>
''' Declares an assembly-scoped class with no members, fields or behavior of its own.
''' </summary>
Friend Class DataSetLI_Listados_movimientos_ventas_por_item_registros_facturas

End Class
