''' <summary>
''' Sales-invoice items read for the listing by concept or by tax-debit type.
''' </summary>
Partial Public Class DataSetLI_Listados_movimientos_ventas_conceptos
    Inherits DataSet

    Private tableREGISTROS As REGISTROSDataTable

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "DataSetLI_Listados_movimientos_ventas_conceptos"
        Me.tableREGISTROS = New REGISTROSDataTable()
        Me.Tables.Add(Me.tableREGISTROS)
    End Sub

    Public ReadOnly Property REGISTROS() As REGISTROSDataTable
        Get
            Return Me.tableREGISTROS
        End Get
    End Property

    Partial Public Class REGISTROSDataTable
        Inherits TypedTableBase(Of REGISTROSRow)

        Public Sub New()
            MyBase.New()
            Me.TableName = "REGISTROS"
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As REGISTROSRow
            Get
                Return CType(Me.Rows(index), REGISTROSRow)
            End Get
        End Property

        Public Function NewREGISTROSRow() As REGISTROSRow
            Return CType(Me.NewRow(), REGISTROSRow)
        End Function

        Public Sub AddREGISTROSRow(ByVal row As REGISTROSRow)
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function CreateInstance() As DataTable
            Return New REGISTROSDataTable()
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New REGISTROSRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(REGISTROSRow)
        End Function
    End Class

    Partial Public Class REGISTROSRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class
End Class
