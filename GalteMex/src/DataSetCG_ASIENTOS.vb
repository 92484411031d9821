''' <summary>
''' Typed DataSet of a journal entry's lines, as oCG_ASIENTOS.INSERT/UPDATE take them (columns of CG_ASIENTOS_IMPUTACIONES).
''' </summary>
Partial Public Class DataSetCG_ASIENTOS
    Inherits DataSet

    ''' <summary>
    ''' Created once in the constructor and returned by the CG_ASIENTOS_IMPUTACIONES property.
    ''' </summary>
    Private tableCG_ASIENTOS_IMPUTACIONES As CG_ASIENTOS_IMPUTACIONESDataTable

    ''' <summary>
    ''' The table is added to Tables, so it belongs to this DataSet and travels with it.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.DataSetName = "DataSetCG_ASIENTOS"
        Me.tableCG_ASIENTOS_IMPUTACIONES = New CG_ASIENTOS_IMPUTACIONESDataTable()
        Me.Tables.Add(Me.tableCG_ASIENTOS_IMPUTACIONES)
    End Sub

    ''' <summary>
    ''' Returns the same table instance on every call, so rows added through it stay in the DataSet.
    ''' </summary>
    Public ReadOnly Property CG_ASIENTOS_IMPUTACIONES() As CG_ASIENTOS_IMPUTACIONESDataTable
        Get
            Return Me.tableCG_ASIENTOS_IMPUTACIONES
        End Get
    End Property

    Partial Public Class CG_ASIENTOS_IMPUTACIONESDataTable
        Inherits TypedTableBase(Of CG_ASIENTOS_IMPUTACIONESRow)

        ''' <summary>
        ''' The column names here must match the strings used by the row properties. No column
        ''' forbids nulls, so a getter on an unset DBNull field fails in CType.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "CG_ASIENTOS_IMPUTACIONES"
            Me.Columns.Add("RENGLON", GetType(Short))
            Me.Columns.Add("REGISTRO_CUENTA", GetType(Integer))
            Me.Columns.Add("IMPORTE_DEBE", GetType(Decimal))
            Me.Columns.Add("IMPORTE_HABER", GetType(Decimal))
            Me.Columns.Add("DESCRIPCION", GetType(String))
        End Sub

        ''' <summary>
        ''' Same as Rows.Count, the number of entry lines currently in the table.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' The index is zero-based. An index outside 0 to Count - 1 throws from the Rows
        ''' collection.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As CG_ASIENTOS_IMPUTACIONESRow
            Get
                Return CType(Me.Rows(index), CG_ASIENTOS_IMPUTACIONESRow)
            End Get
        End Property

        ''' <summary>
        ''' NewRow goes through NewRowFromBuilder, so the cast always succeeds. The row stays
        ''' detached until AddCG_ASIENTOS_IMPUTACIONESRow is called.
        ''' </summary>
        Public Function NewCG_ASIENTOS_IMPUTACIONESRow() As CG_ASIENTOS_IMPUTACIONESRow
            Return CType(Me.NewRow(), CG_ASIENTOS_IMPUTACIONESRow)
        End Function

        ''' <summary>
        ''' Appends the row. A row that already belongs to a table cannot be added again.
        ''' </summary>
        Public Sub AddCG_ASIENTOS_IMPUTACIONESRow(ByVal row As CG_ASIENTOS_IMPUTACIONESRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Used when the table is cloned or copied, so the copy keeps this typed class.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New CG_ASIENTOS_IMPUTACIONESDataTable()
        End Function

        ''' <summary>
        ''' The hook that makes every row of this table a CG_ASIENTOS_IMPUTACIONESRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New CG_ASIENTOS_IMPUTACIONESRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(CG_ASIENTOS_IMPUTACIONESRow)
        End Function
    End Class

    Partial Public Class CG_ASIENTOS_IMPUTACIONESRow
        Inherits DataRow

        ''' <summary>
        ''' Friend, so code outside this assembly obtains rows only through
        ''' NewCG_ASIENTOS_IMPUTACIONESRow.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property RENGLON() As Short
            Get
                Return CType(Me("RENGLON"), Short)
            End Get
            Set(ByVal value As Short)
                Me("RENGLON") = value
            End Set
        End Property

        Public Property REGISTRO_CUENTA() As Integer
            Get
                Return CType(Me("REGISTRO_CUENTA"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("REGISTRO_CUENTA") = value
            End Set
        End Property

        ''' <summary>
        ''' Debit and credit amounts are kept in separate Decimal columns.
        ''' </summary>
        Public Property IMPORTE_DEBE() As Decimal
            Get
                Return CType(Me("IMPORTE_DEBE"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("IMPORTE_DEBE") = value
            End Set
        End Property

        Public Property IMPORTE_HABER() As Decimal
            Get
                Return CType(Me("IMPORTE_HABER"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("IMPORTE_HABER") = value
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
    End Class
End Class
