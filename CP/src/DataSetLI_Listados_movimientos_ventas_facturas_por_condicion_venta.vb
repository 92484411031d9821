''' <summary>
''' Sales totals by sale condition.
''' </summary>
Partial Public Class DataSetLI_Listados_movimientos_ventas_facturas_por_condicion_venta
    Inherits DataSet

    ''' <summary>
    ''' Holds the TIPO and DESCRIPCION pairs. It is added first, so Tables(0) is this table.
    ''' </summary>
    Private tableLI_TIPOS_CONDICION_VENTA As LI_TIPOS_CONDICION_VENTADataTable
    ''' <summary>
    ''' Holds the sums for each TIPO. It is added second, so Tables(1) is this table.
    ''' </summary>
    Private tableDATAGRID1 As DATAGRID1DataTable

    Public Sub New()
        MyBase.New()
        ' The name set here is the root element used when the set is written to or read back from
        ' XML.
        Me.DataSetName = "DataSetLI_Listados_movimientos_ventas_facturas_por_condicion_venta"
        Me.tableLI_TIPOS_CONDICION_VENTA = New LI_TIPOS_CONDICION_VENTADataTable()
        Me.Tables.Add(Me.tableLI_TIPOS_CONDICION_VENTA)
        Me.tableDATAGRID1 = New DATAGRID1DataTable()
        ' Both tables are added in a fixed order. Swapping the two Adds would change which table
        ' code reading Tables by index receives.
        Me.Tables.Add(Me.tableDATAGRID1)
    End Sub

    Public ReadOnly Property LI_TIPOS_CONDICION_VENTA() As LI_TIPOS_CONDICION_VENTADataTable
        Get
            Return Me.tableLI_TIPOS_CONDICION_VENTA
        End Get
    End Property

    Public ReadOnly Property DATAGRID1() As DATAGRID1DataTable
        Get
            ' Returns the same instance on every call, so rows added through it are in the set.
            Return Me.tableDATAGRID1
        End Get
    End Property

    Partial Public Class LI_TIPOS_CONDICION_VENTADataTable
        Inherits TypedTableBase(Of LI_TIPOS_CONDICION_VENTARow)

        Public Sub New()
            MyBase.New()
            Me.TableName = "LI_TIPOS_CONDICION_VENTA"
            ' A Byte column keeps TIPO between 0 and 255. A value like 300 fails in the caller's
            ' conversion to Byte.
            Me.Columns.Add("TIPO", GetType(Byte))
            Me.Columns.Add("DESCRIPCION", GetType(String))
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                ' Counts rows in any state left in Rows, so after deleting one of four rows Count
                ' stays 4 until AcceptChanges.
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As LI_TIPOS_CONDICION_VENTARow
            Get
                ' Valid indexes run from 0 to Count - 1; any other value makes Rows throw
                ' IndexOutOfRangeException.
                Return CType(Me.Rows(index), LI_TIPOS_CONDICION_VENTARow)
            End Get
        End Property

        Public Function NewLI_TIPOS_CONDICION_VENTARow() As LI_TIPOS_CONDICION_VENTARow
            ' The row comes back detached with TIPO and DESCRIPCION set to DBNull. It joins the
            ' table only through AddLI_TIPOS_CONDICION_VENTARow.
            Return CType(Me.NewRow(), LI_TIPOS_CONDICION_VENTARow)
        End Function

        Public Sub AddLI_TIPOS_CONDICION_VENTARow(ByVal row As LI_TIPOS_CONDICION_VENTARow)
            ' Rows.Add rejects a row that already belongs to a table with ArgumentException.
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function CreateInstance() As DataTable
            Return New LI_TIPOS_CONDICION_VENTADataTable()
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' Every row this table creates is built here, so the casts in Item and
            ' NewLI_TIPOS_CONDICION_VENTARow always succeed.
            Return New LI_TIPOS_CONDICION_VENTARow(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(LI_TIPOS_CONDICION_VENTARow)
        End Function
    End Class

    Partial Public Class LI_TIPOS_CONDICION_VENTARow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property TIPO() As Byte
            Get
                ' Reading TIPO on a row where it was never set throws InvalidCastException, since
                ' DBNull cannot become a Byte.
                Return CType(Me("TIPO"), Byte)
            End Get
            Set(ByVal value As Byte)
                Me("TIPO") = value
            End Set
        End Property

        Public Property DESCRIPCION() As String
            Get
                ' DBNull does not convert to String either, so an unset DESCRIPCION throws rather
                ' than returning Nothing.
                Return CType(Me("DESCRIPCION"), String)
            End Get
            Set(ByVal value As String)
                Me("DESCRIPCION") = value
            End Set
        End Property
    End Class

    Partial Public Class DATAGRID1DataTable
        Inherits TypedTableBase(Of DATAGRID1Row)

        Public Sub New()
            MyBase.New()
            Me.TableName = "DATAGRID1"
            ' TIPO and DESCRIPCION mirror the columns of LI_TIPOS_CONDICION_VENTA with the same
            ' types, so a catalog row's values can be assigned here directly.
            Me.Columns.Add("TIPO", GetType(Byte))
            Me.Columns.Add("DESCRIPCION", GetType(String))
            ' The twelve Decimal columns take ordinals 2 to 13 in the order added, ending with
            ' SUM_TOTAL at 13. Moving a line here shifts ItemArray positions.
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

        Default Public ReadOnly Property Item(ByVal index As Integer) As DATAGRID1Row
            Get
                Return CType(Me.Rows(index), DATAGRID1Row)
            End Get
        End Property

        Public Function NewDATAGRID1Row() As DATAGRID1Row
            ' The new row holds DBNull in all 14 columns until set, and every typed getter throws
            ' on DBNull, so fill each column before reading it back.
            Return CType(Me.NewRow(), DATAGRID1Row)
        End Function

        Public Sub AddDATAGRID1Row(ByVal row As DATAGRID1Row)
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function CreateInstance() As DataTable
            ' Clone and Copy call this, so the copies stay DATAGRID1DataTable.
            Return New DATAGRID1DataTable()
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New DATAGRID1Row(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            ' Used when the table builds row arrays, such as Select results, so those hold
            ' DATAGRID1Row.
            Return GetType(DATAGRID1Row)
        End Function
    End Class

    Partial Public Class DATAGRID1Row
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            ' Only NewRowFromBuilder calls this, through the builder the table passes in.
            MyBase.New(rb)
        End Sub

        Public Property TIPO() As Byte
            Get
                Return CType(Me("TIPO"), Byte)
            End Get
            Set(ByVal value As Byte)
                ' The Byte parameter keeps stored codes between 0 and 255.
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
                ' Casts the stored object to Decimal unchanged. DBNull in an unset row throws
                ' InvalidCastException.
                Return CType(Me("SUM_GRAVADO"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                ' Writes by column name. A mismatch with the name in the table constructor makes
                ' the row indexer throw ArgumentException.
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
                ' The name here must equal the one given in Columns.Add, or both the getter and
                ' the setter throw ArgumentException.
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
                ' Returns the stored value as set by the caller; no code in this class derives it
                ' from the other SUM_ columns.
                Return CType(Me("SUM_TOTAL"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("SUM_TOTAL") = value
            End Set
        End Property
    End Class
End Class
