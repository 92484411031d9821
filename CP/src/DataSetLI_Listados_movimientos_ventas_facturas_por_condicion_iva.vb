''' <summary>
''' Sales totals by the customer's VAT condition.
''' </summary>
Partial Public Class DataSetLI_Listados_movimientos_ventas_facturas_por_condicion_iva
    Inherits DataSet

    ''' <summary>
    ''' Holds TIPO and DESCRIPCION pairs. It is added to Tables first, so it sits at index 0.
    ''' </summary>
    Private tableTIPOS_CONDICION_IVA_CLIENTE As TIPOS_CONDICION_IVA_CLIENTEDataTable
    ''' <summary>
    ''' Holds TIPO, DESCRIPCION and the Decimal sums. It is added second, so it is Tables(1).
    ''' </summary>
    Private tableDataGrid1 As DataGrid1DataTable

    Public Sub New()
        MyBase.New()
        ' DataSetName becomes the XML root element when the set is written out.
        Me.DataSetName = "DataSetLI_Listados_movimientos_ventas_facturas_por_condicion_iva"
        Me.tableTIPOS_CONDICION_IVA_CLIENTE = New TIPOS_CONDICION_IVA_CLIENTEDataTable()
        Me.Tables.Add(Me.tableTIPOS_CONDICION_IVA_CLIENTE)
        Me.tableDataGrid1 = New DataGrid1DataTable()
        ' The order of the two Adds fixes the index positions. Swapping them would swap Tables(0)
        ' and Tables(1) for any code that reads the tables by index.
        Me.Tables.Add(Me.tableDataGrid1)
    End Sub

    Public ReadOnly Property TIPOS_CONDICION_IVA_CLIENTE() As TIPOS_CONDICION_IVA_CLIENTEDataTable
        Get
            Return Me.tableTIPOS_CONDICION_IVA_CLIENTE
        End Get
    End Property

    Public ReadOnly Property DataGrid1() As DataGrid1DataTable
        Get
            Return Me.tableDataGrid1
        End Get
    End Property

    Partial Public Class TIPOS_CONDICION_IVA_CLIENTEDataTable
        Inherits TypedTableBase(Of TIPOS_CONDICION_IVA_CLIENTERow)

        Public Sub New()
            MyBase.New()
            Me.TableName = "TIPOS_CONDICION_IVA_CLIENTE"
            ' TIPO is Byte, so codes range from 0 to 255. A larger value fails when the caller
            ' converts it to Byte, before it reaches the row.
            Me.Columns.Add("TIPO", GetType(Byte))
            Me.Columns.Add("DESCRIPCION", GetType(String))
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                ' Rows marked Deleted stay in Rows until AcceptChanges, so they are still counted
                ' here.
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As TIPOS_CONDICION_IVA_CLIENTERow
            Get
                ' With 2 rows the valid indexes are 0 and 1; Item(2) throws
                ' IndexOutOfRangeException.
                Return CType(Me.Rows(index), TIPOS_CONDICION_IVA_CLIENTERow)
            End Get
        End Property

        Public Function NewTIPOS_CONDICION_IVA_CLIENTERow() As TIPOS_CONDICION_IVA_CLIENTERow
            Return CType(Me.NewRow(), TIPOS_CONDICION_IVA_CLIENTERow)
        End Function

        Public Sub AddTIPOS_CONDICION_IVA_CLIENTERow(ByVal row As TIPOS_CONDICION_IVA_CLIENTERow)
            ' Throws ArgumentException if the row is already in a table. On success the row's
            ' state becomes Added.
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function CreateInstance() As DataTable
            Return New TIPOS_CONDICION_IVA_CLIENTEDataTable()
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' NewRow and table loading both end here, so every row of this table is a
            ' TIPOS_CONDICION_IVA_CLIENTERow.
            Return New TIPOS_CONDICION_IVA_CLIENTERow(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(TIPOS_CONDICION_IVA_CLIENTERow)
        End Function
    End Class

    Partial Public Class TIPOS_CONDICION_IVA_CLIENTERow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property TIPO() As Byte
            Get
                ' Throws InvalidCastException if TIPO was never set, because the column then holds
                ' DBNull.
                Return CType(Me("TIPO"), Byte)
            End Get
            Set(ByVal value As Byte)
                Me("TIPO") = value
            End Set
        End Property

        Public Property DESCRIPCION() As String
            Get
                ' CType from DBNull to String also throws, so an unset DESCRIPCION fails on read
                ' instead of returning Nothing.
                Return CType(Me("DESCRIPCION"), String)
            End Get
            Set(ByVal value As String)
                Me("DESCRIPCION") = value
            End Set
        End Property
    End Class

    Partial Public Class DataGrid1DataTable
        Inherits TypedTableBase(Of DataGrid1Row)

        Public Sub New()
            MyBase.New()
            Me.TableName = "DataGrid1"
            ' TIPO and DESCRIPCION have the same names and types as in
            ' TIPOS_CONDICION_IVA_CLIENTE, so values copy between the two tables without
            ' conversion.
            Me.Columns.Add("TIPO", GetType(Byte))
            Me.Columns.Add("DESCRIPCION", GetType(String))
            ' Twelve Decimal columns follow at ordinals 2 to 13, in the order they are added.
            ' SUM_TOTAL is last at ordinal 13, and ItemArray follows the same order.
            Me.Columns.Add("SUM_GRAVADO", GetType(Decimal))
            Me.Columns.Add("SUM_EXENTO", GetType(Decimal))
            Me.Columns.Add("SUM_IVA", GetType(Decimal))
            Me.Columns.Add("SUM_NO_GRAVADO", GetType(Decimal))
            Me.Columns.Add("SUM_PERCEPCION_IVA", GetType(Decimal))
            Me.Columns.Add("SUM_PERCEPCION_IIBB", GetType(Decimal))
            Me.Columns.Add("SUM_PERCEPCION_MUNICIPAL", GetType(Decimal))
            Me.Columns.Add("SUM_PERCEPCION_NACIONAL", GetType(Decimal))
            Me.Columns.Add("SUM_IMPUESTO_INTERNO", GetType(Decimal))
            Me.Columns.Add("SUM_PERCEPCION_IVA_NO_CATEGORIZADO", GetType(Decimal))
            Me.Columns.Add("SUM_OTROS_TRIBUTOS", GetType(Decimal))
            Me.Columns.Add("SUM_TOTAL", GetType(Decimal))
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As DataGrid1Row
            Get
                Return CType(Me.Rows(index), DataGrid1Row)
            End Get
        End Property

        Public Function NewDataGrid1Row() As DataGrid1Row
            ' The new row has all 14 columns set to DBNull and is detached. Each SUM_ property
            ' must be assigned before its getter is called.
            Return CType(Me.NewRow(), DataGrid1Row)
        End Function

        Public Sub AddDataGrid1Row(ByVal row As DataGrid1Row)
            ' A row can be added only once; a second Add of the same row throws ArgumentException.
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function CreateInstance() As DataTable
            ' Clone and Copy call this, so their results keep the DataGrid1DataTable type.
            Return New DataGrid1DataTable()
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New DataGrid1Row(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            ' DataTable uses this type when it builds row arrays, such as those returned by
            ' Select.
            Return GetType(DataGrid1Row)
        End Function
    End Class

    Partial Public Class DataGrid1Row
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            ' Being Friend, this constructor leaves NewDataGrid1Row as the way for callers to get
            ' a row.
            MyBase.New(rb)
        End Sub

        Public Property TIPO() As Byte
            Get
                Return CType(Me("TIPO"), Byte)
            End Get
            Set(ByVal value As Byte)
                ' With a Byte parameter, values above 255 cannot reach this setter without an
                ' overflow in the caller's conversion.
                Me("TIPO") = value
            End Set
        End Property

        Public Property DESCRIPCION() As String
            Get
                Return CType(Me("DESCRIPCION"), String)
            End Get
            Set(ByVal value As String)
                Me("DESCRIPCION") = value
            End Set
        End Property

        Public Property SUM_GRAVADO() As Decimal
            Get
                ' The getter casts the stored object straight to Decimal without rounding or
                ' changing it; DBNull throws InvalidCastException.
                Return CType(Me("SUM_GRAVADO"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                ' The setter stores the value under the column name. If SUM_GRAVADO were renamed
                ' in the table constructor, this string lookup would throw ArgumentException.
                Me("SUM_GRAVADO") = value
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

        Public Property SUM_IVA() As Decimal
            Get
                Return CType(Me("SUM_IVA"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("SUM_IVA") = value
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

        Public Property SUM_PERCEPCION_IVA_NO_CATEGORIZADO() As Decimal
            Get
                ' This string must match the name given in Columns.Add, or the row indexer throws
                ' ArgumentException.
                Return CType(Me("SUM_PERCEPCION_IVA_NO_CATEGORIZADO"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("SUM_PERCEPCION_IVA_NO_CATEGORIZADO") = value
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
                ' SUM_TOTAL returns whatever value was stored; this class does not compute it from
                ' the other SUM_ columns.
                Return CType(Me("SUM_TOTAL"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("SUM_TOTAL") = value
            End Set
        End Property
    End Class
End Class
