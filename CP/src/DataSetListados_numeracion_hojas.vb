''' <summary>
''' The numbered pages of a book (one row a page).
''' </summary>
Partial Public Class DataSetListados_numeracion_hojas
    Inherits DataSet

    ''' <summary>
    ''' Holds the only table; HOJAS returns this instance.
    ''' </summary>
    Private tableHOJAS As HOJASDataTable

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "DataSetListados_numeracion_hojas"
        Me.tableHOJAS = New HOJASDataTable()
        Me.Tables.Add(Me.tableHOJAS)
    End Sub

    Public ReadOnly Property HOJAS() As HOJASDataTable
        Get
            Return Me.tableHOJAS
        End Get
    End Property

    Partial Public Class HOJASDataTable
        Inherits TypedTableBase(Of HOJASRow)

        ''' <summary>
        ''' One Integer column, no key and no default. Duplicate or out-of-order page numbers are
        ''' accepted, and rows keep the order in which they were added.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "HOJAS"
            Me.Columns.Add("PAGINA", GetType(Integer))
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Zero-based. For a 10-page book, Item(0) through Item(9) are valid.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As HOJASRow
            Get
                Return CType(Me.Rows(index), HOJASRow)
            End Get
        End Property

        Public Function NewHOJASRow() As HOJASRow
            Return CType(Me.NewRow(), HOJASRow)
        End Function

        ''' <summary>
        ''' Rows.Add raises ArgumentException if the row is already attached to a table.
        ''' </summary>
        Public Sub AddHOJASRow(ByVal row As HOJASRow)
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function CreateInstance() As DataTable
            Return New HOJASDataTable()
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New HOJASRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(HOJASRow)
        End Function
    End Class

    Partial Public Class HOJASRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property PAGINA() As Integer
            Get
                ' An unset PAGINA is DBNull and this cast throws InvalidCastException.
                Return CType(Me("PAGINA"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("PAGINA") = value
            End Set
        End Property
    End Class
End Class
