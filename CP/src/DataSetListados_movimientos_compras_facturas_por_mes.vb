''' <summary>
''' Purchase totals by month.
''' </summary>
Partial Public Class DataSetListados_movimientos_compras_facturas_por_mes
    Inherits DataSet

    ''' <summary>
    ''' Holds the only table in this DataSet. The constructor assigns it, and MESES returns this
    ''' same instance on each call, so rows added through the property are in the DataSet's Tables
    ''' collection.
    ''' </summary>
    Private tableMESES As MESESDataTable

    Public Sub New()
        MyBase.New()
        ' DataSetName becomes the root element name when the DataSet is written with WriteXml.
        Me.DataSetName = "DataSetListados_movimientos_compras_facturas_por_mes"
        Me.tableMESES = New MESESDataTable()
        ' Adding the table to Tables binds it to this DataSet. A DataTable can belong to only one
        ' DataSet, so adding this instance to another one raises ArgumentException.
        Me.Tables.Add(Me.tableMESES)
    End Sub

    Public ReadOnly Property MESES() As MESESDataTable
        Get
            Return Me.tableMESES
        End Get
    End Property

    Partial Public Class MESESDataTable
        Inherits TypedTableBase(Of MESESRow)

        ''' <summary>
        ''' Builds a fixed schema of thirteen columns with no default values and no primary key.
        ''' Each column allows DBNull, so a fresh row holds DBNull everywhere until set. With no
        ''' key, two rows with the same MES are both accepted.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "MESES"
            ' The Columns.Add order fixes the ordinals: MES is column 0, SUM_GRAVADO is 1 and
            ' SUM_TOTAL is 12. Code that reads these columns by index must follow this order.
            Me.Columns.Add("MES", GetType(String))
            Me.Columns.Add("SUM_GRAVADO", GetType(Decimal))
            Me.Columns.Add("SUM_IVA", GetType(Decimal))
            Me.Columns.Add("SUM_EXENTO", GetType(Decimal))
            Me.Columns.Add("SUM_NO_GRAVADO", GetType(Decimal))
            Me.Columns.Add("SUM_PERCEPCION_IVA", GetType(Decimal))
            Me.Columns.Add("SUM_PERCEPCION_IIBB", GetType(Decimal))
            Me.Columns.Add("SUM_PERCEPCION_MUNICIPAL", GetType(Decimal))
            Me.Columns.Add("SUM_PERCEPCION_NACIONAL", GetType(Decimal))
            Me.Columns.Add("SUM_IMPUESTO_INTERNO", GetType(Decimal))
            Me.Columns.Add("SUM_PAGO_A_CUENTA_IVA", GetType(Decimal))
            Me.Columns.Add("SUM_OTROS_TRIBUTOS", GetType(Decimal))
            Me.Columns.Add("SUM_TOTAL", GetType(Decimal))
        End Sub

        ''' <summary>
        ''' Mirrors Rows.Count, which still includes rows marked Deleted until AcceptChanges. After
        ''' adding 12 month rows, Count is 12.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Casts the row at a zero-based position. With 12 rows the valid indices are 0 to 11, and
        ''' Item(12) throws IndexOutOfRangeException.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As MESESRow
            Get
                Return CType(Me.Rows(index), MESESRow)
            End Get
        End Property

        ''' <summary>
        ''' The row comes back detached with the table's schema and stays out of Rows until
        ''' AddMESESRow is called. The cast holds because NewRowFromBuilder builds a MESESRow.
        ''' </summary>
        Public Function NewMESESRow() As MESESRow
            Return CType(Me.NewRow(), MESESRow)
        End Function

        ''' <summary>
        ''' Rows.Add attaches the row and raises ArgumentException if the row already belongs to
        ''' this table or to another one.
        ''' </summary>
        Public Sub AddMESESRow(ByVal row As MESESRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Clone and Copy call CreateInstance, so copies of the table stay MESESDataTable and keep
        ''' the typed indexer.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New MESESDataTable()
        End Function

        ''' <summary>
        ''' DataTable creates its rows through this hook, which is why the casts to MESESRow in
        ''' NewMESESRow and Item succeed.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New MESESRow(builder)
        End Function

        ''' <summary>
        ''' Reports MESESRow as the row type, so row arrays that the base class allocates for this
        ''' table are typed.
        ''' </summary>
        Protected Overrides Function GetRowType() As Type
            Return GetType(MESESRow)
        End Function
    End Class

    Partial Public Class MESESRow
        Inherits DataRow

        ''' <summary>
        ''' Friend, so only code in this assembly can call it; other callers get rows through
        ''' NewMESESRow.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property MES() As String
            Get
                ' CType on DBNull raises InvalidCastException, so reading MES before it is set
                ' fails. Check IsNull("MES") first when the value may be missing.
                Return CType(Me("MES"), String)
            End Get
            Set(ByVal value As String)
                Me("MES") = value
            End Set
        End Property

        Public Property SUM_GRAVADO() As Decimal
            Get
                Return CType(Me("SUM_GRAVADO"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("SUM_GRAVADO") = value
            End Set
        End Property

        Public Property SUM_IVA() As Decimal
            Get
                Return CType(Me("SUM_IVA"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("SUM_IVA") = value
            End Set
        End Property

        Public Property SUM_EXENTO() As Decimal
            Get
                Return CType(Me("SUM_EXENTO"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("SUM_EXENTO") = value
            End Set
        End Property

        Public Property SUM_NO_GRAVADO() As Decimal
            Get
                Return CType(Me("SUM_NO_GRAVADO"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("SUM_NO_GRAVADO") = value
            End Set
        End Property

        Public Property SUM_PERCEPCION_IVA() As Decimal
            Get
                Return CType(Me("SUM_PERCEPCION_IVA"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("SUM_PERCEPCION_IVA") = value
            End Set
        End Property

        Public Property SUM_PERCEPCION_IIBB() As Decimal
            Get
                Return CType(Me("SUM_PERCEPCION_IIBB"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("SUM_PERCEPCION_IIBB") = value
            End Set
        End Property

        Public Property SUM_PERCEPCION_MUNICIPAL() As Decimal
            Get
                Return CType(Me("SUM_PERCEPCION_MUNICIPAL"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("SUM_PERCEPCION_MUNICIPAL") = value
            End Set
        End Property

        Public Property SUM_PERCEPCION_NACIONAL() As Decimal
            Get
                Return CType(Me("SUM_PERCEPCION_NACIONAL"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("SUM_PERCEPCION_NACIONAL") = value
            End Set
        End Property

        Public Property SUM_IMPUESTO_INTERNO() As Decimal
            Get
                Return CType(Me("SUM_IMPUESTO_INTERNO"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("SUM_IMPUESTO_INTERNO") = value
            End Set
        End Property

        Public Property SUM_PAGO_A_CUENTA_IVA() As Decimal
            Get
                Return CType(Me("SUM_PAGO_A_CUENTA_IVA"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("SUM_PAGO_A_CUENTA_IVA") = value
            End Set
        End Property

        Public Property SUM_OTROS_TRIBUTOS() As Decimal
            Get
                Return CType(Me("SUM_OTROS_TRIBUTOS"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("SUM_OTROS_TRIBUTOS") = value
            End Set
        End Property

        Public Property SUM_TOTAL() As Decimal
            Get
                ' SUM_TOTAL is stored exactly as assigned. Nothing in this class derives it from
                ' the other sums, and an unset total throws on read like every other column.
                Return CType(Me("SUM_TOTAL"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("SUM_TOTAL") = value
            End Set
        End Property
    End Class
End Class
