''' <summary>
''' Vouchers associated with a credit or debit note (LI_VENTAS_FACTURAS_COMPROBANTES_ASOCIADOS), edited in frmLI_Movimientos_ventas_facturas_dialogo_comprobantes_asociados1.
''' </summary>
Partial Public Class DataSetCP_Movimientos_ventas_facturas_comprobantes_asociados
    Inherits DataSet

    ''' <summary>
    ''' Keeps the table built in the constructor, so the property returns it directly instead of
    ''' searching Tables by name.
    ''' </summary>
    Private tableCOMPROBANTES_ASOCIADOS As COMPROBANTES_ASOCIADOSDataTable

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "DataSetCP_Movimientos_ventas_facturas_comprobantes_asociados"
        Me.tableCOMPROBANTES_ASOCIADOS = New COMPROBANTES_ASOCIADOSDataTable()
        Me.Tables.Add(Me.tableCOMPROBANTES_ASOCIADOS)
    End Sub

    Public ReadOnly Property COMPROBANTES_ASOCIADOS() As COMPROBANTES_ASOCIADOSDataTable
        Get
            ' Returns the stored field, which still points at this instance even if the table is
            ' later removed from Tables.
            Return Me.tableCOMPROBANTES_ASOCIADOS
        End Get
    End Property

    Partial Public Class COMPROBANTES_ASOCIADOSDataTable
        Inherits TypedTableBase(Of COMPROBANTES_ASOCIADOSRow)

        Public Sub New()
            MyBase.New()
            ' No key or constraint is set, so the same voucher can be entered twice.
            Me.TableName = "COMPROBANTES_ASOCIADOS"
            Me.Columns.Add("TIPO", GetType(Short))
            ' NUMERO1 is Short and NUMERO2 is Integer. A NUMERO1 value above 32767 overflows when
            ' converted to Short.
            Me.Columns.Add("NUMERO1", GetType(Short))
            Me.Columns.Add("NUMERO2", GetType(Integer))
            ' CUIT is kept as a String, so leading zeros and separators are stored exactly as
            ' given.
            Me.Columns.Add("CUIT", GetType(String))
            Me.Columns.Add("FECHA", GetType(Date))
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                ' Counts rows marked Deleted until AcceptChanges removes them.
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As COMPROBANTES_ASOCIADOSRow
            Get
                Return CType(Me.Rows(index), COMPROBANTES_ASOCIADOSRow)
            End Get
        End Property

        Public Function NewCOMPROBANTES_ASOCIADOSRow() As COMPROBANTES_ASOCIADOSRow
            ' The new row is detached and has DBNull in every column until set.
            Return CType(Me.NewRow(), COMPROBANTES_ASOCIADOSRow)
        End Function

        Public Sub AddCOMPROBANTES_ASOCIADOSRow(ByVal row As COMPROBANTES_ASOCIADOSRow)
            ' Rows.Add throws ArgumentException if the row already belongs to a table.
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function CreateInstance() As DataTable
            Return New COMPROBANTES_ASOCIADOSDataTable()
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' NewRow yields COMPROBANTES_ASOCIADOSRow only because of this override.
            Return New COMPROBANTES_ASOCIADOSRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(COMPROBANTES_ASOCIADOSRow)
        End Function
    End Class

    Partial Public Class COMPROBANTES_ASOCIADOSRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property TIPO() As Short
            Get
                ' Reading TIPO before it is set throws InvalidCastException, since DBNull cannot
                ' become Short.
                Return CType(Me("TIPO"), Short)
            End Get
            Set(ByVal value As Short)
                Me("TIPO") = value
            End Set
        End Property

        Public Property NUMERO1() As Short
            Get
                Return CType(Me("NUMERO1"), Short)
            End Get
            Set(ByVal value As Short)
                Me("NUMERO1") = value
            End Set
        End Property

        Public Property NUMERO2() As Integer
            Get
                ' NUMERO2 is Integer, so it accepts values up to 2147483647, unlike NUMERO1.
                Return CType(Me("NUMERO2"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("NUMERO2") = value
            End Set
        End Property

        Public Property CUIT() As String
            Get
                Return CType(Me("CUIT"), String)
            End Get
            Set(ByVal value As String)
                Me("CUIT") = value
            End Set
        End Property

        Public Property FECHA() As Date
            Get
                ' An unset FECHA throws InvalidCastException on read.
                Return CType(Me("FECHA"), Date)
            End Get
            Set(ByVal value As Date)
                Me("FECHA") = value
            End Set
        End Property
    End Class
End Class
