''' <summary>
''' Vouchers associated with a voucher whose authorization oWSFEV1.FECAESolicitar requests (FECAEDetRequest.CbtesAsoc).
''' </summary>
Partial Public Class DataSetLotes
    Inherits DataSet

    ''' <summary>
    ''' Backing field for the single table, which CBTESASOC exposes.
    ''' </summary>
    Private tableCBTESASOC As CBTESASOCDataTable

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "DataSetLotes"
        Me.tableCBTESASOC = New CBTESASOCDataTable()
        Me.Tables.Add(Me.tableCBTESASOC)
    End Sub

    Public ReadOnly Property CBTESASOC() As CBTESASOCDataTable
        Get
            Return Me.tableCBTESASOC
        End Get
    End Property

    Partial Public Class CBTESASOCDataTable
        Inherits TypedTableBase(Of CBTESASOCRow)

        ''' <summary>
        ''' Five columns with no primary key, so the same voucher can be listed twice. Each value is
        ''' DBNull until assigned.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "CBTESASOC"
            Me.Columns.Add("Tipo", GetType(Short))
            Me.Columns.Add("PtoVta", GetType(Integer))
            ' Nro is a Long, wider than PtoVta's Integer, and both are stored as given without
            ' range checks beyond the types themselves.
            Me.Columns.Add("Nro", GetType(Long))
            Me.Columns.Add("CUIT", GetType(String))
            Me.Columns.Add("FECHA", GetType(Date))
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As CBTESASOCRow
            Get
                Return CType(Me.Rows(index), CBTESASOCRow)
            End Get
        End Property

        ''' <summary>
        ''' Returns a detached row that is not sent or counted until AddCBTESASOCRow attaches it.
        ''' </summary>
        Public Function NewCBTESASOCRow() As CBTESASOCRow
            Return CType(Me.NewRow(), CBTESASOCRow)
        End Function

        ''' <summary>
        ''' Attaching a row that is already in a table raises ArgumentException. No duplicate check
        ''' runs, because there is no key.
        ''' </summary>
        Public Sub AddCBTESASOCRow(ByVal row As CBTESASOCRow)
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function CreateInstance() As DataTable
            Return New CBTESASOCDataTable()
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New CBTESASOCRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(CBTESASOCRow)
        End Function
    End Class

    Partial Public Class CBTESASOCRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property Tipo() As Short
            Get
                ' Throws InvalidCastException if Tipo was never set.
                Return CType(Me("Tipo"), Short)
            End Get
            Set(ByVal value As Short)
                Me("Tipo") = value
            End Set
        End Property

        Public Property PtoVta() As Integer
            Get
                Return CType(Me("PtoVta"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("PtoVta") = value
            End Set
        End Property

        Public Property Nro() As Long
            Get
                Return CType(Me("Nro"), Long)
            End Get
            Set(ByVal value As Long)
                Me("Nro") = value
            End Set
        End Property

        Public Property CUIT() As String
            Get
                ' A String, so its digits are kept exactly as written, including any leading zeros
                ' or separators.
                Return CType(Me("CUIT"), String)
            End Get
            Set(ByVal value As String)
                Me("CUIT") = value
            End Set
        End Property

        Public Property FECHA() As Date
            Get
                ' Stored as a DateTime. Reading it while unset throws InvalidCastException.
                Return CType(Me("FECHA"), Date)
            End Get
            Set(ByVal value As Date)
                Me("FECHA") = value
            End Set
        End Property
    End Class
End Class
