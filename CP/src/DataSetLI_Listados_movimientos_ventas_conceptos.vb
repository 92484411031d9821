''' <summary>
''' Sales invoices read for the listing by concept or by tax-debit type.
''' </summary>
Partial Public Class DataSetLI_Listados_movimientos_ventas_conceptos
    Inherits DataSet

    Private tableREGISTROS_VENTAS_FACTURAS As REGISTROS_VENTAS_FACTURASDataTable

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "DataSetLI_Listados_movimientos_ventas_conceptos"
        Me.tableREGISTROS_VENTAS_FACTURAS = New REGISTROS_VENTAS_FACTURASDataTable()
        ' Adding the table to Tables makes it part of the set, so DataSet.Clear, AcceptChanges and
        ' XML output all include it.
        Me.Tables.Add(Me.tableREGISTROS_VENTAS_FACTURAS)
    End Sub

    Public ReadOnly Property REGISTROS_VENTAS_FACTURAS() As REGISTROS_VENTAS_FACTURASDataTable
        Get
            ' Returns the same instance on every call, not a new or copied table.
            Return Me.tableREGISTROS_VENTAS_FACTURAS
        End Get
    End Property

    Partial Public Class REGISTROS_VENTAS_FACTURASDataTable
        Inherits TypedTableBase(Of REGISTROS_VENTAS_FACTURASRow)

        Public Sub New()
            MyBase.New()
            Me.TableName = "REGISTROS_VENTAS_FACTURAS"
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                ' Counts every entry in Rows, which includes rows whose RowState is Deleted until
                ' AcceptChanges.
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As REGISTROS_VENTAS_FACTURASRow
            Get
                ' The cast cannot fail for rows made by this table, since NewRowFromBuilder
                ' creates only REGISTROS_VENTAS_FACTURASRow.
                Return CType(Me.Rows(index), REGISTROS_VENTAS_FACTURASRow)
            End Get
        End Property

        Public Function NewREGISTROS_VENTAS_FACTURASRow() As REGISTROS_VENTAS_FACTURASRow
            Return CType(Me.NewRow(), REGISTROS_VENTAS_FACTURASRow)
        End Function

        Public Sub AddREGISTROS_VENTAS_FACTURASRow(ByVal row As REGISTROS_VENTAS_FACTURASRow)
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function CreateInstance() As DataTable
            ' Clone and Copy rely on this to return REGISTROS_VENTAS_FACTURASDataTable instead of
            ' a plain DataTable.
            Return New REGISTROS_VENTAS_FACTURASDataTable()
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New REGISTROS_VENTAS_FACTURASRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(REGISTROS_VENTAS_FACTURASRow)
        End Function
    End Class

    Partial Public Class REGISTROS_VENTAS_FACTURASRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            ' Reached only through NewRowFromBuilder, which passes the table's builder.
            MyBase.New(rb)
        End Sub
    End Class
End Class
