''' <summary>
''' Purchase invoices read for the purchase-invoice listings.
''' </summary>
Partial Public Class DataSetLI_Listados_movimientos_compras_facturas_registros
    Inherits DataSet

    ''' <summary>
    ''' Stored both here and in Tables, so REGISTROS_FACTURAS and a lookup of Tables by the name
    ''' REGISTROS_FACTURAS give the same table.
    ''' </summary>
    Private tableREGISTROS_FACTURAS As REGISTROS_FACTURASDataTable

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "DataSetLI_Listados_movimientos_compras_facturas_registros"
        Me.tableREGISTROS_FACTURAS = New REGISTROS_FACTURASDataTable()
        Me.Tables.Add(Me.tableREGISTROS_FACTURAS)
    End Sub

    Public ReadOnly Property REGISTROS_FACTURAS() As REGISTROS_FACTURASDataTable
        Get
            Return Me.tableREGISTROS_FACTURAS
        End Get
    End Property

    Partial Public Class REGISTROS_FACTURASDataTable
        Inherits TypedTableBase(Of REGISTROS_FACTURASRow)

        Public Sub New()
            MyBase.New()
            ' Any code that reaches this table through Tables by name depends on this exact
            ' TableName.
            Me.TableName = "REGISTROS_FACTURAS"
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As REGISTROS_FACTURASRow
            Get
                ' The index runs from 0 to Count - 1; any other value makes Rows throw
                ' IndexOutOfRangeException.
                Return CType(Me.Rows(index), REGISTROS_FACTURASRow)
            End Get
        End Property

        Public Function NewREGISTROS_FACTURASRow() As REGISTROS_FACTURASRow
            Return CType(Me.NewRow(), REGISTROS_FACTURASRow)
        End Function

        Public Sub AddREGISTROS_FACTURASRow(ByVal row As REGISTROS_FACTURASRow)
            ' Throws ArgumentException if the row already belongs to a table. On success its
            ' RowState becomes Added.
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function CreateInstance() As DataTable
            Return New REGISTROS_FACTURASDataTable()
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' Rows are constructed only here, since the row constructor is Friend and needs the
            ' builder that the table supplies.
            Return New REGISTROS_FACTURASRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            ' DataTable uses this type when it creates row arrays, such as the result of Select.
            Return GetType(REGISTROS_FACTURASRow)
        End Function
    End Class

    Partial Public Class REGISTROS_FACTURASRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class
End Class
