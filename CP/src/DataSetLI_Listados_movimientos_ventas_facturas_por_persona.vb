''' <summary>
''' Sales totals by customer.
''' </summary>
Partial Public Class DataSetLI_Listados_movimientos_ventas_facturas_por_persona
    Inherits DataSet

    ''' <summary>
    ''' Holds the table of people, which has the four identity columns and no totals.
    ''' </summary>
    Private tablePERSONAS As PERSONASDataTable
    ''' <summary>
    ''' Holds the table with the same identity columns plus the twelve totals.
    ''' </summary>
    Private tableDATAGRID1 As DATAGRID1DataTable

    ''' <summary>
    ''' Registers both tables in this order, so Tables(0) is PERSONAS and Tables(1) is DATAGRID1.
    ''' Code that reaches the tables by index depends on that order.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.DataSetName = "DataSetLI_Listados_movimientos_ventas_facturas_por_persona"
        Me.tablePERSONAS = New PERSONASDataTable()
        Me.Tables.Add(Me.tablePERSONAS)
        Me.tableDATAGRID1 = New DATAGRID1DataTable()
        ' Once both tables are added, the dataset owns each of them. Neither instance can join
        ' another DataSet.
        Me.Tables.Add(Me.tableDATAGRID1)
    End Sub

    ''' <summary>
    ''' Returns the instance created in the constructor, the same one held in Tables(0).
    ''' </summary>
    Public ReadOnly Property PERSONAS() As PERSONASDataTable
        Get
            Return Me.tablePERSONAS
        End Get
    End Property

    ''' <summary>
    ''' Returns the instance created in the constructor, the same one held in Tables(1).
    ''' </summary>
    Public ReadOnly Property DATAGRID1() As DATAGRID1DataTable
        Get
            Return Me.tableDATAGRID1
        End Get
    End Property

    Partial Public Class PERSONASDataTable
        Inherits TypedTableBase(Of PERSONASRow)

        ''' <summary>
        ''' Declares four columns with no key and no uniqueness, so the same person may appear in
        ''' more than one row. Unassigned cells stay DBNull.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "PERSONAS"
            Me.Columns.Add("NOMBRE", GetType(String))
            ' The code and its description are separate columns that are set independently.
            ' Nothing keeps DESCRIPCION_TIPO_DOCUMENTO consistent with TIPO_DOCUMENTO.
            Me.Columns.Add("TIPO_DOCUMENTO", GetType(Short))
            Me.Columns.Add("DESCRIPCION_TIPO_DOCUMENTO", GetType(String))
            ' Storing the number as a String keeps it exactly as given. For example, "00123" keeps
            ' its leading zeros, where a numeric column would hold 123.
            Me.Columns.Add("NUMERO_DOCUMENTO", GetType(String))
        End Sub

        ''' <summary>
        ''' Counts the rows added so far through AddPERSONASRow or any other path into Rows.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Positions run from 0 to Count-1. A position outside that range throws
        ''' IndexOutOfRangeException.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As PERSONASRow
            Get
                Return CType(Me.Rows(index), PERSONASRow)
            End Get
        End Property

        ''' <summary>
        ''' Returns a detached PERSONASRow. It is not counted by Count until it is added.
        ''' </summary>
        Public Function NewPERSONASRow() As PERSONASRow
            Return CType(Me.NewRow(), PERSONASRow)
        End Function

        ''' <summary>
        ''' DataRowCollection.Add throws if the row already belongs to a table, so each row object
        ''' can be added only once.
        ''' </summary>
        Public Sub AddPERSONASRow(ByVal row As PERSONASRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Lets Clone and Copy of this table yield a PERSONASDataTable.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New PERSONASDataTable()
        End Function

        ''' <summary>
        ''' Every row of this table is created here. That makes the PERSONASRow casts in Item and
        ''' NewPERSONASRow valid.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New PERSONASRow(builder)
        End Function

        ''' <summary>
        ''' Lets DataTable build typed PERSONASRow arrays, for example for Select.
        ''' </summary>
        Protected Overrides Function GetRowType() As Type
            Return GetType(PERSONASRow)
        End Function
    End Class

    Partial Public Class PERSONASRow
        Inherits DataRow

        ''' <summary>
        ''' Rows are built from the table's DataRowBuilder, which binds them to this table's
        ''' columns.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property NOMBRE() As String
            Get
                ' If NOMBRE was never assigned, the cell holds DBNull and this CType throws
                ' InvalidCastException.
                Return CType(Me("NOMBRE"), String)
            End Get
            Set(ByVal value As String)
                Me("NOMBRE") = value
            End Set
        End Property

        Public Property TIPO_DOCUMENTO() As Short
            Get
                ' A TIPO_DOCUMENTO that was never set is DBNull, and converting it to Short throws
                ' InvalidCastException.
                Return CType(Me("TIPO_DOCUMENTO"), Short)
            End Get
            Set(ByVal value As Short)
                Me("TIPO_DOCUMENTO") = value
            End Set
        End Property

        Public Property DESCRIPCION_TIPO_DOCUMENTO() As String
            Get
                Return CType(Me("DESCRIPCION_TIPO_DOCUMENTO"), String)
            End Get
            Set(ByVal value As String)
                Me("DESCRIPCION_TIPO_DOCUMENTO") = value
            End Set
        End Property

        Public Property NUMERO_DOCUMENTO() As String
            Get
                Return CType(Me("NUMERO_DOCUMENTO"), String)
            End Get
            Set(ByVal value As String)
                Me("NUMERO_DOCUMENTO") = value
            End Set
        End Property
    End Class

    Partial Public Class DATAGRID1DataTable
        Inherits TypedTableBase(Of DATAGRID1Row)

        ''' <summary>
        ''' Repeats the four PERSONAS columns and then adds the totals. No DataRelation or key links
        ''' the two tables, so a DATAGRID1 row is not tied to any PERSONAS row, and matching them by
        ''' name or document is up to the caller.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "DATAGRID1"
            Me.Columns.Add("NOMBRE", GetType(String))
            Me.Columns.Add("TIPO_DOCUMENTO", GetType(Short))
            Me.Columns.Add("DESCRIPCION_TIPO_DOCUMENTO", GetType(String))
            Me.Columns.Add("NUMERO_DOCUMENTO", GetType(String))
            ' The sums start here, after the identity columns. Column positions 4 to 15 therefore
            ' hold Decimal values.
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
            ' SUM_TOTAL is stored, not computed. The table does not check that it agrees with the
            ' other sums.
            Me.Columns.Add("SUM_TOTAL", GetType(Decimal))
        End Sub

        ''' <summary>
        ''' Mirrors Rows.Count of this table only. It does not count rows in PERSONAS.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Indexes this table's own rows, valid from 0 to Count-1. Any other index throws
        ''' IndexOutOfRangeException.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As DATAGRID1Row
            Get
                Return CType(Me.Rows(index), DATAGRID1Row)
            End Get
        End Property

        ''' <summary>
        ''' The new row is detached, and every column is DBNull until it is assigned.
        ''' </summary>
        Public Function NewDATAGRID1Row() As DATAGRID1Row
            Return CType(Me.NewRow(), DATAGRID1Row)
        End Function

        ''' <summary>
        ''' Adding attaches the row to this table. A row already attached elsewhere is rejected by
        ''' DataRowCollection.Add.
        ''' </summary>
        Public Sub AddDATAGRID1Row(ByVal row As DATAGRID1Row)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Clone and Copy create their result through this override, so they keep the
        ''' DATAGRID1DataTable type.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New DATAGRID1DataTable()
        End Function

        ''' <summary>
        ''' All rows of this table originate here, which keeps the DATAGRID1Row casts valid.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New DATAGRID1Row(builder)
        End Function

        ''' <summary>
        ''' Supplies the row type used when DataTable allocates row arrays for this table.
        ''' </summary>
        Protected Overrides Function GetRowType() As Type
            Return GetType(DATAGRID1Row)
        End Function
    End Class

    Partial Public Class DATAGRID1Row
        Inherits DataRow

        ''' <summary>
        ''' This constructor is Friend, so outside code obtains rows through NewDATAGRID1Row.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property NOMBRE() As String
            Get
                Return CType(Me("NOMBRE"), String)
            End Get
            Set(ByVal value As String)
                Me("NOMBRE") = value
            End Set
        End Property

        Public Property TIPO_DOCUMENTO() As Short
            Get
                ' Both the column and this property are Short, so the typed setter cannot store a
                ' value beyond 32767.
                Return CType(Me("TIPO_DOCUMENTO"), Short)
            End Get
            Set(ByVal value As Short)
                Me("TIPO_DOCUMENTO") = value
            End Set
        End Property

        Public Property DESCRIPCION_TIPO_DOCUMENTO() As String
            Get
                Return CType(Me("DESCRIPCION_TIPO_DOCUMENTO"), String)
            End Get
            Set(ByVal value As String)
                Me("DESCRIPCION_TIPO_DOCUMENTO") = value
            End Set
        End Property

        Public Property NUMERO_DOCUMENTO() As String
            Get
                Return CType(Me("NUMERO_DOCUMENTO"), String)
            End Get
            Set(ByVal value As String)
                Me("NUMERO_DOCUMENTO") = value
            End Set
        End Property

        Public Property SUM_GRAVADO() As Decimal
            Get
                ' Reading a sum that was never assigned throws InvalidCastException, because
                ' DBNull cannot be converted to Decimal.
                Return CType(Me("SUM_GRAVADO"), Decimal)
            End Get
            Set(ByVal value As Decimal)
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
                ' The total is read back exactly as it was stored. Nothing here adds up the other
                ' columns.
                Return CType(Me("SUM_TOTAL"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("SUM_TOTAL") = value
            End Set
        End Property
    End Class
End Class
