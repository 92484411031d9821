''' <summary>
''' Purchase-invoice items read for the listing by concept or by tax-credit type.
''' </summary>
Partial Public Class DataSetLI_Listados_movimientos_compras_facturas_por_concepto_registros
    Inherits DataSet

    ''' <summary>
    ''' The set's only table. The constructor also adds it to Tables, so this field and Tables(0)
    ''' are the same object.
    ''' </summary>
    Private tableREGISTROS_COMPRAS_FACTURAS As REGISTROS_COMPRAS_FACTURASDataTable

    Public Sub New()
        MyBase.New()
        ' DataSetName becomes the root element name when the set is written as XML.
        Me.DataSetName = "DataSetLI_Listados_movimientos_compras_facturas_por_concepto_registros"
        Me.tableREGISTROS_COMPRAS_FACTURAS = New REGISTROS_COMPRAS_FACTURASDataTable()
        ' Added exactly once. Adding this instance again, or another table with the same
        ' TableName, makes Tables.Add throw.
        Me.Tables.Add(Me.tableREGISTROS_COMPRAS_FACTURAS)
    End Sub

    Public ReadOnly Property REGISTROS_COMPRAS_FACTURAS() As REGISTROS_COMPRAS_FACTURASDataTable
        Get
            Return Me.tableREGISTROS_COMPRAS_FACTURAS
        End Get
    End Property

    Partial Public Class REGISTROS_COMPRAS_FACTURASDataTable
        Inherits TypedTableBase(Of REGISTROS_COMPRAS_FACTURASRow)

        Public Sub New()
            MyBase.New()
            Me.TableName = "REGISTROS_COMPRAS_FACTURAS"
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                ' Rows keeps rows marked Deleted until AcceptChanges, so three rows with one of
                ' them deleted still give a Count of 3.
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As REGISTROS_COMPRAS_FACTURASRow
            Get
                Return CType(Me.Rows(index), REGISTROS_COMPRAS_FACTURASRow)
            End Get
        End Property

        Public Function NewREGISTROS_COMPRAS_FACTURASRow() As REGISTROS_COMPRAS_FACTURASRow
            ' NewRow builds the row through NewRowFromBuilder, which is why this cast holds. The
            ' row stays detached until it is passed to AddREGISTROS_COMPRAS_FACTURASRow.
            Return CType(Me.NewRow(), REGISTROS_COMPRAS_FACTURASRow)
        End Function

        Public Sub AddREGISTROS_COMPRAS_FACTURASRow(ByVal row As REGISTROS_COMPRAS_FACTURASRow)
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function CreateInstance() As DataTable
            ' Clone and Copy call CreateInstance, so copies of this table keep the typed class.
            Return New REGISTROS_COMPRAS_FACTURASDataTable()
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New REGISTROS_COMPRAS_FACTURASRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(REGISTROS_COMPRAS_FACTURASRow)
        End Function
    End Class

    Partial Public Class REGISTROS_COMPRAS_FACTURASRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class
End Class
